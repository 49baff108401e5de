' Fetches goods-receipt detail lines as a DataSet by building one SQL string from optional filters
' and running it through da_GetDS. Filters are built twice in parallel, because the item table has
' a different alias depending on which query shape is chosen. A non-empty PO number picks a query
' that adds each item's quantity still open on that PO. Otherwise pi_blPInv picks between plain
' detail rows and rows reduced by quantities already put on purchase invoices.
Partial Public Class clsTransaction
    Public Function GET_GR2(Optional ByVal pi_strGRNo As String = "", _
                                Optional ByVal pi_strPONo As String = "", _
                                Optional ByVal pi_strItemID As String = "", _
                                Optional ByVal pi_strBarcodeNo As String = "", _
                                Optional ByVal pi_blPInv As Boolean = False) As DataSet
        Dim da_table As DataSet
        Dim strSQL As String = ""
        Dim strSQLGR As String = ""
        Dim strSQLPO As String = ""
        Dim strSQLWH As String = ""
        ' Same filters as strSQLWH, but barcodes use alias c, because the PO-branch query gives
        ' alias b to the PO subquery and joins I_Item as c.
        Dim strSQLWHII As String = ""
        Try
            If Trim(pi_strGRNo) <> "" Then
                strSQLWH &= IIf(strSQLWH = "", "", " AND ") & " a.GRNo" & "=" & pc_StrToSQL(pi_strGRNo)
                strSQLWHII &= IIf(strSQLWHII = "", "", " AND ") & "a.GRNo" & "=" & pc_StrToSQL(pi_strGRNo)
            End If
            ' When both an item ID and a barcode are given, they are ORed into one condition, so a
            ' line matches on either the item ID or any of its three barcodes.
            If Trim(pi_strItemID) <> "" And Trim(pi_strBarcodeNo) <> "" Then
                strSQLWH &= IIf(strSQLWH = "", "", " AND ") & " (a.ItemID" & "=" & pc_StrToSQL(pi_strItemID) & " OR b.Barcode1" & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR b.Barcode2" & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR b.Barcode3" & "=" & pc_StrToSQL(pi_strBarcodeNo) & ")"
                strSQLWHII &= IIf(strSQLWHII = "", "", " AND ") & " (a.ItemID" & "=" & pc_StrToSQL(pi_strItemID) & " OR c.Barcode1" & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR c.Barcode2" & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR c.Barcode3" & "=" & pc_StrToSQL(pi_strBarcodeNo) & ")"
            Else
                If Trim(pi_strItemID) <> "" Then
                    strSQLWH &= IIf(strSQLWH = "", "", " AND ") & " a.ItemID" & "=" & pc_StrToSQL(pi_strItemID)
                    strSQLWHII &= IIf(strSQLWHII = "", "", " AND ") & " a.ItemID" & "=" & pc_StrToSQL(pi_strItemID)
                End If
                If Trim(pi_strBarcodeNo) <> "" Then
                    strSQLWH &= IIf(strSQLWH = "", "", " AND ") & " (b.Barcode1" & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR b.Barcode2" & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR b.Barcode3" & "=" & pc_StrToSQL(pi_strBarcodeNo) & ")"
                    strSQLWHII &= IIf(strSQLWHII = "", "", " AND ") & " (c.Barcode1" & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR c.Barcode2" & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR c.Barcode3" & "=" & pc_StrToSQL(pi_strBarcodeNo) & ")"
                End If
            End If
            If Trim(pi_strPONo) <> "" Then
                ' Sums the quantity received per item on every other GR of the same PO, leaving
                ' out pi_strGRNo so the GR being loaded does not count against itself.
                strSQLGR = "SELECT a.ItemID, " & _
                            "SUM(a.Qty) AS QTYGR " & _
                            "FROM T_GRDetail a " & _
                            "LEFT JOIN T_GR b ON a.GRNo= b.GRNo " & _
                            "WHERE b.PONo=" & pc_StrToSQL(pi_strPONo) & " AND a.GRNo<>" & pc_StrToSQL(pi_strGRNo) & " GROUP BY a.ItemID"
                ' QTYSISA is the ordered quantity minus what other GRs received, with no match
                ' counted as 0. For example, 10 ordered and 4 received elsewhere gives 6, and with
                ' no other GR it gives 10.
                strSQLPO = "SELECT a.*," & _
                            "CASE WHEN b.QTYGR IS NULL THEN " & _
                            "0 ELSE " & _
                            "b.QTYGR END AS QTYGR, " & _
                            "a.Qty- " & _
                            "CASE WHEN b.QTYGR IS NULL THEN " & _
                            "0 ELSE " & _
                            "b.QTYGR " & _
                            "END AS QTYSISA " & _
                            "FROM T_PODetail a " & _
                            "LEFT JOIN (" & strSQLGR & ") b ON a.ItemID= b.ItemID " & _
                            "WHERE a.PONo=" & pc_StrToSQL(pi_strPONo)
                ' Attaches QTYSISA to each GR line by ItemID. This branch filters only with
                ' strSQLWHII and ignores pi_blPInv.
                strSQL = "SELECT a.*,b.QTYSISA FROM T_GRDetail a " & _
                            "LEFT JOIN (" & strSQLPO & ") b ON a.ItemID" & "= b.ItemID" & _
                            " LEFT JOIN " & "I_Item" & _
                            " c ON a.ItemID" & "= c.ItemId" & _
                            IIf(strSQLWHII = "", "", " WHERE " & strSQLWHII)
            Else
                If pi_blPInv = True Then
                    ' Added to strSQLWH, so in this branch a WHERE clause is always emitted, and
                    ' fully invoiced lines are dropped.
                    strSQLWH &= IIf(strSQLWH = "", "", " AND ") & " (a.Qty - COALESCE(g.Qty, 0)) > 0"
                    ' Quantity and SubTotal are reduced by what T_PInvGRDetail already holds for
                    ' the same GRNo and ItemID. For example, 10 received and 3 invoiced gives Qty
                    ' 7 and SubTotal 7 × Price.
                    strSQL = "SELECT a.ID, a.GRNo, a.ItemID, a.ItemName, a.UOM, " & _
                            "(a.Qty - COALESCE(g.Qty, 0)) Qty, " & _
                            "a.Price, a.DiscRate1, a.DiscRate2, a.DiscAmount, " & _
                            "((a.Qty - COALESCE(g.Qty, 0)) * a.Price) SubTotal " & _
                            "FROM T_GRDetail a " & _
                            "LEFT JOIN I_Item b ON a.ItemID= b.ItemId " & _
                            "LEFT JOIN ( " & _
                            "SELECT GRNo, ItemID, SUM(Qty) Qty FROM T_PInvGRDetail GROUP BY GRNo, ItemID " & _
                            ") g ON g.GRNo = a.GRNo AND g.ItemID = a.ItemID" & _
                            IIf(strSQLWH = "", "", " WHERE " & strSQLWH)
                Else
                    strSQL = "SELECT a.* FROM T_GRDetail a " & _
                            "LEFT JOIN I_Item b ON a.ItemID= b.ItemId" & _
                            IIf(strSQLWH = "", "", " WHERE " & strSQLWH)
                End If
            End If

            da_table = da_GetDS(strSQL)
        Catch ex As Exception
            ' On any failure the error is shown to the user and Nothing is returned, so callers
            ' must check for Nothing before using the result.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            da_table = Nothing
        End Try
        Return da_table
    End Function
End Class

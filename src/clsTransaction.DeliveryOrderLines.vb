' Builds and runs SQL that returns delivery-order detail lines as a DataSet, filtered by any mix
' of delivery order number, sales order number, item ID and barcode. Each function builds two
' filter strings in parallel, because the item table is joined under a different alias depending
' on whether a sales order is given. With a sales order number, each line also gets a remaining
' quantity from a nested query over that order's lines. Both functions pass the final SQL to
' da_GetDS, and on any exception they show a message box and return Nothing.
Partial Public Class clsTransaction
    ''' <summary>
    ''' Blank or whitespace-only arguments add no condition, so calling with no arguments yields no
    ''' WHERE clause and returns every detail line. Callers must check for Nothing, since errors are
    ''' reported in a message box rather than thrown.
    ''' </summary>
    Function GET_DO2(Optional pi_strDONo As String = "", Optional pi_strSONo As String = "", Optional pi_strItemID As String = "", Optional pi_strBarcodeNo As String = "") As DataSet
        Dim _SQL As String = ""
        Dim _strSQL2 As String = ""
        Dim _strSQL3 As String = ""
        Dim _strSQL As String = ""
        Dim _str2SQL As String = ""
        Try

            ' _strSQL serves the plain query, where I_Item is alias b, and _str2SQL serves the
            ' sales-order query, where I_Item is c because b is the remaining-quantity subquery.
            ' Every condition must be added to both strings.
            If Trim(pi_strDONo) <> "" Then
                _strSQL = _strSQL & IIf(_strSQL = "", "", " AND ") & "a." & "DONo" & "=" & pc_StrToSQL(pi_strDONo)
                _str2SQL = _str2SQL & IIf(_str2SQL = "", "", " AND ") & "a." & "DONo" & "=" & pc_StrToSQL(pi_strDONo)
            End If

            ' With both an item ID and a barcode, a line matches if either one matches. A barcode
            ' matches when it equals any of the item's three barcode columns. Given only one of
            ' the two, only that one is required.
            If Trim(pi_strItemID) <> "" And Trim(pi_strBarcodeNo) <> "" Then
                _strSQL = _strSQL & IIf(_strSQL = "", "", " AND ") & " (a." & "ItemID" & "=" & pc_StrToSQL(pi_strItemID) & " OR b." & "Barcode1" & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR b." & "Barcode2" & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR b." & "Barcode3" & "=" & pc_StrToSQL(pi_strBarcodeNo) & ")"
                _str2SQL = _str2SQL & IIf(_str2SQL = "", "", " AND ") & " (a." & "ItemID" & "=" & pc_StrToSQL(pi_strItemID) & " OR c." & "Barcode1" & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR c." & "Barcode2" & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR c." & "Barcode3" & "=" & pc_StrToSQL(pi_strBarcodeNo) & ")"
            Else
                If Trim(pi_strItemID) <> "" Then
                    _strSQL = _strSQL & IIf(_strSQL = "", "", " AND ") & " a." & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
                    _str2SQL = _str2SQL & IIf(_str2SQL = "", "", " AND ") & " a." & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
                End If

                If Trim(pi_strBarcodeNo) <> "" Then
                    _strSQL = _strSQL & IIf(_strSQL = "", "", " AND ") & " (b." & "Barcode1" & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR b." & "Barcode2" & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR b." & "Barcode3" & "=" & pc_StrToSQL(pi_strBarcodeNo) & ")"
                    _str2SQL = _str2SQL & IIf(_str2SQL = "", "", " AND ") & " (c." & "Barcode1" & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR c." & "Barcode2" & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR c." & "Barcode3" & "=" & pc_StrToSQL(pi_strBarcodeNo) & ")"
                End If
            End If

            If Trim(pi_strSONo) <> "" Then
                ' Sums quantities per item over all delivery orders of this sales order except the
                ' current one. The current delivery's own lines therefore don't reduce the
                ' remaining amount shown for them.
                _strSQL2 = "SELECT a." & "ItemID, SUM(a.Qty) AS QTYDO FROM T_DODetail a LEFT JOIN T_DO b ON a.DONo= b.DONo WHERE b.SONo=" & pc_StrToSQL(pi_strSONo) & " AND a.DONo<>" & pc_StrToSQL(pi_strDONo) & " GROUP BY a.ItemID"
                ' QTYSISA is the ordered quantity minus the quantity delivered elsewhere, with no
                ' deliveries counted as 0. For example, an order line of 10 with other deliveries
                ' of 3 and 2 gives QTYDO 5 and QTYSISA 5. An item never delivered gives QTYSISA
                ' 10.
                _strSQL3 = "SELECT a.*,CASE WHEN b.QTYDO IS NULL THEN 0 ELSE b.QTYDO END AS QTYDO, a.Qty- CASE WHEN b.QTYDO IS NULL THEN 0 ELSE b.QTYDO END AS QTYSISA FROM T_SODetail a LEFT JOIN (" & _strSQL2 & ") b ON a.ItemID= b.ItemID WHERE a.SONo=" & pc_StrToSQL(pi_strSONo)
                ' Restricts results to delivery orders belonging to this sales order. _str2SQL is
                ' therefore never empty in this branch, so the WHERE clause is always present.
                _str2SQL = _str2SQL & IIf(_str2SQL = "", "", " AND ") & "a." & "DONo" & " IN (SELECT DONo FROM T_DO WHERE SONo=" & pc_StrToSQL(pi_strSONo) & ")"
                ' Detail lines are matched to the sales-order figures by ItemID alone. An item
                ' whose ID has no sales-order line gets a NULL QTYSISA through the LEFT JOIN.
                _SQL = "SELECT a.*,b.QTYSISA FROM " & "T_DODetail" & " a LEFT JOIN (" & _strSQL3 & ") b ON a." & "ItemID" & "= b." & "ItemID" & " LEFT JOIN " & "I_Item" & " c ON a." & "ItemID" & "= c." & "ItemId" & IIf(_str2SQL = "", "", " WHERE " & _str2SQL)
            Else
                ' Without a sales order number, no remaining quantity is computed, and only
                ' _strSQL with I_Item as alias b applies.
                _SQL = "SELECT a.* FROM " & "T_DODetail" & " a LEFT JOIN " & "I_Item" & " b ON a." & "ItemID" & "= b." & "ItemId" & IIf(_strSQL = "", "", " WHERE " & _strSQL)
            End If
            GET_DO2 = da_GetDS(_SQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_DO2 = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Same filtering and remaining-quantity logic as GET_DO2, except the detail rows come from
    ''' vDODetail instead of T_DODetail. The remaining-quantity subquery still reads T_DODetail and
    ''' T_SODetail directly, so any change to the quantity rules must be made in both functions.
    ''' </summary>
    Function GET_DO2A(Optional pi_strDONo As String = "", Optional pi_strSONo As String = "", Optional pi_strItemID As String = "", Optional pi_strBarcodeNo As String = "") As DataSet
        Dim _SQL As String = ""
        Dim _strSQL2 As String = ""
        Dim _strSQL3 As String = ""
        Dim _strSQL As String = ""
        Dim _str2SQL As String = ""
        Try

            If Trim(pi_strDONo) <> "" Then
                _strSQL = _strSQL & IIf(_strSQL = "", "", " AND ") & "a." & "DONo" & "=" & pc_StrToSQL(pi_strDONo)
                _str2SQL = _str2SQL & IIf(_str2SQL = "", "", " AND ") & "a." & "DONo" & "=" & pc_StrToSQL(pi_strDONo)
            End If

            If Trim(pi_strItemID) <> "" And Trim(pi_strBarcodeNo) <> "" Then
                _strSQL = _strSQL & IIf(_strSQL = "", "", " AND ") & " (a." & "ItemID" & "=" & pc_StrToSQL(pi_strItemID) & " OR b." & "Barcode1" & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR b." & "Barcode2" & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR b." & "Barcode3" & "=" & pc_StrToSQL(pi_strBarcodeNo) & ")"
                _str2SQL = _str2SQL & IIf(_str2SQL = "", "", " AND ") & " (a." & "ItemID" & "=" & pc_StrToSQL(pi_strItemID) & " OR c." & "Barcode1" & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR c." & "Barcode2" & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR c." & "Barcode3" & "=" & pc_StrToSQL(pi_strBarcodeNo) & ")"
            Else
                If Trim(pi_strItemID) <> "" Then
                    _strSQL = _strSQL & IIf(_strSQL = "", "", " AND ") & " a." & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
                    _str2SQL = _str2SQL & IIf(_str2SQL = "", "", " AND ") & " a." & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
                End If

                If Trim(pi_strBarcodeNo) <> "" Then
                    _strSQL = _strSQL & IIf(_strSQL = "", "", " AND ") & " (b." & "Barcode1" & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR b." & "Barcode2" & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR b." & "Barcode3" & "=" & pc_StrToSQL(pi_strBarcodeNo) & ")"
                    _str2SQL = _str2SQL & IIf(_str2SQL = "", "", " AND ") & " (c." & "Barcode1" & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR c." & "Barcode2" & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR c." & "Barcode3" & "=" & pc_StrToSQL(pi_strBarcodeNo) & ")"
                End If
            End If

            If Trim(pi_strSONo) <> "" Then
                _strSQL2 = "SELECT a." & "ItemID, SUM(a.Qty) AS QTYDO FROM T_DODetail a LEFT JOIN T_DO b ON a.DONo= b.DONo WHERE b.SONo=" & pc_StrToSQL(pi_strSONo) & " AND a.DONo<>" & pc_StrToSQL(pi_strDONo) & " GROUP BY a.ItemID"
                _strSQL3 = "SELECT a.*,CASE WHEN b.QTYDO IS NULL THEN 0 ELSE b.QTYDO END AS QTYDO, a.Qty- CASE WHEN b.QTYDO IS NULL THEN 0 ELSE b.QTYDO END AS QTYSISA FROM T_SODetail a LEFT JOIN (" & _strSQL2 & ") b ON a.ItemID= b.ItemID WHERE a.SONo=" & pc_StrToSQL(pi_strSONo)
                _str2SQL = _str2SQL & IIf(_str2SQL = "", "", " AND ") & "a." & "DONo" & " IN (SELECT DONo FROM T_DO WHERE SONo=" & pc_StrToSQL(pi_strSONo) & ")"

                ' Only the outer source differs from GET_DO2. The alias scheme stays the same,
                ' with b as the remaining-quantity subquery and c as I_Item.
                _SQL = "SELECT a.*,b.QTYSISA FROM " & "vDODetail" & " a LEFT JOIN (" & _strSQL3 & ") b ON a." & "ItemID" & "= b." & "ItemID" & " LEFT JOIN " & "I_Item" & " c ON a." & "ItemID" & "= c." & "ItemId" & IIf(_str2SQL = "", "", " WHERE " & _str2SQL)
            Else
                ' As in GET_DO2, this branch uses _strSQL, where I_Item is alias b, so the barcode
                ' conditions refer to b here.
                _SQL = "SELECT a.* FROM " & "vDODetail" & " a LEFT JOIN " & "I_Item" & " b ON a." & "ItemID" & "= b." & "ItemId" & IIf(_strSQL = "", "", " WHERE " & _strSQL)
            End If

            GET_DO2A = da_GetDS(_SQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_DO2A = Nothing
        End Try
    End Function
End Class

' Builds SQL text for goods-receipt lookups (receipt lines with the quantity still open on the
' purchase order or still uninvoiced, consignment lines, the latest receipt header, consignment
' quantities still owed from point-of-sale sales, and discount totals per purchase order), runs it
' through da_GetDS and returns the DataSet. Filters come from optional arguments, and each is
' added only when it is non-blank. Values are quoted with pc_StrToSQL. On an exception inside Try,
' each method shows a message box and returns Nothing, so callers must check for Nothing. The
' methods share no state and need no call order.
Partial Public Class clsTransaction

#Region "GetData"
    ''' <summary>
    ''' Has three modes chosen in order: a PO number returns receipt lines with the quantity still
    ''' open on that PO; otherwise pi_blPInv returns lines not yet fully invoiced; otherwise it
    ''' returns plain lines. Two WHERE strings are kept because I_Item is aliased b in the simple
    ''' and invoice queries but c in the PO query.
    ''' </summary>
    Public Function GET_GR2A(Optional ByVal pi_strGRNo As String = "", _
                            Optional ByVal pi_strPONo As String = "", _
                            Optional ByVal pi_strItemID As String = "", _
                            Optional ByVal pi_strBarcodeNo As String = "", _
                            Optional ByVal pi_blPInv As Boolean = False) As DataSet
        Dim strSQL As String = ""
        Dim strSQLInside As String = ""
        Dim strSQLFrom As String = ""
        Dim strSubSQLWhere As String = ""
        Dim strSQLWhere As String = ""
        Try
            If Trim(pi_strGRNo) <> "" Then
                strSubSQLWhere &= IIf(strSubSQLWhere = "", "", " AND ") & " a." & "GRNo" & "=" & pc_StrToSQL(pi_strGRNo)
                strSQLWhere &= IIf(strSQLWhere = "", "", " AND ") & "a." & "GRNo" & "=" & pc_StrToSQL(pi_strGRNo)
            End If
            ' When both item and barcode are given they are ORed, so a line matching either one is
            ' returned.
            If Trim(pi_strItemID) <> "" And Trim(pi_strBarcodeNo) <> "" Then
                strSubSQLWhere &= IIf(strSubSQLWhere = "", "", " AND ") & " (a." & "ItemID" & "=" & pc_StrToSQL(pi_strItemID) & " OR b." & "Barcode1" & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR b." & "Barcode2" & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR b." & "Barcode3" & "=" & pc_StrToSQL(pi_strBarcodeNo) & ")"
                strSQLWhere &= IIf(strSQLWhere = "", "", " AND ") & " (a." & "ItemID" & "=" & pc_StrToSQL(pi_strItemID) & " OR c." & "Barcode1" & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR c." & "Barcode2" & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR c." & "Barcode3" & "=" & pc_StrToSQL(pi_strBarcodeNo) & ")"
            ElseIf Trim(pi_strItemID) <> "" Then
                strSubSQLWhere &= IIf(strSubSQLWhere = "", "", " AND ") & " a." & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
                strSQLWhere &= IIf(strSQLWhere = "", "", " AND ") & " a." & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
            ElseIf Trim(pi_strBarcodeNo) <> "" Then
                strSubSQLWhere &= IIf(strSubSQLWhere = "", "", " AND ") & " (b." & "Barcode1" & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR b." & "Barcode2" & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR b." & "Barcode3" & "=" & pc_StrToSQL(pi_strBarcodeNo) & ")"
                strSQLWhere &= IIf(strSQLWhere = "", "", " AND ") & " (c." & "Barcode1" & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR c." & "Barcode2" & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR c." & "Barcode3" & "=" & pc_StrToSQL(pi_strBarcodeNo) & ")"
            End If

            If Trim(pi_strPONo) <> "" Then
                ' Per item, sums the quantities received on the PO's other receipts, leaving out
                ' the receipt being edited so its own quantity does not reduce what is open.
                strSQLInside = "SELECT a.ItemID, SUM(a.Qty) AS QTYGR FROM vGRDetail a LEFT JOIN T_GR b ON a.GRNo= b.GRNo WHERE b." & "PONo" & "=" & pc_StrToSQL(pi_strPONo) & " AND a." & "GRNo" & "<>" & pc_StrToSQL(pi_strGRNo) & " GROUP BY a.ItemID"
                ' QTYSISA is the ordered quantity minus that sum. For example, ordered 10 with 4
                ' received elsewhere gives 6. An item with no other receipts has a NULL sum, which
                ' is turned into 0, giving 10.
                strSQLFrom = "SELECT a.*,CASE WHEN b.QTYGR IS NULL THEN 0 ELSE b.QTYGR END AS QTYGR, a.Qty- CASE WHEN b.QTYGR IS NULL THEN 0 ELSE b.QTYGR END AS QTYSISA FROM T_PODetail a LEFT JOIN (" & strSQLInside & ") b ON a.ItemID= b.ItemID WHERE a." & "PONo" & "=" & pc_StrToSQL(pi_strPONo)
                ' Only this branch uses strSQLWhere, whose barcode tests point at alias c.
                strSQL = "SELECT a.*,b.QTYSISA FROM vGRDetail a LEFT JOIN (" & strSQLFrom & ") b ON a." & "ItemID" & "= b." & "ItemID" & " LEFT JOIN " & "I_Item" & " c ON a." & "ItemID" & "= c." & "ItemId" & IIf(strSQLWhere = "", "", " WHERE " & strSQLWhere)
            ElseIf pi_blPInv Then
                ' Keeps only lines whose received quantity exceeds what T_PInvGRDetail already
                ' invoices. A line received 8 and invoiced 5 stays with Qty 3. A line invoiced 8
                ' is dropped. Never-invoiced lines count as 0 invoiced through COALESCE.
                strSubSQLWhere &= IIf(strSubSQLWhere = "", "", " AND ") & " (a." & "Qty" & " - COALESCE(g." & "Qty" & ", 0)) > 0"
                ' SubTotal is the remaining Qty times Price, so 3 at 2500 gives 7500. The discount
                ' columns are returned but are not applied to it.
                strSQL = "SELECT a.ID, a.GRNo, a.ItemID, a.ItemName, a.UOM, (a.Qty - COALESCE(g.Qty, 0)) Qty, a.Price, a.DiscRate1, a.DiscRate2, a.DiscAmount, ((a.Qty - COALESCE(g.Qty, 0)) * a.Price) " & "SubTotal FROM vGRDetail a LEFT JOIN I_Item b ON a.ItemID= b.ItemId LEFT JOIN ( SELECT GRNo, ItemID, SUM(Qty) Qty FROM T_PInvGRDetail GROUP BY GRNo, ItemID ) g ON g.GRNo = a.GRNo AND g.ItemID = a.ItemID" & IIf(strSubSQLWhere = "", "", " WHERE " & strSubSQLWhere)
            Else
                strSQL = "SELECT a.* FROM " & "vGRDetail" & " a LEFT JOIN " & "I_Item" & " b ON a." & "ItemID" & "= b." & "ItemId" & IIf(strSubSQLWhere = "", "", " WHERE " & strSubSQLWhere)
            End If

            GET_GR2A = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_GR2A = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Returns the consignment lines of one receipt from T_GRDetailCons, or all rows when the
    ''' number is blank. Only columns of a are selected.
    ''' </summary>
    Public Function GET_GR3(ByVal pi_strGRNo As String) As DataSet
        Dim strSQL As String = ""
        Dim strSQLWhere As String = ""
        Try
            If Trim(pi_strGRNo) <> "" Then
                strSQLWhere &= IIf(strSQLWhere = "", "", " AND ") & " a." & "GRNo" & "=" & pc_StrToSQL(pi_strGRNo)
            End If

            strSQL = "SELECT a.* FROM " & "T_GRDetailCons" & " a LEFT JOIN " & "I_Item" & " b ON a." & "ItemID" & "= b." & "ItemId" & IIf(strSQLWhere = "", "", " WHERE " & strSQLWhere)

            GET_GR3 = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_GR3 = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Returns the single most recently posted receipt header, optionally narrowed by date and
    ''' receipt number.
    ''' </summary>
    Public Function GET_GR4(Optional ByVal pi_strGRNo As String = "", Optional ByVal pi_dtDate As Object = "") As DataSet
        Dim strSQL As String = ""
        Dim strSQLWhere As String = ""

        ' The date filter is added only when pi_dtDate is recognised as a date. These filters are
        ' built before Try, so an exception raised here reaches the caller instead of the message
        ' box.
        If IsDate(pi_dtDate) Then
            strSQLWhere &= IIf(strSQLWhere = "", "", " AND ") & "GRDate" & "=" & pc_StrToSQL(pi_dtDate)
        End If
        If Trim(pi_strGRNo) <> "" Then
            strSQLWhere &= IIf(strSQLWhere = "", "", " AND ") & "GRNo" & "=" & pc_StrToSQL(pi_strGRNo)
        End If

        Try
            ' TOP 1 with PostedDate DESC picks the newest posted row. With no filters it is the
            ' latest receipt overall.
            strSQL = " SELECT TOP 1 * FROM T_GR" & IIf(strSQLWhere = "", "", " WHERE " & strSQLWhere) & " ORDER BY " & "PostedDate" & " DESC"

            GET_GR4 = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_GR4 = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Reads consignment detail rows for one receipt from the vRptGRDetailCons view, or all rows
    ''' when the number is blank.
    ''' </summary>
    Public Function GET_GR_CONSDETAIL(ByVal pi_strGRNo As String) As DataSet
        Dim strSQL As String = ""
        Dim strSQLWhere As String = ""
        Try
            If Trim(pi_strGRNo) <> "" Then
                strSQLWhere &= IIf(strSQLWhere = "", "", " AND ") & " a." & "GRNo" & "=" & pc_StrToSQL(pi_strGRNo)
            End If

            strSQL = "SELECT a.* FROM vRptGRDetailCons a" & IIf(strSQLWhere = "", "", " WHERE " & strSQLWhere)

            GET_GR_CONSDETAIL = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_GR_CONSDETAIL = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Works out, per item, price and branch, how much of a supplier's price-listed stock was sold
    ''' at the tills in a period but not yet received on a consignment receipt for that same period.
    ''' </summary>
    Public Function GET_GRDETCONS(ByVal pi_strSupplierId As String, _
                                ByVal pi_dtConsBegin As Date, _
                                ByVal pi_dtConsEnd As Date) As DataSet
        Dim strSql As String = ""

        Try
            ' Inner part a sums non-zero POS quantities dated within the inclusive BETWEEN range,
            ' grouped by item, price and branch. Part b sums quantities on consignment receipts
            ' whose ConsBeginDate and ConsEndDate equal the given dates exactly, so receipts for
            ' an overlapping but different period are not subtracted. For example, 12 sold at a
            ' branch with 5 already received gives 7. Rows are not filtered, so zero or negative
            ' results are returned too.
            strSql = "SELECT a.ItemId, a.ItemName, a.Qty - COALESCE(b.Qty, 0) Qty," & _
                    " a.UOM, a.Price, a.BranchId, a.BranchName FROM" & _
                    " (SELECT i.ItemId, i.ItemName, SUM(d.qty) Qty, i.BaseUOM UOM, l.Price, b.BranchId, b.BranchName, l.SupplierID" & _
                    " FROM M_PriceList l " & _
                    " JOIN I_Item i on i.ItemId = l.ItemId" & _
                    " JOIN S_POS2Detail d on d.ItemId = l.itemId" & _
                    " JOIN S_POS2 r on r.POSNo = d.POSNo" & _
                    " JOIN M_Branch b on b.BranchId = r.BranchId" & _
                    " WHERE l.SupplierID = " & pc_StrToSQL(pi_strSupplierId) & _
                    " AND d.qty <> 0" & _
                    " AND d.POSDate BETWEEN " & pc_StrToSQL(pi_dtConsBegin) & " AND " & pc_StrToSQL(pi_dtConsEnd) & _
                    " GROUP by i.ItemId, i.ItemName, i.BaseUOM, l.Price, b.BranchId, b.BranchName, l.SupplierID" & _
                    " ) a" & _
                    " LEFT JOIN ( " & _
                    " SELECT g.SupplierID, d.BranchID, d.ItemID, SUM(d.Qty) Qty" & _
                    " FROM T_GR g " & _
                    " JOIN T_GRDetailCons d ON g.GRNo = d.GRNo" & _
                    " WHERE g.SupplierID =  " & pc_StrToSQL(pi_strSupplierId) & _
                    " AND g.ConsBeginDate = " & pc_StrToSQL(pi_dtConsBegin) & _
                    " AND g.ConsEndDate = " & pc_StrToSQL(pi_dtConsEnd) & _
                    " GROUP BY g.SupplierID, d.BranchID, d.ItemID" & _
                    " ) b ON a.SupplierID = b.SupplierID AND a.BranchId = b.BranchID AND a.ItemId = b.ItemID" & _
                    " ORDER BY a.ItemId, a.ItemName, a.UOM, a.Price, a.BranchId, a.BranchName"
            GET_GRDETCONS = da_GetDS(strSql)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_GRDETCONS = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Totals DiscAmount1 per PONo over every receipt except the given one. A blank number includes
    ''' all receipts.
    ''' </summary>
    Public Function GET_GR_DISCAMOUNT(Optional ByVal pi_strGRNo As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strSQLWhere As String = ""
        Dim strSQLWhere2 As String = ""
        Try
            If Trim(pi_strGRNo) <> "" Then
                ' Plain assignment is enough because this is the only condition ever added.
                strSQLWhere2 = IIf(strSQLWhere2 = "", "", " AND ") & "GRNo" & "<>" & pc_StrToSQL(pi_strGRNo)
            End If

            strSQL = "SELECT PONo, SUM(DiscAmount1) AS DISCAMOUNT FROM T_GR" & IIf(strSQLWhere2 = "", "", " WHERE " & strSQLWhere2) & " GROUP BY " & "PONo"
            GET_GR_DISCAMOUNT = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_GR_DISCAMOUNT = Nothing
        End Try
    End Function
#End Region
End Class

' Builds SQL SELECT statements for report datasets and runs each through da_GetDS, with one method
' per report: the R_Report list, item price tags, purchase order, goods receipt, purchase return,
' purchase invoice header and detail, and sales invoice. Each method builds an optional WHERE
' clause in strCriteria, joining terms with AND and quoting values through pc_StrToSQL. Any
' exception shows a message box and returns Nothing, so callers must handle a Nothing result. The
' invoice methods join two SELECTs with UNION ALL and tag each row with STS 0 or 1 so the rows can
' be told apart and sorted by source.
Partial Public Class clsReport
    ''' <summary>
    ''' With the default "" or a blank ID, no criterion is added and every R_Report row comes back
    ''' sorted by ReportOrder; with an ID, only the matching rows are selected.
    ''' </summary>
    Function GET_REPORT(Optional ByVal pi_strReportID As String = "") As DataSet
        Dim strSQLExec As String = ""
        Dim strCriteria As String = ""

        Try
            ' The IIf prefix adds " AND " only when strCriteria already holds a term, so this
            ' first term becomes ReportId= followed by the value as quoted by pc_StrToSQL.
            If Trim(pi_strReportID) <> "" Then strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "ReportId" & "=" & pc_StrToSQL(pi_strReportID)

            strSQLExec = "SELECT * FROM R_Report" & IIf(strCriteria = "", "", " WHERE " & strCriteria) & " ORDER BY " & "ReportOrder"

            Return da_GetDS(strSQLExec)
        Catch ex As Exception
            ' Errors from building or running the query end here, and the caller receives Nothing
            ' instead of an exception.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

#Region "MASTER"

    ''' <summary>
    ''' Returns item detail rows for the current branch with name, barcodes and selling price. The
    ''' LEFT JOIN keeps detail rows whose ItemId has no I_Item row, leaving those item columns null.
    ''' </summary>
    Function GET_REP_PRICETAG(ByVal pi_strItemID As String) As DataSet
        Dim strSQLExec As String = ""
        Dim strCriteria As String = ""

        Try
            ' pi_strItemID is a comma-separated list; for example "A1, 'B2'" becomes IN( with A1
            ' and B2 each quoted once by pc_StrToSQL ). A blank list adds no item filter, so every
            ' item of the branch is returned.
            If Trim(pi_strItemID) <> "" Then strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "a." & "ItemId" & " IN(" & ItemIdListToSQL(pi_strItemID) & ")"
            ' This branch filter is always added, so the WHERE clause is never empty here, and
            ' G_strBranchID must hold the branch before the call.
            strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "a." & "BranchID" & "=" & pc_StrToSQL(G_strBranchID)

            strSQLExec = "SELECT a.ItemId, b.ItemName, b.ItemStructName, b.Barcode1, b.Barcode2, b.Barcode3, a.SellingPrice" & _
                         " FROM I_ItemDetail a" & _
                         " LEFT JOIN I_Item b ON a.ItemId= b.ItemId" & _
                         IIf(strCriteria = "", "", " WHERE " & strCriteria)

            Return da_GetDS(strSQLExec)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Trims each comma-separated piece, and removes the outer quotes from a piece wrapped in
    ''' single quotes while collapsing doubled quotes, so plain and pre-quoted IDs are quoted
    ''' exactly once. Example: 'O''Neil' becomes O'Neil before requoting. Empty pieces, such as
    ''' those from "A1,,B2" or a trailing comma, are still quoted and added.
    ''' </summary>
    Private Function ItemIdListToSQL(ByVal pi_strItemIDList As String) As String
        Dim lstItems As New System.Collections.Generic.List(Of String)
        For Each strItem As String In pi_strItemIDList.Split(","c)
            Dim strValue As String = Trim(strItem)
            ' The length check stops a lone "'" from counting as both the opening and the closing
            ' quote, so it passes through unchanged.
            If strValue.Length >= 2 AndAlso strValue.StartsWith("'") AndAlso strValue.EndsWith("'") Then
                strValue = strValue.Substring(1, strValue.Length - 2).Replace("''", "'")
            End If
            lstItems.Add(pc_StrToSQL(strValue))
        Next
        Return String.Join(",", lstItems)
    End Function

#End Region


#Region "TRANSACTION"

#Region "PURCHASE"

    ''' <summary>
    ''' Returns one row per PO detail line, repeating the header, the supplier address and payment
    ''' term, and the item barcodes on each row. Because of the LEFT JOINs, a PO with no lines still
    ''' yields one row with null detail columns. A blank PONo returns all POs.
    ''' </summary>
    Function GET_REP_PO(ByVal pi_strPONo As String) As DataSet
        Dim strSQLExec As String = ""
        Dim strCriteria As String = ""

        Try
            If Trim(pi_strPONo) <> "" Then strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "a." & "PONo" & "=" & pc_StrToSQL(pi_strPONo)

            ' The detail DiscAmount is renamed DiscAmountItem so it does not collide with the
            ' header a.DiscAmount in the result columns.
            strSQLExec = "SELECT a.PONo, a.PODate, a.ExpDate, a.DeliveryDate, a.SupplierID, a.SupplierName, c.Address, c.TermOfPayment, a.BranchID, a.BranchName, a.DelAddress, a.StsFreeGoods, a.StsPartial, a.Remark, " & _
                         "b.ID, b.ItemID, d.Barcode1, d.Barcode2, d.Barcode3, b.ItemName, b.UOM, b.Qty, b.Price, b.DiscRate1, b.DiscRate2, b.DiscAmount AS DiscAmountItem, b.SubTotal, " & _
                         "a.TotalTransaction, a.DiscRate, a.DiscAmount, a.DiscAmount1, a.TaxRate, a.TaxAmount, a.FinalTotal" & _
                         " FROM T_PO a" & _
                         " LEFT JOIN T_PODetail b ON a.PONo= b.PONo" & _
                         " LEFT JOIN M_Supplier c ON a.SupplierID= c.SupplierId" & _
                         " LEFT JOIN I_Item d ON b.ItemID= d.ItemId" & _
                         IIf(strCriteria = "", "", " WHERE " & strCriteria)

            Return da_GetDS(strSQLExec)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns one row per goods-receipt line with header fields and item barcodes. It has no price
    ''' columns, and a blank GRNo returns every receipt.
    ''' </summary>
    Function GET_REP_GR(ByVal pi_strGRNo As String) As DataSet
        Dim strSQLExec As String = ""
        Dim strCriteria As String = ""

        Try
            If Trim(pi_strGRNo) <> "" Then strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "a." & "GRNo" & "=" & pc_StrToSQL(pi_strGRNo)

            strSQLExec = "SELECT a.GRNo, a.GRDate, a.StsPosted, a.PONo, a.PODate, a.SupplierID, a.SupplierName, a.BranchID, a.BranchName, a.RefNo, a.DeliveryBy, a.VehicleNo, a.ReceiveBy, a.Remark, " & _
                         "b.ID, b.ItemID, d.Barcode1, d.Barcode2, d.Barcode3, b.ItemName, b.UOM, b.Qty" & _
                         " FROM T_GR a" & _
                         " LEFT JOIN T_GRDetail b ON a.GRNo= b.GRNo" & _
                         " LEFT JOIN I_Item d ON b.ItemID= d.ItemId" & _
                         IIf(strCriteria = "", "", " WHERE " & strCriteria)

            Return da_GetDS(strSQLExec)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Detail columns keep the names DiscRate and DiscAmount, so the header discount columns are
    ''' renamed DiscRateH and DiscAmountH. There is no I_Item join, so barcodes are not returned.
    ''' </summary>
    Function GET_REP_PRET(ByVal pi_strPRetNo As String) As DataSet
        Dim strSQLExec As String = ""
        Dim strCriteria As String = ""

        Try
            If Trim(pi_strPRetNo) <> "" Then strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "a." & "PRetNo" & "=" & pc_StrToSQL(pi_strPRetNo)

            strSQLExec = "SELECT a.PRetNo, a.PRetDate, a.StsPosted, a.GRNo, a.GRDate, a.SupplierID, a.SupplierName, a.BranchID, a.BranchName, a.Remark, " & _
                         "b.ItemID, b.ItemName, b.UOM, b.Qty, b.Price, b.DiscRate, b.DiscAmount, b.DetailAmount, " & _
                         "a.DiscRate AS DiscRateH, a.DiscAmount AS DiscAmountH, a.DiscAmount1, a.TaxRate, a.TaxAmount, a.FinalAmount" & _
                         " FROM T_PurchaseReturn a" & _
                         " LEFT JOIN T_PurchaseReturnDetail b ON a.PRetNo= b.PRetNo" & _
                         IIf(strCriteria = "", "", " WHERE " & strCriteria)

            Return da_GetDS(strSQLExec)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Lists the transactions settled by a purchase invoice: goods receipts from T_PInvGR with STS
    ''' 0 and returns from T_PInvReturn with STS 1. Each row repeats the invoice header, the
    ''' supplier address and bank, and the branch address.
    ''' </summary>
    Function GET_REP_PINV(ByVal pi_strPInvNo As String) As DataSet
        Dim strSQLExec As String = ""
        Dim strSQLExec0 As String = ""
        Dim strSQLExec1 As String = ""
        Dim strCriteria As String = ""

        Try
            ' The filter is on b.PInvNo, the joined invoice side. When a number is given, link
            ' rows with no matching T_PInv are excluded, because b.PInvNo is null for them.
            If Trim(pi_strPInvNo) <> "" Then strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "b." & "PInvNo" & "=" & pc_StrToSQL(pi_strPInvNo)

            ' M_Bank is joined twice, as c for the invoice BankID and as f for the supplier's own
            ' bank. BankName and SUPPBANKNAME keep the two apart.
            strSQLExec0 = "SELECT 0 AS STS, b.PInvNo, b.PInvDate, b.StsPosted, b.SupplierID, b.SupplierName, e.Address AS SUPPADDR, e.BankId AS SUPPBANKID, f.BankName AS SUPPBANKNAME, e.NoRekening, e.NamaRekening, b.TermOfPayment, b.BranchID, b.BranchName, d.Address AS BRANCHADDR, b.NoInvSupplier1, b.NoInvTax, a.GRNo AS TRANSNO, a.GRDate AS TRANSDATE," & _
                          " a.TotalTransaction AS TotalTransaction, a.DiscRate, a.DiscAmount, a.DiscAmount1, a.TaxRate, a.TaxAmount, a.FinalTotal," & _
                          " b.TotalTransactionGR, b.TotalTransactionPRet, b.DiscRate DISCRATE0, b.DiscAmount DISCAMOUNT0, b.TaxRate TAXRATE0, b.TaxAmount TAXAMOUNT0, b.PPHRate PPHRATE1, b.PPHAmount PPHAMOUNT1," & _
                          " b.MailerRefNo, b.MailerBillNo, b.MailerCharge, b.BankID, c.BankName, b.BankCharge," & _
                          " b.FinalAmountPInv, b.FinalAmountDN, b.FinalAmount, b.Remark" & _
                          " FROM T_PInvGR a" & _
                          " LEFT JOIN T_PInv b ON a.PInvNo= b.PInvNo" & _
                          " LEFT JOIN M_Bank c ON b.BankID= c.BankID" & _
                          " LEFT JOIN M_Branch d ON b.BranchID= d.BranchId" & _
                          " LEFT JOIN M_Supplier e ON b.SupplierID= e.SupplierId" & _
                          " LEFT JOIN M_Bank f ON e.BankId= f.BankID" & _
                          IIf(strCriteria = "", "", " WHERE " & strCriteria)

            ' For UNION ALL, this column list must match the first SELECT in count and order. The
            ' return table's Amount, PRetNo and PRetDate are therefore renamed TotalTransaction,
            ' TRANSNO and TRANSDATE.
            strSQLExec1 = "SELECT 1 AS STS, b.PInvNo, b.PInvDate, b.StsPosted, b.SupplierID, b.SupplierName, e.Address AS SUPPADDR, e.BankId AS SUPPBANKID, f.BankName AS SUPPBANKNAME, e.NoRekening, e.NamaRekening, b.TermOfPayment, b.BranchID, b.BranchName, d.Address AS BRANCHADDR, b.NoInvSupplier1, b.NoInvTax, a.PRetNo AS TRANSNO, a.PRetDate AS TRANSDATE," & _
                          " a.Amount AS TotalTransaction, a.DiscRate, a.DiscAmount, a.DiscAmount1, a.TaxRate, a.TaxAmount, a.FinalTotal," & _
                          " b.TotalTransactionGR, b.TotalTransactionPRet, b.DiscRate DISCRATE0, b.DiscAmount DISCAMOUNT0, b.TaxRate TAXRATE0, b.TaxAmount TAXAMOUNT0, b.PPHRate PPHRATE1, b.PPHAmount PPHAMOUNT1," & _
                          " b.MailerRefNo, b.MailerBillNo, b.MailerCharge, b.BankID, c.BankName, b.BankCharge," & _
                          " b.FinalAmountPInv, b.FinalAmountDN, b.FinalAmount, b.Remark" & _
                          " FROM T_PInvReturn a" & _
                          " LEFT JOIN T_PInv b ON a.PInvNo= b.PInvNo" & _
                          " LEFT JOIN M_Bank c ON b.BankID= c.BankID" & _
                          " LEFT JOIN M_Branch d ON b.BranchID= d.BranchId" & _
                          " LEFT JOIN M_Supplier e ON b.SupplierID= e.SupplierId" & _
                          " LEFT JOIN M_Bank f ON e.BankId= f.BankID" & _
                          IIf(strCriteria = "", "", " WHERE " & strCriteria)

            ' The ORDER BY applies to the whole union: all goods-receipt rows (STS 0) come before
            ' return rows (STS 1), ordered by TRANSNO within each group. Both halves use the same
            ' strCriteria.
            strSQLExec = strSQLExec0 & " UNION ALL " & strSQLExec1 & _
                         " ORDER BY STS, TRANSNO"

            Return da_GetDS(strSQLExec)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the invoice's item lines, aggregated per item, with goods-receipt lines tagged STS 0
    ''' and return lines tagged STS 1.
    ''' </summary>
    Function GET_REP_PINVDET(ByVal pi_strPInvNo As String) As DataSet
        Dim strSQLExec As String = ""
        Dim strSQLExec0 As String = ""
        Dim strSQLExec1 As String = ""
        Dim strCriteria As String = ""

        Try
            If Trim(pi_strPInvNo) <> "" Then strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "b." & "PInvNo" & "=" & pc_StrToSQL(pi_strPInvNo)

            ' The GROUP BY merges lines with the same item, UOM, price and both discount rates
            ' into one row summing Qty, DiscAmount and Total. For example, two lines of 5 and 3
            ' units at the same price and discounts give Qty 8.
            strSQLExec0 = "SELECT 0 AS STS, b.PInvNo, a.ItemID, a.ItemName, a.UOM, SUM(a.Qty) AS Qty, a.Price," & _
                          " a.DiscRate1 AS DiscRate1, a.DiscRate2 AS DiscRate2, SUM(a.DiscAmount) AS DiscAmount, SUM(a.Total) AS Total" & _
                          " FROM T_PInvGRDetail a" & _
                          " LEFT JOIN T_PInv b ON a.PInvNo= b.PInvNo" & _
                          IIf(strCriteria = "", "", " WHERE " & strCriteria) & _
                          " GROUP BY b." & "PInvNo" & ", a." & "ItemID" & ", a." & "ItemName" & ", a." & "UOM" & ", a." & "Price" & ", a." & "DiscRate1" & ", a." & "DiscRate2"

            ' Return detail has a single DiscRate, so it is returned as DiscRate1 with a constant
            ' 0 as DiscRate2 to line up with the first SELECT's columns.
            strSQLExec1 = "SELECT 1 AS STS, b.PInvNo, a.ItemID, a.ItemName, a.UOM, SUM(a.Qty) AS Qty, a.Price," & _
                          " a.DiscRate AS DiscRate1, 0 AS DiscRate2, SUM(a.DiscAmount) AS DiscAmount, SUM(a.Total) AS Total" & _
                          " FROM T_PInvReturnDetail a" & _
                          " LEFT JOIN T_PInv b ON a.PInvNo= b.PInvNo" & _
                          IIf(strCriteria = "", "", " WHERE " & strCriteria) & _
                          " GROUP BY b." & "PInvNo" & ", a." & "ItemID" & ", a." & "ItemName" & ", a." & "UOM" & ", a." & "Price" & ", a." & "DiscRate"

            ' Goods-receipt lines are placed before return lines, then ordered by item within each
            ' group.
            strSQLExec = strSQLExec0 & " UNION ALL " & strSQLExec1 & _
                         " ORDER BY STS, a.ItemID"

            Return da_GetDS(strSQLExec)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

#End Region

#Region "SALES"

    ''' <summary>
    ''' Mirrors GET_REP_PINV for sales: delivery orders from T_SInvDO with STS 0 and sales returns
    ''' from T_SInvReturn with STS 1, each repeating the invoice header and the customer and branch
    ''' addresses. The invoice-level tax is renamed TaxRateSInv and TaxAmountSInv so it does not
    ''' collide with the per-transaction a.TaxRate and a.TaxAmount.
    ''' </summary>
    Function GET_REP_SINV(ByVal pi_strSInvNo As String) As DataSet
        Dim strSQLExec As String = ""
        Dim strSQLExec0 As String = ""
        Dim strSQLExec1 As String = ""
        Dim strCriteria As String = ""

        Try
            If Trim(pi_strSInvNo) <> "" Then strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "b." & "SInvNo" & "=" & pc_StrToSQL(pi_strSInvNo)

            strSQLExec0 = "SELECT 0 AS STS, b.SInvNo, b.SInvDate, b.DueDate, b.StsPosted, b.CustomerID, b.CustomerName, d.Address AS CUSTADDR, b.BranchID, b.BranchName, c.Address AS BRANCHADDR, a.DONo AS TRANSNO, a.DODate AS TRANSDATE," & _
                          " a.TotalTransaction AS TotalTransaction, a.DiscRate, a.DiscAmount, a.DiscAmount1, a.TaxRate, a.TaxAmount, a.FinalTotal," & _
                          " b.TotalTransactionDO, b.TotalTransactionSRet, b.DeliveryFee, b.FinalAmountSInv, b.FinalAmountCN, b.FinalAmount, b.Remark, b.TaxRate AS TaxRateSInv, b.TaxAmount AS TaxAmountSInv" & _
                          " FROM T_SInvDO a" & _
                          " LEFT JOIN T_SInv b ON a.SInvNo= b.SInvNo" & _
                          " LEFT JOIN M_Branch c ON b.BranchID= c.BranchId" & _
                          " LEFT JOIN M_Customer d ON b.CustomerID= d.CustomerId" & _
                          IIf(strCriteria = "", "", " WHERE " & strCriteria)

            ' Columns match the first SELECT one for one; the return's Amount, SRetNo and SRetDate
            ' are renamed TotalTransaction, TRANSNO and TRANSDATE.
            strSQLExec1 = "SELECT 1 AS STS, b.SInvNo, b.SInvDate, b.DueDate, b.StsPosted, b.CustomerID, b.CustomerName, d.Address AS CUSTADDR, b.BranchID, b.BranchName, c.Address AS BRANCHADDR, a.SRetNo AS TRANSNO, a.SRetDate AS TRANSDATE," & _
                          " a.Amount AS TotalTransaction, a.DiscRate, a.DiscAmount, a.DiscAmount1, a.TaxRate, a.TaxAmount, a.FinalTotal," & _
                          " b.TotalTransactionDO, b.TotalTransactionSRet, b.DeliveryFee, b.FinalAmountSInv, b.FinalAmountCN, b.FinalAmount, b.Remark, b.TaxRate AS TaxRateSInv, b.TaxAmount AS TaxAmountSInv" & _
                          " FROM T_SInvReturn a" & _
                          " LEFT JOIN T_SInv b ON a.SInvNo= b.SInvNo" & _
                          " LEFT JOIN M_Branch c ON b.BranchID= c.BranchId" & _
                          " LEFT JOIN M_Customer d ON b.CustomerID= d.CustomerId" & _
                          IIf(strCriteria = "", "", " WHERE " & strCriteria)

            ' Delivery-order rows come before sales-return rows, ordered by transaction number
            ' within each group.
            strSQLExec = strSQLExec0 & " UNION ALL " & strSQLExec1 & _
                         " ORDER BY STS, TRANSNO"

            Return da_GetDS(strSQLExec)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

#End Region

#End Region


End Class

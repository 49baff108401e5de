' Builds two store contribution datasets from concatenated SQL: one by item category and one by
' main supplier, each across every region. Both functions turn the optional date pair into a sales
' date filter and a stock cutoff date. A sales subquery and a stock-on-hand subquery, each grouped
' by region and report key, are left-joined onto every key crossed with every region, so pairs
' with no activity show zero. On any exception the message is shown in a box and Nothing is
' returned instead of a dataset.
Imports System.Data.SqlClient
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class clsReport

#Region "Store Contribution Dominance"
    ''' <summary>
    ''' Returns one national row per category (STS 0) followed by one row per category and region
    ''' (STS 1). Each row has an average sales cost VALUE and stock on hand split into store
    ''' (SOHSTR) and warehouse (SOHDC) columns. When neither argument is a valid date, both filters
    ''' stay empty. Sales then cover all dates, and stock is the latest posted movement with no
    ''' cutoff.
    ''' </summary>
    Public Function GET_RPT_SCD_BYCATEGORY(Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "") As DataSet
        Dim bsMaster As New clsMaster
        Dim DS As DataSet
        Dim STR As String = ""
        Dim strSQL1 As String = ""
        Dim strSQL2 As String = ""
        Dim strSQL3 As String = ""
        Dim strSQL4 As String = ""
        Dim StrWhere As String = ""
        Dim StrWhere2 As String = ""

        Try
            ' Two valid, different dates give an inclusive sales range with stock taken as of the
            ' second date. Two equal dates, or only one valid date, narrow sales to that single
            ' day and take stock as of that day.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    StrWhere = "b.POSDate=" & pc_StrToSQL(pi_dtDate1)
                    StrWhere2 = "a.TransactionDate<=" & pc_StrToSQL(pi_dtDate1)
                Else
                    StrWhere = "b.POSDate>=" & pc_StrToSQL(pi_dtDate1) & " AND b.POSDate<=" & pc_StrToSQL(pi_dtDate2)
                    StrWhere2 = "a.TransactionDate<=" & pc_StrToSQL(pi_dtDate2)

                End If
            ElseIf IsDate(pi_dtDate1) Then
                StrWhere = "b.POSDate=" & pc_StrToSQL(pi_dtDate1)
                StrWhere2 = "a.TransactionDate<=" & pc_StrToSQL(pi_dtDate1)
            Else
                ' Only the second date is valid here, so it plays the role the first date plays in
                ' the branch above.
                If IsDate(pi_dtDate2) Then StrWhere = "b.POSDate=" & pc_StrToSQL(pi_dtDate2)
                If IsDate(pi_dtDate2) Then StrWhere2 = "a.TransactionDate<=" & pc_StrToSQL(pi_dtDate2)
            End If
            ' Sales cost per region and category is the sum of Qty times COGS divided by a fixed
            ' 30, whatever the date range. For example, 60 units at a cost of 5 give 300, reported
            ' as 10. Sales rows whose branch, region or item is missing still pass the left joins
            ' and group under null keys.
            strSQL1 = "SELECT e." & FieldNm.RegionID & ", e." & FieldNm.RegionName & ", f.CategoryId, g." & FieldNm.CategoryName & ", " &
                        "(SUM(a." & FieldNm.Qty & " * a." & FieldNm.COGS & ")/30) AS VALUE " &
                        "FROM " & TableNm.SalesDetail & " a " &
                        "LEFT JOIN " & TableNm.Sales & " b ON a." & FieldNm.POSNo & "= b." & FieldNm.POSNo & " " &
                        "LEFT JOIN " & TableNm.Branch & " c ON b.BranchId= c.BranchId " &
                        "LEFT JOIN " & TableNm.SubRegion & " d ON c." & FieldNm.SubRegionID & "= d." & FieldNm.subRegionID & " " &
                        "LEFT JOIN " & TableNm.Region & " e ON d." & FieldNm.RegionID & "= e." & FieldNm.RegionID & " " &
                        "LEFT JOIN " & TableNm.Item & " f ON a.ItemID= f.ItemId " &
                        "LEFT JOIN " & TableNm.ItemCategory & " g ON f.CategoryId= g.CategoryID" &
                        IIf(StrWhere = "", "", " WHERE " & StrWhere) &
                        " GROUP BY e." & FieldNm.RegionID & ", e." & FieldNm.RegionName & ", f.CategoryId, g." & FieldNm.CategoryName

            ' For each branch and item, stock on hand is the QtyAfter of the highest posted
            ' StockMovementID on or before the cutoff. The IS NOT NULL test keeps only those
            ' latest movements, and only stock items count. Quantities are split into store and
            ' warehouse columns by branch type.
            strSQL2 = "SELECT e." & FieldNm.RegionID & ", f." & FieldNm.RegionName & ", b.CategoryId, g." & FieldNm.CategoryName & ", " &
                        "SUM(CASE WHEN d." & TblBranch.BranchType & " = '" & BranchType.STORE & "' THEN " & FieldNm.QtyAfter & " ELSE 0 END) AS SOHSTR, " &
                        "SUM(CASE WHEN d." & TblBranch.BranchType & " = '" & BranchType.WAREHOUSE & "' THEN " & FieldNm.QtyAfter & " ELSE 0 END) AS SOHDC " &
                        "FROM " & TableNm.StockMovement & " a " &
                        "LEFT JOIN " & TableNm.Item & " b ON a.ItemID= b.ItemId " &
                        "LEFT JOIN " &
                        "( " &
                        "SELECT x.BranchID, x.ItemID, (" &
                        "SELECT TOP 1 a." & FieldNm.StockMovementID & " AS " & FieldNm.StockMovementID &
                        " FROM " & TableNm.StockMovement & " a" &
                        IIf(StrWhere2 = "", " WHERE ", " WHERE " & StrWhere2 & " AND ") &
                        " a." & FieldNm.Posted & "= 1 AND a.BranchID=x.BranchID AND a.ItemID = x.ItemID" &
                        " ORDER BY a." & FieldNm.StockMovementID & " DESC" &
                        ") AS " & FieldNm.StockMovementID &
                        " FROM " & TableNm.StockMovement & " x" &
                        " GROUP BY x.BranchID, x.ItemID" &
                        ") c ON a." & FieldNm.StockMovementID & "= c." & FieldNm.StockMovementID & " " &
                        "LEFT JOIN " & TableNm.Branch & " d ON a.BranchID = d.BranchId " &
                        "LEFT JOIN " & TableNm.SubRegion & " e ON d." & FieldNm.SubRegionID & " = e." & FieldNm.SubRegionID & " " &
                        "LEFT JOIN " & TableNm.Region & " f ON e." & FieldNm.RegionID & " = f." & FieldNm.RegionID & " " &
                        "LEFT JOIN " & TableNm.ItemCategory & " g ON b.CategoryId = g.CategoryID " &
                        "WHERE c." & FieldNm.StockMovementID & " IS NOT NULL AND a." & FieldNm.Posted & "= 1 AND b." & FieldNm.StatusItem & "= '" & StatusItem.STOCK & "'" &
                        " GROUP BY e." & FieldNm.RegionID & ", f." & FieldNm.RegionName & ", b.CategoryId, g." & FieldNm.CategoryName

            ' The left join on 1=1 pairs every category with every region, and both subqueries
            ' join on category and region. Summing over regions then gives national totals.
            ' COALESCE turns pairs with no sales or stock into 0, so a category with VALUE 10 in
            ' one region and none elsewhere totals 10.
            strSQL3 = "SELECT 0 AS STS, 'NATIONAL' AS RegionID, 'NATIONAL' AS RegionName, a.CategoryID, a.CategoryName, " &
                        "SUM(COALESCE(c.VALUE, 0)) AS VALUE, " &
                        "SUM(COALESCE(d.SOHSTR, 0)) AS SOHSTR, " &
                        "SUM(COALESCE(d.SOHDC,0)) AS SOHDC " &
                        "FROM I_ItemCategory a " &
                        "LEFT JOIN M_Region b ON 1=1 " &
                        "LEFT JOIN (" & strSQL1 & ") c ON a.CategoryID= c.CategoryId AND b.RegionID= c.RegionID " &
                        "LEFT JOIN (" & strSQL2 & ") d ON a.CategoryID= d.CategoryId AND b.RegionID= d.RegionID " &
                        "GROUP BY a.CategoryID, a.CategoryName"

            ' Uses the same category-region grid without grouping, so each pair yields its own
            ' row. Because strSQL1 and strSQL2 are embedded again here, the database evaluates
            ' them in both halves of the union.
            strSQL4 = "SELECT 1 AS STS, b.RegionID, b.RegionName, a.CategoryID, a.CategoryName, " &
                        "COALESCE(c.VALUE, 0) AS VALUE, " &
                        "COALESCE(d.SOHSTR, 0) AS SOHSTR, " &
                        "COALESCE(d.SOHDC,0) AS SOHDC " &
                        "FROM I_ItemCategory a " &
                        "LEFT JOIN M_Region b ON 1=1 " &
                        "LEFT JOIN (" & strSQL1 & ") c ON a.CategoryID= c.CategoryId AND b.RegionID= c.RegionID " &
                        "LEFT JOIN (" & strSQL2 & ") d ON a.CategoryID= d.CategoryId AND b.RegionID= d.RegionID"

            ' Both halves list the same eight columns in the same order, which UNION ALL requires.
            ' The trailing ORDER BY sorts the combined result, so STS 0 puts the national rows
            ' first. Within each group, rows sort by region and then by category name.
            STR = strSQL3 & " UNION ALL " & strSQL4 & " ORDER BY STS, RegionID, CategoryName"

            ' da_GetDS runs the finished statement and supplies the returned dataset. Any failure
            ' there, including SQL errors, reaches the Catch below.
            DS = da_GetDS(STR)
        Catch ex As Exception
            ' The error is reported in a box rather than rethrown, so callers must check for
            ' Nothing before using the result.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try

        Return DS
    End Function

    ''' <summary>
    ''' Supplier version of the report: one row per main supplier and region, with average sales
    ''' cost VALUE and a single SOH column. Stock is summed across all branch types, and there is no
    ''' national rollup. The optional dates follow the same rules as the category version.
    ''' </summary>
    Public Function GET_RPT_SCD_BYSUPPLIER(Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "") As DataSet
        Dim bsMaster As New clsMaster
        Dim DS As DataSet
        Dim STR As String = ""
        Dim strSQL1 As String = ""
        Dim strSQL2 As String = ""
        Dim strSQL3 As String = ""
        Dim strSQL4 As String = ""
        Dim StrWhere As String = ""
        Dim StrWhere2 As String = ""

        Try
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    StrWhere = "b.POSDate=" & pc_StrToSQL(pi_dtDate1)
                    StrWhere2 = "a.TransactionDate<=" & pc_StrToSQL(pi_dtDate1)
                Else
                    StrWhere = "b.POSDate>=" & pc_StrToSQL(pi_dtDate1) & " AND b.POSDate<=" & pc_StrToSQL(pi_dtDate2)
                    StrWhere2 = "a.TransactionDate<=" & pc_StrToSQL(pi_dtDate2)

                End If
            ElseIf IsDate(pi_dtDate1) Then
                StrWhere = "b.POSDate=" & pc_StrToSQL(pi_dtDate1)
                StrWhere2 = "a.TransactionDate<=" & pc_StrToSQL(pi_dtDate1)
            Else
                If IsDate(pi_dtDate2) Then StrWhere = "b.POSDate=" & pc_StrToSQL(pi_dtDate2)
                If IsDate(pi_dtDate2) Then StrWhere2 = "a.TransactionDate<=" & pc_StrToSQL(pi_dtDate2)
            End If
            ' Sales are attributed to the sold item's main supplier, not to any supplier on the
            ' sale itself. The divide-by-30 average works as it does in the category report.
            strSQL1 = "SELECT f." & FieldNm.MainSupplierID & ", g." & FieldNm.SupplierName & ", e." & FieldNm.RegionID & ", e." & FieldNm.RegionName & ", " &
                        "(SUM(a." & FieldNm.Qty & " * a." & FieldNm.COGS & ")/30) AS VALUE " &
                        "FROM " & TableNm.SalesDetail & " a " &
                        "LEFT JOIN " & TableNm.Sales & " b ON a." & FieldNm.POSNo & "= b." & FieldNm.POSNo & " " &
                        "LEFT JOIN " & TableNm.Branch & " c ON b.BranchId= c.BranchId " &
                        "LEFT JOIN " & TableNm.SubRegion & " d ON c." & FieldNm.SubRegionID & "= d." & FieldNm.subRegionID & " " &
                        "LEFT JOIN " & TableNm.Region & " e ON d." & FieldNm.RegionID & "= e." & FieldNm.RegionID & " " &
                        "LEFT JOIN " & TableNm.Item & " f ON a.ItemID= f.ItemId " &
                        "LEFT JOIN " & TableNm.Supplier & " g ON f." & FieldNm.MainSupplierID & "= g." & FieldNm.SupplierID &
                        IIf(StrWhere = "", "", " WHERE " & StrWhere) &
                        " GROUP BY f." & FieldNm.MainSupplierID & ", g." & FieldNm.SupplierName & ", e." & FieldNm.RegionID & ", e." & FieldNm.RegionName

            ' Stock on hand uses the same latest-posted-movement-per-branch-and-item subquery and
            ' the same cutoff. Because QtyAfter is summed for every branch type, store and
            ' warehouse stock fall into one total. Only items with stock status are counted.
            strSQL2 = "SELECT b." & FieldNm.MainSupplierID & ", g." & FieldNm.SupplierName & ", e." & FieldNm.RegionID & ", f." & FieldNm.RegionName & ", " &
                        "SUM(" & FieldNm.QtyAfter & ") AS SOH " &
                        "FROM " & TableNm.StockMovement & " a " &
                        "LEFT JOIN " & TableNm.Item & " b ON a.ItemID= b.ItemId " &
                        "LEFT JOIN " &
                        "( " &
                        "SELECT x.BranchID, x.ItemID, (" &
                        "SELECT TOP 1 a." & FieldNm.StockMovementID & " AS " & FieldNm.StockMovementID &
                        " FROM " & TableNm.StockMovement & " a" &
                        IIf(StrWhere2 = "", " WHERE ", " WHERE " & StrWhere2 & " AND ") &
                        " a." & FieldNm.Posted & "= 1 AND a.BranchID=x.BranchID AND a.ItemID = x.ItemID" &
                        " ORDER BY a." & FieldNm.StockMovementID & " DESC" &
                        ") AS " & FieldNm.StockMovementID &
                        " FROM " & TableNm.StockMovement & " x" &
                        " GROUP BY x.BranchID, x.ItemID" &
                        ") c ON a." & FieldNm.StockMovementID & "= c." & FieldNm.StockMovementID & " " &
                        "LEFT JOIN " & TableNm.Branch & " d ON a.BranchID = d.BranchId " &
                        "LEFT JOIN " & TableNm.SubRegion & " e ON d." & FieldNm.SubRegionID & " = e." & FieldNm.SubRegionID & " " &
                        "LEFT JOIN " & TableNm.Region & " f ON e." & FieldNm.RegionID & " = f." & FieldNm.RegionID & " " &
                        "LEFT JOIN " & TableNm.Supplier & " g ON b." & FieldNm.MainSupplierID & " = g." & FieldNm.SupplierID & " " &
                        "WHERE c." & FieldNm.StockMovementID & " IS NOT NULL AND a." & FieldNm.Posted & "= 1 AND b." & FieldNm.StatusItem & "= '" & StatusItem.STOCK & "'" &
                        " GROUP BY b." & FieldNm.MainSupplierID & ", g." & FieldNm.SupplierName & ", e." & FieldNm.RegionID & ", f." & FieldNm.RegionName

            ' The base table is Item, which holds many rows per supplier, crossed with every
            ' region. VALUE and SOH depend only on supplier and region, so DISTINCT folds those
            ' item rows into one row per supplier and region. Only suppliers referenced by some
            ' item appear in the output.
            STR = "SELECT DISTINCT a." & FieldNm.MainSupplierID & ", b." & FieldNm.SupplierName & ", " &
                    "c." & FieldNm.RegionID & ", c." & FieldNm.RegionName & ", COALESCE(d.VALUE, 0) AS VALUE, COALESCE(e.SOH, 0) AS SOH " &
                    "FROM " & TableNm.Item & " a " &
                    "LEFT JOIN " & TableNm.Supplier & " b ON a." & FieldNm.MainSupplierID & "=b." & FieldNm.SupplierID & " " &
                    "LEFT JOIN " & TableNm.Region & " c ON 1=1 " &
                    "LEFT JOIN (" & strSQL1 & ") d ON a." & FieldNm.MainSupplierID & "= d." & FieldNm.MainSupplierID & " AND c." & FieldNm.RegionID & "= d." & FieldNm.RegionID & " " &
                    "LEFT JOIN (" & strSQL2 & ") e ON a." & FieldNm.MainSupplierID & "= e." & FieldNm.MainSupplierID & " AND c." & FieldNm.RegionID & "= e." & FieldNm.RegionID & " " &
                    "ORDER BY a." & FieldNm.MainSupplierID & ", c." & FieldNm.RegionID

            ' The supplier query runs through the same data access call as the category report,
            ' and any failure there reaches the Catch below.
            DS = da_GetDS(STR)
        Catch ex As Exception
            ' As with the category report, errors surface only as a message box and a Nothing
            ' result.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try

        Return DS
    End Function
#End Region
End Class

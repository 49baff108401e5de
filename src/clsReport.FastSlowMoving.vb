' Builds and runs the SQL for an item fast/slow moving report and returns the resulting DataSet.
' The function first turns the date, branch and category arguments into three filter strings. One
' filter is for sales rows from vRptItemFastMoving1, one for R_StockMovement rows and one for
' R_StockOnHand rows. G_isHeadOffice picks the query shape: head office reads stock from the
' R_StockOnHand snapshot on the stock date, and other installs take the latest posted
' R_StockMovement row up to the end date. pi_intRepType chooses per-branch rows (0) or one
' consolidated row per item. pi_intView chooses between items with sales and items without, and
' sets the sort order. FormatInList normalises comma lists for the two IN filters.
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class clsReport

#Region "Report.ItemFastMoving"

    ''' <summary>
    ''' pi_dsBranch must have a Tables(0) with a BranchId column. The two date arguments are
    ''' Objects, and only values that pass IsDate are used. pi_strInIdItemCats1 and
    ''' pi_strInIdItemCats2 are comma lists, and quoted or bare items are both accepted.
    ''' </summary>
    Public Function GET_RPT_ITEMFASTSLOWMOVING(ByVal pi_dsBranch As DataSet, _
                                           Optional ByVal pi_dtDate1 As Object = "", _
                                           Optional ByVal pi_dtDate2 As Object = "", _
                                           Optional ByVal pi_strIdItemCat As String = "", _
                                           Optional ByVal pi_intRepType As Integer = 0, _
                                           Optional ByVal pi_intView As Integer = 0, _
                                           Optional ByVal pi_dblMaxRow As Double = 0, _
                                           Optional ByVal pi_strInIdItemCats1 As String = "", _
                                           Optional ByVal pi_strInIdItemCats2 As String = "") As DataSet

        Dim lc_clsMst As New clsMaster
        Dim ls_strSQL As String = ""
        Dim ls_strSQL2 As String = ""
        Dim ls_whereClause1 As String = ""
        Dim ls_whereClause As String = ""
        Dim ls_whereForStock As String = ""
        Dim ls_whereForStock2 As String = ""
        ' Each of the three branch loops below has its own index, although all three walk the same
        ' rows.
        Dim ln_idx, ln_idx2, ln_idx3 As Integer

        Try
            'Make Filter
            ls_whereClause1 = "(a.POSDate IS NULL"
            ' When both dates are valid and differ, sales use the range date1..date2. Stock is
            ' read as of date2: movements on or before it, or the snapshot dated exactly on it.
            ' When only one date is valid, or both are equal, that single day serves for both
            ' sales and stock.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    ls_whereClause &= "a.POSDate=" & pc_StrToSQL(pi_dtDate1)

                    ls_whereForStock &= "m.TransactionDate<=" & pc_StrToSQL(pi_dtDate1)
                    ls_whereForStock2 &= "m.StockDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    ls_whereClause &= "a.POSDate>=" & pc_StrToSQL(pi_dtDate1) & " AND " & _
                                      "a.POSDate<=" & pc_StrToSQL(pi_dtDate2)

                    ls_whereForStock &= "m.TransactionDate<=" & pc_StrToSQL(pi_dtDate2)
                    ls_whereForStock2 &= "m.StockDate=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                ' If neither date is valid, ls_whereClause and both stock filters stay empty, so
                ' stock is then limited only by branch.
                If IsDate(pi_dtDate1) Then
                    ls_whereClause &= "a.POSDate=" & pc_StrToSQL(pi_dtDate1)

                    ls_whereForStock &= "m.TransactionDate<=" & pc_StrToSQL(pi_dtDate1)
                    ls_whereForStock2 &= "m.StockDate=" & pc_StrToSQL(pi_dtDate1)
                ElseIf IsDate(pi_dtDate2) Then
                    ls_whereClause &= "a.POSDate=" & pc_StrToSQL(pi_dtDate2)

                    ls_whereForStock &= "m.TransactionDate<=" & pc_StrToSQL(pi_dtDate2)
                    ls_whereForStock2 &= "m.StockDate=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If
            ' Rows with a NULL POSDate always pass the date filter. With a range the result is
            ' "(a.POSDate IS NULL OR (a.POSDate>=d1 AND a.POSDate<=d2))". With no valid date it is
            ' just "(a.POSDate IS NULL)", which keeps only the NULL-date rows.
            ls_whereClause1 = ls_whereClause1 & IIf(ls_whereClause = "", "", " OR (" & ls_whereClause & ")") & ")"

            ' ls_whereClause1 is never empty here, so it always gets " AND ". The stock filters
            ' get " AND " only when a date was added. An empty branch table adds no branch
            ' restriction to any of the three filters.
            With pi_dsBranch.Tables(0)
                If .Rows.Count > 0 Then
                    ' Each BranchId goes through pc_StrToSQL, with ", " between items and none
                    ' after the last. Two rows give "a.BranchId IN(x, y)".
                    ls_whereClause1 &= IIf(ls_whereClause1 = "", "", " AND ") & "a." & "BranchId" & " IN("
                    For ln_idx = 0 To .Rows.Count - 1
                        ls_whereClause1 &= pc_StrToSQL(.Rows(ln_idx)("BranchId")) & IIf(ln_idx = .Rows.Count - 1, "", ", ")
                    Next
                    ls_whereClause1 &= ")"

                    ' The stock tables use the column spelling BranchID with alias m, so this list
                    ' is rebuilt separately instead of reusing the sales one.
                    ls_whereForStock &= IIf(ls_whereForStock = "", "", " AND ") & "m." & "BranchID" & " IN("
                    For ln_idx2 = 0 To .Rows.Count - 1
                        ls_whereForStock &= pc_StrToSQL(.Rows(ln_idx2)("BranchId")) & IIf(ln_idx2 = .Rows.Count - 1, "", ", ")
                    Next
                    ls_whereForStock &= ")"

                    ls_whereForStock2 &= IIf(ls_whereForStock2 = "", "", " AND ") & "m." & "BranchID" & " IN("
                    For ln_idx3 = 0 To .Rows.Count - 1
                        ls_whereForStock2 &= pc_StrToSQL(.Rows(ln_idx3)("BranchId")) & IIf(ln_idx3 = .Rows.Count - 1, "", ", ")
                    Next
                    ls_whereForStock2 &= ")"
                End If
            End With

            ' A single category id is matched exactly. The two list filters below can be combined
            ' with it, and all of them are ANDed.
            If Trim(pi_strIdItemCat) <> "" Then ls_whereClause1 &= IIf(ls_whereClause1 = "", "", " AND ") & "a." & "CategoryId" & "=" & pc_StrToSQL(pi_strIdItemCat)

            ' CategoryType is filtered from the first list and CategoryID from the second. Both
            ' lists pass through FormatInList, so each item is quoted through pc_StrToSQL in the
            ' same way.
            If Trim(pi_strInIdItemCats1) <> "" Then ls_whereClause1 &= IIf(ls_whereClause1 = "", "", " AND ") & "a." & "CategoryType" & " in (" & FormatInList(pi_strInIdItemCats1) & ")"
            If Trim(pi_strInIdItemCats2) <> "" Then ls_whereClause1 &= IIf(ls_whereClause1 = "", "", " AND ") & "a." & "CategoryID" & " in (" & FormatInList(pi_strInIdItemCats2) & ")"

            ' In the head office shape, the inner query yields one row per branch and item over
            ' the filtered view. The correlated subquery then attaches that branch's QtyAvailable
            ' from R_StockOnHand under ls_whereForStock2, and COALESCE gives 0 when no snapshot
            ' row matches.
            If G_isHeadOffice Then
                'Make Transaction Filter
                ls_strSQL = "SELECT a.*, " & _
                        "COALESCE((SELECT TOP 1 m.QtyAvailable " & _
                        "FROM R_StockOnHand m " & _
                        " WHERE m.ItemID = a.ItemId " & _
                        "AND m.BranchID = a.BranchId" & _
                        IIf(ls_whereForStock2 = "", "", " AND " & ls_whereForStock2) & "), 0) Stock " & _
                        "FROM ( " & _
                        "SELECT a.BranchId, a.BranchName, a.ItemId, a.ItemName, " & _
                        "a.CategoryName, SUM(a.QtySales) QtySales, SUM(a.TotalSales) ValueSales, MAX(a.POSDate) POSDate " & _
                        "FROM vRptItemFastMoving1 a" & _
                        IIf(ls_whereClause1 = "", "", " WHERE " & ls_whereClause1)

                ' One row per branch and item, so the outer SUM(Stock) counts each branch's stock
                ' once however many days the item sold; its last sale day is MAX(POSDate).
                ls_strSQL &= " GROUP BY a." & "BranchId" & ", " & _
                           "a." & "BranchName" & ", " & _
                           "a." & "ItemId" & ", " & _
                           "a." & "ItemName" & ", " & _
                           "a." & "CategoryName" & _
                           ") a"

                ' The outer WHERE tests the summed QtySales of each branch/item row. pi_intView
                ' above 0 keeps items that sold, and 0 keeps items that did not.
                If pi_intRepType = 0 Then
                    ' pi_dblMaxRow above 0 is written straight into the SQL as TOP n (a whole number);
                    ' 0 or less returns every row.
                    ls_strSQL2 = IIf(pi_dblMaxRow > 0, "SELECT TOP " & pi_dblMaxRow & " ", "SELECT ") & _
                               " a." & "BranchId" & ", " & _
                               "a." & "BranchName" & ", " & _
                               "a." & "ItemId" & ", " & _
                               "a." & "ItemName" & ", " & _
                               "a." & "CategoryName" & ", " & _
                               "COALESCE(SUM(a.QtySales), 0) QtySales, " & _
                               "COALESCE(SUM(a.ValueSales), 0) ValueSales, " & _
                               "MAX(a." & "POSDate" & ") LastTransactionDate, " & _
                               "SUM(a.Stock) Stock" & _
                               " FROM (" & ls_strSQL & ") a " & _
                               IIf(pi_intView > 0, " WHERE COALESCE(QtySales, 0) > 0 ", " WHERE COALESCE(QtySales, 0) = 0 ") & _
                               " GROUP BY " & _
                               "BranchId" & ", " & _
                               "BranchName" & ", " & _
                               "ItemId" & ", " & _
                               "ItemName" & ", " & _
                               "CategoryName"
                Else
                    ' Branch columns become the literal 'CONSOLIDATION' and grouping is by item
                    ' only. The WHERE runs on per-branch rows before this grouping. Take an item
                    ' with stock 5 and sales 2 in one branch and stock 3 and sales 0 in another.
                    ' With pi_intView > 0 the second branch is dropped, giving QtySales 2 and
                    ' Stock 5. With pi_intView 0 the first is dropped, giving QtySales 0 and Stock
                    ' 3.
                    ls_strSQL2 = IIf(pi_dblMaxRow > 0, "SELECT TOP " & pi_dblMaxRow & " ", "SELECT ") & _
                               "'CONSOLIDATION' AS " & "BranchID" & ", " & _
                               "'CONSOLIDATION' AS " & "BranchName" & ", " & _
                               "a." & "ItemId" & ", " & _
                               "a." & "ItemName" & ", " & _
                               "a." & "CategoryName" & ", " & _
                               "COALESCE(SUM(a.QtySales), 0) QtySales, " & _
                               "COALESCE(SUM(a.ValueSales), 0) ValueSales, " & _
                               "MAX(a." & "POSDate" & ") LastTransactionDate, " & _
                               "SUM(a.Stock) Stock" & _
                               " FROM (" & ls_strSQL & ") a " & _
                               IIf(pi_intView > 0, " WHERE COALESCE(QtySales, 0) > 0 ", " WHERE COALESCE(QtySales, 0) = 0 ") & _
                               " GROUP BY " & _
                               "ItemId" & ", " & _
                               "ItemName" & ", " & _
                               "CategoryName"
                End If


            Else
                ' Outside head office, POSDate is part of the grouping, so the inner query gives
                ' one row per branch, item and sale day. The outer query then sums those days and
                ' takes MAX(POSDate) as LastTransactionDate.
                ls_strSQL = "SELECT a.BranchId, a.BranchName, a.ItemId, a.ItemName, " & _
                            "a.CategoryName, SUM(a.QtySales) QtySales, SUM(a.TotalSales) ValueSales, a.POSDate " & _
                            "FROM vRptItemFastMoving1 a" & _
                            IIf(ls_whereClause1 = "", "", " WHERE " & ls_whereClause1)

                ' The inner query has no Stock column, so stock is looked up in the outer query
                ' after grouping instead of being summed.
                ls_strSQL &= " GROUP BY a." & "BranchId" & ", " & _
                           "a." & "BranchName" & ", " & _
                           "a." & "ItemId" & ", " & _
                           "a." & "ItemName" & ", " & _
                           "a." & "POSDate" & ", " & _
                           "a." & "CategoryName"

                ' Stock is QtyAvailable from the newest posted movement for this branch and item
                ' under ls_whereForStock. Newest means latest TransactionDate, with ties broken by
                ' the higher StockMovementID and then ItemID. COALESCE gives 0 when no movement
                ' exists.
                If pi_intRepType = 0 Then
                    ls_strSQL2 = IIf(pi_dblMaxRow > 0, "SELECT TOP " & pi_dblMaxRow & " ", "SELECT ") & _
                               " a." & "BranchId" & ", " & _
                               "a." & "BranchName" & ", " & _
                               "a." & "ItemId" & ", " & _
                               "a." & "ItemName" & ", " & _
                               "a." & "CategoryName" & ", " & _
                               "COALESCE(SUM(a.QtySales), 0) QtySales, " & _
                               "COALESCE(SUM(a.ValueSales), 0) ValueSales, " & _
                               "MAX(a." & "POSDate" & ") LastTransactionDate, " & _
                               "COALESCE((" & _
                            " SELECT TOP 1 m." & "QtyAvailable" & _
                            " FROM " & "R_StockMovement" & " m" & _
                            " WHERE m." & "BranchID" & " = a." & "BranchId" & _
                            " AND m." & "ItemID" & " = a." & "ItemId" & _
                            " AND m." & "Posted" & " = 1 " & _
                            IIf(ls_whereForStock = "", "", " AND " & ls_whereForStock) & _
                            " ORDER BY m." & "TransactionDate" & " DESC, m." & "StockMovementID" & " DESC, m." & "ItemID" & " DESC" & _
                            "), 0) Stock" & _
                            " FROM (" & ls_strSQL & ") a " & _
                            IIf(pi_intView > 0, " WHERE COALESCE(QtySales, 0) > 0 ", " WHERE COALESCE(QtySales, 0) = 0 ") & _
                            " GROUP BY " & _
                            "BranchId" & ", " & _
                            "BranchName" & ", " & _
                            "ItemId" & ", " & _
                            "ItemName" & ", " & _
                            "CategoryName"
                Else
                    ' The consolidated subquery matches on ItemID only. Stock is therefore the
                    ' QtyAvailable of the single newest posted movement of the item among the
                    ' listed branches, not a sum over branches as in the head office shape.
                    ls_strSQL2 = IIf(pi_dblMaxRow > 0, "SELECT TOP " & pi_dblMaxRow & " ", "SELECT ") & _
                               "'CONSOLIDATION' AS " & "BranchID" & ", " & _
                               "'CONSOLIDATION' AS " & "BranchName" & ", " & _
                               "a." & "ItemId" & ", " & _
                               "a." & "ItemName" & ", " & _
                               "a." & "CategoryName" & ", " & _
                               "COALESCE(SUM(a.QtySales), 0) QtySales, " & _
                               "COALESCE(SUM(a.ValueSales), 0) ValueSales, " & _
                               "MAX(a." & "POSDate" & ") LastTransactionDate, " & _
                               "COALESCE((" & _
                            " SELECT TOP 1 m." & "QtyAvailable" & _
                            " FROM " & "R_StockMovement" & " m" & _
                            " WHERE m." & "ItemID" & " = a." & "ItemId" & _
                            " AND m." & "Posted" & " = 1 " & _
                            IIf(ls_whereForStock = "", "", " AND " & ls_whereForStock) & _
                            " ORDER BY m." & "TransactionDate" & " DESC, m." & "StockMovementID" & " DESC, m." & "ItemID" & " DESC" & _
                            "), 0) Stock" & _
                            " FROM (" & ls_strSQL & ") a " & _
                            IIf(pi_intView > 0, " WHERE COALESCE(QtySales, 0) > 0 ", " WHERE COALESCE(QtySales, 0) = 0 ") & _
                            " GROUP BY " & _
                            "ItemId" & ", " & _
                            "ItemName" & ", " & _
                            "CategoryName"
                End If
            End If


            ' The ORDER BY also decides which rows a TOP n keeps, for example the n items with
            ' most stock when pi_intView is 0. Values outside 0–4 add no ORDER BY, and SQL then
            ' does not define which rows TOP keeps.
            Select Case pi_intView
                Case 0
                    ls_strSQL2 &= " ORDER BY Stock DESC, ItemId"
                Case 1
                    ls_strSQL2 &= " ORDER BY ValueSales DESC"
                Case 2
                    ls_strSQL2 &= " ORDER BY ValueSales ASC"
                Case 3
                    ls_strSQL2 &= " ORDER BY QtySales DESC"
                Case 4
                    ls_strSQL2 &= " ORDER BY QtySales ASC"
            End Select

            ' The finished statement is passed to da_GetDS, and its DataSet is returned as is.
            Return da_GetDS(ls_strSQL2)

        Catch ex As Exception
            ' Any exception, including a missing Tables(0) or BranchId column, is shown in a
            ' message box rather than rethrown. Callers therefore receive Nothing and must check
            ' for it.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try


    End Function

    ''' <summary>
    ''' Splits on every comma, including one inside quotes, and trims each item. One pair of
    ''' surrounding single quotes is removed, and doubled quotes inside are turned back into one.
    ''' Empty items are dropped, and the rest go through pc_StrToSQL and are joined with ", ". For
    ''' example, "'A', B ,,'O''K'" yields the three values A, B and O'K.
    ''' </summary>
    Private Function FormatInList(ByVal pi_strList As String) As String
        Dim ls_items As New System.Collections.Generic.List(Of String)
        For Each ls_item As String In pi_strList.Split(","c)
            Dim ls_val As String = Trim(ls_item)
            ' The length check keeps a lone "'" from being treated as an opening and closing quote
            ' pair, so it is passed on as a value.
            If ls_val.Length >= 2 AndAlso ls_val.StartsWith("'") AndAlso ls_val.EndsWith("'") Then
                ls_val = ls_val.Substring(1, ls_val.Length - 2).Replace("''", "'")
            End If
            If ls_val <> "" Then ls_items.Add(pc_StrToSQL(ls_val))
        Next
        Return String.Join(", ", ls_items)
    End Function

#End Region

End Class

Imports QuadeTo.modProcess
Imports QuadeTo.modDataAccess
Imports Microsoft.Office.Interop.Excel


Partial Public Class clsReport


    ''' <summary>
    ''' Builds and runs one stock-versus-sales query per call: stock on hand is read from
    ''' R_StockMovement as of pi_dtDate2, and sales quantities are summed from vRptSalesPerItem over
    ''' pi_dtDate1 to pi_dtDate2 inclusive. pi_intMode picks the shape: 2 gives branch totals, 3
    ''' adds a ZoneID column, and any other value gives item detail.
    ''' </summary>
    Function GET_RPT_SCD1(ByVal pi_dtDate1 As Date, ByVal pi_dtDate2 As Date, ByVal pi_dsBranch As DataSet, ByVal pi_intMode As Integer _
                          , Optional pi_strInIdItemCats1 As String = "" _
                          , Optional pi_strInIdItemCats2 As String = "" _
                          , Optional pi_strInIdItems1 As String = "") As DataSet

        Dim ls_sql1 As String = ""
        Dim ls_where_inv As String = ""
        Dim ls_where_stk As String = ""
        Dim ls_where_sls As String = ""
        Dim ls_join_zone As String = "" : Dim ls_join As String = ""
        Dim i As Integer
        Try
            ' The branch filter is built three times because each target differs: the outer query
            ' uses "a.", the stock subquery needs no prefix, and the sales subquery uses the
            ' view's "a.". An empty first table leaves all three blank, so no branch filter
            ' applies anywhere.
            With pi_dsBranch.Tables(0)
                If .Rows.Count > 0 Then
                    ' For branches B1 and B2 this gives "a.BranchID IN(x, y)", where x and y are
                    ' each BranchID passed through pc_StrToSQL. The IIf drops the comma after the
                    ' last value.
                    ls_where_inv &= IIf(ls_where_inv = "", "", " AND ") & "a." & "BranchID" & " IN("
                    For i = 0 To .Rows.Count - 1
                        ls_where_inv &= pc_StrToSQL(.Rows(i)("BranchID")) & IIf(i = .Rows.Count - 1, "", ", ")
                    Next
                    ls_where_inv &= ")"

                    ls_where_stk &= IIf(ls_where_stk = "", "", " AND ") & "BranchID" & " IN("
                    For i = 0 To .Rows.Count - 1
                        ls_where_stk &= pc_StrToSQL(.Rows(i)("BranchID")) & IIf(i = .Rows.Count - 1, "", ", ")
                    Next
                    ls_where_stk &= ")"

                    ls_where_sls &= IIf(ls_where_sls = "", "", " AND ") & " a." & "BranchId" & " IN("
                    For i = 0 To .Rows.Count - 1
                        ls_where_sls &= pc_StrToSQL(.Rows(i)("BranchID")) & IIf(i = .Rows.Count - 1, "", ", ")
                    Next
                    ls_where_sls &= ")"

                End If
            End With

            ' These lists are pasted into the SQL unchanged, so the caller must pass a ready
            ' comma-separated list already formatted as SQL values. Blank or whitespace-only
            ' strings add no filter.
            If Trim(pi_strInIdItemCats1) <> "" Then ls_where_inv &= IIf(ls_where_inv = "", "", " AND ") & "z." & gc_strCategoryType & " in (" & pi_strInIdItemCats1 & ")"
            If Trim(pi_strInIdItemCats2) <> "" Then ls_where_inv &= IIf(ls_where_inv = "", "", " AND ") & "z." & "CategoryID" & " in (" & pi_strInIdItemCats2 & ")"
            If Trim(pi_strInIdItems1) <> "" Then ls_where_inv &= IIf(ls_where_inv = "", "", " AND ") & "a." & "ItemID" & " in (" & pi_strInIdItems1 & ")"
            ' The item list is also pushed into the stock subquery, so fewer movement rows are
            ' read before the joins. The sales subquery is not filtered by item; its join on
            ' ItemID limits it instead.
            If Trim(pi_strInIdItems1) <> "" Then ls_where_stk &= IIf(ls_where_stk = "", "", " AND ") & "x." & "ItemID" & " in (" & pi_strInIdItems1 & ")"

            ' The zone join is a LEFT JOIN, so an item with no zone for its branch keeps its row
            ' with a null ZoneID. An item in several of the branch's zones appears once per zone.
            If pi_intMode = 3 Then
                ls_join_zone = ", y.ZoneID"
                ls_join = " LEFT JOIN (SELECT z.ZoneID, z.ItemId, y.BranchId FROM I_ItemZone z " & _
                    " JOIN M_BranchZone y ON z.ZoneID = y.ZoneID) y ON y.BranchId = a.BranchID AND y.ItemId = a.ItemID"
            End If

            ' Only items whose status is STOCK are kept. COALESCE turns an item with no sales in
            ' the range into QtySales 0 rather than null. DaySales is a day difference, not a day
            ' count: 1 to 31 of a month gives 30.
            ls_sql1 = "SELECT a.BranchID, a.BranchName, q.SubRegionName, a.ItemID, a.ItemName, z.CategoryName, b.BaseUOM, a.QtyAvailable, a.COGSAfter, " & _
                "COALESCE(s.QtySales, 0) QtySales, DATEDIFF(DAY, " & pc_StrToSQL(pi_dtDate1) & ", " & pc_StrToSQL(pi_dtDate2) & ") DaySales" & ls_join_zone & " FROM " &
                "(SELECT x." & "BranchID" & ", x." & gc_strBranchName & ", x." & "ItemID" & ", x." & gc_strItemName & ", x." & gc_strQtyAvailable & ", x." & gc_strCOGSAfter & ", x.StockMovementID FROM " & _
                             "R_StockMovement" & " x WHERE x." & gc_strTransactionDate & "=" & pc_StrToSQL(pi_dtDate2) & _
                             IIf(ls_where_stk = "", "", " AND " & ls_where_stk) & ") a" & _
                            " JOIN " & "M_Branch" & " d ON a." & "BranchID" & " = d." & "BranchId" & _
                            " JOIN " & "M_SubRegion" & " q ON d." & gc_strSubRegionID & " = q." & gc_strSubRegionID & _
                            " JOIN " & "I_Item" & " b ON a." & "ItemID" & " = b." & "ItemId" & _
                            " JOIN " & "I_ItemCategory" & " z ON b." & "CategoryId" & " = z." & "CategoryID" & ls_join & _
                            " LEFT JOIN (" & _
                            "SELECT a." & "ItemID" & ", a." & "BranchId" & ", SUM(a." & gc_strQty & ") QtySales FROM " & "vRptSalesPerItem" & " a " & _
                            IIf(ls_where_sls = "", " WHERE ", " WHERE " & ls_where_sls & " AND ") & "a." & gc_strPOSDate & " BETWEEN " & pc_StrToSQL(pi_dtDate1) & " AND " & pc_StrToSQL(pi_dtDate2) & " " & _
                            " GROUP BY a." & "ItemID" & ", a." & "BranchId" & ") s ON s." & "ItemID" & " = b." & "ItemId" & " AND s." & "BranchId" & " = a." & "BranchID" & _
                            " WHERE b." & gc_strStatusItem & "='" & "STOCK" & "'" & IIf(ls_where_inv = "", "", " AND " & ls_where_inv)

            ' Mode 2 wraps the detail query and sums value per branch. Example: QtyAvailable 10,
            ' COGSAfter 5 and QtySales 4 add 50 to TotalInventory and 20 to TotalHPPSales.
            ' DaySales is the same on every row, so grouping by it does not split branches.
            If pi_intMode = 2 Then
                ls_sql1 = "SELECT a.BranchID, a.BranchName, a.SubRegionName, SUM(a.QtyAvailable * a.COGSAfter) TotalInventory, SUM(a.QtySales * a.COGSAfter) TotalHPPSales, a.DaySales FROM (" & _
                ls_sql1 & ") a GROUP BY a.BranchID, a.BranchName, a.SubRegionName, a.DaySales"
            Else
                ' ORDER BY is added only here because in mode 2 the detail query becomes a derived
                ' table.
                ls_sql1 = ls_sql1 & " ORDER BY a.BranchID, a.ItemID"
            End If

            GET_RPT_SCD1 = da_GetDS(ls_sql1)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ' Any failure, including a DataSet with no tables, shows a message box and returns
            ' Nothing. Callers must check for Nothing before use.
            GET_RPT_SCD1 = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns one row per POS detail line with its header fields repeated. Summing header totals
    ''' such as TotalStruct over these rows counts each receipt once per line.
    ''' </summary>
    Function GET_RPT_SLSPOSDETAIL(ByVal pi_dsBranch As DataSet, Optional ByVal pi_dtDate1 As Object = "" _
                               , Optional ByVal pi_dtDate2 As Object = "" _
                               , Optional ByVal pi_strIdUser As String = "" _
                               , Optional ByVal pi_strInIdItemCats1 As String = "" _
                               , Optional ByVal pi_strInIdItemCats2 As String = "") As DataSet

        Dim ls_sql1 As String = "" : Dim ls_where_common As String = ""
        Dim i As Integer

        Try
            ' The dates are Objects that default to "". Only values that pass IsDate set a date
            ' filter, so passing neither date leaves POSDate unfiltered.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                ' Equal dates become a single equality test. Otherwise the range is inclusive at
                ' both ends. If only one date is valid, the filter is on that single day.
                If pi_dtDate1 = pi_dtDate2 Then
                    ls_where_common = "a.POSDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    ls_where_common = "a.POSDate>=" & pc_StrToSQL(pi_dtDate1) & " AND a.POSDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            ElseIf IsDate(pi_dtDate1) Then
                ls_where_common = "a.POSDate=" & pc_StrToSQL(pi_dtDate1)
            ElseIf IsDate(pi_dtDate2) Then
                ls_where_common = "a.POSDate=" & pc_StrToSQL(pi_dtDate2)
            End If

            ' The branch list is added after the date clause, so the IIf supplies " AND " only
            ' when a date filter already exists.
            With pi_dsBranch.Tables(0)
                If .Rows.Count > 0 Then
                    ls_where_common &= IIf(ls_where_common = "", "", " AND ") & "a." & "BranchId" & " IN("
                    For i = 0 To .Rows.Count - 1
                        ls_where_common &= pc_StrToSQL(.Rows(i)("BranchID")) & IIf(i = .Rows.Count - 1, "", ", ")
                    Next
                    ls_where_common &= ")"
                End If
            End With

            ' The user filter compares UserID exactly, using pc_StrToSQL like the branch values.
            If Trim(pi_strIdUser) <> "" Then ls_where_common &= IIf(ls_where_common = "", "", " AND ") & "a." & "UserID" & "=" & pc_StrToSQL(pi_strIdUser)
            ' The category filters test the LEFT JOINed category alias x. Null categories fail IN,
            ' so when a category list is given, headers with no detail lines or uncategorized
            ' items drop out.
            If Trim(pi_strInIdItemCats1) <> "" Then ls_where_common &= IIf(ls_where_common = "", "", " AND ") & "x." & gc_strCategoryType & " in (" & pi_strInIdItemCats1 & ")"
            If Trim(pi_strInIdItemCats2) <> "" Then ls_where_common &= IIf(ls_where_common = "", "", " AND ") & "x." & "CategoryID" & " in (" & pi_strInIdItemCats2 & ")"

            ' The WHERE clause is added only when at least one filter was built. Rows sort by
            ' branch and then POS number so each receipt's lines stay together.
            ls_sql1 = "SELECT a.POSNo, a.BranchId, c.BranchName, a.POSDate, a.POSDateTime, a.CashierID, a.ShiftID, a.UserID, a.MemberID, a.MemberName" _
                      & ", a.TotalTransaction, a.TotalDiscountAmount, a.TotalTaxAmount, a.ServiceChargeAmount, a.PB1Amount, a.TotalStruct" _
                      & ", a.ExtraCharge, b.ID, b.ItemID, b.ItemName, b.UOM, b.Qty, b.Price, b.TaxAmount, b.Subtotal FROM S_POS a" _
                      & " LEFT JOIN S_POSDetail b ON a.POSNo=b.POSNo" _
                      & " LEFT JOIN M_Branch c ON a.BranchId= c.BranchId" _
                      & " LEFT JOIN M_SubRegion d ON c.SubRegionID= d.SubRegionID" _
                      & " LEFT JOIN I_Item e ON b.ItemID= e.ItemId" _
                      & " LEFT JOIN I_ItemCategory x ON e.CategoryId= x.CategoryID" _
                            & IIf(ls_where_common = "", "", " WHERE " & ls_where_common) & " ORDER BY a." & "BranchId" & ", a." & gc_strPOSNo

            ' Errors are handled as in GET_RPT_SCD1: a message box, then Nothing is returned.
            GET_RPT_SLSPOSDETAIL = da_GetDS(ls_sql1)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_RPT_SLSPOSDETAIL = Nothing
        End Try
    End Function

End Class

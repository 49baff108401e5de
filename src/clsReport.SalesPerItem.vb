Partial Public Class clsReport

    ''' <summary>
    ''' Builds a sales-per-item query over vRptSalesPerItem from the optional filters, runs it
    ''' through da_GetDS and returns the result; any exception shows a message box and returns
    ''' Nothing. Default "" dates fail IsDate, so they add no date filter.
    ''' </summary>
    Public Function GET_RPT_SLSPOSPERITEM(ByVal pi_dsBranch As DataSet, _
                                     Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", Optional ByVal pi_intRepType As Integer = 0, _
                                     Optional ByVal pi_strInIdItemCats1 As String = "", Optional ByVal pi_strInIdItemCats2 As String = "", Optional ByVal pi_strInIdItems1 As String = "") As DataSet
        Dim lo_ds As DataSet
        Dim ls_sql As String = ""
        ' Holds the WHERE text without the WHERE keyword; each filter adds " AND " only when text
        ' is already present, so the first filter never starts with AND.
        Dim ls_and_condition As String = ""
        Dim i As Integer
        Try
            'ITEM VELOCITY REPORT//
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                ' The two Object arguments are compared late-bound; when equal, a single equality
                ' test replaces the range.
                If pi_dtDate1 = pi_dtDate2 Then
                    ls_and_condition = "a.POSDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    ' Both bounds are inclusive, e.g. dates 1 and 31 of a month cover both end
                    ' days.
                    ls_and_condition = "a.POSDate>=" & pc_StrToSQL(pi_dtDate1) & " AND a.POSDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            ElseIf IsDate(pi_dtDate1) Then
                ' With only one valid date, the filter matches that single day rather than an open
                ' range.
                ls_and_condition = "a.POSDate=" & pc_StrToSQL(pi_dtDate1)
            ElseIf IsDate(pi_dtDate2) Then
                ls_and_condition = "a.POSDate=" & pc_StrToSQL(pi_dtDate2)
            End If

            ' The first table of pi_dsBranch must hold a BranchId column; an empty table adds no
            ' branch filter, so every branch is included.
            With pi_dsBranch.Tables(0)
                If .Rows.Count > 0 Then
                    ls_and_condition = ls_and_condition & IIf(ls_and_condition = "", "", " AND ") & "a." & "BranchId" & " IN("
                    For i = 0 To .Rows.Count - 1
                        ' No separator follows the last row; e.g. two rows B1 and B2 give
                        ' "a.BranchId IN(" plus the pc_StrToSQL result for each, joined by ", ",
                        ' then ")".
                        ls_and_condition = ls_and_condition & pc_StrToSQL(.Rows(i).Item("BranchId")) & IIf(i = .Rows.Count - 1, "", ", ")
                    Next
                    ls_and_condition = ls_and_condition & ")"
                End If
            End With

            ' The category and item arguments are pasted unchanged inside "in ( )", so callers
            ' pass a ready comma-separated list such as "1,2", giving "a.CategoryType in (1,2)";
            ' blank or whitespace-only strings are skipped.
            If Trim(pi_strInIdItemCats1) <> "" Then
                ls_and_condition = ls_and_condition & IIf(ls_and_condition = "", "", " AND ") & "a." & "CategoryType" & " in (" & pi_strInIdItemCats1 & ")"
            End If

            If Trim(pi_strInIdItemCats2) <> "" Then
                ls_and_condition = ls_and_condition & IIf(ls_and_condition = "", "", " AND ") & "a." & "CategoryID" & " in (" & pi_strInIdItemCats2 & ")"
            End If

            If Trim(pi_strInIdItems1) <> "" Then
                ls_and_condition = ls_and_condition & IIf(ls_and_condition = "", "", " AND ") & "a." & "ItemId" & " in (" & pi_strInIdItems1 & ")"
            End If

            ' Zero gives one row per branch and item; any other value merges all selected branches
            ' into CONSOLIDATION rows.
            If pi_intRepType = 0 Then
                ' Price and UOM are grouping keys, so an item sold at two prices yields two rows;
                ' HAVING drops groups whose quantities net to zero, e.g. a sale of 3 and a return
                ' of -3.
                ls_sql = "SELECT a.BranchId, a.BranchName, " & _
                        "a.ItemID,a.ItemName, a.UOM, " & _
                        "SUM(a.Qty) AS Qty, a.Price, " & _
                        "SUM(a.Discount) AS Discount, " & _
                        "SUM(a.Subtotal) AS Subtotal, " & _
                        "SUM(a.DetailTransactionCount) AS TransCount " & _
                        "FROM vRptSalesPerItem a" & _
                            IIf(ls_and_condition = "", "", " WHERE " & ls_and_condition) & _
                        " GROUP BY a." & "BranchId" & ", a." & "BranchName" & ", a." & "ItemID" & ", a." & "ItemName" & ", a." & "Price" & ", a." & "UOM" & _
                        " HAVING SUM(a." & "Qty" & ") <> 0 " & _
                        " ORDER BY a." & "BranchId" & ", a." & "ItemID"
            Else 'consolidated branches
                ' The inner query sums across branches by item, price and UOM; the outer query
                ' stamps a constant branch id and name, so ordering by BranchId leaves ItemID as
                ' the effective sort.
                ls_sql = "SELECT 'CONSOLIDATION' AS BranchId, 'CONSOLIDATION' AS BranchName, ItemID, ItemName, UOM, Qty, Price, Discount, Subtotal " & _
                        "FROM (" & _
                        "SELECT a.ItemID, a.ItemName, a.UOM, " & _
                        "SUM(a.Qty) AS Qty, a.Price, " & _
                        "SUM(a.Discount) AS Discount, " & _
                        "SUM(a.Subtotal) AS Subtotal, " & _
                        "SUM(a.DetailTransactionCount) AS TransCount " & _
                        "FROM vRptSalesPerItem a" & _
                            IIf(ls_and_condition = "", "", " WHERE " & ls_and_condition) & _
                       " GROUP BY a." & "ItemID" & ", a." & "ItemName" & ", a." & "Price" & ", a." & "UOM" & _
                       " HAVING SUM(a." & "Qty" & ") <> 0 " & _
                        ") a" & _
                        " ORDER BY " & "BranchId" & ", " & "ItemID"
            End If
            ' Only this line runs the query; the sibling method stops after building the same
            ' text.
            lo_ds = da_GetDS(ls_sql)
        Catch ex As Exception
            ' Errors are shown to the user here rather than rethrown, so callers see only a
            ' Nothing result.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            lo_ds = Nothing
        End Try
        Return lo_ds
    End Function

    ''' <summary>
    ''' Repeats the filter and SQL building above step by step but returns the SQL text instead of
    ''' running it, so any change to one method's filters or columns must be copied to the other to
    ''' keep both results matching.
    ''' </summary>
    Public Function GET_RPT_SLSPOSPERITEM_STR(ByVal pi_dsBranch As DataSet, _
                                     Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", Optional ByVal pi_intRepType As Integer = 0, _
                                     Optional ByVal pi_strInIdItemCats1 As String = "", Optional ByVal pi_strInIdItemCats2 As String = "", Optional ByVal pi_strInIdItems1 As String = "") As String
        Dim ls_str As String
        Dim ls_sql As String = ""
        Dim ls_and_condition As String = ""
        Dim i As Integer
        Try
            'ITEM VELOCITY REPORT//
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    ls_and_condition = "a.POSDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    ls_and_condition = "a.POSDate>=" & pc_StrToSQL(pi_dtDate1) & " AND a.POSDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            ElseIf IsDate(pi_dtDate1) Then
                ls_and_condition = "a.POSDate=" & pc_StrToSQL(pi_dtDate1)
            ElseIf IsDate(pi_dtDate2) Then
                ls_and_condition = "a.POSDate=" & pc_StrToSQL(pi_dtDate2)
            End If

            ' The same branch rule applies: an empty first table means no branch restriction, and
            ' a missing table raises an error that the Catch turns into Nothing.
            With pi_dsBranch.Tables(0)
                If .Rows.Count > 0 Then
                    ls_and_condition = ls_and_condition & IIf(ls_and_condition = "", "", " AND ") & "a." & "BranchId" & " IN("
                    For i = 0 To .Rows.Count - 1
                        ls_and_condition = ls_and_condition & pc_StrToSQL(.Rows(i).Item("BranchId")) & IIf(i = .Rows.Count - 1, "", ", ")
                    Next
                    ls_and_condition = ls_and_condition & ")"
                End If
            End With

            ' The list arguments are inserted unchanged here too.
            If Trim(pi_strInIdItemCats1) <> "" Then
                ls_and_condition = ls_and_condition & IIf(ls_and_condition = "", "", " AND ") & "a." & "CategoryType" & " in (" & pi_strInIdItemCats1 & ")"
            End If

            If Trim(pi_strInIdItemCats2) <> "" Then
                ls_and_condition = ls_and_condition & IIf(ls_and_condition = "", "", " AND ") & "a." & "CategoryID" & " in (" & pi_strInIdItemCats2 & ")"
            End If

            If Trim(pi_strInIdItems1) <> "" Then
                ls_and_condition = ls_and_condition & IIf(ls_and_condition = "", "", " AND ") & "a." & "ItemId" & " in (" & pi_strInIdItems1 & ")"
            End If

            ' The same choice between per-branch rows and CONSOLIDATION rows.
            If pi_intRepType = 0 Then
                ls_sql = "SELECT a.BranchId, a.BranchName, " & _
                        "a.ItemID,a.ItemName, a.UOM, " & _
                        "SUM(a.Qty) AS Qty, a.Price, " & _
                        "SUM(a.Discount) AS Discount, " & _
                        "SUM(a.Subtotal) AS Subtotal, " & _
                        "SUM(a.DetailTransactionCount) AS TransCount " & _
                        "FROM vRptSalesPerItem a" & _
                            IIf(ls_and_condition = "", "", " WHERE " & ls_and_condition) & _
                        " GROUP BY a." & "BranchId" & ", a." & "BranchName" & ", a." & "ItemID" & ", a." & "ItemName" & ", a." & "Price" & ", a." & "UOM" & _
                        " HAVING SUM(a." & "Qty" & ") <> 0 " & _
                        " ORDER BY a." & "BranchId" & ", a." & "ItemID"
            Else 'consolidated branches
                ls_sql = "SELECT 'CONSOLIDATION' AS BranchId, 'CONSOLIDATION' AS BranchName, ItemID, ItemName, UOM, Qty, Price, Discount, Subtotal " & _
                        "FROM (" & _
                        "SELECT a.ItemID, a.ItemName, a.UOM, " & _
                        "SUM(a.Qty) AS Qty, a.Price, " & _
                        "SUM(a.Discount) AS Discount, " & _
                        "SUM(a.Subtotal) AS Subtotal, " & _
                        "SUM(a.DetailTransactionCount) AS TransCount " & _
                        "FROM vRptSalesPerItem a" & _
                            IIf(ls_and_condition = "", "", " WHERE " & ls_and_condition) & _
                       " GROUP BY a." & "ItemID" & ", a." & "ItemName" & ", a." & "Price" & ", a." & "UOM" & _
                       " HAVING SUM(a." & "Qty" & ") <> 0 " & _
                        ") a" & _
                        " ORDER BY " & "BranchId" & ", " & "ItemID"
            End If
            ' The string is returned unexecuted, so it can be run elsewhere or inspected.
            ls_str = ls_sql
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ' On failure the caller receives Nothing rather than an empty string, so a check for
            ' "" will not detect the error.
            ls_str = Nothing
        End Try
        Return ls_str
    End Function

End Class

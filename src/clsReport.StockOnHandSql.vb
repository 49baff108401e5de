Imports Microsoft.Office.Interop

Partial Public Class clsReport

    ''' <summary>
    ''' Builds and returns, without running it, the same as-of-date stock-on-hand query that
    ''' GET_RPT_STOCKONHAND runs. The one difference is that the joins to M_Branch and I_Item
    ''' compare IDs without an explicit collation. On error a message box is shown and Nothing is
    ''' returned.
    ''' </summary>
    Public Function GET_RPT_STOCKONHAND_STR(ByVal pi_dtDate As Date, ByVal pi_dsBranch As DataSet, Optional ByVal pi_intRepType As Integer = 0, Optional ByVal pi_strInIdItemCats1 As String = "", Optional ByVal pi_strInIdItemCats2 As String = "", Optional ByVal pi_strInIdItems1 As String = "", Optional ByVal pi_blnNotZero As Boolean = False, Optional ByVal pi_blnBranch As Boolean = False, Optional ByVal pi_blnLst As Boolean = False) As String
        Dim clsMstr As New clsMaster
        Dim strQuery As String = ""
        Dim strQueryFilterBranch As String = ""
        Dim strQueryFilterItem As String = ""
        Dim strQueryJoinBranch As String = ""
        Dim strQueryFilterNotZero As String = ""
        Dim strUrlHistory As String
        Dim intRYear As Integer
        Dim intStartYear As Integer
        Dim intYearStart As Integer = Year(pc_GetServerDateTime)
        Dim strYearAfterMovement As String
        Dim strYearBeforeMovement As String

        intRYear = Year(pi_dtDate)
        strUrlHistory = ""

        intStartYear = intRYear - 1
        Try
            ' strQueryFilterBranch (aliases a and z) feeds the outer WHERE, and strQueryFilterItem
            ' (alias x) feeds the latest-movement subquery. Setting pi_blnBranch to True skips
            ' both the branch and item parts.
            If pi_blnBranch = False Then
                With pi_dsBranch.Tables(0)
                    If .Rows.Count > 0 Then
                        strQueryFilterBranch += IIf(strQueryFilterBranch = "", "", " AND ") + "a." + "BranchID" + " IN("
                        strQueryJoinBranch += IIf(strQueryJoinBranch = "", "", " AND ") + "a." + "BranchID" + " IN("
                        For intcntr As Integer = 0 To .Rows.Count - 1
                            strQueryFilterBranch += pc_StrToSQL(.Rows(intcntr).Item("BranchID")) + IIf(intcntr = .Rows.Count - 1, "", ", ")
                            strQueryJoinBranch += pc_StrToSQL(.Rows(intcntr).Item("BranchID")) + IIf(intcntr = .Rows.Count - 1, "", ", ")

                        Next
                        strQueryFilterBranch += ")"
                        strQueryJoinBranch += ")"
                    End If
                End With

                ' The branch list is rebuilt with alias x so the subquery scans only the selected
                ' branches.
                With pi_dsBranch.Tables(0)
                    If .Rows.Count > 0 Then
                        strQueryFilterItem += IIf(strQueryFilterItem = "", "", " AND ") + "x." + "BranchID" + " IN("
                        For intcntr As Integer = 0 To .Rows.Count - 1
                            strQueryFilterItem += pc_StrToSQL(.Rows(intcntr).Item("BranchID")) + IIf(intcntr = .Rows.Count - 1, "", ", ")
                        Next
                        strQueryFilterItem += ")"
                    End If
                End With

                ' pi_strInIdItems1 is pasted verbatim into both filters, so it must already be a
                ' comma-separated list of SQL literals.
                If Trim(pi_strInIdItems1) <> "" Then
                    strQueryFilterBranch += IIf(strQueryFilterBranch = "", "", " AND ") + "a." + "ItemID" + " in (" + pi_strInIdItems1 + ")"
                End If

                If Trim(pi_strInIdItems1) <> "" Then
                    strQueryFilterItem += IIf(strQueryFilterItem = "", "", " AND ") + "x." + "ItemID" + " in (" + pi_strInIdItems1 + ")"
                End If

            End If
            ' Category filters apply only to the outer query, where alias z is I_ItemCategory, and
            ' are skipped when pi_blnLst is True.
            If pi_blnLst = False Then
                If Trim(pi_strInIdItemCats1) <> "" Then
                    strQueryFilterBranch += IIf(strQueryFilterBranch = "", "", " AND ") + "z." + "CategoryType" + " in (" + pi_strInIdItemCats1 + ")"
                End If

                If Trim(pi_strInIdItemCats2) <> "" Then
                    strQueryFilterBranch += IIf(strQueryFilterBranch = "", "", " AND ") + "z." + "CategoryID" + " in (" + pi_strInIdItemCats2 + ")"
                End If
            End If

            ' The Boolean goes through its string form and back, so this tests pi_blnNotZero. The
            ' resulting condition applies to the chosen movement row.
            If Trim(pi_blnNotZero) Then
                strQueryFilterNotZero += IIf(strQueryFilterNotZero = "", "", " AND ") + "a." + "QtyAvailable" + " <> 0 "
            End If

            ' strYearBeforeMovement holds the suffix of the report-year tables and
            ' strYearAfterMovement the suffix of the previous year's tables. The current server
            ' year uses no suffix, and years before 2012 map to _U2012.
            If G_isHeadOffice = True Then


                If intRYear = intYearStart Then
                    strYearBeforeMovement = ""
                Else
                    If intRYear < 2012 Then
                        strYearBeforeMovement = "_U2012"
                    Else
                        ' Example: report year 2015 with server year 2024 gives _2015 and _2014.
                        ' Report year 2012 gives _2012 and _U2012. Only this branch sets
                        ' strYearAfterMovement.
                        strYearBeforeMovement = "_" & intRYear

                        If intStartYear < 2012 Then
                            strYearAfterMovement = "_U2012"
                        Else
                            strYearAfterMovement = "_" & intStartYear
                        End If

                        ' strUrlHistory looks in the previous year's table for branch/item pairs
                        ' whose ItemID is absent from the report-year table and picks each pair's
                        ' latest posted movement up to pi_dtDate. It is UNIONed only into the
                        ' per-branch form.
                        strUrlHistory = "SELECT x.BranchID, x.ItemID, " & _
                        "(SELECT TOP 1 a.StockMovementID AS StockMovementID FROM " & "R_StockMovement" & strYearAfterMovement & " a" & _
                        " LEFT JOIN " & "T_Shift" & strYearAfterMovement & " f ON f." & "ShiftTimeIn" & " <= a." & "TransactionDateTime" & _
                        " AND f." & "ShiftTimeOut" & " >= a." & "TransactionDateTime" & _
                        " WHERE ((" & "ShiftDate" & " IS NULL AND a." & "TransactionDate" & "<=" + pc_StrToSQL(pi_dtDate) & ") OR " & "ShiftDate" & "<=" + pc_StrToSQL(pi_dtDate) & ") AND a." & "Posted" & "= 1 AND a." & "BranchID" & "= x." & "BranchID" & _
                        " AND a." & "ItemID" & "=x." & "ItemID" & _
                        " ORDER BY a." & "TransactionDateTime" & " DESC, a." & "StockMovementID" & " DESC" & _
                        ") AS " & "StockMovementID" & _
                        " FROM " & "R_StockMovement" & strYearAfterMovement & " x" & " WHERE x." & "ItemID" & " NOT IN (SELECT y." & "ItemID" & " FROM " & "R_StockMovement" & strYearBeforeMovement & "  y)" & _
                        IIf(strQueryFilterItem = "", "", " AND " + strQueryFilterItem)
                    End If
                End If
            Else
                ' Branch offices always query the unsuffixed tables.
                strYearBeforeMovement = ""
            End If
            ' Zero gives one row per branch and item, and any other value consolidates all
            ' branches into one row per item.
            If pi_intRepType = 0 Then
                ' The subquery keeps, per branch and item, the newest posted movement on or before
                ' pi_dtDate. It uses the shift date when the movement lies inside a T_Shift window
                ' and the transaction date otherwise, breaking time ties by the higher
                ' StockMovementID. The outer query then reads that row's stored balance.
                strQuery = "SELECT a.BranchID, a.BranchName, a.ItemID, a.ItemName, z.CategoryName, b.ItemType, b.BaseUOM, a.QtyAfter, a.QtyAvailable, a.QtyLock, a.COGSAfter" & _
                " FROM " & "R_StockMovement" & strYearBeforeMovement & " a" & _
                " JOIN " & "M_Branch" & " d ON a." & "BranchID" & "=d." & "BranchId" & _
                " JOIN " & "I_Item" & " b ON a." & "ItemID" & "=b." & "ItemId" & _
                " JOIN " & "I_ItemCategory" & " z ON b." & "CategoryId" & "= z." & "CategoryID" & _
                " LEFT JOIN (SELECT x." & "BranchID" & ", x." & "ItemID" & ", (SELECT TOP 1 a." & "StockMovementID" & " AS " & "StockMovementID" & " FROM " & "R_StockMovement" & strYearBeforeMovement & " a" & " LEFT JOIN " & "T_Shift" & strYearBeforeMovement & " f ON f." & "ShiftTimeIn" & " <= a." & "TransactionDateTime" & _
                " AND f." & "ShiftTimeOut" & " >= a." & "TransactionDateTime" & _
                " WHERE ((" & "ShiftDate" & " IS NULL AND a." & "TransactionDate" & "<=" + pc_StrToSQL(pi_dtDate) & ") OR " & "ShiftDate" & "<=" + pc_StrToSQL(pi_dtDate) & ") AND a." & "Posted" & "= 1 AND a." & "BranchID" & "= x." & "BranchID" & _
                 " AND a." & "ItemID" & "=x." & "ItemID" & _
                " ORDER BY a." & "TransactionDateTime" & " DESC, a." & "StockMovementID" & " DESC" & _
                ") AS " & "StockMovementID" & _
                " FROM " & "R_StockMovement" & strYearBeforeMovement & " x" & IIf(strQueryFilterItem = "", "", " WHERE " + strQueryFilterItem) + IIf(strUrlHistory = "", "", " UNION " + strUrlHistory) & _
                " GROUP BY x." & "BranchID" & ", x." & "ItemID" & ") c ON a." & "StockMovementID" & "=c." & "StockMovementID" & _
                " WHERE c." & "StockMovementID" & " IS NOT NULL AND a." & "Posted" & "= 1 AND b." & "StatusItem" & "='STOCK'" & IIf(strQueryFilterBranch = "", "", " AND " + strQueryFilterBranch) + IIf(strQueryFilterNotZero = "", "", " AND " + strQueryFilterNotZero) & _
                " ORDER BY a." & "BranchID" & ", a." & "ItemID"
            Else
                ' COGS is a QtyAfter-weighted average across branches and is 0 when the summed
                ' QtyAfter is 0. Example: 4 units at 10 and 6 units at 15 give (40 + 90) / 10 =
                ' 13.
                strQuery = "SELECT 'CONSOLIDATION' AS BranchID, 'CONSOLIDATION' AS BranchName, a.ItemID, a.ItemName, b.ItemType, b.BaseUOM, " & _
                "SUM(a.QtyAfter) AS QtyAfter, SUM(a.QtyAvailable) AS QtyAvailable, SUM(a.QtyLock) AS QtyLock, " & _
                "CASE WHEN SUM(a.QtyAfter) = 0 THEN 0 ELSE SUM(a.QtyAfter * a.COGSAfter) / SUM(a.QtyAfter) END AS COGSAfter " & _
                "FROM " & "R_StockMovement" & strYearBeforeMovement & " a" & _
                " JOIN " & "M_Branch" & " d ON a." & "BranchID" & "=d." & "BranchId" & _
                " JOIN " & "I_Item" & " b ON a." & "ItemID" & "=b." & "ItemId" & _
                " JOIN " & "I_ItemCategory" & " z ON b." & "CategoryId" & "= z." & "CategoryID" & _
                " LEFT JOIN (SELECT x." & "BranchID" & ", x." & "ItemID" & ", (SELECT TOP 1 a." & "StockMovementID" & " AS " & "StockMovementID" & " FROM " & "R_StockMovement" & strYearBeforeMovement & " a" & " LEFT JOIN " & "T_Shift" & strYearBeforeMovement & " f ON f." & "ShiftTimeIn" & " <= a." & "TransactionDateTime" & _
                " AND f." & "ShiftTimeOut" & " >= a." & "TransactionDateTime" & _
                " WHERE ((" & "ShiftDate" & " IS NULL AND a." & "TransactionDate" & "<=" + pc_StrToSQL(pi_dtDate) & ") OR " & "ShiftDate" & "<=" + pc_StrToSQL(pi_dtDate) & ") AND a." & "Posted" & "= 1 AND a." & "BranchID" & "= x." & "BranchID" & _
                 " AND a." & "ItemID" & "=x." & "ItemID" & _
                " ORDER BY a." & "TransactionDateTime" & " DESC, a." & "StockMovementID" & " DESC" & _
                ") AS " & "StockMovementID" & _
                " FROM " & "R_StockMovement" & strYearBeforeMovement & " x" & IIf(strQueryFilterItem = "", "", " WHERE " + strQueryFilterItem) + _
                " GROUP BY x." & "BranchID" & ", x." & "ItemID" & ") c ON a." & "StockMovementID" & "=c." & "StockMovementID" & _
                " WHERE c." & "StockMovementID" & " IS NOT NULL AND a." & "Posted" & "= 1 AND b." & "StatusItem" & "='STOCK'" + IIf(strQueryFilterBranch = "", "", " AND " + strQueryFilterBranch) + IIf(strQueryFilterNotZero = "", "", " AND " + strQueryFilterNotZero) & _
                "GROUP BY a." & "ItemID" & ", a." & "ItemName" & ", b." & "ItemType" & ", b." & "BaseUOM" & _
                " ORDER BY a." & "ItemID"
            End If


            ' Only the text is returned, and the caller runs it.
            Return strQuery
        Catch ex As Exception
            ' Any exception while building the text shows the message and yields Nothing.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

End Class

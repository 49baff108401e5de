Imports System.Data.SqlClient
Partial Public Class clsReport
    ''' <summary>
    ''' Returns stock on hand as of pi_dtDate. For each branch and item it finds the latest posted
    ''' movement up to that date and reports the quantities and COGS stored on that movement. The
    ''' query runs through da_GetDS, and errors produce a message box and Nothing.
    ''' </summary>
    Public Function GET_RPT_STOCKONHAND(ByVal pi_dtDate As Date, ByVal pi_dsBranch As DataSet, Optional ByVal pi_intRepType As Integer = 0, Optional ByVal pi_strInIdItemCats1 As String = "", Optional ByVal pi_strInIdItemCats2 As String = "", Optional ByVal pi_strInIdItems1 As String = "", Optional ByVal pi_blnNotZero As Boolean = False, Optional ByVal pi_blnBranch As Boolean = False, Optional ByVal pi_blnLst As Boolean = False) As Data.DataSet
        Dim objMaster As New clsMaster
        Dim strSQL As String = ""
        Dim strPrm1 As String = ""
        Dim strPrmRef1 As String = ""
        Dim strPrm4 As String = ""
        Dim strStockAccp As String = ""
        Dim strVar1 As String = ""
        Dim CurYear As Integer = Year(pc_GetServerDateTime)
        Dim CompYear As Integer
        Dim tmpTableYear As String = ""
        Dim tmpPrevTableYear As String = ""
        Dim tmpYear As Integer
        CompYear = Year(pi_dtDate)
        tmpYear = CompYear - 1
        Try
            ' strPrm1 uses aliases a and z for the outer query, strPrmRef1 uses alias x for the
            ' inner latest-movement subquery, and strPrm4 holds the non-zero test. Setting
            ' pi_blnBranch to True skips the branch and item parts of both filters.
            If Not pi_blnBranch Then
                With pi_dsBranch.Tables(0)
                    If .Rows.Count > 0 Then
                        strPrm1 = strPrm1 & IIf(strPrm1 = "", "", " AND ") & "a." & "BranchID" & " IN("
                        strStockAccp = strStockAccp & IIf(strStockAccp = "", "", " AND ") & "a." & "BranchID" & " IN("
                        For intCou As Integer = 0 To .Rows.Count - 1
                            strPrm1 = strPrm1 & pc_StrToSQL(.Rows(intCou).Item("BranchID")) & _
                            IIf(intCou = .Rows.Count - 1, "", ", ")
                            strStockAccp = strStockAccp & pc_StrToSQL(.Rows(intCou).Item("BranchID")) & _
                            IIf(intCou = .Rows.Count - 1, "", ", ")
                        Next
                        strPrm1 = strPrm1 & ")"
                        strStockAccp = strStockAccp & ")"
                    End If
                End With
                ' The branch list is rebuilt with alias x so the subquery only considers movements
                ' of the selected branches.
                With pi_dsBranch.Tables(0)
                    If .Rows.Count > 0 Then
                        strPrmRef1 = strPrmRef1 & IIf(strPrmRef1 = "", "", " AND ") & "x" & "." & "BranchID" & " IN("
                        For intCou As Integer = 0 To .Rows.Count - 1
                            strPrmRef1 = strPrmRef1 & pc_StrToSQL(.Rows(intCou).Item("BranchID")) & _
                            IIf(intCou = .Rows.Count - 1, "", ", ")
                        Next
                        strPrmRef1 = strPrmRef1 & ")"
                    End If
                End With
                ' pi_strInIdItems1 is added verbatim to both the outer and the inner filter, so it
                ' must be a ready-made list of SQL literals.
                If Not Trim(pi_strInIdItems1) = "" Then
                    strPrm1 = strPrm1 & IIf(strPrm1 = "", "", " AND ") & "a" & "." & "ItemID" & " in (" & pi_strInIdItems1 & ")"
                End If
                If Not Trim(pi_strInIdItems1) = "" Then
                    strPrmRef1 = strPrmRef1 & IIf(strPrmRef1 = "", "", " AND ") & "x" & "." & "ItemID" & " in (" & pi_strInIdItems1 & ")"
                End If
            End If
            ' Category filters go only into strPrm1 because alias z (I_ItemCategory) exists only
            ' in the outer query. They are skipped when pi_blnLst is True but still apply when
            ' pi_blnBranch is True.
            If Not pi_blnLst Then
                If Not Trim(pi_strInIdItemCats1) = "" Then
                    strPrm1 = strPrm1 & IIf(strPrm1 = "", "", " AND ") & "z" & "." & "CategoryType" & " in (" & pi_strInIdItemCats1 & ")"
                End If
                If Not Trim(pi_strInIdItemCats2) = "" Then
                    strPrm1 = strPrm1 & IIf(strPrm1 = "", "", " AND ") & "z" & "." & "CategoryID" & " in (" & pi_strInIdItemCats2 & ")"
                End If
            End If
            ' Trim round-trips the Boolean through its string form, so this tests pi_blnNotZero.
            If Trim(pi_blnNotZero) Then strPrm4 = strPrm4 & IIf(strPrm4 = "", "", " AND ") & "a" & "." & "QtyAvailable" & " <> 0 "
            ' Head office picks a table suffix: the server's current year uses the unsuffixed
            ' tables, years before 2012 use the _U2012 tables, and any other year uses tables
            ' suffixed with that year. Branch offices always read the unsuffixed tables, whatever
            ' pi_dtDate is.
            If G_isHeadOffice Then
                If CompYear = CurYear Then
                    tmpTableYear = ""
                Else
                    If CompYear < 2012 Then
                        tmpTableYear = "_U2012"
                    Else
                        ' Example: a pi_dtDate in 2021 with server year 2024 gives tmpTableYear
                        ' _2021 and tmpPrevTableYear _2020. For report year 2012, the previous
                        ' year 2011 maps to _U2012.
                        tmpTableYear = "_" & CompYear
                        If tmpYear < 2012 Then
                            tmpPrevTableYear = "_U2012"
                        Else
                            tmpPrevTableYear = "_" & tmpYear
                        End If

                        ' strVar1 works on the previous year's table for branch/item pairs whose
                        ' ItemID never appears in the report-year table. For each such pair it
                        ' takes the latest posted movement there up to pi_dtDate, so items with no
                        ' movement in the report year can still be looked up.
                        strVar1 = "SELECT x.BranchID, x.ItemID, (SELECT TOP 1 a." & "StockMovementID" & " AS " & "StockMovementID" & _
                        " FROM " & "R_StockMovement" & tmpPrevTableYear & " a" & _
                        " LEFT JOIN " & "T_Shift" & tmpPrevTableYear & " f ON f." & "ShiftTimeIn" & " <= a." & "TransactionDateTime" _
                        & " AND f." & "ShiftTimeOut" & " >= a." & "TransactionDateTime" _
                        & " WHERE ((" & "ShiftDate" & " IS NULL AND a." & "TransactionDate" & "<=" & pc_StrToSQL(pi_dtDate) & ") OR " & "ShiftDate" & "<=" & pc_StrToSQL(pi_dtDate) & ") AND a." & "Posted" & "= 1 AND a." & "BranchID" _
                        & "= x." & "BranchID" _
                        & " AND a." & "ItemID" & "=x." & "ItemID" _
                        & " ORDER BY a." & "TransactionDateTime" & " DESC, a." & "StockMovementID" & " DESC" & _
                        ") AS " & "StockMovementID" & " FROM " & "R_StockMovement" & tmpPrevTableYear & " x" _
                         & " WHERE x." & "ItemID" _
                         & " NOT IN (SELECT y." & "ItemID" & _
                        " FROM " & "R_StockMovement" & tmpTableYear & "  y)" & IIf(strPrmRef1 = "", "", " AND " & strPrmRef1)
                    End If
                End If
            Else
                tmpTableYear = ""
            End If
            ' pi_intRepType 0 gives one row per branch and item, and any other value gives one
            ' consolidated row per item. In both forms, branch and item IDs are compared under
            ' SQL_Latin1_General_CP1_CI_AS, so both sides of each join use one case-insensitive
            ' collation.
            If pi_intRepType = 0 Then
                ' Derived table c holds, per branch and item, the StockMovementID of the latest
                ' posted movement dated on or before pi_dtDate. The date used is the shift date,
                ' or the transaction date when the movement falls in no T_Shift window. Ties on
                ' TransactionDateTime go to the higher StockMovementID. Joining a to c on that ID
                ' and requiring it to be non-null keeps only that movement. Only posted rows for
                ' items with StatusItem STOCK remain, and strVar1 is UNIONed into c here.
                strSQL = "SELECT a." & "BranchID" & ", a." & "BranchName" & _
                ", a." & "ItemID" & ", a." & "ItemName" & ", z." & "CategoryName" & ", b." & "ItemType" & ", b." & "BaseUOM" & ", a." & "QtyAfter" & ", a." & "QtyAvailable" & ", a." & "QtyLock" & ", a." & "COGSAfter" _
                & " FROM " & "R_StockMovement" & tmpTableYear & " a" _
                & " JOIN " & "M_Branch" & " d ON a." & "BranchID" & " collate SQL_Latin1_General_CP1_CI_AS =d." & "BranchId" _
                & " JOIN " & "I_Item" & " b ON a." & "ItemID" & " collate SQL_Latin1_General_CP1_CI_AS =b." & "ItemId" _
                & " JOIN " & "I_ItemCategory" & " z ON b." & "CategoryId" & "= z." & "CategoryID" _
                & " LEFT JOIN " & "(SELECT x." & "BranchID" & ", x." & "ItemID" & ", (SELECT TOP 1 a." & "StockMovementID" & " AS " & "StockMovementID" & _
                " FROM " & "R_StockMovement" & tmpTableYear & " a" _
                & " LEFT JOIN " & "T_Shift" & tmpTableYear & " f ON f." & "ShiftTimeIn" & " <= a." & "TransactionDateTime" _
                & " AND f." & "ShiftTimeOut" & " >= a." & "TransactionDateTime" _
                & " WHERE ((" & "ShiftDate" & " IS NULL AND a." & "TransactionDate" & "<=" & pc_StrToSQL(pi_dtDate) & ") OR " & "ShiftDate" & "<=" & pc_StrToSQL(pi_dtDate) & ") AND a." & "Posted" & "= 1 AND a." & "BranchID" _
                & "= x." & "BranchID" _
                & " AND a." & "ItemID" & "=x." & "ItemID" _
                & " ORDER BY a." & "TransactionDateTime" & " DESC, a." & "StockMovementID" & " DESC" & _
                ") AS " & "StockMovementID" & " FROM " & "R_StockMovement" & tmpTableYear & " x" _
                 & IIf(strPrmRef1 = "", "", " WHERE " & strPrmRef1) & IIf(strVar1 = "", "", " UNION " & strVar1) & " GROUP BY x." & "BranchID" & ", x." & "ItemID" & ") c ON a." & "StockMovementID" & "=c." & "StockMovementID" _
                & " WHERE c." & "StockMovementID" & " IS NOT NULL AND a." & "Posted" & "= 1 AND b." & "StatusItem" & "='STOCK'" _
                & IIf(strPrm1 = "", "", " AND " & strPrm1) _
                & IIf(strPrm4 = "", "", " AND " & strPrm4) _
                & " ORDER BY a." & "BranchID" & ", a." & "ItemID"
            Else
                ' Every row is labelled CONSOLIDATION, quantities are summed per item over the
                ' selected branches, and COGS is weighted by QtyAfter; the CASE returns 0 rather
                ' than dividing by zero. Example: 10 units at 5 and 30 units at 7 give (50 + 210)
                ' / 40 = 6.5. strVar1 is not appended here, so only the report-year table is
                ' searched.
                strSQL = "SELECT 'CONSOLIDATION' AS BranchID, 'CONSOLIDATION' AS BranchName" & _
                ", a." & "ItemID" & ", a." & "ItemName" & ", b." & "ItemType" & ", b." & "BaseUOM" & ", SUM(a." & "QtyAfter" & ") AS QtyAfter, SUM(a." & "QtyAvailable" & ") AS QtyAvailable, SUM(a." & "QtyLock" & ") AS QtyLock, CASE WHEN SUM(a." & "QtyAfter" & ") = 0 THEN 0 ELSE SUM(a." & "QtyAfter" & " * a.COGSAfter" & ") / SUM(a." & "QtyAfter" & ") END AS COGSAfter" _
                & " FROM " & "R_StockMovement" & tmpTableYear & " a" _
                & " JOIN " & "M_Branch" & " d ON a." & "BranchID" & " collate SQL_Latin1_General_CP1_CI_AS =d." & "BranchId" _
                & " JOIN " & "I_Item" & " b ON a." & "ItemID" & " collate SQL_Latin1_General_CP1_CI_AS =b." & "ItemId" _
                & " JOIN " & "I_ItemCategory" & " z ON b." & "CategoryId" & "= z." & "CategoryID" _
                & " LEFT JOIN " & "(SELECT x." & "BranchID" & ", x." & "ItemID" & ", (SELECT TOP 1 a." & "StockMovementID" & " AS " & "StockMovementID" & _
                        " FROM " & "R_StockMovement" & tmpTableYear & " a" _
                        & " LEFT JOIN " & "T_Shift" & tmpTableYear & " f ON f." & "ShiftTimeIn" & " <= a." & "TransactionDateTime" _
                        & " AND f." & "ShiftTimeOut" & " >= a." & "TransactionDateTime" _
                        & " WHERE ((" & "ShiftDate" & " IS NULL AND a." & "TransactionDate" & "<=" & pc_StrToSQL(pi_dtDate) & ") OR " & "ShiftDate" & "<=" & pc_StrToSQL(pi_dtDate) & ") AND a." & "Posted" & "= 1 AND a." & "BranchID" _
                        & "= x." & "BranchID" _
                        & " AND a." & "ItemID" & "=x." & "ItemID" _
                        & " ORDER BY a." & "TransactionDateTime" & " DESC, a." & "StockMovementID" & " DESC" & _
                        ") AS " & "StockMovementID" & " FROM " & "R_StockMovement" & tmpTableYear & " x" _
                         & IIf(strPrmRef1 = "", "", " WHERE " & strPrmRef1) _
                         & " GROUP BY x." & "BranchID" & ", x." & "ItemID" & ") c ON a." & "StockMovementID" & "=c." & "StockMovementID" _
                          & " WHERE c." & "StockMovementID" & " IS NOT NULL AND a." & "Posted" & "= 1 AND b." & "StatusItem" & "='STOCK'" _
                           & IIf(strPrm1 = "", "", " AND " & strPrm1) _
                           & IIf(strPrm4 = "", "", " AND " & strPrm4) _
                            & "GROUP BY a." & "ItemID" & ", a." & "ItemName" & ", b." & "ItemType" & ", b." & "BaseUOM" _
                             & " ORDER BY a." & "ItemID"
            End If
            ' The built text runs through da_GetDS, and its DataSet is returned.
            Return da_GetDS(strSQL)
        Catch ex As Exception
            ' Errors show the message and return Nothing, so callers must test the result before
            ' binding it.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

End Class

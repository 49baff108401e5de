' Builds SQL text for reconciliation headers, their detail lines and a per-branch ranking of items
' by POS sales, then runs it through da_GetDS and returns the DataSet. Each method builds its
' WHERE text from optional arguments. A condition is prefixed with " AND " only when another
' condition already comes before it, so blank arguments simply drop out. Every argument value goes
' through pc_StrToSQL before it is joined into the query. On any exception the message is shown in
' a critical message box and Nothing is returned, so callers must test for Nothing. The methods
' share no state and can be called in any order.
Partial Public Class clsTransaction

    Public Function GET_RECONCILE1(Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", _
                             Optional ByVal pi_strReconcileNo As String = "", Optional ByVal pi_strBranchID As String = "", _
                             Optional ByVal pi_strCari As String = "") As DataSet

        Dim lo_StrSQL As String = ""
        Dim lo_StrWhere As String = ""

        Try
            ' If both arguments are dates, equal values give an exact match and different values
            ' give an inclusive range. If only one is a date, that one is used as an exact match.
            ' If neither is a date, there is no date filter at all.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    lo_StrWhere = "ReconcileDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    lo_StrWhere = "ReconcileDate>=" & pc_StrToSQL(pi_dtDate1) & " AND ReconcileDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    lo_StrWhere = "ReconcileDate=" & pc_StrToSQL(pi_dtDate1)
                ElseIf IsDate(pi_dtDate2) Then
                    lo_StrWhere = "ReconcileDate=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If

            ' The exact ReconcileNo match and the pi_strCari substring match below both target
            ' ReconcileNo and can apply together. For example, "R1" and "1" give ReconcileNo='R1'
            ' AND ReconcileNo LIKE '%1%'.
            If Not Trim(pi_strReconcileNo) = "" Then
                lo_StrWhere = lo_StrWhere & IIf(lo_StrWhere = "", "", " AND ") & "ReconcileNo" & "=" & pc_StrToSQL(pi_strReconcileNo)
            End If

            If Not Trim(pi_strBranchID) = "" Then
                lo_StrWhere = lo_StrWhere & IIf(lo_StrWhere = "", "", " AND ") & "BranchID" & "=" & pc_StrToSQL(pi_strBranchID)
            End If

            If Not Trim(pi_strCari) = "" Then
                lo_StrWhere = lo_StrWhere & IIf(lo_StrWhere = "", "", " AND ") & "ReconcileNo" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%")
            End If

            ' With no conditions the WHERE clause is left out and every header row comes back,
            ' ordered by date and then by number.
            lo_StrSQL = "SELECT * FROM " & "T_Reconcile" & IIf(lo_StrWhere = "", "", " WHERE " & lo_StrWhere) & _
                        " ORDER BY " & "ReconcileDate" & ", " & "ReconcileNo"

            Return da_GetDS(lo_StrSQL)
        Catch ex As Exception
            ' Errors are reported to the user here instead of being thrown, and the caller gets
            ' Nothing instead of a DataSet.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing

        End Try
    End Function

    Public Function GET_RECONCILE2(Optional ByVal pi_strReconcileNo As String = "", Optional ByVal pi_strItemID As String = "") As DataSet

        Dim lo_StrSQL As String = ""
        Dim lo_StrWhere As String = ""

        Try
            If Not Trim(pi_strReconcileNo) = "" Then
                ' The "a." prefix is added before every condition, so each column refers to the
                ' detail table.
                lo_StrWhere = lo_StrWhere & IIf(lo_StrWhere = "", "a.", " AND a.") & "ReconcileNo" & "=" & pc_StrToSQL(pi_strReconcileNo)
            End If

            If Not Trim(pi_strItemID) = "" Then
                lo_StrWhere = lo_StrWhere & IIf(lo_StrWhere = "", "a.", " AND a.") & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
            End If

            ' The item join is a LEFT JOIN, but the category join that follows is an inner join on
            ' c.CategoryID. A detail row is kept only when its item resolves to a category.
            lo_StrSQL = "SELECT a.*, c.Barcode1, c.Barcode2, c.Barcode3, d.CategoryName" & " FROM T_ReconcileDetail a " & _
                        " LEFT JOIN I_Item c ON a.ItemId=c.ItemId JOIN I_ItemCategory d ON c.CategoryID=d.CategoryID" & _
                        IIf(lo_StrWhere = "", "", " WHERE " & lo_StrWhere)

            Return da_GetDS(lo_StrSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing

        End Try
    End Function

    Public Function GET_ITEMFASTMOVING(ByVal pi_strBranch As String, Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", Optional ByVal pi_strIdItemCat As String = "", Optional ByVal pi_dblMaxRow As Double = 0) As DataSet

        Dim lo_StrSQL As String = ""
        Dim lo_StrOrder As String = ""
        Dim lo_StrSQL2 As String = ""
        Dim lo_StrWhereMV1 As String = ""
        Dim lo_StrWhereMV2 As String = ""
        Dim lo_StrWhereMV3 As String = ""

        Try
            ' Three date filters are built for three aliases. MV1 limits the sales subqueries (r)
            ' to the window, and MV2 takes the stock snapshot (e) from movements on or before the
            ' window end. MV3 limits the movement rows (m) that decide which branch/item groups
            ' appear. For dates 1 and 10, sales cover days 1 through 10 inclusive and stock is
            ' read as of day 10.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    lo_StrWhereMV1 = "r." & "TransactionDate" & "=" & pc_StrToSQL(pi_dtDate1)
                    lo_StrWhereMV2 = "e." & "TransactionDate" & "<=" & pc_StrToSQL(pi_dtDate1)
                    lo_StrWhereMV3 = "m." & "TransactionDate" & "=" & pc_StrToSQL(pi_dtDate1)
                Else
                    lo_StrWhereMV1 = "r." & "TransactionDate" & ">=" & pc_StrToSQL(pi_dtDate1) & " AND " & "r." & "TransactionDate" & "<=" & pc_StrToSQL(pi_dtDate2)
                    lo_StrWhereMV2 = "e." & "TransactionDate" & "<=" & pc_StrToSQL(pi_dtDate2)
                    lo_StrWhereMV3 = "m." & "TransactionDate" & ">=" & pc_StrToSQL(pi_dtDate1) & " AND " & "m." & "TransactionDate" & "<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    lo_StrWhereMV1 = "r." & "TransactionDate" & "=" & pc_StrToSQL(pi_dtDate1)
                    lo_StrWhereMV2 = "e." & "TransactionDate" & "<=" & pc_StrToSQL(pi_dtDate1)
                    lo_StrWhereMV3 = "m." & "TransactionDate" & "=" & pc_StrToSQL(pi_dtDate1)
                Else
                    ' Only pi_dtDate2 is a date here, so it plays the role that pi_dtDate1 plays
                    ' in the branch above.
                    If IsDate(pi_dtDate2) Then lo_StrWhereMV1 = "r." & "TransactionDate" & "=" & pc_StrToSQL(pi_dtDate2)
                    If IsDate(pi_dtDate2) Then lo_StrWhereMV2 = "e." & "TransactionDate" & "<=" & pc_StrToSQL(pi_dtDate2)
                    If IsDate(pi_dtDate2) Then lo_StrWhereMV3 = "m." & "TransactionDate" & "=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If

            ' The branch condition is always appended, so MV3 is never empty. An empty
            ' pi_strBranch still adds BranchID=<converted empty value> rather than removing the
            ' filter.
            lo_StrWhereMV3 = lo_StrWhereMV3 & IIf(lo_StrWhereMV3 = "", "", " AND ") & "m." & "BranchID" & "=" & pc_StrToSQL(pi_strBranch)
            If Not Trim(pi_strIdItemCat) = "" Then lo_StrWhereMV3 = lo_StrWhereMV3 & IIf(lo_StrWhereMV3 = "", "", " AND ") & "i." & "CategoryId" & "=" & pc_StrToSQL(pi_strIdItemCat)

            ' Each group is one branch and item. Sales movements have negative Qty, so the SUM is
            ' negated to give a positive figure: movements of -3 and -2 sum to -5 and give
            ' QtySales 5. COALESCE turns "no sales" into 0. Stock is the QtyAfter of the movement
            ' with the highest StockMovementID within MV2.
            lo_StrSQL = "SELECT m.BranchID, b.BranchName, p.CategoryName, i.ItemId, i.ItemName, i.BaseUOM, " & _
                        "-COALESCE((SELECT SUM(r.Qty) FROM " & _
                        "R_StockMovement r WHERE r.ItemID= i.ItemId" & _
                        " AND r.BranchID= m.BranchID" & _
                        " AND r.Posted= 1" & _
                        " AND r.TransactionType IN ('POS', 'POS BOM')" & _
                        " AND r.Qty< 0 " & _
                        IIf(lo_StrWhereMV1 = "", "", (" AND " & lo_StrWhereMV1)) & "), 0) AS QtySales, " & _
                        "-COALESCE((SELECT SUM(r." & "Qty" & " * r." & "COGS" & ") FROM " & _
                        "R_StockMovement" & " r WHERE r." & "ItemID" & "= i." & "ItemId" & _
                        " AND r." & "BranchID" & "=m." & "BranchID" & _
                        " AND r." & "Posted" & "= 1 AND r." & "TransactionType" & " IN ('POS', 'POS BOM')" & _
                        " AND r." & "Qty" & " < 0" & _
                        IIf(lo_StrWhereMV1 = "", "", (" AND " & lo_StrWhereMV1)) & "), 0) AS ValueSales" & _
                        ", MAX(m." & "TransactionDate" & ") AS LastTransactionDate, " & "(SELECT TOP 1 e." & "QtyAfter" & " FROM " & _
                        "R_StockMovement" & " e WHERE e." & "ItemID" & "= i." & "ItemId" & _
                        " AND e." & "BranchID" & "= m." & "BranchID" & _
                        " AND e." & "Posted" & "= 1" & _
                        IIf(lo_StrWhereMV2 = "", "", (" AND " & lo_StrWhereMV2)) & _
                        " ORDER BY e." & "StockMovementID" & " DESC) AS Stock" & _
                        " FROM " & "I_Item" & " i" & _
                        " JOIN " & "R_StockMovement" & " m ON m." & "ItemID" & "= i." & "ItemId" & _
                        " LEFT JOIN " & "M_Branch" & " b ON m." & "BranchID" & "= b." & "BranchId" & _
                        " LEFT JOIN " & "M_SubRegion" & " c ON b." & "SubRegionID" & "= c." & "SubRegionID" & _
                        " JOIN " & "I_ItemCategory" & " p ON i." & "CategoryId" & "= p." & "CategoryID" & _
                        " WHERE m." & "Posted" & " = 1 " & _
                        IIf(lo_StrWhereMV3 = "", "", (" AND " & lo_StrWhereMV3)) & _
                        " GROUP BY m." & "BranchID" & ", b." & "BranchName" & ", i." & "ItemId" & ", i." & "ItemName" & ", i." & "BaseUOM" & _
                        ", p." & "CategoryName"
            ' This ordering is used inside the ROW_NUMBER window, so rank 1 is the best-selling
            ' item of each branch. Items with equal QtySales get an arbitrary order among
            ' themselves.
            lo_StrOrder = " ORDER BY QtySales DESC"

            ' The inner query is wrapped twice: rows with QtySales <= 0 are dropped, and the rest
            ' are ranked per branch. A pi_dblMaxRow of 10 keeps ranks 1 to 10 for each branch,
            ' while 0 or less keeps all ranks. Only the seven listed columns reach the result.
            lo_StrSQL2 = "SELECT BranchID, BranchName, CategoryName, ItemId, ItemName, BaseUOM, QtySales " & _
                    " FROM (SELECT BranchID, BranchName, CategoryName, ItemId, ItemName, BaseUOM, QtySales, rn = ROW_NUMBER() OVER (PARTITION BY BranchID" & lo_StrOrder & ")" & _
                    " FROM (" & lo_StrSQL & ") a WHERE QtySales > 0) x" & _
                    IIf(pi_dblMaxRow > 0, " WHERE rn <=" & pi_dblMaxRow & " AND ", " WHERE ") & " QtySales > 0 ORDER BY " & "BranchID" & ", QtySales DESC"

            ' The final result is ordered by branch, then by QtySales from highest to lowest.
            Return da_GetDS(lo_StrSQL2)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing

        End Try
    End Function
End Class

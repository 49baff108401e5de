Imports System.Data.SqlClient

Imports System.IO.Ports
Imports System.Runtime.Serialization.Formatters.Binary

Imports System.Drawing.Printing
Imports System.Management

Partial Public Class clsReport

#Region "STK"
    ''' <summary>
    ''' Builds and returns the SELECT over vRptReconcile but does not run it. The query is filtered
    ''' by optional reconcile dates and by the BranchID values in the first table of pi_dsBranch,
    ''' and sorted by branch then reconcile date. On any exception the message is shown in a
    ''' critical message box and Nothing is returned, so callers must check for Nothing before using
    ''' the string.
    ''' </summary>
    Public Function GET_RPT_RECONCILE_STR(ByVal pi_dsBranch As DataSet, Optional pi_dtDate1 As Object = "", Optional pi_dtDate2 As Object = "") As String
        Dim l_strSQL As String = ""
        Dim l_strBranchID As String = ""
        Try
            Dim l_dtb As DataTable
            Dim l_i As Integer

            ' Date rules: two equal dates give an equality test, and two different dates give an
            ' inclusive range from pi_dtDate1 to pi_dtDate2. One valid date alone gives an
            ' equality test on that date, and no valid date adds no date condition. The dates are
            ' not swapped, so pi_dtDate1 must be the earlier one for the range to match rows.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    l_strBranchID = "a.ReconcileDate=" & _
                                pc_StrToSQL(pi_dtDate1)
                Else
                    l_strBranchID = "a.ReconcileDate>=" & _
                                pc_StrToSQL(pi_dtDate1) & " AND a.ReconcileDate<=" & _
                                pc_StrToSQL(pi_dtDate2)
                End If
            ElseIf IsDate(pi_dtDate1) Then
                l_strBranchID = "a.ReconcileDate=" & _
                                pc_StrToSQL(pi_dtDate1)
            ElseIf IsDate(pi_dtDate2) Then
                l_strBranchID = "a.ReconcileDate=" & _
                                pc_StrToSQL(pi_dtDate2)
            End If

            ' Only the first table of pi_dsBranch is read, and each of its rows must have a
            ' BranchID column. An empty table adds no branch condition, so every branch is
            ' included.
            l_dtb = pi_dsBranch.Tables(0)
            If l_dtb.Rows.Count > 0 Then
                ' The IIf adds " AND " only when a date condition already exists, so the branch
                ' list either joins the date filter or stands alone.
                l_strBranchID = l_strBranchID & IIf(l_strBranchID = "", "", " AND ") & "a." & "BranchID" & " IN ("
                ' Each BranchID passes through pc_StrToSQL and is followed by ", " except the
                ' last. For rows B01 and B02 the text becomes a.BranchID IN (B01, B02), with each
                ' value written as pc_StrToSQL renders it.
                For l_i = 0 To l_dtb.Rows.Count - 1
                    l_strBranchID = l_strBranchID & _
                    pc_StrToSQL(l_dtb.Rows(l_i)("BranchID")) & _
                    IIf(l_i = l_dtb.Rows.Count - 1, "", ", ")
                Next

                l_strBranchID = l_strBranchID & ")"
            End If
            l_dtb = Nothing

            ' WHERE is emitted only when some filter was built. l_strBranchID holds the date
            ' condition as well as the branch list.
            l_strSQL = "SELECT * FROM vRptReconcile a" & _
                   IIf(l_strBranchID = "", "", " WHERE " & l_strBranchID) & _
                   " ORDER BY a." & "BranchID" & _
                   ", a." & "ReconcileDate"

            Return l_strSQL
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Builds the same branch IN list as the string builder below, plus optional category filters.
    ''' It then runs the SELECT over pRptStoreOOS through da_GetDS and returns that DataSet sorted
    ''' by BranchID. Errors show a message box and return Nothing.
    ''' </summary>
    Public Function GET_RPT_OOS(ByVal pi_dsBranch As DataSet, Optional pi_strInIdItemCats1 As String = "", Optional pi_strInIdItemCats2 As String = "",
                                    Optional pi_blnLst As Boolean = False) As DataSet
        Dim l_strSQL As String = ""
        Dim l_strBranchID As String = ""
        Try
            Dim l_dtb As DataTable
            Dim l_i As Integer


            l_dtb = pi_dsBranch.Tables(0)
            If l_dtb.Rows.Count > 0 Then
                l_strBranchID = l_strBranchID & IIf(l_strBranchID = "", "", " AND ") & "a." & "BranchID" & " IN ("
                For l_i = 0 To l_dtb.Rows.Count - 1
                    l_strBranchID = l_strBranchID & _
                    pc_StrToSQL(l_dtb.Rows(l_i)("BranchID")) & _
                    IIf(l_i = l_dtb.Rows.Count - 1, "", ", ")
                Next

                l_strBranchID = l_strBranchID & ")"
            End If
            l_dtb = Nothing


            ' Setting pi_blnLst to True skips both category filters. The category arguments go
            ' inside IN (...) exactly as given, so the caller must pass a comma-separated list
            ' that is already valid SQL. Blank or whitespace-only values add no condition.
            If pi_blnLst = False Then
                If Not Trim(pi_strInIdItemCats1) = "" Then
                    l_strBranchID = l_strBranchID & IIf(l_strBranchID = "", "", " AND ") & "a." & "CategoryType" & " in (" & pi_strInIdItemCats1 & ")"
                End If
                If Not Trim(pi_strInIdItemCats2) = "" Then
                    ' The CategoryType and CategoryID conditions are ANDed, so when both lists are
                    ' given a row must match both.
                    l_strBranchID = l_strBranchID & IIf(l_strBranchID = "", "", " AND ") & "a." & "CategoryID" & " in (" & pi_strInIdItemCats2 & ")"
                End If
            End If


            l_strSQL = "SELECT * FROM pRptStoreOOS a" & _
                   IIf(l_strBranchID = "", "", " WHERE " & l_strBranchID) & _
                   " ORDER BY a." & "BranchID"

            Return da_GetDS(l_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns the pRptStoreOOS query text with only the branch filter and leaves execution to the
    ''' caller. The text matches what GET_RPT_OOS runs when no category lists are passed.
    ''' </summary>
    Public Function GET_RPT_OOS_STR(ByVal pi_dsBranch As DataSet) As String
        Dim l_strSQL As String = ""
        Dim l_strBranchID As String = ""
        Try
            Dim l_dtb As DataTable
            Dim l_i As Integer

            l_dtb = pi_dsBranch.Tables(0)
            If l_dtb.Rows.Count > 0 Then
                l_strBranchID = l_strBranchID & IIf(l_strBranchID = "", "", " AND ") & "a." & "BranchID" & " IN ("
                For l_i = 0 To l_dtb.Rows.Count - 1
                    l_strBranchID = l_strBranchID & _
                    pc_StrToSQL(l_dtb.Rows(l_i)("BranchID")) & _
                    IIf(l_i = l_dtb.Rows.Count - 1, "", ", ")
                Next

                l_strBranchID = l_strBranchID & ")"
            End If
            l_dtb = Nothing

            l_strSQL = "SELECT * FROM pRptStoreOOS a" & _
                   IIf(l_strBranchID = "", "", " WHERE " & l_strBranchID) & _
                   " ORDER BY a." & "BranchID"

            Return l_strSQL
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Loads the stock card for one branch and item: movements filtered by optional dates, BranchID
    ''' and ItemID. The source depends on how the requested years compare with the server year and
    ''' on G_isHeadOffice.
    ''' </summary>
    Public Function GET_STOCKCARD(Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", Optional ByVal pi_strBranchID As String = "", Optional ByVal pi_strItemID As String = "") As DataSet
        Dim l_strSQL As String = ""
        Dim l_strSQL2 As String = ""
        Dim l_SQL As String = ""
        Dim l_strWhere As String = ""

        Dim l_nowYear As Integer = Year(pc_GetServerDateTime())
        ' Each year falls back to the other date when its own argument is not a date, so a single
        ' date makes both years equal. The server clock, not the local one, decides which year is
        ' current.
        Dim l_date1Year As Integer = Year(CDate(IIf(IsDate(pi_dtDate1), pi_dtDate1, pi_dtDate2)))
        Dim l_date2Year As Integer = Year(CDate(IIf(IsDate(pi_dtDate2), pi_dtDate2, pi_dtDate1)))

        Dim LdtDate1 As String = ""

        Try
            Dim l_arrDate1 As String()

            ' Same date rules as the reconcile query: equal or single dates give equality, and
            ' different dates give an inclusive range that needs pi_dtDate1 first.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    l_strWhere = "TransactionDate=" & _
                                pc_StrToSQL(pi_dtDate1)
                Else
                    l_strWhere = "TransactionDate>=" & _
                                pc_StrToSQL(pi_dtDate1) & " AND TransactionDate<=" & _
                                pc_StrToSQL(pi_dtDate2)
                End If
            ElseIf IsDate(pi_dtDate1) Then
                l_strWhere = "TransactionDate=" & _
                                pc_StrToSQL(pi_dtDate1)
            ElseIf IsDate(pi_dtDate2) Then
                l_strWhere = "TransactionDate=" & _
                                pc_StrToSQL(pi_dtDate2)
            End If

            ' BranchID and ItemID conditions are always appended, so rows are limited to exactly
            ' that branch and item.
            l_strWhere = l_strWhere & IIf(l_strWhere = "", "", " AND ") & "BranchID" & _
                    "=" & pc_StrToSQL(pi_strBranchID)
            l_strWhere = l_strWhere & IIf(l_strWhere = "", "", " AND ") & "ItemID" & _
                    "=" & pc_StrToSQL(pi_strItemID)

            ' The past-year path is taken when the start year is before the server year and the
            ' end year is not after it. Example with server year 2024 and dates 2022-03-01 to
            ' 2023-02-01: 2022 < 2024 and 2023 <= 2024, so Posted = 1 is required. Because the
            ' years differ, the second inner branch runs.
            If l_date1Year < l_nowYear And l_date2Year <= l_nowYear Then

                l_strWhere = l_strWhere & IIf(l_strWhere = "", "", " AND ") & "Posted" &
                         "= 1"


                If l_date1Year = l_date2Year Then

                    ' Within a single past year, head office calls pStockCard with branch, item
                    ' and both raw dates, ignoring l_strWhere. l_strSQL is still built below but
                    ' is not run, because a non-empty l_strSQL2 takes precedence at the end.
                    If G_isHeadOffice = True Then
                        l_strSQL2 = "EXEC pStockCard " & pc_StrToSQL(pi_strBranchID) & ", " & pc_StrToSQL(pi_strItemID) & ", " & pc_StrToSQL(pi_dtDate1) & ", " & pc_StrToSQL(pi_dtDate2)
                    Else
                        LdtDate1 = ""

                    End If

                    ' QtyMovement is -QtyDoc for TRANSFERSEND, 0 for UNLOCKTRFSEND and Qty
                    ' otherwise, and QtyBegin is QtyAvailable minus QtyMovement. UNLOCKTRFSEND
                    ' rows are relabelled TRANSFERRCVD and their Qty is shown as QtyReceived.
                    ' Example: a TRANSFERSEND with QtyDoc 5 and QtyAvailable 15 gives QtyMovement
                    ' -5 and QtyBegin 20.
                    l_strSQL = "SELECT StockMovementID,BranchID,TransactionNo,TransactionDate,TransactionDateTime,(CASE WHEN TransactionType = 'UNLOCKTRFSEND' THEN 'TRANSFERRCVD' ELSE TransactionType END) TransactionType, ItemID, " &
                                "QtyAvailable - (CASE WHEN TransactionType = 'TRANSFERSEND' THEN -QtyDoc ELSE " &
                                    "(CASE WHEN TransactionType = 'UNLOCKTRFSEND' THEN 0 ELSE Qty END) END) QtyBegin," &
                                "(CASE WHEN TransactionType IN ('TRANSFERSEND') THEN -QtyDoc ELSE " &
                                    "(CASE WHEN TransactionType = 'UNLOCKTRFSEND' THEN 0 ELSE Qty END) END) QtyMovement," &
                                "QtyAvailable, " &
                                "(CASE WHEN TransactionType IN ('UNLOCKTRFSEND') THEN Qty ELSE 0 END) QtyReceived," &
                                "QtyLock QtyInTransit,COGSAfter,Remark,PostedUser,PostedDateTime " &
                                    "FROM R_StockMovement" & LdtDate1 &
                             IIf(l_strWhere = "", "", " WHERE " & l_strWhere)
                    ' Wrapping the projection as a derived table lets ORDER BY sort on it, newest
                    ' movement first.
                    l_strSQL = " SELECT * FROM (" & l_strSQL & ") a ORDER BY TransactionDateTime DESC "
                ElseIf l_date1Year < l_date2Year Then
                    If G_isHeadOffice = True Then
                        l_strSQL2 = "EXEC pStockCard " & pc_StrToSQL(pi_strBranchID) & ", " & pc_StrToSQL(pi_strItemID) & ", " & pc_StrToSQL(pi_dtDate1) & ", " & pc_StrToSQL(pi_dtDate2)
                    Else
                        l_strSQL = "SELECT StockMovementID,BranchID,TransactionNo,TransactionDate,TransactionDateTime,(CASE WHEN TransactionType = 'UNLOCKTRFSEND' THEN 'TRANSFERRCVD' ELSE TransactionType END) TransactionType, ItemID, " &
                               "QtyAvailable - (CASE WHEN TransactionType = 'TRANSFERSEND' THEN -QtyDoc ELSE " &
                                   "(CASE WHEN TransactionType = 'UNLOCKTRFSEND' THEN 0 ELSE Qty END) END) QtyBegin," &
                               "(CASE WHEN TransactionType IN ('TRANSFERSEND') THEN -QtyDoc ELSE " &
                                   "(CASE WHEN TransactionType = 'UNLOCKTRFSEND' THEN 0 ELSE Qty END) END) QtyMovement," &
                               "QtyAvailable, " &
                               "(CASE WHEN TransactionType IN ('UNLOCKTRFSEND') THEN Qty ELSE 0 END) QtyReceived," &
                               "QtyLock QtyInTransit,COGSAfter,Remark,PostedUser,PostedDateTime " &
                                   "FROM R_StockMovement" &
                                IIf(l_strWhere = "", "", " WHERE " & l_strWhere)
                        l_strSQL = " SELECT * FROM (" & l_strSQL & ") a ORDER BY TransactionDateTime DESC "
                    End If
                End If
            ElseIf l_date1Year = l_nowYear And l_date2Year = l_nowYear Then
                ' Current-year path: both years equal the server year, so the vStockCard2 view is
                ' read oldest first, StockMovementID breaks ties, and no Posted filter is added.
                ' Any other year combination leaves both query strings empty.
                l_strSQL = "SELECT * FROM vStockCard2" & _
                            IIf(l_strWhere = "", "", " WHERE " & l_strWhere) & _
                            " ORDER BY " & "TransactionDateTime" & _
                            ", " & "StockMovementID"
            End If


            ' l_strSQL2 is set only on the head-office pStockCard paths and runs through
            ' da_GetDS3. Every other path runs l_strSQL through da_GetDS.
            If l_strSQL2 = "" Then
                Return da_GetDS(l_strSQL)
            Else
                Return da_GetDS3(l_strSQL2)
            End If

        Catch ex As Exception
            ' On failure the message is shown and Nothing is returned in place of a DataSet.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try

    End Function


#End Region


End Class

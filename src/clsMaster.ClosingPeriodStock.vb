' Builds SQL text for region, coupon, branch-category, closing-period and stock tables and hands
' it to da_GetDS for reads or da_ExecSQL for writes, returning the DataSet or Boolean they give
' back. Optional filters are gathered into a WHERE string joined with AND, and that string is
' added only when it is not empty. The write methods put several statements into one string, so a
' closing period and its T_Shift stamping, or a stock decrement and its picking line, go out in a
' single da_ExecSQL call. CHECKMAXCLOSING reads back the latest period that the two closing-period
' updates stamp on shifts. When an exception is raised inside its Try block, each method shows the
' message in a critical MsgBox and returns False or Nothing, so callers must check for those
' values.
Partial Public Class clsMaster

    ' ===================================================================================================
    ' FUNCTION/SUB NAME : DELETE_BRANCHCATEGORY
    ' PURPOSE           : delete Branchcategory
    ' ===================================================================================================
    Public Function DELETE_BRANCHCATEGORY(ByVal pi_strID As String) As Boolean
        Dim llbStr_SQL As String = ""

        Try
            ' The category ID goes through pc_StrToSQL before it is joined into the statement, and
            ' the Boolean from da_ExecSQL is returned unchanged.
            llbStr_SQL = "DELETE FROM M_BranchCategory WHERE CategoryId=" & pc_StrToSQL(pi_strID)

            DELETE_BRANCHCATEGORY = da_ExecSQL(llbStr_SQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            DELETE_BRANCHCATEGORY = False
        End Try

    End Function

    Public Function GET_REGION02() As DataSet
        Dim llbStr_SQL As String = ""

        Try
            ' The constant STS column of 0 gives every region row the same shape as the unassigned
            ' rows from GET_ITEMREGION.
            llbStr_SQL = "select DISTINCT RegionID, RegionName, 0 AS STS FROM M_Region"

            GET_REGION02 = da_GetDS(llbStr_SQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_REGION02 = Nothing
        End Try
    End Function

    Public Function GET_ITEMREGION(Optional ByVal pi_strItemID As String = "", Optional ByVal pi_blnViewHasRegionOnly As Boolean = False) As DataSet
        Dim llbStr_SQL As String = ""
        Dim llbStr_SQL2 As String = ""
        Dim lbStr_Where As String = ""
        Dim lbStr_Where2 As String = ""

        Try
            ' Trim makes an ID of only spaces count as empty, so no item filter is added for it.
            If Trim(pi_strItemID) <> "" Then
                lbStr_Where = lbStr_Where & IIf(lbStr_Where = "", "", " AND ") & "a." & "ItemId" & "=" & pc_StrToSQL(pi_strItemID)
            End If

            ' This inner query returns one row per item and region link, with STS 1. Without an
            ' item ID it covers all items, so one region can appear once for each item linked to
            ' it.
            llbStr_SQL2 = "SELECT DISTINCT b.ItemId, b.ItemName, d.RegionID, d.RegionName, b.BaseUOM, 1 AS STS " & _
                         " FROM I_ItemRegion a JOIN I_Item b ON a.ItemId=b.ItemId JOIN M_Region d ON a.RegionID=d.RegionID" & _
                         "" & IIf(lbStr_Where = "", "", " WHERE " & lbStr_Where) & ""

            ' With the flag set, only the regions linked to the item are returned, and the
            ' all-regions join below is skipped.
            If pi_blnViewHasRegionOnly = True Then
                GET_ITEMREGION = da_GetDS(llbStr_SQL2 & " ORDER BY b.ItemId, d.RegionID")
                Exit Function
            End If

            ' Every region is left-joined to the linked rows, and COALESCE turns a missing match
            ' into STS 0. Example: regions R1, R2 and R3, with the item linked to R2 only, give R2
            ' with STS 1 first, then R1 and R3 with STS 0 and empty item columns. lbStr_Where2 is
            ' never set, so no outer WHERE is added.
            llbStr_SQL = "SELECT b.ItemId, b.ItemName, a.RegionID, a.RegionName, b.BaseUOM, COALESCE(STS,0) AS STS " & _
                         "FROM M_Region a LEFT JOIN (" & llbStr_SQL2 & ") b ON a." & "RegionID" & "=b." & "RegionID" & "" & IIf(lbStr_Where2 = "", "", " WHERE " & lbStr_Where2) & " ORDER BY STS DESC, a." & "RegionID" & ""

            GET_ITEMREGION = da_GetDS(llbStr_SQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_ITEMREGION = Nothing
        End Try
    End Function

    Public Function GET_COUPON(Optional ByVal pi_strCouponNo As String = "", Optional ByVal pi_strCouponSearch As String = "", Optional ByVal pi_strCouponGroup As String = "") As DataSet
        Dim llbStr_SQL As String = ""
        Dim lbStr_Where As String = ""

        Try
            If pi_strCouponNo <> "" Then
                lbStr_Where = lbStr_Where & IIf(lbStr_Where = "", "", " AND ") & "CouponNo" & "=" & pc_StrToSQL(pi_strCouponNo)
            End If

            If pi_strCouponSearch <> "" Then
                ' The search text has single quotes doubled by Replace and is matched as a
                ' substring of either CouponNo or CouponGroupID. The two tests are wrapped in
                ' brackets so the OR does not escape the surrounding AND filters.
                lbStr_Where = lbStr_Where & IIf(lbStr_Where = "", "", " AND ") & "(" & "CouponNo" & " LIKE '%" & Replace(pi_strCouponSearch, "'", "''") & "%'" & " OR " & "CouponGroupID" & " LIKE '%" & Replace(pi_strCouponSearch, "'", "''") & "%'" & ")"
            End If

            If pi_strCouponGroup <> "" Then
                lbStr_Where = lbStr_Where & IIf(lbStr_Where = "", "", " AND ") & "CouponGroupID" & "=" & pc_StrToSQL(pi_strCouponGroup)
            End If

            ' With all three arguments empty, every coupon is returned, sorted by CouponNo.
            llbStr_SQL = "SELECT * FROM M_Coupon" & IIf(lbStr_Where = "", "", " WHERE " & lbStr_Where) & " ORDER BY " & "CouponNo" & ""

            GET_COUPON = da_GetDS(llbStr_SQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_COUPON = Nothing
        End Try
    End Function

    Public Function GET_CLOSINGPERIOD(Optional ByVal pi_date As Date = #12:00:00 AM#) As DataSet
        Dim llbStr_SQL As String = ""
        Dim lbStr_Where As String = ""

        ' The default midnight Date value works as "no date given", and then all closing periods
        ' are listed, newest first.
        If pi_date <> #12:00:00 AM# Then
            lbStr_Where = lbStr_Where & IIf(lbStr_Where = "", "", " AND ") & "ClosingPeriod" & "=" & pc_StrToSQL(pi_date)
        End If

        Try
            llbStr_SQL = " SELECT * FROM T_ClosingPeriod" & _
                         "" & IIf(lbStr_Where = "", "", " WHERE " & lbStr_Where) & "" & _
                         " ORDER BY " & "ClosingPeriod" & " DESC"

            GET_CLOSINGPERIOD = da_GetDS(llbStr_SQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_CLOSINGPERIOD = Nothing
        End Try
    End Function

    Public Function INSERT_CLOSINGPERIOD(ByVal pi_dsData As DataSet) As Boolean
        Dim llbStr_SQL As String = ""

        Try
            With pi_dsData.Tables(0)
                ' With no rows the SQL string stays empty, and that empty string is still passed
                ' to da_ExecSQL.
                If .Rows.Count > 0 Then
                    For llnInt_Row As Integer = 0 To .Rows.Count - 1
                        ' One INSERT per row is appended to a single batch, so all rows go through
                        ' one da_ExecSQL call and share its one result.
                        llbStr_SQL = llbStr_SQL & " INSERT INTO T_ClosingPeriod(" & _
                                    "ClosingPeriod" & "," & _
                                    "Remark" & "," & _
                                    "StsPosted" & "," & _
                                    "EntryUser" & "," & _
                                    "EntryDate" & "," & _
                                    "PostedUser" & "," & _
                                    "PostedDate" & "," & _
                                    "UpdateUser" & "," & _
                                    "UpdateDate" & ") " & _
                                     "VALUES (" & _
                                    pc_StrToSQL(.Rows(llnInt_Row)("ClosingPeriod")) & "," & _
                                    pc_StrToSQL(.Rows(llnInt_Row)("Remark")) & "," & _
                                    pc_StrToSQL(.Rows(llnInt_Row)("StsPosted")) & "," & _
                                    pc_StrToSQL(.Rows(llnInt_Row)("EntryUser")) & "," & _
                                    pc_StrToSQL(.Rows(llnInt_Row)("EntryDate")) & "," & _
                                    pc_StrToSQL(.Rows(llnInt_Row)("PostedUser")) & "," & _
                                    pc_StrToSQL(.Rows(llnInt_Row)("PostedDate")) & "," & _
                                    pc_StrToSQL(.Rows(llnInt_Row)("UpdateUser")) & "," & _
                                    pc_StrToSQL(.Rows(llnInt_Row)("UpdateDate")) & ")"
                    Next
                End If
            End With

            INSERT_CLOSINGPERIOD = da_ExecSQL(llbStr_SQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            INSERT_CLOSINGPERIOD = False
        End Try
    End Function

    Public Function UPDATE_CLOSINGPERIOD(ByVal pi_dsData As DataSet) As Boolean
        Dim llbStr_SQL As String = ""

        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    ' Only the first row is read. ClosingPeriod picks the record to change, and
                    ' EntryUser and EntryDate are left as they are.
                    llbStr_SQL = " UPDATE T_ClosingPeriod SET " & _
                                "Remark" & "=" & pc_StrToSQL(.Rows(0)("Remark")) & "," & _
                                "StsPosted" & "=" & pc_StrToSQL(.Rows(0)("StsPosted")) & "," & _
                                "PostedUser" & "=" & pc_StrToSQL(.Rows(0)("PostedUser")) & "," & _
                                "PostedDate" & "=" & pc_StrToSQL(.Rows(0)("PostedDate")) & "," & _
                                "UpdateUser" & "=" & pc_StrToSQL(.Rows(0)("UpdateUser")) & "," & _
                                "UpdateDate" & "=" & pc_StrToSQL(.Rows(0)("UpdateDate")) & _
                                " WHERE " & "ClosingPeriod" & "=" & pc_StrToSQL(.Rows(0)("ClosingPeriod"))
                    ' Shifts are stamped only when the period is posted (StsPosted = 1). A row
                    ' with any other status updates the period record alone.
                    If .Rows(0)("StsPosted") = 1 Then
                        ' This statement runs before the next one, so unstamped shifts dated
                        ' before the fixed cutoff get the cutoff date, not the new period. Without
                        ' this order they would be stamped with the period being posted.
                        llbStr_SQL = llbStr_SQL & " UPDATE T_Shift SET ClosingPeriod= '2017-04-01' WHERE ShiftDate < '2017-04-01' AND ClosingPeriod IS NULL"
                        ' Remaining unstamped shifts dated on or before the posted period get that
                        ' period. Shifts already stamped keep their earlier value, so posting a
                        ' later period never moves them.
                        llbStr_SQL = llbStr_SQL & " UPDATE T_Shift SET " & "ClosingPeriod" & "=" & pc_StrToSQL(.Rows(0)("ClosingPeriod")) & " WHERE " & "ShiftDate" & " <= " & pc_StrToSQL(.Rows(0)("ClosingPeriod")) & " AND " & "ClosingPeriod" & " IS NULL"
                    End If

                End If

            End With

            UPDATE_CLOSINGPERIOD = da_ExecSQL(llbStr_SQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            UPDATE_CLOSINGPERIOD = False
        End Try
    End Function


    Public Function CHECKMAXCLOSING() As DataSet
        Dim llbStr_SQL As String = ""

        Try
            ' Only shifts that have been stamped are counted, so the single returned row holds the
            ' latest period on any shift. It is null when no shift is stamped yet.
            llbStr_SQL = "SELECT MAX(CLOSINGPERIOD) AS CLOSINGPERIOD FROM T_SHIFT WHERE CLOSINGPERIOD IS NOT NULL"

            CHECKMAXCLOSING = da_GetDS(llbStr_SQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            CHECKMAXCLOSING = Nothing
        End Try
    End Function

    Public Function UPDATE_CLOSINGPERIOD2(ByVal pi_strRemark As String) As Boolean
        Dim llbStr_SQL As String = ""
        ' The server clock, not the client clock, supplies the new closing-period value.
        Dim pbDate_ServerDateTime As Date = pc_GetServerDateTime()
        Dim llnInt_OldMonth As Integer = Month(pbDate_ServerDateTime) - 1
        Dim llnInt_Year As Integer = Year(pbDate_ServerDateTime)

        Try
            ' The period is inserted as already posted (StsPosted 1), and the logged-on user
            ' G_strUserID is written as entry, posting and update user.
            llbStr_SQL = " INSERT INTO T_ClosingPeriod(ClosingPeriod,Remark,StsPosted,EntryUser,EntryDate,PostedUser,PostedDate,UpdateUser,UpdateDate) VALUES (" & _
                        pc_StrToSQL(pbDate_ServerDateTime) & "," & _
                        pc_StrToSQL(pi_strRemark) & ", 1," & _
                        pc_StrToSQL(G_strUserID) & "," & _
                        pc_StrToSQL(pc_GetServerDateTime()) & "," & _
                        pc_StrToSQL(G_strUserID) & "," & _
                        pc_StrToSQL(pc_GetServerDateTime()) & "," & _
                        pc_StrToSQL(G_strUserID) & "," & _
                        pc_StrToSQL(pc_GetServerDateTime()) & ")"

            ' As in UPDATE_CLOSINGPERIOD, unstamped shifts before the fixed cutoff are stamped
            ' with the cutoff first.
            llbStr_SQL = llbStr_SQL & " UPDATE T_Shift SET " & "ClosingPeriod" & "= '2017-04-01'" & " WHERE " & "ShiftDate" & " < '2017-04-01'" & " AND " & "ClosingPeriod" & " IS NULL"
            ' Unstamped shifts on or after the cutoff get their own ShiftDate rather than the new
            ' period. Example: an unstamped shift dated the 5th is stamped with the 5th.
            llbStr_SQL = llbStr_SQL & " UPDATE T_Shift SET ClosingPeriod=ShiftDate WHERE ShiftDate >= '2017-04-01' AND " & "ClosingPeriod" & " IS NULL"

            UPDATE_CLOSINGPERIOD2 = da_ExecSQL(llbStr_SQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            UPDATE_CLOSINGPERIOD2 = False
        End Try
    End Function

    Public Function GET_R_STOCKMOVEMENT(Optional ByVal pi_itemId As String = "", Optional ByVal pi_BranchId As String = "") As DataSet
        Dim llbStr_SQL As String = ""
        Dim lbStr_Where As String = ""

        If pi_itemId <> "" Then
            lbStr_Where = lbStr_Where & IIf(lbStr_Where = "", "", " AND ") & "ItemID" & "=" & pc_StrToSQL(pi_itemId)
        End If

        If pi_BranchId <> "" Then
            lbStr_Where = lbStr_Where & IIf(lbStr_Where = "", "", " AND ") & "BranchID" & "=" & pc_StrToSQL(pi_BranchId)
        End If

        Try
            ' TOP 1 combined with the descending TransactionDate order returns only the latest
            ' movement that matches the item and branch filters.
            llbStr_SQL = " SELECT TOP 1* FROM R_StockMovement" & _
                         "" & IIf(lbStr_Where = "", "", " WHERE " & lbStr_Where) & "" & _
                         " ORDER BY " & "TransactionDate" & " DESC"

            GET_R_STOCKMOVEMENT = da_GetDS(llbStr_SQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_R_STOCKMOVEMENT = Nothing
        End Try
    End Function
    'LISTSOH
    Public Function GET_DATE_LISTSOH() As DataSet
        Dim llbStr_SQL As String = ""

        Try
            ' The result is always one row, and StockDate is null when T_ListSOH is empty.
            llbStr_SQL = "SELECT MAX(StockDate) AS StockDate FROM T_ListSOH"

            GET_DATE_LISTSOH = da_GetDS(llbStr_SQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_DATE_LISTSOH = Nothing
        End Try
    End Function

    Public Function GET_LISTSOH(Optional ByVal pi_itemId As String = "") As DataSet
        Dim llbStr_SQL As String = ""
        Dim lbStr_Where As String = ""

        If pi_itemId <> "" Then
            ' UPDATE_LISTSOH calls this with one item ID to test whether the item has a stock row.
            lbStr_Where = lbStr_Where & IIf(lbStr_Where = "", "", " AND ") & "ItemId" & "=" & pc_StrToSQL(pi_itemId)
        End If

        Try
            llbStr_SQL = "SELECT * FROM T_ListSOH" & _
                         "" & IIf(lbStr_Where = "", "", " WHERE " & lbStr_Where) & ""

            GET_LISTSOH = da_GetDS(llbStr_SQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_LISTSOH = Nothing
        End Try
    End Function

    Public Function UPDATE_LISTSOH(ByVal pi_dsData As DataSet) As Boolean
        Dim llbStr_SQL As String = ""
        Dim llbDs_ListSOH As DataSet

        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For llnInt_Row As Integer = 0 To .Rows.Count - 1
                        ' Each row costs one extra query. Items with no T_ListSOH row are skipped,
                        ' with no decrement and no picking line. If GET_LISTSOH returns Nothing,
                        ' reading .Tables raises an exception and the catch returns False.
                        llbDs_ListSOH = GET_LISTSOH(Trim(.Rows(llnInt_Row)("ItemID")))
                        If llbDs_ListSOH.Tables(0).Rows.Count > 0 Then
                            ' The picked Qty is taken off the stored quantity, so two lines of one
                            ' item both count. Example: QtyAvailable 50, picked 12 and 5 gives 33.
                            llbStr_SQL = llbStr_SQL & " UPDATE T_ListSOH SET QtyAvailable = QtyAvailable - " & CDbl(.Rows(llnInt_Row)("Qty")) & " WHERE ItemId = " & pc_StrToSQL(.Rows(llnInt_Row)("ItemId"))
                            ' The SCD column from the input row is stored as AvgDay. The numeric
                            ' values are joined in through CDbl, without pc_StrToSQL.
                            llbStr_SQL = llbStr_SQL & " INSERT INTO " & "T_PickingList" & " (" & _
                                        "PBNo" & ", " & _
                                        "ItemID" & ", " & _
                                        "ItemName" & ", " & _
                                        "AvgDay" & ", " & _
                                        "SOH" & ", " & _
                                        "Qty" & " ) " & _
                                         "VALUES (" & _
                                pc_StrToSQL(.Rows(llnInt_Row)("PBNo")) & ", " & _
                                pc_StrToSQL(.Rows(llnInt_Row)("ItemID")) & ", " & _
                                pc_StrToSQL(.Rows(llnInt_Row)("ItemName")) & ", " & _
                                CDbl(.Rows(llnInt_Row)("SCD")) & ", " & _
                                CDbl(.Rows(llnInt_Row)("SOH")) & ", " & _
                                CDbl(.Rows(llnInt_Row)("Qty")) & ")"
                        End If
                    Next
                End If
            End With

            ' The decrements and picking-list inserts for all rows go out together in one
            ' da_ExecSQL call.
            UPDATE_LISTSOH = da_ExecSQL(llbStr_SQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            UPDATE_LISTSOH = False
        End Try
    End Function

End Class

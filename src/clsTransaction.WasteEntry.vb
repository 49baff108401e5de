Partial Public Class clsTransaction

    'START PROCEDURE AREA CUSTOMER FINANCE - 18/10/2025
    Public Function UPDATE_CN(ByVal pi_dsData As DataSet) As Boolean
        ' Only the first row of the table is read; any further rows are ignored, and when the
        ' table is empty strSQL stays "" and that empty string is still passed to da_ExecSQL.
        Dim strSQL As String = ""
        Try
            Dim dtData As DataTable

            dtData = pi_dsData.Tables(0)
            If dtData.Rows.Count > 0 Then
                ' Each SET clause ends with ", " so that either branch below can start directly
                ' with UpdateUser and keep the column list well formed.
                strSQL = "UPDATE T_CN SET" _
                    & " CNDate=" & pc_StrToSQL(dtData.Rows(0).Item("CNDate")) _
                    & ", CustomerID=" & pc_StrToSQL(dtData.Rows(0).Item("CustomerID")) _
                    & ", CustomerName=" & pc_StrToSQL(dtData.Rows(0).Item("CustomerName")) _
                    & ", SInvNo=" & pc_StrToSQL(dtData.Rows(0).Item("SInvNo")) _
                    & ", SInvDate=" & pc_StrToSQL(dtData.Rows(0).Item("SInvDate")) _
                    & ", Amount=" & pc_StrToSQL(dtData.Rows(0).Item("Amount")) _
                    & ", Remark=" & pc_StrToSQL(dtData.Rows(0).Item("Remark")) _
                    & ", StsPosted=" & pc_StrToSQL(dtData.Rows(0).Item("StsPosted")) & ", "

                ' A posted credit note also records who posted it and when; an unposted one only
                ' refreshes the update user and date.
                If dtData.Rows(0).Item("StsPosted") = 1 Then
                    strSQL = strSQL _
                    & "UpdateUser=" & pc_StrToSQL(dtData.Rows(0).Item("UpdateUser")) _
                    & ", UpdateDate=" & pc_StrToSQL(dtData.Rows(0).Item("UpdateDate")) _
                    & ", PostedUser=" & pc_StrToSQL(dtData.Rows(0).Item("PostedUser")) _
                    & ", PostedDate=" & pc_StrToSQL(dtData.Rows(0).Item("PostedDate"))
                Else
                    strSQL = strSQL _
                    & "UpdateUser=" & pc_StrToSQL(dtData.Rows(0).Item("UpdateUser")) _
                    & ", UpdateDate=" & pc_StrToSQL(dtData.Rows(0).Item("UpdateDate"))
                End If
                ' The header update is keyed on CNNo alone, so the row's CNNo must already match
                ' an existing T_CN record or nothing is changed.
                strSQL = strSQL & " WHERE CNNo=" & pc_StrToSQL(dtData.Rows(0).Item("CNNo"))

                'POS
                If dtData.Rows(0).Item("StsPosted") = 1 Then
                    ' strSQL is never empty at this point, so SQL_DELI is always inserted and both
                    ' statements go to da_ExecSQL as one batch. FinalAmount is rebuilt from
                    ' FinalAmountSInv each time rather than from its previous value, so posting
                    ' again gives the same figure: FinalAmountSInv 1000 and Amount 150 give
                    ' FinalAmountCN 150 and FinalAmount 850.
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " UPDATE " & "T_SInv" & " SET " & "FinalAmountCN" & "=" & pc_StrToSQL(dtData.Rows(0).Item("Amount")) & ", " & "FinalAmount" & "=" & "FinalAmountSInv" & " - " & pc_StrToSQL(dtData.Rows(0).Item("Amount")) & " WHERE " & "SInvNo" & "=" & pc_StrToSQL(dtData.Rows(0).Item("SInvNo"))
                End If

            End If

            dtData = Nothing

            ' The Boolean from da_ExecSQL becomes the result, so the caller learns from it whether
            ' the batch ran.
            UPDATE_CN = da_ExecSQL(strSQL)

        Catch ex As Exception
            ' Errors are shown to the user and turned into False rather than raised, so callers
            ' only see the return value.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            UPDATE_CN = False
        End Try
    End Function

    Public Function DELETE_CN(ByVal pi_strID As String) As Boolean
        Dim dsTemp As DataSet
        Dim strSQL As String = ""

        Try
            ' A credit note that is already posted (StsPosted = 1) may not be deleted; this lookup
            ' is the guard for that rule.
            strSQL = "SELECT * FROM T_CN WHERE CNNo=" & pc_StrToSQL(pi_strID) & " AND StsPosted= 1"
            dsTemp = da_GetDS(strSQL)

            ' A posted match stops the delete and returns False without any message, the same
            ' value a failed execution returns.
            If dsTemp.Tables(0).Rows.Count > 0 Then
                dsTemp = Nothing
                Return False
            End If
            dsTemp = Nothing

            ' strSQL still holds the SELECT here, so the executed batch is that SELECT, then
            ' SQL_DELI, then the DELETE.
            strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) _
                & "DELETE FROM " & "T_CN" _
                & " WHERE " & "CNNo" & "=" & pc_StrToSQL(pi_strID)

            DELETE_CN = da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            DELETE_CN = False
        End Try
    End Function

    'END PROCEDURE AREA CUSTOMER FINANCE - 18/10/2025


    'START PROCEDURE AREA WASTE - 25/11/2025
    Public Function GET_WASTE1(Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", Optional ByVal pi_strWasteNo As String = "", Optional ByVal pi_strCari As String = "") As DataSet
        Dim strSQL As String = "", strTmp As String = ""
        Try
            ' The dates are Object with "" as the default, and IsDate("") is False, so leaving
            ' both out applies no date filter at all.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then

                ' Two equal dates become a single-day match; different dates give an inclusive
                ' range, so pi_dtDate1 is expected to be the earlier one.
                If pi_dtDate1 = pi_dtDate2 Then
                    strTmp = "WasteDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    strTmp = "WasteDate>=" & pc_StrToSQL(pi_dtDate1) _
                          & " AND WasteDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                ' With only one usable date, that date alone is matched exactly instead of being
                ' treated as an open-ended range.
                If IsDate(pi_dtDate1) Then
                    strTmp = "WasteDate=" & pc_StrToSQL(pi_dtDate1)
                ElseIf IsDate(pi_dtDate2) Then
                    strTmp = "WasteDate=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If

            ' Every filter is joined with " AND ", so passing both a WasteNo and a search text
            ' requires both to match the same row.
            If Trim(pi_strWasteNo) <> "" Then
                strTmp = strTmp _
                    & IIf(strTmp = "", "", " AND ") _
                    & "WasteNo" & "=" & pc_StrToSQL(pi_strWasteNo)
            End If

            ' The search text is wrapped in % on both sides before conversion, so "01" becomes a
            ' LIKE pattern of "%01%" on WasteNo.
            If Trim(pi_strCari) <> "" Then
                strTmp = strTmp _
                    & IIf(strTmp = "", "", " AND ") _
                    & "WasteNo" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%")
            End If

            ' With no filters the WHERE clause is left out and every T_Waste row is returned.
            strSQL = "SELECT * FROM " _
                & "T_Waste" _
                & IIf(strTmp = "", "", " WHERE " & strTmp)

            GET_WASTE1 = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ' On error the result is Nothing rather than an empty DataSet, so callers must test
            ' for Nothing before reading Tables(0).
            GET_WASTE1 = Nothing
        End Try
    End Function

    Public Function GET_WASTE2(Optional ByVal pi_strWASTENo As String = "", Optional ByVal pi_strItemID As String = "") As DataSet
        Dim strSQL As String = "", strTmp As String = ""
        Try
            ' The detail query has the same shape as GET_WASTE1 but filters only by exact WasteNo
            ' and ItemID; calling it with neither returns all T_WasteDetail rows.
            If Trim(pi_strWASTENo) <> "" Then
                strTmp = strTmp _
                    & IIf(strTmp = "", "", " AND ") _
                    & "WasteNo" & "=" & pc_StrToSQL(pi_strWASTENo)
            End If

            If Trim(pi_strItemID) <> "" Then
                strTmp = strTmp _
                    & IIf(strTmp = "", "", " AND ") _
                    & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
            End If

            strSQL = "SELECT * FROM " _
                & "T_WasteDetail" _
                & IIf(strTmp = "", "", " WHERE " & strTmp)

            GET_WASTE2 = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_WASTE2 = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Header rows and detail rows are collected into one SQL batch and sent through a single
    ''' da_ExecSQL call, so both tables are written by the same execution.
    ''' </summary>
    Public Function INSERT_WASTE(ByVal pi_dsData As DataSet, ByVal pi_dsDataDetail As DataSet) As Boolean
        Dim strSQL As String = ""
        Try
            Dim i As Integer, j As Integer
            Dim dtData As DataTable
            Dim dtDataDetail As DataTable

            dtData = pi_dsData.Tables(0)
            If dtData.Rows.Count > 0 Then
                ' Every header row is inserted, not just the first, each statement separated from
                ' the previous one by SQL_DELI.
                For i = 0 To dtData.Rows.Count - 1
                    strSQL = strSQL _
                        & IIf(strSQL = "", "", SQL_DELI) _
                        & " INSERT INTO " & "T_Waste" _
                        & "(" _
                        & "WasteNo" & ", " _
                        & "WasteDate" & ", " _
                        & "BranchID" & ", " _
                        & "BranchName" & ", " _
                        & "Remark" & ", " _
                        & "Total" & ", " _
                        & "StsPosted" & ", " _
                        & "EntryUser" & ", " _
                        & "EntryDate" & ", " _
                        & "SlocID" & ") VALUES (" _
                        & pc_StrToSQL(dtData.Rows(i).Item("WasteNo")) & ", " _
                        & pc_StrToSQL(dtData.Rows(i).Item("WasteDate")) & ", " _
                        & pc_StrToSQL(dtData.Rows(i).Item("BranchID")) & ", " _
                        & pc_StrToSQL(dtData.Rows(i).Item("BranchName")) & ", " _
                        & pc_StrToSQL(dtData.Rows(i).Item("Remark")) & ", " _
                        & pc_StrToSQL(dtData.Rows(i).Item("Total")) & ", " _
                        & pc_StrToSQL(dtData.Rows(i).Item("StsPosted")) & ", " _
                        & pc_StrToSQL(dtData.Rows(i).Item("EntryUser")) & ", " _
                        & pc_StrToSQL(dtData.Rows(i).Item("EntryDate")) & ", " _
                        & pc_StrToSQL(dtData.Rows(i).Item("SlocID")) & ")"
                Next
            End If
            dtData = Nothing

            ' Detail rows take WasteNo from their own column rather than from the header table, so
            ' the caller must fill it to match a header WasteNo.
            dtDataDetail = pi_dsDataDetail.Tables(0)
            If dtDataDetail.Rows.Count > 0 Then
                For j = 0 To dtDataDetail.Rows.Count - 1
                    strSQL = strSQL _
                        & IIf(strSQL = "", "", SQL_DELI) _
                        & " INSERT INTO " & "T_WasteDetail" _
                        & "(" _
                        & "WasteNo" & ", " _
                        & "ItemID" & ", " _
                        & "ItemName" & ", " _
                        & "UOM" & ", " _
                        & "Qty" & ", " _
                        & "COGS" & ", " _
                        & "SubTotal" & ") VALUES (" _
                        & pc_StrToSQL(dtDataDetail.Rows(j).Item("WasteNo")) & ", " _
                        & pc_StrToSQL(dtDataDetail.Rows(j).Item("ItemID")) & ", " _
                        & pc_StrToSQL(dtDataDetail.Rows(j).Item("ItemName")) & ", " _
                        & pc_StrToSQL(dtDataDetail.Rows(j).Item("UOM")) & ", " _
                        & pc_StrToSQL(dtDataDetail.Rows(j).Item("Qty")) & ", " _
                        & pc_StrToSQL(dtDataDetail.Rows(j).Item("COGS")) & ", " _
                        & pc_StrToSQL(dtDataDetail.Rows(j).Item("SubTotal")) & ")"
                Next
            End If
            dtDataDetail = Nothing

            ' If both tables are empty, strSQL is still "" when it reaches da_ExecSQL.
            INSERT_WASTE = da_ExecSQL(strSQL)

        Catch ex As Exception
            ' As in the other procedures, the error is shown in a message box and reported only as
            ' False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            INSERT_WASTE = False
        End Try
    End Function

    'END PROCEDURE AREA WASTE - 25/11/2025


End Class

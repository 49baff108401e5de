' Builds SQL SELECT statements for stock transfer data and returns the results as DataSets. Each
' method starts with an empty filter string and adds a condition only for the arguments that were
' supplied, joining the conditions with AND. It then wraps the text in a WHERE clause and runs it
' through da_GetDS. GET_TRANSFER1 reads transfer headers from T_Transfer, GET_TRANSFER2 reads rows
' from T_TransferDetail, and GET_TRANSFER3 picks the single header with the latest receive date.
' All three methods catch any exception, show it in a message box and return Nothing rather than
' throwing.
Partial Public Class clsTransaction

    ''' <summary>
    ''' Returns transfer headers from T_Transfer. A blank string, a non-date value or False leaves
    ''' that criterion out, so a call with no arguments selects every row.
    ''' </summary>
    Public Function GET_TRANSFER1(Optional pi_dtDate1 As Object = "", Optional pi_dtDate2 As Object = "", Optional pi_dtDateTerima1 As Object = "", Optional pi_dtDateTerima2 As Object = "", Optional pi_strTransNo As String = "", Optional pi_strStsTerima As String = "", Optional pi_strBranchIDKirim As String = "", Optional pi_strBranchIDTerima As String = "", Optional pi_strCari As String = "", Optional pi_strStatus As String = "", Optional pi_blnUnpostedOnly As Boolean = False, Optional pi_blnFixStockMovement As Boolean = False, Optional pi_strStockMovementType As String = "", Optional pi_blnCheckReceived As Boolean = False, Optional pi_blnFilterUserBranch As Boolean = False) As DataSet
        Dim strSQL As String = ""
        Dim strFilter As String = ""
        Dim strJoin As String = ""
        Dim strAdd As String = ""

        Try
            ' When both send dates are valid, equal values give an exact-day test and different
            ' values give an inclusive range; if only one is valid, it is used as an exact day
            ' rather than an open-ended bound.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    strFilter = "a.TransDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    strFilter = "a.TransDate>=" & pc_StrToSQL(pi_dtDate1) & " AND a.TransDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    strFilter = "a.TransDate=" & pc_StrToSQL(pi_dtDate1)
                ElseIf IsDate(pi_dtDate2) Then
                    strFilter = "a.TransDate=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If

            ' The receive-date bounds follow the same rules as the send dates and are ANDed onto
            ' any send-date condition.
            If IsDate(pi_dtDateTerima1) And IsDate(pi_dtDateTerima2) Then
                If pi_dtDateTerima1 = pi_dtDateTerima2 Then
                    strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "a.TransTerimaDate=" & pc_StrToSQL(pi_dtDateTerima1)
                Else
                    strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "a.TransTerimaDate>=" & pc_StrToSQL(pi_dtDateTerima1) & " AND a.TransTerimaDate<=" & pc_StrToSQL(pi_dtDateTerima2)
                End If
            Else
                If IsDate(pi_dtDateTerima1) Then
                    strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "a.TransTerimaDate=" & pc_StrToSQL(pi_dtDateTerima1)
                ElseIf IsDate(pi_dtDateTerima2) Then
                    strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "a.TransTerimaDate=" & pc_StrToSQL(pi_dtDateTerima2)
                End If
            End If

            If Trim(pi_strTransNo) <> "" Then
                strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "a.TransNo=" & pc_StrToSQL(pi_strTransNo)
            End If

            ' "0" keeps transfers with no receive date and "1" keeps received ones; any other
            ' value adds nothing.
            If Trim(pi_strStsTerima) <> "" Then
                Select Case pi_strStsTerima
                    Case "0"
                        strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "a.TransTerimaDate IS NULL"
                    Case "1"
                        strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "a.TransTerimaDate IS NOT NULL"
                End Select
            End If

            If Trim(pi_strBranchIDKirim) <> "" Then
                strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "a.BranchIDKirim=" & pc_StrToSQL(pi_strBranchIDKirim)
            End If

            If Trim(pi_strBranchIDTerima) <> "" Then
                strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "a.BranchIDTerima=" & pc_StrToSQL(pi_strBranchIDTerima)
            End If

            ' The search text is wrapped in % wildcards and matched against five columns. The ORs
            ' are parenthesised so the group combines correctly with the other AND conditions.
            If Trim(pi_strCari) <> "" Then
                strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "(a.TransNo LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & " OR a.BranchNameKirim LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & " OR a.BranchNameTerima LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & " OR a.DeliveryBy LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & " OR a.ReceiveBy LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & ")"
            End If

            If pi_blnUnpostedOnly Then
                strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "a.PostedDate IS NULL "
            End If

            ' Finds posted transfers that have no matching R_StockMovement row, using a left join
            ' plus the "m.TransactionNo IS NULL" test held in strAdd. If pi_blnUnpostedOnly is
            ' also set, the filter requires PostedDate to be both NULL and NOT NULL, so no rows
            ' match.
            If pi_blnFixStockMovement Then
                strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "a.PostedDate IS NOT NULL "
                strJoin = strJoin & " LEFT JOIN R_StockMovement m ON m.TransactionNo= a.TransNo"
                If Trim(pi_strStockMovementType) <> "" Then
                    ' strJoin already holds the LEFT JOIN here, so the IIf always yields " AND "
                    ' and the type test extends the ON clause rather than the WHERE clause.
                    strJoin = strJoin & IIf(strJoin = "", "", " AND ") & "m.TransactionType" & "=" & pc_StrToSQL(pi_strStockMovementType)
                End If
                ' strAdd starts with " AND" and is appended after the WHERE text. This works
                ' because this branch always puts the PostedDate condition into strFilter.
                strAdd = strAdd & " AND m.TransactionNo IS NULL "
            End If

            If pi_blnCheckReceived Then
                strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "a.TransTerimaDate IS NOT NULL "
            End If

            ' A correlated subquery keeps only transfers whose sending branch has at least one
            ' M_UserBranch row for the user ID in G_strUserID.
            If pi_blnFilterUserBranch Then
                strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "( SELECT COUNT(*) FROM " & "M_UserBranch" & " u WHERE u." & "UserId" & " = " & pc_StrToSQL(G_strUserID) & " AND u." & "BranchID" & " = a." & "BranchIDKirim" & " ) > 0"
            End If

            ' "0" keeps rows that are neither approved nor cancelled, "1" keeps rows that are
            ' approved or cancelled, "2" keeps approved rows and "3" keeps cancelled rows; other
            ' values add nothing.
            If Trim(pi_strStatus) <> "" Then
                Select Case pi_strStatus
                    Case "0"
                        strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "a.StsApprove" & "= 0 AND " & "a." & "StsCancel" & "= 0 "
                    Case "1"
                        strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "(a.StsApprove" & "= 1 OR " & "a." & "StsCancel" & "= 1) "
                    Case "2"
                        strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "a.StsApprove" & "= 1"
                    Case "3"
                        strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "a." & "StsCancel" & "= 1"
                End Select
            End If

            ' The pieces are assembled in a fixed order: join, then WHERE filter, then strAdd.
            ' Moving strAdd before the WHERE would break the statement.
            strSQL = "SELECT a.* FROM " & _
            "T_Transfer a " & _
            IIf(strJoin = "", "", strJoin) & _
            IIf(strFilter = "", "", " WHERE " & strFilter) & _
            IIf(strAdd = "", "", strAdd)

            GET_TRANSFER1 = da_GetDS(strSQL)

        Catch ex As Exception
            ' Callers get Nothing instead of an exception, so they must check the result before
            ' using it.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_TRANSFER1 = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns detail rows filtered by transfer number and/or item ID; with neither given, every
    ''' row of T_TransferDetail is returned.
    ''' </summary>
    Public Function GET_TRANSFER2(Optional ByVal pi_strTransNo As String = "", Optional pi_strItemID As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strFilter As String = ""

        Try
            If Trim(pi_strTransNo) <> "" Then
                strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "TransNo" & "=" & pc_StrToSQL(pi_strTransNo)
            End If
            If Trim(pi_strItemID) <> "" Then
                strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
            End If

            strSQL = "SELECT * FROM " & _
                                "T_TransferDetail" & _
                                IIf(strFilter = "", "", " WHERE " & strFilter)

            GET_TRANSFER2 = da_GetDS(strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_TRANSFER2 = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns at most one transfer, the one with the latest TransTerimaDate, optionally limited to
    ''' an exact receive date and a receiving branch. The default "" fails IsDate, so no date filter
    ''' is applied.
    ''' </summary>
    Public Function GET_TRANSFER3(Optional pi_dtDate As Object = "", Optional pi_strBranchID As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strFilter As String = ""

        Try

            If IsDate(pi_dtDate) Then
                strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "TransTerimaDate" & "=" & pc_StrToSQL(pi_dtDate)
            End If

            If Trim(pi_strBranchID) <> "" Then
                strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "BranchIDTerima" & "=" & pc_StrToSQL(pi_strBranchID)
            End If

            ' TOP 1 combined with the descending ORDER BY on TransTerimaDate keeps only the most
            ' recent matching receipt.
            strSQL = "SELECT TOP 1* FROM " & _
                        "T_Transfer" & _
                        IIf(strFilter = "", "", " WHERE " & strFilter) & _
                        " ORDER BY " & "TransTerimaDate" & " DESC "

            GET_TRANSFER3 = da_GetDS(strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_TRANSFER3 = Nothing
        End Try
    End Function

End Class

' Builds SQL text for the picking-list and expired-item tables and passes it to da_GetDS for reads
' or da_ExecSQL for writes, returning their results. Read methods add an optional WHERE clause,
' joining each supplied filter with AND, so leaving a filter out widens the query. Single-item
' writes stamp the current user and the server clock. The DataSet writes loop over the first table
' and concatenate one statement per row into a single batch. Every method catches its own
' exceptions, shows the message in a critical message box and returns Nothing or False instead of
' rethrowing.
Partial Public Class clsMaster

#Region "V2.5"

#Region "PICKING LIST"
    Function GET_PICKINGLIST(Optional ByVal pi_strPBNo As String = "") As DataSet
        Dim v_strSQL As String = ""
        Dim v_strSQLcriteria As String = ""
        ' A blank or whitespace-only number adds no filter, so the query returns every
        ' picking-list row.
        If Trim(pi_strPBNo) <> "" Then
            v_strSQLcriteria = v_strSQLcriteria & IIf(v_strSQLcriteria = "", "", " AND ") & "PBNo" & "=" & pc_StrToSQL(pi_strPBNo)
        End If
        Try
            v_strSQL = "SELECT * FROM T_PickingList" & IIf(v_strSQLcriteria = "", "", " WHERE " & v_strSQLcriteria)
            GET_PICKINGLIST = da_GetDS(v_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_PICKINGLIST = Nothing
        End Try
    End Function
#End Region

#Region "ITEMEXPIRED"
    ''' <summary>
    ''' The date defaults to an empty string, which IsDate rejects, so the date filter applies only
    ''' when a parsable date value is passed.
    ''' </summary>
    Function GET_ITEMEXPIRED(Optional ByVal pi_StrItemId As String = "", Optional ByVal pi_dtDate As Object = "") As DataSet
        Dim v_strSQL As String = ""
        Dim v_strSQLcriteria As String = ""
        If Trim(pi_StrItemId) <> "" Then
            v_strSQLcriteria = v_strSQLcriteria & IIf(v_strSQLcriteria = "", "", " AND ") & "ItemId" & "=" & pc_StrToSQL(pi_StrItemId)
        End If
        If IsDate(pi_dtDate) Then v_strSQLcriteria = v_strSQLcriteria & IIf(v_strSQLcriteria = "", "", " AND ") & "ExpireDate" & "=" & pc_StrToSQL(pi_dtDate)
        Try
            ' For example, an item id plus a date gives "SELECT * FROM I_ItemExpired WHERE
            ' ItemId=... AND ExpireDate=...", while neither gives the whole table.
            v_strSQL = "SELECT * FROM I_ItemExpired" & IIf(v_strSQLcriteria = "", "", " WHERE " & v_strSQLcriteria)
            GET_ITEMEXPIRED = da_GetDS(v_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_ITEMEXPIRED = Nothing
        End Try
    End Function

    Function INSERT_ITEMEXPIRED_STR(ByVal pi_strItemId As String, ByVal pi_strItemName As String, ByVal pi_dtDate As Date) As Boolean
        Dim v_strSQL As String = ""
        Try
            v_strSQL = " INSERT INTO I_ItemExpired (ItemId, ItemName, ExpireDate, BranchID, EntryUser, EntryDate) VALUES (" & pc_StrToSQL(pi_strItemId) & ", " & pc_StrToSQL(pi_strItemName) & ", " & pc_StrToSQL(pi_dtDate) & ", " & pc_StrToSQL(G_strBranchID) & ", " & pc_StrToSQL(G_strUserID) & ", " & pc_StrToSQL(pc_GetServerDateTime()) & ")"
            INSERT_ITEMEXPIRED_STR = da_ExecSQL(v_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            INSERT_ITEMEXPIRED_STR = False
        End Try
    End Function

    Function UPDATE_ITEMEXPIRED_STR(ByVal pi_strItemId As String, ByVal pi_strItemName As String, ByVal pi_dtDate As Date) As Boolean
        Dim v_strSQL As String = ""
        Try
            ' Matches on ItemId alone, so every row for that item receives the new expiry date and
            ' update stamps.
            v_strSQL = " UPDATE I_ItemExpired SET ExpireDate=" & pc_StrToSQL(pi_dtDate) & ", UpdateUser=" & pc_StrToSQL(G_strUserID) & ", UpdateDate=" & pc_StrToSQL(pc_GetServerDateTime()) & " WHERE ItemId=" & pc_StrToSQL(pi_strItemId)
            UPDATE_ITEMEXPIRED_STR = da_ExecSQL(v_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            UPDATE_ITEMEXPIRED_STR = False
        End Try
    End Function

    Function INSERT_ITEMEXPIRED(ByVal pi_dsData As DataSet) As Boolean
        Dim v_strSQL As String = ""
        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        ' Unlike INSERT_ITEMEXPIRED_STR, these inserts leave BranchID and the
                        ' entry stamps unset. Each statement starts with a space so the
                        ' concatenated batch stays separated. Rows must carry ItemId, ItemName and
                        ' ExpireDate columns, or the lookup throws and the method returns False.
                        v_strSQL = v_strSQL & " INSERT INTO I_ItemExpired (ItemId, ItemName, ExpireDate) VALUES (" & pc_StrToSQL(.Rows(i).Item("ItemId")) & ", " & pc_StrToSQL(.Rows(i).Item("ItemName")) & ", " & pc_StrToSQL(.Rows(i).Item("ExpireDate")) & ")"
                    Next
                End If
            End With
            INSERT_ITEMEXPIRED = da_ExecSQL(v_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            INSERT_ITEMEXPIRED = False
        End Try
    End Function

    Function UPDATE_ITEMEXPIRED(ByVal pi_dsData As DataSet) As Boolean
        Dim v_strSQL As String = ""
        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        ' Each row's ExpireDate is set on every record matching its ItemId, and
                        ' all the updates go out in one da_ExecSQL call.
                        v_strSQL = v_strSQL & " UPDATE I_ItemExpired SET ExpireDate=" & pc_StrToSQL(.Rows(i).Item("ExpireDate")) & " WHERE ItemId=" & pc_StrToSQL(.Rows(i).Item("ItemId"))
                    Next
                End If
            End With
            UPDATE_ITEMEXPIRED = da_ExecSQL(v_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            UPDATE_ITEMEXPIRED = False
        End Try
    End Function
#End Region

#End Region

End Class

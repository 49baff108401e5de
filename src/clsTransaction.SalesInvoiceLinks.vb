' Four functions read rows from tables that link sales invoices to delivery orders and sales
' returns, at header and item level. Each takes optional keys and adds one equality condition for
' each key that is not blank, joined with AND; with every key blank it reads the whole table. Each
' value passes through pc_StrToSQL before concatenation, and the query goes to da_GetDS, whose
' DataSet is returned. On any exception a critical message box is shown and Nothing is returned.
Partial Public Class clsTransaction

    'Sales Invoice Delivery Order
    '----------------------------------------------------------------------------------------------------
    Public Function GET_SINV_DO(Optional ByVal pi_strSINVNo As String = "", Optional ByVal pi_strDONo As String = "") As DataSet
        ' strFilterSQL collects the WHERE conditions and starts empty, so the IIf below can tell
        ' whether a separator is needed.
        Dim strSQL As String = ""
        Dim strFilterSQL As String = ""

        Try
            ' A key counts as given only when it is not blank after Trim, but the untrimmed value
            ' goes into the condition. Only later conditions get the " AND " prefix, so SInvNo
            ' "A1" with DONo "D5" gives SInvNo=… AND DONo=….
            If Trim(pi_strSINVNo) <> "" Then strFilterSQL = strFilterSQL & IIf(strFilterSQL = "", "", " AND ") & "SInvNo" & "=" & pc_StrToSQL(pi_strSINVNo)
            If Trim(pi_strDONo) <> "" Then strFilterSQL = strFilterSQL & IIf(strFilterSQL = "", "", " AND ") & "DONo" & "=" & pc_StrToSQL(pi_strDONo)

            ' With both keys blank no WHERE is added, so every row of T_SInvDO is returned.
            strSQL = "SELECT * FROM T_SInvDO" & IIf(strFilterSQL = "", "", " WHERE " & strFilterSQL)

            GET_SINV_DO = da_GetDS(strSQL)
        Catch ex As Exception
            ' Callers must test for Nothing before using the result, because no empty DataSet is
            ' returned on failure.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    'Sales Invoice Sale Return
    '----------------------------------------------------------------------------------------------------
    Public Function GET_SINV_SRET(Optional ByVal pi_strSINVNo As String = "", Optional ByVal pi_strPRetNo As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strFilterSQL As String = ""

        Try
            If Trim(pi_strSINVNo) <> "" Then strFilterSQL = strFilterSQL & IIf(strFilterSQL = "", "", " AND ") & "SInvNo" & "=" & pc_StrToSQL(pi_strSINVNo)
            ' pi_strPRetNo is matched against the SRetNo column.
            If Trim(pi_strPRetNo) <> "" Then strFilterSQL = strFilterSQL & IIf(strFilterSQL = "", "", " AND ") & "SRetNo" & "=" & pc_StrToSQL(pi_strPRetNo)

            strSQL = "SELECT * FROM T_SInvReturn" & IIf(strFilterSQL = "", "", " WHERE " & strFilterSQL)

            GET_SINV_SRET = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    'Sales Invoice Delivery Order Details
    '----------------------------------------------------------------------------------------------------
    Public Function GET_SINV_DODET(Optional ByVal pi_strSINVNo As String = "", Optional ByVal pi_strDONo As String = "", Optional ByVal pi_strItemID As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strFilterSQL As String = ""

        Try
            If Trim(pi_strSINVNo) <> "" Then strFilterSQL = strFilterSQL & IIf(strFilterSQL = "", "", " AND ") & "SInvNo" & "=" & pc_StrToSQL(pi_strSINVNo)
            If Trim(pi_strDONo) <> "" Then strFilterSQL = strFilterSQL & IIf(strFilterSQL = "", "", " AND ") & "DONo" & "=" & pc_StrToSQL(pi_strDONo)
            ' If only the item key is given, this is the first condition, giving WHERE ItemID=…
            ' with no AND.
            If Trim(pi_strItemID) <> "" Then strFilterSQL = strFilterSQL & IIf(strFilterSQL = "", "", " AND ") & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)

            strSQL = "SELECT * FROM T_SInvDODetail" & IIf(strFilterSQL = "", "", " WHERE " & strFilterSQL)

            GET_SINV_DODET = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    'Sales Invoice Sale Return Details
    '----------------------------------------------------------------------------------------------------
    Public Function GET_SINV_SRETDET(Optional ByVal pi_strSINVNo As String = "", Optional ByVal pi_strPRetNo As String = "", Optional ByVal pi_strItemID As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strFilterSQL As String = ""

        Try
            If Trim(pi_strSINVNo) <> "" Then strFilterSQL = strFilterSQL & IIf(strFilterSQL = "", "", " AND ") & "SInvNo" & "=" & pc_StrToSQL(pi_strSINVNo)
            If Trim(pi_strPRetNo) <> "" Then strFilterSQL = strFilterSQL & IIf(strFilterSQL = "", "", " AND ") & "SRetNo" & "=" & pc_StrToSQL(pi_strPRetNo)
            ' The return number is matched to SRetNo here as well, in the same order as in the
            ' delivery order detail query.
            If Trim(pi_strItemID) <> "" Then strFilterSQL = strFilterSQL & IIf(strFilterSQL = "", "", " AND ") & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)

            strSQL = "SELECT * FROM T_SInvReturnDetail" & IIf(strFilterSQL = "", "", " WHERE " & strFilterSQL)

            GET_SINV_SRETDET = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

End Class

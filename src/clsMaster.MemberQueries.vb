' Reads member data by building SQL text from optional filter arguments and passing it to
' da_GetDS, which returns the resulting DataSet. Each function starts from an empty WHERE fragment
' and appends one condition per non-blank argument, inserting " AND " only once the fragment
' already holds text. Argument values pass through pc_StrToSQL before they are concatenated. A
' blank argument is checked with Trim, but the untrimmed value is the one placed in the query. Any
' exception is shown in a message box, and the function returns Nothing instead of a DataSet.
Partial Public Class clsMaster
    Public Function GET_MEMBER(Optional pi_strMemberID As String = "", Optional pi_strBarcode As String = "", Optional pi_strMemberGroupID As String = "", Optional pi_strStsActv As String = "", _
                               Optional pi_strCariMemberID As String = "", Optional pi_strCariMemberName As String = "", Optional pi_strCariMemberIDAndName As String = "", Optional pi_strUserID As String = "") As DataSet
        Dim strSQL As String
        Dim strSQLJoin As String
        Dim strSQLWhere As String

        strSQL = "" : strSQLJoin = "" : strSQLWhere = ""

        Try
            ' When both the ID and the barcode are supplied, they are ORed, so a row matching
            ' either one is returned. For example, ID "M01" with barcode "B9" gives (a.MemberID=…
            ' OR a.BarcodeNo=…).
            If Trim(pi_strMemberID) <> "" And Trim(pi_strBarcode) <> "" Then
                strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & " (a." & "MemberID" & "=" & pc_StrToSQL(pi_strMemberID) & " OR a." & "BarcodeNo" & "=" & pc_StrToSQL(pi_strBarcode) & ")"
            Else
                ' With only one of the two supplied, it becomes an ordinary ANDed condition.
                If Trim(pi_strMemberID) <> "" Then strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & " a." & "MemberID" & "=" & pc_StrToSQL(pi_strMemberID)
                If Trim(pi_strBarcode) <> "" Then strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & " a." & "BarcodeNo" & "=" & pc_StrToSQL(pi_strBarcode)
            End If
            If Trim(pi_strMemberGroupID) <> "" Then strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & " a." & "GroupMemberID" & "=" & pc_StrToSQL(pi_strMemberGroupID)
            If Trim(pi_strStsActv) <> "" Then strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & " a." & "Active" & "=" & pc_StrToSQL(pi_strStsActv)
            ' The search text is wrapped in % on both sides, so it matches anywhere in the column
            ' rather than only as a prefix.
            If Trim(pi_strCariMemberID) <> "" Then strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & " a." & "MemberID" & " LIKE " & pc_StrToSQL("%" & pi_strCariMemberID & "%")
            If Trim(pi_strCariMemberName) <> "" Then strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & " a." & "MemberName" & " LIKE " & pc_StrToSQL("%" & pi_strCariMemberName & "%")
            ' The parentheses keep this OR from splitting the earlier AND conditions. Without
            ' them, the name test would bypass the other filters.
            If Trim(pi_strCariMemberIDAndName) <> "" Then strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & "(a." & "MemberID" & " LIKE " & pc_StrToSQL("%" & pi_strCariMemberIDAndName & "%") & " OR a." & "MemberName" & " LIKE " & pc_StrToSQL("%" & pi_strCariMemberIDAndName & "%") & ")"
            ' A user ID switches to inner joins through the access-group tables. Only members
            ' whose group is linked to an access group assigned to that user remain.
            If Trim(pi_strUserID) <> "" Then
                strSQLJoin = strSQLJoin & " JOIN M_AksesGroupMember c ON a.GroupMemberID = c.GroupMemberID"
                strSQLJoin = strSQLJoin & " JOIN M_UserAccessGroup d ON d.AksesGroupCode = c.AccessGroupID"
                strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & " d." & "UserId" & " = " & pc_StrToSQL(pi_strUserID)
            End If

            ' The LEFT JOIN keeps members with no matching group row, and GroupMemberName is then
            ' NULL. WHERE is added only when at least one filter was built.
            strSQL = "SELECT a.*, b.GroupMemberName FROM M_Member a LEFT JOIN M_GroupMember b ON a.GroupMemberID=b.GroupMemberID" & IIf(strSQLJoin = "", "", strSQLJoin) & IIf(strSQLWhere = "", "", " WHERE " & strSQLWhere)
            GET_MEMBER = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_MEMBER = Nothing
        End Try
    End Function

    Public Function GET_MEMBERBALANCE(Optional pi_strBranchID As String = "", Optional pi_strMemberID As String = "") As DataSet
        Dim strSQL As String
        Dim strSQLWhere As String

        strSQL = "" : strSQLWhere = ""

        Try
            If Trim(pi_strBranchID) <> "" Then strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & " a." & "BranchID" & "=" & pc_StrToSQL(pi_strBranchID)
            If Trim(pi_strMemberID) <> "" Then strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & " a." & "MemberID" & "=" & pc_StrToSQL(pi_strMemberID)

            ' With no arguments, the query sums the whole ledger. If no rows match, standard SQL
            ' SUM yields NULL rather than zero in the single Amount row.
            strSQL = "SELECT SUM(Amount) Amount FROM T_MemberLedger a" & IIf(strSQLWhere = "", "", " WHERE " & strSQLWhere)
            GET_MEMBERBALANCE = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_MEMBERBALANCE = Nothing
        End Try
    End Function

    Public Function GET_MEMBER_SEARCH(Optional pi_strMemberID As String = "", Optional pi_blnSearchCustOnly As Boolean = False, Optional pi_strStsActv As String = "", Optional pi_strCari As String = "") As DataSet
        Dim strSQL As String
        Dim strSQLWhere As String

        strSQL = "" : strSQLWhere = ""

        Try
            If Trim(pi_strMemberID) <> "" Then strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & "a." & "MemberID" & "=" & pc_StrToSQL(pi_strMemberID)
            ' Limits results to members whose GroupMemberID equals the empty string. Under SQL
            ' comparison rules, rows holding NULL there do not match.
            If pi_blnSearchCustOnly Then strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & "a." & "GroupMemberID" & "= ''"
            If Trim(pi_strStsActv) <> "" Then strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & "a." & "Active" & "=" & pc_StrToSQL(pi_strStsActv)
            ' One free-text value is tested against ID, name, address and the joined group name,
            ' and any single hit is enough.
            If Trim(pi_strCari) <> "" Then strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & "(a." & "MemberID" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & " OR " & "a." & "MemberName" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & " OR " & "b." & "GroupMemberName" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & " OR " & "a." & "Address" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & ")"

            strSQL = "SELECT a.*, b.GroupMemberName FROM M_Member a LEFT JOIN M_GroupMember b ON a.GroupMemberID= b.GroupMemberID" & IIf(strSQLWhere = "", "", " WHERE " & strSQLWhere)
            GET_MEMBER_SEARCH = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_MEMBER_SEARCH = Nothing
        End Try
    End Function
End Class

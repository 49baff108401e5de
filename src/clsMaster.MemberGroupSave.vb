Partial Public Class clsMaster

    ''' <summary>
    ''' Lists access groups together with how they relate to a group member. STS is 1 where a
    ''' membership row matched. The user id filters twice: in the join condition, so b holds only
    ''' that member's rows, and in WHERE, to keep those matches.
    ''' </summary>
    Public Function GET_MEMBERGROUPACC(Optional ByVal pi_strUserID As String = "", Optional ByVal pi_blnViewInUserID As Boolean = False) As DataSet

        Dim lRes As DataSet
        Dim strSQL As String = ""
        Dim lclsCriteria As String = ""
        Try

            If Trim(pi_strUserID) <> "" Then
                lclsCriteria = lclsCriteria & IIf(lclsCriteria = "", "", " AND ") & "b." & "GroupMemberID" & "=" & pc_StrToSQL(pi_strUserID)
            End If

            If pi_blnViewInUserID = False Then
                ' The join word is OR, not AND, so groups with no row for this member are added
                ' back. For example, if member G holds A and B out of A, B and C, False returns A
                ' and B with STS 1 and then C with STS 0, while True returns only A and B. With no
                ' user id and False, only groups no member holds remain.
                lclsCriteria = lclsCriteria & IIf(lclsCriteria = "", "", " OR ") & "(b." & "AccessGroupID" & " IS NULL OR b." & "AccessGroupID" & "= '')"
            End If

            ' ORDER BY STS DESC puts the groups the member holds first, and each part is then
            ' sorted by group name.
            strSQL = "SELECT a.*, b.AccessGroupID, CASE WHEN b.AccessGroupID <> '' THEN 1 ELSE 0 END AS STS FROM M_AksesGroup a LEFT JOIN M_AksesGroupMember b ON a.AccessGroupID=b.AccessGroupID" & IIf(Trim(pi_strUserID) <> "", " AND b." & "GroupMemberID" & "=" & pc_StrToSQL(pi_strUserID), "") & IIf(lclsCriteria = "", "", " WHERE " & lclsCriteria) & " ORDER BY STS DESC, a." & "AccessGroupName"
            lRes = da_GetDS(strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical + vbOKOnly, "ERROR")
            lRes = Nothing
        End Try

        Return lRes

    End Function

    Public Function INSERT_MEMBERGROUP(ByVal pi_dsData As DataSet, ByVal pi_dsDataAccGrp As DataSet) As Boolean
        Dim strSQL As String = ""

        Try
            Dim nomor As Integer, nomor2 As Integer
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For nomor = 0 To .Rows.Count - 1
                        ' For each default row, an UPDATE that clears StsDefault on every
                        ' M_GroupMember row runs before its insert. So with rows X(1) and Y(1),
                        ' the batch clears, inserts X, clears, inserts Y, and only Y ends as the
                        ' default.
                        If .Rows(nomor).Item("StsDefault") = 1 Then
                            strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " UPDATE " & "M_GroupMember" & " SET " & "StsDefault" & "= 0"
                        End If
                        strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " INSERT INTO " & "M_GroupMember" & "(" & "GroupMemberID" & ", " & "GroupMemberName" & ", " & "StsDefault" & ", " & "EntryUser" & ", " & "EntryDate" & ") VALUES (" & pc_StrToSQL(.Rows(nomor).Item("GroupMemberID")) & ", " & pc_StrToSQL(.Rows(nomor).Item("GroupMemberName")) & ", " & pc_StrToSQL(.Rows(nomor).Item("StsDefault")) & ", " & pc_StrToSQL(.Rows(nomor).Item("EntryUser")) & ", " & pc_StrToSQL(.Rows(nomor).Item("EntryDate")) & ")"
                    Next
                End If
            End With
            With pi_dsDataAccGrp.Tables(0)
                If .Rows.Count > 0 Then
                    For nomor2 = 0 To .Rows.Count - 1
                        ' Each access row takes GroupMemberID from its own row, not from
                        ' pi_dsData, so the caller must fill it in.
                        strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " INSERT INTO " & "M_AksesGroupMember" & "(" & "GroupMemberID" & ", " & "AccessGroupID" & ", " & "UpdateUser" & ", " & "UpdateDate" & ") VALUES (" & pc_StrToSQL(.Rows(nomor2).Item("GroupMemberID")) & ", " & pc_StrToSQL(.Rows(nomor2).Item("AccessGroupID")) & ", " & pc_StrToSQL(.Rows(nomor2).Item("UpdateUser")) & ", " & pc_StrToSQL(.Rows(nomor2).Item("UpdateDate")) & ")"
                    Next
                End If
            End With

            ' All statements run as one da_ExecSQL call. If both tables are empty, the text is
            ' empty.
            INSERT_MEMBERGROUP = da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical + vbOKOnly, "ERROR")
            INSERT_MEMBERGROUP = False
        End Try

    End Function

    Public Function UPDATE_MEMBERGROUP(ByVal pi_dsData As DataSet, ByVal pi_dsDataAccGrp As DataSet) As Boolean
        Dim strSQL As String = ""

        Try
            Dim nomor2 As Integer
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    ' The clear-all UPDATE must come before the row's own UPDATE, which sets this
                    ' group's StsDefault back to 1; in the reverse order, no group would be left
                    ' as the default.
                    If .Rows(0).Item("StsDefault") = 1 Then
                        strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " UPDATE " & "M_GroupMember" & " SET " & "StsDefault" & "= 0"
                    End If
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " UPDATE " & "M_GroupMember" & " SET " & "GroupMemberName" & "=" & pc_StrToSQL(.Rows(0).Item("GroupMemberName")) & ", " & "StsDefault" & "=" & pc_StrToSQL(.Rows(0).Item("StsDefault")) & ", " & "UpdateUser" & "=" & pc_StrToSQL(.Rows(0).Item("UpdateUser")) & ", " & "UpdateDate" & "=" & pc_StrToSQL(.Rows(0).Item("UpdateDate")) & " WHERE " & "GroupMemberID" & "=" & pc_StrToSQL(.Rows(0).Item("GroupMemberID"))
                    ' Every access row of the group is deleted and then re-inserted from
                    ' pi_dsDataAccGrp, which replaces the set. The DELETE must come first, or it
                    ' would remove the new rows. With no group row, no DELETE is added, but the
                    ' inserts still are.
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " DELETE FROM " & "M_AksesGroupMember" & " WHERE " & "GroupMemberID" & "=" & pc_StrToSQL(.Rows(0).Item("GroupMemberID"))
                End If
            End With
            With pi_dsDataAccGrp.Tables(0)
                If .Rows.Count > 0 Then
                    For nomor2 = 0 To .Rows.Count - 1
                        strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " INSERT INTO " & "M_AksesGroupMember" & "(" & "GroupMemberID" & ", " & "AccessGroupID" & ", " & "UpdateUser" & ", " & "UpdateDate" & ") VALUES (" & pc_StrToSQL(.Rows(nomor2).Item("GroupMemberID")) & ", " & pc_StrToSQL(.Rows(nomor2).Item("AccessGroupID")) & ", " & pc_StrToSQL(.Rows(nomor2).Item("UpdateUser")) & ", " & pc_StrToSQL(.Rows(nomor2).Item("UpdateDate")) & ")"
                    Next
                End If
            End With

            UPDATE_MEMBERGROUP = da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical + vbOKOnly, "ERROR")
            UPDATE_MEMBERGROUP = False
        End Try

    End Function

    Public Function DELETE_MEMBERGROUP(ByVal pi_strID As String) As Boolean
        Dim strSQL As String = ""
        Dim lconDataSet As DataSet

        Try
            strSQL = "SELECT * FROM M_Member WHERE GroupMemberID=" & pc_StrToSQL(pi_strID)
            lconDataSet = da_GetDS(strSQL)
            ' A group still referenced by any M_Member row is refused with False and no message,
            ' which the caller cannot tell apart from a failed delete.
            If lconDataSet.Tables(0).Rows.Count > 0 Then
                lconDataSet = Nothing
                Return False
            End If
            lconDataSet = Nothing

            ' Only the M_GroupMember row is deleted here.
            strSQL = "DELETE FROM M_GroupMember WHERE GroupMemberID=" & pc_StrToSQL(pi_strID)
            DELETE_MEMBERGROUP = da_ExecSQL(strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical + vbOKOnly, "ERROR")
            DELETE_MEMBERGROUP = False
        End Try

    End Function

    Public Function GET_BANK(Optional ByVal pi_strBankID As String = "", Optional ByVal pi_strCariBankID As String = "", Optional ByVal pi_strCariBankName As String = "", Optional ByVal pi_strCariBankIDAndName As String = "") As DataSet

        Dim lRes As DataSet
        Dim strSQL As String = ""
        Dim lclsCriteria As String = ""
        Try

            ' All filters are joined with AND. The id filter is exact, and the three search
            ' filters match text anywhere, e.g. "BC" finds "ABC". The last filter matches on
            ' either the id or the name.
            If Trim(pi_strBankID) <> "" Then
                lclsCriteria = lclsCriteria & IIf(lclsCriteria = "", "", " AND ") & "BankID" & "=" & pc_StrToSQL(pi_strBankID)
            End If

            If Trim(pi_strCariBankID) <> "" Then
                lclsCriteria = lclsCriteria & IIf(lclsCriteria = "", "", " AND ") & "BankID" & " LIKE " & pc_StrToSQL("%" & pi_strCariBankID & "%")
            End If

            If Trim(pi_strCariBankName) <> "" Then
                lclsCriteria = lclsCriteria & IIf(lclsCriteria = "", "", " AND ") & "BankName" & " LIKE " & pc_StrToSQL("%" & pi_strCariBankName & "%")
            End If

            If Trim(pi_strCariBankIDAndName) <> "" Then
                lclsCriteria = lclsCriteria & IIf(lclsCriteria = "", "", " AND ") & "(" & "BankID" & " LIKE " & pc_StrToSQL("%" & pi_strCariBankIDAndName & "%") & " OR " & "BankName" & " LIKE " & pc_StrToSQL("%" & pi_strCariBankIDAndName & "%") & ")"
            End If

            ' With no filters, every bank is returned, sorted by name.
            strSQL = "SELECT * FROM M_Bank" & IIf(lclsCriteria = "", "", " WHERE " & lclsCriteria) & " ORDER BY " & "BankName"
            lRes = da_GetDS(strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical + vbOKOnly, "ERROR")
            lRes = Nothing
        End Try

        Return lRes

    End Function

End Class

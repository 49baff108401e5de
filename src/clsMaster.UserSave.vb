Imports ADODB
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports System.ServiceModel

Partial Public Class clsMaster

#Region "USER"
    ''' <summary>
    ''' Lists access groups from M_AksesGroup left-joined to M_UserAccessGroup, with STS 1 where the
    ''' joined AksesGroupCode is non-empty. The two arguments decide which rows come back. With an
    ''' ID and pi_blnViewInUserID False, you get that user's groups plus unmatched ones. With an ID
    ''' and True, you get only that user's groups. With no ID and False, you get only rows whose
    ''' joined code is null or empty. With neither, you get every joined row.
    ''' </summary>
    Public Function GET_USERACCGRP(Optional ByVal pi_strUserID As String = "", Optional ByVal pi_blnViewInUserID As Boolean = False) As DataSet
        Dim ls_SQL As String = ""
        Dim ls_SQLAppend As String = ""
        Try

            ' Trim makes an ID of only spaces count as absent, both in the WHERE and in the join
            ' condition.
            If Trim(pi_strUserID) <> "" Then
                ' ls_SQLAppend is still empty here, so the IIf adds no connector and this test
                ' opens the condition list.
                ls_SQLAppend = ls_SQLAppend & IIf(ls_SQLAppend = "", "", " AND ") & "b." & "UserId" & "=" & pc_StrToSQL(pi_strUserID)
            End If

            If pi_blnViewInUserID = False Then
                ' The two tests are joined with OR, not AND. With ID U1 the clause reads
                ' b.UserId=pc_StrToSQL(U1) OR (b.AksesGroupCode IS NULL OR b.AksesGroupCode= ''),
                ' so both the user's groups and groups left unmatched by the join are kept.
                ls_SQLAppend = ls_SQLAppend & IIf(ls_SQLAppend = "", "", " OR ") & "(b." & "AksesGroupCode" & " IS NULL OR b." & "AksesGroupCode" & "= '')"
            End If

            ' The user test also goes into the ON clause, which limits joined rows to that user,
            ' so a group the user lacks still comes back once with a null code and STS 0. Sorting
            ' by STS DESC puts assigned groups first, and each part is sorted by AccessGroupName.
            ls_SQL = "SELECT a.*, b.AksesGroupCode, CASE WHEN b.AksesGroupCode <> '' THEN 1 ELSE 0 END AS STS FROM M_AksesGroup a LEFT JOIN M_UserAccessGroup b ON a.AccessGroupID=b.AksesGroupCode" & _
                IIf(Trim(pi_strUserID) <> "", " AND b." & "UserId" & "=" & pc_StrToSQL(pi_strUserID), "") & _
                IIf(ls_SQLAppend = "", "", " WHERE " & ls_SQLAppend) & _
                " ORDER BY STS DESC, a." & "AccessGroupName"

            GET_USERACCGRP = da_GetDS(ls_SQL)


        Catch ex As Exception
            ' Any failure, whether in building or running the query, is shown in a message box and
            ' returns Nothing, so callers must check for Nothing before reading tables.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_USERACCGRP = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Lists every access group with an STS flag for one user. The subquery filters
    ''' M_UserAccessGroup to that UserId before the LEFT JOIN, so groups the user lacks stay as rows
    ''' with a null code and STS 0 and no WHERE is needed. Assigned groups sort first.
    ''' </summary>
    Public Function GET_USERACCGRPANDNEW(Optional ByVal pi_strUserID As String = "") As DataSet
        Dim ls_SQL As String = ""
        Dim ls_SQLAppend As String = ""
        Try

            ls_SQL = "SELECT a.*,b.AksesGroupCode, CASE WHEN b.AksesGroupCode <> '' THEN 1 ELSE 0 END AS STS FROM M_AksesGroup a LEFT JOIN (SELECT * FROM M_UserAccessGroup WHERE UserId=" & pc_StrToSQL(pi_strUserID) & " ) b ON a." & "AccessGroupID" & "=b." & "AksesGroupCode" & _
                IIf(ls_SQLAppend = "", "", " WHERE " & ls_SQLAppend) & _
                " ORDER BY STS DESC, a." & "AccessGroupName"

            ' da_GetDS runs the text; errors end in the Catch below, which returns Nothing.
            GET_USERACCGRPANDNEW = da_GetDS(ls_SQL)


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_USERACCGRPANDNEW = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Adds a user with its branch and access group links. Rows from the three DataSets become
    ''' INSERT statements in this order: M_User, then M_UserBranch, then M_UserAccessGroup. They are
    ''' joined by SQL_DELI into one string that a single da_ExecSQL call runs. Each DataSet needs a
    ''' first table with the columns read below, and a missing table or column throws into the
    ''' Catch.
    ''' </summary>
    Public Function INSERT_USER(ByVal pi_dsData As DataSet, ByVal pi_dsDataBranch As DataSet, ByVal pi_dsDataAccGrp As DataSet) As Boolean
        Dim ls_sql As String = ""
        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        ' SQL_DELI goes only between statements, so two user rows and one branch
                        ' row give three INSERTs with two delimiters. Every user row is inserted,
                        ' not just the first.
                        ls_sql = ls_sql & IIf(ls_sql = "", "", SQL_DELI) & " INSERT INTO " & "M_User" & _
                            "(" & _
                                  "UserId" & ", " & _
                                  "Username" & ", " & _
                                  "Password" & ", " & _
                                  "JoinDate" & ", " & _
                                  "NoKTP" & ", " & _
                                  "Address" & ", " & _
                                  "Phone1" & ", " & _
                                  "Phone2" & ", " & _
                                  "Active" & ", " & _
                                  "EntryUser" & ", " & _
                                  "EntryDate" & _
                            ") VALUES (" & _
                                  pc_StrToSQL(.Rows(i)("UserId")) & ", " & _
                                  pc_StrToSQL(.Rows(i)("Username")) & ", " & _
                                  pc_StrToSQL(.Rows(i)("Password")) & ", " & _
                                  pc_StrToSQL(.Rows(i)("JoinDate")) & ", " & _
                                  pc_StrToSQL(.Rows(i)("NoKTP")) & ", " & _
                                  pc_StrToSQL(.Rows(i)("Address")) & ", " & _
                                  pc_StrToSQL(.Rows(i)("Phone1")) & ", " & _
                                  pc_StrToSQL(.Rows(i)("Phone2")) & ", " & _
                                  pc_StrToSQL(.Rows(i)("Active")) & ", " & _
                                  pc_StrToSQL(.Rows(i)("EntryUser")) & ", " & _
                                  pc_StrToSQL(.Rows(i)("EntryDate")) & _
                            ")"
                    Next
                End If
            End With

            ' Each branch row carries its own UserId, so the caller must fill it to match the user
            ' row. An empty table adds no statements.
            With pi_dsDataBranch.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        ls_sql = ls_sql & IIf(ls_sql = "", "", SQL_DELI) & " INSERT INTO " & "M_UserBranch" & _
                            "(" & _
                                  "UserId" & ", " & _
                                  "BranchID" & ", " & _
                                  "UpdateUser" & ", " & _
                                  "UpdateDate" & _
                            ") VALUES (" & _
                                  pc_StrToSQL(.Rows(i)("UserId")) & ", " & _
                                  pc_StrToSQL(.Rows(i)("BranchID")) & ", " & _
                                  pc_StrToSQL(.Rows(i)("UpdateUser")) & ", " & _
                                  pc_StrToSQL(.Rows(i)("UpdateDate")) & _
                            ")"
                    Next
                End If
            End With

            ' Same pattern as the branch links, appended after them in the batch.
            With pi_dsDataAccGrp.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        ls_sql = ls_sql & IIf(ls_sql = "", "", SQL_DELI) & " INSERT INTO " & "M_UserAccessGroup" & _
                            "(" & _
                                  "UserId" & ", " & _
                                  "AksesGroupCode" & ", " & _
                                  "UpdateUser" & ", " & _
                                  "UpdateDate" & _
                            ") VALUES (" & _
                                  pc_StrToSQL(.Rows(i)("UserId")) & ", " & _
                                  pc_StrToSQL(.Rows(i)("AksesGroupCode")) & ", " & _
                                  pc_StrToSQL(.Rows(i)("UpdateUser")) & ", " & _
                                  pc_StrToSQL(.Rows(i)("UpdateDate")) & _
                            ")"
                    Next
                End If
            End With
            INSERT_USER = da_ExecSQL(ls_sql)
            Exit Function
        Catch ex As Exception
            ' Failures while building the batch are shown in a message box and reported as False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            INSERT_USER = False
        End Try
    End Function
    ''' <summary>
    ''' Saves an edited user by replacing its links. The batch holds one UPDATE of M_User, DELETEs
    ''' of all its M_UserBranch and M_UserAccessGroup rows, then INSERTs of the given links, all
    ''' sent as one delimited string to da_ExecSQL.
    ''' </summary>
    Public Function UPDATE_USER(ByVal pi_dsData As DataSet, ByVal pi_dsDataBranch As DataSet, ByVal pi_dsDataAccGrp As DataSet) As Boolean
        Dim ls_sql As String = ""
        Try
            With pi_dsData.Tables(0)
                ' Only Rows(0) of the user table is read, and further rows are ignored. If this
                ' table is empty, neither the UPDATE nor the DELETEs are built, so the INSERTs
                ' below are added next to the existing links.
                If .Rows.Count > 0 Then
                    ' Sets UpdateUser and UpdateDate but leaves EntryUser and EntryDate untouched.
                    ' UserId is only the key and is not changed.
                    ls_sql = "UPDATE " & "M_User" & _
                        " SET " & "Username" & "=" & pc_StrToSQL(.Rows(0)("Username")) & _
                        ", " & "Password" & "=" & pc_StrToSQL(.Rows(0)("Password")) & _
                        ", " & "JoinDate" & "=" & pc_StrToSQL(.Rows(0)("JoinDate")) & _
                        ", " & "NoKTP" & "=" & pc_StrToSQL(.Rows(0)("NoKTP")) & _
                        ", " & "Address" & "=" & pc_StrToSQL(.Rows(0)("Address")) & _
                        ", " & "Phone1" & "=" & pc_StrToSQL(.Rows(0)("Phone1")) & _
                        ", " & "Phone2" & "=" & pc_StrToSQL(.Rows(0)("Phone2")) & _
                        ", " & "Active" & "=" & pc_StrToSQL(.Rows(0)("Active")) & _
                        ", " & "UpdateUser" & "=" & pc_StrToSQL(.Rows(0)("UpdateUser")) & _
                        ", " & "UpdateDate" & "=" & pc_StrToSQL(.Rows(0)("UpdateDate")) & _
                        " WHERE " & "UserId" & "=" & pc_StrToSQL(.Rows(0)("UserId"))

                    ' Both DELETEs use the UserId of the user row, while the INSERTs below use
                    ' each link row's own UserId.
                    ls_sql = ls_sql & IIf(ls_sql = "", "", SQL_DELI) & " DELETE FROM " & "M_UserBranch" & " WHERE " & "UserId" & "=" & pc_StrToSQL(.Rows(0)("UserId"))
                    ls_sql = ls_sql & IIf(ls_sql = "", "", SQL_DELI) & " DELETE FROM " & "M_UserAccessGroup" & " WHERE " & "UserId" & "=" & pc_StrToSQL(.Rows(0)("UserId"))
                End If
            End With

            ' The INSERTs must come after the DELETEs in the batch; in the other order the new
            ' links would be removed again.
            With pi_dsDataBranch.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        ls_sql = ls_sql & IIf(ls_sql = "", "", SQL_DELI) & " INSERT INTO " & "M_UserBranch" & _
                            "(" & _
                                  "UserId" & ", " & _
                                  "BranchID" & ", " & _
                                  "UpdateUser" & ", " & _
                                  "UpdateDate" & _
                            ") VALUES (" & _
                                  pc_StrToSQL(.Rows(i)("UserId")) & ", " & _
                                  pc_StrToSQL(.Rows(i)("BranchID")) & ", " & _
                                  pc_StrToSQL(.Rows(i)("UpdateUser")) & ", " & _
                                  pc_StrToSQL(.Rows(i)("UpdateDate")) & _
                            ")"
                    Next
                End If
            End With


            With pi_dsDataAccGrp.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        ls_sql = ls_sql & IIf(ls_sql = "", "", SQL_DELI) & " INSERT INTO " & "M_UserAccessGroup" & _
                            "(" & _
                                  "UserId" & ", " & _
                                  "AksesGroupCode" & ", " & _
                                  "UpdateUser" & ", " & _
                                  "UpdateDate" & _
                            ") VALUES (" & _
                                  pc_StrToSQL(.Rows(i)("UserId")) & ", " & _
                                  pc_StrToSQL(.Rows(i)("AksesGroupCode")) & ", " & _
                                  pc_StrToSQL(.Rows(i)("UpdateUser")) & ", " & _
                                  pc_StrToSQL(.Rows(i)("UpdateDate")) & _
                            ")"
                    Next
                End If
            End With

            UPDATE_USER = da_ExecSQL(ls_sql)
            Exit Function
        Catch ex As Exception
            ' Errors while building the batch are shown in a message box and returned as False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            UPDATE_USER = False
        End Try
    End Function
#End Region

End Class

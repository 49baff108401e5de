Option Strict Off
Option Explicit On

Imports ADODB
Imports System.Data.SqlClient
Imports System.Management
Imports System.Runtime.Serialization.Json

Partial Public Class clsMaster

    ''' <summary>
    ''' Only the first row of the table is read, and its UserId picks the M_User row whose Password
    ''' is overwritten. With no rows the SQL stays empty and is still handed to da_ExecSQL, so the
    ''' result is whatever that call returns for an empty command.
    ''' </summary>
    Public Function UPDATE_USER_CHANGEPASS(ByVal pi_dsData As DataSet) As Boolean
        Dim lc_strSQL As String, lc_blnOK As Boolean
        lc_strSQL = ""
        Try
            Dim lc_dtData As DataTable
            lc_dtData = pi_dsData.Tables(0)
            If lc_dtData.Rows.Count > 0 Then
                lc_strSQL = "UPDATE M_User" & _
                            " SET Password=" & pc_StrToSQL(lc_dtData.Rows(0).Item("Password")) & _
                            " WHERE UserId=" & pc_StrToSQL(lc_dtData.Rows(0).Item("UserId"))
            End If
            ' The local table reference is dropped before execution. The caller's DataSet still
            ' holds the table.
            lc_dtData = Nothing
            lc_blnOK = da_ExecSQL(lc_strSQL)
        Catch ex As Exception
            ' Any exception, from a missing Password or UserId column or from da_ExecSQL, is shown
            ' in a message box and reported as False instead of being rethrown.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            lc_blnOK = False
        End Try
        Return lc_blnOK
    End Function

    ''' <summary>
    ''' Removes every row tied to the given UserId in M_UserBranch and M_UserAccessGroup before the
    ''' M_User row itself. All three deletes go to da_ExecSQL as one batch.
    ''' </summary>
    Public Function DELETE_USER(ByVal pi_strID As String) As Boolean
        Dim lc_strSQL As String
        Dim lc_blnOK As Boolean
        lc_strSQL = ""
        Try
            lc_strSQL = "DELETE FROM M_UserBranch" & _
                        " WHERE UserId=" & pc_StrToSQL(pi_strID)
            ' lc_strSQL is never empty at this point, so SQL_DELI is always inserted here and in
            ' the next step. The IIf keeps the same append pattern used elsewhere in the class.
            lc_strSQL = lc_strSQL & IIf(lc_strSQL = "", "", SQL_DELI) & _
            "DELETE FROM " & "M_UserAccessGroup" & _
            " WHERE " & "UserId" & "=" & pc_StrToSQL(pi_strID)
            lc_strSQL = lc_strSQL & IIf(lc_strSQL = "", "", SQL_DELI) & _
            "DELETE FROM " & "M_User" & _
            " WHERE " & "UserId" & "=" & pc_StrToSQL(pi_strID)
            ' The three deletes succeed or fail as whatever single unit da_ExecSQL makes of a
            ' SQL_DELI-joined batch.
            lc_blnOK = da_ExecSQL(lc_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            lc_blnOK = False
        End Try
        Return lc_blnOK
    End Function

    'Penambahan Data Master Branch Group
    Public Function INSERT_BRANCHGROUP(ByVal pi_dsData As DataSet, ByVal pi_dsDataBranch As DataSet) As Boolean
        ' One M_BranchGroup INSERT is built for each row of the first table, then one
        ' M_BranchGrouping INSERT for each row of the second. Everything is joined with SQL_DELI
        ' and run in one da_ExecSQL call; for example, one group with two branches gives three
        ' INSERTs.
        Dim lc_strSQL As String, lc_blnOK As Boolean
        lc_strSQL = ""
        Try
            Dim lc_dtData As DataTable
            lc_dtData = pi_dsData.Tables(0)
            ' Unlike the update, every header row is inserted, not just the first.
            If lc_dtData.Rows.Count > 0 Then
                For lc_intRow As Integer = 0 To lc_dtData.Rows.Count - 1
                    ' Each column value passes through pc_StrToSQL before being spliced into the
                    ' statement, including the numeric-looking ServiceCharge, PPN and PB1 fields.
                    lc_strSQL = lc_strSQL & IIf(lc_strSQL = "", "", SQL_DELI) & _
                    " INSERT INTO " & "M_BranchGroup" & "(" & _
                    "BranchGroupID" & ", " & _
                    "BranchGroupName" & ", " & _
                    "ServiceCharge" & ", " & _
                    "PPN" & ", " & _
                    "PB1" & ", " & _
                    "StsQueue" & ", " & _
                    "StsIsmart" & ", " & _
                    "EntryUser" & ", " & _
                    "EntryDate" & ") VALUES (" & _
                    pc_StrToSQL(lc_dtData.Rows(lc_intRow).Item("BranchGroupID")) & ", " & _
                    pc_StrToSQL(lc_dtData.Rows(lc_intRow).Item("BranchGroupName")) & ", " & _
                    pc_StrToSQL(lc_dtData.Rows(lc_intRow).Item("ServiceCharge")) & ", " & _
                    pc_StrToSQL(lc_dtData.Rows(lc_intRow).Item("PPN")) & ", " & _
                    pc_StrToSQL(lc_dtData.Rows(lc_intRow).Item("PB1")) & ", " & _
                    pc_StrToSQL(lc_dtData.Rows(lc_intRow).Item("StsQueue")) & ", " & _
                    pc_StrToSQL(lc_dtData.Rows(lc_intRow).Item("StsIsmart")) & ", " & _
                    pc_StrToSQL(lc_dtData.Rows(lc_intRow).Item("EntryUser")) & ", " & _
                    pc_StrToSQL(lc_dtData.Rows(lc_intRow).Item("EntryDate")) & ")"
                Next
            End If
            lc_dtData = Nothing

            Dim lc_dtDataBranch As DataTable
            lc_dtDataBranch = pi_dsDataBranch.Tables(0)
            ' Each branch row carries its own BranchGroupID, so the caller must fill it to match
            ' the header rows. Nothing here copies it across.
            If lc_dtDataBranch.Rows.Count > 0 Then
                For lc_intRow As Integer = 0 To lc_dtDataBranch.Rows.Count - 1
                    lc_strSQL = lc_strSQL & IIf(lc_strSQL = "", "", SQL_DELI) & _
                    " INSERT INTO " & "M_BranchGrouping" & "(" & _
                    "BranchGroupID" & ", " & _
                    "BranchID" & ", " & _
                    "UpdateUser" & ", " & _
                    "UpdateDate" & ") VALUES (" & _
                    pc_StrToSQL(lc_dtDataBranch.Rows(lc_intRow).Item("BranchGroupID")) & ", " & _
                    pc_StrToSQL(lc_dtDataBranch.Rows(lc_intRow).Item("BranchID")) & ", " & _
                    pc_StrToSQL(lc_dtDataBranch.Rows(lc_intRow).Item("UpdateUser")) & ", " & _
                    pc_StrToSQL(lc_dtDataBranch.Rows(lc_intRow).Item("UpdateDate")) & ")"
                Next
            End If
            lc_dtDataBranch = Nothing
            ' If both tables are empty, the string stays empty and is still executed.
            lc_blnOK = da_ExecSQL(lc_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            lc_blnOK = False
        End Try
        Return lc_blnOK
    End Function

    ''' <summary>
    ''' Replaces a group: updates the header from row 0, deletes all of its M_BranchGrouping rows,
    ''' then reinserts the rows of the second table. With header G1 and three branches, the batch is
    ''' UPDATE, DELETE and three INSERTs, five statements in one call.
    ''' </summary>
    Public Function UPDATE_BRANCHGROUP(ByVal pi_dsData As DataSet, ByVal pi_dsDataBranch As DataSet) As Boolean
        Dim lc_strSQL As String, lc_blnOK As Boolean
        lc_strSQL = ""
        Try
            Dim lc_dtData As DataTable
            lc_dtData = pi_dsData.Tables(0)
            If lc_dtData.Rows.Count > 0 Then
                ' Only row 0 is used, and BranchGroupID appears only in the WHERE clause, so the
                ' key itself cannot be changed here. EntryUser and EntryDate are left untouched.
                lc_strSQL = "UPDATE M_BranchGroup SET" & _
                            " BranchGroupName=" & pc_StrToSQL(lc_dtData.Rows(0).Item("BranchGroupName")) & ", " & _
                            "ServiceCharge=" & pc_StrToSQL(lc_dtData.Rows(0).Item("ServiceCharge")) & ", " & _
                            "PPN=" & pc_StrToSQL(lc_dtData.Rows(0).Item("PPN")) & ", " & _
                            "PB1=" & pc_StrToSQL(lc_dtData.Rows(0).Item("PB1")) & ", " & _
                            "StsQueue=" & pc_StrToSQL(lc_dtData.Rows(0).Item("StsQueue")) & ", " & _
                            "StsIsmart=" & pc_StrToSQL(lc_dtData.Rows(0).Item("StsIsmart")) & ", " & _
                            "UpdateUser=" & pc_StrToSQL(lc_dtData.Rows(0).Item("UpdateUser")) & ", " & _
                            "UpdateDate=" & pc_StrToSQL(lc_dtData.Rows(0).Item("UpdateDate")) & _
                            " WHERE BranchGroupID=" & pc_StrToSQL(lc_dtData.Rows(0).Item("BranchGroupID"))
                ' The existing links are cleared before the INSERTs below, which makes the branch
                ' table the complete new membership. Dropping this step would add duplicates
                ' alongside the old rows.
                lc_strSQL = lc_strSQL & IIf(lc_strSQL = "", "", SQL_DELI) & _
                " DELETE FROM " & "M_BranchGrouping" & _
                " WHERE " & "BranchGroupID" & "=" & pc_StrToSQL(lc_dtData.Rows(0).Item("BranchGroupID"))

            End If
            lc_dtData = Nothing

            Dim lc_dtDataBranch As DataTable
            lc_dtDataBranch = pi_dsDataBranch.Tables(0)
            ' If the header table is empty, no DELETE is emitted and these INSERTs are simply
            ' added on top of whatever links already exist.
            If lc_dtDataBranch.Rows.Count > 0 Then
                For lc_intRow As Integer = 0 To lc_dtDataBranch.Rows.Count - 1
                    lc_strSQL = lc_strSQL & IIf(lc_strSQL = "", "", SQL_DELI) & _
                    " INSERT INTO " & "M_BranchGrouping" & "(" & _
                    "BranchGroupID" & ", " & _
                    "BranchID" & ", " & _
                    "UpdateUser" & ", " & _
                    "UpdateDate" & ") VALUES (" & _
                    pc_StrToSQL(lc_dtDataBranch.Rows(lc_intRow).Item("BranchGroupID")) & ", " & _
                    pc_StrToSQL(lc_dtDataBranch.Rows(lc_intRow).Item("BranchID")) & ", " & _
                    pc_StrToSQL(lc_dtDataBranch.Rows(lc_intRow).Item("UpdateUser")) & ", " & _
                    pc_StrToSQL(lc_dtDataBranch.Rows(lc_intRow).Item("UpdateDate")) & ")"
                Next
            End If
            lc_dtDataBranch = Nothing
            ' The entire replace sequence is sent in one da_ExecSQL call, in the order it was
            ' built.
            lc_blnOK = da_ExecSQL(lc_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            lc_blnOK = False
        End Try
        Return lc_blnOK
    End Function

    'Penghapusan Data Master Branch Group
    Public Function DELETE_BRANCHGROUP(ByVal pi_strID As String) As Boolean
        ' Deletes the M_BranchGroup row first and its M_BranchGrouping links second, both in one
        ' batch. This order is the reverse of DELETE_USER, which removes the linking rows first.
        Dim lc_strSQL As String
        Dim lc_blnOK As Boolean
        lc_strSQL = ""
        Try
            lc_strSQL = "DELETE FROM M_BranchGroup" & _
                        " WHERE BranchGroupID=" & pc_StrToSQL(pi_strID)
            lc_strSQL = lc_strSQL & IIf(lc_strSQL = "", "", SQL_DELI) & _
            "DELETE FROM " & "M_BranchGrouping" & _
            " WHERE " & "BranchGroupID" & "=" & pc_StrToSQL(pi_strID)
            ' A False result, or an error shown in the message box, does not say which of the two
            ' statements failed.
            lc_blnOK = da_ExecSQL(lc_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            lc_blnOK = False
        End Try
        Return lc_blnOK
    End Function

    'set grid pencarian data Item Group
    Public Function GET_ITEMGROUP(Optional ByVal pi_strItemGrpID As String = "", Optional ByVal pi_strCariItemGrpID As String = "", Optional ByVal pi_strCariItemGrpName As String = "", Optional ByVal pi_strCariItemGrpIDAndName As String = "") As DataSet
        ' Each non-blank argument adds one condition, joined with AND, so supplying several
        ' filters narrows the result. With no arguments, every I_ItemGroup row is returned.
        Dim lc_strSQL As String, lc_strKondisi As String
        lc_strSQL = "" : lc_strKondisi = ""
        Try
            ' Trim only decides whether a filter applies. The untrimmed value is what goes into
            ' the condition, so surrounding spaces are kept in the match.
            If Not (Trim(pi_strItemGrpID) = "") Then
                lc_strKondisi = lc_strKondisi & IIf(lc_strKondisi = "", "", " AND ") & _
                                "ItemGroupID" & "=" & pc_StrToSQL(pi_strItemGrpID)
            End If
            ' Matches a substring of the ID, so "A1" also finds "XA12". This can be combined with
            ' the exact ID filter above.
            If Not (Trim(pi_strCariItemGrpID) = "") Then
                lc_strKondisi = lc_strKondisi & IIf(lc_strKondisi = "", "", " AND ") & _
                                "ItemGroupID" & " LIKE " & pc_StrToSQL("%" & pi_strCariItemGrpID & "%")
            End If
            If Not (Trim(pi_strCariItemGrpName) = "") Then
                lc_strKondisi = lc_strKondisi & IIf(lc_strKondisi = "", "", " AND ") & _
                                "ItemGroupName" & " LIKE " & pc_StrToSQL("%" & pi_strCariItemGrpName & "%")
            End If
            ' The OR pair is parenthesised so it binds as one condition against the AND-joined
            ' filters. For example, name "ka" plus this "x" gives ItemGroupName LIKE %ka% AND
            ' (ItemGroupID LIKE %x% OR ItemGroupName LIKE %x%).
            If Not (Trim(pi_strCariItemGrpIDAndName) = "") Then
                lc_strKondisi = lc_strKondisi & IIf(lc_strKondisi = "", "", " AND ") & _
                                "(" & _
                                "ItemGroupID" & " LIKE " & pc_StrToSQL("%" & pi_strCariItemGrpIDAndName & "%") & " OR " & _
                                "ItemGroupName" & " LIKE " & pc_StrToSQL("%" & pi_strCariItemGrpIDAndName & "%") & _
                                ")"
            End If
            ' WHERE is added only when at least one condition was built.
            lc_strSQL = "SELECT * FROM I_ItemGroup" & IIf(lc_strKondisi = "", "", " WHERE " & lc_strKondisi)
            Return da_GetDS(lc_strSQL)
        Catch ex As Exception
            ' On failure the caller gets Nothing rather than an empty DataSet, so the result must
            ' be checked before its Tables are used.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

End Class

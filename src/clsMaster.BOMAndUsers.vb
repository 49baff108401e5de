Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient
Imports System.Math

Partial Class clsMaster

#Region "ITEM"

    '>>>
    '>>> Article UPDATE_BOM
    '>>>
    Function UPDATE_BOM(ByVal pi_dsData As DataSet) As Boolean

        ' Replaces the bill of material of the item in the first row with one batch for
        ' da_ExecSQL: a DELETE of that item's I_BOM rows, then one INSERT per input row. Each
        ' INSERT takes ItemID from its own row, so a row carrying another ItemID is added without
        ' that item's old rows being removed. With an empty table the batch stays empty and is
        ' still executed.
        Dim strSQL As String = ""
        Try

            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then

                    '-----------------------------
                    'DELETE BOM
                    '-----------------------------
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " " &
                         "DELETE FROM " & Tn.I_BOM & " WHERE " & "ItemID" & "=" & pc_StrToSQL(.Rows(0)("ItemID"))

                    '-----------------------------
                    'INSERT BILL OF MATERIAL
                    '-----------------------------
                    For x As Integer = 0 To .Rows.Count - 1
                        ' The DELETE has already filled strSQL, so every INSERT is preceded by
                        ' SQL_DELI; for example, two input rows give three statements, one DELETE
                        ' and two INSERTs, with two separators.
                        strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " " &
                                 "INSERT INTO " & Tn.I_BOM & "(" &
                                    "ItemID" & ", " &
                                    Fn.ItemIDSrc & ", " &
                                    Fn.Qty & ", " &
                                    Fn.UOM & ", " &
                                    Fn.QtySrc & ", " &
                                    Fn.UOMSrc & ", " &
                                    Fn.UpdateUser & ", " &
                                    Fn.UpdateDate & ") VALUES (" &
                                        pc_StrToSQL(.Rows(x)("ItemID")) & ", " &
                                        pc_StrToSQL(.Rows(x)(Fn.ItemIDSrc)) & ", " &
                                        pc_StrToSQL(.Rows(x)(Fn.Qty)) & ", " &
                                        pc_StrToSQL(.Rows(x)(Fn.UOM)) & ", " &
                                        pc_StrToSQL(.Rows(x)(Fn.QtySrc)) & ", " &
                                        pc_StrToSQL(.Rows(x)(Fn.UOMSrc)) & ", " &
                                        pc_StrToSQL(.Rows(x)(Fn.UpdateUser)) & ", " &
                                        pc_StrToSQL(.Rows(x)(Fn.UpdateDate)) & ")"
                    Next x

                End If
            End With

            UPDATE_BOM = da_ExecSQL(strSQL)

        Catch ex As Exception
            ' Any exception while building or running the batch is shown in a message box and
            ' reported as False, so the caller receives only False and the message goes to the
            ' user.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            UPDATE_BOM = False
        End Try

    End Function

    '>>>
    '>>> Article  DELETE_BOM
    '>>>
    Function DELETE_BOM(ByVal pi_strID As String) As Boolean

        Dim strSQL As String = ""
        Try

            ' Removes every BOM row whose ItemID equals pi_strID, the same key UPDATE_BOM clears
            ' before reinserting; the item itself is left untouched.
            strSQL = "DELETE FROM " & Tn.I_BOM & " WHERE " & "ItemID" & "=" & pc_StrToSQL(pi_strID)
            DELETE_BOM = da_ExecSQL(strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            DELETE_BOM = False
        End Try

    End Function

    '>>>
    '>>> Article DELETE_ITEM
    '>>>
    Function DELETE_ITEM(ByVal pi_strID As String) As Boolean

        ' Deletes an item only when no I_ItemDetail row refers to it; otherwise it returns False
        ' without deleting anything, the same False an exception gives, so callers cannot tell the
        ' refusal from an error.
        Dim strSQL As String = ""
        Dim dsTemp As DataSet
        Try

            '----------------
            'Cek Penggunaan
            '----------------
            strSQL = "SELECT * FROM " & Tn.I_ItemDetail & " " &
                     "WHERE " & "ItemId" & "=" & pc_StrToSQL(pi_strID)
            dsTemp = da_GetDS(strSQL)
            If dsTemp.Tables(0).Rows.Count > 0 Then
                dsTemp = Nothing
                DELETE_ITEM = False
                Exit Function
            Else
                dsTemp = Nothing
            End If

            '----------------
            'Jika tdk ada
            'DELETE ITEM
            '----------------
            strSQL = "DELETE FROM " & Tn.I_ItemUnit & " WHERE " & "ItemId" & "=" & pc_StrToSQL(pi_strID)
            ' strSQL was just set, so the IIf always adds SQL_DELI; the unit rows are deleted
            ' before the item row within the same batch.
            strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & "DELETE FROM " & Tn.I_Item & " WHERE " & "ItemId" & "=" & pc_StrToSQL(pi_strID)
            DELETE_ITEM = da_ExecSQL(strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            DELETE_ITEM = False
        End Try

    End Function

#End Region

#Region "USER"

    ''' <summary>
    ''' Each non-blank filter adds one AND condition and blank or whitespace-only ones are skipped,
    ''' so with none every user is returned. A user joined to several branch or access-group rows
    ''' appears once per match, and DISTINCT a.* folds those copies into one row because only a's
    ''' columns are selected.
    ''' </summary>
    Function GET_USER(Optional ByVal pi_strBranchID As String = "", Optional ByVal pi_strUserID As String = "", Optional ByVal pi_strPassword As String = "", Optional ByVal pi_strAksesGrpID As String = "", Optional ByVal pi_strStsActv As String = "", Optional ByVal pi_strCariUserID As String = "", Optional ByVal pi_strCariUserName As String = "", Optional ByVal pi_strCariUserIDAndName As String = "") As DataSet

        Dim strSQL As String = ""
        Dim strWhere As String = ""
        Try

            If Trim(pi_strBranchID) <> "" Then
                ' The branch filter tests the joined b rows, so a user linked to several branches
                ' matches when any one of them is the given branch, and DISTINCT returns that user
                ' once.
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & " b." & "BranchID" & "=" & pc_StrToSQL(pi_strBranchID)
            End If

            If Trim(pi_strUserID) <> "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & " a." & Fn.UserId & "=" & pc_StrToSQL(pi_strUserID)
            End If

            If Trim(pi_strPassword) <> "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & " a." & Fn.Password & "=" & pc_StrToSQL(pi_strPassword)
            End If

            If Trim(pi_strAksesGrpID) <> "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & " c." & Fn.AksesGroupCode & "=" & pc_StrToSQL(pi_strAksesGrpID)
            End If

            If Trim(pi_strStsActv) <> "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & " a." & Fn.Active & "=" & pc_StrToSQL(pi_strStsActv)
            End If

            If Trim(pi_strCariUserID) <> "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & " a." & Fn.UserId & " LIKE " & pc_StrToSQL("%" & pi_strCariUserID & "%")
            End If

            If Trim(pi_strCariUserName) <> "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & " a." & "Username" & " LIKE " & pc_StrToSQL("%" & pi_strCariUserName & "%")
            End If

            If Trim(pi_strCariUserIDAndName) <> "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & "(a." & Fn.UserId & " LIKE " & pc_StrToSQL("%" & pi_strCariUserIDAndName & "%") &
                                                            " OR a." & "Username" & " LIKE " & pc_StrToSQL("%" & pi_strCariUserIDAndName & "%") & ")"
            End If

            strSQL = "SELECT DISTINCT a.* FROM " & Tn.M_User & " a " &
                        "LEFT JOIN " & Tn.M_UserBranch & " b ON a." & Fn.UserId & "=b." & Fn.UserId & " " &
                        "LEFT JOIN " & Tn.M_UserAccessGroup & " c ON a." & Fn.UserId & "=c." & Fn.UserId & " " &
                        "LEFT JOIN " & Tn.M_Branch & " d ON b." & "BranchID" & "=d." & "BranchId" & " " &
                        "LEFT JOIN " & Tn.M_AksesGroup & " e ON c." & Fn.AksesGroupCode & "=e." & Fn.AccessGroupID &
                        IIf(strWhere = "", "", " WHERE " & strWhere)


            GET_USER = da_GetDS(strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_USER = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Lists active branches, marking with STS 1 those linked in the user-branch table and 0 the
    ''' rest, linked first and then by branch name. When a user is given, the user test also sits in
    ''' the JOIN's ON clause, so branches not linked to that user still appear with a null
    ''' b.BranchID.
    ''' </summary>
    Function GET_USERBRANCH(Optional ByVal pi_strUserID As String = "", Optional ByVal pi_blnViewInUserID As Boolean = False) As DataSet

        Dim strSQL As String = ""
        Dim strWhere As String = ""
        Try

            If Trim(pi_strUserID) <> "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & "b." & Fn.UserId & "=" & pc_StrToSQL(pi_strUserID)
            End If

            If Not pi_blnViewInUserID Then
                ' With user U1 and pi_blnViewInUserID False, strWhere becomes "(U1 test OR
                ' (b.BranchID IS NULL OR b.BranchID= ''))" and the next step adds the Active test,
                ' so linked and unlinked branches both stay. With True the bracket is skipped and
                ' only U1's linked branches remain. With no user and False, only branches with no
                ' matching user-branch row are kept.
                strWhere = IIf(strWhere = "", "", "(" & strWhere & " OR ") & "(b." & "BranchID" & " IS NULL OR b." & "BranchID" & "= '')" & IIf(strWhere = "", "", ")")
            End If

            strWhere = strWhere & IIf(strWhere = "", "", " AND ") & "a." & Fn.Active & "= 1"

            ' A null b.BranchID fails the <> '' test, so unlinked branches get STS 0 and sort
            ' after the linked ones.
            strSQL = "SELECT a.*, b." & "BranchID" & ", CASE WHEN b." & "BranchID" & " <> '' THEN 1 ELSE 0 END AS STS " &
                        "FROM " & Tn.M_Branch & " a " &
                        "LEFT JOIN " & Tn.M_UserBranch & " b ON a." & "BranchId" & "=b." & "BranchID" &
                        IIf(Trim(pi_strUserID) <> "", " AND b." & Fn.UserId & "=" & pc_StrToSQL(pi_strUserID), "") &
                        IIf(strWhere = "", "", " WHERE " & strWhere) &
                        " ORDER BY STS DESC, a." & Fn.BranchName

            GET_USERBRANCH = da_GetDS(strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_USERBRANCH = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Lists active branches for one user, optionally narrowed by zone and by a substring of branch
    ''' ID or name. The user's links are filtered inside the subquery before the join, so every
    ''' other active branch still appears, with STS 0.
    ''' </summary>
    Function GET_USERBRANCHANDNEW(Optional ByVal pi_strUserID As String = "", Optional ByVal pi_strZoneID As String = "", Optional ByVal pi_strFilter As String = "") As DataSet

        Dim strSQL As String = ""
        Dim strWhere As String = ""
        Try

            ' The Active test is added first, so strWhere is never empty afterwards, every later
            ' filter is joined with AND, and the WHERE clause is always present.
            strWhere = strWhere & IIf(strWhere = "", "", " AND ") & "a." & Fn.Active & "= 1"

            If Trim(pi_strZoneID) <> "" Then
                ' COALESCE turns a branch with no zone row into an empty zone value, so such a
                ' branch is excluded whenever a non-blank zone ID is given.
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & "COALESCE(z." & Fn.ZoneID & ", '')=" & pc_StrToSQL(pi_strZoneID)
            End If

            If Trim(pi_strFilter) <> "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & "(a." & "BranchId" & " LIKE " & pc_StrToSQL("%" & pi_strFilter & "%") & " OR " &
                                                                            "a." & Fn.BranchName & " LIKE " & pc_StrToSQL("%" & pi_strFilter & "%") & ")"
            End If

            ' Unlike GET_USERBRANCH, the user test is written into the subquery even when
            ' pi_strUserID is blank. DISTINCT folds the copies a branch gets from more than one
            ' zone row, since no z column is selected.
            strSQL = "SELECT DISTINCT a.*,b." & "BranchID" & ", CASE WHEN b." & "BranchID" & " <> '' THEN 1 ELSE 0 END AS STS " &
                        "FROM " & Tn.M_Branch & " a " &
                        "LEFT JOIN (SELECT * FROM " & Tn.M_UserBranch & " WHERE " & Fn.UserId & "=" & pc_StrToSQL(pi_strUserID) & " ) b " & "ON a." & "BranchId" & "=b." & "BranchID" & " " &
                        "LEFT JOIN " & Tn.M_BranchZone & " z ON a." & "BranchId" & "=z." & "BranchId" &
                        IIf(strWhere = "", "", " WHERE " & strWhere) &
                        " ORDER BY STS DESC, a." & Fn.BranchName

            GET_USERBRANCHANDNEW = da_GetDS(strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ' As in the other readers here, an exception yields Nothing after the message box
            ' rather than an empty DataSet.
            GET_USERBRANCHANDNEW = Nothing
        End Try

    End Function

#End Region

End Class

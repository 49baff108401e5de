' Builds SQL text for the branch, price-change and member-group master tables from DataSet rows or
' string arguments, and hands it to the shared data-access helpers da_ExecSQL, da_ExecSQLArr and
' da_GetDS. Statements in one call are concatenated into a single batch, mostly separated by
' SQL_DELI, so each write method makes one trip to the executor. Every method catches its own
' exceptions, shows the message in a critical MsgBox, and then returns False or Nothing instead of
' rethrowing, so callers must check the return value.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class clsMaster

#Region "BRANCH"

    ''' <summary>
    ''' Saves one branch header and rebuilds its store links from the DataSets, returning the
    ''' executor's success flag. lngJmlArrSQL is never incremented, so every statement goes into
    ''' strArrSQL(0) as one batch. Only row 0 of pi_dsData is used.
    ''' </summary>
    Public Function UPDATE_BRANCH1(ByVal pi_dsData As DataSet, ByVal pi_dsDataStore As DataSet, ByVal pi_dsItem As DataSet) As Boolean
        Dim ldsPetugas As DataSet

        Dim strArrSQL() As String
        Dim lngJmlArrSQL As Long = 0
        Dim mstrSQL As String = ""
        Dim blnExecuteSQL As Boolean
        Dim llngI As Integer

        Try
            ReDim strArrSQL(lngJmlArrSQL)

            ' If this table has no rows, no UPDATE or DELETE is generated, but the store inserts
            ' below are still appended.
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    ' The IIf adds SQL_DELI only when the slot already holds text. Here the slot
                    ' is empty, so the UPDATE starts the batch.
                    strArrSQL(lngJmlArrSQL) = strArrSQL(lngJmlArrSQL) & IIf(strArrSQL(lngJmlArrSQL) = "", "", SQL_DELI) & _
                    "UPDATE " & "M_Branch" & " SET " & _
                    "BranchName" & "=" & pc_StrToSQL(.Rows(0).Item("BranchName")) & ", " & _
                    "BranchType" & "=" & pc_StrToSQL(.Rows(0).Item("BranchType")) & ", " & _
                    "PIC" & "=" & pc_StrToSQL(.Rows(0).Item("PIC")) & ", " & _
                    "SubRegionID" & "=" & pc_StrToSQL(.Rows(0).Item("SubRegionID")) & ", " & _
                    "Address" & "=" & pc_StrToSQL(.Rows(0).Item("Address")) & ", " & _
                    "Phone1" & "=" & pc_StrToSQL(.Rows(0).Item("Phone1")) & ", " & _
                    "Phone2" & "=" & pc_StrToSQL(.Rows(0).Item("Phone2")) & ", " & _
                    "Fax1" & "=" & pc_StrToSQL(.Rows(0).Item("Fax1")) & ", " & _
                    "Fax2" & "=" & pc_StrToSQL(.Rows(0).Item("Fax2")) & ", " & _
                    "Email" & "=" & pc_StrToSQL(.Rows(0).Item("Email")) & ", " & _
                    "BranchCategory" & "=" & pc_StrToSQL(.Rows(0).Item("BranchCategory")) & ", " & _
                    "Active" & "=" & pc_StrToSQL(.Rows(0).Item("Active")) & ", " & _
                    "LeadTime" & "=" & pc_StrToSQL(.Rows(0).Item("LeadTime")) & ", " & _
                    "FreeTax" & "=" & pc_StrToSQL(.Rows(0).Item("FreeTax")) & ", " & _
                    "OldBranchId" & "=" & pc_StrToSQL(.Rows(0).Item("OldBranchId")) & ", " & _
                    "UpdateUser" & "=" & pc_StrToSQL(.Rows(0).Item("UpdateUser")) & ", " & _
                    "UpdateDate" & "=" & pc_StrToSQL(.Rows(0).Item("UpdateDate")) & _
                    " WHERE " & "BranchId" & "=" & pc_StrToSQL(.Rows(0).Item("BranchId"))

                    ' For a warehouse, its existing M_BranchDetail rows are deleted earlier in the
                    ' same batch than the inserts that follow. This lets the rows in
                    ' pi_dsDataStore replace the old set rather than add to it.
                    If .Rows(0).Item("BranchType") = "WAREHOUSE" Then
                        strArrSQL(lngJmlArrSQL) = strArrSQL(lngJmlArrSQL) & IIf(strArrSQL(lngJmlArrSQL) = "", "", SQL_DELI) & _
                        " DELETE FROM " & "M_BranchDetail" & " WHERE " & _
                        "BranchWarehouseID" & "=" & pc_StrToSQL(.Rows(0).Item("BranchId"))
                    End If
                End If
            End With

            ' Each row becomes one INSERT. For example, three store rows append three INSERTs
            ' after the UPDATE and optional DELETE.
            With pi_dsDataStore.Tables(0)
                If .Rows.Count > 0 Then
                    For llngI = 0 To .Rows.Count - 1
                        ' The column list starts the statement with a delimiter. The next
                        ' assignment continues the same statement with its VALUES clause, which is
                        ' why that assignment adds no SQL_DELI.
                        strArrSQL(lngJmlArrSQL) = strArrSQL(lngJmlArrSQL) & IIf(strArrSQL(lngJmlArrSQL) = "", "", SQL_DELI) & _
                        " INSERT INTO " & "M_BranchDetail" & "(" & _
                        "BranchWarehouseID" & ", " & _
                        "BranchStoreID" & ", " & _
                        "UpdateUser" & ", " & _
                        "UpdateDate" & ", " & _
                        "Monday" & ", " & _
                        "Tuesday" & ", " & _
                        "Wednesday" & ", " & _
                        "Thurday" & ", " & _
                        "Friday" & ", " & _
                        "Saturday" & ", " & _
                        "Sunday"
                        ' The value order must match the column list above one for one, including
                        ' the "Thurday" column name.
                        strArrSQL(lngJmlArrSQL) = strArrSQL(lngJmlArrSQL) & _
                        ") VALUES (" & _
                        pc_StrToSQL(.Rows(llngI).Item("BranchWarehouseID")) & ", " & _
                        pc_StrToSQL(.Rows(llngI).Item("BranchStoreID")) & ", " & _
                        pc_StrToSQL(.Rows(llngI).Item("UpdateUser")) & ", " & _
                        pc_StrToSQL(.Rows(llngI).Item("UpdateDate")) & ", " & _
                        pc_StrToSQL(.Rows(llngI).Item("Monday")) & ", " & _
                        pc_StrToSQL(.Rows(llngI).Item("Tuesday")) & ", " & _
                        pc_StrToSQL(.Rows(llngI).Item("Wednesday")) & ", " & _
                        pc_StrToSQL(.Rows(llngI).Item("Thurday")) & ", " & _
                        pc_StrToSQL(.Rows(llngI).Item("Friday")) & ", " & _
                        pc_StrToSQL(.Rows(llngI).Item("Saturday")) & ", " & _
                        pc_StrToSQL(.Rows(llngI).Item("Sunday")) & _
                        ")"
                    Next
                End If
            End With

            ldsPetugas = Nothing

            ' If both input tables are empty, strArrSQL(0) is still an empty string when it is
            ' passed here.
            blnExecuteSQL = da_ExecSQLArr(strArrSQL)

        Catch ex As Exception
            ' On any exception, such as a DataSet with no Tables(0) or a missing column, the error
            ' is shown and the method returns False.
            ldsPetugas = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            blnExecuteSQL = False
        End Try

        Return blnExecuteSQL
    End Function

    ''' <summary>
    ''' Removes only the M_Branch row with this ID and returns the result of da_ExecSQL.
    ''' M_BranchDetail rows are not touched here.
    ''' </summary>
    Public Function DELETE_BRANCH(ByVal pi_strID As String) As Boolean
        Dim strSQLExec As String = ""

        Try
            ' strSQLExec is empty at this point, so the IIf adds no delimiter and the text is a
            ' single DELETE statement.
            strSQLExec = strSQLExec & IIf(strSQLExec = "", "", SQL_DELI) & _
            "DELETE FROM " & "M_Branch" & " WHERE " & _
            "BranchId" & "=" & pc_StrToSQL(pi_strID)

            DELETE_BRANCH = da_ExecSQL(strSQLExec)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            DELETE_BRANCH = False
        End Try
    End Function

#End Region
#Region "PRICE CHANGE"

    ''' <summary>
    ''' Deletes a price change header and its detail lines in one batch, header first, and returns
    ''' the result of da_ExecSQL.
    ''' </summary>
    Public Function DELETE_PRICECHANGE(ByVal pi_strNo As String) As Boolean
        Dim strSQL As String = ""

        Try
            strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
            " DELETE FROM " & "T_PriceChange" & " WHERE " & _
            "PriceChangeNo" & "=" & pc_StrToSQL(pi_strNo)

            ' This second DELETE is joined to the first with only a leading space, not SQL_DELI.
            strSQL = strSQL & " DELETE FROM T_PriceChangeDetail WHERE PriceChangeNo=" & pc_StrToSQL(pi_strNo)

            DELETE_PRICECHANGE = da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            DELETE_PRICECHANGE = False
        End Try
    End Function

#End Region
#Region "MEMBER GROUP"

    ''' <summary>
    ''' Returns member groups filtered by whichever arguments are non-blank, with all filters
    ''' combined by AND. When no filter is given, every group is returned.
    ''' </summary>
    Public Function GET_MEMBERGROUP(Optional ByVal pi_strID As String = "",
                                        Optional ByVal pi_strCariID As String = "",
                                        Optional ByVal pi_strCariName As String = "",
                                        Optional ByVal pi_strCariIDAndName As String = "",
                                        Optional ByVal pi_strStsDefault As String = "",
                                        Optional ByVal pi_strUserID As String = "") As DataSet
        Dim lstrSQL As String = ""
        Dim lstrCrit As String = ""
        Dim lstrCrit1 As String = ""
        Try

            ' The Trim checks skip arguments that are only whitespace, but the untrimmed value is
            ' what goes into the criterion. The first criterion gets a bare "b." prefix and later
            ' ones get " AND b.". For example, ID G01 with name VIP gives b.GroupMemberID=<G01>
            ' AND b.GroupMemberName LIKE <%VIP%>.
            If Not Trim(pi_strID) = "" Then
                lstrCrit1 = lstrCrit1 & IIf(lstrCrit1 = "", "b.", " AND b.") & "GroupMemberID" & "=" & pc_StrToSQL(pi_strID)
            End If

            If Not Trim(pi_strStsDefault) = "" Then
                lstrCrit1 = lstrCrit1 & IIf(lstrCrit1 = "", "b.", " AND b.") & "StsDefault" & "=" & pc_StrToSQL(pi_strStsDefault)
            End If

            ' The search arguments are wrapped in % on both sides, so they match anywhere in the
            ' column.
            If Not Trim(pi_strCariID) = "" Then
                lstrCrit1 = lstrCrit1 & IIf(lstrCrit1 = "", "b.", " AND b.") & "GroupMemberID" & " LIKE " & pc_StrToSQL("%" & pi_strCariID & "%")
            End If

            If Not Trim(pi_strCariName) = "" Then
                lstrCrit1 = lstrCrit1 & IIf(lstrCrit1 = "", "b.", " AND b.") & "GroupMemberName" & " LIKE " & pc_StrToSQL("%" & pi_strCariName & "%")
            End If

            If Not Trim(pi_strCariIDAndName) = "" Then
                ' The OR pair is wrapped in parentheses so it binds as one condition when joined
                ' by AND to the other criteria.
                lstrCrit1 = lstrCrit1 & IIf(lstrCrit1 = "", "", " AND ") & "(b." & "GroupMemberID" & " LIKE " & pc_StrToSQL("%" & pi_strCariIDAndName & "%") & " OR " & "b." & "GroupMemberName" & " LIKE " & pc_StrToSQL("%" & pi_strCariIDAndName & "%") & ")"
            End If

            ' A user filter keeps only groups reachable through an access group assigned to that
            ' user. The joins can return the same group once per matching access group, which the
            ' DISTINCT below collapses.
            If Not Trim(pi_strUserID) = "" Then
                lstrCrit = lstrCrit & " JOIN M_AksesGroupMember c ON b.GroupMemberID = c.GroupMemberID"
                lstrCrit = lstrCrit & " JOIN M_UserAccessGroup d ON d.AksesGroupCode = c.AccessGroupID"
                lstrCrit1 = lstrCrit1 & IIf(lstrCrit1 = "", "", " AND ") & " d.UserId = " & pc_StrToSQL(pi_strUserID)
            End If

            ' Rows are sorted with default groups first (StsDefault descending), then by
            ' GroupMemberID.
            lstrSQL = "SELECT DISTINCT b.* FROM M_GroupMember b" & _
                        IIf(lstrCrit = "", "", lstrCrit) & _
                        IIf(lstrCrit1 = "", "", " WHERE " & lstrCrit1) & _
                        " ORDER BY b.StsDefault DESC, b.GroupMemberID"

            GET_MEMBERGROUP = da_GetDS(lstrSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_MEMBERGROUP = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Lists every access group and marks the ones already linked to the given member group. This
    ''' is useful for showing existing links and candidate new ones together.
    ''' </summary>
    Public Function GET_MEMBERGROUPACCANDNEW(Optional ByVal pi_strMemberGroupID As String = "") As DataSet
        Dim lstrSQL As String = ""
        Dim lstrCrit As String = ""
        Try

            ' Links are filtered inside the subquery, so the LEFT JOIN keeps unlinked access
            ' groups with a NULL AccessGroupID. NULL <> '' is not true, so those rows get STS 0.
            ' Linked groups get STS 1 and sort first, then by name.
            lstrSQL = "SELECT a.*,b.AccessGroupID, CASE WHEN b.AccessGroupID <> '' THEN 1 ELSE 0 END AS STS" & _
                        " FROM M_AksesGroup a LEFT JOIN (SELECT * FROM M_AksesGroupMember WHERE GroupMemberID=" & pc_StrToSQL(pi_strMemberGroupID) & " ) b ON a.AccessGroupID=b.AccessGroupID" & _
                        IIf(lstrCrit = "", "", " WHERE " & lstrCrit) & _
                        " ORDER BY STS DESC, a.AccessGroupName"

            GET_MEMBERGROUPACCANDNEW = da_GetDS(lstrSQL)
        Catch ex As Exception
            ' On failure the error is shown and Nothing is returned in place of a DataSet.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_MEMBERGROUPACCANDNEW = Nothing
        End Try
    End Function


#End Region

End Class

' Builds SELECT text for branch lookups on M_Branch and its grouping, region and detail tables,
' runs it through da_GetDS and returns that DataSet. Each method collects non-blank filters into
' one criteria string. An IIf checks whether the string is still empty, so only the second and
' later clauses get " AND ". WHERE is added only when criteria exist, and results are ordered by
' BranchName. Only GET_BRANCH3 reads shared state (My.Settings.BranchID). Any exception shows a
' message box and returns Nothing, so callers must check for Nothing before using the result.
Imports QuadeTo.clsCore
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient
Imports System.ServiceModel
Imports System.ServiceModel.Description

Partial Public Class clsMaster

    ''' <summary>
    ''' Every filter is optional. A parameter that is blank or only whitespace adds no clause, but a
    ''' non-blank value is used untrimmed. With no filters at all, every branch is returned.
    ''' </summary>
    Public Function GET_BRANCH3(Optional ByVal pi_strID As String = "", Optional ByVal pi_strStsActive As String = "", Optional ByVal pi_strCariType As String = "", _
                            Optional ByVal pi_strCariID As String = "", Optional ByVal pi_strCariName As String = "", Optional ByVal pi_strCariIDAndName As String = "", _
                            Optional ByVal pi_strBranchGrp As String = "", Optional ByVal pi_strRegion As String = "", Optional ByVal pi_strSubRegion As String = "", Optional ByVal pi_blnForceLocal As Boolean = False) As DataSet
        Dim ls_strSQL As String = ""
        Dim ls_strSQLCriteria As String = ""
        Try
            ' The local restriction applies only when the configured branch is found and its type
            ' is STORE or WAREHOUSE. For any other type, or when no row comes back, the search is
            ' not limited to the local branch. An exception from the lookup ends in the catch
            ' below.
            If pi_blnForceLocal = True Then
                Dim ls_ds As DataSet = GET_BRANCH1(My.Settings.BranchID, "", "", "", "", "", "", "", False)
                If ls_ds.Tables(0).Rows.Count > 0 Then
                    If ls_ds.Tables(0).Rows(0)("BranchType") = "STORE" Or ls_ds.Tables(0).Rows(0)("BranchType") = "WAREHOUSE" Then
                        ls_strSQLCriteria = ls_strSQLCriteria & IIf(ls_strSQLCriteria = "", "", " AND ") & _
                        "a." & "BranchId" & "=" & pc_StrToSQL(My.Settings.BranchID)
                    End If
                End If
            End If

            'Criteria -------------
            If Trim(pi_strID) <> "" Then
                ' Example: pi_strID "B01" and pi_strStsActive "1" give "a.BranchId=" plus the
                ' converted "B01", then " AND  a.Active=" plus the converted "1". Combining this
                ' with pi_blnForceLocal can produce two BranchId equalities.
                ls_strSQLCriteria = ls_strSQLCriteria & IIf(ls_strSQLCriteria = "", "", " AND ") & _
                "a." & "BranchId" & "=" & pc_StrToSQL(pi_strID)
            End If

            If Trim(pi_strStsActive) <> "" Then
                ls_strSQLCriteria = ls_strSQLCriteria & IIf(ls_strSQLCriteria = "", "", " AND ") & _
                " a." & "Active" & "=" & pc_StrToSQL(pi_strStsActive)
            End If

            ' The "Cari" filters wrap the value in % wildcards, so they match anywhere in the
            ' column. The ID and status filters above compare for equality instead.
            If Trim(pi_strCariType) <> "" Then
                ls_strSQLCriteria = ls_strSQLCriteria & IIf(ls_strSQLCriteria = "", "", " AND ") & _
                "a." & "BranchType" & " LIKE " & pc_StrToSQL("%" & pi_strCariType & "%")
            End If

            If Trim(pi_strCariID) <> "" Then
                ls_strSQLCriteria = ls_strSQLCriteria & IIf(ls_strSQLCriteria = "", "", " AND ") & _
                "a." & "BranchId" & " LIKE " & pc_StrToSQL("%" & pi_strCariID & "%")
            End If

            If Trim(pi_strCariName) <> "" Then
                ls_strSQLCriteria = ls_strSQLCriteria & IIf(ls_strSQLCriteria = "", "", " AND ") & _
                "a." & "BranchName" & " LIKE " & pc_StrToSQL("%" & pi_strCariName & "%")
            End If

            ' The parentheses keep the OR inside one clause, so later AND criteria still apply to
            ' both alternatives.
            If Trim(pi_strCariIDAndName) <> "" Then
                ls_strSQLCriteria = ls_strSQLCriteria & IIf(ls_strSQLCriteria = "", "", " AND ") & _
                "(a." & "BranchId" & " LIKE " & pc_StrToSQL("%" & pi_strCariIDAndName & "%") & _
                " OR a." & "BranchName" & " LIKE " & pc_StrToSQL("%" & pi_strCariIDAndName & "%") & ")"
            End If

            ' Filtering on the LEFT JOINed c or f columns in WHERE keeps only branches that have a
            ' matching grouping or region row.
            If Trim(pi_strBranchGrp) <> "" Then
                ls_strSQLCriteria = ls_strSQLCriteria & IIf(ls_strSQLCriteria = "", "", " AND ") & _
                "c." & "BranchGroupID" & "=" & pc_StrToSQL(pi_strBranchGrp)
            End If

            If Trim(pi_strRegion) <> "" Then
                ls_strSQLCriteria = ls_strSQLCriteria & IIf(ls_strSQLCriteria = "", "", " AND ") & _
                "f." & "RegionID" & "=" & pc_StrToSQL(pi_strRegion)
            End If

            If Trim(pi_strSubRegion) <> "" Then
                ls_strSQLCriteria = ls_strSQLCriteria & IIf(ls_strSQLCriteria = "", "", " AND ") & _
                "a." & "SubRegionID" & "=" & pc_StrToSQL(pi_strSubRegion)
            End If


            ' DISTINCT collapses the repeated rows that appear when a branch belongs to several
            ' groups through the c join. This works because no c columns are selected.
            ls_strSQL = "SELECT DISTINCT a.*, a.SubRegionID, f.RegionID" & _
                            " FROM M_Branch" & " a" & _
                            " LEFT JOIN M_BranchGrouping" & " c ON a.BranchId=c.BranchID" & _
                            " LEFT JOIN M_SubRegion" & " e ON a.SubRegionID=e.SubRegionID" & _
                            " LEFT JOIN M_Region" & " f ON e.RegionID=f.RegionID" & _
                            IIf(ls_strSQLCriteria = "", "", " WHERE " & ls_strSQLCriteria) & _
                            " ORDER BY a." & "BranchName"

            Return da_GetDS(ls_strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns branches, optionally limited to one ID, to stores tied to a warehouse, or to those
    ''' not already listed in table 0 of pi_dsData.
    ''' </summary>
    Public Function GET_BRANCH2(Optional ByVal pi_strID As String = "", Optional ByVal pi_strWarehouseID As String = "", Optional ByVal pi_dsData As DataSet = Nothing) As DataSet
        Dim ls_strSQL As String = ""
        Dim ls_strSQLFrom As String = ""
        Dim ls_strSQLWhere As String = ""
        Try
            If Trim(pi_strID) <> "" Then
                ls_strSQLWhere = ls_strSQLWhere & IIf(ls_strSQLWhere = "", "", " AND ") & _
                "a." & "BranchId" & "=" & pc_StrToSQL(pi_strID)
            End If
            If pi_dsData IsNot Nothing Then
                With pi_dsData.Tables(0)
                    ' Example: two rows B01 and B02 produce "a.BranchId NOT IN (B01, B02) AND
                    ' a.Active=1", each value converted by pc_StrToSQL. The Active=1 condition is
                    ' added only with this exclusion. An empty table adds nothing, so inactive
                    ' branches can then be returned.
                    If .Rows.Count > 0 Then
                        ls_strSQLWhere = ls_strSQLWhere & IIf(ls_strSQLWhere = "", "", " AND ") & _
                    "a." & "BranchId" & " NOT IN ("
                        For i As Integer = 0 To .Rows.Count - 1
                            ls_strSQLWhere = ls_strSQLWhere & pc_StrToSQL(.Rows(i)("BranchId")) & IIf(i = .Rows.Count - 1, "", ", ")
                        Next
                        ls_strSQLWhere = ls_strSQLWhere & ") AND a.Active=1"
                    End If
                End With
            End If
            ' Unlike the other parameters, this one is not trimmed, so a whitespace-only ID still
            ' adds the join and the condition.
            If pi_strWarehouseID <> "" Then
                ' The inner join keeps only branches listed as BranchStoreID in M_BranchDetail.
                ' Combined with the WHERE condition below, the result is the stores linked to the
                ' given warehouse.
                ls_strSQLFrom = ls_strSQLFrom & " JOIN M_BranchDetail d ON a.BranchId = d.BranchStoreID"
                ls_strSQLWhere = ls_strSQLWhere & IIf(ls_strSQLWhere = "", "", " AND ") & _
                " d." & "BranchWarehouseID" & " = " & pc_StrToSQL(pi_strWarehouseID)
            End If
            ls_strSQL = "SELECT a.* " & _
                            " FROM M_Branch" & " a" & _
                            IIf(ls_strSQLFrom = "", "", ls_strSQLFrom) & _
                            IIf(ls_strSQLWhere = "", "", " WHERE " & ls_strSQLWhere) & _
                            " ORDER BY a." & "BranchName"

            Return da_GetDS(ls_strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    Public Function GET_BRANCH_SEARCH(Optional ByVal pi_strBranchType As String = "", Optional ByVal pi_strCari As String = "", Optional ByVal pi_strRefBranchId As String = "", Optional ByVal pi_blnLockGroup As Boolean = False, Optional ByVal pi_blnLockBranch As Boolean = False) As DataSet
        Dim ls_strSQL As String = ""
        Dim ls_strSQLCriteria As String = ""
        Dim ls_strJoin As String = ""

        Try
            ' Active=1 is always the first clause, so the criteria string is never empty. Every
            ' later filter gets " AND ", and the query always has a WHERE.
            ls_strSQLCriteria = ls_strSQLCriteria & IIf(ls_strSQLCriteria = "", "", " AND ") & _
                "a." & "Active" & "= 1"

            If Trim(pi_strBranchType) <> "" Then
                ls_strSQLCriteria = ls_strSQLCriteria & IIf(ls_strSQLCriteria = "", "", " AND ") & _
                "a." & "BranchType" & "=" & pc_StrToSQL(pi_strBranchType)
            End If

            ' One search term is matched against ID, name, address and the sub-region name from
            ' the b join. A branch is returned if any of the four contains it.
            If Trim(pi_strCari) <> "" Then
                ls_strSQLCriteria = ls_strSQLCriteria & IIf(ls_strSQLCriteria = "", "", " AND ") & _
                "(a." & "BranchId" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & _
                " OR a." & "BranchName" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & _
                " OR a." & "Address" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & _
                " OR b." & "SubRegionName" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & _
                ")"
            End If

            ' The group lock needs a reference branch, and without one this flag has no effect.
            ' The g join finds the groups of each candidate, and h lists all members of those
            ' groups. The result is branches sharing a group with the reference, or warehouses
            ' that serve it as a store in M_BranchDetail. Because g and h are inner joins, a
            ' branch with no grouping row is dropped even when it is one of those warehouses.
            If pi_blnLockGroup = True Then
                If pi_strRefBranchId <> "" Then
                    ls_strJoin = ls_strJoin & " JOIN M_BranchGrouping g ON g.BranchID = a.BranchId JOIN M_BranchGrouping h ON g.BranchGroupID = h.BranchGroupID "
                    ls_strSQLCriteria = ls_strSQLCriteria & IIf(ls_strSQLCriteria = "", "", " AND ") & _
                    " (h." & "BranchID" & " = " & pc_StrToSQL(pi_strRefBranchId) & " OR " & _
                    "a." & "BranchId" & " IN (SELECT r." & "BranchWarehouseID" & " FROM " & "M_BranchDetail" & " r WHERE r." & _
                    "BranchStoreID" & " = " & pc_StrToSQL(pi_strRefBranchId) & "))"
                End If
            End If

            If pi_blnLockBranch = True Then
                ' Branch lock limits results to warehouses. DISTINCT removes the repeats from the g/h join.
                ls_strSQLCriteria = ls_strSQLCriteria & IIf(ls_strSQLCriteria = "", "", " AND ") & _
                "a." & "BranchType" & "='WAREHOUSE'"
                ' Both query shapes are the same text. They differ only through the WAREHOUSE
                ' criterion added just above. If pi_strBranchType is also given with any value
                ' other than WAREHOUSE, the result is empty.
                ls_strSQL = "SELECT DISTINCT a.*, b.* FROM M_Branch" & " a" & ls_strJoin & " LEFT JOIN M_SubRegion b ON a.SubRegionID=b.SubRegionID" & _
                           IIf(ls_strSQLCriteria = "", "", " WHERE " & ls_strSQLCriteria) & _
                                           " ORDER BY a." & "BranchName"
            Else
                ls_strSQL = "SELECT DISTINCT a.*, b.* FROM M_Branch" & " a" & ls_strJoin & " LEFT JOIN " & "M_SubRegion" & _
                            " b ON a." & "SubRegionID" & "=b." & "SubRegionID" & _
                            IIf(ls_strSQLCriteria = "", "", " WHERE " & ls_strSQLCriteria) & _
                                            " ORDER BY a." & "BranchName"
            End If

            Return da_GetDS(ls_strSQL)

        Catch ex As Exception
            ' Errors are reported here, so callers receive Nothing instead of an exception.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function


End Class

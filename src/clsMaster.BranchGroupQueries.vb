' Builds and runs read-only SQL queries over branch master data: LPG branch search, branch groups,
' branch-to-group membership and store-to-warehouse links. Each function builds a WHERE clause by
' appending conditions, using an empty-string check to decide whether a joiner is needed. User
' values pass through pc_StrToSQL before being concatenated, and the finished text goes to
' da_GetDS, whose DataSet is returned. No state is shared between calls, so they can run in any
' order. On any exception the message is shown in a critical MsgBox and Nothing is returned, so
' callers must test for Nothing.
Partial Public Class clsMaster
#Region "Branch"
    Public Function GET_BRANCH_SEARCH_LPG( _
Optional ByVal pi_strBranchType As [String] = "", _
Optional ByVal pi_strCari As [String] = "") _
As DataSet

        Dim l_strSQL As String = ""
        Dim l_strWhere As String = ""

        Try

            ' Active is added first, so l_strWhere is never empty here and the fixed "AND " before
            ' it in the query always joins a real condition.
            l_strWhere &= IIf(l_strWhere = "", "", " AND ") + "a." + "Active" + "= 1"
            If Trim(pi_strBranchType) <> "" Then : l_strWhere &= IIf(l_strWhere = "", "", " AND ") + "a.BranchType" + "=" + pc_StrToSQL(pi_strBranchType) : End If

            ' One search term is matched as a substring against id, name, address, sub-region name
            ' and zone name; the ORs are parenthesised so they stay under the AND of the other
            ' filters.
            If Trim(pi_strCari) <> "" Then : l_strWhere &= IIf(l_strWhere = "", "", " AND ") + "(" + "BranchId" + " LIKE " + pc_StrToSQL("%" & pi_strCari & "%") + " OR a." + "BranchName" + " LIKE " + pc_StrToSQL("%" & pi_strCari & "%") + " OR a." + "Address" + " LIKE " + pc_StrToSQL("%" & pi_strCari & "%") + " OR b." + "SubRegionName" + " LIKE " + pc_StrToSQL("%" & pi_strCari & "%") + " OR c." + "ZoneName" + " LIKE " + pc_StrToSQL("%" & pi_strCari & "%") + ")" : End If

            ' Only branches whose name contains LPG are returned; the LEFT JOINs keep branches
            ' with no sub-region or zone, and their b and c columns come back null.
            l_strSQL = "SELECT * FROM M_Branch a " + _
                        "LEFT JOIN M_SubRegion b ON a.SubRegionID=b.SubRegionID " + _
                        "LEFT JOIN M_Zone c ON a.ZoneID=c.ZoneID " + _
                        "WHERE BranchName LIKE '%LPG%'  " + _
                        "AND a.Active = 1 " + _
                        "AND " + l_strWhere + " " + _
                        "ORDER BY a.BranchName"
            Return da_GetDS(l_strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try

    End Function

    Public Function GET_BRANCHGROUP( _
    Optional ByVal pi_strBranchGrpID As [String] = "", _
    Optional ByVal pi_strCariBranchGrpID As [String] = "", _
    Optional ByVal pi_strCariBranchGrpName As [String] = "", _
    Optional ByVal pi_strCariBranchGrpIDAndName As [String] = "") _
    As DataSet

        Dim l_strSQL As String = ""
        Dim l_strWhere As String = ""

        Try

            ' Each non-blank filter narrows the result with AND and blank ones are skipped; for
            ' example id G1 plus name text North gives BranchGroupID=pc_StrToSQL("G1") AND
            ' BranchGroupName LIKE pc_StrToSQL("%North%").
            If Trim(pi_strBranchGrpID) <> "" Then : l_strWhere &= IIf(l_strWhere = "", "", " AND ") + "BranchGroupID" + "=" + pc_StrToSQL(pi_strBranchGrpID) : End If
            If Trim(pi_strCariBranchGrpID) <> "" Then : l_strWhere &= IIf(l_strWhere = "", "", " AND ") + "BranchGroupID" + " LIKE " + pc_StrToSQL("%" & pi_strCariBranchGrpID & "%") : End If
            If Trim(pi_strCariBranchGrpName) <> "" Then : l_strWhere &= IIf(l_strWhere = "", "", " AND ") + "BranchGroupName" + " LIKE " + pc_StrToSQL("%" & pi_strCariBranchGrpName & "%") : End If
            If Trim(pi_strCariBranchGrpIDAndName) <> "" Then : l_strWhere &= IIf(l_strWhere = "", "", " AND ") + "(" + "BranchGroupID" + " LIKE " + pc_StrToSQL("%" & pi_strCariBranchGrpIDAndName & "%") + " OR " + "BranchGroupName" + " LIKE " + pc_StrToSQL("%" & pi_strCariBranchGrpIDAndName & "%") + ")" : End If

            ' With no filters the WHERE is left off entirely and every branch group is returned.
            l_strSQL = "SELECT * FROM M_BranchGroup" & IIf(l_strWhere = "", "", " WHERE " & l_strWhere)

            Return da_GetDS(l_strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try

    End Function
    Public Function GET_BRANCHGROUP_BYBRANCH(Optional ByVal pi_strBranchID As [String] = "") As DataSet
        Dim l_strSQL As String = ""
        Dim l_strWhere As String = ""

        Try
            If Trim(pi_strBranchID) <> "" Then : l_strWhere &= IIf(l_strWhere = "", "", " AND ") + "b." + "BranchID" + "=" + pc_StrToSQL(pi_strBranchID) : End If

            ' The b.BranchID filter sits in the WHERE, so when an id is given only groups linked
            ' to that branch survive the LEFT JOIN; with no id each group appears once per
            ' grouping row, or once if it has none.
            l_strSQL = "SELECT a.* FROM M_BranchGroup a " + _
                        "LEFT JOIN M_BranchGrouping b ON a.BranchGroupID= b.BranchGroupID" & IIf(l_strWhere = "", "", " WHERE " & l_strWhere)

            Return da_GetDS(l_strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function
    Public Function GET_BRANCHGRPING(Optional ByVal pi_strIDBranchGrp As [String] = "", _
    Optional ByVal pi_blnViewHasBranchGrpOnly As Boolean = False) As DataSet

        Dim l_strSQL As String = ""
        Dim l_strWhere As String = ""

        Try

            If Trim(pi_strIDBranchGrp) <> "" Then : l_strWhere &= IIf(l_strWhere = "", "", " AND ") + "b." + "BranchGroupID" + "=" + pc_StrToSQL(pi_strIDBranchGrp) : End If
            ' Unless only grouped branches are requested, branches with no group (null or empty
            ' id) are added with OR, so G1 with the default False lists G1's branches together
            ' with unassigned ones.
            If pi_blnViewHasBranchGrpOnly = False Then : l_strWhere &= IIf(l_strWhere = "", "", " OR ") + "(" + "b." + "BranchGroupID" + " IS NULL OR " + "b." + "BranchGroupID" + "= '')" : End If

            ' The OR-ed part is wrapped in parentheses before AND a.Active= 1 so the active filter
            ' applies to both alternatives; with True and no id only the active filter remains and
            ' all active branches come back.
            l_strWhere = IIf(l_strWhere = "", "", "(" & l_strWhere & ") AND ") + "a." + "Active" + "= 1"

            ' STS is 1 for a non-empty group id; for a null id the comparison is unknown, so the
            ' CASE falls to 0. Sorting STS DESC puts assigned branches first.
            l_strSQL = "SELECT a.*, b.BranchGroupID, CASE WHEN b.BranchGroupID <> '' THEN 1 ELSE 0 END AS STS FROM M_Branch a LEFT JOIN M_BranchGrouping b ON a.BranchId=b.BranchID" & IIf(l_strWhere = "", "", " WHERE " & l_strWhere) + " ORDER BY STS DESC, a." + "BranchId"

            Return da_GetDS(l_strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try


    End Function

    Public Function GET_BRANCHDET(Optional ByVal pi_strIDBranchWH As [String] = "", _
    Optional ByVal pi_blnViewHasBranchWHOnly As Boolean = False) As DataSet

        Dim l_strSQL As String = ""
        Dim l_strWhere As String = ""

        Try

            ' Same shape as GET_BRANCHGRPING, but for warehouse links held in M_BranchDetail and
            ' joined through BranchStoreID.
            If Trim(pi_strIDBranchWH) <> "" Then : l_strWhere &= IIf(l_strWhere = "", "", " AND ") + "b." + "BranchWarehouseID" + "=" + pc_StrToSQL(pi_strIDBranchWH) : End If
            If pi_blnViewHasBranchWHOnly = False Then : l_strWhere &= IIf(l_strWhere = "", "", " OR ") + "(" + "b." + "BranchWarehouseID" + " IS NULL OR " + "b." + "BranchWarehouseID" + "= '')" : End If

            ' Limited to active branches of type STORE, with the id and unassigned alternatives
            ' kept in parentheses.
            l_strWhere = IIf(l_strWhere = "", "", "(" & l_strWhere & ") AND ") + "a." + "Active" + "= 1" + " AND a." + "BranchType" + "=" + pc_StrToSQL("STORE")

            ' COALESCE turns a missing link into an empty string, so STS is 0 for stores without a
            ' warehouse.
            l_strSQL = "SELECT a.*, b.BranchWarehouseID, CASE WHEN COALESCE(b.BranchWarehouseID, '') <> '' THEN 1 ELSE 0 END AS STS FROM M_Branch a LEFT JOIN M_BranchDetail b ON a.BranchId=b.BranchStoreID" & IIf(l_strWhere = "", "", " WHERE " & l_strWhere) + " ORDER BY STS DESC, a." + "BranchName"

            Return da_GetDS(l_strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try


    End Function

    Public Function GET_BRANCHDET1(Optional ByVal pi_strIDBranchWH As [String] = "", _
    Optional ByVal pi_blnViewHasBranchWHOnly As Boolean = False) As DataSet

        Dim l_strSQL As String = ""
        Dim l_strWhere As String = ""

        Try

            If Trim(pi_strIDBranchWH) <> "" Then : l_strWhere &= IIf(l_strWhere = "", "", " AND ") + "b." + "BranchWarehouseID" + "=" + pc_StrToSQL(pi_strIDBranchWH) : End If
            ' Unlike GET_BRANCHDET, the unassigned alternative also admits rows linked to a
            ' different warehouse, so a store tied only to another warehouse still appears, with
            ' STS 0.
            If pi_blnViewHasBranchWHOnly = False Then : l_strWhere &= IIf(l_strWhere = "", "", " OR ") + "(" + "b." + "BranchWarehouseID" + " IS NULL OR " + "b." + "BranchWarehouseID" + "= '' OR " + "b." + "BranchWarehouseID" + "<>" + pc_StrToSQL(pi_strIDBranchWH) + ")" : End If

            l_strWhere = IIf(l_strWhere = "", "", "(" & l_strWhere & ") AND ") + "a." + "Active" + "= 1" + " AND a." + "BranchType" + "=" + pc_StrToSQL("STORE")

            ' GROUP BY on branch and day columns with MAX collapses the join rows, so STS is 1 if
            ' any row in a group belongs to the given warehouse. For example store S1 linked to W1
            ' and W2 with equal day values, queried for W1, yields one row with STS 1; if the day
            ' values differ, two rows remain.
            l_strSQL = "SELECT " _
                    + "a." + "BranchId, " _
                    + "a." + "BranchName, " _
                    + "b." + "Monday, " _
                    + "b." + "Tuesday, " _
                    + "b." + "Wednesday, " _
                    + "b." + "Thurday, " _
                    + "b." + "Friday, " _
                    + "b." + "Saturday, " _
                    + "b." + "Sunday, " _
                    + "MAX(CASE WHEN COALESCE(b." + "BranchWarehouseID" + ", '') = " + pc_StrToSQL(pi_strIDBranchWH) + " THEN 1 ELSE 0 END) AS STS" _
                    + " FROM " + "M_Branch" _
                    + " a" _
                    + " LEFT JOIN " + "M_BranchDetail" _
                    + " b ON a." + "BranchId" + "=b." + "BranchStoreID" _
                    + IIf(l_strWhere = "", "", " WHERE " & l_strWhere) _
                    + " GROUP BY a." + "BranchId" + ", a." + "BranchName" + _
                        ", b." + "Monday" + _
                        ", b." + "Tuesday" + _
                        ", b." + "Wednesday" + _
                        ", b." + "Thurday" + _
                        ", b." + "Friday" + _
                        ", b." + "Saturday" + _
                        ", b." + "Sunday" + _
                    " ORDER BY STS DESC, a." + "BranchName"

            Return da_GetDS(l_strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try


    End Function
#End Region


End Class

' Builds SQL text for unit-of-measure inserts and deletes, category searches, and zone-to-branch
' and zone-to-item listings, then passes it to da_ExecSQL or da_GetDS. Each query method builds
' its WHERE clause by appending conditions, adding " AND " only when an earlier condition exists,
' and passes every value through pc_StrToSQL. Each method catches its own errors, shows them in a
' critical message box, and returns False or Nothing instead. Methods share no state; each starts
' from local strings.
Partial Public Class clsMaster

    Public Function INSERT_UOM(ByVal pi_dsData As DataSet) As Boolean
        Dim l_strsql As String = ""
        Dim I As Integer
        Try
            Dim ldtTable As DataTable
            ldtTable = pi_dsData.Tables(0)
            With ldtTable
                ' With no rows, l_strsql stays empty and that empty string is still passed to
                ' da_ExecSQL.
                If .Rows.Count > 0 Then
                    For I = 0 To .Rows.Count - 1

                        ' IIf puts SQL_DELI only before the second and later INSERTs, so two rows
                        ' give "INSERT ..." & SQL_DELI & " INSERT ..." and the whole batch is sent
                        ' in one call. Only Tables(0) is read.
                        l_strsql = l_strsql & IIf(l_strsql = "", "", SQL_DELI) & " INSERT INTO " & "I_UnitOfMeasure" & "(" & _
                                    "UOM" & ", " & _
                                    "UpdateUser" & ", " & _
                                    "UpdateDate" & _
                                    ") VALUES (" & _
                                    pc_StrToSQL(.Rows(I)("UOM")) & ", " & _
                                    pc_StrToSQL(.Rows(I)("UpdateUser")) & ", " & _
                                    pc_StrToSQL(.Rows(I)("UpdateDate")) & ")"
                    Next
                End If
            End With
            ' The caller gets da_ExecSQL's result as it is.
            INSERT_UOM = da_ExecSQL(l_strsql)
        Catch ex As Exception
            ' The caller sees only False; the message box has already shown the error text.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            INSERT_UOM = False
        End Try
    End Function

    Public Function DELETE_UOM(ByVal pi_strID As String) As Boolean
        Dim l_strsql As String = ""
        Try
            ' Removes every row whose UOM equals the given id.
            l_strsql = "DELETE FROM I_UnitOfMeasure WHERE UOM=" & pc_StrToSQL(pi_strID)
            DELETE_UOM = da_ExecSQL(l_strsql)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            DELETE_UOM = False
        End Try
    End Function

    Public Function GET_CATEGORY(Optional ByVal pi_strID As String = "", _
                                     Optional ByVal pi_strCariID As String = "", _
                                     Optional ByVal pi_strCariName As String = "", _
                                     Optional ByVal pi_strCariIDAndName As String = "") As DataSet
        Dim l_strsql As String = ""
        Dim l_strWhereSQL As String = ""
        Try
            ' Blank or all-space arguments are skipped by Trim, but a used argument goes into the
            ' SQL untrimmed.
            If Trim(pi_strID) <> "" Then
                l_strWhereSQL = l_strWhereSQL & IIf(l_strWhereSQL = "", "", " AND ") & "CategoryId" & "=" & pc_StrToSQL(pi_strID)
            End If
            If Trim(pi_strCariID) <> "" Then
                ' Each non-blank filter narrows the result with AND. For example, pi_strID "A1"
                ' plus pi_strCariName "foo" gives CategoryId = A1 AND CategoryName LIKE %foo%,
                ' each value passed through pc_StrToSQL.
                l_strWhereSQL = l_strWhereSQL & IIf(l_strWhereSQL = "", "", " AND ") & "CategoryId" & " LIKE " & pc_StrToSQL("%" & pi_strCariID & "%")
            End If
            If Trim(pi_strCariName) <> "" Then
                l_strWhereSQL = l_strWhereSQL & IIf(l_strWhereSQL = "", "", " AND ") & "CategoryName" & " LIKE " & pc_StrToSQL("%" & pi_strCariName & "%")
            End If
            If Trim(pi_strCariIDAndName) <> "" Then
                ' The parentheses keep this OR inside the AND chain, so a combined search cannot
                ' widen the other filters.
                l_strWhereSQL = l_strWhereSQL & IIf(l_strWhereSQL = "", "", " AND ") & "(" & _
                                                "CategoryId" & " LIKE " & pc_StrToSQL("%" & pi_strCariIDAndName & "%") & " OR " & _
                                                "CategoryName" & " LIKE " & pc_StrToSQL("%" & pi_strCariIDAndName & "%") & ")"
            End If

            ' With no filters there is no WHERE, and the whole table is returned.
            l_strsql = _
                "SELECT * FROM M_BranchCategory" _
                 & IIf(l_strWhereSQL = "", "", " WHERE " & l_strWhereSQL)
            GET_CATEGORY = da_GetDS(l_strsql)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ' Callers must check for Nothing before using the result.
            GET_CATEGORY = Nothing
        End Try
    End Function

    Public Function GET_ZONE_BRANCH(Optional ByVal pi_strIDZone As String = "", _
                             Optional ByVal pi_blnViewHasZoneOnly As Boolean = False, _
                             Optional ByVal pi_strIDBranch As String = "") As DataSet
        Dim l_strsql As String = ""
        Dim l_strsql1 As String
        Dim l_strWhereSQL1 As String = ""
        Dim l_strWhereSQL As String = ""
        Try
            If Trim(pi_strIDZone) <> "" Then
                l_strWhereSQL = l_strWhereSQL & IIf(l_strWhereSQL = "", "", " AND ") & "a." & "ZoneID" & "=" & pc_StrToSQL(pi_strIDZone)
            End If
            If Trim(pi_strIDBranch) <> "" Then
                l_strWhereSQL = l_strWhereSQL & IIf(l_strWhereSQL = "", "", " AND ") & "a." & "BranchId" & "=" & pc_StrToSQL(pi_strIDBranch)
            End If

            ' This inner query lists each branch linked in M_BranchZone with STS 1. The zone and
            ' branch filters apply only here. LEFT JOIN keeps link rows that have no matching
            ' branch or zone, with nulls.
            l_strsql1 = "SELECT DISTINCT b.BranchId, b.BranchName, 1 AS STS, d.ZoneID, d.ZoneName " & _
                        "FROM M_BranchZone a " & _
                        "LEFT JOIN M_Branch b ON a.BranchId=b.BranchId " & _
                        "LEFT JOIN M_Zone d ON a.ZoneID=d.ZoneID" _
                        & IIf(l_strWhereSQL = "", "", " WHERE " & l_strWhereSQL)

            ' l_strWhereSQL1 always starts empty, so this always yields just "a.Active= 1" on
            ' M_Branch.
            l_strWhereSQL1 = l_strWhereSQL1 & IIf(l_strWhereSQL1 = "", "", " AND ") & "a." & "Active" & "= 1"

            ' Every active branch is returned. Branches matched by the inner query get STS 1, and
            ' the others get 0 through COALESCE. For example, with pi_strIDZone Z1, branches in Z1
            ' sort first and all other active branches follow with STS 0. A branch linked to
            ' several zones gives one row per zone.
            l_strsql = _
                "SELECT a.BranchId, a.BranchName, b.ZoneID, b.ZoneName, COALESCE(STS,0) AS STS FROM M_Branch a " & _
                "LEFT JOIN (" & l_strsql1 & ") b ON a." & "BranchId" & "=b." & "BranchId" _
                 & IIf(l_strWhereSQL1 = "", "", " WHERE " & l_strWhereSQL1) & _
                 " ORDER BY STS DESC, a." & "BranchId"

            ' The linked-only view returns the inner query alone, with no Active filter and no
            ' ORDER BY.
            If pi_blnViewHasZoneOnly Then
                GET_ZONE_BRANCH = da_GetDS(l_strsql1)
            Else
                GET_ZONE_BRANCH = da_GetDS(l_strsql)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_ZONE_BRANCH = Nothing
        End Try
    End Function

    Public Function GET_ZONE_ITEM(Optional ByVal pi_strIDZone As String = "", _
                             Optional ByVal pi_blnViewHasZoneOnly As Boolean = False, _
                             Optional ByVal pi_strItemID As String = "", _
                             Optional ByVal pi_blnViewAllZone As Boolean = False) As DataSet
        Dim l_strsql As String = ""
        Dim l_strsql1 As String
        Dim l_strWhereSQL1 As String = ""
        Dim l_strWhereSQL As String = ""
        Try
            If Trim(pi_strIDZone) <> "" Then
                l_strWhereSQL = l_strWhereSQL & IIf(l_strWhereSQL = "", "", " AND ") & "a." & "ZoneID" & "=" & pc_StrToSQL(pi_strIDZone)
            End If
            If Trim(pi_strItemID) <> "" Then
                l_strWhereSQL = l_strWhereSQL & IIf(l_strWhereSQL = "", "", " AND ") & "a." & "ItemId" & "=" & pc_StrToSQL(pi_strItemID)
            End If
            ' The IS NULL conditions on both link columns are added only for the all-zone view
            ' with neither a zone nor an item given.
            If pi_blnViewAllZone And Trim(pi_strIDZone) = "" And Trim(pi_strItemID) = "" Then
                l_strWhereSQL = l_strWhereSQL & IIf(l_strWhereSQL = "", "", " AND ") & "a." & "ZoneID" & " IS NULL"
                l_strWhereSQL = l_strWhereSQL & IIf(l_strWhereSQL = "", "", " AND ") & "a." & "ItemId" & " IS NULL"
            End If
            ' These Active filters are always appended, so the inner query always has a WHERE
            ' clause.
            l_strWhereSQL = l_strWhereSQL & IIf(l_strWhereSQL = "", "", " AND ") & "d." & "Active" & " = 1"
            l_strWhereSQL = l_strWhereSQL & IIf(l_strWhereSQL = "", "", " AND ") & "b." & "Active" & "= 1"

            ' Inner JOINs drop link rows whose item or zone is missing or inactive. SellingPrice
            ' here comes from the link row.
            l_strsql1 = "SELECT DISTINCT b.ItemId, b.ItemName, d.ZoneID, d.ZoneName, b.BaseUOM, a.SellingPrice, 1 AS STS " & _
                        " FROM I_ItemZone a " & _
                        "JOIN I_Item b ON a.ItemId=b.ItemId " & _
                        "JOIN M_Zone d ON a.ZoneID=d.ZoneID" _
                         & IIf(l_strWhereSQL = "", "", " WHERE " & l_strWhereSQL)

            ' pi_blnViewAllZone takes precedence, so pi_blnViewHasZoneOnly has effect only when
            ' the all-zone flag is False.
            If pi_blnViewHasZoneOnly And Not pi_blnViewAllZone Then
                GET_ZONE_ITEM = da_GetDS(l_strsql1 & " ORDER BY b.ItemId, d.ZoneID")
                Exit Function
            ElseIf pi_blnViewAllZone Then
                l_strWhereSQL1 = l_strWhereSQL1 & IIf(l_strWhereSQL1 = "", "", " AND ") & "a." & "Active" & " = 1"
                ' Lists every active zone, with zones that have a matching item link first (STS
                ' 1), then the rest with STS 0.
                l_strsql = _
                "SELECT b.ItemId, b.ItemName, a.ZoneID, a.ZoneName, b.BaseUOM, b.SellingPrice, COALESCE(STS,0) AS STS FROM M_Zone a " & _
                "LEFT JOIN (" & l_strsql1 & ") b ON a." & "ZoneID" & "=b." & "ZoneID" _
                 & IIf(l_strWhereSQL1 = "", "", " WHERE " & l_strWhereSQL1) & _
                 " ORDER BY STS DESC, a." & "ZoneID"
                GET_ZONE_ITEM = da_GetDS(l_strsql)
                Exit Function
            Else
                l_strWhereSQL1 = l_strWhereSQL1 & IIf(l_strWhereSQL1 = "", "", " AND ") & "a." & "Active" & "= 1"
                ' The default view: every active item, with zoned items (STS 1) sorted before
                ' unzoned ones.
                l_strsql = _
                "SELECT a.ItemId, a.ItemName, b.ZoneID, b.ZoneName, a.BaseUOM, b.SellingPrice, COALESCE(STS,0) AS STS FROM I_Item a " & _
                "LEFT JOIN (" & l_strsql1 & ") b ON a." & "ItemId" & "=b." & "ItemId" _
                 & IIf(l_strWhereSQL1 = "", "", " WHERE " & l_strWhereSQL1) & _
                " ORDER BY STS DESC, a." & "ItemId"
            End If

            ' Only the default branch reaches this line. The other two paths return early with
            ' Exit Function.
            GET_ZONE_ITEM = da_GetDS(l_strsql)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_ZONE_ITEM = Nothing
        End Try
    End Function

End Class

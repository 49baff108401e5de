' Looks up branches in M_Branch and returns them as a DataSet from da_GetDS. Both functions build
' a WHERE clause by appending one condition for each non-blank or True argument, joining the
' conditions with AND and passing each value through pc_StrToSQL. Results are sorted by branch
' name. GET_BRANCH00 joins the zone, grouping, detail, subregion and region tables so it can
' filter on them, while GET_BRANCH1 joins only subregion and region. GET_BRANCH00's force-local
' option calls GET_BRANCH1 to read the configured branch's type. On any exception both show a
' message box and return Nothing, so callers must check for Nothing.
Partial Public Class clsMaster
    ''' <summary>
    ''' Every argument is optional. Blank or whitespace-only strings and False flags add no
    ''' condition, so a call with no arguments returns every branch with its joined columns.
    ''' </summary>
    Function GET_BRANCH00(Optional ByVal pi_strID As String = "", Optional ByVal pi_strStsActive As String = "",
                        Optional ByVal pi_strCariType As String = "", Optional ByVal pi_strCariID As String = "",
                        Optional ByVal pi_strCariName As String = "", Optional ByVal pi_strCariIDAndName As String = "",
                          Optional ByVal pi_blnNoZone As Boolean = False, Optional ByVal pi_blnNoBranchGrp As Boolean = False,
                          Optional ByVal pi_blnNoWarehouse As Boolean = False, Optional ByVal pi_strZone As String = "",
                          Optional ByVal pi_strBranchGrp As String = "", Optional ByVal pi_strRegion As String = "", Optional ByVal pi_strSubRegion As String = "", Optional ByVal pi_blnForceLocal As Boolean = False, Optional ByVal pi_strWarehouseID As String = "") As DataSet
        Dim StrSQL As String = ""
        Dim STRFILTER As String = ""
        Dim myDRTMP As DataSet
        Try
            ' The configured branch is fetched first. The result is narrowed to that branch only
            ' if it exists and its type is STORE or WAREHOUSE; otherwise force-local adds nothing.
            If pi_blnForceLocal = True Then
                myDRTMP = GET_BRANCH1(My.Settings.BranchID)
                If myDRTMP.Tables(0).Rows.Count > 0 Then
                    If myDRTMP.Tables(0).Rows(0).Item("BranchType") = "STORE" Or myDRTMP.Tables(0).Rows(0).Item("BranchType") = "WAREHOUSE" Then
                        ' The IIf puts " AND " in front only when STRFILTER already holds a
                        ' condition. For example, an ID of B01 followed by zone Z1 gives
                        ' a.BranchId=(B01 via pc_StrToSQL) AND a.ZoneID=(Z1 via pc_StrToSQL).
                        STRFILTER = STRFILTER & IIf(STRFILTER = "", "", " AND ") & "a." & "BranchId" & "=" & pc_StrToSQL(My.Settings.BranchID)
                    End If
                End If
            End If
            If Not Trim(pi_strID) = "" Then
                STRFILTER = STRFILTER & IIf(STRFILTER = "", "", " AND ") & "a." & "BranchId" & "=" & pc_StrToSQL(pi_strID)
            End If

            If Not Trim(pi_strZone) = "" Then
                STRFILTER = STRFILTER & IIf(STRFILTER = "", "", " AND ") & " a." & "ZoneID" & "=" & pc_StrToSQL(pi_strZone)
            End If

            If Not Trim(pi_strStsActive) = "" Then
                STRFILTER = STRFILTER & IIf(STRFILTER = "", "", " AND ") & " a." & "Active" & "=" & pc_StrToSQL(pi_strStsActive)
            End If

            If Not Trim(pi_strCariType) = "" Then
                ' The search arguments match substrings: the text is wrapped in % wildcards before
                ' pc_StrToSQL, so ST matches any type containing ST anywhere.
                STRFILTER = STRFILTER & IIf(STRFILTER = "", "", " AND ") & "a." & "BranchType" & " LIKE " & pc_StrToSQL("%" & pi_strCariType & "%")
            End If

            If Not Trim(pi_strCariID) = "" Then
                STRFILTER = STRFILTER & IIf(STRFILTER = "", "", " AND ") & "a." & "BranchId" & " LIKE " & pc_StrToSQL("%" & pi_strCariID & "%")
            End If

            If Not Trim(pi_strCariName) = "" Then
                STRFILTER = STRFILTER & IIf(STRFILTER = "", "", " AND ") & "a." & "BranchName" & " LIKE " & pc_StrToSQL("%" & pi_strCariName & "%")
            End If

            If Not Trim(pi_strCariIDAndName) = "" Then
                ' The brackets keep the OR as a single term inside the AND chain; without them,
                ' the other conditions would bind only to one side of the OR.
                STRFILTER = STRFILTER & IIf(STRFILTER = "", "", " AND ") & "(a." & "BranchId" & " LIKE " & pc_StrToSQL("%" & pi_strCariIDAndName & "%") & " OR a." & "BranchName" & " LIKE " & pc_StrToSQL("%" & pi_strCariIDAndName & "%") & ")"
            End If

            If pi_blnNoZone = True Then
                ' Accepts both NULL and empty zone IDs, so both count as having no zone.
                STRFILTER = STRFILTER & IIf(STRFILTER = "", "", " AND ") & "(a." & "ZoneID" & " IS NULL OR a." & "ZoneID" & "= '')"
            End If

            If pi_blnNoBranchGrp = True Then
                ' c comes from a left join, so the NULL test also catches branches that have no
                ' grouping row at all.
                STRFILTER = STRFILTER & IIf(STRFILTER = "", "", " AND ") & "(c." & "BranchGroupID" & " IS NULL OR c." & "BranchGroupID" & "= '')"
            End If

            If pi_blnNoWarehouse = True Then
                ' As with grouping, a branch with no M_BranchDetail row has a NULL d column and
                ' passes this test.
                STRFILTER = STRFILTER & IIf(STRFILTER = "", "", " AND ") & "(d." & "BranchWarehouseID" & " IS NULL OR d." & "BranchWarehouseID" & "= '')"
            End If

            ' This test trims, so an ID of only spaces adds no filter.
            If Not Trim(pi_strWarehouseID) = "" Then
                ' Keeps only branches whose detail row points to this warehouse.
                STRFILTER = STRFILTER & IIf(STRFILTER = "", "", " AND ") & "(d." & "BranchWarehouseID" & " = " & pc_StrToSQL(pi_strWarehouseID) & ")"
            End If

            If Not Trim(pi_strBranchGrp) = "" Then
                STRFILTER = STRFILTER & IIf(STRFILTER = "", "", " AND ") & "c." & "BranchGroupID" & "=" & pc_StrToSQL(pi_strBranchGrp)
            End If

            If Not Trim(pi_strRegion) = "" Then
                ' The region is reached through the subregion join. When this filter is set, it
                ' excludes branches whose subregion is missing or has no region.
                STRFILTER = STRFILTER & IIf(STRFILTER = "", "", " AND ") & "f." & "RegionID" & "=" & pc_StrToSQL(pi_strRegion)
            End If

            If Not Trim(pi_strSubRegion) = "" Then
                STRFILTER = STRFILTER & IIf(STRFILTER = "", "", " AND ") & "a." & "SubRegionID" & "=" & pc_StrToSQL(pi_strSubRegion)
            End If

            ' WHERE is added only if at least one condition was built. The grouping and detail
            ' joins can return a branch once for each matching row in those tables.
            StrSQL = "SELECT a.*, b.ZoneName, c.BranchGroupID, d.BranchWarehouseID, d.BranchWarehouseID, a.SubRegionID, f.RegionID FROM M_Branch a" &
                    " LEFT JOIN M_Zone b ON a.ZoneID=b.ZoneID" &
                    " LEFT JOIN M_BranchGrouping c ON a.BranchId=c.BranchID" &
                    " LEFT JOIN M_BranchDetail d ON a.BranchId=d.BranchStoreID" &
                    " LEFT JOIN M_SubRegion e ON a.SubRegionID=e.SubRegionID" &
                    " LEFT JOIN M_Region f ON e.RegionID=f.RegionID" &
                    IIf(STRFILTER = "", "", " WHERE " & STRFILTER) & " ORDER BY a." & "BranchName"
            Return da_GetDS(StrSQL)

        Catch ex As Exception
            ' Failures anywhere in the try block, including in the force-local lookup, are shown
            ' to the user and turned into Nothing instead of being rethrown.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Uses the same filter-building scheme as GET_BRANCH00 but without the zone, grouping or
    ''' warehouse joins. Only branch, region and subregion conditions are possible here.
    ''' </summary>
    Function GET_BRANCH1(Optional ByVal pi_strID As String = "", Optional ByVal pi_strStsActive As String = "",
                        Optional ByVal pi_strCariType As String = "", Optional ByVal pi_strCariID As String = "",
                        Optional ByVal pi_strCariName As String = "", Optional ByVal pi_strCariIDAndName As String = "", Optional ByVal pi_strRegion As String = "", Optional ByVal pi_strSubRegion As String = "", Optional ByVal pi_blnForceLocal As Boolean = False) As DataSet
        Dim StrSQL As String = ""
        Dim STRFILTER As String = ""
        Dim myDRTMP As DataSet

        Try
            If pi_blnForceLocal = True Then
                ' The recursive call passes only the ID, which leaves pi_blnForceLocal False, so
                ' the recursion goes only one level deep.
                myDRTMP = GET_BRANCH1(My.Settings.BranchID)
                If myDRTMP.Tables(0).Rows.Count > 0 Then
                    If myDRTMP.Tables(0).Rows(0).Item("BranchType") = "STORE" Or myDRTMP.Tables(0).Rows(0).Item("BranchType") = "WAREHOUSE" Then
                        STRFILTER = STRFILTER & IIf(STRFILTER = "", "", " AND ") & "a." & "BranchId" & "=" & pc_StrToSQL(My.Settings.BranchID)
                    End If
                End If
            End If

            If Not Trim(pi_strID) = "" Then
                STRFILTER = STRFILTER & IIf(STRFILTER = "", "", " AND ") & "a." & "BranchId" & "=" & pc_StrToSQL(pi_strID)
            End If

            If Not Trim(pi_strStsActive) = "" Then
                STRFILTER = STRFILTER & IIf(STRFILTER = "", "", " AND ") & " a." & "Active" & "=" & pc_StrToSQL(pi_strStsActive)
            End If

            If Not Trim(pi_strCariType) = "" Then
                STRFILTER = STRFILTER & IIf(STRFILTER = "", "", " AND ") & "a." & "BranchType" & " LIKE " & pc_StrToSQL("%" & pi_strCariType & "%")
            End If

            If Not Trim(pi_strCariID) = "" Then
                STRFILTER = STRFILTER & IIf(STRFILTER = "", "", " AND ") & "a." & "BranchId" & " LIKE " & pc_StrToSQL("%" & pi_strCariID & "%")
            End If

            If Not Trim(pi_strCariName) = "" Then
                STRFILTER = STRFILTER & IIf(STRFILTER = "", "", " AND ") & "a." & "BranchName" & " LIKE " & pc_StrToSQL("%" & pi_strCariName & "%")
            End If

            If Not Trim(pi_strCariIDAndName) = "" Then
                STRFILTER = STRFILTER & IIf(STRFILTER = "", "", " AND ") & "(a." & "BranchId" & " LIKE " & pc_StrToSQL("%" & pi_strCariIDAndName & "%") & " OR a." & "BranchName" & " LIKE " & pc_StrToSQL("%" & pi_strCariIDAndName & "%") & ")"
            End If

            ' f is reached through e, so a region filter drops branches with no subregion.
            If Not Trim(pi_strRegion) = "" Then
                STRFILTER = STRFILTER & IIf(STRFILTER = "", "", " AND ") & "f." & "RegionID" & "=" & pc_StrToSQL(pi_strRegion)
            End If

            If Not Trim(pi_strSubRegion) = "" Then
                STRFILTER = STRFILTER & IIf(STRFILTER = "", "", " AND ") & "a." & "SubRegionID" & "=" & pc_StrToSQL(pi_strSubRegion)
            End If

            ' With no joins that fan out, each branch appears at most once in this result.
            StrSQL = "SELECT a.*, a.SubRegionID, f.RegionID FROM M_Branch a" &
                     " LEFT JOIN M_SubRegion e ON a.SubRegionID=e.SubRegionID" &
                     " LEFT JOIN M_Region f ON e.RegionID=f.RegionID" &
                     IIf(STRFILTER = "", "", " WHERE " & STRFILTER) & " ORDER BY a." & "BranchName"
            Return da_GetDS(StrSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function
End Class

Imports System.Data.SqlClient
Imports Newtonsoft.Json.Linq
Partial Public Class clsMaster
    ''' <summary>
    ''' The category is deleted only when no I_Item row refers to it. The lookup runs first, and any
    ''' matching item makes the method return False before the DELETE is built. Otherwise the result
    ''' is whatever da_ExecSQL reports.
    ''' </summary>
    Public Function DELETE_ITEMCATEGORY(ByVal pi_strID As String) As Boolean
        Dim ls_sql As String = ""
        Dim ds_temp As DataSet
        Try
            ls_sql = "SELECT * FROM I_Item WHERE CategoryId=" & pc_StrToSQL(pi_strID)
            ds_temp = da_GetDS(ls_sql)
            ' Even one referencing item blocks the delete. A blocked delete returns the same False
            ' as a failed statement or a caught exception, so callers cannot tell these cases
            ' apart from the return value alone.
            If ds_temp.Tables(0).Rows.Count > 0 Then
                ds_temp = Nothing
                Return False
            End If
            ds_temp = Nothing
            ' This is reached only when the reference check found zero items for this CategoryID.
            ls_sql = "DELETE FROM I_ItemCategory WHERE CategoryID=" & pc_StrToSQL(pi_strID)
            Return da_ExecSQL(ls_sql)
        Catch ex As Exception
            ' Errors are shown to the user in a message box and turned into False here, not
            ' rethrown. Every method below handles errors the same way.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try

    End Function
    '======================================================================================================
    ' End of M_ItemCategory Function
    '======================================================================================================
    '======================================================================================================
    ' Begin of M_Region Function
    '======================================================================================================
    Public Function GET_REGION(Optional ByVal pi_strRegionID As String = "", Optional ByVal pi_strCariRegionID As String = "", Optional ByVal pi_strCariRegionName As String = "", Optional ByVal pi_strCariRegionIDAndName As String = "") As DataSet
        Dim ls_sql As String = ""
        Dim strWhere As String = ""
        Dim ds_temp As DataSet
        Try
            ' Each non-blank argument adds one condition. The IIf puts " AND " in front only when
            ' strWhere already holds a condition, so all given filters must match together. For
            ' example, pi_strRegionID "R1" plus pi_strCariRegionName "Nor" gives "RegionID=" &
            ' pc_StrToSQL("R1") & " AND RegionName LIKE " & pc_StrToSQL("%Nor%").
            If Trim(pi_strRegionID) <> "" Then
                strWhere += IIf(strWhere = "", "", " AND ") & "RegionID" & "=" & pc_StrToSQL(pi_strRegionID)
            End If
            ' The blank test trims, so an argument of only spaces counts as absent. A non-blank
            ' argument goes into the pattern untrimmed, wrapped in % on both sides, so it matches
            ' anywhere inside RegionID.
            If Trim(pi_strCariRegionID) <> "" Then
                strWhere += IIf(strWhere = "", "", " AND ") & "RegionID" & " LIKE " & pc_StrToSQL("%" & pi_strCariRegionID & "%")
            End If
            If Trim(pi_strCariRegionName) <> "" Then
                strWhere += IIf(strWhere = "", "", " AND ") & "RegionName" & " LIKE " & pc_StrToSQL("%" & pi_strCariRegionName & "%")
            End If
            ' This one search text matches if it appears in either RegionID or RegionName. The
            ' parentheses keep the OR from mixing with the AND conditions added before it.
            If Trim(pi_strCariRegionIDAndName) <> "" Then
                strWhere += IIf(strWhere = "", "", " AND ") & "(" & "RegionID" & " LIKE " & pc_StrToSQL("%" & pi_strCariRegionIDAndName & "%") & " OR " & "RegionName" & " LIKE " & pc_StrToSQL("%" & pi_strCariRegionIDAndName & "%") & ")"
            End If
            ' With no filters, no WHERE clause is added and every M_Region row is returned, in no
            ' stated order.
            ls_sql = "SELECT * FROM M_Region" & IIf(strWhere = "", "", " WHERE " & strWhere)
            ds_temp = da_GetDS(ls_sql)
            Return ds_temp
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ' Nothing, not an empty DataSet, signals failure, so callers must check for it before
            ' reading Tables(0).
            Return Nothing
        End Try
    End Function

    Public Function INSERT_REGION(ByVal pi_dsData As DataSet) As Boolean
        Dim ls_sql As String = ""
        Try
            ' Only the first table of the DataSet is read. Each of its rows becomes one INSERT
            ' statement. modPublic.SQL_DELI goes only between statements, never before the first,
            ' because ls_sql starts empty. Two rows give INSERT(row 0) & SQL_DELI & INSERT(row 1),
            ' sent to da_ExecSQL in a single call.
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        ' Each row must have RegionID, RegionName, EntryUser and EntryDate
                        ' columns. A missing column makes Item throw, and the Catch below then
                        ' returns False.
                        ls_sql += IIf(ls_sql = "", "", modPublic.SQL_DELI) & " INSERT INTO " & "M_Region" _
                                & "(" & "RegionID" _
                                & ", " & "RegionName" _
                               & ", " & "EntryUser" _
                               & ", " & "EntryDate" _
                               & ") VALUES (" _
                               & pc_StrToSQL(.Rows(i).Item("RegionID")) _
                               & ", " & pc_StrToSQL(.Rows(i).Item("RegionName")) _
                               & ", " & pc_StrToSQL(.Rows(i).Item("EntryUser")) _
                               & ", " & pc_StrToSQL(.Rows(i).Item("EntryDate")) _
                               & ")"
                    Next
                End If
            End With
            ' One Boolean covers the whole batch, so the result does not show which row's
            ' statement was affected.
            Return da_ExecSQL(ls_sql)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Public Function UPDATE_REGION(ByVal pi_dsData As DataSet) As Boolean
        Dim ls_sql As String = ""
        Try
            ' Only row 0 is used; any further rows in the table are ignored. RegionID only selects
            ' the record in the WHERE clause and is never changed. RegionName, UpdateUser and
            ' UpdateDate are overwritten.
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    ls_sql = "UPDATE M_Region SET " _
                           & "RegionName" & "=" & pc_StrToSQL(.Rows(0).Item("RegionName")) _
                           & ", " & "UpdateUser" & "=" & pc_StrToSQL(.Rows(0).Item("UpdateUser")) _
                           & ", " & "UpdateDate" & "=" & pc_StrToSQL(.Rows(0).Item("UpdateDate")) _
                           & " WHERE RegionID" & "=" & pc_StrToSQL(.Rows(0).Item("RegionID"))
                End If
            End With
            Return da_ExecSQL(ls_sql)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Public Function DELETE_REGION(ByVal pi_strID As String) As Boolean
        Dim ls_sql As String = ""
        Dim ds_temp As DataSet
        Try
            ' A region is kept while any M_SubRegion row still points at it, and False is
            ' returned. Its subregions have to be deleted first with DELETE_SUBREGION.
            ls_sql = "SELECT * FROM M_SubRegion WHERE RegionID=" & pc_StrToSQL(pi_strID)
            ds_temp = da_GetDS(ls_sql)
            If ds_temp.Tables(0).Rows.Count > 0 Then
                ds_temp = Nothing
                Return False
            End If
            ds_temp = Nothing
            ls_sql = "DELETE FROM M_Region WHERE RegionID=" & pc_StrToSQL(pi_strID)
            Return da_ExecSQL(ls_sql)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function
    '======================================================================================================
    ' End of M_Region Function
    '======================================================================================================
    '======================================================================================================
    ' Begin of M_SubRegion Function
    '======================================================================================================
    Public Function GET_SUBREGION(Optional ByVal pi_strSubRegionID As String = "", Optional ByVal pi_strCariSubRegionID As String = "", Optional ByVal pi_strCariSubRegionName As String = "", Optional ByVal pi_strCariSubRegionIDAndName As String = "", Optional ByVal pi_strRegionID As String = "") As DataSet
        Dim ls_sql As String = ""
        Dim strWhere As String = ""
        Dim ds_temp As DataSet
        Try
            ' Columns carry the alias "a." because the query joins M_Region as b. Both tables have
            ' RegionID, so an unqualified RegionID would be ambiguous to the database.
            If Trim(pi_strSubRegionID) <> "" Then
                strWhere += IIf(strWhere = "", "", " AND ") & "a." & "SubRegionID" & "=" & pc_StrToSQL(pi_strSubRegionID)
            End If
            ' This is an exact match that limits the result to the subregions of one region. It
            ' can be combined with the text searches below.
            If Trim(pi_strRegionID) <> "" Then
                strWhere += IIf(strWhere = "", "", " AND ") & "a." & "RegionID" & "=" & pc_StrToSQL(pi_strRegionID)
            End If
            If Trim(pi_strCariSubRegionID) <> "" Then
                strWhere += IIf(strWhere = "", "", " AND ") & "a." & "SubRegionID" & " LIKE " & pc_StrToSQL("%" & pi_strCariSubRegionID & "%")
            End If
            If Trim(pi_strCariSubRegionName) <> "" Then
                strWhere += IIf(strWhere = "", "", " AND ") & "a." & "SubRegionName" & " LIKE " & pc_StrToSQL("%" & pi_strCariSubRegionName & "%")
            End If
            ' As in GET_REGION, this single search text matches either SubRegionID or
            ' SubRegionName. The parentheses keep the OR contained.
            If Trim(pi_strCariSubRegionIDAndName) <> "" Then
                strWhere += IIf(strWhere = "", "", " AND ") & "(" & "a." & "SubRegionID" & " LIKE " & pc_StrToSQL("%" & pi_strCariSubRegionIDAndName & "%") & " OR " & "a." & "SubRegionName" & " LIKE " & pc_StrToSQL("%" & pi_strCariSubRegionIDAndName & "%") & ")"
            End If
            ' The LEFT JOIN keeps subregions whose RegionID matches no M_Region row; their
            ' RegionName comes back null. Rows are ordered by b.RegionName so each region's
            ' subregions appear grouped together.
            ls_sql = "SELECT a.*,b.RegionName FROM M_SubRegion a LEFT JOIN M_Region b ON a.RegionID= b.RegionID" & IIf(strWhere = "", "", " WHERE " & strWhere) & " ORDER BY b." & "RegionName"
            ds_temp = da_GetDS(ls_sql)
            Return ds_temp
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ' Nothing means the query failed, which is different from an empty table of no
            ' matches.
            Return Nothing
        End Try
    End Function

    Public Function INSERT_SUBREGION(ByVal pi_dsData As DataSet) As Boolean
        Dim ls_sql As String = ""
        Try
            ' This builds the same batched form as INSERT_REGION, one INSERT per row joined by
            ' modPublic.SQL_DELI. Each row needs SubRegionID, SubRegionName, RegionID, EntryUser
            ' and EntryDate columns.
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        ' RegionID is inserted as given, with no lookup against M_Region.
                        ls_sql += IIf(ls_sql = "", "", modPublic.SQL_DELI) & " INSERT INTO " & "M_SubRegion" _
                                & "(" & "SubRegionID" _
                                & ", " & "SubRegionName" _
                               & ", " & "RegionID" _
                               & ", " & "EntryUser" _
                               & ", " & "EntryDate" _
                               & ") VALUES (" _
                               & pc_StrToSQL(.Rows(i).Item("SubRegionID")) _
                               & ", " & pc_StrToSQL(.Rows(i).Item("SubRegionName")) _
                               & ", " & pc_StrToSQL(.Rows(i).Item("RegionID")) _
                               & ", " & pc_StrToSQL(.Rows(i).Item("EntryUser")) _
                               & ", " & pc_StrToSQL(.Rows(i).Item("EntryDate")) _
                               & ")"
                    Next
                End If
            End With
            Return da_ExecSQL(ls_sql)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Public Function UPDATE_SUBREGION(ByVal pi_dsData As DataSet) As Boolean
        Dim ls_sql As String = ""
        Try
            ' Again only row 0 is read. Unlike UPDATE_REGION, this also rewrites RegionID, so an
            ' update can move a subregion under a different region. SubRegionID stays the key in
            ' the WHERE clause.
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    ls_sql = "UPDATE M_SubRegion SET " _
                           & "SubRegionName" & "=" & pc_StrToSQL(.Rows(0).Item("SubRegionName")) _
                           & ", " & "RegionID" & "=" & pc_StrToSQL(.Rows(0).Item("RegionID")) _
                           & ", " & "UpdateUser" & "=" & pc_StrToSQL(.Rows(0).Item("UpdateUser")) _
                           & ", " & "UpdateDate" & "=" & pc_StrToSQL(.Rows(0).Item("UpdateDate")) _
                           & " WHERE SubRegionID" & "=" & pc_StrToSQL(.Rows(0).Item("SubRegionID"))
                End If
            End With
            Return da_ExecSQL(ls_sql)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Public Function DELETE_SUBREGION(ByVal pi_strID As String) As Boolean
        Dim ls_sql As String = ""
        Dim ds_temp As DataSet
        Try
            ' A subregion is kept while any M_Branch row refers to it. Together with DELETE_REGION
            ' this forms a chain: branches must go before their subregion, and subregions before
            ' their region.
            ls_sql = "SELECT * FROM M_Branch WHERE SubRegionID=" & pc_StrToSQL(pi_strID)
            ds_temp = da_GetDS(ls_sql)
            If ds_temp.Tables(0).Rows.Count > 0 Then
                ds_temp = Nothing
                ' This is the same False as for a failed delete or an exception.
                Return False
            End If
            ds_temp = Nothing
            ls_sql = "DELETE FROM M_SubRegion WHERE SubRegionID=" & pc_StrToSQL(pi_strID)
            Return da_ExecSQL(ls_sql)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function
    '======================================================================================================
    ' End of M_SubRegion Function
    '======================================================================================================
    '======================================================================================================
    ' Begin of I_UnitOfMeasure Function
    '======================================================================================================
    Public Function GET_UOM(Optional ByVal pi_strUOM As String = "", Optional ByVal pi_strCariUOM As String = "") As DataSet
        Dim ls_sql As String = ""
        Dim strWhere As String = ""
        Dim ds_temp As DataSet
        Try
            ' An exact UOM and a contained-text search can both be given; they are joined with
            ' AND. With neither, every I_UnitOfMeasure row is returned.
            If Trim(pi_strUOM) <> "" Then
                strWhere += IIf(strWhere = "", "", " AND ") & "UOM" & "=" & pc_StrToSQL(pi_strUOM)
            End If
            If Trim(pi_strCariUOM) <> "" Then
                ' The text is wrapped in % on both sides, so "KG" would match any UOM containing
                ' KG. The blank test trims, but the pattern uses the untrimmed text.
                strWhere += IIf(strWhere = "", "", " AND ") & "UOM" & " LIKE " & pc_StrToSQL("%" & pi_strCariUOM & "%")
            End If
            ls_sql = "SELECT * FROM I_UnitOfMeasure" & IIf(strWhere = "", "", " WHERE " & strWhere)
            ds_temp = da_GetDS(ls_sql)
            Return ds_temp
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ' This returns Nothing on failure, as GET_REGION and GET_SUBREGION do, so callers need
            ' the same check for Nothing.
            Return Nothing
        End Try
    End Function

End Class

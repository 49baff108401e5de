' Saves zone and price-change data by turning DataSet rows into SQL text and handing it to the
' data-access helpers da_ExecSQLArr or da_ExecSQL. UPDATE_ZONE rewrites a zone header and then
' syncs its branch and item links. Links present in the input are updated or inserted, after
' checking a snapshot of the current table, and links missing from the input are deleted.
' UPDATE_PRICE rewrites a price-change header and replaces all of its detail lines. DELETE_ZONE
' removes a zone together with its item and branch links. Every method shows errors in a message
' box and returns False instead of rethrowing.
Imports System.Data.SqlClient
Imports Excel = Microsoft.Office.Interop.Excel
Imports ADODB
Imports Newtonsoft.Json
Imports System.Dynamic
Partial Public Class clsMaster


#Region "ZONE"


    ''' <summary>
    ''' Builds an array of SQL batches rather than one string, so that large link lists are split
    ''' across several elements. The whole array goes to da_ExecSQLArr in one call, and its result
    ''' is the return value.
    ''' </summary>
    Public Function UPDATE_ZONE(ByVal pi_dsData As DataSet, ByVal pi_dsDataBranchZone As DataSet, ByVal pi_dsDataItemZone As DataSet) As Boolean
        Dim strSQL() As String
        Dim dsData As DataSet
        Dim lngIdx As Long
        Dim lngEx As Long
        Dim strBranchId As String = ""
        Dim strItemId As String = ""
        Dim strSQLCmd As String
        Dim blnReturn As Boolean
        Dim drExist() As DataRow
        Dim intCtr As Integer, intCtr1 As Integer

        Try
            lngIdx = 0
            ' lngEx counts link rows across both loops, starting at 1, and decides when a new
            ' array element is opened. lngIdx is the element currently being filled.
            lngEx = 1

            ReDim Preserve strSQL(lngIdx)

            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    strSQL(lngIdx) = "UPDATE M_Zone SET " & _
                                    "ZoneName=" & pc_StrToSQL(.Rows(0).Item("ZoneName")) & ", " & _
                                    "UpdateUser=" & pc_StrToSQL(.Rows(0).Item("UpdateUser")) & ", " & _
                                    "UpdateDate=" & pc_StrToSQL(.Rows(0).Item("UpdateDate")) & ", " & _
                                    "Active=" & pc_StrToSQL(.Rows(0).Item("Active")) & " " & _
                                    "WHERE ZoneID=" & pc_StrToSQL(.Rows(0).Item("ZoneID"))

                    ' In the same first element, after the zone update, every M_Branch row that
                    ' points at this zone gets its ZoneID set to an empty string. SQL_DELI is
                    ' always inserted here because the element already holds the zone update.
                    strSQL(lngIdx) = strSQL(lngIdx) & IIf(strSQL(lngIdx) = "", "", SQL_DELI) & _
                                                        "UPDATE " & "M_Branch" & " SET " & _
                                                        "ZoneID" & "= ''" & " " & _
                                                        "WHERE " & _
                                                        "ZoneID" & "=" & pc_StrToSQL(.Rows(0).Item("ZoneID"))
                End If
            End With

            lngIdx = lngIdx + 1
            ReDim Preserve strSQL(lngIdx)

            strSQLCmd = "SELECT * FROM M_BranchZone"
            ' The current M_BranchZone table is loaded once and used only to pick UPDATE or
            ' INSERT. It is not refreshed while statements are built, so two input rows with the
            ' same BranchId and ZoneID both take the same branch.
            dsData = da_GetDS(strSQLCmd)
            With pi_dsDataBranchZone.Tables(0)
                If .Rows.Count > 0 Then
                    For intCtr = 0 To .Rows.Count - 1
                        ' The check runs before each row is added. Element 1 therefore holds the
                        ' rows with lngEx 1 to 99, and a new element starts at 100, 200 and so on.
                        ' With 250 branch rows the elements are 1 (99 rows), 2 (100 rows) and 3
                        ' (51 rows), and lngEx ends at 251.
                        If lngEx Mod 100 = 0 Then
                            lngIdx = lngIdx + 1
                            ReDim Preserve strSQL(lngIdx)
                        End If

                        ' The key is the pair BranchId plus ZoneID taken from the input row
                        ' itself, not the header's ZoneID.
                        drExist = dsData.Tables(0).Select("BranchId=" & pc_StrToSQL(.Rows(intCtr).Item("BranchId")) & " AND ZoneID=" & pc_StrToSQL(.Rows(intCtr).Item("ZoneID")))
                        If drExist.Length > 0 Then
                            strSQL(lngIdx) = strSQL(lngIdx) & IIf(strSQL(lngIdx) = "", "", SQL_DELI) & _
                                                                "UPDATE " & "M_BranchZone" & " SET " & _
                                                                "UpdateUser" & "=" & pc_StrToSQL(.Rows(intCtr).Item("UpdateUser")) & ", " & _
                                                                "UpdateDate" & "=" & pc_StrToSQL(.Rows(intCtr).Item("UpdateDate")) & " " & _
                                                                "WHERE " & "BranchId" & "=" & pc_StrToSQL(.Rows(intCtr).Item("BranchId")) & " AND " & _
                                                                           "ZoneID" & "=" & pc_StrToSQL(.Rows(intCtr).Item("ZoneID"))
                        Else
                            strSQL(lngIdx) = strSQL(lngIdx) & IIf(strSQL(lngIdx) = "", "", SQL_DELI) & _
                                         " INSERT INTO " & "M_BranchZone" & "(" & _
                                             "BranchId" & ", " & _
                                             "ZoneID" & ", " & _
                                             "EntryUser" & ", " & _
                                             "EntryDate" & ") " & _
                                         "VALUES (" & _
                                             pc_StrToSQL(.Rows(intCtr).Item("BranchId")) & ", " & _
                                             pc_StrToSQL(.Rows(intCtr).Item("ZoneID")) & ", " & _
                                             pc_StrToSQL(.Rows(intCtr).Item("EntryUser")) & ", " & _
                                             pc_StrToSQL(.Rows(intCtr).Item("EntryDate")) & ")"
                        End If

                        If strBranchId <> "" Then strBranchId = strBranchId & ","
                        strBranchId &= pc_StrToSQL(.Rows(intCtr).Item("BranchId"))
                        lngEx = lngEx + 1
                    Next
                End If
            End With

            lngIdx = lngIdx + 1
            ReDim Preserve strSQL(lngIdx)
            ' The DELETE gets its own element, after all inserts and updates. It filters on the
            ' header's ZoneID, so the header table must have a row. When no branch rows were
            ' given, the NOT IN clause is left off and every branch link of the zone is deleted.
            strSQL(lngIdx) = "  DELETE" & " FROM M_BranchZone WHERE ZoneID = " & pc_StrToSQL(pi_dsData.Tables(0).Rows(0).Item("ZoneID"))

            If strBranchId <> "" Then
                strSQL(lngIdx) = strSQL(lngIdx) & " AND BranchId NOT IN (" & strBranchId & ")"
            End If

            ' This element starts the item section. A split inside the item loop can still open
            ' another element before this one receives anything, because lngEx keeps counting from
            ' the branch loop. With 250 branch rows, the first split falls at lngEx 300.
            lngIdx = lngIdx + 1
            ReDim Preserve strSQL(lngIdx)

            strSQLCmd = "SELECT * FROM I_ItemZone"
            ' Same snapshot approach as for branches, here keyed on ItemId plus ZoneID in
            ' I_ItemZone.
            dsData = da_GetDS(strSQLCmd)
            With pi_dsDataItemZone.Tables(0)
                If .Rows.Count > 0 Then
                    For intCtr1 = 0 To .Rows.Count - 1
                        If lngEx Mod 100 = 0 Then
                            lngIdx = lngIdx + 1
                            ReDim Preserve strSQL(lngIdx)
                        End If

                        drExist = dsData.Tables(0).Select("ItemId=" & pc_StrToSQL(.Rows(intCtr1).Item("ItemId")) & " AND ZoneID=" & pc_StrToSQL(.Rows(intCtr1).Item("ZoneID")))
                        If drExist.Length > 0 Then
                            ' For existing links, price and the StsSO and StsPO flags are
                            ' overwritten along with the update audit fields. Entry fields are
                            ' written only on insert.
                            strSQL(lngIdx) = strSQL(lngIdx) & IIf(strSQL(lngIdx) = "", "", SQL_DELI) & _
                                                                "UPDATE " & "I_ItemZone" & " SET " & _
                                                                "SellingPrice" & "=" & pc_StrToSQL(.Rows(intCtr1).Item("SellingPrice")) & ", " & _
                                                                "StsSO" & "=" & pc_StrToSQL(.Rows(intCtr1).Item("StsSO")) & ", " & _
                                                                "StsPO" & "=" & pc_StrToSQL(.Rows(intCtr1).Item("StsPO")) & ", " & _
                                                                "UpdateUser" & "=" & pc_StrToSQL(.Rows(intCtr1).Item("UpdateUser")) & ", " & _
                                                                "UpdateDate" & "=" & pc_StrToSQL(.Rows(intCtr1).Item("UpdateDate")) & " " & _
                                                                "WHERE " & "ItemId" & "=" & pc_StrToSQL(.Rows(intCtr1).Item("ItemId")) & " AND " & _
                                                                           "ZoneID" & "=" & pc_StrToSQL(.Rows(intCtr1).Item("ZoneID"))
                        Else
                            strSQL(lngIdx) = strSQL(lngIdx) & IIf(strSQL(lngIdx) = "", "", SQL_DELI) & _
                                         " INSERT INTO " & "I_ItemZone" & "(" & _
                                             "ItemId" & ", " & _
                                             "ZoneID" & ", " & _
                                             "SellingPrice" & ", " & _
                                             "StsSO" & ", " & _
                                             "StsPO" & ", " & _
                                             "EntryUser" & ", " & _
                                             "EntryDate" & ") " & _
                                         "VALUES (" & _
                                             pc_StrToSQL(.Rows(intCtr1).Item("ItemId")) & ", " & _
                                             pc_StrToSQL(.Rows(intCtr1).Item("ZoneID")) & ", " & _
                                             pc_StrToSQL(.Rows(intCtr1).Item("SellingPrice")) & ", " & _
                                             pc_StrToSQL(.Rows(intCtr1).Item("StsSO")) & ", " & _
                                             pc_StrToSQL(.Rows(intCtr1).Item("StsPO")) & ", " & _
                                             pc_StrToSQL(.Rows(intCtr1).Item("EntryUser")) & ", " & _
                                             pc_StrToSQL(.Rows(intCtr1).Item("EntryDate")) & ")"
                        End If

                        ' Like strBranchId, this list is built only from ItemId, because the
                        ' DELETE below already limits rows to the header's zone.
                        If strItemId <> "" Then strItemId = strItemId & ","
                        strItemId &= pc_StrToSQL(.Rows(intCtr1).Item("ItemId"))
                        lngEx = lngEx + 1
                    Next
                End If
            End With

            lngIdx = lngIdx + 1
            ReDim Preserve strSQL(lngIdx)
            strSQL(lngIdx) = "  DELETE" & " FROM I_ItemZone WHERE ZoneID = " & pc_StrToSQL(pi_dsData.Tables(0).Rows(0).Item("ZoneID"))

            If strItemId <> "" Then
                strSQL(lngIdx) = strSQL(lngIdx) & " AND ItemId NOT IN (" & strItemId & ")"
            End If

            ' The array at this point is [zone update plus branch clear, branch upserts..., branch
            ' delete, item upserts..., item delete].
            blnReturn = da_ExecSQLArr(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            blnReturn = False
        End Try

        Return blnReturn
    End Function

    ''' <summary>
    ''' Builds one statement string from a header row and a set of detail rows, and runs it through
    ''' da_ExecSQL.
    ''' </summary>
    Public Function UPDATE_PRICE(pi_dsPrice As DataSet, pi_dsPriceDetail As DataSet) As Boolean
        Dim strSQL As String = ""
        Dim strSQLHeader As String = ""
        Dim strSQLGrid As String = ""
        Dim strPriceChangeNo As String = ""
        Dim blnReturn As Boolean

        Try
            With pi_dsPrice.Tables(0)
                If .Rows.Count > 0 Then
                    ' The trimmed number is used only for the inserted detail rows. The header
                    ' WHERE clause and the DELETE use the untrimmed column value.
                    strPriceChangeNo = Trim(.Rows(0).Item("PriceChangeNo"))

                    strSQLHeader = strSQLHeader & IIf(strSQLHeader = "", "", SQL_DELI) & _
                                                    " UPDATE " & "T_PriceChange" & ""

                    strSQLHeader = strSQLHeader & " SET EffectiveDate = " & pc_StrToSQL(.Rows(0).Item("EffectiveDate")) & ", " & _
                                            "UpdateUser = " & pc_StrToSQL(.Rows(0).Item("UpdateUser")) & ", " & _
                                            "UpdateDate = " & pc_StrToSQL(.Rows(0).Item("UpdateDate")) & ", " & _
                                            "StsPosted = " & pc_StrToSQL(.Rows(0).Item("StsPosted")) & ", " & _
                                            "PostedUser = " & pc_StrToSQL(.Rows(0).Item("PostedUser")) & ", " & _
                                            "PostedDate = " & pc_StrToSQL(.Rows(0).Item("PostedDate")) & " " & _
                                            "WHERE PriceChangeNo = " & pc_StrToSQL(.Rows(0).Item("PriceChangeNo"))
                End If
            End With

            strSQL = strSQLHeader

            ' The DELETE is joined with a leading space, not SQL_DELI. It must come before the
            ' inserts, because otherwise the detail rows just inserted would match its WHERE
            ' clause and be removed. It reads Rows(0) directly, so pi_dsPrice needs a row even
            ' when the header update was skipped.
            strSQL &= " DELETE FROM T_PriceChangeDetail WHERE PriceChangeNo = " & pc_StrToSQL(pi_dsPrice.Tables(0).Rows(0).Item("PriceChangeNo"))

            With pi_dsPriceDetail.Tables(0)
                If .Rows.Count > 0 Then
                    For intRow As Integer = 0 To .Rows.Count - 1
                        ' strSQL is non-empty by this point, so each INSERT is preceded by
                        ' SQL_DELI.
                        strSQL &= IIf(strSQL = "", "", SQL_DELI) & _
                            " INSERT INTO " & "T_PriceChangeDetail" & " ( " & _
                            "PriceChangeNo" & ", " & _
                            "ItemId" & ", " & _
                            "ZoneId" & ", " & _
                            "SellingPrice" & ") " & _
                            "VALUES (" & _
                                pc_StrToSQL(strPriceChangeNo) & ", " & _
                                pc_StrToSQL(.Rows(intRow).Item("ItemId")) & ", " & _
                                pc_StrToSQL(.Rows(intRow).Item("ZoneId")) & ", " & _
                                pc_StrToSQL(.Rows(intRow).Item("SellingPrice")) & ") "
                    Next
                End If
            End With

            blnReturn = da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            blnReturn = False
        End Try

        Return blnReturn
    End Function

    Public Function DELETE_ZONE(ByVal pi_strID As String) As Boolean
        Dim blnReturn As Boolean
        Dim strSQL As String = ""

        Try
            ' Removes the item links and the branch links before the M_Zone row, all in one
            ' string. Unlike UPDATE_ZONE, it leaves M_Branch.ZoneID untouched.
            strSQL = " DELETE" & " FROM I_ItemZone WHERE ZoneID=" & pc_StrToSQL(pi_strID) & SQL_DELI & _
                     "DELETE" & " FROM M_BranchZone WHERE ZoneID=" & pc_StrToSQL(pi_strID) & SQL_DELI & _
                     "DELETE" & " FROM M_Zone WHERE ZoneID=" & pc_StrToSQL(pi_strID)

            blnReturn = da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            blnReturn = False
        End Try

        Return blnReturn
    End Function

#End Region


End Class

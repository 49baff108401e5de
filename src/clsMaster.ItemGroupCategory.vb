' Builds SQL text for item groups, their item links and item categories, then hands it to
' da_ExecSQL for writes or da_GetDS for reads. The write methods build one statement per DataTable
' row and join the statements with SQL_DELI, so a whole operation goes out in one da_ExecSQL call.
' Group data lives in two tables: I_ItemGroup holds the group row and I_ItemGrouping holds its
' item links. Every group write method touches both tables. Each method catches any exception,
' shows its message in a MsgBox, and returns False or Nothing instead of rethrowing.
Imports System
Imports System.Data
Imports System.Data.SqlClient

Partial Public Class clsMaster

#Region "ITEM GROUP"

    ''' <summary>
    ''' Expects Tables(0) of pi_dsData to hold group rows and Tables(0) of pi_dsDataItem to hold
    ''' item links. Group inserts come first in the batch, then link inserts. When both tables are
    ''' empty, strSQL stays empty and that empty string is what reaches da_ExecSQL.
    ''' </summary>
    Public Function INSERT_ITEMGROUP(ByVal pi_dsData As System.Data.DataSet, ByVal pi_dsDataItem As System.Data.DataSet) As Boolean
        Dim strSQL As String = ""
        Dim I As Integer
        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For I = 0 To .Rows.Count - 1
                        ' The IIf adds SQL_DELI only when text already exists. With two groups,
                        ' the batch reads INSERT, SQL_DELI, INSERT, with no leading delimiter.
                        strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " INSERT INTO I_ItemGroup(" &
                            "ItemGroupID, " &
                            "ItemGroupName, " &
                            "EntryUser, " &
                            "EntryDate" &
                            ") VALUES (" &
                            pc_StrToSQL(.Rows(I)("ItemGroupID")) & ", " &
                            pc_StrToSQL(.Rows(I)("ItemGroupName")) & ", " &
                            pc_StrToSQL(.Rows(I)("EntryUser")) & ", " &
                            pc_StrToSQL(.Rows(I)("EntryDate")) &
                        ")"
                    Next
                End If
            End With

            ' Link rows fill UpdateUser and UpdateDate, not the Entry columns used for the group
            ' row.
            With pi_dsDataItem.Tables(0)
                If .Rows.Count > 0 Then
                    For I = 0 To .Rows.Count - 1
                        strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " INSERT INTO I_ItemGrouping(" &
                            "ItemGroupID, " &
                            "ItemId, " &
                            "UpdateUser, " &
                            "UpdateDate" &
                            ") VALUES (" &
                            pc_StrToSQL(.Rows(I)("ItemGroupID")) & ", " &
                            pc_StrToSQL(.Rows(I)("ItemId")) & ", " &
                            pc_StrToSQL(.Rows(I)("UpdateUser")) & ", " &
                            pc_StrToSQL(.Rows(I)("UpdateDate")) &
                        ")"
                    Next
                End If
            End With

            ' The result is whatever da_ExecSQL reports for the whole batch, not for each
            ' statement.
            INSERT_ITEMGROUP = da_ExecSQL(strSQL)
        Catch ex As Exception
            ' On failure the user sees the message here, and the caller only receives False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            INSERT_ITEMGROUP = False
        End Try
    End Function

    ''' <summary>
    ''' Only row 0 of pi_dsData is used. The batch updates the group row, deletes all of its links
    ''' in I_ItemGrouping, then inserts each row of pi_dsDataItem. The group's membership is
    ''' therefore replaced as a whole rather than merged.
    ''' </summary>
    Public Function UPDATE_ITEMGROUP(ByVal pi_dsData As System.Data.DataSet, ByVal pi_dsDataItem As System.Data.DataSet) As Boolean
        Dim strSQL As String = ""
        Dim I As Integer
        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    strSQL = "UPDATE I_ItemGroup SET " &
                                            "ItemGroupName=" & pc_StrToSQL(.Rows(0)("ItemGroupName")) & ", " &
                                            "UpdateUser=" & pc_StrToSQL(.Rows(0)("UpdateUser")) & ", " &
                                            "UpdateDate=" & pc_StrToSQL(.Rows(0)("UpdateDate")) &
                                        " WHERE " &
                                            "ItemGroupID=" & pc_StrToSQL(.Rows(0)("ItemGroupID"))
                    ' strSQL is never empty at this point, so SQL_DELI is always added. The delete
                    ' sits before the inserts so that the links added below are not removed by it.
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " DELETE FROM I_ItemGrouping WHERE " &
                                            "ItemGroupID=" & pc_StrToSQL(.Rows(0)("ItemGroupID"))

                End If
            End With

            ' If pi_dsData had no rows, no update or delete was emitted. These inserts are then
            ' added on top of whatever links already exist for the group.
            With pi_dsDataItem.Tables(0)
                If .Rows.Count > 0 Then
                    For I = 0 To .Rows.Count - 1
                        strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " INSERT INTO I_ItemGrouping(" &
                           "ItemGroupID, " &
                           "ItemId, " &
                           "UpdateUser, " &
                           "UpdateDate" &
                           ") VALUES (" &
                           pc_StrToSQL(.Rows(I)("ItemGroupID")) & ", " &
                           pc_StrToSQL(.Rows(I)("ItemId")) & ", " &
                           pc_StrToSQL(.Rows(I)("UpdateUser")) & ", " &
                           pc_StrToSQL(.Rows(I)("UpdateDate")) &
                       ")"
                    Next
                End If
            End With


            UPDATE_ITEMGROUP = da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            UPDATE_ITEMGROUP = False
        End Try
    End Function

    ''' <summary>
    ''' Removes the group row and all its links in one batch, both keyed on the same ID. The
    ''' delimiter branch in the join is always taken because the first statement was just assigned.
    ''' </summary>
    Public Function DELETE_ITEMGROUP(ByVal pi_strID As String) As Boolean
        Dim strSQL As String = ""
        Try
            strSQL = "DELETE FROM I_ItemGroup WHERE ItemGroupID=" & pc_StrToSQL(pi_strID)
            strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & "DELETE FROM I_ItemGrouping WHERE ItemGroupID=" & pc_StrToSQL(pi_strID)
            DELETE_ITEMGROUP = da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            DELETE_ITEMGROUP = False
        End Try
    End Function
#End Region


    ''' <summary>
    ''' Returns every row of I_ItemCategoryType with no filter, or Nothing after showing the error.
    ''' </summary>
    Public Function GET_ITEMCATEGORYTYPE() As System.Data.DataSet
        Dim strSQL As String = ""
        Try
            strSQL = "SELECT * FROM I_ItemCategoryType"
            GET_ITEMCATEGORYTYPE = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_ITEMCATEGORYTYPE = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Reads every row and column of vBranchPing. Callers must handle Nothing when the read fails.
    ''' </summary>
    Public Function GET_Monitoring() As System.Data.DataSet
        Dim strSQL As String = ""
        Try
            strSQL = "SELECT * FROM vBranchPing"
            GET_Monitoring = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_Monitoring = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Each non-blank argument adds one condition, and the conditions are joined with AND. Blank or
    ''' whitespace-only arguments are skipped, and with none set the query returns all rows. The
    ''' blank test trims the text, but the untrimmed text goes into the condition.
    ''' </summary>
    Public Function GET_ITEMCATEGORY(Optional ByVal pi_strItemCatID As String = "", _
                     Optional ByVal pi_strCariItemCatID As String = "", _
                     Optional ByVal pi_strCariItemCatName As String = "", _
                     Optional ByVal pi_strCariItemCatIDAndName As String = "", _
                     Optional ByVal pi_strItemCatType As String = "" _
                     ) As System.Data.DataSet
        Dim strSQL As String = ""
        Dim strWHERE As String = ""
        Try
            If Not Trim(pi_strItemCatID) = "" Then
                strWHERE = strWHERE & IIf(strWHERE = "", "", " AND ") & _
                    "CategoryID=" & pc_StrToSQL(pi_strItemCatID)
            End If

            If Not Trim(pi_strCariItemCatID) = "" Then
                ' The Cari arguments wrap their text in % for a contains match. pi_strItemCatID
                ' and pi_strItemCatType match exactly.
                strWHERE = strWHERE & IIf(strWHERE = "", "", " AND ") & _
                    "CategoryID LIKE " & pc_StrToSQL("%" & pi_strCariItemCatID & "%")
            End If

            If Not Trim(pi_strCariItemCatName) = "" Then
                strWHERE = strWHERE & IIf(strWHERE = "", "", " AND ") & _
                    "CategoryName LIKE " & pc_StrToSQL("%" & pi_strCariItemCatName & "%")
            End If

            If Not Trim(pi_strCariItemCatIDAndName) = "" Then
                ' The parentheses keep the OR inside one condition, so it still combines with the
                ' other conditions through AND.
                strWHERE = strWHERE & IIf(strWHERE = "", "", " AND ") & _
                    "(" & _
                    "CategoryID LIKE " & pc_StrToSQL("%" & pi_strCariItemCatIDAndName & "%") & _
                    " OR " & _
                    "CategoryName LIKE " & pc_StrToSQL("%" & pi_strCariItemCatIDAndName & "%") & _
                    ")"
            End If

            If Not Trim(pi_strItemCatType) = "" Then
                strWHERE = strWHERE & IIf(strWHERE = "", "", " AND ") & _
                    "CategoryType=" & pc_StrToSQL(pi_strItemCatType)
            End If


            ' Example: pi_strCariItemCatName "bolt" with pi_strItemCatType "A" gives SELECT * FROM
            ' I_ItemCategory WHERE CategoryName LIKE pc_StrToSQL("%bolt%") AND
            ' CategoryType=pc_StrToSQL("A").
            strSQL = "SELECT * FROM I_ItemCategory" & IIf(strWHERE = "", "", " WHERE " & strWHERE)
            GET_ITEMCATEGORY = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_ITEMCATEGORY = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds one INSERT per row of Tables(0), joins them with SQL_DELI and sends them in a single
    ''' da_ExecSQL call. Every value, including KomisiSalesmanRate and KomisiSalesmanAmount, goes
    ''' through pc_StrToSQL.
    ''' </summary>
    Public Function INSERT_ITEMCATEGORY(ByVal pi_dsData As System.Data.DataSet) As Boolean
        Dim strSQL As String = ""
        Dim I As Integer
        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For I = 0 To .Rows.Count - 1
                        strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " INSERT INTO I_ItemCategory(" & _
                            "CategoryID, " & _
                            "CategoryName, " & _
                            "CategoryType, " & _
                            "KomisiSalesmanRate, " & _
                            "KomisiSalesmanAmount, " & _
                            "EntryUser, " & _
                            "EntryDate" & _
                            ") VALUES (" & _
                            pc_StrToSQL(.Rows(I)("CategoryID")) & ", " & _
                            pc_StrToSQL(.Rows(I)("CategoryName")) & ", " & _
                            pc_StrToSQL(.Rows(I)("CategoryType")) & ", " & _
                            pc_StrToSQL(.Rows(I)("KomisiSalesmanRate")) & ", " & _
                            pc_StrToSQL(.Rows(I)("KomisiSalesmanAmount")) & ", " & _
                            pc_StrToSQL(.Rows(I)("EntryUser")) & ", " & _
                            pc_StrToSQL(.Rows(I)("EntryDate")) & _
                        ")"
                    Next
                End If
            End With
            INSERT_ITEMCATEGORY = da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            INSERT_ITEMCATEGORY = False
        End Try
    End Function

    ''' <summary>
    ''' Updates from row 0 only, keyed on CategoryID, which itself is never changed. An empty table
    ''' leaves strSQL as an empty string, and that string is still passed to da_ExecSQL.
    ''' </summary>
    Public Function UPDATE_ITEMCATEGORY(ByVal pi_dsData As System.Data.DataSet) As Boolean
        Dim strSQL As String = ""
        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    strSQL = "UPDATE I_ItemCategory" & _
                                                  " SET " & _
                                                    "CategoryName=" & pc_StrToSQL(.Rows(0)("CategoryName")) & ", " & _
                                                    "CategoryType=" & pc_StrToSQL(.Rows(0)("CategoryType")) & ", " & _
                                                    "KomisiSalesmanRate=" & pc_StrToSQL(.Rows(0)("KomisiSalesmanRate")) & ", " & _
                                                    "KomisiSalesmanAmount=" & pc_StrToSQL(.Rows(0)("KomisiSalesmanAmount")) & ", " & _
                                                    "UpdateUser=" & pc_StrToSQL(.Rows(0)("UpdateUser")) & ", " & _
                                                    "UpdateDate=" & pc_StrToSQL(.Rows(0)("UpdateDate")) & _
                                                  " WHERE " & _
                                                    "CategoryID=" & pc_StrToSQL(.Rows(0)("CategoryID"))
                End If
            End With
            UPDATE_ITEMCATEGORY = da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            UPDATE_ITEMCATEGORY = False
        End Try
    End Function



End Class

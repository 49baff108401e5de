' Builds and runs SQL text for waste records and reads own-use records, with every value passed
' through pc_StrToSQL before it goes into the text. UPDATE_WASTE joins a header update, a
' replacement of the detail rows and the stock-movement text from INSERT_STOCKMOVEMENT2 into one
' SQL_DELI-separated batch, and sends it in a single da_ExecSQL call. DELETE_WASTE queries first
' and deletes only when the header is not posted. The own-use readers build optional WHERE clauses
' and return da_GetDS results. Errors show a message box and come back as False or Nothing.
Imports System.Data
Imports System.Data.SqlClient

Imports CrystalDecisions
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class clsTransaction

#Region "WASTE MANAGEMENT"

    ''' <summary>
    ''' Only row 0 of the header table is used, but every detail row is written. The IIf(strSQL =
    ''' "", "", SQL_DELI) pattern puts the delimiter only between statements, so an empty header
    ''' table leaves no leading delimiter.
    ''' </summary>
    Public Function UPDATE_WASTE(ByVal pi_dsData As DataSet, _
                            ByVal pi_dsDataDetail As DataSet, _
                        Optional ByVal dsPost As DataSet = Nothing, _
                        Optional ByVal dsPost2 As DataSet = Nothing) As Boolean
        Dim strSQL As String = ""
        Dim dt As DataTable
        Dim intLoop As Integer

        Try

            'Header
            dt = pi_dsData.Tables(0)
            ' With no header row, neither the UPDATE nor the detail DELETE is built, so the
            ' inserts below add to the stored details instead of replacing them.
            If dt.Rows.Count > 0 Then
                strSQL = "UPDATE T_Waste SET " & _
                         "WasteDate=" & pc_StrToSQL(dt.Rows(0)("WasteDate")) & ", " & _
                         "BranchID=" & pc_StrToSQL(dt.Rows(0)("BranchID")) & ", " & _
                         "BranchName=" & pc_StrToSQL(dt.Rows(0)("BranchName")) & ", " & _
                         "Remark=" & pc_StrToSQL(dt.Rows(0)("Remark")) & ", " & _
                         "Total=" & pc_StrToSQL(dt.Rows(0)("Total")) & ", " & _
                         "StsPosted=" & pc_StrToSQL(dt.Rows(0)("StsPosted")) & ", " & _
                         "PostedUser=" & pc_StrToSQL(dt.Rows(0)("PostedUser")) & ", " & _
                         "PostedDate=" & pc_StrToSQL(dt.Rows(0)("PostedDate")) & ", " & _
                         "UpdateUser=" & pc_StrToSQL(dt.Rows(0)("UpdateUser")) & ", " & _
                         "UpdateDate=" & pc_StrToSQL(dt.Rows(0)("UpdateDate")) & ", " & _
                         "SlocID=" & pc_StrToSQL(dt.Rows(0)("SlocID")) & " " & _
                         "WHERE " & _
                         "WasteNo=" & pc_StrToSQL(dt.Rows(0)("WasteNo"))

                ' This delete is appended before the inserts below; if the order were reversed,
                ' the batch would remove the rows it had just written.
                strSQL &= IIf(strSQL = "", "", SQL_DELI) & "DELETE FROM " & "T_WasteDetail" & " WHERE " & _
                                "WasteNo" & "=" & pc_StrToSQL(dt.Rows(0)("WasteNo"))
            End If
            dt = Nothing

            'Detail
            dt = pi_dsDataDetail.Tables(0)
            If dt.Rows.Count > 0 Then

                For intLoop = 0 To dt.Rows.Count - 1

                    ' Each insert takes WasteNo from its own detail row, not from the header row.
                    strSQL &= IIf(strSQL = "", "", SQL_DELI) & " INSERT INTO " & "T_WasteDetail" & "(" & _
                                "WasteNo" & ", " & _
                                "ItemID" & ", " & _
                                "ItemName" & ", " & _
                                "UOM" & ", " & _
                                "Qty" & ", " & _
                                "COGS" & ", " & _
                                "SubTotal" & ") VALUES (" & _
                                pc_StrToSQL(dt.Rows(intLoop)("WasteNo")) & ", " & _
                                pc_StrToSQL(dt.Rows(intLoop)("ItemID")) & ", " & _
                                pc_StrToSQL(dt.Rows(intLoop)("ItemName")) & ", " & _
                                pc_StrToSQL(dt.Rows(intLoop)("UOM")) & ", " & _
                                pc_StrToSQL(dt.Rows(intLoop)("Qty")) & ", " & _
                                pc_StrToSQL(dt.Rows(intLoop)("COGS")) & ", " & _
                                pc_StrToSQL(dt.Rows(intLoop)("SubTotal")) & ")"

                Next
            End If
            dt = Nothing

            'POST
            strSQL &= IIf(strSQL = "", "", SQL_DELI) & INSERT_STOCKMOVEMENT2(dsPost, dsPost2)

            ' The header, the details and the posting text all run in this one call, and its
            ' Boolean is the function's result.
            UPDATE_WASTE = da_ExecSQL(strSQL)

        Catch ex As Exception
            ' Failures while building the text or executing it are reported here and returned as
            ' False.
            MsgBox(ex.Message, vbCritical, "ERROR")
            UPDATE_WASTE = False
        End Try

    End Function

    ''' <summary>
    ''' Returns False without deleting anything when a matching header has StsPosted = 1.
    ''' </summary>
    Public Function DELETE_WASTE(ByVal pi_strID As String) As Boolean
        Dim strSQL As String = ""
        Dim dsTmp As DataSet

        Try

            strSQL = "SELECT * FROM T_Waste WHERE WasteNo=" & pc_StrToSQL(pi_strID) & " AND StsPosted= 1"
            dsTmp = da_GetDS(strSQL)
            ' Any matching row means the document is posted, so the function exits before any
            ' delete is built.
            If dsTmp.Tables(0).Rows.Count > 0 Then 'Already POSTED
                dsTmp = Nothing
                DELETE_WASTE = False
                Exit Function
            End If
            dsTmp = Nothing

            ' Detail rows are deleted before the header row, and both deletes go to da_ExecSQL in
            ' one call.
            strSQL &= IIf(strSQL = "", "", SQL_DELI) & "DELETE FROM " & "T_WasteDetail" & " WHERE " & "WasteNo" & "=" & pc_StrToSQL(pi_strID)
            strSQL &= IIf(strSQL = "", "", SQL_DELI) & "DELETE FROM " & "T_Waste" & " WHERE " & "WasteNo" & "=" & pc_StrToSQL(pi_strID)
            DELETE_WASTE = da_ExecSQL(strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            DELETE_WASTE = False
        End Try

    End Function
#End Region

#Region "OWN USE ITEM"

    ''' <summary>
    ''' Dates are typed as Object so that the default "" fails IsDate and adds no date filter.
    ''' </summary>
    Public Function GET_OWNUSE1(Optional ByVal pi_dtDate1 As Object = "", _
                              Optional ByVal pi_dtDate2 As Object = "", _
                              Optional ByVal pi_strOwnUseNo As String = "", _
                              Optional ByVal pi_strCari As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strWhereClause As String = ""

        Try

            ' Example: 1 Jan and 31 Jan give an inclusive range on OwnUseDate. Two equal dates
            ' give one equality test. If only one argument is a date, the filter matches that
            ' single day.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    strWhereClause = "OwnUseDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    strWhereClause = "OwnUseDate>=" & pc_StrToSQL(pi_dtDate1) & " AND " & _
                                     "OwnUseDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    strWhereClause = "OwnUseDate=" & pc_StrToSQL(pi_dtDate1)
                ElseIf IsDate(pi_dtDate2) Then
                    strWhereClause = "OwnUseDate=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If

            If Trim(pi_strOwnUseNo) <> "" Then
                strWhereClause &= IIf(strWhereClause = "", "", " AND ") & "OwnUseNo" & "=" & pc_StrToSQL(pi_strOwnUseNo)
            End If

            ' The search text is wrapped in % on both sides. It is ANDed with any exact OwnUseNo
            ' filter, so both conditions must hold when both are given.
            If Trim(pi_strCari) <> "" Then
                strWhereClause &= IIf(strWhereClause = "", "", " AND ") & "OwnUseNo" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%")
            End If

            ' With no filters, the whole T_OwnUse table is returned.
            strSQL = "SELECT * FROM " & "T_OwnUse" & IIf(strWhereClause = "", "", " WHERE " & strWhereClause)
            GET_OWNUSE1 = da_GetDS(strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            GET_OWNUSE1 = Nothing
        End Try
    End Function

    ''' <summary>
    ''' The OwnUseNo and ItemID filters are each optional and are ANDed when both are given. Blank
    ''' or whitespace-only values are skipped, so with no filters every T_OwnUseDetail row is
    ''' returned.
    ''' </summary>
    Public Function GET_OWNUSE2(Optional ByVal pi_strOwnUseNo As String = "", _
                            Optional ByVal pi_strItemID As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strWhereClause As String = ""

        Try

            If Trim(pi_strOwnUseNo) <> "" Then
                strWhereClause &= IIf(strWhereClause = "", "", " AND ") & "OwnUseNo" & "=" & pc_StrToSQL(pi_strOwnUseNo)
            End If

            If Trim(pi_strItemID) <> "" Then
                strWhereClause &= IIf(strWhereClause = "", "", " AND ") & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
            End If

            strSQL = "SELECT * FROM " & "T_OwnUseDetail" & IIf(strWhereClause = "", "", " WHERE " & strWhereClause)
            GET_OWNUSE2 = da_GetDS(strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            GET_OWNUSE2 = Nothing
        End Try


    End Function

#End Region


End Class

' Writes canvassing approval results to the database and reads production header and detail rows.
' UPDATE_CANVASAPPRV concatenates one UPDATE per canvassing row and per load row, separated by
' SQL_DELI. It then appends the text returned by INSERT_STOCKMOVEMENT2 and sends the whole batch
' to da_ExecSQL in a single call. GET_PROD1 and GET_PROD2 turn their optional filters into a WHERE
' clause joined with AND, then return the result of da_GetDS. Every method catches its own
' exceptions, shows a message box, and returns False or Nothing instead of throwing.
Imports System.Windows.Forms
Imports QuadeTo.modDataAccess
Imports QuadeTo.modProcess
Imports QuadeTo.modPublic
Imports System.Data.SqlClient
Imports System.Data
Imports System
Imports System.Management
Imports QuadeTo.newjParsing
Imports Excel = Microsoft.Office.Interop.Excel
Imports Newtonsoft.Json
Imports ADODB
Imports System.Math

Partial Public Class clsTransaction
    ''' <summary>
    ''' Returns the da_ExecSQL result, or False after showing the error. Each of pi_dsData and
    ''' pi_dsLoad must contain a Tables(0) with the columns named below; otherwise the lookup throws
    ''' and the catch handles it.
    ''' </summary>
    Public Function UPDATE_CANVASAPPRV(ByVal pi_dsData As DataSet, ByVal dsPost As DataSet, ByVal dsPost2 As DataSet, _
                                       ByVal pi_dsLoad As DataSet) As Boolean
        Dim l_strSQL As String = ""
        Try
            Dim dtCanvass As DataTable = pi_dsData.Tables(0)
            If dtCanvass.Rows.Count > 0 Then
                For intRow As Integer = 0 To dtCanvass.Rows.Count - 1
                    ' The IIf prefix puts SQL_DELI only between statements, never before the first
                    ' one. Canvassing rows are matched by CanvassingNo.
                    l_strSQL += IIf(l_strSQL = "", "", SQL_DELI) & " UPDATE " & "T_Canvassing" & _
                                " SET " & "UpdateDate" & "=" & pc_StrToSQL(dtCanvass.Rows(intRow)("UpdateDate")) & _
                                ", " & "ReceiveBy" & "=" & pc_StrToSQL(dtCanvass.Rows(intRow)("ReceiveBy")) & _
                                ", " & "StsPosted" & "=" & pc_StrToSQL(dtCanvass.Rows(intRow)("StsPosted")) & _
                                ", " & "UpdateUser" & "=" & pc_StrToSQL(dtCanvass.Rows(intRow)("UpdateUser")) & _
                                ", " & "PostedUser" & "=" & pc_StrToSQL(dtCanvass.Rows(intRow)("PostedUser")) & _
                                ", " & "SlocID" & "=" & pc_StrToSQL(dtCanvass.Rows(intRow)("SlocID")) & _
                                ", " & "PostedDate" & "=" & pc_StrToSQL(dtCanvass.Rows(intRow)("PostedDate")) & _
                                " WHERE " & "CanvassingNo" & "=" & pc_StrToSQL(dtCanvass.Rows(intRow)("CanvassingNo"))
                Next
            End If
            dtCanvass = Nothing
            Dim dtLoad As DataTable = pi_dsLoad.Tables(0)
            If dtLoad.Rows.Count > 0 Then
                For intRow As Integer = 0 To dtLoad.Rows.Count - 1
                    ' Load rows are matched by CanvassingLoadNo, and each one is appended after
                    ' all canvassing updates.
                    l_strSQL += IIf(l_strSQL = "", "", SQL_DELI) & " UPDATE " & "T_CanvassingLoad" & _
                                " SET " & "UpdateDate" & "=" & pc_StrToSQL(dtLoad.Rows(intRow)("UpdateDate")) & _
                                ", " & "UpdateUser" & "=" & pc_StrToSQL(dtLoad.Rows(intRow)("UpdateUser")) & _
                                ", " & "Remark" & "=" & pc_StrToSQL(dtLoad.Rows(intRow)("Remark")) & _
                                ", " & "PostedDate" & "=" & pc_StrToSQL(dtLoad.Rows(intRow)("PostedDate")) & _
                                ", " & "PostedUser" & "=" & pc_StrToSQL(dtLoad.Rows(intRow)("PostedUser")) & _
                                ", " & "StsPosted" & "=" & pc_StrToSQL(dtLoad.Rows(intRow)("StsPosted")) & _
                                " WHERE " & "CanvassingLoadNo" & "=" & pc_StrToSQL(dtLoad.Rows(intRow)("CanvassingLoadNo"))
                Next
            End If
            dtLoad = Nothing

            ' The stock movement text comes last, so the batch order is canvassing updates, then
            ' load updates, then stock movement. If both tables are empty, l_strSQL is still ""
            ' here and no delimiter is added.
            l_strSQL += IIf(l_strSQL = "", "", SQL_DELI) & INSERT_STOCKMOVEMENT2(dsPost, dsPost2)
            Return da_ExecSQL(l_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Dates that fail IsDate are ignored. Two valid dates that differ give an inclusive ProdDate
    ''' range. Two equal dates, or only one valid date, give an equality test on that date. Blank
    ''' text filters are skipped, and with no filters at all every T_Production row is returned.
    ''' Returns Nothing on error.
    ''' </summary>
    Public Function GET_PROD1(Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", Optional ByVal pi_strProdNo As String = "", Optional ByVal pi_strBranchID As String = "", Optional ByVal pi_strCari As String = "") As DataSet
        Dim l_strSQL As String = ""
        Dim l_strWhere As String = ""
        Try
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    l_strWhere = "ProdDate" & "=" & pc_StrToSQL(pi_dtDate1)
                Else
                    l_strWhere = "ProdDate" & ">=" & pc_StrToSQL(pi_dtDate1) & " AND " & _
                                 "ProdDate" & "<=" & pc_StrToSQL(pi_dtDate2)
                End If
            ElseIf IsDate(pi_dtDate1) Then
                l_strWhere = "ProdDate" & "=" & pc_StrToSQL(pi_dtDate1)
            ElseIf IsDate(pi_dtDate2) Then
                l_strWhere = "ProdDate" & "=" & pc_StrToSQL(pi_dtDate2)
            End If
            If Trim(pi_strProdNo) <> "" Then
                l_strWhere += IIf(l_strWhere = "", "", " AND ") & "ProdNo" & "=" & pc_StrToSQL(pi_strProdNo)
            End If
            If Trim(pi_strBranchID) <> "" Then
                l_strWhere += IIf(l_strWhere = "", "", " AND ") & "BranchID" & "=" & pc_StrToSQL(pi_strBranchID)
            End If
            If Trim(pi_strCari) <> "" Then
                ' Wrapping the four OR tests in parentheses keeps them from escaping the
                ' surrounding AND chain. For example, "ab" becomes ProdNo, ItemId, ItemName or
                ' BranchName LIKE '%ab%'.
                l_strWhere += IIf(l_strWhere = "", "", " AND ") & "(" & "ProdNo" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & _
                              " OR " & "ItemId" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & _
                              " OR " & "ItemName" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & _
                              " OR " & "BranchName" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & ")"
            End If
            l_strSQL = "SELECT * FROM " & _
                       "T_Production" & _
                       IIf(l_strWhere = "", "", " WHERE " & l_strWhere)
            Return da_GetDS(l_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Filters T_ProductionDetail by ProdNo and ItemIDSource, skipping any argument that is blank
    ''' after trimming. With neither argument it returns every detail row, and it returns Nothing on
    ''' error.
    ''' </summary>
    Public Function GET_PROD2(Optional ByVal pi_strProdNo As String = "", Optional ByVal pi_strItemID As String = "") As DataSet
        Dim l_strSQL As String = ""
        Dim l_strWhere As String = ""
        Try

            If Trim(pi_strProdNo) <> "" Then
                l_strWhere += IIf(l_strWhere = "", "", " AND ") & "ProdNo" & "=" & pc_StrToSQL(pi_strProdNo)
            End If
            If Trim(pi_strItemID) <> "" Then
                l_strWhere += IIf(l_strWhere = "", "", " AND ") & "ItemIDSource" & "=" & pc_StrToSQL(pi_strItemID)
            End If
            l_strSQL = "SELECT * FROM " & _
                       "T_ProductionDetail" & _
                       IIf(l_strWhere = "", "", " WHERE " & l_strWhere)
            Return da_GetDS(l_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

End Class

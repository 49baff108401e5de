' Builds and runs the SQL for two branch reports: point-of-sale sales per item category and posted
' waste. Both functions first turn the optional dates into a date filter, then add an IN list of
' branch ids from the first table of the branch DataSet, and join these into one WHERE clause. The
' finished query goes to da_GetDS, and its DataSet is returned. Any exception is shown in a
' message box and gives Nothing.
Imports QuadeTo.modDataAccess

Partial Public Class clsReport

    'Report POS Sales Per Item Category
    'intRepType:
    '0: detail
    '1: summary
    Public Function GET_RPT_SLSPOSPERITEMCAT(ByVal pi_dsBranch As DataSet, Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", Optional ByVal pi_intRepType As Integer = 0) As DataSet
        Dim strSQL As String = "" 'SQL command
        Dim strSQLAdd As String = "" 'SQL command add
        Dim i As Integer

        Try
            ' Both dates valid and equal gives an equality test. Both valid but different gives an
            ' inclusive range (POSDate >= Date1 AND POSDate <= Date2). Only one valid date gives
            ' an equality test on that date. No valid date leaves no date filter.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    'Criteria
                    strSQLAdd = "a.POSDate" & "=" & pc_StrToSQL(pi_dtDate1)
                Else
                    'Criteria
                    strSQLAdd = "a.POSDate" & ">=" & pc_StrToSQL(pi_dtDate1) & " AND " & _
                                "a.POSDate" & "<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    'Criteria
                    strSQLAdd = "a.POSDate" & "=" & pc_StrToSQL(pi_dtDate1)
                ElseIf IsDate(pi_dtDate2) Then
                    'Criteria
                    strSQLAdd = "a.POSDate" & "=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If

            ' The branch DataSet must not be Nothing and must hold at least one table, or the
            ' exception goes to the Catch below. An empty table adds no branch filter, so every
            ' branch is included.
            With pi_dsBranch.Tables(0)
                If .Rows.Count > 0 Then
                    'Add Criteria
                    strSQLAdd = strSQLAdd & IIf(strSQLAdd = "", "", " AND ") & _
                                "a." & "BranchId" & " IN("
                    ' The separator is left off after the last row. Rows A, B, C give "IN(A, B,
                    ' C)", with each id passed through pc_StrToSQL.
                    For i = 0 To .Rows.Count - 1
                        strSQLAdd = strSQLAdd & _
                                pc_StrToSQL(.Rows(i).Item("BranchId")) & _
                                IIf(i = .Rows.Count - 1, "", ", ")
                    Next i
                    strSQLAdd = strSQLAdd & ")"
                End If
            End With

            ' Type 0 groups rows per branch and category. Any other value gives the consolidated
            ' summary.
            If pi_intRepType = 0 Then
                strSQL = "SELECT a.BranchId, a.BranchName, a.CategoryId, a.CategoryName, a.CategoryTypeName," & _
                        " SUM(a.Qty) AS Qty, SUM(a.COGS) AS COGS, SUM(a.Subtotal) AS Subtotal" & _
                        " FROM vItemPerCategory a" & _
                        IIf(strSQLAdd = "", "", " WHERE " & strSQLAdd) & _
                        " GROUP BY a." & "BranchId" & ", a." & "BranchName" & ", a." & "CategoryId" & ", a." & "CategoryName" & ", a." & "CategoryTypeName" & _
                        " ORDER BY a." & "BranchId" & ", a." & "CategoryTypeName" & ", a." & "CategoryId"
            Else
                ' The inner query sums across all selected branches per category. The outer query
                ' then labels every row 'CONSOLIDATION', so sorting by BranchId changes nothing,
                ' and rows end up ordered by category type and then category id.
                strSQL = "SELECT 'CONSOLIDATION' AS BranchId, 'CONSOLIDATION' AS BranchName, CategoryId, CategoryName, Qty, CategoryTypeName, COGS, Subtotal" & _
                        " FROM (SELECT a.CategoryId, a.CategoryName, a.CategoryTypeName," & _
                        " SUM(a.Qty) AS Qty, SUM(a.COGS) AS COGS, SUM(a.Subtotal) AS Subtotal" & _
                        " FROM vItemPerCategory a" & _
                        IIf(strSQLAdd = "", "", " WHERE " & strSQLAdd) & _
                        " GROUP BY a." & "CategoryId" & ", a." & "CategoryName" & ", a." & "CategoryTypeName" & ") a" & _
                        " ORDER BY " & "BranchId" & ", " & "CategoryTypeName" & ", " & "CategoryId"
            End If

            GET_RPT_SLSPOSPERITEMCAT = da_GetDS(strSQL)
        Catch ex As Exception
            ' The caller gets Nothing after the message box, so it must check for that before
            ' using the result.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_RPT_SLSPOSPERITEMCAT = Nothing
        End Try
    End Function

    'Report Waste
    Public Function GET_RPT_WASTE(ByVal pi_dsBranch As DataSet, Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "") As DataSet
        Dim strSQL As String = "" 'SQL command
        Dim strSQLAdd As String = "" 'SQL command add
        Dim i As Integer

        Try
            ' Same date rules as the sales report, applied to WasteDate.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    'Criteria
                    strSQLAdd = "a.WasteDate" & "=" & pc_StrToSQL(pi_dtDate1)
                Else
                    'Criteria
                    strSQLAdd = "a.WasteDate" & ">=" & pc_StrToSQL(pi_dtDate1) & " AND " & _
                                "a.WasteDate" & "<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    'Criteria
                    strSQLAdd = "a.WasteDate" & "=" & pc_StrToSQL(pi_dtDate1)
                ElseIf IsDate(pi_dtDate2) Then
                    'Criteria
                    strSQLAdd = "a.WasteDate" & "=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If

            ' Same branch IN list as the sales report, with the same need for a first table in the
            ' DataSet.
            With pi_dsBranch.Tables(0)
                If .Rows.Count > 0 Then
                    'Add Criteria
                    strSQLAdd = strSQLAdd & IIf(strSQLAdd = "", "", " AND ") & _
                                "a." & "BranchID" & " IN("
                    For i = 0 To .Rows.Count - 1
                        strSQLAdd = strSQLAdd & _
                                pc_StrToSQL(.Rows(i).Item("BranchId")) & _
                                IIf(i = .Rows.Count - 1, "", ", ")
                    Next i
                    strSQLAdd = strSQLAdd & ")"
                End If
            End With

            ' The posted-status test is always added, so the query always has a WHERE clause and
            ' returns only waste with StsPosted = 1.
            strSQLAdd = strSQLAdd & IIf(strSQLAdd = "", "", " AND ") & _
                    "a." & "StsPosted" & "= 1"

            ' Because of the LEFT JOIN to the detail table, a waste header with no detail rows
            ' still appears once, with empty item columns.
            strSQL = "SELECT a.BranchID, a.BranchName, a.WasteNo, a.WasteDate" & _
                    ", a.Remark" & _
                    ", b.ItemID, b.ItemName, b.UOM, b.Qty" & _
                    ", b.COGS, b.SubTotal" & _
                    " FROM T_Waste a" & _
                    " LEFT JOIN T_WasteDetail b ON a.WasteNo=b.WasteNo" & _
                    " LEFT JOIN M_Branch c ON a.BranchId= c.BranchId" & _
                    IIf(strSQLAdd = "", "", " WHERE " & strSQLAdd) & _
                    " ORDER BY a." & "BranchID" & ", a." & "WasteNo"

            GET_RPT_WASTE = da_GetDS(strSQL)
        Catch ex As Exception
            ' As in the sales report, a failure shows the message and the caller receives Nothing.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_RPT_WASTE = Nothing
        End Try
    End Function

End Class

' Builds the SQL behind several sales and reconciliation reports and, for some of them, runs it.
' The code assembles a WHERE clause step by step from three optional filters: a date range, a
' closing-period range (used only when G_isHeadOffice is set) and a branch list read from the
' first table of a DataSet. Each condition is passed through pc_StrToSQL and joined to the earlier
' ones with AND. The _STR functions return the finished text, and the others pass it to da_GetDS
' and return the resulting DataSet. On any exception each function shows a critical message box
' and returns Nothing, so callers must check for Nothing.
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports System.Windows.Forms

Partial Public Class clsReport

    ''' <summary>
    ''' Returns a SELECT * over whatever view name the caller passes in pi_strView, filtered by
    ''' POSDate, by ClosingPeriod at head office only, and by BranchId, then ordered by branch and
    ''' date.
    ''' </summary>
    Public Function GET_RPT_BYVIEW1_STR(ByVal pi_strView As String, _
                    ByVal pi_dsBranch As DataSet, _
                    Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", _
                    Optional ByVal pi_clsPrd1 As String = "", Optional ByVal pi_clsPrd2 As String = "") As String
        Dim strSQL As String = ""
        Dim strSQLWhere As String = ""
        Try
            ' With both dates valid and different, the filter is inclusive at both ends, e.g. D1
            ' and D2 give "a.POSDate>=D1 AND a.POSDate<=D2". With equal dates it collapses to a
            ' single equality.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    strSQLWhere = "a.POSDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    strSQLWhere = "a.POSDate>=" & pc_StrToSQL(pi_dtDate1) & " AND a.POSDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                ' With only one valid date, the filter matches that exact day rather than an
                ' open-ended range. With no valid date, POSDate is not filtered at all.
                If IsDate(pi_dtDate1) Then
                    strSQLWhere = "a.POSDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    If IsDate(pi_dtDate2) Then
                        strSQLWhere = "a.POSDate=" & pc_StrToSQL(pi_dtDate2)
                    End If
                End If
            End If

            ' Outside head office the closing-period arguments are ignored even when they are
            ' supplied.
            If G_isHeadOffice Then
                ' Closing periods arrive as strings, but they still have to pass IsDate to be
                ' used, and they follow the same equal, range or single-value rules as the dates.
                If IsDate(pi_clsPrd1) And IsDate(pi_clsPrd2) Then
                    If pi_clsPrd1 = pi_clsPrd2 Then
                        ' The IIf prefix adds " AND " only when an earlier condition exists, so
                        ' the clause never starts with AND.
                        strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & "a." & "ClosingPeriod" & "=" & pc_StrToSQL(pi_clsPrd1)
                    Else
                        strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & "a." & "ClosingPeriod" & ">=" & pc_StrToSQL(pi_clsPrd1) & " AND a." & "ClosingPeriod" & "<=" & pc_StrToSQL(pi_clsPrd2)
                    End If
                Else
                    If IsDate(pi_clsPrd1) Then
                        strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & "a." & "ClosingPeriod" & "=" & pc_StrToSQL(pi_clsPrd1)
                    Else
                        If IsDate(pi_clsPrd2) Then
                            strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & "a." & "ClosingPeriod" & "=" & pc_StrToSQL(pi_clsPrd2)
                        End If
                    End If
                End If
            End If


            ' An empty branch table adds no branch condition, so every branch is included.
            ' Tables(0) must exist, or the resulting exception ends in the Catch.
            With pi_dsBranch.Tables(0)
                If .Rows.Count > 0 Then
                    strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & "a." & "BranchId" & " IN ("
                    For i As Integer = 0 To .Rows.Count - 1
                        ' Every BranchID except the last is followed by ", ". For example, rows A,
                        ' B and C give "a.BranchId IN (A, B, C)" after pc_StrToSQL formats each
                        ' one.
                        strSQLWhere = strSQLWhere & pc_StrToSQL(.Rows(i)("BranchID")) & IIf(i = .Rows.Count - 1, "", ", ")
                    Next
                    strSQLWhere = strSQLWhere & ")"
                End If
            End With

            ' If no filter was built, the WHERE keyword is left out entirely and the query returns
            ' the whole view.
            strSQL = "SELECT * FROM " & pi_strView & " a" & _
                        IIf(strSQLWhere = "", "", " WHERE " & strSQLWhere) & _
                        " ORDER BY a." & "BranchId" & ", a." & "POSDate"

            GET_RPT_BYVIEW1_STR = strSQL
        Catch ex As Exception
            ' Errors are reported to the user here rather than thrown, and the function returns
            ' Nothing.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_RPT_BYVIEW1_STR = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Runs a per-category sales summary over vSummaryPerKategori2 for the given dates and branches
    ''' and returns the DataSet from da_GetDS.
    ''' </summary>
    Public Function GET_RPT_SUMMARYPERCATEGORY(ByVal pi_dsBranch As DataSet, _
                    Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "") As DataSet
        Dim strSQL As String = ""
        Dim strSQLWhere As String = ""
        Try
            ' The date rules are the same as in GET_RPT_BYVIEW1_STR. This query has no
            ' closing-period filter.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    strSQLWhere = "a.POSDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    strSQLWhere = "a.POSDate>=" & pc_StrToSQL(pi_dtDate1) & " AND a.POSDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    strSQLWhere = "a.POSDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    If IsDate(pi_dtDate2) Then
                        strSQLWhere = "a.POSDate=" & pc_StrToSQL(pi_dtDate2)
                    End If
                End If
            End If
            With pi_dsBranch.Tables(0)
                If .Rows.Count > 0 Then
                    strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & "a." & "BranchId" & " IN ("
                    For i As Integer = 0 To .Rows.Count - 1
                        strSQLWhere = strSQLWhere & pc_StrToSQL(.Rows(i)("BranchID")) & IIf(i = .Rows.Count - 1, "", ", ")
                    Next
                    strSQLWhere = strSQLWhere & ")"
                End If
            End With
            ' Rows are grouped by MONTH(POSDate), which is also returned under the name POSDate.
            ' Rows from the same calendar month of different years therefore fall into one group.
            ' ORDER BY 3, 4, 5, 6 sorts by BranchName, month, CategoryType and CategoryID.
            strSQL = "SELECT a.OldBranchId, a.BranchId, a.BranchName, MONTH(a.POSDate) AS POSDate, a.CategoryType, a.CategoryID, a.CategoryName, " & _
                    "SUM(a.TotalSales) AS TotalSales, SUM(a.TotalDiscount) AS TotalDiscount, SUM(a.TotalCOGS) AS TotalCOGS, " & _
                    "SUM(a.TotalTaxAmount) AS TotalTaxAmount, SUM(a.TotalDetail) AS TotalDetail " & _
                    "FROM vSummaryPerKategori2 a" & _
                        IIf(strSQLWhere = "", "", " WHERE " & strSQLWhere) & _
                    " GROUP BY a." & "OldBranchId" & ", a." & "BranchId" & ", a." & "BranchName" & ", MONTH(a." & "POSDate" & ")" & _
                        ", a." & "CategoryType" & ", a." & "CategoryID" & ", a." & "CategoryName" & _
                    " ORDER BY 3, 4, 5, 6"
            ' da_GetDS runs the assembled text, and any failure it raises is handled by the Catch
            ' below.
            GET_RPT_SUMMARYPERCATEGORY = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_RPT_SUMMARYPERCATEGORY = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds exactly the same SQL as GET_RPT_SUMMARYPERCATEGORY but returns the text instead of
    ''' running it. A change to either query must be copied to the other to keep them in step.
    ''' </summary>
    Public Function GET_RPT_SUMMARYPERCATEGORY_STR(ByVal pi_dsBranch As DataSet, _
                    Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "") As String
        Dim strSQL As String = ""
        Dim strSQLWhere As String = ""
        Try
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    strSQLWhere = "a.POSDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    strSQLWhere = "a.POSDate>=" & pc_StrToSQL(pi_dtDate1) & " AND a.POSDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    strSQLWhere = "a.POSDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    If IsDate(pi_dtDate2) Then
                        strSQLWhere = "a.POSDate=" & pc_StrToSQL(pi_dtDate2)
                    End If
                End If
            End If
            With pi_dsBranch.Tables(0)
                If .Rows.Count > 0 Then
                    strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & "a." & "BranchId" & " IN ("
                    For i As Integer = 0 To .Rows.Count - 1
                        strSQLWhere = strSQLWhere & pc_StrToSQL(.Rows(i)("BranchID")) & IIf(i = .Rows.Count - 1, "", ", ")
                    Next
                    strSQLWhere = strSQLWhere & ")"
                End If
            End With
            ' The grouping and ordering must match the executing version character for character,
            ' or the two report paths will return different row sets.
            strSQL = "SELECT a.OldBranchId, a.BranchId, a.BranchName, MONTH(a.POSDate) AS POSDate, a.CategoryType, a.CategoryID, a.CategoryName, " & _
                    "SUM(a.TotalSales) AS TotalSales, SUM(a.TotalDiscount) AS TotalDiscount, SUM(a.TotalCOGS) AS TotalCOGS, " & _
                    "SUM(a.TotalTaxAmount) AS TotalTaxAmount, SUM(a.TotalDetail) AS TotalDetail " & _
                    "FROM vSummaryPerKategori2 a" & _
                        IIf(strSQLWhere = "", "", " WHERE " & strSQLWhere) & _
                    " GROUP BY a." & "OldBranchId" & ", a." & "BranchId" & ", a." & "BranchName" & ", MONTH(a." & "POSDate" & ")" & _
                        ", a." & "CategoryType" & ", a." & "CategoryID" & ", a." & "CategoryName" & _
                    " ORDER BY 3, 4, 5, 6"
            ' The text is returned as-is, for a caller that runs it elsewhere.
            GET_RPT_SUMMARYPERCATEGORY_STR = strSQL
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_RPT_SUMMARYPERCATEGORY_STR = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Loads reconciliation rows from vRptReconcile, filtered on ReconcileDate instead of POSDate
    ''' and on BranchID.
    ''' </summary>
    Public Function GET_RPT_RECONCILE(ByVal pi_dsBranch As DataSet, _
                    Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "") As DataSet
        Dim strSQL As String = ""
        Dim strSQLWhere As String = ""
        Try
            ' The same equal, range and single-date rules apply, but here they test ReconcileDate.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    strSQLWhere = "a.ReconcileDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    strSQLWhere = "a.ReconcileDate>=" & pc_StrToSQL(pi_dtDate1) & " AND a.ReconcileDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    strSQLWhere = "a.ReconcileDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    If IsDate(pi_dtDate2) Then
                        strSQLWhere = "a.ReconcileDate=" & pc_StrToSQL(pi_dtDate2)
                    End If
                End If
            End If
            With pi_dsBranch.Tables(0)
                If .Rows.Count > 0 Then
                    ' The column is written BranchID here, while the other queries write BranchId.
                    strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & "a." & "BranchID" & " IN ("
                    For i As Integer = 0 To .Rows.Count - 1
                        strSQLWhere = strSQLWhere & pc_StrToSQL(.Rows(i)("BranchID")) & IIf(i = .Rows.Count - 1, "", ", ")
                    Next
                    strSQLWhere = strSQLWhere & ")"
                End If
            End With

            ' Rows are ordered by branch and then reconciliation date, and the WHERE keyword is
            ' omitted when no filter was built.
            strSQL = "SELECT * FROM vRptReconcile a" & _
                        IIf(strSQLWhere = "", "", " WHERE " & strSQLWhere) & _
                        " ORDER BY a." & "BranchID" & ", a." & "ReconcileDate"

            ' The DataSet comes straight from da_GetDS. Nothing is returned only if an exception
            ' is caught.
            GET_RPT_RECONCILE = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_RPT_RECONCILE = Nothing
        End Try
    End Function

End Class

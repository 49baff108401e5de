' Builds the SQL for a daily POS sales summary report and either runs it or hands back the text.
' Both functions share one filter routine: a date condition comes first, then a closing-period
' condition when G_isHeadOffice is set, then a branch IN list. Each condition is joined with " AND
' " only when the clause already has text. The report type then picks per-branch rows or one
' consolidated row per POSDate. The two functions hold the same query logic, so a change to one
' must be copied to the other.
Imports QuadeTo.modDataAccess
Imports QuadeTo.modProcess
Imports QuadeTo.modPublic

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports System.Data.SqlClient

Partial Public Class clsReport
    ''' <summary>
    ''' Runs the summary query through da_GetDS and returns its DataSet. Any failure, including a
    ''' missing branch table, shows a message box and returns Nothing, so callers must check for
    ''' Nothing.
    ''' </summary>
    Function GET_RPT_SLSPOSDAILYSUM1(ByVal pi_dsBranch As DataSet, Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", Optional ByVal pi_intRepType As Integer = 0, Optional ByVal pi_clsPrd1 As String = "", Optional ByVal pi_clsPrd2 As String = "") As DataSet

        Dim ls_SQL As String = ""
        Dim ls_WCls As String = ""
        Try
            Dim i As Integer

            Dim ldt_Header As DataTable

            ' Dates arrive as Object with "" as the default, so IsDate decides whether each bound
            ' is used. Both valid gives an inclusive range or a single day. Only one valid gives
            ' that day alone. Neither leaves the clause empty, so dates are not filtered.
            If (IsDate(pi_dtDate1) And IsDate(pi_dtDate2)) Then
                ' Equal bounds become a plain equality rather than a range that would give the
                ' same rows.
                If pi_dtDate1 = pi_dtDate2 Then
                    ls_WCls = "a.POSDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    ls_WCls = "a.POSDate>=" & pc_StrToSQL(pi_dtDate1) & " AND a.POSDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    ls_WCls = "a.POSDate=" & pc_StrToSQL(pi_dtDate1)
                ElseIf IsDate(pi_dtDate2) Then
                    ls_WCls = "a.POSDate=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If

            ' The closing-period filter and the ClosingPeriod column are used only for head
            ' office. For other sites pi_clsPrd1 and pi_clsPrd2 are ignored.
            If G_isHeadOffice Then
                'ADD CLOSE PERIOD RANGE 20170328
                If IsDate(pi_clsPrd1) And IsDate(pi_clsPrd2) Then
                    ' This follows the same rules as the dates: equal bounds become one value, and
                    ' a lone valid bound becomes an equality. The IIf adds " AND " only if a date
                    ' condition was already written.
                    If pi_clsPrd1 = pi_clsPrd2 Then
                        ls_WCls = ls_WCls & IIf(ls_WCls = "", "", " AND ") & "a." & "ClosingPeriod" & "=" & pc_StrToSQL(pi_clsPrd1)
                    Else
                        ls_WCls = ls_WCls & IIf(ls_WCls = "", "", " AND ") & "a." & "ClosingPeriod" & ">=" & pc_StrToSQL(pi_clsPrd1) & " AND a." & "ClosingPeriod" & "<=" & pc_StrToSQL(pi_clsPrd2)
                    End If
                Else
                    If IsDate(pi_clsPrd1) Then
                        ls_WCls = ls_WCls & IIf(ls_WCls = "", "", " AND ") & "a." & "ClosingPeriod" & "=" & pc_StrToSQL(pi_clsPrd1)
                    ElseIf IsDate(pi_clsPrd2) Then
                        ls_WCls = ls_WCls & IIf(ls_WCls = "", "", " AND ") & "a." & "ClosingPeriod" & "=" & pc_StrToSQL(pi_clsPrd2)
                    End If
                End If
            End If

            ' The first table of pi_dsBranch must exist and carry a BranchID column. If not, the
            ' exception is caught below.
            ldt_Header = pi_dsBranch.Tables(0)
            ' An empty branch table adds no IN list, so every branch in vPOSSummary1 is returned.
            If ldt_Header.Rows.Count > 0 Then
                ls_WCls = ls_WCls & IIf(ls_WCls = "", "", " AND ") & "a." & "BranchId" & " IN("
                For i = 0 To ldt_Header.Rows.Count - 1
                    ' The separator is left off after the last row. For three rows, i=0 and i=1
                    ' each add ", " and i=2 adds nothing, which gives "IN(v0, v1, v2)".
                    ls_WCls = ls_WCls & pc_StrToSQL(ldt_Header.Rows(i)("BranchID")) & IIf(i = ldt_Header.Rows.Count - 1, "", ", ")
                Next
                ls_WCls = ls_WCls & ")"
            End If
            ldt_Header = Nothing

            ' A report type of 0 returns one row per branch and date. Any other value returns
            ' totals summed across the selected branches.
            If pi_intRepType = 0 Then
                ' Head office gets the extra ClosingPeriod column. Otherwise the column list is
                ' the same.
                If G_isHeadOffice Then
                    ls_SQL = "SELECT a.BranchId, a.BranchName, a.POSDate, a.Amount, a.TransactionCount, a.BasketSize, a.NetSales, a.ClosingPeriod" _
                            & " FROM vPOSSummary1 a" _
                            & IIf(ls_WCls = "", "", " WHERE " & ls_WCls) _
                            & " ORDER BY a." & "BranchID" & ", a." & "BranchName" & ", a." & "POSDate"
                Else
                    ls_SQL = "SELECT a.BranchId, a.BranchName, a.POSDate, a.Amount, a.TransactionCount, a.BasketSize, a.NetSales" _
                            & " FROM vPOSSummary1 a" _
                            & IIf(ls_WCls = "", "", " WHERE " & ls_WCls) _
                            & " ORDER BY a." & "BranchID" & ", a." & "BranchName" & ", a." & "POSDate"
                End If
            Else
                ' The inner query groups by POSDate, and the outer query labels every row with the
                ' literal 'CONSOLIDATION'. This keeps the same BranchID and BranchName columns as
                ' the per-branch shape. The outer ORDER BY therefore sorts only by date in
                ' practice.
                If G_isHeadOffice Then
                    ls_SQL = "SELECT 'CONSOLIDATION' AS BranchID, 'CONSOLIDATION' AS BranchName, POSDate, AMOUNT,TransactionCount, BASKETSIZE" _
                            & ", NETSALES" _
                            & " FROM (SELECT a.POSDate, SUM(a.Amount)AS AMOUNT, SUM(a.TransactionCount) AS TransactionCount, SUM(a.BASKETSIZE) AS BASKETSIZE" _
                            & ", SUM(a.NETSALES) AS NETSALES" _
                            & ", MAX(a." & "ClosingPeriod" & ") AS ClosingPeriod" _
                            & " FROM vPOSSummary1 a" _
                            & IIf(ls_WCls = "", "", " WHERE " & ls_WCls) _
                            & " GROUP BY a." & "POSDate" _
                            & ") a" _
                            & " ORDER BY " & "BranchID" & ", " & "POSDate"
                Else
                    ls_SQL = "SELECT 'CONSOLIDATION' AS BranchID, 'CONSOLIDATION' AS BranchName, POSDate, AMOUNT,TransactionCount, BASKETSIZE" _
                            & ", NETSALES" _
                            & " FROM (SELECT a.POSDate, SUM(a.Amount)AS AMOUNT, SUM(a.TransactionCount) AS TransactionCount, SUM(a.BASKETSIZE) AS BASKETSIZE" _
                            & ", SUM(a.NETSALES) AS NETSALES" _
                            & " FROM vPOSSummary1 a" _
                            & IIf(ls_WCls = "", "", " WHERE " & ls_WCls) _
                            & " GROUP BY a." & "POSDate" _
                            & ") a" _
                            & " ORDER BY " & "BranchID" & ", " & "POSDate"
                End If
            End If

            ' The finished statement is executed here. The WHERE keyword is added only when
            ' ls_WCls is non-empty.
            GET_RPT_SLSPOSDAILYSUM1 = da_GetDS(ls_SQL)
        Catch ex As Exception
            ' Errors are reported to the user here rather than rethrown.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_RPT_SLSPOSDAILYSUM1 = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Builds the same statement as GET_RPT_SLSPOSDAILYSUM1 from the same arguments, but returns
    ''' the SQL text instead of running it. On failure it shows a message box and returns Nothing.
    ''' </summary>
    Public Function GET_RPT_SLSPOSDAILYSUM1_STR(ByVal pi_dsBranch As DataSet, Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", Optional ByVal pi_intRepType As Integer = 0, Optional ByVal pi_clsPrd1 As String = "", Optional ByVal pi_clsPrd2 As String = "") As String

        Dim ls_SQL As String = ""
        Dim ls_WCls As String = ""
        Try
            Dim i As Integer

            Dim ldt_Header As DataTable

            ' The date filter rules match the executing function: a range, a single day, or no
            ' filter.
            If (IsDate(pi_dtDate1) And IsDate(pi_dtDate2)) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    ls_WCls = "a.POSDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    ls_WCls = "a.POSDate>=" & pc_StrToSQL(pi_dtDate1) & " AND a.POSDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    ls_WCls = "a.POSDate=" & pc_StrToSQL(pi_dtDate1)
                ElseIf IsDate(pi_dtDate2) Then
                    ls_WCls = "a.POSDate=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If

            ' As in the executing function, the closing period is filtered only when
            ' G_isHeadOffice is set.
            If G_isHeadOffice Then
                'ADD CLOSE PERIOD RANGE 20170328
                If IsDate(pi_clsPrd1) And IsDate(pi_clsPrd2) Then
                    If pi_clsPrd1 = pi_clsPrd2 Then
                        ls_WCls = ls_WCls & IIf(ls_WCls = "", "", " AND ") & "a." & "ClosingPeriod" & "=" & pc_StrToSQL(pi_clsPrd1)
                    Else
                        ls_WCls = ls_WCls & IIf(ls_WCls = "", "", " AND ") & "a." & "ClosingPeriod" & ">=" & pc_StrToSQL(pi_clsPrd1) & " AND a." & "ClosingPeriod" & "<=" & pc_StrToSQL(pi_clsPrd2)
                    End If
                Else
                    If IsDate(pi_clsPrd1) Then
                        ls_WCls = ls_WCls & IIf(ls_WCls = "", "", " AND ") & "a." & "ClosingPeriod" & "=" & pc_StrToSQL(pi_clsPrd1)
                    ElseIf IsDate(pi_clsPrd2) Then
                        ls_WCls = ls_WCls & IIf(ls_WCls = "", "", " AND ") & "a." & "ClosingPeriod" & "=" & pc_StrToSQL(pi_clsPrd2)
                    End If
                End If
            End If

            ' An empty branch table again means no branch restriction. A missing table or BranchID
            ' column lands in the Catch block.
            ldt_Header = pi_dsBranch.Tables(0)
            If ldt_Header.Rows.Count > 0 Then
                ls_WCls = ls_WCls & IIf(ls_WCls = "", "", " AND ") & "a." & "BranchId" & " IN("
                For i = 0 To ldt_Header.Rows.Count - 1
                    ls_WCls = ls_WCls & pc_StrToSQL(ldt_Header.Rows(i)("BranchID")) & IIf(i = ldt_Header.Rows.Count - 1, "", ", ")
                Next
                ls_WCls = ls_WCls & ")"
            End If
            ldt_Header = Nothing

            ' The type 0 and consolidated query shapes must stay identical to those in
            ' GET_RPT_SLSPOSDAILYSUM1.
            If pi_intRepType = 0 Then
                If G_isHeadOffice Then
                    ls_SQL = "SELECT a.BranchId, a.BranchName, a.POSDate, a.Amount, a.TransactionCount, a.BasketSize, a.NetSales, a.ClosingPeriod" _
                            & " FROM vPOSSummary1 a" _
                            & IIf(ls_WCls = "", "", " WHERE " & ls_WCls) _
                            & " ORDER BY a." & "BranchID" & ", a." & "BranchName" & ", a." & "POSDate"
                Else
                    ls_SQL = "SELECT a.BranchId, a.BranchName, a.POSDate, a.Amount, a.TransactionCount, a.BasketSize, a.NetSales" _
                            & " FROM vPOSSummary1 a" _
                            & IIf(ls_WCls = "", "", " WHERE " & ls_WCls) _
                            & " ORDER BY a." & "BranchID" & ", a." & "BranchName" & ", a." & "POSDate"
                End If
            Else
                If G_isHeadOffice Then
                    ls_SQL = "SELECT 'CONSOLIDATION' AS BranchID, 'CONSOLIDATION' AS BranchName, POSDate, AMOUNT,TransactionCount, BASKETSIZE" _
                            & ", NETSALES" _
                            & " FROM (SELECT a.POSDate, SUM(a.Amount)AS AMOUNT, SUM(a.TransactionCount) AS TransactionCount, SUM(a.BASKETSIZE) AS BASKETSIZE" _
                            & ", SUM(a.NETSALES) AS NETSALES" _
                            & ", MAX(a." & "ClosingPeriod" & ") AS ClosingPeriod" _
                            & " FROM vPOSSummary1 a" _
                            & IIf(ls_WCls = "", "", " WHERE " & ls_WCls) _
                            & " GROUP BY a." & "POSDate" _
                            & ") a" _
                            & " ORDER BY " & "BranchID" & ", " & "POSDate"
                Else
                    ls_SQL = "SELECT 'CONSOLIDATION' AS BranchID, 'CONSOLIDATION' AS BranchName, POSDate, AMOUNT,TransactionCount, BASKETSIZE" _
                            & ", NETSALES" _
                            & " FROM (SELECT a.POSDate, SUM(a.Amount)AS AMOUNT, SUM(a.TransactionCount) AS TransactionCount, SUM(a.BASKETSIZE) AS BASKETSIZE" _
                            & ", SUM(a.NETSALES) AS NETSALES" _
                            & " FROM vPOSSummary1 a" _
                            & IIf(ls_WCls = "", "", " WHERE " & ls_WCls) _
                            & " GROUP BY a." & "POSDate" _
                            & ") a" _
                            & " ORDER BY " & "BranchID" & ", " & "POSDate"
                End If
            End If

            ' Only the text is returned. Nothing is sent to the database here.
            GET_RPT_SLSPOSDAILYSUM1_STR = ls_SQL
        Catch ex As Exception
            ' Nothing rather than an empty string signals failure to the caller.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_RPT_SLSPOSDAILYSUM1_STR = Nothing
        End Try

    End Function

End Class

' Builds and runs a SQL query that totals point-of-sale amount, net sales, transaction count and
' basket size per calendar month from vPOSSummary1, and returns the result of da_GetDS as a
' DataSet. It first assembles a WHERE fragment in Sf from three sources: optional date bounds,
' optional closing-period bounds when G_isHeadOffice is set, and the branch ids in the first table
' of the supplied DataSet. It then wraps that fragment in one of four SELECT shapes, chosen by the
' report type and the head-office flag. Any error is shown in a message box and the function
' returns Nothing.
Imports System.Data.SqlClient
Partial Public Class clsReport
    ''' <summary>
    ''' A pi_intRepType of 0 yields one row per branch and month; any other value merges all
    ''' filtered branches into one CONSOLIDATION row per month. The date and period parameters
    ''' default to empty strings, which IsDate rejects, so an omitted bound adds no condition.
    ''' </summary>
    Public Function GET_RPT_SLSPOSMONTHLYSUM(ByVal pi_dsBranch As DataSet, Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", _
                                        Optional ByVal pi_intRepType As Integer = 0, Optional ByVal pi_clsPrd1 As Object = "", Optional ByVal pi_clsPrd2 As Object = "") As DataSet
        Dim S As String = ""
        ' Sf collects the filter conditions without the WHERE keyword; each later append adds "
        ' AND " in front only when Sf already holds something.
        Dim Sf As String = ""
        Dim i As Integer
        Try
            Dim tmpTable As DataTable
            ' When both dates are valid, equal values give an equality test and different values
            ' give an inclusive range. When only one date is valid, whichever it is, it gives an
            ' equality test on that date alone. For example, if only pi_dtDate2 is valid, the
            ' filter is a.POSDate equal to that date.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    Sf = "a.POSDate=" & modProcess.pc_StrToSQL(pi_dtDate1)
                Else
                    Sf = "a.POSDate>=" & modProcess.pc_StrToSQL(pi_dtDate1) & " AND a.POSDate<=" & modProcess.pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    Sf = "a.POSDate=" & modProcess.pc_StrToSQL(pi_dtDate1)
                Else
                    If IsDate(pi_dtDate2) Then
                        Sf = "a.POSDate=" & modProcess.pc_StrToSQL(pi_dtDate2)
                    End If
                End If
            End If
            ' The closing-period filter applies only in head-office mode and follows the same
            ' one-bound and two-bound rules as the date filter.
            If G_isHeadOffice Then
                If IsDate(pi_clsPrd1) And IsDate(pi_clsPrd2) Then
                    If pi_clsPrd1 = pi_clsPrd2 Then
                        Sf &= IIf(Sf = "", "", " AND ") & "a." & _
                                "ClosingPeriod" & _
                                "=" & pc_StrToSQL(pi_clsPrd1)
                    Else
                        Sf &= IIf(Sf = "", "", " AND ") & "a." & _
                                "ClosingPeriod" & _
                                ">=" & pc_StrToSQL(pi_clsPrd1) & " AND a." & _
                                "ClosingPeriod" & _
                                "<=" & pc_StrToSQL(pi_clsPrd2)
                    End If
                Else
                    If IsDate(pi_clsPrd1) Then
                        Sf &= IIf(Sf = "", "", " AND ") & "a." & _
                                "ClosingPeriod" & _
                                "=" & pc_StrToSQL(pi_clsPrd1)
                    Else
                        If IsDate(pi_clsPrd2) Then
                            Sf &= IIf(Sf = "", "", " AND ") & "a." & _
                                    "ClosingPeriod" & _
                                    "=" & pc_StrToSQL(pi_clsPrd2)
                        End If
                    End If
                End If
            End If

            ' Tables(0) must exist, otherwise the catch block handles the error. A table with no
            ' rows adds no branch condition, so every branch in the view is summed.
            tmpTable = pi_dsBranch.Tables(0)
            If tmpTable.Rows.Count > 0 Then
                Sf &= IIf(Sf = "", "", " AND ") & "a." & Fields.BranchId & " IN("

                ' With three rows the filter becomes "a.<BranchId field> IN(v1, v2, v3)". Each
                ' value is passed through pc_StrToSQL, and the separator is left out after the
                ' last row.
                For i = 0 To tmpTable.Rows.Count - 1
                    Sf &= pc_StrToSQL(tmpTable.Rows(i).Item(Fields.BranchId)) & IIf(i = tmpTable.Rows.Count - 1, "", ", ")
                Next
                Sf &= ")"
            End If
            tmpTable = Nothing
            ' For type 0 in head-office mode, ClosingPeriod is added to both the select list and
            ' the GROUP BY. This means one branch's month can split into several rows, one per
            ' closing period.
            If pi_intRepType = 0 Then
                If G_isHeadOffice Then
                    S = "SELECT a." & Fields.BranchId & ", a." & Fields.BranchName & ", YEAR(a." & Fields.POSDate & ")AS POSYEAR, MONTH(a." & _
                        Fields.POSDate & ")AS POSMONTH, SUM(a." & _
                        Fields.Amount & ")AS AMOUNT , SUM(a." & _
                        Fields.NetSales & ")AS NETSALES , SUM(a." & _
                        Fields.TransactionCount & ")AS TRAFFIC , SUM(a." & _
                        Fields.BasketSize & ")AS BASKET, a." & _
                        Fields.ClosingPeriod & _
                        " FROM vPOSSummary1 a" & IIf(Sf = "", "", " WHERE " & Sf) & " GROUP BY a." & _
                        Fields.BranchId & ", a." & _
                        Fields.BranchName & ", YEAR(a." & _
                        Fields.POSDate & "), MONTH(a." & _
                        Fields.POSDate & "), a." & _
                        Fields.ClosingPeriod & " ORDER BY a." & _
                        Fields.BranchId & ", a." & _
                        Fields.BranchName & ", YEAR(a." & _
                        Fields.POSDate & "), MONTH(a." & _
                        Fields.POSDate & "), a." & _
                        Fields.ClosingPeriod
                Else
                    S = "SELECT a." & Fields.BranchId & ", a." & Fields.BranchName & ", YEAR(a." & Fields.POSDate & ")AS POSYEAR, MONTH(a." & _
                        Fields.POSDate & ")AS POSMONTH, SUM(a." & _
                        Fields.Amount & ")AS AMOUNT , SUM(a." & _
                        Fields.NetSales & ")AS NETSALES , SUM(a." & _
                        Fields.TransactionCount & ")AS TRAFFIC , SUM(a." & _
                        Fields.BasketSize & ")AS BASKET FROM vPOSSummary1 a" & _
                        IIf(Sf = "", "", " WHERE " & Sf) & " GROUP BY a." & _
                            Fields.BranchId & ", a." & _
                            Fields.BranchName & ", YEAR(a." & _
                            Fields.POSDate & "), MONTH(a." & _
                            Fields.POSDate & ")" & " ORDER BY a." & _
                            Fields.BranchId & ", a." & _
                            Fields.BranchName & ", YEAR(a." & _
                            Fields.POSDate & "), MONTH(a." & _
                            Fields.POSDate & ")"
                End If
            Else
                ' The inner query groups only by year and month, so all filtered branches are
                ' summed together. The outer query adds constant labels and exposes NETSALES,
                ' TRAFFIC and BASKET but not AMOUNT. In head-office mode the inner query also
                ' takes MAX of ClosingPeriod, which the outer list does not return.
                If G_isHeadOffice Then
                    S = "SELECT 'CONSOLIDATION' AS BranchId, 'CONSOLIDATION' AS BranchName, POSYEAR, POSMONTH, NETSALES, TRAFFIC, BASKET " & _
                        " FROM (" & "SELECT YEAR(a." & Fields.POSDate & ")AS POSYEAR, MONTH(a." & _
                        Fields.POSDate & ")AS POSMONTH, SUM(a." & _
                        Fields.Amount & ")AS AMOUNT , SUM(a." & _
                        Fields.NetSales & ")AS NETSALES , SUM(a." & _
                        Fields.TransactionCount & ")AS TRAFFIC , SUM(a." & _
                        Fields.BasketSize & ")AS BASKET, MAX(a." & _
                        Fields.ClosingPeriod & ") AS ClosingPeriod" & _
                        " FROM vPOSSummary1 a" & IIf(Sf = "", "", " WHERE " & Sf) & " GROUP BY YEAR(a." & _
                        Fields.POSDate & "), MONTH(a." & _
                        Fields.POSDate & ")" & _
                        ") a" & " ORDER BY " & _
                        Fields.BranchId & ", POSYEAR, POSMONTH"
                Else
                    S = "SELECT 'CONSOLIDATION' AS BranchId, 'CONSOLIDATION' AS BranchName, POSYEAR, POSMONTH, NETSALES, TRAFFIC, BASKET " & _
                        " FROM (" & "SELECT YEAR(a." & Fields.POSDate & ")AS POSYEAR, MONTH(a." & _
                        Fields.POSDate & ")AS POSMONTH, SUM(a." & _
                        Fields.Amount & ")AS AMOUNT , SUM(a." & _
                        Fields.NetSales & ")AS NETSALES , SUM(a." & _
                        Fields.TransactionCount & ")AS TRAFFIC , SUM(a." & _
                        Fields.BasketSize & ")AS BASKET FROM vPOSSummary1 a" & _
                        IIf(Sf = "", "", " WHERE " & Sf) & " GROUP BY YEAR(a." & _
                            Fields.POSDate & "), MONTH(a." & _
                            Fields.POSDate & ")" & _
                            ") a" & " ORDER BY " & _
                            Fields.BranchId & ", POSYEAR, POSMONTH"
                End If
            End If

            GET_RPT_SLSPOSMONTHLYSUM = da_GetDS(S)

        Catch ex As Exception
            ' Any failure, including a missing branch table, is reported to the user instead of
            ' being rethrown. The function then returns Nothing, so callers must test for Nothing
            ' before using the DataSet.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_RPT_SLSPOSMONTHLYSUM = Nothing
        End Try
    End Function
End Class

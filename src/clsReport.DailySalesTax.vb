' Builds and runs a daily sales-tax summary query against vPOSSummary2. The query is filtered by
' POS date, by closing period when running as head office, and by the branch IDs in the supplied
' dataset. Report type 0 returns one row per branch and date; any other value merges all branches
' into one row per date labelled CONSOLIDATION. On an error the message is shown in a box and the
' function returns Nothing.
Partial Public Class clsReport
    'Sales
    Public Function GET_RPT_SLSPOSDAILYSUM2(ByVal pi_dsBranch As DataSet, Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", Optional ByVal pi_intRepType As Integer = 0, Optional ByVal pi_clsPrd1 As String = "", Optional ByVal pi_clsPrd2 As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strFilter As String = ""
        Dim intCtr As Integer
        Try
            ' Two valid, equal dates, or a single valid date, give an equality filter; two
            ' different dates give an inclusive range. Without a valid date no date condition is
            ' added.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    strFilter = "a.POSDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    strFilter = "a.POSDate>=" & pc_StrToSQL(pi_dtDate1) & " AND a.POSDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            ElseIf IsDate(pi_dtDate1) Then
                strFilter = "a.POSDate=" & pc_StrToSQL(pi_dtDate1)
            ElseIf IsDate(pi_dtDate2) Then
                strFilter = "a.POSDate=" & pc_StrToSQL(pi_dtDate2)
            End If
            ' The closing-period condition is added only for head office, with the same
            ' one-or-two-value rules as the dates, joined by AND.
            If G_isHeadOffice = True Then
                If IsDate(pi_clsPrd1) And IsDate(pi_clsPrd2) Then
                    If pi_clsPrd1 = pi_clsPrd2 Then
                        strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "a." & "ClosingPeriod" & "=" & pc_StrToSQL(pi_clsPrd1)
                    Else
                        strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "a." & "ClosingPeriod" & ">=" & pc_StrToSQL(pi_clsPrd1) & " AND a." & "ClosingPeriod" & "<=" & pc_StrToSQL(pi_clsPrd2)
                    End If
                ElseIf IsDate(pi_clsPrd1) Then
                    strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "a." & "ClosingPeriod" & "=" & pc_StrToSQL(pi_clsPrd1)
                ElseIf IsDate(pi_clsPrd2) Then
                    strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "a." & "ClosingPeriod" & "=" & pc_StrToSQL(pi_clsPrd2)
                End If
            End If
            With pi_dsBranch.Tables(0)
                If .Rows.Count > 0 Then
                    ' Each BranchID is passed through pc_StrToSQL, with a comma after every item
                    ' but the last; an empty table adds no branch condition, so no branch is
                    ' excluded.
                    strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "a." & "BranchId" & " IN("
                    For intCtr = 0 To .Rows.Count - 1
                        strFilter = strFilter & pc_StrToSQL(.Rows(intCtr)("BranchID")) & IIf(intCtr = .Rows.Count - 1, "", ", ")
                    Next
                    strFilter = strFilter & ")"
                End If
            End With
            If pi_intRepType = 0 Then
                ' BKP and BTKP are reduced by their discount columns before summing.
                strSQL = "SELECT a.BranchId, a.BranchName, a.POSDate, SUM(a.BKP - a.DiscBKP)AS BKP, SUM(a.BTKP - a.DiscBTKP)AS BTKP, SUM(a.TaxAmount)AS TaxAmount, SUM(a.ExtraCharge)AS ExtraCharge, SUM(a.TotalStruct)AS TotalStruct " & _
                        "FROM vPOSSummary2 a" & IIf(strFilter = "", "", " WHERE " & strFilter) & " GROUP BY a." & "BranchId" & ", a." & "BranchName" & ", a." & "POSDate" & " ORDER BY a." & "BranchId" & ", a." & "BranchName" & ", a." & "POSDate"
            Else
                ' The inner query sums all filtered branches per POSDate; the outer query adds
                ' constant labels so the columns match the type-0 layout.
                strSQL = "SELECT 'CONSOLIDATION' AS BranchId, 'CONSOLIDATION' AS BranchName, POSDate, BKP, BTKP, TaxAmount, ExtraCharge, TotalStruct " & _
                    "FROM (SELECT a.POSDate, SUM(a.BKP - a.DiscBKP)AS BKP, SUM(a.BTKP - a.DiscBTKP)AS BTKP, SUM(a.TaxAmount)AS TaxAmount, SUM(a.ExtraCharge)AS ExtraCharge, SUM(a.TotalStruct)AS TotalStruct " & _
                    "FROM vPOSSummary2 a" & IIf(strFilter = "", "", " WHERE " & strFilter) & " GROUP BY a." & "POSDate" & ") a" & " ORDER BY " & "BranchId" & ", " & "POSDate"
            End If

            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function
End Class

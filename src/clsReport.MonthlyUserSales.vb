' Builds the SQL for two point-of-sale sales reports: a monthly summary and a line-by-line detail
' listing per user. Each function first assembles a criteria string from dates, branches and other
' optional filters, adding " AND " only once earlier text exists, then places it in a fixed SELECT
' as a WHERE clause only when it is non-empty. The global G_isHeadOffice flag decides whether
' closing-period filters and columns take part in the summary. The summary function returns its
' SQL text for the caller to run, while the detail function runs its own SQL through da_GetDS and
' returns the resulting DataSet.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class clsReport

    ''' <summary>
    ''' Returns monthly summary SQL over vPOSSummary1; pi_intRepType 0 gives one row per branch per
    ''' month, and any other value gives one consolidated row per month across all selected
    ''' branches. Date and closing-period arguments default to "" so that IsDate rejects them and
    ''' they add no filter.
    ''' </summary>
    Public Function GET_RPT_SLSPOSMONTHLYSUM_STR(
        ByVal pi_dsBranch As DataSet,
        Optional ByVal pi_dtDate1 As Object = "",
        Optional ByVal pi_dtDate2 As Object = "",
        Optional ByVal pi_intRepType As Integer = 0,
        Optional ByVal pi_clsPrd1 As Object = "",
        Optional ByVal pi_clsPrd2 As Object = ""
    ) As String

        Dim strSQL As String = ""
        Dim strCrit As String = ""
        Dim II As Integer
        Try
            ' Two valid dates that compare equal give a single equality test; otherwise they give
            ' an inclusive range. With only one valid date, the query matches that exact day and
            ' does not use an open-ended range.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    strCrit = "a.POSDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    strCrit = "a.POSDate>=" & pc_StrToSQL(pi_dtDate1) & " AND a.POSDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            ElseIf IsDate(pi_dtDate1) Then
                strCrit = "a.POSDate=" & pc_StrToSQL(pi_dtDate1)
            ElseIf IsDate(pi_dtDate2) Then
                strCrit = "a.POSDate=" & pc_StrToSQL(pi_dtDate2)
            End If

            ' Closing-period filtering is applied only for head office and follows the same
            ' single-value or inclusive-range rules as the dates above.
            If G_isHeadOffice Then
                If IsDate(pi_clsPrd1) And IsDate(pi_clsPrd2) Then
                    If pi_clsPrd1 = pi_clsPrd2 Then
                        strCrit &= IIf(strCrit = "", "", " AND ") & "a." & "ClosingPeriod" & "=" & pc_StrToSQL(pi_clsPrd1)
                    Else
                        strCrit &= IIf(strCrit = "", "", " AND ") & "a." & "ClosingPeriod" & ">=" & pc_StrToSQL(pi_clsPrd1) _
                                & " AND a." & "ClosingPeriod" & "<=" & pc_StrToSQL(pi_clsPrd2)
                    End If
                ElseIf IsDate(pi_clsPrd1) Then
                    strCrit &= IIf(strCrit = "", "", " AND ") & "a." & "ClosingPeriod" & "=" & pc_StrToSQL(pi_clsPrd1)
                ElseIf IsDate(pi_clsPrd2) Then
                    strCrit &= IIf(strCrit = "", "", " AND ") & "a." & "ClosingPeriod" & "=" & pc_StrToSQL(pi_clsPrd2)
                End If
            End If

            ' Only the first table of pi_dsBranch is read, and each of its rows must have a
            ' BranchId column. An empty table adds no branch restriction, so every branch in the
            ' view is included.
            With pi_dsBranch.Tables(0)
                If .Rows.Count > 0 Then
                    strCrit &= IIf(strCrit = "", "", " AND ") & "a." & "BranchId" & " IN("
                    For II = 0 To .Rows.Count - 1
                        ' The separator is left off after the last row, so two rows B1 and B2 give
                        ' "IN(" followed by the two converted values, separated by ", ", and then
                        ' the closing ")".
                        strCrit &= pc_StrToSQL(.Rows(II).Item("BranchId")) & IIf(II = .Rows.Count - 1, "", ", ")
                    Next
                    strCrit &= ")"
                End If
            End With


            ' For head office, ClosingPeriod is selected, grouped and ordered, so a branch month
            ' that spans two closing periods yields two rows instead of one.
            If pi_intRepType = 0 Then
                If G_isHeadOffice = True Then
                    strSQL = "SELECT " & _
                             "a.BranchId, " & _
                             "a.BranchName, " & _
                             "YEAR(a.POSDate)AS POSYEAR, " & _
                             "MONTH(a.POSDate)AS POSMONTH, " & _
                             "SUM(a.Amount)AS AMOUNT , " & _
                             "SUM(a.NetSales)AS NETSALES , " & _
                             "SUM(a.TransactionCount)AS TRAFFIC , " & _
                             "SUM(a.BasketSize)AS BASKET, " & _
                             "a." & "ClosingPeriod" & " " & _
                             "FROM " & "vPOSSummary1" & " " & "a" & _
                             IIf(strCrit = "", "", " WHERE " & strCrit) & " " & _
                             "GROUP BY a." & "BranchId" & ", a." & "BranchName" & ", YEAR(a." & "POSDate" & "), MONTH(a." & "POSDate" & "), a." & "ClosingPeriod" & " " & _
                             "ORDER BY a." & "BranchId" & ", a." & "BranchName" & ", YEAR(a." & "POSDate" & "), MONTH(a." & "POSDate" & "), a." & "ClosingPeriod"
                Else
                    strSQL = "SELECT " & _
                             "a.BranchId, " & _
                             "a.BranchName, " & _
                             "YEAR(a.POSDate)AS POSYEAR, " & _
                             "MONTH(a.POSDate)AS POSMONTH, " & _
                             "SUM(a.Amount)AS AMOUNT , " & _
                             "SUM(a.NetSales)AS NETSALES , " & _
                             "SUM(a.TransactionCount)AS TRAFFIC , " & _
                             "SUM(a.BasketSize)AS BASKET " & _
                             "FROM " & "vPOSSummary1" & " " & "a" & _
                             IIf(strCrit = "", "", " WHERE " & strCrit) & " " & _
                             "GROUP BY a." & "BranchId" & ", a." & "BranchName" & ", YEAR(a." & "POSDate" & "), MONTH(a." & "POSDate" & ")" & _
                             " " & _
                             "ORDER BY a." & "BranchId" & ", a." & "BranchName" & ", YEAR(a." & "POSDate" & "), MONTH(a." & "POSDate" & ")"
                End If
            Else
                ' The inner query totals all matching branches per year and month. The outer query
                ' then labels each row with the constant 'CONSOLIDATION' for BranchId and
                ' BranchName, so the report has the same columns as the per-branch layout. AMOUNT,
                ' and the head-office MAX(ClosingPeriod), are computed inside but not passed out.
                ' Because BranchId is constant, the ordering effectively runs by year and month.
                If G_isHeadOffice = True Then
                    strSQL = "SELECT " & _
                             "'CONSOLIDATION' AS BranchId, " & _
                             "'CONSOLIDATION' AS BranchName, " & _
                             "POSYEAR, " & _
                             "POSMONTH, " & _
                             "NETSALES, " & _
                             "TRAFFIC, " & _
                             "BASKET  " & _
                             "FROM " & _
                             "(" & _
                             "SELECT " & _
                             "YEAR(a.POSDate)AS POSYEAR, " & _
                             "MONTH(a.POSDate)AS POSMONTH, " & _
                             "SUM(a.Amount)AS AMOUNT , " & _
                             "SUM(a.NetSales)AS NETSALES , " & _
                             "SUM(a.TransactionCount)AS TRAFFIC , " & _
                             "SUM(a.BasketSize)AS BASKET, " & _
                             "MAX(a." & "ClosingPeriod" & ") AS ClosingPeriod " & _
                             "FROM " & "vPOSSummary1" & " " & "a" & _
                             IIf(strCrit = "", "", " WHERE " & strCrit) & " " & _
                             "GROUP BY YEAR(a." & "POSDate" & "), MONTH(a." & "POSDate" & ")" & _
                             ") a" & _
                             " " & _
                             "ORDER BY " & "BranchId" & ", POSYEAR, POSMONTH"
                Else
                    strSQL = "SELECT " & _
                             "'CONSOLIDATION' AS BranchId, " & _
                             "'CONSOLIDATION' AS BranchName, " & _
                             "POSYEAR, " & _
                             "POSMONTH, " & _
                             "NETSALES, " & _
                             "TRAFFIC, " & _
                             "BASKET  " & _
                             "FROM " & _
                             "(" & _
                             "SELECT " & _
                             "YEAR(a.POSDate)AS POSYEAR, " & _
                             "MONTH(a.POSDate)AS POSMONTH, " & _
                             "SUM(a.Amount)AS AMOUNT , " & _
                             "SUM(a.NetSales)AS NETSALES , " & _
                             "SUM(a.TransactionCount)AS TRAFFIC , " & _
                             "SUM(a.BasketSize)AS BASKET " & _
                             "FROM " & "vPOSSummary1" & " " & "a" & _
                             IIf(strCrit = "", "", " WHERE " & strCrit) & " " & _
                             "GROUP BY YEAR(a." & "POSDate" & "), MONTH(a." & "POSDate" & ")" & _
                             ") a" & _
                             " " & _
                             "ORDER BY " & "BranchId" & ", POSYEAR, POSMONTH"
                End If
            End If

            Return strSQL

        Catch ex As Exception
            ' Any error is shown to the user and Nothing is returned, so callers must check for
            ' Nothing before using the SQL.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns POS line items (item, quantity, price, tax, subtotal) with their header's branch,
    ''' user, receipt number and date, filtered by date, branch list and optionally a single user.
    ''' The criteria refer to the header alias b and not to the detail rows.
    ''' </summary>
    Public Function GET_RPT_SLSPOSBYUSERDET(
                    ByVal pi_dsBranch As DataSet,
                    Optional ByVal pi_dtDate1 As Object = "",
                    Optional ByVal pi_dtDate2 As Object = "",
                    Optional ByVal pi_strIdUser As String = ""
                 ) As DataSet

        Dim strSQL As String = ""
        Dim strCrit As String = ""
        Dim II As Integer
        Try

            ' The date rules match the summary function: an inclusive range when two dates differ,
            ' and an exact-day match when only one date is valid or both are equal.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    strCrit = "b.POSDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    strCrit = "b.POSDate>=" & pc_StrToSQL(pi_dtDate1) & " AND b.POSDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            ElseIf IsDate(pi_dtDate1) Then
                strCrit = "b.POSDate=" & pc_StrToSQL(pi_dtDate1)
            ElseIf IsDate(pi_dtDate2) Then
                strCrit = "b.POSDate=" & pc_StrToSQL(pi_dtDate2)
            End If

            ' As in the summary, an empty branch table leaves branch unrestricted, and each branch
            ' value is passed through pc_StrToSQL before it is appended.
            With pi_dsBranch.Tables(0)
                If .Rows.Count > 0 Then
                    strCrit &= IIf(strCrit = "", "", " AND ") & "b." & "BranchId" & " IN("
                    For II = 0 To .Rows.Count - 1
                        strCrit &= pc_StrToSQL(.Rows(II).Item("BranchId")) & IIf(II = .Rows.Count - 1, "", ", ")
                    Next
                    strCrit &= ")"
                End If
            End With

            ' A user id made only of spaces counts as empty after Trim, so it adds no user filter.
            If Trim(pi_strIdUser) <> "" Then
                strCrit &= IIf(strCrit = "", "", " AND ") & "b." & "UserID" & "=" & pc_StrToSQL(pi_strIdUser)
            End If

            ' Details are left-joined to their header, branch and sub-region. Because the filters
            ' test b columns in WHERE, any active filter excludes detail rows that have no
            ' matching S_POS header, since their b values are NULL. The sort groups lines by
            ' branch, then user, date and receipt, with items in name order within each receipt.
            strSQL = "SELECT b.BranchId, c.BranchName, b.UserID, b.POSNo, b.POSDate, a.ID, a.ItemID, " & _
                     "a.ItemName, a.Qty, a.UOM, a.Price, a.TaxAmount, a.Subtotal FROM S_POSDetail a LEFT JOIN" & _
                     " S_POS b ON a.POSNo=b.POSNo LEFT JOIN M_Branch c ON b.BranchId= c.BranchId LEFT JOIN" & _
                     " M_SubRegion d ON c.SubRegionID= d.SubRegionID" & _
                     IIf(strCrit = "", "", " WHERE " & strCrit) & _
                     " ORDER BY  b." & "BranchId" & ",b." & "UserID" & ", " & "b." & "POSDate" & _
                     ", b." & "POSNo" & ", a." & "ItemName" & ", a." & "ItemID" & ""

            ' The finished SQL is handed to da_GetDS, and its DataSet is returned directly. On an
            ' exception the catch below returns Nothing instead.
            Return da_GetDS(strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

End Class

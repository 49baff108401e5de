Imports excel = Microsoft.Office.Interop.Excel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Partial Public Class clsReport

    ''' <summary>
    ''' Builds and runs a sales-margin summary query over the vRptSalesMargin view and returns the
    ''' result set. Optional POS date bounds, closing-period bounds (head office only), a branch
    ''' list from the first table of pi_dsBranch and two category filters each become a clause, and
    ''' the clauses are joined with AND into one WHERE string. pi_intRepType then chooses rows per
    ''' branch (0) or one consolidated set, and pi_intView chooses grouping by category (0) or by
    ''' item. The SQL goes to da_GetDS, and any exception returns Nothing, so callers must check for
    ''' it.
    ''' </summary>
    Public Function GET_RPT_SALESMARGIN( _
                                        ByVal pi_dsBranch As DataSet, _
                                        Optional ByVal pi_dtDate1 As Object = "", _
                                        Optional ByVal pi_dtDate2 As Object = "", _
                                        Optional ByVal pi_intRepType As Integer = 0, _
                                        Optional ByVal pi_intView As Integer = 0, _
                                        Optional ByVal pi_strInIdItemCats1 As String = "", _
                                        Optional ByVal pi_strInIdItemCats2 As String = "", _
                                        Optional ByVal pi_clsPrd1 As String = "", _
                                        Optional ByVal pi_clsPrd2 As String = "" _
                                        ) As DataSet
        Dim v_strSQL As String = ""
        Dim v_strWh As String = ""
        Dim i As Integer

        Try
            ' If both dates are valid, equal dates match a single day and different dates give an
            ' inclusive range, so the 1st to the 31st keeps both end days. With one valid date
            ' only that day matches. With neither, no date clause is added and all dates are
            ' included.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    v_strWh = "a.POSDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    v_strWh = "a.POSDate>=" & pc_StrToSQL(pi_dtDate1) & " AND a.POSDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            ElseIf IsDate(pi_dtDate1) Then
                v_strWh = "a.POSDate=" & pc_StrToSQL(pi_dtDate1)
            ElseIf IsDate(pi_dtDate2) Then
                v_strWh = "a.POSDate=" & pc_StrToSQL(pi_dtDate2)
            End If
            ' Closing-period filtering applies only when G_isHeadOffice is set, and the period
            ' arguments are ignored otherwise. The rules are the same as for dates: equal or
            ' single values match exactly, and two different values give an inclusive range.
            If G_isHeadOffice Then
                If IsDate(pi_clsPrd1) And IsDate(pi_clsPrd2) Then
                    'If periode input one month only
                    If pi_clsPrd1 = pi_clsPrd2 Then
                        ' A clause gets the " AND " prefix only when v_strWh already holds
                        ' something, so the first clause never starts with AND.
                        v_strWh = v_strWh & IIf(v_strWh = "", "", " AND ") & "a." & "ClosingPeriod" & "=" & pc_StrToSQL(pi_clsPrd1)
                    Else
                        v_strWh = v_strWh & IIf(v_strWh = "", "", " AND ") & "a." & "ClosingPeriod" & ">=" & pc_StrToSQL(pi_clsPrd1) & " AND " & "a." & "ClosingPeriod" & "<=" & pc_StrToSQL(pi_clsPrd2)
                    End If
                ElseIf IsDate(pi_clsPrd1) Then
                    v_strWh = v_strWh & IIf(v_strWh = "", "", " AND ") & "a." & "ClosingPeriod" & "=" & pc_StrToSQL(pi_clsPrd1)
                ElseIf IsDate(pi_clsPrd2) Then
                    v_strWh = v_strWh & IIf(v_strWh = "", "", " AND ") & "a." & "ClosingPeriod" & "=" & pc_StrToSQL(pi_clsPrd2)
                End If
            End If

            With pi_dsBranch.Tables(0)
                ' An empty branch table adds no branch filter, so every branch in the view is
                ' included rather than none.
                If .Rows.Count > 0 Then
                    v_strWh = v_strWh & IIf(v_strWh = "", "", " AND ") & "a." & "BranchId" & " IN("
                    For i = 0 To .Rows.Count - 1
                        ' Each BranchId is quoted through pc_StrToSQL, and a comma follows every
                        ' id except the last, so two rows give IN(first, second).
                        v_strWh = v_strWh & pc_StrToSQL(.Rows(i)("BranchId")) & IIf(i = .Rows.Count - 1, "", ", ")
                    Next
                    v_strWh = v_strWh & ")"
                End If
            End With

            ' These category strings are inserted as given, without quoting, so the caller must
            ' pass an already formatted comma-separated list. A blank or whitespace-only string
            ' skips the filter.
            If Trim(pi_strInIdItemCats1) <> "" Then v_strWh = v_strWh & IIf(v_strWh = "", "", " AND ") & "a." & "CategoryType" & " in (" & pi_strInIdItemCats1 & ")"
            If Trim(pi_strInIdItemCats2) <> "" Then v_strWh = v_strWh & IIf(v_strWh = "", "", " AND ") & "a." & "CategoryID" & " in (" & pi_strInIdItemCats2 & ")"
            If pi_intRepType = 0 Then
                If pi_intView = 0 Then
                    ' PERCMARGIN is margin as a percentage of cost, not of price. Price 150 and
                    ' COGS 100 give MARGIN 50 and PERCMARGIN 50. A zero COGS total yields 0
                    ' instead of dividing by zero.
                    v_strSQL = "SELECT a.BranchId, a.BranchName, a.CategoryId AS ID, a.CategoryName AS DESCRIPTON, " & _
                                "SUM(a.Qty) AS Qty, SUM(a.Price) AS Price, SUM(a.COGS) AS COGS, SUM(a.Price- a.COGS) AS MARGIN, " & _
                                "CASE WHEN SUM(a.COGS) = 0 THEN 0 ELSE SUM(a.Price- a.COGS) / SUM(a.COGS) * 100 END AS PERCMARGIN " & _
                                "FROM vRptSalesMargin a" & IIf(v_strWh = "", "", " WHERE " & v_strWh) & " GROUP BY a." & "BranchId" & ", a." & "BranchName" & ", a." & "CategoryId" & ", a." & "CategoryName" & " ORDER BY a." & "BranchId" & ", a." & "CategoryId"
                Else
                    ' The item view uses the same columns but groups by ItemID and ItemName,
                    ' giving one row per branch and item.
                    v_strSQL = "SELECT a.BranchId, a.BranchName, a.ItemID AS ID, a.ItemName AS DESCRIPTON, " & _
                                "SUM(a.Qty) AS Qty, SUM(a.Price) AS Price, SUM(a.COGS) AS COGS, SUM(a.Price- a.COGS) AS MARGIN, " & _
                                "CASE WHEN SUM(a.COGS) = 0 THEN 0 ELSE SUM(a.Price- a.COGS) / SUM(a.COGS) * 100 END AS PERCMARGIN " & _
                                "FROM vRptSalesMargin a" & IIf(v_strWh = "", "", " WHERE " & v_strWh) & " GROUP BY a." & "BranchId" & ", a." & "BranchName" & ", a." & "ItemID" & ", a." & "ItemName" & " ORDER BY a." & "BranchId" & ", a." & "ItemID"
                End If
            Else
                If pi_intView = 0 Then
                    ' Branch is left out of GROUP BY here, so all selected branches merge into one
                    ' row per category. The literal CONSOLIDATION fills both branch columns, which
                    ' keeps the column layout the same as the per-branch query.
                    v_strSQL = "SELECT 'CONSOLIDATION' AS BranchId, 'CONSOLIDATION' AS BranchName, a.CategoryId AS ID, a.CategoryName AS DESCRIPTON, " & _
                                "SUM(a.Qty) AS Qty, SUM(a.Price) AS Price, SUM(a.COGS) AS COGS, SUM(a.Price- a.COGS) AS MARGIN, " & _
                                "CASE WHEN SUM(a.COGS) = 0 THEN 0 ELSE SUM(a.Price- a.COGS) / SUM(a.COGS) * 100 END AS PERCMARGIN " & _
                                "FROM vRptSalesMargin a" & IIf(v_strWh = "", "", " WHERE " & v_strWh) & " GROUP BY a." & "CategoryId" & ", a." & "CategoryName" & " ORDER BY " & "BranchId" & ", a." & "CategoryId"
                Else
                    v_strSQL = "SELECT 'CONSOLIDATION' AS BranchId, 'CONSOLIDATION' AS BranchName, a.ItemID AS ID, a.ItemName AS DESCRIPTON, " & _
                                "SUM(a.Qty) AS Qty, SUM(a.Price) AS Price, SUM(a.COGS) AS COGS, SUM(a.Price- a.COGS) AS MARGIN, " & _
                                "CASE WHEN SUM(a.COGS) = 0 THEN 0 ELSE SUM(a.Price- a.COGS) / SUM(a.COGS) * 100 END AS PERCMARGIN " & _
                                "FROM vRptSalesMargin a" & IIf(v_strWh = "", "", " WHERE " & v_strWh) & " GROUP BY a." & "ItemID" & ", a." & "ItemName" & " ORDER BY " & "BranchId" & ", a." & "ItemID"
                End If
            End If
            ' The grouped rows come back from da_GetDS, and every report variant has the same
            ' columns.
            GET_RPT_SALESMARGIN = da_GetDS(v_strSQL)
        Catch ex As Exception
            ' The exception is not rethrown. The user sees the message, and the caller receives
            ' Nothing instead of a DataSet.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_RPT_SALESMARGIN = Nothing
        End Try
    End Function


End Class

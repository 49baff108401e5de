Partial Public Class clsReport
    ''' <summary>
    ''' Builds and runs a query over vRptPOvsGR, filtered by goods-receipt date and by the suppliers
    ''' listed in the first table of pi_dsSupplier. It returns the DataSet that da_GetDS produces,
    ''' or Nothing after showing an error box. Both date arguments default to "", which IsDate
    ''' rejects, so leaving both out turns the date filter off.
    ''' </summary>
    Public Function GET_RPT_POVsGR(ByVal pi_dsSupplier As DataSet, Optional ByVal pi_dtDate1 As Object = "", _
                                    Optional ByVal pi_dtDate2 As Object = "") As DataSet
        Dim lc_strSQL As String = ""
        Dim lc_strWhere As String = ""
        Try
            ' When both dates are valid, equal values give a one-day match and different values
            ' give an inclusive range from the first date to the second. The dates are not
            ' swapped, so a first date later than the second matches no rows.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    lc_strWhere = "a." & "GRDate" & "=" & pc_StrToSQL(pi_dtDate1)
                Else
                    lc_strWhere = "a." & "GRDate" & ">=" & pc_StrToSQL(pi_dtDate1) & " AND " & "a." & "GRDate" & "<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                ' When only one date is valid, that date alone is matched, whichever argument held
                ' it.
                If IsDate(pi_dtDate1) Then
                    lc_strWhere = "a." & "GRDate" & "=" & pc_StrToSQL(pi_dtDate1)
                ElseIf IsDate(pi_dtDate2) Then
                    lc_strWhere = "a." & "GRDate" & "=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If

            ' Tables(0) must exist and its rows must have a SupplierId column; a missing table or
            ' column throws and is handled by the Catch below.
            Dim ldt As DataTable = pi_dsSupplier.Tables(0)
            ' An empty supplier table adds no supplier condition, so every supplier in the view is
            ' returned.
            If ldt.Rows.Count > 0 Then
                ' " AND " is inserted only when a date condition has already been written.
                lc_strWhere = lc_strWhere & IIf(lc_strWhere = "", "", " AND ") & "a." & "SupplierID" & " IN ("
                ' Every row except the last is followed by ", ". With three rows, i = 0 and i = 1
                ' add a separator and i = 2 does not, giving IN (s0, s1, s2).
                For i As Integer = 0 To ldt.Rows.Count - 1
                    lc_strWhere = lc_strWhere & pc_StrToSQL(ldt.Rows(i).Item("SupplierId")) & IIf(i = ldt.Rows.Count - 1, "", ", ")
                Next
                lc_strWhere = lc_strWhere & ")"

            End If
            ldt = Nothing

            ' WHERE is added only when some filter was built. Rows are ordered by supplier and
            ' then by receipt date.
            lc_strSQL = "SELECT * FROM vRptPOvsGR a" & IIf(lc_strWhere = "", "", " WHERE " & lc_strWhere) & _
                        " ORDER BY a." & "SupplierID" & ", a." & "GRDate"
            Return da_GetDS(lc_strSQL)
        Catch ex As Exception
            ' Errors are shown to the user here instead of being rethrown, so callers must check
            ' the result for Nothing.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds its filter the same way as GET_RPT_POVsGR, but on order date (PODate) over
    ''' vRptSLSupplier, and it aggregates the rows to one per supplier.
    ''' </summary>
    Public Function GET_RPT_SLSupplier(ByVal pi_dsSupplier As DataSet, Optional ByVal pi_dtDate1 As Object = "", _
                                    Optional ByVal pi_dtDate2 As Object = "") As DataSet
        Dim lc_strSQL As String = ""
        Dim lc_strWhere As String = ""
        Try
            ' The order-date filter follows the same three cases: an equal pair, an inclusive
            ' range, or the single valid date.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    lc_strWhere = "a." & "PODate" & "=" & pc_StrToSQL(pi_dtDate1)
                Else
                    lc_strWhere = "a." & "PODate" & ">=" & pc_StrToSQL(pi_dtDate1) & " AND " & "a." & "PODate" & "<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    lc_strWhere = "a." & "PODate" & "=" & pc_StrToSQL(pi_dtDate1)
                ElseIf IsDate(pi_dtDate2) Then
                    lc_strWhere = "a." & "PODate" & "=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If

            ' If the supplier table is empty, no IN list is added and every supplier in
            ' vRptSLSupplier is aggregated.
            Dim ldt As DataTable = pi_dsSupplier.Tables(0)
            If ldt.Rows.Count > 0 Then
                lc_strWhere = lc_strWhere & IIf(lc_strWhere = "", "", " AND ") & "a." & "SupplierId" & " IN ("
                For i As Integer = 0 To ldt.Rows.Count - 1
                    lc_strWhere = lc_strWhere & pc_StrToSQL(ldt.Rows(i).Item("SupplierId")) & IIf(i = ldt.Rows.Count - 1, "", ", ")
                Next
                lc_strWhere = lc_strWhere & ")"

            End If
            ldt = Nothing

            ' The date arguments are echoed back as the constant columns FromDate and ToDate
            ' through pc_StrToSQL. This happens even when they were not valid dates and so did not
            ' filter, so the output always carries what the caller passed. SLQtyPersen divides the
            ' summed received quantity by the summed ordered quantity before multiplying by 100.
            ' For example, 45 received of 50 ordered gives 0.9 * 100 = 90 for non-integer columns.
            ' ISNULL turns a NULL result into 0.
            lc_strSQL = "SELECT " & pc_StrToSQL(pi_dtDate1) & " FromDate, " & pc_StrToSQL(pi_dtDate2) & " ToDate, " & _
                        "SupplierID, SupplierName, SUM(QtyOrder) QtyOrder, SUM(QtyGR) QtyGR, " & _
                        "ISNULL(SUM(QtyGR) / SUM(QtyOrder) * 100, 0) AS SLQtyPersen " & _
                        "FROM vRptSLSupplier a" & IIf(lc_strWhere = "", "", " WHERE " & lc_strWhere) & _
                        " GROUP BY SupplierID, SupplierName"
            Return da_GetDS(lc_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Produces the same SQL text that GET_RPT_SLSupplier runs, but does not execute it. The two
    ''' bodies must be edited together to keep the returned text and the executed query identical.
    ''' </summary>
    Public Function GET_RPT_SLSupplier_STR(ByVal pi_dsSupplier As DataSet, Optional ByVal pi_dtDate1 As Object = "", _
                                    Optional ByVal pi_dtDate2 As Object = "") As String
        Dim lc_strSQL As String = ""
        Dim lc_strWhere As String = ""
        Try
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    lc_strWhere = "a." & "PODate" & "=" & pc_StrToSQL(pi_dtDate1)
                Else
                    lc_strWhere = "a." & "PODate" & ">=" & pc_StrToSQL(pi_dtDate1) & " AND " & "a." & "PODate" & "<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    lc_strWhere = "a." & "PODate" & "=" & pc_StrToSQL(pi_dtDate1)
                ElseIf IsDate(pi_dtDate2) Then
                    lc_strWhere = "a." & "PODate" & "=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If

            Dim ldt As DataTable = pi_dsSupplier.Tables(0)
            If ldt.Rows.Count > 0 Then
                lc_strWhere = lc_strWhere & IIf(lc_strWhere = "", "", " AND ") & "a." & "SupplierId" & " IN ("
                For i As Integer = 0 To ldt.Rows.Count - 1
                    lc_strWhere = lc_strWhere & pc_StrToSQL(ldt.Rows(i).Item("SupplierId")) & IIf(i = ldt.Rows.Count - 1, "", ", ")
                Next
                lc_strWhere = lc_strWhere & ")"

            End If
            ldt = Nothing

            ' The SELECT list, grouping and filter here repeat GET_RPT_SLSupplier word for word.
            lc_strSQL = "SELECT " & pc_StrToSQL(pi_dtDate1) & " FromDate, " & pc_StrToSQL(pi_dtDate2) & " ToDate, " & _
                        "SupplierID, SupplierName, SUM(QtyOrder) QtyOrder, SUM(QtyGR) QtyGR, " & _
                        "ISNULL(SUM(QtyGR) / SUM(QtyOrder) * 100, 0) AS SLQtyPersen " & _
                        "FROM vRptSLSupplier a" & IIf(lc_strWhere = "", "", " WHERE " & lc_strWhere) & _
                        " GROUP BY SupplierID, SupplierName"
            ' Returns the text instead of a DataSet. On error the caller still gets Nothing, not
            ' an empty string.
            Return lc_strSQL
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Has the same structure as GET_RPT_POVsGR, filtering on GRDate and ordering by supplier then
    ''' GRDate, but it reads vRptMasterSupplier.
    ''' </summary>
    Public Function GET_RPT_MasterSupplier(ByVal pi_dsSupplier As DataSet, Optional ByVal pi_dtDate1 As Object = "", _
                                    Optional ByVal pi_dtDate2 As Object = "") As DataSet
        Dim lc_strSQL As String = ""
        Dim lc_strWhere As String = ""
        Try
            ' The date cases match the other methods: an equal pair, an inclusive range, or the
            ' single valid date.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    lc_strWhere = "a." & "GRDate" & "=" & pc_StrToSQL(pi_dtDate1)
                Else
                    lc_strWhere = "a." & "GRDate" & ">=" & pc_StrToSQL(pi_dtDate1) & " AND " & "a." & "GRDate" & "<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    lc_strWhere = "a." & "GRDate" & "=" & pc_StrToSQL(pi_dtDate1)
                ElseIf IsDate(pi_dtDate2) Then
                    lc_strWhere = "a." & "GRDate" & "=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If

            ' A missing table or a row without a SupplierId column raises an error that the Catch
            ' turns into a message box and a Nothing result.
            Dim ldt As DataTable = pi_dsSupplier.Tables(0)
            If ldt.Rows.Count > 0 Then
                lc_strWhere = lc_strWhere & IIf(lc_strWhere = "", "", " AND ") & "a." & "SupplierID" & " IN ("
                For i As Integer = 0 To ldt.Rows.Count - 1
                    lc_strWhere = lc_strWhere & pc_StrToSQL(ldt.Rows(i).Item("SupplierId")) & IIf(i = ldt.Rows.Count - 1, "", ", ")
                Next
                lc_strWhere = lc_strWhere & ")"

            End If
            ldt = Nothing

            lc_strSQL = "SELECT * FROM vRptMasterSupplier a" & IIf(lc_strWhere = "", "", " WHERE " & lc_strWhere) & _
                        " ORDER BY a." & "SupplierID" & ", a." & "GRDate"
            Return da_GetDS(lc_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Loads any report view that has FilterDate and SupplierId columns. The view is chosen either
    ''' directly by pi_strView or by naming convention from pi_strRptName.
    ''' </summary>
    Public Function GET_RPT_DATA1(ByVal pi_strRptName As String, ByVal pi_dsSupplier As DataSet, Optional ByVal pi_dtDate1 As Object = "", _
                                    Optional ByVal pi_dtDate2 As Object = "", Optional ByVal pi_strView As String = "") As DataSet
        Dim lc_strSQL As String = ""
        Dim lc_strWhere As String = ""
        Try

            ' Applies the same date rules as the supplier reports, on the view's FilterDate
            ' column.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    lc_strWhere = "a." & "FilterDate" & "=" & pc_StrToSQL(pi_dtDate1)
                Else
                    lc_strWhere = "a." & "FilterDate" & ">=" & pc_StrToSQL(pi_dtDate1) & " AND " & "a." & "FilterDate" & "<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    lc_strWhere = "a." & "FilterDate" & "=" & pc_StrToSQL(pi_dtDate1)
                ElseIf IsDate(pi_dtDate2) Then
                    lc_strWhere = "a." & "FilterDate" & "=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If

            ' The supplier IN list is built exactly as in the methods above; an empty table means
            ' no supplier restriction.
            Dim ldt As DataTable = pi_dsSupplier.Tables(0)
            If ldt.Rows.Count > 0 Then
                lc_strWhere = lc_strWhere & IIf(lc_strWhere = "", "", " AND ") & "a." & "SupplierId" & " IN ("
                For i As Integer = 0 To ldt.Rows.Count - 1
                    lc_strWhere = lc_strWhere & pc_StrToSQL(ldt.Rows(i).Item("SupplierId")) & IIf(i = ldt.Rows.Count - 1, "", ", ")
                Next
                lc_strWhere = lc_strWhere & ")"

            End If
            ldt = Nothing

            ' When no view is given, the name is built by prefixing "vRpt", so report name "Stock"
            ' reads from vRptStock. pi_strView is ByVal, so this reassignment does not reach the
            ' caller.
            If pi_strView = "" Then
                pi_strView = "vRpt" & pi_strRptName
            End If

            ' No ORDER BY is added here, unlike GET_RPT_DATA1_STR, so the database decides the row
            ' order.
            lc_strSQL = "SELECT " & pc_StrToSQL(pi_dtDate1) & " FromDate, " & pc_StrToSQL(pi_dtDate2) & " ToDate, " & _
                        "a.* FROM " & pi_strView & " a" & IIf(lc_strWhere = "", "", " WHERE " & lc_strWhere)
            Return da_GetDS(lc_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the SQL text for GET_RPT_DATA1's query instead of executing it, with the same
    ''' filters and the same view-name rule.
    ''' </summary>
    Public Function GET_RPT_DATA1_STR(ByVal pi_strRptName As String, ByVal pi_dsSupplier As DataSet, Optional ByVal pi_dtDate1 As Object = "", _
                                    Optional ByVal pi_dtDate2 As Object = "", Optional ByVal pi_strView As String = "") As String
        Dim lc_strSQL As String = ""
        Dim lc_strWhere As String = ""
        Try

            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    lc_strWhere = "a." & "FilterDate" & "=" & pc_StrToSQL(pi_dtDate1)
                Else
                    lc_strWhere = "a." & "FilterDate" & ">=" & pc_StrToSQL(pi_dtDate1) & " AND " & "a." & "FilterDate" & "<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    lc_strWhere = "a." & "FilterDate" & "=" & pc_StrToSQL(pi_dtDate1)
                ElseIf IsDate(pi_dtDate2) Then
                    lc_strWhere = "a." & "FilterDate" & "=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If

            Dim ldt As DataTable = pi_dsSupplier.Tables(0)
            If ldt.Rows.Count > 0 Then
                lc_strWhere = lc_strWhere & IIf(lc_strWhere = "", "", " AND ") & "a." & "SupplierId" & " IN ("
                For i As Integer = 0 To ldt.Rows.Count - 1
                    lc_strWhere = lc_strWhere & pc_StrToSQL(ldt.Rows(i).Item("SupplierId")) & IIf(i = ldt.Rows.Count - 1, "", ", ")
                Next
                lc_strWhere = lc_strWhere & ")"

            End If
            ldt = Nothing

            ' Uses the same "vRpt" prefix default, so an empty pi_strView with report name "Stock"
            ' again resolves to vRptStock.
            If pi_strView = "" Then
                pi_strView = "vRpt" & pi_strRptName
            End If

            ' Adds ORDER BY a.FilterDate, so this text differs from what GET_RPT_DATA1 executes by
            ' sorting rows on the filter date.
            lc_strSQL = "SELECT " & pc_StrToSQL(pi_dtDate1) & " FromDate, " & pc_StrToSQL(pi_dtDate2) & " ToDate, " & _
                        "a.* FROM " & pi_strView & " a" & IIf(lc_strWhere = "", "", " WHERE " & lc_strWhere) & _
                        " ORDER BY a.FilterDate "
            Return lc_strSQL
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function
End Class

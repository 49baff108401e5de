' Builds and runs the SQL behind purchasing and branch-monitoring reports, and returns each result
' as a DataSet from da_GetDS. Each report function takes the same path. Optional dates become an
' equality test or an inclusive range on a date column. The first table of a caller-supplied
' DataSet then adds an IN list of IDs. The joined criteria become the WHERE clause of a SELECT
' over a view. Values reach the SQL text only through pc_StrToSQL. Any exception is shown in a
' message box and the function returns Nothing, so callers must check for Nothing before using the
' result.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports System.ServiceModel
Imports Newtonsoft

Partial Public Class clsReport

    ''' <summary>
    ''' Returns the rows of vBranchPing, filtered to one branch when a non-empty ID is passed; an
    ''' empty ID leaves the query unfiltered.
    ''' </summary>
    Public Function GET_MONITORING(Optional ByVal pi_strBranchID As String = "") As DataSet
        Dim lc_strSQL As String = ""
        Dim lc_strCriteria As String = ""
        Try
            ' Criteria is still empty at this point, so the IIf never adds an AND here and the
            ' result is just the single BranchId condition.
            If pi_strBranchID <> "" Then lc_strCriteria = lc_strCriteria & IIf(lc_strCriteria = "", "", " AND ") & "BranchId" & "=" & pc_StrToSQL(pi_strBranchID)

            ' With a branch given, the text becomes SELECT * FROM vBranchPing WHERE BranchId=
            ' followed by the pc_StrToSQL output.
            lc_strSQL = "SELECT * FROM vBranchPing" & IIf(lc_strCriteria = "", "", " WHERE " & lc_strCriteria)

            Return da_GetDS(lc_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reads vPO_Real filtered by POSDate and by branch, where the IDs come from the BranchID
    ''' column of the first table of pi_dsSupplier.
    ''' </summary>
    Public Function GET_RPT_MinMaxItem(ByVal pi_dsSupplier As DataSet, Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "") As DataSet
        Dim lc_strSQL As String = ""
        Dim lc_strCriteria As String = ""
        Try
            'GET date--------------------------------------------------------------------------------
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                ' When both dates are valid, equal values give a single-day test; otherwise the
                ' test is an inclusive range from the first date to the second, so a first date
                ' later than the second matches no rows.
                If pi_dtDate1 = pi_dtDate2 Then
                    lc_strCriteria = "a." & "POSDate" & "=" & pc_StrToSQL(pi_dtDate1)
                Else
                    lc_strCriteria = "a." & "POSDate" & ">=" & pc_StrToSQL(pi_dtDate1) & " AND a." & "POSDate" & "<=" & pc_StrToSQL(pi_dtDate2)
                End If
            ElseIf IsDate(pi_dtDate1) Then
                ' A single valid date acts as a one-day filter; a non-date value, such as the
                ' empty-string default, is ignored rather than raising an error.
                lc_strCriteria = "a." & "POSDate" & "=" & pc_StrToSQL(pi_dtDate1)
            ElseIf IsDate(pi_dtDate2) Then
                lc_strCriteria = "a." & "POSDate" & "=" & pc_StrToSQL(pi_dtDate2)
            End If

            'Get Supplier--------------------------------------------------------------------------------
            Dim dtWk As DataTable = pi_dsSupplier.Tables(0)
            ' An empty table adds no branch filter, so every branch is returned; a Nothing DataSet
            ' or one with no tables throws and ends in the Catch.
            If dtWk.Rows.Count > 0 Then
                ' AND is prefixed only when a date condition was already built above.
                lc_strCriteria = lc_strCriteria & IIf(lc_strCriteria = "", "", " AND ") & "a." & "BranchId" & " IN ("
                Dim i As Integer
                For i = 0 To dtWk.Rows.Count - 1
                    ' The separator follows every ID except the last: for IDs X and Y, i=0 appends
                    ' X and a comma, and i=1 appends Y alone, giving IN (X, Y) as pc_StrToSQL
                    ' renders them.
                    lc_strCriteria = lc_strCriteria & pc_StrToSQL(dtWk.Rows(i)("BranchID")) & IIf(i = dtWk.Rows.Count - 1, "", ", ")
                Next i
                lc_strCriteria = lc_strCriteria & ")"
            End If
            dtWk = Nothing

            ' With one date D and one branch B, this gives SELECT * FROM vPO_Real a WHERE
            ' a.POSDate=D AND a.BranchId IN (B) ORDER BY a.BranchId, a.POSDate.
            lc_strSQL = "SELECT * FROM vPO_Real a" & IIf(lc_strCriteria = "", "", " WHERE " & lc_strCriteria) & " ORDER BY a." & "BranchId" & ", a." & "POSDate"
            Return da_GetDS(lc_strSQL)
        Catch ex As Exception
            ' The error is shown to the user and swallowed; returning Nothing is the only signal
            ' the caller gets.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reads goods-receipt summary rows from vRptGRsum filtered by GRDate and by the SupplierId
    ''' column of the passed table, sorted by supplier and then by date.
    ''' </summary>
    Public Function GET_RPT_GRSummary(ByVal pi_dsSupplier As DataSet, Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "") As DataSet
        Dim lc_strSQL As String = ""
        Dim lc_strCriteria As String = ""
        Try
            'GET date--------------------------------------------------------------------------------
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                ' The date rules are the same as in GET_RPT_MinMaxItem: equal dates give one day,
                ' and differing dates give an inclusive range in the order passed.
                If pi_dtDate1 = pi_dtDate2 Then
                    lc_strCriteria = "a." & "GRDate" & "=" & pc_StrToSQL(pi_dtDate1)
                Else
                    lc_strCriteria = "a." & "GRDate" & ">=" & pc_StrToSQL(pi_dtDate1) & " AND a." & "GRDate" & "<=" & pc_StrToSQL(pi_dtDate2)
                End If
            ElseIf IsDate(pi_dtDate1) Then
                lc_strCriteria = "a." & "GRDate" & "=" & pc_StrToSQL(pi_dtDate1)
            ElseIf IsDate(pi_dtDate2) Then
                lc_strCriteria = "a." & "GRDate" & "=" & pc_StrToSQL(pi_dtDate2)
            End If

            'Get Supplier--------------------------------------------------------------------------------
            Dim dtWk As DataTable = pi_dsSupplier.Tables(0)
            ' An empty supplier table leaves out the IN clause, so all suppliers are reported.
            If dtWk.Rows.Count > 0 Then
                lc_strCriteria = lc_strCriteria & IIf(lc_strCriteria = "", "", " AND ") & "a." & "SupplierID" & " IN ("
                Dim i As Integer
                For i = 0 To dtWk.Rows.Count - 1
                    ' Each ID is appended with a trailing comma except the last, so two suppliers
                    ' produce IN (first, second).
                    lc_strCriteria = lc_strCriteria & pc_StrToSQL(dtWk.Rows(i)("SupplierId")) & IIf(i = dtWk.Rows.Count - 1, "", ", ")
                Next i
                lc_strCriteria = lc_strCriteria & ")"
            End If
            dtWk = Nothing

            ' The alias a qualifies every column so that the criteria and ORDER BY refer to the
            ' view's columns.
            lc_strSQL = "SELECT * FROM vRptGRsum a" & IIf(lc_strCriteria = "", "", " WHERE " & lc_strCriteria) & " ORDER BY a." & "SupplierID" & ", a." & "GRDate"
            Return da_GetDS(lc_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reads purchase-return rows from vRptPurchaseReturn with the same GRDate and supplier
    ''' filtering and the same ordering as GET_RPT_GRSummary.
    ''' </summary>
    Public Function GET_RPT_PurchaseReturn(ByVal pi_dsSupplier As DataSet, Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "") As DataSet
        Dim lc_strSQL As String = ""
        Dim lc_strCriteria As String = ""
        Try
            'GET date--------------------------------------------------------------------------------
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                ' When both dates are valid and identical, the filter is a single equality rather
                ' than a range.
                If pi_dtDate1 = pi_dtDate2 Then
                    lc_strCriteria = "a." & "GRDate" & "=" & pc_StrToSQL(pi_dtDate1)
                Else
                    lc_strCriteria = "a." & "GRDate" & ">=" & pc_StrToSQL(pi_dtDate1) & " AND a." & "GRDate" & "<=" & pc_StrToSQL(pi_dtDate2)
                End If
            ElseIf IsDate(pi_dtDate1) Then
                lc_strCriteria = "a." & "GRDate" & "=" & pc_StrToSQL(pi_dtDate1)
            ElseIf IsDate(pi_dtDate2) Then
                lc_strCriteria = "a." & "GRDate" & "=" & pc_StrToSQL(pi_dtDate2)
            End If

            'Get Supplier--------------------------------------------------------------------------------
            Dim dtWk As DataTable = pi_dsSupplier.Tables(0)
            ' No supplier rows means no supplier condition, and with no valid dates the query has
            ' no WHERE clause at all.
            If dtWk.Rows.Count > 0 Then
                lc_strCriteria = lc_strCriteria & IIf(lc_strCriteria = "", "", " AND ") & "a." & "SupplierID" & " IN ("
                Dim i As Integer
                For i = 0 To dtWk.Rows.Count - 1
                    lc_strCriteria = lc_strCriteria & pc_StrToSQL(dtWk.Rows(i)("SupplierId")) & IIf(i = dtWk.Rows.Count - 1, "", ", ")
                Next i
                lc_strCriteria = lc_strCriteria & ")"
            End If
            dtWk = Nothing

            ' Results are ordered by SupplierID and then GRDate, which gives the report its
            ' grouping order.
            lc_strSQL = "SELECT * FROM vRptPurchaseReturn a" & IIf(lc_strCriteria = "", "", " WHERE " & lc_strCriteria) & " ORDER BY a." & "SupplierID" & ", a." & "GRDate"
            Return da_GetDS(lc_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reads purchase-invoice rows from vRptPurchInvoice filtered by GRDate and supplier, sorted by
    ''' supplier and then by date.
    ''' </summary>
    Public Function GET_RPT_Invoice(ByVal pi_dsSupplier As DataSet, Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "") As DataSet
        Dim lc_strSQL As String = ""
        Dim lc_strCriteria As String = ""
        Try
            'GET date--------------------------------------------------------------------------------
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                ' Equal dates give a one-day filter, and differing dates give an inclusive range
                ' from the first date to the second.
                If pi_dtDate1 = pi_dtDate2 Then
                    lc_strCriteria = "a." & "GRDate" & "=" & pc_StrToSQL(pi_dtDate1)
                Else
                    lc_strCriteria = "a." & "GRDate" & ">=" & pc_StrToSQL(pi_dtDate1) & " AND a." & "GRDate" & "<=" & pc_StrToSQL(pi_dtDate2)
                End If
            ElseIf IsDate(pi_dtDate1) Then
                lc_strCriteria = "a." & "GRDate" & "=" & pc_StrToSQL(pi_dtDate1)
            ElseIf IsDate(pi_dtDate2) Then
                lc_strCriteria = "a." & "GRDate" & "=" & pc_StrToSQL(pi_dtDate2)
            End If

            'Get Supplier--------------------------------------------------------------------------------
            Dim dtWk As DataTable = pi_dsSupplier.Tables(0)
            ' An empty table skips the IN list entirely rather than producing an empty IN ().
            If dtWk.Rows.Count > 0 Then
                lc_strCriteria = lc_strCriteria & IIf(lc_strCriteria = "", "", " AND ") & "a." & "SupplierID" & " IN ("
                Dim i As Integer
                For i = 0 To dtWk.Rows.Count - 1
                    lc_strCriteria = lc_strCriteria & pc_StrToSQL(dtWk.Rows(i)("SupplierId")) & IIf(i = dtWk.Rows.Count - 1, "", ", ")
                Next i
                lc_strCriteria = lc_strCriteria & ")"
            End If
            dtWk = Nothing

            lc_strSQL = "SELECT * FROM vRptPurchInvoice a" & IIf(lc_strCriteria = "", "", " WHERE " & lc_strCriteria) & " ORDER BY a." & "SupplierID" & ", a." & "GRDate"
            Return da_GetDS(lc_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reads rows of vRptPurchInvoice filtered by the GRDate window and the supplier IN list,
    ''' sorted by supplier and then by date.
    ''' </summary>
    Public Function GET_RPT_OutstandingPO(ByVal pi_dsSupplier As DataSet, Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "") As DataSet
        Dim lc_strSQL As String = ""
        Dim lc_strCriteria As String = ""
        Try
            'GET date--------------------------------------------------------------------------------
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                ' When only one date is valid, the branches below filter on that single day.
                If pi_dtDate1 = pi_dtDate2 Then
                    lc_strCriteria = "a." & "GRDate" & "=" & pc_StrToSQL(pi_dtDate1)
                Else
                    lc_strCriteria = "a." & "GRDate" & ">=" & pc_StrToSQL(pi_dtDate1) & " AND a." & "GRDate" & "<=" & pc_StrToSQL(pi_dtDate2)
                End If
            ElseIf IsDate(pi_dtDate1) Then
                lc_strCriteria = "a." & "GRDate" & "=" & pc_StrToSQL(pi_dtDate1)
            ElseIf IsDate(pi_dtDate2) Then
                lc_strCriteria = "a." & "GRDate" & "=" & pc_StrToSQL(pi_dtDate2)
            End If

            'Get Supplier--------------------------------------------------------------------------------
            Dim dtWk As DataTable = pi_dsSupplier.Tables(0)
            ' The supplier IDs are read from the SupplierId column of the first table, one IN
            ' entry per row, including duplicates.
            If dtWk.Rows.Count > 0 Then
                lc_strCriteria = lc_strCriteria & IIf(lc_strCriteria = "", "", " AND ") & "a." & "SupplierID" & " IN ("
                Dim i As Integer
                For i = 0 To dtWk.Rows.Count - 1
                    lc_strCriteria = lc_strCriteria & pc_StrToSQL(dtWk.Rows(i)("SupplierId")) & IIf(i = dtWk.Rows.Count - 1, "", ", ")
                Next i
                lc_strCriteria = lc_strCriteria & ")"
            End If
            dtWk = Nothing

            lc_strSQL = "SELECT * FROM vRptPurchInvoice a" & IIf(lc_strCriteria = "", "", " WHERE " & lc_strCriteria) & " ORDER BY a." & "SupplierID" & ", a." & "GRDate"
            Return da_GetDS(lc_strSQL)
        Catch ex As Exception
            ' As in the other functions, failures are shown in a message box and the caller
            ' receives Nothing.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

End Class

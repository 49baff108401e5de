' Builds and runs two shift-closing summary queries. One sums payments from S_POSPaymentMethod
' rows joined to S_POS rows with Sts 'C', and the other sums TotalTransaction from S_POS rows with
' Sts 'R'. Both assemble a WHERE clause from optional date, branch, shift, cashier and user
' filters, quoting each value through pc_StrToSQL, then fetch the result with da_GetDS. On any
' exception they show a message box and return Nothing, so callers must handle a Nothing result.
Imports System.Data.SqlClient
Imports System.IO.StringReader
Imports System.Drawing.Printing
Imports System.Data
Imports Newtonsoft.Json.Linq
Imports System.ServiceModel

Partial Public Class clsTransaction
    Function GET_CLOSINGSALES_SHIFT(Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", _
                                Optional pi_strBranchID As String = "", _
                                Optional pi_strShiftNo As String = "", _
                                Optional pi_strCashierID As String = "", _
                                Optional pi_strUserID As String = "") As DataSet
        Dim L_ds As DataSet
        Dim L_strSQL As String = ""
        Dim L_strCondition As String = ""
        Try
            ' If both dates parse and are equal, the filter is one day. If they differ, it is an
            ' inclusive range from pi_dtDate1 to pi_dtDate2, in that order. If only one parses,
            ' that one is matched exactly, and if neither does, no date filter is added.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    L_strCondition = "b.POSDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    L_strCondition = "b.POSDate>=" & pc_StrToSQL(pi_dtDate1) & " AND b.POSDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            ElseIf IsDate(pi_dtDate1) Then
                L_strCondition = "b.POSDate=" & pc_StrToSQL(pi_dtDate1)
            ElseIf IsDate(pi_dtDate2) Then
                L_strCondition = "b.POSDate=" & pc_StrToSQL(pi_dtDate2)
            End If

            ' A blank or whitespace-only argument adds no filter. The IIf adds " AND " only when a
            ' condition already exists, so clauses chain correctly whichever filters are present.
            If Trim(pi_strBranchID) <> "" Then
                L_strCondition = L_strCondition & IIf(L_strCondition = "", "", " AND ") & "b." & "BranchId" & "=" & pc_StrToSQL(pi_strBranchID)
            End If

            If Trim(pi_strShiftNo) <> "" Then
                L_strCondition = L_strCondition & IIf(L_strCondition = "", "", " AND ") & "b." & "ShiftID" & "=" & pc_StrToSQL(pi_strShiftNo)
            End If

            If Trim(pi_strCashierID) <> "" Then
                L_strCondition = L_strCondition & IIf(L_strCondition = "", "", " AND ") & "b." & "CashierID" & "=" & pc_StrToSQL(pi_strCashierID)
            End If

            If Trim(pi_strUserID) <> "" Then
                L_strCondition = L_strCondition & IIf(L_strCondition = "", "", " AND ") & "b." & "UserID" & "=" & pc_StrToSQL(pi_strUserID)
            End If

            ' The status filter is appended unconditionally, so the condition is never empty and
            ' the query always gets a WHERE clause.
            L_strCondition = L_strCondition & IIf(L_strCondition = "", "", " AND ") & "b." & "Sts" & "=" & pc_StrToSQL("C")

            ' For CASH, each sale's Change is subtracted from its payment amount before summing,
            ' so the total reflects cash kept rather than cash tendered. Because the WHERE tests b
            ' columns, payment rows with no matching S_POS row drop out despite the LEFT JOIN. The
            ' result has one row per shift, cashier, user and payment method.
            L_strSQL = "SELECT b.ShiftID, b.CashierID, b.UserID, a.PaymentMethod," & _
                "CASE WHEN a.PaymentMethod= 'CASH' THEN SUM(a.Amount- b.Change) ELSE SUM(a.Amount) END AS Amount" & _
                " FROM S_POSPaymentMethod a LEFT JOIN S_POS b ON a.POSNo=b.POSNo" & IIf(L_strCondition = "", "", " WHERE " & L_strCondition) & _
                " GROUP BY b." & "ShiftID" & ", b." & "CashierID" & ", b." & "UserID" & ", a." & "PaymentMethod"


            L_ds = da_GetDS(L_strSQL)

            Return L_ds
        Catch ex As Exception
            ' Errors are reported to the user here rather than rethrown, so the caller only sees
            ' Nothing.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Takes the same filters as GET_CLOSINGSALES_SHIFT, but the query reads only S_POS, so column
    ''' names carry no table alias.
    ''' </summary>
    Function GET_CLOSINGSALES_SHIFTRET(Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", _
                                Optional pi_strBranchID As String = "", _
                                Optional pi_strShiftNo As String = "", _
                                Optional pi_strCashierID As String = "", _
                                Optional pi_strUserID As String = "") As DataSet
        Dim L_ds As DataSet
        Dim L_strSQL As String = ""
        Dim L_strCondition As String = ""
        Try
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    L_strCondition = "POSDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    L_strCondition = "POSDate>=" & pc_StrToSQL(pi_dtDate1) & " AND POSDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            ElseIf IsDate(pi_dtDate1) Then
                L_strCondition = "POSDate=" & pc_StrToSQL(pi_dtDate1)
            ElseIf IsDate(pi_dtDate2) Then
                L_strCondition = "POSDate=" & pc_StrToSQL(pi_dtDate2)
            End If

            If Trim(pi_strBranchID) <> "" Then
                L_strCondition = L_strCondition & IIf(L_strCondition = "", "", " AND ") & "BranchId" & "=" & pc_StrToSQL(pi_strBranchID)
            End If

            If Trim(pi_strShiftNo) <> "" Then
                L_strCondition = L_strCondition & IIf(L_strCondition = "", "", " AND ") & "ShiftID" & "=" & pc_StrToSQL(pi_strShiftNo)
            End If

            If Trim(pi_strCashierID) <> "" Then
                L_strCondition = L_strCondition & IIf(L_strCondition = "", "", " AND ") & "CashierID" & "=" & pc_StrToSQL(pi_strCashierID)
            End If

            If Trim(pi_strUserID) <> "" Then
                L_strCondition = L_strCondition & IIf(L_strCondition = "", "", " AND ") & "UserID" & "=" & pc_StrToSQL(pi_strUserID)
            End If

            ' Here the status filter always restricts the query to Sts 'R'.
            L_strCondition = L_strCondition & IIf(L_strCondition = "", "", " AND ") & "Sts" & "=" & pc_StrToSQL("R")

            ' Produces one row per shift, cashier and user, with TotalTransaction summed over the
            ' matching rows and no payment-method breakdown.
            L_strSQL = "SELECT ShiftID, CashierID, UserID, SUM(TotalTransaction) AS TotalTransaction" & _
                " FROM S_POS" & IIf(L_strCondition = "", "", " WHERE " & L_strCondition) & _
                " GROUP BY " & "ShiftID" & ", " & "CashierID" & ", " & "UserID"

            L_ds = da_GetDS(L_strSQL)

            Return L_ds
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function



End Class

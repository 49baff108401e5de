' Fetches closing-report data for the S_POS and S_BPP tables by turning optional date, branch,
' shift, cashier, user and status arguments into SQL WHERE text and running the query through
' da_GetDS. All three functions follow the same path: the date pair becomes an equality or an
' inclusive range test, each non-blank filter is appended with " AND ", the SELECT is assembled,
' and the DataSet is returned. Every argument value passes through pc_StrToSQL before it is joined
' into the SQL text. On any exception the message is shown in a box and Nothing is returned, so
' callers must check for Nothing before using the result.
Partial Public Class clsTransaction

    ''' <summary>
    ''' Returns one row per ShiftID, CashierID and UserID with TotalTransaction summed over both
    ''' S_POS and S_BPP, counting only rows whose Sts is "R". Two condition strings are built side
    ''' by side because the date column is POSDate in one table and BPPDate in the other, while the
    ''' other filters are the same.
    ''' </summary>
    Public Function GET_CLOSINGSALES_SHIFTRET2(Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", Optional ByVal pi_strBranchID As String = "", Optional ByVal pi_strShiftNo As String = "", Optional ByVal pi_strCashierID As String = "", Optional ByVal pi_strUserID As String = "") As DataSet
        Dim lo_ds As DataSet
        Dim lo_strSQL As String = ""
        Dim lo_strSQLCondition1 As String = ""
        Dim lo_strSQLCondition2 As String = ""
        Try
            ' Both dates valid and equal gives an equality test. Both valid but different gives an
            ' inclusive range with Date1 as the lower bound; the bounds are not swapped, so a
            ' Date1 later than Date2 matches no rows. Only one valid gives equality on that one.
            ' Neither valid adds no date filter. The equality check compares the Object values as
            ' passed, so the same day written two ways takes the range branch, which still selects
            ' just that day.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    lo_strSQLCondition1 = "POSDate=" & pc_StrToSQL(pi_dtDate1)
                    lo_strSQLCondition2 = "BPPDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    lo_strSQLCondition1 = "POSDate>=" & pc_StrToSQL(pi_dtDate1) & " AND POSDate<=" & pc_StrToSQL(pi_dtDate2)
                    lo_strSQLCondition2 = "BPPDate>=" & pc_StrToSQL(pi_dtDate1) & " AND BPPDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    lo_strSQLCondition1 = "POSDate=" & pc_StrToSQL(pi_dtDate1)
                    lo_strSQLCondition2 = "BPPDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    ' Reached only when Date1 is not a date, so a lone valid Date2 becomes an
                    ' equality test on both tables.
                    If IsDate(pi_dtDate2) Then
                        lo_strSQLCondition1 = "POSDate=" & pc_StrToSQL(pi_dtDate2)
                    End If
                    If IsDate(pi_dtDate2) Then
                        lo_strSQLCondition2 = "BPPDate=" & pc_StrToSQL(pi_dtDate2)
                    End If
                End If
            End If
            ' Trim makes a blank or whitespace-only argument count as absent. IIf puts " AND " in
            ' front only when the condition already holds text, so the first filter never starts
            ' with a dangling AND.
            If Trim(pi_strBranchID) <> "" Then
                lo_strSQLCondition1 = lo_strSQLCondition1 & IIf(lo_strSQLCondition1 = "", "", " AND ") & "BranchId" & "=" & pc_StrToSQL(pi_strBranchID)
                lo_strSQLCondition2 = lo_strSQLCondition2 & IIf(lo_strSQLCondition2 = "", "", " AND ") & "BranchId" & "=" & pc_StrToSQL(pi_strBranchID)
            End If
            If Trim(pi_strShiftNo) <> "" Then
                lo_strSQLCondition1 = lo_strSQLCondition1 & IIf(lo_strSQLCondition1 = "", "", " AND ") & "ShiftID" & "=" & pc_StrToSQL(pi_strShiftNo)
                lo_strSQLCondition2 = lo_strSQLCondition2 & IIf(lo_strSQLCondition2 = "", "", " AND ") & "ShiftID" & "=" & pc_StrToSQL(pi_strShiftNo)
            End If
            If Trim(pi_strCashierID) <> "" Then
                lo_strSQLCondition1 = lo_strSQLCondition1 & IIf(lo_strSQLCondition1 = "", "", " AND ") & "CashierID" & "=" & pc_StrToSQL(pi_strCashierID)
                lo_strSQLCondition2 = lo_strSQLCondition2 & IIf(lo_strSQLCondition2 = "", "", " AND ") & "CashierID" & "=" & pc_StrToSQL(pi_strCashierID)
            End If
            If Trim(pi_strUserID) <> "" Then
                lo_strSQLCondition1 = lo_strSQLCondition1 & IIf(lo_strSQLCondition1 = "", "", " AND ") & "UserID" & "=" & pc_StrToSQL(pi_strUserID)
                lo_strSQLCondition2 = lo_strSQLCondition2 & IIf(lo_strSQLCondition2 = "", "", " AND ") & "UserID" & "=" & pc_StrToSQL(pi_strUserID)
            End If
            ' The status test is added unconditionally, so neither condition is ever empty here
            ' and both inner queries always get a WHERE clause.
            lo_strSQLCondition1 = lo_strSQLCondition1 & IIf(lo_strSQLCondition1 = "", "", " AND ") & "Sts" & "=" & pc_StrToSQL("R")
            lo_strSQLCondition2 = lo_strSQLCondition2 & IIf(lo_strSQLCondition2 = "", "", " AND ") & "Sts" & "=" & pc_StrToSQL("R")
            ' Each inner SELECT totals its own table per group, and the outer query adds the two
            ' totals together. UNION ALL matters here: if a group has 100 in S_POS and 100 in
            ' S_BPP, the two inner rows are identical, so UNION would merge them and report 100,
            ' while UNION ALL keeps both and reports 200.
            lo_strSQL = "SELECT x.ShiftID, x.CashierID, x.UserID, SUM(x.TotalTransaction) AS TotalTransaction" & _
                " FROM " & _
                "(" & _
                " SELECT ShiftID, CashierID, UserID, SUM(TotalTransaction) AS TotalTransaction" & _
                " FROM S_POS" & IIf(lo_strSQLCondition1 = "", "", " WHERE " & lo_strSQLCondition1) & _
                " GROUP BY " & "ShiftID" & ", " & "CashierID" & ", " & "UserID" & _
                 " UNION ALL " & _
                " SELECT " & "ShiftID" & ", " & "CashierID" & ", " & "UserID" & ", SUM(" & "TotalTransaction" & ") AS " & "TotalTransaction" & _
                " FROM " & "S_BPP" & IIf(lo_strSQLCondition2 = "", "", " WHERE " & lo_strSQLCondition2) & _
                " GROUP BY " & "ShiftID" & ", " & "CashierID" & ", " & "UserID" & _
                ") x" & _
                " GROUP BY x." & "ShiftID" & ", x." & "CashierID" & ", x." & "UserID"
            lo_ds = da_GetDS(lo_strSQL)
        Catch ex As Exception
            ' The error is shown to the user rather than rethrown, and Nothing becomes the return
            ' value.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            lo_ds = Nothing
        End Try
        Return lo_ds
    End Function

    ''' <summary>
    ''' Returns every S_BPP column for the matching rows. Unlike the shift-total query, the status
    ''' filter is optional here. If all arguments are blank, no WHERE clause is emitted and the
    ''' whole table is returned.
    ''' </summary>
    Public Function GET_CLOSINGBPP1(Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", Optional ByVal pi_strBranchID As String = "", Optional ByVal pi_strShiftNo As String = "", Optional ByVal pi_strCashierID As String = "", Optional ByVal pi_strUserID As String = "", Optional ByVal pi_strSts As String = "") As DataSet
        Dim lo_ds As DataSet
        Dim lo_strSQL As String = ""
        Dim lo_strSQLCondition As String = ""
        Try
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    lo_strSQLCondition = "BPPDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    lo_strSQLCondition = "BPPDate>=" & pc_StrToSQL(pi_dtDate1) & " AND BPPDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    lo_strSQLCondition = "BPPDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    If IsDate(pi_dtDate2) Then
                        lo_strSQLCondition = "BPPDate=" & pc_StrToSQL(pi_dtDate2)
                    End If
                End If
            End If
            If Trim(pi_strSts) <> "" Then
                lo_strSQLCondition = lo_strSQLCondition & IIf(lo_strSQLCondition = "", "", " AND ") & "Sts" & "=" & pc_StrToSQL(pi_strSts)
            End If
            If Trim(pi_strBranchID) <> "" Then
                lo_strSQLCondition = lo_strSQLCondition & IIf(lo_strSQLCondition = "", "", " AND ") & "BranchId" & "=" & pc_StrToSQL(pi_strBranchID)
            End If
            If Trim(pi_strShiftNo) <> "" Then
                lo_strSQLCondition = lo_strSQLCondition & IIf(lo_strSQLCondition = "", "", " AND ") & "ShiftID" & "=" & pc_StrToSQL(pi_strShiftNo)
            End If
            If Trim(pi_strCashierID) <> "" Then
                lo_strSQLCondition = lo_strSQLCondition & IIf(lo_strSQLCondition = "", "", " AND ") & "CashierID" & "=" & pc_StrToSQL(pi_strCashierID)
            End If
            If Trim(pi_strUserID) <> "" Then
                lo_strSQLCondition = lo_strSQLCondition & IIf(lo_strSQLCondition = "", "", " AND ") & "UserID" & "=" & pc_StrToSQL(pi_strUserID)
            End If
            ' Sorting by BPPNo keeps the rows in a stable order for display or iteration.
            lo_strSQL = "SELECT * FROM S_BPP" & IIf(lo_strSQLCondition = "", "", " WHERE " & lo_strSQLCondition) & _
                " ORDER BY " & "BPPNo"
            lo_ds = da_GetDS(lo_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            lo_ds = Nothing
        End Try
        Return lo_ds
    End Function

    ''' <summary>
    ''' Totals Amount per PaymentMethod from S_BPPPaymentMethod, choosing the payment rows through
    ''' the date, status, branch, shift, cashier and user filters on the joined S_BPP row.
    ''' </summary>
    Public Function GET_CLOSINGBPP_PAYMENT(Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", Optional ByVal pi_strBranchID As String = "", Optional ByVal pi_strShiftNo As String = "", Optional ByVal pi_strCashierID As String = "", Optional ByVal pi_strUserID As String = "", Optional ByVal pi_strSts As String = "") As DataSet
        Dim lo_ds As DataSet
        Dim lo_strSQL As String = ""
        Dim lo_strSQLCondition As String = ""
        Try
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    ' Every filter column is qualified with "b." so that it tests the S_BPP row
                    ' joined on BPPNo, not the payment row.
                    lo_strSQLCondition = "b.BPPDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    lo_strSQLCondition = "b.BPPDate>=" & pc_StrToSQL(pi_dtDate1) & " AND b.BPPDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    lo_strSQLCondition = "b.BPPDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    If IsDate(pi_dtDate2) Then
                        lo_strSQLCondition = "b.BPPDate=" & pc_StrToSQL(pi_dtDate2)
                    End If
                End If
            End If
            If Trim(pi_strSts) <> "" Then
                lo_strSQLCondition = lo_strSQLCondition & IIf(lo_strSQLCondition = "", "", " AND ") & "b." & "Sts" & "=" & pc_StrToSQL(pi_strSts)
            End If
            If Trim(pi_strBranchID) <> "" Then
                lo_strSQLCondition = lo_strSQLCondition & IIf(lo_strSQLCondition = "", "", " AND ") & "b." & "BranchId" & "=" & pc_StrToSQL(pi_strBranchID)
            End If
            If Trim(pi_strShiftNo) <> "" Then
                lo_strSQLCondition = lo_strSQLCondition & IIf(lo_strSQLCondition = "", "", " AND ") & "b." & "ShiftID" & "=" & pc_StrToSQL(pi_strShiftNo)
            End If
            If Trim(pi_strCashierID) <> "" Then
                lo_strSQLCondition = lo_strSQLCondition & IIf(lo_strSQLCondition = "", "", " AND ") & "b." & "CashierID" & "=" & pc_StrToSQL(pi_strCashierID)
            End If
            If Trim(pi_strUserID) <> "" Then
                lo_strSQLCondition = lo_strSQLCondition & IIf(lo_strSQLCondition = "", "", " AND ") & "b." & "UserID" & "=" & pc_StrToSQL(pi_strUserID)
            End If
            ' Because of the LEFT JOIN, a payment row with no matching S_BPP row has NULL b
            ' columns. Any WHERE filter then excludes it, so the join behaves like an inner join.
            ' Only when every argument is blank are such payment rows still summed.
            lo_strSQL = "SELECT a." & "PaymentMethod" & ", SUM(a." & "Amount" & ") AS Amount FROM S_BPPPaymentMethod a" & _
                " LEFT JOIN S_BPP b ON a." & "BPPNo" & "=b." & "BPPNo" & IIf(lo_strSQLCondition = "", "", " WHERE " & lo_strSQLCondition) & _
                " GROUP BY a." & "PaymentMethod"
            ' A failure here is handled by the same catch as the SQL building: the message is
            ' shown and Nothing is returned.
            lo_ds = da_GetDS(lo_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            lo_ds = Nothing
        End Try
        Return lo_ds
    End Function

End Class

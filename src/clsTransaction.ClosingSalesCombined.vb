' Totals completed sales per shift, cashier, user and payment method across two transaction
' sources, the POS tables and the BPP tables. One method builds two matching filter strings, one
' per source header aliased b. It then places them in a UNION ALL subquery and groups again so
' both sources merge into one row per key. The query runs through da_GetDS. Any error is shown in
' a message box and gives Nothing instead of a DataSet.
Partial Public Class clsTransaction

    Public Function GET_CLOSINGSALES_SHIFT2(Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", _
                                       Optional ByVal pi_strBranchID As String = "", _
                                       Optional ByVal pi_strShiftNo As String = "", _
                                       Optional ByVal pi_strCashierID As String = "", _
                                       Optional ByVal pi_strUserID As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strPOSCriteria As String = ""
        Dim strBppCriteria As String = ""

        Try
            ' Date filter rules: both dates valid and equal gives a single equality; both valid
            ' and different gives an inclusive range used in the order given, without swapping;
            ' only one valid gives equality on that one; neither valid adds no date filter. For
            ' example, Date1 blank and Date2 a valid date filters on Date2 alone.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    strPOSCriteria = "b.POSDate=" & pc_StrToSQL(pi_dtDate1)
                    strBppCriteria = "b.BPPDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    strPOSCriteria = "b.POSDate>=" & pc_StrToSQL(pi_dtDate1) & " AND b.POSDate<=" & pc_StrToSQL(pi_dtDate2)
                    strBppCriteria = "b.BPPDate>=" & pc_StrToSQL(pi_dtDate1) & " AND b.BPPDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    strPOSCriteria = "b.POSDate=" & pc_StrToSQL(pi_dtDate1)
                    strBppCriteria = "b.BPPDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    If IsDate(pi_dtDate2) Then strPOSCriteria = "b.POSDate=" & pc_StrToSQL(pi_dtDate2)
                    If IsDate(pi_dtDate2) Then strBppCriteria = "b.BPPDate=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If
            ' Each optional filter is added only when non-blank after Trim, and " AND " goes in
            ' only when criteria already exist. Both strings get the same conditions so the two
            ' halves of the union cover the same shift, cashier and user scope.
            If Trim(pi_strBranchID) <> "" Then
                strPOSCriteria = strPOSCriteria & IIf(strPOSCriteria = "", "", " AND ") & "b." & "BranchId" & "=" & pc_StrToSQL(pi_strBranchID)
                strBppCriteria = strBppCriteria & IIf(strBppCriteria = "", "", " AND ") & "b." & "BranchId" & "=" & pc_StrToSQL(pi_strBranchID)
            End If
            If Trim(pi_strShiftNo) <> "" Then
                strPOSCriteria = strPOSCriteria & IIf(strPOSCriteria = "", "", " AND ") & "b." & "ShiftID" & "=" & pc_StrToSQL(pi_strShiftNo)
                strBppCriteria = strBppCriteria & IIf(strBppCriteria = "", "", " AND ") & "b." & "ShiftID" & "=" & pc_StrToSQL(pi_strShiftNo)
            End If
            If Trim(pi_strCashierID) <> "" Then
                strPOSCriteria = strPOSCriteria & IIf(strPOSCriteria = "", "", " AND ") & "b." & "CashierID" & "=" & pc_StrToSQL(pi_strCashierID)
                strBppCriteria = strBppCriteria & IIf(strBppCriteria = "", "", " AND ") & "b." & "CashierID" & "=" & pc_StrToSQL(pi_strCashierID)
            End If
            If Trim(pi_strUserID) <> "" Then
                strPOSCriteria = strPOSCriteria & IIf(strPOSCriteria = "", "", " AND ") & "b." & "UserID" & "=" & pc_StrToSQL(pi_strUserID)
                strBppCriteria = strBppCriteria & IIf(strBppCriteria = "", "", " AND ") & "b." & "UserID" & "=" & pc_StrToSQL(pi_strUserID)
            End If

            ' The status condition is always appended, so neither criteria string is empty here
            ' and the later IIf checks always emit a WHERE clause.
            strPOSCriteria = strPOSCriteria & IIf(strPOSCriteria = "", "", " AND ") & "b." & "Sts" & "=" & pc_StrToSQL("C")
            strBppCriteria = strBppCriteria & IIf(strBppCriteria = "", "", " AND ") & "b." & "Sts" & "=" & pc_StrToSQL("C")

            ' In each inner select, CASH rows subtract the header's Change while other methods sum
            ' Amount unchanged. The outer GROUP BY then adds the POS and BPP rows for the same
            ' key. For example, POS cash 100 with change 20 gives 80, BPP cash 50 with change 0
            ' gives 50, and the output is one CASH row of 130.
            strSQL = "SELECT x.ShiftID, x.CashierID, x.UserID, x.PaymentMethod, " & _
                        "SUM(x.Amount) AS Amount FROM ( " & _
                        "SELECT b.ShiftID, b.CashierID, b.UserID, a.PaymentMethod,CASE WHEN a.PaymentMethod= 'CASH' THEN SUM(a.Amount- b.Change) ELSE SUM(a.Amount) END AS Amount FROM S_POSPaymentMethod a " & _
                        "LEFT JOIN S_POS b ON a.POSNo=b.POSNo" & IIf(strPOSCriteria = "", "", " WHERE " & strPOSCriteria) & _
                        " GROUP BY b." & "ShiftID" & ", b." & "CashierID" & ", b." & "UserID" & ", a." & "PaymentMethod" & _
                        " UNION ALL " & _
                        "SELECT b." & "ShiftID" & ", b." & "CashierID" & ", b." & "UserID" & ", a." & "PaymentMethod" & ",CASE WHEN a." & "PaymentMethod" & "= 'CASH' THEN SUM(a." & "Amount" & "- b." & "Change" & ") ELSE SUM(a." & "Amount" & ") END AS " & "Amount" & _
                        " FROM " & "S_BPPPaymentMethod" & " a" & _
                        " LEFT JOIN " & "S_BPP" & " b ON a." & "BPPNo" & "=b." & "BPPNo" & IIf(strBppCriteria = "", "", " WHERE " & strBppCriteria) & _
                        " GROUP BY b." & "ShiftID" & ", b." & "CashierID" & ", b." & "UserID" & ", a." & "PaymentMethod" & _
                        ") x GROUP BY x." & "ShiftID" & ", x." & "CashierID" & ", x." & "UserID" & ", x." & "PaymentMethod"
            Return da_GetDS(strSQL)
        Catch ex As Exception
            ' Callers must check for Nothing, because every exception ends here after the message
            ' box.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try

    End Function


End Class

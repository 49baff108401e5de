' Builds and runs SELECT queries that total BPP transactions, their product lines and their
' payments, and list top-up details for POS lines, returning each result as a DataSet from
' da_GetDS. Each function turns its non-blank optional filters into "column=value" clauses through
' pc_StrToSQL, joins them with AND, and adds a WHERE only when at least one clause exists. The
' functions share no state: each builds local strings and calls da_GetDS once. On any exception
' the message is shown in a critical message box and Nothing is returned, so callers must check
' for Nothing before using the result.
Imports System.Data.SqlClient
Imports QuadeTo.clsCommon
Imports Newtonsoft.Json

Partial Public Class clsTransaction


    ''' <summary>
    ''' Returns one row of totals over every S_BPP row that matches the filters; with no GROUP BY
    ''' the aggregate yields a single row even when nothing matches, and each SUM is then NULL.
    ''' </summary>
    Public Function GET_BPP_SUM(Optional ByVal pi_strBranchID As String = "", _
                        Optional ByVal pi_dtDate As Object = "", _
                        Optional ByVal pi_strShiftNo As String = "", _
                        Optional ByVal pi_strCashierID As String = "", _
                        Optional ByVal pi_strUserID As String = "", _
                        Optional ByVal pi_strSts As String = "") As DataSet
        Dim strquery As String = ""
        Dim strcriteria As String = ""

        Try
            ' pi_dtDate defaults to "", and IsDate("") is False, so the date filter is skipped
            ' unless a real date is passed. Clauses come out in the order Date, Sts, BranchId,
            ' ShiftID, CashierID, UserID; for example, status "C" and branch "B1" give "Sts=...
            ' AND BranchId=...".
            If IsDate(pi_dtDate) Then strcriteria = strcriteria & IIf(strcriteria = "", "", " AND ") & "BPPDate" & "=" & modProcess.pc_StrToSQL(pi_dtDate)
            If Trim(pi_strSts) <> "" Then strcriteria = strcriteria & IIf(strcriteria = "", "", " AND ") & "Sts" & "=" & modProcess.pc_StrToSQL(pi_strSts)

            If Trim(pi_strBranchID) <> "" Then strcriteria = strcriteria & IIf(strcriteria = "", "", " AND ") & "BranchId" & "=" & modProcess.pc_StrToSQL(pi_strBranchID)
            If Trim(pi_strShiftNo) <> "" Then strcriteria = strcriteria & IIf(strcriteria = "", "", " AND ") & "ShiftID" & "=" & modProcess.pc_StrToSQL(pi_strShiftNo)
            If Trim(pi_strCashierID) <> "" Then strcriteria = strcriteria & IIf(strcriteria = "", "", " AND ") & "CashierID" & "=" & modProcess.pc_StrToSQL(pi_strCashierID)
            If Trim(pi_strUserID) <> "" Then strcriteria = strcriteria & IIf(strcriteria = "", "", " AND ") & "UserID" & "=" & modProcess.pc_StrToSQL(pi_strUserID)

            ' With no filters the WHERE is left off and the sums cover the whole S_BPP table.
            strquery = "" & _
                    " SELECT " & _
                    " SUM(TotalDiscountAmount) TotalDiscountAmount, " & _
                    " SUM(TotalTaxAmount) TotalTaxAmount, " & _
                    " SUM(TotalTransaction) TotalTransaction, " & _
                    " SUM(TotalStruct) TotalStruct, " & _
                    " SUM(ExtraCharge) ExtraCharge, " & _
                    " SUM(Payment) Payment, " & _
                    " SUM(Change) Change, " & _
                    " SUM(TransactionCount) TransactionCount " & _
                    " FROM S_BPP" & IIf(strcriteria = "", "", " WHERE " & strcriteria)

            GET_BPP_SUM = da_GetDS(strquery)

        Catch ex As Exception
            ' The message box is shown from inside the data call, so a failure interrupts the user
            ' before the caller sees Nothing.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_BPP_SUM = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Totals detail lines per branch, date, shift and product, counting only headers whose status
    ''' is C or R. pi_strDate is a String that is not checked with IsDate, so any non-blank text is
    ''' compared with BPPDate.
    ''' </summary>
    Public Function GET_BPP_PRODUCTQTY(Optional ByVal pi_strBranchID As String = "", _
                                Optional ByVal pi_strDate As String = "", _
                                Optional ByVal pi_strShift As String = "", _
                                Optional ByVal pi_strItemID As String = "") As DataSet
        Dim strquery As String = ""
        Dim strcriteria As String = ""

        Try
            ' The status clause is always present, so every later clause is prefixed with AND and
            ' the query always has a WHERE.
            strcriteria = "b.Sts IN (" & pc_StrToSQL("C") & ", " & pc_StrToSQL("R") & ") "

            If Trim(pi_strBranchID) <> "" Then strcriteria = strcriteria & IIf(strcriteria = "", "", " AND ") & "b." & "BranchId" & "=" & modProcess.pc_StrToSQL(pi_strBranchID)
            If Trim(pi_strDate) <> "" Then strcriteria = strcriteria & IIf(strcriteria = "", "", " AND ") & "b." & "BPPDate" & "=" & modProcess.pc_StrToSQL(pi_strDate)
            If Trim(pi_strShift) <> "" Then strcriteria = strcriteria & IIf(strcriteria = "", "", " AND ") & "b." & "ShiftID" & "=" & modProcess.pc_StrToSQL(pi_strShift)
            If Trim(pi_strItemID) <> "" Then strcriteria = strcriteria & IIf(strcriteria = "", "", " AND ") & "a." & "BPPProduct" & "=" & modProcess.pc_StrToSQL(pi_strItemID)

            ' COALESCE turns NULL sums into 0. TotalAmount multiplies Qty by Price on each line
            ' before summing, so lines of 2 x 5000 and 1 x 3000 give 13000 whatever Subtotal
            ' holds. COUNT(DISTINCT a.BPPNo) counts transactions, so two lines of one product in
            ' the same BPP count once.
            strquery = "" & _
                    "SELECT b.BranchId, b.BPPDate, b.ShiftID, a.BPPProduct, " & _
                    "COALESCE(SUM(a.Qty), 0) AS TotalQty , COALESCE(SUM(a.Qty * a.Price), 0) AS TotalAmount , COALESCE(SUM(a.TaxAmount), 0) AS TotalTaxAmount , COALESCE(SUM(a.Discount), 0) AS TotalDiscount , COALESCE(SUM(a.Subtotal), 0) AS TotalDetail , COUNT(DISTINCT a.BPPNo) AS DetailTransactionCount" & _
                    " FROM S_BPPDetail a JOIN S_BPP b ON a.BPPNo=b.BPPNo" & _
                    IIf(strcriteria = "", "", " WHERE " & strcriteria) & _
                    " GROUP BY b." & "BranchId" & _
                    ", b." & "BPPDate" & _
                    ", b." & "ShiftID" & _
                    ", a." & "BPPProduct" & _
                    ""


            GET_BPP_PRODUCTQTY = da_GetDS(strquery)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_BPP_PRODUCTQTY = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Uses the same filters as GET_BPP_SUM, applied to the header alias a, and returns payment
    ''' totals grouped by method and card details. The inner JOIN drops headers that have no payment
    ''' rows.
    ''' </summary>
    Public Function GET_BPP_PAYMENT_SUM(Optional ByVal pi_strBranchID As String = "", _
                                  Optional ByVal pi_dtDate As Object = "", _
                                  Optional ByVal pi_strShiftNo As String = "", _
                                  Optional ByVal pi_strCashierID As String = "", _
                                  Optional ByVal pi_strUserID As String = "", _
                                  Optional ByVal pi_strSts As String = "") As DataSet
        Dim strquery As String = ""
        Dim strcriteria As String = ""

        Try
            If IsDate(pi_dtDate) Then strcriteria = strcriteria & IIf(strcriteria = "", "", " AND ") & " a." & "BPPDate" & "=" & modProcess.pc_StrToSQL(pi_dtDate)
            If Trim(pi_strSts) <> "" Then strcriteria = strcriteria & IIf(strcriteria = "", "", " AND ") & " a." & "Sts" & "=" & modProcess.pc_StrToSQL(pi_strSts)

            If Trim(pi_strBranchID) <> "" Then strcriteria = strcriteria & IIf(strcriteria = "", "", " AND ") & " a." & "BranchId" & "=" & modProcess.pc_StrToSQL(pi_strBranchID)
            If Trim(pi_strShiftNo) <> "" Then strcriteria = strcriteria & IIf(strcriteria = "", "", " AND ") & " a." & "ShiftID" & "=" & modProcess.pc_StrToSQL(pi_strShiftNo)
            If Trim(pi_strCashierID) <> "" Then strcriteria = strcriteria & IIf(strcriteria = "", "", " AND ") & " a." & "CashierID" & "=" & modProcess.pc_StrToSQL(pi_strCashierID)
            If Trim(pi_strUserID) <> "" Then strcriteria = strcriteria & IIf(strcriteria = "", "", " AND ") & " a." & "UserID" & "=" & modProcess.pc_StrToSQL(pi_strUserID)

            ' Each distinct combination of PaymentMethod, EDCId, CardNo, CardType and VerifyNo
            ' gets its own row, so one card used with two different VerifyNo values shows up
            ' twice.
            strquery = "" & _
                    " SELECT " & _
                    " b.PaymentMethod, " & _
                    " b.EDCId, " & _
                    " b.CardNo, " & _
                    " b.CardType, " & _
                    " b.VerifyNo, " & _
                    " SUM(b.Amount) Amount, " & _
                    " SUM(b.ExtraChargeAmount) ExtraChargeAmount, " & _
                    " SUM(b.TotalAmount) TotalAmount " & _
                    " FROM S_BPP a " & _
                    " JOIN S_BPPPaymentMethod b ON b.BPPNo = a.BPPNo" & _
                    IIf(strcriteria = "", "", " WHERE " & strcriteria) & _
                    " GROUP BY b." & "PaymentMethod" & _
                    ", b." & "EDCId" & _
                    ", " & _
                    " b." & "CardNo" & _
                    ", " & _
                    " b." & "CardType" & _
                    ", " & _
                    " b." & "VerifyNo" & _
                    ""

            GET_BPP_PAYMENT_SUM = da_GetDS(strquery)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_BPP_PAYMENT_SUM = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Lists top-up details for POS detail lines, optionally narrowed to one POS number and/or one
    ''' top-up number.
    ''' </summary>
    Public Function GET_POS_ISMARTPULSA(Optional ByVal pi_strPOSNo As String = "", _
                                 Optional ByVal pi_strTopUpNo As String = "") As DataSet
        Dim strquery As String = ""
        Dim strcriteria As String = ""

        Try
            If Trim(pi_strPOSNo) <> "" Then strcriteria = strcriteria & IIf(strcriteria = "", "", " AND ") & " a." & "POSNo" & "=" & modProcess.pc_StrToSQL(pi_strPOSNo)
            If Trim(pi_strTopUpNo) <> "" Then strcriteria = strcriteria & IIf(strcriteria = "", "", " AND ") & " a." & "TopUpNo" & "=" & modProcess.pc_StrToSQL(pi_strTopUpNo)
            ' Always appended, so lines without a top-up number, whether NULL or empty, are
            ' excluded even when no filter is given, and a WHERE is always present.
            strcriteria = strcriteria & IIf(strcriteria = "", "", " AND ") & " (a." & "TopUpNo" & " IS NOT NULL AND a." & "TopUpNo" & "<> '')"

            ' The LEFT JOIN keeps top-ups that have no M_IsmartItem row matching on all three of
            ' product, voucher type and amount; VoucherTypeDesc is then NULL.
            strquery = "" & _
                    "SELECT a.TopUpNo, b.Operator, b.VType, c.VoucherTypeDesc, b.Amount, b.HPNo, b.VoucherSN " & _
                    "FROM S_POSDetail a " & _
                    "JOIN T_TopUpIsmart b ON a.TopUpNo= b.TopUpNo " & _
                     "LEFT JOIN M_IsmartItem c ON b.Operator= c.Product AND b.VType = c.VoucherType AND b.Amount = c.Amount" & _
                    IIf(strcriteria = "", "", " WHERE " & strcriteria)

            GET_POS_ISMARTPULSA = da_GetDS(strquery)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_POS_ISMARTPULSA = Nothing
        End Try
    End Function

End Class

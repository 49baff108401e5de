' Draws a closing report for one date onto the single print page passed in a PrintPageEventArgs,
' either for a whole day or narrowed to a shift and cashier. PS_PrintClosing first runs all of its
' sales and BPP queries through clsTransaction and sums the returned rows into running totals. It
' then draws the report from top to bottom: header, transaction summary, payment breakdown, a
' nested shift/cashier/user breakdown, the return list, the receipt range and a signature block.
' Each line moves one shared Y coordinate down. Every amount line is padded with spaces to fixed
' character columns. The function returns True when drawing finishes and False if any step throws,
' and it disposes its fonts either way.
Partial Module modPrintStruk
    ''' <summary>
    ''' The optional shift and cashier numbers default to empty strings and are passed unchanged to
    ''' the queries. An empty shift number also selects the "Closing Daily Report" title and the
    ''' shorter header without the shift and cashier lines. The report is drawn only onto e.Graphics
    ''' for this one page, and HasMorePages is not set, so a long report is not split across pages.
    ''' </summary>
    Function PS_PrintClosing(ByVal pi_dtDate As Date, ByVal pi_strUserClose As String, ByVal e As System.Drawing.Printing.PrintPageEventArgs, Optional ByVal pi_strShiftNo As String = "", Optional ByVal pi_strCashierNo As String = "") As Boolean
        ' These fonts are created on every call and released in the Finally block, so each page
        ' draw gets its own instances.
        Dim PNormal As New Font(m_strFont, 11, FontStyle.Bold)
        Dim PHead02 As New Font(m_strFont, 12, FontStyle.Bold)
        Dim PTitle10 As New Font(m_strFont, 10)
        Dim PTitle10B As New Font(m_strFont, 10, FontStyle.Bold)
        Dim PTitle09 As New Font(m_strFont, 9)
        Dim intLen As Integer
        Dim clsTrans As New clsTransaction
        Dim clsMaster As New clsMaster
        ' These start empty, so when the first query returns no rows the time range and the
        ' receipt start and end lines print with nothing after their labels.
        Dim strTimeStart As String = ""
        Dim strTimeEnd As String = ""
        Dim strPosStart As String = ""
        Dim strPosEnd As String = ""
        Try
            ' All four queries share the same date, branch, shift and cashier filters and differ
            ' only in the method called and the last argument. The "C" result supplies the
            ' transaction totals, and the "R" result supplies both the sales return total and the
            ' return list near the end. The payment query supplies the per-method payment lines.
            Dim dsCSales1 As DataSet = clsTrans.GET_CLOSINGSALES1(pi_dtDate, "", G_strBranchID, pi_strShiftNo, pi_strCashierNo, "", "")
            Dim dsCSales2 As DataSet = clsTrans.GET_CLOSINGSALES1(pi_dtDate, "", G_strBranchID, pi_strShiftNo, pi_strCashierNo, "", "C")
            Dim dsCSales3 As DataSet = clsTrans.GET_CLOSINGSALES1(pi_dtDate, "", G_strBranchID, pi_strShiftNo, pi_strCashierNo, "", "R")
            Dim dsCSales4 As DataSet = clsTrans.GET_CLOSINGSALES_PAYMENT(pi_dtDate, "", G_strBranchID, pi_strShiftNo, pi_strCashierNo, "", "C")

            ' These are the BPP counterparts. The "C" rows give TOTAL BPP and the BPP change, the
            ' "R" rows give PAYBACK BPP RETURN, and the payment rows give the per-method BPP
            ' lines.
            Dim dsCBpp1 As DataSet = clsTrans.GET_CLOSINGBPP1(pi_dtDate, "", G_strBranchID, pi_strShiftNo, pi_strCashierNo, "", "C")
            Dim dsCBpp2 As DataSet = clsTrans.GET_CLOSINGBPP1(pi_dtDate, "", G_strBranchID, pi_strShiftNo, pi_strCashierNo, "", "R")
            Dim dsCBpp3 As DataSet = clsTrans.GET_CLOSINGBPP_PAYMENT(pi_dtDate, "", G_strBranchID, pi_strShiftNo, pi_strCashierNo, "", "C")

            ' The start and end of the range come from whichever rows the unfiltered query returns
            ' first and last, so the printed range follows that result's row order. With no rows,
            ' the four strings stay empty.
            If dsCSales1.Tables(0).Rows.Count > 0 Then
                strTimeStart = Format(dsCSales1.Tables(0).Rows(0).Item("POSDateTime"), "dd/MM/yy HH:mm")
                strPosStart = Trim(dsCSales1.Tables(0).Rows(0).Item("POSNo"))
                strTimeEnd = Format(dsCSales1.Tables(0).Rows(dsCSales1.Tables(0).Rows.Count - 1).Item("POSDateTime"), "dd/MM/yy HH:mm")
                strPosEnd = Trim(dsCSales1.Tables(0).Rows(dsCSales1.Tables(0).Rows.Count - 1).Item("POSNo"))
            End If

            ' Every accumulator starts at zero. dblTotChange and dblTotBPPChange have no
            ' initializer but still start at zero, because that is the Visual Basic default for
            ' Double.
            Dim dblTotSales As Double = 0
            Dim dblTotBPP As Double = 0
            Dim dblTotDisc As Double = 0
            Dim dblTotTax As Double = 0
            Dim dblTotSVC As Double = 0
            Dim dblTotPB1 As Double = 0
            Dim dblTotSalesRet As Double = 0
            Dim dblTotRound As Double = 0
            Dim dblTotRoundBPP As Double = 0
            Dim dblTotChange As Double

            ' Item returns Object, so these additions are late-bound. A DBNull in any summed
            ' column would throw, and the Catch then makes the whole function return False.
            If dsCSales2.Tables(0).Rows.Count > 0 Then
                For L As Integer = 0 To dsCSales2.Tables(0).Rows.Count - 1
                    ' For each row, dblTotSales takes the transaction amount minus its tax, while
                    ' dblTotBPP takes the full amount. For example, a row with TotalTransaction
                    ' 110,000 and TotalTaxAmount 10,000 adds 100,000 to Basic Sales and 110,000 to
                    ' Total Transaction.
                    dblTotSales += dsCSales2.Tables(0).Rows(L).Item("TotalTransaction") - dsCSales2.Tables(0).Rows(L).Item("TotalTaxAmount")
                    dblTotBPP += dsCSales2.Tables(0).Rows(L).Item("TotalTransaction")
                    dblTotDisc += dsCSales2.Tables(0).Rows(L).Item("TotalDiscountAmount")
                    dblTotTax += dsCSales2.Tables(0).Rows(L).Item("TotalTaxAmount")
                    dblTotSVC += dsCSales2.Tables(0).Rows(L).Item("ServiceChargeAmount")
                    dblTotPB1 += dsCSales2.Tables(0).Rows(L).Item("PB1Amount")
                    ' Change is summed once across all rows here and later subtracted from the
                    ' CASH payment line, so the payment section shows cash kept rather than cash
                    ' tendered.
                    dblTotChange += dsCSales2.Tables(0).Rows(L).Item("Change")
                Next
            End If
            ' This sum feeds three places: the Sales Return line, the TOTAL SALES formula and the
            ' PAYBACK SALES RETURN and TOTAL PAYMENT lines. It is added as stored, with no sign
            ' change.
            If dsCSales3.Tables(0).Rows.Count > 0 Then
                For L As Integer = 0 To dsCSales3.Tables(0).Rows.Count - 1
                    dblTotSalesRet += dsCSales3.Tables(0).Rows(L).Item("TotalTransaction")
                Next
            End If

            Dim dblTotSalesByCash As Double = 0
            Dim dblTotBPPByCash As Double = 0
            Dim dblTotChgByCash As Double = 0
            Dim dblTotBPPChgByCash As Double = 0
            Dim dblTotBPPChange As Double
            ' The TotalTransaction sum printed as TOTAL BPP comes from these rows, and their
            ' Change sum is subtracted later from the CASH BPP payment line.
            If dsCBpp1.Tables(0).Rows.Count > 0 Then
                For L As Integer = 0 To dsCBpp1.Tables(0).Rows.Count - 1
                    dblTotSalesByCash += dsCBpp1.Tables(0).Rows(L).Item("TotalTransaction")
                    dblTotBPPChange += dsCBpp1.Tables(0).Rows(L).Item("Change")
                Next
            End If
            ' This sum is printed as PAYBACK BPP RETURN only when it is nonzero, and it is always
            ' added into TOTAL PAYMENT.
            If dsCBpp2.Tables(0).Rows.Count > 0 Then
                For L As Integer = 0 To dsCBpp2.Tables(0).Rows.Count - 1
                    dblTotBPPByCash += dsCBpp2.Tables(0).Rows(L).Item("TotalTransaction")
                Next
            End If

            Dim dblPosX As Double = 0
            ' Each text row advances Y by 15 units, so ReceiptRowBefore is the number of blank
            ' rows left above the title. Section gaps use 25 or 30, and separator lines use 10 so
            ' the next row sits close under them.
            Dim dblPosY As Double = My.Settings.ReceiptRowBefore * 15
            ' Any non-empty shift number counts as a shift report, whether or not a cashier number
            ' was given.
            If pi_strShiftNo <> "" Then
                e.Graphics.DrawString("Closing Shift Report", PHead02, System.Drawing.Brushes.Black, dblPosX, dblPosY)
            Else
                e.Graphics.DrawString("Closing Daily Report", PHead02, System.Drawing.Brushes.Black, dblPosX, dblPosY)
            End If

            dblPosX = 0
            dblPosY += 30
            ' Only these seven exact, case-sensitive prefixes are removed, wherever they appear in
            ' the branch name. Any other text is printed unchanged after the branch ID.
            Dim strPrintOutBranchNm As String = G_strBranchNm.Replace("REG 1 - ", "").Replace("REG 2 - ", "").Replace("REG 3 - ", "").Replace("REG 4 - ", "").Replace("REG 5 - ", "").Replace("REG 6 - ", "").Replace("REG 7 - ", "")
            e.Graphics.DrawString(G_strBranchID & " - " & strPrintOutBranchNm, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
            ' The shift variant adds shift and cashier lines, so its header is two rows taller
            ' than the daily one. Both variants print the time range on its own row under the
            ' "Trans. Time" label.
            If pi_strShiftNo <> "" Then
                dblPosX = 0
                dblPosY += 30
                e.Graphics.DrawString("Trans. Date : " & Format(pi_dtDate, "dd MMM yy"), PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
                dblPosY += 15
                e.Graphics.DrawString("Shift       : " & pi_strShiftNo, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
                dblPosY += 15
                e.Graphics.DrawString("Cashier No  : " & pi_strCashierNo, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
                dblPosY += 15
                e.Graphics.DrawString("Trans. Time : ", PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
                dblPosY += 15
                e.Graphics.DrawString(strTimeStart & " - " & strTimeEnd, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
            Else
                dblPosX = 0
                dblPosY += 30
                e.Graphics.DrawString("Trans. Date : " & Format(pi_dtDate, "dd MMM yy"), PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
                dblPosY += 15
                e.Graphics.DrawString("Trans. Time : ", PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
                dblPosY += 15
                e.Graphics.DrawString(strTimeStart & " - " & strTimeEnd, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
            End If
            dblPosY += 15
            ' Separators are ordinary text, so their width is a character count in the same font
            ' as the amount lines. The padded columns below line up with them only if m_strFont is
            ' fixed-pitch.
            e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
            dblPosY += 10
            e.Graphics.DrawString("Transaction Report", PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
            dblPosY += 15
            e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
            dblPosY += 15

            ' The label is padded so that label plus ":Rp." ends at character 22. The pad is 23 -
            ' Len(label) - 4 - 1, which is 18 - Len(label). For "Total Transaction" (17
            ' characters) that gives 1 space, producing "Total Transaction :Rp.". A label longer
            ' than 18 characters gives a negative count, the loop does not run, and the ":Rp." is
            ' pushed further right.
            Dim strPTotal As String = "Total Transaction"
            Dim strPTRP As String = Trim(":Rp.")
            intLen = 23 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
            For L As Integer = 1 To intLen
                strPTRP = " " & strPTRP
            Next
            strPTotal = strPTotal & strPTRP

            ' The amount is padded against what is already built: 33 - 22 - Len(amount) - 1, which
            ' is 10 - Len(amount). For example, "1,250,000" (9 characters) gets 1 space, so the
            ' number's last digit lands at character 32. Every amount line in the report
            ' right-aligns to that column in the same way.
            strPTRP = Trim(Format(dblTotBPP, "#,##0"))
            intLen = 33 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
            For L As Integer = 1 To intLen
                strPTRP = " " & strPTRP
            Next
            strPTotal = strPTotal & strPTRP
            e.Graphics.DrawString(strPTotal, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)

            dblPosY += 15
            strPTotal = "Sales Return"
            strPTRP = Trim(":Rp.")
            intLen = 23 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
            For L As Integer = 1 To intLen
                strPTRP = " " & strPTRP
            Next
            strPTotal = strPTotal & strPTRP

            strPTRP = Trim(Format(dblTotSalesRet, "#,##0"))
            intLen = 33 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
            For L As Integer = 1 To intLen
                strPTRP = " " & strPTRP
            Next
            strPTotal = strPTotal & strPTRP
            e.Graphics.DrawString(strPTotal, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)

            dblPosY += 15
            strPTotal = "Total Discount"
            strPTRP = Trim(":Rp.")
            intLen = 23 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
            For L As Integer = 1 To intLen
                strPTRP = " " & strPTRP
            Next
            strPTotal = strPTotal & strPTRP

            ' The discount is stored positive in the sums but printed negated, so it reads as a
            ' deduction above the TOTAL SALES rule.
            strPTRP = Trim(Format(dblTotDisc * -1, "#,##0"))
            intLen = 33 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
            For L As Integer = 1 To intLen
                strPTRP = " " & strPTRP
            Next
            strPTotal = strPTotal & strPTRP
            e.Graphics.DrawString(strPTotal, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)

            dblPosY += 15
            e.Graphics.DrawString("                     ¯¯¯¯¯¯¯¯¯¯¯¯¯", PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
            dblPosY += 10
            strPTotal = "TOTAL SALES"
            strPTRP = Trim(":Rp.")
            intLen = 23 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
            For L As Integer = 1 To intLen
                strPTRP = " " & strPTRP
            Next
            strPTotal = strPTotal & strPTRP

            ' TOTAL SALES is built from the gross transaction sum, plus the return sum as stored,
            ' minus the discount sum. For example, 1,000,000 + 0 - 20,000 prints 980,000. The same
            ' figure is reused in TOTAL SALES + BPP below.
            Dim dblSaleNoTax As Double = dblTotBPP + dblTotSalesRet - dblTotDisc
            strPTRP = Trim(Format(dblSaleNoTax, "#,##0"))
            intLen = 33 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
            For L As Integer = 1 To intLen
                strPTRP = " " & strPTRP
            Next
            strPTotal = strPTotal & strPTRP
            e.Graphics.DrawString(strPTotal, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)

            dblPosY += 15
            strPTotal = "Total SVC Charge"
            strPTRP = Trim(":Rp.")
            intLen = 23 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
            For L As Integer = 1 To intLen
                strPTRP = " " & strPTRP
            Next
            strPTotal = strPTotal & strPTRP

            strPTRP = Trim(Format(dblTotSVC, "#,##0"))
            intLen = 33 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
            For L As Integer = 1 To intLen
                strPTRP = " " & strPTRP
            Next
            strPTotal = strPTotal & strPTRP
            e.Graphics.DrawString(strPTotal, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)

            dblPosY += 15
            strPTotal = "Total PB1"
            strPTRP = Trim(":Rp.")
            intLen = 23 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
            For L As Integer = 1 To intLen
                strPTRP = " " & strPTRP
            Next
            strPTotal = strPTotal & strPTRP

            strPTRP = Trim(Format(dblTotPB1, "#,##0"))
            intLen = 33 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
            For L As Integer = 1 To intLen
                strPTRP = " " & strPTRP
            Next
            strPTotal = strPTotal & strPTRP
            e.Graphics.DrawString(strPTotal, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)

            Dim dblSaleWithTax As Double = dblSaleNoTax + dblTotSVC + dblTotPB1
            dblPosY += 15
            strPTotal = "Include Tax"
            strPTRP = Trim(":Rp.")
            intLen = 23 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
            For L As Integer = 1 To intLen
                strPTRP = " " & strPTRP
            Next
            strPTotal = strPTotal & strPTRP

            ' The tax sum is only displayed here. It is not added to or taken from TOTAL SALES,
            ' which already comes from tax-inclusive TotalTransaction values.
            strPTRP = Trim(Format(dblTotTax, "#,##0"))
            intLen = 33 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
            For L As Integer = 1 To intLen
                strPTRP = " " & strPTRP
            Next
            strPTotal = strPTotal & strPTRP
            e.Graphics.DrawString(strPTotal, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)

            dblPosY += 15
            e.Graphics.DrawString("                     ¯¯¯¯¯¯¯¯¯¯¯¯¯", PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
            dblPosY += 10
            strPTotal = "Basic Sales"
            strPTRP = Trim(":Rp.")
            intLen = 23 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
            For L As Integer = 1 To intLen
                strPTRP = " " & strPTRP
            Next
            strPTotal = strPTotal & strPTRP

            ' Basic Sales is the per-row TotalTransaction minus TotalTaxAmount summed earlier. It
            ' does not apply the discount or return adjustments used in TOTAL SALES.
            strPTRP = Trim(Format(dblTotSales, "#,##0"))
            intLen = 33 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
            For L As Integer = 1 To intLen
                strPTRP = " " & strPTRP
            Next
            strPTotal = strPTotal & strPTRP
            e.Graphics.DrawString(strPTotal, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
            dblPosY += 15
            e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
            dblPosY += 10
            strPTotal = "TOTAL BPP"
            strPTRP = Trim(":Rp.")
            intLen = 23 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
            For L As Integer = 1 To intLen
                strPTRP = " " & strPTRP
            Next
            strPTotal = strPTotal & strPTRP

            ' TOTAL BPP prints the sum of the "C" BPP rows, stored in dblTotSalesByCash.
            strPTRP = Trim(Format(dblTotSalesByCash, "#,##0"))
            intLen = 33 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
            For L As Integer = 1 To intLen
                strPTRP = " " & strPTRP
            Next
            strPTotal = strPTotal & strPTRP
            e.Graphics.DrawString(strPTotal, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)

            dblPosY += 15
            strPTotal = "TOTAL SALES + BPP"
            strPTRP = Trim(":Rp.")
            intLen = 23 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
            For L As Integer = 1 To intLen
                strPTRP = " " & strPTRP
            Next
            strPTotal = strPTotal & strPTRP

            ' The combined figure adds the TOTAL SALES value (dblSaleNoTax) and the TOTAL BPP
            ' value, each as printed above.
            strPTRP = Trim(Format(dblSaleNoTax + dblTotSalesByCash, "#,##0"))
            intLen = 33 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
            For L As Integer = 1 To intLen
                strPTRP = " " & strPTRP
            Next
            strPTotal = strPTotal & strPTRP
            e.Graphics.DrawString(strPTotal, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)

            dblPosY += 15
            e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
            dblPosY += 25
            e.Graphics.DrawString("Payment", PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
            dblPosY += 15
            e.Graphics.DrawString("¯¯¯¯¯¯¯", PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)

            Dim dblTotPaymt As Double = 0
            ' The whole payment block, including the BPP payment lines and both payback lines,
            ' runs only when the sales payment query returns rows. If it returns none, only "No
            ' payment found" is printed, even when BPP payments exist.
            If dsCSales4.Tables(0).Rows.Count > 0 Then
                For L As Integer = 0 To dsCSales4.Tables(0).Rows.Count - 1
                    ' Rows whose trimmed method is "CHANGE" are neither printed nor added, because
                    ' change is handled by deducting it from the CASH line instead.
                    If Trim(dsCSales4.Tables(0).Rows(L).Item("PaymentMethod")) <> "CHANGE" Then
                        dblPosY += 15
                        strPTotal = Trim(dsCSales4.Tables(0).Rows(L).Item("PaymentMethod")) & " SALES"
                        strPTRP = Trim(":Rp.")
                        intLen = 23 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
                        For M As Integer = 1 To intLen
                            strPTRP = " " & strPTRP
                        Next
                        strPTotal = strPTotal & strPTRP

                        ' This comparison uses the untrimmed value, so only a method exactly equal
                        ' to "CASH" gets the change deducted. Other methods print their amount as
                        ' is. For example, a CASH Amount of 500,000 with total change of 35,000
                        ' prints 465,000, and 465,000 is what goes into dblTotPaymt. The deduction
                        ' is applied once for every matching row.
                        If dsCSales4.Tables(0).Rows(L).Item("PaymentMethod") = "CASH" Then
                            strPTRP = Trim(Format(dsCSales4.Tables(0).Rows(L).Item("Amount") - dblTotChange, "#,##0"))
                            dblTotPaymt = dblTotPaymt + dsCSales4.Tables(0).Rows(L).Item("Amount") - dblTotChange
                        Else
                            strPTRP = Trim(Format(dsCSales4.Tables(0).Rows(L).Item("Amount"), "#,##0"))
                            dblTotPaymt += dsCSales4.Tables(0).Rows(L).Item("Amount")
                        End If
                        intLen = 33 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
                        For M As Integer = 1 To intLen
                            strPTRP = " " & strPTRP
                        Next
                        strPTotal = strPTotal & strPTRP
                        e.Graphics.DrawString(strPTotal, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
                    End If
                Next
                ' BPP payment lines use the same padding as the sales lines and the same CHANGE
                ' skip, with " BPP" appended to the method name. Their amounts go into the same
                ' dblTotPaymt running total.
                For L As Integer = 0 To dsCBpp3.Tables(0).Rows.Count - 1
                    If Trim(dsCBpp3.Tables(0).Rows(L).Item("PaymentMethod")) <> "CHANGE" Then
                        dblPosY += 15
                        strPTotal = Trim(dsCBpp3.Tables(0).Rows(L).Item("PaymentMethod")) & " BPP"
                        strPTRP = Trim(":Rp.")
                        intLen = 23 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
                        For M As Integer = 1 To intLen
                            strPTRP = " " & strPTRP
                        Next
                        strPTotal = strPTotal & strPTRP

                        ' For a BPP row, the CASH line subtracts the BPP change summed from the
                        ' "C" BPP rows, not the sales change.
                        If dsCBpp3.Tables(0).Rows(L).Item("PaymentMethod") = "CASH" Then
                            strPTRP = Trim(Format(dsCBpp3.Tables(0).Rows(L).Item("Amount") - dblTotBPPChange, "#,##0"))
                            dblTotPaymt = dblTotPaymt + dsCBpp3.Tables(0).Rows(L).Item("Amount") - dblTotBPPChange
                        Else
                            strPTRP = Trim(Format(dsCBpp3.Tables(0).Rows(L).Item("Amount"), "#,##0"))
                            dblTotPaymt += dsCBpp3.Tables(0).Rows(L).Item("Amount")
                        End If
                        intLen = 33 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
                        For M As Integer = 1 To intLen
                            strPTRP = " " & strPTRP
                        Next
                        strPTotal = strPTotal & strPTRP
                        e.Graphics.DrawString(strPTotal, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
                    End If
                Next

                If dblTotSalesRet <> 0 Then
                    dblPosY += 15
                    ' This label is 20 characters long, so the label pad count is negative and no
                    ' spaces are added. The amount pad becomes 33 - 24 - Len(amount) - 1, so the
                    ' amount still ends at character 32 whenever it is 8 characters or shorter.
                    strPTotal = "PAYBACK SALES RETURN"
                    strPTRP = Trim(":Rp.")
                    intLen = 23 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
                    For M As Integer = 1 To intLen
                        strPTRP = " " & strPTRP
                    Next
                    strPTotal = strPTotal & strPTRP

                    strPTRP = Trim(Format(dblTotSalesRet, "#,##0"))
                    intLen = 33 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
                    For M As Integer = 1 To intLen
                        strPTRP = " " & strPTRP
                    Next
                    strPTotal = strPTotal & strPTRP
                    e.Graphics.DrawString(strPTotal, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
                End If
                If dblTotBPPByCash <> 0 Then
                    dblPosY += 15
                    strPTotal = "PAYBACK BPP RETURN"
                    strPTRP = Trim(":Rp.")
                    intLen = 23 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
                    For M As Integer = 1 To intLen
                        strPTRP = " " & strPTRP
                    Next
                    strPTotal = strPTotal & strPTRP

                    strPTRP = Trim(Format(dblTotBPPByCash, "#,##0"))
                    intLen = 33 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
                    For M As Integer = 1 To intLen
                        strPTRP = " " & strPTRP
                    Next
                    strPTotal = strPTotal & strPTRP
                    e.Graphics.DrawString(strPTotal, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
                End If

                dblPosY += 15
                e.Graphics.DrawString("                     ¯¯¯¯¯¯¯¯¯¯¯¯¯", PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
                dblPosY += 10
                strPTotal = "TOTAL PAYMENT"
                strPTRP = Trim(":Rp.")
                intLen = 23 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
                For L As Integer = 1 To intLen
                    strPTRP = " " & strPTRP
                Next
                strPTotal = strPTotal & strPTRP

                ' TOTAL PAYMENT is the net of the printed payment lines plus both return sums as
                ' stored. For example, 465,000 + 200,000 in payments plus 0 + 0 in returns prints
                ' 665,000.
                strPTRP = Trim(Format(dblTotPaymt + dblTotSalesRet + dblTotBPPByCash, "#,##0"))
                intLen = 33 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
                For L As Integer = 1 To intLen
                    strPTRP = " " & strPTRP
                Next
                strPTotal = strPTotal & strPTRP
                e.Graphics.DrawString(strPTotal, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
            Else
                dblPosY += 15
                e.Graphics.DrawString("No payment found", PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
            End If
            dblPosY += 15
            e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)

            ' The shift breakdown is filtered by date, branch and shift only, with an empty
            ' cashier argument. So on a shift report it can list cashiers other than the one
            ' printed in the header.
            Dim dsCSales5 As DataSet = clsTrans.GET_CLOSINGSALES_SHIFT2(pi_dtDate, "", G_strBranchID, pi_strShiftNo, "", "")
            Dim dsCSalesRet5 As DataSet = clsTrans.GET_CLOSINGSALES_SHIFTRET2(pi_dtDate, "", G_strBranchID, pi_strShiftNo, "", "")

            dblPosY += 25
            e.Graphics.DrawString("Shift Report", PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
            dblPosY += 15
            e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯", PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)

            Dim dblTotAll As Double = 0
            If dsCSales5.Tables(0).Rows.Count > 0 Then
                ' This For loop steps through the rows by hand. The inner loops advance L
                ' themselves, and the loop body handles one whole shift group per pass. The
                ' grouping relies on rows for the same shift, cashier and user being adjacent. If
                ' rows for the same user are split apart, that user is printed as separate groups,
                ' each with its own subtotals.
                For L As Integer = 0 To dsCSales5.Tables(0).Rows.Count - 1
                    dblPosY += 15
                    strPTotal = "SHIFT : " & Trim(dsCSales5.Tables(0).Rows(L).Item("ShiftID"))
                    e.Graphics.DrawString(strPTotal, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)

                    Dim strShift1 As String = Trim(dsCSales5.Tables(0).Rows(L).Item("ShiftID"))
                    Dim dblTotShift1 As Double = 0
                    ' The shift group continues while the trimmed ShiftID matches the first row of
                    ' the group. Each nested level adds every counted amount to its own total and
                    ' to all enclosing totals, so the user, cashier, shift and grand totals stay
                    ' consistent.
                    Do While strShift1 = Trim(dsCSales5.Tables(0).Rows(L).Item("ShiftID"))
                        dblPosY += 15
                        strPTotal = " CASHIER : " & Trim(dsCSales5.Tables(0).Rows(L).Item("CashierID"))
                        e.Graphics.DrawString(strPTotal, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)

                        Dim strCashier1 As String = Trim(dsCSales5.Tables(0).Rows(L).Item("CashierID"))
                        Dim dblTotCashier1 As Double = 0
                        ' A cashier group ends when either the shift or the cashier changes, so
                        ' the same cashier in the next shift starts a new group.
                        Do While strShift1 = Trim(dsCSales5.Tables(0).Rows(L).Item("ShiftID")) And strCashier1 = Trim(dsCSales5.Tables(0).Rows(L).Item("CashierID"))
                            dblPosY += 15
                            strPTotal = "  USER : " & Trim(dsCSales5.Tables(0).Rows(L).Item("UserID"))
                            e.Graphics.DrawString(strPTotal, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)

                            Dim strUser1 As String = Trim(dsCSales5.Tables(0).Rows(L).Item("UserID"))
                            Dim dblTotUser1 As Double = 0
                            ' Each row of one user's group prints one payment-method line, except
                            ' CHANGE rows, which are skipped but still consumed by advancing L.
                            Do While strShift1 = Trim(dsCSales5.Tables(0).Rows(L).Item("ShiftID")) And strCashier1 = Trim(dsCSales5.Tables(0).Rows(L).Item("CashierID")) And strUser1 = Trim(dsCSales5.Tables(0).Rows(L).Item("UserID"))
                                If Trim(dsCSales5.Tables(0).Rows(L).Item("PaymentMethod")) <> "CHANGE" Then
                                    dblPosY += 15
                                    strPTotal = "   " & Trim(dsCSales5.Tables(0).Rows(L).Item("PaymentMethod"))
                                    strPTRP = Trim(":Rp.")
                                    intLen = 23 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
                                    For M As Integer = 1 To intLen
                                        strPTRP = " " & strPTRP
                                    Next
                                    strPTotal = strPTotal & strPTRP

                                    strPTRP = Trim(Format(dsCSales5.Tables(0).Rows(L).Item("Amount"), "#,##0"))
                                    dblTotUser1 += dsCSales5.Tables(0).Rows(L).Item("Amount")
                                    dblTotCashier1 += dsCSales5.Tables(0).Rows(L).Item("Amount")
                                    dblTotShift1 += dsCSales5.Tables(0).Rows(L).Item("Amount")
                                    dblTotAll += dsCSales5.Tables(0).Rows(L).Item("Amount")

                                    intLen = 33 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
                                    For M As Integer = 1 To intLen
                                        strPTRP = " " & strPTRP
                                    Next
                                    strPTotal = strPTotal & strPTRP
                                    e.Graphics.DrawString(strPTotal, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
                                End If
                                ' After the last row, L equals Rows.Count. Any further test of the
                                ' loop condition would then index past the end, so each nesting
                                ' level checks the bound and exits before its condition is
                                ' evaluated again.
                                L = L + 1
                                If L > dsCSales5.Tables(0).Rows.Count - 1 Then Exit Do
                            Loop

                            ' Returns are looked up by matching the shift, cashier and user
                            ' values, with each value passed through pc_StrToSQL before it is
                            ' placed in the filter string.
                            Dim drSalesRet As DataRow() _
                                      = dsCSalesRet5.Tables(0).Select("(ShiftID=" & pc_StrToSQL(strShift1) & _
                                                                   " AND CashierID=" & pc_StrToSQL(strCashier1) & _
                                                                   " AND UserID=" & pc_StrToSQL(strUser1) & ")")
                            If drSalesRet.Length > 0 Then
                                dblPosY += 15
                                strPTotal = "   PAYBACK RETURN"
                                strPTRP = Trim(":Rp.")
                                intLen = 23 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
                                For M As Integer = 1 To intLen
                                    strPTRP = " " & strPTRP
                                Next
                                strPTotal = strPTotal & strPTRP

                                ' Only the first matching return row is used, and its
                                ' TotalTransaction is added as stored to all four levels of
                                ' totals.
                                strPTRP = Trim(Format(drSalesRet(0).Item("TotalTransaction"), "#,##0"))
                                dblTotUser1 += drSalesRet(0).Item("TotalTransaction")
                                dblTotCashier1 += drSalesRet(0).Item("TotalTransaction")
                                dblTotShift1 += drSalesRet(0).Item("TotalTransaction")
                                dblTotAll += drSalesRet(0).Item("TotalTransaction")

                                intLen = 33 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
                                For M As Integer = 1 To intLen
                                    strPTRP = " " & strPTRP
                                Next
                                strPTotal = strPTotal & strPTRP
                                e.Graphics.DrawString(strPTotal, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
                            End If
                            dblPosY += 15
                            e.Graphics.DrawString("   ¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)

                            dblPosY += 10
                            ' With an empty label, the pad is 18 spaces, so the subtotal line is
                            ' 18 spaces, ":Rp." and the amount right-aligned at character 32,
                            ' placed under the rule above it.
                            strPTotal = ""
                            strPTRP = Trim(":Rp.")
                            intLen = 23 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
                            For M As Integer = 1 To intLen
                                strPTRP = " " & strPTRP
                            Next
                            strPTotal = strPTotal & strPTRP
                            strPTRP = Trim(Format(dblTotUser1, "#,##0"))
                            intLen = 33 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
                            For M As Integer = 1 To intLen
                                strPTRP = " " & strPTRP
                            Next
                            strPTotal = strPTotal & strPTRP
                            e.Graphics.DrawString(strPTotal, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
                            ' This passes the end-of-rows exit out of the cashier loop. The shift
                            ' loop does the same below, so all three Do loops unwind without
                            ' touching Rows(L).
                            If L > dsCSales5.Tables(0).Rows.Count - 1 Then Exit Do
                        Loop
                        dblPosY += 15
                        e.Graphics.DrawString("  ¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)

                        dblPosY += 10
                        strPTotal = ""
                        strPTRP = Trim(":Rp.")
                        intLen = 23 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
                        For M As Integer = 1 To intLen
                            strPTRP = " " & strPTRP
                        Next
                        strPTotal = strPTotal & strPTRP
                        strPTRP = Trim(Format(dblTotCashier1, "#,##0"))
                        intLen = 33 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
                        For M As Integer = 1 To intLen
                            strPTRP = " " & strPTRP
                        Next
                        strPTotal = strPTotal & strPTRP
                        e.Graphics.DrawString(strPTotal, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)

                        If L > dsCSales5.Tables(0).Rows.Count - 1 Then Exit Do
                    Loop
                    dblPosY += 15
                    e.Graphics.DrawString(" ¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)

                    dblPosY += 10
                    strPTotal = ""
                    strPTRP = Trim(":Rp.")
                    intLen = 23 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
                    For M As Integer = 1 To intLen
                        strPTRP = " " & strPTRP
                    Next
                    strPTotal = strPTotal & strPTRP
                    strPTRP = Trim(Format(dblTotShift1, "#,##0"))
                    intLen = 33 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
                    For M As Integer = 1 To intLen
                        strPTRP = " " & strPTRP
                    Next
                    strPTotal = strPTotal & strPTRP
                    e.Graphics.DrawString(strPTotal, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)

                    ' When a shift group ends, L already points at the first row of the next
                    ' group. Subtracting 1 offsets the For loop's own increment. For example, with
                    ' 5 rows and the first shift ending at row 3, L is 3, becomes 2, and Next
                    ' makes it 3 again. After the last row, L is 5, becomes 4, and Next makes it
                    ' 5, which ends the loop.
                    L = L - 1
                Next

                dblPosY += 15
                e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)

                dblPosY += 10
                ' The grand total adds every non-CHANGE amount and every first-matching return row
                ' across all shift groups, so it equals the sum of the shift subtotals.
                strPTotal = "GRAND TOTAL"
                strPTRP = Trim(":Rp.")
                intLen = 23 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
                For L As Integer = 1 To intLen
                    strPTRP = " " & strPTRP
                Next
                strPTotal = strPTotal & strPTRP
                strPTRP = Trim(Format(dblTotAll, "#,##0"))
                intLen = 33 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
                For L As Integer = 1 To intLen
                    strPTRP = " " & strPTRP
                Next
                strPTotal = strPTotal & strPTRP
                e.Graphics.DrawString(strPTotal, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
            Else
                dblPosY += 15
                e.Graphics.DrawString("No activity", PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
            End If

            dblPosY += 15
            e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)

            dblPosY += 25
            e.Graphics.DrawString("Sales Return Transaction", PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
            dblPosY += 15
            e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)

            Dim strPosNo As String
            Dim strRetBy As String
            Dim dblTotTrans As Double
            Dim dblTotInvoice As Double = 0
            ' The return list reuses the "R" query results, printing the POS number with the
            ' amount, then the user on a second row. The list total matches the Sales Return line
            ' printed earlier.
            If dsCSales3.Tables(0).Rows.Count > 0 Then
                For L As Integer = 0 To dsCSales3.Tables(0).Rows.Count - 1
                    strPosNo = dsCSales3.Tables(0).Rows(L).Item("POSNo")
                    strRetBy = dsCSales3.Tables(0).Rows(L).Item("UserID")
                    dblTotTrans = dsCSales3.Tables(0).Rows(L).Item("TotalTransaction")

                    dblPosY += 15
                    strPTotal = strPosNo
                    ' Trimming " Rp." leaves the 3-character "Rp.", so the pad is 19 - Len(POS
                    ' number). The label still ends at character 22, and a POS number longer than
                    ' 19 characters pushes the amount right.
                    strPTRP = Trim(" Rp.")
                    intLen = 23 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
                    For M As Integer = 1 To intLen
                        strPTRP = " " & strPTRP
                    Next
                    strPTotal = strPTotal & strPTRP
                    strPTRP = Trim(Format(dblTotTrans, "#,##0"))
                    dblTotInvoice = dblTotInvoice + dblTotTrans
                    intLen = 33 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
                    For M As Integer = 1 To intLen
                        strPTRP = " " & strPTRP
                    Next
                    strPTotal = strPTotal & strPTRP
                    e.Graphics.DrawString(strPTotal, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
                    dblPosY += 15
                    e.Graphics.DrawString("Return By : " & strRetBy, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
                Next
                dblPosY += 15
                e.Graphics.DrawString("                     ¯¯¯¯¯¯¯¯¯¯¯¯¯", PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)

                dblPosY += 10
                strPTotal = "TOTAL RETURN"
                strPTRP = Trim(":Rp.")
                intLen = 23 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
                For L As Integer = 1 To intLen
                    strPTRP = " " & strPTRP
                Next
                strPTotal = strPTotal & strPTRP
                strPTRP = Trim(Format(dblTotInvoice, "#,##0"))
                intLen = 33 - Len(strPTotal) - Len(Trim(strPTRP)) - 1
                For L As Integer = 1 To intLen
                    strPTRP = " " & strPTRP
                Next
                strPTotal = strPTotal & strPTRP
                e.Graphics.DrawString(strPTotal, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
            Else
                dblPosY += 15
                e.Graphics.DrawString("No sales return transaction found", PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
            End If
            dblPosY += 15
            e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)

            dblPosY += 25
            e.Graphics.DrawString("Receipt Registered", PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
            dblPosY += 15
            e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
            dblPosY += 15
            ' These values come from the first and last rows of the unfiltered sales query, so
            ' they are blank when that query returned no rows.
            e.Graphics.DrawString("Receipt Start:" & strPosStart, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
            dblPosY += 15
            e.Graphics.DrawString("Receipt End  :" & strPosEnd, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
            dblPosY += 15
            e.Graphics.DrawString("User Closing :" & pi_strUserClose, PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
            dblPosY += 15
            ' The print date comes from pc_GetServerDateTime, not from the local clock, so it
            ' reflects whatever time that call returns.
            e.Graphics.DrawString("Print Date   :" & Format(pc_GetServerDateTime(), "dd-MMM-yy HH:mm"), PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
            dblPosY += 15
            e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)

            dblPosY += 25
            ' The 80-unit gap leaves room for handwritten signatures above the underline row.
            e.Graphics.DrawString("Submitted By,     Received By,", PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)
            dblPosY += 80
            e.Graphics.DrawString("_____________     ____________", PTitle09, System.Drawing.Brushes.Black, dblPosX, dblPosY)

            ' Extra rows are added only when ReceiptRowAfter is positive. A dash is then drawn at
            ' the final Y, so the drawn content reaches that far down instead of ending at the
            ' signature line.
            If My.Settings.ReceiptRowAfter > 0 Then
                dblPosY += My.Settings.ReceiptRowAfter * 15
                e.Graphics.DrawString("-", PTitle09, System.Drawing.Brushes.Black, 0, dblPosY)
            End If

            ' True means every section was drawn. The report's numbers are not checked against
            ' each other.
            PS_PrintClosing = True
        Catch ex As Exception
            ' Anything thrown while querying or drawing lands here, including DBNull arithmetic or
            ' a failed DataTable.Select. Lines already drawn stay on the page, and the caller only
            ' sees False.
            PS_PrintClosing = False
        Finally
            ' These run on both the success and failure paths, so the fonts created at the top are
            ' always released before returning.
            PNormal.Dispose()
            PHead02.Dispose()
            PTitle10.Dispose()
            PTitle10B.Dispose()
            PTitle09.Dispose()
        End Try
    End Function
End Module

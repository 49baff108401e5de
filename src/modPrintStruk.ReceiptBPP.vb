' Draws one sale receipt onto a print page, using the GDI+ graphics from the PrintPageEventArgs
' passed in. It reads the header, item and payment data for the given receipt number and looks up
' the cashier user and any member balance. Text is laid out top to bottom by a running Y offset
' that each row advances, mostly by 15. Amounts are right-aligned by padding with leading spaces
' to a fixed character count. The Boolean result only tells whether drawing finished without an
' exception; the caller's print handler owns the page.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing

Partial Module modPrintStruk

    ''' <summary>
    ''' Returns True when drawing completes, including when the header query has no row, in which
    ''' case only the optional trailing dash is drawn. Returns False if any step throws. Extra data
    ''' is printed as promotion lines, one per newline-separated piece. The status argument is not
    ''' read here.
    ''' </summary>
    Public Function PS_PrintReceiptBPP(ByVal pi_strBPPNo As String, ByVal pi_blnRePrint As Boolean, ByVal e As System.Drawing.Printing.PrintPageEventArgs, Optional ByVal pi_strReceiptExtraData As String = "", Optional ByVal pi_strStatusBPP As String = "") As Boolean
        ' The three fonts and the centred StringFormat are released in Finally, so they must stay
        ' declared outside the Try.
        Dim drawFont As New Font(m_strFont, 9)
        Dim drawFontDesc As New Font(m_strFont, 9)
        Dim drawFontItem As New Font(m_strFont, 8)

        Dim Y As Single
        Dim X As Single
        Dim pageSize As Rectangle
        Dim topLine As Single
        Dim leftLine, rightLine As Single
        Dim topLinePrev As Single
        Dim xpos As Int32
        Dim rowTotalY, rowTotalX As Double
        Dim objTrans As New clsTransaction
        Dim objMaster As New clsMaster
        Dim DsBPP As DataSet
        Dim DsBPPItem As DataSet
        Dim DsProcess As New DataSet
        Dim DsData As DataSet
        Dim DsBalance As DataSet
        Dim objExit As Boolean
        Dim strLine As String
        Dim strLine1, strDesc, strLine2, strKeteranganProm, strKeteranganPromProduk As String
        Dim strBPPNo As String = ""
        Dim strCSNo As String = ""
        Dim strMemberID As String = ""
        Dim strToko, strNoTrans As String
        Dim sfCenter As System.Drawing.StringFormat
        Dim cekTotalBayarSama As Single
        Dim i, j As Integer
        Dim TotalTransaction, TotalExtraCharge, TotalDisc, TotalPayment, TotalChange, TotalTax, TotalTaxAmount, RateBTKP As Double
        Try
            ' All three result sets are fetched before anything is drawn. Only the header set is
            ' row-checked; the item and payment sets are read only when that header row exists.
            DsBPP = objTrans.GET_BPP1(pi_strBPPNo, "")
            DsBPPItem = objTrans.GET_BPP2(pi_strBPPNo, "")
            DsData = objTrans.GET_BPP_PAYMENT(pi_strBPPNo)

            If DsBPP.Tables(0).Rows.Count > 0 Then
                ' Looks up the header's UserID only to print its UserId on the cashier line. If no
                ' user row comes back, strUserid stays empty and the line shows just the bracketed
                ' CashierID.
                DsProcess = objMaster.GET_USER(G_strBranchID, DsBPP.Tables(0).Rows(0).Item("UserID"), "", "", "", "", "", "")
                Dim strUserid As String = ""
                Dim strUsername As String = ""
                If DsProcess.Tables(0).Rows.Count > 0 Then
                    strUserid = DsProcess.Tables(0).Rows(0).Item("UserId")
                    strUsername = DsProcess.Tables(0).Rows(0).Item("Username")
                End If

                strCSNo = DsBPP.Tables(0).Rows(0).Item("CashierID")
                '=====START HEADER===== pilih page
                pageSize = e.PageBounds
                X = pageSize.Width
                ' The printable width X is the page width capped at the measured width of the
                ' separator rule in the item font. The footer centring relies on this X.
                Dim widths As Single = Convert.ToSingle(e.Graphics.MeasureString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", drawFontItem).Width)
                If X > widths Then
                    X = widths
                End If
                ' The first row starts below ReceiptRowBefore blank rows of 15 plus one more; for
                ' example, a setting of 2 gives Y = 45. A reprint draws its banner there and
                ' pushes the store name 30 further down.
                If pi_blnRePrint = True Then
                    rowTotalX = 0
                    rowTotalY = (My.Settings.ReceiptRowBefore * 15) + 15
                    e.Graphics.DrawString("**Re Print Receipt**", drawFontItem, Brushes.Black, rowTotalX, rowTotalY)
                    rowTotalX = 0
                    rowTotalY = rowTotalY + 30
                Else
                    rowTotalX = 0
                    rowTotalY = (My.Settings.ReceiptRowBefore * 15) + 15
                End If
                '=====END HEADER=====
                '=====START PEMBELI=====
                rowTotalX = 0
                rowTotalY = rowTotalY
                sfCenter = New System.Drawing.StringFormat()
                sfCenter.Alignment = System.Drawing.StringAlignment.Center
                sfCenter.LineAlignment = System.Drawing.StringAlignment.Center
                ' Strips the prefixes "REG 1 - " through "REG 7 - " from the branch name so only
                ' the store part is printed.
                strToko = G_strBranchNm.Replace("REG 1 - ", "").Replace("REG 2 - ", "").Replace("REG 3 - ", "").Replace("REG 4 - ", "").Replace("REG 5 - ", "").Replace("REG 6 - ", "").Replace("REG 7 - ", "")
                ' Both alignments are Center, so point (125, Y) is the middle of the text, not its
                ' top-left corner.
                e.Graphics.DrawString(strToko, drawFont, Brushes.Black, 125, rowTotalY, sfCenter)

                strDesc = G_strCompanyAddr
                rowTotalY = rowTotalY + 25
                e.Graphics.DrawString(strDesc, drawFontItem, Brushes.Black, 125, rowTotalY, sfCenter)
                rowTotalY = rowTotalY + 30
                e.Graphics.DrawString("Date      : " + Format(DsBPP.Tables(0).Rows(0).Item("BPPDateTime"), "dd MMM yyyy HH:mm"), drawFontDesc, Brushes.Black, rowTotalX, rowTotalY)
                rowTotalY = rowTotalY + 15
                e.Graphics.DrawString("Receipt   : " + Trim(DsBPP.Tables(0).Rows(0).Item("BPPNo")), drawFontDesc, Brushes.Black, rowTotalX, rowTotalY)
                rowTotalY = rowTotalY + 15
                e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", drawFontDesc, Brushes.Black, rowTotalX, rowTotalY)
                ' Steps back 5 because each item adds 15 before drawing, which leaves the first
                ' description 10 below the rule.
                rowTotalY = rowTotalY - 5
                '===== End Pembeli=====
                Dim iTotal As Double = 0
                Dim aTotal As Double = 0
                TotalTax = 0
                RateBTKP = 0
                If DsBPPItem.Tables(0).Rows.Count > 0 Then
                    For Each oRow As DataRow In DsBPPItem.Tables(0).Rows
                        rowTotalY = rowTotalY + 15
                        ' Each item takes two rows: a description cut to 37 characters, then a
                        ' quantity, price and subtotal line.
                        strDesc = Trim(Left(oRow.Item("BPPDescription"), 37))
                        e.Graphics.DrawString(strDesc, drawFontItem, Brushes.Black, rowTotalX, rowTotalY)
                        rowTotalY = rowTotalY + 15
                        strLine = Trim(oRow.Item("Qty"))
                        ' Left-pads Qty to 6 characters, so "3" becomes five spaces plus "3".
                        ' Price is padded to 9 and Subtotal to 13 the same way, which gives a
                        ' 35-character line. A value longer than its width is not padded and
                        ' shifts the columns to its right.
                        For xpos = 1 To 6 - Len(strLine)
                            strLine = " " + strLine
                        Next
                        strLine1 = strLine + "     X "
                        strLine = Trim(Format(oRow.Item("Price"), "#,##0"))
                        For xpos = 1 To 9 - Len(strLine)
                            strLine = " " + strLine
                        Next
                        strLine1 = strLine1 + strLine
                        strLine = Trim(Format(oRow.Item("Subtotal"), "#,##0"))
                        For xpos = 1 To 13 - Len(strLine)
                            strLine = " " + strLine
                        Next
                        strLine1 = strLine1 + strLine
                        ' A "*" after the subtotal marks an item with a positive TaxRate. The same
                        ' test decides which totals the row feeds.
                        If oRow.Item("TaxRate") > 0 Then
                            strLine1 = strLine1 + "*"
                        End If
                        e.Graphics.DrawString(strLine1, drawFontItem, Brushes.Black, rowTotalX, rowTotalY)
                        If oRow.Item("TaxRate") > 0 Then
                            iTotal = iTotal + CDbl(oRow.Item("Subtotal"))
                            TotalTax = TotalTax + CDbl(oRow.Item("TaxAmount"))
                            ' Adds the pre-tax value of taxed items: Price*100/(100+TaxRate)*Qty.
                            ' For Price 11,000, rate 10 and Qty 2, that is 1,100,000/110*2 =
                            ' 20,000. The sum is printed as DPP.
                            RateBTKP = RateBTKP + CDbl(oRow.Item("Price") * 100) / (100 + oRow.Item("TaxRate")) * oRow.Item("Qty")
                        Else
                            ' Untaxed subtotals accumulate in aTotal and are printed as BTKP.
                            ' Taxed subtotals go to iTotal and are printed as BKP.
                            aTotal = aTotal + CDbl(oRow.Item("Subtotal"))
                        End If
                    Next
                    rowTotalY = rowTotalY + 15
                    e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", drawFontDesc, Brushes.Black, rowTotalX, rowTotalY)
                End If

                With DsBPP.Tables(0)
                    TotalTransaction = .Rows(0).Item("TotalTransaction")
                    TotalTaxAmount = .Rows(0).Item("TotalTaxAmount")
                    TotalDisc = .Rows(0).Item("TotalDiscountAmount")
                    TotalExtraCharge = .Rows(0).Item("ExtraCharge")
                    TotalPayment = .Rows(0).Item("Payment")
                    TotalChange = .Rows(0).Item("Change")

                    ' The SUB TOTAL, extra charge and short rule rows appear only when ExtraCharge
                    ' is positive. Otherwise the receipt goes straight to TOTAL CHARGE.
                    If TotalExtraCharge > 0 Then
                        rowTotalY = rowTotalY + 10
                        strLine = Trim(Format(.Rows(0).Item("TotalTransaction"), "#,##0"))
                        ' Pads so the amount ends at character 32 (33 minus the label, the amount
                        ' and 1). For "150,000", 16 spaces follow "SUB TOTAL". The same formula
                        ' aligns CASH, CREDIT/DEPOSIT, MEMBER BALANCE, EDC, reference and CHANGE
                        ' rows.
                        For xpos = 1 To 33 - Len("SUB TOTAL") - Len(Trim(strLine)) - 1
                            strLine = " " + strLine
                        Next
                        strLine1 = "SUB TOTAL" + strLine
                        e.Graphics.DrawString(strLine1, drawFontDesc, Brushes.Black, rowTotalX, rowTotalY)

                        If TotalExtraCharge > 0 Then
                            rowTotalY = rowTotalY + 15
                            strLine1 = "Extra Charge/Voucher"
                            strLine = Trim(Format(.Rows(0).Item("ExtraCharge"), "#,##0"))
                            ' This row uses width 37 and the smaller item font. For "5,000", 11
                            ' spaces follow the 20-character label, ending at character 36.
                            For xpos = 1 To 37 - Len(strLine1) - Len(Trim(strLine)) - 1
                                strLine = " " + strLine
                            Next
                            strLine1 = strLine1 + strLine
                            e.Graphics.DrawString(strLine1, drawFontItem, Brushes.Black, rowTotalX, rowTotalY)
                        End If
                        rowTotalY = rowTotalY + 15
                        e.Graphics.DrawString("                         ¯¯¯¯¯¯¯¯¯¯¯¯¯", drawFontDesc, Brushes.Black, rowTotalX, rowTotalY)
                    End If

                    ' The total charge is TotalTransaction minus TotalDiscountAmount plus
                    ' ExtraCharge; for example, 150,000 - 10,000 + 5,000 = 145,000. A zero result
                    ' prints no row.
                    Dim st_Charge As Double = .Rows(0).Item("TotalTransaction") - .Rows(0).Item("TotalDiscountAmount") + .Rows(0).Item("ExtraCharge")
                    If st_Charge <> 0 Then
                        rowTotalY = rowTotalY + 5
                        strLine = Trim(Format(st_Charge, "#,##0"))
                        For xpos = 1 To 33 - Len("TOTAL CHARGE") - Len(Trim(strLine)) - 1
                            strLine = " " + strLine
                        Next
                        strLine1 = "TOTAL CHARGE" + strLine
                        e.Graphics.DrawString(strLine1, drawFontDesc, Brushes.Black, rowTotalX, rowTotalY)
                    End If

                End With

                With DsData.Tables(0)
                    ' Payment rows are drawn in the order they arrive. CASH, MEMBER and EDC each
                    ' have their own label. Any other method is labelled with its RefNo.
                    For i = 0 To .Rows.Count - 1
                        If .Rows(i).Item("PaymentMethod") = "CASH" Then
                            rowTotalY = rowTotalY + 15
                            strLine = Trim(Format(.Rows(i).Item("Amount"), "#,##0"))
                            For xpos = 1 To 33 - Len("CASH") - Len(Trim(strLine)) - 1
                                strLine = " " + strLine
                            Next
                            strLine1 = "CASH" + strLine
                            e.Graphics.DrawString(strLine1, drawFontDesc, Brushes.Black, rowTotalX, rowTotalY)
                        ElseIf .Rows(i).Item("PaymentMethod") = "MEMBER" Then
                            rowTotalY = rowTotalY + 15
                            Dim stDepositAmt As Double = .Rows(i).Item("Amount")
                            ' The deposit is shown as an absolute value. A negative amount adds a
                            ' trailing " CR" instead of a minus sign.
                            strLine = Trim(Format(Math.Abs(stDepositAmt), "#,##0"))
                            For xpos = 1 To 33 - Len("CREDIT/DEPOSIT") - Len(Trim(strLine)) - 1
                                strLine = " " + strLine
                            Next
                            strLine1 = "CREDIT/DEPOSIT" + strLine
                            If stDepositAmt < 0 Then
                                strLine1 = strLine1 + " CR"
                            End If
                            e.Graphics.DrawString(strLine1, drawFontDesc, Brushes.Black, rowTotalX, rowTotalY)
                            rowTotalY = rowTotalY + 25
                            ' The member's balance is fetched by the payment's RefNo. A null
                            ' Amount becomes 0 through pc_FixNull. No balance row means no balance
                            ' line, though the 25 spacing has already been added.
                            DsBalance = objMaster.GET_MEMBERBALANCE(G_strBranchID, .Rows(i).Item("RefNo"))
                            With DsBalance.Tables(0)
                                If .Rows.Count > 0 Then
                                    Dim decAmount As Double = pc_FixNull(.Rows(0).Item("Amount"), 0)
                                    strLine = Trim(Format(Math.Abs(decAmount), "#,##0"))
                                    For xpos = 1 To 33 - Len("MEMBER BALANCE") - Len(Trim(strLine)) - 1
                                        strLine = " " + strLine
                                    Next
                                    strLine1 = "MEMBER BALANCE" + strLine
                                    If decAmount < 0 Then
                                        strLine1 = strLine1 + " CR"
                                    End If
                                    e.Graphics.DrawString(strLine1, drawFontDesc, Brushes.Black, rowTotalX, rowTotalY)
                                End If
                            End With
                        ElseIf .Rows(i).Item("PaymentMethod") = "EDC" Then
                            rowTotalY = rowTotalY + 15
                            strLine = Trim(Format(.Rows(i).Item("Amount"), "#,##0"))
                            For xpos = 1 To 33 - Len(Trim(.Rows(i).Item("EDCName"))) - Len(Trim(strLine)) - 1
                                strLine = " " + strLine
                            Next
                            strLine1 = Trim(.Rows(i).Item("EDCName")) + strLine
                            e.Graphics.DrawString(strLine1, drawFontDesc, Brushes.Black, rowTotalX, rowTotalY)
                        Else
                            rowTotalY = rowTotalY + 15
                            strLine = Trim(Format(.Rows(i).Item("Amount"), "#,##0"))
                            For xpos = 1 To 33 - Len(Trim(.Rows(i).Item("RefNo"))) - Len(Trim(strLine)) - 1
                                strLine = " " + strLine
                            Next
                            strLine1 = Trim(.Rows(i).Item("RefNo")) + strLine
                            e.Graphics.DrawString(strLine1, drawFontDesc, Brushes.Black, rowTotalX, rowTotalY)
                        End If
                    Next
                End With

                ' The change block, with its short rule above, is printed only when Change is
                ' positive.
                If TotalChange > 0 Then
                    rowTotalY = rowTotalY + 15
                    e.Graphics.DrawString("                         ¯¯¯¯¯¯¯¯¯¯¯¯¯", drawFontDesc, Brushes.Black, rowTotalX, rowTotalY)
                    rowTotalY = rowTotalY + 5
                    strLine = Trim(Format(TotalChange, "#,##0"))
                    For xpos = 1 To 33 - Len("CHANGE") - Len(Trim(strLine)) - 1
                        strLine = " " + strLine
                    Next
                    strLine1 = "CHANGE" + strLine
                    e.Graphics.DrawString(strLine1, drawFontDesc, Brushes.Black, rowTotalX, rowTotalY)
                End If
                ' A second pass over the same payment rows lists card details for EDC payments.
                ' objExit starts False, so the "Bank Receive" heading is drawn once, before the
                ' first EDC row only.
                With DsData.Tables(0)
                    For i = 0 To .Rows.Count - 1
                        If .Rows(i).Item("PaymentMethod") = "EDC" Then
                            If Not (objExit) Then
                                rowTotalY = rowTotalY + 25
                                e.Graphics.DrawString("Bank Receive", drawFontItem, Brushes.Black, rowTotalX, rowTotalY)
                                objExit = True
                            End If
                            rowTotalY = rowTotalY + 15
                            strLine = Trim(.Rows(i).Item("CardType")) + " - " + Trim(.Rows(i).Item("CardNo"))
                            e.Graphics.DrawString(strLine, drawFontItem, Brushes.Black, rowTotalX, rowTotalY)
                        End If
                    Next
                End With

                rowTotalY = rowTotalY + 25
                strLine = Trim(Format(aTotal, "#,##0"))
                ' BTKP is padded so its amount ends at character 15. The BKP amount is then padded
                ' against the 33-character budget, after the three extra spaces in the literal
                ' label.
                For xpos = 1 To 16 - Len("BTKP : ") - Len(Trim(strLine)) - 1
                    strLine = " " + strLine
                Next
                strLine1 = "BTKP : " + strLine
                strLine = Trim(Format(iTotal, "#,##0"))
                For xpos = 1 To 33 - Len(strLine1) - Len("BKP  : ") - Len(Trim(strLine)) - 1
                    strLine = " " + strLine
                Next
                strLine1 = strLine1 + "   BKP  : " + strLine
                e.Graphics.DrawString(strLine1, drawFontItem, Brushes.Black, rowTotalX, rowTotalY)
                rowTotalY = rowTotalY + 15
                ' DPP and PPN share one line in the same layout as the BTKP/BKP line. PPN is the
                ' sum of the items' TaxAmount, not a rate applied to DPP.
                strLine = Trim(Format(RateBTKP, "#,##0"))
                For xpos = 1 To 16 - Len("DPP  : ") - Len(Trim(strLine)) - 1
                    strLine = " " + strLine
                Next
                strLine1 = "DPP  : " + strLine
                strLine = Trim(Format(TotalTax, "#,##0"))
                For xpos = 1 To 33 - Len(strLine1) - Len("PPN  : ") - Len(Trim(strLine)) - 1
                    strLine = " " + strLine
                Next
                strLine1 = strLine1 + "   PPN  : " + strLine
                e.Graphics.DrawString(strLine1, drawFontItem, Brushes.Black, rowTotalX, rowTotalY)

                If Trim(DsBPP.Tables(0).Rows(0).Item("Remark")) <> "" Then
                    rowTotalY = rowTotalY + 25

                    ' A remark over 30 characters prints as two rows: characters 1 to 30, then 31
                    ' to 60, indented under the label. Characters beyond 60 are not drawn.
                    If Len(Trim(DsBPP.Tables(0).Rows(0).Item("Remark"))) > 30 Then
                        strLine1 = Trim(Left(DsBPP.Tables(0).Rows(0).Item("Remark"), 30))
                        e.Graphics.DrawString("Remark : " + strLine1, drawFontItem, Brushes.Black, rowTotalX, rowTotalY)
                        rowTotalY = rowTotalY + 15
                        strLine1 = Trim(Mid(DsBPP.Tables(0).Rows(0).Item("Remark"), 31, 30))
                        e.Graphics.DrawString("         " + strLine1, drawFontItem, Brushes.Black, rowTotalX, rowTotalY)
                    Else
                        strLine1 = Trim(DsBPP.Tables(0).Rows(0).Item("Remark"))
                        e.Graphics.DrawString("Remark : " + strLine1, drawFontItem, Brushes.Black, rowTotalX, rowTotalY)
                    End If

                End If

                rowTotalY = rowTotalY + 25
                e.Graphics.DrawString("Cashier : " + strUserid + "[" + strCSNo + "]", drawFontItem, Brushes.Black, rowTotalX, rowTotalY)

                If pi_strReceiptExtraData <> "" Then
                    '=====PROMOSI=====
                    rowTotalY = rowTotalY + 15
                    e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", drawFontDesc, Brushes.Black, rowTotalX, rowTotalY)
                    ' Splits on Environment.NewLine with StringSplitOptions.None, so empty lines
                    ' in the extra data become blank 15-pixel rows between the two rules.
                    Dim strPR() As String = pi_strReceiptExtraData.Split(New String() {Environment.NewLine}, StringSplitOptions.None)

                    For Each strPromosi As String In strPR
                        rowTotalY = rowTotalY + 15
                        e.Graphics.DrawString(strPromosi, drawFontDesc, Brushes.Black, rowTotalX, rowTotalY)
                    Next
                    rowTotalY = rowTotalY + 15
                    e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", drawFontDesc, Brushes.Black, rowTotalX, rowTotalY)
                    '=====End Promosi=====
                End If

                '===== START Footer =====
                rowTotalY = rowTotalY + 25
                Dim TotalThanks As Single = X / 2
                Dim fThanks As Single
                ' Centres "Thank You" on X/2, then shifts it a further quarter of its width to the
                ' left. With X = 260 and a text width of 60, fThanks = 130 - 30 = 100 and x1 = 100
                ' - 15 = 85.
                fThanks = Convert.ToSingle(TotalThanks - (e.Graphics.MeasureString("Thank You", drawFontDesc).Width / 2))
                Dim x1 As Single = fThanks - (e.Graphics.MeasureString("Thank You", drawFontDesc).Width / 4)
                '===== END Footer =====
                e.Graphics.DrawString("Thank You", drawFontDesc, Brushes.Black, x1, rowTotalY)
            End If

            ' Moves ReceiptRowAfter rows of 15 past the last line and draws a dash there,
            ' extending the printed area below the footer. Without a header row, this offset
            ' starts from 0.
            If My.Settings.ReceiptRowAfter > 0 Then
                rowTotalY = rowTotalY + (My.Settings.ReceiptRowAfter * 15)
                e.Graphics.DrawString("-", drawFontItem, Brushes.Black, 0, rowTotalY)
            End If

            PS_PrintReceiptBPP = True
        Catch ex As Exception
            ' Any exception during lookup or drawing ends here with False. Whatever was already
            ' drawn on the page stays.
            PS_PrintReceiptBPP = False
        Finally
            drawFont.Dispose()
            drawFontDesc.Dispose()
            drawFontItem.Dispose()
            ' sfCenter is only created after the header row check succeeds, so it can still be
            ' Nothing here.
            If sfCenter IsNot Nothing Then
                sfCenter.Dispose()
            End If
        End Try
    End Function

End Module

' Renders one stored point-of-sale transaction as a receipt on a single print page, given its POS
' number and the PrintPageEventArgs of a PrintPage event. Header, item, payment and top-up rows
' are read once through clsTransaction, and further lookups go through clsMaster and
' clsTransaction while drawing. Every block is drawn top to bottom from a running vertical
' position, dblRow, which each block advances before it draws, so the order of the blocks in the
' code is their order on paper. Columns are aligned by left-padding values with spaces to fixed
' character counts, so alignment depends on the font in m_strFont giving characters equal widths.
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports CrystalDecisions.Shared
Partial Module modPrintStruk

#Region "PRINTER"
    ''' <summary>
    ''' Returns True once drawing finishes, including when no header row exists for the POS number,
    ''' and returns False if any step throws. Whatever was drawn before an exception stays on the
    ''' page. pi_blnRePrint adds a banner at the top, and pi_strReceiptExtraData is printed line by
    ''' line near the end.
    ''' </summary>
    Public Function PS_PrintReceiptAlriZo(ByVal pi_strPOSNo As String, ByVal pi_blnRePrint As Boolean, ByVal e As System.Drawing.Printing.PrintPageEventArgs,
                                         Optional ByVal pi_strReceiptExtraData As String = "", Optional pi_strStatusBPP As String = "") As Boolean
        'pi_strReceiptExtraData holds additional info that needs to be appended to the receipt.
        Dim m_strFontBy15 As New Font(m_strFont, 9)
        Dim m_fntBy15 As New Font(m_strFont, 9)
        Dim m_fntBy8 As New Font(m_strFont, 8)
        ' dblRow is the running vertical position in page units. intCell is the left x-offset and
        ' is set to 0 everywhere, so every left-aligned line starts at the page's left edge.
        Dim dblRow As Double, intCell As Double
        Dim m_dblSubTotal As Double, m_dblBKP As Double, m_dblChange As Double
        Dim m_dblServiceRate As Double, m_dblServiceAmount As Double, m_dblDPP As Double, m_dblPPN As Double
        Dim m_dblTaxRate As Double, m_dblTaxAmount As Double, m_dblTotalTax As Double
        Dim m_dblDiscountAmount As Double, m_dblExtraCharge As Double, m_dblTotalPayment As Double, m_dblGrandTotal As Double

        Dim m_strFile_pic As String

        Dim m_dsTransHd As Data.DataSet
        Dim m_dsTransDt As Data.DataSet
        Dim m_dsPayment As Data.DataSet
        Dim m_dsISmartPulsa As Data.DataSet
        Dim clsTrans As New clsTransaction
        Dim clsMst As New clsMaster

        ' This separator's measured width in the 8-point font also caps the usable page width
        ' below, so centring follows this string's length rather than the paper's width.
        Const m_strLstRow As String = "¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯"

        Try

            Dim arrSplit As String()

            'SELECT DATA TO PRINT
            m_dsTransHd = clsTrans.GET_POS1("", "", pi_strPOSNo, "", "", "", "", "")
            ' Detail, payment and top-up rows are read by the same POS number as the header. Only
            ' the header decides whether anything is drawn; the other three are read through
            ' Tables(0) later, even when they hold no rows.
            m_dsTransDt = clsTrans.GET_POS2(pi_strPOSNo, "")
            m_dsPayment = clsTrans.GET_POS_PAYMENT(pi_strPOSNo)
            m_dsISmartPulsa = clsTrans.GET_POS_ISMARTPULSA(pi_strPOSNo, "")

            'PRINTING PROCESS START
            If m_dsTransHd.Tables(0).Rows.Count > 0 Then
                Dim strCashierLogin As String
                Dim strTemp As String, strTempCharge As String
                Dim intI As Integer, intRow As Integer
                Dim intCellLen As Integer
                Dim dblPageWidth, dblWidthLongestString As Single
                Dim img As Image, ptPic As PointF, szPic As SizeF

                Dim dblTotalCharge As Double, strStruk2R As String, blnWTrans As Boolean
                Dim dsLastCashier As DataSet, strLastCashierNo As String, strLastCashierNm As String

                Dim dsPromo As DataSet
                Dim dblBoomPayment As Double, dsMemberBalance As DataSet, dblMemberBalance As Double

                Dim strRowNew As String
                Dim m_strItemNm As String
                Dim rectArea As Rectangle

                'CASHIER
                dsLastCashier = clsMst.GET_USER(G_strBranchID, m_dsTransHd.Tables(0).Rows(0)("UserID"), "", "", "", "", "", "")

                ' The cashier number in the footer comes from the user record matching the
                ' header's UserID and prints empty when no user is found. The bracketed CashierID
                ' always comes from the header.
                strLastCashierNo = ""
                strLastCashierNm = ""
                If dsLastCashier.Tables(0).Rows.Count > 0 Then
                    strLastCashierNo = dsLastCashier.Tables(0).Rows(0)("UserId")
                    strLastCashierNm = dsLastCashier.Tables(0).Rows(0)("Username")
                End If
                strCashierLogin = m_dsTransHd.Tables(0).Rows(0)("CashierID")

                'PRINTING GRAPHIC---------------------------------------------------------
                rectArea = e.PageBounds
                ' Page width is clamped to the separator's width so the logo and closing line are
                ' centred over the text block. For example, a 300-unit page with a 260-unit
                ' separator centres on 260.
                dblPageWidth = rectArea.Width
                dblWidthLongestString = e.Graphics.MeasureString(m_strLstRow, m_fntBy8).Width
                If dblPageWidth > dblWidthLongestString Then dblPageWidth = dblWidthLongestString

                '1. PRINT rePRINT
                If pi_blnRePrint Then
                    intCell = 0
                    ' The top margin is ReceiptRowBefore rows of 15 units plus one 15-unit base,
                    ' so a setting of 2 starts at 45. A reprint draws its banner there and pushes
                    ' the content start to 65.
                    dblRow = (My.Settings.ReceiptRowBefore * 15) + 15
                    e.Graphics.DrawString("**Re Print Receipt**", m_fntBy8, Brushes.Black, intCell, dblRow)

                    intCell = 0
                    dblRow = dblRow + 20
                Else
                    intCell = 0
                    dblRow = (My.Settings.ReceiptRowBefore * 15) + 15
                End If

                '2. Print Logo
                If G_strPathLogoReceipt <> "" Then
                    m_strFile_pic = G_strPathLogoReceipt
                    ' Image.FromFile throws on a missing or unreadable file, which lands in the
                    ' Catch and returns False. The image is disposed right after drawing so the
                    ' file is not held open.
                    img = Image.FromFile(m_strFile_pic)
                    ' 100 * pixels / dpi gives the bitmap's size in hundredths of an inch, the
                    ' size DrawImage uses at the image's own resolution. For example, 300 px at
                    ' 150 dpi gives 200 units.
                    szPic = New SizeF(100 * img.Width / img.HorizontalResolution,
                    100 * img.Height / img.VerticalResolution)
                    ' The logo is centred in the clamped width after a further 30 units are taken
                    ' off, so it sits 15 units left of true centre. The next text starts 20 units
                    ' below the logo's bottom edge.
                    ptPic = New PointF((dblPageWidth - szPic.Width - 30) / 2, (dblRow))
                    e.Graphics.DrawImage(img, ptPic)
                    img.Dispose()

                    intCell = 0
                    dblRow = dblRow + szPic.Height + 20
                Else
                    intCell = 0
                    dblRow = dblRow
                End If

                '3. Print BranchName and address
                Dim StringFormatJam = New StringFormat()
                ' Centre alignment on both axes makes (125, dblRow) the middle of the text. The
                ' branch name and address are therefore centred on a fixed x of 125 whatever the
                ' page width, and each reaches half its height above dblRow.
                StringFormatJam.Alignment = StringAlignment.Center
                StringFormatJam.LineAlignment = StringAlignment.Center
                ' Strips a leading "REG 1 - " through "REG 7 - " tag from the branch name; other
                ' names print unchanged.
                strStruk2R = G_strBranchNm.Replace("REG 1 - ", "").Replace("REG 2 - ", "").Replace("REG 3 - ", "").Replace("REG 4 - ", "").Replace("REG 5 - ", "").Replace("REG 6 - ", "").Replace("REG 7 - ", "")
                e.Graphics.DrawString(strStruk2R, m_strFontBy15, Brushes.Black, 125, dblRow, StringFormatJam)

                strStruk2R = G_strCompanyAddr
                dblRow = dblRow + 25
                e.Graphics.DrawString(strStruk2R, m_fntBy8, Brushes.Black, 125, dblRow, StringFormatJam)
                StringFormatJam.Dispose()

                '4. Print POSDATE
                dblRow = dblRow + 30
                e.Graphics.DrawString("Date      : " & Format(m_dsTransHd.Tables(0).Rows(0)("POSDateTime"), "dd MMM yyyy HH:mm"), m_fntBy15, Brushes.Black, intCell, dblRow)

                '5. Print POSNO
                dblRow = dblRow + 15
                e.Graphics.DrawString("Receipt   : " & Trim(m_dsTransHd.Tables(0).Rows(0)("POSNo")), m_fntBy15, Brushes.Black, intCell, dblRow)

                '6. PRINT SEPARATOR
                dblRow = dblRow + 15
                e.Graphics.DrawString(m_strLstRow, m_fntBy15, Brushes.Black, intCell, dblRow)

                ' Stepping back 5 units means the first item line, added 15 below, lands 10 units
                ' under the separator.
                dblRow = dblRow - 5

                ' The tax accumulators are zeroed just before the item loop, because they are
                ' summed only there and printed only in the tax summary.
                m_dblBKP = 0
                m_dblSubTotal = 0
                m_dblPPN = 0
                m_dblDPP = 0

                '7. PRINT ITEM TRANSACTION
                If m_dsTransDt.Tables(0).Rows.Count > 0 Then
                    With m_dsTransDt.Tables(0)
                        ' Each detail row takes two lines: its display name, then quantity, unit,
                        ' price and line subtotal. Rows whose UOM is PROMO are named and summed
                        ' differently from ordinary items.
                        For intRow = 0 To .Rows.Count - 1
                            dblRow = dblRow + 15
                            If Trim(.Rows(intRow)("UOM")) <> "PROMO" Then
                                ' For ordinary items, the master record's ItemStructName wins when
                                ' it is non-empty. Otherwise, or when the item is not found, the
                                ' detail's ItemName is cut to 37 characters.
                                dsPromo = clsMst.GET_ITEM(.Rows(intRow)("ItemID"), "", "", "", "", "", "", "", "", "", "", "")
                                If dsPromo.Tables(0).Rows.Count > 0 Then
                                    If dsPromo.Tables(0).Rows(0)("ItemStructName") <> "" Then
                                        m_strItemNm = Trim(dsPromo.Tables(0).Rows(0)("ItemStructName"))
                                    Else
                                        m_strItemNm = Trim(Left(.Rows(intRow)("ItemName"), 37))
                                    End If
                                Else
                                    m_strItemNm = Trim(Left(.Rows(intRow)("ItemName"), 37))
                                End If
                            Else
                                dsPromo = clsTrans.GET_PROMO(.Rows(intRow)("ItemID"), "", "", "", False, False)
                                If dsPromo.Tables(0).Rows.Count > 0 Then
                                    If dsPromo.Tables(0).Rows(0)("PromoStructName") <> "" Then
                                        ' For a promotion with a PromoStructName, ItemName is
                                        ' expected to end in one separator character plus the
                                        ' PromoName; that tail is cut off and PromoStructName is
                                        ' appended. If PromoName is longer than ItemName minus
                                        ' one, Left receives a negative length and throws, which
                                        ' ends the receipt through the Catch.
                                        m_strItemNm = Trim(Left(.Rows(intRow)("ItemName"), Len(.Rows(intRow)("ItemName")) - Len(dsPromo.Tables(0).Rows(0)("PromoName")) - 1)) & " " & Trim(dsPromo.Tables(0).Rows(0)("PromoStructName"))
                                    Else
                                        m_strItemNm = Trim(Left(.Rows(intRow)("ItemName"), 37))
                                    End If
                                Else
                                    m_strItemNm = Trim(Left(.Rows(intRow)("ItemName"), 37))
                                End If
                            End If
                            e.Graphics.DrawString(m_strItemNm, m_fntBy8, Brushes.Black, intCell, dblRow)

                            dblRow = dblRow + 15
                            strTempCharge = Trim(.Rows(intRow)("Qty"))
                            ' Quantity is right-aligned in 6 characters, so "2" gets 5 leading
                            ' spaces. A longer value gets none, because the loop bound goes
                            ' negative and the For runs zero times.
                            intCellLen = 6 - Len(strTempCharge)
                            For intI = 1 To intCellLen
                                strTempCharge = " " & strTempCharge
                            Next
                            If Trim(.Rows(intRow)("UOM")) <> "PROMO" Then
                                strTemp = strTempCharge & " " & Trim(.Rows(intRow)("UOM")) & " X "
                            Else
                                ' Promotion rows print spaces in place of a unit so their X lines
                                ' up with item rows.
                                strTemp = strTempCharge & "     X "
                            End If

                            strTempCharge = Trim(Format(.Rows(intRow)("Price"), "#,##0"))
                            ' Price and subtotal are right-aligned to 9 and 13 characters. For
                            ' example, a price of 15000 formats as "15,000" and gets 3 spaces, and
                            ' a subtotal of 30000 gets 7.
                            intCellLen = 9 - Len(strTempCharge)
                            For intI = 1 To intCellLen
                                strTempCharge = " " & strTempCharge
                            Next
                            strTemp = strTemp & strTempCharge

                            strTempCharge = Trim(Format(.Rows(intRow)("Subtotal"), "#,##0"))
                            intCellLen = 13 - Len(strTempCharge)
                            For intI = 1 To intCellLen
                                strTempCharge = " " & strTempCharge
                            Next
                            strTemp = strTemp & strTempCharge
                            ' The trailing asterisk marks taxed lines, the same rows that feed the
                            ' BKP, DPP and PPN figures in the summary.
                            If .Rows(intRow)("TaxRate") > 0 Then strTemp = strTemp & "*"
                            e.Graphics.DrawString(strTemp, m_fntBy8, Brushes.Black, intCell, dblRow)

                            ' Taxed lines are treated as tax-inclusive: the subtotal goes to
                            ' m_dblSubTotal, the tax to m_dblPPN and the remainder to m_dblDPP.
                            ' For example, a subtotal of 11,000 with tax of 1,000 adds 10,000 to
                            ' DPP. Untaxed non-promo lines add to m_dblBKP, and untaxed promo
                            ' lines count toward neither.
                            If .Rows(intRow)("TaxRate") > 0 Then
                                m_dblSubTotal += CDbl(.Rows(intRow)("Subtotal"))
                                m_dblPPN += CDbl(.Rows(intRow)("TaxAmount"))
                                m_dblDPP = m_dblDPP + CDbl(.Rows(intRow)("Subtotal")) - CDbl(.Rows(intRow)("TaxAmount"))
                            Else
                                If .Rows(intRow)("UOM") <> "PROMO" Then m_dblBKP += CDbl(.Rows(intRow)("Subtotal"))
                            End If
                        Next
                    End With
                    dblRow = dblRow + 15
                    e.Graphics.DrawString(m_strLstRow, m_fntBy15, Brushes.Black, intCell, dblRow)
                End If

                With m_dsTransHd.Tables(0)
                    ' m_dblTaxRate and m_dblTaxAmount hold the service-charge columns, while
                    ' m_dblServiceRate and m_dblServiceAmount hold the PB1 columns. So the SVC
                    ' line below tests the Tax variables and the PB 1 line tests the Service ones.
                    m_dblGrandTotal = .Rows(0)("TotalTransaction")
                    m_dblTotalTax = .Rows(0)("TotalTaxAmount")
                    m_dblDiscountAmount = .Rows(0)("TotalDiscountAmount")
                    m_dblTaxRate = .Rows(0)("ServiceChargeRate")
                    m_dblTaxAmount = .Rows(0)("ServiceChargeAmount")
                    m_dblServiceRate = .Rows(0)("PB1Rate")
                    m_dblServiceAmount = .Rows(0)("PB1Amount")
                    m_dblExtraCharge = .Rows(0)("ExtraCharge")
                    m_dblTotalPayment = .Rows(0)("Payment")
                    m_dblChange = .Rows(0)("Change")

                    'Print Sub Total and charges
                    If m_dblTaxAmount > 0 Or m_dblServiceAmount > 0 Or m_dblExtraCharge > 0 Then
                        dblRow = dblRow + 10
                        strTempCharge = Trim(Format(.Rows(0)("TotalTransaction"), "#,##0"))
                        ' The label plus padded amount fills 32 characters of the 9-point line.
                        ' For example, "125,000" (7 characters) gets 33 - 9 - 7 - 1 = 16 spaces
                        ' after "SUB TOTAL".
                        intCellLen = 33 - Len("SUB TOTAL") - Len(Trim(strTempCharge)) - 1
                        For intI = 1 To intCellLen
                            strTempCharge = " " & strTempCharge
                        Next
                        strTemp = "SUB TOTAL" & strTempCharge
                        e.Graphics.DrawString(strTemp, m_fntBy15, Brushes.Black, intCell, dblRow)

                        If m_dblTaxAmount > 0 Then
                            dblRow = dblRow + 15
                            If m_dblTaxRate > 0 Then
                                strTempCharge = Trim(.Rows(0)("ServiceChargeRate"))
                                ' The rate is right-aligned to 3 characters, so 10 prints as " 10
                                ' % SVC". A zero rate prints just "SVC".
                                intCellLen = 3 - Len(strTempCharge)
                                For intI = 1 To intCellLen
                                    strTempCharge = " " & strTempCharge
                                Next
                                strTemp = strTempCharge & " % SVC"
                            Else
                                strTemp = "SVC"
                            End If
                            strTempCharge = Trim(Format(.Rows(0)("ServiceChargeAmount"), "#,##0"))
                            ' Charge lines use the 8-point font, so they are padded to 36
                            ' characters rather than 32. For example, "10 % SVC" (8) with "12,500"
                            ' (6) gets 37 - 8 - 6 - 1 = 22 spaces.
                            intCellLen = 37 - Len(strTemp) - Len(Trim(strTempCharge)) - 1
                            For intI = 1 To intCellLen
                                strTempCharge = " " & strTempCharge
                            Next
                            strTemp = strTemp & strTempCharge
                            e.Graphics.DrawString(strTemp, m_fntBy8, Brushes.Black, intCell, dblRow)
                        End If

                        If m_dblServiceAmount > 0 Then
                            dblRow = dblRow + 15
                            If m_dblServiceRate > 0 Then
                                strTempCharge = Trim(.Rows(0)("PB1Rate"))
                                intCellLen = 3 - Len(strTempCharge)
                                For intI = 1 To intCellLen
                                    strTempCharge = " " & strTempCharge
                                Next
                                strTemp = strTempCharge & " % PB 1"
                            Else
                                strTemp = "PB 1"
                            End If
                            strTempCharge = Trim(Format(.Rows(0)("PB1Amount"), "#,##0"))
                            intCellLen = 37 - Len(strTemp) - Len(Trim(strTempCharge)) - 1
                            For intI = 1 To intCellLen
                                strTempCharge = " " & strTempCharge
                            Next
                            strTemp = strTemp & strTempCharge
                            e.Graphics.DrawString(strTemp, m_fntBy8, Brushes.Black, intCell, dblRow)
                        End If

                        If m_dblExtraCharge > 0 Then
                            dblRow = dblRow + 15
                            strTemp = "Extra Charge/Voucher"
                            strTempCharge = Trim(Format(.Rows(0)("ExtraCharge"), "#,##0"))
                            intCellLen = 37 - Len(strTemp) - Len(Trim(strTempCharge)) - 1
                            For intI = 1 To intCellLen
                                strTempCharge = " " & strTempCharge
                            Next
                            strTemp = strTemp & strTempCharge
                            e.Graphics.DrawString(strTemp, m_fntBy8, Brushes.Black, intCell, dblRow)
                        End If

                        dblRow = dblRow + 15
                        ' The short rule is indented 25 spaces so it underlines only the amount
                        ' column above the total.
                        e.Graphics.DrawString("                         ¯¯¯¯¯¯¯¯¯¯¯¯¯", m_fntBy15, Brushes.Black, intCell, dblRow)
                    End If

                    'Print Total Charge
                    dblTotalCharge = .Rows(0)("TotalTransaction") - .Rows(0)("TotalDiscountAmount") + .Rows(0)("ServiceChargeAmount") + .Rows(0)("PB1Amount") + .Rows(0)("ExtraCharge")
                    ' dblTotalCharge is recomputed from the header as the transaction total minus
                    ' discount, plus service charge, PB1 and extra charge. For example, 100,000 -
                    ' 5,000 + 10,000 + 11,000 + 0 = 116,000. The line is skipped only when the
                    ' result is exactly zero.
                    If dblTotalCharge <> 0 Then
                        dblRow = dblRow + 5

                        strTempCharge = Trim(Format(dblTotalCharge, "#,##0"))
                        intCellLen = 33 - Len("TOTAL CHARGE") - Len(Trim(strTempCharge)) - 1
                        For intI = 1 To intCellLen
                            strTempCharge = " " & strTempCharge
                        Next

                        strTemp = "TOTAL CHARGE" & strTempCharge
                        e.Graphics.DrawString(strTemp, m_fntBy15, Brushes.Black, intCell, dblRow)
                    End If
                End With

                'Print payments
                With m_dsPayment.Tables(0)
                    ' Payment rows print in stored order, one line each. CASH and MEMBER get fixed
                    ' labels, EDC rows use their EDCName, and any other method uses its RefNo as
                    ' the label.
                    For intRow = 0 To .Rows.Count - 1
                        If .Rows(intRow)("PaymentMethod") = "CASH" Then

                            dblRow = dblRow + 15

                            strTempCharge = Trim(Format(.Rows(intRow)("Amount"), "#,##0"))
                            intCellLen = 33 - Len("CASH") - Len(Trim(strTempCharge)) - 1
                            For intI = 1 To intCellLen
                                strTempCharge = " " & strTempCharge
                            Next

                            strTemp = "CASH" & strTempCharge
                            e.Graphics.DrawString(strTemp, m_fntBy15, Brushes.Black, intCell, dblRow)
                        ElseIf .Rows(intRow)("PaymentMethod") = "MEMBER" Then

                            dblRow = dblRow + 15

                            ' Member payments print the absolute amount and append " CR" when the
                            ' stored amount is negative, so -50000 prints as "50,000 CR".
                            dblBoomPayment = .Rows(intRow)("Amount")

                            strTempCharge = Trim(Format(Math.Abs(dblBoomPayment), "#,##0"))
                            intCellLen = 33 - Len("CREDIT/DEPOSIT") - Len(Trim(strTempCharge)) - 1
                            For intI = 1 To intCellLen
                                strTempCharge = " " & strTempCharge
                            Next

                            strTemp = "CREDIT/DEPOSIT" & strTempCharge
                            If dblBoomPayment < 0 Then strTemp = strTemp & " CR"
                            e.Graphics.DrawString(strTemp, m_fntBy15, Brushes.Black, intCell, dblRow)

                            'MEMBER BALANCE
                            dblRow += 25
                            ' The member's balance is looked up by the payment's RefNo and printed
                            ' 25 units lower with the same sign rule. A null Amount counts as 0
                            ' through pc_FixNull, and nothing prints when no balance row exists.
                            dsMemberBalance = clsMst.GET_MEMBERBALANCE(G_strBranchID, .Rows(intRow)("RefNo"))
                            With dsMemberBalance.Tables(0)
                                If .Rows.Count > 0 Then
                                    dblMemberBalance = pc_FixNull(.Rows(0)("Amount"), 0)

                                    strTempCharge = Trim(Format(Math.Abs(dblMemberBalance), "#,##0"))
                                    intCellLen = 33 - Len("MEMBER BALANCE") - Len(Trim(strTempCharge)) - 1
                                    For intI = 1 To intCellLen
                                        strTempCharge = " " & strTempCharge
                                    Next

                                    strTemp = "MEMBER BALANCE" & strTempCharge
                                    If dblMemberBalance < 0 Then strTemp = strTemp & " CR"
                                    e.Graphics.DrawString(strTemp, m_fntBy15, Brushes.Black, intCell, dblRow)
                                End If
                            End With
                        ElseIf .Rows(intRow)("PaymentMethod") = "EDC" Then

                            dblRow = dblRow + 15

                            strTempCharge = Trim(Format(.Rows(intRow)("Amount"), "#,##0"))
                            intCellLen = 33 - Len(Trim(.Rows(intRow)("EDCName"))) - Len(Trim(strTempCharge)) - 1
                            For intI = 1 To intCellLen
                                strTempCharge = " " & strTempCharge
                            Next

                            strTemp = Trim(.Rows(intRow)("EDCName")) & strTempCharge
                            e.Graphics.DrawString(strTemp, m_fntBy15, Brushes.Black, intCell, dblRow)
                        Else

                            dblRow = dblRow + 15

                            strTempCharge = Trim(Format(.Rows(intRow)("Amount"), "#,##0"))
                            intCellLen = 33 - Len(Trim(.Rows(intRow)("RefNo"))) - Len(Trim(strTempCharge)) - 1
                            For intI = 1 To intCellLen
                                strTempCharge = " " & strTempCharge
                            Next

                            strTemp = Trim(.Rows(intRow)("RefNo")) & strTempCharge
                            e.Graphics.DrawString(strTemp, m_fntBy15, Brushes.Black, intCell, dblRow)
                        End If
                    Next
                End With

                'print change
                If m_dblChange > 0 Then
                    ' Change is printed only when positive, under its own short rule over the
                    ' amount column.
                    dblRow += 15
                    e.Graphics.DrawString("                         ¯¯¯¯¯¯¯¯¯¯¯¯¯", m_fntBy15, Brushes.Black, intCell, dblRow)

                    dblRow += 5

                    strTempCharge = Trim(Format(m_dblChange, "#,##0"))
                    intCellLen = 33 - Len("CHANGE") - Len(Trim(strTempCharge)) - 1
                    For intI = 1 To intCellLen
                        strTempCharge = " " & strTempCharge
                    Next

                    strTemp = "CHANGE" & strTempCharge
                    e.Graphics.DrawString(strTemp, m_fntBy15, Brushes.Black, intCell, dblRow)
                End If

                'print bank card details
                With m_dsPayment.Tables(0)
                    ' A second pass over the payments lists card type and number for each EDC row
                    ' under one "Bank Receive" heading. blnWTrans starts False as a fresh local
                    ' and keeps the heading to a single print.
                    For intRow = 0 To .Rows.Count - 1
                        If .Rows(intRow)("PaymentMethod") = "EDC" Then
                            If Not blnWTrans Then
                                dblRow = dblRow + 25
                                e.Graphics.DrawString("Bank Receive", m_fntBy8, Brushes.Black, intCell, dblRow)
                                blnWTrans = True
                            End If

                            dblRow = dblRow + 15
                            strTempCharge = Trim(.Rows(intRow)("CardType")) & " - " & Trim(.Rows(intRow)("CardNo"))
                            e.Graphics.DrawString(strTempCharge, m_fntBy8, Brushes.Black, intCell, dblRow)
                        End If
                    Next
                End With

                'print top up details
                If m_dsISmartPulsa.Tables(0).Rows.Count > 0 Then
                    ' One heading is followed by three 15-unit lines for each top-up row.
                    With m_dsISmartPulsa.Tables(0)
                        dblRow = dblRow + 25
                        e.Graphics.DrawString("Ismart Top Up", m_fntBy15, Brushes.Black, intCell, dblRow)
                        For intRow = 0 To .Rows.Count - 1
                            dblRow = dblRow + 15
                            strTempCharge = "Operator   : " & Trim(.Rows(intRow)("Operator"))
                            e.Graphics.DrawString(strTempCharge, m_fntBy8, Brushes.Black, intCell, dblRow)

                            dblRow = dblRow + 15
                            strTempCharge = "HP No      : " & Trim(.Rows(intRow)("HPNo"))
                            e.Graphics.DrawString(strTempCharge, m_fntBy8, Brushes.Black, intCell, dblRow)

                            dblRow = dblRow + 15
                            strTempCharge = "Voucher SN : " & Trim(.Rows(intRow)("VoucherSN"))
                            e.Graphics.DrawString(strTempCharge, m_fntBy8, Brushes.Black, intCell, dblRow)
                        Next
                    End With
                End If

                'print tax summary
                dblRow = dblRow + 25
                ' The tax summary has two rows of two columns, and the left column is padded to 15
                ' characters. For example, a BTKP of 0 gives "BTKP : " plus 7 spaces and "0". The
                ' BTKP figure is m_dblBKP (untaxed lines) and BKP is m_dblSubTotal (taxed lines).
                strTempCharge = Trim(Format(m_dblBKP, "#,##0"))
                intCellLen = 16 - Len("BTKP : ") - Len(Trim(strTempCharge)) - 1
                For intI = 1 To intCellLen
                    strTempCharge = " " & strTempCharge
                Next
                strTemp = "BTKP : " & strTempCharge

                strTempCharge = Trim(Format(m_dblSubTotal, "#,##0"))
                intCellLen = 33 - Len(strTemp) - Len("BKP  : ") - Len(Trim(strTempCharge)) - 1
                For intI = 1 To intCellLen
                    strTempCharge = " " & strTempCharge
                Next

                ' The inserted "   BKP  : " is 3 characters longer than the "BKP  : " counted in
                ' the padding. As a result, each summary row ends at 35 characters.
                strTemp = strTemp & "   BKP  : " & strTempCharge
                e.Graphics.DrawString(strTemp, m_fntBy8, Brushes.Black, intCell, dblRow)

                dblRow = dblRow + 15
                strTempCharge = Trim(Format(m_dblDPP, "#,##0"))
                intCellLen = 16 - Len("DPP  : ") - Len(Trim(strTempCharge)) - 1
                For intI = 1 To intCellLen
                    strTempCharge = " " & strTempCharge
                Next
                strTemp = "DPP  : " & strTempCharge

                strTempCharge = Trim(Format(m_dblPPN, "#,##0"))
                intCellLen = 33 - Len(strTemp) - Len("PPN  : ") - Len(Trim(strTempCharge)) - 1
                For intI = 1 To intCellLen
                    strTempCharge = " " & strTempCharge
                Next

                strTemp = strTemp & "   PPN  : " & strTempCharge
                e.Graphics.DrawString(strTemp, m_fntBy8, Brushes.Black, intCell, dblRow)

                'Print REMARK
                If Trim(m_dsTransHd.Tables(0).Rows(0)("Remark")) <> "" Then
                    dblRow = dblRow + 25
                    ' Remarks over 30 characters print as two lines: the first 30 characters, then
                    ' characters 31 to 60. The second line is indented 9 spaces to sit under the
                    ' text after "Remark : ", and anything past 60 characters is not printed.
                    If Len(Trim(m_dsTransHd.Tables(0).Rows(0)("Remark"))) > 30 Then
                        strRowNew = Trim(Left(m_dsTransHd.Tables(0).Rows(0)("Remark"), 30))
                        e.Graphics.DrawString("Remark : " & strRowNew, m_fntBy8, Brushes.Black, intCell, dblRow)
                        dblRow = dblRow + 15
                        strRowNew = Trim(Mid((m_dsTransHd.Tables(0).Rows(0)("Remark")), 31, 30))
                        e.Graphics.DrawString("         " & strRowNew, m_fntBy8, Brushes.Black, intCell, dblRow)
                    Else
                        strRowNew = Trim(m_dsTransHd.Tables(0).Rows(0)("Remark"))
                        e.Graphics.DrawString("Remark : " & strRowNew, m_fntBy8, Brushes.Black, intCell, dblRow)
                    End If
                End If

                'print footer
                dblRow = dblRow + 25
                e.Graphics.DrawString("Cashier : " & strLastCashierNo & "[" & strCashierLogin & "]", m_fntBy8, Brushes.Black, intCell, dblRow)

                ' The extra data is split on Environment.NewLine with StringSplitOptions.None, so
                ' blank lines keep their 15-unit spacing. The block is framed by separators above
                ' and below.
                If pi_strReceiptExtraData <> "" Then
                    dblRow += 15
                    e.Graphics.DrawString(m_strLstRow, m_fntBy15, Brushes.Black, intCell, dblRow)

                    arrSplit = pi_strReceiptExtraData.Split(New String() {Environment.NewLine}, StringSplitOptions.None)
                    For Each strRow In arrSplit
                        dblRow += 15
                        e.Graphics.DrawString(strRow, m_fntBy15, Brushes.Black, intCell, dblRow)
                    Next

                    dblRow = dblRow + 15
                    e.Graphics.DrawString(m_strLstRow, m_fntBy15, Brushes.Black, intCell, dblRow)
                End If

                dblRow = dblRow + 25

                ' The closing line starts at the clamped width's centre minus half its text width,
                ' then is drawn a further quarter-width to the left. For example, a width of 250
                ' and text of 60 gives 95, drawn at 80.
                Dim m_dblPosX As Single = dblPageWidth / 2 - (e.Graphics.MeasureString("Thank You", m_fntBy15).Width / 2)
                e.Graphics.DrawString("Thank You", m_fntBy15, Brushes.Black, m_dblPosX - (e.Graphics.MeasureString("Thank You", m_fntBy15).Width / 4), dblRow)
                'PRINTING GRAPHIC---------------------------------------------------------

            End If

            'ADD ROW AFTER
            If My.Settings.ReceiptRowAfter > 0 Then
                ' The trailing feed adds ReceiptRowAfter rows of 15 units and ends with a "-" so
                ' the printed content reaches that depth. This runs even when no header row was
                ' found, and then dblRow starts from 0.
                dblRow += My.Settings.ReceiptRowAfter * 15
                e.Graphics.DrawString("-", m_fntBy8, Brushes.Black, 0, dblRow)
            End If

            Return True
        Catch ex As Exception
            ' Any exception, whether from a query, the logo file or a string cut, yields False
            ' with no further report.
            Return False
        Finally
            ' Disposing here releases the fonts on both the True and the False return paths.
            m_strFontBy15.Dispose()
            m_fntBy15.Dispose()
            m_fntBy8.Dispose()
        End Try
    End Function
#End Region

End Module

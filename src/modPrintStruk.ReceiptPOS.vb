' Draws one point-of-sale receipt onto a print page and reports success as a Boolean. The header,
' line items, payments and top-up rows are read by receipt number through clsTransaction, while
' user, item, promo, member balance, config and footer data come from clsMaster. Drawing runs top
' to bottom with a single vertical cursor, so each block's position depends on every block drawn
' before it. The code also reads module-level state (m_strFont, G_strBranchID, G_strBranchNm,
' G_strCompanyAddr, G_strPathLogoReceipt, G_isHeadOffice) and the My.Settings row counts, all of
' which must be set before a page is printed.
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Math

Partial Module modPrintStruk
    ''' <summary>
    ''' Meant to be called from a PrintPage handler with that handler's event args, because every
    ''' line is drawn on e.Graphics. The receipt must fit on one page, since HasMorePages is never
    ''' set. It returns True once drawing finishes, and False if any exception is raised.
    ''' pi_blnRePrint adds a reprint marker at the top. Each line of pi_strReceiptExtraData is
    ''' printed in its own ruled box under the cashier line.
    ''' </summary>
    Public Function PS_PrintReceipt(ByVal pi_strPOSNo As String, ByVal pi_blnRePrint As Boolean, ByVal e As System.Drawing.Printing.PrintPageEventArgs, Optional ByVal pi_strReceiptExtraData As String = "") As Boolean
        Dim l_VarFont As New System.Drawing.Font(m_strFont, 9)
        Dim l_VarBoldFont As New System.Drawing.Font(m_strFont, 9)
        Dim l_SmallFont As New System.Drawing.Font(m_strFont, 8)
        Dim l_Int As Double
        Dim l_clsTrans As New clsTransaction
        Dim l_clsMst As New clsMaster
        Dim l_blnResult As Boolean
        Dim l_tmpDouble As Double
        ' Vertical cursor, in page units. Most text lines move it down by 15. Blocks are separated
        ' by 25 and the header by 30, and the logo moves it by its own height plus 20.
        Dim l_Row As Double
        Dim l_tmpLen As Single
        Dim l_strOper As String
        Dim l_strShiftToday As String
        Dim l_strOriCurr As String
        Dim l_strCurrDesc As String
        Dim l_strLocCurr As String
        Dim l_strClsDesc As String
        Dim l_strCatID As String = ""
        Dim l_strItemNm As String = ""
        Dim l_strQty As String = ""
        Dim l_strUserId As String
        Dim l_strUserNm As String
        Dim l_dtTmp As DataTable
        Dim l_strHeaderName As String
        Dim l_strImgFile As String
        Dim l_strBranchID As String
        Dim l_strBranchNm As String
        Dim l_strCompanyAddr As String
        Dim l_strCurrencyType As String
        Dim l_strItemID As String
        Dim l_dsPOSPayment As DataSet
        Dim l_blnisSearch As Boolean
        Dim l_dsIsmartPls As DataSet
        Dim l_dsPosPo2 As DataSet
        Dim l_objImage As Image
        Dim l_Point As PointF
        Dim l_lSize As SizeF
        Dim l_strPrintStruk As String
        Dim l_strValue As String
        Dim l_intCnt As Integer
        Dim l_strITEMNameP As String
        Dim l_strHPNoP As String
        Dim l_strVoucherSNP As String
        Dim l_strOperatorP As String
        Dim l_strTempIsmartBank As String
        Dim l_dblPayment_chg As Double
        Dim l_dsPOS1 As DataSet
        Dim i As Integer
        Dim decitem As Double
        Dim l_decPB1Rate As Double
        Dim l_decPB1Amount As Double
        Dim l_decExtraCharge As Double
        Dim l_decPayment As Double
        Dim l_decChange As Double
        Dim l_decDPP As Double
        Dim l_decSvcRate As Double
        Dim l_decSvcAmount As Double
        Dim stCard As String
        Dim l_decTotalTransaction As Double
        Dim l_decTotalTax As Double
        Dim l_decTotalDiscount As Double
        Dim l_imgLogoCom As Image
        Dim PointLogoCom As PointF
        Dim sizeLogoCom As SizeF
        Dim firstLogo As Integer
        Dim strDefaultVoucher As String
        Dim spc As Integer
        Dim spc1 As Integer
        Dim spc2 As Integer
        Dim dblTotalBayar As Double
        Dim l_dsPOS_PAYMENT As DataSet
        Dim TotalMemberCredit As Integer
        Dim decTmpMember As Double
        Dim l_dsMemberBalance As DataSet
        Dim l_dtMemberBalance As DataTable
        Dim r As Rectangle
        Try
            ' All four transaction datasets are loaded up front, keyed by the receipt number. Only
            ' the user, item, member balance and footer lookups happen later, during drawing.
            l_dsPOS1 = l_clsTrans.GET_POS1("", "", pi_strPOSNo, "", "", "", "", "")
            l_dsPosPo2 = l_clsTrans.GET_POS2(pi_strPOSNo, "")
            l_dsPOSPayment = l_clsTrans.GET_POS_PAYMENT(pi_strPOSNo)
            l_dsIsmartPls = l_clsTrans.GET_POS_ISMARTPULSA(pi_strPOSNo, "")

            ' When the receipt has no header row, the whole body is skipped. The trailing space
            ' and the footer are still drawn, and the function still returns True.
            If l_dsPOS1.Tables(0).Rows.Count > 0 Then
                ' Looks up the user record for the header's UserID. Despite the variable name,
                ' this dataset holds user data, not payments. If no user is found, the ID and name
                ' stay empty.
                l_dsPOS_PAYMENT = l_clsMst.GET_USER(G_strBranchID, l_dsPOS1.Tables(0).Rows(0).Item("UserID"), "", "", "", "", "", "")

                l_strUserId = ""
                l_strUserNm = ""
                If l_dsPOS_PAYMENT.Tables(0).Rows.Count > 0 Then
                    l_strUserId = l_dsPOS_PAYMENT.Tables(0).Rows(0).Item("UserId")
                    l_strUserNm = l_dsPOS_PAYMENT.Tables(0).Rows(0).Item("Username")
                End If

                l_strOper = l_dsPOS1.Tables(0).Rows(0).Item("CashierID")
                r = e.PageBounds
                Dim width As Single = r.Width
                ' Measures the 38-character rule string in the small font and caps the usable
                ' width at that size. This keeps the logo and the "Thank You" line centred on the
                ' printed text, not on a wider page.
                Dim width1 As Single = e.Graphics.MeasureString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", l_SmallFont).Width

                If width > width1 Then
                    width = width1
                End If
                If pi_blnRePrint = True Then
                    l_Int = 0
                    ' Leaves ReceiptRowBefore blank lines of 15 units, plus one more line, at the
                    ' top. For example, a setting of 2 starts the first line at 2*15+15 = 45.
                    l_Row = My.Settings.ReceiptRowBefore * 15 + 15
                    e.Graphics.DrawString("**Re Print Receipt**", l_SmallFont, System.Drawing.Brushes.Black, l_Int, l_Row)
                    l_Int = 0
                    l_Row += 20
                Else
                    l_Int = 0
                    l_Row = My.Settings.ReceiptRowBefore * 15 + 15
                End If

                If G_strPathLogoReceipt <> "" Then
                    l_strImgFile = G_strPathLogoReceipt

                    l_objImage = Drawing.Bitmap.FromFile(l_strImgFile)
                    ' Converts the bitmap's pixel size to hundredths of an inch, the default unit
                    ' for printing, by dividing by its DPI. For example, a 300 px wide image at
                    ' 300 DPI becomes 100 units wide.
                    l_lSize = New SizeF((100 * l_objImage.Width / l_objImage.HorizontalResolution), (100 * l_objImage.Height / l_objImage.VerticalResolution))
                    ' Centres the logo in the capped width with an extra 30 units taken off. For
                    ' example, width 250 and logo width 100 give x = (250-100-30)/2 = 60.
                    l_Point = New PointF(((width - l_lSize.Width - 30) / 2), l_Row)
                    e.Graphics.DrawImage(l_objImage, l_Point)

                    l_Int = 0
                    l_Row = l_Row + l_lSize.Height + 20
                Else
                    l_Int = 0
                    l_Row = l_Row
                End If

                Dim l_objFormat As StringFormat = New StringFormat()
                l_objFormat.Alignment = StringAlignment.Center
                l_objFormat.LineAlignment = StringAlignment.Center
                ' Strips any "REG 1 - " through "REG 7 - " prefix from the branch name before it
                ' is printed. The stripped text is reused in the head-office voucher section
                ' further down.
                Dim replaceData As String = G_strBranchNm.Replace("REG 1 - ", "").Replace("REG 2 - ", "").Replace("REG 3 - ", "").Replace("REG 4 - ", "").Replace("REG 5 - ", "").Replace("REG 6 - ", "").Replace("REG 7 - ", "")
                ' With a centred StringFormat, x = 125 is the centre of the text, not its left
                ' edge. The branch name and the address are therefore centred around that point.
                e.Graphics.DrawString(replaceData, l_VarFont, System.Drawing.Brushes.Black, 125, l_Row, l_objFormat)
                l_strCompanyAddr = G_strCompanyAddr
                l_Row = l_Row + 25
                e.Graphics.DrawString(l_strCompanyAddr, l_SmallFont, System.Drawing.Brushes.Black, 125, l_Row, l_objFormat)

                l_Row = l_Row + 30
                e.Graphics.DrawString("Date      : " & Format(l_dsPOS1.Tables(0).Rows(0).Item("POSDateTime"), "dd MMM yyyy HH:mm"), l_VarBoldFont, System.Drawing.Brushes.Black, l_Int, l_Row)
                l_Row = l_Row + 15
                e.Graphics.DrawString("Receipt   : " & Trim(l_dsPOS1.Tables(0).Rows(0).Item("POSNo")), l_VarBoldFont, System.Drawing.Brushes.Black, l_Int, l_Row)
                l_Row = l_Row + 15
                e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", l_VarBoldFont, System.Drawing.Brushes.Black, l_Int, l_Row)
                ' Backs the cursor up 5 units, because the item loop adds 15 before its first
                ' line. The first item therefore lands 10 units below the rule.
                l_Row = l_Row - 5

                Dim l_decTotalNonTaxable As Double = 0
                'Detail
                Dim l_decTaxableTotal As Double = 0
                Dim l_decTaxAmount As Double = 0
                l_decDPP = 0
                If l_dsPosPo2.Tables(0).Rows.Count > 0 Then
                    ' Each detail row prints as two lines: the name, then quantity × price =
                    ' subtotal. Each row is also added to the tax totals used later for the
                    ' BTKP/BKP and DPP/PPN lines.
                    For Each row As DataRow In l_dsPosPo2.Tables(0).Rows

                        l_Row = l_Row + 15
                        ' For the row whose ItemID equals the configured voucher item, this saves
                        ' the item's ItemStructName, its CategoryId and the row's Qty. If the
                        ' voucher row appears more than once, the last match wins. A non-empty
                        ' l_strItemNm later turns on the head-office voucher section.
                        strDefaultVoucher = l_clsMst.GET_CONFIG_STR("VOUCHER MIVEBEX")
                        Dim rsItem As DataSet = l_clsMst.GET_ITEM(row.Item("ItemID"), "", "", "", "", "", "", "", "", "", "", "")
                        If rsItem.Tables(0).Rows.Count > 0 Then
                            If Trim(row.Item("ItemID")) = strDefaultVoucher Then
                                l_strCatID = Trim(rsItem.Tables(0).Rows(0).Item("ItemStructName"))
                                l_strItemNm = Trim(rsItem.Tables(0).Rows(0).Item("CategoryId"))
                                l_strQty = Trim(row.Item("Qty"))
                            End If
                        End If
                        ' Non-promo rows use the item's ItemStructName when it has one. Otherwise
                        ' they fall back to the first 37 characters of ItemName, and the same
                        ' fallback applies when the item is not found.
                        If Trim(row.Item("UOM")) <> "PROMO" Then
                            Dim rsItem2 As DataSet = l_clsMst.GET_ITEM(row.Item("ItemID"), "", "", "", "", "", "", "", "", "", "", "")
                            If rsItem2.Tables(0).Rows.Count > 0 Then
                                If rsItem2.Tables(0).Rows(0).Item("ItemStructName") <> "" Then
                                    l_strITEMNameP = Trim(rsItem2.Tables(0).Rows(0).Item("ItemStructName"))
                                Else
                                    l_strITEMNameP = Trim(Left(row.Item("ItemName"), 37))
                                End If
                            Else
                                l_strITEMNameP = Trim(Left(row.Item("ItemName"), 37))
                            End If

                        Else
                            Dim rsItem2 As DataSet = l_clsTrans.GET_PROMO(row.Item("ItemID"), "", "", "", False, False)
                            If rsItem2.Tables(0).Rows.Count > 0 Then
                                If rsItem2.Tables(0).Rows(0).Item("PromoStructName") <> "" Then
                                    ' Removes the promo name and the space before it from the end
                                    ' of ItemName, then adds PromoStructName. For example,
                                    ' ItemName "Burger Combo PROMO A" (20 chars) with PromoName
                                    ' "PROMO A" (7 chars) keeps Left(...,12) = "Burger Combo",
                                    ' followed by " " and the struct name.
                                    l_strITEMNameP = Trim(Left(row.Item("ItemName"), Len(row.Item("ItemName")) - Len(rsItem2.Tables(0).Rows(0).Item("PromoName")) - 1)) & " " & Trim(rsItem2.Tables(0).Rows(0).Item("PromoStructName"))
                                Else
                                    l_strITEMNameP = Trim(Left(row.Item("ItemName"), 37))
                                End If
                            Else
                                l_strITEMNameP = Trim(Left(row.Item("ItemName"), 37))
                            End If
                        End If
                        e.Graphics.DrawString(l_strITEMNameP, l_SmallFont, System.Drawing.Brushes.Black, l_Int, l_Row)
                        l_Row = l_Row + 15

                        l_strValue = Trim(row.Item("Qty"))
                        ' Right-aligns the quantity in 6 characters, so "2" becomes five spaces
                        ' then "2". A value longer than the width gives a zero or negative count,
                        ' the loop adds nothing, and the line simply gets longer.
                        spc = 6 - Len(l_strValue)

                        For i = 1 To spc
                            l_strValue = " " & l_strValue
                        Next

                        If Trim(row.Item("UOM")) <> "PROMO" Then
                            l_strPrintStruk = l_strValue & " " & Trim(row.Item("UOM")) & " X "
                        Else
                            ' Promo rows show no UOM. The five spaces stand in for " UOM " so the
                            ' X still lines up with the other rows.
                            l_strPrintStruk = l_strValue & "     X "
                        End If

                        l_strValue = Trim(Format(row.Item("Price"), "#,##0"))
                        ' Price is padded to 9 characters and Subtotal to 13, so the numbers line
                        ' up in columns. For example, "12,500" gets 3 leading spaces and "25,000"
                        ' gets 7.
                        spc = 9 - Len(l_strValue)

                        For i = 1 To spc
                            l_strValue = " " & l_strValue
                        Next

                        l_strPrintStruk += l_strValue

                        l_strValue = Trim(Format(row.Item("Subtotal"), "#,##0"))
                        spc = 13 - Len(l_strValue)

                        For i = 1 To spc
                            l_strValue = " " & l_strValue
                        Next

                        l_strPrintStruk += l_strValue

                        ' A trailing "*" marks a taxable line. This matches the TaxRate test used
                        ' for the BKP totals just below.
                        If row.Item("TaxRate") > 0 Then
                            l_strPrintStruk += "*"
                        End If
                        e.Graphics.DrawString(l_strPrintStruk, l_SmallFont, System.Drawing.Brushes.Black, l_Int, l_Row)

                        If row.Item("TaxRate") > 0 Then
                            ' Taxable rows add to both BKP (Subtotal) and PPN (TaxAmount). DPP
                            ' grows by Subtotal minus TaxAmount, so a 110,000 subtotal with 10,000
                            ' tax adds 100,000. Untaxed PROMO rows are left out of BTKP.
                            l_decTaxableTotal += CDbl(row.Item("Subtotal"))
                            l_decTaxAmount += CDbl(row.Item("TaxAmount"))
                            l_decDPP = l_decDPP + CDbl(row.Item("Subtotal")) - CDbl(row.Item("TaxAmount"))
                        Else
                            If row.Item("UOM") <> "PROMO" Then
                                l_decTotalNonTaxable += CDbl(row.Item("Subtotal"))
                            End If
                        End If
                    Next

                    l_Row = l_Row + 15
                    e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", l_VarBoldFont, System.Drawing.Brushes.Black, l_Int, l_Row)
                End If
                'End of detail
                With l_dsPOS1.Tables(0)
                    l_decTotalTransaction = .Rows(0).Item("TotalTransaction")
                    l_decTotalTax = .Rows(0).Item("TotalTaxAmount")
                    l_decTotalDiscount = .Rows(0).Item("TotalDiscountAmount")
                    l_decSvcRate = .Rows(0).Item("ServiceChargeRate")
                    l_decSvcAmount = .Rows(0).Item("ServiceChargeAmount")
                    l_decPB1Rate = .Rows(0).Item("PB1Rate")
                    l_decPB1Amount = .Rows(0).Item("PB1Amount")
                    l_decExtraCharge = .Rows(0).Item("ExtraCharge")
                    l_decPayment = .Rows(0).Item("Payment")
                    l_decChange = .Rows(0).Item("Change")


                    ' The SUB TOTAL block and its surcharge lines appear only when at least one of
                    ' service charge, PB1 or extra charge is positive. With none of them, the
                    ' receipt goes straight to TOTAL CHARGE.
                    If l_decSvcAmount > 0 Or l_decPB1Amount > 0 Or l_decExtraCharge > 0 Then
                        l_Row += 10
                        l_strValue = Trim(Format(.Rows(0).Item("TotalTransaction"), "#,##0"))
                        ' Pads SUB TOTAL to 32 characters in the bold font. For example, "150,000"
                        ' (7 chars) gets 33-9-7-1 = 16 spaces.
                        spc = 33 - Len("SUB TOTAL") - Len(Trim(l_strValue)) - 1
                        For i = 1 To spc
                            l_strValue = " " & l_strValue
                        Next
                        l_strPrintStruk = "SUB TOTAL" & l_strValue

                        e.Graphics.DrawString(l_strPrintStruk, l_VarBoldFont, System.Drawing.Brushes.Black, l_Int, l_Row)

                        If l_decSvcAmount > 0 Then
                            l_Row += 15
                            If l_decSvcRate > 0 Then
                                ' Right-aligns the rate in 3 characters before " % SVC", so a rate
                                ' of 10 gives " 10 % SVC". The surcharge lines are then padded to
                                ' 36 characters in the small font, not 32 like the bold lines.
                                l_strValue = Trim(.Rows(0).Item("ServiceChargeRate"))
                                spc = 3 - Len(l_strValue)

                                For i = 1 To spc
                                    l_strValue = " " & l_strValue
                                Next

                                l_strPrintStruk = l_strValue & " % SVC"
                            Else
                                l_strPrintStruk = "SVC"
                            End If

                            l_strValue = Trim(Format(.Rows(0).Item("ServiceChargeAmount"), "#,##0"))
                            ' For example, the 9-character label " 10 % SVC" with "15,000" gets
                            ' 37-9-6-1 = 21 spaces, giving a 36-character line.
                            spc = 37 - Len(l_strPrintStruk) - Len(Trim(l_strValue)) - 1
                            For i = 1 To spc
                                l_strValue = " " & l_strValue
                            Next

                            l_strPrintStruk += l_strValue
                            e.Graphics.DrawString(l_strPrintStruk, l_SmallFont, System.Drawing.Brushes.Black, l_Int, l_Row)
                        End If

                        If l_decPB1Amount > 0 Then
                            l_Row += 15
                            If l_decPB1Rate > 0 Then
                                l_strValue = Trim(.Rows(0).Item("PB1Rate"))
                                spc = 3 - Len(l_strValue)

                                For i = 1 To spc
                                    l_strValue = " " & l_strValue
                                Next

                                l_strPrintStruk = l_strValue & " % PB 1"
                            Else
                                l_strPrintStruk = "PB 1"
                            End If

                            l_strValue = Trim(Format(.Rows(0).Item("PB1Amount"), "#,##0"))
                            spc = 37 - Len(l_strPrintStruk) - Len(Trim(l_strValue)) - 1
                            For i = 1 To spc
                                l_strValue = " " & l_strValue
                            Next

                            l_strPrintStruk += l_strValue
                            e.Graphics.DrawString(l_strPrintStruk, l_SmallFont, System.Drawing.Brushes.Black, l_Int, l_Row)
                        End If

                        If l_decExtraCharge > 0 Then

                            l_Row += 15
                            l_strPrintStruk = "Extra Charge/Voucher"
                            l_strValue = Trim(Format(.Rows(0).Item("ExtraCharge"), "#,##0"))

                            spc = 37 - Len(l_strPrintStruk) - Len(Trim(l_strValue)) - 1
                            For i = 1 To spc
                                l_strValue = " " & l_strValue
                            Next

                            l_strPrintStruk += l_strValue
                            e.Graphics.DrawString(l_strPrintStruk, l_SmallFont, System.Drawing.Brushes.Black, l_Int, l_Row)
                        End If

                        l_Row += 15
                        ' The 25 leading spaces put this short rule under the amount column only.
                        e.Graphics.DrawString("                         ¯¯¯¯¯¯¯¯¯¯¯¯¯", l_VarBoldFont, System.Drawing.Brushes.Black, l_Int, l_Row)
                    End If

                    ' Grand total = TotalTransaction - TotalDiscountAmount + ServiceChargeAmount +
                    ' PB1Amount + ExtraCharge. For example, 150,000 - 10,000 + 15,000 + 0 + 0 =
                    ' 155,000. The line is printed only when the result is non-zero.
                    dblTotalBayar = .Rows(0).Item("TotalTransaction") - .Rows(0).Item("TotalDiscountAmount") + .Rows(0).Item("ServiceChargeAmount") + .Rows(0).Item("PB1Amount") + .Rows(0).Item("ExtraCharge")

                    If dblTotalBayar <> 0 Then
                        l_Row += 5
                        l_strValue = Trim(Format(dblTotalBayar, "#,##0"))
                        spc = 33 - Len("TOTAL CHARGE") - Len(Trim(l_strValue)) - 1
                        For i = 1 To spc
                            l_strValue = " " & l_strValue
                        Next
                        l_strPrintStruk = "TOTAL CHARGE" & l_strValue

                        e.Graphics.DrawString(l_strPrintStruk, l_VarBoldFont, System.Drawing.Brushes.Black, l_Int, l_Row)

                    End If
                End With

                'Payment Payment Payment
                With l_dsPOSPayment.Tables(0)
                    ' Each payment row prints one line, labelled by method: CASH, CREDIT/DEPOSIT
                    ' for MEMBER, the EDCName for EDC, and otherwise the RefNo. The padding loops
                    ' use l_intCnt because i is this loop's counter, and reusing i would throw the
                    ' row index off.
                    For i = 0 To .Rows.Count - 1
                        If .Rows(i).Item("PaymentMethod") = "CASH" Then
                            l_Row += 15
                            l_strValue = Trim(Format(.Rows(i).Item("Amount"), "#,##0"))
                            spc = 33 - Len("CASH") - Len(Trim(l_strValue)) - 1
                            For l_intCnt = 1 To spc
                                l_strValue = " " & l_strValue
                            Next

                            l_strPrintStruk = "CASH" & l_strValue
                            e.Graphics.DrawString(l_strPrintStruk, l_VarBoldFont, System.Drawing.Brushes.Black, l_Int, l_Row)
                        ElseIf .Rows(i).Item("PaymentMethod") = "MEMBER" Then
                            l_Row += 15
                            ' Member amounts are shown as absolute values. A negative amount gets
                            ' a " CR" suffix, so -50,000 prints as "50,000 CR".
                            l_tmpDouble = .Rows(i).Item("Amount")
                            l_strValue = Trim(Format(Math.Abs(l_tmpDouble), "#,##0"))

                            spc = 33 - Len("CREDIT/DEPOSIT") - Len(Trim(l_strValue)) - 1
                            For l_intCnt = 1 To spc
                                l_strValue = " " & l_strValue
                            Next

                            l_strPrintStruk = "CREDIT/DEPOSIT" & l_strValue
                            If l_tmpDouble < 0 Then
                                l_strPrintStruk += " CR"
                            End If

                            e.Graphics.DrawString(l_strPrintStruk, l_VarBoldFont, System.Drawing.Brushes.Black, l_Int, l_Row)

                            l_Row = l_Row + 25
                            ' Prints the member's current balance, looked up with the payment's
                            ' RefNo and shown with the same absolute value and " CR" convention. A
                            ' null Amount is passed to pc_FixNull with 0 as the fallback. If no
                            ' balance row exists, only the extra 25 units of space remain.
                            l_dsMemberBalance = l_clsMst.GET_MEMBERBALANCE(G_strBranchID, .Rows(i).Item("RefNo"))
                            l_dtMemberBalance = l_dsMemberBalance.Tables(0)
                            If l_dtMemberBalance.Rows.Count > 0 Then
                                decTmpMember = pc_FixNull(l_dtMemberBalance.Rows(0).Item("Amount"), 0)

                                l_strValue = Trim(Format(Math.Abs(decTmpMember), "#,##0"))

                                spc = 33 - Len("MEMBER BALANCE") - Len(Trim(l_strValue)) - 1
                                For l_intCnt = 1 To spc
                                    l_strValue = " " & l_strValue
                                Next

                                l_strPrintStruk = "MEMBER BALANCE" & l_strValue
                                If decTmpMember < 0 Then
                                    l_strPrintStruk += " CR"
                                End If

                                e.Graphics.DrawString(l_strPrintStruk, l_VarBoldFont, System.Drawing.Brushes.Black, l_Int, l_Row)

                            End If
                            l_dtMemberBalance = Nothing
                        ElseIf .Rows(i).Item("PaymentMethod") = "EDC" Then
                            l_Row += 15
                            l_strValue = Trim(Format(.Rows(i).Item("Amount"), "#,##0"))
                            spc = 33 - Len(Trim(.Rows(i).Item("EDCName"))) - Len(Trim(l_strValue)) - 1
                            For l_intCnt = 1 To spc
                                l_strValue = " " & l_strValue
                            Next

                            l_strPrintStruk = Trim(.Rows(i).Item("EDCName")) & l_strValue
                            e.Graphics.DrawString(l_strPrintStruk, l_VarBoldFont, System.Drawing.Brushes.Black, l_Int, l_Row)

                        Else
                            l_Row += 15
                            l_strValue = Trim(Format(.Rows(i).Item("Amount"), "#,##0"))
                            spc = 33 - Len(Trim(.Rows(i).Item("RefNo"))) - Len(Trim(l_strValue)) - 1
                            For l_intCnt = 1 To spc
                                l_strValue = " " & l_strValue
                            Next

                            l_strPrintStruk = Trim(.Rows(i).Item("RefNo")) & l_strValue
                            e.Graphics.DrawString(l_strPrintStruk, l_VarBoldFont, System.Drawing.Brushes.Black, l_Int, l_Row)

                        End If
                    Next
                End With

                ' The short rule and the CHANGE line appear only when change is positive.
                If l_decChange > 0 Then
                    l_Row += 15
                    e.Graphics.DrawString("                         ¯¯¯¯¯¯¯¯¯¯¯¯¯", l_VarBoldFont, System.Drawing.Brushes.Black, l_Int, l_Row)

                    l_Row += 5
                    l_strValue = Trim(Format(l_decChange, "#,##0"))
                    spc = 33 - Len("CHANGE") - Len(Trim(l_strValue)) - 1
                    For i = 1 To spc
                        l_strValue = " " & l_strValue
                    Next

                    l_strPrintStruk = "CHANGE" & l_strValue
                    e.Graphics.DrawString(l_strPrintStruk, l_VarBoldFont, System.Drawing.Brushes.Black, l_Int, l_Row)
                End If

                ' A second pass over the payments lists card details for EDC rows. l_blnisSearch
                ' starts False, the Boolean default, so the "Bank Receive" heading is drawn once
                ' before the first EDC row.
                With l_dsPOSPayment.Tables(0)
                    For i = 0 To .Rows.Count - 1
                        If .Rows(i).Item("PaymentMethod") = "EDC" Then
                            If l_blnisSearch = False Then
                                l_blnisSearch = True
                                l_Row += 25
                                e.Graphics.DrawString("Bank Receive", l_SmallFont, System.Drawing.Brushes.Black, l_Int, l_Row)

                            End If
                            l_Row += 15
                            l_strValue = Trim(.Rows(i).Item("CardType")) & " - " & Trim(.Rows(i).Item("CardNo"))

                            e.Graphics.DrawString(l_strValue, l_SmallFont, System.Drawing.Brushes.Black, l_Int, l_Row)

                        End If
                    Next
                End With

                ' Each top-up row prints three lines: operator, phone number and voucher serial.
                ' These follow one bold heading.
                If l_dsIsmartPls.Tables(0).Rows.Count > 0 Then
                    With l_dsIsmartPls.Tables(0)
                        l_Row += 25
                        e.Graphics.DrawString("Ismart Top Up", l_VarBoldFont, System.Drawing.Brushes.Black, l_Int, l_Row)
                        For i = 0 To .Rows.Count - 1
                            l_Row += 15
                            l_strValue = "Operator   : " & Trim(.Rows(i).Item("Operator"))
                            e.Graphics.DrawString(l_strValue, l_SmallFont, System.Drawing.Brushes.Black, l_Int, l_Row)

                            l_Row += 15
                            l_strValue = "HP No      : " & Trim(.Rows(i).Item("HPNo"))
                            e.Graphics.DrawString(l_strValue, l_SmallFont, System.Drawing.Brushes.Black, l_Int, l_Row)

                            l_Row += 15
                            l_strValue = "Voucher SN : " & Trim(.Rows(i).Item("VoucherSN"))
                            e.Graphics.DrawString(l_strValue, l_SmallFont, System.Drawing.Brushes.Black, l_Int, l_Row)
                        Next

                    End With
                End If

                l_Row += 25
                l_strValue = Trim(Format(l_decTotalNonTaxable, "#,##0"))
                ' The left half of the tax summary is padded to 15 characters. For example,
                ' "5,000" gets 16-7-5-1 = 3 spaces, giving "BTKP :    5,000".
                spc = 16 - Len("BTKP : ") - Len(Trim(l_strValue)) - 1
                For i = 1 To spc
                    l_strValue = " " & l_strValue
                Next


                l_strPrintStruk = "BTKP : " & l_strValue

                l_strValue = Trim(Format(l_decTaxableTotal, "#,##0"))
                ' The right half's padding is based on the 15-character left part and the value
                ' length. For example, taxable "150,000" gets 33-15-7-7-1 = 3 spaces after "   BKP
                ' : ".
                spc = 33 - Len(l_strPrintStruk) - Len("BKP  : ") - Len(Trim(l_strValue)) - 1
                For i = 1 To spc
                    l_strValue = " " & l_strValue
                Next

                l_strPrintStruk = l_strPrintStruk & "   BKP  : " & l_strValue
                e.Graphics.DrawString(l_strPrintStruk, l_SmallFont, System.Drawing.Brushes.Black, l_Int, l_Row)


                l_Row += 15
                ' DPP and PPN use the same two-column layout as BTKP and BKP. The values come from
                ' the totals built in the item loop.
                l_strValue = Trim(Format(l_decDPP, "#,##0"))
                spc = 16 - Len("DPP  : ") - Len(Trim(l_strValue)) - 1
                For i = 1 To spc
                    l_strValue = " " & l_strValue
                Next

                l_strPrintStruk = "DPP  : " & l_strValue

                l_strValue = Trim(Format(l_decTaxAmount, "#,##0"))
                spc = 33 - Len(l_strPrintStruk) - Len("PPN  : ") - Len(Trim(l_strValue)) - 1
                For i = 1 To spc
                    l_strValue = " " & l_strValue
                Next

                l_strPrintStruk = l_strPrintStruk & "   PPN  : " & l_strValue
                e.Graphics.DrawString(l_strPrintStruk, l_SmallFont, System.Drawing.Brushes.Black, l_Int, l_Row)

                If Trim(l_dsPOS1.Tables(0).Rows(0).Item("Remark")) <> "" Then
                    l_Row += 25
                    ' A remark longer than 30 characters is split into two lines: characters 1–30,
                    ' then 31–60 indented under the label. Anything past character 60 is not
                    ' printed.
                    If Len(Trim(l_dsPOS1.Tables(0).Rows(0).Item("Remark"))) > 30 Then
                        l_strPrintStruk = Trim(Left(l_dsPOS1.Tables(0).Rows(0).Item("Remark"), 30))
                        e.Graphics.DrawString("Remark : " & l_strPrintStruk, l_SmallFont, System.Drawing.Brushes.Black, l_Int, l_Row)


                        l_Row += 15
                        l_strPrintStruk = Trim(Mid(l_dsPOS1.Tables(0).Rows(0).Item("Remark"), 31, 30))
                        e.Graphics.DrawString("         " & l_strPrintStruk, l_SmallFont, System.Drawing.Brushes.Black, l_Int, l_Row)
                    Else
                        l_strPrintStruk = Trim(l_dsPOS1.Tables(0).Rows(0).Item("Remark"))
                        e.Graphics.DrawString("Remark : " & l_strPrintStruk, l_SmallFont, System.Drawing.Brushes.Black, l_Int, l_Row)
                    End If

                End If

                l_Row += 25

                ' Shows the user ID looked up from the header's UserID, followed by the CashierID
                ' in brackets. The user ID is empty when the lookup found nothing.
                e.Graphics.DrawString("Cashier : " & l_strUserId & "[" & l_strOper & "]", l_SmallFont, System.Drawing.Brushes.Black, l_Int, l_Row)

                If pi_strReceiptExtraData <> "" Then
                    l_Row += 15
                    e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", l_VarBoldFont, System.Drawing.Brushes.Black, l_Int, l_Row)

                    ' Splits the extra data on Environment.NewLine, keeping empty entries, so
                    ' blank lines in the input also take up 15 units each.
                    For Each str_Extra As String In pi_strReceiptExtraData.Split(New String() {Environment.NewLine}, StringSplitOptions.None)
                        l_Row += 15
                        e.Graphics.DrawString(str_Extra, l_VarBoldFont, System.Drawing.Brushes.Black, l_Int, l_Row)
                    Next

                    l_Row += 15
                    e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", l_VarBoldFont, System.Drawing.Brushes.Black, l_Int, l_Row)
                End If

                l_Row += 25
                ' Centres "Thank You" in the capped width, then shifts it left by a quarter of its
                ' own width. For example, width 280 and text width 60 give 140-30-15 = 95.
                l_tmpLen = Convert.ToSingle(width / 2 - e.Graphics.MeasureString("Thank You", l_VarBoldFont).Width / 2) - e.Graphics.MeasureString("Thank You", l_VarBoldFont).Width / 4
                e.Graphics.DrawString("Thank You", l_VarBoldFont, System.Drawing.Brushes.Black, l_tmpLen, l_Row)

                ' This second, voucher section is printed only at a head office and only when a
                ' voucher line set l_strItemNm. It repeats the logo, the branch header, date and
                ' receipt number, then prints the saved ItemStructName value with the voucher
                ' quantity.
                If l_strItemNm <> "" And G_isHeadOffice Then
                    l_Row += 35
                    e.Graphics.DrawString("¯ ¯ ¯ ¯ ¯ ¯ ¯ ¯ ¯ ¯ ¯ ¯ ¯ ¯ ¯ ¯ ¯ ¯ ¯ ", l_VarBoldFont, System.Drawing.Brushes.Black, l_Int, l_Row)
                    l_Row += 15

                    If G_strPathLogoReceipt <> "" Then
                        l_strImgFile = G_strPathLogoReceipt

                        l_imgLogoCom = Image.FromFile(l_strImgFile)
                        sizeLogoCom = New SizeF((100 * l_imgLogoCom.Width / l_imgLogoCom.HorizontalResolution), (100 * l_imgLogoCom.Height / l_imgLogoCom.VerticalResolution))
                        PointLogoCom = New PointF(((width - sizeLogoCom.Width - 30) / 2), l_Row)
                        e.Graphics.DrawImage(l_imgLogoCom, PointLogoCom)

                        l_Int = 0
                        l_Row = l_Row + sizeLogoCom.Height + 20
                    Else
                        l_Int = 0
                        l_Row = l_Row
                    End If

                    l_objFormat.Alignment = StringAlignment.Center
                    l_objFormat.LineAlignment = StringAlignment.Center
                    e.Graphics.DrawString(replaceData, l_VarFont, System.Drawing.Brushes.Black, 125, l_Row, l_objFormat)
                    l_strCompanyAddr = G_strCompanyAddr
                    l_Row += 25
                    e.Graphics.DrawString(l_strCompanyAddr, l_SmallFont, System.Drawing.Brushes.Black, 125, l_Row, l_objFormat)

                    l_Row += 30
                    e.Graphics.DrawString("Date      : " & Format(l_dsPOS1.Tables(0).Rows(0).Item("POSDateTime"), "dd MMM yyyy HH:mm"), l_VarBoldFont, System.Drawing.Brushes.Black, l_Int, l_Row)
                    l_Row += 15
                    e.Graphics.DrawString("Receipt   : " & Trim(l_dsPOS1.Tables(0).Rows(0).Item("POSNo")), l_VarBoldFont, System.Drawing.Brushes.Black, l_Int, l_Row)
                    l_Row += 15
                    e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", l_VarBoldFont, System.Drawing.Brushes.Black, l_Int, l_Row)
                    l_Row += 5

                    l_strValue = Trim(l_strQty)
                    spc = 6 - Len(l_strValue)
                    l_strPrintStruk = ""
                    For i = 1 To spc
                        l_strValue = " " & l_strValue
                    Next

                    ' The saved voucher fields are reset afterwards, but because they are locals
                    ' every call starts them empty anyway.
                    l_strPrintStruk = l_strCatID & "  X  " & l_strValue
                    e.Graphics.DrawString(l_strPrintStruk, l_SmallFont, System.Drawing.Brushes.Black, l_Int, l_Row)

                    l_Row += 15
                    e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", l_VarBoldFont, System.Drawing.Brushes.Black, l_Int, l_Row)

                    l_Row += 15
                    l_tmpLen = Convert.ToSingle(width / 2 - e.Graphics.MeasureString("Thank You", l_VarBoldFont).Width / 2) - e.Graphics.MeasureString("Thank You", l_VarBoldFont).Width / 4
                    e.Graphics.DrawString("Thank You", l_VarBoldFont, System.Drawing.Brushes.Black, l_tmpLen, l_Row)

                    l_strCatID = ""
                    l_strItemNm = ""
                    l_strQty = ""
                End If
                ' The StringFormat is disposed here, inside the header-row branch. It is created
                ' only inside that branch.
                l_objFormat.Dispose()
            End If

            ' Moves down ReceiptRowAfter lines of 15 units and draws a single dash at x = 0, so
            ' the blank space ends with a mark on the page.
            If My.Settings.ReceiptRowAfter > 0 Then
                l_Row += My.Settings.ReceiptRowAfter * 15
                e.Graphics.DrawString("-", l_SmallFont, System.Drawing.Brushes.Black, 0, l_Row)
            End If
            ' Reuses l_dsPosPo2 for the branch footer. The detail rows are no longer needed at
            ' this point, so overwriting them here has no effect on what is printed above.
            l_dsPosPo2 = l_clsMst.GET_FOOTER(G_strBranchID)

            Dim l_dt As DataTable
            l_dt = l_dsPosPo2.Tables(0)

            If l_dt.Rows.Count > 0 Then
                For l_intCnt = 0 To l_dt.Rows.Count - 1
                    ' Footer text stores line breaks as "|". These are turned into
                    ' ControlChars.NewLine and split on Environment.NewLine, and each footer row
                    ' is printed under its own rule.
                    Dim mystr As String = Trim(l_dt.Rows(l_intCnt).Item("ContentFooter")).Replace("|", ControlChars.NewLine)

                    l_Row = l_Row + 15
                    e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", l_VarBoldFont, System.Drawing.Brushes.Black, l_Int, l_Row)

                    For Each str_Line As String In mystr.Split(New String() {Environment.NewLine}, StringSplitOptions.None)
                        l_Row += 15
                        e.Graphics.DrawString(str_Line, l_VarBoldFont, System.Drawing.Brushes.Black, l_Int, l_Row)
                    Next

                    l_Row = l_Row + 15


                Next
            End If

            l_dt = Nothing
            Return True

        Catch ex As Exception
            ' Any failure, from data lookup, image loading or drawing, returns False with no
            ' detail. Whatever was drawn before the failure stays on the page.
            Return False
        Finally
            ' The images are disposed only if they were loaded. The three fonts are always created
            ' at the start, so they are disposed unconditionally.
            If l_objImage IsNot Nothing Then l_objImage.Dispose()
            If l_imgLogoCom IsNot Nothing Then l_imgLogoCom.Dispose()
            l_VarFont.Dispose()
            l_VarBoldFont.Dispose()
            l_SmallFont.Dispose()
        End Try

    End Function


End Module

' Draws a sales-return receipt for one POS transaction onto a print page. It loads the transaction
' header and line items by POS number and looks up the user record for the header's UserID. It
' then draws everything top-down, using a running vertical offset that each step advances. The
' usable width is clamped to the width of the divider line, so centred elements line up with the
' printed strip. It returns True when drawing finishes and False if anything throws, and it
' disposes the fonts either way.
Imports System.Drawing.Printing

Partial Module modPrintStruk
    ''' <summary>
    ''' Takes the PrintPageEventArgs of a PrintPage event. When the header query returns no rows,
    ''' only the trailing padding is drawn and the result is still True.
    ''' </summary>
    Public Function PS_PrintReceiptSalesReturn(ByVal pi_strPOSNo As String, ByVal pi_blnRePrint As Boolean,
                                               ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Boolean
        Dim drawFont As New Font(m_strFont, 9)
        Dim drawFontReceipt As New Font(m_strFont, 9)
        Dim drawFontSmall As New Font(m_strFont, 8)

        Dim intLine, intLenLine As Integer

        Dim clsTrans As New clsTransaction
        Dim clsMaster As New clsMaster
        Dim myDataSet, myDS, myDSPayment, myDSUser As DataSet
        ' Vertical pen position in page units: a normal row adds 15, an address row adds 12, and
        ' gaps between sections add 25 to 30 or more.
        Dim h As Double = 0

        Try
            myDataSet = clsTrans.GET_POS1("", "", pi_strPOSNo, "", "", "", "", "")
            myDS = clsTrans.GET_POS2(pi_strPOSNo, "")
            myDSPayment = clsTrans.GET_POS_PAYMENT(pi_strPOSNo)

            If myDataSet.Tables(0).Rows.Count > 0 Then
                ' The user lookup is limited to the current branch. If no user matches, strUserId
                ' stays empty and the cashier line shows only the bracketed CashierID.
                myDSUser = clsMaster.GET_USER(G_strBranchID, myDataSet.Tables(0).Rows(0).Item("UserID"), "", "", "", "", "", "")
                Dim strUserId, strUsername, strLine, strCashier As String

                strUserId = "" : strUsername = ""
                If myDSUser.Tables(0).Rows.Count > 0 Then
                    strUserId = myDSUser.Tables(0).Rows(0).Item("UserId")
                    strUsername = myDSUser.Tables(0).Rows(0).Item("Username")
                End If

                strCashier = myDataSet.Tables(0).Rows(0).Item("CashierID")

                Dim pw As Single = e.PageBounds.Width
                Dim w As SizeF = e.Graphics.MeasureString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", drawFontSmall)
                ' pw becomes the smaller of the page width and the divider's width in the small
                ' font, so centring uses the receipt strip rather than the whole page.
                If pw > w.Width Then
                    pw = w.Width
                End If

                If pi_blnRePrint = True Then
                    h = 0
                    ' Leading blank space is ReceiptRowBefore rows of 15 units, so a setting of 2
                    ' starts drawing at h = 30.
                    h += My.Settings.ReceiptRowBefore * 15
                    e.Graphics.DrawString("**Re Print Receipt**", drawFontSmall, System.Drawing.Brushes.Black, 0, h)
                    h += 30
                Else
                    h = 0
                    h += My.Settings.ReceiptRowBefore * 15
                End If

                e.Graphics.DrawString("**SALES RETURN Receipt**", drawFontReceipt, System.Drawing.Brushes.Black, 0, h)
                h += 30

                Dim strLogo As String = IO.Path.Combine(G_strMyPath, "Logo POS", "shop logo blk.png")
                Dim image1 As System.Drawing.Image = Drawing.Bitmap.FromFile(strLogo)
                ' Converts the pixel size to hundredths of an inch using the image's DPI, so a
                ' 200-pixel-wide logo at 200 dpi is 100 units wide.
                Dim adjustedSize As New SizeF(100 * image1.Width / image1.HorizontalResolution, 100 * image1.Height / image1.VerticalResolution)
                ' Centres the logo in pw, then moves it 15 units left. With pw = 250 and a logo
                ' width of 100, x = (250 - 100 - 30) / 2 = 60.
                Dim ulCorner As New PointF((pw - adjustedSize.Width - 30) / 2, h)
                e.Graphics.DrawImage(image1, ulCorner)
                ' Disposing releases the file lock that FromFile holds. A missing logo file throws
                ' earlier and makes the function return False.
                image1.Dispose()
                ' The advance is a fixed 110 units whatever the logo's real height, so a taller
                ' logo overlaps the branch name.
                h += 110

                ' Removes any "REG n - " prefix for n from 1 to 7, wherever it appears in the
                ' branch name.
                Dim strBranchName As String = G_strBranchNm.Replace("REG 1 - ", "").Replace("REG 2 - ", "").Replace("REG 3 - ", "").Replace("REG 4 - ", "").Replace("REG 5 - ", "").Replace("REG 6 - ", "").Replace("REG 7 - ", "")
                e.Graphics.DrawString(strBranchName, drawFont, Drawing.Brushes.Black, 0, h)
                Dim strAddress1, strAddress2, strAddress3 As String

                strAddress1 = "JALAN CONTOH RAYA NO.1 LT.2"
                strAddress2 = "JAKARTA 10000"
                strAddress3 = "INDONESIA"

                h += 15
                e.Graphics.DrawString(strAddress1, drawFontSmall, Drawing.Brushes.Black, 0, h)
                h += 12
                e.Graphics.DrawString(strAddress2, drawFontSmall, Drawing.Brushes.Black, 0, h)
                h += 12
                e.Graphics.DrawString(strAddress3, drawFontSmall, Drawing.Brushes.Black, 0, h)
                h += 30

                e.Graphics.DrawString("Date : " & Format(myDataSet.Tables(0).Rows(0).Item("POSDateTime"), "dd MMM yyyy HH:mm"), drawFontReceipt, System.Drawing.Brushes.Black, 0, h)
                h += 15

                strLine = "¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯"
                e.Graphics.DrawString(strLine, drawFontReceipt, Drawing.Brushes.Black, 0, h)
                ' Pulls back 5 units because the loop adds 15 before each item name, so the first
                ' item sits 10 units below the divider.
                h -= 5

                Dim dblSubTotalAmount, dblSubTotalAmountTaxable, dblTaxAmount As Double
                dblSubTotalAmount = 0 : dblSubTotalAmountTaxable = 0 : dblTaxAmount = 0
                Dim strItem As String
                With myDS.Tables(0)
                    For intLine = 0 To .Rows.Count - 1
                        h += 15
                        ' The item name is cut to 37 characters before trimming, which keeps it on
                        ' one line of the strip.
                        strItem = Trim(Left(.Rows(intLine).Item("ItemName"), 37))

                        e.Graphics.DrawString(strItem, drawFontSmall, Drawing.Brushes.Black, 0, h)
                        h += 15
                        ' The quantity, price and subtotal are left-padded to 6, 9 and 14
                        ' characters to right-align the columns; longer values are not cut and
                        ' push the rest of the line right. For example, Qty 2, PCS, 15000 and
                        ' 30000 give "     2 PCS X    15,000        30,000". The alignment holds
                        ' only if the font's characters are equally wide.
                        strLine = Trim(.Rows(intLine).Item("Qty"))
                        For n = 1 To 6 - Len(strLine)
                            strLine = " " & strLine
                        Next
                        strItem = strLine & " " & Trim(.Rows(intLine).Item("UOM")) & " X "

                        strLine = Trim(Format(.Rows(intLine).Item("Price"), "#,##0"))
                        For n = 1 To 9 - Len(strLine)
                            strLine = " " & strLine
                        Next
                        strItem = strItem & strLine

                        strLine = Trim(Format(.Rows(intLine).Item("Subtotal"), "#,##0"))
                        For n = 1 To 14 - Len(strLine)
                            strLine = " " & strLine
                        Next
                        strItem = strItem & strLine
                        e.Graphics.DrawString(strItem, drawFontSmall, Drawing.Brushes.Black, 0, h)

                        If .Rows(intLine).Item("TaxRate") > 0 Then
                            dblSubTotalAmountTaxable = dblSubTotalAmountTaxable + .Rows(intLine).Item("Subtotal")
                            dblTaxAmount = dblTaxAmount + .Rows(intLine).Item("TaxAmount")
                        Else
                            dblSubTotalAmount = dblSubTotalAmount + .Rows(intLine).Item("Subtotal")
                        End If
                    Next
                End With

                Dim dblTotalTransaction, dblTotalTaxAmount, dblTotalDiscount, _
                    dblServiceChargeRate, dblServiceChargeAmount, _
                    dblPB1Rate, dblPB1Amount, _
                    dblPayment, dblChgAmount As Double
                h += 15
                strLine = "¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯"

                e.Graphics.DrawString(strLine, drawFontReceipt, Drawing.Brushes.Black, 0, h)

                With myDataSet.Tables(0)
                    dblTotalTransaction = .Rows(0).Item("TotalTransaction")
                    dblTotalTaxAmount = .Rows(0).Item("TotalTaxAmount")
                    dblTotalDiscount = .Rows(0).Item("TotalDiscountAmount")
                    dblServiceChargeRate = .Rows(0).Item("ServiceChargeRate")
                    dblServiceChargeAmount = .Rows(0).Item("ServiceChargeAmount")
                    dblPB1Rate = .Rows(0).Item("PB1Rate")
                    dblPB1Amount = .Rows(0).Item("PB1Amount")
                    dblPayment = .Rows(0).Item("Payment")
                    dblChgAmount = .Rows(0).Item("Change")

                    h += 5
                    strLine = Trim(Format(.Rows(0).Item("TotalTransaction"), "#,##0"))
                    ' Pads the amount so the label plus amount make 32 characters: 33 - 8 - length
                    ' - 1. For "30,000", that is 18 spaces, so the total is 8 + 18 + 6 = 32.
                    For n = 1 To 33 - Len("PAY BACK") - Len(Trim(strLine)) - 1
                        strLine = " " & strLine
                    Next
                    strItem = "PAY BACK" & strLine
                    e.Graphics.DrawString(strItem, drawFontReceipt, System.Drawing.Brushes.Black, 0, h)
                End With
                h += 25
                e.Graphics.DrawString("Cashier : " & strUserId & "[" & strCashier & "]", drawFontSmall, Drawing.Brushes.Black, 0, h)
                h += 25
                Dim fCenter As Single = pw / 2
                Dim w2 As SizeF = e.Graphics.MeasureString("Thank You", drawFontReceipt)
                Dim fRight As Single = fCenter - w2.Width / 2
                Dim w1 As SizeF = e.Graphics.MeasureString("Thank You", drawFontReceipt)
                ' Places the text left of true centre by a quarter of its width. With pw = 250 and
                ' a text width of 60, x = 125 - 30 - 15 = 80.
                Dim x As Single = fRight - w1.Width / 4

                e.Graphics.DrawString("Thank You", drawFontReceipt, Drawing.Brushes.Black, x, h)
            End If

            ' Trailing padding of ReceiptRowAfter rows ends with a single dash, so the blank space
            ' below the last line has a drawn mark at its bottom.
            If My.Settings.ReceiptRowAfter > 0 Then
                h += My.Settings.ReceiptRowAfter * 15
                e.Graphics.DrawString("-", drawFontSmall, Drawing.Brushes.Black, 0, h)
            End If

            Return True
        Catch ex As Exception
            Return False
        Finally
            ' The fonts are disposed in both the success and failure paths, because the Finally
            ' block runs after either Return.
            drawFont.Dispose()
            drawFontReceipt.Dispose()
            drawFontSmall.Dispose()
        End Try
    End Function

End Module

' Draws one canvassing receipt onto a print page, identified by its receipt number, from a header
' row, its detail rows and the name of the user who entered it. Every element is placed by a
' running Y cursor that moves down the page, mostly in steps of 15. Text that must look
' right-aligned is built by left-padding numbers with spaces to fixed character widths. It must
' run inside a PrintPage handler, because it draws only through e.Graphics. It returns True once
' drawing finishes and False if any exception is raised, and disposes its fonts and string format
' either way.
Imports System.Drawing.Printing

Partial Module modPrintStruk

    ''' <summary>
    ''' pi_strNo selects the header and detail rows, pi_blnRePrint adds a reprint banner at the top,
    ''' and pi_strReceiptExtraData holds extra lines to print framed by rule lines.
    ''' </summary>
    Public Function PS_PrintReceiptCanvas(ByVal pi_strNo As String, ByVal pi_blnRePrint As Boolean, ByVal e As PrintPageEventArgs, Optional pi_strReceiptExtraData As String = "", Optional pi_strStatusBPP As String = "") As Boolean
        Dim lf1_sngTotCOGS, lf1_sngSubTotal As Double
        Dim lf1_sngBTKP, lf1_sngBKP, lf1_sngPPN, lf1_sngDPP, lf1_sngChange, lf1_sngTotVoucher, lf1_sngExtraCharge, lf1_sngPayment As Double
        ' X and Y are the drawing position in page units; Y grows downward and is advanced before
        ' each row is drawn.
        Dim X, Y As Double
        Dim lr1_dstHeader, lr1_dstDetail As DataSet
        Dim lr1_fntString As New Font(m_strFont, 9)
        Dim ls_fntString2 As New Font(m_strFont, 9)
        Dim ls_fntSmallString As New Font(m_strFont, 8)
        Dim li_intLen As Integer
        Dim lr1_clsTransaction As New clsTransaction
        Dim lr1_clsMaster As New clsMaster
        Dim lr1_dstStatus As New DataSet
        Dim x1 As Single

        Dim i As Integer
        Dim ls_strName, ls_strAddress As String
        Dim ls_strTemp, ls_strTemp1, ls_strItemName As String

        Dim f As StringFormat

        Dim lc_sngWidth As Single

        Dim lc_DblExtraCharge As Double
        Dim i1, i2, i4, i5 As Integer

        Dim lr1_dstUser As DataSet
        Dim lra_strExtraData() As String
        Dim ls_strCashierName, ls_strCashierID, ls_strEntryUser As String

        Try

            ' pi_strNo is the only filter value passed to the header query; every other argument
            ' is empty or False.
            lr1_dstHeader = lr1_clsTransaction.GET_CANVAS1("", "", "", "", pi_strNo, "", "", "", "", "", False, False, "", False, "")
            lr1_dstDetail = lr1_clsTransaction.GET_CANVAS2(pi_strNo, "")

            ' With no header row nothing is drawn except the optional bottom gap, and the function
            ' still returns True.
            If lr1_dstHeader.Tables(0).Rows.Count > 0 Then
                'get user id
                lr1_dstUser = lr1_clsMaster.GET_USER(G_strBranchID, lr1_dstHeader.Tables(0).Rows(0).Item("EntryUser"), "", "", "", "", "", "")
                ls_strCashierName = ""
                ls_strCashierID = ""
                If lr1_dstUser.Tables(0).Rows.Count > 0 Then
                    ls_strCashierName = lr1_dstUser.Tables(0).Rows(0).Item("Username")
                    ls_strCashierID = lr1_dstUser.Tables(0).Rows(0).Item("UserId")
                End If

                ls_strEntryUser = lr1_dstHeader.Tables(0).Rows(0).Item("EntryUser")
                ' The width is capped at the measured width of a rule line in the small font, so
                ' the Thank You line is centred on the printed text width rather than on a wider
                ' page.
                lc_sngWidth = e.PageBounds.Width

                'This determines the maximum width of typeface of SmallFont to print on physical PageWidth
                Dim sizefString As Single = e.Graphics.MeasureString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", ls_fntSmallString).Width
                If lc_sngWidth > sizefString Then
                    lc_sngWidth = sizefString
                End If

                ' The top offset is ReceiptRowBefore rows of 15 plus 15; for example, 2 rows start
                ' at Y = 45. A reprint draws its banner there and moves down two more rows.
                If pi_blnRePrint Then
                    X = 0
                    Y = (My.Settings.ReceiptRowBefore * 15) + 15

                    e.Graphics.DrawString("**Re Print Receipt**", ls_fntSmallString, Brushes.Black, CSng(X), CSng(Y))
                    X = 0 'first position x
                    Y = Y + (2 * 15)
                Else
                    X = 0
                    Y = (My.Settings.ReceiptRowBefore * 15) + 15
                End If

                X = 0 'first position x
                Y = Y 'First position y

                f = New StringFormat()
                f.Alignment = StringAlignment.Center
                f.LineAlignment = StringAlignment.Center

                ' Removes the prefixes "REG 1 - " through "REG 7 - " from the branch name, so "REG
                ' 3 - X" prints as "X".
                ls_strName = G_strBranchNm.Replace("REG 1 - ", "").Replace("REG 2 - ", "").Replace("REG 3 - ", "").Replace("REG 4 - ", "").Replace("REG 5 - ", "").Replace("REG 6 - ", "").Replace("REG 7 - ", "")
                ' Because the format centres on both axes, 125 is the horizontal centre of the
                ' text and Y is its vertical middle, not its top-left corner.
                e.Graphics.DrawString(ls_strName, lr1_fntString, Brushes.Black, 125, CSng(Y), f)

                ls_strAddress = G_strCompanyAddr
                Y = Y + 25
                e.Graphics.DrawString(ls_strAddress, ls_fntSmallString, Brushes.Black, 125, CSng(Y), f)

                Y = Y + 30

                e.Graphics.DrawString("Date      : " & Format(lr1_dstHeader.Tables(0).Rows(0).Item("EntryDate"), "dd MMM yyyy HH:mm"), ls_fntString2, Brushes.Black, CSng(X), CSng(Y))
                Y = Y + 15
                e.Graphics.DrawString("Receipt   : " & Trim(lr1_dstHeader.Tables(0).Rows(0).Item("CanvassingNo")), ls_fntString2, Brushes.Black, CSng(X), CSng(Y))

                Y = Y + 15
                e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", ls_fntString2, Brushes.Black, CSng(X), CSng(Y)) 'one line/division

                ' Moves back up 5 so the first item row, which starts with Y + 15, sits closer
                ' under the rule line.
                Y = Y - 5


                lf1_sngBTKP = 0
                lf1_sngBKP = 0
                lf1_sngPPN = 0
                lf1_sngDPP = 0


                'Print detail
                If lr1_dstDetail.Tables(0).Rows.Count > 0 Then
                    With lr1_dstDetail.Tables(0)
                        ' Each item takes two rows: its name cut to 37 characters, then a
                        ' quantity, price and subtotal line.
                        For i = 0 To .Rows.Count - 1
                            Y = Y + 15
                            ls_strItemName = Trim(Left(.Rows(i).Item("ItemName"), 37))
                            e.Graphics.DrawString(ls_strItemName, ls_fntSmallString, Brushes.Black, CSng(X), CSng(Y))

                            Y = Y + 15
                            ls_strTemp1 = Trim(.Rows(i).Item("Qty"))
                            ' Pads the columns to 6, 9 and 13 characters with "     X " between
                            ' the first two, so each line is 35 characters wide. Qty "2" becomes 5
                            ' spaces plus "2", and COGS 15000 becomes "15,000" with 3 spaces
                            ' before it. A value longer than its width gets no padding, because
                            ' the loop then runs zero times.
                            li_intLen = 6 - Len(ls_strTemp1)
                            For i1 = 1 To li_intLen
                                ls_strTemp1 = " " & ls_strTemp1
                            Next
                            ls_strTemp = ls_strTemp1 & "     X "

                            ls_strTemp1 = Trim(Format(.Rows(i).Item("COGS"), "#,##0"))

                            li_intLen = 9 - Len(ls_strTemp1)
                            For i2 = 1 To li_intLen
                                ls_strTemp1 = " " & ls_strTemp1
                            Next
                            ls_strTemp = ls_strTemp & ls_strTemp1

                            ls_strTemp1 = Trim(Format(.Rows(i).Item("SubTotal"), "#,##0"))
                            li_intLen = 13 - Len(ls_strTemp1)
                            For i4 = 1 To li_intLen
                                ls_strTemp1 = " " & ls_strTemp1
                            Next
                            ls_strTemp = ls_strTemp & ls_strTemp1
                            e.Graphics.DrawString(ls_strTemp, ls_fntSmallString, Brushes.Black, CSng(X), CSng(Y))
                        Next i
                    End With

                    Y = Y + 15
                    e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", ls_fntString2, Brushes.Black, CSng(X), CSng(Y))
                End If

                With lr1_dstHeader.Tables(0)
                    lf1_sngSubTotal = 0
                    ' The receipt total is the sum of SubTotal over all detail rows; with no
                    ' detail rows it stays 0.
                    For i5 = 0 To lr1_dstDetail.Tables(0).Rows.Count - 1
                        lf1_sngSubTotal = lf1_sngSubTotal + CDbl(lr1_dstDetail.Tables(0).Rows(i5).Item("SubTotal"))
                    Next

                    ' These start at zero, and nothing below changes them before the Extra Charge
                    ' and Change blocks test them for > 0.
                    lf1_sngTotCOGS = 0
                    lf1_sngTotVoucher = 0
                    lf1_sngExtraCharge = 0
                    lf1_sngPayment = 0
                    lf1_sngChange = 0

                    If lf1_sngExtraCharge > 0 Then
                        Y = Y + 10
                        ls_strTemp1 = Trim(Format(lr1_dstDetail.Tables(0).Rows(0).Item("SubTotal"), "#,##0"))
                        li_intLen = 33 - Len("SUB TOTAL") - Len(Trim(ls_strTemp1)) - 1
                        For i1 = 1 To li_intLen
                            ls_strTemp1 = " " & ls_strTemp1
                        Next
                        ls_strTemp = "SUB TOTAL" & ls_strTemp1
                        e.Graphics.DrawString(ls_strTemp, ls_fntString2, Brushes.Black, CSng(X), CSng(Y))

                        If lf1_sngExtraCharge > 0 Then
                            Y = Y + 15
                            ls_strTemp = "Extra Charge/Voucher"
                            ls_strTemp1 = 0
                            li_intLen = 37 - Len(ls_strTemp) - Len(Trim(ls_strTemp1)) - 1
                            For i1 = 1 To li_intLen
                                ls_strTemp1 = " " & ls_strTemp1
                            Next
                            ls_strTemp = ls_strTemp & ls_strTemp1
                            e.Graphics.DrawString(ls_strTemp, ls_fntSmallString, Brushes.Black, CSng(X), CSng(Y))
                        End If


                        Y = Y + 15
                        e.Graphics.DrawString("                         ¯¯¯¯¯¯¯¯¯¯¯¯¯", ls_fntString2, Brushes.Black, CSng(X), CSng(Y))

                    End If

                    ' The total line pads to 32 characters: "45,000" gives 33 - 12 - 6 - 1 = 14
                    ' spaces after "TOTAL CHARGE". A sum is never negative here, so this line
                    ' prints whenever a header exists.
                    lc_DblExtraCharge = lf1_sngSubTotal
                    If lc_DblExtraCharge >= 0 Then
                        Y = Y + 5
                        ls_strTemp1 = Trim(Format(lc_DblExtraCharge, "#,##0"))
                        li_intLen = 33 - Len("TOTAL CHARGE") - Len(Trim(ls_strTemp1)) - 1
                        For i1 = 1 To li_intLen
                            ls_strTemp1 = " " & ls_strTemp1
                        Next
                        ls_strTemp = "TOTAL CHARGE" & ls_strTemp1
                        e.Graphics.DrawString(ls_strTemp, ls_fntString2, Brushes.Black, CSng(X), CSng(Y))

                    End If
                End With


                ' The CHANGE row uses the same 32-character padding as TOTAL CHARGE and is drawn
                ' under a short underline.
                If lf1_sngChange > 0 Then
                    Y = Y + 15
                    e.Graphics.DrawString("                         ¯¯¯¯¯¯¯¯¯¯¯¯¯", ls_fntString2, Brushes.Black, CSng(X), CSng(Y))
                    Y = Y + 5
                    ls_strTemp1 = Trim(Format(lf1_sngChange, "#,##0"))
                    li_intLen = 33 - Len("CHANGE") - Len(Trim(ls_strTemp1)) - 1
                    For i1 = 1 To li_intLen
                        ls_strTemp1 = " " & ls_strTemp1
                    Next
                    ls_strTemp = "CHANGE" & ls_strTemp1
                    e.Graphics.DrawString(ls_strTemp, ls_fntString2, Brushes.Black, CSng(X), CSng(Y))

                End If

                ' The tax summary is two pairs per row. For values of 0, the left part is "BTKP :
                ' " plus 16 - 7 - 1 - 1 = 7 spaces plus "0", which is 15 characters. The right
                ' padding is 33 - 15 - 7 - 1 - 1 = 9 spaces after the 10-character "   BKP  : ",
                ' so the row is 35 characters.
                Y = Y + 25
                ls_strTemp1 = Trim(Format(lf1_sngBTKP, "#,##0"))
                li_intLen = 16 - Len("BTKP : ") - Len(Trim(ls_strTemp1)) - 1
                For i1 = 1 To li_intLen
                    ls_strTemp1 = " " & ls_strTemp1
                Next
                ls_strTemp = "BTKP : " & ls_strTemp1

                ls_strTemp1 = Trim(Format(lf1_sngBKP, "#,##0"))
                li_intLen = 33 - Len(ls_strTemp) - Len("BKP  : ") - Len(Trim(ls_strTemp1)) - 1
                For i1 = 1 To li_intLen
                    ls_strTemp1 = " " & ls_strTemp1
                Next
                ls_strTemp = ls_strTemp & "   BKP  : " & ls_strTemp1
                e.Graphics.DrawString(ls_strTemp, ls_fntSmallString, Brushes.Black, CSng(X), CSng(Y))

                Y = Y + 15
                ' The DPP/PPN row uses the same widths as the BTKP/BKP row, so the labels and
                ' values line up across the two rows.
                ls_strTemp1 = Trim(Format(lf1_sngDPP, "#,##0"))
                li_intLen = 16 - Len("DPP  : ") - Len(Trim(ls_strTemp1)) - 1
                For i1 = 1 To li_intLen
                    ls_strTemp1 = " " & ls_strTemp1
                Next
                ls_strTemp = "DPP  : " & ls_strTemp1

                ls_strTemp1 = Trim(Format(lf1_sngPPN, "#,##0"))
                li_intLen = 33 - Len(ls_strTemp) - Len("PPN  : ") - Len(Trim(ls_strTemp1)) - 1
                For i1 = 1 To li_intLen
                    ls_strTemp1 = " " & ls_strTemp1
                Next
                ls_strTemp = ls_strTemp & "   PPN  : " & ls_strTemp1
                e.Graphics.DrawString(ls_strTemp, ls_fntSmallString, Brushes.Black, CSng(X), CSng(Y))

                ' A blank or all-space remark prints nothing. A remark over 30 characters is split
                ' into characters 1–30 and 31–60, and anything after 60 is not printed. The second
                ' line is indented nine spaces to match the width of "Remark : ".
                If Trim(lr1_dstHeader.Tables(0).Rows(0).Item("Remark")) <> "" Then
                    Y = Y + 25
                    If Len(Trim(lr1_dstHeader.Tables(0).Rows(0).Item("Remark"))) > 30 Then
                        ls_strTemp = Trim(Left(lr1_dstHeader.Tables(0).Rows(0).Item("Remark"), 30))
                        e.Graphics.DrawString("Remark : " & ls_strTemp, ls_fntSmallString, Brushes.Black, CSng(X), CSng(Y))

                        Y = Y + 15
                        ls_strTemp = Trim(Mid(lr1_dstHeader.Tables(0).Rows(0).Item("Remark"), 31, 30))
                        e.Graphics.DrawString("         " & ls_strTemp, ls_fntSmallString, Brushes.Black, CSng(X), CSng(Y))
                    Else
                        ls_strTemp = Trim(lr1_dstHeader.Tables(0).Rows(0).Item("Remark"))
                        e.Graphics.DrawString("Remark : " & ls_strTemp, ls_fntSmallString, Brushes.Black, CSng(X), CSng(Y))
                    End If
                End If
                Y = Y + 25
                ' The cashier line shows the looked-up user name followed by the raw EntryUser in
                ' brackets.
                e.Graphics.DrawString("Cashier : " & ls_strCashierName & "[" & ls_strEntryUser & "]", ls_fntSmallString, Brushes.Black, CSng(X), CSng(Y))

                'Extra
                If pi_strReceiptExtraData <> "" Then

                    Y = Y + 15
                    e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", ls_fntString2, Brushes.Black, CSng(X), CSng(Y))

                    ' Splits on Environment.NewLine with empty entries kept, so each blank line in
                    ' the extra data still uses one 15-unit row.
                    lra_strExtraData = pi_strReceiptExtraData.Split(New String() {Environment.NewLine}, StringSplitOptions.None)
                    For Each line As String In lra_strExtraData
                        Y = Y + 15
                        e.Graphics.DrawString(line, ls_fntString2, Brushes.Black, CSng(X), CSng(Y))
                    Next

                    Y = Y + 15
                    e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", ls_fntString2, Brushes.Black, CSng(X), CSng(Y))

                End If

                Y = Y + 25
                ' Thank You starts at half the width minus half its text width minus a quarter of
                ' its text width. With width 250 and text width 60, that is 125 - 30 - 15 = 80, so
                ' the text sits slightly left of centre.
                Dim hMargin As Single = lc_sngWidth / 2
                Dim hMargin2 As Single = hMargin - (e.Graphics.MeasureString("Thank You", ls_fntString2).Width / 2)
                x1 = hMargin2 - (e.Graphics.MeasureString("Thank You", ls_fntString2).Width / 4)
                e.Graphics.DrawString("Thank You", ls_fntString2, Brushes.Black, x1, CSng(Y))
            End If

            ' Runs even when no header was found. It skips ReceiptRowAfter rows and draws a "-"
            ' there, so the trailing blank space is actually printed; 3 rows advance Y by 45.
            If My.Settings.ReceiptRowAfter > 0 Then
                Y = Y + My.Settings.ReceiptRowAfter * 15
                e.Graphics.DrawString("-", ls_fntSmallString, Brushes.Black, 0, CSng(Y))
            End If

            Return True
        Catch ex As Exception
            Return False
        Finally
            lr1_fntString.Dispose()
            ls_fntString2.Dispose()
            ls_fntSmallString.Dispose()
            If f IsNot Nothing Then f.Dispose()
        End Try

    End Function

End Module

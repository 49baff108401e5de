' Draws three kinds of slip onto the page graphics of a print event: goods receipt (GR) receipts,
' purchase return receipts and price tags. Each printing routine loads its header and detail rows
' through data classes and writes text lines top-down. It moves a running vertical position,
' l_Top, by fixed steps. The two receipt routines share the same layout and differ only in the
' data calls and header fields. Every routine creates its own fonts and hands them to
' PS_DisposeAll in its Finally block, so fonts are released whether drawing succeeds or fails.
Partial Module modPrintStruk

#Region "Routine"

    ''' <summary>
    ''' Prints one goods receipt by GR number on a single page. The header comes from GET_GR1 and
    ''' the lines from GET_GR2, and each item name is refined through GET_ITEM. It returns True when
    ''' drawing finishes and False when any step throws. The exception itself is not passed on.
    ''' </summary>
    Public Function PS_PrintGR(ByVal pi_strGRNo As String, ByVal pi_strUserPrint As String, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Boolean
        Dim s_NoReceipt As String
        Dim l_Ln As Integer
        Dim l_Top As Double
        Dim l_Left As Double

        Dim ds_GR As DataSet
        Dim ds_GRDt As DataSet
        Dim ds_ItemCls As DataSet

        ' The receipt fonts use the module-level face m_strFont at 11, 10, 9 and 8 points. All
        ' five are passed to PS_DisposeAll in Finally, so any font added here must also be added
        ' to that call.
        Dim m_Header As Font = New Font(m_strFont, 11, FontStyle.Bold)
        Dim m_Value As Font = New Font(m_strFont, 10)
        Dim m_ValueTitleSub As Font = New Font(m_strFont, 10, FontStyle.Bold)
        Dim m_ValueSummary As Font = New Font(m_strFont, 9)
        Dim m_ValueFooter As Font = New Font(m_strFont, 8)

        Dim s_Space As String
        Dim l_Len As Integer
        Dim cTranc As New clsTransaction
        Dim cMast As New clsMaster

        Try
            ' Only the GR number filter is filled; every other filter is empty or False, so the
            ' first header row is taken as this receipt.
            ds_GR = cTranc.GET_GR1("", "", pi_strGRNo, "", "", "", "", "", "", "", "", "", False, False)
            ds_GRDt = cTranc.GET_GR2(pi_strGRNo, "", "", "", False)

            ' With no header row nothing but the trailing marker below is drawn, and the function
            ' still returns True.
            If ds_GR.Tables(0).Rows.Count > 0 Then
                l_Left = 0
                ' The top margin is ReceiptRowBefore blank rows of 15 units plus 10. For example,
                ' a setting of 2 starts drawing at 40.
                l_Top = My.Settings.ReceiptRowBefore * 15 + 10

                Dim m_strBranchNm As String

                ' Strips the region tags "REG 1 - " through "REG 7 - " wherever they occur in the
                ' branch name. For example, "REG 3 - Main Store" prints as "Main Store"; a tag
                ' numbered 8 or higher would stay.
                m_strBranchNm = G_strBranchNm.Replace("REG 1 - ", "").Replace("REG 2 - ", "").Replace("REG 3 - ", "").Replace("REG 4 - ", "").Replace("REG 5 - ", "").Replace("REG 6 - ", "").Replace("REG 7 - ", "")

                e.Graphics.DrawString(m_strBranchNm, m_Header, Brushes.Black, l_Left, l_Top)

                l_Top = l_Top + 15

                e.Graphics.DrawString("GR Receipt", m_ValueSummary, Brushes.Black, l_Left, l_Top)

                l_Top = l_Top + 15
                e.Graphics.DrawString("Branch : " & Trim(ds_GR.Tables(0).Rows(0).Item("BranchName")), m_ValueFooter, Brushes.Black, l_Left, l_Top)

                l_Top = l_Top + 15
                ' Only a StsPosted value equal to 1 prints "Posted"; any other value prints "Not
                ' Posted".
                e.Graphics.DrawString("Status : " & IIf(ds_GR.Tables(0).Rows(0).Item("StsPosted") = 1, "Posted", "Not Posted"), m_ValueFooter, Brushes.Black, l_Left, l_Top)

                l_Top = l_Top + 15
                e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", m_ValueSummary, Brushes.Black, l_Left, l_Top)

                ' The step after a separator is 20 rather than 15, leaving extra room below the
                ' rule.
                l_Top = l_Top + 20
                e.Graphics.DrawString("GR No      : " & Trim(ds_GR.Tables(0).Rows(0).Item("GRNo")), m_ValueFooter, Brushes.Black, l_Left, l_Top)

                l_Top = l_Top + 15
                e.Graphics.DrawString("GR Date    : " & Format(ds_GR.Tables(0).Rows(0).Item("GRDate"), "dd MMM yyyy"), m_ValueFooter, Brushes.Black, l_Left, l_Top)

                l_Top = l_Top + 15
                e.Graphics.DrawString("PO No      : " & Trim(ds_GR.Tables(0).Rows(0).Item("PONo")), m_ValueFooter, Brushes.Black, l_Left, l_Top)

                l_Top = l_Top + 15
                e.Graphics.DrawString("Supplier   : " & Trim(ds_GR.Tables(0).Rows(0).Item("SupplierName")), m_ValueFooter, Brushes.Black, l_Left, l_Top)

                l_Top = l_Top + 15
                e.Graphics.DrawString("Ref No     : " & Trim(ds_GR.Tables(0).Rows(0).Item("RefNo")), m_ValueFooter, Brushes.Black, l_Left, l_Top)

                l_Top = l_Top + 15
                e.Graphics.DrawString("Deliver By : " & Trim(ds_GR.Tables(0).Rows(0).Item("DeliveryBy")), m_ValueFooter, Brushes.Black, l_Left, l_Top)

                l_Top = l_Top + 15
                e.Graphics.DrawString("Receive By : " & Trim(ds_GR.Tables(0).Rows(0).Item("ReceiveBy")), m_ValueFooter, Brushes.Black, l_Left, l_Top)

                l_Top = l_Top + 15
                e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", m_ValueSummary, Brushes.Black, l_Left, l_Top)

                ' Pulling back 5 means the loop's first +15 puts the first item 10 units below the
                ' separator. With no detail rows, the closing separator then lands 10 below the
                ' previous one.
                l_Top = l_Top - 5

                Dim l_TotItem As Double = 0

                With ds_GRDt.Tables(0)
                    ' Each detail row takes two 15-unit lines: the item name, then the
                    ' right-aligned quantity with its unit.
                    For l_Ln = 0 To .Rows.Count - 1
                        l_Top = l_Top + 15
                        ' Looks up the item master once per detail row to get its receipt name. A
                        ' receipt with many lines makes that many lookups.
                        ds_ItemCls = cMast.GET_ITEM(.Rows(l_Ln).Item("ItemID"), "", "", "", "", "", "", "", "", "", "", "")

                        If ds_ItemCls.Tables(0).Rows.Count > 0 Then
                            ' ItemStructName is preferred. When it is empty, or the item is not
                            ' found, the first 37 characters of the detail row's ItemName are
                            ' printed instead.
                            If (ds_ItemCls.Tables(0).Rows(0).Item("ItemStructName") <> "") Then
                                s_NoReceipt = Trim(ds_ItemCls.Tables(0).Rows(0).Item("ItemStructName"))
                            Else
                                s_NoReceipt = Trim(Microsoft.VisualBasic.Left(.Rows(l_Ln).Item("ItemName"), 37))
                            End If
                        Else
                            s_NoReceipt = Trim(Microsoft.VisualBasic.Left(.Rows(l_Ln).Item("ItemName"), 37))
                        End If

                        e.Graphics.DrawString(s_NoReceipt, m_ValueFooter, Brushes.Black, l_Left, l_Top)

                        l_Top = l_Top + 15
                        ' The total adds up quantities, not rows. For example, rows with Qty 2 and
                        ' 3.5 print "Total : 5.5 Items". The Qty value passes through pc_FixNull
                        ' with 0 as the fallback.
                        l_TotItem = l_TotItem + pc_FixNull(.Rows(l_Ln).Item("Qty"), 0)
                        s_Space = Trim(.Rows(l_Ln).Item("Qty"))
                        ' Left-pads the quantity text to six characters. For example, "12" gets 4
                        ' spaces and becomes "    12". At six or more characters l_Len is zero or
                        ' negative and the loop adds nothing.
                        l_Len = 6 - Len(s_Space)

                        For l_Ln1 = 1 To l_Len
                            s_Space = " " & s_Space
                        Next l_Ln1

                        s_NoReceipt = s_Space & " " & Trim(.Rows(l_Ln).Item("UOM"))
                        e.Graphics.DrawString(s_NoReceipt, m_ValueFooter, Brushes.Black, l_Left, l_Top)

                    Next l_Ln
                End With

                l_Top = l_Top + 15
                e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", m_ValueSummary, Brushes.Black, l_Left, l_Top)

                l_Top = l_Top + 15
                ' The Double total becomes text through Visual Basic's implicit conversion, so it
                ' has no fixed decimal format.
                s_Space = l_TotItem
                e.Graphics.DrawString("Total    : " & s_Space & " Items", m_ValueFooter, Brushes.Black, l_Left, l_Top)

                l_Top = l_Top + 15
                ' The print time shown comes from pc_GetServerDateTime, not the local clock.
                e.Graphics.DrawString("Print By : " & Trim(pi_strUserPrint) & ", " & Format(pc_GetServerDateTime(), "dd-MMM-yy HH:mm"), m_ValueFooter, Brushes.Black, l_Left, l_Top)

                ' Two signature captions are followed by 80 units of blank space for handwriting
                ' before the underline row.
                l_Top = l_Top + 25
                e.Graphics.DrawString(" Mengetahui,     Diperiksa oleh,", m_ValueSummary, Brushes.Black, l_Left, l_Top)

                l_Top = l_Top + 80
                e.Graphics.DrawString("_____________     ____________", m_ValueSummary, Brushes.Black, l_Left, l_Top)

            End If

            ' When ReceiptRowAfter is positive, a single "-" is drawn that many 15-unit rows
            ' lower, so the printed content reaches that depth. If no header row was found, l_Top
            ' is still 0 and the offset counts from the top of the page.
            If My.Settings.ReceiptRowAfter > 0 Then
                l_Top = l_Top + My.Settings.ReceiptRowAfter * 15
                e.Graphics.DrawString("-", m_ValueFooter, Brushes.Black, 0, l_Top)
            End If
            Return True
        Catch ex As Exception
            Return False
        Finally
            ' Runs on both the True and False paths, so the fonts are disposed even when drawing
            ' throws.
            PS_DisposeAll(m_Header, m_Value, m_ValueTitleSub, m_ValueSummary, m_ValueFooter)
        End Try
    End Function

    ''' <summary>
    ''' Prints one purchase return receipt using the same layout, spacing, item-name rules and
    ''' quantity padding as PS_PrintGR. The header comes from GET_PRET1 and the lines from
    ''' GET_PRET2. It returns True when drawing finishes and False on any exception.
    ''' </summary>
    Public Function PS_PrintPRET(ByVal pi_strPRetNo As String, ByVal pi_strUserPrint As String, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Boolean
        Dim s_NoReceipt As String
        Dim l_Ln As Integer
        Dim l_Top As Double
        Dim l_Left As Double

        Dim ds_GR As DataSet
        Dim ds_GRDt As DataSet
        Dim ds_ItemCls As DataSet

        Dim m_Header As Font = New Font(m_strFont, 11, FontStyle.Bold)
        Dim m_Value As Font = New Font(m_strFont, 10)
        Dim m_ValueTitleSub As Font = New Font(m_strFont, 10, FontStyle.Bold)
        Dim m_ValueSummary As Font = New Font(m_strFont, 9)
        Dim m_ValueFooter As Font = New Font(m_strFont, 8)

        Dim s_Space As String
        Dim l_Len As Integer
        Dim cTranc As New clsTransaction
        Dim cMast As New clsMaster

        Try
            ' Only the return number filter is set; the first returned header row is the one
            ' printed.
            ds_GR = cTranc.GET_PRET1("", "", pi_strPRetNo, "", "", "", "", "", "", "", False)
            ds_GRDt = cTranc.GET_PRET2(pi_strPRetNo, "", "", False)

            ' As with GR receipts, an empty header result prints only the optional trailing
            ' marker, and the result is still True.
            If ds_GR.Tables(0).Rows.Count > 0 Then
                l_Left = 0
                l_Top = My.Settings.ReceiptRowBefore * 15 + 10

                Dim m_strBranchNm As String

                m_strBranchNm = G_strBranchNm.Replace("REG 1 - ", "").Replace("REG 2 - ", "").Replace("REG 3 - ", "").Replace("REG 4 - ", "").Replace("REG 5 - ", "").Replace("REG 6 - ", "").Replace("REG 7 - ", "")

                e.Graphics.DrawString(m_strBranchNm, m_Header, Brushes.Black, l_Left, l_Top)

                l_Top = l_Top + 15

                e.Graphics.DrawString("Purchase Return Receipt", m_ValueSummary, Brushes.Black, l_Left, l_Top)

                l_Top = l_Top + 15
                e.Graphics.DrawString("Branch : " & Trim(ds_GR.Tables(0).Rows(0).Item("BranchName")), m_ValueFooter, Brushes.Black, l_Left, l_Top)

                l_Top = l_Top + 15
                e.Graphics.DrawString("Status : " & IIf(ds_GR.Tables(0).Rows(0).Item("StsPosted") = 1, "Posted", "Not Posted"), m_ValueFooter, Brushes.Black, l_Left, l_Top)

                l_Top = l_Top + 15
                e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", m_ValueSummary, Brushes.Black, l_Left, l_Top)

                l_Top = l_Top + 20
                ' The header lists the return number and date, the source GR number and the
                ' supplier. It has no PO, reference or delivery fields.
                e.Graphics.DrawString("PR No      : " & Trim(ds_GR.Tables(0).Rows(0).Item("PRetNo")), m_ValueFooter, Brushes.Black, l_Left, l_Top)

                l_Top = l_Top + 15
                e.Graphics.DrawString("PR Date    : " & Format(ds_GR.Tables(0).Rows(0).Item("PRetDate"), "dd MMM yyyy"), m_ValueFooter, Brushes.Black, l_Left, l_Top)

                l_Top = l_Top + 15
                e.Graphics.DrawString("GR No      : " & Trim(ds_GR.Tables(0).Rows(0).Item("GRNo")), m_ValueFooter, Brushes.Black, l_Left, l_Top)

                l_Top = l_Top + 15
                e.Graphics.DrawString("Supplier   : " & Trim(ds_GR.Tables(0).Rows(0).Item("SupplierName")), m_ValueFooter, Brushes.Black, l_Left, l_Top)

                l_Top = l_Top + 15
                e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", m_ValueSummary, Brushes.Black, l_Left, l_Top)

                ' Same 5-unit pullback as the GR layout, so the first item sits 10 units below the
                ' separator.
                l_Top = l_Top - 5

                Dim l_TotItem As Double = 0

                ' Each return line gets a name row and a padded quantity/UOM row, 30 units in all.
                With ds_GRDt.Tables(0)
                    For l_Ln = 0 To .Rows.Count - 1
                        l_Top = l_Top + 15
                        ds_ItemCls = cMast.GET_ITEM(.Rows(l_Ln).Item("ItemID"), "", "", "", "", "", "", "", "", "", "", "")

                        If ds_ItemCls.Tables(0).Rows.Count > 0 Then
                            If (ds_ItemCls.Tables(0).Rows(0).Item("ItemStructName") <> "") Then
                                s_NoReceipt = Trim(ds_ItemCls.Tables(0).Rows(0).Item("ItemStructName"))
                            Else
                                s_NoReceipt = Trim(Microsoft.VisualBasic.Left(.Rows(l_Ln).Item("ItemName"), 37))
                            End If
                        Else
                            s_NoReceipt = Trim(Microsoft.VisualBasic.Left(.Rows(l_Ln).Item("ItemName"), 37))
                        End If

                        e.Graphics.DrawString(s_NoReceipt, m_ValueFooter, Brushes.Black, l_Left, l_Top)

                        l_Top = l_Top + 15
                        ' Quantities are added up into the printed total in the same way as on the
                        ' GR receipt.
                        l_TotItem = l_TotItem + pc_FixNull(.Rows(l_Ln).Item("Qty"), 0)
                        s_Space = Trim(.Rows(l_Ln).Item("Qty"))
                        l_Len = 6 - Len(s_Space)

                        For l_Ln1 = 1 To l_Len
                            s_Space = " " & s_Space
                        Next l_Ln1

                        s_NoReceipt = s_Space & " " & Trim(.Rows(l_Ln).Item("UOM"))
                        e.Graphics.DrawString(s_NoReceipt, m_ValueFooter, Brushes.Black, l_Left, l_Top)

                    Next l_Ln
                End With

                l_Top = l_Top + 15
                e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", m_ValueSummary, Brushes.Black, l_Left, l_Top)

                l_Top = l_Top + 15
                s_Space = l_TotItem
                e.Graphics.DrawString("Total    : " & s_Space & " Items", m_ValueFooter, Brushes.Black, l_Left, l_Top)

                l_Top = l_Top + 15
                e.Graphics.DrawString("Print By :" & Trim(pi_strUserPrint) & ", " & Format(pc_GetServerDateTime(), "dd-MMM-yy HH:mm"), m_ValueFooter, Brushes.Black, l_Left, l_Top)

                l_Top = l_Top + 25
                e.Graphics.DrawString(" Mengetahui,     Diperiksa oleh,", m_ValueSummary, Brushes.Black, l_Left, l_Top)

                l_Top = l_Top + 80
                e.Graphics.DrawString("_____________     ____________", m_ValueSummary, Brushes.Black, l_Left, l_Top)

            End If

            ' Same trailing feed marker as the GR receipt, driven by ReceiptRowAfter.
            If My.Settings.ReceiptRowAfter > 0 Then
                l_Top = l_Top + My.Settings.ReceiptRowAfter * 15
                e.Graphics.DrawString("-", m_ValueFooter, Brushes.Black, 0, l_Top)
            End If
            Return True
        Catch ex As Exception
            Return False
        Finally
            PS_DisposeAll(m_Header, m_Value, m_ValueTitleSub, m_ValueSummary, m_ValueFooter)
        End Try
    End Function

    ''' <summary>
    ''' Prints one price tag for each row returned by GET_REP_PRICETAG for the item ID, stacked down
    ''' the page. It returns True even when no data is found, and False only on an exception.
    ''' </summary>
    Public Function PS_PrintPriceTag(ByVal pi_strItemID As String, ByVal pi_strUserPrint As String, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Boolean
        Dim s_NoReceipt As String
        Dim l_Ln As Long
        Dim l_Top As Double
        Dim l_Left As Double

        Dim ds_PriceTag As DataSet

        ' Unlike the receipts, these fonts name their faces directly and do not use m_strFont.
        Dim m_ValuePrice As Font = New Font("Arial", 32)
        Dim m_ValuePriceBold As Font = New Font("Arial", 32, FontStyle.Bold)

        Dim m_Value As Font = New Font("Arial", 12)

        Dim m_ValueBarCode128 As Font = New Font("Code 128", 32)
        Dim m_ValueSmall As Font = New Font("Arial", 9)
        Dim m_ValueFooter As Font = New Font("Arial", 9)

        Dim cReport As New clsReport

        Try
            ds_PriceTag = cReport.GET_REP_PRICETAG(pi_strItemID)

            ' With no rows, a "Data Not Found" box is shown, and the trailing marker is still
            ' drawn from l_Top 0.
            If ds_PriceTag.Tables(0).Rows.Count > 0 Then
                l_Left = 0
                ' The tag margin adds 15 rather than the receipts' 10 to the ReceiptRowBefore
                ' offset.
                l_Top = My.Settings.ReceiptRowBefore * 15 + 15

                Dim i As Integer
                Dim m_BarCode As String

                With ds_PriceTag.Tables(0)
                    ' Each tag advances l_Top by 125 units (15+15+10+50+5+15+15), so the next tag
                    ' starts directly below it.
                    For i = 0 To .Rows.Count - 1

                        ' Chooses the first non-empty barcode in the order Barcode1, Barcode2,
                        ' Barcode3. Barcode3 is used when both of the others are empty, even if it
                        ' is empty too.
                        m_BarCode = IIf(.Rows(i).Item("Barcode1") <> "", .Rows(i).Item("Barcode1"), IIf(.Rows(i).Item("Barcode2") <> "", .Rows(i).Item("Barcode2"), .Rows(i).Item("Barcode3")))
                        l_Left = 0
                        e.Graphics.DrawString("" & m_BarCode, m_ValueSmall, Brushes.Black, l_Left, l_Top)

                        l_Top = l_Top + 15
                        e.Graphics.DrawString(.Rows(i).Item("ItemStructName"), m_ValueSmall, Brushes.Black, l_Left, l_Top)

                        l_Top = l_Top + 15
                        ' The currency label and the price are both drawn 100 units in from the
                        ' left edge, so they line up.
                        e.Graphics.DrawString("Rp.", m_ValueSmall, Brushes.Black, l_Left + 100, l_Top)

                        l_Top = l_Top + 10
                        l_Left = 0
                        ' The "#,##0" format drops decimals and groups thousands. For example,
                        ' 12500 prints as "12,500", with the separator depending on the current
                        ' culture.
                        e.Graphics.DrawString(Format(.Rows(i).Item("SellingPrice"), "#,##0"), m_ValuePriceBold, Brushes.Black, l_Left + 100, l_Top)

                        ' The 50-unit step leaves room for the 32-point bold price before the
                        ' rule.
                        l_Top = l_Top + 50
                        e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", m_ValueSmall, Brushes.Black, l_Left, l_Top)

                        l_Top = l_Top + 5
                        ' Each tag prints the server's current date, not a date from the data.
                        e.Graphics.DrawString(pc_GetServerDateTime.Date.ToString("dd MMM yyyy"), m_ValueSmall, Brushes.Black, l_Left, l_Top)

                        l_Top = l_Top + 15
                        e.Graphics.DrawString("¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯", m_ValueSmall, Brushes.Black, l_Left, l_Top)

                        l_Top = l_Top + 15
                    Next i

                End With
            Else
                MsgBox("Data Not Found", MsgBoxStyle.Information)
            End If

            ' When ReceiptRowAfter is positive, a "-" is drawn that many 15-unit rows below the
            ' last tag.
            If My.Settings.ReceiptRowAfter > 0 Then
                l_Top = l_Top + My.Settings.ReceiptRowAfter * 15
                e.Graphics.DrawString("-", m_ValueFooter, Brushes.Black, 0, l_Top)
            End If
            Return True
        Catch ex As Exception
            Return False
        Finally
            PS_DisposeAll(m_ValuePrice, m_ValuePriceBold, m_Value, m_ValueBarCode128, m_ValueSmall, m_ValueFooter)
        End Try
    End Function

#End Region

    ''' <summary>Disposes the fonts that one page print created.</summary>
    Private Sub PS_DisposeAll(ByVal ParamArray pi_objFonts() As Font)
        ' Disposes every font passed in, in order. Callers must not draw with any of them
        ' afterwards.
        For Each objFont As Font In pi_objFonts
            objFont.Dispose()
        Next
    End Sub

End Module

' Shows the detail of one transaction picked from a daily sales list and reprints its receipt. The
' form works in one of two modes: the rboSales radio button selects POS sales, otherwise the form
' works on BPP records. Moving the current cell in dg1 copies the selected transaction number into
' txtID and calls InsertGridDetail, which fills dg2 with line items and dg3 with payments. The
' reprint and refund buttons first build m_strReceipt, from the ServiceBPP web service in the
' reprint path, and then call pdReceipt.Print. That call raises pdReceipt_PrintPage, which reads
' txtID and m_strReceipt, so both must be set before Print.
Partial Public Class frmTrn_POSTodaySales
    Inherits System.Windows.Forms.Form

    Private Sub InsertGridDetail()
        Dim ObjTransaction As New clsTransaction
        Dim ObjRS As DataSet
        Dim strSearch As String
        Dim i As Integer

        Try
            ' txtID holds the transaction number copied from dg1. Both detail grids are cleared
            ' before the empty check, so a blank number leaves them empty rather than showing the
            ' previous transaction.
            strSearch = Trim(txtID.Text)
            dg2.Rows.Clear()
            dg3.Rows.Clear()

            If strSearch = "" Then Exit Sub

            If rboSales.Checked Then
                ' In every loop below, a row is added and then written at index i. This only lines
                ' up because the grid was just cleared, so the new row's index equals i. Column 0
                ' is not filled here; the RowPrePaint handlers number it.
                ObjRS = ObjTransaction.GET_POS2(strSearch, "")
                With ObjRS.Tables(0)
                    If .Rows.Count > 0 Then
                        For i = 0 To .Rows.Count - 1
                            dg2.Rows.Add()
                            dg2.Item(1, i).Value = Trim(.Rows(i)("ItemID"))
                            dg2.Item(2, i).Value = Trim(.Rows(i)("ItemName"))
                            ' "#,##0" rounds to a whole number with group separators, so 12500.4
                            ' shows as "12,500" under a comma-grouping culture.
                            dg2.Item(3, i).Value = Format(.Rows(i)("Qty"), "#,##0")
                            dg2.Item(4, i).Value = Trim(.Rows(i)("UOM"))
                            dg2.Item(5, i).Value = Format(.Rows(i)("Price"), "#,##0")
                            ' "0.##" drops trailing zeros: a rate of 10 shows as "10" and 2.5
                            ' shows as "2.5".
                            dg2.Item(6, i).Value = Format(.Rows(i)("TaxRate"), "0.##")
                            dg2.Item(7, i).Value = Format(.Rows(i)("TaxAmount"), "#,##0")
                            dg2.Item(8, i).Value = Format(pc_FixNull(.Rows(i)("Discount"), 0), "#,##0")
                            dg2.Item(9, i).Value = Format(.Rows(i)("Subtotal"), "#,##0")
                            dg2.Item(10, i).Value = Trim(.Rows(i)("TopUpNo") & "")
                            dg2.Item(11, i).Value = Trim(.Rows(i)("Operator") & "")
                            dg2.Item(12, i).Value = Trim(.Rows(i)("VoucherTypeDesc") & "")
                            dg2.Item(13, i).Value = Format(pc_FixNull(.Rows(i)("Amount"), 0), "#,##0")
                            dg2.Item(14, i).Value = Trim(.Rows(i)("HPNo") & "")
                            dg2.Item(15, i).Value = Trim(.Rows(i)("VoucherSN") & "")
                        Next
                    End If
                End With

                ObjRS = ObjTransaction.GET_POS_PAYMENT(strSearch)
                With ObjRS.Tables(0)
                    If .Rows.Count > 0 Then
                        For i = 0 To .Rows.Count - 1
                            dg3.Rows.Add()
                            dg3.Item(1, i).Value = Trim(.Rows(i)("PaymentMethod"))
                            dg3.Item(2, i).Value = Format(.Rows(i)("Amount"), "#,##0")
                            dg3.Item(3, i).Value = Trim(.Rows(i)("RefNo"))
                            dg3.Item(4, i).Value = Trim(pc_FixNull(.Rows(i)("EDCName"), ""))
                            dg3.Item(5, i).Value = Trim(.Rows(i)("CardNo"))
                            dg3.Item(6, i).Value = Trim(.Rows(i)("CardType"))
                            dg3.Item(7, i).Value = Trim(.Rows(i)("VerifyNo"))
                        Next
                    End If
                End With
            Else
                ObjRS = ObjTransaction.GET_BPP2(strSearch, "")
                With ObjRS.Tables(0)
                    If .Rows.Count > 0 Then
                        For i = 0 To .Rows.Count - 1
                            dg2.Rows.Add()
                            ' BPP rows come from GET_BPP2, which uses different column names for
                            ' the product. UOM and the top-up and voucher columns (4 and 10 to 15)
                            ' are set to blank because this source has no matching fields.
                            dg2.Item(1, i).Value = Trim(.Rows(i)("BPPProduct"))
                            dg2.Item(2, i).Value = Trim(.Rows(i)("BPPDescription"))
                            dg2.Item(3, i).Value = Format(.Rows(i)("Qty"), "#,##0")
                            dg2.Item(4, i).Value = ""
                            dg2.Item(5, i).Value = Format(.Rows(i)("Price"), "#,##0")
                            dg2.Item(6, i).Value = Format(.Rows(i)("TaxRate"), "0.##")
                            dg2.Item(7, i).Value = Format(.Rows(i)("TaxAmount"), "#,##0")
                            dg2.Item(8, i).Value = Format(pc_FixNull(.Rows(i)("Discount"), 0), "#,##0")
                            dg2.Item(9, i).Value = Format(.Rows(i)("Subtotal"), "#,##0")
                            dg2.Item(10, i).Value = ""
                            dg2.Item(11, i).Value = ""
                            dg2.Item(12, i).Value = ""
                            dg2.Item(13, i).Value = ""
                            dg2.Item(14, i).Value = ""
                            dg2.Item(15, i).Value = ""
                        Next
                    End If
                End With

                ObjRS = ObjTransaction.GET_BPP_PAYMENT(strSearch)
                With ObjRS.Tables(0)
                    If .Rows.Count > 0 Then
                        For i = 0 To .Rows.Count - 1
                            dg3.Rows.Add()
                            dg3.Item(1, i).Value = Trim(.Rows(i)("PaymentMethod"))
                            dg3.Item(2, i).Value = Format(.Rows(i)("Amount"), "#,##0")
                            dg3.Item(3, i).Value = Trim(.Rows(i)("RefNo"))
                            dg3.Item(4, i).Value = Trim(pc_FixNull(.Rows(i)("EDCName"), ""))
                            dg3.Item(5, i).Value = Trim(.Rows(i)("CardNo"))
                            dg3.Item(6, i).Value = Trim(.Rows(i)("CardType"))
                            dg3.Item(7, i).Value = Trim(.Rows(i)("VerifyNo"))
                        Next
                    End If
                End With
            End If

            ObjTransaction = Nothing
            ObjRS = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ObjTransaction = Nothing
            ObjRS = Nothing
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' On Error Resume Next covers the case where dg1 has no current row, for example while it is
    ''' being cleared. txtID is blanked first, so if reading the row fails, InsertGridDetail sees an
    ''' empty number and only clears the detail grids.
    ''' </summary>
    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
        ' m_strStatus holds the status text from column 2 of the selected row.
        m_strStatus = Trim(dg1.Item(2, dg1.CurrentRow.Index).Value)
        InsertGridDetail()

    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                ' Column 0 shows the 1-based row number: row index 0 displays 1. The value is
                ' compared before writing, so the cell is only written when it differs and is not
                ' rewritten on every paint.
                If Convert.ToString(dg1.Rows.Item(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows.Item(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg2_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                If Convert.ToString(dg2.Rows.Item(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg2.Rows.Item(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg3_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg3.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                If Convert.ToString(dg3.Rows.Item(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg3.Rows.Item(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            ' InsertGrid reloads the transaction list in dg1.
            InsertGrid()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnRePrintReceipt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRePrintReceipt.Click
        Dim objClsTransaction As New clsTransaction
        Dim objRSPOS As DataSet
        Dim ObjRS As DataSet
        Dim j As Integer
        Dim objSrv As New ServiceBPP.ServiceBPPSoapClient
        Dim req As ServiceBPP.TBPPRequest
        Dim resp As New ServiceBPP.TBPPResponse
        Dim strPrinterName As String

        Try
            ' Nothing happens without a selected transaction or when the selected row's status is
            ' CANCEL.
            If Trim(txtID.Text) = "" Then Exit Sub
            If Trim(dg1.Item(2, dg1.CurrentRow.Index).Value) = "CANCEL" Then
                Exit Sub
            Else
                ' m_strReceipt is cleared first because the sales branch appends to it.
                m_strReceipt = ""
                If rboBPP.Checked Then
                    ' Only the first payment row returned for the selected number is used to build
                    ' the service request.
                    ObjRS = objClsTransaction.GET_BPPPAYMENT_BYPOSNO(Trim(dg1.Item(1, dg1.CurrentRow.Index).Value))
                    objRSPOS = objClsTransaction.GET_BPP1_TODAYSALES(dtpDate1.Value, dtpDate2.Value, Trim(dg1.Item(1, dg1.CurrentRow.Index).Value), "", "", "", "", "")

                    With ObjRS.Tables(0)
                        If .Rows.Count > 0 Then

                            req = New ServiceBPP.TBPPRequest
                            req.BranchID = G_strBranchID
                            req.UserID = G_strUserID
                            req.ID = .Rows(0)("GUID")
                            req.Amount = .Rows(0)("Amount")

                            ' The web service is only called when the row is PENDING. MOL and CMS
                            ' types send Payment with the reference and passenger fields filled.
                            ' Any other type sends Inquiry with those fields blank.
                            If Trim(dg1.Item(2, dg1.CurrentRow.Index).Value) = "PENDING" Then
                                If Trim(.Rows(0)("BPPType")) = "MOL" Then
                                    req.RefType = Trim(.Rows(0)("BPPType"))
                                    req.RefNo = Trim(.Rows(0)("Ref"))
                                    req.CustID = Trim(.Rows(0)("Passenger"))
                                    resp = objSrv.Payment(req)
                                ElseIf Trim(.Rows(0)("BPPType")) = "CMS" Then

                                    req.RefType = Trim(.Rows(0)("BPPType"))
                                    req.RefNo = Trim(.Rows(0)("Ref"))
                                    req.CustID = Trim(.Rows(0)("Passenger"))

                                    resp = objSrv.Payment(req)
                                Else
                                    req.RefType = ""
                                    req.RefNo = ""
                                    req.CustID = ""

                                    resp = objSrv.Inquiry(req)
                                End If
                            End If
                            ' A Result of 1 or 3 counts as success. On success for a PENDING row,
                            ' UpdateMOL sets that record's Sts to 'C' before the receipt text is
                            ' taken. The service returns the receipt with "|" as its line
                            ' separator, which is turned into CRLF here. Any other result shows a
                            ' message and returns without printing.
                            If resp.Result = 1 Or resp.Result = 3 Then
                                If Trim(dg1.Item(2, dg1.CurrentRow.Index).Value) = "PENDING" Then UpdateMOL(Trim(dg1.Item(1, dg1.CurrentRow.Index).Value))
                                m_strReceipt = resp.Receipt.Replace("|", vbCrLf)
                            Else
                                MsgBox("Receipt can not be printed" & vbCr & "Cannot connect to server!", MsgBoxStyle.Exclamation, "QuadeTo")
                                Exit Sub
                            End If
                        End If

                    End With
                Else
                    ' In sales mode, only lines with a non-empty TopUpNo are sent to Inquiry. Each
                    ' receipt with Result 1 is appended after a line break: two successful top-ups
                    ' give CRLF + r1 + CRLF + r2. Failed inquiries are left out without any
                    ' message.
                    ObjRS = objClsTransaction.GET_POS2(Trim(txtID.Text), "")

                    With ObjRS.Tables(0)
                        If .Rows.Count > 0 Then
                            For j = 0 To .Rows.Count - 1
                                If pc_FixNull(.Rows(j)("TopUpNo"), "") <> "" Then
                                    req = New ServiceBPP.TBPPRequest
                                    req.BranchID = G_strBranchID
                                    req.UserID = G_strUserID
                                    req.RefType = ""
                                    req.RefNo = ""
                                    req.ID = pc_FixNull(.Rows(j)("TopUpNo"), "")
                                    resp = objSrv.Inquiry(req)
                                    If resp.Result = 1 Then
                                        m_strReceipt = m_strReceipt & vbCrLf & resp.Receipt.Replace("|", vbCrLf)
                                    End If
                                End If
                            Next
                        End If
                    End With
                End If
                'Jika 2 Printer beda perlu select printer baru print
                strPrinterName = My.Settings.PrinterCashier
                ' Print raises pdReceipt_PrintPage synchronously, which formats the page from
                ' txtID and m_strReceipt. If the PrinterCashier setting is empty, nothing is
                ' printed.
                If Not strPrinterName = "" Then
                    pdReceipt.PrinterSettings.PrinterName = strPrinterName
                    pdReceipt.Print()
                    pdReceipt.Dispose()
                Else
                    MsgBox("Receipt can not be printed" & vbCr & "Printer device not found", MsgBoxStyle.Exclamation, "QuadeTo")
                End If

                ' If the BPP branch finds no payment rows, m_strReceipt stays empty and printing
                ' still goes ahead.
                Exit Sub
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")

        End Try
    End Sub

    ''' <summary>
    ''' Marks the S_BPP row with the given BPPNo as Sts 'C'. The number is passed through
    ''' pc_StrToSQL before it is placed into the statement. Errors are shown and not rethrown, so
    ''' the reprint that called this carries on.
    ''' </summary>
    Public Sub UpdateMOL(ByVal pi_bppNo As String)
        Dim strSQL As String = ""

        Try
            strSQL = "UPDATE S_BPP SET Sts = 'C' WHERE BPPNo = " & pc_StrToSQL(pi_bppNo)
            da_ExecSQL(strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Runs once per page during pdReceipt.Print. Sales mode passes the collected top-up receipt
    ''' text to PS_PrintReceipt.
    ''' </summary>
    Private Sub pdReceipt_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdReceipt.PrintPage
        Try
            If Trim(txtID.Text) <> "" Then
                If rboSales.Checked Then
                    PS_PrintReceipt(Trim(txtID.Text), True, e, m_strReceipt)
                Else
                    ' In BPP mode, p_Status_BPP is passed on only when it is "PENDING". Any other
                    ' value is reset to "" before PS_PrintReceiptBPP is called.
                    If p_Status_BPP = "PENDING" Then
                        PS_PrintReceiptBPP(Trim(txtID.Text), True, e, m_strReceipt, p_Status_BPP)
                    Else
                        p_Status_BPP = ""
                        PS_PrintReceiptBPP(Trim(txtID.Text), True, e, m_strReceipt, p_Status_BPP)
                    End If
                End If
            Else
                MsgBox("Receipt can not be printed" & vbCr & "Transaction Number Not Found", MsgBoxStyle.Exclamation, "QuadeTo")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' InsertCbo runs on every key press. The date check only runs on Enter (character code 13).
    ''' </summary>
    Private Sub dtpDate1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDate1.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                ' When the end date is earlier than the start date, the start date is pulled back
                ' to it. For example, a start of the 10th with an end of the 5th makes both the
                ' 5th.
                If dtpDate2.Value < dtpDate1.Value Then
                    dtpDate1.Value = dtpDate2.Value
                End If

            End If
            InsertCbo()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Leaving either date picker applies the same range correction and then reloads through
    ''' InsertCbo.
    ''' </summary>
    Private Sub dtpDate1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate1.LostFocus
        Try
            If dtpDate2.Value < dtpDate1.Value Then
                dtpDate1.Value = dtpDate2.Value
            End If
            InsertCbo()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDate2.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                If dtpDate2.Value < dtpDate1.Value Then
                    dtpDate1.Value = dtpDate2.Value
                End If
            End If
            InsertCbo()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate2.LostFocus
        Try
            If dtpDate2.Value < dtpDate1.Value Then
                dtpDate1.Value = dtpDate2.Value
            End If
            InsertCbo()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Switching mode reloads the lists for the new source. The ColumnCount check skips the reload
    ''' while dg1 has no columns yet, such as during form setup.
    ''' </summary>
    Private Sub rboSales_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rboSales.CheckedChanged
        If dg1.ColumnCount > 0 Then
            InsertCbo()
            InsertGrid()
        End If
        ' Refund is only offered in BPP mode.
        If rboBPP.Checked Then
            btnRefund.Visible = True
        Else
            btnRefund.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' A refund needs a second user to log in through frm_Approval. That user must pass
    ''' pc_IsUserValid for "RefundBPP" with approve rights. Only when InsertReturnBPP returns True
    ''' is a receipt printed, through the same pdReceipt page handler. m_strReceipt is not set here,
    ''' so the page handler receives whatever value it currently holds.
    ''' </summary>
    Private Sub btnRefund_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefund.Click
        Dim strPrinterName As String

        With frm_Approval
            If .SetFormApprove("Sales Return Approval") Then
                .ShowDialog()
                If .p_blnUserMasuk Then
                    If pc_IsUserValid(.P_strUserId, "RefundBPP", ProcessEnum.Enum_Approve, True) = False Then Exit Sub

                    If InsertReturnBPP() Then
                        strPrinterName = My.Settings.PrinterCashier
                        If Not strPrinterName = "" Then
                            pdReceipt.PrinterSettings.PrinterName = strPrinterName
                            pdReceipt.Print()
                            pdReceipt.Dispose()
                        Else
                            MsgBox("Receipt can not be printed" & vbCr & "Printer device not found", MsgBoxStyle.Exclamation, "QuadeTo")
                        End If
                    End If
                End If
            End If
        End With
    End Sub
End Class

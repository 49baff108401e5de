''' <summary>
''' Shows payment point transactions for a date range and branch. It lets the user filter by user,
''' cashier, shift and payment status, view each transaction's line items and payments, and reprint
''' a receipt. SetFormTodaySales must run first: it stores the caller's date and IDs, then InsertCbo
''' fills the filter combos and preselects those IDs. Search fills dg1 through InsertGrid. Moving
''' the current cell in dg1 copies the transaction number into txtID, and InsertGridDetail loads dg2
''' and dg3 for it. The reprint button gets receipt text from the BPP web service into m_strReceipt,
''' which the PrintPage handler then renders.
''' </summary>
Public Class frmTrn_BPPTodaySales
    ''' <summary>
    ''' Seeds both date pickers once in SetFormTodaySales; later queries read the pickers, not this
    ''' field.
    ''' </summary>
    Private m_dtTgl As Date
    ''' <summary>
    ''' User, cashier and shift IDs the combos should preselect; InsertCbo reads these each time it
    ''' rebuilds the lists.
    ''' </summary>
    Private m_strUserID As String
    Private m_strCashierID As String
    Private m_strShiftID As String
    ''' <summary>
    ''' Receipt text from the service, with "|" already turned into line breaks; written by the
    ''' reprint button and read by pdReceipt_PrintPage during Print.
    ''' </summary>
    Private m_strReceipt As String = ""

    ''' <summary>
    ''' Must be called before the form is used, since InsertCbo depends on the stored IDs and on the
    ''' pickers set here. Returns False only when an exception was caught and shown. Index 0 of
    ''' cboStatus is the choice that InsertGrid turns into an empty status filter.
    ''' </summary>
    Public Function SetFormTodaySales(ByVal pi_dtTgl As Date, pi_strUserID As String, pi_strCashierID As String, pi_strShiftID As String) As Boolean
        Dim oCls As New clsMaster
        Dim oDs As DataSet
        Try
            m_dtTgl = pi_dtTgl
            m_strUserID = pi_strUserID
            m_strCashierID = pi_strCashierID
            m_strShiftID = pi_strShiftID

            dtpDate1.Value = m_dtTgl
            dtpDate2.Value = m_dtTgl

            lblTitle.Text = "Payment Point History"
            cboStatus.SelectedIndex = 0
            lblAmount.Text = Format(0, "#,##0")

            InsertCbo()

            Return True
        Catch ex As Exception
            oCls = Nothing
            oDs = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds the user and cashier combos from the current picker range and G_strBranchID. Index
    ''' 0 is always "ALL", and InsertGrid relies on that position to send no filter.
    ''' </summary>
    Private Sub InsertCbo()
        Dim oDs As New DataSet
        Dim oCls As New clsTransaction
        Dim oDt As DataTable
        Dim intRow, intRow2, intRow3 As Integer

        Try

            ' The results depend on the date range, so the date handlers call this again whenever
            ' the range may have changed.
            oDs = oCls.GET_BPP_TODAYSALES_USERID(dtpDate1.Value, dtpDate2.Value, G_strBranchID, "")
            oDt = oDs.Tables(0)

            cboUserID.Items.Clear()
            cboUserID.Items.Add("ALL")
            If oDt.Rows.Count > 0 Then
                For intRow = 0 To oDt.Rows.Count - 1
                    cboUserID.Items.Add(oDt.Rows(intRow).Item("UserID"))
                Next
            End If
            oDt = Nothing

            ' This selects each item in turn until its text matches. If nothing matches, ALL is
            ' selected.
            For intRow = 0 To cboUserID.Items.Count - 1
                cboUserID.SelectedIndex = intRow
                If cboUserID.Text = m_strUserID Then Exit For
            Next
            ' Without a match the loop ends on the last user, so this line is needed to fall back
            ' to ALL. For example, with items ALL, U1, U2 and m_strUserID "X", the loop stops on
            ' U2 and this resets it to index 0.
            If cboUserID.Text <> m_strUserID Then cboUserID.SelectedIndex = 0

            oDs = oCls.GET_BPP_TODAYSALES_CASHIERID(dtpDate1.Value, dtpDate2.Value, G_strBranchID)
            oDt = oDs.Tables(0)
            cboCashierID.Items.Clear()
            cboCashierID.Items.Add("ALL")
            If oDt.Rows.Count > 0 Then
                For intRow2 = 0 To oDt.Rows.Count - 1
                    cboCashierID.Items.Add(oDt.Rows(intRow2).Item("CashierID"))
                Next
            End If
            oDt = Nothing
            ' Uses the same scan as the user list but has no fallback line, so when no cashier
            ' matches the last item stays selected.
            For intRow2 = 0 To cboCashierID.Items.Count - 1
                cboCashierID.SelectedIndex = intRow2
                If cboCashierID.Text = m_strCashierID Then Exit For
            Next

            ' Shift items are not loaded here; the scan only selects among items the combo already
            ' holds.
            For intRow3 = 0 To cboShiftID.Items.Count - 1
                cboShiftID.SelectedIndex = intRow3
                If cboShiftID.Text = m_strShiftID Then Exit For
            Next

            oCls = Nothing
            oDs = Nothing
        Catch ex As Exception
            oCls = Nothing
            oDs = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Queries transactions using the chosen filters and fills dg1. It writes the running total to
    ''' lblAmount and refreshes the detail grids for the new current row.
    ''' </summary>
    Private Sub InsertGrid()
        Dim oDs As DataSet
        Dim oCls As New clsTransaction
        Dim intRow As Integer
        Dim strCashierID, strShiftID, strUserID As String
        Dim strPaymentStatus As String
        Dim dblAmount As Double

        Try
            dblAmount = 0
            ' Index 0 is "ALL" in every filter combo and is passed as an empty string instead of
            ' its text.
            strUserID = IIf(cboUserID.SelectedIndex = 0, "", cboUserID.Text)
            strCashierID = IIf(cboCashierID.SelectedIndex = 0, "", cboCashierID.Text)
            strShiftID = IIf(cboShiftID.SelectedIndex = 0, "", cboShiftID.Text)
            strPaymentStatus = ""

            ' Status index 0, or any index beyond 3, leaves the status empty.
            Select Case cboStatus.SelectedIndex
                Case 1
                    strPaymentStatus = "C"
                Case 2
                    strPaymentStatus = "R"
                Case 3
                    strPaymentStatus = "P"
            End Select

            oDs = oCls.GET_BPP1_TODAYSALES(dtpDate1.Value, dtpDate2.Value, "", G_strBranchID, strShiftID, strCashierID, strUserID, strPaymentStatus)
            dg1.Rows.Clear()
            With oDs.Tables(0)
                If .Rows.Count > 0 Then
                    For intRow = 0 To .Rows.Count - 1
                        dg1.Rows.Add()
                        dg1.Item(1, intRow).Value = Trim(.Rows(intRow).Item("BPPNo"))
                        ' Maps the stored status code to its display text. The reprint button
                        ' later compares that text with "CANCEL". A code not listed leaves the
                        ' cell blank.
                        Select Case .Rows(intRow).Item("Sts")
                            Case "C"
                                dg1.Item(2, intRow).Value = "PAID"
                            Case "Ca"
                                dg1.Item(2, intRow).Value = "CANCEL"
                            Case "R"
                                dg1.Item(2, intRow).Value = "RETURN"
                            Case "P"
                                dg1.Item(2, intRow).Value = "PAYMENT"
                        End Select
                        dg1.Item(3, intRow).Value = Format(.Rows(intRow).Item("BPPDateTime"), "dd-MMM-yy HH:mm")
                        dg1.Item(4, intRow).Value = Trim(.Rows(intRow).Item("ShiftID"))
                        dg1.Item(5, intRow).Value = Trim(.Rows(intRow).Item("UserID"))
                        dg1.Item(6, intRow).Value = Trim(.Rows(intRow).Item("CashierID"))
                        dg1.Item(7, intRow).Value = Format(.Rows(intRow).Item("TotalStruct"), "#,##0")
                        dg1.Item(8, intRow).Value = Format(.Rows(intRow).Item("Payment"), "#,##0")
                        dg1.Item(9, intRow).Value = Format(.Rows(intRow).Item("Change"), "#,##0")
                        ' The total adds ExtraCharge, which the grid does not display, and it
                        ' includes every returned row whatever its status. For example, rows of
                        ' 10,000+500 and 20,000+0 give "30,500".
                        dblAmount = dblAmount + (.Rows(intRow).Item("TotalStruct") + .Rows(intRow).Item("ExtraCharge"))
                    Next
                End If
            End With
            lblAmount.Text = Format(dblAmount, "#,##0")
            ' Called directly because refilling the grid may not move the current cell. With an
            ' empty grid the handler's error is skipped, so txtID stays empty and the detail grids
            ' are cleared.
            dg1_CurrentCellChanged(dg1, Nothing)

            oCls = Nothing
            oDs = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            oCls = Nothing
            oDs = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Loads product lines into dg2 and payment lines into dg3 for the transaction number in txtID.
    ''' Both grids are cleared first, so an empty ID leaves them blank.
    ''' </summary>
    Private Sub InsertGridDetail()
        Dim oDs As DataSet
        Dim intRow As Integer
        Dim strID As String
        Dim oCls As New clsTransaction

        Try
            strID = Trim(txtID.Text)
            dg2.Rows.Clear()
            dg3.Rows.Clear()
            If strID = "" Then Exit Sub
            oDs = oCls.GET_BPP2(strID, "")
            With oDs.Tables(0)
                If .Rows.Count > 0 Then
                    For intRow = 0 To .Rows.Count - 1
                        dg2.Rows.Add()
                        dg2.Item(1, intRow).Value = Trim(.Rows(intRow).Item("BPPProduct"))
                        dg2.Item(2, intRow).Value = Trim(.Rows(intRow).Item("BPPDescription"))
                        dg2.Item(3, intRow).Value = Format(.Rows(intRow).Item("Qty"), "#,##0")
                        dg2.Item(4, intRow).Value = Format(.Rows(intRow).Item("Price"), "#,##0")
                        dg2.Item(5, intRow).Value = Format(.Rows(intRow).Item("TaxRate"), "0.##")
                        dg2.Item(6, intRow).Value = Format(.Rows(intRow).Item("TaxAmount"), "#,##0")
                        dg2.Item(7, intRow).Value = Format(.Rows(intRow).Item("Subtotal"), "#,##0")
                    Next
                End If
            End With

            oDs = oCls.GET_BPP_PAYMENT(strID)
            With oDs.Tables(0)
                If .Rows.Count > 0 Then
                    For intRow = 0 To .Rows.Count - 1
                        dg3.Rows.Add()
                        dg3.Item(1, intRow).Value = Trim(.Rows(intRow).Item("PaymentMethod"))
                        dg3.Item(2, intRow).Value = Format(.Rows(intRow).Item("Amount"), "#,##0")
                        dg3.Item(3, intRow).Value = Trim(.Rows(intRow).Item("RefNo"))
                        ' EDCName is passed through pc_FixNull with "" before trimming; the other
                        ' payment columns are trimmed directly.
                        dg3.Item(4, intRow).Value = Trim(pc_FixNull(.Rows(intRow).Item("EDCName"), ""))
                        dg3.Item(5, intRow).Value = Trim(.Rows(intRow).Item("CardNo"))
                        dg3.Item(6, intRow).Value = Trim(.Rows(intRow).Item("CardType"))
                        dg3.Item(7, intRow).Value = Trim(.Rows(intRow).Item("VerifyNo"))
                    Next
                End If
            End With

            oCls = Nothing
            oDs = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            oCls = Nothing
            oDs = Nothing
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Dispose()
    End Sub


    ''' <summary>
    ''' Also called from InsertGrid with a Nothing argument. On Error Resume Next covers the case
    ''' where there is no current row: txtID keeps the empty value set just before, and
    ''' InsertGridDetail runs with it.
    ''' </summary>
    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(Me.dg1.Item(1, Me.dg1.CurrentRow.Index).Value)
        InsertGridDetail()
    End Sub

    ''' <summary>
    ''' Writes the 1-based row number into column 0. It writes only when the cell differs, so
    ''' repeated paints leave an already-numbered cell alone. dg2 and dg3 use the same logic.
    ''' </summary>
    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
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

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            InsertGrid()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Reprints the receipt of the selected transaction. A cancelled row or an empty txtID does
    ''' nothing. Otherwise the transaction's GUID is looked up and the service Inquiry is called;
    ''' the receipt is printed only when the result is 1.
    ''' </summary>
    Private Sub btnRePrintReceipt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRePrintReceipt.Click
        Dim oCls As New clsTransaction
        Dim oService As New ServiceBPP.ServiceBPPSoapClient
        Dim oReq As ServiceBPP.TBPPRequest
        Dim oRes As ServiceBPP.TBPPResponse
        Dim oDs As DataSet
        Dim oDt As DataTable
        Dim strPrinterName As String

        Try
            If Trim(txtID.Text) = "" Then Exit Sub
            ' Reads the display text that InsertGrid wrote into column 2, so it depends on that
            ' mapping staying "CANCEL".
            If Trim(Me.dg1.Item(2, Me.dg1.CurrentRow.Index).Value) = "CANCEL" Then Exit Sub
            m_strReceipt = ""
            oDs = oCls.GET_BPPPAYMENT_BYPOSNO(Trim(txtID.Text))
            oDt = oDs.Tables(0)

            ' When the lookup returns no rows, no inquiry is made and printing still runs with
            ' m_strReceipt empty.
            If oDt.Rows.Count > 0 Then
                oReq = New ServiceBPP.TBPPRequest
                oReq.BranchID = G_strBranchID
                oReq.UserID = G_strUserID
                oReq.RefType = ""
                oReq.RefNo = ""
                oReq.ID = oDt.Rows(0).Item("GUID")

                oRes = oService.Inquiry(oReq)

                If oRes.Result = 1 Then
                    ' The service returns lines separated by "|"; they become line breaks before
                    ' printing.
                    m_strReceipt = oRes.Receipt.Replace("|", vbNewLine)
                Else
                    MsgBox("Receipt can not be printed" + Chr(13) + "Cannot connect to server!", MsgBoxStyle.Exclamation, "QuadeTo")
                    Exit Sub
                End If
            End If
            oDt = Nothing
            strPrinterName = My.Settings.PrinterCashier
            If strPrinterName <> "" Then
                pdReceipt.PrinterSettings.PrinterName = strPrinterName
                ' Print raises pdReceipt_PrintPage, which reads m_strReceipt and txtID, so both
                ' must be set before this call.
                pdReceipt.Print()
                pdReceipt.Dispose()
            Else
                MsgBox("Receipt can not be printed" & Chr(13) & _
                        "Printer device not found", _
                        MsgBoxStyle.Exclamation, "QuadeTo")
                Exit Sub
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        Finally
            ' A faulted WCF client cannot be closed cleanly and has to be aborted. Because this is
            ' in Finally, it also runs after each Exit Sub inside the Try.
            If oService.State = System.ServiceModel.CommunicationState.Faulted Then oService.Abort() Else oService.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Passes the transaction number, the event args and the stored receipt text to
    ''' PS_PrintReceiptBPP, which draws the page.
    ''' </summary>
    Private Sub pdReceipt_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdReceipt.PrintPage
        Try
            If Trim(txtID.Text) <> "" Then
                PS_PrintReceiptBPP(Trim(txtID.Text), True, e, m_strReceipt, "")
            Else
                MsgBox("Receipt can not be printed" & Chr(13) & _
                        "Transaction Number Not Found", _
                        MsgBoxStyle.Exclamation, "QuadeTo")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Enter pulls the start date back to the end date when the range is inverted; for example,
    ''' start 10th and end 8th both become the 8th. The combos are reloaded on every key press, not
    ''' only on Enter.
    ''' </summary>
    Private Sub dtpDate1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDate1.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
            End If

            InsertCbo()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Leaving either picker applies the same start-not-after-end rule, then rebuilds the user and
    ''' cashier lists for the new range.
    ''' </summary>
    Private Sub dtpDate1_LostFocus(sender As Object, e As System.EventArgs) Handles dtpDate1.LostFocus
        Try
            If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value

            InsertCbo()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDate2.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
            End If

            InsertCbo()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Even when the end date is the one edited, the start date is the one moved to fix an inverted
    ''' range.
    ''' </summary>
    Private Sub dtpDate2_LostFocus(sender As Object, e As System.EventArgs) Handles dtpDate2.LostFocus
        Try
            If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value

            InsertCbo()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub


End Class

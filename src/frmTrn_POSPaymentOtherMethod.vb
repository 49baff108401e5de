' Collects one non-cash payment (an EDC card payment, a voucher, or a member credit/deposit)
' toward a charge amount and hands it to frmTrn_POSPayment as a one-row DataSet.
' SetFormOtherPayment must be called first: it stores the charge ceiling and member ID, which the
' checks and lookups depend on. The three option buttons each show their own panel and load that
' method's data (EDC terminals, or member name, plafond and balance). btnOK_Click checks the
' inputs for the checked method, builds the row and closes the form only when Grid_Add accepts it.
' For EDC, btnConnect_Click sends the total to the terminal and Timer1 polls for the reply, which
' fills the card fields and submits automatically.
Option Explicit On

Public Class frmTrn_POSPaymentOtherMethod

    ''' <summary>
    ''' Charge amount passed in by SetFormOtherPayment; the upper limit for EDC and member amounts
    ''' and the reference for voucher overflow.
    ''' </summary>
    Private m_dblAmount As Double
    ''' <summary>
    ''' Member's current balance and credit limit, both loaded by GetMemberInfo; the credit branch
    ''' of btnOK_Click rejects any amount that would push the balance above the plafond.
    ''' </summary>
    Private m_dblBalance As Double
    Private m_dblPlafond As Double
    Private m_strMemberID As String
    ''' <summary>
    ''' Set by the connection probe in CboEDC_SelectedValueChanged; it gates btnConnect and decides
    ''' whether cancelling must disconnect the terminal.
    ''' </summary>
    Private m_edcActive As Boolean = False

    ''' <summary>
    ''' Returns False before touching the form when the amount is zero or negative, so the caller
    ''' can skip showing it. Otherwise it opens in EDC mode by calling the click handler directly,
    ''' which loads the terminal list, then pre-fills the EDC and member amounts with the full
    ''' charge and a zero extra-charge rate.
    ''' </summary>
    Public Function SetFormOtherPayment(ByVal pi_dblAmount As Double, ByVal pi_strMemberID As String) As Boolean

        Try
            m_dblAmount = pi_dblAmount
            If m_dblAmount <= 0 Then
                Return False
            End If
            m_strMemberID = pi_strMemberID

            rboEDC_Click(rboEDC, Nothing)
            txtAmount.Text = CStr(m_dblAmount)
            txtMemberAmount.Text = CStr(m_dblAmount)
            txtExtraChargeRate.Text = CStr(0)

            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Binds the EDC terminal combo to the first table returned by GET_EDC. DisplayMember and
    ''' ValueMember are set before DataSource so the binding uses EDCName and EDCId straight away;
    ''' assigning DataSource can also raise SelectedValueChanged, which runs the terminal probe.
    ''' </summary>
    Private Sub InsertCbo()
        Dim objMaster As New clsMaster
        Dim Ds As DataSet

        Try
            Ds = objMaster.GET_EDC("", "", "", "", True)
            CboEDC.DisplayMember = "EDCName"
            CboEDC.ValueMember = "EDCId"
            CboEDC.DataSource = Ds.Tables(0)

            objMaster = Nothing
            Ds = Nothing
        Catch ex As Exception
            objMaster = Nothing
            Ds = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the card type from the first six digits of the card number, with any dashes removed
    ''' first, so "1234-5678-9012-3456" queries "123456". The type box is cleared at the start and
    ''' stays empty when the number is blank or no row matches. Any exception is swallowed and
    ''' returns False.
    ''' </summary>
    Private Function GetCardType()
        Dim objMaster As New clsMaster
        Dim Ds As DataSet
        Dim Dt As DataTable

        txtCardType.Text = ""

        If Trim(maskCardNo.Text) = "" Then
            Return False
        End If

        Try
            Ds = objMaster.GET_CARDTYPE("", Strings.Left(Replace(Trim(maskCardNo.Text), "-", ""), 6), "", "")

            Dt = Ds.Tables(0)
            If Dt.Rows.Count > 0 Then
                txtCardType.Text = Trim(CStr(Dt.Rows(0)("CardType")))
            End If
            Dt = Nothing

            Return True
        Catch ex As Exception

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Shows only the EDC panel and reloads the terminal list each time, so every switch back to
    ''' EDC rebinds the combo and probes the selected terminal again.
    ''' </summary>
    Private Sub rboEDC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rboEDC.Click
        Try
            pnlVoucher.Visible = False
            pnlVoucher.Enabled = False
            pnlCredit.Visible = False
            pnlCredit.Enabled = False
            pnlEDC.Visible = True
            pnlEDC.Enabled = True

            InsertCbo()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Shows only the voucher panel; voucher data is fetched later, when the voucher number loses
    ''' focus.
    ''' </summary>
    Private Sub rboVoucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rboVoucher.Click
        Try
            pnlEDC.Visible = False
            pnlEDC.Enabled = False
            pnlCredit.Visible = False
            pnlCredit.Enabled = False
            pnlVoucher.Visible = True
            pnlVoucher.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Shows only the member panel and reloads the member's name, plafond and balance, so the
    ''' credit check in btnOK_Click uses the values current at the time of switching.
    ''' </summary>
    Private Sub rboCredit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rboCredit.Click
        Try
            pnlEDC.Visible = False
            pnlEDC.Enabled = False
            pnlVoucher.Visible = False
            pnlVoucher.Enabled = False
            pnlCredit.Visible = True
            pnlCredit.Enabled = True

            GetMemberInfo()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the voucher panel at the EDC panel's position, so the panels take turns in the same
    ''' place.
    ''' </summary>
    Private Sub frmTrn_POSPaymentEDC_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        pnlVoucher.Location = New Point(pnlEDC.Left, pnlEDC.Top)
    End Sub

    ''' <summary>
    ''' Recomputes the extra charge as a percentage of the typed amount and writes both the charge
    ''' and the total to the labels, rounded to whole numbers. Example: amount 100,000 at rate 3
    ''' gives 3,000 extra and a total of 103,000. btnOK_Click later parses these labels back, so the
    ''' stored values are the rounded figures shown.
    ''' </summary>
    Private Sub InsertAmount()
        Dim dblAmount As Double
        Dim dblExtraRateAmount As Double = 0
        Dim dblTot As Double = 0

        Try
            dblAmount = CDbl(txtAmount.Text)
            dblExtraRateAmount = (dblAmount * CDbl(txtExtraChargeRate.Text)) / 100
            lblCapExtraRateAmount.Text = Format((dblExtraRateAmount), "#,##0")
            dblTot = dblAmount + dblExtraRateAmount
            lblCapTotal.Text = Format((dblTot), "#,##0")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    ''' <summary>
    ''' Every branch builds the same eleven-column, one-row table, so Grid_Add receives one layout
    ''' whatever the method. Failed checks return early and keep the form open; a conversion error
    ''' on non-numeric text is caught by the outer handler.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim Ds As New DataSet
        Dim Dt As DataTable

        Try

            If rboEDC.Checked Then
                ' A terminal must be selected; the amount cannot exceed the charge, and the total,
                ' including the extra charge, must be above zero.
                If CboEDC.SelectedIndex < 0 Then
                    MsgBox("EDC not found", MsgBoxStyle.Information, "EDC Payment")
                    txtAmount.Focus()
                    Return
                End If

                If CDbl(txtAmount.Text) > m_dblAmount Then
                    MsgBox("Amount must not be higher than Charge Amount", MsgBoxStyle.Information, "EDC Payment")
                    txtAmount.Focus()
                    Return
                End If
                If CDbl(lblCapTotal.Text) <= 0 Then
                    MsgBox("Amount must higher than 0", MsgBoxStyle.Information, "EDC Payment")
                    txtAmount.Focus()
                    Return
                End If

                ' The card number counts as empty only when it equals exactly this
                ' spaces-and-dashes text.
                If maskCardNo.Text = "    -    -    -" Then
                    MsgBox("Card No is Empty", MsgBoxStyle.Information, "EDC Payment")
                    maskCardNo.Focus()
                    Return
                End If

                Ds.Tables.Add(CStr(0))
                Dt = Ds.Tables(0)
                Dt.Columns.Add("Method", GetType(String))
                Dt.Columns.Add("RefNo", GetType(String))
                Dt.Columns.Add("EDCId", GetType(String))
                Dt.Columns.Add("EDCName", GetType(String))
                Dt.Columns.Add("CardNo", GetType(String))
                Dt.Columns.Add("CardType", GetType(String))
                Dt.Columns.Add("VerifyNo", GetType(String))
                Dt.Columns.Add("Amount", GetType(Double))
                Dt.Columns.Add("ExraChargeRate", GetType(Double))
                Dt.Columns.Add("ExraChargeAmt", GetType(Double))
                Dt.Columns.Add("TotalAmount", GetType(Double))
                Dt.Rows.Add()

                Dt.Rows(0)("Method") = "EDC"
                Dt.Rows(0)("RefNo") = ""
                ' Stores the combo's bound EDCId together with its display name.
                Dt.Rows(0)("EDCId") = CboEDC.SelectedValue
                Dt.Rows(0)("EDCName") = Trim(CboEDC.Text)
                Dt.Rows(0)("CardNo") = Trim(maskCardNo.Text)
                Dt.Rows(0)("CardType") = Trim(txtCardType.Text)
                Dt.Rows(0)("VerifyNo") = Trim(txtVerifyNo.Text)
                Dt.Rows(0)("Amount") = CDbl(txtAmount.Text)
                Dt.Rows(0)("ExraChargeRate") = CDbl(txtExtraChargeRate.Text)
                Dt.Rows(0)("ExraChargeAmt") = CDbl(lblCapExtraRateAmount.Text)
                Dt.Rows(0)("TotalAmount") = CDbl(lblCapTotal.Text)
                Dt = Nothing
            ElseIf rboVoucher.Checked Then
                ' A voucher is accepted only when GetVoucherData left a positive amount. Empty or
                ' non-numeric text fails CDbl and goes to the outer error handler.
                If CDbl(txtVoucherAmount.Text) <= 0 Then
                    MsgBox("Invalid voucher", MsgBoxStyle.Information, "Voucher Payment")
                    txtVoucherAmount.Focus()
                    Return
                End If

                Ds.Tables.Add(CStr(0))
                Dt = Ds.Tables(0)
                Dt.Columns.Add("Method", GetType(String))
                Dt.Columns.Add("RefNo", GetType(String))
                Dt.Columns.Add("EDCId", GetType(String))
                Dt.Columns.Add("EDCName", GetType(String))
                Dt.Columns.Add("CardNo", GetType(String))
                Dt.Columns.Add("CardType", GetType(String))
                Dt.Columns.Add("VerifyNo", GetType(String))
                Dt.Columns.Add("Amount", GetType(Double))
                Dt.Columns.Add("ExraChargeRate", GetType(Double))
                Dt.Columns.Add("ExraChargeAmt", GetType(Double))
                Dt.Columns.Add("TotalAmount", GetType(Double))
                Dt.Rows.Add()

                Dt.Rows(0)("Method") = "VOUCHER"
                Dt.Rows(0)("RefNo") = Trim(txtVoucherNo.Text)
                Dt.Rows(0)("EDCId") = ""
                Dt.Rows(0)("EDCName") = ""
                Dt.Rows(0)("CardNo") = ""
                Dt.Rows(0)("CardType") = Trim(txtVoucherType.Text)
                Dt.Rows(0)("VerifyNo") = ""
                Dt.Rows(0)("Amount") = CDbl(txtVoucherAmount.Text)
                Dt.Rows(0)("ExraChargeRate") = 0
                ' A voucher worth more than the charge records the excess as the extra-charge
                ' amount, while the total keeps the full voucher value. Example: voucher 150,000
                ' against a charge of 100,000 records 50,000 extra and a total of 150,000.
                If CDbl(txtVoucherAmount.Text) > m_dblAmount Then
                    Dt.Rows(0)("ExraChargeAmt") = CDbl(txtVoucherAmount.Text) - m_dblAmount
                Else
                    Dt.Rows(0)("ExraChargeAmt") = 0
                End If
                Dt.Rows(0)("TotalAmount") = CDbl(txtVoucherAmount.Text)
                Dt = Nothing


            ElseIf rboCredit.Checked Then

                ' Two limits apply: the amount cannot exceed the charge, and balance plus amount
                ' cannot exceed the plafond. Example: plafond 1,000,000 and balance 900,000 reject
                ' an amount of 150,000, because the sum is 1,050,000.
                If CDbl(txtMemberAmount.Text) > m_dblAmount Then
                    MsgBox("Amount must not be higher than Charge Amount", MsgBoxStyle.Information, "Member Credit/Deposit")
                    txtMemberAmount.Focus()
                    Return
                End If
                If CDbl(txtMemberAmount.Text) + m_dblBalance > m_dblPlafond Then
                    MsgBox("Amount + Balance must not be higher than Plafond", MsgBoxStyle.Information, "Member Credit/Deposit")
                    txtMemberAmount.Focus()
                    Return
                End If


                Ds.Tables.Add(CStr(0))
                Dt = Ds.Tables(0)
                Dt.Columns.Add("Method", GetType(String))
                Dt.Columns.Add("RefNo", GetType(String))
                Dt.Columns.Add("EDCId", GetType(String))
                Dt.Columns.Add("EDCName", GetType(String))
                Dt.Columns.Add("CardNo", GetType(String))
                Dt.Columns.Add("CardType", GetType(String))
                Dt.Columns.Add("VerifyNo", GetType(String))
                Dt.Columns.Add("Amount", GetType(Double))
                Dt.Columns.Add("ExraChargeRate", GetType(Double))
                Dt.Columns.Add("ExraChargeAmt", GetType(Double))
                Dt.Columns.Add("TotalAmount", GetType(Double))
                Dt.Rows.Add()

                Dt.Rows(0)("Method") = "MEMBER"
                Dt.Rows(0)("RefNo") = m_strMemberID
                Dt.Rows(0)("EDCId") = ""
                Dt.Rows(0)("EDCName") = ""
                Dt.Rows(0)("CardNo") = ""
                Dt.Rows(0)("CardType") = ""
                Dt.Rows(0)("VerifyNo") = ""
                Dt.Rows(0)("Amount") = CDbl(txtMemberAmount.Text)
                Dt.Rows(0)("ExraChargeRate") = 0
                Dt.Rows(0)("ExraChargeAmt") = 0
                Dt.Rows(0)("TotalAmount") = CDbl(txtMemberAmount.Text)
                Dt = Nothing

            End If

            ' The form closes through the cancel path only when Grid_Add returns True; otherwise
            ' it stays open with the inputs intact.
            If frmTrn_POSPayment.Grid_Add(Ds) = True Then
                btnCancel_Click(btnCancel, Nothing)
            End If

        Catch ex As Exception
            Ds = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    ''' <summary>
    ''' Releases the EDC terminal only when the last probe found it reachable, then closes and
    ''' disposes the form. The OK path also ends here.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If m_edcActive Then
            edc_Disconnect(CboEDC.SelectedValue.ToString)
        End If
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The Enter handlers below move focus along the EDC entry order: option button, terminal, card
    ''' number, verify number, amount, rate, OK.
    ''' </summary>
    Private Sub rboEDC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rboEDC.KeyPress
        If Asc(e.KeyChar) = 13 Then
            CboEDC.Focus()
        End If
    End Sub

    Private Sub maskCardNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles maskCardNo.KeyPress
        If Asc(e.KeyChar) = 13 Then
            txtVerifyNo.Focus()
        End If
    End Sub

    Private Sub txtVerifyNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVerifyNo.KeyPress
        If Asc(e.KeyChar) = 13 Then
            txtAmount.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Keys other than Enter go through pc_InputNumeric, and its result decides whether the key is
    ''' blocked.
    ''' </summary>
    Private Sub txtAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmount.KeyPress
        If Asc(e.KeyChar) = 13 Then
            txtExtraChargeRate.Focus()
        Else
            e.Handled = pc_InputNumeric(e.KeyChar, False, False)
        End If
    End Sub

    ''' <summary>
    ''' Normalises the amount to whole-number thousands format (non-numeric text becomes 0) and
    ''' refreshes the extra-charge and total labels.
    ''' </summary>
    Private Sub txtAmount_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAmount.LostFocus
        Dim dblTemp As Double

        If IsNumeric(txtAmount.Text) Then dblTemp = CDbl(txtAmount.Text)
        txtAmount.Text = Format((dblTemp), "#,##0")
        InsertAmount()

    End Sub

    Private Sub txtExtraChargeRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtExtraChargeRate.KeyPress
        If Asc(e.KeyChar) = 13 Then
            btnOK.Focus()
        Else
            e.Handled = pc_InputNumeric(e.KeyChar, True, False)
        End If
    End Sub

    ''' <summary>
    ''' Formats the rate as a whole number, so the rate InsertAmount uses is the rounded value
    ''' shown, not the fractional value typed.
    ''' </summary>
    Private Sub txtExtraChargeRate_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExtraChargeRate.LostFocus
        Dim dblTemp As Double

        If IsNumeric(txtExtraChargeRate.Text) Then dblTemp = CDbl(txtExtraChargeRate.Text)
        txtExtraChargeRate.Text = Format((dblTemp), "#,##0")
        InsertAmount()

    End Sub

    ''' <summary>
    ''' Reformats the amount on every change, so typing 12345 shows "12,345", and then moves the
    ''' caret to the end so typing continues after the reformatted text.
    ''' </summary>
    Private Sub txtAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.TextChanged
        Dim dblTemp As Double
        If IsNumeric(txtAmount.Text) Then dblTemp = CDbl(txtAmount.Text)
        txtAmount.Text = Format((dblTemp), "#,##0")
        txtAmount.Select(txtAmount.Text.Length, 0)
    End Sub

    ''' <summary>
    ''' Switches the mask to return digits only for the card-type lookup, then restores the literal
    ''' dashes that the empty-card check in btnOK_Click compares against.
    ''' </summary>
    Private Sub maskCardNo_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles maskCardNo.LostFocus
        maskCardNo.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals
        GetCardType()
        maskCardNo.TextMaskFormat = MaskFormat.IncludeLiterals
    End Sub


#Region "Payment Voucher"

    ''' <summary>
    ''' Enter moves focus through the voucher fields, from voucher number to type, member and
    ''' amount, then on to the EDC amount box.
    ''' </summary>
    Private Sub txtVoucherNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherNo.KeyPress
        If Asc(e.KeyChar) = 13 Then
            txtVoucherType.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Looks up the voucher as soon as the number is left, so the type and amount are filled before
    ''' OK is pressed.
    ''' </summary>
    Private Sub txtVoucherNo_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVoucherNo.LostFocus
        GetVoucherData(m_dblAmount)
    End Sub

    Private Sub txtVoucherType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherType.KeyPress
        If Asc(e.KeyChar) = 13 Then
            txtVoucherMember.Focus()
        End If
    End Sub

    Private Sub txtVoucherMember_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherMember.KeyPress
        If Asc(e.KeyChar) = 13 Then
            txtVoucherAmount.Focus()
        End If
    End Sub


    Private Sub txtVoucherAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherAmount.KeyPress
        If Asc(e.KeyChar) = 13 Then
            txtAmount.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Clears the voucher fields, then queries the voucher service and fills them from the first
    ''' item whose number matches and whose MultiProduct flag is "1". The inner Try swallows service
    ''' and parsing errors silently, so a failed call looks like "not found": the fields stay empty
    ''' and OK will reject the voucher.
    ''' </summary>
    Private Function GetVoucherData(ByVal pi_dblAmount As Double)
        Dim objMaster As New clsMaster
        Dim objService As ServiceVMS.ServiceSoapClient
        Dim Ds As DataSet

        txtVoucherNo.Text = Trim(txtVoucherNo.Text)
        txtVoucherType.Text = ""
        txtVoucherMember.Text = ""
        txtVoucherAmount.Text = ""

        If txtVoucherNo.Text = "" Then
            Return False
        End If

        Try
            Try
                objService = New ServiceVMS.ServiceSoapClient
                Dim result As ServiceVMS.VoucherDataList = objService.getVoucherData(vms_Username, vms_Password, txtVoucherNo.Text, "", "", "")
                If result.Status = "1" And result.items.Count > 0 Then
                    For Each voucher As ServiceVMS.VoucherData In result.items
                        If voucher.VoucherNo = txtVoucherNo.Text And voucher.MultiProduct = "1" Then
                            ' A non-empty transaction date marks a voucher as already used. Expiry
                            ' is compared against the server clock, not the local one.
                            If voucher.TransactionDate <> "" Then
                                MsgBox("Voucher is already used!", MsgBoxStyle.Information, "Voucher Payment")
                                txtVoucherNo.Focus()
                                Return False
                            End If
                            If CDate(voucher.VoucherExpDate) < pc_GetServerDateTime() Then
                                MsgBox("Voucher is expired!", MsgBoxStyle.Information, "Voucher Payment")
                                txtVoucherNo.Focus()
                                Return False
                            End If

                            Dim dblNominal As Double
                            txtVoucherType.Text = Trim("PTPR")
                            txtVoucherMember.Text = Trim(CStr(pc_FixNull("", "")))
                            dblNominal = Double.Parse(voucher.VoucherNominal)
                            ' A nominal of -1 makes the voucher cover exactly the charge passed
                            ' in; any other nominal is used as is.
                            If dblNominal = -1 Then
                                txtVoucherAmount.Text = Format(pi_dblAmount, "#,##0")
                            Else
                                txtVoucherAmount.Text = Format(dblNominal, "#,##0")
                            End If
                            Return True
                        End If
                    Next
                End If
            Catch ex As Exception

            End Try

            objMaster = Nothing
            Ds = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            objMaster = Nothing
            Ds = Nothing
        End Try

        Return False
    End Function

#End Region

#Region "Payment Member"

    ''' <summary>
    ''' Reads the member's name and plafond, then the balance for the current branch. The balance is
    ''' reset to 0 first, so a member with no balance row is checked as having nothing outstanding.
    ''' An unknown member gives a message, and the stored plafond and balance keep whatever values
    ''' they had before.
    ''' </summary>
    Private Function GetMemberInfo()
        Dim objMaster As New clsMaster
        Dim Ds As DataSet
        Dim Dt As DataTable

        Try
            Ds = objMaster.GET_MEMBER(m_strMemberID, "", "", "", "", "", "", "")
            Dt = Ds.Tables(0)
            If Dt.Rows.Count > 0 Then
                txtMemberName.Text = Trim(CStr(pc_FixNull(Dt.Rows(0)("MemberName"), "")))
                m_dblPlafond = CDbl(Dt.Rows(0)("Plafond"))
                txtMemberPlafond.Text = Format((m_dblPlafond), "#,##0")

                m_dblBalance = 0
                Ds = objMaster.GET_MEMBERBALANCE(G_strBranchID, m_strMemberID)
                Dt = Ds.Tables(0)
                If Dt.Rows.Count > 0 Then
                    m_dblBalance = CDbl(pc_FixNull(Dt.Rows(0)("Amount"), 0))
                    txtMemberBalance.Text = Format((m_dblBalance), "#,##0")
                End If
                Dt = Nothing

                txtMemberAmount.Focus()
            Else
                MsgBox("Member not found", MsgBoxStyle.Information, "Member Credit/Deposit")
                txtMemberName.Focus()
            End If
            Dt = Nothing

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

#End Region

#Region "Handle EDC"

    ''' <summary>
    ''' Probes the chosen terminal by connecting and disconnecting at once; the result enables
    ''' btnConnect and decides whether cancelling must disconnect.
    ''' </summary>
    Private Sub CboEDC_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboEDC.SelectedValueChanged
        m_edcActive = edc_Connect(CboEDC.SelectedValue.ToString)
        If m_edcActive Then
            edc_Disconnect(CboEDC.SelectedValue.ToString)
        End If
        btnConnect.Enabled = m_edcActive
    End Sub

    ''' <summary>
    ''' Enter on the terminal starts the terminal payment when the probe succeeded; otherwise it
    ''' skips to manual card entry.
    ''' </summary>
    Private Sub CboEDC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboEDC.KeyPress
        If Asc(e.KeyChar) = 13 Then
            If btnConnect.Enabled Then
                btnConnect_Click(btnConnect, Nothing)
            Else
                maskCardNo.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Locks the amount, terminal choice and both buttons while the terminal handles the payment,
    ''' so nothing can change or close the form until Timer1 sees a reply. If sending fails, the
    ''' controls are unlocked and the cashier is sent to manual card entry.
    ''' </summary>
    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        If m_edcActive Then
            CboEDC.Enabled = False
            txtAmount.Enabled = False
            btnOK.Enabled = False
            btnCancel.Enabled = False

            ' The card holder pays the extra charge too, so the terminal is charged the same total
            ' that the payment row records.
            InsertAmount()
            If edc_Payment(CboEDC.SelectedValue.ToString, CDbl(lblCapTotal.Text), "") Then
                Timer1.Enabled = True
            Else
                MsgBox("Error connecting to EDC, please input data manually!", MsgBoxStyle.Information, "EDC Payment")
                CboEDC.Enabled = True
                txtAmount.Enabled = True
                btnOK.Enabled = True
                btnCancel.Enabled = True
                maskCardNo.Focus()
                edc_Disconnect(CboEDC.SelectedValue.ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Polls the terminal on each tick until edc_PaymentResponse reports a reply, reading the card
    ''' number, verify number and remarks from these variables. A reply with a verify number fills
    ''' the card fields, reruns the card-type lookup and total, and submits through btnOK_Click. A
    ''' reply without one unlocks the form and shows the terminal's remarks or a reconnect message,
    ''' and the cashier must retry.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Dim pi_cardNumber As String = ""
        Dim pi_verifyNumber As String = ""
        Dim pi_remarks As String = ""

        If edc_PaymentResponse(CboEDC.SelectedValue.ToString, pi_cardNumber, pi_verifyNumber, pi_remarks) Then
            Timer1.Enabled = False
            CboEDC.Enabled = True
            txtAmount.Enabled = True
            btnOK.Enabled = True
            btnCancel.Enabled = True

            If Trim(pi_verifyNumber) <> "" Then
                maskCardNo.Text = (pi_cardNumber)
                maskCardNo_LostFocus(maskCardNo, Nothing)
                txtVerifyNo.Text = pi_verifyNumber
                GetCardType()
                InsertAmount()
                btnOK_Click(btnOK, Nothing)
            Else
                If pi_remarks <> "" Then
                    MsgBox(pi_remarks, MsgBoxStyle.Information, "EDC Payment")
                Else
                    MsgBox("Connecting to EDC failed, please reconnect!", MsgBoxStyle.Information, "EDC Payment")
                    maskCardNo.Focus()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same normalisation as leaving the amount box: reformats the amount and recomputes the extra
    ''' charge and total.
    ''' </summary>
    Private Sub lblCapTotal_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCapTotal.LostFocus
        Dim dblTemp As Double

        If IsNumeric(txtAmount.Text) Then dblTemp = CDbl(txtAmount.Text)
        txtAmount.Text = Format((dblTemp), "#,##0")
        InsertAmount()
    End Sub


#End Region

End Class

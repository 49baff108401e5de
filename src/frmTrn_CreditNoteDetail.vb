''' <summary>
''' A dialog that creates, edits or shows one credit note tied to a customer and one of that
''' customer's sales invoices. The caller runs SetFormDetail with a mode and an optional note number
''' before showing the form; edit and view modes then load the stored record through InsertData. Key
''' and lost-focus handlers chain a customer lookup into an invoice lookup, which fills txtCustName,
''' txtSlsInvDate and m_dblSlsInvAmount. IsValid uses that invoice total as the upper bound for the
''' amount. Saving runs IsValid, then SaveData, which fills one row shaped by the T_CN template and
''' inserts or updates it; the form is then disposed and the credit note list on frmTrn_CreditNote
''' is refreshed.
''' </summary>
Public Class frmTrn_CreditNoteDetail
    ''' <summary>
    ''' Chooses the add, edit or view behaviour in SetFormDetail, SaveData and btnCancel_Click.
    ''' </summary>
    Private m_FormMode As FormModeEnum
    ''' <summary>
    ''' Key of the note to load; it is also the saved number in edit mode. It is empty in add mode,
    ''' so InsertData returns at once.
    ''' </summary>
    Private m_strCNNo As String
    Private m_strFormName As String
    ''' <summary>
    ''' Total of the last invoice found. It is reset to 0 whenever a lookup clears it, so any amount
    ''' above 0 fails IsValid until an invoice is found again.
    ''' </summary>
    Private m_dblSlsInvAmount As Double

    ''' <summary>
    ''' pi_FormMode is cast without a range check, and any value other than Edit or View keeps the
    ''' add-new layout. If any step throws, the error is shown and the function returns False.
    ''' </summary>
    Public Function SetFormDetail(ByVal pi_FormMode As Integer, Optional ByVal pi_strCNNo As String = "", Optional ByVal pi_strFormName As String = "") As Boolean
        Try
            Me.m_FormMode = CType(pi_FormMode, FormModeEnum)
            m_strCNNo = pi_strCNNo
            m_strFormName = pi_strFormName
            m_dblSlsInvAmount = 0

            lblMode.Text = "FORM MODE ADD NEW DATA"
            ' Blanks every field in all modes first, so edit and view start from the same defaults
            ' before InsertData overwrites them.
            InsertBlank()
            chkPosted.Enabled = False

            'change form based on form mode
            Select Case Me.m_FormMode
                Case FormModeEnum.Enum_Edit 'Edit / Update Data
                    ' The Posted box can be ticked only when pc_IsUserValid returns True for the
                    ' approve process on this form name.
                    If pc_IsUserValid(G_strUserID, Me.m_strFormName, ProcessEnum.Enum_Approve, False) Then
                        chkPosted.Enabled = True
                    End If
                    lblMode.Text = "FORM MODE EDIT DATA"
                    lblCust.Text = "Customer"
                    ' Customer and invoice are locked once the note exists. Because these boxes
                    ' are disabled, their lost-focus lookups cannot refresh the invoice total, so
                    ' InsertData reads it itself.
                    txtCustID.Enabled = False
                    lblSlsIvNo.Text = "Sls Invoice No"
                    txtSlsInvNo.Enabled = False
                    Me.InsertData()
                Case FormModeEnum.Enum_View 'View Data / Read Only
                    lblMode.Text = "FORM MODE VIEW DATA"
                    ' Disabling the panel makes every data control read-only, and Save is both
                    ' disabled and hidden.
                    pnlData.Enabled = False
                    btnSave.Enabled = False
                    btnSave.Visible = False
                    Me.InsertData()
            End Select

            ' Esc triggers btnCancel, so it goes through the same exit prompt as clicking Cancel.
            Me.CancelButton = Me.btnCancel

            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Private Sub InsertBlank()
        Try
            chkPosted.Checked = False
            ' Placeholder only; add mode builds the real number in SaveData.
            txtCNNo.Text = "<< AUTO NUMBER >>"
            txtCustID.Text = ""
            txtCustName.Text = ""
            txtSlsInvNo.Text = ""
            txtSlsInvDate.Text = ""
            txtAmount.Text = Format(0, "#,##0")
            ' The default date comes from the server clock, not from this machine.
            dtpCNDate.Value = pc_GetServerDateTime()
            lblEntry.Text = ""
            lblUpdate.Text = ""

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub InsertData()
        Dim DS_cn01, DS_sinv01 As DataSet
        Dim DT_cn01 As DataTable
        Dim clsTrn As New clsTransaction
        Dim strSlsInvNo As String
        Try
            ' Add mode has no number, so there is nothing to load.
            If (m_strCNNo = "") Then Return
            strSlsInvNo = ""

            DS_cn01 = clsTrn.GET_CN1("", "", m_strCNNo, "", "", "")
            DT_cn01 = DS_cn01.Tables(0)
            If DT_cn01.Rows.Count > 0 Then
                ' Only a stored value of 1 shows as posted; any other value shows unchecked.
                chkPosted.Checked = IIf(DT_cn01.Rows(0)("StsPosted") = 1, True, False)
                ' Appending "" turns a DBNull field into an empty string before Trim.
                txtCNNo.Text = Trim(DT_cn01.Rows(0)("CNNo") & "")
                dtpCNDate.Value = CDate(DT_cn01.Rows(0)("CNDate"))
                txtCustID.Text = Trim(DT_cn01.Rows(0)("CustomerID") & "")
                txtCustName.Text = Trim(DT_cn01.Rows(0)("CustomerName") & "")
                txtSlsInvNo.Text = Trim(DT_cn01.Rows(0)("SInvNo") & "")
                strSlsInvNo = Trim(DT_cn01.Rows(0)("SInvNo") & "")
                txtSlsInvDate.Text = Format(CDate(DT_cn01.Rows(0)("SInvDate")), "dd-MMM-yyyy")

                ' Re-reads the invoice to restore m_dblSlsInvAmount. Unlike GetSlsInvInfo, this
                ' call passes G_strBranchID and none of the trailing arguments. If no row comes
                ' back, the total stays 0, and any positive amount then fails IsValid.
                DS_sinv01 = clsTrn.GET_SINV1("", "", Trim(txtSlsInvNo.Text), Trim(txtCustID.Text), G_strBranchID, "", "", "")
                If DS_sinv01.Tables(0).Rows.Count > 0 Then
                    m_dblSlsInvAmount = CDbl(DS_sinv01.Tables(0).Rows(0)("FinalAmountSInv"))
                End If

                ' Shown with thousand separators and no decimals, e.g. 1234567.8 appears as
                ' "1,234,568".
                txtAmount.Text = Format(DT_cn01.Rows(0)("Amount"), "#,##0")
                txtRemark.Text = Trim(DT_cn01.Rows(0)("Remark"))

                ' Each audit line appears only when its stored user name is not blank.
                If Trim(pc_FixNull(DT_cn01.Rows(0)("EntryUser"), "")) <> "" Then
                    lblEntry.Text = "Entry By : " & Trim(DT_cn01.Rows(0)("EntryUser")) & _
                                    ", " & Format((DT_cn01.Rows(0)("EntryDate")), "dd-MMM-yyyy HH:mm")
                End If

                If Trim(pc_FixNull(DT_cn01.Rows(0)("UpdateUser"), "")) <> "" Then
                    lblUpdate.Text = "Update By : " & Trim(DT_cn01.Rows(0)("UpdateUser")) & _
                                    ", " & Format((DT_cn01.Rows(0)("UpdateDate")), "dd-MMM-yyyy HH:mm")
                End If
            End If

            DT_cn01 = Nothing
            clsTrn = Nothing
            DS_cn01 = Nothing
            DS_sinv01 = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsTrn = Nothing
            DS_cn01 = Nothing
            DS_sinv01 = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Opens the customer search modally. When an ID was picked, it copies the ID into txtCustID
    ''' and runs GetCustomerInfo; an empty p_strID leaves every field as it was.
    ''' </summary>
    Private Sub BrowseCustomer()
        Try
            With frmSearch_Customer
                If .SetFormSearchCustomer("") Then
                    .ShowDialog()
                    If .p_strID <> "" Then
                        txtCustID.Text = .p_strID
                        GetCustomerInfo()
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")

        End Try
    End Sub

    ''' <summary>
    ''' Clears the name, the invoice date and the invoice total before the lookup. Other code
    ''' treats a blank txtCustName as "no valid customer", so the name must only be filled on a
    ''' match; on a match with an invoice number typed, GetSlsInvInfo fills the date and total
    ''' again. Returns True when the query runs, even if no customer matched.
    ''' </summary>
    Private Function GetCustomerInfo()
        Dim clsMast As New clsMaster
        Dim DS_cust As DataSet
        Dim DT_cust As DataTable

        txtCustName.Text = "" 'reset textbox
        txtSlsInvDate.Text = ""
        m_dblSlsInvAmount = 0
        ' The fields are cleared even when the ID is blank, so erasing the ID also drops the
        ' previously shown customer and invoice details.
        If Trim(txtCustID.Text) = "" Then Return False

        Try
            DS_cust = clsMast.GET_CUSTOMER(Trim(txtCustID.Text), 1, "", "", "", "")

            DT_cust = DS_cust.Tables(0)
            If DT_cust.Rows.Count > 0 Then
                ' Replaces the typed ID with the stored one, so later lookups use the stored
                ' spelling.
                txtCustID.Text = Trim(DT_cust.Rows(0)("CustomerId"))
                txtCustName.Text = Trim(DT_cust.Rows(0)("CustomerName"))

                ' The invoice is re-checked against the newly found customer, so an invoice number
                ' kept from another customer comes back without a date.
                If Trim(txtSlsInvNo.Text) <> "" Then
                    GetSlsInvInfo()
                End If
            End If
            DT_cust = Nothing
            Return True
        Catch ex As Exception
            ' Errors are swallowed without a message; callers see only False and do not move
            ' focus.
            Return False
        End Try
    End Function

    Private Sub BrowseSlsInv()
        Try
            ' A non-blank name means the last customer lookup found a match, so the invoice search
            ' always has a real customer to filter on.
            If Trim(txtCustName.Text) = "" Then
                MsgBox("Customer must be filled", MsgBoxStyle.Information, "Insert Invoice")
                txtCustID.Focus()
                Exit Sub
            End If

            With frmSearch_SalesInvoice
                ' The search list is limited to the current customer ID.
                If .SetFormSearchSInv("", Trim(txtCustID.Text), 0) Then
                    .ShowDialog()
                    If .p_strID <> "" Then
                        txtSlsInvNo.Text = .p_strID
                        GetSlsInvInfo()
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")

        End Try
    End Sub

    Private Function GetSlsInvInfo()
        Dim clsTrn As New clsTransaction
        Dim DS_sinv As DataSet
        Dim DT_sinv As DataTable

        Try
            ' Clearing first means a failed or unmatched lookup leaves the date blank, and IsValid
            ' then refuses to save.
            txtSlsInvDate.Text = ""
            m_dblSlsInvAmount = 0

            If Trim(txtCustName.Text) = "" Then
                Return False
            End If

            If Trim(txtSlsInvNo.Text) = "" Then
                Return False
            End If

            ' Filters on both invoice number and customer, so an invoice that belongs to another
            ' customer returns no row.
            DS_sinv = clsTrn.GET_SINV1("", "", Trim(txtSlsInvNo.Text), Trim(txtCustID.Text), "", "", 0, 1)
            DT_sinv = DS_sinv.Tables(0)
            If DT_sinv.Rows.Count > 0 Then
                ' Replaces the typed number with the stored one.
                txtSlsInvNo.Text = Trim(DT_sinv.Rows(0)("SInvNo"))
                txtSlsInvDate.Text = Format(DT_sinv.Rows(0)("SInvDate"), "dd-MMM-yyyy")
                m_dblSlsInvAmount = DT_sinv.Rows(0)("FinalAmountSInv")
            End If
            DT_sinv = Nothing
            ' Returns True whenever the query ran, even with no match, so callers move focus on to
            ' the amount anyway.
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function IsValid() As Boolean
        Dim clsMast As New clsMaster
        Dim DS_user As DataSet
        Const cs_StrFormCaption = "Save CN Transaction"

        Try
            ' A blank date means the last invoice lookup did not match, because GetSlsInvInfo
            ' clears the date before each query.
            If Trim(txtSlsInvNo.Text) = "" Or Trim(txtSlsInvDate.Text) = "" Then
                MsgBox("Sales Invoice No must be filled and correct", MsgBoxStyle.Information, cs_StrFormCaption)
                txtSlsInvNo.Focus()
                Return False
            End If

            ' Example: an invoice total of 500,000 and an amount of "600,000" gives 600000 >
            ' 500000, so the save is rejected; an amount equal to the total is accepted. Text that
            ' cannot convert throws and is reported by the Catch block.
            If CDbl(txtAmount.Text) > m_dblSlsInvAmount Then
                MsgBox("Amount Higher Than Sales Invoice Amount" & vbCr & _
                        "Sales Invoice Amount : " & Format(m_dblSlsInvAmount, "#,##0"), MsgBoxStyle.Information, cs_StrFormCaption)
                txtAmount.Focus()
                Return False
            End If

            clsMast = Nothing
            DS_user = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsMast = Nothing
            DS_user = Nothing
            Return False
        End Try

        Return True
    End Function

    Private Function SaveData() As Boolean
        Dim clsTrn As New clsTransaction
        Dim DS_cn, DS_temp As DataSet
        Dim DT_cn, DT_temp As DataTable
        Dim strCNNo, strPrefix As String

        Try
            Cursor = Cursors.WaitCursor

            ' Supplies the T_CN table shape that INSERT_CN and UPDATE_CN receive.
            DS_temp = pc_GetDSTemplate("T_CN")

            'AUTO NO
            If m_FormMode = FormModeEnum.Enum_Add Then
                ' The prefix is the branch, "-CN-", then the two-digit year and month of the
                ' server date; for branch "B01" it starts "B01-CN-". pc_GetTableAutoNo appends the
                ' counter for that prefix.
                strPrefix = G_strBranchID & "-CN-" & Format(pc_GetServerDateTime(), "yyMM")
                strCNNo = strPrefix & pc_GetTableAutoNo("T_CN", "CNNo", 5, strPrefix)
            Else
                strCNNo = m_strCNNo
            End If

            ' The stored note is re-read so a note already posted is caught even if this form was
            ' opened before posting.
            DS_cn = clsTrn.GET_CN1("", "", strCNNo, "", "", "")

            DT_cn = DS_cn.Tables(0)
            If DT_cn.Rows.Count > 0 Then
                ' Once the note is stored as posted, every save is refused, even one that unticks
                ' Posted.
                If DT_cn.Rows(0)("StsPosted") = 1 Then
                    ' The cursor is restored here because the early return skips the reset at the
                    ' end.
                    Cursor = Cursors.Default
                    MsgBox("Cannot save, document is already posted!", MsgBoxStyle.Critical, "ERROR")
                    Return False
                End If
            End If

            DT_cn = Nothing

            '======PARAMETERS=========================================================================
            With DS_temp.Tables(0)
                ' The template gets a single new row, so the fields are written at index 0.
                .Rows.Add()
                .Rows(0)("CNNo") = strCNNo
                .Rows(0)("CNDate") = dtpCNDate.Value
                .Rows(0)("CustomerID") = Trim(txtCustID.Text)
                .Rows(0)("CustomerName") = Trim(txtCustName.Text)
                .Rows(0)("SInvNo") = Trim(txtSlsInvNo.Text)
                ' Parses the dd-MMM-yyyy text written by the invoice lookup.
                .Rows(0)("SInvDate") = CDate(txtSlsInvDate.Text)
                .Rows(0)("Amount") = CDbl(txtAmount.Text)
                .Rows(0)("Remark") = Trim(txtRemark.Text)
                .Rows(0)("StsPosted") = IIf(Me.chkPosted.Checked, 1, 0)
                ' Entry, update and posted audit fields all get the current user and server time
                ' in both add and edit mode.
                .Rows(0)("EntryUser") = G_strUserID
                .Rows(0)("EntryDate") = pc_GetServerDateTime()
                .Rows(0)("UpdateUser") = G_strUserID
                .Rows(0)("UpdateDate") = pc_GetServerDateTime()
                .Rows(0)("PostedUser") = G_strUserID
                .Rows(0)("PostedDate") = pc_GetServerDateTime()

            End With
            '=========================================================================================

            Select Case Me.m_FormMode
                Case FormModeEnum.Enum_Add
                    SaveData = clsTrn.INSERT_CN(DS_temp)

                Case FormModeEnum.Enum_Edit
                    SaveData = clsTrn.UPDATE_CN(DS_temp)
                ' View mode leaves the result at False.
                Case Else

            End Select

            clsTrn = Nothing
            DS_temp = Nothing

            Cursor = Cursors.Default

            Return SaveData

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsTrn = Nothing
            DS_temp = Nothing
            Cursor = Cursors.Default
            Return False
        End Try
    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            'savedata
            If IsValid() Then
                If SaveData() Then
                    MsgBox("Save Success", MsgBoxStyle.Information)
                    ' The form is disposed before the list on frmTrn_CreditNote is refreshed.
                    Me.Dispose()
                    frmTrn_CreditNote.InsertGrid()
                Else
                    MsgBox("Save Fail", MsgBoxStyle.Information)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            ' View mode has nothing to lose, so it closes without asking.
            If m_FormMode = FormModeEnum.Enum_View Then
                Me.Dispose()
            Else
                If MsgBox("Are you sure to exit without save? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exit Transaction") = MsgBoxResult.Yes Then
                    Me.Dispose()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtCustID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCustID.KeyDown
        Try
            ' F1 opens the customer search, and focus moves to the invoice box only when a
            ' customer was found.
            If e.KeyCode = Keys.F1 Then
                BrowseCustomer()

                If Trim(txtCustName.Text) <> "" Then
                    txtSlsInvNo.Focus()
                End If
                ' After the modal search, the main form and then this form are raised so the
                ' dialog stays on top.
                MainForm.BringToFront()
                Me.BringToFront()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtCustID_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCustID.KeyPress
        Try
            ' Enter looks up a typed ID, or opens the search when the box is blank. A lookup with
            ' no match still returns True, so focus moves on, and BrowseSlsInv later asks for a
            ' customer.
            If Asc(e.KeyChar) = 13 Then 'enter
                If Trim(txtCustID.Text) <> "" Then
                    If GetCustomerInfo() Then
                        txtSlsInvNo.Focus()
                    End If
                Else
                    BrowseCustomer()
                    If Trim(txtCustName.Text) <> "" Then
                        txtSlsInvNo.Focus()
                    End If
                    MainForm.BringToFront()
                    Me.BringToFront()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtCustID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustID.LostFocus
        Try
            ' Runs on every exit from the box, so the customer name, invoice date and invoice
            ' total are cleared and filled again each time.
            GetCustomerInfo()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSlsInvNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSlsInvNo.KeyDown
        Try
            ' F1 opens the invoice search, and focus moves to the amount only when an invoice date
            ' was filled.
            If e.KeyCode = Keys.F1 Then
                BrowseSlsInv()

                If Trim(txtSlsInvDate.Text) <> "" Then
                    txtAmount.Focus()
                End If
                MainForm.BringToFront()
                Me.BringToFront()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSlsInvNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSlsInvNo.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then 'enter
                ' Enter looks up a typed number, or opens the search when the box is blank.
                If Trim(txtSlsInvNo.Text) <> "" Then
                    If GetSlsInvInfo() Then
                        txtAmount.Focus()
                    End If
                Else
                    BrowseSlsInv()

                    If Trim(txtSlsInvDate.Text) <> "" Then
                        txtAmount.Focus()
                    End If
                    MainForm.BringToFront()
                    Me.BringToFront()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSlsInvNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSlsInvNo.LostFocus
        Try
            ' Refreshes the invoice date and total each time focus leaves, keeping IsValid's
            ' checks tied to the number as it now reads.
            GetSlsInvInfo()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpCNDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpCNDate.KeyPress
        Try
            ' Enter moves through the fields in the order date, customer, invoice, amount, remark
            ' and Save.
            If Asc(e.KeyChar) = 13 Then 'enter
                txtCustID.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmount.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then 'enter
                txtRemark.Focus()
            Else
                ' pc_InputNumeric decides whether the key is swallowed; Enter is handled before
                ' it, so it never reaches this filter.
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtAmount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.LostFocus
        Dim dblTmp As Double
        Try
            ' Text that is not numeric becomes 0, e.g. "abc" turns into "0", while "1500.6" turns
            ' into "1,501" through the rounding of "#,##0".
            If IsNumeric(txtAmount.Text) Then
                dblTmp = CDbl(txtAmount.Text)
            End If

            txtAmount.Text = Format(dblTmp, "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtRemark_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemark.KeyPress
        Try
            ' Enter moves to Save instead of starting a new line.
            If Asc(e.KeyChar) = 13 Then 'enter
                btnSave.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
End Class

''' <summary>
''' Edits one debit note that reduces a supplier's purchase invoice, in add, edit or view mode. The
''' caller must call SetFormDetail first: it resets the controls, enables them by mode and, for edit
''' or view, loads the stored note by its number. Supplier and invoice lookups fill the supplier
''' name, the invoice date and m_dblPurInvAmount, the ceiling the note amount may not exceed.
''' Lookups run from Enter, from F1 browse dialogs or from leaving the box. Save runs IsValid then
''' SaveData, which refuses a note already posted in the database, inserts or updates one T_DN row,
''' then closes this form and reloads the list form's grid.
''' </summary>
Public Class frmTrn_DebitNoteDetail

    Private m_FormMode As FormModeEnum
    Private m_strDNNo, m_strFormName As String
    ''' <summary>
    ''' Ceiling for the note amount, taken from the invoice's FinalAmountPInv. Each lookup resets it
    ''' to 0 before it searches, so with no invoice found any amount above 0 fails IsValid.
    ''' </summary>
    Private m_dblPurInvAmount As Double

    ''' <summary>
    ''' Returns True once the form is set up, or False after showing the error. pi_strRcvNo is the
    ''' debit note number to load. Add mode has no case below, so it keeps the blank fields from
    ''' InsertBlank.
    ''' </summary>
    Public Function SetFormDetail(ByVal pi_FormMode As Integer, Optional ByVal pi_strRcvNo As String = "", Optional ByVal pi_strFormName As String = "") As Boolean
        Try
            m_FormMode = pi_FormMode
            m_strDNNo = pi_strRcvNo
            m_strFormName = pi_strFormName
            m_dblPurInvAmount = 0

            lblMode.Text = "FORM MODE ADD NEW DATA"

            ' Runs in every mode before InsertData, so a field with no stored value still starts
            ' from its blank state.
            InsertBlank()
            ' The posted box stays locked unless edit mode is active and pc_IsUserValid grants
            ' this user approval on this form.
            chkPosted.Enabled = False
            Select Case m_FormMode
                Case FormModeEnum.Enum_Edit

                    If pc_IsUserValid(G_strUserID, m_strFormName, ProcessEnum.Enum_Approve, False) = True Then
                        chkPosted.Enabled = True
                    End If
                    lblMode.Text = "FORM MODE EDIT DATA"
                    lblSupp.Text = "Supplier"
                    ' Supplier and invoice are fixed once a note exists, so edit mode locks both
                    ' boxes.
                    txtSuppID.Enabled = False
                    lblPurIvNo.Text = "Pur Invoice No"
                    txtPurInvNo.Enabled = False

                    InsertData()
                Case FormModeEnum.Enum_View
                    lblMode.Text = "FORM MODE VIEW DATA"
                    ' View mode disables the whole data panel and hides Save. btnCancel_Click then
                    ' closes without asking.
                    pnlData.Enabled = False
                    btnSave.Enabled = False
                    btnSave.Visible = False
                    InsertData()
            End Select

            ' Esc now triggers btnCancel, which asks before leaving unless the form is in view
            ' mode.
            Me.CancelButton = btnCancel

            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Private Sub InsertBlank()
        Try
            chkPosted.Checked = False
            ' Placeholder only. SaveData builds the real number for a new note.
            txtDNNo.Text = "<< AUTO NUMBER >>"
            txtSuppID.Text = ""
            txtSuppName.Text = ""
            txtPurInvNo.Text = ""
            txtPurInvDate.Text = ""
            txtAmount.Text = Format(0, "#,##0")

            ' The date is taken from the server clock, not the local machine.
            dtpDNDate.Value = pc_GetServerDateTime()
            lblEntry.Text = ""
            lblUpdate.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub InsertData()
        Dim cTran As New clsTransaction
        Dim dsData, dsPInv As DataSet
        Dim dtData As DataTable
        Dim strDocManual As String
        Try
            ' An empty number loads nothing, so the blank fields from InsertBlank remain.
            If m_strDNNo = "" Then Exit Sub
            strDocManual = ""
            ' The same lookup by note number that SaveData uses for its posted check. Only the
            ' first returned row is read.
            dsData = cTran.GET_DN1("", "", m_strDNNo, "", "", "")
            dtData = dsData.Tables(0)

            If dtData.Rows.Count > 0 Then
                ' A StsPosted of 1 ticks the box. Any other value leaves it clear.
                chkPosted.Checked = IIf(dtData.Rows(0).Item("StsPosted") = 1, True, False)
                ' Appending "" turns a database null into an empty string before Trim.
                txtDNNo.Text = Trim(dtData.Rows(0).Item("DNNo") & "")
                dtpDNDate.Value = dtData.Rows(0).Item("DNDate")
                txtSuppID.Text = Trim(dtData.Rows(0).Item("SupplierID") & "")
                txtSuppName.Text = Trim(dtData.Rows(0).Item("SupplierName") & "")
                txtPurInvNo.Text = Trim(dtData.Rows(0).Item("PInvNo") & "")
                strDocManual = Trim(dtData.Rows(0).Item("PInvNo") & "")
                txtPurInvDate.Text = Format(CDate(dtData.Rows(0).Item("PInvDate")), "dd-MMM-yyyy")

                ' Reloads the invoice total for this supplier and branch so IsValid has a ceiling
                ' in edit mode. If no row comes back, the ceiling stays 0 from SetFormDetail.
                dsPInv = cTran.GET_PINV1("", "", Trim(txtPurInvNo.Text), Trim(txtSuppID.Text), G_strBranchID, "", "", "")
                If dsPInv.Tables(0).Rows.Count > 0 Then
                    m_dblPurInvAmount = dsPInv.Tables(0).Rows(0).Item("FinalAmountPInv")
                End If

                txtAmount.Text = Format(dtData.Rows(0).Item("Amount"), "#,##0")
                txtRemark.Text = Trim(dtData.Rows(0).Item("Remark") & "")

                ' The audit labels are filled only when a user name is stored. pc_FixNull supplies
                ' "" in place of null.
                If Trim(pc_FixNull(dtData.Rows(0).Item("EntryUser"), "")) <> "" Then
                    lblEntry.Text = "Entry By : " & Trim(dtData.Rows(0).Item("EntryUser")) & ", " & Format(dtData.Rows(0).Item("EntryDate"), "dd-MMM-yyyy HH:mm")
                End If
                If Trim(pc_FixNull(dtData.Rows(0).Item("UpdateUser"), "")) <> "" Then
                    lblUpdate.Text = "Update By : " & Trim(dtData.Rows(0).Item("UpdateUser")) & ", " & Format(dtData.Rows(0).Item("UpdateDate"), "dd-MMM-yyyy HH:mm")
                End If
            End If

            dtData = Nothing
            cTran = Nothing
            dsData = Nothing
            dsPInv = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            cTran = Nothing
            dsData = Nothing
            dsPInv = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Opens the supplier search modally. An empty p_strID means nothing was picked, and the ID box
    ''' is left as it was. Otherwise GetSupplierInfo fills the name and re-checks any typed invoice.
    ''' </summary>
    Private Sub BrowseSupplier()
        Try
            With frmSearch_Supplier
                If .SetFormSearchSupplier() = True Then
                    .ShowDialog()
                    If .p_strID <> "" Then
                        txtSuppID.Text = .p_strID
                        GetSupplierInfo()
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Clears the name, the invoice date and the ceiling first, so an unknown or empty ID leaves
    ''' them empty and IsValid rejects the note. Other steps treat an empty name as "no supplier".
    ''' Returns True even when no supplier row matches.
    ''' </summary>
    Private Function GetSupplierInfo()
        Dim cMast As New clsMaster
        Dim rsData As DataSet
        Dim dtData As DataTable

        txtSuppName.Text = ""
        txtPurInvDate.Text = ""
        m_dblPurInvAmount = 0

        If Trim(txtSuppID.Text) = "" Then
            Return False
        End If
        Try
            ' The first returned row's ID replaces the typed text, so the box shows the stored
            ' form of the ID.
            rsData = cMast.GET_SUPPLIER(Trim(txtSuppID.Text), 1, "", "", "", "", False)
            dtData = rsData.Tables(0)
            If dtData.Rows.Count > 0 Then
                txtSuppID.Text = Trim(dtData.Rows(0).Item("SupplierId"))
                txtSuppName.Text = Trim(dtData.Rows(0).Item("SupplierName"))

                ' A typed invoice number is looked up again for the new supplier, so the date and
                ' ceiling belong to that supplier's invoice.
                If Trim(txtPurInvNo.Text) <> "" Then
                    GetPurInvInfo()
                End If
            End If
            dtData = Nothing
            Return True
        Catch ex As Exception
            ' A failed query returns False without a message. The name, date and ceiling stay
            ' cleared.
            Return False
        End Try
    End Function

    Private Sub BrowsePurInv()
        Try
            ' A filled supplier name is the sign that a supplier lookup succeeded. The invoice
            ' search below is then limited to that supplier's ID.
            If Trim(txtSuppName.Text) = "" Then
                MsgBox("Supplier must be filled", MsgBoxStyle.Information, "Insert GR")
                txtSuppID.Focus()
                Exit Sub
            End If
            With frmSearch_PurchInvoice
                If .SetFormSearchPInv("", Trim(txtSuppID.Text), 0) = True Then
                    .ShowDialog()
                    If .p_strID <> "" Then
                        txtPurInvNo.Text = .p_strID

                        GetPurInvInfo()
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Clears the date and ceiling, then returns False when the supplier name or invoice number is
    ''' empty. It returns True whenever the query runs, even with no match. In that case the date
    ''' stays empty and IsValid rejects the note.
    ''' </summary>
    Private Function GetPurInvInfo()
        Dim cTran As New clsTransaction
        Dim dsData As DataSet
        Dim dtData As DataTable
        Try
            txtPurInvDate.Text = ""
            m_dblPurInvAmount = 0
            If Trim(txtSuppName.Text) = "" Then
                Return False
            End If
            If Trim(txtPurInvNo.Text) = "" Then
                Return False
            End If

            ' Finds the invoice by number and supplier ID together, so an invoice of another
            ' supplier gives no row.
            dsData = cTran.GET_PINV1("", "", Trim(txtPurInvNo.Text), Trim(txtSuppID.Text), "", "", 0, 1)
            dtData = dsData.Tables(0)

            If dtData.Rows.Count > 0 Then
                ' The stored invoice number replaces the typed text.
                txtPurInvNo.Text = Trim(dtData.Rows(0).Item("PInvNo"))
                txtPurInvDate.Text = Format(dtData.Rows(0).Item("PInvDate"), "dd-MMM-yyyy")
                m_dblPurInvAmount = dtData.Rows(0).Item("FinalAmountPInv")
            End If
            dtData = Nothing

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Only a successful invoice lookup fills the date, so an empty date means the invoice was not
    ''' found. Example: with a ceiling of 1,000,000, an amount of "1,200,000" fails and the message
    ''' shows 1,000,000. An amount equal to the ceiling passes.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim cMast As New clsMaster
        Dim dsData As DataSet
        Dim strCaption As String
        Try
            strCaption = "Save DN Transaction"
            If Trim(txtPurInvNo.Text) = "" Or Trim(txtPurInvDate.Text) = "" Then
                MsgBox("Purchase Invoice No must be filled and correct", MsgBoxStyle.Information, strCaption)
                txtPurInvNo.Focus()
                Return False
            End If
            ' CDbl reads the thousands separators that txtAmount_LostFocus adds. Text it cannot
            ' read throws, and the Catch shows the error and returns False.
            If CDbl(txtAmount.Text) > m_dblPurInvAmount Then
                MsgBox("Amount Higher Than Purchase Invoice Amount" & Chr(13) & "Purchase Invoice Amount : " & Format(m_dblPurInvAmount, "#,##0"), MsgBoxStyle.Information, strCaption)
                txtAmount.Focus()
                Return False
            End If
            cMast = Nothing
            dsData = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            cMast = Nothing
            dsData = Nothing
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Returns the result of INSERT_DN or UPDATE_DN. It returns False when the note is already
    ''' posted or when any step throws.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim cTran As New clsTransaction
        Dim rsTemplate, rsCek As DataSet
        Dim dtTemplate, dtCek As DataTable
        Dim strDNHeader, strDNNumber As String
        Try
            Me.Cursor = Cursors.WaitCursor

            rsTemplate = pc_GetDSTemplate("T_DN")

            If m_FormMode = FormModeEnum.Enum_Add Then
                ' The header is the branch ID, then "-DN-", then the server's two-digit year and
                ' month.
                strDNHeader = G_strBranchID & "-DN-" & Format(pc_GetServerDateTime(), "yyMM")
                ' The value pc_GetTableAutoNo returns for this header, with 5 as its length
                ' argument, is appended to make the full number.
                strDNNumber = strDNHeader & pc_GetTableAutoNo("T_DN", "DNNo", 5, strDNHeader)
            Else
                strDNNumber = m_strDNNo
            End If

            ' Posted status is re-read from the database rather than the form, so a note posted
            ' since the form loaded is still refused. A new number normally finds no row here.
            rsCek = cTran.GET_DN1("", "", strDNNumber, "", "", "")
            dtCek = rsCek.Tables(0)
            If dtCek.Rows.Count > 0 Then
                If dtCek.Rows(0).Item("StsPosted") = 1 Then
                    Me.Cursor = Cursors.Default
                    MsgBox("Cannot save, document is already posted!", MsgBoxStyle.Critical, "ERROR")
                    Return False
                End If
            End If
            dtCek = Nothing

            dtTemplate = rsTemplate.Tables(0)
            ' One row is added and filled at index 0. INSERT_DN or UPDATE_DN receive the whole
            ' dataset.
            dtTemplate.Rows.Add()
            dtTemplate.Rows(0).Item("DNNo") = strDNNumber
            dtTemplate.Rows(0).Item("DNDate") = dtpDNDate.Value
            dtTemplate.Rows(0).Item("SupplierID") = Trim(txtSuppID.Text)
            dtTemplate.Rows(0).Item("SupplierName") = Trim(txtSuppName.Text)
            dtTemplate.Rows(0).Item("PInvNo") = Trim(txtPurInvNo.Text)
            ' The date text was written by GetPurInvInfo or InsertData as dd-MMM-yyyy, and CDate
            ' reads it back.
            dtTemplate.Rows(0).Item("PInvDate") = CDate(txtPurInvDate.Text)
            dtTemplate.Rows(0).Item("Amount") = CDbl(txtAmount.Text)
            dtTemplate.Rows(0).Item("Remark") = Trim(txtRemark.Text)
            ' Stored as 1 or 0, the same values the posted checks compare against.
            dtTemplate.Rows(0).Item("StsPosted") = IIf(chkPosted.Checked, 1, 0)

            ' The entry, update and posted fields all get the current user and server time on each
            ' save. Each field makes its own call to pc_GetServerDateTime.
            dtTemplate.Rows(0).Item("EntryUser") = G_strUserID
            dtTemplate.Rows(0).Item("EntryDate") = pc_GetServerDateTime()
            dtTemplate.Rows(0).Item("UpdateUser") = G_strUserID
            dtTemplate.Rows(0).Item("UpdateDate") = pc_GetServerDateTime()
            dtTemplate.Rows(0).Item("PostedUser") = G_strUserID
            dtTemplate.Rows(0).Item("PostedDate") = pc_GetServerDateTime()

            ' Only the local reference is dropped. The filled row stays inside rsTemplate.
            dtTemplate = Nothing


            ' View mode never reaches here because Save is hidden. With no matching case, SaveData
            ' keeps its default of False.
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    SaveData = cTran.INSERT_DN(rsTemplate)
                Case FormModeEnum.Enum_Edit

                    SaveData = cTran.UPDATE_DN(rsTemplate)
            End Select


            cTran = Nothing
            rsTemplate = Nothing
            Me.Cursor = Cursors.Default
            Return SaveData
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            cTran = Nothing
            rsTemplate = Nothing
            Me.Cursor = Cursors.Default
            Return False
        End Try
    End Function
    ''' <summary>
    ''' The form is disposed before the list form's InsertGrid reloads its grid. A refusal inside
    ''' SaveData shows its own message and is then followed by "Save Fail".
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If IsValid() = True Then
                If SaveData() = True Then
                    MsgBox("Save Success", MsgBoxStyle.Information)
                    Me.Dispose()

                    frmTrn_DebitNote.InsertGrid()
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
            ' Nothing can be changed in view mode, so the form closes without asking.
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

    Private Sub txtSuppID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSuppID.KeyDown
        Try
            ' F1 opens the supplier browse. Focus moves on only if a supplier name was filled.
            If e.KeyCode = Keys.F1 Then
                BrowseSupplier()
                If Trim(txtSuppName.Text) <> "" Then
                    txtPurInvNo.Focus()
                End If

                ' Bringing the main form and then this form to the front keeps this form on top
                ' after the search dialog closes.
                MainForm.BringToFront()
                Me.BringToFront()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSuppID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSuppID.KeyPress
        Try
            ' Enter with an ID typed looks it up directly. Enter on an empty box opens the browse
            ' dialog.
            If Asc(e.KeyChar) = 13 Then
                If Trim(txtSuppID.Text) <> "" Then
                    If GetSupplierInfo() = True Then
                        txtPurInvNo.Focus()
                    End If
                Else
                    BrowseSupplier()
                    If Trim(txtSuppName.Text) <> "" Then
                        txtPurInvNo.Focus()
                    End If

                    MainForm.BringToFront()
                    Me.BringToFront()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSuppID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSuppID.LostFocus
        Try
            ' Leaving the box repeats the lookup, so an ID typed without Enter still fills the
            ' name. The lookup also runs again after Enter moves focus away.
            GetSupplierInfo()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtPurInvNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPurInvNo.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                BrowsePurInv()
                ' A filled invoice date is the sign that the chosen invoice was found.
                If Trim(txtPurInvDate.Text) <> "" Then
                    txtAmount.Focus()
                End If

                MainForm.BringToFront()
                Me.BringToFront()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtPurInvNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPurInvNo.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                ' Enter with a number typed looks it up directly. Enter on an empty box opens the
                ' invoice browse, which first requires a supplier.
                If Trim(txtPurInvNo.Text) <> "" Then
                    If GetPurInvInfo() = True Then
                        txtAmount.Focus()
                    End If
                Else
                    BrowsePurInv()
                    If Trim(txtPurInvDate.Text) <> "" Then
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

    Private Sub txtPurInvNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPurInvNo.LostFocus
        Try
            ' Leaving the box repeats the invoice lookup, so the date and ceiling match whatever
            ' number is left there.
            GetPurInvInfo()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDNDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDNDate.KeyPress
        Try
            ' Enter moves through the fields in order: date, supplier, invoice, amount, remark,
            ' then Save.
            If Asc(e.KeyChar) = 13 Then
                txtSuppID.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmount.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                txtRemark.Focus()
            Else
                ' The key is dropped when pc_InputNumeric returns True, because e.Handled then
                ' stops it reaching the box.
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtAmount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.LostFocus
        Try
            Dim dblAmount As Double
            ' Text that is not numeric becomes 0, because dblAmount starts at 0. "2500" becomes
            ' "2,500". The saved amount is whatever this leaves in the box.
            If IsNumeric(txtAmount.Text) Then
                dblAmount = CDbl(txtAmount.Text)
            End If
            txtAmount.Text = Format(dblAmount, "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtRemark_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemark.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                ' Enter only moves focus to Save. It does not click it.
                btnSave.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
End Class

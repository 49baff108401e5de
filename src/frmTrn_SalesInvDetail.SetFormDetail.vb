' Prepares the sales invoice detail form for adding, editing or viewing one invoice. SetFormDetail
' records the mode, invoice number and form name, then always calls InsertBlank to reset the
' controls and build the empty DO and sales-return item tables. After that, Edit and View modes
' call InsertData, so whatever it fills in replaces the blank defaults. Any exception during setup
' is shown in a message box and reported to the caller as False.
Partial Public Class frmTrn_SalesInvDetail
    Inherits System.Windows.Forms.Form

    Public Function SetFormDetail(ByVal pi_FormMode As Integer, Optional ByVal pi_strSInvNo As String = "", Optional ByVal pi_strFormName As String = "") As Boolean
        Try
            m_FormMode = pi_FormMode
            m_strSInvNo = pi_strSInvNo
            m_strFormName = pi_strFormName

            chkTaxInclude.Visible = False

            ' The add-mode label and blank state stay as they are for any mode value other than
            ' Edit or View.
            lblMode.Text = "FORM MODE ADD NEW DATA"
            InsertBlank()

            chkPosted.Enabled = False
            txtTaxRate.Enabled = False
            Select Case m_FormMode
                Case FormModeEnum.Enum_Edit
                    ' Posting can only be ticked in edit mode, and only when pc_IsUserValid grants
                    ' the current user the approve process on this form name.
                    If pc_IsUserValid(G_strUserID, m_strFormName, ProcessEnum.Enum_Approve, False) Then chkPosted.Enabled = True
                    lblMode.Text = "FORM MODE EDIT DATA"
                    lblCust.Text = "Customer"
                    txtCustID.Enabled = False
                    lblBranch.Text = "Branch"
                    txtBranchID.Enabled = False
                    ' InsertData runs after InsertBlank, so the controls are reset and the item
                    ' tables exist before data is loaded.
                    InsertData()
                Case FormModeEnum.Enum_View
                    lblMode.Text = "FORM MODE VIEW DATA"
                    lblCust.Text = "Customer"
                    lblBranch.Text = "Branch"
                    ' View mode is read-only: the panels are disabled, and the editing buttons are
                    ' disabled as well as hidden.
                    pnlData.Enabled = False
                    pnlAmount.Enabled = False
                    txtRemark.Enabled = False
                    txtDONo.Enabled = False
                    txtSlsRetNo.Enabled = False
                    chkTaxInclude.Enabled = False
                    btnAddDO.Enabled = False
                    btnAddSRet.Enabled = False
                    btnDeleteDO.Enabled = False
                    btnDeleteSRet.Enabled = False
                    btnEdit.Enabled = False
                    btnSave.Enabled = False

                    btnAddDO.Visible = False
                    btnAddSRet.Visible = False
                    btnDeleteDO.Visible = False
                    btnDeleteSRet.Visible = False
                    btnEdit.Visible = False
                    btnSave.Visible = False
                    chkTaxInclude.Visible = False

                    InsertData()
            End Select

            ' Pressing Escape on the form clicks btnCancel.
            Me.CancelButton = btnCancel
            Return True
        Catch ex As Exception
            ' Returning False tells the caller that setup failed, after the user has seen the
            ' message.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Errors are passed on to the caller, so SetFormDetail shows them and returns False.
    ''' </summary>
    Private Sub InsertBlank()
        Try
            chkPosted.Checked = False
            txtSInvNo.Text = "<< AUTO NUMBER >>"
            txtCustID.Text = ""
            txtCustName.Text = ""
            txtBranchID.Text = ""
            txtBranchName.Text = ""

            txtRemark.Text = ""
            ' Both dates come from the server clock rather than the local machine.
            dtpSInvDate.Value = pc_GetServerDateTime()
            dtpDueDate.Value = pc_GetServerDateTime()
            txtDONo.Text = ""

            dg1.Rows.Clear()
            dg2.Rows.Clear()

            txtDeliveryFee.Text = Format(0, "#,##0")
            lblEntry.Text = ""
            lblUpdate.Text = ""
            ' Tables(0) below refers to the first table in the set, so this table is expected to
            ' be the only one.
            dsDataItemDO.Tables.Add(0)
            With dsDataItemDO.Tables(0)
                .Columns.Add("DONo", GetType(String))
                .Columns.Add("ItemID", GetType(String))
                .Columns.Add("ItemName", GetType(String))
                .Columns.Add("Qty", GetType(Double))
                .Columns.Add("UOM", GetType(String))
                .Columns.Add("Price", GetType(Double))
                .Columns.Add("DiscRate1", GetType(Double))
                .Columns.Add("DiscRate2", GetType(Double))
                .Columns.Add("DiscAmount", GetType(Double))
                .Columns.Add("TotalAmount", GetType(Double))
            End With

            ' Sales-return items carry a single DiscRate column, whereas DO items carry DiscRate1
            ' and DiscRate2.
            dsDataItemSRet.Tables.Add(0)
            With dsDataItemSRet.Tables(0)
                .Columns.Add("SRetNo", GetType(String))
                .Columns.Add("ItemID", GetType(String))
                .Columns.Add("ItemName", GetType(String))
                .Columns.Add("Qty", GetType(Double))
                .Columns.Add("UOM", GetType(String))
                .Columns.Add("Price", GetType(Double))
                .Columns.Add("DiscRate", GetType(Double))
                .Columns.Add("DiscAmount", GetType(Double))
                .Columns.Add("TotalAmount", GetType(Double))
            End With

        Catch ex As Exception
            Throw
        End Try
    End Sub
End Class

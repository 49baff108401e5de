' Prepares the purchase invoice detail form for one of three modes before it is shown.
' SetFormDetail stores the mode, invoice number and form name in fields, then resets every input
' through InsertBlank and loads the bank list through InsertCbo. It then branches on the mode. Add
' keeps the blank defaults. Edit and view lock or hide controls and then call InsertData, which
' therefore always runs after the blank GR and PRet item tables exist.
Partial Public Class frmTrn_PurchInvDetail
    Inherits System.Windows.Forms.Form

#Region " Method "

    Public Function SetFormDetail(ByVal pi_FormMode As Integer, Optional ByVal pi_strPInvNo As String = "", Optional ByVal pi_strFormName As String = "") As Boolean
        Try
            m_FormMode = pi_FormMode
            m_strPInvNo = pi_strPInvNo
            m_strFormName = pi_strFormName

            ' Set to the add text first and overwritten only by the edit and view branches, so any
            ' mode value outside the three cases keeps the add label and a blank form.
            lblMode.Text = "FORM MODE ADD NEW DATA"

            Call InsertBlank()

            Call InsertCbo()

            ' Posting stays locked unless the edit branch finds the user passes the approve check
            ' for this form name; add and view never enable it.
            chkPosted.Enabled = False

            Select Case m_FormMode
                Case FormModeEnum.Enum_Add

                Case FormModeEnum.Enum_Edit

                    If pc_IsUserValid(G_strUserID, m_strFormName, ProcessEnum.Enum_Approve, False) = True Then
                        chkPosted.Enabled = True
                    End If

                    lblMode.Text = "FORM MODE EDIT DATA"

                    lblSupp.Text = "Supplier"
                    ' The supplier of an existing invoice cannot be changed while editing.
                    txtSuppID.Enabled = False

                    Call InsertData()

                Case FormModeEnum.Enum_View
                    lblMode.Text = "FORM MODE VIEW DATA"

                    lblSupp.Text = "Supplier"

                    ' View mode both disables and hides the editing and action controls, so the
                    ' loaded data stays read-only.
                    pnlData.Enabled = False
                    pnlAmount.Enabled = False
                    pnlMailerAndBank.Enabled = False
                    txtRemark.Enabled = False
                    txtGRNo.Enabled = False
                    txtPurRetNo.Enabled = False
                    btnAddGR.Enabled = False
                    btnSelectMulti.Enabled = False
                    btnSelectMultiPRet.Enabled = False
                    btnAddPRet.Enabled = False
                    btnDeleteGR.Enabled = False
                    btnDeletePRet.Enabled = False
                    btnEdit.Enabled = False
                    btnEditRet.Enabled = False
                    chkTaxInclude.Enabled = False
                    btnSave.Enabled = False
                    btnAddGR.Visible = False
                    btnSelectMulti.Visible = False
                    btnSelectMultiPRet.Visible = False
                    btnAddPRet.Visible = False
                    btnDeleteGR.Visible = False
                    btnDeletePRet.Visible = False
                    btnEdit.Visible = False
                    btnEditRet.Visible = False
                    chkTaxInclude.Visible = False
                    btnSave.Visible = False

                    Call InsertData()

            End Select

            ' Makes the Escape key act as a click on btnCancel in every mode.
            CancelButton = btnCancel

            Return True
        Catch ex As Exception
            ' Setup failures are shown and reported to the caller as False, but errors inside
            ' InsertBlank and InsertCbo are caught there and do not change the return value.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Private Sub InsertBlank()
        Try
            chkPosted.Checked = False
            txtPInvNo.Text = "<< AUTO NUMBER >>"
            txtSuppID.Text = ""
            txtSuppName.Text = ""
            txtBranchID.Text = ""
            txtBranchName.Text = ""
            txtNoInvSupp.Text = ""
            txtNoInvTax.Text = ""
            txtRemark.Text = ""
            dtpPInvDate.Value = pc_GetServerDateTime()
            txtGRNo.Text = ""
            dg1.Rows.Clear()
            dg2.Rows.Clear()
            txtRefNo.Text = ""
            txtBillNo.Text = ""
            ' Format(0, "#,##0.00") yields "0.00", which gives both charge fields the same
            ' two-decimal, thousands-separated pattern.
            txtMailerCharge.Text = Format(0, "#,##0.00")
            txtBankCharge.Text = Format(0, "#,##0.00")
            lblEntry.Text = ""
            lblUpdate.Text = ""

            ' Adds a table named "0" and defines its columns. If the DataSet already holds a table
            ' with that name, Tables.Add throws and the catch below reports the error.
            dsDataItemGR.Tables.Add(CStr(0))
            With dsDataItemGR.Tables(0)
                .Columns.Add("GRNo", GetType(String))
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

            ' Same layout as the GR table, but keyed by PRetNo and with a single DiscRate column
            ' instead of DiscRate1 and DiscRate2.
            dsDataItemPRet.Tables.Add(CStr(0))
            With dsDataItemPRet.Tables(0)
                .Columns.Add("PRetNo", GetType(String))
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
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub InsertCbo()
        Dim clsM As New clsMaster
        Dim InsertTable As DataRow
        Dim Ds As DataSet
        Try
            Ds = clsM.GET_BANK("", "", "", "")
            ' A row with an empty BankID and BankName is inserted at index 0, so the combo's first
            ' entry is blank and choosing it gives an empty selected value.
            InsertTable = Ds.Tables(0).NewRow()
            InsertTable("BankID") = ""
            InsertTable("BankName") = ""

            Ds.Tables(0).Rows.InsertAt(InsertTable, 0)

            cboBank.DataSource = Ds.Tables(0)
            cboBank.DisplayMember = "BankName"
            cboBank.ValueMember = "BankID"

            clsM = Nothing
            Ds = Nothing

        Catch ex As Exception
            clsM = Nothing
            Ds = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region

End Class

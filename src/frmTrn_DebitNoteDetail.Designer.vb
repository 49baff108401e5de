<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrn_DebitNoteDetail
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlData = New System.Windows.Forms.Panel
        Me.txtRemark = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtSuppName = New System.Windows.Forms.TextBox
        Me.txtSuppID = New System.Windows.Forms.TextBox
        Me.lblSupp = New System.Windows.Forms.Label
        Me.txtPurInvDate = New System.Windows.Forms.TextBox
        Me.txtAmount = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtPurInvNo = New System.Windows.Forms.TextBox
        Me.lblPurIvNo = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtpDNDate = New System.Windows.Forms.DateTimePicker
        Me.txtDNNo = New System.Windows.Forms.TextBox
        Me.lblIDCap = New System.Windows.Forms.Label
        Me.lblMode = New System.Windows.Forms.Label
        Me.lblUpdate = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.lblEntry = New System.Windows.Forms.Label
        Me.chkPosted = New System.Windows.Forms.CheckBox
        Me.pnlData.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlData
        '
        Me.pnlData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlData.Controls.Add(Me.txtRemark)
        Me.pnlData.Controls.Add(Me.Label11)
        Me.pnlData.Controls.Add(Me.txtSuppName)
        Me.pnlData.Controls.Add(Me.txtSuppID)
        Me.pnlData.Controls.Add(Me.lblSupp)
        Me.pnlData.Controls.Add(Me.txtPurInvDate)
        Me.pnlData.Controls.Add(Me.txtAmount)
        Me.pnlData.Controls.Add(Me.Label6)
        Me.pnlData.Controls.Add(Me.Label5)
        Me.pnlData.Controls.Add(Me.txtPurInvNo)
        Me.pnlData.Controls.Add(Me.lblPurIvNo)
        Me.pnlData.Controls.Add(Me.Label1)
        Me.pnlData.Controls.Add(Me.dtpDNDate)
        Me.pnlData.Controls.Add(Me.txtDNNo)
        Me.pnlData.Controls.Add(Me.lblIDCap)
        Me.pnlData.Location = New System.Drawing.Point(3, 24)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Size = New System.Drawing.Size(486, 232)
        Me.pnlData.TabIndex = 1
        '
        'txtRemark
        '
        Me.txtRemark.BackColor = System.Drawing.Color.White
        Me.txtRemark.Location = New System.Drawing.Point(111, 164)
        Me.txtRemark.MaxLength = 2000
        Me.txtRemark.Multiline = True
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(323, 59)
        Me.txtRemark.TabIndex = 14
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(9, 167)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 13)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "Remark"
        '
        'txtSuppName
        '
        Me.txtSuppName.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtSuppName.Location = New System.Drawing.Point(200, 60)
        Me.txtSuppName.MaxLength = 100
        Me.txtSuppName.Name = "txtSuppName"
        Me.txtSuppName.ReadOnly = True
        Me.txtSuppName.Size = New System.Drawing.Size(234, 20)
        Me.txtSuppName.TabIndex = 6
        Me.txtSuppName.TabStop = False
        '
        'txtSuppID
        '
        Me.txtSuppID.Location = New System.Drawing.Point(111, 60)
        Me.txtSuppID.MaxLength = 20
        Me.txtSuppID.Name = "txtSuppID"
        Me.txtSuppID.Size = New System.Drawing.Size(86, 20)
        Me.txtSuppID.TabIndex = 5
        '
        'lblSupp
        '
        Me.lblSupp.AutoSize = True
        Me.lblSupp.Location = New System.Drawing.Point(9, 63)
        Me.lblSupp.Name = "lblSupp"
        Me.lblSupp.Size = New System.Drawing.Size(66, 13)
        Me.lblSupp.TabIndex = 4
        Me.lblSupp.Text = "Supplier [F1]"
        '
        'txtPurInvDate
        '
        Me.txtPurInvDate.BackColor = System.Drawing.Color.White
        Me.txtPurInvDate.Location = New System.Drawing.Point(111, 112)
        Me.txtPurInvDate.MaxLength = 20
        Me.txtPurInvDate.Name = "txtPurInvDate"
        Me.txtPurInvDate.ReadOnly = True
        Me.txtPurInvDate.Size = New System.Drawing.Size(132, 20)
        Me.txtPurInvDate.TabIndex = 10
        Me.txtPurInvDate.TabStop = False
        '
        'txtAmount
        '
        Me.txtAmount.BackColor = System.Drawing.Color.White
        Me.txtAmount.Location = New System.Drawing.Point(111, 138)
        Me.txtAmount.MaxLength = 20
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(132, 20)
        Me.txtAmount.TabIndex = 12
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 141)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Amount"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 115)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Pur Invoice Date"
        '
        'txtPurInvNo
        '
        Me.txtPurInvNo.BackColor = System.Drawing.Color.White
        Me.txtPurInvNo.Location = New System.Drawing.Point(111, 86)
        Me.txtPurInvNo.MaxLength = 20
        Me.txtPurInvNo.Name = "txtPurInvNo"
        Me.txtPurInvNo.Size = New System.Drawing.Size(132, 20)
        Me.txtPurInvNo.TabIndex = 8
        '
        'lblPurIvNo
        '
        Me.lblPurIvNo.AutoSize = True
        Me.lblPurIvNo.Location = New System.Drawing.Point(9, 90)
        Me.lblPurIvNo.Name = "lblPurIvNo"
        Me.lblPurIvNo.Size = New System.Drawing.Size(99, 13)
        Me.lblPurIvNo.TabIndex = 7
        Me.lblPurIvNo.Text = "Pur Invoice No [F1]"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Debit Note Date"
        '
        'dtpDNDate
        '
        Me.dtpDNDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpDNDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDNDate.Location = New System.Drawing.Point(111, 34)
        Me.dtpDNDate.Name = "dtpDNDate"
        Me.dtpDNDate.Size = New System.Drawing.Size(132, 20)
        Me.dtpDNDate.TabIndex = 3
        '
        'txtDNNo
        '
        Me.txtDNNo.BackColor = System.Drawing.Color.White
        Me.txtDNNo.Location = New System.Drawing.Point(111, 8)
        Me.txtDNNo.MaxLength = 20
        Me.txtDNNo.Name = "txtDNNo"
        Me.txtDNNo.ReadOnly = True
        Me.txtDNNo.Size = New System.Drawing.Size(132, 20)
        Me.txtDNNo.TabIndex = 1
        Me.txtDNNo.TabStop = False
        Me.txtDNNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblIDCap
        '
        Me.lblIDCap.AutoSize = True
        Me.lblIDCap.Location = New System.Drawing.Point(9, 11)
        Me.lblIDCap.Name = "lblIDCap"
        Me.lblIDCap.Size = New System.Drawing.Size(75, 13)
        Me.lblIDCap.TabIndex = 0
        Me.lblIDCap.Text = "Debit Note No"
        '
        'lblMode
        '
        Me.lblMode.AutoSize = True
        Me.lblMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMode.Location = New System.Drawing.Point(3, 3)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(64, 16)
        Me.lblMode.TabIndex = 0
        Me.lblMode.Text = "lblMode"
        '
        'lblUpdate
        '
        Me.lblUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblUpdate.AutoSize = True
        Me.lblUpdate.Location = New System.Drawing.Point(3, 287)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(57, 13)
        Me.lblUpdate.TabIndex = 3
        Me.lblUpdate.Text = "Update By"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Image = My.Resources.Resources.undo_26
        Me.btnCancel.Location = New System.Drawing.Point(400, 262)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(89, 38)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Image = My.Resources.Resources.save_26
        Me.btnSave.Location = New System.Drawing.Point(305, 262)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(89, 38)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "&Save"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'lblEntry
        '
        Me.lblEntry.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEntry.AutoSize = True
        Me.lblEntry.Location = New System.Drawing.Point(3, 268)
        Me.lblEntry.Name = "lblEntry"
        Me.lblEntry.Size = New System.Drawing.Size(46, 13)
        Me.lblEntry.TabIndex = 2
        Me.lblEntry.Text = "Entry By"
        '
        'chkPosted
        '
        Me.chkPosted.AutoSize = True
        Me.chkPosted.Location = New System.Drawing.Point(430, 4)
        Me.chkPosted.Name = "chkPosted"
        Me.chkPosted.Size = New System.Drawing.Size(59, 17)
        Me.chkPosted.TabIndex = 18
        Me.chkPosted.Text = "Posted"
        Me.chkPosted.UseVisualStyleBackColor = True
        '
        'frmTrn_DebitNoteDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(490, 307)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkPosted)
        Me.Controls.Add(Me.lblUpdate)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.lblEntry)
        Me.Controls.Add(Me.pnlData)
        Me.Controls.Add(Me.lblMode)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTrn_DebitNoteDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Debit Note Detail"
        Me.pnlData.ResumeLayout(False)
        Me.pnlData.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlData As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpDNDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtDNNo As System.Windows.Forms.TextBox
    Friend WithEvents lblIDCap As System.Windows.Forms.Label
    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents txtPurInvNo As System.Windows.Forms.TextBox
    Friend WithEvents lblPurIvNo As System.Windows.Forms.Label
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPurInvDate As System.Windows.Forms.TextBox
    Friend WithEvents txtSuppName As System.Windows.Forms.TextBox
    Friend WithEvents txtSuppID As System.Windows.Forms.TextBox
    Friend WithEvents lblSupp As System.Windows.Forms.Label
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblUpdate As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblEntry As System.Windows.Forms.Label
    Friend WithEvents chkPosted As System.Windows.Forms.CheckBox
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrn_CreditNoteDetail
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
        Me.txtCustName = New System.Windows.Forms.TextBox
        Me.txtCustID = New System.Windows.Forms.TextBox
        Me.lblCust = New System.Windows.Forms.Label
        Me.txtSlsInvDate = New System.Windows.Forms.TextBox
        Me.txtAmount = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtSlsInvNo = New System.Windows.Forms.TextBox
        Me.lblSlsIvNo = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtpCNDate = New System.Windows.Forms.DateTimePicker
        Me.txtCNNo = New System.Windows.Forms.TextBox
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
        Me.pnlData.Controls.Add(Me.txtCustName)
        Me.pnlData.Controls.Add(Me.txtCustID)
        Me.pnlData.Controls.Add(Me.lblCust)
        Me.pnlData.Controls.Add(Me.txtSlsInvDate)
        Me.pnlData.Controls.Add(Me.txtAmount)
        Me.pnlData.Controls.Add(Me.Label6)
        Me.pnlData.Controls.Add(Me.Label5)
        Me.pnlData.Controls.Add(Me.txtSlsInvNo)
        Me.pnlData.Controls.Add(Me.lblSlsIvNo)
        Me.pnlData.Controls.Add(Me.Label1)
        Me.pnlData.Controls.Add(Me.dtpCNDate)
        Me.pnlData.Controls.Add(Me.txtCNNo)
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
        'txtCustName
        '
        Me.txtCustName.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtCustName.Location = New System.Drawing.Point(200, 60)
        Me.txtCustName.MaxLength = 100
        Me.txtCustName.Name = "txtCustName"
        Me.txtCustName.ReadOnly = True
        Me.txtCustName.Size = New System.Drawing.Size(234, 20)
        Me.txtCustName.TabIndex = 6
        Me.txtCustName.TabStop = False
        '
        'txtCustID
        '
        Me.txtCustID.Location = New System.Drawing.Point(111, 60)
        Me.txtCustID.MaxLength = 20
        Me.txtCustID.Name = "txtCustID"
        Me.txtCustID.Size = New System.Drawing.Size(86, 20)
        Me.txtCustID.TabIndex = 5
        '
        'lblCust
        '
        Me.lblCust.AutoSize = True
        Me.lblCust.Location = New System.Drawing.Point(9, 63)
        Me.lblCust.Name = "lblCust"
        Me.lblCust.Size = New System.Drawing.Size(72, 13)
        Me.lblCust.TabIndex = 4
        Me.lblCust.Text = "Customer [F1]"
        '
        'txtSlsInvDate
        '
        Me.txtSlsInvDate.BackColor = System.Drawing.Color.White
        Me.txtSlsInvDate.Location = New System.Drawing.Point(111, 112)
        Me.txtSlsInvDate.MaxLength = 20
        Me.txtSlsInvDate.Name = "txtSlsInvDate"
        Me.txtSlsInvDate.ReadOnly = True
        Me.txtSlsInvDate.Size = New System.Drawing.Size(132, 20)
        Me.txtSlsInvDate.TabIndex = 10
        Me.txtSlsInvDate.TabStop = False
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
        Me.Label5.Size = New System.Drawing.Size(85, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Sls Invoice Date"
        '
        'txtSlsInvNo
        '
        Me.txtSlsInvNo.BackColor = System.Drawing.Color.White
        Me.txtSlsInvNo.Location = New System.Drawing.Point(111, 86)
        Me.txtSlsInvNo.MaxLength = 20
        Me.txtSlsInvNo.Name = "txtSlsInvNo"
        Me.txtSlsInvNo.Size = New System.Drawing.Size(132, 20)
        Me.txtSlsInvNo.TabIndex = 8
        '
        'lblSlsIvNo
        '
        Me.lblSlsIvNo.AutoSize = True
        Me.lblSlsIvNo.Location = New System.Drawing.Point(9, 90)
        Me.lblSlsIvNo.Name = "lblSlsIvNo"
        Me.lblSlsIvNo.Size = New System.Drawing.Size(97, 13)
        Me.lblSlsIvNo.TabIndex = 7
        Me.lblSlsIvNo.Text = "Sls Invoice No [F1]"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Credit Note Date"
        '
        'dtpCNDate
        '
        Me.dtpCNDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpCNDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCNDate.Location = New System.Drawing.Point(111, 34)
        Me.dtpCNDate.Name = "dtpCNDate"
        Me.dtpCNDate.Size = New System.Drawing.Size(132, 20)
        Me.dtpCNDate.TabIndex = 3
        '
        'txtCNNo
        '
        Me.txtCNNo.BackColor = System.Drawing.Color.White
        Me.txtCNNo.Location = New System.Drawing.Point(111, 8)
        Me.txtCNNo.MaxLength = 20
        Me.txtCNNo.Name = "txtCNNo"
        Me.txtCNNo.ReadOnly = True
        Me.txtCNNo.Size = New System.Drawing.Size(132, 20)
        Me.txtCNNo.TabIndex = 1
        Me.txtCNNo.TabStop = False
        Me.txtCNNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblIDCap
        '
        Me.lblIDCap.AutoSize = True
        Me.lblIDCap.Location = New System.Drawing.Point(9, 11)
        Me.lblIDCap.Name = "lblIDCap"
        Me.lblIDCap.Size = New System.Drawing.Size(77, 13)
        Me.lblIDCap.TabIndex = 0
        Me.lblIDCap.Text = "Credit Note No"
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
        Me.btnCancel.Image = Global.QuadeTo.My.Resources.Resources.undo_26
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
        Me.btnSave.Image = Global.QuadeTo.My.Resources.Resources.save_26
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
        Me.chkPosted.TabIndex = 19
        Me.chkPosted.Text = "Posted"
        Me.chkPosted.UseVisualStyleBackColor = True
        '
        'frmTrn_CreditNoteDetail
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
        Me.Name = "frmTrn_CreditNoteDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Credit Note Detail"
        Me.pnlData.ResumeLayout(False)
        Me.pnlData.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlData As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpCNDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtCNNo As System.Windows.Forms.TextBox
    Friend WithEvents lblIDCap As System.Windows.Forms.Label
    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents txtSlsInvNo As System.Windows.Forms.TextBox
    Friend WithEvents lblSlsIvNo As System.Windows.Forms.Label
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSlsInvDate As System.Windows.Forms.TextBox
    Friend WithEvents txtCustName As System.Windows.Forms.TextBox
    Friend WithEvents txtCustID As System.Windows.Forms.TextBox
    Friend WithEvents lblCust As System.Windows.Forms.Label
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblUpdate As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblEntry As System.Windows.Forms.Label
    Friend WithEvents chkPosted As System.Windows.Forms.CheckBox
End Class

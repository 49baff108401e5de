<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrn_WasteDetail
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.pnlData = New System.Windows.Forms.Panel()
        Me.lblIDCap = New System.Windows.Forms.Label()
        Me.txtWasteNo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpWasteDate = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboSloc = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtRemark = New System.Windows.Forms.TextBox()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_COGS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_SubTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnDel = New System.Windows.Forms.Button()
        Me.chkPosted = New System.Windows.Forms.CheckBox()
        Me.LabelTotal = New System.Windows.Forms.Label()
        Me.lblCapTotal = New System.Windows.Forms.Label()
        Me.lblEntry = New System.Windows.Forms.Label()
        Me.lblUpdate = New System.Windows.Forms.Label()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pnlItem = New System.Windows.Forms.Panel()
        Me.lblModeItem = New System.Windows.Forms.Label()
        Me.LabelItem1 = New System.Windows.Forms.Label()
        Me.txtItemID = New System.Windows.Forms.TextBox()
        Me.txtItemName = New System.Windows.Forms.TextBox()
        Me.LabelItem2 = New System.Windows.Forms.Label()
        Me.txtQty = New System.Windows.Forms.TextBox()
        Me.lblUOM = New System.Windows.Forms.Label()
        Me.LabelItem3 = New System.Windows.Forms.Label()
        Me.lblCapCOGS = New System.Windows.Forms.Label()
        Me.LabelItem4 = New System.Windows.Forms.Label()
        Me.lblCapAmount = New System.Windows.Forms.Label()
        Me.btnOKItem = New System.Windows.Forms.Button()
        Me.btnCancelItem = New System.Windows.Forms.Button()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMode
        '
        Me.lblMode.Location = New System.Drawing.Point(8, 6)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(830, 17)
        Me.lblMode.TabIndex = 0
        Me.lblMode.Text = "FORM MODE"
        Me.lblMode.AutoSize = False
        Me.Controls.Add(Me.lblMode)
        Me.lblMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'lblIDCap
        '
        Me.lblIDCap.Location = New System.Drawing.Point(8, 10)
        Me.lblIDCap.Name = "lblIDCap"
        Me.lblIDCap.Size = New System.Drawing.Size(90, 17)
        Me.lblIDCap.TabIndex = 1
        Me.lblIDCap.Text = "Waste No"
        Me.lblIDCap.AutoSize = False
        Me.pnlData.Controls.Add(Me.lblIDCap)
        '
        'txtWasteNo
        '
        Me.txtWasteNo.Location = New System.Drawing.Point(100, 8)
        Me.txtWasteNo.Name = "txtWasteNo"
        Me.txtWasteNo.Size = New System.Drawing.Size(180, 20)
        Me.txtWasteNo.TabIndex = 2
        Me.pnlData.Controls.Add(Me.txtWasteNo)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(300, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Waste Date"
        Me.Label1.AutoSize = False
        Me.pnlData.Controls.Add(Me.Label1)
        '
        'dtpWasteDate
        '
        Me.dtpWasteDate.Location = New System.Drawing.Point(395, 8)
        Me.dtpWasteDate.Name = "dtpWasteDate"
        Me.dtpWasteDate.Size = New System.Drawing.Size(130, 20)
        Me.dtpWasteDate.TabIndex = 4
        Me.dtpWasteDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpWasteDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.pnlData.Controls.Add(Me.dtpWasteDate)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(560, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 17)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Sloc"
        Me.Label2.AutoSize = False
        Me.pnlData.Controls.Add(Me.Label2)
        '
        'cboSloc
        '
        Me.cboSloc.Location = New System.Drawing.Point(615, 8)
        Me.cboSloc.Name = "cboSloc"
        Me.cboSloc.Size = New System.Drawing.Size(180, 20)
        Me.cboSloc.TabIndex = 6
        Me.cboSloc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pnlData.Controls.Add(Me.cboSloc)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 17)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Remark"
        Me.Label3.AutoSize = False
        Me.pnlData.Controls.Add(Me.Label3)
        '
        'txtRemark
        '
        Me.txtRemark.Location = New System.Drawing.Point(100, 36)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(695, 20)
        Me.txtRemark.TabIndex = 8
        Me.pnlData.Controls.Add(Me.txtRemark)
        '
        'pnlData
        '
        Me.pnlData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlData.Location = New System.Drawing.Point(8, 28)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Size = New System.Drawing.Size(828, 68)
        Me.pnlData.TabIndex = 1
        Me.Controls.Add(Me.pnlData)
        Me.dg1_No.HeaderText = "No"
        Me.dg1_No.Name = "dg1_No"
        Me.dg1_No.Width = 40
        Me.dg1_No.ReadOnly = True
        Me.dg1_No.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_ItemID.HeaderText = "Item ID"
        Me.dg1_ItemID.Name = "dg1_ItemID"
        Me.dg1_ItemID.Width = 110
        Me.dg1_ItemID.ReadOnly = True
        Me.dg1_ItemName.HeaderText = "Item Name"
        Me.dg1_ItemName.Name = "dg1_ItemName"
        Me.dg1_ItemName.Width = 300
        Me.dg1_ItemName.ReadOnly = True
        Me.dg1_Qty.HeaderText = "Qty"
        Me.dg1_Qty.Name = "dg1_Qty"
        Me.dg1_Qty.Width = 80
        Me.dg1_Qty.ReadOnly = True
        Me.dg1_Qty.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_UOM.HeaderText = "UOM"
        Me.dg1_UOM.Name = "dg1_UOM"
        Me.dg1_UOM.Width = 70
        Me.dg1_UOM.ReadOnly = True
        Me.dg1_COGS.HeaderText = "COGS"
        Me.dg1_COGS.Name = "dg1_COGS"
        Me.dg1_COGS.Width = 100
        Me.dg1_COGS.ReadOnly = True
        Me.dg1_COGS.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_SubTotal.HeaderText = "Sub Total"
        Me.dg1_SubTotal.Name = "dg1_SubTotal"
        Me.dg1_SubTotal.Width = 110
        Me.dg1_SubTotal.ReadOnly = True
        Me.dg1_SubTotal.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        '
        'dg1
        '
        Me.dg1.AllowUserToAddRows = False
        Me.dg1.AllowUserToDeleteRows = False
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_ItemID, Me.dg1_ItemName, Me.dg1_Qty, Me.dg1_UOM, Me.dg1_COGS, Me.dg1_SubTotal})
        Me.dg1.Location = New System.Drawing.Point(8, 100)
        Me.dg1.Name = "dg1"
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.MultiSelect = False
        Me.dg1.Size = New System.Drawing.Size(844, 340)
        Me.dg1.TabIndex = 2
        Me.Controls.Add(Me.dg1)
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(8, 450)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(80, 30)
        Me.btnAdd.TabIndex = 10
        Me.btnAdd.Text = "&Add"
        Me.btnAdd.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.btnAdd)
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(92, 450)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(80, 30)
        Me.btnEdit.TabIndex = 11
        Me.btnEdit.Text = "&Edit"
        Me.btnEdit.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.btnEdit)
        '
        'btnDel
        '
        Me.btnDel.Location = New System.Drawing.Point(176, 450)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(80, 30)
        Me.btnDel.TabIndex = 12
        Me.btnDel.Text = "&Delete"
        Me.btnDel.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.btnDel)
        '
        'chkPosted
        '
        Me.chkPosted.Location = New System.Drawing.Point(280, 455)
        Me.chkPosted.Name = "chkPosted"
        Me.chkPosted.Size = New System.Drawing.Size(80, 17)
        Me.chkPosted.TabIndex = 13
        Me.chkPosted.Text = "Posted"
        Me.chkPosted.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.chkPosted)
        '
        'LabelTotal
        '
        Me.LabelTotal.Location = New System.Drawing.Point(600, 455)
        Me.LabelTotal.Name = "LabelTotal"
        Me.LabelTotal.Size = New System.Drawing.Size(60, 17)
        Me.LabelTotal.TabIndex = 14
        Me.LabelTotal.Text = "Total"
        Me.LabelTotal.AutoSize = False
        Me.Controls.Add(Me.LabelTotal)
        '
        'lblCapTotal
        '
        Me.lblCapTotal.Location = New System.Drawing.Point(665, 453)
        Me.lblCapTotal.Name = "lblCapTotal"
        Me.lblCapTotal.Size = New System.Drawing.Size(165, 17)
        Me.lblCapTotal.TabIndex = 15
        Me.lblCapTotal.Text = "0"
        Me.lblCapTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCapTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.lblCapTotal)
        '
        'lblEntry
        '
        Me.lblEntry.Location = New System.Drawing.Point(8, 500)
        Me.lblEntry.Name = "lblEntry"
        Me.lblEntry.Size = New System.Drawing.Size(400, 17)
        Me.lblEntry.TabIndex = 16
        Me.lblEntry.Text = ""
        Me.lblEntry.AutoSize = False
        Me.Controls.Add(Me.lblEntry)
        '
        'lblUpdate
        '
        Me.lblUpdate.Location = New System.Drawing.Point(8, 520)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(400, 17)
        Me.lblUpdate.TabIndex = 17
        Me.lblUpdate.Text = ""
        Me.lblUpdate.AutoSize = False
        Me.Controls.Add(Me.lblUpdate)
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(420, 500)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(50, 20)
        Me.txtID.TabIndex = 18
        Me.txtID.Visible = False
        Me.Controls.Add(Me.txtID)
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(660, 510)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(85, 30)
        Me.btnSave.TabIndex = 19
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.btnSave)
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(750, 510)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(85, 30)
        Me.btnCancel.TabIndex = 20
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.btnCancel)
        '
        'lblModeItem
        '
        Me.lblModeItem.Location = New System.Drawing.Point(8, 6)
        Me.lblModeItem.Name = "lblModeItem"
        Me.lblModeItem.Size = New System.Drawing.Size(300, 17)
        Me.lblModeItem.TabIndex = 1
        Me.lblModeItem.Text = "Add Item"
        Me.lblModeItem.AutoSize = False
        Me.pnlItem.Controls.Add(Me.lblModeItem)
        '
        'LabelItem1
        '
        Me.LabelItem1.Location = New System.Drawing.Point(8, 34)
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Size = New System.Drawing.Size(80, 17)
        Me.LabelItem1.TabIndex = 2
        Me.LabelItem1.Text = "Item ID"
        Me.LabelItem1.AutoSize = False
        Me.pnlItem.Controls.Add(Me.LabelItem1)
        '
        'txtItemID
        '
        Me.txtItemID.Location = New System.Drawing.Point(90, 32)
        Me.txtItemID.Name = "txtItemID"
        Me.txtItemID.Size = New System.Drawing.Size(120, 20)
        Me.txtItemID.TabIndex = 3
        Me.pnlItem.Controls.Add(Me.txtItemID)
        '
        'txtItemName
        '
        Me.txtItemName.Location = New System.Drawing.Point(215, 32)
        Me.txtItemName.Name = "txtItemName"
        Me.txtItemName.Size = New System.Drawing.Size(260, 20)
        Me.txtItemName.TabIndex = 4
        Me.pnlItem.Controls.Add(Me.txtItemName)
        '
        'LabelItem2
        '
        Me.LabelItem2.Location = New System.Drawing.Point(8, 62)
        Me.LabelItem2.Name = "LabelItem2"
        Me.LabelItem2.Size = New System.Drawing.Size(80, 17)
        Me.LabelItem2.TabIndex = 5
        Me.LabelItem2.Text = "Qty"
        Me.LabelItem2.AutoSize = False
        Me.pnlItem.Controls.Add(Me.LabelItem2)
        '
        'txtQty
        '
        Me.txtQty.Location = New System.Drawing.Point(90, 60)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(80, 20)
        Me.txtQty.TabIndex = 6
        Me.txtQty.Text = "0"
        Me.pnlItem.Controls.Add(Me.txtQty)
        '
        'lblUOM
        '
        Me.lblUOM.Location = New System.Drawing.Point(175, 62)
        Me.lblUOM.Name = "lblUOM"
        Me.lblUOM.Size = New System.Drawing.Size(60, 17)
        Me.lblUOM.TabIndex = 7
        Me.lblUOM.Text = ""
        Me.lblUOM.AutoSize = False
        Me.pnlItem.Controls.Add(Me.lblUOM)
        '
        'LabelItem3
        '
        Me.LabelItem3.Location = New System.Drawing.Point(8, 90)
        Me.LabelItem3.Name = "LabelItem3"
        Me.LabelItem3.Size = New System.Drawing.Size(80, 17)
        Me.LabelItem3.TabIndex = 8
        Me.LabelItem3.Text = "COGS"
        Me.LabelItem3.AutoSize = False
        Me.pnlItem.Controls.Add(Me.LabelItem3)
        '
        'lblCapCOGS
        '
        Me.lblCapCOGS.Location = New System.Drawing.Point(90, 88)
        Me.lblCapCOGS.Name = "lblCapCOGS"
        Me.lblCapCOGS.Size = New System.Drawing.Size(100, 17)
        Me.lblCapCOGS.TabIndex = 9
        Me.lblCapCOGS.Text = "0"
        Me.lblCapCOGS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCapCOGS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlItem.Controls.Add(Me.lblCapCOGS)
        '
        'LabelItem4
        '
        Me.LabelItem4.Location = New System.Drawing.Point(200, 90)
        Me.LabelItem4.Name = "LabelItem4"
        Me.LabelItem4.Size = New System.Drawing.Size(60, 17)
        Me.LabelItem4.TabIndex = 10
        Me.LabelItem4.Text = "Amount"
        Me.LabelItem4.AutoSize = False
        Me.pnlItem.Controls.Add(Me.LabelItem4)
        '
        'lblCapAmount
        '
        Me.lblCapAmount.Location = New System.Drawing.Point(265, 88)
        Me.lblCapAmount.Name = "lblCapAmount"
        Me.lblCapAmount.Size = New System.Drawing.Size(110, 17)
        Me.lblCapAmount.TabIndex = 11
        Me.lblCapAmount.Text = "0"
        Me.lblCapAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCapAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlItem.Controls.Add(Me.lblCapAmount)
        '
        'btnOKItem
        '
        Me.btnOKItem.Location = New System.Drawing.Point(300, 150)
        Me.btnOKItem.Name = "btnOKItem"
        Me.btnOKItem.Size = New System.Drawing.Size(85, 30)
        Me.btnOKItem.TabIndex = 12
        Me.btnOKItem.Text = "&OK"
        Me.btnOKItem.UseVisualStyleBackColor = True
        Me.pnlItem.Controls.Add(Me.btnOKItem)
        '
        'btnCancelItem
        '
        Me.btnCancelItem.Location = New System.Drawing.Point(390, 150)
        Me.btnCancelItem.Name = "btnCancelItem"
        Me.btnCancelItem.Size = New System.Drawing.Size(85, 30)
        Me.btnCancelItem.TabIndex = 13
        Me.btnCancelItem.Text = "&Cancel"
        Me.btnCancelItem.UseVisualStyleBackColor = True
        Me.pnlItem.Controls.Add(Me.btnCancelItem)
        '
        'pnlItem
        '
        Me.pnlItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlItem.Location = New System.Drawing.Point(200, 160)
        Me.pnlItem.Name = "pnlItem"
        Me.pnlItem.Size = New System.Drawing.Size(490, 190)
        Me.pnlItem.Visible = False
        Me.Controls.Add(Me.pnlItem)
        Me.pnlItem.BringToFront()
        '
        'frmTrn_WasteDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(860, 560)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmTrn_WasteDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Waste Detail Transaction"
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents pnlData As System.Windows.Forms.Panel
    Friend WithEvents lblIDCap As System.Windows.Forms.Label
    Friend WithEvents txtWasteNo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpWasteDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboSloc As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents dg1_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_UOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_COGS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_SubTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents chkPosted As System.Windows.Forms.CheckBox
    Friend WithEvents LabelTotal As System.Windows.Forms.Label
    Friend WithEvents lblCapTotal As System.Windows.Forms.Label
    Friend WithEvents lblEntry As System.Windows.Forms.Label
    Friend WithEvents lblUpdate As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents pnlItem As System.Windows.Forms.Panel
    Friend WithEvents lblModeItem As System.Windows.Forms.Label
    Friend WithEvents LabelItem1 As System.Windows.Forms.Label
    Friend WithEvents txtItemID As System.Windows.Forms.TextBox
    Friend WithEvents txtItemName As System.Windows.Forms.TextBox
    Friend WithEvents LabelItem2 As System.Windows.Forms.Label
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents lblUOM As System.Windows.Forms.Label
    Friend WithEvents LabelItem3 As System.Windows.Forms.Label
    Friend WithEvents lblCapCOGS As System.Windows.Forms.Label
    Friend WithEvents LabelItem4 As System.Windows.Forms.Label
    Friend WithEvents lblCapAmount As System.Windows.Forms.Label
    Friend WithEvents btnOKItem As System.Windows.Forms.Button
    Friend WithEvents btnCancelItem As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrn_PBDetail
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
        Me.txtPBNo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpPBDate = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtToBranchID = New System.Windows.Forms.TextBox()
        Me.txtToBranchName = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtRemark = New System.Windows.Forms.TextBox()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_SOH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_AvgDay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_LeadTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_SCD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.LabelItem5 = New System.Windows.Forms.Label()
        Me.lblCapSOH = New System.Windows.Forms.Label()
        Me.LabelItem6 = New System.Windows.Forms.Label()
        Me.lblCapAvgDay = New System.Windows.Forms.Label()
        Me.LabelItem7 = New System.Windows.Forms.Label()
        Me.lblCapLeadTime = New System.Windows.Forms.Label()
        Me.LabelItem8 = New System.Windows.Forms.Label()
        Me.lblCapSCD = New System.Windows.Forms.Label()
        Me.LabelItem2 = New System.Windows.Forms.Label()
        Me.txtQty = New System.Windows.Forms.TextBox()
        Me.lblUOM = New System.Windows.Forms.Label()
        Me.btnOKItem = New System.Windows.Forms.Button()
        Me.btnCancelItem = New System.Windows.Forms.Button()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMode
        '
        Me.lblMode.Location = New System.Drawing.Point(8, 6)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(870, 17)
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
        Me.lblIDCap.Text = "Request No"
        Me.lblIDCap.AutoSize = False
        Me.pnlData.Controls.Add(Me.lblIDCap)
        '
        'txtPBNo
        '
        Me.txtPBNo.Location = New System.Drawing.Point(100, 8)
        Me.txtPBNo.Name = "txtPBNo"
        Me.txtPBNo.Size = New System.Drawing.Size(180, 20)
        Me.txtPBNo.TabIndex = 2
        Me.pnlData.Controls.Add(Me.txtPBNo)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(300, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Request Date"
        Me.Label1.AutoSize = False
        Me.pnlData.Controls.Add(Me.Label1)
        '
        'dtpPBDate
        '
        Me.dtpPBDate.Location = New System.Drawing.Point(395, 8)
        Me.dtpPBDate.Name = "dtpPBDate"
        Me.dtpPBDate.Size = New System.Drawing.Size(130, 20)
        Me.dtpPBDate.TabIndex = 4
        Me.dtpPBDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpPBDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.pnlData.Controls.Add(Me.dtpPBDate)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "To Branch"
        Me.Label3.AutoSize = False
        Me.pnlData.Controls.Add(Me.Label3)
        '
        'txtToBranchID
        '
        Me.txtToBranchID.Location = New System.Drawing.Point(100, 36)
        Me.txtToBranchID.Name = "txtToBranchID"
        Me.txtToBranchID.Size = New System.Drawing.Size(100, 20)
        Me.txtToBranchID.TabIndex = 6
        Me.pnlData.Controls.Add(Me.txtToBranchID)
        '
        'txtToBranchName
        '
        Me.txtToBranchName.Location = New System.Drawing.Point(205, 36)
        Me.txtToBranchName.Name = "txtToBranchName"
        Me.txtToBranchName.Size = New System.Drawing.Size(320, 20)
        Me.txtToBranchName.TabIndex = 7
        Me.pnlData.Controls.Add(Me.txtToBranchName)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 66)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 17)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Remark"
        Me.Label7.AutoSize = False
        Me.pnlData.Controls.Add(Me.Label7)
        '
        'txtRemark
        '
        Me.txtRemark.Location = New System.Drawing.Point(100, 64)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(725, 20)
        Me.txtRemark.TabIndex = 9
        Me.pnlData.Controls.Add(Me.txtRemark)
        '
        'pnlData
        '
        Me.pnlData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlData.Location = New System.Drawing.Point(8, 28)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Size = New System.Drawing.Size(868, 96)
        Me.pnlData.TabIndex = 1
        Me.Controls.Add(Me.pnlData)
        Me.dg1_No.HeaderText = "No"
        Me.dg1_No.Name = "dg1_No"
        Me.dg1_No.Width = 40
        Me.dg1_No.ReadOnly = True
        Me.dg1_No.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_ItemID.HeaderText = "Item ID"
        Me.dg1_ItemID.Name = "dg1_ItemID"
        Me.dg1_ItemID.Width = 100
        Me.dg1_ItemID.ReadOnly = True
        Me.dg1_ItemName.HeaderText = "Item Name"
        Me.dg1_ItemName.Name = "dg1_ItemName"
        Me.dg1_ItemName.Width = 260
        Me.dg1_ItemName.ReadOnly = True
        Me.dg1_SOH.HeaderText = "SOH"
        Me.dg1_SOH.Name = "dg1_SOH"
        Me.dg1_SOH.Width = 70
        Me.dg1_SOH.ReadOnly = True
        Me.dg1_SOH.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_AvgDay.HeaderText = "Avg/Day"
        Me.dg1_AvgDay.Name = "dg1_AvgDay"
        Me.dg1_AvgDay.Width = 70
        Me.dg1_AvgDay.ReadOnly = True
        Me.dg1_AvgDay.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_LeadTime.HeaderText = "Lead Time"
        Me.dg1_LeadTime.Name = "dg1_LeadTime"
        Me.dg1_LeadTime.Width = 70
        Me.dg1_LeadTime.ReadOnly = True
        Me.dg1_LeadTime.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_SCD.HeaderText = "SCD"
        Me.dg1_SCD.Name = "dg1_SCD"
        Me.dg1_SCD.Width = 60
        Me.dg1_SCD.ReadOnly = True
        Me.dg1_SCD.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_Qty.HeaderText = "Qty"
        Me.dg1_Qty.Name = "dg1_Qty"
        Me.dg1_Qty.Width = 80
        Me.dg1_Qty.ReadOnly = True
        Me.dg1_Qty.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_UOM.HeaderText = "UOM"
        Me.dg1_UOM.Name = "dg1_UOM"
        Me.dg1_UOM.Width = 70
        Me.dg1_UOM.ReadOnly = True
        '
        'dg1
        '
        Me.dg1.AllowUserToAddRows = False
        Me.dg1.AllowUserToDeleteRows = False
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_ItemID, Me.dg1_ItemName, Me.dg1_SOH, Me.dg1_AvgDay, Me.dg1_LeadTime, Me.dg1_SCD, Me.dg1_Qty, Me.dg1_UOM})
        Me.dg1.Location = New System.Drawing.Point(8, 100)
        Me.dg1.Name = "dg1"
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.MultiSelect = False
        Me.dg1.Size = New System.Drawing.Size(884, 340)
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
        Me.LabelTotal.Location = New System.Drawing.Point(640, 455)
        Me.LabelTotal.Name = "LabelTotal"
        Me.LabelTotal.Size = New System.Drawing.Size(60, 17)
        Me.LabelTotal.TabIndex = 14
        Me.LabelTotal.Text = "Total"
        Me.LabelTotal.AutoSize = False
        Me.Controls.Add(Me.LabelTotal)
        '
        'lblCapTotal
        '
        Me.lblCapTotal.Location = New System.Drawing.Point(705, 453)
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
        Me.btnSave.Location = New System.Drawing.Point(700, 510)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(85, 30)
        Me.btnSave.TabIndex = 19
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.btnSave)
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(790, 510)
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
        'LabelItem5
        '
        Me.LabelItem5.Location = New System.Drawing.Point(8, 62)
        Me.LabelItem5.Name = "LabelItem5"
        Me.LabelItem5.Size = New System.Drawing.Size(80, 17)
        Me.LabelItem5.TabIndex = 5
        Me.LabelItem5.Text = "SOH"
        Me.LabelItem5.AutoSize = False
        Me.pnlItem.Controls.Add(Me.LabelItem5)
        '
        'lblCapSOH
        '
        Me.lblCapSOH.Location = New System.Drawing.Point(90, 60)
        Me.lblCapSOH.Name = "lblCapSOH"
        Me.lblCapSOH.Size = New System.Drawing.Size(80, 17)
        Me.lblCapSOH.TabIndex = 6
        Me.lblCapSOH.Text = "0"
        Me.lblCapSOH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCapSOH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlItem.Controls.Add(Me.lblCapSOH)
        '
        'LabelItem6
        '
        Me.LabelItem6.Location = New System.Drawing.Point(200, 62)
        Me.LabelItem6.Name = "LabelItem6"
        Me.LabelItem6.Size = New System.Drawing.Size(60, 17)
        Me.LabelItem6.TabIndex = 7
        Me.LabelItem6.Text = "Avg/Day"
        Me.LabelItem6.AutoSize = False
        Me.pnlItem.Controls.Add(Me.LabelItem6)
        '
        'lblCapAvgDay
        '
        Me.lblCapAvgDay.Location = New System.Drawing.Point(265, 60)
        Me.lblCapAvgDay.Name = "lblCapAvgDay"
        Me.lblCapAvgDay.Size = New System.Drawing.Size(80, 17)
        Me.lblCapAvgDay.TabIndex = 8
        Me.lblCapAvgDay.Text = "0"
        Me.lblCapAvgDay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCapAvgDay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlItem.Controls.Add(Me.lblCapAvgDay)
        '
        'LabelItem7
        '
        Me.LabelItem7.Location = New System.Drawing.Point(8, 90)
        Me.LabelItem7.Name = "LabelItem7"
        Me.LabelItem7.Size = New System.Drawing.Size(80, 17)
        Me.LabelItem7.TabIndex = 9
        Me.LabelItem7.Text = "Lead Time"
        Me.LabelItem7.AutoSize = False
        Me.pnlItem.Controls.Add(Me.LabelItem7)
        '
        'lblCapLeadTime
        '
        Me.lblCapLeadTime.Location = New System.Drawing.Point(90, 88)
        Me.lblCapLeadTime.Name = "lblCapLeadTime"
        Me.lblCapLeadTime.Size = New System.Drawing.Size(80, 17)
        Me.lblCapLeadTime.TabIndex = 10
        Me.lblCapLeadTime.Text = "0"
        Me.lblCapLeadTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCapLeadTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlItem.Controls.Add(Me.lblCapLeadTime)
        '
        'LabelItem8
        '
        Me.LabelItem8.Location = New System.Drawing.Point(200, 90)
        Me.LabelItem8.Name = "LabelItem8"
        Me.LabelItem8.Size = New System.Drawing.Size(60, 17)
        Me.LabelItem8.TabIndex = 11
        Me.LabelItem8.Text = "SCD"
        Me.LabelItem8.AutoSize = False
        Me.pnlItem.Controls.Add(Me.LabelItem8)
        '
        'lblCapSCD
        '
        Me.lblCapSCD.Location = New System.Drawing.Point(265, 88)
        Me.lblCapSCD.Name = "lblCapSCD"
        Me.lblCapSCD.Size = New System.Drawing.Size(80, 17)
        Me.lblCapSCD.TabIndex = 12
        Me.lblCapSCD.Text = "0"
        Me.lblCapSCD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCapSCD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlItem.Controls.Add(Me.lblCapSCD)
        '
        'LabelItem2
        '
        Me.LabelItem2.Location = New System.Drawing.Point(8, 118)
        Me.LabelItem2.Name = "LabelItem2"
        Me.LabelItem2.Size = New System.Drawing.Size(80, 17)
        Me.LabelItem2.TabIndex = 13
        Me.LabelItem2.Text = "Qty"
        Me.LabelItem2.AutoSize = False
        Me.pnlItem.Controls.Add(Me.LabelItem2)
        '
        'txtQty
        '
        Me.txtQty.Location = New System.Drawing.Point(90, 116)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(80, 20)
        Me.txtQty.TabIndex = 14
        Me.txtQty.Text = "0"
        Me.pnlItem.Controls.Add(Me.txtQty)
        '
        'lblUOM
        '
        Me.lblUOM.Location = New System.Drawing.Point(175, 118)
        Me.lblUOM.Name = "lblUOM"
        Me.lblUOM.Size = New System.Drawing.Size(60, 17)
        Me.lblUOM.TabIndex = 15
        Me.lblUOM.Text = ""
        Me.lblUOM.AutoSize = False
        Me.pnlItem.Controls.Add(Me.lblUOM)
        '
        'btnOKItem
        '
        Me.btnOKItem.Location = New System.Drawing.Point(300, 150)
        Me.btnOKItem.Name = "btnOKItem"
        Me.btnOKItem.Size = New System.Drawing.Size(85, 30)
        Me.btnOKItem.TabIndex = 16
        Me.btnOKItem.Text = "&OK"
        Me.btnOKItem.UseVisualStyleBackColor = True
        Me.pnlItem.Controls.Add(Me.btnOKItem)
        '
        'btnCancelItem
        '
        Me.btnCancelItem.Location = New System.Drawing.Point(390, 150)
        Me.btnCancelItem.Name = "btnCancelItem"
        Me.btnCancelItem.Size = New System.Drawing.Size(85, 30)
        Me.btnCancelItem.TabIndex = 17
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
        'frmTrn_PBDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmTrn_PBDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Request Item Detail Transaction"
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents pnlData As System.Windows.Forms.Panel
    Friend WithEvents lblIDCap As System.Windows.Forms.Label
    Friend WithEvents txtPBNo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpPBDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtToBranchID As System.Windows.Forms.TextBox
    Friend WithEvents txtToBranchName As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents dg1_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_SOH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_AvgDay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_LeadTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_SCD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_UOM As System.Windows.Forms.DataGridViewTextBoxColumn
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
    Friend WithEvents LabelItem5 As System.Windows.Forms.Label
    Friend WithEvents lblCapSOH As System.Windows.Forms.Label
    Friend WithEvents LabelItem6 As System.Windows.Forms.Label
    Friend WithEvents lblCapAvgDay As System.Windows.Forms.Label
    Friend WithEvents LabelItem7 As System.Windows.Forms.Label
    Friend WithEvents lblCapLeadTime As System.Windows.Forms.Label
    Friend WithEvents LabelItem8 As System.Windows.Forms.Label
    Friend WithEvents lblCapSCD As System.Windows.Forms.Label
    Friend WithEvents LabelItem2 As System.Windows.Forms.Label
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents lblUOM As System.Windows.Forms.Label
    Friend WithEvents btnOKItem As System.Windows.Forms.Button
    Friend WithEvents btnCancelItem As System.Windows.Forms.Button
End Class

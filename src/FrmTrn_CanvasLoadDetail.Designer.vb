<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTrn_CanvasLoadDetail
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
        Me.txtCanvasLoadNo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpCanvasLoadDate = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboSloc = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDeliveryBy = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtVehicleNo = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtRemark = New System.Windows.Forms.TextBox()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_COGS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2 = New System.Windows.Forms.DataGridView()
        Me.dg2_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_BranchID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_BranchName = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.btnAddBranch = New System.Windows.Forms.Button()
        Me.btnDelBranch = New System.Windows.Forms.Button()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lblIDCap.Text = "Load No"
        Me.lblIDCap.AutoSize = False
        Me.pnlData.Controls.Add(Me.lblIDCap)
        '
        'txtCanvasLoadNo
        '
        Me.txtCanvasLoadNo.Location = New System.Drawing.Point(100, 8)
        Me.txtCanvasLoadNo.Name = "txtCanvasLoadNo"
        Me.txtCanvasLoadNo.Size = New System.Drawing.Size(180, 20)
        Me.txtCanvasLoadNo.TabIndex = 2
        Me.pnlData.Controls.Add(Me.txtCanvasLoadNo)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(300, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Load Date"
        Me.Label1.AutoSize = False
        Me.pnlData.Controls.Add(Me.Label1)
        '
        'dtpCanvasLoadDate
        '
        Me.dtpCanvasLoadDate.Location = New System.Drawing.Point(395, 8)
        Me.dtpCanvasLoadDate.Name = "dtpCanvasLoadDate"
        Me.dtpCanvasLoadDate.Size = New System.Drawing.Size(130, 20)
        Me.dtpCanvasLoadDate.TabIndex = 4
        Me.dtpCanvasLoadDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpCanvasLoadDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.pnlData.Controls.Add(Me.dtpCanvasLoadDate)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(560, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 17)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Sloc"
        Me.Label2.AutoSize = False
        Me.pnlData.Controls.Add(Me.Label2)
        '
        'cboSloc
        '
        Me.cboSloc.Location = New System.Drawing.Point(625, 8)
        Me.cboSloc.Name = "cboSloc"
        Me.cboSloc.Size = New System.Drawing.Size(200, 20)
        Me.cboSloc.TabIndex = 6
        Me.cboSloc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pnlData.Controls.Add(Me.cboSloc)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 38)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 17)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Delivery By"
        Me.Label5.AutoSize = False
        Me.pnlData.Controls.Add(Me.Label5)
        '
        'txtDeliveryBy
        '
        Me.txtDeliveryBy.Location = New System.Drawing.Point(100, 36)
        Me.txtDeliveryBy.Name = "txtDeliveryBy"
        Me.txtDeliveryBy.Size = New System.Drawing.Size(200, 20)
        Me.txtDeliveryBy.TabIndex = 8
        Me.pnlData.Controls.Add(Me.txtDeliveryBy)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(310, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 17)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Vehicle No"
        Me.Label6.AutoSize = False
        Me.pnlData.Controls.Add(Me.Label6)
        '
        'txtVehicleNo
        '
        Me.txtVehicleNo.Location = New System.Drawing.Point(395, 36)
        Me.txtVehicleNo.Name = "txtVehicleNo"
        Me.txtVehicleNo.Size = New System.Drawing.Size(130, 20)
        Me.txtVehicleNo.TabIndex = 10
        Me.pnlData.Controls.Add(Me.txtVehicleNo)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 66)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 17)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Remark"
        Me.Label7.AutoSize = False
        Me.pnlData.Controls.Add(Me.Label7)
        '
        'txtRemark
        '
        Me.txtRemark.Location = New System.Drawing.Point(100, 64)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(725, 20)
        Me.txtRemark.TabIndex = 12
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
        Me.dg1_ItemName.Width = 200
        Me.dg1_ItemName.ReadOnly = True
        Me.dg1_Qty.HeaderText = "Qty"
        Me.dg1_Qty.Name = "dg1_Qty"
        Me.dg1_Qty.Width = 60
        Me.dg1_Qty.ReadOnly = True
        Me.dg1_Qty.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_UOM.HeaderText = "UOM"
        Me.dg1_UOM.Name = "dg1_UOM"
        Me.dg1_UOM.Width = 50
        Me.dg1_UOM.ReadOnly = True
        Me.dg1_COGS.HeaderText = "COGS"
        Me.dg1_COGS.Name = "dg1_COGS"
        Me.dg1_COGS.Width = 80
        Me.dg1_COGS.ReadOnly = True
        Me.dg1_COGS.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_Amount.HeaderText = "Amount"
        Me.dg1_Amount.Name = "dg1_Amount"
        Me.dg1_Amount.Width = 90
        Me.dg1_Amount.ReadOnly = True
        Me.dg1_Amount.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        '
        'dg1
        '
        Me.dg1.AllowUserToAddRows = False
        Me.dg1.AllowUserToDeleteRows = False
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_ItemID, Me.dg1_ItemName, Me.dg1_Qty, Me.dg1_UOM, Me.dg1_COGS, Me.dg1_Amount})
        Me.dg1.Location = New System.Drawing.Point(8, 125)
        Me.dg1.Name = "dg1"
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.MultiSelect = False
        Me.dg1.Size = New System.Drawing.Size(630, 330)
        Me.dg1.TabIndex = 2
        Me.Controls.Add(Me.dg1)
        Me.dg2_No.HeaderText = "No"
        Me.dg2_No.Name = "dg2_No"
        Me.dg2_No.Width = 35
        Me.dg2_No.ReadOnly = True
        Me.dg2_No.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_BranchID.HeaderText = "Branch ID"
        Me.dg2_BranchID.Name = "dg2_BranchID"
        Me.dg2_BranchID.Width = 70
        Me.dg2_BranchID.ReadOnly = True
        Me.dg2_BranchName.HeaderText = "Branch Name"
        Me.dg2_BranchName.Name = "dg2_BranchName"
        Me.dg2_BranchName.Width = 140
        Me.dg2_BranchName.ReadOnly = True
        '
        'dg2
        '
        Me.dg2.AllowUserToAddRows = False
        Me.dg2.AllowUserToDeleteRows = False
        Me.dg2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg2_No, Me.dg2_BranchID, Me.dg2_BranchName})
        Me.dg2.Location = New System.Drawing.Point(645, 125)
        Me.dg2.Name = "dg2"
        Me.dg2.RowHeadersVisible = False
        Me.dg2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg2.MultiSelect = False
        Me.dg2.Size = New System.Drawing.Size(247, 330)
        Me.dg2.TabIndex = 2
        Me.Controls.Add(Me.dg2)
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(8, 470)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(80, 30)
        Me.btnAdd.TabIndex = 10
        Me.btnAdd.Text = "&Add"
        Me.btnAdd.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.btnAdd)
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(92, 470)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(80, 30)
        Me.btnEdit.TabIndex = 11
        Me.btnEdit.Text = "&Edit"
        Me.btnEdit.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.btnEdit)
        '
        'btnDel
        '
        Me.btnDel.Location = New System.Drawing.Point(176, 470)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(80, 30)
        Me.btnDel.TabIndex = 12
        Me.btnDel.Text = "&Delete"
        Me.btnDel.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.btnDel)
        '
        'chkPosted
        '
        Me.chkPosted.Location = New System.Drawing.Point(280, 475)
        Me.chkPosted.Name = "chkPosted"
        Me.chkPosted.Size = New System.Drawing.Size(80, 17)
        Me.chkPosted.TabIndex = 13
        Me.chkPosted.Text = "Posted"
        Me.chkPosted.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.chkPosted)
        '
        'LabelTotal
        '
        Me.LabelTotal.Location = New System.Drawing.Point(640, 475)
        Me.LabelTotal.Name = "LabelTotal"
        Me.LabelTotal.Size = New System.Drawing.Size(60, 17)
        Me.LabelTotal.TabIndex = 14
        Me.LabelTotal.Text = "Total"
        Me.LabelTotal.AutoSize = False
        Me.Controls.Add(Me.LabelTotal)
        '
        'lblCapTotal
        '
        Me.lblCapTotal.Location = New System.Drawing.Point(705, 473)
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
        Me.lblEntry.Location = New System.Drawing.Point(8, 520)
        Me.lblEntry.Name = "lblEntry"
        Me.lblEntry.Size = New System.Drawing.Size(400, 17)
        Me.lblEntry.TabIndex = 16
        Me.lblEntry.Text = ""
        Me.lblEntry.AutoSize = False
        Me.Controls.Add(Me.lblEntry)
        '
        'lblUpdate
        '
        Me.lblUpdate.Location = New System.Drawing.Point(8, 540)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(400, 17)
        Me.lblUpdate.TabIndex = 17
        Me.lblUpdate.Text = ""
        Me.lblUpdate.AutoSize = False
        Me.Controls.Add(Me.lblUpdate)
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(420, 520)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(50, 20)
        Me.txtID.TabIndex = 18
        Me.txtID.Visible = False
        Me.Controls.Add(Me.txtID)
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(700, 530)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(85, 30)
        Me.btnSave.TabIndex = 19
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.btnSave)
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(790, 530)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(85, 30)
        Me.btnCancel.TabIndex = 20
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.btnCancel)
        '
        'btnAddBranch
        '
        Me.btnAddBranch.Location = New System.Drawing.Point(370, 470)
        Me.btnAddBranch.Name = "btnAddBranch"
        Me.btnAddBranch.Size = New System.Drawing.Size(110, 30)
        Me.btnAddBranch.TabIndex = 21
        Me.btnAddBranch.Text = "Add &Branch"
        Me.btnAddBranch.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.btnAddBranch)
        '
        'btnDelBranch
        '
        Me.btnDelBranch.Location = New System.Drawing.Point(485, 470)
        Me.btnDelBranch.Name = "btnDelBranch"
        Me.btnDelBranch.Size = New System.Drawing.Size(120, 30)
        Me.btnDelBranch.TabIndex = 22
        Me.btnDelBranch.Text = "Delete B&ranch"
        Me.btnDelBranch.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.btnDelBranch)
        '
        'FrmTrn_CanvasLoadDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 580)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FrmTrn_CanvasLoadDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Canvassing Load Detail Transaction"
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents pnlData As System.Windows.Forms.Panel
    Friend WithEvents lblIDCap As System.Windows.Forms.Label
    Friend WithEvents txtCanvasLoadNo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpCanvasLoadDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboSloc As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDeliveryBy As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtVehicleNo As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents dg1_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_UOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_COGS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2 As System.Windows.Forms.DataGridView
    Friend WithEvents dg2_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_BranchID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_BranchName As System.Windows.Forms.DataGridViewTextBoxColumn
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
    Friend WithEvents btnAddBranch As System.Windows.Forms.Button
    Friend WithEvents btnDelBranch As System.Windows.Forms.Button
End Class

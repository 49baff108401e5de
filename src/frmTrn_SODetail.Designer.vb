Partial Class frmTrn_SODetail
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle27 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle28 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle29 = New System.Windows.Forms.DataGridViewCellStyle
        Me.pnlData = New System.Windows.Forms.Panel
        Me.txtSalesmanName = New System.Windows.Forms.TextBox
        Me.txtSalesmanID = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.chkPartial = New System.Windows.Forms.CheckBox
        Me.chkFreeGoods = New System.Windows.Forms.CheckBox
        Me.txtBranchName = New System.Windows.Forms.TextBox
        Me.txtCustName = New System.Windows.Forms.TextBox
        Me.txtCustID = New System.Windows.Forms.TextBox
        Me.txtBranchID = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtDelAddr = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.dtpExpDate = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpDeliveryDate = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtpSODate = New System.Windows.Forms.DateTimePicker
        Me.txtSONo = New System.Windows.Forms.TextBox
        Me.lblIDCap = New System.Windows.Forms.Label
        Me.lblMode = New System.Windows.Forms.Label
        Me.dg1 = New System.Windows.Forms.DataGridView
        Me.txtRemark = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.btnDel = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.pnlAmount = New System.Windows.Forms.Panel
        Me.txtDiscAmount = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblCapDiscRateAmount = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtDiscRate = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.lblCapTotal = New System.Windows.Forms.Label
        Me.lblCapPPNAmount = New System.Windows.Forms.Label
        Me.lblCapSubTotal = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtTaxRate = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.txtID = New System.Windows.Forms.TextBox
        Me.lblUpdate = New System.Windows.Forms.Label
        Me.lblEntry = New System.Windows.Forms.Label
        Me.chkClosed = New System.Windows.Forms.CheckBox
        Me.chkPosted = New System.Windows.Forms.CheckBox
        Me.btnImport = New System.Windows.Forms.Button
        Me.pnlImport = New System.Windows.Forms.Panel
        Me.btnBrowseImp = New System.Windows.Forms.Button
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtFileExcel = New System.Windows.Forms.TextBox
        Me.lblModeEdit = New System.Windows.Forms.Label
        Me.btnOKImp = New System.Windows.Forms.Button
        Me.btnCancelImp = New System.Windows.Forms.Button
        Me.ofdExcel = New System.Windows.Forms.OpenFileDialog
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_Price = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_DiscRate1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_DiscRate2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_DiscAmount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_Amount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_BaseQty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_BaseUOM = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_Factor = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pnlData.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAmount.SuspendLayout()
        Me.pnlImport.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlData
        '
        Me.pnlData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlData.Controls.Add(Me.txtSalesmanName)
        Me.pnlData.Controls.Add(Me.txtSalesmanID)
        Me.pnlData.Controls.Add(Me.Label9)
        Me.pnlData.Controls.Add(Me.Label6)
        Me.pnlData.Controls.Add(Me.chkPartial)
        Me.pnlData.Controls.Add(Me.chkFreeGoods)
        Me.pnlData.Controls.Add(Me.txtBranchName)
        Me.pnlData.Controls.Add(Me.txtCustName)
        Me.pnlData.Controls.Add(Me.txtCustID)
        Me.pnlData.Controls.Add(Me.txtBranchID)
        Me.pnlData.Controls.Add(Me.Label7)
        Me.pnlData.Controls.Add(Me.Label5)
        Me.pnlData.Controls.Add(Me.txtDelAddr)
        Me.pnlData.Controls.Add(Me.Label4)
        Me.pnlData.Controls.Add(Me.Label3)
        Me.pnlData.Controls.Add(Me.dtpExpDate)
        Me.pnlData.Controls.Add(Me.Label2)
        Me.pnlData.Controls.Add(Me.dtpDeliveryDate)
        Me.pnlData.Controls.Add(Me.Label1)
        Me.pnlData.Controls.Add(Me.dtpSODate)
        Me.pnlData.Controls.Add(Me.txtSONo)
        Me.pnlData.Controls.Add(Me.lblIDCap)
        Me.pnlData.Location = New System.Drawing.Point(3, 24)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Size = New System.Drawing.Size(779, 162)
        Me.pnlData.TabIndex = 1
        '
        'txtSalesmanName
        '
        Me.txtSalesmanName.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtSalesmanName.Location = New System.Drawing.Point(496, 135)
        Me.txtSalesmanName.MaxLength = 100
        Me.txtSalesmanName.Name = "txtSalesmanName"
        Me.txtSalesmanName.ReadOnly = True
        Me.txtSalesmanName.Size = New System.Drawing.Size(274, 20)
        Me.txtSalesmanName.TabIndex = 21
        Me.txtSalesmanName.TabStop = False
        '
        'txtSalesmanID
        '
        Me.txtSalesmanID.Location = New System.Drawing.Point(407, 135)
        Me.txtSalesmanID.MaxLength = 20
        Me.txtSalesmanID.Name = "txtSalesmanID"
        Me.txtSalesmanID.Size = New System.Drawing.Size(86, 20)
        Me.txtSalesmanID.TabIndex = 20
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(315, 138)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(74, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Salesman [F1]"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 112)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "SO Type"
        '
        'chkPartial
        '
        Me.chkPartial.AutoSize = True
        Me.chkPartial.Location = New System.Drawing.Point(218, 111)
        Me.chkPartial.Name = "chkPartial"
        Me.chkPartial.Size = New System.Drawing.Size(55, 17)
        Me.chkPartial.TabIndex = 10
        Me.chkPartial.Text = "Partial"
        Me.chkPartial.UseVisualStyleBackColor = True
        '
        'chkFreeGoods
        '
        Me.chkFreeGoods.AutoSize = True
        Me.chkFreeGoods.Location = New System.Drawing.Point(111, 111)
        Me.chkFreeGoods.Name = "chkFreeGoods"
        Me.chkFreeGoods.Size = New System.Drawing.Size(81, 17)
        Me.chkFreeGoods.TabIndex = 9
        Me.chkFreeGoods.Text = "Free Goods"
        Me.chkFreeGoods.UseVisualStyleBackColor = True
        '
        'txtBranchName
        '
        Me.txtBranchName.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtBranchName.Location = New System.Drawing.Point(496, 7)
        Me.txtBranchName.MaxLength = 100
        Me.txtBranchName.Name = "txtBranchName"
        Me.txtBranchName.ReadOnly = True
        Me.txtBranchName.Size = New System.Drawing.Size(274, 20)
        Me.txtBranchName.TabIndex = 13
        Me.txtBranchName.TabStop = False
        '
        'txtCustName
        '
        Me.txtCustName.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtCustName.Location = New System.Drawing.Point(496, 36)
        Me.txtCustName.MaxLength = 100
        Me.txtCustName.Name = "txtCustName"
        Me.txtCustName.ReadOnly = True
        Me.txtCustName.Size = New System.Drawing.Size(274, 20)
        Me.txtCustName.TabIndex = 16
        Me.txtCustName.TabStop = False
        '
        'txtCustID
        '
        Me.txtCustID.Location = New System.Drawing.Point(407, 36)
        Me.txtCustID.MaxLength = 20
        Me.txtCustID.Name = "txtCustID"
        Me.txtCustID.Size = New System.Drawing.Size(86, 20)
        Me.txtCustID.TabIndex = 15
        '
        'txtBranchID
        '
        Me.txtBranchID.Location = New System.Drawing.Point(407, 7)
        Me.txtBranchID.MaxLength = 20
        Me.txtBranchID.Name = "txtBranchID"
        Me.txtBranchID.Size = New System.Drawing.Size(86, 20)
        Me.txtBranchID.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(315, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Branch [F1]"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(315, 39)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Customer [F1]"
        '
        'txtDelAddr
        '
        Me.txtDelAddr.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtDelAddr.Location = New System.Drawing.Point(407, 62)
        Me.txtDelAddr.MaxLength = 2000
        Me.txtDelAddr.Multiline = True
        Me.txtDelAddr.Name = "txtDelAddr"
        Me.txtDelAddr.ReadOnly = True
        Me.txtDelAddr.Size = New System.Drawing.Size(363, 67)
        Me.txtDelAddr.TabIndex = 18
        Me.txtDelAddr.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(315, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 13)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Delivery Address"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Expired Date"
        '
        'dtpExpDate
        '
        Me.dtpExpDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpExpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpExpDate.Location = New System.Drawing.Point(111, 59)
        Me.dtpExpDate.Name = "dtpExpDate"
        Me.dtpExpDate.Size = New System.Drawing.Size(132, 20)
        Me.dtpExpDate.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 89)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Delivery Date"
        '
        'dtpDeliveryDate
        '
        Me.dtpDeliveryDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpDeliveryDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDeliveryDate.Location = New System.Drawing.Point(111, 85)
        Me.dtpDeliveryDate.Name = "dtpDeliveryDate"
        Me.dtpDeliveryDate.Size = New System.Drawing.Size(132, 20)
        Me.dtpDeliveryDate.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "SO Date"
        '
        'dtpSODate
        '
        Me.dtpSODate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpSODate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSODate.Location = New System.Drawing.Point(111, 33)
        Me.dtpSODate.Name = "dtpSODate"
        Me.dtpSODate.Size = New System.Drawing.Size(132, 20)
        Me.dtpSODate.TabIndex = 3
        '
        'txtSONo
        '
        Me.txtSONo.BackColor = System.Drawing.Color.White
        Me.txtSONo.Location = New System.Drawing.Point(111, 7)
        Me.txtSONo.MaxLength = 20
        Me.txtSONo.Name = "txtSONo"
        Me.txtSONo.ReadOnly = True
        Me.txtSONo.Size = New System.Drawing.Size(132, 20)
        Me.txtSONo.TabIndex = 1
        Me.txtSONo.TabStop = False
        Me.txtSONo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblIDCap
        '
        Me.lblIDCap.AutoSize = True
        Me.lblIDCap.Location = New System.Drawing.Point(9, 10)
        Me.lblIDCap.Name = "lblIDCap"
        Me.lblIDCap.Size = New System.Drawing.Size(39, 13)
        Me.lblIDCap.TabIndex = 0
        Me.lblIDCap.Text = "SO No"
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
        'dg1
        '
        Me.dg1.AllowUserToAddRows = False
        Me.dg1.AllowUserToDeleteRows = False
        Me.dg1.AllowUserToResizeRows = False
        Me.dg1.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_ItemID, Me.dg1_ItemName, Me.dg1_Qty, Me.dg1_UOM, Me.dg1_Price, Me.dg1_DiscRate1, Me.dg1_DiscRate2, Me.dg1_DiscAmount, Me.dg1_Amount, Me.dg1_BaseQty, Me.dg1_BaseUOM, Me.dg1_Factor})
        Me.dg1.EnableHeadersVisualStyles = False
        Me.dg1.Location = New System.Drawing.Point(3, 192)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(779, 239)
        Me.dg1.TabIndex = 2
        '
        'txtRemark
        '
        Me.txtRemark.BackColor = System.Drawing.Color.White
        Me.txtRemark.Location = New System.Drawing.Point(3, 482)
        Me.txtRemark.MaxLength = 2000
        Me.txtRemark.Multiline = True
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(352, 67)
        Me.txtRemark.TabIndex = 8
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(3, 466)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(44, 13)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "Remark"
        '
        'btnDel
        '
        Me.btnDel.Location = New System.Drawing.Point(153, 435)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(69, 23)
        Me.btnDel.TabIndex = 6
        Me.btnDel.Text = "&Delete Item"
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(78, 435)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(69, 23)
        Me.btnEdit.TabIndex = 5
        Me.btnEdit.Text = "&Edit Item"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(3, 435)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(69, 23)
        Me.btnAdd.TabIndex = 4
        Me.btnAdd.Text = "&Add Item"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'pnlAmount
        '
        Me.pnlAmount.Controls.Add(Me.txtDiscAmount)
        Me.pnlAmount.Controls.Add(Me.Label16)
        Me.pnlAmount.Controls.Add(Me.lblCapDiscRateAmount)
        Me.pnlAmount.Controls.Add(Me.Label13)
        Me.pnlAmount.Controls.Add(Me.txtDiscRate)
        Me.pnlAmount.Controls.Add(Me.Label15)
        Me.pnlAmount.Controls.Add(Me.lblCapTotal)
        Me.pnlAmount.Controls.Add(Me.lblCapPPNAmount)
        Me.pnlAmount.Controls.Add(Me.lblCapSubTotal)
        Me.pnlAmount.Controls.Add(Me.Label12)
        Me.pnlAmount.Controls.Add(Me.txtTaxRate)
        Me.pnlAmount.Controls.Add(Me.Label11)
        Me.pnlAmount.Controls.Add(Me.Label10)
        Me.pnlAmount.Controls.Add(Me.Label8)
        Me.pnlAmount.Location = New System.Drawing.Point(492, 437)
        Me.pnlAmount.Name = "pnlAmount"
        Me.pnlAmount.Size = New System.Drawing.Size(290, 130)
        Me.pnlAmount.TabIndex = 9
        '
        'txtDiscAmount
        '
        Me.txtDiscAmount.BackColor = System.Drawing.Color.White
        Me.txtDiscAmount.Location = New System.Drawing.Point(157, 52)
        Me.txtDiscAmount.MaxLength = 20
        Me.txtDiscAmount.Name = "txtDiscAmount"
        Me.txtDiscAmount.Size = New System.Drawing.Size(133, 20)
        Me.txtDiscAmount.TabIndex = 7
        Me.txtDiscAmount.Text = "0"
        Me.txtDiscAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(9, 55)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(78, 13)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Disc Amount"
        '
        'lblCapDiscRateAmount
        '
        Me.lblCapDiscRateAmount.BackColor = System.Drawing.Color.MediumBlue
        Me.lblCapDiscRateAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCapDiscRateAmount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCapDiscRateAmount.ForeColor = System.Drawing.Color.White
        Me.lblCapDiscRateAmount.Location = New System.Drawing.Point(157, 27)
        Me.lblCapDiscRateAmount.Name = "lblCapDiscRateAmount"
        Me.lblCapDiscRateAmount.Size = New System.Drawing.Size(132, 20)
        Me.lblCapDiscRateAmount.TabIndex = 5
        Me.lblCapDiscRateAmount.Text = "0"
        Me.lblCapDiscRateAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(136, 30)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(15, 13)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "%"
        '
        'txtDiscRate
        '
        Me.txtDiscRate.BackColor = System.Drawing.Color.White
        Me.txtDiscRate.Location = New System.Drawing.Point(87, 27)
        Me.txtDiscRate.MaxLength = 20
        Me.txtDiscRate.Name = "txtDiscRate"
        Me.txtDiscRate.Size = New System.Drawing.Size(44, 20)
        Me.txtDiscRate.TabIndex = 3
        Me.txtDiscRate.Text = "0.00"
        Me.txtDiscRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(9, 30)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(45, 13)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Disc %"
        '
        'lblCapTotal
        '
        Me.lblCapTotal.BackColor = System.Drawing.Color.MediumBlue
        Me.lblCapTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCapTotal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCapTotal.ForeColor = System.Drawing.Color.White
        Me.lblCapTotal.Location = New System.Drawing.Point(158, 102)
        Me.lblCapTotal.Name = "lblCapTotal"
        Me.lblCapTotal.Size = New System.Drawing.Size(132, 20)
        Me.lblCapTotal.TabIndex = 13
        Me.lblCapTotal.Text = "0"
        Me.lblCapTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCapPPNAmount
        '
        Me.lblCapPPNAmount.BackColor = System.Drawing.Color.MediumBlue
        Me.lblCapPPNAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCapPPNAmount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCapPPNAmount.ForeColor = System.Drawing.Color.White
        Me.lblCapPPNAmount.Location = New System.Drawing.Point(158, 77)
        Me.lblCapPPNAmount.Name = "lblCapPPNAmount"
        Me.lblCapPPNAmount.Size = New System.Drawing.Size(132, 20)
        Me.lblCapPPNAmount.TabIndex = 11
        Me.lblCapPPNAmount.Text = "0"
        Me.lblCapPPNAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCapSubTotal
        '
        Me.lblCapSubTotal.BackColor = System.Drawing.Color.MediumBlue
        Me.lblCapSubTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCapSubTotal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCapSubTotal.ForeColor = System.Drawing.Color.White
        Me.lblCapSubTotal.Location = New System.Drawing.Point(157, 2)
        Me.lblCapSubTotal.Name = "lblCapSubTotal"
        Me.lblCapSubTotal.Size = New System.Drawing.Size(132, 20)
        Me.lblCapSubTotal.TabIndex = 1
        Me.lblCapSubTotal.Text = "0"
        Me.lblCapSubTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(136, 81)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(15, 13)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "%"
        '
        'txtTaxRate
        '
        Me.txtTaxRate.BackColor = System.Drawing.Color.White
        Me.txtTaxRate.Location = New System.Drawing.Point(87, 78)
        Me.txtTaxRate.MaxLength = 20
        Me.txtTaxRate.Name = "txtTaxRate"
        Me.txtTaxRate.Size = New System.Drawing.Size(44, 20)
        Me.txtTaxRate.TabIndex = 9
        Me.txtTaxRate.Text = "0.00"
        Me.txtTaxRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(9, 106)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(31, 13)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "Total"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(9, 81)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 13)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "PPN"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Sub Total"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Image = My.Resources.Resources.undo_26
        Me.btnCancel.Location = New System.Drawing.Point(693, 573)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(89, 38)
        Me.btnCancel.TabIndex = 13
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Image = My.Resources.Resources.save_26
        Me.btnSave.Location = New System.Drawing.Point(598, 573)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(89, 38)
        Me.btnSave.TabIndex = 12
        Me.btnSave.Text = "&Save"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.White
        Me.txtID.Location = New System.Drawing.Point(95, 268)
        Me.txtID.MaxLength = 20
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(63, 20)
        Me.txtID.TabIndex = 3
        Me.txtID.TabStop = False
        Me.txtID.Visible = False
        '
        'lblUpdate
        '
        Me.lblUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblUpdate.AutoSize = True
        Me.lblUpdate.Location = New System.Drawing.Point(0, 599)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(57, 13)
        Me.lblUpdate.TabIndex = 11
        Me.lblUpdate.Text = "Update By"
        '
        'lblEntry
        '
        Me.lblEntry.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEntry.AutoSize = True
        Me.lblEntry.Location = New System.Drawing.Point(0, 580)
        Me.lblEntry.Name = "lblEntry"
        Me.lblEntry.Size = New System.Drawing.Size(46, 13)
        Me.lblEntry.TabIndex = 10
        Me.lblEntry.Text = "Entry By"
        '
        'chkClosed
        '
        Me.chkClosed.AutoSize = True
        Me.chkClosed.Location = New System.Drawing.Point(724, 4)
        Me.chkClosed.Name = "chkClosed"
        Me.chkClosed.Size = New System.Drawing.Size(58, 17)
        Me.chkClosed.TabIndex = 19
        Me.chkClosed.Text = "Closed"
        Me.chkClosed.UseVisualStyleBackColor = True
        '
        'chkPosted
        '
        Me.chkPosted.AutoSize = True
        Me.chkPosted.Location = New System.Drawing.Point(650, 4)
        Me.chkPosted.Name = "chkPosted"
        Me.chkPosted.Size = New System.Drawing.Size(59, 17)
        Me.chkPosted.TabIndex = 18
        Me.chkPosted.Text = "Posted"
        Me.chkPosted.UseVisualStyleBackColor = True
        '
        'btnImport
        '
        Me.btnImport.Location = New System.Drawing.Point(228, 435)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(75, 23)
        Me.btnImport.TabIndex = 20
        Me.btnImport.Text = "&Import Excel"
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'pnlImport
        '
        Me.pnlImport.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlImport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlImport.Controls.Add(Me.btnBrowseImp)
        Me.pnlImport.Controls.Add(Me.Label17)
        Me.pnlImport.Controls.Add(Me.txtFileExcel)
        Me.pnlImport.Controls.Add(Me.lblModeEdit)
        Me.pnlImport.Controls.Add(Me.btnOKImp)
        Me.pnlImport.Controls.Add(Me.btnCancelImp)
        Me.pnlImport.Location = New System.Drawing.Point(156, 247)
        Me.pnlImport.Name = "pnlImport"
        Me.pnlImport.Size = New System.Drawing.Size(475, 120)
        Me.pnlImport.TabIndex = 21
        Me.pnlImport.Visible = False
        '
        'btnBrowseImp
        '
        Me.btnBrowseImp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseImp.Location = New System.Drawing.Point(400, 30)
        Me.btnBrowseImp.Name = "btnBrowseImp"
        Me.btnBrowseImp.Size = New System.Drawing.Size(70, 25)
        Me.btnBrowseImp.TabIndex = 3
        Me.btnBrowseImp.Text = "&Browse"
        Me.btnBrowseImp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBrowseImp.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(4, 36)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(67, 13)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "File Location"
        '
        'txtFileExcel
        '
        Me.txtFileExcel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFileExcel.BackColor = System.Drawing.Color.White
        Me.txtFileExcel.Location = New System.Drawing.Point(77, 33)
        Me.txtFileExcel.MaxLength = 0
        Me.txtFileExcel.Name = "txtFileExcel"
        Me.txtFileExcel.Size = New System.Drawing.Size(317, 20)
        Me.txtFileExcel.TabIndex = 2
        '
        'lblModeEdit
        '
        Me.lblModeEdit.AutoSize = True
        Me.lblModeEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModeEdit.Location = New System.Drawing.Point(3, 9)
        Me.lblModeEdit.Name = "lblModeEdit"
        Me.lblModeEdit.Size = New System.Drawing.Size(165, 16)
        Me.lblModeEdit.TabIndex = 0
        Me.lblModeEdit.Text = "Import Item From Excel"
        '
        'btnOKImp
        '
        Me.btnOKImp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOKImp.Image = My.Resources.Resources.checkmark_26
        Me.btnOKImp.Location = New System.Drawing.Point(286, 77)
        Me.btnOKImp.Name = "btnOKImp"
        Me.btnOKImp.Size = New System.Drawing.Size(89, 38)
        Me.btnOKImp.TabIndex = 4
        Me.btnOKImp.Text = "&OK"
        Me.btnOKImp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnOKImp.UseVisualStyleBackColor = True
        '
        'btnCancelImp
        '
        Me.btnCancelImp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelImp.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelImp.Image = My.Resources.Resources.undo_26
        Me.btnCancelImp.Location = New System.Drawing.Point(381, 77)
        Me.btnCancelImp.Name = "btnCancelImp"
        Me.btnCancelImp.Size = New System.Drawing.Size(89, 38)
        Me.btnCancelImp.TabIndex = 5
        Me.btnCancelImp.Text = "&Cancel"
        Me.btnCancelImp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancelImp.UseVisualStyleBackColor = True
        '
        'ofdExcel
        '
        Me.ofdExcel.RestoreDirectory = True
        Me.ofdExcel.Title = "Browse File Excel"
        '
        'dg1_No
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_No.DefaultCellStyle = DataGridViewCellStyle20
        Me.dg1_No.HeaderText = "No"
        Me.dg1_No.Name = "dg1_No"
        Me.dg1_No.ReadOnly = True
        Me.dg1_No.Width = 40
        '
        'dg1_ItemID
        '
        Me.dg1_ItemID.HeaderText = "Item ID"
        Me.dg1_ItemID.Name = "dg1_ItemID"
        Me.dg1_ItemID.ReadOnly = True
        Me.dg1_ItemID.Width = 120
        '
        'dg1_ItemName
        '
        Me.dg1_ItemName.HeaderText = "Item Name"
        Me.dg1_ItemName.Name = "dg1_ItemName"
        Me.dg1_ItemName.ReadOnly = True
        Me.dg1_ItemName.Width = 200
        '
        'dg1_Qty
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "N2"
        Me.dg1_Qty.DefaultCellStyle = DataGridViewCellStyle21
        Me.dg1_Qty.HeaderText = "Qty"
        Me.dg1_Qty.Name = "dg1_Qty"
        Me.dg1_Qty.ReadOnly = True
        Me.dg1_Qty.Width = 70
        '
        'dg1_UOM
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_UOM.DefaultCellStyle = DataGridViewCellStyle22
        Me.dg1_UOM.HeaderText = "UOM"
        Me.dg1_UOM.Name = "dg1_UOM"
        Me.dg1_UOM.ReadOnly = True
        Me.dg1_UOM.Width = 60
        '
        'dg1_Price
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Format = "N6"
        DataGridViewCellStyle23.NullValue = Nothing
        Me.dg1_Price.DefaultCellStyle = DataGridViewCellStyle23
        Me.dg1_Price.HeaderText = "Price"
        Me.dg1_Price.Name = "dg1_Price"
        Me.dg1_Price.ReadOnly = True
        '
        'dg1_DiscRate1
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.Format = "N6"
        DataGridViewCellStyle24.NullValue = Nothing
        Me.dg1_DiscRate1.DefaultCellStyle = DataGridViewCellStyle24
        Me.dg1_DiscRate1.HeaderText = "Disc Rate 1"
        Me.dg1_DiscRate1.Name = "dg1_DiscRate1"
        Me.dg1_DiscRate1.ReadOnly = True
        Me.dg1_DiscRate1.Width = 90
        '
        'dg1_DiscRate2
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.Format = "N6"
        DataGridViewCellStyle25.NullValue = Nothing
        Me.dg1_DiscRate2.DefaultCellStyle = DataGridViewCellStyle25
        Me.dg1_DiscRate2.HeaderText = "Disc Rate 2"
        Me.dg1_DiscRate2.Name = "dg1_DiscRate2"
        Me.dg1_DiscRate2.ReadOnly = True
        Me.dg1_DiscRate2.Width = 90
        '
        'dg1_DiscAmount
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.Format = "N6"
        DataGridViewCellStyle26.NullValue = Nothing
        Me.dg1_DiscAmount.DefaultCellStyle = DataGridViewCellStyle26
        Me.dg1_DiscAmount.HeaderText = "Disc Amount"
        Me.dg1_DiscAmount.Name = "dg1_DiscAmount"
        Me.dg1_DiscAmount.ReadOnly = True
        '
        'dg1_Amount
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.Format = "N6"
        DataGridViewCellStyle30.NullValue = Nothing
        Me.dg1_Amount.DefaultCellStyle = DataGridViewCellStyle30
        Me.dg1_Amount.HeaderText = "Amount"
        Me.dg1_Amount.Name = "dg1_Amount"
        Me.dg1_Amount.ReadOnly = True
        '
        'dg1_BaseQty
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle27.Format = "N2"
        Me.dg1_BaseQty.DefaultCellStyle = DataGridViewCellStyle27
        Me.dg1_BaseQty.HeaderText = "Base Qty"
        Me.dg1_BaseQty.Name = "dg1_BaseQty"
        Me.dg1_BaseQty.ReadOnly = True
        Me.dg1_BaseQty.Width = 80
        '
        'dg1_BaseUOM
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_BaseUOM.DefaultCellStyle = DataGridViewCellStyle28
        Me.dg1_BaseUOM.HeaderText = "BaseUOM"
        Me.dg1_BaseUOM.Name = "dg1_BaseUOM"
        Me.dg1_BaseUOM.ReadOnly = True
        Me.dg1_BaseUOM.Width = 90
        '
        'dg1_Factor
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.Format = "N2"
        Me.dg1_Factor.DefaultCellStyle = DataGridViewCellStyle29
        Me.dg1_Factor.HeaderText = "Factor"
        Me.dg1_Factor.Name = "dg1_Factor"
        Me.dg1_Factor.ReadOnly = True
        Me.dg1_Factor.Width = 60
        '
        'frmTrn_SODetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(786, 614)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlImport)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.chkClosed)
        Me.Controls.Add(Me.chkPosted)
        Me.Controls.Add(Me.lblUpdate)
        Me.Controls.Add(Me.lblEntry)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.pnlAmount)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnDel)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.txtRemark)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.dg1)
        Me.Controls.Add(Me.lblMode)
        Me.Controls.Add(Me.pnlData)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTrn_SODetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sales Order Detail Transaction"
        Me.pnlData.ResumeLayout(False)
        Me.pnlData.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAmount.ResumeLayout(False)
        Me.pnlAmount.PerformLayout()
        Me.pnlImport.ResumeLayout(False)
        Me.pnlImport.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

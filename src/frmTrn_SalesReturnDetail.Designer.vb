Partial Class frmTrn_SalesReturnDetail
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlData = New System.Windows.Forms.Panel()
        Me.cboSloc = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtCustName = New System.Windows.Forms.TextBox()
        Me.txtCustID = New System.Windows.Forms.TextBox()
        Me.lblCust = New System.Windows.Forms.Label()
        Me.txtDODate = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDONo = New System.Windows.Forms.TextBox()
        Me.lblDONo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpSRetDate = New System.Windows.Forms.DateTimePicker()
        Me.txtSRetNo = New System.Windows.Forms.TextBox()
        Me.lblIDCap = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_QtySisa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_DiscRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_DiscAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_SubTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.lblUpdate = New System.Windows.Forms.Label()
        Me.lblEntry = New System.Windows.Forms.Label()
        Me.btnDel = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.pnlEdit = New System.Windows.Forms.Panel()
        Me.lblCapDiscEditAmt = New System.Windows.Forms.Label()
        Me.lblCapPrice = New System.Windows.Forms.Label()
        Me.lblCapSubTotalEdit = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtDiscRateEdit = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblUOM = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtQty = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtItemName = New System.Windows.Forms.TextBox()
        Me.txtItemID = New System.Windows.Forms.TextBox()
        Me.btnProcess = New System.Windows.Forms.Button()
        Me.btnCancelEdit = New System.Windows.Forms.Button()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.txtRemark = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.pnlAmount = New System.Windows.Forms.Panel()
        Me.txtDiscAmount = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblCapDiscRateAmount = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtDiscRate = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblCapTotal = New System.Windows.Forms.Label()
        Me.lblCapPPNAmount = New System.Windows.Forms.Label()
        Me.lblCapSubTotal = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtTaxRate = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkPosted = New System.Windows.Forms.CheckBox()
        Me.pnlAdd = New System.Windows.Forms.Panel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtDiscRateAdd = New System.Windows.Forms.TextBox()
        Me.lblAdd_DiscAmt = New System.Windows.Forms.Label()
        Me.lblAdd_Price = New System.Windows.Forms.Label()
        Me.lblAdd_SubTotal = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblAdd_QtySisa = New System.Windows.Forms.Label()
        Me.btnProcessAdd = New System.Windows.Forms.Button()
        Me.btnCancelAdd = New System.Windows.Forms.Button()
        Me.lblUOMAdd = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtQtyAdd = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtItemNameAdd = New System.Windows.Forms.TextBox()
        Me.txtItemIDAdd = New System.Windows.Forms.TextBox()
        Me.btnAddItem = New System.Windows.Forms.Button()
        Me.pnlData.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlEdit.SuspendLayout()
        Me.pnlAmount.SuspendLayout()
        Me.pnlAdd.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlData
        '
        Me.pnlData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlData.Controls.Add(Me.cboSloc)
        Me.pnlData.Controls.Add(Me.Label25)
        Me.pnlData.Controls.Add(Me.txtCustName)
        Me.pnlData.Controls.Add(Me.txtCustID)
        Me.pnlData.Controls.Add(Me.lblCust)
        Me.pnlData.Controls.Add(Me.txtDODate)
        Me.pnlData.Controls.Add(Me.Label5)
        Me.pnlData.Controls.Add(Me.txtDONo)
        Me.pnlData.Controls.Add(Me.lblDONo)
        Me.pnlData.Controls.Add(Me.Label1)
        Me.pnlData.Controls.Add(Me.dtpSRetDate)
        Me.pnlData.Controls.Add(Me.txtSRetNo)
        Me.pnlData.Controls.Add(Me.lblIDCap)
        Me.pnlData.Location = New System.Drawing.Point(3, 24)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Size = New System.Drawing.Size(816, 90)
        Me.pnlData.TabIndex = 2
        '
        'cboSloc
        '
        Me.cboSloc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSloc.FormattingEnabled = True
        Me.cboSloc.Location = New System.Drawing.Point(588, 60)
        Me.cboSloc.Name = "cboSloc"
        Me.cboSloc.Size = New System.Drawing.Size(132, 21)
        Me.cboSloc.TabIndex = 33
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(486, 63)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(59, 13)
        Me.Label25.TabIndex = 32
        Me.Label25.Text = "Sloc Name"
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
        'txtDODate
        '
        Me.txtDODate.BackColor = System.Drawing.Color.White
        Me.txtDODate.Location = New System.Drawing.Point(588, 34)
        Me.txtDODate.MaxLength = 20
        Me.txtDODate.Name = "txtDODate"
        Me.txtDODate.ReadOnly = True
        Me.txtDODate.Size = New System.Drawing.Size(132, 20)
        Me.txtDODate.TabIndex = 10
        Me.txtDODate.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(486, 37)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "DO Date"
        '
        'txtDONo
        '
        Me.txtDONo.BackColor = System.Drawing.Color.White
        Me.txtDONo.Location = New System.Drawing.Point(588, 8)
        Me.txtDONo.MaxLength = 20
        Me.txtDONo.Name = "txtDONo"
        Me.txtDONo.Size = New System.Drawing.Size(132, 20)
        Me.txtDONo.TabIndex = 8
        '
        'lblDONo
        '
        Me.lblDONo.AutoSize = True
        Me.lblDONo.Location = New System.Drawing.Point(486, 12)
        Me.lblDONo.Name = "lblDONo"
        Me.lblDONo.Size = New System.Drawing.Size(61, 13)
        Me.lblDONo.TabIndex = 7
        Me.lblDONo.Text = "DO No [F1]"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Sales Return Date"
        '
        'dtpSRetDate
        '
        Me.dtpSRetDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpSRetDate.Enabled = False
        Me.dtpSRetDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSRetDate.Location = New System.Drawing.Point(111, 34)
        Me.dtpSRetDate.Name = "dtpSRetDate"
        Me.dtpSRetDate.Size = New System.Drawing.Size(132, 20)
        Me.dtpSRetDate.TabIndex = 3
        '
        'txtSRetNo
        '
        Me.txtSRetNo.BackColor = System.Drawing.Color.White
        Me.txtSRetNo.Location = New System.Drawing.Point(111, 8)
        Me.txtSRetNo.MaxLength = 20
        Me.txtSRetNo.Name = "txtSRetNo"
        Me.txtSRetNo.ReadOnly = True
        Me.txtSRetNo.Size = New System.Drawing.Size(132, 20)
        Me.txtSRetNo.TabIndex = 1
        Me.txtSRetNo.TabStop = False
        Me.txtSRetNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblIDCap
        '
        Me.lblIDCap.AutoSize = True
        Me.lblIDCap.Location = New System.Drawing.Point(9, 11)
        Me.lblIDCap.Name = "lblIDCap"
        Me.lblIDCap.Size = New System.Drawing.Size(85, 13)
        Me.lblIDCap.TabIndex = 0
        Me.lblIDCap.Text = "Sales Return No"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Image = My.Resources.Resources.undo_26
        Me.btnCancel.Location = New System.Drawing.Point(730, 524)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(89, 38)
        Me.btnCancel.TabIndex = 16
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'dg1
        '
        Me.dg1.AllowUserToAddRows = False
        Me.dg1.AllowUserToDeleteRows = False
        Me.dg1.AllowUserToResizeRows = False
        Me.dg1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg1.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_ItemID, Me.dg1_ItemName, Me.dg1_QtySisa, Me.dg1_Qty, Me.dg1_UOM, Me.dg1_Price, Me.dg1_DiscRate, Me.dg1_DiscAmount, Me.dg1_SubTotal})
        Me.dg1.EnableHeadersVisualStyles = False
        Me.dg1.Location = New System.Drawing.Point(3, 120)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(816, 264)
        Me.dg1.TabIndex = 3
        '
        'dg1_No
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_No.DefaultCellStyle = DataGridViewCellStyle2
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
        '
        'dg1_ItemName
        '
        Me.dg1_ItemName.HeaderText = "Item Name"
        Me.dg1_ItemName.Name = "dg1_ItemName"
        Me.dg1_ItemName.ReadOnly = True
        Me.dg1_ItemName.Width = 250
        '
        'dg1_QtySisa
        '
        Me.dg1_QtySisa.HeaderText = "Qty Sisa"
        Me.dg1_QtySisa.Name = "dg1_QtySisa"
        Me.dg1_QtySisa.ReadOnly = True
        Me.dg1_QtySisa.Visible = False
        '
        'dg1_Qty
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_Qty.DefaultCellStyle = DataGridViewCellStyle3
        Me.dg1_Qty.HeaderText = "Qty"
        Me.dg1_Qty.Name = "dg1_Qty"
        Me.dg1_Qty.ReadOnly = True
        Me.dg1_Qty.Width = 70
        '
        'dg1_UOM
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_UOM.DefaultCellStyle = DataGridViewCellStyle4
        Me.dg1_UOM.HeaderText = "UOM"
        Me.dg1_UOM.Name = "dg1_UOM"
        Me.dg1_UOM.ReadOnly = True
        Me.dg1_UOM.Width = 60
        '
        'dg1_Price
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_Price.DefaultCellStyle = DataGridViewCellStyle5
        Me.dg1_Price.HeaderText = "Price"
        Me.dg1_Price.Name = "dg1_Price"
        Me.dg1_Price.ReadOnly = True
        '
        'dg1_DiscRate
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_DiscRate.DefaultCellStyle = DataGridViewCellStyle6
        Me.dg1_DiscRate.HeaderText = "Disc Rate"
        Me.dg1_DiscRate.Name = "dg1_DiscRate"
        Me.dg1_DiscRate.ReadOnly = True
        Me.dg1_DiscRate.Width = 80
        '
        'dg1_DiscAmount
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_DiscAmount.DefaultCellStyle = DataGridViewCellStyle7
        Me.dg1_DiscAmount.HeaderText = "Disc Amount"
        Me.dg1_DiscAmount.Name = "dg1_DiscAmount"
        Me.dg1_DiscAmount.ReadOnly = True
        '
        'dg1_SubTotal
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_SubTotal.DefaultCellStyle = DataGridViewCellStyle8
        Me.dg1_SubTotal.HeaderText = "Sub Total"
        Me.dg1_SubTotal.Name = "dg1_SubTotal"
        Me.dg1_SubTotal.ReadOnly = True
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
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Image = My.Resources.Resources.save_26
        Me.btnSave.Location = New System.Drawing.Point(635, 524)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(89, 38)
        Me.btnSave.TabIndex = 15
        Me.btnSave.Text = "&Save"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'lblUpdate
        '
        Me.lblUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblUpdate.AutoSize = True
        Me.lblUpdate.Location = New System.Drawing.Point(0, 549)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(57, 13)
        Me.lblUpdate.TabIndex = 13
        Me.lblUpdate.Text = "Update By"
        '
        'lblEntry
        '
        Me.lblEntry.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEntry.AutoSize = True
        Me.lblEntry.Location = New System.Drawing.Point(0, 530)
        Me.lblEntry.Name = "lblEntry"
        Me.lblEntry.Size = New System.Drawing.Size(46, 13)
        Me.lblEntry.TabIndex = 12
        Me.lblEntry.Text = "Entry By"
        '
        'btnDel
        '
        Me.btnDel.Location = New System.Drawing.Point(153, 390)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(69, 23)
        Me.btnDel.TabIndex = 9
        Me.btnDel.Text = "&Delete Item"
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(78, 390)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(69, 23)
        Me.btnEdit.TabIndex = 8
        Me.btnEdit.Text = "&Edit Qty"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'pnlEdit
        '
        Me.pnlEdit.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlEdit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlEdit.Controls.Add(Me.lblCapDiscEditAmt)
        Me.pnlEdit.Controls.Add(Me.lblCapPrice)
        Me.pnlEdit.Controls.Add(Me.lblCapSubTotalEdit)
        Me.pnlEdit.Controls.Add(Me.Label19)
        Me.pnlEdit.Controls.Add(Me.Label17)
        Me.pnlEdit.Controls.Add(Me.Label14)
        Me.pnlEdit.Controls.Add(Me.Label7)
        Me.pnlEdit.Controls.Add(Me.txtDiscRateEdit)
        Me.pnlEdit.Controls.Add(Me.Label6)
        Me.pnlEdit.Controls.Add(Me.lblUOM)
        Me.pnlEdit.Controls.Add(Me.Label10)
        Me.pnlEdit.Controls.Add(Me.Label8)
        Me.pnlEdit.Controls.Add(Me.txtQty)
        Me.pnlEdit.Controls.Add(Me.Label9)
        Me.pnlEdit.Controls.Add(Me.txtItemName)
        Me.pnlEdit.Controls.Add(Me.txtItemID)
        Me.pnlEdit.Controls.Add(Me.btnProcess)
        Me.pnlEdit.Controls.Add(Me.btnCancelEdit)
        Me.pnlEdit.Location = New System.Drawing.Point(25, 158)
        Me.pnlEdit.Name = "pnlEdit"
        Me.pnlEdit.Size = New System.Drawing.Size(372, 202)
        Me.pnlEdit.TabIndex = 5
        Me.pnlEdit.Visible = False
        '
        'lblCapDiscEditAmt
        '
        Me.lblCapDiscEditAmt.BackColor = System.Drawing.Color.MediumBlue
        Me.lblCapDiscEditAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCapDiscEditAmt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCapDiscEditAmt.ForeColor = System.Drawing.Color.White
        Me.lblCapDiscEditAmt.Location = New System.Drawing.Point(262, 103)
        Me.lblCapDiscEditAmt.Name = "lblCapDiscEditAmt"
        Me.lblCapDiscEditAmt.Size = New System.Drawing.Size(101, 20)
        Me.lblCapDiscEditAmt.TabIndex = 13
        Me.lblCapDiscEditAmt.Text = "0"
        Me.lblCapDiscEditAmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCapPrice
        '
        Me.lblCapPrice.BackColor = System.Drawing.Color.MediumBlue
        Me.lblCapPrice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCapPrice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCapPrice.ForeColor = System.Drawing.Color.White
        Me.lblCapPrice.Location = New System.Drawing.Point(262, 77)
        Me.lblCapPrice.Name = "lblCapPrice"
        Me.lblCapPrice.Size = New System.Drawing.Size(101, 20)
        Me.lblCapPrice.TabIndex = 11
        Me.lblCapPrice.Text = "0"
        Me.lblCapPrice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCapSubTotalEdit
        '
        Me.lblCapSubTotalEdit.BackColor = System.Drawing.Color.MediumBlue
        Me.lblCapSubTotalEdit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCapSubTotalEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCapSubTotalEdit.ForeColor = System.Drawing.Color.White
        Me.lblCapSubTotalEdit.Location = New System.Drawing.Point(262, 129)
        Me.lblCapSubTotalEdit.Name = "lblCapSubTotalEdit"
        Me.lblCapSubTotalEdit.Size = New System.Drawing.Size(101, 20)
        Me.lblCapSubTotalEdit.TabIndex = 15
        Me.lblCapSubTotalEdit.Text = "0"
        Me.lblCapSubTotalEdit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(189, 133)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(53, 13)
        Me.Label19.TabIndex = 14
        Me.Label19.Text = "Sub Total"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(144, 106)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(15, 13)
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "%"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(189, 106)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(67, 13)
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "Disc Amount"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 106)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(54, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Disc Rate"
        '
        'txtDiscRateEdit
        '
        Me.txtDiscRateEdit.Location = New System.Drawing.Point(74, 103)
        Me.txtDiscRateEdit.MaxLength = 20
        Me.txtDiscRateEdit.Name = "txtDiscRateEdit"
        Me.txtDiscRateEdit.Size = New System.Drawing.Size(64, 20)
        Me.txtDiscRateEdit.TabIndex = 8
        Me.txtDiscRateEdit.Text = "0"
        Me.txtDiscRateEdit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(189, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Price"
        '
        'lblUOM
        '
        Me.lblUOM.AutoSize = True
        Me.lblUOM.Location = New System.Drawing.Point(144, 80)
        Me.lblUOM.Name = "lblUOM"
        Me.lblUOM.Size = New System.Drawing.Size(32, 13)
        Me.lblUOM.TabIndex = 6
        Me.lblUOM.Text = "UOM"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(4, 3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(101, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Change Qty Item"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(14, 80)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(23, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Qty"
        '
        'txtQty
        '
        Me.txtQty.Location = New System.Drawing.Point(74, 77)
        Me.txtQty.MaxLength = 20
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(64, 20)
        Me.txtQty.TabIndex = 5
        Me.txtQty.Text = "0"
        Me.txtQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(14, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(27, 13)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Item"
        '
        'txtItemName
        '
        Me.txtItemName.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtItemName.Location = New System.Drawing.Point(74, 51)
        Me.txtItemName.MaxLength = 20
        Me.txtItemName.Name = "txtItemName"
        Me.txtItemName.ReadOnly = True
        Me.txtItemName.Size = New System.Drawing.Size(289, 20)
        Me.txtItemName.TabIndex = 3
        Me.txtItemName.TabStop = False
        '
        'txtItemID
        '
        Me.txtItemID.BackColor = System.Drawing.Color.White
        Me.txtItemID.Location = New System.Drawing.Point(74, 25)
        Me.txtItemID.MaxLength = 20
        Me.txtItemID.Name = "txtItemID"
        Me.txtItemID.ReadOnly = True
        Me.txtItemID.Size = New System.Drawing.Size(139, 20)
        Me.txtItemID.TabIndex = 2
        Me.txtItemID.TabStop = False
        '
        'btnProcess
        '
        Me.btnProcess.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProcess.Image = My.Resources.Resources.checkmark_26
        Me.btnProcess.Location = New System.Drawing.Point(183, 159)
        Me.btnProcess.Name = "btnProcess"
        Me.btnProcess.Size = New System.Drawing.Size(89, 38)
        Me.btnProcess.TabIndex = 16
        Me.btnProcess.Text = "&OK"
        Me.btnProcess.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnProcess.UseVisualStyleBackColor = True
        '
        'btnCancelEdit
        '
        Me.btnCancelEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelEdit.Image = My.Resources.Resources.undo_26
        Me.btnCancelEdit.Location = New System.Drawing.Point(278, 159)
        Me.btnCancelEdit.Name = "btnCancelEdit"
        Me.btnCancelEdit.Size = New System.Drawing.Size(89, 38)
        Me.btnCancelEdit.TabIndex = 17
        Me.btnCancelEdit.Text = "&Cancel"
        Me.btnCancelEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancelEdit.UseVisualStyleBackColor = True
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.White
        Me.txtID.Location = New System.Drawing.Point(35, 132)
        Me.txtID.MaxLength = 20
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(63, 20)
        Me.txtID.TabIndex = 4
        Me.txtID.Visible = False
        '
        'txtRemark
        '
        Me.txtRemark.BackColor = System.Drawing.Color.White
        Me.txtRemark.Location = New System.Drawing.Point(4, 433)
        Me.txtRemark.MaxLength = 2000
        Me.txtRemark.Multiline = True
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(323, 59)
        Me.txtRemark.TabIndex = 11
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(1, 416)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 13)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Remark"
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
        Me.pnlAmount.Controls.Add(Me.Label2)
        Me.pnlAmount.Controls.Add(Me.Label3)
        Me.pnlAmount.Controls.Add(Me.Label4)
        Me.pnlAmount.Location = New System.Drawing.Point(529, 390)
        Me.pnlAmount.Name = "pnlAmount"
        Me.pnlAmount.Size = New System.Drawing.Size(290, 130)
        Me.pnlAmount.TabIndex = 14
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
        Me.txtTaxRate.ReadOnly = True
        Me.txtTaxRate.Size = New System.Drawing.Size(44, 20)
        Me.txtTaxRate.TabIndex = 9
        Me.txtTaxRate.TabStop = False
        Me.txtTaxRate.Text = "0.00"
        Me.txtTaxRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Total"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "PPN"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Sub Total"
        '
        'chkPosted
        '
        Me.chkPosted.AutoSize = True
        Me.chkPosted.Location = New System.Drawing.Point(760, 4)
        Me.chkPosted.Name = "chkPosted"
        Me.chkPosted.Size = New System.Drawing.Size(59, 17)
        Me.chkPosted.TabIndex = 1
        Me.chkPosted.Text = "Posted"
        Me.chkPosted.UseVisualStyleBackColor = True
        '
        'pnlAdd
        '
        Me.pnlAdd.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlAdd.Controls.Add(Me.Label23)
        Me.pnlAdd.Controls.Add(Me.Label24)
        Me.pnlAdd.Controls.Add(Me.txtDiscRateAdd)
        Me.pnlAdd.Controls.Add(Me.lblAdd_DiscAmt)
        Me.pnlAdd.Controls.Add(Me.lblAdd_Price)
        Me.pnlAdd.Controls.Add(Me.lblAdd_SubTotal)
        Me.pnlAdd.Controls.Add(Me.Label26)
        Me.pnlAdd.Controls.Add(Me.Label27)
        Me.pnlAdd.Controls.Add(Me.Label28)
        Me.pnlAdd.Controls.Add(Me.Label18)
        Me.pnlAdd.Controls.Add(Me.lblAdd_QtySisa)
        Me.pnlAdd.Controls.Add(Me.btnProcessAdd)
        Me.pnlAdd.Controls.Add(Me.btnCancelAdd)
        Me.pnlAdd.Controls.Add(Me.lblUOMAdd)
        Me.pnlAdd.Controls.Add(Me.Label20)
        Me.pnlAdd.Controls.Add(Me.txtQtyAdd)
        Me.pnlAdd.Controls.Add(Me.Label21)
        Me.pnlAdd.Controls.Add(Me.Label22)
        Me.pnlAdd.Controls.Add(Me.txtItemNameAdd)
        Me.pnlAdd.Controls.Add(Me.txtItemIDAdd)
        Me.pnlAdd.Location = New System.Drawing.Point(403, 154)
        Me.pnlAdd.Name = "pnlAdd"
        Me.pnlAdd.Size = New System.Drawing.Size(407, 202)
        Me.pnlAdd.TabIndex = 6
        Me.pnlAdd.Visible = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(179, 106)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(15, 13)
        Me.Label23.TabIndex = 8
        Me.Label23.Text = "%"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(49, 106)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(54, 13)
        Me.Label24.TabIndex = 6
        Me.Label24.Text = "Disc Rate"
        '
        'txtDiscRateAdd
        '
        Me.txtDiscRateAdd.Location = New System.Drawing.Point(109, 103)
        Me.txtDiscRateAdd.MaxLength = 20
        Me.txtDiscRateAdd.Name = "txtDiscRateAdd"
        Me.txtDiscRateAdd.Size = New System.Drawing.Size(64, 20)
        Me.txtDiscRateAdd.TabIndex = 7
        Me.txtDiscRateAdd.Text = "0"
        Me.txtDiscRateAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAdd_DiscAmt
        '
        Me.lblAdd_DiscAmt.BackColor = System.Drawing.Color.MediumBlue
        Me.lblAdd_DiscAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAdd_DiscAmt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblAdd_DiscAmt.ForeColor = System.Drawing.Color.White
        Me.lblAdd_DiscAmt.Location = New System.Drawing.Point(297, 103)
        Me.lblAdd_DiscAmt.Name = "lblAdd_DiscAmt"
        Me.lblAdd_DiscAmt.Size = New System.Drawing.Size(101, 20)
        Me.lblAdd_DiscAmt.TabIndex = 14
        Me.lblAdd_DiscAmt.Text = "0"
        Me.lblAdd_DiscAmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAdd_Price
        '
        Me.lblAdd_Price.BackColor = System.Drawing.Color.MediumBlue
        Me.lblAdd_Price.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAdd_Price.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblAdd_Price.ForeColor = System.Drawing.Color.White
        Me.lblAdd_Price.Location = New System.Drawing.Point(297, 78)
        Me.lblAdd_Price.Name = "lblAdd_Price"
        Me.lblAdd_Price.Size = New System.Drawing.Size(101, 20)
        Me.lblAdd_Price.TabIndex = 12
        Me.lblAdd_Price.Text = "0"
        Me.lblAdd_Price.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAdd_SubTotal
        '
        Me.lblAdd_SubTotal.BackColor = System.Drawing.Color.MediumBlue
        Me.lblAdd_SubTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAdd_SubTotal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblAdd_SubTotal.ForeColor = System.Drawing.Color.White
        Me.lblAdd_SubTotal.Location = New System.Drawing.Point(297, 129)
        Me.lblAdd_SubTotal.Name = "lblAdd_SubTotal"
        Me.lblAdd_SubTotal.Size = New System.Drawing.Size(101, 20)
        Me.lblAdd_SubTotal.TabIndex = 16
        Me.lblAdd_SubTotal.Text = "0"
        Me.lblAdd_SubTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(224, 133)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(53, 13)
        Me.Label26.TabIndex = 15
        Me.Label26.Text = "Sub Total"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(224, 107)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(67, 13)
        Me.Label27.TabIndex = 13
        Me.Label27.Text = "Disc Amount"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(224, 81)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(31, 13)
        Me.Label28.TabIndex = 11
        Me.Label28.Text = "Price"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(29, 130)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(72, 13)
        Me.Label18.TabIndex = 9
        Me.Label18.Text = "DO Qty Left ="
        '
        'lblAdd_QtySisa
        '
        Me.lblAdd_QtySisa.AutoSize = True
        Me.lblAdd_QtySisa.Location = New System.Drawing.Point(106, 130)
        Me.lblAdd_QtySisa.Name = "lblAdd_QtySisa"
        Me.lblAdd_QtySisa.Size = New System.Drawing.Size(46, 13)
        Me.lblAdd_QtySisa.TabIndex = 10
        Me.lblAdd_QtySisa.Text = "Qty Sisa"
        '
        'btnProcessAdd
        '
        Me.btnProcessAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProcessAdd.Image = My.Resources.Resources.checkmark_26
        Me.btnProcessAdd.Location = New System.Drawing.Point(214, 161)
        Me.btnProcessAdd.Name = "btnProcessAdd"
        Me.btnProcessAdd.Size = New System.Drawing.Size(89, 38)
        Me.btnProcessAdd.TabIndex = 17
        Me.btnProcessAdd.Text = "&OK"
        Me.btnProcessAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnProcessAdd.UseVisualStyleBackColor = True
        '
        'btnCancelAdd
        '
        Me.btnCancelAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelAdd.Image = My.Resources.Resources.undo_26
        Me.btnCancelAdd.Location = New System.Drawing.Point(309, 161)
        Me.btnCancelAdd.Name = "btnCancelAdd"
        Me.btnCancelAdd.Size = New System.Drawing.Size(89, 38)
        Me.btnCancelAdd.TabIndex = 18
        Me.btnCancelAdd.Text = "&Cancel"
        Me.btnCancelAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancelAdd.UseVisualStyleBackColor = True
        '
        'lblUOMAdd
        '
        Me.lblUOMAdd.AutoSize = True
        Me.lblUOMAdd.Location = New System.Drawing.Point(179, 80)
        Me.lblUOMAdd.Name = "lblUOMAdd"
        Me.lblUOMAdd.Size = New System.Drawing.Size(32, 13)
        Me.lblUOMAdd.TabIndex = 5
        Me.lblUOMAdd.Text = "UOM"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(64, 80)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(23, 13)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "Qty"
        '
        'txtQtyAdd
        '
        Me.txtQtyAdd.Location = New System.Drawing.Point(109, 77)
        Me.txtQtyAdd.MaxLength = 20
        Me.txtQtyAdd.Name = "txtQtyAdd"
        Me.txtQtyAdd.Size = New System.Drawing.Size(64, 20)
        Me.txtQtyAdd.TabIndex = 4
        Me.txtQtyAdd.Text = "0"
        Me.txtQtyAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(4, 3)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(57, 13)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "Add Item"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(4, 28)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(99, 13)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Item [F1] / Barcode"
        '
        'txtItemNameAdd
        '
        Me.txtItemNameAdd.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtItemNameAdd.Location = New System.Drawing.Point(109, 51)
        Me.txtItemNameAdd.MaxLength = 20
        Me.txtItemNameAdd.Name = "txtItemNameAdd"
        Me.txtItemNameAdd.ReadOnly = True
        Me.txtItemNameAdd.Size = New System.Drawing.Size(289, 20)
        Me.txtItemNameAdd.TabIndex = 2
        Me.txtItemNameAdd.TabStop = False
        '
        'txtItemIDAdd
        '
        Me.txtItemIDAdd.BackColor = System.Drawing.Color.White
        Me.txtItemIDAdd.Location = New System.Drawing.Point(109, 25)
        Me.txtItemIDAdd.MaxLength = 50
        Me.txtItemIDAdd.Name = "txtItemIDAdd"
        Me.txtItemIDAdd.Size = New System.Drawing.Size(139, 20)
        Me.txtItemIDAdd.TabIndex = 1
        Me.txtItemIDAdd.TabStop = False
        '
        'btnAddItem
        '
        Me.btnAddItem.Location = New System.Drawing.Point(3, 390)
        Me.btnAddItem.Name = "btnAddItem"
        Me.btnAddItem.Size = New System.Drawing.Size(69, 23)
        Me.btnAddItem.TabIndex = 7
        Me.btnAddItem.Text = "&Add Item"
        Me.btnAddItem.UseVisualStyleBackColor = True
        '
        'frmTrn_SalesReturnDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(822, 564)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnAddItem)
        Me.Controls.Add(Me.pnlAdd)
        Me.Controls.Add(Me.chkPosted)
        Me.Controls.Add(Me.pnlEdit)
        Me.Controls.Add(Me.pnlAmount)
        Me.Controls.Add(Me.txtRemark)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.btnDel)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.lblUpdate)
        Me.Controls.Add(Me.lblEntry)
        Me.Controls.Add(Me.pnlData)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.dg1)
        Me.Controls.Add(Me.lblMode)
        Me.Controls.Add(Me.btnSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTrn_SalesReturnDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sales Return Detail"
        Me.pnlData.ResumeLayout(False)
        Me.pnlData.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlEdit.ResumeLayout(False)
        Me.pnlEdit.PerformLayout()
        Me.pnlAmount.ResumeLayout(False)
        Me.pnlAmount.PerformLayout()
        Me.pnlAdd.ResumeLayout(False)
        Me.pnlAdd.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

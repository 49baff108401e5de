Partial Class frmTrn_GoodRcvNoPODetail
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
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlData = New System.Windows.Forms.Panel()
        Me.cboSloc = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpConsEnd = New System.Windows.Forms.DateTimePicker()
        Me.dtpConsBegin = New System.Windows.Forms.DateTimePicker()
        Me.chkConsigment = New System.Windows.Forms.CheckBox()
        Me.txtSuppName = New System.Windows.Forms.TextBox()
        Me.txtSuppID = New System.Windows.Forms.TextBox()
        Me.lblSupp = New System.Windows.Forms.Label()
        Me.txtReceiveBy = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtVehicleNo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtRefNo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDeliverBy = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpRcvDate = New System.Windows.Forms.DateTimePicker()
        Me.txtRcvNo = New System.Windows.Forms.TextBox()
        Me.lblIDCap = New System.Windows.Forms.Label()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_DiscRate1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_DiscRate2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_DiscAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_SubTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_BaseQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_BaseUOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Factor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_ExpDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.lblUpdate = New System.Windows.Forms.Label()
        Me.lblEntry = New System.Windows.Forms.Label()
        Me.btnDel = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.txtRemark = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.chkPosted = New System.Windows.Forms.CheckBox()
        Me.pnlAmount = New System.Windows.Forms.Panel()
        Me.txtDiscAmount = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblCapDiscRateAmount = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtDiscRate = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblCapTotal = New System.Windows.Forms.Label()
        Me.lblCapPPNAmount = New System.Windows.Forms.Label()
        Me.lblCapSubTotal = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtTaxRate = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TabCItem = New System.Windows.Forms.TabControl()
        Me.TabPItem = New System.Windows.Forms.TabPage()
        Me.pnlImport = New System.Windows.Forms.Panel()
        Me.btnBrowseImp = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtFileExcel = New System.Windows.Forms.TextBox()
        Me.lblModeEdit = New System.Windows.Forms.Label()
        Me.btnOKImp = New System.Windows.Forms.Button()
        Me.btnCancelImp = New System.Windows.Forms.Button()
        Me.TabPItemCons = New System.Windows.Forms.TabPage()
        Me.dg2 = New System.Windows.Forms.DataGridView()
        Me.dg2_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_SubTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_BranchID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_BranchName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.ofdPDT = New System.Windows.Forms.OpenFileDialog()
        Me.btnPdt = New System.Windows.Forms.Button()
        Me.pnlData.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAmount.SuspendLayout()
        Me.TabCItem.SuspendLayout()
        Me.TabPItem.SuspendLayout()
        Me.pnlImport.SuspendLayout()
        Me.TabPItemCons.SuspendLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlData
        '
        Me.pnlData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlData.Controls.Add(Me.cboSloc)
        Me.pnlData.Controls.Add(Me.Label2)
        Me.pnlData.Controls.Add(Me.dtpConsEnd)
        Me.pnlData.Controls.Add(Me.dtpConsBegin)
        Me.pnlData.Controls.Add(Me.chkConsigment)
        Me.pnlData.Controls.Add(Me.txtSuppName)
        Me.pnlData.Controls.Add(Me.txtSuppID)
        Me.pnlData.Controls.Add(Me.lblSupp)
        Me.pnlData.Controls.Add(Me.txtReceiveBy)
        Me.pnlData.Controls.Add(Me.Label7)
        Me.pnlData.Controls.Add(Me.txtVehicleNo)
        Me.pnlData.Controls.Add(Me.Label4)
        Me.pnlData.Controls.Add(Me.txtRefNo)
        Me.pnlData.Controls.Add(Me.Label6)
        Me.pnlData.Controls.Add(Me.txtDeliverBy)
        Me.pnlData.Controls.Add(Me.Label3)
        Me.pnlData.Controls.Add(Me.Label1)
        Me.pnlData.Controls.Add(Me.dtpRcvDate)
        Me.pnlData.Controls.Add(Me.txtRcvNo)
        Me.pnlData.Controls.Add(Me.lblIDCap)
        Me.pnlData.Location = New System.Drawing.Point(3, 24)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Size = New System.Drawing.Size(816, 115)
        Me.pnlData.TabIndex = 1
        '
        'cboSloc
        '
        Me.cboSloc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSloc.FormattingEnabled = True
        Me.cboSloc.Location = New System.Drawing.Point(664, 85)
        Me.cboSloc.Name = "cboSloc"
        Me.cboSloc.Size = New System.Drawing.Size(132, 21)
        Me.cboSloc.TabIndex = 23
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(574, 89)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Sloc Name"
        '
        'dtpConsEnd
        '
        Me.dtpConsEnd.CustomFormat = "dd-MMM-yyyy"
        Me.dtpConsEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpConsEnd.Location = New System.Drawing.Point(407, 34)
        Me.dtpConsEnd.Name = "dtpConsEnd"
        Me.dtpConsEnd.Size = New System.Drawing.Size(132, 20)
        Me.dtpConsEnd.TabIndex = 6
        '
        'dtpConsBegin
        '
        Me.dtpConsBegin.CustomFormat = "dd-MMM-yyyy"
        Me.dtpConsBegin.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpConsBegin.Location = New System.Drawing.Point(269, 34)
        Me.dtpConsBegin.Name = "dtpConsBegin"
        Me.dtpConsBegin.Size = New System.Drawing.Size(132, 20)
        Me.dtpConsBegin.TabIndex = 5
        '
        'chkConsigment
        '
        Me.chkConsigment.AutoSize = True
        Me.chkConsigment.Location = New System.Drawing.Point(269, 10)
        Me.chkConsigment.Name = "chkConsigment"
        Me.chkConsigment.Size = New System.Drawing.Size(87, 17)
        Me.chkConsigment.TabIndex = 4
        Me.chkConsigment.Text = "Consignment"
        Me.chkConsigment.UseVisualStyleBackColor = True
        '
        'txtSuppName
        '
        Me.txtSuppName.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtSuppName.Location = New System.Drawing.Point(200, 60)
        Me.txtSuppName.MaxLength = 100
        Me.txtSuppName.Name = "txtSuppName"
        Me.txtSuppName.ReadOnly = True
        Me.txtSuppName.Size = New System.Drawing.Size(339, 20)
        Me.txtSuppName.TabIndex = 9
        Me.txtSuppName.TabStop = False
        '
        'txtSuppID
        '
        Me.txtSuppID.Location = New System.Drawing.Point(111, 60)
        Me.txtSuppID.MaxLength = 20
        Me.txtSuppID.Name = "txtSuppID"
        Me.txtSuppID.Size = New System.Drawing.Size(86, 20)
        Me.txtSuppID.TabIndex = 8
        '
        'lblSupp
        '
        Me.lblSupp.AutoSize = True
        Me.lblSupp.Location = New System.Drawing.Point(9, 63)
        Me.lblSupp.Name = "lblSupp"
        Me.lblSupp.Size = New System.Drawing.Size(66, 13)
        Me.lblSupp.TabIndex = 7
        Me.lblSupp.Text = "Supplier [F1]"
        '
        'txtReceiveBy
        '
        Me.txtReceiveBy.BackColor = System.Drawing.Color.White
        Me.txtReceiveBy.Location = New System.Drawing.Point(664, 60)
        Me.txtReceiveBy.MaxLength = 20
        Me.txtReceiveBy.Name = "txtReceiveBy"
        Me.txtReceiveBy.Size = New System.Drawing.Size(132, 20)
        Me.txtReceiveBy.TabIndex = 17
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(574, 63)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Receive By"
        '
        'txtVehicleNo
        '
        Me.txtVehicleNo.BackColor = System.Drawing.Color.White
        Me.txtVehicleNo.Location = New System.Drawing.Point(664, 34)
        Me.txtVehicleNo.MaxLength = 20
        Me.txtVehicleNo.Name = "txtVehicleNo"
        Me.txtVehicleNo.Size = New System.Drawing.Size(132, 20)
        Me.txtVehicleNo.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(574, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Vehicle No"
        '
        'txtRefNo
        '
        Me.txtRefNo.BackColor = System.Drawing.Color.White
        Me.txtRefNo.Location = New System.Drawing.Point(111, 86)
        Me.txtRefNo.MaxLength = 20
        Me.txtRefNo.Name = "txtRefNo"
        Me.txtRefNo.Size = New System.Drawing.Size(132, 20)
        Me.txtRefNo.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 89)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Ref No"
        '
        'txtDeliverBy
        '
        Me.txtDeliverBy.BackColor = System.Drawing.Color.White
        Me.txtDeliverBy.Location = New System.Drawing.Point(664, 8)
        Me.txtDeliverBy.MaxLength = 20
        Me.txtDeliverBy.Name = "txtDeliverBy"
        Me.txtDeliverBy.Size = New System.Drawing.Size(132, 20)
        Me.txtDeliverBy.TabIndex = 13
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(574, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Deliver By"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Receive Date"
        '
        'dtpRcvDate
        '
        Me.dtpRcvDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpRcvDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRcvDate.Location = New System.Drawing.Point(111, 34)
        Me.dtpRcvDate.Name = "dtpRcvDate"
        Me.dtpRcvDate.Size = New System.Drawing.Size(132, 20)
        Me.dtpRcvDate.TabIndex = 3
        '
        'txtRcvNo
        '
        Me.txtRcvNo.BackColor = System.Drawing.Color.White
        Me.txtRcvNo.Location = New System.Drawing.Point(111, 8)
        Me.txtRcvNo.MaxLength = 20
        Me.txtRcvNo.Name = "txtRcvNo"
        Me.txtRcvNo.ReadOnly = True
        Me.txtRcvNo.Size = New System.Drawing.Size(132, 20)
        Me.txtRcvNo.TabIndex = 1
        Me.txtRcvNo.TabStop = False
        Me.txtRcvNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblIDCap
        '
        Me.lblIDCap.AutoSize = True
        Me.lblIDCap.Location = New System.Drawing.Point(9, 11)
        Me.lblIDCap.Name = "lblIDCap"
        Me.lblIDCap.Size = New System.Drawing.Size(64, 13)
        Me.lblIDCap.TabIndex = 0
        Me.lblIDCap.Text = "Receive No"
        '
        'dg1
        '
        Me.dg1.AllowUserToAddRows = False
        Me.dg1.AllowUserToDeleteRows = False
        Me.dg1.AllowUserToResizeRows = False
        Me.dg1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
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
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_ItemID, Me.dg1_ItemName, Me.dg1_Qty, Me.dg1_UOM, Me.dg1_Price, Me.dg1_DiscRate1, Me.dg1_DiscRate2, Me.dg1_DiscAmount, Me.dg1_SubTotal, Me.dg1_BaseQty, Me.dg1_BaseUOM, Me.dg1_Factor, Me.dg1_ExpDate})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg1.DefaultCellStyle = DataGridViewCellStyle2
        Me.dg1.EnableHeadersVisualStyles = False
        Me.dg1.Location = New System.Drawing.Point(0, 0)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(807, 261)
        Me.dg1.TabIndex = 3
        '
        'dg1_No
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_No.DefaultCellStyle = DataGridViewCellStyle4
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
        Me.dg1_ItemID.Width = 80
        '
        'dg1_ItemName
        '
        Me.dg1_ItemName.HeaderText = "Item Name"
        Me.dg1_ItemName.Name = "dg1_ItemName"
        Me.dg1_ItemName.ReadOnly = True
        Me.dg1_ItemName.Width = 250
        '
        'dg1_Qty
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.dg1_Qty.DefaultCellStyle = DataGridViewCellStyle5
        Me.dg1_Qty.HeaderText = "Qty"
        Me.dg1_Qty.Name = "dg1_Qty"
        Me.dg1_Qty.ReadOnly = True
        Me.dg1_Qty.Width = 50
        '
        'dg1_UOM
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_UOM.DefaultCellStyle = DataGridViewCellStyle6
        Me.dg1_UOM.HeaderText = "UOM"
        Me.dg1_UOM.Name = "dg1_UOM"
        Me.dg1_UOM.ReadOnly = True
        Me.dg1_UOM.Width = 60
        '
        'dg1_Price
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.dg1_Price.DefaultCellStyle = DataGridViewCellStyle7
        Me.dg1_Price.HeaderText = "Price"
        Me.dg1_Price.Name = "dg1_Price"
        Me.dg1_Price.ReadOnly = True
        '
        'dg1_DiscRate1
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.dg1_DiscRate1.DefaultCellStyle = DataGridViewCellStyle8
        Me.dg1_DiscRate1.HeaderText = "Disc Rate 1"
        Me.dg1_DiscRate1.Name = "dg1_DiscRate1"
        Me.dg1_DiscRate1.ReadOnly = True
        '
        'dg1_DiscRate2
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.dg1_DiscRate2.DefaultCellStyle = DataGridViewCellStyle9
        Me.dg1_DiscRate2.HeaderText = "Disc Rate 2"
        Me.dg1_DiscRate2.Name = "dg1_DiscRate2"
        Me.dg1_DiscRate2.ReadOnly = True
        '
        'dg1_DiscAmount
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.dg1_DiscAmount.DefaultCellStyle = DataGridViewCellStyle10
        Me.dg1_DiscAmount.HeaderText = "Disc Amount"
        Me.dg1_DiscAmount.Name = "dg1_DiscAmount"
        Me.dg1_DiscAmount.ReadOnly = True
        '
        'dg1_SubTotal
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.dg1_SubTotal.DefaultCellStyle = DataGridViewCellStyle11
        Me.dg1_SubTotal.HeaderText = "Sub Total"
        Me.dg1_SubTotal.Name = "dg1_SubTotal"
        Me.dg1_SubTotal.ReadOnly = True
        '
        'dg1_BaseQty
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N2"
        Me.dg1_BaseQty.DefaultCellStyle = DataGridViewCellStyle12
        Me.dg1_BaseQty.HeaderText = "Base Qty"
        Me.dg1_BaseQty.Name = "dg1_BaseQty"
        Me.dg1_BaseQty.ReadOnly = True
        Me.dg1_BaseQty.Width = 80
        '
        'dg1_BaseUOM
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_BaseUOM.DefaultCellStyle = DataGridViewCellStyle13
        Me.dg1_BaseUOM.HeaderText = "Base UOM"
        Me.dg1_BaseUOM.Name = "dg1_BaseUOM"
        Me.dg1_BaseUOM.ReadOnly = True
        Me.dg1_BaseUOM.Width = 90
        '
        'dg1_Factor
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "N2"
        Me.dg1_Factor.DefaultCellStyle = DataGridViewCellStyle14
        Me.dg1_Factor.HeaderText = "Factor"
        Me.dg1_Factor.Name = "dg1_Factor"
        Me.dg1_Factor.ReadOnly = True
        Me.dg1_Factor.Width = 60
        '
        'dg1_ExpDate
        '
        DataGridViewCellStyle15.Format = "d"
        DataGridViewCellStyle15.NullValue = Nothing
        Me.dg1_ExpDate.DefaultCellStyle = DataGridViewCellStyle15
        Me.dg1_ExpDate.HeaderText = "Expired Date"
        Me.dg1_ExpDate.Name = "dg1_ExpDate"
        Me.dg1_ExpDate.ReadOnly = True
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
        Me.lblUpdate.Location = New System.Drawing.Point(0, 600)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(57, 13)
        Me.lblUpdate.TabIndex = 14
        Me.lblUpdate.Text = "Update By"
        '
        'lblEntry
        '
        Me.lblEntry.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEntry.AutoSize = True
        Me.lblEntry.Location = New System.Drawing.Point(0, 581)
        Me.lblEntry.Name = "lblEntry"
        Me.lblEntry.Size = New System.Drawing.Size(46, 13)
        Me.lblEntry.TabIndex = 13
        Me.lblEntry.Text = "Entry By"
        '
        'btnDel
        '
        Me.btnDel.Location = New System.Drawing.Point(153, 438)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(69, 23)
        Me.btnDel.TabIndex = 7
        Me.btnDel.Text = "&Delete Item"
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(78, 438)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(69, 23)
        Me.btnEdit.TabIndex = 6
        Me.btnEdit.Text = "&Edit Item"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.White
        Me.txtID.Location = New System.Drawing.Point(41, 218)
        Me.txtID.MaxLength = 20
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(63, 20)
        Me.txtID.TabIndex = 4
        Me.txtID.Visible = False
        '
        'txtRemark
        '
        Me.txtRemark.BackColor = System.Drawing.Color.White
        Me.txtRemark.Location = New System.Drawing.Point(4, 485)
        Me.txtRemark.MaxLength = 2000
        Me.txtRemark.Multiline = True
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(323, 59)
        Me.txtRemark.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(1, 468)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 13)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Remark"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Image = My.Resources.Resources.undo_26
        Me.btnCancel.Location = New System.Drawing.Point(730, 575)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(89, 38)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Image = My.Resources.Resources.save_26
        Me.btnSave.Location = New System.Drawing.Point(635, 575)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(89, 38)
        Me.btnSave.TabIndex = 11
        Me.btnSave.Text = "&Save"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(3, 438)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(69, 23)
        Me.btnAdd.TabIndex = 5
        Me.btnAdd.Text = "&Add Item"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'chkPosted
        '
        Me.chkPosted.AutoSize = True
        Me.chkPosted.Location = New System.Drawing.Point(760, 4)
        Me.chkPosted.Name = "chkPosted"
        Me.chkPosted.Size = New System.Drawing.Size(59, 17)
        Me.chkPosted.TabIndex = 2
        Me.chkPosted.Text = "Posted"
        Me.chkPosted.UseVisualStyleBackColor = True
        '
        'pnlAmount
        '
        Me.pnlAmount.Controls.Add(Me.txtDiscAmount)
        Me.pnlAmount.Controls.Add(Me.Label16)
        Me.pnlAmount.Controls.Add(Me.lblCapDiscRateAmount)
        Me.pnlAmount.Controls.Add(Me.Label15)
        Me.pnlAmount.Controls.Add(Me.txtDiscRate)
        Me.pnlAmount.Controls.Add(Me.Label17)
        Me.pnlAmount.Controls.Add(Me.lblCapTotal)
        Me.pnlAmount.Controls.Add(Me.lblCapPPNAmount)
        Me.pnlAmount.Controls.Add(Me.lblCapSubTotal)
        Me.pnlAmount.Controls.Add(Me.Label18)
        Me.pnlAmount.Controls.Add(Me.txtTaxRate)
        Me.pnlAmount.Controls.Add(Me.Label19)
        Me.pnlAmount.Controls.Add(Me.Label20)
        Me.pnlAmount.Controls.Add(Me.Label21)
        Me.pnlAmount.Location = New System.Drawing.Point(529, 438)
        Me.pnlAmount.Name = "pnlAmount"
        Me.pnlAmount.Size = New System.Drawing.Size(290, 130)
        Me.pnlAmount.TabIndex = 10
        '
        'txtDiscAmount
        '
        Me.txtDiscAmount.BackColor = System.Drawing.Color.White
        Me.txtDiscAmount.Enabled = False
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
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(136, 30)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(15, 13)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "%"
        '
        'txtDiscRate
        '
        Me.txtDiscRate.BackColor = System.Drawing.Color.White
        Me.txtDiscRate.Enabled = False
        Me.txtDiscRate.Location = New System.Drawing.Point(87, 27)
        Me.txtDiscRate.MaxLength = 20
        Me.txtDiscRate.Name = "txtDiscRate"
        Me.txtDiscRate.Size = New System.Drawing.Size(44, 20)
        Me.txtDiscRate.TabIndex = 3
        Me.txtDiscRate.Text = "0.00"
        Me.txtDiscRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(9, 30)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(45, 13)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "Disc %"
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
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(136, 81)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(15, 13)
        Me.Label18.TabIndex = 10
        Me.Label18.Text = "%"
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
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(9, 106)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(31, 13)
        Me.Label19.TabIndex = 12
        Me.Label19.Text = "Total"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(9, 81)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(29, 13)
        Me.Label20.TabIndex = 8
        Me.Label20.Text = "PPN"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(9, 6)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 13)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "Sub Total"
        '
        'TabCItem
        '
        Me.TabCItem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabCItem.Controls.Add(Me.TabPItem)
        Me.TabCItem.Controls.Add(Me.TabPItemCons)
        Me.TabCItem.Location = New System.Drawing.Point(3, 145)
        Me.TabCItem.Name = "TabCItem"
        Me.TabCItem.SelectedIndex = 0
        Me.TabCItem.Size = New System.Drawing.Size(815, 287)
        Me.TabCItem.TabIndex = 15
        '
        'TabPItem
        '
        Me.TabPItem.Controls.Add(Me.pnlImport)
        Me.TabPItem.Controls.Add(Me.dg1)
        Me.TabPItem.Location = New System.Drawing.Point(4, 22)
        Me.TabPItem.Name = "TabPItem"
        Me.TabPItem.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPItem.Size = New System.Drawing.Size(807, 261)
        Me.TabPItem.TabIndex = 0
        Me.TabPItem.Text = "Item"
        Me.TabPItem.UseVisualStyleBackColor = True
        '
        'pnlImport
        '
        Me.pnlImport.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlImport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlImport.Controls.Add(Me.btnBrowseImp)
        Me.pnlImport.Controls.Add(Me.Label9)
        Me.pnlImport.Controls.Add(Me.txtFileExcel)
        Me.pnlImport.Controls.Add(Me.lblModeEdit)
        Me.pnlImport.Controls.Add(Me.btnOKImp)
        Me.pnlImport.Controls.Add(Me.btnCancelImp)
        Me.pnlImport.Location = New System.Drawing.Point(178, 102)
        Me.pnlImport.Name = "pnlImport"
        Me.pnlImport.Size = New System.Drawing.Size(475, 120)
        Me.pnlImport.TabIndex = 32
        Me.pnlImport.Visible = False
        '
        'btnBrowseImp
        '
        Me.btnBrowseImp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseImp.Location = New System.Drawing.Point(398, 30)
        Me.btnBrowseImp.Name = "btnBrowseImp"
        Me.btnBrowseImp.Size = New System.Drawing.Size(70, 25)
        Me.btnBrowseImp.TabIndex = 3
        Me.btnBrowseImp.Text = "&Browse"
        Me.btnBrowseImp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBrowseImp.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(2, 36)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 13)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "File Location"
        '
        'txtFileExcel
        '
        Me.txtFileExcel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFileExcel.BackColor = System.Drawing.Color.White
        Me.txtFileExcel.Location = New System.Drawing.Point(75, 33)
        Me.txtFileExcel.MaxLength = 0
        Me.txtFileExcel.Name = "txtFileExcel"
        Me.txtFileExcel.Size = New System.Drawing.Size(317, 20)
        Me.txtFileExcel.TabIndex = 2
        '
        'lblModeEdit
        '
        Me.lblModeEdit.AutoSize = True
        Me.lblModeEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModeEdit.Location = New System.Drawing.Point(1, 9)
        Me.lblModeEdit.Name = "lblModeEdit"
        Me.lblModeEdit.Size = New System.Drawing.Size(158, 16)
        Me.lblModeEdit.TabIndex = 0
        Me.lblModeEdit.Text = "Import Item From PDT"
        '
        'btnOKImp
        '
        Me.btnOKImp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOKImp.Image = My.Resources.Resources.checkmark_26
        Me.btnOKImp.Location = New System.Drawing.Point(284, 77)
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
        Me.btnCancelImp.Location = New System.Drawing.Point(379, 77)
        Me.btnCancelImp.Name = "btnCancelImp"
        Me.btnCancelImp.Size = New System.Drawing.Size(89, 38)
        Me.btnCancelImp.TabIndex = 5
        Me.btnCancelImp.Text = "&Cancel"
        Me.btnCancelImp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancelImp.UseVisualStyleBackColor = True
        '
        'TabPItemCons
        '
        Me.TabPItemCons.Controls.Add(Me.dg2)
        Me.TabPItemCons.Location = New System.Drawing.Point(4, 22)
        Me.TabPItemCons.Name = "TabPItemCons"
        Me.TabPItemCons.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPItemCons.Size = New System.Drawing.Size(807, 261)
        Me.TabPItemCons.TabIndex = 1
        Me.TabPItemCons.Text = "Detail"
        Me.TabPItemCons.UseVisualStyleBackColor = True
        '
        'dg2
        '
        Me.dg2.AllowUserToAddRows = False
        Me.dg2.AllowUserToDeleteRows = False
        Me.dg2.AllowUserToResizeRows = False
        Me.dg2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg2.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.dg2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg2_No, Me.dg2_ItemID, Me.dg2_ItemName, Me.dg2_Qty, Me.dg2_UOM, Me.dg2_Price, Me.dg2_SubTotal, Me.dg2_BranchID, Me.dg2_BranchName})
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg2.DefaultCellStyle = DataGridViewCellStyle17
        Me.dg2.EnableHeadersVisualStyles = False
        Me.dg2.Location = New System.Drawing.Point(0, 0)
        Me.dg2.MultiSelect = False
        Me.dg2.Name = "dg2"
        Me.dg2.ReadOnly = True
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2.RowHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.dg2.RowHeadersVisible = False
        Me.dg2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg2.Size = New System.Drawing.Size(807, 261)
        Me.dg2.TabIndex = 4
        '
        'dg2_No
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg2_No.DefaultCellStyle = DataGridViewCellStyle19
        Me.dg2_No.HeaderText = "No"
        Me.dg2_No.Name = "dg2_No"
        Me.dg2_No.ReadOnly = True
        Me.dg2_No.Width = 40
        '
        'dg2_ItemID
        '
        Me.dg2_ItemID.HeaderText = "Item ID"
        Me.dg2_ItemID.Name = "dg2_ItemID"
        Me.dg2_ItemID.ReadOnly = True
        Me.dg2_ItemID.Width = 80
        '
        'dg2_ItemName
        '
        Me.dg2_ItemName.HeaderText = "Item Name"
        Me.dg2_ItemName.Name = "dg2_ItemName"
        Me.dg2_ItemName.ReadOnly = True
        Me.dg2_ItemName.Width = 250
        '
        'dg2_Qty
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "N0"
        DataGridViewCellStyle20.NullValue = Nothing
        Me.dg2_Qty.DefaultCellStyle = DataGridViewCellStyle20
        Me.dg2_Qty.HeaderText = "Qty"
        Me.dg2_Qty.Name = "dg2_Qty"
        Me.dg2_Qty.ReadOnly = True
        Me.dg2_Qty.Width = 50
        '
        'dg2_UOM
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg2_UOM.DefaultCellStyle = DataGridViewCellStyle21
        Me.dg2_UOM.HeaderText = "UOM"
        Me.dg2_UOM.Name = "dg2_UOM"
        Me.dg2_UOM.ReadOnly = True
        Me.dg2_UOM.Width = 60
        '
        'dg2_Price
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "N2"
        DataGridViewCellStyle22.NullValue = Nothing
        Me.dg2_Price.DefaultCellStyle = DataGridViewCellStyle22
        Me.dg2_Price.HeaderText = "Price"
        Me.dg2_Price.Name = "dg2_Price"
        Me.dg2_Price.ReadOnly = True
        '
        'dg2_SubTotal
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Format = "N2"
        DataGridViewCellStyle23.NullValue = Nothing
        Me.dg2_SubTotal.DefaultCellStyle = DataGridViewCellStyle23
        Me.dg2_SubTotal.HeaderText = "Sub Total"
        Me.dg2_SubTotal.Name = "dg2_SubTotal"
        Me.dg2_SubTotal.ReadOnly = True
        '
        'dg2_BranchID
        '
        Me.dg2_BranchID.HeaderText = "Branch ID"
        Me.dg2_BranchID.Name = "dg2_BranchID"
        Me.dg2_BranchID.ReadOnly = True
        Me.dg2_BranchID.Width = 80
        '
        'dg2_BranchName
        '
        Me.dg2_BranchName.HeaderText = "Branch Name"
        Me.dg2_BranchName.Name = "dg2_BranchName"
        Me.dg2_BranchName.ReadOnly = True
        Me.dg2_BranchName.Width = 300
        '
        'btnImport
        '
        Me.btnImport.Location = New System.Drawing.Point(228, 438)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(99, 23)
        Me.btnImport.TabIndex = 8
        Me.btnImport.Text = "&Import File PDT"
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'ofdPDT
        '
        Me.ofdPDT.RestoreDirectory = True
        Me.ofdPDT.Title = "Browse File From PDT"
        '
        'btnPdt
        '
        Me.btnPdt.Location = New System.Drawing.Point(333, 438)
        Me.btnPdt.Name = "btnPdt"
        Me.btnPdt.Size = New System.Drawing.Size(75, 23)
        Me.btnPdt.TabIndex = 56
        Me.btnPdt.Text = "&PDT Apps"
        Me.btnPdt.UseVisualStyleBackColor = True
        '
        'frmTrn_GoodRcvNoPODetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(822, 615)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnPdt)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.TabCItem)
        Me.Controls.Add(Me.pnlAmount)
        Me.Controls.Add(Me.chkPosted)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.txtRemark)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.btnDel)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.lblUpdate)
        Me.Controls.Add(Me.lblEntry)
        Me.Controls.Add(Me.pnlData)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblMode)
        Me.Controls.Add(Me.btnSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTrn_GoodRcvNoPODetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Goods Receive Without PO Detail"
        Me.pnlData.ResumeLayout(False)
        Me.pnlData.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAmount.ResumeLayout(False)
        Me.pnlAmount.PerformLayout()
        Me.TabCItem.ResumeLayout(False)
        Me.TabPItem.ResumeLayout(False)
        Me.pnlImport.ResumeLayout(False)
        Me.pnlImport.PerformLayout()
        Me.TabPItemCons.ResumeLayout(False)
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

Partial Class frmTrn_GoodRcvDetail
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim dg1_ColumnHeadersCellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dg1_SubTotal_CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim dg1_BaseQty_CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim dg1_BaseUOM_CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim dg1_Factor_CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim dg1_ExpDate_CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim dg1_DefaultCellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dg1_RowHeadersDefaultCellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dg1_No_CellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dg1_QtySisa_CellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dg1_Qty_CellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dg1_UOM_CellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dg1_Price_CellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dg1_DiscRate1_CellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dg1_DiscRate2_CellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dg1_DiscAmount_CellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        dg1_SubTotal_CellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        dg1_BaseQty_CellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        dg1_BaseUOM_CellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        dg1_Factor_CellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        dg1_ExpDate_CellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTrn_GoodRcvDetail))
        Me.pnlData = New System.Windows.Forms.Panel()
        Me.cboSloc = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtSuppName = New System.Windows.Forms.TextBox()
        Me.txtSuppID = New System.Windows.Forms.TextBox()
        Me.lblSupp = New System.Windows.Forms.Label()
        Me.txtPODate = New System.Windows.Forms.TextBox()
        Me.txtReceiveBy = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtVehicleNo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtRefNo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDeliverBy = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPONo = New System.Windows.Forms.TextBox()
        Me.lblPONo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpRcvDate = New System.Windows.Forms.DateTimePicker()
        Me.txtRcvNo = New System.Windows.Forms.TextBox()
        Me.lblIDCap = New System.Windows.Forms.Label()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_QtySisa = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.pnlEdit = New System.Windows.Forms.Panel()
        Me.dtExpEdit = New System.Windows.Forms.DateTimePicker()
        Me.Label18 = New System.Windows.Forms.Label()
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
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnAddItem = New System.Windows.Forms.Button()
        Me.pnlAdd = New System.Windows.Forms.Panel()
        Me.dtExpAdd = New System.Windows.Forms.DateTimePicker()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtFactorAdd = New System.Windows.Forms.TextBox()
        Me.txtBaseUOMAdd = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblAdd_DiscRate2 = New System.Windows.Forms.Label()
        Me.lblAdd_DiscRate1 = New System.Windows.Forms.Label()
        Me.lblAdd_Price = New System.Windows.Forms.Label()
        Me.lblAdd_QtySisa = New System.Windows.Forms.Label()
        Me.btnProcessAdd = New System.Windows.Forms.Button()
        Me.btnCancelAdd = New System.Windows.Forms.Button()
        Me.lblUOMAdd = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtQtyAdd = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtItemNameAdd = New System.Windows.Forms.TextBox()
        Me.txtItemIDAdd = New System.Windows.Forms.TextBox()
        Me.chkPosted = New System.Windows.Forms.CheckBox()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.ofdPDT = New System.Windows.Forms.OpenFileDialog()
        Me.pnlImport = New System.Windows.Forms.Panel()
        Me.btnBrowseImp = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtFileExcel = New System.Windows.Forms.TextBox()
        Me.lblModeEdit = New System.Windows.Forms.Label()
        Me.btnOKImp = New System.Windows.Forms.Button()
        Me.btnCancelImp = New System.Windows.Forms.Button()
        Me.btnPdt = New System.Windows.Forms.Button()
        Me.pnlData.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlEdit.SuspendLayout()
        Me.pnlAdd.SuspendLayout()
        Me.pnlImport.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlData
        '
        Me.pnlData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlData.Controls.Add(Me.cboSloc)
        Me.pnlData.Controls.Add(Me.Label15)
        Me.pnlData.Controls.Add(Me.txtSuppName)
        Me.pnlData.Controls.Add(Me.txtSuppID)
        Me.pnlData.Controls.Add(Me.lblSupp)
        Me.pnlData.Controls.Add(Me.txtPODate)
        Me.pnlData.Controls.Add(Me.txtReceiveBy)
        Me.pnlData.Controls.Add(Me.Label7)
        Me.pnlData.Controls.Add(Me.txtVehicleNo)
        Me.pnlData.Controls.Add(Me.Label4)
        Me.pnlData.Controls.Add(Me.txtRefNo)
        Me.pnlData.Controls.Add(Me.Label6)
        Me.pnlData.Controls.Add(Me.Label5)
        Me.pnlData.Controls.Add(Me.txtDeliverBy)
        Me.pnlData.Controls.Add(Me.Label3)
        Me.pnlData.Controls.Add(Me.txtPONo)
        Me.pnlData.Controls.Add(Me.lblPONo)
        Me.pnlData.Controls.Add(Me.Label1)
        Me.pnlData.Controls.Add(Me.dtpRcvDate)
        Me.pnlData.Controls.Add(Me.txtRcvNo)
        Me.pnlData.Controls.Add(Me.lblIDCap)
        Me.pnlData.Location = New System.Drawing.Point(3, 24)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Size = New System.Drawing.Size(816, 138)
        Me.pnlData.TabIndex = 1
        '
        'cboSloc
        '
        Me.cboSloc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSloc.FormattingEnabled = True
        Me.cboSloc.Location = New System.Drawing.Point(624, 110)
        Me.cboSloc.Name = "cboSloc"
        Me.cboSloc.Size = New System.Drawing.Size(132, 21)
        Me.cboSloc.TabIndex = 21
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(534, 115)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(59, 13)
        Me.Label15.TabIndex = 20
        Me.Label15.Text = "Sloc Name"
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
        'txtPODate
        '
        Me.txtPODate.BackColor = System.Drawing.Color.White
        Me.txtPODate.Location = New System.Drawing.Point(111, 112)
        Me.txtPODate.MaxLength = 20
        Me.txtPODate.Name = "txtPODate"
        Me.txtPODate.ReadOnly = True
        Me.txtPODate.Size = New System.Drawing.Size(132, 20)
        Me.txtPODate.TabIndex = 11
        Me.txtPODate.TabStop = False
        '
        'txtReceiveBy
        '
        Me.txtReceiveBy.BackColor = System.Drawing.Color.White
        Me.txtReceiveBy.Location = New System.Drawing.Point(624, 86)
        Me.txtReceiveBy.MaxLength = 20
        Me.txtReceiveBy.Name = "txtReceiveBy"
        Me.txtReceiveBy.Size = New System.Drawing.Size(132, 20)
        Me.txtReceiveBy.TabIndex = 19
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(534, 89)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Receive By"
        '
        'txtVehicleNo
        '
        Me.txtVehicleNo.BackColor = System.Drawing.Color.White
        Me.txtVehicleNo.Location = New System.Drawing.Point(624, 60)
        Me.txtVehicleNo.MaxLength = 20
        Me.txtVehicleNo.Name = "txtVehicleNo"
        Me.txtVehicleNo.Size = New System.Drawing.Size(132, 20)
        Me.txtVehicleNo.TabIndex = 17
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(534, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Vehicle No"
        '
        'txtRefNo
        '
        Me.txtRefNo.BackColor = System.Drawing.Color.White
        Me.txtRefNo.Location = New System.Drawing.Point(624, 8)
        Me.txtRefNo.MaxLength = 20
        Me.txtRefNo.Name = "txtRefNo"
        Me.txtRefNo.Size = New System.Drawing.Size(132, 20)
        Me.txtRefNo.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(534, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Ref No"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 115)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "PO Date"
        '
        'txtDeliverBy
        '
        Me.txtDeliverBy.BackColor = System.Drawing.Color.White
        Me.txtDeliverBy.Location = New System.Drawing.Point(624, 34)
        Me.txtDeliverBy.MaxLength = 20
        Me.txtDeliverBy.Name = "txtDeliverBy"
        Me.txtDeliverBy.Size = New System.Drawing.Size(132, 20)
        Me.txtDeliverBy.TabIndex = 15
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(534, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Deliver By"
        '
        'txtPONo
        '
        Me.txtPONo.BackColor = System.Drawing.Color.White
        Me.txtPONo.Location = New System.Drawing.Point(111, 86)
        Me.txtPONo.MaxLength = 20
        Me.txtPONo.Name = "txtPONo"
        Me.txtPONo.Size = New System.Drawing.Size(132, 20)
        Me.txtPONo.TabIndex = 8
        '
        'lblPONo
        '
        Me.lblPONo.AutoSize = True
        Me.lblPONo.Location = New System.Drawing.Point(9, 90)
        Me.lblPONo.Name = "lblPONo"
        Me.lblPONo.Size = New System.Drawing.Size(60, 13)
        Me.lblPONo.TabIndex = 7
        Me.lblPONo.Text = "PO No [F1]"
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
        Me.dg1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg1.BackgroundColor = System.Drawing.Color.White
        dg1_ColumnHeadersCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dg1_ColumnHeadersCellStyle.BackColor = System.Drawing.Color.Gainsboro
        dg1_ColumnHeadersCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dg1_ColumnHeadersCellStyle.ForeColor = System.Drawing.SystemColors.WindowText
        dg1_ColumnHeadersCellStyle.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dg1_ColumnHeadersCellStyle.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dg1_ColumnHeadersCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.ColumnHeadersDefaultCellStyle = dg1_ColumnHeadersCellStyle
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_ItemID, Me.dg1_ItemName, Me.dg1_QtySisa, Me.dg1_Qty, Me.dg1_UOM, Me.dg1_Price, Me.dg1_DiscRate1, Me.dg1_DiscRate2, Me.dg1_DiscAmount, Me.dg1_SubTotal, Me.dg1_BaseQty, Me.dg1_BaseUOM, Me.dg1_Factor, Me.dg1_ExpDate})
        dg1_DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dg1_DefaultCellStyle.BackColor = System.Drawing.SystemColors.Window
        dg1_DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dg1_DefaultCellStyle.ForeColor = System.Drawing.SystemColors.ControlText
        dg1_DefaultCellStyle.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dg1_DefaultCellStyle.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dg1_DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg1.DefaultCellStyle = dg1_DefaultCellStyle
        Me.dg1.EnableHeadersVisualStyles = False
        Me.dg1.Location = New System.Drawing.Point(3, 168)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        dg1_RowHeadersDefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dg1_RowHeadersDefaultCellStyle.BackColor = System.Drawing.SystemColors.Control
        dg1_RowHeadersDefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dg1_RowHeadersDefaultCellStyle.ForeColor = System.Drawing.SystemColors.WindowText
        dg1_RowHeadersDefaultCellStyle.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dg1_RowHeadersDefaultCellStyle.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dg1_RowHeadersDefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.RowHeadersDefaultCellStyle = dg1_RowHeadersDefaultCellStyle
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(816, 264)
        Me.dg1.TabIndex = 2
        '
        'dg1_No
        '
        dg1_No_CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_No.DefaultCellStyle = dg1_No_CellStyle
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
        dg1_QtySisa_CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        dg1_QtySisa_CellStyle.Format = "N2"
        Me.dg1_QtySisa.DefaultCellStyle = dg1_QtySisa_CellStyle
        Me.dg1_QtySisa.HeaderText = "Qty Left"
        Me.dg1_QtySisa.Name = "dg1_QtySisa"
        Me.dg1_QtySisa.ReadOnly = True
        Me.dg1_QtySisa.Width = 70
        '
        'dg1_Qty
        '
        dg1_Qty_CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        dg1_Qty_CellStyle.Format = "N2"
        Me.dg1_Qty.DefaultCellStyle = dg1_Qty_CellStyle
        Me.dg1_Qty.HeaderText = "Qty"
        Me.dg1_Qty.Name = "dg1_Qty"
        Me.dg1_Qty.ReadOnly = True
        Me.dg1_Qty.Width = 70
        '
        'dg1_UOM
        '
        dg1_UOM_CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_UOM.DefaultCellStyle = dg1_UOM_CellStyle
        Me.dg1_UOM.HeaderText = "UOM"
        Me.dg1_UOM.Name = "dg1_UOM"
        Me.dg1_UOM.ReadOnly = True
        Me.dg1_UOM.Width = 60
        '
        'dg1_Price
        '
        dg1_Price_CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        dg1_Price_CellStyle.Format = "N2"
        Me.dg1_Price.DefaultCellStyle = dg1_Price_CellStyle
        Me.dg1_Price.HeaderText = "Price"
        Me.dg1_Price.Name = "dg1_Price"
        Me.dg1_Price.ReadOnly = True
        '
        'dg1_DiscRate1
        '
        dg1_DiscRate1_CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_DiscRate1.DefaultCellStyle = dg1_DiscRate1_CellStyle
        Me.dg1_DiscRate1.HeaderText = "Disc Rate 1"
        Me.dg1_DiscRate1.Name = "dg1_DiscRate1"
        Me.dg1_DiscRate1.ReadOnly = True
        '
        'dg1_DiscRate2
        '
        dg1_DiscRate2_CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_DiscRate2.DefaultCellStyle = dg1_DiscRate2_CellStyle
        Me.dg1_DiscRate2.HeaderText = "Disc Rate 2"
        Me.dg1_DiscRate2.Name = "dg1_DiscRate2"
        Me.dg1_DiscRate2.ReadOnly = True
        '
        'dg1_DiscAmount
        '
        dg1_DiscAmount_CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_DiscAmount.DefaultCellStyle = dg1_DiscAmount_CellStyle
        Me.dg1_DiscAmount.HeaderText = "Disc Amount"
        Me.dg1_DiscAmount.Name = "dg1_DiscAmount"
        Me.dg1_DiscAmount.ReadOnly = True
        '
        'dg1_SubTotal
        '
        dg1_SubTotal_CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_SubTotal.DefaultCellStyle = dg1_SubTotal_CellStyle
        Me.dg1_SubTotal.HeaderText = "Sub Total"
        Me.dg1_SubTotal.Name = "dg1_SubTotal"
        Me.dg1_SubTotal.ReadOnly = True
        '
        'dg1_BaseQty
        '
        dg1_BaseQty_CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        dg1_BaseQty_CellStyle.Format = "N2"
        Me.dg1_BaseQty.DefaultCellStyle = dg1_BaseQty_CellStyle
        Me.dg1_BaseQty.HeaderText = "Base Qty"
        Me.dg1_BaseQty.Name = "dg1_BaseQty"
        Me.dg1_BaseQty.ReadOnly = True
        Me.dg1_BaseQty.Width = 80
        '
        'dg1_BaseUOM
        '
        dg1_BaseUOM_CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_BaseUOM.DefaultCellStyle = dg1_BaseUOM_CellStyle
        Me.dg1_BaseUOM.HeaderText = "Base UOM"
        Me.dg1_BaseUOM.Name = "dg1_BaseUOM"
        Me.dg1_BaseUOM.ReadOnly = True
        Me.dg1_BaseUOM.Width = 90
        '
        'dg1_Factor
        '
        dg1_Factor_CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        dg1_Factor_CellStyle.Format = "N2"
        Me.dg1_Factor.DefaultCellStyle = dg1_Factor_CellStyle
        Me.dg1_Factor.HeaderText = "Factor"
        Me.dg1_Factor.Name = "dg1_Factor"
        Me.dg1_Factor.ReadOnly = True
        Me.dg1_Factor.Width = 60
        '
        'dg1_ExpDate
        '
        dg1_ExpDate_CellStyle.Format = "d"
        dg1_ExpDate_CellStyle.NullValue = Nothing
        Me.dg1_ExpDate.DefaultCellStyle = dg1_ExpDate_CellStyle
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
        Me.lblUpdate.Location = New System.Drawing.Point(0, 570)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(57, 13)
        Me.lblUpdate.TabIndex = 12
        Me.lblUpdate.Text = "Update By"
        '
        'lblEntry
        '
        Me.lblEntry.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEntry.AutoSize = True
        Me.lblEntry.Location = New System.Drawing.Point(0, 551)
        Me.lblEntry.Name = "lblEntry"
        Me.lblEntry.Size = New System.Drawing.Size(46, 13)
        Me.lblEntry.TabIndex = 11
        Me.lblEntry.Text = "Entry By"
        '
        'btnDel
        '
        Me.btnDel.Location = New System.Drawing.Point(153, 438)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(69, 23)
        Me.btnDel.TabIndex = 8
        Me.btnDel.Text = "&Delete Item"
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(78, 438)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(69, 23)
        Me.btnEdit.TabIndex = 7
        Me.btnEdit.Text = "&Edit Qty"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'pnlEdit
        '
        Me.pnlEdit.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlEdit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlEdit.Controls.Add(Me.dtExpEdit)
        Me.pnlEdit.Controls.Add(Me.Label18)
        Me.pnlEdit.Controls.Add(Me.lblUOM)
        Me.pnlEdit.Controls.Add(Me.Label10)
        Me.pnlEdit.Controls.Add(Me.Label8)
        Me.pnlEdit.Controls.Add(Me.txtQty)
        Me.pnlEdit.Controls.Add(Me.Label9)
        Me.pnlEdit.Controls.Add(Me.txtItemName)
        Me.pnlEdit.Controls.Add(Me.txtItemID)
        Me.pnlEdit.Controls.Add(Me.btnProcess)
        Me.pnlEdit.Controls.Add(Me.btnCancelEdit)
        Me.pnlEdit.Location = New System.Drawing.Point(12, 243)
        Me.pnlEdit.Name = "pnlEdit"
        Me.pnlEdit.Size = New System.Drawing.Size(356, 186)
        Me.pnlEdit.TabIndex = 4
        Me.pnlEdit.Visible = False
        '
        'dtExpEdit
        '
        Me.dtExpEdit.Location = New System.Drawing.Point(96, 107)
        Me.dtExpEdit.Name = "dtExpEdit"
        Me.dtExpEdit.Size = New System.Drawing.Size(182, 20)
        Me.dtExpEdit.TabIndex = 28
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(14, 109)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(62, 13)
        Me.Label18.TabIndex = 27
        Me.Label18.Text = "Expire Date"
        '
        'lblUOM
        '
        Me.lblUOM.AutoSize = True
        Me.lblUOM.Location = New System.Drawing.Point(129, 80)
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
        Me.txtQty.Location = New System.Drawing.Point(59, 77)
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
        Me.txtItemName.Location = New System.Drawing.Point(59, 51)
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
        Me.txtItemID.Location = New System.Drawing.Point(59, 25)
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
        Me.btnProcess.Image = CType(resources.GetObject("btnProcess.Image"), System.Drawing.Image)
        Me.btnProcess.Location = New System.Drawing.Point(167, 143)
        Me.btnProcess.Name = "btnProcess"
        Me.btnProcess.Size = New System.Drawing.Size(89, 38)
        Me.btnProcess.TabIndex = 7
        Me.btnProcess.Text = "&OK"
        Me.btnProcess.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnProcess.UseVisualStyleBackColor = True
        '
        'btnCancelEdit
        '
        Me.btnCancelEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelEdit.Image = CType(resources.GetObject("btnCancelEdit.Image"), System.Drawing.Image)
        Me.btnCancelEdit.Location = New System.Drawing.Point(262, 143)
        Me.btnCancelEdit.Name = "btnCancelEdit"
        Me.btnCancelEdit.Size = New System.Drawing.Size(89, 38)
        Me.btnCancelEdit.TabIndex = 8
        Me.btnCancelEdit.Text = "&Cancel"
        Me.btnCancelEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancelEdit.UseVisualStyleBackColor = True
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.White
        Me.txtID.Location = New System.Drawing.Point(41, 218)
        Me.txtID.MaxLength = 20
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(63, 20)
        Me.txtID.TabIndex = 3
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
        Me.txtRemark.TabIndex = 10
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(1, 468)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 13)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Remark"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.Location = New System.Drawing.Point(730, 545)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(89, 38)
        Me.btnCancel.TabIndex = 14
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.Location = New System.Drawing.Point(635, 545)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(89, 38)
        Me.btnSave.TabIndex = 13
        Me.btnSave.Text = "&Save"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnAddItem
        '
        Me.btnAddItem.Location = New System.Drawing.Point(3, 438)
        Me.btnAddItem.Name = "btnAddItem"
        Me.btnAddItem.Size = New System.Drawing.Size(69, 23)
        Me.btnAddItem.TabIndex = 6
        Me.btnAddItem.Text = "&Add Item"
        Me.btnAddItem.UseVisualStyleBackColor = True
        '
        'pnlAdd
        '
        Me.pnlAdd.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlAdd.Controls.Add(Me.dtExpAdd)
        Me.pnlAdd.Controls.Add(Me.Label17)
        Me.pnlAdd.Controls.Add(Me.txtFactorAdd)
        Me.pnlAdd.Controls.Add(Me.txtBaseUOMAdd)
        Me.pnlAdd.Controls.Add(Me.Label13)
        Me.pnlAdd.Controls.Add(Me.lblAdd_DiscRate2)
        Me.pnlAdd.Controls.Add(Me.lblAdd_DiscRate1)
        Me.pnlAdd.Controls.Add(Me.lblAdd_Price)
        Me.pnlAdd.Controls.Add(Me.lblAdd_QtySisa)
        Me.pnlAdd.Controls.Add(Me.btnProcessAdd)
        Me.pnlAdd.Controls.Add(Me.btnCancelAdd)
        Me.pnlAdd.Controls.Add(Me.lblUOMAdd)
        Me.pnlAdd.Controls.Add(Me.Label14)
        Me.pnlAdd.Controls.Add(Me.txtQtyAdd)
        Me.pnlAdd.Controls.Add(Me.Label12)
        Me.pnlAdd.Controls.Add(Me.Label2)
        Me.pnlAdd.Controls.Add(Me.txtItemNameAdd)
        Me.pnlAdd.Controls.Add(Me.txtItemIDAdd)
        Me.pnlAdd.Location = New System.Drawing.Point(386, 218)
        Me.pnlAdd.Name = "pnlAdd"
        Me.pnlAdd.Size = New System.Drawing.Size(407, 214)
        Me.pnlAdd.TabIndex = 5
        Me.pnlAdd.Visible = False
        '
        'dtExpAdd
        '
        Me.dtExpAdd.Location = New System.Drawing.Point(86, 143)
        Me.dtExpAdd.Name = "dtExpAdd"
        Me.dtExpAdd.Size = New System.Drawing.Size(182, 20)
        Me.dtExpAdd.TabIndex = 26
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(4, 145)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(62, 13)
        Me.Label17.TabIndex = 25
        Me.Label17.Text = "Expire Date"
        '
        'txtFactorAdd
        '
        Me.txtFactorAdd.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtFactorAdd.Location = New System.Drawing.Point(323, 26)
        Me.txtFactorAdd.MaxLength = 20
        Me.txtFactorAdd.Name = "txtFactorAdd"
        Me.txtFactorAdd.ReadOnly = True
        Me.txtFactorAdd.Size = New System.Drawing.Size(39, 20)
        Me.txtFactorAdd.TabIndex = 15
        Me.txtFactorAdd.TabStop = False
        Me.txtFactorAdd.Visible = False
        '
        'txtBaseUOMAdd
        '
        Me.txtBaseUOMAdd.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtBaseUOMAdd.Location = New System.Drawing.Point(278, 25)
        Me.txtBaseUOMAdd.MaxLength = 20
        Me.txtBaseUOMAdd.Name = "txtBaseUOMAdd"
        Me.txtBaseUOMAdd.ReadOnly = True
        Me.txtBaseUOMAdd.Size = New System.Drawing.Size(39, 20)
        Me.txtBaseUOMAdd.TabIndex = 14
        Me.txtBaseUOMAdd.TabStop = False
        Me.txtBaseUOMAdd.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(275, 80)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(71, 13)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "PO Qty Left ="
        '
        'lblAdd_DiscRate2
        '
        Me.lblAdd_DiscRate2.AutoSize = True
        Me.lblAdd_DiscRate2.Location = New System.Drawing.Point(79, 120)
        Me.lblAdd_DiscRate2.Name = "lblAdd_DiscRate2"
        Me.lblAdd_DiscRate2.Size = New System.Drawing.Size(57, 13)
        Me.lblAdd_DiscRate2.TabIndex = 10
        Me.lblAdd_DiscRate2.Text = "DiscRate2"
        Me.lblAdd_DiscRate2.Visible = False
        '
        'lblAdd_DiscRate1
        '
        Me.lblAdd_DiscRate1.AutoSize = True
        Me.lblAdd_DiscRate1.Location = New System.Drawing.Point(80, 107)
        Me.lblAdd_DiscRate1.Name = "lblAdd_DiscRate1"
        Me.lblAdd_DiscRate1.Size = New System.Drawing.Size(57, 13)
        Me.lblAdd_DiscRate1.TabIndex = 9
        Me.lblAdd_DiscRate1.Text = "DiscRate1"
        Me.lblAdd_DiscRate1.Visible = False
        '
        'lblAdd_Price
        '
        Me.lblAdd_Price.AutoSize = True
        Me.lblAdd_Price.Location = New System.Drawing.Point(4, 120)
        Me.lblAdd_Price.Name = "lblAdd_Price"
        Me.lblAdd_Price.Size = New System.Drawing.Size(31, 13)
        Me.lblAdd_Price.TabIndex = 8
        Me.lblAdd_Price.Text = "Price"
        Me.lblAdd_Price.Visible = False
        '
        'lblAdd_QtySisa
        '
        Me.lblAdd_QtySisa.AutoSize = True
        Me.lblAdd_QtySisa.Location = New System.Drawing.Point(352, 80)
        Me.lblAdd_QtySisa.Name = "lblAdd_QtySisa"
        Me.lblAdd_QtySisa.Size = New System.Drawing.Size(46, 13)
        Me.lblAdd_QtySisa.TabIndex = 7
        Me.lblAdd_QtySisa.Text = "Qty Sisa"
        '
        'btnProcessAdd
        '
        Me.btnProcessAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProcessAdd.Image = CType(resources.GetObject("btnProcessAdd.Image"), System.Drawing.Image)
        Me.btnProcessAdd.Location = New System.Drawing.Point(214, 173)
        Me.btnProcessAdd.Name = "btnProcessAdd"
        Me.btnProcessAdd.Size = New System.Drawing.Size(89, 38)
        Me.btnProcessAdd.TabIndex = 11
        Me.btnProcessAdd.Text = "&OK"
        Me.btnProcessAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnProcessAdd.UseVisualStyleBackColor = True
        '
        'btnCancelAdd
        '
        Me.btnCancelAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelAdd.Image = CType(resources.GetObject("btnCancelAdd.Image"), System.Drawing.Image)
        Me.btnCancelAdd.Location = New System.Drawing.Point(309, 173)
        Me.btnCancelAdd.Name = "btnCancelAdd"
        Me.btnCancelAdd.Size = New System.Drawing.Size(89, 38)
        Me.btnCancelAdd.TabIndex = 12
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
        Me.lblUOMAdd.TabIndex = 6
        Me.lblUOMAdd.Text = "UOM"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(64, 80)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(23, 13)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "Qty"
        '
        'txtQtyAdd
        '
        Me.txtQtyAdd.Location = New System.Drawing.Point(109, 77)
        Me.txtQtyAdd.MaxLength = 20
        Me.txtQtyAdd.Name = "txtQtyAdd"
        Me.txtQtyAdd.Size = New System.Drawing.Size(64, 20)
        Me.txtQtyAdd.TabIndex = 5
        Me.txtQtyAdd.Text = "0"
        Me.txtQtyAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(4, 3)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(57, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Add Item"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Item [F1] / Barcode"
        '
        'txtItemNameAdd
        '
        Me.txtItemNameAdd.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtItemNameAdd.Location = New System.Drawing.Point(109, 51)
        Me.txtItemNameAdd.MaxLength = 20
        Me.txtItemNameAdd.Name = "txtItemNameAdd"
        Me.txtItemNameAdd.ReadOnly = True
        Me.txtItemNameAdd.Size = New System.Drawing.Size(289, 20)
        Me.txtItemNameAdd.TabIndex = 3
        Me.txtItemNameAdd.TabStop = False
        '
        'txtItemIDAdd
        '
        Me.txtItemIDAdd.BackColor = System.Drawing.Color.White
        Me.txtItemIDAdd.Location = New System.Drawing.Point(109, 25)
        Me.txtItemIDAdd.MaxLength = 50
        Me.txtItemIDAdd.Name = "txtItemIDAdd"
        Me.txtItemIDAdd.Size = New System.Drawing.Size(139, 20)
        Me.txtItemIDAdd.TabIndex = 2
        Me.txtItemIDAdd.TabStop = False
        '
        'chkPosted
        '
        Me.chkPosted.AutoSize = True
        Me.chkPosted.Location = New System.Drawing.Point(760, 4)
        Me.chkPosted.Name = "chkPosted"
        Me.chkPosted.Size = New System.Drawing.Size(59, 17)
        Me.chkPosted.TabIndex = 15
        Me.chkPosted.Text = "Posted"
        Me.chkPosted.UseVisualStyleBackColor = True
        '
        'btnImport
        '
        Me.btnImport.Location = New System.Drawing.Point(228, 438)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(99, 23)
        Me.btnImport.TabIndex = 9
        Me.btnImport.Text = "&Import File PDT"
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'ofdPDT
        '
        Me.ofdPDT.FileName = "OpenFileDialog1"
        '
        'pnlImport
        '
        Me.pnlImport.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlImport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlImport.Controls.Add(Me.btnBrowseImp)
        Me.pnlImport.Controls.Add(Me.Label16)
        Me.pnlImport.Controls.Add(Me.txtFileExcel)
        Me.pnlImport.Controls.Add(Me.lblModeEdit)
        Me.pnlImport.Controls.Add(Me.btnOKImp)
        Me.pnlImport.Controls.Add(Me.btnCancelImp)
        Me.pnlImport.Location = New System.Drawing.Point(195, 191)
        Me.pnlImport.Name = "pnlImport"
        Me.pnlImport.Size = New System.Drawing.Size(475, 120)
        Me.pnlImport.TabIndex = 33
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
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(2, 36)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(67, 13)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "File Location"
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
        Me.btnOKImp.Image = CType(resources.GetObject("btnOKImp.Image"), System.Drawing.Image)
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
        Me.btnCancelImp.Image = CType(resources.GetObject("btnCancelImp.Image"), System.Drawing.Image)
        Me.btnCancelImp.Location = New System.Drawing.Point(379, 77)
        Me.btnCancelImp.Name = "btnCancelImp"
        Me.btnCancelImp.Size = New System.Drawing.Size(89, 38)
        Me.btnCancelImp.TabIndex = 5
        Me.btnCancelImp.Text = "&Cancel"
        Me.btnCancelImp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancelImp.UseVisualStyleBackColor = True
        '
        'btnPdt
        '
        Me.btnPdt.Location = New System.Drawing.Point(333, 438)
        Me.btnPdt.Name = "btnPdt"
        Me.btnPdt.Size = New System.Drawing.Size(75, 23)
        Me.btnPdt.TabIndex = 57
        Me.btnPdt.Text = "&PDT Apps"
        Me.btnPdt.UseVisualStyleBackColor = True
        '
        'frmTrn_GoodRcvDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(822, 585)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlEdit)
        Me.Controls.Add(Me.pnlAdd)
        Me.Controls.Add(Me.btnPdt)
        Me.Controls.Add(Me.pnlImport)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.chkPosted)
        Me.Controls.Add(Me.btnAddItem)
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
        Me.Name = "frmTrn_GoodRcvDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Goods Receive Detail"
        Me.pnlData.ResumeLayout(False)
        Me.pnlData.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlEdit.ResumeLayout(False)
        Me.pnlEdit.PerformLayout()
        Me.pnlAdd.ResumeLayout(False)
        Me.pnlAdd.PerformLayout()
        Me.pnlImport.ResumeLayout(False)
        Me.pnlImport.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

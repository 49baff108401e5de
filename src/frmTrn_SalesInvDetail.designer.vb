Partial Class frmTrn_SalesInvDetail
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTrn_SalesInvDetail))
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlData = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpDueDate = New System.Windows.Forms.DateTimePicker()
        Me.txtBranchName = New System.Windows.Forms.TextBox()
        Me.txtBranchID = New System.Windows.Forms.TextBox()
        Me.txtCustName = New System.Windows.Forms.TextBox()
        Me.txtCustID = New System.Windows.Forms.TextBox()
        Me.lblBranch = New System.Windows.Forms.Label()
        Me.lblCust = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpSInvDate = New System.Windows.Forms.DateTimePicker()
        Me.txtSInvNo = New System.Windows.Forms.TextBox()
        Me.lblIDCap = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtDONo = New System.Windows.Forms.TextBox()
        Me.txtRemark = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.lblUpdate = New System.Windows.Forms.Label()
        Me.lblEntry = New System.Windows.Forms.Label()
        Me.pnlEdit = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPrice = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtItemName = New System.Windows.Forms.TextBox()
        Me.txtItemID = New System.Windows.Forms.TextBox()
        Me.btnProcess = New System.Windows.Forms.Button()
        Me.btnCancelEdit = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.TabCData = New System.Windows.Forms.TabControl()
        Me.TabPDO = New System.Windows.Forms.TabPage()
        Me.btnDeleteDO = New System.Windows.Forms.Button()
        Me.txtIDdg1 = New System.Windows.Forms.TextBox()
        Me.btnAddDO = New System.Windows.Forms.Button()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_DONo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_DODate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_RefNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_DeliverBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_VehicleNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Remark = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_SubTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_DiscRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_DiscRateAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_DiscAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_TaxRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_TaxAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtIDdg2 = New System.Windows.Forms.TextBox()
        Me.dg2 = New System.Windows.Forms.DataGridView()
        Me.dg2_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_DiscRate1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_DiscRate2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_DiscAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPSRet = New System.Windows.Forms.TabPage()
        Me.btnDeleteSRet = New System.Windows.Forms.Button()
        Me.txtIDdg3 = New System.Windows.Forms.TextBox()
        Me.btnAddSRet = New System.Windows.Forms.Button()
        Me.dg3 = New System.Windows.Forms.DataGridView()
        Me.dg3_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_SlsRetNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_SlsRetDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_DONo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_DODate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_Remark = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_Subtotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_DiscRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_DiscRateAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_DiscAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_TaxRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_TaxAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_Amt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtSlsRetNo = New System.Windows.Forms.TextBox()
        Me.dg4 = New System.Windows.Forms.DataGridView()
        Me.dg4_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg4_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg4_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg4_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg4_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg4_Price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg4_DiscRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg4_DiscAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg4_Amt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.pnlAmount = New System.Windows.Forms.Panel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtTaxAmount = New System.Windows.Forms.TextBox()
        Me.txtTaxRate = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtDeliveryFee = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblCapTotalSInv = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblCapTotalSRet = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblCapTotalDO = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.chkPosted = New System.Windows.Forms.CheckBox()
        Me.chkTaxInclude = New System.Windows.Forms.CheckBox()
        Me.pnlData.SuspendLayout()
        Me.pnlEdit.SuspendLayout()
        Me.TabCData.SuspendLayout()
        Me.TabPDO.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPSRet.SuspendLayout()
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAmount.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlData
        '
        Me.pnlData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlData.Controls.Add(Me.Label2)
        Me.pnlData.Controls.Add(Me.dtpDueDate)
        Me.pnlData.Controls.Add(Me.txtBranchName)
        Me.pnlData.Controls.Add(Me.txtBranchID)
        Me.pnlData.Controls.Add(Me.txtCustName)
        Me.pnlData.Controls.Add(Me.txtCustID)
        Me.pnlData.Controls.Add(Me.lblBranch)
        Me.pnlData.Controls.Add(Me.lblCust)
        Me.pnlData.Controls.Add(Me.Label1)
        Me.pnlData.Controls.Add(Me.dtpSInvDate)
        Me.pnlData.Controls.Add(Me.txtSInvNo)
        Me.pnlData.Controls.Add(Me.lblIDCap)
        Me.pnlData.Location = New System.Drawing.Point(3, 24)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Size = New System.Drawing.Size(993, 85)
        Me.pnlData.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Due Date"
        '
        'dtpDueDate
        '
        Me.dtpDueDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpDueDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDueDate.Location = New System.Drawing.Point(111, 59)
        Me.dtpDueDate.Name = "dtpDueDate"
        Me.dtpDueDate.Size = New System.Drawing.Size(132, 20)
        Me.dtpDueDate.TabIndex = 5
        '
        'txtBranchName
        '
        Me.txtBranchName.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtBranchName.Location = New System.Drawing.Point(663, 7)
        Me.txtBranchName.MaxLength = 100
        Me.txtBranchName.Name = "txtBranchName"
        Me.txtBranchName.ReadOnly = True
        Me.txtBranchName.Size = New System.Drawing.Size(234, 20)
        Me.txtBranchName.TabIndex = 8
        Me.txtBranchName.TabStop = False
        '
        'txtBranchID
        '
        Me.txtBranchID.BackColor = System.Drawing.Color.White
        Me.txtBranchID.Location = New System.Drawing.Point(571, 7)
        Me.txtBranchID.MaxLength = 20
        Me.txtBranchID.Name = "txtBranchID"
        Me.txtBranchID.Size = New System.Drawing.Size(86, 20)
        Me.txtBranchID.TabIndex = 7
        '
        'txtCustName
        '
        Me.txtCustName.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtCustName.Location = New System.Drawing.Point(663, 32)
        Me.txtCustName.MaxLength = 100
        Me.txtCustName.Name = "txtCustName"
        Me.txtCustName.ReadOnly = True
        Me.txtCustName.Size = New System.Drawing.Size(234, 20)
        Me.txtCustName.TabIndex = 11
        Me.txtCustName.TabStop = False
        '
        'txtCustID
        '
        Me.txtCustID.Location = New System.Drawing.Point(571, 32)
        Me.txtCustID.MaxLength = 20
        Me.txtCustID.Name = "txtCustID"
        Me.txtCustID.Size = New System.Drawing.Size(86, 20)
        Me.txtCustID.TabIndex = 10
        '
        'lblBranch
        '
        Me.lblBranch.AutoSize = True
        Me.lblBranch.Location = New System.Drawing.Point(469, 10)
        Me.lblBranch.Name = "lblBranch"
        Me.lblBranch.Size = New System.Drawing.Size(62, 13)
        Me.lblBranch.TabIndex = 6
        Me.lblBranch.Text = "Branch [F1]"
        '
        'lblCust
        '
        Me.lblCust.AutoSize = True
        Me.lblCust.Location = New System.Drawing.Point(469, 35)
        Me.lblCust.Name = "lblCust"
        Me.lblCust.Size = New System.Drawing.Size(72, 13)
        Me.lblCust.TabIndex = 9
        Me.lblCust.Text = "Customer [F1]"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Sls Invoice Date"
        '
        'dtpSInvDate
        '
        Me.dtpSInvDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpSInvDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSInvDate.Location = New System.Drawing.Point(111, 33)
        Me.dtpSInvDate.Name = "dtpSInvDate"
        Me.dtpSInvDate.Size = New System.Drawing.Size(132, 20)
        Me.dtpSInvDate.TabIndex = 3
        '
        'txtSInvNo
        '
        Me.txtSInvNo.BackColor = System.Drawing.Color.White
        Me.txtSInvNo.Location = New System.Drawing.Point(111, 7)
        Me.txtSInvNo.MaxLength = 20
        Me.txtSInvNo.Name = "txtSInvNo"
        Me.txtSInvNo.ReadOnly = True
        Me.txtSInvNo.Size = New System.Drawing.Size(132, 20)
        Me.txtSInvNo.TabIndex = 1
        Me.txtSInvNo.TabStop = False
        '
        'lblIDCap
        '
        Me.lblIDCap.AutoSize = True
        Me.lblIDCap.Location = New System.Drawing.Point(9, 10)
        Me.lblIDCap.Name = "lblIDCap"
        Me.lblIDCap.Size = New System.Drawing.Size(76, 13)
        Me.lblIDCap.TabIndex = 0
        Me.lblIDCap.Text = "Sls Invoice No"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 9)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(61, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "DO No [F1]"
        '
        'txtDONo
        '
        Me.txtDONo.BackColor = System.Drawing.Color.White
        Me.txtDONo.Location = New System.Drawing.Point(108, 6)
        Me.txtDONo.MaxLength = 20
        Me.txtDONo.Name = "txtDONo"
        Me.txtDONo.Size = New System.Drawing.Size(132, 20)
        Me.txtDONo.TabIndex = 1
        '
        'txtRemark
        '
        Me.txtRemark.BackColor = System.Drawing.Color.White
        Me.txtRemark.Location = New System.Drawing.Point(7, 586)
        Me.txtRemark.MaxLength = 2000
        Me.txtRemark.Multiline = True
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(323, 72)
        Me.txtRemark.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 569)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Remark"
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
        Me.lblUpdate.Location = New System.Drawing.Point(0, 690)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(57, 13)
        Me.lblUpdate.TabIndex = 6
        Me.lblUpdate.Text = "Update By"
        '
        'lblEntry
        '
        Me.lblEntry.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEntry.AutoSize = True
        Me.lblEntry.Location = New System.Drawing.Point(0, 671)
        Me.lblEntry.Name = "lblEntry"
        Me.lblEntry.Size = New System.Drawing.Size(46, 13)
        Me.lblEntry.TabIndex = 5
        Me.lblEntry.Text = "Entry By"
        '
        'pnlEdit
        '
        Me.pnlEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlEdit.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlEdit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlEdit.Controls.Add(Me.Label6)
        Me.pnlEdit.Controls.Add(Me.Label9)
        Me.pnlEdit.Controls.Add(Me.txtPrice)
        Me.pnlEdit.Controls.Add(Me.Label13)
        Me.pnlEdit.Controls.Add(Me.txtItemName)
        Me.pnlEdit.Controls.Add(Me.txtItemID)
        Me.pnlEdit.Controls.Add(Me.btnProcess)
        Me.pnlEdit.Controls.Add(Me.btnCancelEdit)
        Me.pnlEdit.Enabled = False
        Me.pnlEdit.Location = New System.Drawing.Point(346, 144)
        Me.pnlEdit.Name = "pnlEdit"
        Me.pnlEdit.Size = New System.Drawing.Size(356, 149)
        Me.pnlEdit.TabIndex = 8
        Me.pnlEdit.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(4, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(111, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Change Item Price"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(14, 80)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Price"
        '
        'txtPrice
        '
        Me.txtPrice.Location = New System.Drawing.Point(59, 77)
        Me.txtPrice.MaxLength = 20
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.Size = New System.Drawing.Size(104, 20)
        Me.txtPrice.TabIndex = 5
        Me.txtPrice.Text = "0"
        Me.txtPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(14, 28)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(27, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Item"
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
        Me.btnProcess.Location = New System.Drawing.Point(167, 106)
        Me.btnProcess.Name = "btnProcess"
        Me.btnProcess.Size = New System.Drawing.Size(89, 38)
        Me.btnProcess.TabIndex = 6
        Me.btnProcess.Text = "&OK"
        Me.btnProcess.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnProcess.UseVisualStyleBackColor = True
        '
        'btnCancelEdit
        '
        Me.btnCancelEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelEdit.Image = CType(resources.GetObject("btnCancelEdit.Image"), System.Drawing.Image)
        Me.btnCancelEdit.Location = New System.Drawing.Point(262, 106)
        Me.btnCancelEdit.Name = "btnCancelEdit"
        Me.btnCancelEdit.Size = New System.Drawing.Size(89, 38)
        Me.btnCancelEdit.TabIndex = 7
        Me.btnCancelEdit.Text = "&Cancel"
        Me.btnCancelEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancelEdit.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEdit.Location = New System.Drawing.Point(6, 337)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(69, 23)
        Me.btnEdit.TabIndex = 9
        Me.btnEdit.Text = "&Edit Price"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'TabCData
        '
        Me.TabCData.Controls.Add(Me.TabPDO)
        Me.TabCData.Controls.Add(Me.TabPSRet)
        Me.TabCData.Location = New System.Drawing.Point(3, 112)
        Me.TabCData.Name = "TabCData"
        Me.TabCData.SelectedIndex = 0
        Me.TabCData.Size = New System.Drawing.Size(995, 401)
        Me.TabCData.TabIndex = 2
        '
        'TabPDO
        '
        Me.TabPDO.Controls.Add(Me.btnDeleteDO)
        Me.TabPDO.Controls.Add(Me.txtIDdg1)
        Me.TabPDO.Controls.Add(Me.pnlEdit)
        Me.TabPDO.Controls.Add(Me.btnAddDO)
        Me.TabPDO.Controls.Add(Me.dg1)
        Me.TabPDO.Controls.Add(Me.btnEdit)
        Me.TabPDO.Controls.Add(Me.txtIDdg2)
        Me.TabPDO.Controls.Add(Me.txtDONo)
        Me.TabPDO.Controls.Add(Me.dg2)
        Me.TabPDO.Controls.Add(Me.Label14)
        Me.TabPDO.Location = New System.Drawing.Point(4, 22)
        Me.TabPDO.Name = "TabPDO"
        Me.TabPDO.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPDO.Size = New System.Drawing.Size(987, 375)
        Me.TabPDO.TabIndex = 0
        Me.TabPDO.Text = "Delivery Order"
        Me.TabPDO.UseVisualStyleBackColor = True
        '
        'btnDeleteDO
        '
        Me.btnDeleteDO.Location = New System.Drawing.Point(321, 4)
        Me.btnDeleteDO.Name = "btnDeleteDO"
        Me.btnDeleteDO.Size = New System.Drawing.Size(69, 23)
        Me.btnDeleteDO.TabIndex = 3
        Me.btnDeleteDO.Text = "&Delete"
        Me.btnDeleteDO.UseVisualStyleBackColor = True
        '
        'txtIDdg1
        '
        Me.txtIDdg1.BackColor = System.Drawing.Color.White
        Me.txtIDdg1.Location = New System.Drawing.Point(111, 104)
        Me.txtIDdg1.MaxLength = 20
        Me.txtIDdg1.Name = "txtIDdg1"
        Me.txtIDdg1.Size = New System.Drawing.Size(83, 20)
        Me.txtIDdg1.TabIndex = 5
        Me.txtIDdg1.Visible = False
        '
        'btnAddDO
        '
        Me.btnAddDO.Location = New System.Drawing.Point(246, 4)
        Me.btnAddDO.Name = "btnAddDO"
        Me.btnAddDO.Size = New System.Drawing.Size(69, 23)
        Me.btnAddDO.TabIndex = 2
        Me.btnAddDO.Text = "&Add"
        Me.btnAddDO.UseVisualStyleBackColor = True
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
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle27
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_DONo, Me.dg1_DODate, Me.dg1_RefNo, Me.dg1_DeliverBy, Me.dg1_VehicleNo, Me.dg1_Remark, Me.dg1_SubTotal, Me.dg1_DiscRate, Me.dg1_DiscRateAmt, Me.dg1_DiscAmount, Me.dg1_TaxRate, Me.dg1_TaxAmount, Me.dg1_Amount, Me.Column1})
        Me.dg1.EnableHeadersVisualStyles = False
        Me.dg1.Location = New System.Drawing.Point(6, 32)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(975, 145)
        Me.dg1.TabIndex = 4
        '
        'dg1_No
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_No.DefaultCellStyle = DataGridViewCellStyle28
        Me.dg1_No.HeaderText = "No"
        Me.dg1_No.Name = "dg1_No"
        Me.dg1_No.ReadOnly = True
        Me.dg1_No.Width = 40
        '
        'dg1_DONo
        '
        Me.dg1_DONo.HeaderText = "DO No"
        Me.dg1_DONo.Name = "dg1_DONo"
        Me.dg1_DONo.ReadOnly = True
        Me.dg1_DONo.Width = 120
        '
        'dg1_DODate
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_DODate.DefaultCellStyle = DataGridViewCellStyle29
        Me.dg1_DODate.HeaderText = "DO Date"
        Me.dg1_DODate.Name = "dg1_DODate"
        Me.dg1_DODate.ReadOnly = True
        Me.dg1_DODate.Width = 80
        '
        'dg1_RefNo
        '
        Me.dg1_RefNo.HeaderText = "Ref No"
        Me.dg1_RefNo.Name = "dg1_RefNo"
        Me.dg1_RefNo.ReadOnly = True
        Me.dg1_RefNo.Width = 120
        '
        'dg1_DeliverBy
        '
        Me.dg1_DeliverBy.HeaderText = "Deliver By"
        Me.dg1_DeliverBy.Name = "dg1_DeliverBy"
        Me.dg1_DeliverBy.ReadOnly = True
        Me.dg1_DeliverBy.Width = 120
        '
        'dg1_VehicleNo
        '
        Me.dg1_VehicleNo.HeaderText = "Vehicle No"
        Me.dg1_VehicleNo.Name = "dg1_VehicleNo"
        Me.dg1_VehicleNo.ReadOnly = True
        Me.dg1_VehicleNo.Width = 120
        '
        'dg1_Remark
        '
        Me.dg1_Remark.HeaderText = "Remark"
        Me.dg1_Remark.Name = "dg1_Remark"
        Me.dg1_Remark.ReadOnly = True
        Me.dg1_Remark.Width = 200
        '
        'dg1_SubTotal
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_SubTotal.DefaultCellStyle = DataGridViewCellStyle30
        Me.dg1_SubTotal.HeaderText = "Sub Total"
        Me.dg1_SubTotal.Name = "dg1_SubTotal"
        Me.dg1_SubTotal.ReadOnly = True
        '
        'dg1_DiscRate
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_DiscRate.DefaultCellStyle = DataGridViewCellStyle31
        Me.dg1_DiscRate.HeaderText = "Disc Rate"
        Me.dg1_DiscRate.Name = "dg1_DiscRate"
        Me.dg1_DiscRate.ReadOnly = True
        '
        'dg1_DiscRateAmt
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_DiscRateAmt.DefaultCellStyle = DataGridViewCellStyle32
        Me.dg1_DiscRateAmt.HeaderText = "Disc Rate Amt"
        Me.dg1_DiscRateAmt.Name = "dg1_DiscRateAmt"
        Me.dg1_DiscRateAmt.ReadOnly = True
        '
        'dg1_DiscAmount
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_DiscAmount.DefaultCellStyle = DataGridViewCellStyle33
        Me.dg1_DiscAmount.HeaderText = "Disc Amount"
        Me.dg1_DiscAmount.Name = "dg1_DiscAmount"
        Me.dg1_DiscAmount.ReadOnly = True
        '
        'dg1_TaxRate
        '
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_TaxRate.DefaultCellStyle = DataGridViewCellStyle34
        Me.dg1_TaxRate.HeaderText = "Tax Rate"
        Me.dg1_TaxRate.Name = "dg1_TaxRate"
        Me.dg1_TaxRate.ReadOnly = True
        '
        'dg1_TaxAmount
        '
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_TaxAmount.DefaultCellStyle = DataGridViewCellStyle35
        Me.dg1_TaxAmount.HeaderText = "Tax Amount"
        Me.dg1_TaxAmount.Name = "dg1_TaxAmount"
        Me.dg1_TaxAmount.ReadOnly = True
        '
        'dg1_Amount
        '
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_Amount.DefaultCellStyle = DataGridViewCellStyle36
        Me.dg1_Amount.HeaderText = "Amount"
        Me.dg1_Amount.Name = "dg1_Amount"
        Me.dg1_Amount.ReadOnly = True
        '
        'Column1
        '
        Me.Column1.HeaderText = "Sts Tax"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Visible = False
        '
        'txtIDdg2
        '
        Me.txtIDdg2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtIDdg2.BackColor = System.Drawing.Color.White
        Me.txtIDdg2.Location = New System.Drawing.Point(81, 215)
        Me.txtIDdg2.MaxLength = 20
        Me.txtIDdg2.Name = "txtIDdg2"
        Me.txtIDdg2.Size = New System.Drawing.Size(83, 20)
        Me.txtIDdg2.TabIndex = 7
        Me.txtIDdg2.Visible = False
        '
        'dg2
        '
        Me.dg2.AllowUserToAddRows = False
        Me.dg2.AllowUserToDeleteRows = False
        Me.dg2.AllowUserToResizeRows = False
        Me.dg2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg2.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dg2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg2_No, Me.dg2_ItemID, Me.dg2_ItemName, Me.dg2_Qty, Me.dg2_UOM, Me.dg2_Price, Me.dg2_DiscRate1, Me.dg2_DiscRate2, Me.dg2_DiscAmount, Me.dg2_Amount})
        Me.dg2.EnableHeadersVisualStyles = False
        Me.dg2.Location = New System.Drawing.Point(6, 182)
        Me.dg2.MultiSelect = False
        Me.dg2.Name = "dg2"
        Me.dg2.ReadOnly = True
        Me.dg2.RowHeadersVisible = False
        Me.dg2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg2.Size = New System.Drawing.Size(975, 151)
        Me.dg2.TabIndex = 6
        '
        'dg2_No
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg2_No.DefaultCellStyle = DataGridViewCellStyle2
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
        '
        'dg2_ItemName
        '
        Me.dg2_ItemName.HeaderText = "Item Name"
        Me.dg2_ItemName.Name = "dg2_ItemName"
        Me.dg2_ItemName.ReadOnly = True
        Me.dg2_ItemName.Width = 200
        '
        'dg2_Qty
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_Qty.DefaultCellStyle = DataGridViewCellStyle3
        Me.dg2_Qty.HeaderText = "Qty"
        Me.dg2_Qty.Name = "dg2_Qty"
        Me.dg2_Qty.ReadOnly = True
        Me.dg2_Qty.Width = 70
        '
        'dg2_UOM
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg2_UOM.DefaultCellStyle = DataGridViewCellStyle4
        Me.dg2_UOM.HeaderText = "UOM"
        Me.dg2_UOM.Name = "dg2_UOM"
        Me.dg2_UOM.ReadOnly = True
        Me.dg2_UOM.Width = 60
        '
        'dg2_Price
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_Price.DefaultCellStyle = DataGridViewCellStyle5
        Me.dg2_Price.HeaderText = "Price"
        Me.dg2_Price.Name = "dg2_Price"
        Me.dg2_Price.ReadOnly = True
        '
        'dg2_DiscRate1
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_DiscRate1.DefaultCellStyle = DataGridViewCellStyle6
        Me.dg2_DiscRate1.HeaderText = "Disc Rate 1"
        Me.dg2_DiscRate1.Name = "dg2_DiscRate1"
        Me.dg2_DiscRate1.ReadOnly = True
        Me.dg2_DiscRate1.Width = 90
        '
        'dg2_DiscRate2
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_DiscRate2.DefaultCellStyle = DataGridViewCellStyle7
        Me.dg2_DiscRate2.HeaderText = "Disc Rate 2"
        Me.dg2_DiscRate2.Name = "dg2_DiscRate2"
        Me.dg2_DiscRate2.ReadOnly = True
        Me.dg2_DiscRate2.Width = 90
        '
        'dg2_DiscAmount
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_DiscAmount.DefaultCellStyle = DataGridViewCellStyle8
        Me.dg2_DiscAmount.HeaderText = "Disc Amount"
        Me.dg2_DiscAmount.Name = "dg2_DiscAmount"
        Me.dg2_DiscAmount.ReadOnly = True
        '
        'dg2_Amount
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_Amount.DefaultCellStyle = DataGridViewCellStyle9
        Me.dg2_Amount.HeaderText = "Amount"
        Me.dg2_Amount.Name = "dg2_Amount"
        Me.dg2_Amount.ReadOnly = True
        '
        'TabPSRet
        '
        Me.TabPSRet.Controls.Add(Me.btnDeleteSRet)
        Me.TabPSRet.Controls.Add(Me.txtIDdg3)
        Me.TabPSRet.Controls.Add(Me.btnAddSRet)
        Me.TabPSRet.Controls.Add(Me.dg3)
        Me.TabPSRet.Controls.Add(Me.txtSlsRetNo)
        Me.TabPSRet.Controls.Add(Me.dg4)
        Me.TabPSRet.Controls.Add(Me.Label8)
        Me.TabPSRet.Location = New System.Drawing.Point(4, 22)
        Me.TabPSRet.Name = "TabPSRet"
        Me.TabPSRet.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPSRet.Size = New System.Drawing.Size(987, 375)
        Me.TabPSRet.TabIndex = 1
        Me.TabPSRet.Text = "Sales Return"
        Me.TabPSRet.UseVisualStyleBackColor = True
        '
        'btnDeleteSRet
        '
        Me.btnDeleteSRet.Location = New System.Drawing.Point(321, 4)
        Me.btnDeleteSRet.Name = "btnDeleteSRet"
        Me.btnDeleteSRet.Size = New System.Drawing.Size(69, 23)
        Me.btnDeleteSRet.TabIndex = 13
        Me.btnDeleteSRet.Text = "&Delete"
        Me.btnDeleteSRet.UseVisualStyleBackColor = True
        '
        'txtIDdg3
        '
        Me.txtIDdg3.BackColor = System.Drawing.Color.White
        Me.txtIDdg3.Location = New System.Drawing.Point(111, 106)
        Me.txtIDdg3.MaxLength = 20
        Me.txtIDdg3.Name = "txtIDdg3"
        Me.txtIDdg3.Size = New System.Drawing.Size(83, 20)
        Me.txtIDdg3.TabIndex = 15
        Me.txtIDdg3.Visible = False
        '
        'btnAddSRet
        '
        Me.btnAddSRet.Location = New System.Drawing.Point(246, 4)
        Me.btnAddSRet.Name = "btnAddSRet"
        Me.btnAddSRet.Size = New System.Drawing.Size(69, 23)
        Me.btnAddSRet.TabIndex = 12
        Me.btnAddSRet.Text = "&Add"
        Me.btnAddSRet.UseVisualStyleBackColor = True
        '
        'dg3
        '
        Me.dg3.AllowUserToAddRows = False
        Me.dg3.AllowUserToDeleteRows = False
        Me.dg3.AllowUserToResizeRows = False
        Me.dg3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg3.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dg3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg3_No, Me.dg3_SlsRetNo, Me.dg3_SlsRetDate, Me.dg3_DONo, Me.dg3_DODate, Me.dg3_Remark, Me.dg3_Subtotal, Me.dg3_DiscRate, Me.dg3_DiscRateAmt, Me.dg3_DiscAmount, Me.dg3_TaxRate, Me.dg3_TaxAmt, Me.dg3_Amt})
        Me.dg3.EnableHeadersVisualStyles = False
        Me.dg3.Location = New System.Drawing.Point(6, 32)
        Me.dg3.MultiSelect = False
        Me.dg3.Name = "dg3"
        Me.dg3.ReadOnly = True
        Me.dg3.RowHeadersVisible = False
        Me.dg3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg3.Size = New System.Drawing.Size(975, 189)
        Me.dg3.TabIndex = 14
        '
        'dg3_No
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg3_No.DefaultCellStyle = DataGridViewCellStyle11
        Me.dg3_No.HeaderText = "No"
        Me.dg3_No.Name = "dg3_No"
        Me.dg3_No.ReadOnly = True
        Me.dg3_No.Width = 40
        '
        'dg3_SlsRetNo
        '
        Me.dg3_SlsRetNo.HeaderText = "Sls Return No"
        Me.dg3_SlsRetNo.Name = "dg3_SlsRetNo"
        Me.dg3_SlsRetNo.ReadOnly = True
        Me.dg3_SlsRetNo.Width = 120
        '
        'dg3_SlsRetDate
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg3_SlsRetDate.DefaultCellStyle = DataGridViewCellStyle12
        Me.dg3_SlsRetDate.HeaderText = "Sls Return Date"
        Me.dg3_SlsRetDate.Name = "dg3_SlsRetDate"
        Me.dg3_SlsRetDate.ReadOnly = True
        Me.dg3_SlsRetDate.Width = 110
        '
        'dg3_DONo
        '
        Me.dg3_DONo.HeaderText = "DO No"
        Me.dg3_DONo.Name = "dg3_DONo"
        Me.dg3_DONo.ReadOnly = True
        Me.dg3_DONo.Width = 120
        '
        'dg3_DODate
        '
        Me.dg3_DODate.HeaderText = "DO Date"
        Me.dg3_DODate.Name = "dg3_DODate"
        Me.dg3_DODate.ReadOnly = True
        '
        'dg3_Remark
        '
        Me.dg3_Remark.HeaderText = "Remark"
        Me.dg3_Remark.Name = "dg3_Remark"
        Me.dg3_Remark.ReadOnly = True
        Me.dg3_Remark.Width = 200
        '
        'dg3_Subtotal
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg3_Subtotal.DefaultCellStyle = DataGridViewCellStyle13
        Me.dg3_Subtotal.HeaderText = "Sub Total"
        Me.dg3_Subtotal.Name = "dg3_Subtotal"
        Me.dg3_Subtotal.ReadOnly = True
        '
        'dg3_DiscRate
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg3_DiscRate.DefaultCellStyle = DataGridViewCellStyle14
        Me.dg3_DiscRate.HeaderText = "Disc Rate"
        Me.dg3_DiscRate.Name = "dg3_DiscRate"
        Me.dg3_DiscRate.ReadOnly = True
        '
        'dg3_DiscRateAmt
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg3_DiscRateAmt.DefaultCellStyle = DataGridViewCellStyle15
        Me.dg3_DiscRateAmt.HeaderText = "Disc Rate Amt"
        Me.dg3_DiscRateAmt.Name = "dg3_DiscRateAmt"
        Me.dg3_DiscRateAmt.ReadOnly = True
        '
        'dg3_DiscAmount
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg3_DiscAmount.DefaultCellStyle = DataGridViewCellStyle16
        Me.dg3_DiscAmount.HeaderText = "Disc Amount"
        Me.dg3_DiscAmount.Name = "dg3_DiscAmount"
        Me.dg3_DiscAmount.ReadOnly = True
        '
        'dg3_TaxRate
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg3_TaxRate.DefaultCellStyle = DataGridViewCellStyle17
        Me.dg3_TaxRate.HeaderText = "Tax Rate"
        Me.dg3_TaxRate.Name = "dg3_TaxRate"
        Me.dg3_TaxRate.ReadOnly = True
        '
        'dg3_TaxAmt
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg3_TaxAmt.DefaultCellStyle = DataGridViewCellStyle18
        Me.dg3_TaxAmt.HeaderText = "Tax Amount"
        Me.dg3_TaxAmt.Name = "dg3_TaxAmt"
        Me.dg3_TaxAmt.ReadOnly = True
        '
        'dg3_Amt
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg3_Amt.DefaultCellStyle = DataGridViewCellStyle19
        Me.dg3_Amt.HeaderText = "Amount"
        Me.dg3_Amt.Name = "dg3_Amt"
        Me.dg3_Amt.ReadOnly = True
        '
        'txtSlsRetNo
        '
        Me.txtSlsRetNo.BackColor = System.Drawing.Color.White
        Me.txtSlsRetNo.Location = New System.Drawing.Point(108, 6)
        Me.txtSlsRetNo.MaxLength = 20
        Me.txtSlsRetNo.Name = "txtSlsRetNo"
        Me.txtSlsRetNo.Size = New System.Drawing.Size(132, 20)
        Me.txtSlsRetNo.TabIndex = 11
        '
        'dg4
        '
        Me.dg4.AllowUserToAddRows = False
        Me.dg4.AllowUserToDeleteRows = False
        Me.dg4.AllowUserToResizeRows = False
        Me.dg4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg4.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg4.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.dg4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg4_No, Me.dg4_ItemID, Me.dg4_ItemName, Me.dg4_Qty, Me.dg4_UOM, Me.dg4_Price, Me.dg4_DiscRate, Me.dg4_DiscAmt, Me.dg4_Amt})
        Me.dg4.EnableHeadersVisualStyles = False
        Me.dg4.Location = New System.Drawing.Point(6, 226)
        Me.dg4.MultiSelect = False
        Me.dg4.Name = "dg4"
        Me.dg4.ReadOnly = True
        Me.dg4.RowHeadersVisible = False
        Me.dg4.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg4.Size = New System.Drawing.Size(975, 176)
        Me.dg4.TabIndex = 16
        '
        'dg4_No
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg4_No.DefaultCellStyle = DataGridViewCellStyle21
        Me.dg4_No.HeaderText = "No"
        Me.dg4_No.Name = "dg4_No"
        Me.dg4_No.ReadOnly = True
        Me.dg4_No.Width = 40
        '
        'dg4_ItemID
        '
        Me.dg4_ItemID.HeaderText = "Item ID"
        Me.dg4_ItemID.Name = "dg4_ItemID"
        Me.dg4_ItemID.ReadOnly = True
        '
        'dg4_ItemName
        '
        Me.dg4_ItemName.HeaderText = "Item Name"
        Me.dg4_ItemName.Name = "dg4_ItemName"
        Me.dg4_ItemName.ReadOnly = True
        Me.dg4_ItemName.Width = 200
        '
        'dg4_Qty
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg4_Qty.DefaultCellStyle = DataGridViewCellStyle22
        Me.dg4_Qty.HeaderText = "Qty"
        Me.dg4_Qty.Name = "dg4_Qty"
        Me.dg4_Qty.ReadOnly = True
        Me.dg4_Qty.Width = 70
        '
        'dg4_UOM
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg4_UOM.DefaultCellStyle = DataGridViewCellStyle23
        Me.dg4_UOM.HeaderText = "UOM"
        Me.dg4_UOM.Name = "dg4_UOM"
        Me.dg4_UOM.ReadOnly = True
        Me.dg4_UOM.Width = 60
        '
        'dg4_Price
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg4_Price.DefaultCellStyle = DataGridViewCellStyle24
        Me.dg4_Price.HeaderText = "Price"
        Me.dg4_Price.Name = "dg4_Price"
        Me.dg4_Price.ReadOnly = True
        '
        'dg4_DiscRate
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg4_DiscRate.DefaultCellStyle = DataGridViewCellStyle25
        Me.dg4_DiscRate.HeaderText = "Disc Rate"
        Me.dg4_DiscRate.Name = "dg4_DiscRate"
        Me.dg4_DiscRate.ReadOnly = True
        Me.dg4_DiscRate.Width = 90
        '
        'dg4_DiscAmt
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg4_DiscAmt.DefaultCellStyle = DataGridViewCellStyle26
        Me.dg4_DiscAmt.HeaderText = "Disc Amount"
        Me.dg4_DiscAmt.Name = "dg4_DiscAmt"
        Me.dg4_DiscAmt.ReadOnly = True
        '
        'dg4_Amt
        '
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg4_Amt.DefaultCellStyle = DataGridViewCellStyle37
        Me.dg4_Amt.HeaderText = "Amount"
        Me.dg4_Amt.Name = "dg4_Amt"
        Me.dg4_Amt.ReadOnly = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(94, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Sls Return No [F1]"
        '
        'pnlAmount
        '
        Me.pnlAmount.Controls.Add(Me.Label27)
        Me.pnlAmount.Controls.Add(Me.txtTaxAmount)
        Me.pnlAmount.Controls.Add(Me.txtTaxRate)
        Me.pnlAmount.Controls.Add(Me.Label25)
        Me.pnlAmount.Controls.Add(Me.txtDeliveryFee)
        Me.pnlAmount.Controls.Add(Me.Label7)
        Me.pnlAmount.Controls.Add(Me.lblCapTotalSInv)
        Me.pnlAmount.Controls.Add(Me.Label15)
        Me.pnlAmount.Controls.Add(Me.lblCapTotalSRet)
        Me.pnlAmount.Controls.Add(Me.Label12)
        Me.pnlAmount.Controls.Add(Me.lblCapTotalDO)
        Me.pnlAmount.Controls.Add(Me.Label11)
        Me.pnlAmount.Controls.Add(Me.ShapeContainer1)
        Me.pnlAmount.Location = New System.Drawing.Point(686, 519)
        Me.pnlAmount.Name = "pnlAmount"
        Me.pnlAmount.Size = New System.Drawing.Size(310, 139)
        Me.pnlAmount.TabIndex = 7
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(156, 83)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(15, 13)
        Me.Label27.TabIndex = 32
        Me.Label27.Text = "%"
        '
        'txtTaxAmount
        '
        Me.txtTaxAmount.Location = New System.Drawing.Point(177, 80)
        Me.txtTaxAmount.MaxLength = 20
        Me.txtTaxAmount.Name = "txtTaxAmount"
        Me.txtTaxAmount.Size = New System.Drawing.Size(132, 20)
        Me.txtTaxAmount.TabIndex = 30
        Me.txtTaxAmount.Text = "0"
        Me.txtTaxAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTaxRate
        '
        Me.txtTaxRate.Location = New System.Drawing.Point(101, 80)
        Me.txtTaxRate.MaxLength = 20
        Me.txtTaxRate.Name = "txtTaxRate"
        Me.txtTaxRate.Size = New System.Drawing.Size(49, 20)
        Me.txtTaxRate.TabIndex = 29
        Me.txtTaxRate.Text = "10"
        Me.txtTaxRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(9, 83)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(55, 13)
        Me.Label25.TabIndex = 31
        Me.Label25.Text = "PPN/VAT"
        '
        'txtDeliveryFee
        '
        Me.txtDeliveryFee.Location = New System.Drawing.Point(177, 54)
        Me.txtDeliveryFee.MaxLength = 20
        Me.txtDeliveryFee.Name = "txtDeliveryFee"
        Me.txtDeliveryFee.Size = New System.Drawing.Size(132, 20)
        Me.txtDeliveryFee.TabIndex = 20
        Me.txtDeliveryFee.Text = "0"
        Me.txtDeliveryFee.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 57)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 13)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Delivery Fee"
        '
        'lblCapTotalSInv
        '
        Me.lblCapTotalSInv.BackColor = System.Drawing.Color.MediumBlue
        Me.lblCapTotalSInv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCapTotalSInv.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCapTotalSInv.ForeColor = System.Drawing.Color.White
        Me.lblCapTotalSInv.Location = New System.Drawing.Point(177, 113)
        Me.lblCapTotalSInv.Name = "lblCapTotalSInv"
        Me.lblCapTotalSInv.Size = New System.Drawing.Size(132, 20)
        Me.lblCapTotalSInv.TabIndex = 5
        Me.lblCapTotalSInv.Text = "0"
        Me.lblCapTotalSInv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(9, 117)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(137, 13)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Total Sales Invoice Amount"
        '
        'lblCapTotalSRet
        '
        Me.lblCapTotalSRet.BackColor = System.Drawing.Color.MediumBlue
        Me.lblCapTotalSRet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCapTotalSRet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCapTotalSRet.ForeColor = System.Drawing.Color.White
        Me.lblCapTotalSRet.Location = New System.Drawing.Point(177, 28)
        Me.lblCapTotalSRet.Name = "lblCapTotalSRet"
        Me.lblCapTotalSRet.Size = New System.Drawing.Size(132, 20)
        Me.lblCapTotalSRet.TabIndex = 3
        Me.lblCapTotalSRet.Text = "0"
        Me.lblCapTotalSRet.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(9, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(134, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Total Sales Return Amount"
        '
        'lblCapTotalDO
        '
        Me.lblCapTotalDO.BackColor = System.Drawing.Color.MediumBlue
        Me.lblCapTotalDO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCapTotalDO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCapTotalDO.ForeColor = System.Drawing.Color.White
        Me.lblCapTotalDO.Location = New System.Drawing.Point(177, 4)
        Me.lblCapTotalDO.Name = "lblCapTotalDO"
        Me.lblCapTotalDO.Size = New System.Drawing.Size(132, 20)
        Me.lblCapTotalDO.TabIndex = 1
        Me.lblCapTotalDO.Text = "0"
        Me.lblCapTotalDO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(9, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(140, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Total Delivery Order Amount"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(310, 139)
        Me.ShapeContainer1.TabIndex = 18
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 8
        Me.LineShape1.X2 = 309
        Me.LineShape1.Y1 = 105
        Me.LineShape1.Y2 = 105
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.Location = New System.Drawing.Point(907, 663)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(89, 38)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.Location = New System.Drawing.Point(812, 663)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(89, 38)
        Me.btnSave.TabIndex = 8
        Me.btnSave.Text = "&Save"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'chkPosted
        '
        Me.chkPosted.AutoSize = True
        Me.chkPosted.Location = New System.Drawing.Point(937, 4)
        Me.chkPosted.Name = "chkPosted"
        Me.chkPosted.Size = New System.Drawing.Size(59, 17)
        Me.chkPosted.TabIndex = 18
        Me.chkPosted.Text = "Posted"
        Me.chkPosted.UseVisualStyleBackColor = True
        '
        'chkTaxInclude
        '
        Me.chkTaxInclude.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkTaxInclude.AutoSize = True
        Me.chkTaxInclude.Location = New System.Drawing.Point(3, 518)
        Me.chkTaxInclude.Name = "chkTaxInclude"
        Me.chkTaxInclude.Size = New System.Drawing.Size(112, 17)
        Me.chkTaxInclude.TabIndex = 19
        Me.chkTaxInclude.Text = "PPN/VAT Include"
        Me.chkTaxInclude.UseVisualStyleBackColor = True
        '
        'frmTrn_SalesInvDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(999, 706)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkTaxInclude)
        Me.Controls.Add(Me.chkPosted)
        Me.Controls.Add(Me.pnlAmount)
        Me.Controls.Add(Me.TabCData)
        Me.Controls.Add(Me.lblUpdate)
        Me.Controls.Add(Me.lblEntry)
        Me.Controls.Add(Me.pnlData)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblMode)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.txtRemark)
        Me.Controls.Add(Me.Label4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTrn_SalesInvDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sales Invoice Detail"
        Me.pnlData.ResumeLayout(False)
        Me.pnlData.PerformLayout()
        Me.pnlEdit.ResumeLayout(False)
        Me.pnlEdit.PerformLayout()
        Me.TabCData.ResumeLayout(False)
        Me.TabPDO.ResumeLayout(False)
        Me.TabPDO.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPSRet.ResumeLayout(False)
        Me.TabPSRet.PerformLayout()
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAmount.ResumeLayout(False)
        Me.pnlAmount.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

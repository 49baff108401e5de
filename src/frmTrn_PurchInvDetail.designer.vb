Partial Class frmTrn_PurchInvDetail
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTrn_PurchInvDetail))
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
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlData = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtToP = New System.Windows.Forms.TextBox()
        Me.txtBankAcc = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtBank = New System.Windows.Forms.TextBox()
        Me.txtBranchName = New System.Windows.Forms.TextBox()
        Me.txtBranchID = New System.Windows.Forms.TextBox()
        Me.txtSuppName = New System.Windows.Forms.TextBox()
        Me.txtSuppID = New System.Windows.Forms.TextBox()
        Me.lblBranch = New System.Windows.Forms.Label()
        Me.lblSupp = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpPInvDate = New System.Windows.Forms.DateTimePicker()
        Me.txtNoInvTax = New System.Windows.Forms.TextBox()
        Me.txtPInvNo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblIDCap = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNoInvSupp = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtGRNo = New System.Windows.Forms.TextBox()
        Me.txtRemark = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.lblUpdate = New System.Windows.Forms.Label()
        Me.lblEntry = New System.Windows.Forms.Label()
        Me.pnlEdit = New System.Windows.Forms.Panel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtQty = New System.Windows.Forms.TextBox()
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
        Me.TabPGR = New System.Windows.Forms.TabPage()
        Me.lblTotQtyGR = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.btnSelectMulti = New System.Windows.Forms.Button()
        Me.btnDeleteGR = New System.Windows.Forms.Button()
        Me.txtIDdg1 = New System.Windows.Forms.TextBox()
        Me.btnAddGR = New System.Windows.Forms.Button()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_RcvNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_RcvDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_BranchID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_BranchName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_RefNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_DeliverBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_VehicleNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_ReceiveBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Remark = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_SubTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_DiscRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_DiscRateAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_DiscAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_TaxRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_TaxAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_StsTaxInclude = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.TabPPRet = New System.Windows.Forms.TabPage()
        Me.btnSelectMultiPRet = New System.Windows.Forms.Button()
        Me.txtIDdg4 = New System.Windows.Forms.TextBox()
        Me.btnEditRet = New System.Windows.Forms.Button()
        Me.lblTotQtyPRet = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.btnDeletePRet = New System.Windows.Forms.Button()
        Me.txtIDdg3 = New System.Windows.Forms.TextBox()
        Me.btnAddPRet = New System.Windows.Forms.Button()
        Me.dg3 = New System.Windows.Forms.DataGridView()
        Me.dg3_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_PurRetNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_PurRetDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_BranchID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_BranchName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_GRNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_GRDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_Remark = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_Subtotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_DiscRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_DiscRateAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_DiscAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_TaxRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_TaxAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_Amt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtPurRetNo = New System.Windows.Forms.TextBox()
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
        Me.chkTaxInclude = New System.Windows.Forms.CheckBox()
        Me.pnlAmount = New System.Windows.Forms.Panel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtPPHRate = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtPPHAmount = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtTaxRate = New System.Windows.Forms.TextBox()
        Me.txtDiscRate = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtTaxAmount = New System.Windows.Forms.TextBox()
        Me.txtDiscAmount = New System.Windows.Forms.TextBox()
        Me.txtMailerCharge = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtBankCharge = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblCapTotalPInv = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblCapTotalPRet = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblCapTotalGR = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.pnlMailerAndBank = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cboBank = New System.Windows.Forms.ComboBox()
        Me.txtBillNo = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtRefNo = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkPosted = New System.Windows.Forms.CheckBox()
        Me.pnlData.SuspendLayout()
        Me.pnlEdit.SuspendLayout()
        Me.TabCData.SuspendLayout()
        Me.TabPGR.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPPRet.SuspendLayout()
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAmount.SuspendLayout()
        Me.pnlMailerAndBank.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlData
        '
        Me.pnlData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlData.Controls.Add(Me.Label21)
        Me.pnlData.Controls.Add(Me.Label20)
        Me.pnlData.Controls.Add(Me.txtToP)
        Me.pnlData.Controls.Add(Me.txtBankAcc)
        Me.pnlData.Controls.Add(Me.Label19)
        Me.pnlData.Controls.Add(Me.txtBank)
        Me.pnlData.Controls.Add(Me.txtBranchName)
        Me.pnlData.Controls.Add(Me.txtBranchID)
        Me.pnlData.Controls.Add(Me.txtSuppName)
        Me.pnlData.Controls.Add(Me.txtSuppID)
        Me.pnlData.Controls.Add(Me.lblBranch)
        Me.pnlData.Controls.Add(Me.lblSupp)
        Me.pnlData.Controls.Add(Me.Label1)
        Me.pnlData.Controls.Add(Me.dtpPInvDate)
        Me.pnlData.Controls.Add(Me.txtNoInvTax)
        Me.pnlData.Controls.Add(Me.txtPInvNo)
        Me.pnlData.Controls.Add(Me.Label3)
        Me.pnlData.Controls.Add(Me.lblIDCap)
        Me.pnlData.Controls.Add(Me.Label2)
        Me.pnlData.Controls.Add(Me.txtNoInvSupp)
        Me.pnlData.Location = New System.Drawing.Point(3, 24)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Size = New System.Drawing.Size(993, 85)
        Me.pnlData.TabIndex = 1
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(893, 10)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(35, 13)
        Me.Label21.TabIndex = 19
        Me.Label21.Text = "day(s)"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(731, 10)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(87, 13)
        Me.Label20.TabIndex = 18
        Me.Label20.Text = "Term of Payment"
        '
        'txtToP
        '
        Me.txtToP.BackColor = System.Drawing.Color.White
        Me.txtToP.Location = New System.Drawing.Point(833, 7)
        Me.txtToP.MaxLength = 100
        Me.txtToP.Name = "txtToP"
        Me.txtToP.Size = New System.Drawing.Size(54, 20)
        Me.txtToP.TabIndex = 17
        Me.txtToP.TabStop = False
        Me.txtToP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBankAcc
        '
        Me.txtBankAcc.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtBankAcc.Location = New System.Drawing.Point(734, 59)
        Me.txtBankAcc.MaxLength = 100
        Me.txtBankAcc.Name = "txtBankAcc"
        Me.txtBankAcc.ReadOnly = True
        Me.txtBankAcc.Size = New System.Drawing.Size(250, 20)
        Me.txtBankAcc.TabIndex = 16
        Me.txtBankAcc.TabStop = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(471, 62)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(58, 13)
        Me.Label19.TabIndex = 15
        Me.Label19.Text = "Bank Data"
        '
        'txtBank
        '
        Me.txtBank.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtBank.Location = New System.Drawing.Point(573, 59)
        Me.txtBank.MaxLength = 100
        Me.txtBank.Name = "txtBank"
        Me.txtBank.ReadOnly = True
        Me.txtBank.Size = New System.Drawing.Size(155, 20)
        Me.txtBank.TabIndex = 14
        Me.txtBank.TabStop = False
        '
        'txtBranchName
        '
        Me.txtBranchName.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtBranchName.Enabled = False
        Me.txtBranchName.Location = New System.Drawing.Point(903, 34)
        Me.txtBranchName.MaxLength = 100
        Me.txtBranchName.Name = "txtBranchName"
        Me.txtBranchName.ReadOnly = True
        Me.txtBranchName.Size = New System.Drawing.Size(234, 20)
        Me.txtBranchName.TabIndex = 9
        Me.txtBranchName.TabStop = False
        Me.txtBranchName.Visible = False
        '
        'txtBranchID
        '
        Me.txtBranchID.BackColor = System.Drawing.Color.White
        Me.txtBranchID.Enabled = False
        Me.txtBranchID.Location = New System.Drawing.Point(811, 34)
        Me.txtBranchID.MaxLength = 20
        Me.txtBranchID.Name = "txtBranchID"
        Me.txtBranchID.Size = New System.Drawing.Size(86, 20)
        Me.txtBranchID.TabIndex = 8
        Me.txtBranchID.Visible = False
        '
        'txtSuppName
        '
        Me.txtSuppName.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtSuppName.Location = New System.Drawing.Point(200, 59)
        Me.txtSuppName.MaxLength = 100
        Me.txtSuppName.Name = "txtSuppName"
        Me.txtSuppName.ReadOnly = True
        Me.txtSuppName.Size = New System.Drawing.Size(234, 20)
        Me.txtSuppName.TabIndex = 6
        Me.txtSuppName.TabStop = False
        '
        'txtSuppID
        '
        Me.txtSuppID.Location = New System.Drawing.Point(111, 59)
        Me.txtSuppID.MaxLength = 20
        Me.txtSuppID.Name = "txtSuppID"
        Me.txtSuppID.Size = New System.Drawing.Size(86, 20)
        Me.txtSuppID.TabIndex = 5
        '
        'lblBranch
        '
        Me.lblBranch.AutoSize = True
        Me.lblBranch.Enabled = False
        Me.lblBranch.Location = New System.Drawing.Point(709, 37)
        Me.lblBranch.Name = "lblBranch"
        Me.lblBranch.Size = New System.Drawing.Size(62, 13)
        Me.lblBranch.TabIndex = 7
        Me.lblBranch.Text = "Branch [F1]"
        Me.lblBranch.Visible = False
        '
        'lblSupp
        '
        Me.lblSupp.AutoSize = True
        Me.lblSupp.Location = New System.Drawing.Point(9, 62)
        Me.lblSupp.Name = "lblSupp"
        Me.lblSupp.Size = New System.Drawing.Size(66, 13)
        Me.lblSupp.TabIndex = 4
        Me.lblSupp.Text = "Supplier [F1]"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Pur Invoice Date"
        '
        'dtpPInvDate
        '
        Me.dtpPInvDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpPInvDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpPInvDate.Location = New System.Drawing.Point(111, 33)
        Me.dtpPInvDate.Name = "dtpPInvDate"
        Me.dtpPInvDate.Size = New System.Drawing.Size(132, 20)
        Me.dtpPInvDate.TabIndex = 3
        '
        'txtNoInvTax
        '
        Me.txtNoInvTax.BackColor = System.Drawing.Color.White
        Me.txtNoInvTax.Location = New System.Drawing.Point(573, 33)
        Me.txtNoInvTax.MaxLength = 20
        Me.txtNoInvTax.Name = "txtNoInvTax"
        Me.txtNoInvTax.Size = New System.Drawing.Size(132, 20)
        Me.txtNoInvTax.TabIndex = 13
        '
        'txtPInvNo
        '
        Me.txtPInvNo.BackColor = System.Drawing.Color.White
        Me.txtPInvNo.Location = New System.Drawing.Point(111, 7)
        Me.txtPInvNo.MaxLength = 20
        Me.txtPInvNo.Name = "txtPInvNo"
        Me.txtPInvNo.ReadOnly = True
        Me.txtPInvNo.Size = New System.Drawing.Size(132, 20)
        Me.txtPInvNo.TabIndex = 1
        Me.txtPInvNo.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(471, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "No Invoice Tax"
        '
        'lblIDCap
        '
        Me.lblIDCap.AutoSize = True
        Me.lblIDCap.Location = New System.Drawing.Point(9, 10)
        Me.lblIDCap.Name = "lblIDCap"
        Me.lblIDCap.Size = New System.Drawing.Size(78, 13)
        Me.lblIDCap.TabIndex = 0
        Me.lblIDCap.Text = "Pur Invoice No"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(471, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "No Invoice Supp"
        '
        'txtNoInvSupp
        '
        Me.txtNoInvSupp.BackColor = System.Drawing.Color.White
        Me.txtNoInvSupp.Location = New System.Drawing.Point(573, 7)
        Me.txtNoInvSupp.MaxLength = 20
        Me.txtNoInvSupp.Name = "txtNoInvSupp"
        Me.txtNoInvSupp.Size = New System.Drawing.Size(132, 20)
        Me.txtNoInvSupp.TabIndex = 11
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 9)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(61, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "GR No [F1]"
        '
        'txtGRNo
        '
        Me.txtGRNo.BackColor = System.Drawing.Color.White
        Me.txtGRNo.Location = New System.Drawing.Point(108, 6)
        Me.txtGRNo.MaxLength = 20
        Me.txtGRNo.Name = "txtGRNo"
        Me.txtGRNo.Size = New System.Drawing.Size(132, 20)
        Me.txtGRNo.TabIndex = 1
        '
        'txtRemark
        '
        Me.txtRemark.BackColor = System.Drawing.Color.White
        Me.txtRemark.Location = New System.Drawing.Point(3, 518)
        Me.txtRemark.MaxLength = 2000
        Me.txtRemark.Multiline = True
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(323, 72)
        Me.txtRemark.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(0, 501)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 13)
        Me.Label4.TabIndex = 4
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
        Me.lblUpdate.Location = New System.Drawing.Point(0, 708)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(57, 13)
        Me.lblUpdate.TabIndex = 6
        Me.lblUpdate.Text = "Update By"
        '
        'lblEntry
        '
        Me.lblEntry.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEntry.AutoSize = True
        Me.lblEntry.Location = New System.Drawing.Point(0, 689)
        Me.lblEntry.Name = "lblEntry"
        Me.lblEntry.Size = New System.Drawing.Size(46, 13)
        Me.lblEntry.TabIndex = 5
        Me.lblEntry.Text = "Entry By"
        '
        'pnlEdit
        '
        Me.pnlEdit.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlEdit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlEdit.Controls.Add(Me.Label28)
        Me.pnlEdit.Controls.Add(Me.txtQty)
        Me.pnlEdit.Controls.Add(Me.Label6)
        Me.pnlEdit.Controls.Add(Me.Label9)
        Me.pnlEdit.Controls.Add(Me.txtPrice)
        Me.pnlEdit.Controls.Add(Me.Label13)
        Me.pnlEdit.Controls.Add(Me.txtItemName)
        Me.pnlEdit.Controls.Add(Me.txtItemID)
        Me.pnlEdit.Controls.Add(Me.btnProcess)
        Me.pnlEdit.Controls.Add(Me.btnCancelEdit)
        Me.pnlEdit.Enabled = False
        Me.pnlEdit.Location = New System.Drawing.Point(346, 210)
        Me.pnlEdit.Name = "pnlEdit"
        Me.pnlEdit.Size = New System.Drawing.Size(356, 176)
        Me.pnlEdit.TabIndex = 8
        Me.pnlEdit.Visible = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(14, 80)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(23, 13)
        Me.Label28.TabIndex = 8
        Me.Label28.Text = "Qty"
        '
        'txtQty
        '
        Me.txtQty.Location = New System.Drawing.Point(59, 77)
        Me.txtQty.MaxLength = 20
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(104, 20)
        Me.txtQty.TabIndex = 4
        Me.txtQty.Text = "0"
        Me.txtQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(4, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(136, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Change Item Qty/Price"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(14, 106)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Price"
        '
        'txtPrice
        '
        Me.txtPrice.Location = New System.Drawing.Point(59, 103)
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
        Me.btnProcess.Location = New System.Drawing.Point(167, 133)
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
        Me.btnCancelEdit.Location = New System.Drawing.Point(262, 133)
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
        Me.btnEdit.Location = New System.Drawing.Point(6, 306)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(87, 23)
        Me.btnEdit.TabIndex = 7
        Me.btnEdit.Text = "&Edit Qty/Price"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'TabCData
        '
        Me.TabCData.Controls.Add(Me.TabPGR)
        Me.TabCData.Controls.Add(Me.TabPPRet)
        Me.TabCData.Location = New System.Drawing.Point(3, 112)
        Me.TabCData.Name = "TabCData"
        Me.TabCData.SelectedIndex = 0
        Me.TabCData.Size = New System.Drawing.Size(995, 359)
        Me.TabCData.TabIndex = 2
        '
        'TabPGR
        '
        Me.TabPGR.Controls.Add(Me.lblTotQtyGR)
        Me.TabPGR.Controls.Add(Me.Label23)
        Me.TabPGR.Controls.Add(Me.btnSelectMulti)
        Me.TabPGR.Controls.Add(Me.btnDeleteGR)
        Me.TabPGR.Controls.Add(Me.txtIDdg1)
        Me.TabPGR.Controls.Add(Me.btnAddGR)
        Me.TabPGR.Controls.Add(Me.dg1)
        Me.TabPGR.Controls.Add(Me.btnEdit)
        Me.TabPGR.Controls.Add(Me.txtIDdg2)
        Me.TabPGR.Controls.Add(Me.txtGRNo)
        Me.TabPGR.Controls.Add(Me.dg2)
        Me.TabPGR.Controls.Add(Me.Label14)
        Me.TabPGR.Location = New System.Drawing.Point(4, 22)
        Me.TabPGR.Name = "TabPGR"
        Me.TabPGR.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPGR.Size = New System.Drawing.Size(987, 333)
        Me.TabPGR.TabIndex = 0
        Me.TabPGR.Text = "Goods Receive"
        Me.TabPGR.UseVisualStyleBackColor = True
        '
        'lblTotQtyGR
        '
        Me.lblTotQtyGR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotQtyGR.BackColor = System.Drawing.Color.MediumBlue
        Me.lblTotQtyGR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotQtyGR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblTotQtyGR.ForeColor = System.Drawing.Color.White
        Me.lblTotQtyGR.Location = New System.Drawing.Point(849, 305)
        Me.lblTotQtyGR.Name = "lblTotQtyGR"
        Me.lblTotQtyGR.Size = New System.Drawing.Size(132, 20)
        Me.lblTotQtyGR.TabIndex = 12
        Me.lblTotQtyGR.Text = "0"
        Me.lblTotQtyGR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(791, 309)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(50, 13)
        Me.Label23.TabIndex = 11
        Me.Label23.Text = "Total Qty"
        '
        'btnSelectMulti
        '
        Me.btnSelectMulti.Location = New System.Drawing.Point(321, 4)
        Me.btnSelectMulti.Name = "btnSelectMulti"
        Me.btnSelectMulti.Size = New System.Drawing.Size(114, 23)
        Me.btnSelectMulti.TabIndex = 3
        Me.btnSelectMulti.Text = "&Select Multiple"
        Me.btnSelectMulti.UseVisualStyleBackColor = True
        '
        'btnDeleteGR
        '
        Me.btnDeleteGR.Location = New System.Drawing.Point(441, 4)
        Me.btnDeleteGR.Name = "btnDeleteGR"
        Me.btnDeleteGR.Size = New System.Drawing.Size(69, 23)
        Me.btnDeleteGR.TabIndex = 4
        Me.btnDeleteGR.Text = "&Delete"
        Me.btnDeleteGR.UseVisualStyleBackColor = True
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
        'btnAddGR
        '
        Me.btnAddGR.Location = New System.Drawing.Point(246, 4)
        Me.btnAddGR.Name = "btnAddGR"
        Me.btnAddGR.Size = New System.Drawing.Size(69, 23)
        Me.btnAddGR.TabIndex = 2
        Me.btnAddGR.Text = "&Add"
        Me.btnAddGR.UseVisualStyleBackColor = True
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
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_RcvNo, Me.dg1_RcvDate, Me.dg1_BranchID, Me.dg1_BranchName, Me.dg1_RefNo, Me.dg1_DeliverBy, Me.dg1_VehicleNo, Me.dg1_ReceiveBy, Me.dg1_Remark, Me.dg1_SubTotal, Me.dg1_DiscRate, Me.dg1_DiscRateAmt, Me.dg1_DiscAmount, Me.dg1_TaxRate, Me.dg1_TaxAmount, Me.dg1_Amount, Me.dg1_StsTaxInclude})
        Me.dg1.EnableHeadersVisualStyles = False
        Me.dg1.Location = New System.Drawing.Point(6, 32)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(975, 114)
        Me.dg1.TabIndex = 5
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
        'dg1_RcvNo
        '
        Me.dg1_RcvNo.HeaderText = "Receive No"
        Me.dg1_RcvNo.Name = "dg1_RcvNo"
        Me.dg1_RcvNo.ReadOnly = True
        Me.dg1_RcvNo.Width = 150
        '
        'dg1_RcvDate
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_RcvDate.DefaultCellStyle = DataGridViewCellStyle3
        Me.dg1_RcvDate.HeaderText = "Rcv Date"
        Me.dg1_RcvDate.Name = "dg1_RcvDate"
        Me.dg1_RcvDate.ReadOnly = True
        Me.dg1_RcvDate.Width = 80
        '
        'dg1_BranchID
        '
        Me.dg1_BranchID.HeaderText = "Branch ID"
        Me.dg1_BranchID.Name = "dg1_BranchID"
        Me.dg1_BranchID.ReadOnly = True
        '
        'dg1_BranchName
        '
        Me.dg1_BranchName.HeaderText = "Branch Name"
        Me.dg1_BranchName.Name = "dg1_BranchName"
        Me.dg1_BranchName.ReadOnly = True
        Me.dg1_BranchName.Width = 180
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
        'dg1_ReceiveBy
        '
        Me.dg1_ReceiveBy.HeaderText = "Receive By"
        Me.dg1_ReceiveBy.Name = "dg1_ReceiveBy"
        Me.dg1_ReceiveBy.ReadOnly = True
        Me.dg1_ReceiveBy.Width = 120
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
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_SubTotal.DefaultCellStyle = DataGridViewCellStyle4
        Me.dg1_SubTotal.HeaderText = "Sub Total"
        Me.dg1_SubTotal.Name = "dg1_SubTotal"
        Me.dg1_SubTotal.ReadOnly = True
        '
        'dg1_DiscRate
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_DiscRate.DefaultCellStyle = DataGridViewCellStyle5
        Me.dg1_DiscRate.HeaderText = "Disc Rate"
        Me.dg1_DiscRate.Name = "dg1_DiscRate"
        Me.dg1_DiscRate.ReadOnly = True
        '
        'dg1_DiscRateAmt
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_DiscRateAmt.DefaultCellStyle = DataGridViewCellStyle6
        Me.dg1_DiscRateAmt.HeaderText = "Disc Rate Amt"
        Me.dg1_DiscRateAmt.Name = "dg1_DiscRateAmt"
        Me.dg1_DiscRateAmt.ReadOnly = True
        '
        'dg1_DiscAmount
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_DiscAmount.DefaultCellStyle = DataGridViewCellStyle7
        Me.dg1_DiscAmount.HeaderText = "Disc Amount"
        Me.dg1_DiscAmount.Name = "dg1_DiscAmount"
        Me.dg1_DiscAmount.ReadOnly = True
        '
        'dg1_TaxRate
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_TaxRate.DefaultCellStyle = DataGridViewCellStyle8
        Me.dg1_TaxRate.HeaderText = "Tax Rate"
        Me.dg1_TaxRate.Name = "dg1_TaxRate"
        Me.dg1_TaxRate.ReadOnly = True
        '
        'dg1_TaxAmount
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_TaxAmount.DefaultCellStyle = DataGridViewCellStyle9
        Me.dg1_TaxAmount.HeaderText = "Tax Amount"
        Me.dg1_TaxAmount.Name = "dg1_TaxAmount"
        Me.dg1_TaxAmount.ReadOnly = True
        '
        'dg1_Amount
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_Amount.DefaultCellStyle = DataGridViewCellStyle10
        Me.dg1_Amount.HeaderText = "Amount"
        Me.dg1_Amount.Name = "dg1_Amount"
        Me.dg1_Amount.ReadOnly = True
        '
        'dg1_StsTaxInclude
        '
        Me.dg1_StsTaxInclude.HeaderText = "Sts Tax Include"
        Me.dg1_StsTaxInclude.Name = "dg1_StsTaxInclude"
        Me.dg1_StsTaxInclude.ReadOnly = True
        Me.dg1_StsTaxInclude.Visible = False
        '
        'txtIDdg2
        '
        Me.txtIDdg2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtIDdg2.BackColor = System.Drawing.Color.White
        Me.txtIDdg2.Location = New System.Drawing.Point(81, 184)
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
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dg2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg2_No, Me.dg2_ItemID, Me.dg2_ItemName, Me.dg2_Qty, Me.dg2_UOM, Me.dg2_Price, Me.dg2_DiscRate1, Me.dg2_DiscRate2, Me.dg2_DiscAmount, Me.dg2_Amount})
        Me.dg2.EnableHeadersVisualStyles = False
        Me.dg2.Location = New System.Drawing.Point(6, 151)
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
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg2_No.DefaultCellStyle = DataGridViewCellStyle12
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
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_Qty.DefaultCellStyle = DataGridViewCellStyle13
        Me.dg2_Qty.HeaderText = "Qty"
        Me.dg2_Qty.Name = "dg2_Qty"
        Me.dg2_Qty.ReadOnly = True
        Me.dg2_Qty.Width = 70
        '
        'dg2_UOM
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg2_UOM.DefaultCellStyle = DataGridViewCellStyle14
        Me.dg2_UOM.HeaderText = "UOM"
        Me.dg2_UOM.Name = "dg2_UOM"
        Me.dg2_UOM.ReadOnly = True
        Me.dg2_UOM.Width = 60
        '
        'dg2_Price
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_Price.DefaultCellStyle = DataGridViewCellStyle15
        Me.dg2_Price.HeaderText = "Price"
        Me.dg2_Price.Name = "dg2_Price"
        Me.dg2_Price.ReadOnly = True
        '
        'dg2_DiscRate1
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_DiscRate1.DefaultCellStyle = DataGridViewCellStyle16
        Me.dg2_DiscRate1.HeaderText = "Disc Rate 1"
        Me.dg2_DiscRate1.Name = "dg2_DiscRate1"
        Me.dg2_DiscRate1.ReadOnly = True
        Me.dg2_DiscRate1.Width = 90
        '
        'dg2_DiscRate2
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_DiscRate2.DefaultCellStyle = DataGridViewCellStyle17
        Me.dg2_DiscRate2.HeaderText = "Disc Rate 2"
        Me.dg2_DiscRate2.Name = "dg2_DiscRate2"
        Me.dg2_DiscRate2.ReadOnly = True
        Me.dg2_DiscRate2.Width = 90
        '
        'dg2_DiscAmount
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_DiscAmount.DefaultCellStyle = DataGridViewCellStyle18
        Me.dg2_DiscAmount.HeaderText = "Disc Amount"
        Me.dg2_DiscAmount.Name = "dg2_DiscAmount"
        Me.dg2_DiscAmount.ReadOnly = True
        '
        'dg2_Amount
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_Amount.DefaultCellStyle = DataGridViewCellStyle19
        Me.dg2_Amount.HeaderText = "Amount"
        Me.dg2_Amount.Name = "dg2_Amount"
        Me.dg2_Amount.ReadOnly = True
        '
        'TabPPRet
        '
        Me.TabPPRet.Controls.Add(Me.btnSelectMultiPRet)
        Me.TabPPRet.Controls.Add(Me.txtIDdg4)
        Me.TabPPRet.Controls.Add(Me.btnEditRet)
        Me.TabPPRet.Controls.Add(Me.lblTotQtyPRet)
        Me.TabPPRet.Controls.Add(Me.Label24)
        Me.TabPPRet.Controls.Add(Me.btnDeletePRet)
        Me.TabPPRet.Controls.Add(Me.txtIDdg3)
        Me.TabPPRet.Controls.Add(Me.btnAddPRet)
        Me.TabPPRet.Controls.Add(Me.dg3)
        Me.TabPPRet.Controls.Add(Me.txtPurRetNo)
        Me.TabPPRet.Controls.Add(Me.dg4)
        Me.TabPPRet.Controls.Add(Me.Label8)
        Me.TabPPRet.Location = New System.Drawing.Point(4, 22)
        Me.TabPPRet.Name = "TabPPRet"
        Me.TabPPRet.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPPRet.Size = New System.Drawing.Size(987, 333)
        Me.TabPPRet.TabIndex = 1
        Me.TabPPRet.Text = "Purchase Return"
        Me.TabPPRet.UseVisualStyleBackColor = True
        '
        'btnSelectMultiPRet
        '
        Me.btnSelectMultiPRet.Location = New System.Drawing.Point(321, 4)
        Me.btnSelectMultiPRet.Name = "btnSelectMultiPRet"
        Me.btnSelectMultiPRet.Size = New System.Drawing.Size(114, 23)
        Me.btnSelectMultiPRet.TabIndex = 2
        Me.btnSelectMultiPRet.Text = "&Select Multiple"
        Me.btnSelectMultiPRet.UseVisualStyleBackColor = True
        '
        'txtIDdg4
        '
        Me.txtIDdg4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtIDdg4.BackColor = System.Drawing.Color.White
        Me.txtIDdg4.Location = New System.Drawing.Point(58, 193)
        Me.txtIDdg4.MaxLength = 20
        Me.txtIDdg4.Name = "txtIDdg4"
        Me.txtIDdg4.Size = New System.Drawing.Size(83, 20)
        Me.txtIDdg4.TabIndex = 20
        Me.txtIDdg4.Visible = False
        '
        'btnEditRet
        '
        Me.btnEditRet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEditRet.Location = New System.Drawing.Point(6, 306)
        Me.btnEditRet.Name = "btnEditRet"
        Me.btnEditRet.Size = New System.Drawing.Size(87, 23)
        Me.btnEditRet.TabIndex = 19
        Me.btnEditRet.Text = "&Edit Qty/Price"
        Me.btnEditRet.UseVisualStyleBackColor = True
        '
        'lblTotQtyPRet
        '
        Me.lblTotQtyPRet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotQtyPRet.BackColor = System.Drawing.Color.MediumBlue
        Me.lblTotQtyPRet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotQtyPRet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblTotQtyPRet.ForeColor = System.Drawing.Color.White
        Me.lblTotQtyPRet.Location = New System.Drawing.Point(849, 305)
        Me.lblTotQtyPRet.Name = "lblTotQtyPRet"
        Me.lblTotQtyPRet.Size = New System.Drawing.Size(132, 20)
        Me.lblTotQtyPRet.TabIndex = 18
        Me.lblTotQtyPRet.Text = "0"
        Me.lblTotQtyPRet.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(791, 309)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(50, 13)
        Me.Label24.TabIndex = 17
        Me.Label24.Text = "Total Qty"
        '
        'btnDeletePRet
        '
        Me.btnDeletePRet.Location = New System.Drawing.Point(441, 4)
        Me.btnDeletePRet.Name = "btnDeletePRet"
        Me.btnDeletePRet.Size = New System.Drawing.Size(69, 23)
        Me.btnDeletePRet.TabIndex = 3
        Me.btnDeletePRet.Text = "&Delete"
        Me.btnDeletePRet.UseVisualStyleBackColor = True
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
        'btnAddPRet
        '
        Me.btnAddPRet.Location = New System.Drawing.Point(246, 4)
        Me.btnAddPRet.Name = "btnAddPRet"
        Me.btnAddPRet.Size = New System.Drawing.Size(69, 23)
        Me.btnAddPRet.TabIndex = 1
        Me.btnAddPRet.Text = "&Add"
        Me.btnAddPRet.UseVisualStyleBackColor = True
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
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.dg3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg3_No, Me.dg3_PurRetNo, Me.dg3_PurRetDate, Me.dg3_BranchID, Me.dg3_BranchName, Me.dg3_GRNo, Me.dg3_GRDate, Me.dg3_Remark, Me.dg3_Subtotal, Me.dg3_DiscRate, Me.dg3_DiscRateAmt, Me.dg3_DiscAmount, Me.dg3_TaxRate, Me.dg3_TaxAmt, Me.dg3_Amt, Me.Column1})
        Me.dg3.EnableHeadersVisualStyles = False
        Me.dg3.Location = New System.Drawing.Point(6, 32)
        Me.dg3.MultiSelect = False
        Me.dg3.Name = "dg3"
        Me.dg3.ReadOnly = True
        Me.dg3.RowHeadersVisible = False
        Me.dg3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg3.Size = New System.Drawing.Size(975, 114)
        Me.dg3.TabIndex = 14
        '
        'dg3_No
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg3_No.DefaultCellStyle = DataGridViewCellStyle21
        Me.dg3_No.HeaderText = "No"
        Me.dg3_No.Name = "dg3_No"
        Me.dg3_No.ReadOnly = True
        Me.dg3_No.Width = 40
        '
        'dg3_PurRetNo
        '
        Me.dg3_PurRetNo.HeaderText = "Pur Return No"
        Me.dg3_PurRetNo.Name = "dg3_PurRetNo"
        Me.dg3_PurRetNo.ReadOnly = True
        Me.dg3_PurRetNo.Width = 150
        '
        'dg3_PurRetDate
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg3_PurRetDate.DefaultCellStyle = DataGridViewCellStyle22
        Me.dg3_PurRetDate.HeaderText = "Pur Return Date"
        Me.dg3_PurRetDate.Name = "dg3_PurRetDate"
        Me.dg3_PurRetDate.ReadOnly = True
        Me.dg3_PurRetDate.Width = 110
        '
        'dg3_BranchID
        '
        Me.dg3_BranchID.HeaderText = "Branch ID"
        Me.dg3_BranchID.Name = "dg3_BranchID"
        Me.dg3_BranchID.ReadOnly = True
        '
        'dg3_BranchName
        '
        Me.dg3_BranchName.HeaderText = "Branch Name"
        Me.dg3_BranchName.Name = "dg3_BranchName"
        Me.dg3_BranchName.ReadOnly = True
        Me.dg3_BranchName.Width = 180
        '
        'dg3_GRNo
        '
        Me.dg3_GRNo.HeaderText = "GR No"
        Me.dg3_GRNo.Name = "dg3_GRNo"
        Me.dg3_GRNo.ReadOnly = True
        Me.dg3_GRNo.Width = 120
        '
        'dg3_GRDate
        '
        Me.dg3_GRDate.HeaderText = "GR Date"
        Me.dg3_GRDate.Name = "dg3_GRDate"
        Me.dg3_GRDate.ReadOnly = True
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
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg3_Subtotal.DefaultCellStyle = DataGridViewCellStyle23
        Me.dg3_Subtotal.HeaderText = "Sub Total"
        Me.dg3_Subtotal.Name = "dg3_Subtotal"
        Me.dg3_Subtotal.ReadOnly = True
        '
        'dg3_DiscRate
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg3_DiscRate.DefaultCellStyle = DataGridViewCellStyle24
        Me.dg3_DiscRate.HeaderText = "Disc Rate"
        Me.dg3_DiscRate.Name = "dg3_DiscRate"
        Me.dg3_DiscRate.ReadOnly = True
        '
        'dg3_DiscRateAmt
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg3_DiscRateAmt.DefaultCellStyle = DataGridViewCellStyle25
        Me.dg3_DiscRateAmt.HeaderText = "Disc Rate Amt"
        Me.dg3_DiscRateAmt.Name = "dg3_DiscRateAmt"
        Me.dg3_DiscRateAmt.ReadOnly = True
        '
        'dg3_DiscAmount
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg3_DiscAmount.DefaultCellStyle = DataGridViewCellStyle26
        Me.dg3_DiscAmount.HeaderText = "Disc Amount"
        Me.dg3_DiscAmount.Name = "dg3_DiscAmount"
        Me.dg3_DiscAmount.ReadOnly = True
        '
        'dg3_TaxRate
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg3_TaxRate.DefaultCellStyle = DataGridViewCellStyle27
        Me.dg3_TaxRate.HeaderText = "Tax Rate"
        Me.dg3_TaxRate.Name = "dg3_TaxRate"
        Me.dg3_TaxRate.ReadOnly = True
        '
        'dg3_TaxAmt
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg3_TaxAmt.DefaultCellStyle = DataGridViewCellStyle28
        Me.dg3_TaxAmt.HeaderText = "Tax Amount"
        Me.dg3_TaxAmt.Name = "dg3_TaxAmt"
        Me.dg3_TaxAmt.ReadOnly = True
        '
        'dg3_Amt
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg3_Amt.DefaultCellStyle = DataGridViewCellStyle29
        Me.dg3_Amt.HeaderText = "Amount"
        Me.dg3_Amt.Name = "dg3_Amt"
        Me.dg3_Amt.ReadOnly = True
        '
        'Column1
        '
        Me.Column1.HeaderText = "Sts Tax Include"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Visible = False
        '
        'txtPurRetNo
        '
        Me.txtPurRetNo.BackColor = System.Drawing.Color.White
        Me.txtPurRetNo.Location = New System.Drawing.Point(108, 6)
        Me.txtPurRetNo.MaxLength = 20
        Me.txtPurRetNo.Name = "txtPurRetNo"
        Me.txtPurRetNo.Size = New System.Drawing.Size(132, 20)
        Me.txtPurRetNo.TabIndex = 0
        '
        'dg4
        '
        Me.dg4.AllowUserToAddRows = False
        Me.dg4.AllowUserToDeleteRows = False
        Me.dg4.AllowUserToResizeRows = False
        Me.dg4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg4.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle30.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg4.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle30
        Me.dg4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg4_No, Me.dg4_ItemID, Me.dg4_ItemName, Me.dg4_Qty, Me.dg4_UOM, Me.dg4_Price, Me.dg4_DiscRate, Me.dg4_DiscAmt, Me.dg4_Amt})
        Me.dg4.EnableHeadersVisualStyles = False
        Me.dg4.Location = New System.Drawing.Point(6, 151)
        Me.dg4.MultiSelect = False
        Me.dg4.Name = "dg4"
        Me.dg4.ReadOnly = True
        Me.dg4.RowHeadersVisible = False
        Me.dg4.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg4.Size = New System.Drawing.Size(975, 151)
        Me.dg4.TabIndex = 16
        '
        'dg4_No
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg4_No.DefaultCellStyle = DataGridViewCellStyle31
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
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg4_Qty.DefaultCellStyle = DataGridViewCellStyle32
        Me.dg4_Qty.HeaderText = "Qty"
        Me.dg4_Qty.Name = "dg4_Qty"
        Me.dg4_Qty.ReadOnly = True
        Me.dg4_Qty.Width = 70
        '
        'dg4_UOM
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg4_UOM.DefaultCellStyle = DataGridViewCellStyle33
        Me.dg4_UOM.HeaderText = "UOM"
        Me.dg4_UOM.Name = "dg4_UOM"
        Me.dg4_UOM.ReadOnly = True
        Me.dg4_UOM.Width = 60
        '
        'dg4_Price
        '
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg4_Price.DefaultCellStyle = DataGridViewCellStyle34
        Me.dg4_Price.HeaderText = "Price"
        Me.dg4_Price.Name = "dg4_Price"
        Me.dg4_Price.ReadOnly = True
        '
        'dg4_DiscRate
        '
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg4_DiscRate.DefaultCellStyle = DataGridViewCellStyle35
        Me.dg4_DiscRate.HeaderText = "Disc Rate"
        Me.dg4_DiscRate.Name = "dg4_DiscRate"
        Me.dg4_DiscRate.ReadOnly = True
        Me.dg4_DiscRate.Width = 90
        '
        'dg4_DiscAmt
        '
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg4_DiscAmt.DefaultCellStyle = DataGridViewCellStyle36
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
        Me.Label8.Size = New System.Drawing.Size(96, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Pur Return No [F1]"
        '
        'chkTaxInclude
        '
        Me.chkTaxInclude.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkTaxInclude.AutoSize = True
        Me.chkTaxInclude.Location = New System.Drawing.Point(13, 474)
        Me.chkTaxInclude.Name = "chkTaxInclude"
        Me.chkTaxInclude.Size = New System.Drawing.Size(112, 17)
        Me.chkTaxInclude.TabIndex = 3
        Me.chkTaxInclude.Text = "PPN/VAT Include"
        Me.chkTaxInclude.UseVisualStyleBackColor = True
        '
        'pnlAmount
        '
        Me.pnlAmount.Controls.Add(Me.Label29)
        Me.pnlAmount.Controls.Add(Me.txtPPHRate)
        Me.pnlAmount.Controls.Add(Me.Label30)
        Me.pnlAmount.Controls.Add(Me.txtPPHAmount)
        Me.pnlAmount.Controls.Add(Me.Label27)
        Me.pnlAmount.Controls.Add(Me.Label26)
        Me.pnlAmount.Controls.Add(Me.txtTaxRate)
        Me.pnlAmount.Controls.Add(Me.txtDiscRate)
        Me.pnlAmount.Controls.Add(Me.Label25)
        Me.pnlAmount.Controls.Add(Me.Label22)
        Me.pnlAmount.Controls.Add(Me.txtTaxAmount)
        Me.pnlAmount.Controls.Add(Me.txtDiscAmount)
        Me.pnlAmount.Controls.Add(Me.txtMailerCharge)
        Me.pnlAmount.Controls.Add(Me.Label18)
        Me.pnlAmount.Controls.Add(Me.txtBankCharge)
        Me.pnlAmount.Controls.Add(Me.Label7)
        Me.pnlAmount.Controls.Add(Me.lblCapTotalPInv)
        Me.pnlAmount.Controls.Add(Me.Label15)
        Me.pnlAmount.Controls.Add(Me.lblCapTotalPRet)
        Me.pnlAmount.Controls.Add(Me.Label12)
        Me.pnlAmount.Controls.Add(Me.lblCapTotalGR)
        Me.pnlAmount.Controls.Add(Me.Label11)
        Me.pnlAmount.Controls.Add(Me.ShapeContainer1)
        Me.pnlAmount.Location = New System.Drawing.Point(686, 474)
        Me.pnlAmount.Name = "pnlAmount"
        Me.pnlAmount.Size = New System.Drawing.Size(310, 201)
        Me.pnlAmount.TabIndex = 7
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(155, 106)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(15, 13)
        Me.Label29.TabIndex = 32
        Me.Label29.Text = "%"
        '
        'txtPPHRate
        '
        Me.txtPPHRate.Location = New System.Drawing.Point(100, 103)
        Me.txtPPHRate.MaxLength = 20
        Me.txtPPHRate.Name = "txtPPHRate"
        Me.txtPPHRate.Size = New System.Drawing.Size(49, 20)
        Me.txtPPHRate.TabIndex = 24
        Me.txtPPHRate.Text = "0"
        Me.txtPPHRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(9, 106)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(29, 13)
        Me.Label30.TabIndex = 30
        Me.Label30.Text = "PPH"
        '
        'txtPPHAmount
        '
        Me.txtPPHAmount.Location = New System.Drawing.Point(177, 103)
        Me.txtPPHAmount.MaxLength = 20
        Me.txtPPHAmount.Name = "txtPPHAmount"
        Me.txtPPHAmount.Size = New System.Drawing.Size(132, 20)
        Me.txtPPHAmount.TabIndex = 25
        Me.txtPPHAmount.Text = "0"
        Me.txtPPHAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(156, 80)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(15, 13)
        Me.Label27.TabIndex = 28
        Me.Label27.Text = "%"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(156, 56)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(15, 13)
        Me.Label26.TabIndex = 27
        Me.Label26.Text = "%"
        '
        'txtTaxRate
        '
        Me.txtTaxRate.Location = New System.Drawing.Point(101, 77)
        Me.txtTaxRate.MaxLength = 20
        Me.txtTaxRate.Name = "txtTaxRate"
        Me.txtTaxRate.Size = New System.Drawing.Size(49, 20)
        Me.txtTaxRate.TabIndex = 22
        Me.txtTaxRate.Text = "10"
        Me.txtTaxRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDiscRate
        '
        Me.txtDiscRate.Location = New System.Drawing.Point(101, 53)
        Me.txtDiscRate.MaxLength = 20
        Me.txtDiscRate.Name = "txtDiscRate"
        Me.txtDiscRate.Size = New System.Drawing.Size(49, 20)
        Me.txtDiscRate.TabIndex = 20
        Me.txtDiscRate.Text = "0"
        Me.txtDiscRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(9, 80)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(55, 13)
        Me.Label25.TabIndex = 24
        Me.Label25.Text = "PPN/VAT"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(9, 56)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(49, 13)
        Me.Label22.TabIndex = 23
        Me.Label22.Text = "Discount"
        '
        'txtTaxAmount
        '
        Me.txtTaxAmount.Location = New System.Drawing.Point(177, 77)
        Me.txtTaxAmount.MaxLength = 20
        Me.txtTaxAmount.Name = "txtTaxAmount"
        Me.txtTaxAmount.Size = New System.Drawing.Size(132, 20)
        Me.txtTaxAmount.TabIndex = 23
        Me.txtTaxAmount.Text = "0"
        Me.txtTaxAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDiscAmount
        '
        Me.txtDiscAmount.Location = New System.Drawing.Point(177, 53)
        Me.txtDiscAmount.MaxLength = 20
        Me.txtDiscAmount.Name = "txtDiscAmount"
        Me.txtDiscAmount.Size = New System.Drawing.Size(132, 20)
        Me.txtDiscAmount.TabIndex = 21
        Me.txtDiscAmount.Text = "0"
        Me.txtDiscAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMailerCharge
        '
        Me.txtMailerCharge.Location = New System.Drawing.Point(177, 126)
        Me.txtMailerCharge.MaxLength = 20
        Me.txtMailerCharge.Name = "txtMailerCharge"
        Me.txtMailerCharge.Size = New System.Drawing.Size(132, 20)
        Me.txtMailerCharge.TabIndex = 26
        Me.txtMailerCharge.Text = "0"
        Me.txtMailerCharge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(9, 129)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(72, 13)
        Me.Label18.TabIndex = 19
        Me.Label18.Text = "Mailer Charge"
        '
        'txtBankCharge
        '
        Me.txtBankCharge.Location = New System.Drawing.Point(177, 149)
        Me.txtBankCharge.MaxLength = 20
        Me.txtBankCharge.Name = "txtBankCharge"
        Me.txtBankCharge.Size = New System.Drawing.Size(132, 20)
        Me.txtBankCharge.TabIndex = 27
        Me.txtBankCharge.Text = "0"
        Me.txtBankCharge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 152)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Bank Charge"
        '
        'lblCapTotalPInv
        '
        Me.lblCapTotalPInv.BackColor = System.Drawing.Color.MediumBlue
        Me.lblCapTotalPInv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCapTotalPInv.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCapTotalPInv.ForeColor = System.Drawing.Color.White
        Me.lblCapTotalPInv.Location = New System.Drawing.Point(177, 177)
        Me.lblCapTotalPInv.Name = "lblCapTotalPInv"
        Me.lblCapTotalPInv.Size = New System.Drawing.Size(132, 20)
        Me.lblCapTotalPInv.TabIndex = 28
        Me.lblCapTotalPInv.Text = "0"
        Me.lblCapTotalPInv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(9, 181)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(156, 13)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "Total Purchase Invoice Amount"
        '
        'lblCapTotalPRet
        '
        Me.lblCapTotalPRet.BackColor = System.Drawing.Color.MediumBlue
        Me.lblCapTotalPRet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCapTotalPRet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCapTotalPRet.ForeColor = System.Drawing.Color.White
        Me.lblCapTotalPRet.Location = New System.Drawing.Point(177, 28)
        Me.lblCapTotalPRet.Name = "lblCapTotalPRet"
        Me.lblCapTotalPRet.Size = New System.Drawing.Size(132, 20)
        Me.lblCapTotalPRet.TabIndex = 3
        Me.lblCapTotalPRet.Text = "0"
        Me.lblCapTotalPRet.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(9, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(153, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Total Purchase Return Amount"
        '
        'lblCapTotalGR
        '
        Me.lblCapTotalGR.BackColor = System.Drawing.Color.MediumBlue
        Me.lblCapTotalGR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCapTotalGR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCapTotalGR.ForeColor = System.Drawing.Color.White
        Me.lblCapTotalGR.Location = New System.Drawing.Point(177, 4)
        Me.lblCapTotalGR.Name = "lblCapTotalGR"
        Me.lblCapTotalGR.Size = New System.Drawing.Size(132, 20)
        Me.lblCapTotalGR.TabIndex = 1
        Me.lblCapTotalGR.Text = "0"
        Me.lblCapTotalGR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(9, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(147, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Total Goods Receive Amount"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(310, 201)
        Me.ShapeContainer1.TabIndex = 18
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 8
        Me.LineShape1.X2 = 309
        Me.LineShape1.Y1 = 172
        Me.LineShape1.Y2 = 172
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.Location = New System.Drawing.Point(907, 681)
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
        Me.btnSave.Location = New System.Drawing.Point(812, 681)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(89, 38)
        Me.btnSave.TabIndex = 8
        Me.btnSave.Text = "&Save"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'pnlMailerAndBank
        '
        Me.pnlMailerAndBank.Controls.Add(Me.Label17)
        Me.pnlMailerAndBank.Controls.Add(Me.cboBank)
        Me.pnlMailerAndBank.Controls.Add(Me.txtBillNo)
        Me.pnlMailerAndBank.Controls.Add(Me.Label16)
        Me.pnlMailerAndBank.Controls.Add(Me.txtRefNo)
        Me.pnlMailerAndBank.Controls.Add(Me.Label10)
        Me.pnlMailerAndBank.Controls.Add(Me.Label5)
        Me.pnlMailerAndBank.Location = New System.Drawing.Point(371, 474)
        Me.pnlMailerAndBank.Name = "pnlMailerAndBank"
        Me.pnlMailerAndBank.Size = New System.Drawing.Size(312, 129)
        Me.pnlMailerAndBank.TabIndex = 6
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(15, 80)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(32, 13)
        Me.Label17.TabIndex = 18
        Me.Label17.Text = "Bank"
        '
        'cboBank
        '
        Me.cboBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBank.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboBank.FormattingEnabled = True
        Me.cboBank.Location = New System.Drawing.Point(76, 77)
        Me.cboBank.Name = "cboBank"
        Me.cboBank.Size = New System.Drawing.Size(233, 21)
        Me.cboBank.TabIndex = 17
        '
        'txtBillNo
        '
        Me.txtBillNo.BackColor = System.Drawing.Color.White
        Me.txtBillNo.Location = New System.Drawing.Point(76, 51)
        Me.txtBillNo.MaxLength = 200
        Me.txtBillNo.Name = "txtBillNo"
        Me.txtBillNo.Size = New System.Drawing.Size(233, 20)
        Me.txtBillNo.TabIndex = 16
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(15, 54)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(51, 13)
        Me.Label16.TabIndex = 15
        Me.Label16.Text = "Billing No"
        '
        'txtRefNo
        '
        Me.txtRefNo.BackColor = System.Drawing.Color.White
        Me.txtRefNo.Location = New System.Drawing.Point(76, 25)
        Me.txtRefNo.MaxLength = 200
        Me.txtRefNo.Name = "txtRefNo"
        Me.txtRefNo.Size = New System.Drawing.Size(233, 20)
        Me.txtRefNo.TabIndex = 14
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(15, 28)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 13)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Ref No"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(92, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Mailer / Bank Info"
        '
        'chkPosted
        '
        Me.chkPosted.AutoSize = True
        Me.chkPosted.Location = New System.Drawing.Point(937, 4)
        Me.chkPosted.Name = "chkPosted"
        Me.chkPosted.Size = New System.Drawing.Size(59, 17)
        Me.chkPosted.TabIndex = 17
        Me.chkPosted.Text = "Posted"
        Me.chkPosted.UseVisualStyleBackColor = True
        '
        'frmTrn_PurchInvDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(999, 724)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlEdit)
        Me.Controls.Add(Me.chkTaxInclude)
        Me.Controls.Add(Me.chkPosted)
        Me.Controls.Add(Me.pnlMailerAndBank)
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
        Me.Name = "frmTrn_PurchInvDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Purchase Invoice Detail"
        Me.pnlData.ResumeLayout(False)
        Me.pnlData.PerformLayout()
        Me.pnlEdit.ResumeLayout(False)
        Me.pnlEdit.PerformLayout()
        Me.TabCData.ResumeLayout(False)
        Me.TabPGR.ResumeLayout(False)
        Me.TabPGR.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPPRet.ResumeLayout(False)
        Me.TabPPRet.PerformLayout()
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAmount.ResumeLayout(False)
        Me.pnlAmount.PerformLayout()
        Me.pnlMailerAndBank.ResumeLayout(False)
        Me.pnlMailerAndBank.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

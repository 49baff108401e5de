<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrn_PurchInv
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
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpDate2 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpDate1 = New System.Windows.Forms.DateTimePicker()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Post = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dg1_PInvNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_PInvDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Supplier = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Branch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_InvSuppNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_InvTaxNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_TotalGR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg_TotalPRet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_MailerCharge = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg_BankCharge = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_DN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_FinalAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Remark = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_EntryBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Update = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_PostedBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.TabCData = New System.Windows.Forms.TabControl()
        Me.TabPGR = New System.Windows.Forms.TabPage()
        Me.txtIDdg2 = New System.Windows.Forms.TextBox()
        Me.dg2 = New System.Windows.Forms.DataGridView()
        Me.dg2_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_RcvNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_RcvDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Branch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_RefNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_DeliverBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_VehicleNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_ReceiveBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Remark = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_SubTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_DiscRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_DiscRateAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_DiscAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_TaxRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_TaxAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3 = New System.Windows.Forms.DataGridView()
        Me.dg3_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_Price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_DiscRate1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_DiscRate2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_DiscAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPPRet = New System.Windows.Forms.TabPage()
        Me.txtIDdg4 = New System.Windows.Forms.TextBox()
        Me.dg4 = New System.Windows.Forms.DataGridView()
        Me.dg4_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg4_PurRetNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg4_PurRetDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg4_Branch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg4_GRNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg4_GRDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg4_Remark = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg4_Subtotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg4_DiscRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg4_DiscRateAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg4_DiscAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg4_TaxRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg4_TaxAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg4_Amt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg5 = New System.Windows.Forms.DataGridView()
        Me.dg5_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg5_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg5_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg5_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg5_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg5_Price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg5_DiscRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg5_DiscAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg5_Amt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnSearchItem = New System.Windows.Forms.Button()
        Me.pnlHeader.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabCData.SuspendLayout()
        Me.TabPGR.SuspendLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPPRet.SuspendLayout()
        CType(Me.dg4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHeader.Controls.Add(Me.btnSearchItem)
        Me.pnlHeader.Controls.Add(Me.btnPrint)
        Me.pnlHeader.Controls.Add(Me.txtSearch)
        Me.pnlHeader.Controls.Add(Me.Label3)
        Me.pnlHeader.Controls.Add(Me.Label2)
        Me.pnlHeader.Controls.Add(Me.dtpDate2)
        Me.pnlHeader.Controls.Add(Me.Label1)
        Me.pnlHeader.Controls.Add(Me.dtpDate1)
        Me.pnlHeader.Controls.Add(Me.lblTitle)
        Me.pnlHeader.Controls.Add(Me.btnExit)
        Me.pnlHeader.Controls.Add(Me.btnDelete)
        Me.pnlHeader.Controls.Add(Me.btnEdit)
        Me.pnlHeader.Controls.Add(Me.btnAdd)
        Me.pnlHeader.Location = New System.Drawing.Point(3, 3)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(956, 78)
        Me.pnlHeader.TabIndex = 155
        '
        'btnPrint
        '
        Me.btnPrint.Image = My.Resources.Resources.printer_26
        Me.btnPrint.Location = New System.Drawing.Point(287, 5)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(89, 38)
        Me.btnPrint.TabIndex = 53
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        Me.txtSearch.BackColor = System.Drawing.Color.White
        Me.txtSearch.Location = New System.Drawing.Point(399, 51)
        Me.txtSearch.MaxLength = 100
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(324, 20)
        Me.txtSearch.TabIndex = 51
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(337, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 50
        Me.Label3.Text = "Search"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(182, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 13)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "To"
        '
        'dtpDate2
        '
        Me.dtpDate2.CustomFormat = "dd-MMM-yyyy"
        Me.dtpDate2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate2.Location = New System.Drawing.Point(208, 51)
        Me.dtpDate2.Name = "dtpDate2"
        Me.dtpDate2.Size = New System.Drawing.Size(111, 20)
        Me.dtpDate2.TabIndex = 48
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "Date From"
        '
        'dtpDate1
        '
        Me.dtpDate1.CustomFormat = "dd-MMM-yyyy"
        Me.dtpDate1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate1.Location = New System.Drawing.Point(65, 51)
        Me.dtpDate1.Name = "dtpDate1"
        Me.dtpDate1.Size = New System.Drawing.Size(111, 20)
        Me.dtpDate1.TabIndex = 47
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(628, 3)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(326, 36)
        Me.lblTitle.TabIndex = 38
        Me.lblTitle.Text = "Purchase Invoice"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Image = My.Resources.Resources.delete_26
        Me.btnExit.Location = New System.Drawing.Point(382, 5)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(89, 38)
        Me.btnExit.TabIndex = 37
        Me.btnExit.Text = "E&xit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Image = My.Resources.Resources.minus_26
        Me.btnDelete.Location = New System.Drawing.Point(192, 5)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(89, 38)
        Me.btnDelete.TabIndex = 36
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Image = My.Resources.Resources.edit_26
        Me.btnEdit.Location = New System.Drawing.Point(97, 5)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(89, 38)
        Me.btnEdit.TabIndex = 35
        Me.btnEdit.Text = "&Edit"
        Me.btnEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Image = My.Resources.Resources.plus_26
        Me.btnAdd.Location = New System.Drawing.Point(2, 5)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(89, 38)
        Me.btnAdd.TabIndex = 34
        Me.btnAdd.Text = "&Add"
        Me.btnAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAdd.UseVisualStyleBackColor = True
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
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_Post, Me.dg1_PInvNo, Me.dg1_PInvDate, Me.dg1_Supplier, Me.dg1_Branch, Me.dg1_InvSuppNo, Me.dg1_InvTaxNo, Me.dg1_TotalGR, Me.dg_TotalPRet, Me.dg1_MailerCharge, Me.dg_BankCharge, Me.dg1_Total, Me.dg1_DN, Me.dg1_FinalAmount, Me.dg1_Remark, Me.dg1_EntryBy, Me.dg1_Update, Me.dg1_PostedBy})
        Me.dg1.EnableHeadersVisualStyles = False
        Me.dg1.Location = New System.Drawing.Point(3, 87)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(462, 503)
        Me.dg1.TabIndex = 156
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
        'dg1_Post
        '
        Me.dg1_Post.HeaderText = "Post"
        Me.dg1_Post.Name = "dg1_Post"
        Me.dg1_Post.ReadOnly = True
        Me.dg1_Post.Width = 40
        '
        'dg1_PInvNo
        '
        Me.dg1_PInvNo.HeaderText = "Pur Inv No"
        Me.dg1_PInvNo.Name = "dg1_PInvNo"
        Me.dg1_PInvNo.ReadOnly = True
        Me.dg1_PInvNo.Width = 150
        '
        'dg1_PInvDate
        '
        Me.dg1_PInvDate.HeaderText = "Pur Inv Date"
        Me.dg1_PInvDate.Name = "dg1_PInvDate"
        Me.dg1_PInvDate.ReadOnly = True
        '
        'dg1_Supplier
        '
        Me.dg1_Supplier.HeaderText = "Supplier"
        Me.dg1_Supplier.Name = "dg1_Supplier"
        Me.dg1_Supplier.ReadOnly = True
        Me.dg1_Supplier.Width = 180
        '
        'dg1_Branch
        '
        Me.dg1_Branch.HeaderText = "Branch"
        Me.dg1_Branch.Name = "dg1_Branch"
        Me.dg1_Branch.ReadOnly = True
        Me.dg1_Branch.Visible = False
        Me.dg1_Branch.Width = 180
        '
        'dg1_InvSuppNo
        '
        Me.dg1_InvSuppNo.HeaderText = "No Inv Supp"
        Me.dg1_InvSuppNo.Name = "dg1_InvSuppNo"
        Me.dg1_InvSuppNo.ReadOnly = True
        '
        'dg1_InvTaxNo
        '
        Me.dg1_InvTaxNo.HeaderText = "No Inv Tax"
        Me.dg1_InvTaxNo.Name = "dg1_InvTaxNo"
        Me.dg1_InvTaxNo.ReadOnly = True
        '
        'dg1_TotalGR
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_TotalGR.DefaultCellStyle = DataGridViewCellStyle3
        Me.dg1_TotalGR.HeaderText = "Total Goods Rcv"
        Me.dg1_TotalGR.Name = "dg1_TotalGR"
        Me.dg1_TotalGR.ReadOnly = True
        Me.dg1_TotalGR.Width = 120
        '
        'dg_TotalPRet
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg_TotalPRet.DefaultCellStyle = DataGridViewCellStyle4
        Me.dg_TotalPRet.HeaderText = "Total Pur Return"
        Me.dg_TotalPRet.Name = "dg_TotalPRet"
        Me.dg_TotalPRet.ReadOnly = True
        Me.dg_TotalPRet.Width = 120
        '
        'dg1_MailerCharge
        '
        Me.dg1_MailerCharge.HeaderText = "Mailer Charge"
        Me.dg1_MailerCharge.Name = "dg1_MailerCharge"
        Me.dg1_MailerCharge.ReadOnly = True
        '
        'dg_BankCharge
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg_BankCharge.DefaultCellStyle = DataGridViewCellStyle5
        Me.dg_BankCharge.HeaderText = "Bank Charge"
        Me.dg_BankCharge.Name = "dg_BankCharge"
        Me.dg_BankCharge.ReadOnly = True
        Me.dg_BankCharge.Width = 120
        '
        'dg1_Total
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_Total.DefaultCellStyle = DataGridViewCellStyle6
        Me.dg1_Total.HeaderText = "Total"
        Me.dg1_Total.Name = "dg1_Total"
        Me.dg1_Total.ReadOnly = True
        '
        'dg1_DN
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_DN.DefaultCellStyle = DataGridViewCellStyle7
        Me.dg1_DN.HeaderText = "Debit Note"
        Me.dg1_DN.Name = "dg1_DN"
        Me.dg1_DN.ReadOnly = True
        '
        'dg1_FinalAmount
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_FinalAmount.DefaultCellStyle = DataGridViewCellStyle8
        Me.dg1_FinalAmount.HeaderText = "Final Amount"
        Me.dg1_FinalAmount.Name = "dg1_FinalAmount"
        Me.dg1_FinalAmount.ReadOnly = True
        '
        'dg1_Remark
        '
        Me.dg1_Remark.HeaderText = "Remark"
        Me.dg1_Remark.Name = "dg1_Remark"
        Me.dg1_Remark.ReadOnly = True
        Me.dg1_Remark.Width = 200
        '
        'dg1_EntryBy
        '
        Me.dg1_EntryBy.HeaderText = "Entry By"
        Me.dg1_EntryBy.Name = "dg1_EntryBy"
        Me.dg1_EntryBy.ReadOnly = True
        Me.dg1_EntryBy.Width = 180
        '
        'dg1_Update
        '
        Me.dg1_Update.HeaderText = "Update By"
        Me.dg1_Update.Name = "dg1_Update"
        Me.dg1_Update.ReadOnly = True
        Me.dg1_Update.Width = 180
        '
        'dg1_PostedBy
        '
        Me.dg1_PostedBy.HeaderText = "Posted By"
        Me.dg1_PostedBy.Name = "dg1_PostedBy"
        Me.dg1_PostedBy.ReadOnly = True
        Me.dg1_PostedBy.Width = 180
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.White
        Me.txtID.Location = New System.Drawing.Point(100, 163)
        Me.txtID.MaxLength = 20
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(139, 20)
        Me.txtID.TabIndex = 158
        Me.txtID.Visible = False
        '
        'TabCData
        '
        Me.TabCData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabCData.Controls.Add(Me.TabPGR)
        Me.TabCData.Controls.Add(Me.TabPPRet)
        Me.TabCData.Location = New System.Drawing.Point(471, 87)
        Me.TabCData.Name = "TabCData"
        Me.TabCData.SelectedIndex = 0
        Me.TabCData.Size = New System.Drawing.Size(488, 503)
        Me.TabCData.TabIndex = 159
        '
        'TabPGR
        '
        Me.TabPGR.Controls.Add(Me.txtIDdg2)
        Me.TabPGR.Controls.Add(Me.dg2)
        Me.TabPGR.Controls.Add(Me.dg3)
        Me.TabPGR.Location = New System.Drawing.Point(4, 22)
        Me.TabPGR.Name = "TabPGR"
        Me.TabPGR.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPGR.Size = New System.Drawing.Size(480, 477)
        Me.TabPGR.TabIndex = 0
        Me.TabPGR.Text = "Goods Receive"
        Me.TabPGR.UseVisualStyleBackColor = True
        '
        'txtIDdg2
        '
        Me.txtIDdg2.BackColor = System.Drawing.Color.White
        Me.txtIDdg2.Location = New System.Drawing.Point(111, 104)
        Me.txtIDdg2.MaxLength = 20
        Me.txtIDdg2.Name = "txtIDdg2"
        Me.txtIDdg2.Size = New System.Drawing.Size(83, 20)
        Me.txtIDdg2.TabIndex = 165
        Me.txtIDdg2.Visible = False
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
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dg2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg2_No, Me.dg2_RcvNo, Me.dg2_RcvDate, Me.dg2_Branch, Me.dg2_RefNo, Me.dg2_DeliverBy, Me.dg2_VehicleNo, Me.dg2_ReceiveBy, Me.dg2_Remark, Me.dg2_SubTotal, Me.dg2_DiscRate, Me.dg2_DiscRateAmt, Me.dg2_DiscAmount, Me.dg2_TaxRate, Me.dg2_TaxAmount, Me.dg2_Amount})
        Me.dg2.EnableHeadersVisualStyles = False
        Me.dg2.Location = New System.Drawing.Point(6, 3)
        Me.dg2.MultiSelect = False
        Me.dg2.Name = "dg2"
        Me.dg2.ReadOnly = True
        Me.dg2.RowHeadersVisible = False
        Me.dg2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg2.Size = New System.Drawing.Size(468, 287)
        Me.dg2.TabIndex = 163
        '
        'dg2_No
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg2_No.DefaultCellStyle = DataGridViewCellStyle10
        Me.dg2_No.HeaderText = "No"
        Me.dg2_No.Name = "dg2_No"
        Me.dg2_No.ReadOnly = True
        Me.dg2_No.Width = 40
        '
        'dg2_RcvNo
        '
        Me.dg2_RcvNo.HeaderText = "Receive No"
        Me.dg2_RcvNo.Name = "dg2_RcvNo"
        Me.dg2_RcvNo.ReadOnly = True
        Me.dg2_RcvNo.Width = 150
        '
        'dg2_RcvDate
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg2_RcvDate.DefaultCellStyle = DataGridViewCellStyle11
        Me.dg2_RcvDate.HeaderText = "Rcv Date"
        Me.dg2_RcvDate.Name = "dg2_RcvDate"
        Me.dg2_RcvDate.ReadOnly = True
        Me.dg2_RcvDate.Width = 80
        '
        'dg2_Branch
        '
        Me.dg2_Branch.HeaderText = "Branch"
        Me.dg2_Branch.Name = "dg2_Branch"
        Me.dg2_Branch.ReadOnly = True
        Me.dg2_Branch.Width = 150
        '
        'dg2_RefNo
        '
        Me.dg2_RefNo.HeaderText = "Ref No"
        Me.dg2_RefNo.Name = "dg2_RefNo"
        Me.dg2_RefNo.ReadOnly = True
        Me.dg2_RefNo.Width = 120
        '
        'dg2_DeliverBy
        '
        Me.dg2_DeliverBy.HeaderText = "Deliver By"
        Me.dg2_DeliverBy.Name = "dg2_DeliverBy"
        Me.dg2_DeliverBy.ReadOnly = True
        Me.dg2_DeliverBy.Width = 120
        '
        'dg2_VehicleNo
        '
        Me.dg2_VehicleNo.HeaderText = "Vehicle No"
        Me.dg2_VehicleNo.Name = "dg2_VehicleNo"
        Me.dg2_VehicleNo.ReadOnly = True
        Me.dg2_VehicleNo.Width = 120
        '
        'dg2_ReceiveBy
        '
        Me.dg2_ReceiveBy.HeaderText = "Receive By"
        Me.dg2_ReceiveBy.Name = "dg2_ReceiveBy"
        Me.dg2_ReceiveBy.ReadOnly = True
        Me.dg2_ReceiveBy.Width = 120
        '
        'dg2_Remark
        '
        Me.dg2_Remark.HeaderText = "Remark"
        Me.dg2_Remark.Name = "dg2_Remark"
        Me.dg2_Remark.ReadOnly = True
        Me.dg2_Remark.Width = 200
        '
        'dg2_SubTotal
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_SubTotal.DefaultCellStyle = DataGridViewCellStyle12
        Me.dg2_SubTotal.HeaderText = "Sub Total"
        Me.dg2_SubTotal.Name = "dg2_SubTotal"
        Me.dg2_SubTotal.ReadOnly = True
        '
        'dg2_DiscRate
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_DiscRate.DefaultCellStyle = DataGridViewCellStyle13
        Me.dg2_DiscRate.HeaderText = "Disc Rate"
        Me.dg2_DiscRate.Name = "dg2_DiscRate"
        Me.dg2_DiscRate.ReadOnly = True
        Me.dg2_DiscRate.Width = 90
        '
        'dg2_DiscRateAmt
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_DiscRateAmt.DefaultCellStyle = DataGridViewCellStyle14
        Me.dg2_DiscRateAmt.HeaderText = "Disc Rate Amt"
        Me.dg2_DiscRateAmt.Name = "dg2_DiscRateAmt"
        Me.dg2_DiscRateAmt.ReadOnly = True
        '
        'dg2_DiscAmount
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_DiscAmount.DefaultCellStyle = DataGridViewCellStyle15
        Me.dg2_DiscAmount.HeaderText = "Disc Amount"
        Me.dg2_DiscAmount.Name = "dg2_DiscAmount"
        Me.dg2_DiscAmount.ReadOnly = True
        '
        'dg2_TaxRate
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_TaxRate.DefaultCellStyle = DataGridViewCellStyle16
        Me.dg2_TaxRate.HeaderText = "Tax Rate"
        Me.dg2_TaxRate.Name = "dg2_TaxRate"
        Me.dg2_TaxRate.ReadOnly = True
        Me.dg2_TaxRate.Width = 80
        '
        'dg2_TaxAmount
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_TaxAmount.DefaultCellStyle = DataGridViewCellStyle17
        Me.dg2_TaxAmount.HeaderText = "Tax Amount"
        Me.dg2_TaxAmount.Name = "dg2_TaxAmount"
        Me.dg2_TaxAmount.ReadOnly = True
        Me.dg2_TaxAmount.Width = 90
        '
        'dg2_Amount
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_Amount.DefaultCellStyle = DataGridViewCellStyle18
        Me.dg2_Amount.HeaderText = "Amount"
        Me.dg2_Amount.Name = "dg2_Amount"
        Me.dg2_Amount.ReadOnly = True
        '
        'dg3
        '
        Me.dg3.AllowUserToAddRows = False
        Me.dg3.AllowUserToDeleteRows = False
        Me.dg3.AllowUserToResizeRows = False
        Me.dg3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg3.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.dg3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg3_No, Me.dg3_ItemID, Me.dg3_ItemName, Me.dg3_Qty, Me.dg3_UOM, Me.dg3_Price, Me.dg3_DiscRate1, Me.dg3_DiscRate2, Me.dg3_DiscAmount, Me.dg3_Amount})
        Me.dg3.EnableHeadersVisualStyles = False
        Me.dg3.Location = New System.Drawing.Point(6, 295)
        Me.dg3.MultiSelect = False
        Me.dg3.Name = "dg3"
        Me.dg3.ReadOnly = True
        Me.dg3.RowHeadersVisible = False
        Me.dg3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg3.Size = New System.Drawing.Size(468, 176)
        Me.dg3.TabIndex = 149
        '
        'dg3_No
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg3_No.DefaultCellStyle = DataGridViewCellStyle20
        Me.dg3_No.HeaderText = "No"
        Me.dg3_No.Name = "dg3_No"
        Me.dg3_No.ReadOnly = True
        Me.dg3_No.Width = 40
        '
        'dg3_ItemID
        '
        Me.dg3_ItemID.HeaderText = "Item ID"
        Me.dg3_ItemID.Name = "dg3_ItemID"
        Me.dg3_ItemID.ReadOnly = True
        '
        'dg3_ItemName
        '
        Me.dg3_ItemName.HeaderText = "Item Name"
        Me.dg3_ItemName.Name = "dg3_ItemName"
        Me.dg3_ItemName.ReadOnly = True
        Me.dg3_ItemName.Width = 200
        '
        'dg3_Qty
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg3_Qty.DefaultCellStyle = DataGridViewCellStyle21
        Me.dg3_Qty.HeaderText = "Qty"
        Me.dg3_Qty.Name = "dg3_Qty"
        Me.dg3_Qty.ReadOnly = True
        Me.dg3_Qty.Width = 70
        '
        'dg3_UOM
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg3_UOM.DefaultCellStyle = DataGridViewCellStyle22
        Me.dg3_UOM.HeaderText = "UOM"
        Me.dg3_UOM.Name = "dg3_UOM"
        Me.dg3_UOM.ReadOnly = True
        Me.dg3_UOM.Width = 60
        '
        'dg3_Price
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg3_Price.DefaultCellStyle = DataGridViewCellStyle23
        Me.dg3_Price.HeaderText = "Price"
        Me.dg3_Price.Name = "dg3_Price"
        Me.dg3_Price.ReadOnly = True
        Me.dg3_Price.Width = 90
        '
        'dg3_DiscRate1
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg3_DiscRate1.DefaultCellStyle = DataGridViewCellStyle24
        Me.dg3_DiscRate1.HeaderText = "Disc Rate 1"
        Me.dg3_DiscRate1.Name = "dg3_DiscRate1"
        Me.dg3_DiscRate1.ReadOnly = True
        Me.dg3_DiscRate1.Width = 90
        '
        'dg3_DiscRate2
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg3_DiscRate2.DefaultCellStyle = DataGridViewCellStyle25
        Me.dg3_DiscRate2.HeaderText = "Disc Rate 2"
        Me.dg3_DiscRate2.Name = "dg3_DiscRate2"
        Me.dg3_DiscRate2.ReadOnly = True
        Me.dg3_DiscRate2.Width = 90
        '
        'dg3_DiscAmount
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg3_DiscAmount.DefaultCellStyle = DataGridViewCellStyle26
        Me.dg3_DiscAmount.HeaderText = "Disc Amount"
        Me.dg3_DiscAmount.Name = "dg3_DiscAmount"
        Me.dg3_DiscAmount.ReadOnly = True
        '
        'dg3_Amount
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg3_Amount.DefaultCellStyle = DataGridViewCellStyle27
        Me.dg3_Amount.HeaderText = "Amount"
        Me.dg3_Amount.Name = "dg3_Amount"
        Me.dg3_Amount.ReadOnly = True
        '
        'TabPPRet
        '
        Me.TabPPRet.Controls.Add(Me.txtIDdg4)
        Me.TabPPRet.Controls.Add(Me.dg4)
        Me.TabPPRet.Controls.Add(Me.dg5)
        Me.TabPPRet.Location = New System.Drawing.Point(4, 22)
        Me.TabPPRet.Name = "TabPPRet"
        Me.TabPPRet.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPPRet.Size = New System.Drawing.Size(480, 477)
        Me.TabPPRet.TabIndex = 1
        Me.TabPPRet.Text = "Purchase Return"
        Me.TabPPRet.UseVisualStyleBackColor = True
        '
        'txtIDdg4
        '
        Me.txtIDdg4.BackColor = System.Drawing.Color.White
        Me.txtIDdg4.Location = New System.Drawing.Point(111, 106)
        Me.txtIDdg4.MaxLength = 20
        Me.txtIDdg4.Name = "txtIDdg4"
        Me.txtIDdg4.Size = New System.Drawing.Size(83, 20)
        Me.txtIDdg4.TabIndex = 173
        Me.txtIDdg4.Visible = False
        '
        'dg4
        '
        Me.dg4.AllowUserToAddRows = False
        Me.dg4.AllowUserToDeleteRows = False
        Me.dg4.AllowUserToResizeRows = False
        Me.dg4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg4.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg4.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle28
        Me.dg4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg4_No, Me.dg4_PurRetNo, Me.dg4_PurRetDate, Me.dg4_Branch, Me.dg4_GRNo, Me.dg4_GRDate, Me.dg4_Remark, Me.dg4_Subtotal, Me.dg4_DiscRate, Me.dg4_DiscRateAmt, Me.dg4_DiscAmount, Me.dg4_TaxRate, Me.dg4_TaxAmt, Me.dg4_Amt})
        Me.dg4.EnableHeadersVisualStyles = False
        Me.dg4.Location = New System.Drawing.Point(6, 3)
        Me.dg4.MultiSelect = False
        Me.dg4.Name = "dg4"
        Me.dg4.ReadOnly = True
        Me.dg4.RowHeadersVisible = False
        Me.dg4.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg4.Size = New System.Drawing.Size(468, 287)
        Me.dg4.TabIndex = 171
        '
        'dg4_No
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg4_No.DefaultCellStyle = DataGridViewCellStyle29
        Me.dg4_No.HeaderText = "No"
        Me.dg4_No.Name = "dg4_No"
        Me.dg4_No.ReadOnly = True
        Me.dg4_No.Width = 40
        '
        'dg4_PurRetNo
        '
        Me.dg4_PurRetNo.HeaderText = "Pur Return No"
        Me.dg4_PurRetNo.Name = "dg4_PurRetNo"
        Me.dg4_PurRetNo.ReadOnly = True
        Me.dg4_PurRetNo.Width = 150
        '
        'dg4_PurRetDate
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg4_PurRetDate.DefaultCellStyle = DataGridViewCellStyle30
        Me.dg4_PurRetDate.HeaderText = "Pur Return Date"
        Me.dg4_PurRetDate.Name = "dg4_PurRetDate"
        Me.dg4_PurRetDate.ReadOnly = True
        Me.dg4_PurRetDate.Width = 110
        '
        'dg4_Branch
        '
        Me.dg4_Branch.HeaderText = "Branch"
        Me.dg4_Branch.Name = "dg4_Branch"
        Me.dg4_Branch.ReadOnly = True
        Me.dg4_Branch.Width = 150
        '
        'dg4_GRNo
        '
        Me.dg4_GRNo.HeaderText = "GR No"
        Me.dg4_GRNo.Name = "dg4_GRNo"
        Me.dg4_GRNo.ReadOnly = True
        Me.dg4_GRNo.Width = 120
        '
        'dg4_GRDate
        '
        Me.dg4_GRDate.HeaderText = "GR Date"
        Me.dg4_GRDate.Name = "dg4_GRDate"
        Me.dg4_GRDate.ReadOnly = True
        '
        'dg4_Remark
        '
        Me.dg4_Remark.HeaderText = "Remark"
        Me.dg4_Remark.Name = "dg4_Remark"
        Me.dg4_Remark.ReadOnly = True
        Me.dg4_Remark.Width = 200
        '
        'dg4_Subtotal
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg4_Subtotal.DefaultCellStyle = DataGridViewCellStyle31
        Me.dg4_Subtotal.HeaderText = "Sub Total"
        Me.dg4_Subtotal.Name = "dg4_Subtotal"
        Me.dg4_Subtotal.ReadOnly = True
        '
        'dg4_DiscRate
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg4_DiscRate.DefaultCellStyle = DataGridViewCellStyle32
        Me.dg4_DiscRate.HeaderText = "Disc Rate"
        Me.dg4_DiscRate.Name = "dg4_DiscRate"
        Me.dg4_DiscRate.ReadOnly = True
        Me.dg4_DiscRate.Width = 90
        '
        'dg4_DiscRateAmt
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg4_DiscRateAmt.DefaultCellStyle = DataGridViewCellStyle33
        Me.dg4_DiscRateAmt.HeaderText = "Disc Rate Amt"
        Me.dg4_DiscRateAmt.Name = "dg4_DiscRateAmt"
        Me.dg4_DiscRateAmt.ReadOnly = True
        '
        'dg4_DiscAmount
        '
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg4_DiscAmount.DefaultCellStyle = DataGridViewCellStyle34
        Me.dg4_DiscAmount.HeaderText = "Disc Amount"
        Me.dg4_DiscAmount.Name = "dg4_DiscAmount"
        Me.dg4_DiscAmount.ReadOnly = True
        '
        'dg4_TaxRate
        '
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg4_TaxRate.DefaultCellStyle = DataGridViewCellStyle35
        Me.dg4_TaxRate.HeaderText = "Tax Rate"
        Me.dg4_TaxRate.Name = "dg4_TaxRate"
        Me.dg4_TaxRate.ReadOnly = True
        Me.dg4_TaxRate.Width = 80
        '
        'dg4_TaxAmt
        '
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg4_TaxAmt.DefaultCellStyle = DataGridViewCellStyle36
        Me.dg4_TaxAmt.HeaderText = "Tax Amount"
        Me.dg4_TaxAmt.Name = "dg4_TaxAmt"
        Me.dg4_TaxAmt.ReadOnly = True
        Me.dg4_TaxAmt.Width = 90
        '
        'dg4_Amt
        '
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg4_Amt.DefaultCellStyle = DataGridViewCellStyle37
        Me.dg4_Amt.HeaderText = "Amount"
        Me.dg4_Amt.Name = "dg4_Amt"
        Me.dg4_Amt.ReadOnly = True
        '
        'dg5
        '
        Me.dg5.AllowUserToAddRows = False
        Me.dg5.AllowUserToDeleteRows = False
        Me.dg5.AllowUserToResizeRows = False
        Me.dg5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg5.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle38.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle38.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg5.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle38
        Me.dg5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg5.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg5_No, Me.dg5_ItemID, Me.dg5_ItemName, Me.dg5_Qty, Me.dg5_UOM, Me.dg5_Price, Me.dg5_DiscRate, Me.dg5_DiscAmt, Me.dg5_Amt})
        Me.dg5.EnableHeadersVisualStyles = False
        Me.dg5.Location = New System.Drawing.Point(6, 295)
        Me.dg5.MultiSelect = False
        Me.dg5.Name = "dg5"
        Me.dg5.ReadOnly = True
        Me.dg5.RowHeadersVisible = False
        Me.dg5.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg5.Size = New System.Drawing.Size(468, 176)
        Me.dg5.TabIndex = 169
        '
        'dg5_No
        '
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg5_No.DefaultCellStyle = DataGridViewCellStyle39
        Me.dg5_No.HeaderText = "No"
        Me.dg5_No.Name = "dg5_No"
        Me.dg5_No.ReadOnly = True
        Me.dg5_No.Width = 40
        '
        'dg5_ItemID
        '
        Me.dg5_ItemID.HeaderText = "Item ID"
        Me.dg5_ItemID.Name = "dg5_ItemID"
        Me.dg5_ItemID.ReadOnly = True
        '
        'dg5_ItemName
        '
        Me.dg5_ItemName.HeaderText = "Item Name"
        Me.dg5_ItemName.Name = "dg5_ItemName"
        Me.dg5_ItemName.ReadOnly = True
        Me.dg5_ItemName.Width = 200
        '
        'dg5_Qty
        '
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg5_Qty.DefaultCellStyle = DataGridViewCellStyle40
        Me.dg5_Qty.HeaderText = "Qty"
        Me.dg5_Qty.Name = "dg5_Qty"
        Me.dg5_Qty.ReadOnly = True
        Me.dg5_Qty.Width = 70
        '
        'dg5_UOM
        '
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg5_UOM.DefaultCellStyle = DataGridViewCellStyle41
        Me.dg5_UOM.HeaderText = "UOM"
        Me.dg5_UOM.Name = "dg5_UOM"
        Me.dg5_UOM.ReadOnly = True
        Me.dg5_UOM.Width = 60
        '
        'dg5_Price
        '
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg5_Price.DefaultCellStyle = DataGridViewCellStyle42
        Me.dg5_Price.HeaderText = "Price"
        Me.dg5_Price.Name = "dg5_Price"
        Me.dg5_Price.ReadOnly = True
        Me.dg5_Price.Width = 90
        '
        'dg5_DiscRate
        '
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg5_DiscRate.DefaultCellStyle = DataGridViewCellStyle43
        Me.dg5_DiscRate.HeaderText = "Disc Rate"
        Me.dg5_DiscRate.Name = "dg5_DiscRate"
        Me.dg5_DiscRate.ReadOnly = True
        Me.dg5_DiscRate.Width = 90
        '
        'dg5_DiscAmt
        '
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg5_DiscAmt.DefaultCellStyle = DataGridViewCellStyle44
        Me.dg5_DiscAmt.HeaderText = "Disc Amount"
        Me.dg5_DiscAmt.Name = "dg5_DiscAmt"
        Me.dg5_DiscAmt.ReadOnly = True
        '
        'dg5_Amt
        '
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg5_Amt.DefaultCellStyle = DataGridViewCellStyle45
        Me.dg5_Amt.HeaderText = "Amount"
        Me.dg5_Amt.Name = "dg5_Amt"
        Me.dg5_Amt.ReadOnly = True
        '
        'btnSearchItem
        '
        Me.btnSearchItem.Image = My.Resources.Resources.search_13
        Me.btnSearchItem.Location = New System.Drawing.Point(744, 47)
        Me.btnSearchItem.Name = "btnSearchItem"
        Me.btnSearchItem.Size = New System.Drawing.Size(28, 26)
        Me.btnSearchItem.TabIndex = 160
        Me.btnSearchItem.Text = "&"
        Me.btnSearchItem.UseVisualStyleBackColor = True
        '
        'frmTrn_PurchInv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(963, 593)
        Me.Controls.Add(Me.TabCData)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.dg1)
        Me.Name = "frmTrn_PurchInv"
        Me.Text = "Purchase Invoice"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabCData.ResumeLayout(False)
        Me.TabPGR.ResumeLayout(False)
        Me.TabPGR.PerformLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPPRet.ResumeLayout(False)
        Me.TabPPRet.PerformLayout()
        CType(Me.dg4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpDate2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpDate1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents TabCData As System.Windows.Forms.TabControl
    Friend WithEvents TabPGR As System.Windows.Forms.TabPage
    Friend WithEvents txtIDdg2 As System.Windows.Forms.TextBox
    Friend WithEvents dg2 As System.Windows.Forms.DataGridView
    Friend WithEvents dg3 As System.Windows.Forms.DataGridView
    Friend WithEvents TabPPRet As System.Windows.Forms.TabPage
    Friend WithEvents txtIDdg4 As System.Windows.Forms.TextBox
    Friend WithEvents dg4 As System.Windows.Forms.DataGridView
    Friend WithEvents dg5 As System.Windows.Forms.DataGridView
    Friend WithEvents dg5_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg5_ItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg5_ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg5_Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg5_UOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg5_Price As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg5_DiscRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg5_DiscAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg5_Amt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_ItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_UOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_Price As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_DiscRate1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_DiscRate2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_DiscAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents dg1_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Post As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dg1_PInvNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_PInvDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Supplier As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Branch As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_InvSuppNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_InvTaxNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_TotalGR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg_TotalPRet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_MailerCharge As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg_BankCharge As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Total As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_DN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_FinalAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Remark As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_EntryBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Update As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_PostedBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_RcvNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_RcvDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Branch As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_RefNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_DeliverBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_VehicleNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_ReceiveBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Remark As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_SubTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_DiscRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_DiscRateAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_DiscAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_TaxRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_TaxAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_PurRetNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_PurRetDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_Branch As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_GRNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_GRDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_Remark As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_Subtotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_DiscRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_DiscRateAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_DiscAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_TaxRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_TaxAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_Amt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnSearchItem As System.Windows.Forms.Button
End Class

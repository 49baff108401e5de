Partial Class frmMas_Supplier
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMas_Supplier))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.pnlBtn = New System.Windows.Forms.Panel()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.pnlSave = New System.Windows.Forms.Panel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_StsActive = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dg1_Id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Desc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlData = New System.Windows.Forms.Panel()
        Me.pnlData2 = New System.Windows.Forms.Panel()
        Me.lblUpdate = New System.Windows.Forms.Label()
        Me.lblEntry = New System.Windows.Forms.Label()
        Me.TabCData = New System.Windows.Forms.TabControl()
        Me.TabPData = New System.Windows.Forms.TabPage()
        Me.txtBankAccName = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cboBank = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtPPN = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtDiscRate = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtTOP = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtBankAccNo = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtNPWPName = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtEmail3 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtEmail2 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.dtpContractDate = New System.Windows.Forms.DateTimePicker()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboSubRegion = New System.Windows.Forms.ComboBox()
        Me.txtNPWPAddr = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtNPWPNo = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtEmail1 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtRemark = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.dtpRegisterDate = New System.Windows.Forms.DateTimePicker()
        Me.txtPICName = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtFax2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtFax1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPhone2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtPhone1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.chkStsActive = New System.Windows.Forms.CheckBox()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.lblID = New System.Windows.Forms.Label()
        Me.TabPPriceList = New System.Windows.Forms.TabPage()
        Me.pnlCopy = New System.Windows.Forms.Panel()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.cboCopySupplier = New System.Windows.Forms.ComboBox()
        Me.btnProcess = New System.Windows.Forms.Button()
        Me.btnCancelCopy = New System.Windows.Forms.Button()
        Me.btnItem = New System.Windows.Forms.Button()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtItem = New System.Windows.Forms.TextBox()
        Me.dg2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_StartDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_EndDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_DiscRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_QtyMultiplyOrder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlPLEdit = New System.Windows.Forms.Panel()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtPLQtyMultiplyOrderEdit = New System.Windows.Forms.TextBox()
        Me.lblUOM = New System.Windows.Forms.Label()
        Me.cboPLUOMEdit = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtPLPriceEdit = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.dtpPLEndDateEdit = New System.Windows.Forms.DateTimePicker()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.dtpPLStartDateEdit = New System.Windows.Forms.DateTimePicker()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtPLDiscEdit = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.btnPLCancelEditItem = New System.Windows.Forms.Button()
        Me.btnPLEditItem = New System.Windows.Forms.Button()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtPLNameItemEdit = New System.Windows.Forms.TextBox()
        Me.txtPLIDItemEdit = New System.Windows.Forms.TextBox()
        Me.pnlPLInput = New System.Windows.Forms.Panel()
        Me.btnCopyPrice = New System.Windows.Forms.Button()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtPLQtyMultiplyOrder = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.cboPLUOM = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtPLPrice = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.dtpPLEndDate = New System.Windows.Forms.DateTimePicker()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.dtpPLStartDate = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPLDisc = New System.Windows.Forms.TextBox()
        Me.btnPLDelItem = New System.Windows.Forms.Button()
        Me.btnPLAddItem = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtPLNameItem = New System.Windows.Forms.TextBox()
        Me.txtPLIDItem = New System.Windows.Forms.TextBox()
        Me.TabPSupplierArea = New System.Windows.Forms.TabPage()
        Me.dg3 = New System.Windows.Forms.DataGridView()
        Me.dg3_check = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.SFD = New System.Windows.Forms.SaveFileDialog()
        Me.pnlHeader.SuspendLayout()
        Me.pnlBtn.SuspendLayout()
        Me.pnlSave.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlData.SuspendLayout()
        Me.pnlData2.SuspendLayout()
        Me.TabCData.SuspendLayout()
        Me.TabPData.SuspendLayout()
        Me.TabPPriceList.SuspendLayout()
        Me.pnlCopy.SuspendLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPLEdit.SuspendLayout()
        Me.pnlPLInput.SuspendLayout()
        Me.TabPSupplierArea.SuspendLayout()
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHeader.Controls.Add(Me.btnSearch)
        Me.pnlHeader.Controls.Add(Me.pnlBtn)
        Me.pnlHeader.Controls.Add(Me.txtSearch)
        Me.pnlHeader.Controls.Add(Me.pnlSave)
        Me.pnlHeader.Controls.Add(Me.Label10)
        Me.pnlHeader.Controls.Add(Me.lblTitle)
        Me.pnlHeader.Location = New System.Drawing.Point(3, 3)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(1167, 73)
        Me.pnlHeader.TabIndex = 0
        '
        'btnSearch
        '
        Me.btnSearch.Image = CType(resources.GetObject("btnSearch.Image"), System.Drawing.Image)
        Me.btnSearch.Location = New System.Drawing.Point(348, 43)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(28, 26)
        Me.btnSearch.TabIndex = 50
        Me.btnSearch.Text = "&"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'pnlBtn
        '
        Me.pnlBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlBtn.Controls.Add(Me.btnExport)
        Me.pnlBtn.Controls.Add(Me.btnAdd)
        Me.pnlBtn.Controls.Add(Me.btnEdit)
        Me.pnlBtn.Controls.Add(Me.btnDelete)
        Me.pnlBtn.Controls.Add(Me.btnExit)
        Me.pnlBtn.Location = New System.Drawing.Point(691, 3)
        Me.pnlBtn.Name = "pnlBtn"
        Me.pnlBtn.Size = New System.Drawing.Size(473, 44)
        Me.pnlBtn.TabIndex = 48
        '
        'btnExport
        '
        Me.btnExport.Image = CType(resources.GetObject("btnExport.Image"), System.Drawing.Image)
        Me.btnExport.Location = New System.Drawing.Point(189, 3)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(89, 38)
        Me.btnExport.TabIndex = 51
        Me.btnExport.Text = "&Export to XLSX"
        Me.btnExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Image = CType(resources.GetObject("btnAdd.Image"), System.Drawing.Image)
        Me.btnAdd.Location = New System.Drawing.Point(1, 3)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(89, 38)
        Me.btnAdd.TabIndex = 0
        Me.btnAdd.Text = "&Add"
        Me.btnAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Image = CType(resources.GetObject("btnEdit.Image"), System.Drawing.Image)
        Me.btnEdit.Location = New System.Drawing.Point(96, 3)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(89, 38)
        Me.btnEdit.TabIndex = 1
        Me.btnEdit.Text = "&Edit"
        Me.btnEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.Location = New System.Drawing.Point(284, 3)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(89, 38)
        Me.btnDelete.TabIndex = 2
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Image = CType(resources.GetObject("btnExit.Image"), System.Drawing.Image)
        Me.btnExit.Location = New System.Drawing.Point(379, 3)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(89, 38)
        Me.btnExit.TabIndex = 3
        Me.btnExit.Text = "E&xit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        Me.txtSearch.BackColor = System.Drawing.Color.White
        Me.txtSearch.Location = New System.Drawing.Point(97, 47)
        Me.txtSearch.MaxLength = 100
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(245, 20)
        Me.txtSearch.TabIndex = 5
        '
        'pnlSave
        '
        Me.pnlSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSave.Controls.Add(Me.btnSave)
        Me.pnlSave.Controls.Add(Me.btnCancel)
        Me.pnlSave.Location = New System.Drawing.Point(978, 50)
        Me.pnlSave.Name = "pnlSave"
        Me.pnlSave.Size = New System.Drawing.Size(186, 44)
        Me.pnlSave.TabIndex = 1
        Me.pnlSave.Visible = False
        '
        'btnSave
        '
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.Location = New System.Drawing.Point(1, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(89, 38)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "&Save"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.Location = New System.Drawing.Point(96, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(89, 38)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(5, 50)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Search"
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(3, 3)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(326, 36)
        Me.lblTitle.TabIndex = 6
        Me.lblTitle.Text = "Master Supplier"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dg1
        '
        Me.dg1.AllowUserToAddRows = False
        Me.dg1.AllowUserToDeleteRows = False
        Me.dg1.AllowUserToResizeRows = False
        Me.dg1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dg1.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_StsActive, Me.dg1_Id, Me.dg1_Desc})
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg1.DefaultCellStyle = DataGridViewCellStyle11
        Me.dg1.EnableHeadersVisualStyles = False
        Me.dg1.Location = New System.Drawing.Point(3, 81)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(417, 412)
        Me.dg1.TabIndex = 1
        '
        'dg1_No
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_No.DefaultCellStyle = DataGridViewCellStyle10
        Me.dg1_No.HeaderText = "No"
        Me.dg1_No.Name = "dg1_No"
        Me.dg1_No.ReadOnly = True
        Me.dg1_No.Width = 40
        '
        'dg1_StsActive
        '
        Me.dg1_StsActive.HeaderText = "Actv"
        Me.dg1_StsActive.Name = "dg1_StsActive"
        Me.dg1_StsActive.ReadOnly = True
        Me.dg1_StsActive.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1_StsActive.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dg1_StsActive.Width = 40
        '
        'dg1_Id
        '
        Me.dg1_Id.HeaderText = "Supplier ID"
        Me.dg1_Id.Name = "dg1_Id"
        Me.dg1_Id.ReadOnly = True
        Me.dg1_Id.Width = 120
        '
        'dg1_Desc
        '
        Me.dg1_Desc.HeaderText = "Supplier Name"
        Me.dg1_Desc.Name = "dg1_Desc"
        Me.dg1_Desc.ReadOnly = True
        Me.dg1_Desc.Width = 190
        '
        'pnlData
        '
        Me.pnlData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlData.BackColor = System.Drawing.Color.White
        Me.pnlData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlData.Controls.Add(Me.pnlData2)
        Me.pnlData.Controls.Add(Me.lblMode)
        Me.pnlData.Location = New System.Drawing.Point(426, 81)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Size = New System.Drawing.Size(744, 412)
        Me.pnlData.TabIndex = 2
        '
        'pnlData2
        '
        Me.pnlData2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlData2.AutoScroll = True
        Me.pnlData2.Controls.Add(Me.lblUpdate)
        Me.pnlData2.Controls.Add(Me.lblEntry)
        Me.pnlData2.Controls.Add(Me.TabCData)
        Me.pnlData2.Location = New System.Drawing.Point(7, 32)
        Me.pnlData2.Name = "pnlData2"
        Me.pnlData2.Size = New System.Drawing.Size(728, 370)
        Me.pnlData2.TabIndex = 1
        '
        'lblUpdate
        '
        Me.lblUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblUpdate.AutoSize = True
        Me.lblUpdate.Location = New System.Drawing.Point(7, 387)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(57, 13)
        Me.lblUpdate.TabIndex = 49
        Me.lblUpdate.Text = "Update By"
        '
        'lblEntry
        '
        Me.lblEntry.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEntry.AutoSize = True
        Me.lblEntry.Location = New System.Drawing.Point(7, 368)
        Me.lblEntry.Name = "lblEntry"
        Me.lblEntry.Size = New System.Drawing.Size(46, 13)
        Me.lblEntry.TabIndex = 48
        Me.lblEntry.Text = "Entry By"
        '
        'TabCData
        '
        Me.TabCData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabCData.Controls.Add(Me.TabPData)
        Me.TabCData.Controls.Add(Me.TabPPriceList)
        Me.TabCData.Controls.Add(Me.TabPSupplierArea)
        Me.TabCData.Location = New System.Drawing.Point(0, 3)
        Me.TabCData.Name = "TabCData"
        Me.TabCData.SelectedIndex = 0
        Me.TabCData.Size = New System.Drawing.Size(725, 362)
        Me.TabCData.TabIndex = 0
        '
        'TabPData
        '
        Me.TabPData.AutoScroll = True
        Me.TabPData.Controls.Add(Me.txtBankAccName)
        Me.TabPData.Controls.Add(Me.Label40)
        Me.TabPData.Controls.Add(Me.Label39)
        Me.TabPData.Controls.Add(Me.cboBank)
        Me.TabPData.Controls.Add(Me.Label25)
        Me.TabPData.Controls.Add(Me.Label24)
        Me.TabPData.Controls.Add(Me.Label23)
        Me.TabPData.Controls.Add(Me.txtPPN)
        Me.TabPData.Controls.Add(Me.Label22)
        Me.TabPData.Controls.Add(Me.txtDiscRate)
        Me.TabPData.Controls.Add(Me.Label21)
        Me.TabPData.Controls.Add(Me.txtTOP)
        Me.TabPData.Controls.Add(Me.Label20)
        Me.TabPData.Controls.Add(Me.txtBankAccNo)
        Me.TabPData.Controls.Add(Me.Label19)
        Me.TabPData.Controls.Add(Me.txtNPWPName)
        Me.TabPData.Controls.Add(Me.Label18)
        Me.TabPData.Controls.Add(Me.txtEmail3)
        Me.TabPData.Controls.Add(Me.Label17)
        Me.TabPData.Controls.Add(Me.txtEmail2)
        Me.TabPData.Controls.Add(Me.Label16)
        Me.TabPData.Controls.Add(Me.Label15)
        Me.TabPData.Controls.Add(Me.dtpContractDate)
        Me.TabPData.Controls.Add(Me.Label14)
        Me.TabPData.Controls.Add(Me.cboSubRegion)
        Me.TabPData.Controls.Add(Me.txtNPWPAddr)
        Me.TabPData.Controls.Add(Me.Label13)
        Me.TabPData.Controls.Add(Me.txtNPWPNo)
        Me.TabPData.Controls.Add(Me.Label12)
        Me.TabPData.Controls.Add(Me.txtEmail1)
        Me.TabPData.Controls.Add(Me.Label11)
        Me.TabPData.Controls.Add(Me.txtRemark)
        Me.TabPData.Controls.Add(Me.Label8)
        Me.TabPData.Controls.Add(Me.Label9)
        Me.TabPData.Controls.Add(Me.dtpRegisterDate)
        Me.TabPData.Controls.Add(Me.txtPICName)
        Me.TabPData.Controls.Add(Me.Label7)
        Me.TabPData.Controls.Add(Me.txtFax2)
        Me.TabPData.Controls.Add(Me.Label4)
        Me.TabPData.Controls.Add(Me.txtFax1)
        Me.TabPData.Controls.Add(Me.Label5)
        Me.TabPData.Controls.Add(Me.txtPhone2)
        Me.TabPData.Controls.Add(Me.Label6)
        Me.TabPData.Controls.Add(Me.txtPhone1)
        Me.TabPData.Controls.Add(Me.Label3)
        Me.TabPData.Controls.Add(Me.txtAddress)
        Me.TabPData.Controls.Add(Me.Label2)
        Me.TabPData.Controls.Add(Me.txtName)
        Me.TabPData.Controls.Add(Me.lblName)
        Me.TabPData.Controls.Add(Me.chkStsActive)
        Me.TabPData.Controls.Add(Me.txtID)
        Me.TabPData.Controls.Add(Me.lblID)
        Me.TabPData.Location = New System.Drawing.Point(4, 22)
        Me.TabPData.Name = "TabPData"
        Me.TabPData.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPData.Size = New System.Drawing.Size(717, 336)
        Me.TabPData.TabIndex = 0
        Me.TabPData.Text = "Data"
        Me.TabPData.UseVisualStyleBackColor = True
        '
        'txtBankAccName
        '
        Me.txtBankAccName.BackColor = System.Drawing.Color.White
        Me.txtBankAccName.Location = New System.Drawing.Point(129, 512)
        Me.txtBankAccName.MaxLength = 100
        Me.txtBankAccName.Name = "txtBankAccName"
        Me.txtBankAccName.Size = New System.Drawing.Size(371, 20)
        Me.txtBankAccName.TabIndex = 40
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(8, 515)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(106, 13)
        Me.Label40.TabIndex = 39
        Me.Label40.Text = "Bank Account Name"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(8, 462)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(32, 13)
        Me.Label39.TabIndex = 35
        Me.Label39.Text = "Bank"
        '
        'cboBank
        '
        Me.cboBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBank.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboBank.FormattingEnabled = True
        Me.cboBank.Location = New System.Drawing.Point(129, 459)
        Me.cboBank.Name = "cboBank"
        Me.cboBank.Size = New System.Drawing.Size(372, 21)
        Me.cboBank.TabIndex = 36
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(194, 541)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(35, 13)
        Me.Label25.TabIndex = 43
        Me.Label25.Text = "day(s)"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(361, 541)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(15, 13)
        Me.Label24.TabIndex = 46
        Me.Label24.Text = "%"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(485, 541)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(15, 13)
        Me.Label23.TabIndex = 49
        Me.Label23.Text = "%"
        '
        'txtPPN
        '
        Me.txtPPN.BackColor = System.Drawing.Color.White
        Me.txtPPN.Location = New System.Drawing.Point(420, 538)
        Me.txtPPN.MaxLength = 100
        Me.txtPPN.Name = "txtPPN"
        Me.txtPPN.Size = New System.Drawing.Size(59, 20)
        Me.txtPPN.TabIndex = 48
        Me.txtPPN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(385, 541)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(29, 13)
        Me.Label22.TabIndex = 47
        Me.Label22.Text = "PPN"
        '
        'txtDiscRate
        '
        Me.txtDiscRate.BackColor = System.Drawing.Color.White
        Me.txtDiscRate.Location = New System.Drawing.Point(296, 538)
        Me.txtDiscRate.MaxLength = 100
        Me.txtDiscRate.Name = "txtDiscRate"
        Me.txtDiscRate.Size = New System.Drawing.Size(59, 20)
        Me.txtDiscRate.TabIndex = 45
        Me.txtDiscRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(241, 541)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(49, 13)
        Me.Label21.TabIndex = 44
        Me.Label21.Text = "Discount"
        '
        'txtTOP
        '
        Me.txtTOP.BackColor = System.Drawing.Color.White
        Me.txtTOP.Location = New System.Drawing.Point(129, 538)
        Me.txtTOP.MaxLength = 100
        Me.txtTOP.Name = "txtTOP"
        Me.txtTOP.Size = New System.Drawing.Size(59, 20)
        Me.txtTOP.TabIndex = 42
        Me.txtTOP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(8, 541)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(87, 13)
        Me.Label20.TabIndex = 41
        Me.Label20.Text = "Term of Payment"
        '
        'txtBankAccNo
        '
        Me.txtBankAccNo.BackColor = System.Drawing.Color.White
        Me.txtBankAccNo.Location = New System.Drawing.Point(129, 486)
        Me.txtBankAccNo.MaxLength = 100
        Me.txtBankAccNo.Name = "txtBankAccNo"
        Me.txtBankAccNo.Size = New System.Drawing.Size(371, 20)
        Me.txtBankAccNo.TabIndex = 38
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(8, 489)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(92, 13)
        Me.Label19.TabIndex = 37
        Me.Label19.Text = "Bank Account No"
        '
        'txtNPWPName
        '
        Me.txtNPWPName.BackColor = System.Drawing.Color.White
        Me.txtNPWPName.Location = New System.Drawing.Point(129, 363)
        Me.txtNPWPName.MaxLength = 100
        Me.txtNPWPName.Name = "txtNPWPName"
        Me.txtNPWPName.Size = New System.Drawing.Size(371, 20)
        Me.txtNPWPName.TabIndex = 32
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(8, 366)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(71, 13)
        Me.Label18.TabIndex = 31
        Me.Label18.Text = "NPWP Name"
        '
        'txtEmail3
        '
        Me.txtEmail3.BackColor = System.Drawing.Color.White
        Me.txtEmail3.Location = New System.Drawing.Point(129, 311)
        Me.txtEmail3.MaxLength = 100
        Me.txtEmail3.Name = "txtEmail3"
        Me.txtEmail3.Size = New System.Drawing.Size(371, 20)
        Me.txtEmail3.TabIndex = 28
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(8, 314)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(41, 13)
        Me.Label17.TabIndex = 27
        Me.Label17.Text = "Email 3"
        '
        'txtEmail2
        '
        Me.txtEmail2.BackColor = System.Drawing.Color.White
        Me.txtEmail2.Location = New System.Drawing.Point(129, 285)
        Me.txtEmail2.MaxLength = 100
        Me.txtEmail2.Name = "txtEmail2"
        Me.txtEmail2.Size = New System.Drawing.Size(371, 20)
        Me.txtEmail2.TabIndex = 26
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(8, 288)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(41, 13)
        Me.Label16.TabIndex = 25
        Me.Label16.Text = "Email 2"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(282, 62)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(73, 13)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "Contract Date"
        '
        'dtpContractDate
        '
        Me.dtpContractDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpContractDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpContractDate.Location = New System.Drawing.Point(361, 58)
        Me.dtpContractDate.Name = "dtpContractDate"
        Me.dtpContractDate.Size = New System.Drawing.Size(139, 20)
        Me.dtpContractDate.TabIndex = 8
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(10, 183)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(63, 13)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "Sub Region"
        '
        'cboSubRegion
        '
        Me.cboSubRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSubRegion.FormattingEnabled = True
        Me.cboSubRegion.Items.AddRange(New Object() {"Zone 1", "Zone 2", "Zone 3", "Zone 4"})
        Me.cboSubRegion.Location = New System.Drawing.Point(129, 180)
        Me.cboSubRegion.Name = "cboSubRegion"
        Me.cboSubRegion.Size = New System.Drawing.Size(371, 21)
        Me.cboSubRegion.TabIndex = 14
        '
        'txtNPWPAddr
        '
        Me.txtNPWPAddr.BackColor = System.Drawing.Color.White
        Me.txtNPWPAddr.Location = New System.Drawing.Point(129, 389)
        Me.txtNPWPAddr.MaxLength = 500
        Me.txtNPWPAddr.Multiline = True
        Me.txtNPWPAddr.Name = "txtNPWPAddr"
        Me.txtNPWPAddr.Size = New System.Drawing.Size(371, 64)
        Me.txtNPWPAddr.TabIndex = 34
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 392)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(81, 13)
        Me.Label13.TabIndex = 33
        Me.Label13.Text = "NPWP Address"
        '
        'txtNPWPNo
        '
        Me.txtNPWPNo.BackColor = System.Drawing.Color.White
        Me.txtNPWPNo.Location = New System.Drawing.Point(129, 337)
        Me.txtNPWPNo.MaxLength = 100
        Me.txtNPWPNo.Name = "txtNPWPNo"
        Me.txtNPWPNo.Size = New System.Drawing.Size(371, 20)
        Me.txtNPWPNo.TabIndex = 30
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 340)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(57, 13)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "NPWP No"
        '
        'txtEmail1
        '
        Me.txtEmail1.BackColor = System.Drawing.Color.White
        Me.txtEmail1.Location = New System.Drawing.Point(129, 259)
        Me.txtEmail1.MaxLength = 100
        Me.txtEmail1.Name = "txtEmail1"
        Me.txtEmail1.Size = New System.Drawing.Size(371, 20)
        Me.txtEmail1.TabIndex = 24
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 262)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 13)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Email 1"
        '
        'txtRemark
        '
        Me.txtRemark.BackColor = System.Drawing.Color.White
        Me.txtRemark.Location = New System.Drawing.Point(129, 564)
        Me.txtRemark.MaxLength = 500
        Me.txtRemark.Multiline = True
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(371, 41)
        Me.txtRemark.TabIndex = 51
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 567)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 13)
        Me.Label8.TabIndex = 50
        Me.Label8.Text = "Remark"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 62)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 13)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Register Date"
        '
        'dtpRegisterDate
        '
        Me.dtpRegisterDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpRegisterDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRegisterDate.Location = New System.Drawing.Point(129, 58)
        Me.dtpRegisterDate.Name = "dtpRegisterDate"
        Me.dtpRegisterDate.Size = New System.Drawing.Size(139, 20)
        Me.dtpRegisterDate.TabIndex = 6
        '
        'txtPICName
        '
        Me.txtPICName.BackColor = System.Drawing.Color.White
        Me.txtPICName.Location = New System.Drawing.Point(129, 84)
        Me.txtPICName.MaxLength = 100
        Me.txtPICName.Name = "txtPICName"
        Me.txtPICName.Size = New System.Drawing.Size(371, 20)
        Me.txtPICName.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 87)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "PIC Name"
        '
        'txtFax2
        '
        Me.txtFax2.BackColor = System.Drawing.Color.White
        Me.txtFax2.Location = New System.Drawing.Point(362, 233)
        Me.txtFax2.MaxLength = 20
        Me.txtFax2.Name = "txtFax2"
        Me.txtFax2.Size = New System.Drawing.Size(139, 20)
        Me.txtFax2.TabIndex = 22
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(282, 236)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Fax 2"
        '
        'txtFax1
        '
        Me.txtFax1.BackColor = System.Drawing.Color.White
        Me.txtFax1.Location = New System.Drawing.Point(129, 233)
        Me.txtFax1.MaxLength = 20
        Me.txtFax1.Name = "txtFax1"
        Me.txtFax1.Size = New System.Drawing.Size(139, 20)
        Me.txtFax1.TabIndex = 20
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 236)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Fax 1"
        '
        'txtPhone2
        '
        Me.txtPhone2.BackColor = System.Drawing.Color.White
        Me.txtPhone2.Location = New System.Drawing.Point(362, 207)
        Me.txtPhone2.MaxLength = 20
        Me.txtPhone2.Name = "txtPhone2"
        Me.txtPhone2.Size = New System.Drawing.Size(139, 20)
        Me.txtPhone2.TabIndex = 18
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(282, 210)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Phone 2"
        '
        'txtPhone1
        '
        Me.txtPhone1.BackColor = System.Drawing.Color.White
        Me.txtPhone1.Location = New System.Drawing.Point(129, 207)
        Me.txtPhone1.MaxLength = 20
        Me.txtPhone1.Name = "txtPhone1"
        Me.txtPhone1.Size = New System.Drawing.Size(139, 20)
        Me.txtPhone1.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 210)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Phone 1"
        '
        'txtAddress
        '
        Me.txtAddress.BackColor = System.Drawing.Color.White
        Me.txtAddress.Location = New System.Drawing.Point(129, 110)
        Me.txtAddress.MaxLength = 500
        Me.txtAddress.Multiline = True
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(371, 64)
        Me.txtAddress.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 113)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Address"
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.White
        Me.txtName.Location = New System.Drawing.Point(129, 32)
        Me.txtName.MaxLength = 100
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(371, 20)
        Me.txtName.TabIndex = 4
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(8, 35)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(76, 13)
        Me.lblName.TabIndex = 3
        Me.lblName.Text = "Supplier Name"
        '
        'chkStsActive
        '
        Me.chkStsActive.AutoSize = True
        Me.chkStsActive.Enabled = False
        Me.chkStsActive.Location = New System.Drawing.Point(445, 8)
        Me.chkStsActive.Name = "chkStsActive"
        Me.chkStsActive.Size = New System.Drawing.Size(56, 17)
        Me.chkStsActive.TabIndex = 2
        Me.chkStsActive.Text = "Active"
        Me.chkStsActive.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkStsActive.UseVisualStyleBackColor = True
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.White
        Me.txtID.Location = New System.Drawing.Point(129, 6)
        Me.txtID.MaxLength = 20
        Me.txtID.Name = "txtID"
        Me.txtID.ReadOnly = True
        Me.txtID.Size = New System.Drawing.Size(161, 20)
        Me.txtID.TabIndex = 1
        '
        'lblID
        '
        Me.lblID.AutoSize = True
        Me.lblID.Location = New System.Drawing.Point(8, 9)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(59, 13)
        Me.lblID.TabIndex = 0
        Me.lblID.Text = "Supplier ID"
        '
        'TabPPriceList
        '
        Me.TabPPriceList.BackColor = System.Drawing.Color.White
        Me.TabPPriceList.Controls.Add(Me.pnlCopy)
        Me.TabPPriceList.Controls.Add(Me.btnItem)
        Me.TabPPriceList.Controls.Add(Me.Label42)
        Me.TabPPriceList.Controls.Add(Me.txtItem)
        Me.TabPPriceList.Controls.Add(Me.dg2)
        Me.TabPPriceList.Controls.Add(Me.pnlPLEdit)
        Me.TabPPriceList.Controls.Add(Me.pnlPLInput)
        Me.TabPPriceList.Location = New System.Drawing.Point(4, 22)
        Me.TabPPriceList.Name = "TabPPriceList"
        Me.TabPPriceList.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPPriceList.Size = New System.Drawing.Size(717, 336)
        Me.TabPPriceList.TabIndex = 1
        Me.TabPPriceList.Text = "Price List"
        '
        'pnlCopy
        '
        Me.pnlCopy.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlCopy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCopy.Controls.Add(Me.Label41)
        Me.pnlCopy.Controls.Add(Me.cboCopySupplier)
        Me.pnlCopy.Controls.Add(Me.btnProcess)
        Me.pnlCopy.Controls.Add(Me.btnCancelCopy)
        Me.pnlCopy.Enabled = False
        Me.pnlCopy.Location = New System.Drawing.Point(155, 66)
        Me.pnlCopy.Name = "pnlCopy"
        Me.pnlCopy.Size = New System.Drawing.Size(395, 99)
        Me.pnlCopy.TabIndex = 18
        Me.pnlCopy.Visible = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(7, 19)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(98, 13)
        Me.Label41.TabIndex = 11
        Me.Label41.Text = "Copy From Supplier"
        '
        'cboCopySupplier
        '
        Me.cboCopySupplier.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCopySupplier.FormattingEnabled = True
        Me.cboCopySupplier.Items.AddRange(New Object() {"Zone 1", "Zone 2", "Zone 3", "Zone 4"})
        Me.cboCopySupplier.Location = New System.Drawing.Point(116, 16)
        Me.cboCopySupplier.Name = "cboCopySupplier"
        Me.cboCopySupplier.Size = New System.Drawing.Size(274, 21)
        Me.cboCopySupplier.TabIndex = 12
        '
        'btnProcess
        '
        Me.btnProcess.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProcess.Image = CType(resources.GetObject("btnProcess.Image"), System.Drawing.Image)
        Me.btnProcess.Location = New System.Drawing.Point(206, 56)
        Me.btnProcess.Name = "btnProcess"
        Me.btnProcess.Size = New System.Drawing.Size(89, 38)
        Me.btnProcess.TabIndex = 2
        Me.btnProcess.Text = "&Process"
        Me.btnProcess.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnProcess.UseVisualStyleBackColor = True
        '
        'btnCancelCopy
        '
        Me.btnCancelCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelCopy.Image = CType(resources.GetObject("btnCancelCopy.Image"), System.Drawing.Image)
        Me.btnCancelCopy.Location = New System.Drawing.Point(301, 56)
        Me.btnCancelCopy.Name = "btnCancelCopy"
        Me.btnCancelCopy.Size = New System.Drawing.Size(89, 38)
        Me.btnCancelCopy.TabIndex = 3
        Me.btnCancelCopy.Text = "&Cancel"
        Me.btnCancelCopy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancelCopy.UseVisualStyleBackColor = True
        '
        'btnItem
        '
        Me.btnItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnItem.Image = CType(resources.GetObject("btnItem.Image"), System.Drawing.Image)
        Me.btnItem.Location = New System.Drawing.Point(294, 7)
        Me.btnItem.Name = "btnItem"
        Me.btnItem.Size = New System.Drawing.Size(77, 28)
        Me.btnItem.TabIndex = 130
        Me.btnItem.Text = "&Search"
        Me.btnItem.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnItem.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(12, 13)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(51, 16)
        Me.Label42.TabIndex = 129
        Me.Label42.Text = "Search"
        '
        'txtItem
        '
        Me.txtItem.BackColor = System.Drawing.Color.White
        Me.txtItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItem.Location = New System.Drawing.Point(80, 11)
        Me.txtItem.MaxLength = 100
        Me.txtItem.Name = "txtItem"
        Me.txtItem.Size = New System.Drawing.Size(208, 22)
        Me.txtItem.TabIndex = 128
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
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dg2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.dg2_ItemID, Me.dg2_ItemName, Me.dg2_StartDate, Me.dg2_EndDate, Me.dg2_DiscRate, Me.dg2_Price, Me.dg2_QtyMultiplyOrder, Me.dg2_UOM})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg2.DefaultCellStyle = DataGridViewCellStyle6
        Me.dg2.EnableHeadersVisualStyles = False
        Me.dg2.Location = New System.Drawing.Point(3, 42)
        Me.dg2.MultiSelect = False
        Me.dg2.Name = "dg2"
        Me.dg2.ReadOnly = True
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dg2.RowHeadersVisible = False
        Me.dg2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg2.Size = New System.Drawing.Size(711, 142)
        Me.dg2.TabIndex = 50
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewTextBoxColumn1.HeaderText = "No"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 40
        '
        'dg2_ItemID
        '
        Me.dg2_ItemID.HeaderText = "Item ID"
        Me.dg2_ItemID.Name = "dg2_ItemID"
        Me.dg2_ItemID.ReadOnly = True
        Me.dg2_ItemID.Width = 90
        '
        'dg2_ItemName
        '
        Me.dg2_ItemName.HeaderText = "Item Name"
        Me.dg2_ItemName.Name = "dg2_ItemName"
        Me.dg2_ItemName.ReadOnly = True
        Me.dg2_ItemName.Width = 200
        '
        'dg2_StartDate
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg2_StartDate.DefaultCellStyle = DataGridViewCellStyle15
        Me.dg2_StartDate.HeaderText = "StartDate"
        Me.dg2_StartDate.Name = "dg2_StartDate"
        Me.dg2_StartDate.ReadOnly = True
        '
        'dg2_EndDate
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg2_EndDate.DefaultCellStyle = DataGridViewCellStyle16
        Me.dg2_EndDate.HeaderText = "End Date"
        Me.dg2_EndDate.Name = "dg2_EndDate"
        Me.dg2_EndDate.ReadOnly = True
        '
        'dg2_DiscRate
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_DiscRate.DefaultCellStyle = DataGridViewCellStyle17
        Me.dg2_DiscRate.HeaderText = "Disc Rate"
        Me.dg2_DiscRate.Name = "dg2_DiscRate"
        Me.dg2_DiscRate.ReadOnly = True
        '
        'dg2_Price
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_Price.DefaultCellStyle = DataGridViewCellStyle5
        Me.dg2_Price.HeaderText = "Price"
        Me.dg2_Price.Name = "dg2_Price"
        Me.dg2_Price.ReadOnly = True
        '
        'dg2_QtyMultiplyOrder
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_QtyMultiplyOrder.DefaultCellStyle = DataGridViewCellStyle18
        Me.dg2_QtyMultiplyOrder.HeaderText = "Multiply Order Qty"
        Me.dg2_QtyMultiplyOrder.Name = "dg2_QtyMultiplyOrder"
        Me.dg2_QtyMultiplyOrder.ReadOnly = True
        Me.dg2_QtyMultiplyOrder.Width = 115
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
        'pnlPLEdit
        '
        Me.pnlPLEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPLEdit.BackColor = System.Drawing.Color.White
        Me.pnlPLEdit.Controls.Add(Me.Label36)
        Me.pnlPLEdit.Controls.Add(Me.txtPLQtyMultiplyOrderEdit)
        Me.pnlPLEdit.Controls.Add(Me.lblUOM)
        Me.pnlPLEdit.Controls.Add(Me.cboPLUOMEdit)
        Me.pnlPLEdit.Controls.Add(Me.Label35)
        Me.pnlPLEdit.Controls.Add(Me.txtPLPriceEdit)
        Me.pnlPLEdit.Controls.Add(Me.Label32)
        Me.pnlPLEdit.Controls.Add(Me.dtpPLEndDateEdit)
        Me.pnlPLEdit.Controls.Add(Me.Label34)
        Me.pnlPLEdit.Controls.Add(Me.dtpPLStartDateEdit)
        Me.pnlPLEdit.Controls.Add(Me.Label30)
        Me.pnlPLEdit.Controls.Add(Me.txtPLDiscEdit)
        Me.pnlPLEdit.Controls.Add(Me.Label31)
        Me.pnlPLEdit.Controls.Add(Me.btnPLCancelEditItem)
        Me.pnlPLEdit.Controls.Add(Me.btnPLEditItem)
        Me.pnlPLEdit.Controls.Add(Me.Label33)
        Me.pnlPLEdit.Controls.Add(Me.txtPLNameItemEdit)
        Me.pnlPLEdit.Controls.Add(Me.txtPLIDItemEdit)
        Me.pnlPLEdit.Enabled = False
        Me.pnlPLEdit.Location = New System.Drawing.Point(136, 349)
        Me.pnlPLEdit.Name = "pnlPLEdit"
        Me.pnlPLEdit.Size = New System.Drawing.Size(511, 144)
        Me.pnlPLEdit.TabIndex = 127
        Me.pnlPLEdit.Visible = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(3, 119)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(90, 13)
        Me.Label36.TabIndex = 12
        Me.Label36.Text = "Multiply Order Qty"
        '
        'txtPLQtyMultiplyOrderEdit
        '
        Me.txtPLQtyMultiplyOrderEdit.Location = New System.Drawing.Point(99, 116)
        Me.txtPLQtyMultiplyOrderEdit.MaxLength = 20
        Me.txtPLQtyMultiplyOrderEdit.Name = "txtPLQtyMultiplyOrderEdit"
        Me.txtPLQtyMultiplyOrderEdit.Size = New System.Drawing.Size(108, 20)
        Me.txtPLQtyMultiplyOrderEdit.TabIndex = 13
        Me.txtPLQtyMultiplyOrderEdit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUOM
        '
        Me.lblUOM.AutoSize = True
        Me.lblUOM.Location = New System.Drawing.Point(231, 119)
        Me.lblUOM.Name = "lblUOM"
        Me.lblUOM.Size = New System.Drawing.Size(32, 13)
        Me.lblUOM.TabIndex = 14
        Me.lblUOM.Text = "UOM"
        '
        'cboPLUOMEdit
        '
        Me.cboPLUOMEdit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPLUOMEdit.FormattingEnabled = True
        Me.cboPLUOMEdit.Items.AddRange(New Object() {"Unit 1", "Unit 2", "Unit 3", "Unit 4"})
        Me.cboPLUOMEdit.Location = New System.Drawing.Point(306, 116)
        Me.cboPLUOMEdit.Name = "cboPLUOMEdit"
        Me.cboPLUOMEdit.Size = New System.Drawing.Size(108, 21)
        Me.cboPLUOMEdit.TabIndex = 15
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(231, 93)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(31, 13)
        Me.Label35.TabIndex = 10
        Me.Label35.Text = "Price"
        '
        'txtPLPriceEdit
        '
        Me.txtPLPriceEdit.Location = New System.Drawing.Point(306, 90)
        Me.txtPLPriceEdit.MaxLength = 20
        Me.txtPLPriceEdit.Name = "txtPLPriceEdit"
        Me.txtPLPriceEdit.Size = New System.Drawing.Size(108, 20)
        Me.txtPLPriceEdit.TabIndex = 11
        Me.txtPLPriceEdit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(231, 70)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(52, 13)
        Me.Label32.TabIndex = 6
        Me.Label32.Text = "End Date"
        '
        'dtpPLEndDateEdit
        '
        Me.dtpPLEndDateEdit.CustomFormat = "dd-MMM-yyyy"
        Me.dtpPLEndDateEdit.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpPLEndDateEdit.Location = New System.Drawing.Point(306, 66)
        Me.dtpPLEndDateEdit.Name = "dtpPLEndDateEdit"
        Me.dtpPLEndDateEdit.Size = New System.Drawing.Size(108, 20)
        Me.dtpPLEndDateEdit.TabIndex = 7
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(2, 70)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(55, 13)
        Me.Label34.TabIndex = 4
        Me.Label34.Text = "Start Date"
        '
        'dtpPLStartDateEdit
        '
        Me.dtpPLStartDateEdit.CustomFormat = "dd-MMM-yyyy"
        Me.dtpPLStartDateEdit.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpPLStartDateEdit.Location = New System.Drawing.Point(99, 66)
        Me.dtpPLStartDateEdit.Name = "dtpPLStartDateEdit"
        Me.dtpPLStartDateEdit.Size = New System.Drawing.Size(108, 20)
        Me.dtpPLStartDateEdit.TabIndex = 5
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(2, 93)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(54, 13)
        Me.Label30.TabIndex = 8
        Me.Label30.Text = "Disc Rate"
        '
        'txtPLDiscEdit
        '
        Me.txtPLDiscEdit.Location = New System.Drawing.Point(99, 90)
        Me.txtPLDiscEdit.MaxLength = 20
        Me.txtPLDiscEdit.Name = "txtPLDiscEdit"
        Me.txtPLDiscEdit.Size = New System.Drawing.Size(56, 20)
        Me.txtPLDiscEdit.TabIndex = 9
        Me.txtPLDiscEdit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(-3, 1)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(135, 13)
        Me.Label31.TabIndex = 0
        Me.Label31.Text = "Change Item Price List"
        '
        'btnPLCancelEditItem
        '
        Me.btnPLCancelEditItem.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPLCancelEditItem.Location = New System.Drawing.Point(479, 0)
        Me.btnPLCancelEditItem.Name = "btnPLCancelEditItem"
        Me.btnPLCancelEditItem.Size = New System.Drawing.Size(32, 23)
        Me.btnPLCancelEditItem.TabIndex = 17
        Me.btnPLCancelEditItem.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPLCancelEditItem.UseVisualStyleBackColor = True
        '
        'btnPLEditItem
        '
        Me.btnPLEditItem.Font = New System.Drawing.Font("Bauhaus 93", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPLEditItem.Location = New System.Drawing.Point(441, 0)
        Me.btnPLEditItem.Name = "btnPLEditItem"
        Me.btnPLEditItem.Size = New System.Drawing.Size(32, 23)
        Me.btnPLEditItem.TabIndex = 16
        Me.btnPLEditItem.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPLEditItem.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(2, 24)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(30, 13)
        Me.Label33.TabIndex = 1
        Me.Label33.Text = "Item "
        '
        'txtPLNameItemEdit
        '
        Me.txtPLNameItemEdit.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtPLNameItemEdit.Location = New System.Drawing.Point(99, 43)
        Me.txtPLNameItemEdit.MaxLength = 20
        Me.txtPLNameItemEdit.Name = "txtPLNameItemEdit"
        Me.txtPLNameItemEdit.ReadOnly = True
        Me.txtPLNameItemEdit.Size = New System.Drawing.Size(342, 20)
        Me.txtPLNameItemEdit.TabIndex = 3
        Me.txtPLNameItemEdit.TabStop = False
        '
        'txtPLIDItemEdit
        '
        Me.txtPLIDItemEdit.BackColor = System.Drawing.Color.Gainsboro
        Me.txtPLIDItemEdit.Location = New System.Drawing.Point(99, 20)
        Me.txtPLIDItemEdit.MaxLength = 20
        Me.txtPLIDItemEdit.Name = "txtPLIDItemEdit"
        Me.txtPLIDItemEdit.ReadOnly = True
        Me.txtPLIDItemEdit.Size = New System.Drawing.Size(139, 20)
        Me.txtPLIDItemEdit.TabIndex = 2
        Me.txtPLIDItemEdit.TabStop = False
        '
        'pnlPLInput
        '
        Me.pnlPLInput.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPLInput.Controls.Add(Me.btnCopyPrice)
        Me.pnlPLInput.Controls.Add(Me.Label37)
        Me.pnlPLInput.Controls.Add(Me.txtPLQtyMultiplyOrder)
        Me.pnlPLInput.Controls.Add(Me.Label38)
        Me.pnlPLInput.Controls.Add(Me.cboPLUOM)
        Me.pnlPLInput.Controls.Add(Me.Label26)
        Me.pnlPLInput.Controls.Add(Me.txtPLPrice)
        Me.pnlPLInput.Controls.Add(Me.Label28)
        Me.pnlPLInput.Controls.Add(Me.dtpPLEndDate)
        Me.pnlPLInput.Controls.Add(Me.Label29)
        Me.pnlPLInput.Controls.Add(Me.dtpPLStartDate)
        Me.pnlPLInput.Controls.Add(Me.Label1)
        Me.pnlPLInput.Controls.Add(Me.txtPLDisc)
        Me.pnlPLInput.Controls.Add(Me.btnPLDelItem)
        Me.pnlPLInput.Controls.Add(Me.btnPLAddItem)
        Me.pnlPLInput.Controls.Add(Me.Label27)
        Me.pnlPLInput.Controls.Add(Me.txtPLNameItem)
        Me.pnlPLInput.Controls.Add(Me.txtPLIDItem)
        Me.pnlPLInput.Location = New System.Drawing.Point(6, 186)
        Me.pnlPLInput.Name = "pnlPLInput"
        Me.pnlPLInput.Size = New System.Drawing.Size(705, 144)
        Me.pnlPLInput.TabIndex = 126
        '
        'btnCopyPrice
        '
        Me.btnCopyPrice.Location = New System.Drawing.Point(533, 0)
        Me.btnCopyPrice.Name = "btnCopyPrice"
        Me.btnCopyPrice.Size = New System.Drawing.Size(144, 23)
        Me.btnCopyPrice.TabIndex = 17
        Me.btnCopyPrice.Text = "&Copy from Other Supplier"
        Me.btnCopyPrice.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(2, 103)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(90, 13)
        Me.Label37.TabIndex = 11
        Me.Label37.Text = "Multiply Order Qty"
        '
        'txtPLQtyMultiplyOrder
        '
        Me.txtPLQtyMultiplyOrder.Location = New System.Drawing.Point(98, 100)
        Me.txtPLQtyMultiplyOrder.MaxLength = 20
        Me.txtPLQtyMultiplyOrder.Name = "txtPLQtyMultiplyOrder"
        Me.txtPLQtyMultiplyOrder.Size = New System.Drawing.Size(108, 20)
        Me.txtPLQtyMultiplyOrder.TabIndex = 12
        Me.txtPLQtyMultiplyOrder.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(231, 103)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(32, 13)
        Me.Label38.TabIndex = 13
        Me.Label38.Text = "UOM"
        '
        'cboPLUOM
        '
        Me.cboPLUOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPLUOM.FormattingEnabled = True
        Me.cboPLUOM.Items.AddRange(New Object() {"Unit 1", "Unit 2", "Unit 3", "Unit 4"})
        Me.cboPLUOM.Location = New System.Drawing.Point(305, 100)
        Me.cboPLUOM.Name = "cboPLUOM"
        Me.cboPLUOM.Size = New System.Drawing.Size(108, 21)
        Me.cboPLUOM.TabIndex = 14
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(231, 77)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(31, 13)
        Me.Label26.TabIndex = 9
        Me.Label26.Text = "Price"
        '
        'txtPLPrice
        '
        Me.txtPLPrice.Location = New System.Drawing.Point(305, 74)
        Me.txtPLPrice.MaxLength = 20
        Me.txtPLPrice.Name = "txtPLPrice"
        Me.txtPLPrice.Size = New System.Drawing.Size(108, 20)
        Me.txtPLPrice.TabIndex = 10
        Me.txtPLPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(231, 54)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(52, 13)
        Me.Label28.TabIndex = 5
        Me.Label28.Text = "End Date"
        '
        'dtpPLEndDate
        '
        Me.dtpPLEndDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpPLEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpPLEndDate.Location = New System.Drawing.Point(305, 50)
        Me.dtpPLEndDate.Name = "dtpPLEndDate"
        Me.dtpPLEndDate.Size = New System.Drawing.Size(108, 20)
        Me.dtpPLEndDate.TabIndex = 6
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(2, 54)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(55, 13)
        Me.Label29.TabIndex = 3
        Me.Label29.Text = "Start Date"
        '
        'dtpPLStartDate
        '
        Me.dtpPLStartDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpPLStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpPLStartDate.Location = New System.Drawing.Point(98, 50)
        Me.dtpPLStartDate.Name = "dtpPLStartDate"
        Me.dtpPLStartDate.Size = New System.Drawing.Size(108, 20)
        Me.dtpPLStartDate.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 77)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Disc Rate"
        '
        'txtPLDisc
        '
        Me.txtPLDisc.Location = New System.Drawing.Point(98, 74)
        Me.txtPLDisc.MaxLength = 20
        Me.txtPLDisc.Name = "txtPLDisc"
        Me.txtPLDisc.Size = New System.Drawing.Size(56, 20)
        Me.txtPLDisc.TabIndex = 8
        Me.txtPLDisc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnPLDelItem
        '
        Me.btnPLDelItem.Font = New System.Drawing.Font("Bauhaus 93", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPLDelItem.Image = CType(resources.GetObject("btnPLDelItem.Image"), System.Drawing.Image)
        Me.btnPLDelItem.Location = New System.Drawing.Point(495, 0)
        Me.btnPLDelItem.Name = "btnPLDelItem"
        Me.btnPLDelItem.Size = New System.Drawing.Size(32, 23)
        Me.btnPLDelItem.TabIndex = 16
        Me.btnPLDelItem.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPLDelItem.UseVisualStyleBackColor = True
        '
        'btnPLAddItem
        '
        Me.btnPLAddItem.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPLAddItem.Image = CType(resources.GetObject("btnPLAddItem.Image"), System.Drawing.Image)
        Me.btnPLAddItem.Location = New System.Drawing.Point(457, 0)
        Me.btnPLAddItem.Name = "btnPLAddItem"
        Me.btnPLAddItem.Size = New System.Drawing.Size(32, 23)
        Me.btnPLAddItem.TabIndex = 15
        Me.btnPLAddItem.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPLAddItem.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(2, 4)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(48, 13)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Item [F1]"
        '
        'txtPLNameItem
        '
        Me.txtPLNameItem.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtPLNameItem.Location = New System.Drawing.Point(98, 27)
        Me.txtPLNameItem.MaxLength = 20
        Me.txtPLNameItem.Name = "txtPLNameItem"
        Me.txtPLNameItem.ReadOnly = True
        Me.txtPLNameItem.Size = New System.Drawing.Size(342, 20)
        Me.txtPLNameItem.TabIndex = 2
        Me.txtPLNameItem.TabStop = False
        '
        'txtPLIDItem
        '
        Me.txtPLIDItem.Location = New System.Drawing.Point(98, 4)
        Me.txtPLIDItem.MaxLength = 20
        Me.txtPLIDItem.Name = "txtPLIDItem"
        Me.txtPLIDItem.Size = New System.Drawing.Size(139, 20)
        Me.txtPLIDItem.TabIndex = 1
        '
        'TabPSupplierArea
        '
        Me.TabPSupplierArea.Controls.Add(Me.dg3)
        Me.TabPSupplierArea.Location = New System.Drawing.Point(4, 22)
        Me.TabPSupplierArea.Name = "TabPSupplierArea"
        Me.TabPSupplierArea.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPSupplierArea.Size = New System.Drawing.Size(717, 336)
        Me.TabPSupplierArea.TabIndex = 2
        Me.TabPSupplierArea.Text = "Supplier Area"
        Me.TabPSupplierArea.UseVisualStyleBackColor = True
        '
        'dg3
        '
        Me.dg3.AllowUserToAddRows = False
        Me.dg3.AllowUserToDeleteRows = False
        Me.dg3.AllowUserToResizeRows = False
        Me.dg3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dg3.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dg3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg3_check, Me.Column2, Me.Column3, Me.Column4})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg3.DefaultCellStyle = DataGridViewCellStyle8
        Me.dg3.EnableHeadersVisualStyles = False
        Me.dg3.Location = New System.Drawing.Point(6, 3)
        Me.dg3.MultiSelect = False
        Me.dg3.Name = "dg3"
        Me.dg3.ReadOnly = True
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg3.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dg3.RowHeadersVisible = False
        Me.dg3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg3.Size = New System.Drawing.Size(705, 206)
        Me.dg3.TabIndex = 0
        '
        'dg3_check
        '
        Me.dg3_check.HeaderText = ""
        Me.dg3_check.Name = "dg3_check"
        Me.dg3_check.ReadOnly = True
        Me.dg3_check.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg3_check.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dg3_check.Width = 40
        '
        'Column2
        '
        Me.Column2.HeaderText = "Sub Region ID"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 150
        '
        'Column3
        '
        Me.Column3.HeaderText = "Sub Region Name"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 200
        '
        'Column4
        '
        Me.Column4.HeaderText = "Region Name"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 250
        '
        'lblMode
        '
        Me.lblMode.AutoSize = True
        Me.lblMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMode.Location = New System.Drawing.Point(4, 6)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(64, 16)
        Me.lblMode.TabIndex = 0
        Me.lblMode.Text = "lblMode"
        '
        'frmMas_Supplier
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(1174, 496)
        Me.Controls.Add(Me.pnlData)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.dg1)
        Me.Name = "frmMas_Supplier"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Master Supplier"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlBtn.ResumeLayout(False)
        Me.pnlSave.ResumeLayout(False)
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlData.ResumeLayout(False)
        Me.pnlData.PerformLayout()
        Me.pnlData2.ResumeLayout(False)
        Me.pnlData2.PerformLayout()
        Me.TabCData.ResumeLayout(False)
        Me.TabPData.ResumeLayout(False)
        Me.TabPData.PerformLayout()
        Me.TabPPriceList.ResumeLayout(False)
        Me.TabPPriceList.PerformLayout()
        Me.pnlCopy.ResumeLayout(False)
        Me.pnlCopy.PerformLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPLEdit.ResumeLayout(False)
        Me.pnlPLEdit.PerformLayout()
        Me.pnlPLInput.ResumeLayout(False)
        Me.pnlPLInput.PerformLayout()
        Me.TabPSupplierArea.ResumeLayout(False)
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class

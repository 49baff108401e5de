Partial Class frmMas_Zone
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMas_Zone))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.btnSearch = New System.Windows.Forms.Button
        Me.pnlBtn = New System.Windows.Forms.Panel
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.pnlSave = New System.Windows.Forms.Panel
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.dg1 = New System.Windows.Forms.DataGridView
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_Id = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_Desc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pnlData = New System.Windows.Forms.Panel
        Me.pnlData2 = New System.Windows.Forms.Panel
        Me.chkPosted = New System.Windows.Forms.CheckBox
        Me.lblUpdate = New System.Windows.Forms.Label
        Me.lblEntry = New System.Windows.Forms.Label
        Me.tabC = New System.Windows.Forms.TabControl
        Me.tabPItem = New System.Windows.Forms.TabPage
        Me.Category = New System.Windows.Forms.Label
        Me.cboCategory = New System.Windows.Forms.ComboBox
        Me.btnSearchItem = New System.Windows.Forms.Button
        Me.txtSearchItem = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtIDItem = New System.Windows.Forms.TextBox
        Me.pnlCmdUnit = New System.Windows.Forms.Panel
        Me.btnExportItem = New System.Windows.Forms.Button
        Me.btnImportItem = New System.Windows.Forms.Button
        Me.btnCopyItem = New System.Windows.Forms.Button
        Me.btnModify = New System.Windows.Forms.Button
        Me.dg2 = New System.Windows.Forms.DataGridView
        Me.dg2_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.dg2_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_SellingPrice = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tabPBranch = New System.Windows.Forms.TabPage
        Me.btnExport = New System.Windows.Forms.Button
        Me.btnCopyBranch = New System.Windows.Forms.Button
        Me.btnSearchBranch = New System.Windows.Forms.Button
        Me.txtSearchBranch = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnImportBranch = New System.Windows.Forms.Button
        Me.chkSelectAll = New System.Windows.Forms.CheckBox
        Me.dg3 = New System.Windows.Forms.DataGridView
        Me.dg3_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.dg3_BranchID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg3_BranchName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.txtID = New System.Windows.Forms.TextBox
        Me.lblID = New System.Windows.Forms.Label
        Me.lblMode = New System.Windows.Forms.Label
        Me.pnlCopy = New System.Windows.Forms.Panel
        Me.lblCopyFlag = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.cboCopyZone = New System.Windows.Forms.ComboBox
        Me.btnProcess = New System.Windows.Forms.Button
        Me.btnCancelCopy = New System.Windows.Forms.Button
        Me.pnlImport = New System.Windows.Forms.Panel
        Me.lblFlag = New System.Windows.Forms.Label
        Me.btnBrowseImp = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtFileExcel = New System.Windows.Forms.TextBox
        Me.lblModeEdit = New System.Windows.Forms.Label
        Me.btnOKImp = New System.Windows.Forms.Button
        Me.btnCancelImp = New System.Windows.Forms.Button
        Me.ofdExcel = New System.Windows.Forms.OpenFileDialog
        Me.SFD = New System.Windows.Forms.SaveFileDialog
        Me.pnlHeader.SuspendLayout()
        Me.pnlBtn.SuspendLayout()
        Me.pnlSave.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlData.SuspendLayout()
        Me.pnlData2.SuspendLayout()
        Me.tabC.SuspendLayout()
        Me.tabPItem.SuspendLayout()
        Me.pnlCmdUnit.SuspendLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPBranch.SuspendLayout()
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCopy.SuspendLayout()
        Me.pnlImport.SuspendLayout()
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
        Me.pnlHeader.Controls.Add(Me.Label5)
        Me.pnlHeader.Controls.Add(Me.lblTitle)
        Me.pnlHeader.Location = New System.Drawing.Point(3, 3)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(1022, 76)
        Me.pnlHeader.TabIndex = 0
        '
        'btnSearch
        '
        Me.btnSearch.Image = CType(resources.GetObject("btnSearch.Image"), System.Drawing.Image)
        Me.btnSearch.Location = New System.Drawing.Point(348, 44)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(28, 26)
        Me.btnSearch.TabIndex = 50
        Me.btnSearch.Text = "&"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'pnlBtn
        '
        Me.pnlBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlBtn.Controls.Add(Me.btnAdd)
        Me.pnlBtn.Controls.Add(Me.btnEdit)
        Me.pnlBtn.Controls.Add(Me.btnDelete)
        Me.pnlBtn.Controls.Add(Me.btnExit)
        Me.pnlBtn.Location = New System.Drawing.Point(643, 3)
        Me.pnlBtn.Name = "pnlBtn"
        Me.pnlBtn.Size = New System.Drawing.Size(376, 44)
        Me.pnlBtn.TabIndex = 48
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
        Me.btnDelete.Location = New System.Drawing.Point(191, 3)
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
        Me.btnExit.Location = New System.Drawing.Point(286, 3)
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
        Me.txtSearch.TabIndex = 6
        '
        'pnlSave
        '
        Me.pnlSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSave.Controls.Add(Me.btnSave)
        Me.pnlSave.Controls.Add(Me.btnCancel)
        Me.pnlSave.Location = New System.Drawing.Point(833, 50)
        Me.pnlSave.Name = "pnlSave"
        Me.pnlSave.Size = New System.Drawing.Size(186, 44)
        Me.pnlSave.TabIndex = 2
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
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(5, 51)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Search"
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(3, 3)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(326, 36)
        Me.lblTitle.TabIndex = 4
        Me.lblTitle.Text = "Master Zone"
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
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_Id, Me.dg1_Desc})
        Me.dg1.EnableHeadersVisualStyles = False
        Me.dg1.Location = New System.Drawing.Point(3, 85)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(417, 567)
        Me.dg1.TabIndex = 1
        '
        'dg1_No
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_No.DefaultCellStyle = DataGridViewCellStyle7
        Me.dg1_No.HeaderText = "No"
        Me.dg1_No.Name = "dg1_No"
        Me.dg1_No.ReadOnly = True
        Me.dg1_No.Width = 40
        '
        'dg1_Id
        '
        Me.dg1_Id.HeaderText = "Zone ID"
        Me.dg1_Id.Name = "dg1_Id"
        Me.dg1_Id.ReadOnly = True
        '
        'dg1_Desc
        '
        Me.dg1_Desc.HeaderText = "Zone Name"
        Me.dg1_Desc.Name = "dg1_Desc"
        Me.dg1_Desc.ReadOnly = True
        Me.dg1_Desc.Width = 250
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
        Me.pnlData.Location = New System.Drawing.Point(426, 85)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Size = New System.Drawing.Size(693, 567)
        Me.pnlData.TabIndex = 2
        '
        'pnlData2
        '
        Me.pnlData2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlData2.AutoScroll = True
        Me.pnlData2.Controls.Add(Me.chkPosted)
        Me.pnlData2.Controls.Add(Me.lblUpdate)
        Me.pnlData2.Controls.Add(Me.lblEntry)
        Me.pnlData2.Controls.Add(Me.tabC)
        Me.pnlData2.Controls.Add(Me.txtName)
        Me.pnlData2.Controls.Add(Me.lblName)
        Me.pnlData2.Controls.Add(Me.txtID)
        Me.pnlData2.Controls.Add(Me.lblID)
        Me.pnlData2.Location = New System.Drawing.Point(0, 32)
        Me.pnlData2.Name = "pnlData2"
        Me.pnlData2.Size = New System.Drawing.Size(598, 530)
        Me.pnlData2.TabIndex = 1
        '
        'chkPosted
        '
        Me.chkPosted.AutoSize = True
        Me.chkPosted.Checked = True
        Me.chkPosted.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPosted.Location = New System.Drawing.Point(478, 12)
        Me.chkPosted.Name = "chkPosted"
        Me.chkPosted.Size = New System.Drawing.Size(56, 17)
        Me.chkPosted.TabIndex = 3
        Me.chkPosted.Text = "Active"
        Me.chkPosted.UseVisualStyleBackColor = True
        '
        'lblUpdate
        '
        Me.lblUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblUpdate.AutoSize = True
        Me.lblUpdate.Location = New System.Drawing.Point(3, 513)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(57, 13)
        Me.lblUpdate.TabIndex = 8
        Me.lblUpdate.Text = "Update By"
        '
        'lblEntry
        '
        Me.lblEntry.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEntry.AutoSize = True
        Me.lblEntry.Location = New System.Drawing.Point(3, 494)
        Me.lblEntry.Name = "lblEntry"
        Me.lblEntry.Size = New System.Drawing.Size(46, 13)
        Me.lblEntry.TabIndex = 7
        Me.lblEntry.Text = "Entry By"
        '
        'tabC
        '
        Me.tabC.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabC.Controls.Add(Me.tabPItem)
        Me.tabC.Controls.Add(Me.tabPBranch)
        Me.tabC.Location = New System.Drawing.Point(7, 72)
        Me.tabC.Name = "tabC"
        Me.tabC.SelectedIndex = 0
        Me.tabC.Size = New System.Drawing.Size(588, 419)
        Me.tabC.TabIndex = 0
        '
        'tabPItem
        '
        Me.tabPItem.Controls.Add(Me.Category)
        Me.tabPItem.Controls.Add(Me.cboCategory)
        Me.tabPItem.Controls.Add(Me.btnSearchItem)
        Me.tabPItem.Controls.Add(Me.txtSearchItem)
        Me.tabPItem.Controls.Add(Me.Label1)
        Me.tabPItem.Controls.Add(Me.txtIDItem)
        Me.tabPItem.Controls.Add(Me.pnlCmdUnit)
        Me.tabPItem.Controls.Add(Me.dg2)
        Me.tabPItem.Location = New System.Drawing.Point(4, 22)
        Me.tabPItem.Name = "tabPItem"
        Me.tabPItem.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPItem.Size = New System.Drawing.Size(580, 393)
        Me.tabPItem.TabIndex = 0
        Me.tabPItem.Text = "ITEM"
        Me.tabPItem.UseVisualStyleBackColor = True
        '
        'Category
        '
        Me.Category.AutoSize = True
        Me.Category.Location = New System.Drawing.Point(249, 11)
        Me.Category.Name = "Category"
        Me.Category.Size = New System.Drawing.Size(49, 13)
        Me.Category.TabIndex = 53
        Me.Category.Text = "Category"
        '
        'cboCategory
        '
        Me.cboCategory.FormattingEnabled = True
        Me.cboCategory.Location = New System.Drawing.Point(304, 8)
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.Size = New System.Drawing.Size(186, 21)
        Me.cboCategory.TabIndex = 52
        '
        'btnSearchItem
        '
        Me.btnSearchItem.Image = CType(resources.GetObject("btnSearchItem.Image"), System.Drawing.Image)
        Me.btnSearchItem.Location = New System.Drawing.Point(498, 6)
        Me.btnSearchItem.Name = "btnSearchItem"
        Me.btnSearchItem.Size = New System.Drawing.Size(28, 26)
        Me.btnSearchItem.TabIndex = 51
        Me.btnSearchItem.Text = "&"
        Me.btnSearchItem.UseVisualStyleBackColor = True
        '
        'txtSearchItem
        '
        Me.txtSearchItem.BackColor = System.Drawing.Color.White
        Me.txtSearchItem.Location = New System.Drawing.Point(51, 6)
        Me.txtSearchItem.MaxLength = 20
        Me.txtSearchItem.Name = "txtSearchItem"
        Me.txtSearchItem.Size = New System.Drawing.Size(192, 20)
        Me.txtSearchItem.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Search"
        '
        'txtIDItem
        '
        Me.txtIDItem.BackColor = System.Drawing.Color.White
        Me.txtIDItem.Location = New System.Drawing.Point(51, 70)
        Me.txtIDItem.MaxLength = 20
        Me.txtIDItem.Name = "txtIDItem"
        Me.txtIDItem.Size = New System.Drawing.Size(63, 20)
        Me.txtIDItem.TabIndex = 1
        Me.txtIDItem.Visible = False
        '
        'pnlCmdUnit
        '
        Me.pnlCmdUnit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlCmdUnit.Controls.Add(Me.btnExportItem)
        Me.pnlCmdUnit.Controls.Add(Me.btnImportItem)
        Me.pnlCmdUnit.Controls.Add(Me.btnCopyItem)
        Me.pnlCmdUnit.Controls.Add(Me.btnModify)
        Me.pnlCmdUnit.Location = New System.Drawing.Point(3, 352)
        Me.pnlCmdUnit.Name = "pnlCmdUnit"
        Me.pnlCmdUnit.Size = New System.Drawing.Size(574, 37)
        Me.pnlCmdUnit.TabIndex = 2
        '
        'btnExportItem
        '
        Me.btnExportItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportItem.Location = New System.Drawing.Point(286, 7)
        Me.btnExportItem.Name = "btnExportItem"
        Me.btnExportItem.Size = New System.Drawing.Size(75, 23)
        Me.btnExportItem.TabIndex = 121
        Me.btnExportItem.Text = "&Export Excel"
        Me.btnExportItem.UseVisualStyleBackColor = True
        '
        'btnImportItem
        '
        Me.btnImportItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImportItem.Location = New System.Drawing.Point(367, 7)
        Me.btnImportItem.Name = "btnImportItem"
        Me.btnImportItem.Size = New System.Drawing.Size(75, 23)
        Me.btnImportItem.TabIndex = 116
        Me.btnImportItem.Text = "&Import Excel"
        Me.btnImportItem.UseVisualStyleBackColor = True
        '
        'btnCopyItem
        '
        Me.btnCopyItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCopyItem.Location = New System.Drawing.Point(448, 7)
        Me.btnCopyItem.Name = "btnCopyItem"
        Me.btnCopyItem.Size = New System.Drawing.Size(123, 23)
        Me.btnCopyItem.TabIndex = 1
        Me.btnCopyItem.Text = "&Copy from Other Zone"
        Me.btnCopyItem.UseVisualStyleBackColor = True
        '
        'btnModify
        '
        Me.btnModify.Location = New System.Drawing.Point(4, 7)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(91, 23)
        Me.btnModify.TabIndex = 0
        Me.btnModify.Text = "&Modify"
        Me.btnModify.UseVisualStyleBackColor = True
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
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dg2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg2_Check, Me.dg2_ItemID, Me.dg2_ItemName, Me.dg2_UOM, Me.dg2_SellingPrice})
        Me.dg2.EnableHeadersVisualStyles = False
        Me.dg2.Location = New System.Drawing.Point(2, 42)
        Me.dg2.MultiSelect = False
        Me.dg2.Name = "dg2"
        Me.dg2.RowHeadersVisible = False
        Me.dg2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg2.Size = New System.Drawing.Size(575, 304)
        Me.dg2.TabIndex = 0
        '
        'dg2_Check
        '
        Me.dg2_Check.HeaderText = ""
        Me.dg2_Check.Name = "dg2_Check"
        Me.dg2_Check.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2_Check.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dg2_Check.Width = 40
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
        Me.dg2_ItemName.Width = 220
        '
        'dg2_UOM
        '
        Me.dg2_UOM.HeaderText = "UOM"
        Me.dg2_UOM.Name = "dg2_UOM"
        Me.dg2_UOM.ReadOnly = True
        Me.dg2_UOM.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2_UOM.Width = 70
        '
        'dg2_SellingPrice
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_SellingPrice.DefaultCellStyle = DataGridViewCellStyle3
        Me.dg2_SellingPrice.HeaderText = "Selling Price"
        Me.dg2_SellingPrice.Name = "dg2_SellingPrice"
        Me.dg2_SellingPrice.ReadOnly = True
        Me.dg2_SellingPrice.Visible = False
        '
        'tabPBranch
        '
        Me.tabPBranch.Controls.Add(Me.btnExport)
        Me.tabPBranch.Controls.Add(Me.btnCopyBranch)
        Me.tabPBranch.Controls.Add(Me.btnSearchBranch)
        Me.tabPBranch.Controls.Add(Me.txtSearchBranch)
        Me.tabPBranch.Controls.Add(Me.Label3)
        Me.tabPBranch.Controls.Add(Me.btnImportBranch)
        Me.tabPBranch.Controls.Add(Me.chkSelectAll)
        Me.tabPBranch.Controls.Add(Me.dg3)
        Me.tabPBranch.Location = New System.Drawing.Point(4, 22)
        Me.tabPBranch.Name = "tabPBranch"
        Me.tabPBranch.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPBranch.Size = New System.Drawing.Size(580, 393)
        Me.tabPBranch.TabIndex = 1
        Me.tabPBranch.Text = "BRANCH"
        Me.tabPBranch.UseVisualStyleBackColor = True
        '
        'btnExport
        '
        Me.btnExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExport.Location = New System.Drawing.Point(292, 365)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(75, 23)
        Me.btnExport.TabIndex = 120
        Me.btnExport.Text = "&Export Excel"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'btnCopyBranch
        '
        Me.btnCopyBranch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCopyBranch.Location = New System.Drawing.Point(451, 365)
        Me.btnCopyBranch.Name = "btnCopyBranch"
        Me.btnCopyBranch.Size = New System.Drawing.Size(123, 23)
        Me.btnCopyBranch.TabIndex = 119
        Me.btnCopyBranch.Text = "&Copy from Other Zone"
        Me.btnCopyBranch.UseVisualStyleBackColor = True
        '
        'btnSearchBranch
        '
        Me.btnSearchBranch.Image = CType(resources.GetObject("btnSearchBranch.Image"), System.Drawing.Image)
        Me.btnSearchBranch.Location = New System.Drawing.Point(398, 3)
        Me.btnSearchBranch.Name = "btnSearchBranch"
        Me.btnSearchBranch.Size = New System.Drawing.Size(28, 26)
        Me.btnSearchBranch.TabIndex = 118
        Me.btnSearchBranch.Text = "&"
        Me.btnSearchBranch.UseVisualStyleBackColor = True
        '
        'txtSearchBranch
        '
        Me.txtSearchBranch.BackColor = System.Drawing.Color.White
        Me.txtSearchBranch.Location = New System.Drawing.Point(52, 6)
        Me.txtSearchBranch.MaxLength = 20
        Me.txtSearchBranch.Name = "txtSearchBranch"
        Me.txtSearchBranch.Size = New System.Drawing.Size(341, 20)
        Me.txtSearchBranch.TabIndex = 117
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 116
        Me.Label3.Text = "Search"
        '
        'btnImportBranch
        '
        Me.btnImportBranch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImportBranch.Location = New System.Drawing.Point(373, 365)
        Me.btnImportBranch.Name = "btnImportBranch"
        Me.btnImportBranch.Size = New System.Drawing.Size(75, 23)
        Me.btnImportBranch.TabIndex = 115
        Me.btnImportBranch.Text = "&Import Excel"
        Me.btnImportBranch.UseVisualStyleBackColor = True
        '
        'chkSelectAll
        '
        Me.chkSelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSelectAll.AutoSize = True
        Me.chkSelectAll.Location = New System.Drawing.Point(6, 369)
        Me.chkSelectAll.Name = "chkSelectAll"
        Me.chkSelectAll.Size = New System.Drawing.Size(70, 17)
        Me.chkSelectAll.TabIndex = 114
        Me.chkSelectAll.Text = "Select All"
        Me.chkSelectAll.UseVisualStyleBackColor = True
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
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dg3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg3_Check, Me.dg3_BranchID, Me.dg3_BranchName})
        Me.dg3.EnableHeadersVisualStyles = False
        Me.dg3.Location = New System.Drawing.Point(2, 35)
        Me.dg3.MultiSelect = False
        Me.dg3.Name = "dg3"
        Me.dg3.RowHeadersVisible = False
        Me.dg3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg3.Size = New System.Drawing.Size(575, 324)
        Me.dg3.TabIndex = 113
        '
        'dg3_Check
        '
        Me.dg3_Check.HeaderText = ""
        Me.dg3_Check.Name = "dg3_Check"
        Me.dg3_Check.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg3_Check.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dg3_Check.Width = 40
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
        Me.dg3_BranchName.Width = 500
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.White
        Me.txtName.Location = New System.Drawing.Point(131, 35)
        Me.txtName.MaxLength = 100
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(406, 20)
        Me.txtName.TabIndex = 3
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(10, 38)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(63, 13)
        Me.lblName.TabIndex = 2
        Me.lblName.Text = "Zone Name"
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.White
        Me.txtID.Location = New System.Drawing.Point(131, 9)
        Me.txtID.MaxLength = 20
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(139, 20)
        Me.txtID.TabIndex = 1
        '
        'lblID
        '
        Me.lblID.AutoSize = True
        Me.lblID.Location = New System.Drawing.Point(10, 12)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(46, 13)
        Me.lblID.TabIndex = 0
        Me.lblID.Text = "Zone ID"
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
        'pnlCopy
        '
        Me.pnlCopy.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlCopy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCopy.Controls.Add(Me.lblCopyFlag)
        Me.pnlCopy.Controls.Add(Me.Label9)
        Me.pnlCopy.Controls.Add(Me.cboCopyZone)
        Me.pnlCopy.Controls.Add(Me.btnProcess)
        Me.pnlCopy.Controls.Add(Me.btnCancelCopy)
        Me.pnlCopy.Enabled = False
        Me.pnlCopy.Location = New System.Drawing.Point(219, 308)
        Me.pnlCopy.Name = "pnlCopy"
        Me.pnlCopy.Size = New System.Drawing.Size(395, 99)
        Me.pnlCopy.TabIndex = 3
        Me.pnlCopy.Visible = False
        '
        'lblCopyFlag
        '
        Me.lblCopyFlag.AutoSize = True
        Me.lblCopyFlag.Location = New System.Drawing.Point(7, 81)
        Me.lblCopyFlag.Name = "lblCopyFlag"
        Me.lblCopyFlag.Size = New System.Drawing.Size(126, 13)
        Me.lblCopyFlag.TabIndex = 13
        Me.lblCopyFlag.Text = "Flag 1 = Item, 0 = Branch"
        Me.lblCopyFlag.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(7, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Copy From Zone"
        '
        'cboCopyZone
        '
        Me.cboCopyZone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCopyZone.FormattingEnabled = True
        Me.cboCopyZone.Items.AddRange(New Object() {"Zone 1", "Zone 2", "Zone 3", "Zone 4"})
        Me.cboCopyZone.Location = New System.Drawing.Point(116, 16)
        Me.cboCopyZone.Name = "cboCopyZone"
        Me.cboCopyZone.Size = New System.Drawing.Size(274, 21)
        Me.cboCopyZone.TabIndex = 12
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
        'pnlImport
        '
        Me.pnlImport.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlImport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlImport.Controls.Add(Me.lblFlag)
        Me.pnlImport.Controls.Add(Me.btnBrowseImp)
        Me.pnlImport.Controls.Add(Me.Label2)
        Me.pnlImport.Controls.Add(Me.txtFileExcel)
        Me.pnlImport.Controls.Add(Me.lblModeEdit)
        Me.pnlImport.Controls.Add(Me.btnOKImp)
        Me.pnlImport.Controls.Add(Me.btnCancelImp)
        Me.pnlImport.Location = New System.Drawing.Point(178, 413)
        Me.pnlImport.Name = "pnlImport"
        Me.pnlImport.Size = New System.Drawing.Size(475, 120)
        Me.pnlImport.TabIndex = 18
        Me.pnlImport.Visible = False
        '
        'lblFlag
        '
        Me.lblFlag.AutoSize = True
        Me.lblFlag.Location = New System.Drawing.Point(7, 102)
        Me.lblFlag.Name = "lblFlag"
        Me.lblFlag.Size = New System.Drawing.Size(126, 13)
        Me.lblFlag.TabIndex = 6
        Me.lblFlag.Text = "Flag 1 = Item, 0 = Branch"
        Me.lblFlag.Visible = False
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
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "File Location"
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
        Me.btnOKImp.Image = CType(resources.GetObject("btnOKImp.Image"), System.Drawing.Image)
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
        Me.btnCancelImp.Image = CType(resources.GetObject("btnCancelImp.Image"), System.Drawing.Image)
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
        'frmMas_Zone
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1029, 654)
        Me.Controls.Add(Me.pnlImport)
        Me.Controls.Add(Me.pnlCopy)
        Me.Controls.Add(Me.pnlData)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.dg1)
        Me.Name = "frmMas_Zone"
        Me.Text = "Master Zone"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlBtn.ResumeLayout(False)
        Me.pnlSave.ResumeLayout(False)
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlData.ResumeLayout(False)
        Me.pnlData.PerformLayout()
        Me.pnlData2.ResumeLayout(False)
        Me.pnlData2.PerformLayout()
        Me.tabC.ResumeLayout(False)
        Me.tabPItem.ResumeLayout(False)
        Me.tabPItem.PerformLayout()
        Me.pnlCmdUnit.ResumeLayout(False)
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPBranch.ResumeLayout(False)
        Me.tabPBranch.PerformLayout()
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCopy.ResumeLayout(False)
        Me.pnlCopy.PerformLayout()
        Me.pnlImport.ResumeLayout(False)
        Me.pnlImport.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class

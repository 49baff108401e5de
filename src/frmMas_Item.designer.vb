Partial Class frmMas_Item
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.chkActiveOnly = New System.Windows.Forms.CheckBox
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
        Me.dg1_StsActive = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.dg1_Id = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_Desc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pnlData = New System.Windows.Forms.Panel
        Me.tabC = New System.Windows.Forms.TabControl
        Me.TabPItem = New System.Windows.Forms.TabPage
        Me.pnlData2 = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtPoint = New System.Windows.Forms.TextBox
        Me.txtStructName = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.txtQtyMultiplyOrder = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboUOM = New System.Windows.Forms.ComboBox
        Me.lblUpdate = New System.Windows.Forms.Label
        Me.lblEntry = New System.Windows.Forms.Label
        Me.grpStatus = New System.Windows.Forms.GroupBox
        Me.chkSO = New System.Windows.Forms.CheckBox
        Me.chkPO = New System.Windows.Forms.CheckBox
        Me.chkPPN = New System.Windows.Forms.CheckBox
        Me.chkOpenPrice = New System.Windows.Forms.CheckBox
        Me.chkKonversi = New System.Windows.Forms.CheckBox
        Me.chkBOM = New System.Windows.Forms.CheckBox
        Me.chkStsActive = New System.Windows.Forms.CheckBox
        Me.rboService = New System.Windows.Forms.RadioButton
        Me.rboNonStock = New System.Windows.Forms.RadioButton
        Me.rboStock = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.pnlType = New System.Windows.Forms.Panel
        Me.rboJoinBisnis = New System.Windows.Forms.RadioButton
        Me.rboBrgSndr = New System.Windows.Forms.RadioButton
        Me.rboKonsinyasi = New System.Windows.Forms.RadioButton
        Me.lblBaseUOM = New System.Windows.Forms.Label
        Me.cboBaseUOM = New System.Windows.Forms.ComboBox
        Me.txtBarcode3 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtBarcode2 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtBarcode1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblCat = New System.Windows.Forms.Label
        Me.cboCategory = New System.Windows.Forms.ComboBox
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.txtID = New System.Windows.Forms.TextBox
        Me.lblID = New System.Windows.Forms.Label
        Me.tabPUnit = New System.Windows.Forms.TabPage
        Me.txtIDUnit = New System.Windows.Forms.TextBox
        Me.pnlCmdUnit = New System.Windows.Forms.Panel
        Me.btnDelUnit = New System.Windows.Forms.Button
        Me.btnAddUnit = New System.Windows.Forms.Button
        Me.btnEditUnit = New System.Windows.Forms.Button
        Me.dg2 = New System.Windows.Forms.DataGridView
        Me.dg2_No = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_Factor = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_Length = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_Width = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_Height = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_Sizeunit = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_Netto = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_Bruto = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_WeightUnit = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TabPZone = New System.Windows.Forms.TabPage
        Me.dgZone = New System.Windows.Forms.DataGridView
        Me.TabPRegion = New System.Windows.Forms.TabPage
        Me.dgRegion = New System.Windows.Forms.DataGridView
        Me.tabPBranch = New System.Windows.Forms.TabPage
        Me.dg3 = New System.Windows.Forms.DataGridView
        Me.dg3_No = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg3_BranchID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg3_BranchName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tabPSupp = New System.Windows.Forms.TabPage
        Me.dg4 = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg4_SuppID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg4_SuppName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg4_Price = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg4_StartDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg4_EndDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg4_DiscRate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblMode = New System.Windows.Forms.Label
        Me.dgZone_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.dgZone_ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgZone_Name = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgZone_Price = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgRegion_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.dgRegion_ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgRegion_Name = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pnlHeader.SuspendLayout()
        Me.pnlBtn.SuspendLayout()
        Me.pnlSave.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlData.SuspendLayout()
        Me.tabC.SuspendLayout()
        Me.TabPItem.SuspendLayout()
        Me.pnlData2.SuspendLayout()
        Me.grpStatus.SuspendLayout()
        Me.pnlType.SuspendLayout()
        Me.tabPUnit.SuspendLayout()
        Me.pnlCmdUnit.SuspendLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPZone.SuspendLayout()
        CType(Me.dgZone, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPRegion.SuspendLayout()
        CType(Me.dgRegion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPBranch.SuspendLayout()
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPSupp.SuspendLayout()
        CType(Me.dg4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHeader.Controls.Add(Me.chkActiveOnly)
        Me.pnlHeader.Controls.Add(Me.btnSearch)
        Me.pnlHeader.Controls.Add(Me.pnlBtn)
        Me.pnlHeader.Controls.Add(Me.txtSearch)
        Me.pnlHeader.Controls.Add(Me.pnlSave)
        Me.pnlHeader.Controls.Add(Me.Label5)
        Me.pnlHeader.Controls.Add(Me.lblTitle)
        Me.pnlHeader.Location = New System.Drawing.Point(3, 3)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(992, 76)
        Me.pnlHeader.TabIndex = 0
        '
        'chkActiveOnly
        '
        Me.chkActiveOnly.AutoSize = True
        Me.chkActiveOnly.Checked = True
        Me.chkActiveOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkActiveOnly.Location = New System.Drawing.Point(403, 49)
        Me.chkActiveOnly.Name = "chkActiveOnly"
        Me.chkActiveOnly.Size = New System.Drawing.Size(105, 17)
        Me.chkActiveOnly.TabIndex = 6
        Me.chkActiveOnly.Text = "Active items only"
        Me.chkActiveOnly.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        Me.btnSearch.Image = My.Resources.Resources.search_13
        Me.btnSearch.Location = New System.Drawing.Point(348, 44)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(28, 26)
        Me.btnSearch.TabIndex = 4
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
        Me.pnlBtn.Location = New System.Drawing.Point(613, 3)
        Me.pnlBtn.Name = "pnlBtn"
        Me.pnlBtn.Size = New System.Drawing.Size(376, 44)
        Me.pnlBtn.TabIndex = 1
        '
        'btnAdd
        '
        Me.btnAdd.Image = My.Resources.Resources.plus_26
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
        Me.btnEdit.Image = My.Resources.Resources.edit_26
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
        Me.btnDelete.Image = My.Resources.Resources.minus_26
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
        Me.btnExit.Image = My.Resources.Resources.delete_26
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
        Me.txtSearch.TabIndex = 3
        '
        'pnlSave
        '
        Me.pnlSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSave.Controls.Add(Me.btnSave)
        Me.pnlSave.Controls.Add(Me.btnCancel)
        Me.pnlSave.Location = New System.Drawing.Point(803, 47)
        Me.pnlSave.Name = "pnlSave"
        Me.pnlSave.Size = New System.Drawing.Size(186, 43)
        Me.pnlSave.TabIndex = 5
        Me.pnlSave.Visible = False
        '
        'btnSave
        '
        Me.btnSave.Image = My.Resources.Resources.save_26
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
        Me.btnCancel.Image = My.Resources.Resources.undo_26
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
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Search"
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(3, 3)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(326, 36)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Master Item"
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
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_StsActive, Me.dg1_Id, Me.dg1_Desc})
        Me.dg1.EnableHeadersVisualStyles = False
        Me.dg1.Location = New System.Drawing.Point(3, 85)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(417, 597)
        Me.dg1.TabIndex = 1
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
        Me.dg1_Id.HeaderText = "Item ID"
        Me.dg1_Id.Name = "dg1_Id"
        Me.dg1_Id.ReadOnly = True
        '
        'dg1_Desc
        '
        Me.dg1_Desc.HeaderText = "Item Name"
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
        Me.pnlData.Controls.Add(Me.tabC)
        Me.pnlData.Controls.Add(Me.lblMode)
        Me.pnlData.Location = New System.Drawing.Point(426, 85)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Size = New System.Drawing.Size(663, 597)
        Me.pnlData.TabIndex = 2
        '
        'tabC
        '
        Me.tabC.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabC.Controls.Add(Me.TabPItem)
        Me.tabC.Controls.Add(Me.tabPUnit)
        Me.tabC.Controls.Add(Me.TabPZone)
        Me.tabC.Controls.Add(Me.TabPRegion)
        Me.tabC.Controls.Add(Me.tabPBranch)
        Me.tabC.Controls.Add(Me.tabPSupp)
        Me.tabC.Location = New System.Drawing.Point(0, 32)
        Me.tabC.Name = "tabC"
        Me.tabC.SelectedIndex = 0
        Me.tabC.Size = New System.Drawing.Size(568, 564)
        Me.tabC.TabIndex = 25
        '
        'TabPItem
        '
        Me.TabPItem.Controls.Add(Me.pnlData2)
        Me.TabPItem.Location = New System.Drawing.Point(4, 22)
        Me.TabPItem.Name = "TabPItem"
        Me.TabPItem.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPItem.Size = New System.Drawing.Size(560, 538)
        Me.TabPItem.TabIndex = 3
        Me.TabPItem.Text = "Item"
        Me.TabPItem.UseVisualStyleBackColor = True
        '
        'pnlData2
        '
        Me.pnlData2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlData2.AutoScroll = True
        Me.pnlData2.Controls.Add(Me.Label6)
        Me.pnlData2.Controls.Add(Me.txtPoint)
        Me.pnlData2.Controls.Add(Me.txtStructName)
        Me.pnlData2.Controls.Add(Me.Label3)
        Me.pnlData2.Controls.Add(Me.Label36)
        Me.pnlData2.Controls.Add(Me.txtQtyMultiplyOrder)
        Me.pnlData2.Controls.Add(Me.Label1)
        Me.pnlData2.Controls.Add(Me.cboUOM)
        Me.pnlData2.Controls.Add(Me.lblUpdate)
        Me.pnlData2.Controls.Add(Me.lblEntry)
        Me.pnlData2.Controls.Add(Me.grpStatus)
        Me.pnlData2.Controls.Add(Me.Label4)
        Me.pnlData2.Controls.Add(Me.pnlType)
        Me.pnlData2.Controls.Add(Me.lblBaseUOM)
        Me.pnlData2.Controls.Add(Me.cboBaseUOM)
        Me.pnlData2.Controls.Add(Me.txtBarcode3)
        Me.pnlData2.Controls.Add(Me.Label12)
        Me.pnlData2.Controls.Add(Me.txtBarcode2)
        Me.pnlData2.Controls.Add(Me.Label11)
        Me.pnlData2.Controls.Add(Me.txtBarcode1)
        Me.pnlData2.Controls.Add(Me.Label2)
        Me.pnlData2.Controls.Add(Me.lblCat)
        Me.pnlData2.Controls.Add(Me.cboCategory)
        Me.pnlData2.Controls.Add(Me.txtName)
        Me.pnlData2.Controls.Add(Me.lblName)
        Me.pnlData2.Controls.Add(Me.txtID)
        Me.pnlData2.Controls.Add(Me.lblID)
        Me.pnlData2.Location = New System.Drawing.Point(0, 0)
        Me.pnlData2.Name = "pnlData2"
        Me.pnlData2.Size = New System.Drawing.Size(560, 538)
        Me.pnlData2.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(425, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Point"
        '
        'txtPoint
        '
        Me.txtPoint.Location = New System.Drawing.Point(465, 61)
        Me.txtPoint.MaxLength = 5
        Me.txtPoint.Name = "txtPoint"
        Me.txtPoint.Size = New System.Drawing.Size(72, 20)
        Me.txtPoint.TabIndex = 7
        Me.txtPoint.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtStructName
        '
        Me.txtStructName.BackColor = System.Drawing.Color.White
        Me.txtStructName.Location = New System.Drawing.Point(131, 61)
        Me.txtStructName.MaxLength = 30
        Me.txtStructName.Name = "txtStructName"
        Me.txtStructName.Size = New System.Drawing.Size(276, 20)
        Me.txtStructName.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Item Struct Name"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(10, 253)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(90, 13)
        Me.Label36.TabIndex = 21
        Me.Label36.Text = "Multiply Order Qty"
        '
        'txtQtyMultiplyOrder
        '
        Me.txtQtyMultiplyOrder.Location = New System.Drawing.Point(131, 250)
        Me.txtQtyMultiplyOrder.MaxLength = 20
        Me.txtQtyMultiplyOrder.Name = "txtQtyMultiplyOrder"
        Me.txtQtyMultiplyOrder.Size = New System.Drawing.Size(139, 20)
        Me.txtQtyMultiplyOrder.TabIndex = 22
        Me.txtQtyMultiplyOrder.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(278, 253)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Order UOM"
        '
        'cboUOM
        '
        Me.cboUOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUOM.FormattingEnabled = True
        Me.cboUOM.Items.AddRange(New Object() {"Unit 1", "Unit 2", "Unit 3", "Unit 4"})
        Me.cboUOM.Location = New System.Drawing.Point(369, 250)
        Me.cboUOM.Name = "cboUOM"
        Me.cboUOM.Size = New System.Drawing.Size(139, 21)
        Me.cboUOM.TabIndex = 24
        '
        'lblUpdate
        '
        Me.lblUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblUpdate.AutoSize = True
        Me.lblUpdate.Location = New System.Drawing.Point(3, 522)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(57, 13)
        Me.lblUpdate.TabIndex = 27
        Me.lblUpdate.Text = "Update By"
        '
        'lblEntry
        '
        Me.lblEntry.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEntry.AutoSize = True
        Me.lblEntry.Location = New System.Drawing.Point(3, 503)
        Me.lblEntry.Name = "lblEntry"
        Me.lblEntry.Size = New System.Drawing.Size(46, 13)
        Me.lblEntry.TabIndex = 26
        Me.lblEntry.Text = "Entry By"
        '
        'grpStatus
        '
        Me.grpStatus.Controls.Add(Me.chkSO)
        Me.grpStatus.Controls.Add(Me.chkPO)
        Me.grpStatus.Controls.Add(Me.chkPPN)
        Me.grpStatus.Controls.Add(Me.chkOpenPrice)
        Me.grpStatus.Controls.Add(Me.chkKonversi)
        Me.grpStatus.Controls.Add(Me.chkBOM)
        Me.grpStatus.Controls.Add(Me.chkStsActive)
        Me.grpStatus.Controls.Add(Me.rboService)
        Me.grpStatus.Controls.Add(Me.rboNonStock)
        Me.grpStatus.Controls.Add(Me.rboStock)
        Me.grpStatus.Location = New System.Drawing.Point(281, 145)
        Me.grpStatus.Name = "grpStatus"
        Me.grpStatus.Size = New System.Drawing.Size(256, 99)
        Me.grpStatus.TabIndex = 20
        Me.grpStatus.TabStop = False
        Me.grpStatus.Text = "Status"
        '
        'chkSO
        '
        Me.chkSO.AutoSize = True
        Me.chkSO.Location = New System.Drawing.Point(158, 76)
        Me.chkSO.Name = "chkSO"
        Me.chkSO.Size = New System.Drawing.Size(52, 17)
        Me.chkSO.TabIndex = 9
        Me.chkSO.Text = "Sales"
        Me.chkSO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSO.UseVisualStyleBackColor = True
        '
        'chkPO
        '
        Me.chkPO.AutoSize = True
        Me.chkPO.Location = New System.Drawing.Point(158, 55)
        Me.chkPO.Name = "chkPO"
        Me.chkPO.Size = New System.Drawing.Size(71, 17)
        Me.chkPO.TabIndex = 8
        Me.chkPO.Text = "Purchase"
        Me.chkPO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPO.UseVisualStyleBackColor = True
        '
        'chkPPN
        '
        Me.chkPPN.AutoSize = True
        Me.chkPPN.Location = New System.Drawing.Point(16, 77)
        Me.chkPPN.Name = "chkPPN"
        Me.chkPPN.Size = New System.Drawing.Size(48, 17)
        Me.chkPPN.TabIndex = 6
        Me.chkPPN.Text = "PPN"
        Me.chkPPN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPPN.UseVisualStyleBackColor = True
        '
        'chkOpenPrice
        '
        Me.chkOpenPrice.AutoSize = True
        Me.chkOpenPrice.Location = New System.Drawing.Point(76, 76)
        Me.chkOpenPrice.Name = "chkOpenPrice"
        Me.chkOpenPrice.Size = New System.Drawing.Size(79, 17)
        Me.chkOpenPrice.TabIndex = 4
        Me.chkOpenPrice.Text = "Open Price"
        Me.chkOpenPrice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkOpenPrice.UseVisualStyleBackColor = True
        Me.chkOpenPrice.Visible = False
        '
        'chkKonversi
        '
        Me.chkKonversi.AutoSize = True
        Me.chkKonversi.Location = New System.Drawing.Point(158, 32)
        Me.chkKonversi.Name = "chkKonversi"
        Me.chkKonversi.Size = New System.Drawing.Size(67, 17)
        Me.chkKonversi.TabIndex = 5
        Me.chkKonversi.Text = "Konversi"
        Me.chkKonversi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkKonversi.UseVisualStyleBackColor = True
        Me.chkKonversi.Visible = False
        '
        'chkBOM
        '
        Me.chkBOM.AutoSize = True
        Me.chkBOM.Location = New System.Drawing.Point(76, 55)
        Me.chkBOM.Name = "chkBOM"
        Me.chkBOM.Size = New System.Drawing.Size(74, 17)
        Me.chkBOM.TabIndex = 7
        Me.chkBOM.Text = "Bill Of Mat"
        Me.chkBOM.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkBOM.UseVisualStyleBackColor = True
        '
        'chkStsActive
        '
        Me.chkStsActive.AutoSize = True
        Me.chkStsActive.Location = New System.Drawing.Point(16, 54)
        Me.chkStsActive.Name = "chkStsActive"
        Me.chkStsActive.Size = New System.Drawing.Size(56, 17)
        Me.chkStsActive.TabIndex = 3
        Me.chkStsActive.Text = "Active"
        Me.chkStsActive.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkStsActive.UseVisualStyleBackColor = True
        '
        'rboService
        '
        Me.rboService.AutoSize = True
        Me.rboService.Location = New System.Drawing.Point(158, 19)
        Me.rboService.Name = "rboService"
        Me.rboService.Size = New System.Drawing.Size(61, 17)
        Me.rboService.TabIndex = 2
        Me.rboService.TabStop = True
        Me.rboService.Text = "Service"
        Me.rboService.UseVisualStyleBackColor = True
        '
        'rboNonStock
        '
        Me.rboNonStock.AutoSize = True
        Me.rboNonStock.Location = New System.Drawing.Point(76, 19)
        Me.rboNonStock.Name = "rboNonStock"
        Me.rboNonStock.Size = New System.Drawing.Size(76, 17)
        Me.rboNonStock.TabIndex = 1
        Me.rboNonStock.TabStop = True
        Me.rboNonStock.Text = "Non Stock"
        Me.rboNonStock.UseVisualStyleBackColor = True
        '
        'rboStock
        '
        Me.rboStock.AutoSize = True
        Me.rboStock.Location = New System.Drawing.Point(16, 19)
        Me.rboStock.Name = "rboStock"
        Me.rboStock.Size = New System.Drawing.Size(53, 17)
        Me.rboStock.TabIndex = 0
        Me.rboStock.TabStop = True
        Me.rboStock.Text = "Stock"
        Me.rboStock.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 121)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Item Type"
        '
        'pnlType
        '
        Me.pnlType.Controls.Add(Me.rboJoinBisnis)
        Me.pnlType.Controls.Add(Me.rboBrgSndr)
        Me.pnlType.Controls.Add(Me.rboKonsinyasi)
        Me.pnlType.Location = New System.Drawing.Point(131, 116)
        Me.pnlType.Name = "pnlType"
        Me.pnlType.Size = New System.Drawing.Size(322, 23)
        Me.pnlType.TabIndex = 11
        '
        'rboJoinBisnis
        '
        Me.rboJoinBisnis.AutoSize = True
        Me.rboJoinBisnis.Location = New System.Drawing.Point(181, 3)
        Me.rboJoinBisnis.Name = "rboJoinBisnis"
        Me.rboJoinBisnis.Size = New System.Drawing.Size(74, 17)
        Me.rboJoinBisnis.TabIndex = 2
        Me.rboJoinBisnis.TabStop = True
        Me.rboJoinBisnis.Text = "Join Bisnis"
        Me.rboJoinBisnis.UseVisualStyleBackColor = True
        '
        'rboBrgSndr
        '
        Me.rboBrgSndr.AutoSize = True
        Me.rboBrgSndr.Location = New System.Drawing.Point(81, 3)
        Me.rboBrgSndr.Name = "rboBrgSndr"
        Me.rboBrgSndr.Size = New System.Drawing.Size(94, 17)
        Me.rboBrgSndr.TabIndex = 1
        Me.rboBrgSndr.TabStop = True
        Me.rboBrgSndr.Text = "Barang Sendiri"
        Me.rboBrgSndr.UseVisualStyleBackColor = True
        '
        'rboKonsinyasi
        '
        Me.rboKonsinyasi.AutoSize = True
        Me.rboKonsinyasi.Location = New System.Drawing.Point(0, 3)
        Me.rboKonsinyasi.Name = "rboKonsinyasi"
        Me.rboKonsinyasi.Size = New System.Drawing.Size(75, 17)
        Me.rboKonsinyasi.TabIndex = 0
        Me.rboKonsinyasi.TabStop = True
        Me.rboKonsinyasi.Text = "Konsinyasi"
        Me.rboKonsinyasi.UseVisualStyleBackColor = True
        '
        'lblBaseUOM
        '
        Me.lblBaseUOM.AutoSize = True
        Me.lblBaseUOM.Location = New System.Drawing.Point(10, 226)
        Me.lblBaseUOM.Name = "lblBaseUOM"
        Me.lblBaseUOM.Size = New System.Drawing.Size(59, 13)
        Me.lblBaseUOM.TabIndex = 18
        Me.lblBaseUOM.Text = "Base UOM"
        '
        'cboBaseUOM
        '
        Me.cboBaseUOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBaseUOM.FormattingEnabled = True
        Me.cboBaseUOM.Items.AddRange(New Object() {"Unit 1", "Unit 2", "Unit 3", "Unit 4"})
        Me.cboBaseUOM.Location = New System.Drawing.Point(131, 223)
        Me.cboBaseUOM.Name = "cboBaseUOM"
        Me.cboBaseUOM.Size = New System.Drawing.Size(139, 21)
        Me.cboBaseUOM.TabIndex = 19
        '
        'txtBarcode3
        '
        Me.txtBarcode3.BackColor = System.Drawing.Color.White
        Me.txtBarcode3.Location = New System.Drawing.Point(131, 197)
        Me.txtBarcode3.MaxLength = 50
        Me.txtBarcode3.Name = "txtBarcode3"
        Me.txtBarcode3.Size = New System.Drawing.Size(139, 20)
        Me.txtBarcode3.TabIndex = 17
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 200)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 13)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Barcode 3"
        '
        'txtBarcode2
        '
        Me.txtBarcode2.BackColor = System.Drawing.Color.White
        Me.txtBarcode2.Location = New System.Drawing.Point(131, 171)
        Me.txtBarcode2.MaxLength = 50
        Me.txtBarcode2.Name = "txtBarcode2"
        Me.txtBarcode2.Size = New System.Drawing.Size(139, 20)
        Me.txtBarcode2.TabIndex = 15
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(10, 174)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 13)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "Barcode 2"
        '
        'txtBarcode1
        '
        Me.txtBarcode1.BackColor = System.Drawing.Color.White
        Me.txtBarcode1.Location = New System.Drawing.Point(131, 145)
        Me.txtBarcode1.MaxLength = 50
        Me.txtBarcode1.Name = "txtBarcode1"
        Me.txtBarcode1.Size = New System.Drawing.Size(139, 20)
        Me.txtBarcode1.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 148)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Barcode 1"
        '
        'lblCat
        '
        Me.lblCat.AutoSize = True
        Me.lblCat.Location = New System.Drawing.Point(10, 90)
        Me.lblCat.Name = "lblCat"
        Me.lblCat.Size = New System.Drawing.Size(72, 13)
        Me.lblCat.TabIndex = 8
        Me.lblCat.Text = "Item Category"
        '
        'cboCategory
        '
        Me.cboCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCategory.FormattingEnabled = True
        Me.cboCategory.Items.AddRange(New Object() {"Category 1", "Category 2", "Category 3", "Category 4"})
        Me.cboCategory.Location = New System.Drawing.Point(131, 87)
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.Size = New System.Drawing.Size(406, 21)
        Me.cboCategory.TabIndex = 9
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
        Me.lblName.Size = New System.Drawing.Size(58, 13)
        Me.lblName.TabIndex = 2
        Me.lblName.Text = "Item Name"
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
        Me.lblID.Size = New System.Drawing.Size(41, 13)
        Me.lblID.TabIndex = 0
        Me.lblID.Text = "Item ID"
        '
        'tabPUnit
        '
        Me.tabPUnit.Controls.Add(Me.txtIDUnit)
        Me.tabPUnit.Controls.Add(Me.pnlCmdUnit)
        Me.tabPUnit.Controls.Add(Me.dg2)
        Me.tabPUnit.Location = New System.Drawing.Point(4, 22)
        Me.tabPUnit.Name = "tabPUnit"
        Me.tabPUnit.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPUnit.Size = New System.Drawing.Size(560, 538)
        Me.tabPUnit.TabIndex = 0
        Me.tabPUnit.Text = "UOM"
        Me.tabPUnit.UseVisualStyleBackColor = True
        '
        'txtIDUnit
        '
        Me.txtIDUnit.BackColor = System.Drawing.Color.White
        Me.txtIDUnit.Location = New System.Drawing.Point(51, 39)
        Me.txtIDUnit.MaxLength = 20
        Me.txtIDUnit.Name = "txtIDUnit"
        Me.txtIDUnit.Size = New System.Drawing.Size(63, 20)
        Me.txtIDUnit.TabIndex = 1
        Me.txtIDUnit.Visible = False
        '
        'pnlCmdUnit
        '
        Me.pnlCmdUnit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlCmdUnit.Controls.Add(Me.btnDelUnit)
        Me.pnlCmdUnit.Controls.Add(Me.btnAddUnit)
        Me.pnlCmdUnit.Controls.Add(Me.btnEditUnit)
        Me.pnlCmdUnit.Location = New System.Drawing.Point(3, 509)
        Me.pnlCmdUnit.Name = "pnlCmdUnit"
        Me.pnlCmdUnit.Size = New System.Drawing.Size(200, 24)
        Me.pnlCmdUnit.TabIndex = 118
        '
        'btnDelUnit
        '
        Me.btnDelUnit.Location = New System.Drawing.Point(111, 0)
        Me.btnDelUnit.Name = "btnDelUnit"
        Me.btnDelUnit.Size = New System.Drawing.Size(56, 23)
        Me.btnDelUnit.TabIndex = 2
        Me.btnDelUnit.Text = "&Delete"
        Me.btnDelUnit.UseVisualStyleBackColor = True
        '
        'btnAddUnit
        '
        Me.btnAddUnit.Location = New System.Drawing.Point(-1, 0)
        Me.btnAddUnit.Name = "btnAddUnit"
        Me.btnAddUnit.Size = New System.Drawing.Size(56, 23)
        Me.btnAddUnit.TabIndex = 0
        Me.btnAddUnit.Text = "&Add"
        Me.btnAddUnit.UseVisualStyleBackColor = True
        '
        'btnEditUnit
        '
        Me.btnEditUnit.Location = New System.Drawing.Point(55, 0)
        Me.btnEditUnit.Name = "btnEditUnit"
        Me.btnEditUnit.Size = New System.Drawing.Size(56, 23)
        Me.btnEditUnit.TabIndex = 1
        Me.btnEditUnit.Text = "&Edit"
        Me.btnEditUnit.UseVisualStyleBackColor = True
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
        Me.dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg2_No, Me.dg2_UOM, Me.dg2_Factor, Me.dg2_Length, Me.dg2_Width, Me.dg2_Height, Me.dg2_Sizeunit, Me.dg2_Netto, Me.dg2_Bruto, Me.dg2_WeightUnit})
        Me.dg2.EnableHeadersVisualStyles = False
        Me.dg2.Location = New System.Drawing.Point(3, 6)
        Me.dg2.MultiSelect = False
        Me.dg2.Name = "dg2"
        Me.dg2.ReadOnly = True
        Me.dg2.RowHeadersVisible = False
        Me.dg2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg2.Size = New System.Drawing.Size(551, 499)
        Me.dg2.TabIndex = 0
        '
        'dg2_No
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg2_No.DefaultCellStyle = DataGridViewCellStyle5
        Me.dg2_No.HeaderText = "No"
        Me.dg2_No.Name = "dg2_No"
        Me.dg2_No.ReadOnly = True
        Me.dg2_No.Width = 40
        '
        'dg2_UOM
        '
        Me.dg2_UOM.HeaderText = "UOM"
        Me.dg2_UOM.Name = "dg2_UOM"
        Me.dg2_UOM.ReadOnly = True
        '
        'dg2_Factor
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_Factor.DefaultCellStyle = DataGridViewCellStyle6
        Me.dg2_Factor.HeaderText = "Factor"
        Me.dg2_Factor.Name = "dg2_Factor"
        Me.dg2_Factor.ReadOnly = True
        '
        'dg2_Length
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_Length.DefaultCellStyle = DataGridViewCellStyle7
        Me.dg2_Length.HeaderText = "Length"
        Me.dg2_Length.Name = "dg2_Length"
        Me.dg2_Length.ReadOnly = True
        Me.dg2_Length.Visible = False
        '
        'dg2_Width
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_Width.DefaultCellStyle = DataGridViewCellStyle8
        Me.dg2_Width.HeaderText = "Width"
        Me.dg2_Width.Name = "dg2_Width"
        Me.dg2_Width.ReadOnly = True
        Me.dg2_Width.Visible = False
        '
        'dg2_Height
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_Height.DefaultCellStyle = DataGridViewCellStyle9
        Me.dg2_Height.HeaderText = "Height"
        Me.dg2_Height.Name = "dg2_Height"
        Me.dg2_Height.ReadOnly = True
        Me.dg2_Height.Visible = False
        '
        'dg2_Sizeunit
        '
        Me.dg2_Sizeunit.HeaderText = "Size Unit"
        Me.dg2_Sizeunit.Name = "dg2_Sizeunit"
        Me.dg2_Sizeunit.ReadOnly = True
        Me.dg2_Sizeunit.Visible = False
        '
        'dg2_Netto
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_Netto.DefaultCellStyle = DataGridViewCellStyle10
        Me.dg2_Netto.HeaderText = "Netto"
        Me.dg2_Netto.Name = "dg2_Netto"
        Me.dg2_Netto.ReadOnly = True
        Me.dg2_Netto.Visible = False
        '
        'dg2_Bruto
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_Bruto.DefaultCellStyle = DataGridViewCellStyle11
        Me.dg2_Bruto.HeaderText = "Bruto"
        Me.dg2_Bruto.Name = "dg2_Bruto"
        Me.dg2_Bruto.ReadOnly = True
        Me.dg2_Bruto.Visible = False
        '
        'dg2_WeightUnit
        '
        Me.dg2_WeightUnit.HeaderText = "Weight Unit"
        Me.dg2_WeightUnit.Name = "dg2_WeightUnit"
        Me.dg2_WeightUnit.ReadOnly = True
        Me.dg2_WeightUnit.Visible = False
        '
        'TabPZone
        '
        Me.TabPZone.Controls.Add(Me.dgZone)
        Me.TabPZone.Location = New System.Drawing.Point(4, 22)
        Me.TabPZone.Name = "TabPZone"
        Me.TabPZone.Size = New System.Drawing.Size(560, 538)
        Me.TabPZone.TabIndex = 5
        Me.TabPZone.Text = "Zone"
        Me.TabPZone.UseVisualStyleBackColor = True
        '
        'dgZone
        '
        Me.dgZone.AllowUserToAddRows = False
        Me.dgZone.AllowUserToDeleteRows = False
        Me.dgZone.AllowUserToResizeRows = False
        Me.dgZone.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgZone.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgZone.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgZone.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgZone.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgZone_Check, Me.dgZone_ID, Me.dgZone_Name, Me.dgZone_Price})
        Me.dgZone.EnableHeadersVisualStyles = False
        Me.dgZone.Location = New System.Drawing.Point(3, 6)
        Me.dgZone.MultiSelect = False
        Me.dgZone.Name = "dgZone"
        Me.dgZone.RowHeadersVisible = False
        Me.dgZone.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgZone.Size = New System.Drawing.Size(551, 529)
        Me.dgZone.TabIndex = 114
        '
        'TabPRegion
        '
        Me.TabPRegion.Controls.Add(Me.dgRegion)
        Me.TabPRegion.Location = New System.Drawing.Point(4, 22)
        Me.TabPRegion.Name = "TabPRegion"
        Me.TabPRegion.Size = New System.Drawing.Size(560, 538)
        Me.TabPRegion.TabIndex = 4
        Me.TabPRegion.Text = "Region"
        Me.TabPRegion.UseVisualStyleBackColor = True
        '
        'dgRegion
        '
        Me.dgRegion.AllowUserToAddRows = False
        Me.dgRegion.AllowUserToDeleteRows = False
        Me.dgRegion.AllowUserToResizeRows = False
        Me.dgRegion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgRegion.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgRegion.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.dgRegion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgRegion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgRegion_Check, Me.dgRegion_ID, Me.dgRegion_Name})
        Me.dgRegion.EnableHeadersVisualStyles = False
        Me.dgRegion.Location = New System.Drawing.Point(3, 6)
        Me.dgRegion.MultiSelect = False
        Me.dgRegion.Name = "dgRegion"
        Me.dgRegion.RowHeadersVisible = False
        Me.dgRegion.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgRegion.Size = New System.Drawing.Size(551, 529)
        Me.dgRegion.TabIndex = 114
        '
        'tabPBranch
        '
        Me.tabPBranch.Controls.Add(Me.dg3)
        Me.tabPBranch.Location = New System.Drawing.Point(4, 22)
        Me.tabPBranch.Name = "tabPBranch"
        Me.tabPBranch.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPBranch.Size = New System.Drawing.Size(560, 538)
        Me.tabPBranch.TabIndex = 1
        Me.tabPBranch.Text = "Branch"
        Me.tabPBranch.UseVisualStyleBackColor = True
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
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.dg3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg3_No, Me.dg3_BranchID, Me.dg3_BranchName})
        Me.dg3.EnableHeadersVisualStyles = False
        Me.dg3.Location = New System.Drawing.Point(3, 6)
        Me.dg3.MultiSelect = False
        Me.dg3.Name = "dg3"
        Me.dg3.ReadOnly = True
        Me.dg3.RowHeadersVisible = False
        Me.dg3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg3.Size = New System.Drawing.Size(551, 529)
        Me.dg3.TabIndex = 113
        '
        'dg3_No
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg3_No.DefaultCellStyle = DataGridViewCellStyle19
        Me.dg3_No.HeaderText = "No"
        Me.dg3_No.Name = "dg3_No"
        Me.dg3_No.ReadOnly = True
        Me.dg3_No.Width = 40
        '
        'dg3_BranchID
        '
        Me.dg3_BranchID.HeaderText = "Branch ID"
        Me.dg3_BranchID.Name = "dg3_BranchID"
        Me.dg3_BranchID.ReadOnly = True
        Me.dg3_BranchID.Width = 90
        '
        'dg3_BranchName
        '
        Me.dg3_BranchName.HeaderText = "Branch Name"
        Me.dg3_BranchName.Name = "dg3_BranchName"
        Me.dg3_BranchName.ReadOnly = True
        Me.dg3_BranchName.Width = 400
        '
        'tabPSupp
        '
        Me.tabPSupp.Controls.Add(Me.dg4)
        Me.tabPSupp.Location = New System.Drawing.Point(4, 22)
        Me.tabPSupp.Name = "tabPSupp"
        Me.tabPSupp.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPSupp.Size = New System.Drawing.Size(560, 538)
        Me.tabPSupp.TabIndex = 2
        Me.tabPSupp.Text = "Supplier"
        Me.tabPSupp.UseVisualStyleBackColor = True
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
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg4.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.dg4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.dg4_SuppID, Me.dg4_SuppName, Me.dg4_Price, Me.dg4_StartDate, Me.dg4_EndDate, Me.dg4_DiscRate})
        Me.dg4.EnableHeadersVisualStyles = False
        Me.dg4.Location = New System.Drawing.Point(3, 6)
        Me.dg4.MultiSelect = False
        Me.dg4.Name = "dg4"
        Me.dg4.ReadOnly = True
        Me.dg4.RowHeadersVisible = False
        Me.dg4.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg4.Size = New System.Drawing.Size(551, 529)
        Me.dg4.TabIndex = 114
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
        'dg4_SuppID
        '
        Me.dg4_SuppID.HeaderText = "Supplier ID"
        Me.dg4_SuppID.Name = "dg4_SuppID"
        Me.dg4_SuppID.ReadOnly = True
        Me.dg4_SuppID.Width = 90
        '
        'dg4_SuppName
        '
        Me.dg4_SuppName.HeaderText = "Supplier Name"
        Me.dg4_SuppName.Name = "dg4_SuppName"
        Me.dg4_SuppName.ReadOnly = True
        Me.dg4_SuppName.Width = 300
        '
        'dg4_Price
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg4_Price.DefaultCellStyle = DataGridViewCellStyle16
        Me.dg4_Price.HeaderText = "Price"
        Me.dg4_Price.Name = "dg4_Price"
        Me.dg4_Price.ReadOnly = True
        Me.dg4_Price.Width = 90
        '
        'dg4_StartDate
        '
        Me.dg4_StartDate.HeaderText = "Start Date"
        Me.dg4_StartDate.Name = "dg4_StartDate"
        Me.dg4_StartDate.ReadOnly = True
        '
        'dg4_EndDate
        '
        Me.dg4_EndDate.HeaderText = "End Date"
        Me.dg4_EndDate.Name = "dg4_EndDate"
        Me.dg4_EndDate.ReadOnly = True
        '
        'dg4_DiscRate
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg4_DiscRate.DefaultCellStyle = DataGridViewCellStyle18
        Me.dg4_DiscRate.HeaderText = "Disc Rate"
        Me.dg4_DiscRate.Name = "dg4_DiscRate"
        Me.dg4_DiscRate.ReadOnly = True
        Me.dg4_DiscRate.Width = 80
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
        'dgZone_Check
        '
        Me.dgZone_Check.HeaderText = ""
        Me.dgZone_Check.Name = "dgZone_Check"
        Me.dgZone_Check.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgZone_Check.Width = 40
        '
        'dgZone_ID
        '
        Me.dgZone_ID.HeaderText = "Zone ID"
        Me.dgZone_ID.Name = "dgZone_ID"
        Me.dgZone_ID.ReadOnly = True
        Me.dgZone_ID.Width = 120
        '
        'dgZone_Name
        '
        Me.dgZone_Name.HeaderText = "Zone Name"
        Me.dgZone_Name.Name = "dgZone_Name"
        Me.dgZone_Name.ReadOnly = True
        Me.dgZone_Name.Width = 250
        '
        'dgZone_Price
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgZone_Price.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgZone_Price.HeaderText = "Selling Price"
        Me.dgZone_Price.Name = "dgZone_Price"
        Me.dgZone_Price.ReadOnly = True
        '
        'dgRegion_Check
        '
        Me.dgRegion_Check.HeaderText = ""
        Me.dgRegion_Check.Name = "dgRegion_Check"
        Me.dgRegion_Check.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgRegion_Check.Width = 40
        '
        'dgRegion_ID
        '
        Me.dgRegion_ID.HeaderText = "Region ID"
        Me.dgRegion_ID.Name = "dgRegion_ID"
        Me.dgRegion_ID.ReadOnly = True
        Me.dgRegion_ID.Width = 90
        '
        'dgRegion_Name
        '
        Me.dgRegion_Name.HeaderText = "Region Name"
        Me.dgRegion_Name.Name = "dgRegion_Name"
        Me.dgRegion_Name.ReadOnly = True
        Me.dgRegion_Name.Width = 380
        '
        'frmMas_Item
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(999, 684)
        Me.Controls.Add(Me.pnlData)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.dg1)
        Me.Name = "frmMas_Item"
        Me.Text = "Master Item"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlBtn.ResumeLayout(False)
        Me.pnlSave.ResumeLayout(False)
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlData.ResumeLayout(False)
        Me.pnlData.PerformLayout()
        Me.tabC.ResumeLayout(False)
        Me.TabPItem.ResumeLayout(False)
        Me.pnlData2.ResumeLayout(False)
        Me.pnlData2.PerformLayout()
        Me.grpStatus.ResumeLayout(False)
        Me.grpStatus.PerformLayout()
        Me.pnlType.ResumeLayout(False)
        Me.pnlType.PerformLayout()
        Me.tabPUnit.ResumeLayout(False)
        Me.tabPUnit.PerformLayout()
        Me.pnlCmdUnit.ResumeLayout(False)
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPZone.ResumeLayout(False)
        CType(Me.dgZone, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPRegion.ResumeLayout(False)
        CType(Me.dgRegion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPBranch.ResumeLayout(False)
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPSupp.ResumeLayout(False)
        CType(Me.dg4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class

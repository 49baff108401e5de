<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMas_BranchST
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMas_BranchST))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.chkActiveOnly = New System.Windows.Forms.CheckBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.pnlBtn = New System.Windows.Forms.Panel()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.pnlSave = New System.Windows.Forms.Panel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_StsActive = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dg1_Id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Desc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlData = New System.Windows.Forms.Panel()
        Me.lblUpdate = New System.Windows.Forms.Label()
        Me.lblEntry = New System.Windows.Forms.Label()
        Me.TabCData = New System.Windows.Forms.TabControl()
        Me.TabPBranch = New System.Windows.Forms.TabPage()
        Me.cboBranchCategory = New System.Windows.Forms.ComboBox()
        Me.btnReexportMaster = New System.Windows.Forms.Button()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtOldBranchID = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblID = New System.Windows.Forms.Label()
        Me.cboSubRegion = New System.Windows.Forms.ComboBox()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.chkStsActive = New System.Windows.Forms.CheckBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPIC = New System.Windows.Forms.TextBox()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtFax2 = New System.Windows.Forms.TextBox()
        Me.txtPhone1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtFax1 = New System.Windows.Forms.TextBox()
        Me.txtPhone2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabPJdwl = New System.Windows.Forms.TabPage()
        Me.dgDel = New System.Windows.Forms.DataGridView()
        Me.dgDel_Week = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgDel_Sun = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgDel_Mon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgDel_Tue = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgDel_Wed = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgDel_Thu = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgDel_Fri = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgDel_Sat = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TabPZone = New System.Windows.Forms.TabPage()
        Me.dgZone = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPItem = New System.Windows.Forms.TabPage()
        Me.btnModify = New System.Windows.Forms.Button()
        Me.txtIDItem = New System.Windows.Forms.TextBox()
        Me.dg2 = New System.Windows.Forms.DataGridView()
        Me.dg2_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_SellingPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_COGS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.pnlEdit = New System.Windows.Forms.Panel()
        Me.chkActive = New System.Windows.Forms.CheckBox()
        Me.chkPO = New System.Windows.Forms.CheckBox()
        Me.chkSO = New System.Windows.Forms.CheckBox()
        Me.txtCOGSEdit = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtUOMEdit = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtItemNameEdit = New System.Windows.Forms.TextBox()
        Me.txtIdItemEdit = New System.Windows.Forms.TextBox()
        Me.lblUOM = New System.Windows.Forms.Label()
        Me.txtSellPriceEdit = New System.Windows.Forms.TextBox()
        Me.lblSellPrice = New System.Windows.Forms.Label()
        Me.lblModeEdit = New System.Windows.Forms.Label()
        Me.btnOKEdit = New System.Windows.Forms.Button()
        Me.btnCancelEdit = New System.Windows.Forms.Button()
        Me.chkTax = New System.Windows.Forms.CheckBox()
        Me.pnlHeader.SuspendLayout()
        Me.pnlBtn.SuspendLayout()
        Me.pnlSave.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlData.SuspendLayout()
        Me.TabCData.SuspendLayout()
        Me.TabPBranch.SuspendLayout()
        Me.TabPJdwl.SuspendLayout()
        CType(Me.dgDel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPZone.SuspendLayout()
        CType(Me.dgZone, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPItem.SuspendLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlEdit.SuspendLayout()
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
        Me.pnlHeader.Controls.Add(Me.Label1)
        Me.pnlHeader.Controls.Add(Me.lblTitle)
        Me.pnlHeader.Location = New System.Drawing.Point(3, 3)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(993, 73)
        Me.pnlHeader.TabIndex = 0
        '
        'chkActiveOnly
        '
        Me.chkActiveOnly.AutoSize = True
        Me.chkActiveOnly.Checked = True
        Me.chkActiveOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkActiveOnly.Location = New System.Drawing.Point(401, 49)
        Me.chkActiveOnly.Name = "chkActiveOnly"
        Me.chkActiveOnly.Size = New System.Drawing.Size(105, 17)
        Me.chkActiveOnly.TabIndex = 50
        Me.chkActiveOnly.Text = "Active items only"
        Me.chkActiveOnly.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        Me.btnSearch.Image = My.Resources.Resources.search_13
        Me.btnSearch.Location = New System.Drawing.Point(347, 43)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(28, 26)
        Me.btnSearch.TabIndex = 49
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
        Me.pnlBtn.Location = New System.Drawing.Point(614, 3)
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
        Me.pnlSave.Location = New System.Drawing.Point(804, 47)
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Search"
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(3, 3)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(443, 36)
        Me.lblTitle.TabIndex = 4
        Me.lblTitle.Text = "Master Branch (Store)"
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
        Me.dg1.Location = New System.Drawing.Point(3, 81)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(417, 526)
        Me.dg1.TabIndex = 1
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
        Me.dg1_Id.HeaderText = "Branch ID"
        Me.dg1_Id.Name = "dg1_Id"
        Me.dg1_Id.ReadOnly = True
        '
        'dg1_Desc
        '
        Me.dg1_Desc.HeaderText = "Branch Name"
        Me.dg1_Desc.Name = "dg1_Desc"
        Me.dg1_Desc.ReadOnly = True
        Me.dg1_Desc.Width = 200
        '
        'pnlData
        '
        Me.pnlData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlData.BackColor = System.Drawing.Color.White
        Me.pnlData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlData.Controls.Add(Me.lblUpdate)
        Me.pnlData.Controls.Add(Me.lblEntry)
        Me.pnlData.Controls.Add(Me.TabCData)
        Me.pnlData.Controls.Add(Me.lblMode)
        Me.pnlData.Controls.Add(Me.pnlEdit)
        Me.pnlData.Location = New System.Drawing.Point(426, 82)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Size = New System.Drawing.Size(570, 526)
        Me.pnlData.TabIndex = 2
        '
        'lblUpdate
        '
        Me.lblUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblUpdate.AutoSize = True
        Me.lblUpdate.Location = New System.Drawing.Point(3, 507)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(57, 13)
        Me.lblUpdate.TabIndex = 29
        Me.lblUpdate.Text = "Update By"
        '
        'lblEntry
        '
        Me.lblEntry.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEntry.AutoSize = True
        Me.lblEntry.Location = New System.Drawing.Point(3, 488)
        Me.lblEntry.Name = "lblEntry"
        Me.lblEntry.Size = New System.Drawing.Size(46, 13)
        Me.lblEntry.TabIndex = 28
        Me.lblEntry.Text = "Entry By"
        '
        'TabCData
        '
        Me.TabCData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabCData.Controls.Add(Me.TabPBranch)
        Me.TabCData.Controls.Add(Me.TabPJdwl)
        Me.TabCData.Controls.Add(Me.TabPZone)
        Me.TabCData.Controls.Add(Me.TabPItem)
        Me.TabCData.Location = New System.Drawing.Point(0, 32)
        Me.TabCData.Name = "TabCData"
        Me.TabCData.SelectedIndex = 0
        Me.TabCData.Size = New System.Drawing.Size(569, 453)
        Me.TabCData.TabIndex = 1
        '
        'TabPBranch
        '
        Me.TabPBranch.AutoScroll = True
        Me.TabPBranch.Controls.Add(Me.chkTax)
        Me.TabPBranch.Controls.Add(Me.cboBranchCategory)
        Me.TabPBranch.Controls.Add(Me.btnReexportMaster)
        Me.TabPBranch.Controls.Add(Me.Label46)
        Me.TabPBranch.Controls.Add(Me.txtOldBranchID)
        Me.TabPBranch.Controls.Add(Me.Label11)
        Me.TabPBranch.Controls.Add(Me.txtEmail)
        Me.TabPBranch.Controls.Add(Me.Label10)
        Me.TabPBranch.Controls.Add(Me.Label9)
        Me.TabPBranch.Controls.Add(Me.lblID)
        Me.TabPBranch.Controls.Add(Me.cboSubRegion)
        Me.TabPBranch.Controls.Add(Me.txtID)
        Me.TabPBranch.Controls.Add(Me.chkStsActive)
        Me.TabPBranch.Controls.Add(Me.lblName)
        Me.TabPBranch.Controls.Add(Me.txtName)
        Me.TabPBranch.Controls.Add(Me.Label2)
        Me.TabPBranch.Controls.Add(Me.txtPIC)
        Me.TabPBranch.Controls.Add(Me.txtAddress)
        Me.TabPBranch.Controls.Add(Me.Label7)
        Me.TabPBranch.Controls.Add(Me.Label3)
        Me.TabPBranch.Controls.Add(Me.txtFax2)
        Me.TabPBranch.Controls.Add(Me.txtPhone1)
        Me.TabPBranch.Controls.Add(Me.Label4)
        Me.TabPBranch.Controls.Add(Me.Label6)
        Me.TabPBranch.Controls.Add(Me.txtFax1)
        Me.TabPBranch.Controls.Add(Me.txtPhone2)
        Me.TabPBranch.Controls.Add(Me.Label5)
        Me.TabPBranch.Location = New System.Drawing.Point(4, 22)
        Me.TabPBranch.Name = "TabPBranch"
        Me.TabPBranch.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPBranch.Size = New System.Drawing.Size(561, 427)
        Me.TabPBranch.TabIndex = 0
        Me.TabPBranch.Text = "Branch Info"
        Me.TabPBranch.UseVisualStyleBackColor = True
        '
        'cboBranchCategory
        '
        Me.cboBranchCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBranchCategory.FormattingEnabled = True
        Me.cboBranchCategory.Items.AddRange(New Object() {"Zone 1", "Zone 2", "Zone 3", "Zone 4"})
        Me.cboBranchCategory.Location = New System.Drawing.Point(125, 271)
        Me.cboBranchCategory.Name = "cboBranchCategory"
        Me.cboBranchCategory.Size = New System.Drawing.Size(408, 21)
        Me.cboBranchCategory.TabIndex = 10
        '
        'btnReexportMaster
        '
        Me.btnReexportMaster.Image = My.Resources.Resources.refresh_26
        Me.btnReexportMaster.Location = New System.Drawing.Point(125, 337)
        Me.btnReexportMaster.Name = "btnReexportMaster"
        Me.btnReexportMaster.Size = New System.Drawing.Size(116, 38)
        Me.btnReexportMaster.TabIndex = 12
        Me.btnReexportMaster.Text = "Reexport Master Data"
        Me.btnReexportMaster.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnReexportMaster.UseVisualStyleBackColor = True
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(6, 303)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(61, 13)
        Me.Label46.TabIndex = 27
        Me.Label46.Text = "Kode Lama"
        '
        'txtOldBranchID
        '
        Me.txtOldBranchID.Location = New System.Drawing.Point(125, 300)
        Me.txtOldBranchID.Name = "txtOldBranchID"
        Me.txtOldBranchID.Size = New System.Drawing.Size(100, 20)
        Me.txtOldBranchID.TabIndex = 11
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 274)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(49, 13)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Category"
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.Color.White
        Me.txtEmail.Location = New System.Drawing.Point(125, 245)
        Me.txtEmail.MaxLength = 20
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(408, 20)
        Me.txtEmail.TabIndex = 9
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 248)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(32, 13)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Email"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 91)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(63, 13)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Sub Region"
        '
        'lblID
        '
        Me.lblID.AutoSize = True
        Me.lblID.Location = New System.Drawing.Point(6, 13)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(55, 13)
        Me.lblID.TabIndex = 0
        Me.lblID.Text = "Branch ID"
        '
        'cboSubRegion
        '
        Me.cboSubRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSubRegion.FormattingEnabled = True
        Me.cboSubRegion.Items.AddRange(New Object() {"Zone 1", "Zone 2", "Zone 3", "Zone 4"})
        Me.cboSubRegion.Location = New System.Drawing.Point(125, 88)
        Me.cboSubRegion.Name = "cboSubRegion"
        Me.cboSubRegion.Size = New System.Drawing.Size(408, 21)
        Me.cboSubRegion.TabIndex = 3
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.White
        Me.txtID.Location = New System.Drawing.Point(125, 10)
        Me.txtID.MaxLength = 20
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(140, 20)
        Me.txtID.TabIndex = 0
        '
        'chkStsActive
        '
        Me.chkStsActive.AutoSize = True
        Me.chkStsActive.Enabled = False
        Me.chkStsActive.Location = New System.Drawing.Point(477, 12)
        Me.chkStsActive.Name = "chkStsActive"
        Me.chkStsActive.Size = New System.Drawing.Size(56, 17)
        Me.chkStsActive.TabIndex = 2
        Me.chkStsActive.Text = "Active"
        Me.chkStsActive.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkStsActive.UseVisualStyleBackColor = True
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(6, 39)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(72, 13)
        Me.lblName.TabIndex = 3
        Me.lblName.Text = "Branch Name"
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.White
        Me.txtName.Location = New System.Drawing.Point(125, 36)
        Me.txtName.MaxLength = 100
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(408, 20)
        Me.txtName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 118)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Address"
        '
        'txtPIC
        '
        Me.txtPIC.BackColor = System.Drawing.Color.White
        Me.txtPIC.Location = New System.Drawing.Point(125, 62)
        Me.txtPIC.MaxLength = 100
        Me.txtPIC.Name = "txtPIC"
        Me.txtPIC.Size = New System.Drawing.Size(408, 20)
        Me.txtPIC.TabIndex = 2
        '
        'txtAddress
        '
        Me.txtAddress.BackColor = System.Drawing.Color.White
        Me.txtAddress.Location = New System.Drawing.Point(125, 115)
        Me.txtAddress.MaxLength = 500
        Me.txtAddress.Multiline = True
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(408, 72)
        Me.txtAddress.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 65)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "PIC"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 196)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Phone 1"
        '
        'txtFax2
        '
        Me.txtFax2.BackColor = System.Drawing.Color.White
        Me.txtFax2.Location = New System.Drawing.Point(393, 219)
        Me.txtFax2.MaxLength = 20
        Me.txtFax2.Name = "txtFax2"
        Me.txtFax2.Size = New System.Drawing.Size(140, 20)
        Me.txtFax2.TabIndex = 8
        '
        'txtPhone1
        '
        Me.txtPhone1.BackColor = System.Drawing.Color.White
        Me.txtPhone1.Location = New System.Drawing.Point(125, 193)
        Me.txtPhone1.MaxLength = 20
        Me.txtPhone1.Name = "txtPhone1"
        Me.txtPhone1.Size = New System.Drawing.Size(140, 20)
        Me.txtPhone1.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(318, 222)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Fax 2"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(314, 196)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Phone 2"
        '
        'txtFax1
        '
        Me.txtFax1.BackColor = System.Drawing.Color.White
        Me.txtFax1.Location = New System.Drawing.Point(125, 219)
        Me.txtFax1.MaxLength = 20
        Me.txtFax1.Name = "txtFax1"
        Me.txtFax1.Size = New System.Drawing.Size(140, 20)
        Me.txtFax1.TabIndex = 7
        '
        'txtPhone2
        '
        Me.txtPhone2.BackColor = System.Drawing.Color.White
        Me.txtPhone2.Location = New System.Drawing.Point(393, 193)
        Me.txtPhone2.MaxLength = 20
        Me.txtPhone2.Name = "txtPhone2"
        Me.txtPhone2.Size = New System.Drawing.Size(140, 20)
        Me.txtPhone2.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 222)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Fax 1"
        '
        'TabPJdwl
        '
        Me.TabPJdwl.Controls.Add(Me.dgDel)
        Me.TabPJdwl.Location = New System.Drawing.Point(4, 22)
        Me.TabPJdwl.Name = "TabPJdwl"
        Me.TabPJdwl.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPJdwl.Size = New System.Drawing.Size(561, 427)
        Me.TabPJdwl.TabIndex = 2
        Me.TabPJdwl.Text = "Delivery"
        Me.TabPJdwl.UseVisualStyleBackColor = True
        '
        'dgDel
        '
        Me.dgDel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgDel.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgDel.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgDel_Week, Me.dgDel_Sun, Me.dgDel_Mon, Me.dgDel_Tue, Me.dgDel_Wed, Me.dgDel_Thu, Me.dgDel_Fri, Me.dgDel_Sat})
        Me.dgDel.Location = New System.Drawing.Point(6, 6)
        Me.dgDel.Name = "dgDel"
        Me.dgDel.RowHeadersVisible = False
        Me.dgDel.Size = New System.Drawing.Size(543, 232)
        Me.dgDel.TabIndex = 0
        Me.dgDel.Visible = False
        '
        'dgDel_Week
        '
        Me.dgDel_Week.HeaderText = "Week"
        Me.dgDel_Week.Name = "dgDel_Week"
        Me.dgDel_Week.ReadOnly = True
        Me.dgDel_Week.Width = 50
        '
        'dgDel_Sun
        '
        Me.dgDel_Sun.HeaderText = "Sun"
        Me.dgDel_Sun.Name = "dgDel_Sun"
        Me.dgDel_Sun.Width = 50
        '
        'dgDel_Mon
        '
        Me.dgDel_Mon.HeaderText = "Mon"
        Me.dgDel_Mon.Name = "dgDel_Mon"
        Me.dgDel_Mon.Width = 50
        '
        'dgDel_Tue
        '
        Me.dgDel_Tue.HeaderText = "Tue"
        Me.dgDel_Tue.Name = "dgDel_Tue"
        Me.dgDel_Tue.Width = 50
        '
        'dgDel_Wed
        '
        Me.dgDel_Wed.HeaderText = "Wed"
        Me.dgDel_Wed.Name = "dgDel_Wed"
        Me.dgDel_Wed.Width = 50
        '
        'dgDel_Thu
        '
        Me.dgDel_Thu.HeaderText = "Thu"
        Me.dgDel_Thu.Name = "dgDel_Thu"
        Me.dgDel_Thu.Width = 50
        '
        'dgDel_Fri
        '
        Me.dgDel_Fri.HeaderText = "Fri"
        Me.dgDel_Fri.Name = "dgDel_Fri"
        Me.dgDel_Fri.Width = 50
        '
        'dgDel_Sat
        '
        Me.dgDel_Sat.HeaderText = "Sat"
        Me.dgDel_Sat.Name = "dgDel_Sat"
        Me.dgDel_Sat.Width = 50
        '
        'TabPZone
        '
        Me.TabPZone.Controls.Add(Me.dgZone)
        Me.TabPZone.Location = New System.Drawing.Point(4, 22)
        Me.TabPZone.Name = "TabPZone"
        Me.TabPZone.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPZone.Size = New System.Drawing.Size(561, 427)
        Me.TabPZone.TabIndex = 4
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
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgZone.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgZone.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgZone.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        Me.dgZone.EnableHeadersVisualStyles = False
        Me.dgZone.Location = New System.Drawing.Point(5, 6)
        Me.dgZone.MultiSelect = False
        Me.dgZone.Name = "dgZone"
        Me.dgZone.ReadOnly = True
        Me.dgZone.RowHeadersVisible = False
        Me.dgZone.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgZone.Size = New System.Drawing.Size(551, 415)
        Me.dgZone.TabIndex = 3
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn1.HeaderText = "No"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 40
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Zone ID"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 200
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Zone Name"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 400
        '
        'TabPItem
        '
        Me.TabPItem.Controls.Add(Me.btnModify)
        Me.TabPItem.Controls.Add(Me.txtIDItem)
        Me.TabPItem.Controls.Add(Me.dg2)
        Me.TabPItem.Location = New System.Drawing.Point(4, 22)
        Me.TabPItem.Name = "TabPItem"
        Me.TabPItem.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPItem.Size = New System.Drawing.Size(561, 427)
        Me.TabPItem.TabIndex = 3
        Me.TabPItem.Text = "Item"
        Me.TabPItem.UseVisualStyleBackColor = True
        '
        'btnModify
        '
        Me.btnModify.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnModify.Location = New System.Drawing.Point(3, 434)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(91, 23)
        Me.btnModify.TabIndex = 5
        Me.btnModify.Text = "&Modify"
        Me.btnModify.UseVisualStyleBackColor = True
        '
        'txtIDItem
        '
        Me.txtIDItem.BackColor = System.Drawing.Color.White
        Me.txtIDItem.Location = New System.Drawing.Point(55, 70)
        Me.txtIDItem.MaxLength = 20
        Me.txtIDItem.Name = "txtIDItem"
        Me.txtIDItem.Size = New System.Drawing.Size(63, 20)
        Me.txtIDItem.TabIndex = 3
        Me.txtIDItem.Visible = False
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
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dg2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg2_No, Me.dg2_ItemID, Me.dg2_ItemName, Me.dg2_UOM, Me.dg2_SellingPrice, Me.dg2_COGS})
        Me.dg2.EnableHeadersVisualStyles = False
        Me.dg2.Location = New System.Drawing.Point(6, 6)
        Me.dg2.MultiSelect = False
        Me.dg2.Name = "dg2"
        Me.dg2.ReadOnly = True
        Me.dg2.RowHeadersVisible = False
        Me.dg2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg2.Size = New System.Drawing.Size(551, 415)
        Me.dg2.TabIndex = 2
        '
        'dg2_No
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg2_No.DefaultCellStyle = DataGridViewCellStyle6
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
        'dg2_UOM
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg2_UOM.DefaultCellStyle = DataGridViewCellStyle11
        Me.dg2_UOM.HeaderText = "UOM"
        Me.dg2_UOM.Name = "dg2_UOM"
        Me.dg2_UOM.ReadOnly = True
        Me.dg2_UOM.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2_UOM.Width = 60
        '
        'dg2_SellingPrice
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_SellingPrice.DefaultCellStyle = DataGridViewCellStyle12
        Me.dg2_SellingPrice.HeaderText = "Selling Price"
        Me.dg2_SellingPrice.Name = "dg2_SellingPrice"
        Me.dg2_SellingPrice.ReadOnly = True
        '
        'dg2_COGS
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_COGS.DefaultCellStyle = DataGridViewCellStyle13
        Me.dg2_COGS.HeaderText = "COGS"
        Me.dg2_COGS.Name = "dg2_COGS"
        Me.dg2_COGS.ReadOnly = True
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
        'pnlEdit
        '
        Me.pnlEdit.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlEdit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlEdit.Controls.Add(Me.chkActive)
        Me.pnlEdit.Controls.Add(Me.chkPO)
        Me.pnlEdit.Controls.Add(Me.chkSO)
        Me.pnlEdit.Controls.Add(Me.txtCOGSEdit)
        Me.pnlEdit.Controls.Add(Me.Label44)
        Me.pnlEdit.Controls.Add(Me.txtUOMEdit)
        Me.pnlEdit.Controls.Add(Me.Label45)
        Me.pnlEdit.Controls.Add(Me.txtItemNameEdit)
        Me.pnlEdit.Controls.Add(Me.txtIdItemEdit)
        Me.pnlEdit.Controls.Add(Me.lblUOM)
        Me.pnlEdit.Controls.Add(Me.txtSellPriceEdit)
        Me.pnlEdit.Controls.Add(Me.lblSellPrice)
        Me.pnlEdit.Controls.Add(Me.lblModeEdit)
        Me.pnlEdit.Controls.Add(Me.btnOKEdit)
        Me.pnlEdit.Controls.Add(Me.btnCancelEdit)
        Me.pnlEdit.Location = New System.Drawing.Point(151, 92)
        Me.pnlEdit.Name = "pnlEdit"
        Me.pnlEdit.Size = New System.Drawing.Size(410, 237)
        Me.pnlEdit.TabIndex = 4
        Me.pnlEdit.Visible = False
        '
        'chkActive
        '
        Me.chkActive.AutoSize = True
        Me.chkActive.Location = New System.Drawing.Point(209, 166)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Size = New System.Drawing.Size(56, 17)
        Me.chkActive.TabIndex = 12
        Me.chkActive.Text = "Active"
        Me.chkActive.UseVisualStyleBackColor = True
        '
        'chkPO
        '
        Me.chkPO.AutoSize = True
        Me.chkPO.Location = New System.Drawing.Point(147, 166)
        Me.chkPO.Name = "chkPO"
        Me.chkPO.Size = New System.Drawing.Size(41, 17)
        Me.chkPO.TabIndex = 11
        Me.chkPO.Text = "PO"
        Me.chkPO.UseVisualStyleBackColor = True
        '
        'chkSO
        '
        Me.chkSO.AutoSize = True
        Me.chkSO.Location = New System.Drawing.Point(85, 166)
        Me.chkSO.Name = "chkSO"
        Me.chkSO.Size = New System.Drawing.Size(41, 17)
        Me.chkSO.TabIndex = 10
        Me.chkSO.Text = "SO"
        Me.chkSO.UseVisualStyleBackColor = True
        '
        'txtCOGSEdit
        '
        Me.txtCOGSEdit.BackColor = System.Drawing.Color.White
        Me.txtCOGSEdit.Location = New System.Drawing.Point(85, 137)
        Me.txtCOGSEdit.MaxLength = 0
        Me.txtCOGSEdit.Name = "txtCOGSEdit"
        Me.txtCOGSEdit.ReadOnly = True
        Me.txtCOGSEdit.Size = New System.Drawing.Size(139, 20)
        Me.txtCOGSEdit.TabIndex = 9
        Me.txtCOGSEdit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(4, 140)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(37, 13)
        Me.Label44.TabIndex = 8
        Me.Label44.Text = "COGS"
        '
        'txtUOMEdit
        '
        Me.txtUOMEdit.BackColor = System.Drawing.Color.White
        Me.txtUOMEdit.Location = New System.Drawing.Point(85, 85)
        Me.txtUOMEdit.MaxLength = 0
        Me.txtUOMEdit.Name = "txtUOMEdit"
        Me.txtUOMEdit.ReadOnly = True
        Me.txtUOMEdit.Size = New System.Drawing.Size(139, 20)
        Me.txtUOMEdit.TabIndex = 5
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(4, 36)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(27, 13)
        Me.Label45.TabIndex = 1
        Me.Label45.Text = "Item"
        '
        'txtItemNameEdit
        '
        Me.txtItemNameEdit.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtItemNameEdit.Location = New System.Drawing.Point(85, 59)
        Me.txtItemNameEdit.MaxLength = 20
        Me.txtItemNameEdit.Name = "txtItemNameEdit"
        Me.txtItemNameEdit.ReadOnly = True
        Me.txtItemNameEdit.Size = New System.Drawing.Size(316, 20)
        Me.txtItemNameEdit.TabIndex = 3
        '
        'txtIdItemEdit
        '
        Me.txtIdItemEdit.BackColor = System.Drawing.Color.White
        Me.txtIdItemEdit.Location = New System.Drawing.Point(85, 33)
        Me.txtIdItemEdit.MaxLength = 20
        Me.txtIdItemEdit.Name = "txtIdItemEdit"
        Me.txtIdItemEdit.ReadOnly = True
        Me.txtIdItemEdit.Size = New System.Drawing.Size(139, 20)
        Me.txtIdItemEdit.TabIndex = 2
        '
        'lblUOM
        '
        Me.lblUOM.AutoSize = True
        Me.lblUOM.Location = New System.Drawing.Point(4, 88)
        Me.lblUOM.Name = "lblUOM"
        Me.lblUOM.Size = New System.Drawing.Size(32, 13)
        Me.lblUOM.TabIndex = 4
        Me.lblUOM.Text = "UOM"
        '
        'txtSellPriceEdit
        '
        Me.txtSellPriceEdit.BackColor = System.Drawing.Color.White
        Me.txtSellPriceEdit.Location = New System.Drawing.Point(85, 111)
        Me.txtSellPriceEdit.MaxLength = 0
        Me.txtSellPriceEdit.Name = "txtSellPriceEdit"
        Me.txtSellPriceEdit.ReadOnly = True
        Me.txtSellPriceEdit.Size = New System.Drawing.Size(139, 20)
        Me.txtSellPriceEdit.TabIndex = 7
        Me.txtSellPriceEdit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSellPrice
        '
        Me.lblSellPrice.AutoSize = True
        Me.lblSellPrice.Location = New System.Drawing.Point(4, 114)
        Me.lblSellPrice.Name = "lblSellPrice"
        Me.lblSellPrice.Size = New System.Drawing.Size(65, 13)
        Me.lblSellPrice.TabIndex = 6
        Me.lblSellPrice.Text = "Selling Price"
        '
        'lblModeEdit
        '
        Me.lblModeEdit.AutoSize = True
        Me.lblModeEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModeEdit.Location = New System.Drawing.Point(3, 9)
        Me.lblModeEdit.Name = "lblModeEdit"
        Me.lblModeEdit.Size = New System.Drawing.Size(91, 16)
        Me.lblModeEdit.TabIndex = 0
        Me.lblModeEdit.Text = "lblModeEdit"
        '
        'btnOKEdit
        '
        Me.btnOKEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOKEdit.Image = My.Resources.Resources.checkmark_26
        Me.btnOKEdit.Location = New System.Drawing.Point(221, 194)
        Me.btnOKEdit.Name = "btnOKEdit"
        Me.btnOKEdit.Size = New System.Drawing.Size(89, 38)
        Me.btnOKEdit.TabIndex = 13
        Me.btnOKEdit.Text = "&OK"
        Me.btnOKEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnOKEdit.UseVisualStyleBackColor = True
        '
        'btnCancelEdit
        '
        Me.btnCancelEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelEdit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelEdit.Image = My.Resources.Resources.undo_26
        Me.btnCancelEdit.Location = New System.Drawing.Point(316, 194)
        Me.btnCancelEdit.Name = "btnCancelEdit"
        Me.btnCancelEdit.Size = New System.Drawing.Size(89, 38)
        Me.btnCancelEdit.TabIndex = 14
        Me.btnCancelEdit.Text = "&Cancel"
        Me.btnCancelEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancelEdit.UseVisualStyleBackColor = True
        '
        'chkTax
        '
        Me.chkTax.AutoSize = True
        Me.chkTax.Enabled = False
        Me.chkTax.Location = New System.Drawing.Point(393, 12)
        Me.chkTax.Name = "chkTax"
        Me.chkTax.Size = New System.Drawing.Size(68, 17)
        Me.chkTax.TabIndex = 28
        Me.chkTax.Text = "Free Tax"
        Me.chkTax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTax.UseVisualStyleBackColor = True
        '
        'frmMas_BranchST
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(997, 609)
        Me.Controls.Add(Me.pnlData)
        Me.Controls.Add(Me.dg1)
        Me.Controls.Add(Me.pnlHeader)
        Me.Name = "frmMas_BranchST"
        Me.Text = "Master Branch (Store)"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlBtn.ResumeLayout(False)
        Me.pnlSave.ResumeLayout(False)
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlData.ResumeLayout(False)
        Me.pnlData.PerformLayout()
        Me.TabCData.ResumeLayout(False)
        Me.TabPBranch.ResumeLayout(False)
        Me.TabPBranch.PerformLayout()
        Me.TabPJdwl.ResumeLayout(False)
        CType(Me.dgDel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPZone.ResumeLayout(False)
        CType(Me.dgZone, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPItem.ResumeLayout(False)
        Me.TabPItem.PerformLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlEdit.ResumeLayout(False)
        Me.pnlEdit.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents pnlData As System.Windows.Forms.Panel
    Friend WithEvents pnlSave As System.Windows.Forms.Panel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboSubRegion As System.Windows.Forms.ComboBox
    Friend WithEvents chkStsActive As System.Windows.Forms.CheckBox
    Friend WithEvents txtPIC As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtFax2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtFax1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPhone2 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPhone1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents TabCData As System.Windows.Forms.TabControl
    Friend WithEvents TabPBranch As System.Windows.Forms.TabPage
    Friend WithEvents TabPJdwl As System.Windows.Forms.TabPage
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents dg1_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_StsActive As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dg1_Id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Desc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlBtn As System.Windows.Forms.Panel
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents TabPItem As System.Windows.Forms.TabPage
    Friend WithEvents txtIDItem As System.Windows.Forms.TextBox
    Friend WithEvents dg2 As System.Windows.Forms.DataGridView
    Friend WithEvents btnModify As System.Windows.Forms.Button
    Friend WithEvents pnlEdit As System.Windows.Forms.Panel
    Friend WithEvents txtCOGSEdit As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtUOMEdit As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txtItemNameEdit As System.Windows.Forms.TextBox
    Friend WithEvents txtIdItemEdit As System.Windows.Forms.TextBox
    Friend WithEvents lblUOM As System.Windows.Forms.Label
    Friend WithEvents txtSellPriceEdit As System.Windows.Forms.TextBox
    Friend WithEvents lblSellPrice As System.Windows.Forms.Label
    Friend WithEvents lblModeEdit As System.Windows.Forms.Label
    Friend WithEvents btnOKEdit As System.Windows.Forms.Button
    Friend WithEvents btnCancelEdit As System.Windows.Forms.Button
    Friend WithEvents chkActive As System.Windows.Forms.CheckBox
    Friend WithEvents chkPO As System.Windows.Forms.CheckBox
    Friend WithEvents chkSO As System.Windows.Forms.CheckBox
    Friend WithEvents lblUpdate As System.Windows.Forms.Label
    Friend WithEvents lblEntry As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txtOldBranchID As System.Windows.Forms.TextBox
    Friend WithEvents dgDel As DataGridView
    Friend WithEvents dgDel_Week As DataGridViewTextBoxColumn
    Friend WithEvents dgDel_Sun As DataGridViewCheckBoxColumn
    Friend WithEvents dgDel_Mon As DataGridViewCheckBoxColumn
    Friend WithEvents dgDel_Tue As DataGridViewCheckBoxColumn
    Friend WithEvents dgDel_Wed As DataGridViewCheckBoxColumn
    Friend WithEvents dgDel_Thu As DataGridViewCheckBoxColumn
    Friend WithEvents dgDel_Fri As DataGridViewCheckBoxColumn
    Friend WithEvents dgDel_Sat As DataGridViewCheckBoxColumn
    Friend WithEvents TabPZone As TabPage
    Friend WithEvents dgZone As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents dg2_No As DataGridViewTextBoxColumn
    Friend WithEvents dg2_ItemID As DataGridViewTextBoxColumn
    Friend WithEvents dg2_ItemName As DataGridViewTextBoxColumn
    Friend WithEvents dg2_UOM As DataGridViewTextBoxColumn
    Friend WithEvents dg2_SellingPrice As DataGridViewTextBoxColumn
    Friend WithEvents dg2_COGS As DataGridViewTextBoxColumn
    Friend WithEvents btnReexportMaster As Button
    Friend WithEvents chkActiveOnly As CheckBox
    Friend WithEvents cboBranchCategory As ComboBox
    Friend WithEvents chkTax As CheckBox
End Class

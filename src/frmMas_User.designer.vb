<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMas_User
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
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.pnlBtn = New System.Windows.Forms.Panel()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlSave = New System.Windows.Forms.Panel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.txtSearchBranchName = New System.Windows.Forms.TextBox()
        Me.txtSearchBranchID = New System.Windows.Forms.TextBox()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_StsActive = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dg1_Id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlData = New System.Windows.Forms.Panel()
        Me.pnlData2 = New System.Windows.Forms.Panel()
        Me.txtConfPassword = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tabC = New System.Windows.Forms.TabControl()
        Me.tabPBranch = New System.Windows.Forms.TabPage()
        Me.dg2 = New System.Windows.Forms.DataGridView()
        Me.tabPAccGrp = New System.Windows.Forms.TabPage()
        Me.dg3 = New System.Windows.Forms.DataGridView()
        Me.lblUpdate = New System.Windows.Forms.Label()
        Me.lblEntry = New System.Windows.Forms.Label()
        Me.chkStsActive = New System.Windows.Forms.CheckBox()
        Me.txtKTPNo = New System.Windows.Forms.TextBox()
        Me.lblKTP = New System.Windows.Forms.Label()
        Me.lblJoinDate = New System.Windows.Forms.Label()
        Me.dtpJoinDate = New System.Windows.Forms.DateTimePicker()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.lblPass = New System.Windows.Forms.Label()
        Me.txtPhone2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtPhone1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.lblAddr = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.lblID = New System.Windows.Forms.Label()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.TabPUser = New System.Windows.Forms.TabPage()
        Me.dg3_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dg3_AccGrpID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_AccGrpName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dg2_BranchID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_BranchName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cboZone = New System.Windows.Forms.ComboBox()
        Me.txtFilterBranch = New System.Windows.Forms.TextBox()
        Me.btnFilterBranch = New System.Windows.Forms.Button()
        Me.chkSelectAll = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.pnlHeader.SuspendLayout()
        Me.pnlBtn.SuspendLayout()
        Me.pnlSave.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlData.SuspendLayout()
        Me.pnlData2.SuspendLayout()
        Me.tabC.SuspendLayout()
        Me.tabPBranch.SuspendLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPAccGrp.SuspendLayout()
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPUser.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHeader.Controls.Add(Me.btnSearch)
        Me.pnlHeader.Controls.Add(Me.pnlBtn)
        Me.pnlHeader.Controls.Add(Me.Label1)
        Me.pnlHeader.Controls.Add(Me.pnlSave)
        Me.pnlHeader.Controls.Add(Me.txtSearchBranchName)
        Me.pnlHeader.Controls.Add(Me.txtSearchBranchID)
        Me.pnlHeader.Controls.Add(Me.txtSearch)
        Me.pnlHeader.Controls.Add(Me.Label5)
        Me.pnlHeader.Controls.Add(Me.lblTitle)
        Me.pnlHeader.Location = New System.Drawing.Point(3, 3)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(905, 76)
        Me.pnlHeader.TabIndex = 0
        '
        'btnSearch
        '
        Me.btnSearch.Image = My.Resources.Resources.search_13
        Me.btnSearch.Location = New System.Drawing.Point(655, 44)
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
        Me.pnlBtn.Location = New System.Drawing.Point(526, 3)
        Me.pnlBtn.Name = "pnlBtn"
        Me.pnlBtn.Size = New System.Drawing.Size(376, 44)
        Me.pnlBtn.TabIndex = 48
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(303, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Branch [F1]"
        '
        'pnlSave
        '
        Me.pnlSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSave.Controls.Add(Me.btnSave)
        Me.pnlSave.Controls.Add(Me.btnCancel)
        Me.pnlSave.Location = New System.Drawing.Point(716, 47)
        Me.pnlSave.Name = "pnlSave"
        Me.pnlSave.Size = New System.Drawing.Size(186, 44)
        Me.pnlSave.TabIndex = 2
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
        'txtSearchBranchName
        '
        Me.txtSearchBranchName.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtSearchBranchName.Location = New System.Drawing.Point(449, 48)
        Me.txtSearchBranchName.MaxLength = 100
        Me.txtSearchBranchName.Name = "txtSearchBranchName"
        Me.txtSearchBranchName.ReadOnly = True
        Me.txtSearchBranchName.Size = New System.Drawing.Size(200, 20)
        Me.txtSearchBranchName.TabIndex = 9
        Me.txtSearchBranchName.TabStop = False
        '
        'txtSearchBranchID
        '
        Me.txtSearchBranchID.BackColor = System.Drawing.Color.White
        Me.txtSearchBranchID.Location = New System.Drawing.Point(371, 48)
        Me.txtSearchBranchID.MaxLength = 20
        Me.txtSearchBranchID.Name = "txtSearchBranchID"
        Me.txtSearchBranchID.Size = New System.Drawing.Size(74, 20)
        Me.txtSearchBranchID.TabIndex = 8
        '
        'txtSearch
        '
        Me.txtSearch.BackColor = System.Drawing.Color.White
        Me.txtSearch.Location = New System.Drawing.Point(52, 48)
        Me.txtSearch.MaxLength = 100
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(245, 20)
        Me.txtSearch.TabIndex = 6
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
        Me.lblTitle.Text = "Master User"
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
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_StsActive, Me.dg1_Id, Me.dg1_Name})
        Me.dg1.EnableHeadersVisualStyles = False
        Me.dg1.Location = New System.Drawing.Point(3, 85)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(417, 645)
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
        Me.dg1_Id.HeaderText = "User ID"
        Me.dg1_Id.Name = "dg1_Id"
        Me.dg1_Id.ReadOnly = True
        Me.dg1_Id.Width = 120
        '
        'dg1_Name
        '
        Me.dg1_Name.HeaderText = "User Name"
        Me.dg1_Name.Name = "dg1_Name"
        Me.dg1_Name.ReadOnly = True
        Me.dg1_Name.Width = 190
        '
        'pnlData
        '
        Me.pnlData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlData.BackColor = System.Drawing.Color.White
        Me.pnlData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlData.Controls.Add(Me.lblMode)
        Me.pnlData.Controls.Add(Me.tabC)
        Me.pnlData.Location = New System.Drawing.Point(426, 85)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Size = New System.Drawing.Size(482, 645)
        Me.pnlData.TabIndex = 2
        '
        'pnlData2
        '
        Me.pnlData2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlData2.AutoScroll = True
        Me.pnlData2.Controls.Add(Me.txtConfPassword)
        Me.pnlData2.Controls.Add(Me.Label2)
        Me.pnlData2.Controls.Add(Me.lblUpdate)
        Me.pnlData2.Controls.Add(Me.lblEntry)
        Me.pnlData2.Controls.Add(Me.chkStsActive)
        Me.pnlData2.Controls.Add(Me.txtKTPNo)
        Me.pnlData2.Controls.Add(Me.lblKTP)
        Me.pnlData2.Controls.Add(Me.lblJoinDate)
        Me.pnlData2.Controls.Add(Me.dtpJoinDate)
        Me.pnlData2.Controls.Add(Me.txtPassword)
        Me.pnlData2.Controls.Add(Me.lblPass)
        Me.pnlData2.Controls.Add(Me.txtPhone2)
        Me.pnlData2.Controls.Add(Me.Label6)
        Me.pnlData2.Controls.Add(Me.txtPhone1)
        Me.pnlData2.Controls.Add(Me.Label3)
        Me.pnlData2.Controls.Add(Me.txtAddress)
        Me.pnlData2.Controls.Add(Me.lblAddr)
        Me.pnlData2.Controls.Add(Me.txtName)
        Me.pnlData2.Controls.Add(Me.lblName)
        Me.pnlData2.Controls.Add(Me.txtID)
        Me.pnlData2.Controls.Add(Me.lblID)
        Me.pnlData2.Location = New System.Drawing.Point(3, 3)
        Me.pnlData2.Name = "pnlData2"
        Me.pnlData2.Size = New System.Drawing.Size(463, 572)
        Me.pnlData2.TabIndex = 1
        '
        'txtConfPassword
        '
        Me.txtConfPassword.BackColor = System.Drawing.Color.White
        Me.txtConfPassword.Location = New System.Drawing.Point(131, 87)
        Me.txtConfPassword.MaxLength = 100
        Me.txtConfPassword.Name = "txtConfPassword"
        Me.txtConfPassword.Size = New System.Drawing.Size(139, 20)
        Me.txtConfPassword.TabIndex = 6
        Me.txtConfPassword.UseSystemPasswordChar = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 13)
        Me.Label2.TabIndex = 133
        Me.Label2.Text = "Confirm Password"
        '
        'tabC
        '
        Me.tabC.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabC.Controls.Add(Me.TabPUser)
        Me.tabC.Controls.Add(Me.tabPBranch)
        Me.tabC.Controls.Add(Me.tabPAccGrp)
        Me.tabC.Location = New System.Drawing.Point(3, 36)
        Me.tabC.Name = "tabC"
        Me.tabC.SelectedIndex = 0
        Me.tabC.Size = New System.Drawing.Size(475, 604)
        Me.tabC.TabIndex = 132
        '
        'tabPBranch
        '
        Me.tabPBranch.Controls.Add(Me.Label28)
        Me.tabPBranch.Controls.Add(Me.cboZone)
        Me.tabPBranch.Controls.Add(Me.txtFilterBranch)
        Me.tabPBranch.Controls.Add(Me.btnFilterBranch)
        Me.tabPBranch.Controls.Add(Me.chkSelectAll)
        Me.tabPBranch.Controls.Add(Me.Label13)
        Me.tabPBranch.Controls.Add(Me.dg2)
        Me.tabPBranch.Location = New System.Drawing.Point(4, 22)
        Me.tabPBranch.Name = "tabPBranch"
        Me.tabPBranch.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPBranch.Size = New System.Drawing.Size(467, 578)
        Me.tabPBranch.TabIndex = 0
        Me.tabPBranch.Text = "Branch"
        Me.tabPBranch.UseVisualStyleBackColor = True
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
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dg2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg2_Check, Me.dg2_BranchID, Me.dg2_BranchName})
        Me.dg2.EnableHeadersVisualStyles = False
        Me.dg2.Location = New System.Drawing.Point(3, 34)
        Me.dg2.MultiSelect = False
        Me.dg2.Name = "dg2"
        Me.dg2.RowHeadersVisible = False
        Me.dg2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg2.Size = New System.Drawing.Size(458, 541)
        Me.dg2.TabIndex = 25
        '
        'tabPAccGrp
        '
        Me.tabPAccGrp.Controls.Add(Me.dg3)
        Me.tabPAccGrp.Location = New System.Drawing.Point(4, 22)
        Me.tabPAccGrp.Name = "tabPAccGrp"
        Me.tabPAccGrp.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPAccGrp.Size = New System.Drawing.Size(467, 578)
        Me.tabPAccGrp.TabIndex = 1
        Me.tabPAccGrp.Text = "Access Group"
        Me.tabPAccGrp.UseVisualStyleBackColor = True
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
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dg3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg3_Check, Me.dg3_AccGrpID, Me.dg3_AccGrpName})
        Me.dg3.EnableHeadersVisualStyles = False
        Me.dg3.Location = New System.Drawing.Point(3, 3)
        Me.dg3.MultiSelect = False
        Me.dg3.Name = "dg3"
        Me.dg3.RowHeadersVisible = False
        Me.dg3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg3.Size = New System.Drawing.Size(458, 572)
        Me.dg3.TabIndex = 26
        '
        'lblUpdate
        '
        Me.lblUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblUpdate.AutoSize = True
        Me.lblUpdate.Location = New System.Drawing.Point(3, 556)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(57, 13)
        Me.lblUpdate.TabIndex = 23
        Me.lblUpdate.Text = "Update By"
        '
        'lblEntry
        '
        Me.lblEntry.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEntry.AutoSize = True
        Me.lblEntry.Location = New System.Drawing.Point(3, 537)
        Me.lblEntry.Name = "lblEntry"
        Me.lblEntry.Size = New System.Drawing.Size(46, 13)
        Me.lblEntry.TabIndex = 22
        Me.lblEntry.Text = "Entry By"
        '
        'chkStsActive
        '
        Me.chkStsActive.AutoSize = True
        Me.chkStsActive.Enabled = False
        Me.chkStsActive.Location = New System.Drawing.Point(390, 11)
        Me.chkStsActive.Name = "chkStsActive"
        Me.chkStsActive.Size = New System.Drawing.Size(56, 17)
        Me.chkStsActive.TabIndex = 2
        Me.chkStsActive.Text = "Active"
        Me.chkStsActive.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkStsActive.UseVisualStyleBackColor = True
        '
        'txtKTPNo
        '
        Me.txtKTPNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtKTPNo.BackColor = System.Drawing.Color.White
        Me.txtKTPNo.Location = New System.Drawing.Point(131, 138)
        Me.txtKTPNo.MaxLength = 100
        Me.txtKTPNo.Name = "txtKTPNo"
        Me.txtKTPNo.Size = New System.Drawing.Size(320, 20)
        Me.txtKTPNo.TabIndex = 13
        '
        'lblKTP
        '
        Me.lblKTP.AutoSize = True
        Me.lblKTP.Location = New System.Drawing.Point(10, 141)
        Me.lblKTP.Name = "lblKTP"
        Me.lblKTP.Size = New System.Drawing.Size(45, 13)
        Me.lblKTP.TabIndex = 12
        Me.lblKTP.Text = "KTP No"
        '
        'lblJoinDate
        '
        Me.lblJoinDate.AutoSize = True
        Me.lblJoinDate.Location = New System.Drawing.Point(11, 116)
        Me.lblJoinDate.Name = "lblJoinDate"
        Me.lblJoinDate.Size = New System.Drawing.Size(52, 13)
        Me.lblJoinDate.TabIndex = 10
        Me.lblJoinDate.Text = "Join Date"
        '
        'dtpJoinDate
        '
        Me.dtpJoinDate.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtpJoinDate.CalendarTrailingForeColor = System.Drawing.Color.White
        Me.dtpJoinDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpJoinDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpJoinDate.Location = New System.Drawing.Point(131, 112)
        Me.dtpJoinDate.Name = "dtpJoinDate"
        Me.dtpJoinDate.Size = New System.Drawing.Size(139, 20)
        Me.dtpJoinDate.TabIndex = 11
        '
        'txtPassword
        '
        Me.txtPassword.BackColor = System.Drawing.Color.White
        Me.txtPassword.Location = New System.Drawing.Point(131, 61)
        Me.txtPassword.MaxLength = 100
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(139, 20)
        Me.txtPassword.TabIndex = 5
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'lblPass
        '
        Me.lblPass.AutoSize = True
        Me.lblPass.Location = New System.Drawing.Point(10, 64)
        Me.lblPass.Name = "lblPass"
        Me.lblPass.Size = New System.Drawing.Size(53, 13)
        Me.lblPass.TabIndex = 5
        Me.lblPass.Text = "Password"
        '
        'txtPhone2
        '
        Me.txtPhone2.BackColor = System.Drawing.Color.White
        Me.txtPhone2.Location = New System.Drawing.Point(131, 260)
        Me.txtPhone2.MaxLength = 20
        Me.txtPhone2.Name = "txtPhone2"
        Me.txtPhone2.Size = New System.Drawing.Size(139, 20)
        Me.txtPhone2.TabIndex = 19
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 263)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Phone 2"
        '
        'txtPhone1
        '
        Me.txtPhone1.BackColor = System.Drawing.Color.White
        Me.txtPhone1.Location = New System.Drawing.Point(131, 234)
        Me.txtPhone1.MaxLength = 20
        Me.txtPhone1.Name = "txtPhone1"
        Me.txtPhone1.Size = New System.Drawing.Size(139, 20)
        Me.txtPhone1.TabIndex = 17
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 237)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Phone 1"
        '
        'txtAddress
        '
        Me.txtAddress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAddress.BackColor = System.Drawing.Color.White
        Me.txtAddress.Location = New System.Drawing.Point(131, 164)
        Me.txtAddress.MaxLength = 500
        Me.txtAddress.Multiline = True
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(320, 64)
        Me.txtAddress.TabIndex = 15
        '
        'lblAddr
        '
        Me.lblAddr.AutoSize = True
        Me.lblAddr.Location = New System.Drawing.Point(10, 167)
        Me.lblAddr.Name = "lblAddr"
        Me.lblAddr.Size = New System.Drawing.Size(45, 13)
        Me.lblAddr.TabIndex = 14
        Me.lblAddr.Text = "Address"
        '
        'txtName
        '
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.BackColor = System.Drawing.Color.White
        Me.txtName.Location = New System.Drawing.Point(131, 35)
        Me.txtName.MaxLength = 100
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(320, 20)
        Me.txtName.TabIndex = 4
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(10, 38)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(60, 13)
        Me.lblName.TabIndex = 3
        Me.lblName.Text = "User Name"
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.White
        Me.txtID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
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
        Me.lblID.Text = "User ID "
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
        'TabPUser
        '
        Me.TabPUser.Controls.Add(Me.pnlData2)
        Me.TabPUser.Location = New System.Drawing.Point(4, 22)
        Me.TabPUser.Name = "TabPUser"
        Me.TabPUser.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPUser.Size = New System.Drawing.Size(467, 578)
        Me.TabPUser.TabIndex = 2
        Me.TabPUser.Text = "User"
        Me.TabPUser.UseVisualStyleBackColor = True
        '
        'dg3_Check
        '
        Me.dg3_Check.HeaderText = ""
        Me.dg3_Check.Name = "dg3_Check"
        Me.dg3_Check.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg3_Check.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dg3_Check.Width = 40
        '
        'dg3_AccGrpID
        '
        Me.dg3_AccGrpID.HeaderText = "Acc Grp ID"
        Me.dg3_AccGrpID.Name = "dg3_AccGrpID"
        Me.dg3_AccGrpID.ReadOnly = True
        '
        'dg3_AccGrpName
        '
        Me.dg3_AccGrpName.HeaderText = "Acc Grp Name"
        Me.dg3_AccGrpName.Name = "dg3_AccGrpName"
        Me.dg3_AccGrpName.ReadOnly = True
        Me.dg3_AccGrpName.Width = 300
        '
        'dg2_Check
        '
        Me.dg2_Check.HeaderText = ""
        Me.dg2_Check.Name = "dg2_Check"
        Me.dg2_Check.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2_Check.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dg2_Check.Width = 40
        '
        'dg2_BranchID
        '
        Me.dg2_BranchID.HeaderText = "Branch ID"
        Me.dg2_BranchID.Name = "dg2_BranchID"
        Me.dg2_BranchID.ReadOnly = True
        '
        'dg2_BranchName
        '
        Me.dg2_BranchName.HeaderText = "Branch Name"
        Me.dg2_BranchName.Name = "dg2_BranchName"
        Me.dg2_BranchName.ReadOnly = True
        Me.dg2_BranchName.Width = 300
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(176, 9)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(32, 13)
        Me.Label28.TabIndex = 31
        Me.Label28.Text = "Zone"
        '
        'cboZone
        '
        Me.cboZone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZone.FormattingEnabled = True
        Me.cboZone.Location = New System.Drawing.Point(214, 6)
        Me.cboZone.Name = "cboZone"
        Me.cboZone.Size = New System.Drawing.Size(134, 21)
        Me.cboZone.TabIndex = 28
        '
        'txtFilterBranch
        '
        Me.txtFilterBranch.BackColor = System.Drawing.Color.White
        Me.txtFilterBranch.Location = New System.Drawing.Point(45, 6)
        Me.txtFilterBranch.MaxLength = 20
        Me.txtFilterBranch.Name = "txtFilterBranch"
        Me.txtFilterBranch.Size = New System.Drawing.Size(125, 20)
        Me.txtFilterBranch.TabIndex = 27
        '
        'btnFilterBranch
        '
        Me.btnFilterBranch.Image = My.Resources.Resources.search_13
        Me.btnFilterBranch.Location = New System.Drawing.Point(354, 2)
        Me.btnFilterBranch.Name = "btnFilterBranch"
        Me.btnFilterBranch.Size = New System.Drawing.Size(28, 26)
        Me.btnFilterBranch.TabIndex = 29
        Me.btnFilterBranch.Text = "&"
        Me.btnFilterBranch.UseVisualStyleBackColor = True
        '
        'chkSelectAll
        '
        Me.chkSelectAll.AutoSize = True
        Me.chkSelectAll.Location = New System.Drawing.Point(388, 8)
        Me.chkSelectAll.Name = "chkSelectAll"
        Me.chkSelectAll.Size = New System.Drawing.Size(70, 17)
        Me.chkSelectAll.TabIndex = 30
        Me.chkSelectAll.Text = "Select All"
        Me.chkSelectAll.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 13)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "Filter"
        '
        'frmMas_User
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(912, 732)
        Me.Controls.Add(Me.pnlData)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.dg1)
        Me.Name = "frmMas_User"
        Me.Text = "Master User"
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
        Me.tabPBranch.ResumeLayout(False)
        Me.tabPBranch.PerformLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPAccGrp.ResumeLayout(False)
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPUser.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents pnlData As System.Windows.Forms.Panel
    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents pnlSave As System.Windows.Forms.Panel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents pnlData2 As System.Windows.Forms.Panel
    Friend WithEvents txtKTPNo As System.Windows.Forms.TextBox
    Friend WithEvents lblKTP As System.Windows.Forms.Label
    Friend WithEvents lblJoinDate As System.Windows.Forms.Label
    Friend WithEvents dtpJoinDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblPass As System.Windows.Forms.Label
    Friend WithEvents txtPhone2 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPhone1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblAddr As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkStsActive As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSearchBranchName As System.Windows.Forms.TextBox
    Friend WithEvents txtSearchBranchID As System.Windows.Forms.TextBox
    Friend WithEvents lblUpdate As System.Windows.Forms.Label
    Friend WithEvents lblEntry As System.Windows.Forms.Label
    Friend WithEvents pnlBtn As System.Windows.Forms.Panel
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents tabC As System.Windows.Forms.TabControl
    Friend WithEvents tabPBranch As System.Windows.Forms.TabPage
    Friend WithEvents tabPAccGrp As System.Windows.Forms.TabPage
    Friend WithEvents dg2 As System.Windows.Forms.DataGridView
    Friend WithEvents dg3 As System.Windows.Forms.DataGridView
    Friend WithEvents dg1_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_StsActive As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dg1_Id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtConfPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TabPUser As System.Windows.Forms.TabPage
    Friend WithEvents dg2_Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dg2_BranchID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_BranchName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dg3_AccGrpID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_AccGrpName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents cboZone As System.Windows.Forms.ComboBox
    Friend WithEvents txtFilterBranch As System.Windows.Forms.TextBox
    Friend WithEvents btnFilterBranch As System.Windows.Forms.Button
    Friend WithEvents chkSelectAll As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
End Class

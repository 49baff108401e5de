<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMas_BranchWH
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMas_BranchWH))
        Dim dg1_HeaderCellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dg1_DefaultCellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dg1_RowHeaderCellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dg1_NoCellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dg2_HeaderCellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dg2_DefaultCellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dg2_RowHeaderCellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.chkActiveOnly = New System.Windows.Forms.CheckBox
        Me.btnSearch = New System.Windows.Forms.Button
        Me.pnlBtn = New System.Windows.Forms.Panel
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.pnlSave = New System.Windows.Forms.Panel
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.dg1 = New System.Windows.Forms.DataGridView
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_StsActive = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.dg1_Id = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_Desc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pnlData = New System.Windows.Forms.Panel
        Me.lblUpdate = New System.Windows.Forms.Label
        Me.lblEntry = New System.Windows.Forms.Label
        Me.lblMode = New System.Windows.Forms.Label
        Me.btnImport = New System.Windows.Forms.Button
        Me.pnlData2 = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblID = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.txtPhone2 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtFax1 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboSubRegion = New System.Windows.Forms.ComboBox
        Me.txtPhone1 = New System.Windows.Forms.TextBox
        Me.txtID = New System.Windows.Forms.TextBox
        Me.txtFax2 = New System.Windows.Forms.TextBox
        Me.chkStsActive = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.txtAddress = New System.Windows.Forms.TextBox
        Me.txtPIC = New System.Windows.Forms.TextBox
        Me.txtName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.dg2 = New System.Windows.Forms.DataGridView
        Me.dg2_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.dg2_ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_Name = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_Monday = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.dg2_Tuesday = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.dg2_Wednesday = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.dg2_Thursday = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.dg2_Friday = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.dg2_Saturday = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.dg2_Sunday = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.TabCData = New System.Windows.Forms.TabControl
        Me.TabPInfo = New System.Windows.Forms.TabPage
        Me.TabPSchedule = New System.Windows.Forms.TabPage
        Me.ofdExcel = New System.Windows.Forms.OpenFileDialog
        Me.pnlImport = New System.Windows.Forms.Panel
        Me.btnBrowseImp = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtFileExcel = New System.Windows.Forms.TextBox
        Me.lblModeEdit = New System.Windows.Forms.Label
        Me.btnOKImp = New System.Windows.Forms.Button
        Me.btnCancelImp = New System.Windows.Forms.Button
        Me.pnlHeader.SuspendLayout()
        Me.pnlBtn.SuspendLayout()
        Me.pnlSave.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlData.SuspendLayout()
        Me.pnlData2.SuspendLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabCData.SuspendLayout()
        Me.TabPInfo.SuspendLayout()
        Me.TabPSchedule.SuspendLayout()
        Me.pnlImport.SuspendLayout()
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
        Me.pnlHeader.Controls.Add(Me.Label1)
        Me.pnlHeader.Controls.Add(Me.pnlSave)
        Me.pnlHeader.Controls.Add(Me.lblTitle)
        Me.pnlHeader.Location = New System.Drawing.Point(3, 3)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(990, 73)
        Me.pnlHeader.TabIndex = 0
        '
        'chkActiveOnly
        '
        Me.chkActiveOnly.AutoSize = True
        Me.chkActiveOnly.Checked = True
        Me.chkActiveOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkActiveOnly.Location = New System.Drawing.Point(404, 49)
        Me.chkActiveOnly.Name = "chkActiveOnly"
        Me.chkActiveOnly.Size = New System.Drawing.Size(105, 17)
        Me.chkActiveOnly.TabIndex = 50
        Me.chkActiveOnly.Text = "Active items only"
        Me.chkActiveOnly.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        Me.btnSearch.Image = My.Resources.Resources.search_13
        Me.btnSearch.Location = New System.Drawing.Point(348, 43)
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
        Me.pnlBtn.Location = New System.Drawing.Point(611, 3)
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Search"
        '
        'pnlSave
        '
        Me.pnlSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSave.Controls.Add(Me.btnSave)
        Me.pnlSave.Controls.Add(Me.btnCancel)
        Me.pnlSave.Location = New System.Drawing.Point(801, 42)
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
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(3, 3)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(443, 36)
        Me.lblTitle.TabIndex = 4
        Me.lblTitle.Text = "Master Branch (Warehouse)"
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
        dg1_HeaderCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dg1_HeaderCellStyle.BackColor = System.Drawing.Color.Gainsboro
        dg1_HeaderCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dg1_HeaderCellStyle.ForeColor = System.Drawing.SystemColors.WindowText
        dg1_HeaderCellStyle.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dg1_HeaderCellStyle.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dg1_HeaderCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.ColumnHeadersDefaultCellStyle = dg1_HeaderCellStyle
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_StsActive, Me.dg1_Id, Me.dg1_Desc})
        dg1_DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dg1_DefaultCellStyle.BackColor = System.Drawing.SystemColors.Window
        dg1_DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dg1_DefaultCellStyle.ForeColor = System.Drawing.SystemColors.ControlText
        dg1_DefaultCellStyle.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dg1_DefaultCellStyle.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dg1_DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg1.DefaultCellStyle = dg1_DefaultCellStyle
        Me.dg1.EnableHeadersVisualStyles = False
        Me.dg1.Location = New System.Drawing.Point(3, 81)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        dg1_RowHeaderCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dg1_RowHeaderCellStyle.BackColor = System.Drawing.SystemColors.Control
        dg1_RowHeaderCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dg1_RowHeaderCellStyle.ForeColor = System.Drawing.SystemColors.WindowText
        dg1_RowHeaderCellStyle.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dg1_RowHeaderCellStyle.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dg1_RowHeaderCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.RowHeadersDefaultCellStyle = dg1_RowHeaderCellStyle
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(417, 525)
        Me.dg1.TabIndex = 1
        '
        'dg1_No
        '
        dg1_NoCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_No.DefaultCellStyle = dg1_NoCellStyle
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
        Me.pnlData.Controls.Add(Me.lblMode)
        Me.pnlData.Location = New System.Drawing.Point(426, 81)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Size = New System.Drawing.Size(567, 525)
        Me.pnlData.TabIndex = 2
        '
        'lblUpdate
        '
        Me.lblUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblUpdate.AutoSize = True
        Me.lblUpdate.Location = New System.Drawing.Point(3, 507)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(57, 13)
        Me.lblUpdate.TabIndex = 28
        Me.lblUpdate.Text = "Update By"
        '
        'lblEntry
        '
        Me.lblEntry.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEntry.AutoSize = True
        Me.lblEntry.Location = New System.Drawing.Point(3, 488)
        Me.lblEntry.Name = "lblEntry"
        Me.lblEntry.Size = New System.Drawing.Size(46, 13)
        Me.lblEntry.TabIndex = 27
        Me.lblEntry.Text = "Entry By"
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
        'btnImport
        '
        Me.btnImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnImport.Location = New System.Drawing.Point(6, 409)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(75, 22)
        Me.btnImport.TabIndex = 29
        Me.btnImport.Text = "&Import Excel"
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'pnlData2
        '
        Me.pnlData2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlData2.AutoScroll = True
        Me.pnlData2.Controls.Add(Me.Label7)
        Me.pnlData2.Controls.Add(Me.lblID)
        Me.pnlData2.Controls.Add(Me.Label5)
        Me.pnlData2.Controls.Add(Me.txtEmail)
        Me.pnlData2.Controls.Add(Me.txtPhone2)
        Me.pnlData2.Controls.Add(Me.Label10)
        Me.pnlData2.Controls.Add(Me.txtFax1)
        Me.pnlData2.Controls.Add(Me.Label9)
        Me.pnlData2.Controls.Add(Me.Label6)
        Me.pnlData2.Controls.Add(Me.Label4)
        Me.pnlData2.Controls.Add(Me.cboSubRegion)
        Me.pnlData2.Controls.Add(Me.txtPhone1)
        Me.pnlData2.Controls.Add(Me.txtID)
        Me.pnlData2.Controls.Add(Me.txtFax2)
        Me.pnlData2.Controls.Add(Me.chkStsActive)
        Me.pnlData2.Controls.Add(Me.Label3)
        Me.pnlData2.Controls.Add(Me.lblName)
        Me.pnlData2.Controls.Add(Me.txtAddress)
        Me.pnlData2.Controls.Add(Me.txtPIC)
        Me.pnlData2.Controls.Add(Me.txtName)
        Me.pnlData2.Controls.Add(Me.Label2)
        Me.pnlData2.Location = New System.Drawing.Point(0, 0)
        Me.pnlData2.Name = "pnlData2"
        Me.pnlData2.Size = New System.Drawing.Size(556, 434)
        Me.pnlData2.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "PIC"
        '
        'lblID
        '
        Me.lblID.AutoSize = True
        Me.lblID.Location = New System.Drawing.Point(10, 12)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(55, 13)
        Me.lblID.TabIndex = 0
        Me.lblID.Text = "Branch ID"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 221)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Fax 1"
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.Color.White
        Me.txtEmail.Location = New System.Drawing.Point(129, 244)
        Me.txtEmail.MaxLength = 20
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(408, 20)
        Me.txtEmail.TabIndex = 21
        '
        'txtPhone2
        '
        Me.txtPhone2.BackColor = System.Drawing.Color.White
        Me.txtPhone2.Location = New System.Drawing.Point(397, 192)
        Me.txtPhone2.MaxLength = 20
        Me.txtPhone2.Name = "txtPhone2"
        Me.txtPhone2.Size = New System.Drawing.Size(140, 20)
        Me.txtPhone2.TabIndex = 15
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 247)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(32, 13)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Email"
        '
        'txtFax1
        '
        Me.txtFax1.BackColor = System.Drawing.Color.White
        Me.txtFax1.Location = New System.Drawing.Point(129, 218)
        Me.txtFax1.MaxLength = 20
        Me.txtFax1.Name = "txtFax1"
        Me.txtFax1.Size = New System.Drawing.Size(140, 20)
        Me.txtFax1.TabIndex = 17
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 90)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(63, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Sub Region"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(275, 195)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Phone 2"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(275, 221)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Fax 2"
        '
        'cboSubRegion
        '
        Me.cboSubRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSubRegion.FormattingEnabled = True
        Me.cboSubRegion.Items.AddRange(New Object() {"Zone 1", "Zone 2", "Zone 3", "Zone 4"})
        Me.cboSubRegion.Location = New System.Drawing.Point(129, 87)
        Me.cboSubRegion.Name = "cboSubRegion"
        Me.cboSubRegion.Size = New System.Drawing.Size(408, 21)
        Me.cboSubRegion.TabIndex = 9
        '
        'txtPhone1
        '
        Me.txtPhone1.BackColor = System.Drawing.Color.White
        Me.txtPhone1.Location = New System.Drawing.Point(129, 192)
        Me.txtPhone1.MaxLength = 20
        Me.txtPhone1.Name = "txtPhone1"
        Me.txtPhone1.Size = New System.Drawing.Size(140, 20)
        Me.txtPhone1.TabIndex = 13
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.White
        Me.txtID.Location = New System.Drawing.Point(129, 9)
        Me.txtID.MaxLength = 20
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(140, 20)
        Me.txtID.TabIndex = 1
        '
        'txtFax2
        '
        Me.txtFax2.BackColor = System.Drawing.Color.White
        Me.txtFax2.Location = New System.Drawing.Point(397, 218)
        Me.txtFax2.MaxLength = 20
        Me.txtFax2.Name = "txtFax2"
        Me.txtFax2.Size = New System.Drawing.Size(140, 20)
        Me.txtFax2.TabIndex = 19
        '
        'chkStsActive
        '
        Me.chkStsActive.AutoSize = True
        Me.chkStsActive.Enabled = False
        Me.chkStsActive.Location = New System.Drawing.Point(481, 11)
        Me.chkStsActive.Name = "chkStsActive"
        Me.chkStsActive.Size = New System.Drawing.Size(56, 17)
        Me.chkStsActive.TabIndex = 2
        Me.chkStsActive.Text = "Active"
        Me.chkStsActive.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkStsActive.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 195)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Phone 1"
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(10, 38)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(72, 13)
        Me.lblName.TabIndex = 3
        Me.lblName.Text = "Branch Name"
        '
        'txtAddress
        '
        Me.txtAddress.BackColor = System.Drawing.Color.White
        Me.txtAddress.Location = New System.Drawing.Point(129, 114)
        Me.txtAddress.MaxLength = 500
        Me.txtAddress.Multiline = True
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(408, 72)
        Me.txtAddress.TabIndex = 11
        '
        'txtPIC
        '
        Me.txtPIC.BackColor = System.Drawing.Color.White
        Me.txtPIC.Location = New System.Drawing.Point(129, 61)
        Me.txtPIC.MaxLength = 100
        Me.txtPIC.Name = "txtPIC"
        Me.txtPIC.Size = New System.Drawing.Size(408, 20)
        Me.txtPIC.TabIndex = 5
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.White
        Me.txtName.Location = New System.Drawing.Point(129, 35)
        Me.txtName.MaxLength = 100
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(408, 20)
        Me.txtName.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 117)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Address"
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
        dg2_HeaderCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dg2_HeaderCellStyle.BackColor = System.Drawing.Color.Gainsboro
        dg2_HeaderCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dg2_HeaderCellStyle.ForeColor = System.Drawing.SystemColors.WindowText
        dg2_HeaderCellStyle.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dg2_HeaderCellStyle.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dg2_HeaderCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2.ColumnHeadersDefaultCellStyle = dg2_HeaderCellStyle
        Me.dg2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg2_Check, Me.dg2_ID, Me.dg2_Name, Me.dg2_Monday, Me.dg2_Tuesday, Me.dg2_Wednesday, Me.dg2_Thursday, Me.dg2_Friday, Me.dg2_Saturday, Me.dg2_Sunday})
        dg2_DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dg2_DefaultCellStyle.BackColor = System.Drawing.SystemColors.Window
        dg2_DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dg2_DefaultCellStyle.ForeColor = System.Drawing.SystemColors.ControlText
        dg2_DefaultCellStyle.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dg2_DefaultCellStyle.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dg2_DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg2.DefaultCellStyle = dg2_DefaultCellStyle
        Me.dg2.EnableHeadersVisualStyles = False
        Me.dg2.Location = New System.Drawing.Point(6, 6)
        Me.dg2.MultiSelect = False
        Me.dg2.Name = "dg2"
        dg2_RowHeaderCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dg2_RowHeaderCellStyle.BackColor = System.Drawing.SystemColors.Control
        dg2_RowHeaderCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dg2_RowHeaderCellStyle.ForeColor = System.Drawing.SystemColors.WindowText
        dg2_RowHeaderCellStyle.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dg2_RowHeaderCellStyle.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dg2_RowHeaderCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2.RowHeadersDefaultCellStyle = dg2_RowHeaderCellStyle
        Me.dg2.RowHeadersVisible = False
        Me.dg2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg2.Size = New System.Drawing.Size(544, 401)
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
        'dg2_ID
        '
        Me.dg2_ID.HeaderText = "Store ID"
        Me.dg2_ID.Name = "dg2_ID"
        Me.dg2_ID.ReadOnly = True
        Me.dg2_ID.Width = 120
        '
        'dg2_Name
        '
        Me.dg2_Name.HeaderText = "Store Name"
        Me.dg2_Name.Name = "dg2_Name"
        Me.dg2_Name.ReadOnly = True
        Me.dg2_Name.Width = 330
        '
        'dg2_Monday
        '
        Me.dg2_Monday.HeaderText = "Mon"
        Me.dg2_Monday.Name = "dg2_Monday"
        Me.dg2_Monday.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2_Monday.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dg2_Monday.Width = 40
        '
        'dg2_Tuesday
        '
        Me.dg2_Tuesday.HeaderText = "Tue"
        Me.dg2_Tuesday.Name = "dg2_Tuesday"
        Me.dg2_Tuesday.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2_Tuesday.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dg2_Tuesday.Width = 40
        '
        'dg2_Wednesday
        '
        Me.dg2_Wednesday.HeaderText = "Wed"
        Me.dg2_Wednesday.Name = "dg2_Wednesday"
        Me.dg2_Wednesday.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2_Wednesday.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dg2_Wednesday.Width = 40
        '
        'dg2_Thursday
        '
        Me.dg2_Thursday.HeaderText = "Thu"
        Me.dg2_Thursday.Name = "dg2_Thursday"
        Me.dg2_Thursday.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2_Thursday.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dg2_Thursday.Width = 40
        '
        'dg2_Friday
        '
        Me.dg2_Friday.HeaderText = "Fri"
        Me.dg2_Friday.Name = "dg2_Friday"
        Me.dg2_Friday.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2_Friday.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dg2_Friday.Width = 40
        '
        'dg2_Saturday
        '
        Me.dg2_Saturday.HeaderText = "Sat"
        Me.dg2_Saturday.Name = "dg2_Saturday"
        Me.dg2_Saturday.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2_Saturday.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dg2_Saturday.Width = 40
        '
        'dg2_Sunday
        '
        Me.dg2_Sunday.HeaderText = "Sun"
        Me.dg2_Sunday.Name = "dg2_Sunday"
        Me.dg2_Sunday.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2_Sunday.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dg2_Sunday.Width = 40
        '
        'TabCData
        '
        Me.TabCData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabCData.Controls.Add(Me.TabPInfo)
        Me.TabCData.Controls.Add(Me.TabPSchedule)
        Me.TabCData.Location = New System.Drawing.Point(426, 107)
        Me.TabCData.Name = "TabCData"
        Me.TabCData.SelectedIndex = 0
        Me.TabCData.Size = New System.Drawing.Size(564, 460)
        Me.TabCData.TabIndex = 29
        '
        'TabPInfo
        '
        Me.TabPInfo.Controls.Add(Me.pnlData2)
        Me.TabPInfo.Location = New System.Drawing.Point(4, 22)
        Me.TabPInfo.Name = "TabPInfo"
        Me.TabPInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPInfo.Size = New System.Drawing.Size(556, 434)
        Me.TabPInfo.TabIndex = 0
        Me.TabPInfo.Text = "Warehouse Info"
        Me.TabPInfo.UseVisualStyleBackColor = True
        '
        'TabPSchedule
        '
        Me.TabPSchedule.Controls.Add(Me.btnImport)
        Me.TabPSchedule.Controls.Add(Me.dg2)
        Me.TabPSchedule.Location = New System.Drawing.Point(4, 22)
        Me.TabPSchedule.Name = "TabPSchedule"
        Me.TabPSchedule.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPSchedule.Size = New System.Drawing.Size(556, 434)
        Me.TabPSchedule.TabIndex = 1
        Me.TabPSchedule.Text = "Delivery Schedule"
        Me.TabPSchedule.UseVisualStyleBackColor = True
        '
        'ofdExcel
        '
        Me.ofdExcel.FileName = "OpenFileDialog1"
        '
        'pnlImport
        '
        Me.pnlImport.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlImport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlImport.Controls.Add(Me.btnBrowseImp)
        Me.pnlImport.Controls.Add(Me.Label8)
        Me.pnlImport.Controls.Add(Me.txtFileExcel)
        Me.pnlImport.Controls.Add(Me.lblModeEdit)
        Me.pnlImport.Controls.Add(Me.btnOKImp)
        Me.pnlImport.Controls.Add(Me.btnCancelImp)
        Me.pnlImport.Location = New System.Drawing.Point(250, 215)
        Me.pnlImport.Name = "pnlImport"
        Me.pnlImport.Size = New System.Drawing.Size(475, 120)
        Me.pnlImport.TabIndex = 31
        Me.pnlImport.Visible = False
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
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(4, 36)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 13)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "File Location"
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
        Me.btnOKImp.Image = My.Resources.Resources.checkmark_26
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
        Me.btnCancelImp.Image = My.Resources.Resources.undo_26
        Me.btnCancelImp.Location = New System.Drawing.Point(381, 77)
        Me.btnCancelImp.Name = "btnCancelImp"
        Me.btnCancelImp.Size = New System.Drawing.Size(89, 38)
        Me.btnCancelImp.TabIndex = 5
        Me.btnCancelImp.Text = "&Cancel"
        Me.btnCancelImp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancelImp.UseVisualStyleBackColor = True
        '
        'frmMas_BranchWH
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(994, 608)
        Me.Controls.Add(Me.pnlImport)
        Me.Controls.Add(Me.TabCData)
        Me.Controls.Add(Me.pnlData)
        Me.Controls.Add(Me.dg1)
        Me.Controls.Add(Me.pnlHeader)
        Me.Name = "frmMas_BranchWH"
        Me.Text = "Master Branch (Warehouse)"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlBtn.ResumeLayout(False)
        Me.pnlSave.ResumeLayout(False)
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlData.ResumeLayout(False)
        Me.pnlData.PerformLayout()
        Me.pnlData2.ResumeLayout(False)
        Me.pnlData2.PerformLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabCData.ResumeLayout(False)
        Me.TabPInfo.ResumeLayout(False)
        Me.TabPSchedule.ResumeLayout(False)
        Me.pnlImport.ResumeLayout(False)
        Me.pnlImport.PerformLayout()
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
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents dg1_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_StsActive As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dg1_Id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Desc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlData2 As System.Windows.Forms.Panel
    Friend WithEvents dg2 As System.Windows.Forms.DataGridView
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pnlBtn As System.Windows.Forms.Panel
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents lblUpdate As System.Windows.Forms.Label
    Friend WithEvents lblEntry As System.Windows.Forms.Label
    Friend WithEvents TabCData As System.Windows.Forms.TabControl
    Friend WithEvents TabPInfo As System.Windows.Forms.TabPage
    Friend WithEvents TabPSchedule As System.Windows.Forms.TabPage
    Friend WithEvents dg2_Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dg2_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Monday As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dg2_Tuesday As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dg2_Wednesday As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dg2_Thursday As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dg2_Friday As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dg2_Saturday As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dg2_Sunday As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents chkActiveOnly As System.Windows.Forms.CheckBox
    Friend WithEvents ofdExcel As System.Windows.Forms.OpenFileDialog
    Friend WithEvents pnlImport As System.Windows.Forms.Panel
    Friend WithEvents btnBrowseImp As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtFileExcel As System.Windows.Forms.TextBox
    Friend WithEvents lblModeEdit As System.Windows.Forms.Label
    Friend WithEvents btnOKImp As System.Windows.Forms.Button
    Friend WithEvents btnCancelImp As System.Windows.Forms.Button
End Class

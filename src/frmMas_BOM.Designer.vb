<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMas_BOM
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.btnSearch = New System.Windows.Forms.Button
        Me.pnlSave = New System.Windows.Forms.Panel
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.pnlBtn = New System.Windows.Forms.Panel
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.dg1 = New System.Windows.Forms.DataGridView
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_Id = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_Desc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pnlData = New System.Windows.Forms.Panel
        Me.pnlData2 = New System.Windows.Forms.Panel
        Me.lblUpdate = New System.Windows.Forms.Label
        Me.pnlEdit = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.btnCancelEditSrc = New System.Windows.Forms.Button
        Me.btnEditSrc = New System.Windows.Forms.Button
        Me.cboUOMEdit = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtQtyEdit = New System.Windows.Forms.TextBox
        Me.txtNameSourceEdit = New System.Windows.Forms.TextBox
        Me.txtIDSourceEdit = New System.Windows.Forms.TextBox
        Me.txtUOM = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.pnlInput = New System.Windows.Forms.Panel
        Me.btnDel = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.cboUOMSource = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtQtySource = New System.Windows.Forms.TextBox
        Me.txtNameSource = New System.Windows.Forms.TextBox
        Me.txtIDSource = New System.Windows.Forms.TextBox
        Me.dg2 = New System.Windows.Forms.DataGridView
        Me.dg2_No = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_ItemSID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_ItemSName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_QtyS = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_UOMS = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.txtID = New System.Windows.Forms.TextBox
        Me.lblID = New System.Windows.Forms.Label
        Me.lblMode = New System.Windows.Forms.Label
        Me.pnlHeader.SuspendLayout()
        Me.pnlSave.SuspendLayout()
        Me.pnlBtn.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlData.SuspendLayout()
        Me.pnlData2.SuspendLayout()
        Me.pnlEdit.SuspendLayout()
        Me.pnlInput.SuspendLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHeader.Controls.Add(Me.btnSearch)
        Me.pnlHeader.Controls.Add(Me.pnlSave)
        Me.pnlHeader.Controls.Add(Me.pnlBtn)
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
        Me.btnSearch.Location = New System.Drawing.Point(348, 44)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(28, 26)
        Me.btnSearch.TabIndex = 48
        Me.btnSearch.Text = "&"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'pnlSave
        '
        Me.pnlSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSave.Controls.Add(Me.btnSave)
        Me.pnlSave.Controls.Add(Me.btnCancel)
        Me.pnlSave.Location = New System.Drawing.Point(716, 47)
        Me.pnlSave.Name = "pnlSave"
        Me.pnlSave.Size = New System.Drawing.Size(186, 44)
        Me.pnlSave.TabIndex = 47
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
        'pnlBtn
        '
        Me.pnlBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlBtn.Controls.Add(Me.btnExit)
        Me.pnlBtn.Controls.Add(Me.btnDelete)
        Me.pnlBtn.Controls.Add(Me.btnEdit)
        Me.pnlBtn.Location = New System.Drawing.Point(621, 3)
        Me.pnlBtn.Name = "pnlBtn"
        Me.pnlBtn.Size = New System.Drawing.Size(281, 44)
        Me.pnlBtn.TabIndex = 45
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Image = My.Resources.Resources.delete_26
        Me.btnExit.Location = New System.Drawing.Point(191, 3)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(89, 38)
        Me.btnExit.TabIndex = 5
        Me.btnExit.Text = "E&xit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Image = My.Resources.Resources.minus_26
        Me.btnDelete.Location = New System.Drawing.Point(96, 3)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(89, 38)
        Me.btnDelete.TabIndex = 4
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Image = My.Resources.Resources.edit_26
        Me.btnEdit.Location = New System.Drawing.Point(1, 3)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(89, 38)
        Me.btnEdit.TabIndex = 3
        Me.btnEdit.Text = "&Modify"
        Me.btnEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        Me.txtSearch.BackColor = System.Drawing.Color.White
        Me.txtSearch.Location = New System.Drawing.Point(97, 48)
        Me.txtSearch.MaxLength = 100
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(245, 20)
        Me.txtSearch.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(5, 51)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Search"
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(3, 3)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(419, 36)
        Me.lblTitle.TabIndex = 3
        Me.lblTitle.Text = "Master Bill Of Material (BOM)"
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
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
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
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_No.DefaultCellStyle = DataGridViewCellStyle1
        Me.dg1_No.HeaderText = "No"
        Me.dg1_No.Name = "dg1_No"
        Me.dg1_No.ReadOnly = True
        Me.dg1_No.Width = 40
        '
        'dg1_Id
        '
        Me.dg1_Id.HeaderText = "Item ID"
        Me.dg1_Id.Name = "dg1_Id"
        Me.dg1_Id.ReadOnly = True
        Me.dg1_Id.Width = 120
        '
        'dg1_Desc
        '
        Me.dg1_Desc.HeaderText = "Item Name"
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
        Me.pnlData.Location = New System.Drawing.Point(426, 85)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Size = New System.Drawing.Size(576, 567)
        Me.pnlData.TabIndex = 2
        '
        'pnlData2
        '
        Me.pnlData2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlData2.AutoScroll = True
        Me.pnlData2.Controls.Add(Me.lblUpdate)
        Me.pnlData2.Controls.Add(Me.pnlEdit)
        Me.pnlData2.Controls.Add(Me.txtUOM)
        Me.pnlData2.Controls.Add(Me.Label2)
        Me.pnlData2.Controls.Add(Me.pnlInput)
        Me.pnlData2.Controls.Add(Me.dg2)
        Me.pnlData2.Controls.Add(Me.txtName)
        Me.pnlData2.Controls.Add(Me.lblName)
        Me.pnlData2.Controls.Add(Me.txtID)
        Me.pnlData2.Controls.Add(Me.lblID)
        Me.pnlData2.Location = New System.Drawing.Point(0, 32)
        Me.pnlData2.Name = "pnlData2"
        Me.pnlData2.Size = New System.Drawing.Size(568, 530)
        Me.pnlData2.TabIndex = 1
        '
        'lblUpdate
        '
        Me.lblUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblUpdate.AutoSize = True
        Me.lblUpdate.Location = New System.Drawing.Point(3, 514)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(57, 13)
        Me.lblUpdate.TabIndex = 10
        Me.lblUpdate.Text = "Update By"
        '
        'pnlEdit
        '
        Me.pnlEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlEdit.Controls.Add(Me.Label7)
        Me.pnlEdit.Controls.Add(Me.btnCancelEditSrc)
        Me.pnlEdit.Controls.Add(Me.btnEditSrc)
        Me.pnlEdit.Controls.Add(Me.cboUOMEdit)
        Me.pnlEdit.Controls.Add(Me.Label4)
        Me.pnlEdit.Controls.Add(Me.Label6)
        Me.pnlEdit.Controls.Add(Me.txtQtyEdit)
        Me.pnlEdit.Controls.Add(Me.txtNameSourceEdit)
        Me.pnlEdit.Controls.Add(Me.txtIDSourceEdit)
        Me.pnlEdit.Enabled = False
        Me.pnlEdit.Location = New System.Drawing.Point(13, 429)
        Me.pnlEdit.Name = "pnlEdit"
        Me.pnlEdit.Size = New System.Drawing.Size(524, 76)
        Me.pnlEdit.TabIndex = 8
        Me.pnlEdit.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(-3, 1)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(159, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Change Item Source Detail"
        '
        'btnCancelEditSrc
        '
        Me.btnCancelEditSrc.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelEditSrc.Image = My.Resources.Resources.undo_13
        Me.btnCancelEditSrc.Location = New System.Drawing.Point(492, 22)
        Me.btnCancelEditSrc.Name = "btnCancelEditSrc"
        Me.btnCancelEditSrc.Size = New System.Drawing.Size(32, 23)
        Me.btnCancelEditSrc.TabIndex = 8
        Me.btnCancelEditSrc.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCancelEditSrc.UseVisualStyleBackColor = True
        '
        'btnEditSrc
        '
        Me.btnEditSrc.Font = New System.Drawing.Font("Bauhaus 93", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditSrc.Image = My.Resources.Resources.checkmark_13
        Me.btnEditSrc.Location = New System.Drawing.Point(454, 22)
        Me.btnEditSrc.Name = "btnEditSrc"
        Me.btnEditSrc.Size = New System.Drawing.Size(32, 23)
        Me.btnEditSrc.TabIndex = 7
        Me.btnEditSrc.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEditSrc.UseVisualStyleBackColor = True
        '
        'cboUOMEdit
        '
        Me.cboUOMEdit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUOMEdit.FormattingEnabled = True
        Me.cboUOMEdit.Items.AddRange(New Object() {"Unit 1", "Unit 2", "Unit 3", "Unit 4"})
        Me.cboUOMEdit.Location = New System.Drawing.Point(338, 22)
        Me.cboUOMEdit.Name = "cboUOMEdit"
        Me.cboUOMEdit.Size = New System.Drawing.Size(92, 21)
        Me.cboUOMEdit.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(247, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Qty"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(-3, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(67, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Item Source "
        '
        'txtQtyEdit
        '
        Me.txtQtyEdit.Location = New System.Drawing.Point(276, 23)
        Me.txtQtyEdit.MaxLength = 20
        Me.txtQtyEdit.Name = "txtQtyEdit"
        Me.txtQtyEdit.Size = New System.Drawing.Size(56, 20)
        Me.txtQtyEdit.TabIndex = 5
        Me.txtQtyEdit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNameSourceEdit
        '
        Me.txtNameSourceEdit.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtNameSourceEdit.Location = New System.Drawing.Point(88, 49)
        Me.txtNameSourceEdit.MaxLength = 20
        Me.txtNameSourceEdit.Name = "txtNameSourceEdit"
        Me.txtNameSourceEdit.ReadOnly = True
        Me.txtNameSourceEdit.Size = New System.Drawing.Size(342, 20)
        Me.txtNameSourceEdit.TabIndex = 3
        Me.txtNameSourceEdit.TabStop = False
        '
        'txtIDSourceEdit
        '
        Me.txtIDSourceEdit.BackColor = System.Drawing.Color.Gainsboro
        Me.txtIDSourceEdit.Location = New System.Drawing.Point(88, 22)
        Me.txtIDSourceEdit.MaxLength = 20
        Me.txtIDSourceEdit.Name = "txtIDSourceEdit"
        Me.txtIDSourceEdit.ReadOnly = True
        Me.txtIDSourceEdit.Size = New System.Drawing.Size(139, 20)
        Me.txtIDSourceEdit.TabIndex = 2
        '
        'txtUOM
        '
        Me.txtUOM.BackColor = System.Drawing.Color.Gainsboro
        Me.txtUOM.Location = New System.Drawing.Point(131, 61)
        Me.txtUOM.MaxLength = 100
        Me.txtUOM.Name = "txtUOM"
        Me.txtUOM.ReadOnly = True
        Me.txtUOM.Size = New System.Drawing.Size(139, 20)
        Me.txtUOM.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Base UOM"
        '
        'pnlInput
        '
        Me.pnlInput.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlInput.Controls.Add(Me.btnDel)
        Me.pnlInput.Controls.Add(Me.btnAdd)
        Me.pnlInput.Controls.Add(Me.cboUOMSource)
        Me.pnlInput.Controls.Add(Me.Label1)
        Me.pnlInput.Controls.Add(Me.Label3)
        Me.pnlInput.Controls.Add(Me.txtQtySource)
        Me.pnlInput.Controls.Add(Me.txtNameSource)
        Me.pnlInput.Controls.Add(Me.txtIDSource)
        Me.pnlInput.Location = New System.Drawing.Point(13, 367)
        Me.pnlInput.Name = "pnlInput"
        Me.pnlInput.Size = New System.Drawing.Size(524, 56)
        Me.pnlInput.TabIndex = 7
        '
        'btnDel
        '
        Me.btnDel.Font = New System.Drawing.Font("Bauhaus 93", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDel.Image = My.Resources.Resources.minus2_13
        Me.btnDel.Location = New System.Drawing.Point(492, 5)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(32, 23)
        Me.btnDel.TabIndex = 7
        Me.btnDel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.Image = My.Resources.Resources.plus2_13
        Me.btnAdd.Location = New System.Drawing.Point(454, 5)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(32, 23)
        Me.btnAdd.TabIndex = 6
        Me.btnAdd.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'cboUOMSource
        '
        Me.cboUOMSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUOMSource.FormattingEnabled = True
        Me.cboUOMSource.Items.AddRange(New Object() {"Unit 1", "Unit 2", "Unit 3", "Unit 4"})
        Me.cboUOMSource.Location = New System.Drawing.Point(338, 5)
        Me.cboUOMSource.Name = "cboUOMSource"
        Me.cboUOMSource.Size = New System.Drawing.Size(92, 21)
        Me.cboUOMSource.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(247, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Qty"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(-3, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Item Source [F1]"
        '
        'txtQtySource
        '
        Me.txtQtySource.Location = New System.Drawing.Point(276, 6)
        Me.txtQtySource.MaxLength = 20
        Me.txtQtySource.Name = "txtQtySource"
        Me.txtQtySource.Size = New System.Drawing.Size(56, 20)
        Me.txtQtySource.TabIndex = 4
        Me.txtQtySource.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNameSource
        '
        Me.txtNameSource.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtNameSource.Location = New System.Drawing.Point(88, 32)
        Me.txtNameSource.MaxLength = 20
        Me.txtNameSource.Name = "txtNameSource"
        Me.txtNameSource.ReadOnly = True
        Me.txtNameSource.Size = New System.Drawing.Size(342, 20)
        Me.txtNameSource.TabIndex = 2
        Me.txtNameSource.TabStop = False
        '
        'txtIDSource
        '
        Me.txtIDSource.Location = New System.Drawing.Point(88, 5)
        Me.txtIDSource.MaxLength = 20
        Me.txtIDSource.Name = "txtIDSource"
        Me.txtIDSource.Size = New System.Drawing.Size(139, 20)
        Me.txtIDSource.TabIndex = 1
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
        Me.dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg2_No, Me.dg2_ItemSID, Me.dg2_ItemSName, Me.dg2_QtyS, Me.dg2_UOMS})
        Me.dg2.EnableHeadersVisualStyles = False
        Me.dg2.Location = New System.Drawing.Point(13, 105)
        Me.dg2.MultiSelect = False
        Me.dg2.Name = "dg2"
        Me.dg2.ReadOnly = True
        Me.dg2.RowHeadersVisible = False
        Me.dg2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg2.Size = New System.Drawing.Size(524, 261)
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
        'dg2_ItemSID
        '
        Me.dg2_ItemSID.HeaderText = "Item Source ID"
        Me.dg2_ItemSID.Name = "dg2_ItemSID"
        Me.dg2_ItemSID.ReadOnly = True
        Me.dg2_ItemSID.Width = 120
        '
        'dg2_ItemSName
        '
        Me.dg2_ItemSName.HeaderText = "Item Source Name"
        Me.dg2_ItemSName.Name = "dg2_ItemSName"
        Me.dg2_ItemSName.ReadOnly = True
        Me.dg2_ItemSName.Width = 200
        '
        'dg2_QtyS
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_QtyS.DefaultCellStyle = DataGridViewCellStyle4
        Me.dg2_QtyS.HeaderText = "Qty"
        Me.dg2_QtyS.Name = "dg2_QtyS"
        Me.dg2_QtyS.ReadOnly = True
        Me.dg2_QtyS.Width = 60
        '
        'dg2_UOMS
        '
        Me.dg2_UOMS.HeaderText = "UOM"
        Me.dg2_UOMS.Name = "dg2_UOMS"
        Me.dg2_UOMS.ReadOnly = True
        Me.dg2_UOMS.Width = 50
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.Gainsboro
        Me.txtName.Location = New System.Drawing.Point(131, 35)
        Me.txtName.MaxLength = 100
        Me.txtName.Name = "txtName"
        Me.txtName.ReadOnly = True
        Me.txtName.Size = New System.Drawing.Size(406, 20)
        Me.txtName.TabIndex = 4
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(10, 38)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(58, 13)
        Me.lblName.TabIndex = 1
        Me.lblName.Text = "Item Name"
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.Gainsboro
        Me.txtID.Location = New System.Drawing.Point(131, 9)
        Me.txtID.MaxLength = 20
        Me.txtID.Name = "txtID"
        Me.txtID.ReadOnly = True
        Me.txtID.Size = New System.Drawing.Size(139, 20)
        Me.txtID.TabIndex = 3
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
        'frmMas_BOM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(912, 654)
        Me.Controls.Add(Me.pnlData)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.dg1)
        Me.Name = "frmMas_BOM"
        Me.Text = "Master Bill Of Material (BOM)"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlSave.ResumeLayout(False)
        Me.pnlBtn.ResumeLayout(False)
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlData.ResumeLayout(False)
        Me.pnlData.PerformLayout()
        Me.pnlData2.ResumeLayout(False)
        Me.pnlData2.PerformLayout()
        Me.pnlEdit.ResumeLayout(False)
        Me.pnlEdit.PerformLayout()
        Me.pnlInput.ResumeLayout(False)
        Me.pnlInput.PerformLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents dg1_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Desc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pnlData As System.Windows.Forms.Panel
    Friend WithEvents pnlData2 As System.Windows.Forms.Panel
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents dg2 As System.Windows.Forms.DataGridView
    Friend WithEvents pnlInput As System.Windows.Forms.Panel
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents cboUOMSource As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtQtySource As System.Windows.Forms.TextBox
    Friend WithEvents txtNameSource As System.Windows.Forms.TextBox
    Friend WithEvents txtIDSource As System.Windows.Forms.TextBox
    Friend WithEvents txtUOM As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dg2_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_ItemSID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_ItemSName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_QtyS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_UOMS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pnlEdit As System.Windows.Forms.Panel
    Friend WithEvents btnEditSrc As System.Windows.Forms.Button
    Friend WithEvents cboUOMEdit As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtQtyEdit As System.Windows.Forms.TextBox
    Friend WithEvents txtNameSourceEdit As System.Windows.Forms.TextBox
    Friend WithEvents txtIDSourceEdit As System.Windows.Forms.TextBox
    Friend WithEvents btnCancelEditSrc As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblUpdate As System.Windows.Forms.Label
    Friend WithEvents pnlBtn As System.Windows.Forms.Panel
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents pnlSave As System.Windows.Forms.Panel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSearch As System.Windows.Forms.Button
End Class

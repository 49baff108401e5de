Partial Class frmMas_PriceList
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMas_PriceList))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlHeader = New System.Windows.Forms.Panel()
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
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPLActive = New System.Windows.Forms.TabPage()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.pnlCopy = New System.Windows.Forms.Panel()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.cboCopySupplier = New System.Windows.Forms.ComboBox()
        Me.btnProcess = New System.Windows.Forms.Button()
        Me.btnCancelCopy = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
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
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPLSupNameEdit = New System.Windows.Forms.TextBox()
        Me.txtPLSupIDEdit = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPLQtyMulOrderEdit = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboPLUOMEdit = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtPLPriceEdit = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dtpPLEndDateEdit = New System.Windows.Forms.DateTimePicker()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.dtpPLStartDateEdit = New System.Windows.Forms.DateTimePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtPLDiscEdit = New System.Windows.Forms.TextBox()
        Me.btnPLCancelEdit = New System.Windows.Forms.Button()
        Me.btnPLOkEdit = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtPLItemNameEdit = New System.Windows.Forms.TextBox()
        Me.txtPLItemIDEdit = New System.Windows.Forms.TextBox()
        Me.pnlPL = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSupplierItemName = New System.Windows.Forms.TextBox()
        Me.txtSupplierID = New System.Windows.Forms.TextBox()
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPLDisc = New System.Windows.Forms.TextBox()
        Me.btnPLDelItem = New System.Windows.Forms.Button()
        Me.btnPLAddItem = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtPLNameItem = New System.Windows.Forms.TextBox()
        Me.txtPLIDItem = New System.Windows.Forms.TextBox()
        Me.TabPLPending = New System.Windows.Forms.TabPage()
        Me.lblUpdate = New System.Windows.Forms.Label()
        Me.lblEntry = New System.Windows.Forms.Label()
        Me.lblMode2 = New System.Windows.Forms.Label()
        Me.btnActive = New System.Windows.Forms.Button()
        Me.btnPrint2 = New System.Windows.Forms.Button()
        Me.btnSearch2 = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtSearch2 = New System.Windows.Forms.TextBox()
        Me.dg3 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Actv = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SFD = New System.Windows.Forms.SaveFileDialog()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.pnlImport = New System.Windows.Forms.Panel()
        Me.btnBrowseImp = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtFileExcel = New System.Windows.Forms.TextBox()
        Me.lblModeEdit = New System.Windows.Forms.Label()
        Me.btnOKImp = New System.Windows.Forms.Button()
        Me.btnCancelImp = New System.Windows.Forms.Button()
        Me.ofdExcel = New System.Windows.Forms.OpenFileDialog()
        Me.pnlHeader.SuspendLayout()
        Me.pnlBtn.SuspendLayout()
        Me.pnlSave.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPLActive.SuspendLayout()
        Me.pnlCopy.SuspendLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPLEdit.SuspendLayout()
        Me.pnlPL.SuspendLayout()
        Me.TabPLPending.SuspendLayout()
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.pnlHeader.Controls.Add(Me.Label1)
        Me.pnlHeader.Controls.Add(Me.lblTitle)
        Me.pnlHeader.Location = New System.Drawing.Point(3, 3)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(953, 76)
        Me.pnlHeader.TabIndex = 1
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
        Me.pnlBtn.Controls.Add(Me.btnAdd)
        Me.pnlBtn.Controls.Add(Me.btnEdit)
        Me.pnlBtn.Controls.Add(Me.btnDelete)
        Me.pnlBtn.Controls.Add(Me.btnExit)
        Me.pnlBtn.Location = New System.Drawing.Point(574, 3)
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
        Me.btnAdd.Visible = False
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
        Me.pnlSave.Location = New System.Drawing.Point(764, 47)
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
        Me.lblTitle.Text = "Master Pricelist"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.White
        Me.txtID.Location = New System.Drawing.Point(115, 573)
        Me.txtID.MaxLength = 20
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(139, 20)
        Me.txtID.TabIndex = 178
        Me.txtID.TabStop = False
        Me.txtID.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPLActive)
        Me.TabControl1.Controls.Add(Me.TabPLPending)
        Me.TabControl1.Location = New System.Drawing.Point(412, 85)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(541, 551)
        Me.TabControl1.TabIndex = 180
        '
        'TabPLActive
        '
        Me.TabPLActive.Controls.Add(Me.btnImport)
        Me.TabPLActive.Controls.Add(Me.lblMode)
        Me.TabPLActive.Controls.Add(Me.pnlCopy)
        Me.TabPLActive.Controls.Add(Me.btnPrint)
        Me.TabPLActive.Controls.Add(Me.btnItem)
        Me.TabPLActive.Controls.Add(Me.Label42)
        Me.TabPLActive.Controls.Add(Me.txtItem)
        Me.TabPLActive.Controls.Add(Me.dg2)
        Me.TabPLActive.Controls.Add(Me.pnlPLEdit)
        Me.TabPLActive.Controls.Add(Me.pnlPL)
        Me.TabPLActive.Location = New System.Drawing.Point(4, 22)
        Me.TabPLActive.Name = "TabPLActive"
        Me.TabPLActive.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPLActive.Size = New System.Drawing.Size(533, 525)
        Me.TabPLActive.TabIndex = 0
        Me.TabPLActive.Text = "Price List Active"
        Me.TabPLActive.UseVisualStyleBackColor = True
        '
        'lblMode
        '
        Me.lblMode.AutoSize = True
        Me.lblMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMode.Location = New System.Drawing.Point(5, 5)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(64, 16)
        Me.lblMode.TabIndex = 164
        Me.lblMode.Text = "lblMode"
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
        Me.pnlCopy.Location = New System.Drawing.Point(30, 119)
        Me.pnlCopy.Name = "pnlCopy"
        Me.pnlCopy.Size = New System.Drawing.Size(395, 99)
        Me.pnlCopy.TabIndex = 163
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
        'btnPrint
        '
        Me.btnPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.Location = New System.Drawing.Point(368, 19)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(77, 28)
        Me.btnPrint.TabIndex = 162
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnItem
        '
        Me.btnItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnItem.Image = CType(resources.GetObject("btnItem.Image"), System.Drawing.Image)
        Me.btnItem.Location = New System.Drawing.Point(284, 19)
        Me.btnItem.Name = "btnItem"
        Me.btnItem.Size = New System.Drawing.Size(77, 28)
        Me.btnItem.TabIndex = 162
        Me.btnItem.Text = "&Search"
        Me.btnItem.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnItem.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(0, 25)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(51, 16)
        Me.Label42.TabIndex = 161
        Me.Label42.Text = "Search"
        '
        'txtItem
        '
        Me.txtItem.BackColor = System.Drawing.Color.White
        Me.txtItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItem.Location = New System.Drawing.Point(60, 22)
        Me.txtItem.MaxLength = 100
        Me.txtItem.Name = "txtItem"
        Me.txtItem.Size = New System.Drawing.Size(208, 22)
        Me.txtItem.TabIndex = 160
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
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dg2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.dg2_ItemID, Me.dg2_ItemName, Me.dg2_StartDate, Me.dg2_EndDate, Me.dg2_DiscRate, Me.dg2_Price, Me.dg2_QtyMultiplyOrder, Me.dg2_UOM})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg2.DefaultCellStyle = DataGridViewCellStyle9
        Me.dg2.EnableHeadersVisualStyles = False
        Me.dg2.Location = New System.Drawing.Point(6, 54)
        Me.dg2.MultiSelect = False
        Me.dg2.Name = "dg2"
        Me.dg2.ReadOnly = True
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dg2.RowHeadersVisible = False
        Me.dg2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg2.Size = New System.Drawing.Size(523, 251)
        Me.dg2.TabIndex = 159
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle2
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
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg2_StartDate.DefaultCellStyle = DataGridViewCellStyle3
        Me.dg2_StartDate.HeaderText = "StartDate"
        Me.dg2_StartDate.Name = "dg2_StartDate"
        Me.dg2_StartDate.ReadOnly = True
        '
        'dg2_EndDate
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg2_EndDate.DefaultCellStyle = DataGridViewCellStyle4
        Me.dg2_EndDate.HeaderText = "End Date"
        Me.dg2_EndDate.Name = "dg2_EndDate"
        Me.dg2_EndDate.ReadOnly = True
        '
        'dg2_DiscRate
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_DiscRate.DefaultCellStyle = DataGridViewCellStyle5
        Me.dg2_DiscRate.HeaderText = "Disc Rate"
        Me.dg2_DiscRate.Name = "dg2_DiscRate"
        Me.dg2_DiscRate.ReadOnly = True
        '
        'dg2_Price
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_Price.DefaultCellStyle = DataGridViewCellStyle6
        Me.dg2_Price.HeaderText = "Price"
        Me.dg2_Price.Name = "dg2_Price"
        Me.dg2_Price.ReadOnly = True
        '
        'dg2_QtyMultiplyOrder
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_QtyMultiplyOrder.DefaultCellStyle = DataGridViewCellStyle7
        Me.dg2_QtyMultiplyOrder.HeaderText = "Multiply Order Qty"
        Me.dg2_QtyMultiplyOrder.Name = "dg2_QtyMultiplyOrder"
        Me.dg2_QtyMultiplyOrder.ReadOnly = True
        Me.dg2_QtyMultiplyOrder.Width = 115
        '
        'dg2_UOM
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg2_UOM.DefaultCellStyle = DataGridViewCellStyle8
        Me.dg2_UOM.HeaderText = "UOM"
        Me.dg2_UOM.Name = "dg2_UOM"
        Me.dg2_UOM.ReadOnly = True
        Me.dg2_UOM.Width = 60
        '
        'pnlPLEdit
        '
        Me.pnlPLEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPLEdit.Controls.Add(Me.Label12)
        Me.pnlPLEdit.Controls.Add(Me.Label4)
        Me.pnlPLEdit.Controls.Add(Me.txtPLSupNameEdit)
        Me.pnlPLEdit.Controls.Add(Me.txtPLSupIDEdit)
        Me.pnlPLEdit.Controls.Add(Me.Label5)
        Me.pnlPLEdit.Controls.Add(Me.txtPLQtyMulOrderEdit)
        Me.pnlPLEdit.Controls.Add(Me.Label6)
        Me.pnlPLEdit.Controls.Add(Me.cboPLUOMEdit)
        Me.pnlPLEdit.Controls.Add(Me.Label7)
        Me.pnlPLEdit.Controls.Add(Me.txtPLPriceEdit)
        Me.pnlPLEdit.Controls.Add(Me.Label8)
        Me.pnlPLEdit.Controls.Add(Me.dtpPLEndDateEdit)
        Me.pnlPLEdit.Controls.Add(Me.Label9)
        Me.pnlPLEdit.Controls.Add(Me.dtpPLStartDateEdit)
        Me.pnlPLEdit.Controls.Add(Me.Label10)
        Me.pnlPLEdit.Controls.Add(Me.txtPLDiscEdit)
        Me.pnlPLEdit.Controls.Add(Me.btnPLCancelEdit)
        Me.pnlPLEdit.Controls.Add(Me.btnPLOkEdit)
        Me.pnlPLEdit.Controls.Add(Me.Label11)
        Me.pnlPLEdit.Controls.Add(Me.txtPLItemNameEdit)
        Me.pnlPLEdit.Controls.Add(Me.txtPLItemIDEdit)
        Me.pnlPLEdit.Location = New System.Drawing.Point(20, 310)
        Me.pnlPLEdit.Name = "pnlPLEdit"
        Me.pnlPLEdit.Size = New System.Drawing.Size(532, 256)
        Me.pnlPLEdit.TabIndex = 181
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(8, 6)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(68, 16)
        Me.Label12.TabIndex = 178
        Me.Label12.Text = "Edit Item"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 175
        Me.Label4.Text = "Supplier"
        '
        'txtPLSupNameEdit
        '
        Me.txtPLSupNameEdit.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtPLSupNameEdit.Location = New System.Drawing.Point(104, 53)
        Me.txtPLSupNameEdit.MaxLength = 20
        Me.txtPLSupNameEdit.Name = "txtPLSupNameEdit"
        Me.txtPLSupNameEdit.ReadOnly = True
        Me.txtPLSupNameEdit.Size = New System.Drawing.Size(342, 20)
        Me.txtPLSupNameEdit.TabIndex = 177
        Me.txtPLSupNameEdit.TabStop = False
        '
        'txtPLSupIDEdit
        '
        Me.txtPLSupIDEdit.Location = New System.Drawing.Point(104, 30)
        Me.txtPLSupIDEdit.MaxLength = 20
        Me.txtPLSupIDEdit.Name = "txtPLSupIDEdit"
        Me.txtPLSupIDEdit.Size = New System.Drawing.Size(139, 20)
        Me.txtPLSupIDEdit.TabIndex = 157
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 180)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 13)
        Me.Label5.TabIndex = 168
        Me.Label5.Text = "Multiply Order Qty"
        '
        'txtPLQtyMulOrderEdit
        '
        Me.txtPLQtyMulOrderEdit.Location = New System.Drawing.Point(103, 177)
        Me.txtPLQtyMulOrderEdit.MaxLength = 20
        Me.txtPLQtyMulOrderEdit.Name = "txtPLQtyMulOrderEdit"
        Me.txtPLQtyMulOrderEdit.Size = New System.Drawing.Size(108, 20)
        Me.txtPLQtyMulOrderEdit.TabIndex = 169
        Me.txtPLQtyMulOrderEdit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(236, 180)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 13)
        Me.Label6.TabIndex = 170
        Me.Label6.Text = "UOM"
        '
        'cboPLUOMEdit
        '
        Me.cboPLUOMEdit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPLUOMEdit.FormattingEnabled = True
        Me.cboPLUOMEdit.Items.AddRange(New Object() {"Unit 1", "Unit 2", "Unit 3", "Unit 4"})
        Me.cboPLUOMEdit.Location = New System.Drawing.Point(310, 177)
        Me.cboPLUOMEdit.Name = "cboPLUOMEdit"
        Me.cboPLUOMEdit.Size = New System.Drawing.Size(108, 21)
        Me.cboPLUOMEdit.TabIndex = 171
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(236, 154)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 13)
        Me.Label7.TabIndex = 166
        Me.Label7.Text = "Price"
        '
        'txtPLPriceEdit
        '
        Me.txtPLPriceEdit.Location = New System.Drawing.Point(310, 151)
        Me.txtPLPriceEdit.MaxLength = 20
        Me.txtPLPriceEdit.Name = "txtPLPriceEdit"
        Me.txtPLPriceEdit.Size = New System.Drawing.Size(108, 20)
        Me.txtPLPriceEdit.TabIndex = 167
        Me.txtPLPriceEdit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(236, 131)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 13)
        Me.Label8.TabIndex = 162
        Me.Label8.Text = "End Date"
        '
        'dtpPLEndDateEdit
        '
        Me.dtpPLEndDateEdit.CustomFormat = "dd-MMM-yyyy"
        Me.dtpPLEndDateEdit.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpPLEndDateEdit.Location = New System.Drawing.Point(310, 127)
        Me.dtpPLEndDateEdit.Name = "dtpPLEndDateEdit"
        Me.dtpPLEndDateEdit.Size = New System.Drawing.Size(108, 20)
        Me.dtpPLEndDateEdit.TabIndex = 162
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(7, 131)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(55, 13)
        Me.Label9.TabIndex = 160
        Me.Label9.Text = "Start Date"
        '
        'dtpPLStartDateEdit
        '
        Me.dtpPLStartDateEdit.CustomFormat = "dd-MMM-yyyy"
        Me.dtpPLStartDateEdit.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpPLStartDateEdit.Location = New System.Drawing.Point(103, 127)
        Me.dtpPLStartDateEdit.Name = "dtpPLStartDateEdit"
        Me.dtpPLStartDateEdit.Size = New System.Drawing.Size(108, 20)
        Me.dtpPLStartDateEdit.TabIndex = 161
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 154)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(54, 13)
        Me.Label10.TabIndex = 164
        Me.Label10.Text = "Disc Rate"
        '
        'txtPLDiscEdit
        '
        Me.txtPLDiscEdit.Location = New System.Drawing.Point(103, 151)
        Me.txtPLDiscEdit.MaxLength = 20
        Me.txtPLDiscEdit.Name = "txtPLDiscEdit"
        Me.txtPLDiscEdit.Size = New System.Drawing.Size(56, 20)
        Me.txtPLDiscEdit.TabIndex = 163
        Me.txtPLDiscEdit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnPLCancelEdit
        '
        Me.btnPLCancelEdit.Font = New System.Drawing.Font("Bauhaus 93", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPLCancelEdit.Image = CType(resources.GetObject("btnPLCancelEdit.Image"), System.Drawing.Image)
        Me.btnPLCancelEdit.Location = New System.Drawing.Point(294, 78)
        Me.btnPLCancelEdit.Name = "btnPLCancelEdit"
        Me.btnPLCancelEdit.Size = New System.Drawing.Size(32, 23)
        Me.btnPLCancelEdit.TabIndex = 160
        Me.btnPLCancelEdit.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPLCancelEdit.UseVisualStyleBackColor = True
        '
        'btnPLOkEdit
        '
        Me.btnPLOkEdit.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPLOkEdit.Image = CType(resources.GetObject("btnPLOkEdit.Image"), System.Drawing.Image)
        Me.btnPLOkEdit.Location = New System.Drawing.Point(256, 78)
        Me.btnPLOkEdit.Name = "btnPLOkEdit"
        Me.btnPLOkEdit.Size = New System.Drawing.Size(32, 23)
        Me.btnPLOkEdit.TabIndex = 159
        Me.btnPLOkEdit.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPLOkEdit.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(7, 81)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(27, 13)
        Me.Label11.TabIndex = 157
        Me.Label11.Text = "Item"
        '
        'txtPLItemNameEdit
        '
        Me.txtPLItemNameEdit.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtPLItemNameEdit.Location = New System.Drawing.Point(103, 104)
        Me.txtPLItemNameEdit.MaxLength = 20
        Me.txtPLItemNameEdit.Name = "txtPLItemNameEdit"
        Me.txtPLItemNameEdit.ReadOnly = True
        Me.txtPLItemNameEdit.Size = New System.Drawing.Size(342, 20)
        Me.txtPLItemNameEdit.TabIndex = 159
        Me.txtPLItemNameEdit.TabStop = False
        '
        'txtPLItemIDEdit
        '
        Me.txtPLItemIDEdit.Location = New System.Drawing.Point(103, 81)
        Me.txtPLItemIDEdit.MaxLength = 20
        Me.txtPLItemIDEdit.Name = "txtPLItemIDEdit"
        Me.txtPLItemIDEdit.Size = New System.Drawing.Size(139, 20)
        Me.txtPLItemIDEdit.TabIndex = 158
        '
        'pnlPL
        '
        Me.pnlPL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPL.Controls.Add(Me.Label13)
        Me.pnlPL.Controls.Add(Me.Label3)
        Me.pnlPL.Controls.Add(Me.txtSupplierItemName)
        Me.pnlPL.Controls.Add(Me.txtSupplierID)
        Me.pnlPL.Controls.Add(Me.btnCopyPrice)
        Me.pnlPL.Controls.Add(Me.Label37)
        Me.pnlPL.Controls.Add(Me.txtPLQtyMultiplyOrder)
        Me.pnlPL.Controls.Add(Me.Label38)
        Me.pnlPL.Controls.Add(Me.cboPLUOM)
        Me.pnlPL.Controls.Add(Me.Label26)
        Me.pnlPL.Controls.Add(Me.txtPLPrice)
        Me.pnlPL.Controls.Add(Me.Label28)
        Me.pnlPL.Controls.Add(Me.dtpPLEndDate)
        Me.pnlPL.Controls.Add(Me.Label29)
        Me.pnlPL.Controls.Add(Me.dtpPLStartDate)
        Me.pnlPL.Controls.Add(Me.Label2)
        Me.pnlPL.Controls.Add(Me.txtPLDisc)
        Me.pnlPL.Controls.Add(Me.btnPLDelItem)
        Me.pnlPL.Controls.Add(Me.btnPLAddItem)
        Me.pnlPL.Controls.Add(Me.Label27)
        Me.pnlPL.Controls.Add(Me.txtPLNameItem)
        Me.pnlPL.Controls.Add(Me.txtPLIDItem)
        Me.pnlPL.Location = New System.Drawing.Point(0, 310)
        Me.pnlPL.Name = "pnlPL"
        Me.pnlPL.Size = New System.Drawing.Size(532, 256)
        Me.pnlPL.TabIndex = 180
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(8, 6)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(69, 16)
        Me.Label13.TabIndex = 179
        Me.Label13.Text = "Add Item"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 13)
        Me.Label3.TabIndex = 175
        Me.Label3.Text = "Supplier [F1]"
        '
        'txtSupplierItemName
        '
        Me.txtSupplierItemName.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtSupplierItemName.Location = New System.Drawing.Point(104, 55)
        Me.txtSupplierItemName.MaxLength = 20
        Me.txtSupplierItemName.Name = "txtSupplierItemName"
        Me.txtSupplierItemName.ReadOnly = True
        Me.txtSupplierItemName.Size = New System.Drawing.Size(342, 20)
        Me.txtSupplierItemName.TabIndex = 177
        Me.txtSupplierItemName.TabStop = False
        '
        'txtSupplierID
        '
        Me.txtSupplierID.Location = New System.Drawing.Point(104, 32)
        Me.txtSupplierID.MaxLength = 20
        Me.txtSupplierID.Name = "txtSupplierID"
        Me.txtSupplierID.Size = New System.Drawing.Size(139, 20)
        Me.txtSupplierID.TabIndex = 157
        '
        'btnCopyPrice
        '
        Me.btnCopyPrice.Location = New System.Drawing.Point(332, 80)
        Me.btnCopyPrice.Name = "btnCopyPrice"
        Me.btnCopyPrice.Size = New System.Drawing.Size(144, 23)
        Me.btnCopyPrice.TabIndex = 174
        Me.btnCopyPrice.Text = "&Copy from Other Supplier"
        Me.btnCopyPrice.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(7, 182)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(90, 13)
        Me.Label37.TabIndex = 168
        Me.Label37.Text = "Multiply Order Qty"
        '
        'txtPLQtyMultiplyOrder
        '
        Me.txtPLQtyMultiplyOrder.Location = New System.Drawing.Point(103, 179)
        Me.txtPLQtyMultiplyOrder.MaxLength = 20
        Me.txtPLQtyMultiplyOrder.Name = "txtPLQtyMultiplyOrder"
        Me.txtPLQtyMultiplyOrder.Size = New System.Drawing.Size(108, 20)
        Me.txtPLQtyMultiplyOrder.TabIndex = 169
        Me.txtPLQtyMultiplyOrder.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(236, 182)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(32, 13)
        Me.Label38.TabIndex = 170
        Me.Label38.Text = "UOM"
        '
        'cboPLUOM
        '
        Me.cboPLUOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPLUOM.FormattingEnabled = True
        Me.cboPLUOM.Items.AddRange(New Object() {"Unit 1", "Unit 2", "Unit 3", "Unit 4"})
        Me.cboPLUOM.Location = New System.Drawing.Point(310, 179)
        Me.cboPLUOM.Name = "cboPLUOM"
        Me.cboPLUOM.Size = New System.Drawing.Size(108, 21)
        Me.cboPLUOM.TabIndex = 171
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(236, 156)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(31, 13)
        Me.Label26.TabIndex = 166
        Me.Label26.Text = "Price"
        '
        'txtPLPrice
        '
        Me.txtPLPrice.Location = New System.Drawing.Point(310, 153)
        Me.txtPLPrice.MaxLength = 20
        Me.txtPLPrice.Name = "txtPLPrice"
        Me.txtPLPrice.Size = New System.Drawing.Size(108, 20)
        Me.txtPLPrice.TabIndex = 167
        Me.txtPLPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(236, 133)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(52, 13)
        Me.Label28.TabIndex = 162
        Me.Label28.Text = "End Date"
        '
        'dtpPLEndDate
        '
        Me.dtpPLEndDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpPLEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpPLEndDate.Location = New System.Drawing.Point(310, 129)
        Me.dtpPLEndDate.Name = "dtpPLEndDate"
        Me.dtpPLEndDate.Size = New System.Drawing.Size(108, 20)
        Me.dtpPLEndDate.TabIndex = 162
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(7, 133)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(55, 13)
        Me.Label29.TabIndex = 160
        Me.Label29.Text = "Start Date"
        '
        'dtpPLStartDate
        '
        Me.dtpPLStartDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpPLStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpPLStartDate.Location = New System.Drawing.Point(103, 129)
        Me.dtpPLStartDate.Name = "dtpPLStartDate"
        Me.dtpPLStartDate.Size = New System.Drawing.Size(108, 20)
        Me.dtpPLStartDate.TabIndex = 161
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 156)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 164
        Me.Label2.Text = "Disc Rate"
        '
        'txtPLDisc
        '
        Me.txtPLDisc.Location = New System.Drawing.Point(103, 153)
        Me.txtPLDisc.MaxLength = 20
        Me.txtPLDisc.Name = "txtPLDisc"
        Me.txtPLDisc.Size = New System.Drawing.Size(56, 20)
        Me.txtPLDisc.TabIndex = 163
        Me.txtPLDisc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnPLDelItem
        '
        Me.btnPLDelItem.Font = New System.Drawing.Font("Bauhaus 93", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPLDelItem.Image = CType(resources.GetObject("btnPLDelItem.Image"), System.Drawing.Image)
        Me.btnPLDelItem.Location = New System.Drawing.Point(294, 80)
        Me.btnPLDelItem.Name = "btnPLDelItem"
        Me.btnPLDelItem.Size = New System.Drawing.Size(32, 23)
        Me.btnPLDelItem.TabIndex = 160
        Me.btnPLDelItem.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPLDelItem.UseVisualStyleBackColor = True
        '
        'btnPLAddItem
        '
        Me.btnPLAddItem.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPLAddItem.Image = CType(resources.GetObject("btnPLAddItem.Image"), System.Drawing.Image)
        Me.btnPLAddItem.Location = New System.Drawing.Point(256, 80)
        Me.btnPLAddItem.Name = "btnPLAddItem"
        Me.btnPLAddItem.Size = New System.Drawing.Size(32, 23)
        Me.btnPLAddItem.TabIndex = 159
        Me.btnPLAddItem.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPLAddItem.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(7, 83)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(48, 13)
        Me.Label27.TabIndex = 157
        Me.Label27.Text = "Item [F1]"
        '
        'txtPLNameItem
        '
        Me.txtPLNameItem.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtPLNameItem.Location = New System.Drawing.Point(103, 106)
        Me.txtPLNameItem.MaxLength = 20
        Me.txtPLNameItem.Name = "txtPLNameItem"
        Me.txtPLNameItem.ReadOnly = True
        Me.txtPLNameItem.Size = New System.Drawing.Size(342, 20)
        Me.txtPLNameItem.TabIndex = 159
        Me.txtPLNameItem.TabStop = False
        '
        'txtPLIDItem
        '
        Me.txtPLIDItem.Location = New System.Drawing.Point(103, 83)
        Me.txtPLIDItem.MaxLength = 20
        Me.txtPLIDItem.Name = "txtPLIDItem"
        Me.txtPLIDItem.Size = New System.Drawing.Size(139, 20)
        Me.txtPLIDItem.TabIndex = 158
        '
        'TabPLPending
        '
        Me.TabPLPending.Controls.Add(Me.lblUpdate)
        Me.TabPLPending.Controls.Add(Me.lblEntry)
        Me.TabPLPending.Controls.Add(Me.lblMode2)
        Me.TabPLPending.Controls.Add(Me.btnActive)
        Me.TabPLPending.Controls.Add(Me.btnPrint2)
        Me.TabPLPending.Controls.Add(Me.btnSearch2)
        Me.TabPLPending.Controls.Add(Me.Label15)
        Me.TabPLPending.Controls.Add(Me.txtSearch2)
        Me.TabPLPending.Controls.Add(Me.dg3)
        Me.TabPLPending.Location = New System.Drawing.Point(4, 22)
        Me.TabPLPending.Name = "TabPLPending"
        Me.TabPLPending.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPLPending.Size = New System.Drawing.Size(533, 525)
        Me.TabPLPending.TabIndex = 1
        Me.TabPLPending.Text = "Price List Pending"
        Me.TabPLPending.UseVisualStyleBackColor = True
        '
        'lblUpdate
        '
        Me.lblUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblUpdate.AutoSize = True
        Me.lblUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUpdate.Location = New System.Drawing.Point(7, 506)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(57, 16)
        Me.lblUpdate.TabIndex = 170
        Me.lblUpdate.Text = "lblMode"
        '
        'lblEntry
        '
        Me.lblEntry.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEntry.AutoSize = True
        Me.lblEntry.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry.Location = New System.Drawing.Point(7, 483)
        Me.lblEntry.Name = "lblEntry"
        Me.lblEntry.Size = New System.Drawing.Size(57, 16)
        Me.lblEntry.TabIndex = 170
        Me.lblEntry.Text = "lblMode"
        '
        'lblMode2
        '
        Me.lblMode2.AutoSize = True
        Me.lblMode2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMode2.Location = New System.Drawing.Point(5, 5)
        Me.lblMode2.Name = "lblMode2"
        Me.lblMode2.Size = New System.Drawing.Size(64, 16)
        Me.lblMode2.TabIndex = 169
        Me.lblMode2.Text = "lblMode"
        '
        'btnActive
        '
        Me.btnActive.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActive.Image = CType(resources.GetObject("btnActive.Image"), System.Drawing.Image)
        Me.btnActive.Location = New System.Drawing.Point(451, 19)
        Me.btnActive.Name = "btnActive"
        Me.btnActive.Size = New System.Drawing.Size(77, 28)
        Me.btnActive.TabIndex = 168
        Me.btnActive.Text = "&Activate"
        Me.btnActive.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnActive.UseVisualStyleBackColor = True
        '
        'btnPrint2
        '
        Me.btnPrint2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint2.Image = CType(resources.GetObject("btnPrint2.Image"), System.Drawing.Image)
        Me.btnPrint2.Location = New System.Drawing.Point(368, 19)
        Me.btnPrint2.Name = "btnPrint2"
        Me.btnPrint2.Size = New System.Drawing.Size(77, 28)
        Me.btnPrint2.TabIndex = 168
        Me.btnPrint2.Text = "&Print"
        Me.btnPrint2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPrint2.UseVisualStyleBackColor = True
        '
        'btnSearch2
        '
        Me.btnSearch2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch2.Image = CType(resources.GetObject("btnSearch2.Image"), System.Drawing.Image)
        Me.btnSearch2.Location = New System.Drawing.Point(284, 19)
        Me.btnSearch2.Name = "btnSearch2"
        Me.btnSearch2.Size = New System.Drawing.Size(77, 28)
        Me.btnSearch2.TabIndex = 167
        Me.btnSearch2.Text = "&Search"
        Me.btnSearch2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSearch2.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(0, 25)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(51, 16)
        Me.Label15.TabIndex = 166
        Me.Label15.Text = "Search"
        '
        'txtSearch2
        '
        Me.txtSearch2.BackColor = System.Drawing.Color.White
        Me.txtSearch2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearch2.Location = New System.Drawing.Point(60, 22)
        Me.txtSearch2.MaxLength = 100
        Me.txtSearch2.Name = "txtSearch2"
        Me.txtSearch2.Size = New System.Drawing.Size(208, 22)
        Me.txtSearch2.TabIndex = 165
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
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dg3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10})
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg3.DefaultCellStyle = DataGridViewCellStyle19
        Me.dg3.EnableHeadersVisualStyles = False
        Me.dg3.Location = New System.Drawing.Point(6, 54)
        Me.dg3.MultiSelect = False
        Me.dg3.Name = "dg3"
        Me.dg3.ReadOnly = True
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg3.RowHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.dg3.RowHeadersVisible = False
        Me.dg3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg3.Size = New System.Drawing.Size(523, 423)
        Me.dg3.TabIndex = 160
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn2.HeaderText = "No"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 40
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Item ID"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 90
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Item Name"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 200
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn5.HeaderText = "StartDate"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewTextBoxColumn6.HeaderText = "End Date"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridViewTextBoxColumn7.HeaderText = "Disc Rate"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewTextBoxColumn8.HeaderText = "Price"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewTextBoxColumn9.HeaderText = "Multiply Order Qty"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 115
        '
        'DataGridViewTextBoxColumn10
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridViewTextBoxColumn10.HeaderText = "UOM"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 60
        '
        'dg1
        '
        Me.dg1.AllowUserToAddRows = False
        Me.dg1.AllowUserToDeleteRows = False
        Me.dg1.AllowUserToResizeRows = False
        Me.dg1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dg1.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Actv, Me.Column2, Me.Column3})
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg1.DefaultCellStyle = DataGridViewCellStyle22
        Me.dg1.EnableHeadersVisualStyles = False
        Me.dg1.Location = New System.Drawing.Point(3, 85)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.RowHeadersDefaultCellStyle = DataGridViewCellStyle23
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(403, 551)
        Me.dg1.TabIndex = 181
        '
        'Column1
        '
        Me.Column1.HeaderText = "No"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 30
        '
        'Actv
        '
        Me.Actv.HeaderText = "Actv"
        Me.Actv.Name = "Actv"
        Me.Actv.ReadOnly = True
        Me.Actv.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Actv.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Actv.Width = 50
        '
        'Column2
        '
        Me.Column2.HeaderText = "Supplier ID"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column3
        '
        Me.Column3.HeaderText = "Supplier Name"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 200
        '
        'btnImport
        '
        Me.btnImport.Image = CType(resources.GetObject("btnImport.Image"), System.Drawing.Image)
        Me.btnImport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImport.Location = New System.Drawing.Point(451, 19)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(89, 28)
        Me.btnImport.TabIndex = 182
        Me.btnImport.Text = "&Import Excel"
        Me.btnImport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'pnlImport
        '
        Me.pnlImport.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlImport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlImport.Controls.Add(Me.btnBrowseImp)
        Me.pnlImport.Controls.Add(Me.Label14)
        Me.pnlImport.Controls.Add(Me.txtFileExcel)
        Me.pnlImport.Controls.Add(Me.lblModeEdit)
        Me.pnlImport.Controls.Add(Me.btnOKImp)
        Me.pnlImport.Controls.Add(Me.btnCancelImp)
        Me.pnlImport.Location = New System.Drawing.Point(287, 217)
        Me.pnlImport.Name = "pnlImport"
        Me.pnlImport.Size = New System.Drawing.Size(475, 120)
        Me.pnlImport.TabIndex = 182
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
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(4, 36)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(67, 13)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "File Location"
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
        Me.ofdExcel.FileName = "OpenFileDialog1"
        '
        'frmMas_PriceList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(957, 640)
        Me.Controls.Add(Me.pnlImport)
        Me.Controls.Add(Me.dg1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.pnlHeader)
        Me.Name = "frmMas_PriceList"
        Me.Text = "Master Pricelist"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlBtn.ResumeLayout(False)
        Me.pnlSave.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPLActive.ResumeLayout(False)
        Me.TabPLActive.PerformLayout()
        Me.pnlCopy.ResumeLayout(False)
        Me.pnlCopy.PerformLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPLEdit.ResumeLayout(False)
        Me.pnlPLEdit.PerformLayout()
        Me.pnlPL.ResumeLayout(False)
        Me.pnlPL.PerformLayout()
        Me.TabPLPending.ResumeLayout(False)
        Me.TabPLPending.PerformLayout()
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlImport.ResumeLayout(False)
        Me.pnlImport.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

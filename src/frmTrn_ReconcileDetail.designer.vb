Partial Class frmTrn_ReconcileDetail
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dg1_No_CellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dg1_UOM_CellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dg1_Qty_CellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dg1_COGS_CellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dg1_QtyAft_CellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dg1_COGSAft_CellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dg1_QtyDiff_CellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dg1_SubTotal_CellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTrn_ReconcileDetail))
        Me.pnlData = New System.Windows.Forms.Panel
        Me.cboSloc = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtpReconcileDate = New System.Windows.Forms.DateTimePicker
        Me.txtReconcileNo = New System.Windows.Forms.TextBox
        Me.lblIDCap = New System.Windows.Forms.Label
        Me.lblMode = New System.Windows.Forms.Label
        Me.dg1 = New System.Windows.Forms.DataGridView
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_COGS = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_QtyAft = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_COGSAft = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_QtyDiff = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_SubTotal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_Category = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.txtRemark = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.btnEdit = New System.Windows.Forms.Button
        Me.pnlAmount = New System.Windows.Forms.Panel
        Me.lblCapDiff = New System.Windows.Forms.Label
        Me.lblTotalDif = New System.Windows.Forms.Label
        Me.lblCapSubTotal = New System.Windows.Forms.Label
        Me.lblTotal = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.txtID = New System.Windows.Forms.TextBox
        Me.lblUpdate = New System.Windows.Forms.Label
        Me.lblEntry = New System.Windows.Forms.Label
        Me.chkPosted = New System.Windows.Forms.CheckBox
        Me.pnlEdit = New System.Windows.Forms.Panel
        Me.dtExp = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtSubTotal = New System.Windows.Forms.TextBox
        Me.lblSubTotal = New System.Windows.Forms.Label
        Me.lblUOMDiff = New System.Windows.Forms.Label
        Me.txtQtyDiff = New System.Windows.Forms.TextBox
        Me.lblQtyDiff = New System.Windows.Forms.Label
        Me.txtCOGS = New System.Windows.Forms.TextBox
        Me.lblCOGS = New System.Windows.Forms.Label
        Me.lblUOM = New System.Windows.Forms.Label
        Me.txtQty = New System.Windows.Forms.TextBox
        Me.lblQty = New System.Windows.Forms.Label
        Me.txtCOGSAft = New System.Windows.Forms.TextBox
        Me.lblCOGSAft = New System.Windows.Forms.Label
        Me.lblUOMAft = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtItemName = New System.Windows.Forms.TextBox
        Me.txtItemID = New System.Windows.Forms.TextBox
        Me.txtQtyAft = New System.Windows.Forms.TextBox
        Me.lblQtyAft = New System.Windows.Forms.Label
        Me.lblModeEdit = New System.Windows.Forms.Label
        Me.btnOKEdit = New System.Windows.Forms.Button
        Me.btnCancelEdit = New System.Windows.Forms.Button
        Me.btnDel = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnImport = New System.Windows.Forms.Button
        Me.pnlImport = New System.Windows.Forms.Panel
        Me.btnBrowseImp = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtFileTxt = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnOKImp = New System.Windows.Forms.Button
        Me.btnCancelImp = New System.Windows.Forms.Button
        Me.ofdTxt = New System.Windows.Forms.OpenFileDialog
        Me.btnSearchItem = New System.Windows.Forms.Button
        Me.txtSearchItem = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnImpPDT = New System.Windows.Forms.Button
        Me.btnPdt = New System.Windows.Forms.Button
        Me.pnlData.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAmount.SuspendLayout()
        Me.pnlEdit.SuspendLayout()
        Me.pnlImport.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlData
        '
        Me.pnlData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlData.Controls.Add(Me.cboSloc)
        Me.pnlData.Controls.Add(Me.Label25)
        Me.pnlData.Controls.Add(Me.Label1)
        Me.pnlData.Controls.Add(Me.dtpReconcileDate)
        Me.pnlData.Controls.Add(Me.txtReconcileNo)
        Me.pnlData.Controls.Add(Me.lblIDCap)
        Me.pnlData.Location = New System.Drawing.Point(3, 24)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Size = New System.Drawing.Size(987, 62)
        Me.pnlData.TabIndex = 1
        '
        'cboSloc
        '
        Me.cboSloc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSloc.FormattingEnabled = True
        Me.cboSloc.Location = New System.Drawing.Point(416, 6)
        Me.cboSloc.Name = "cboSloc"
        Me.cboSloc.Size = New System.Drawing.Size(132, 21)
        Me.cboSloc.TabIndex = 56
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(314, 10)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(59, 13)
        Me.Label25.TabIndex = 55
        Me.Label25.Text = "Sloc Name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Reconcile Date"
        '
        'dtpReconcileDate
        '
        Me.dtpReconcileDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpReconcileDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpReconcileDate.Location = New System.Drawing.Point(111, 33)
        Me.dtpReconcileDate.Name = "dtpReconcileDate"
        Me.dtpReconcileDate.Size = New System.Drawing.Size(132, 20)
        Me.dtpReconcileDate.TabIndex = 3
        '
        'txtReconcileNo
        '
        Me.txtReconcileNo.BackColor = System.Drawing.Color.White
        Me.txtReconcileNo.Location = New System.Drawing.Point(111, 7)
        Me.txtReconcileNo.MaxLength = 20
        Me.txtReconcileNo.Name = "txtReconcileNo"
        Me.txtReconcileNo.ReadOnly = True
        Me.txtReconcileNo.Size = New System.Drawing.Size(132, 20)
        Me.txtReconcileNo.TabIndex = 1
        Me.txtReconcileNo.TabStop = False
        Me.txtReconcileNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblIDCap
        '
        Me.lblIDCap.AutoSize = True
        Me.lblIDCap.Location = New System.Drawing.Point(9, 10)
        Me.lblIDCap.Name = "lblIDCap"
        Me.lblIDCap.Size = New System.Drawing.Size(72, 13)
        Me.lblIDCap.TabIndex = 0
        Me.lblIDCap.Text = "Reconcile No"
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
        'dg1
        '
        Me.dg1.AllowUserToAddRows = False
        Me.dg1.AllowUserToDeleteRows = False
        Me.dg1.AllowUserToResizeRows = False
        Me.dg1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg1.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_ItemID, Me.dg1_ItemName, Me.dg1_UOM, Me.dg1_Qty, Me.dg1_COGS, Me.dg1_QtyAft, Me.dg1_COGSAft, Me.dg1_QtyDiff, Me.dg1_SubTotal, Me.dg1_Category})
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg1.DefaultCellStyle = DataGridViewCellStyle11
        Me.dg1.EnableHeadersVisualStyles = False
        Me.dg1.Location = New System.Drawing.Point(3, 121)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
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
        Me.dg1.Size = New System.Drawing.Size(987, 390)
        Me.dg1.TabIndex = 2
        '
        'dg1_No
        '
        dg1_No_CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_No.DefaultCellStyle = dg1_No_CellStyle
        Me.dg1_No.HeaderText = "No"
        Me.dg1_No.Name = "dg1_No"
        Me.dg1_No.ReadOnly = True
        Me.dg1_No.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dg1_No.Width = 40
        '
        'dg1_ItemID
        '
        Me.dg1_ItemID.HeaderText = "Item ID"
        Me.dg1_ItemID.Name = "dg1_ItemID"
        Me.dg1_ItemID.ReadOnly = True
        Me.dg1_ItemID.Width = 120
        '
        'dg1_ItemName
        '
        Me.dg1_ItemName.HeaderText = "Item Name"
        Me.dg1_ItemName.Name = "dg1_ItemName"
        Me.dg1_ItemName.ReadOnly = True
        Me.dg1_ItemName.Width = 200
        '
        'dg1_UOM
        '
        dg1_UOM_CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_UOM.DefaultCellStyle = dg1_UOM_CellStyle
        Me.dg1_UOM.HeaderText = "UOM"
        Me.dg1_UOM.Name = "dg1_UOM"
        Me.dg1_UOM.ReadOnly = True
        Me.dg1_UOM.Width = 50
        '
        'dg1_Qty
        '
        dg1_Qty_CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_Qty.DefaultCellStyle = dg1_Qty_CellStyle
        Me.dg1_Qty.HeaderText = "Qty"
        Me.dg1_Qty.Name = "dg1_Qty"
        Me.dg1_Qty.ReadOnly = True
        Me.dg1_Qty.Visible = False
        Me.dg1_Qty.Width = 60
        '
        'dg1_COGS
        '
        dg1_COGS_CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_COGS.DefaultCellStyle = dg1_COGS_CellStyle
        Me.dg1_COGS.HeaderText = "COGS"
        Me.dg1_COGS.Name = "dg1_COGS"
        Me.dg1_COGS.ReadOnly = True
        Me.dg1_COGS.Width = 90
        '
        'dg1_QtyAft
        '
        dg1_QtyAft_CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_QtyAft.DefaultCellStyle = dg1_QtyAft_CellStyle
        Me.dg1_QtyAft.HeaderText = "Qty Aft"
        Me.dg1_QtyAft.Name = "dg1_QtyAft"
        Me.dg1_QtyAft.ReadOnly = True
        Me.dg1_QtyAft.Width = 70
        '
        'dg1_COGSAft
        '
        dg1_COGSAft_CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_COGSAft.DefaultCellStyle = dg1_COGSAft_CellStyle
        Me.dg1_COGSAft.HeaderText = "COGS Aft"
        Me.dg1_COGSAft.Name = "dg1_COGSAft"
        Me.dg1_COGSAft.ReadOnly = True
        Me.dg1_COGSAft.Width = 90
        '
        'dg1_QtyDiff
        '
        dg1_QtyDiff_CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_QtyDiff.DefaultCellStyle = dg1_QtyDiff_CellStyle
        Me.dg1_QtyDiff.HeaderText = "Qty Diff"
        Me.dg1_QtyDiff.Name = "dg1_QtyDiff"
        Me.dg1_QtyDiff.ReadOnly = True
        Me.dg1_QtyDiff.Width = 70
        '
        'dg1_SubTotal
        '
        dg1_SubTotal_CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_SubTotal.DefaultCellStyle = dg1_SubTotal_CellStyle
        Me.dg1_SubTotal.HeaderText = "Sub Total Diff"
        Me.dg1_SubTotal.Name = "dg1_SubTotal"
        Me.dg1_SubTotal.ReadOnly = True
        '
        'dg1_Category
        '
        Me.dg1_Category.HeaderText = "Category Name"
        Me.dg1_Category.Name = "dg1_Category"
        Me.dg1_Category.Width = 250
        '
        'txtRemark
        '
        Me.txtRemark.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtRemark.BackColor = System.Drawing.Color.White
        Me.txtRemark.Location = New System.Drawing.Point(3, 559)
        Me.txtRemark.MaxLength = 2000
        Me.txtRemark.Multiline = True
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(352, 67)
        Me.txtRemark.TabIndex = 9
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(3, 543)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(44, 13)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "Remark"
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEdit.Location = New System.Drawing.Point(78, 512)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(69, 23)
        Me.btnEdit.TabIndex = 5
        Me.btnEdit.Text = "&Edit Item"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'pnlAmount
        '
        Me.pnlAmount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlAmount.Controls.Add(Me.lblCapDiff)
        Me.pnlAmount.Controls.Add(Me.lblTotalDif)
        Me.pnlAmount.Controls.Add(Me.lblCapSubTotal)
        Me.pnlAmount.Controls.Add(Me.lblTotal)
        Me.pnlAmount.Location = New System.Drawing.Point(700, 512)
        Me.pnlAmount.Name = "pnlAmount"
        Me.pnlAmount.Size = New System.Drawing.Size(290, 53)
        Me.pnlAmount.TabIndex = 12
        '
        'lblCapDiff
        '
        Me.lblCapDiff.BackColor = System.Drawing.Color.MediumBlue
        Me.lblCapDiff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCapDiff.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCapDiff.ForeColor = System.Drawing.Color.White
        Me.lblCapDiff.Location = New System.Drawing.Point(155, 2)
        Me.lblCapDiff.Name = "lblCapDiff"
        Me.lblCapDiff.Size = New System.Drawing.Size(132, 20)
        Me.lblCapDiff.TabIndex = 3
        Me.lblCapDiff.Text = "0"
        Me.lblCapDiff.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalDif
        '
        Me.lblTotalDif.AutoSize = True
        Me.lblTotalDif.Location = New System.Drawing.Point(7, 6)
        Me.lblTotalDif.Name = "lblTotalDif"
        Me.lblTotalDif.Size = New System.Drawing.Size(50, 13)
        Me.lblTotalDif.TabIndex = 2
        Me.lblTotalDif.Text = "Total Diff"
        '
        'lblCapSubTotal
        '
        Me.lblCapSubTotal.BackColor = System.Drawing.Color.MediumBlue
        Me.lblCapSubTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCapSubTotal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCapSubTotal.ForeColor = System.Drawing.Color.White
        Me.lblCapSubTotal.Location = New System.Drawing.Point(155, 27)
        Me.lblCapSubTotal.Name = "lblCapSubTotal"
        Me.lblCapSubTotal.Size = New System.Drawing.Size(132, 20)
        Me.lblCapSubTotal.TabIndex = 1
        Me.lblCapSubTotal.Text = "0"
        Me.lblCapSubTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Location = New System.Drawing.Point(7, 31)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(31, 13)
        Me.lblTotal.TabIndex = 0
        Me.lblTotal.Text = "Total"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.Location = New System.Drawing.Point(900, 632)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(89, 38)
        Me.btnCancel.TabIndex = 14
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.Location = New System.Drawing.Point(805, 632)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(89, 38)
        Me.btnSave.TabIndex = 13
        Me.btnSave.Text = "&Save"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.White
        Me.txtID.Location = New System.Drawing.Point(42, 145)
        Me.txtID.MaxLength = 20
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(63, 20)
        Me.txtID.TabIndex = 3
        Me.txtID.TabStop = False
        Me.txtID.Visible = False
        '
        'lblUpdate
        '
        Me.lblUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblUpdate.AutoSize = True
        Me.lblUpdate.Location = New System.Drawing.Point(0, 657)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(57, 13)
        Me.lblUpdate.TabIndex = 11
        Me.lblUpdate.Text = "Update By"
        '
        'lblEntry
        '
        Me.lblEntry.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEntry.AutoSize = True
        Me.lblEntry.Location = New System.Drawing.Point(0, 638)
        Me.lblEntry.Name = "lblEntry"
        Me.lblEntry.Size = New System.Drawing.Size(46, 13)
        Me.lblEntry.TabIndex = 10
        Me.lblEntry.Text = "Entry By"
        '
        'chkPosted
        '
        Me.chkPosted.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkPosted.AutoSize = True
        Me.chkPosted.Location = New System.Drawing.Point(930, 4)
        Me.chkPosted.Name = "chkPosted"
        Me.chkPosted.Size = New System.Drawing.Size(59, 17)
        Me.chkPosted.TabIndex = 17
        Me.chkPosted.Text = "Posted"
        Me.chkPosted.UseVisualStyleBackColor = True
        '
        'pnlEdit
        '
        Me.pnlEdit.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlEdit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlEdit.Controls.Add(Me.dtExp)
        Me.pnlEdit.Controls.Add(Me.Label5)
        Me.pnlEdit.Controls.Add(Me.txtSubTotal)
        Me.pnlEdit.Controls.Add(Me.lblSubTotal)
        Me.pnlEdit.Controls.Add(Me.lblUOMDiff)
        Me.pnlEdit.Controls.Add(Me.txtQtyDiff)
        Me.pnlEdit.Controls.Add(Me.lblQtyDiff)
        Me.pnlEdit.Controls.Add(Me.txtCOGS)
        Me.pnlEdit.Controls.Add(Me.lblCOGS)
        Me.pnlEdit.Controls.Add(Me.lblUOM)
        Me.pnlEdit.Controls.Add(Me.txtQty)
        Me.pnlEdit.Controls.Add(Me.lblQty)
        Me.pnlEdit.Controls.Add(Me.txtCOGSAft)
        Me.pnlEdit.Controls.Add(Me.lblCOGSAft)
        Me.pnlEdit.Controls.Add(Me.lblUOMAft)
        Me.pnlEdit.Controls.Add(Me.Label3)
        Me.pnlEdit.Controls.Add(Me.txtItemName)
        Me.pnlEdit.Controls.Add(Me.txtItemID)
        Me.pnlEdit.Controls.Add(Me.txtQtyAft)
        Me.pnlEdit.Controls.Add(Me.lblQtyAft)
        Me.pnlEdit.Controls.Add(Me.lblModeEdit)
        Me.pnlEdit.Controls.Add(Me.btnOKEdit)
        Me.pnlEdit.Controls.Add(Me.btnCancelEdit)
        Me.pnlEdit.Location = New System.Drawing.Point(249, 212)
        Me.pnlEdit.Name = "pnlEdit"
        Me.pnlEdit.Size = New System.Drawing.Size(450, 238)
        Me.pnlEdit.TabIndex = 15
        Me.pnlEdit.Visible = False
        '
        'dtExp
        '
        Me.dtExp.Location = New System.Drawing.Point(85, 168)
        Me.dtExp.Name = "dtExp"
        Me.dtExp.Size = New System.Drawing.Size(182, 20)
        Me.dtExp.TabIndex = 24
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 170)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Expire Date"
        '
        'txtSubTotal
        '
        Me.txtSubTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubTotal.BackColor = System.Drawing.Color.Blue
        Me.txtSubTotal.ForeColor = System.Drawing.Color.White
        Me.txtSubTotal.Location = New System.Drawing.Point(85, 137)
        Me.txtSubTotal.MaxLength = 0
        Me.txtSubTotal.Name = "txtSubTotal"
        Me.txtSubTotal.Size = New System.Drawing.Size(130, 20)
        Me.txtSubTotal.TabIndex = 20
        Me.txtSubTotal.TabStop = False
        Me.txtSubTotal.Text = "0"
        Me.txtSubTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSubTotal
        '
        Me.lblSubTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSubTotal.AutoSize = True
        Me.lblSubTotal.Location = New System.Drawing.Point(4, 140)
        Me.lblSubTotal.Name = "lblSubTotal"
        Me.lblSubTotal.Size = New System.Drawing.Size(53, 13)
        Me.lblSubTotal.TabIndex = 19
        Me.lblSubTotal.Text = "Sub Total"
        '
        'lblUOMDiff
        '
        Me.lblUOMDiff.AutoSize = True
        Me.lblUOMDiff.Location = New System.Drawing.Point(181, 140)
        Me.lblUOMDiff.Name = "lblUOMDiff"
        Me.lblUOMDiff.Size = New System.Drawing.Size(32, 13)
        Me.lblUOMDiff.TabIndex = 16
        Me.lblUOMDiff.Text = "UOM"
        '
        'txtQtyDiff
        '
        Me.txtQtyDiff.Location = New System.Drawing.Point(85, 111)
        Me.txtQtyDiff.MaxLength = 0
        Me.txtQtyDiff.Name = "txtQtyDiff"
        Me.txtQtyDiff.ReadOnly = True
        Me.txtQtyDiff.Size = New System.Drawing.Size(90, 20)
        Me.txtQtyDiff.TabIndex = 15
        Me.txtQtyDiff.TabStop = False
        Me.txtQtyDiff.Text = "0"
        Me.txtQtyDiff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQtyDiff
        '
        Me.lblQtyDiff.AutoSize = True
        Me.lblQtyDiff.Location = New System.Drawing.Point(4, 114)
        Me.lblQtyDiff.Name = "lblQtyDiff"
        Me.lblQtyDiff.Size = New System.Drawing.Size(42, 13)
        Me.lblQtyDiff.TabIndex = 14
        Me.lblQtyDiff.Text = "Qty Diff"
        '
        'txtCOGS
        '
        Me.txtCOGS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCOGS.Location = New System.Drawing.Point(311, 114)
        Me.txtCOGS.MaxLength = 0
        Me.txtCOGS.Name = "txtCOGS"
        Me.txtCOGS.ReadOnly = True
        Me.txtCOGS.Size = New System.Drawing.Size(130, 20)
        Me.txtCOGS.TabIndex = 8
        Me.txtCOGS.TabStop = False
        Me.txtCOGS.Text = "0"
        Me.txtCOGS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCOGS
        '
        Me.lblCOGS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCOGS.AutoSize = True
        Me.lblCOGS.Location = New System.Drawing.Point(230, 114)
        Me.lblCOGS.Name = "lblCOGS"
        Me.lblCOGS.Size = New System.Drawing.Size(37, 13)
        Me.lblCOGS.TabIndex = 7
        Me.lblCOGS.Text = "COGS"
        '
        'lblUOM
        '
        Me.lblUOM.AutoSize = True
        Me.lblUOM.Location = New System.Drawing.Point(181, 88)
        Me.lblUOM.Name = "lblUOM"
        Me.lblUOM.Size = New System.Drawing.Size(32, 13)
        Me.lblUOM.TabIndex = 6
        Me.lblUOM.Text = "UOM"
        '
        'txtQty
        '
        Me.txtQty.Location = New System.Drawing.Point(311, 140)
        Me.txtQty.MaxLength = 0
        Me.txtQty.Name = "txtQty"
        Me.txtQty.ReadOnly = True
        Me.txtQty.Size = New System.Drawing.Size(90, 20)
        Me.txtQty.TabIndex = 5
        Me.txtQty.TabStop = False
        Me.txtQty.Text = "0"
        Me.txtQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQty
        '
        Me.lblQty.AutoSize = True
        Me.lblQty.Location = New System.Drawing.Point(230, 143)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.Size = New System.Drawing.Size(23, 13)
        Me.lblQty.TabIndex = 4
        Me.lblQty.Text = "Qty"
        '
        'txtCOGSAft
        '
        Me.txtCOGSAft.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCOGSAft.Location = New System.Drawing.Point(311, 88)
        Me.txtCOGSAft.MaxLength = 0
        Me.txtCOGSAft.Name = "txtCOGSAft"
        Me.txtCOGSAft.ReadOnly = True
        Me.txtCOGSAft.Size = New System.Drawing.Size(130, 20)
        Me.txtCOGSAft.TabIndex = 13
        Me.txtCOGSAft.TabStop = False
        Me.txtCOGSAft.Text = "0"
        Me.txtCOGSAft.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCOGSAft
        '
        Me.lblCOGSAft.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCOGSAft.AutoSize = True
        Me.lblCOGSAft.Location = New System.Drawing.Point(230, 88)
        Me.lblCOGSAft.Name = "lblCOGSAft"
        Me.lblCOGSAft.Size = New System.Drawing.Size(62, 13)
        Me.lblCOGSAft.TabIndex = 12
        Me.lblCOGSAft.Text = "COGS After"
        '
        'lblUOMAft
        '
        Me.lblUOMAft.AutoSize = True
        Me.lblUOMAft.Location = New System.Drawing.Point(181, 114)
        Me.lblUOMAft.Name = "lblUOMAft"
        Me.lblUOMAft.Size = New System.Drawing.Size(32, 13)
        Me.lblUOMAft.TabIndex = 11
        Me.lblUOMAft.Text = "UOM"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Item [F1]"
        '
        'txtItemName
        '
        Me.txtItemName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtItemName.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtItemName.Location = New System.Drawing.Point(85, 59)
        Me.txtItemName.MaxLength = 20
        Me.txtItemName.Name = "txtItemName"
        Me.txtItemName.ReadOnly = True
        Me.txtItemName.Size = New System.Drawing.Size(356, 20)
        Me.txtItemName.TabIndex = 3
        Me.txtItemName.TabStop = False
        '
        'txtItemID
        '
        Me.txtItemID.BackColor = System.Drawing.Color.White
        Me.txtItemID.Location = New System.Drawing.Point(85, 33)
        Me.txtItemID.MaxLength = 20
        Me.txtItemID.Name = "txtItemID"
        Me.txtItemID.Size = New System.Drawing.Size(139, 20)
        Me.txtItemID.TabIndex = 2
        '
        'txtQtyAft
        '
        Me.txtQtyAft.BackColor = System.Drawing.Color.White
        Me.txtQtyAft.Location = New System.Drawing.Point(85, 85)
        Me.txtQtyAft.MaxLength = 0
        Me.txtQtyAft.Name = "txtQtyAft"
        Me.txtQtyAft.Size = New System.Drawing.Size(90, 20)
        Me.txtQtyAft.TabIndex = 10
        Me.txtQtyAft.Text = "0"
        Me.txtQtyAft.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQtyAft
        '
        Me.lblQtyAft.AutoSize = True
        Me.lblQtyAft.Location = New System.Drawing.Point(4, 88)
        Me.lblQtyAft.Name = "lblQtyAft"
        Me.lblQtyAft.Size = New System.Drawing.Size(48, 13)
        Me.lblQtyAft.TabIndex = 9
        Me.lblQtyAft.Text = "Qty After"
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
        Me.btnOKEdit.Image = CType(resources.GetObject("btnOKEdit.Image"), System.Drawing.Image)
        Me.btnOKEdit.Location = New System.Drawing.Point(261, 195)
        Me.btnOKEdit.Name = "btnOKEdit"
        Me.btnOKEdit.Size = New System.Drawing.Size(89, 38)
        Me.btnOKEdit.TabIndex = 21
        Me.btnOKEdit.Text = "&OK"
        Me.btnOKEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnOKEdit.UseVisualStyleBackColor = True
        '
        'btnCancelEdit
        '
        Me.btnCancelEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelEdit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelEdit.Image = CType(resources.GetObject("btnCancelEdit.Image"), System.Drawing.Image)
        Me.btnCancelEdit.Location = New System.Drawing.Point(356, 195)
        Me.btnCancelEdit.Name = "btnCancelEdit"
        Me.btnCancelEdit.Size = New System.Drawing.Size(89, 38)
        Me.btnCancelEdit.TabIndex = 22
        Me.btnCancelEdit.Text = "&Cancel"
        Me.btnCancelEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancelEdit.UseVisualStyleBackColor = True
        '
        'btnDel
        '
        Me.btnDel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDel.Location = New System.Drawing.Point(153, 512)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(69, 23)
        Me.btnDel.TabIndex = 6
        Me.btnDel.Text = "&Delete Item"
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Location = New System.Drawing.Point(3, 512)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(69, 23)
        Me.btnAdd.TabIndex = 4
        Me.btnAdd.Text = "&Add Item"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnImport
        '
        Me.btnImport.Location = New System.Drawing.Point(228, 512)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(75, 23)
        Me.btnImport.TabIndex = 7
        Me.btnImport.Text = "&Import Qty"
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'pnlImport
        '
        Me.pnlImport.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlImport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlImport.Controls.Add(Me.btnBrowseImp)
        Me.pnlImport.Controls.Add(Me.Label9)
        Me.pnlImport.Controls.Add(Me.txtFileTxt)
        Me.pnlImport.Controls.Add(Me.Label2)
        Me.pnlImport.Controls.Add(Me.btnOKImp)
        Me.pnlImport.Controls.Add(Me.btnCancelImp)
        Me.pnlImport.Location = New System.Drawing.Point(216, 161)
        Me.pnlImport.Name = "pnlImport"
        Me.pnlImport.Size = New System.Drawing.Size(475, 120)
        Me.pnlImport.TabIndex = 20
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
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(4, 36)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 13)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "File Location"
        '
        'txtFileTxt
        '
        Me.txtFileTxt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFileTxt.BackColor = System.Drawing.Color.White
        Me.txtFileTxt.Location = New System.Drawing.Point(77, 33)
        Me.txtFileTxt.MaxLength = 0
        Me.txtFileTxt.Name = "txtFileTxt"
        Me.txtFileTxt.Size = New System.Drawing.Size(317, 20)
        Me.txtFileTxt.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(25, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "lbl"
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
        'ofdTxt
        '
        Me.ofdTxt.RestoreDirectory = True
        Me.ofdTxt.Title = "Browse File Excel"
        '
        'btnSearchItem
        '
        Me.btnSearchItem.Image = CType(resources.GetObject("btnSearchItem.Image"), System.Drawing.Image)
        Me.btnSearchItem.Location = New System.Drawing.Point(401, 88)
        Me.btnSearchItem.Name = "btnSearchItem"
        Me.btnSearchItem.Size = New System.Drawing.Size(28, 26)
        Me.btnSearchItem.TabIndex = 54
        Me.btnSearchItem.Text = "&"
        Me.btnSearchItem.UseVisualStyleBackColor = True
        '
        'txtSearchItem
        '
        Me.txtSearchItem.BackColor = System.Drawing.Color.White
        Me.txtSearchItem.Location = New System.Drawing.Point(54, 92)
        Me.txtSearchItem.MaxLength = 20
        Me.txtSearchItem.Name = "txtSearchItem"
        Me.txtSearchItem.Size = New System.Drawing.Size(341, 20)
        Me.txtSearchItem.TabIndex = 53
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 52
        Me.Label4.Text = "Search"
        '
        'btnImpPDT
        '
        Me.btnImpPDT.Location = New System.Drawing.Point(309, 512)
        Me.btnImpPDT.Name = "btnImpPDT"
        Me.btnImpPDT.Size = New System.Drawing.Size(99, 23)
        Me.btnImpPDT.TabIndex = 8
        Me.btnImpPDT.Text = "&Import File PDT"
        Me.btnImpPDT.UseVisualStyleBackColor = True
        '
        'btnPdt
        '
        Me.btnPdt.Location = New System.Drawing.Point(414, 512)
        Me.btnPdt.Name = "btnPdt"
        Me.btnPdt.Size = New System.Drawing.Size(75, 23)
        Me.btnPdt.TabIndex = 55
        Me.btnPdt.Text = "&PDT Apps"
        Me.btnPdt.UseVisualStyleBackColor = True
        '
        'frmTrn_ReconcileDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(994, 672)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlEdit)
        Me.Controls.Add(Me.pnlImport)
        Me.Controls.Add(Me.btnPdt)
        Me.Controls.Add(Me.btnImpPDT)
        Me.Controls.Add(Me.btnSearchItem)
        Me.Controls.Add(Me.txtSearchItem)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.btnDel)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.chkPosted)
        Me.Controls.Add(Me.lblUpdate)
        Me.Controls.Add(Me.lblEntry)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.pnlAmount)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.txtRemark)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.lblMode)
        Me.Controls.Add(Me.pnlData)
        Me.Controls.Add(Me.dg1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTrn_ReconcileDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reconcile Detail Transaction"
        Me.pnlData.ResumeLayout(False)
        Me.pnlData.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAmount.ResumeLayout(False)
        Me.pnlAmount.PerformLayout()
        Me.pnlEdit.ResumeLayout(False)
        Me.pnlEdit.PerformLayout()
        Me.pnlImport.ResumeLayout(False)
        Me.pnlImport.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

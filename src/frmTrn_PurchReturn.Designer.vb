<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrn_PurchReturn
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
        Me.dg2 = New System.Windows.Forms.DataGridView()
        Me.dg2_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_DiscRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_DiscAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_SubTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Posted = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dg1_PRetNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_PRetDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_GRNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_GRDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_InvNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_InvDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Branch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Supplier = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_SubTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_DiscRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_DiscRateAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_DiscAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_PPNRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_PPNAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Final = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Remark = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Entry = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Update = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_PostedBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.pnlPrint = New System.Windows.Forms.Panel()
        Me.btnPrintProcess = New System.Windows.Forms.Button()
        Me.rboReport = New System.Windows.Forms.RadioButton()
        Me.rboStuct = New System.Windows.Forms.RadioButton()
        Me.lblGRNo = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pdPRet = New System.Drawing.Printing.PrintDocument()
        Me.btnSearchItem = New System.Windows.Forms.Button()
        Me.pnlHeader.SuspendLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPrint.SuspendLayout()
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
        Me.pnlHeader.Size = New System.Drawing.Size(905, 78)
        Me.pnlHeader.TabIndex = 161
        '
        'btnPrint
        '
        Me.btnPrint.Image = My.Resources.Resources.printer_26
        Me.btnPrint.Location = New System.Drawing.Point(287, 5)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(89, 38)
        Me.btnPrint.TabIndex = 52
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
        Me.lblTitle.Location = New System.Drawing.Point(575, 3)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(326, 36)
        Me.lblTitle.TabIndex = 38
        Me.lblTitle.Text = "Purchase Return"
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
        'dg2
        '
        Me.dg2.AllowUserToAddRows = False
        Me.dg2.AllowUserToDeleteRows = False
        Me.dg2.AllowUserToResizeRows = False
        Me.dg2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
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
        Me.dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg2_No, Me.dg2_ItemID, Me.dg2_ItemName, Me.dg2_Qty, Me.dg2_UOM, Me.dg2_Price, Me.dg2_DiscRate, Me.dg2_DiscAmt, Me.dg2_SubTotal})
        Me.dg2.EnableHeadersVisualStyles = False
        Me.dg2.Location = New System.Drawing.Point(3, 362)
        Me.dg2.MultiSelect = False
        Me.dg2.Name = "dg2"
        Me.dg2.ReadOnly = True
        Me.dg2.RowHeadersVisible = False
        Me.dg2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg2.Size = New System.Drawing.Size(905, 164)
        Me.dg2.TabIndex = 163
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
        'dg2_ItemID
        '
        Me.dg2_ItemID.HeaderText = "Item ID"
        Me.dg2_ItemID.Name = "dg2_ItemID"
        Me.dg2_ItemID.ReadOnly = True
        Me.dg2_ItemID.Width = 120
        '
        'dg2_ItemName
        '
        Me.dg2_ItemName.HeaderText = "Item Name"
        Me.dg2_ItemName.Name = "dg2_ItemName"
        Me.dg2_ItemName.ReadOnly = True
        Me.dg2_ItemName.Width = 250
        '
        'dg2_Qty
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_Qty.DefaultCellStyle = DataGridViewCellStyle3
        Me.dg2_Qty.HeaderText = "Qty"
        Me.dg2_Qty.Name = "dg2_Qty"
        Me.dg2_Qty.ReadOnly = True
        Me.dg2_Qty.Width = 70
        '
        'dg2_UOM
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg2_UOM.DefaultCellStyle = DataGridViewCellStyle4
        Me.dg2_UOM.HeaderText = "UOM"
        Me.dg2_UOM.Name = "dg2_UOM"
        Me.dg2_UOM.ReadOnly = True
        Me.dg2_UOM.Width = 70
        '
        'dg2_Price
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_Price.DefaultCellStyle = DataGridViewCellStyle5
        Me.dg2_Price.HeaderText = "Price"
        Me.dg2_Price.Name = "dg2_Price"
        Me.dg2_Price.ReadOnly = True
        '
        'dg2_DiscRate
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_DiscRate.DefaultCellStyle = DataGridViewCellStyle6
        Me.dg2_DiscRate.HeaderText = "Disc Rate"
        Me.dg2_DiscRate.Name = "dg2_DiscRate"
        Me.dg2_DiscRate.ReadOnly = True
        Me.dg2_DiscRate.Width = 80
        '
        'dg2_DiscAmt
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_DiscAmt.DefaultCellStyle = DataGridViewCellStyle7
        Me.dg2_DiscAmt.HeaderText = "Disc Amount"
        Me.dg2_DiscAmt.Name = "dg2_DiscAmt"
        Me.dg2_DiscAmt.ReadOnly = True
        '
        'dg2_SubTotal
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_SubTotal.DefaultCellStyle = DataGridViewCellStyle8
        Me.dg2_SubTotal.HeaderText = "Sub Total"
        Me.dg2_SubTotal.Name = "dg2_SubTotal"
        Me.dg2_SubTotal.ReadOnly = True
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
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_Posted, Me.dg1_PRetNo, Me.dg1_PRetDate, Me.dg1_GRNo, Me.dg1_GRDate, Me.dg1_InvNo, Me.dg1_InvDate, Me.dg1_Branch, Me.dg1_Supplier, Me.dg1_SubTotal, Me.dg1_DiscRate, Me.dg1_DiscRateAmt, Me.dg1_DiscAmount, Me.dg1_PPNRate, Me.dg1_PPNAmt, Me.dg1_Final, Me.dg1_Remark, Me.dg1_Entry, Me.dg1_Update, Me.dg1_PostedBy})
        Me.dg1.EnableHeadersVisualStyles = False
        Me.dg1.Location = New System.Drawing.Point(3, 87)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(905, 269)
        Me.dg1.TabIndex = 162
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
        'dg1_Posted
        '
        Me.dg1_Posted.HeaderText = "Post"
        Me.dg1_Posted.Name = "dg1_Posted"
        Me.dg1_Posted.ReadOnly = True
        Me.dg1_Posted.Width = 40
        '
        'dg1_PRetNo
        '
        Me.dg1_PRetNo.HeaderText = "Pur Return No"
        Me.dg1_PRetNo.Name = "dg1_PRetNo"
        Me.dg1_PRetNo.ReadOnly = True
        Me.dg1_PRetNo.Width = 120
        '
        'dg1_PRetDate
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_PRetDate.DefaultCellStyle = DataGridViewCellStyle11
        Me.dg1_PRetDate.HeaderText = "Pur Return Date"
        Me.dg1_PRetDate.Name = "dg1_PRetDate"
        Me.dg1_PRetDate.ReadOnly = True
        Me.dg1_PRetDate.Width = 110
        '
        'dg1_GRNo
        '
        Me.dg1_GRNo.HeaderText = "GR No"
        Me.dg1_GRNo.Name = "dg1_GRNo"
        Me.dg1_GRNo.ReadOnly = True
        Me.dg1_GRNo.Width = 120
        '
        'dg1_GRDate
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_GRDate.DefaultCellStyle = DataGridViewCellStyle12
        Me.dg1_GRDate.HeaderText = "GR Date"
        Me.dg1_GRDate.Name = "dg1_GRDate"
        Me.dg1_GRDate.ReadOnly = True
        Me.dg1_GRDate.Width = 80
        '
        'dg1_InvNo
        '
        Me.dg1_InvNo.HeaderText = "Inv No"
        Me.dg1_InvNo.Name = "dg1_InvNo"
        Me.dg1_InvNo.ReadOnly = True
        '
        'dg1_InvDate
        '
        Me.dg1_InvDate.HeaderText = "Inv Date"
        Me.dg1_InvDate.Name = "dg1_InvDate"
        Me.dg1_InvDate.ReadOnly = True
        Me.dg1_InvDate.Width = 80
        '
        'dg1_Branch
        '
        Me.dg1_Branch.HeaderText = "Branch"
        Me.dg1_Branch.Name = "dg1_Branch"
        Me.dg1_Branch.ReadOnly = True
        Me.dg1_Branch.Width = 200
        '
        'dg1_Supplier
        '
        Me.dg1_Supplier.HeaderText = "Supplier"
        Me.dg1_Supplier.Name = "dg1_Supplier"
        Me.dg1_Supplier.ReadOnly = True
        Me.dg1_Supplier.Width = 200
        '
        'dg1_SubTotal
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_SubTotal.DefaultCellStyle = DataGridViewCellStyle13
        Me.dg1_SubTotal.HeaderText = "Sub Total"
        Me.dg1_SubTotal.Name = "dg1_SubTotal"
        Me.dg1_SubTotal.ReadOnly = True
        '
        'dg1_DiscRate
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_DiscRate.DefaultCellStyle = DataGridViewCellStyle14
        Me.dg1_DiscRate.HeaderText = "Disc Rate"
        Me.dg1_DiscRate.Name = "dg1_DiscRate"
        Me.dg1_DiscRate.ReadOnly = True
        Me.dg1_DiscRate.Width = 80
        '
        'dg1_DiscRateAmt
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_DiscRateAmt.DefaultCellStyle = DataGridViewCellStyle15
        Me.dg1_DiscRateAmt.HeaderText = "Disc Rate Amt"
        Me.dg1_DiscRateAmt.Name = "dg1_DiscRateAmt"
        Me.dg1_DiscRateAmt.ReadOnly = True
        '
        'dg1_DiscAmount
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_DiscAmount.DefaultCellStyle = DataGridViewCellStyle16
        Me.dg1_DiscAmount.HeaderText = "Disc Amount"
        Me.dg1_DiscAmount.Name = "dg1_DiscAmount"
        Me.dg1_DiscAmount.ReadOnly = True
        '
        'dg1_PPNRate
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_PPNRate.DefaultCellStyle = DataGridViewCellStyle17
        Me.dg1_PPNRate.HeaderText = "PPN Rate"
        Me.dg1_PPNRate.Name = "dg1_PPNRate"
        Me.dg1_PPNRate.ReadOnly = True
        Me.dg1_PPNRate.Width = 80
        '
        'dg1_PPNAmt
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_PPNAmt.DefaultCellStyle = DataGridViewCellStyle18
        Me.dg1_PPNAmt.HeaderText = "PPN Amount"
        Me.dg1_PPNAmt.Name = "dg1_PPNAmt"
        Me.dg1_PPNAmt.ReadOnly = True
        '
        'dg1_Final
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_Final.DefaultCellStyle = DataGridViewCellStyle19
        Me.dg1_Final.HeaderText = "Total"
        Me.dg1_Final.Name = "dg1_Final"
        Me.dg1_Final.ReadOnly = True
        '
        'dg1_Remark
        '
        Me.dg1_Remark.HeaderText = "Remark"
        Me.dg1_Remark.Name = "dg1_Remark"
        Me.dg1_Remark.ReadOnly = True
        Me.dg1_Remark.Width = 200
        '
        'dg1_Entry
        '
        Me.dg1_Entry.HeaderText = "Entry By"
        Me.dg1_Entry.Name = "dg1_Entry"
        Me.dg1_Entry.ReadOnly = True
        Me.dg1_Entry.Width = 180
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
        Me.txtID.Location = New System.Drawing.Point(82, 173)
        Me.txtID.MaxLength = 20
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(139, 20)
        Me.txtID.TabIndex = 164
        Me.txtID.Visible = False
        '
        'pnlPrint
        '
        Me.pnlPrint.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlPrint.Controls.Add(Me.btnPrintProcess)
        Me.pnlPrint.Controls.Add(Me.rboReport)
        Me.pnlPrint.Controls.Add(Me.rboStuct)
        Me.pnlPrint.Controls.Add(Me.lblGRNo)
        Me.pnlPrint.Controls.Add(Me.btnCancel)
        Me.pnlPrint.Location = New System.Drawing.Point(290, 173)
        Me.pnlPrint.Name = "pnlPrint"
        Me.pnlPrint.Size = New System.Drawing.Size(345, 156)
        Me.pnlPrint.TabIndex = 165
        Me.pnlPrint.Visible = False
        '
        'btnPrintProcess
        '
        Me.btnPrintProcess.Image = My.Resources.Resources.printer_26
        Me.btnPrintProcess.Location = New System.Drawing.Point(149, 106)
        Me.btnPrintProcess.Name = "btnPrintProcess"
        Me.btnPrintProcess.Size = New System.Drawing.Size(89, 38)
        Me.btnPrintProcess.TabIndex = 17
        Me.btnPrintProcess.Text = "&Print"
        Me.btnPrintProcess.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPrintProcess.UseVisualStyleBackColor = True
        '
        'rboReport
        '
        Me.rboReport.AutoSize = True
        Me.rboReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rboReport.Location = New System.Drawing.Point(40, 64)
        Me.rboReport.Name = "rboReport"
        Me.rboReport.Size = New System.Drawing.Size(112, 24)
        Me.rboReport.TabIndex = 16
        Me.rboReport.TabStop = True
        Me.rboReport.Text = "Print Report"
        Me.rboReport.UseVisualStyleBackColor = True
        '
        'rboStuct
        '
        Me.rboStuct.AutoSize = True
        Me.rboStuct.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rboStuct.Location = New System.Drawing.Point(40, 34)
        Me.rboStuct.Name = "rboStuct"
        Me.rboStuct.Size = New System.Drawing.Size(106, 24)
        Me.rboStuct.TabIndex = 15
        Me.rboStuct.TabStop = True
        Me.rboStuct.Text = "Print Struct"
        Me.rboStuct.UseVisualStyleBackColor = True
        '
        'lblGRNo
        '
        Me.lblGRNo.AutoSize = True
        Me.lblGRNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGRNo.Location = New System.Drawing.Point(5, 5)
        Me.lblGRNo.Name = "lblGRNo"
        Me.lblGRNo.Size = New System.Drawing.Size(83, 13)
        Me.lblGRNo.TabIndex = 14
        Me.lblGRNo.Text = "Print GR No :"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Image = My.Resources.Resources.undo_26
        Me.btnCancel.Location = New System.Drawing.Point(244, 106)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(89, 38)
        Me.btnCancel.TabIndex = 13
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'pdPRet
        '
        '
        'btnSearchItem
        '
        Me.btnSearchItem.Image = My.Resources.Resources.search_13
        Me.btnSearchItem.Location = New System.Drawing.Point(747, 47)
        Me.btnSearchItem.Name = "btnSearchItem"
        Me.btnSearchItem.Size = New System.Drawing.Size(28, 26)
        Me.btnSearchItem.TabIndex = 53
        Me.btnSearchItem.Text = "&"
        Me.btnSearchItem.UseVisualStyleBackColor = True
        '
        'frmTrn_PurchReturn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(912, 529)
        Me.Controls.Add(Me.pnlPrint)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.dg2)
        Me.Controls.Add(Me.dg1)
        Me.Name = "frmTrn_PurchReturn"
        Me.Text = "Purchase Return"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPrint.ResumeLayout(False)
        Me.pnlPrint.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents dg2 As System.Windows.Forms.DataGridView
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpDate2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpDate1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents dg2_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_ItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_UOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Price As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_DiscRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_DiscAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_SubTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents pnlPrint As System.Windows.Forms.Panel
    Friend WithEvents btnPrintProcess As System.Windows.Forms.Button
    Friend WithEvents rboReport As System.Windows.Forms.RadioButton
    Friend WithEvents rboStuct As System.Windows.Forms.RadioButton
    Friend WithEvents lblGRNo As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents pdPRet As System.Drawing.Printing.PrintDocument
    Friend WithEvents dg1_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Posted As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dg1_PRetNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_PRetDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_GRNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_GRDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_InvNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_InvDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Branch As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Supplier As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_SubTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_DiscRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_DiscRateAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_DiscAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_PPNRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_PPNAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Final As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Remark As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Entry As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Update As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_PostedBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnSearchItem As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrn_Reconcile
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTrn_Reconcile))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.btnSearchItem = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnAddAll = New System.Windows.Forms.Button()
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
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Post = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dg1_ReconcileNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_ReconcileDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Branch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Remark = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Entry = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Update = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_PostedBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2 = New System.Windows.Forms.DataGridView()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.pnlAdd = New System.Windows.Forms.Panel()
        Me.numUpdwn = New System.Windows.Forms.NumericUpDown()
        Me.btnAddOpt = New System.Windows.Forms.Button()
        Me.rboFasMoving = New System.Windows.Forms.RadioButton()
        Me.rboAllItem = New System.Windows.Forms.RadioButton()
        Me.lblAddMode = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.dg2_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_COGS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_QtyAft = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_COGSAft = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_QtyDiff = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_SubTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_CategoryName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlHeader.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAdd.SuspendLayout()
        CType(Me.numUpdwn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHeader.Controls.Add(Me.btnSearchItem)
        Me.pnlHeader.Controls.Add(Me.btnPrint)
        Me.pnlHeader.Controls.Add(Me.btnAddAll)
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
        Me.pnlHeader.TabIndex = 0
        '
        'btnSearchItem
        '
        Me.btnSearchItem.Image = CType(resources.GetObject("btnSearchItem.Image"), System.Drawing.Image)
        Me.btnSearchItem.Location = New System.Drawing.Point(741, 47)
        Me.btnSearchItem.Name = "btnSearchItem"
        Me.btnSearchItem.Size = New System.Drawing.Size(28, 26)
        Me.btnSearchItem.TabIndex = 55
        Me.btnSearchItem.Text = "&"
        Me.btnSearchItem.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.Location = New System.Drawing.Point(393, 5)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(89, 38)
        Me.btnPrint.TabIndex = 54
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnAddAll
        '
        Me.btnAddAll.Image = CType(resources.GetObject("btnAddAll.Image"), System.Drawing.Image)
        Me.btnAddAll.Location = New System.Drawing.Point(97, 5)
        Me.btnAddAll.Name = "btnAddAll"
        Me.btnAddAll.Size = New System.Drawing.Size(100, 38)
        Me.btnAddAll.TabIndex = 1
        Me.btnAddAll.Text = "Add &By"
        Me.btnAddAll.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddAll.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        Me.txtSearch.BackColor = System.Drawing.Color.White
        Me.txtSearch.Location = New System.Drawing.Point(399, 51)
        Me.txtSearch.MaxLength = 100
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(324, 20)
        Me.txtSearch.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(337, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Search"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(182, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "To"
        '
        'dtpDate2
        '
        Me.dtpDate2.CustomFormat = "dd-MMM-yyyy"
        Me.dtpDate2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate2.Location = New System.Drawing.Point(208, 51)
        Me.dtpDate2.Name = "dtpDate2"
        Me.dtpDate2.Size = New System.Drawing.Size(111, 20)
        Me.dtpDate2.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Date From"
        '
        'dtpDate1
        '
        Me.dtpDate1.CustomFormat = "dd-MMM-yyyy"
        Me.dtpDate1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate1.Location = New System.Drawing.Point(65, 51)
        Me.dtpDate1.Name = "dtpDate1"
        Me.dtpDate1.Size = New System.Drawing.Size(111, 20)
        Me.dtpDate1.TabIndex = 7
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(577, 3)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(326, 36)
        Me.lblTitle.TabIndex = 5
        Me.lblTitle.Text = "Reconcile Transaction"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Image = CType(resources.GetObject("btnExit.Image"), System.Drawing.Image)
        Me.btnExit.Location = New System.Drawing.Point(488, 5)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(89, 38)
        Me.btnExit.TabIndex = 4
        Me.btnExit.Text = "E&xit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.Location = New System.Drawing.Point(298, 5)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(89, 38)
        Me.btnDelete.TabIndex = 3
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Image = CType(resources.GetObject("btnEdit.Image"), System.Drawing.Image)
        Me.btnEdit.Location = New System.Drawing.Point(203, 5)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(89, 38)
        Me.btnEdit.TabIndex = 2
        Me.btnEdit.Text = "&Edit"
        Me.btnEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Image = CType(resources.GetObject("btnAdd.Image"), System.Drawing.Image)
        Me.btnAdd.Location = New System.Drawing.Point(2, 5)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(89, 38)
        Me.btnAdd.TabIndex = 0
        Me.btnAdd.Text = "&Add"
        Me.btnAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAdd.UseVisualStyleBackColor = True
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
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_Post, Me.dg1_ReconcileNo, Me.dg1_ReconcileDate, Me.dg1_Branch, Me.dg1_Total, Me.dg1_Remark, Me.dg1_Entry, Me.dg1_Update, Me.dg1_PostedBy})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg1.DefaultCellStyle = DataGridViewCellStyle7
        Me.dg1.EnableHeadersVisualStyles = False
        Me.dg1.Location = New System.Drawing.Point(3, 87)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(905, 269)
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
        'dg1_Post
        '
        Me.dg1_Post.HeaderText = "Post"
        Me.dg1_Post.Name = "dg1_Post"
        Me.dg1_Post.ReadOnly = True
        Me.dg1_Post.Width = 40
        '
        'dg1_ReconcileNo
        '
        Me.dg1_ReconcileNo.HeaderText = "Reconcile No"
        Me.dg1_ReconcileNo.Name = "dg1_ReconcileNo"
        Me.dg1_ReconcileNo.ReadOnly = True
        Me.dg1_ReconcileNo.Width = 110
        '
        'dg1_ReconcileDate
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_ReconcileDate.DefaultCellStyle = DataGridViewCellStyle5
        Me.dg1_ReconcileDate.HeaderText = "Reconcile Date"
        Me.dg1_ReconcileDate.Name = "dg1_ReconcileDate"
        Me.dg1_ReconcileDate.ReadOnly = True
        Me.dg1_ReconcileDate.Width = 110
        '
        'dg1_Branch
        '
        Me.dg1_Branch.HeaderText = "Branch"
        Me.dg1_Branch.Name = "dg1_Branch"
        Me.dg1_Branch.ReadOnly = True
        Me.dg1_Branch.Width = 150
        '
        'dg1_Total
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_Total.DefaultCellStyle = DataGridViewCellStyle6
        Me.dg1_Total.HeaderText = "Total"
        Me.dg1_Total.Name = "dg1_Total"
        Me.dg1_Total.ReadOnly = True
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
        'dg2
        '
        Me.dg2.AllowUserToAddRows = False
        Me.dg2.AllowUserToDeleteRows = False
        Me.dg2.AllowUserToResizeRows = False
        Me.dg2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg2.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dg2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg2_No, Me.dg2_ItemID, Me.dg2_ItemName, Me.dg2_UOM, Me.dg2_Qty, Me.dg2_COGS, Me.dg2_QtyAft, Me.dg2_COGSAft, Me.dg2_QtyDiff, Me.dg2_SubTotal, Me.dg2_CategoryName})
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg2.DefaultCellStyle = DataGridViewCellStyle12
        Me.dg2.EnableHeadersVisualStyles = False
        Me.dg2.Location = New System.Drawing.Point(3, 362)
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
        Me.dg2.Size = New System.Drawing.Size(905, 164)
        Me.dg2.TabIndex = 3
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.White
        Me.txtID.Location = New System.Drawing.Point(68, 168)
        Me.txtID.MaxLength = 20
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(139, 20)
        Me.txtID.TabIndex = 2
        Me.txtID.Visible = False
        '
        'pnlAdd
        '
        Me.pnlAdd.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlAdd.Controls.Add(Me.numUpdwn)
        Me.pnlAdd.Controls.Add(Me.btnAddOpt)
        Me.pnlAdd.Controls.Add(Me.rboFasMoving)
        Me.pnlAdd.Controls.Add(Me.rboAllItem)
        Me.pnlAdd.Controls.Add(Me.lblAddMode)
        Me.pnlAdd.Controls.Add(Me.btnCancel)
        Me.pnlAdd.Location = New System.Drawing.Point(284, 186)
        Me.pnlAdd.Name = "pnlAdd"
        Me.pnlAdd.Size = New System.Drawing.Size(345, 156)
        Me.pnlAdd.TabIndex = 166
        Me.pnlAdd.Visible = False
        '
        'numUpdwn
        '
        Me.numUpdwn.Location = New System.Drawing.Point(159, 69)
        Me.numUpdwn.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.numUpdwn.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numUpdwn.Name = "numUpdwn"
        Me.numUpdwn.Size = New System.Drawing.Size(42, 20)
        Me.numUpdwn.TabIndex = 19
        Me.numUpdwn.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'btnAddOpt
        '
        Me.btnAddOpt.Image = CType(resources.GetObject("btnAddOpt.Image"), System.Drawing.Image)
        Me.btnAddOpt.Location = New System.Drawing.Point(149, 106)
        Me.btnAddOpt.Name = "btnAddOpt"
        Me.btnAddOpt.Size = New System.Drawing.Size(89, 38)
        Me.btnAddOpt.TabIndex = 18
        Me.btnAddOpt.Text = "&Add"
        Me.btnAddOpt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddOpt.UseVisualStyleBackColor = True
        '
        'rboFasMoving
        '
        Me.rboFasMoving.AutoSize = True
        Me.rboFasMoving.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rboFasMoving.Location = New System.Drawing.Point(40, 64)
        Me.rboFasMoving.Name = "rboFasMoving"
        Me.rboFasMoving.Size = New System.Drawing.Size(113, 24)
        Me.rboFasMoving.TabIndex = 16
        Me.rboFasMoving.TabStop = True
        Me.rboFasMoving.Text = "Fast Moving"
        Me.rboFasMoving.UseVisualStyleBackColor = True
        '
        'rboAllItem
        '
        Me.rboAllItem.AutoSize = True
        Me.rboAllItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rboAllItem.Location = New System.Drawing.Point(40, 34)
        Me.rboAllItem.Name = "rboAllItem"
        Me.rboAllItem.Size = New System.Drawing.Size(80, 24)
        Me.rboAllItem.TabIndex = 15
        Me.rboAllItem.TabStop = True
        Me.rboAllItem.Text = "All Item"
        Me.rboAllItem.UseVisualStyleBackColor = True
        '
        'lblAddMode
        '
        Me.lblAddMode.AutoSize = True
        Me.lblAddMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddMode.Location = New System.Drawing.Point(5, 5)
        Me.lblAddMode.Name = "lblAddMode"
        Me.lblAddMode.Size = New System.Drawing.Size(116, 13)
        Me.lblAddMode.TabIndex = 14
        Me.lblAddMode.Text = "Add Reconcile By :"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.Location = New System.Drawing.Point(244, 106)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(89, 38)
        Me.btnCancel.TabIndex = 13
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'dg2_No
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg2_No.DefaultCellStyle = DataGridViewCellStyle11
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
        Me.dg2_ItemName.Width = 200
        '
        'dg2_UOM
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg2_UOM.DefaultCellStyle = DataGridViewCellStyle2
        Me.dg2_UOM.HeaderText = "UOM"
        Me.dg2_UOM.Name = "dg2_UOM"
        Me.dg2_UOM.ReadOnly = True
        Me.dg2_UOM.Width = 60
        '
        'dg2_Qty
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_Qty.DefaultCellStyle = DataGridViewCellStyle3
        Me.dg2_Qty.HeaderText = "Qty"
        Me.dg2_Qty.Name = "dg2_Qty"
        Me.dg2_Qty.ReadOnly = True
        Me.dg2_Qty.Visible = False
        Me.dg2_Qty.Width = 70
        '
        'dg2_COGS
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_COGS.DefaultCellStyle = DataGridViewCellStyle13
        Me.dg2_COGS.HeaderText = "COGS"
        Me.dg2_COGS.Name = "dg2_COGS"
        Me.dg2_COGS.ReadOnly = True
        '
        'dg2_QtyAft
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_QtyAft.DefaultCellStyle = DataGridViewCellStyle14
        Me.dg2_QtyAft.HeaderText = "Qty Aft"
        Me.dg2_QtyAft.Name = "dg2_QtyAft"
        Me.dg2_QtyAft.ReadOnly = True
        Me.dg2_QtyAft.Width = 70
        '
        'dg2_COGSAft
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_COGSAft.DefaultCellStyle = DataGridViewCellStyle15
        Me.dg2_COGSAft.HeaderText = "COGS Aft"
        Me.dg2_COGSAft.Name = "dg2_COGSAft"
        Me.dg2_COGSAft.ReadOnly = True
        '
        'dg2_QtyDiff
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_QtyDiff.DefaultCellStyle = DataGridViewCellStyle16
        Me.dg2_QtyDiff.HeaderText = "Qty Diff"
        Me.dg2_QtyDiff.Name = "dg2_QtyDiff"
        Me.dg2_QtyDiff.ReadOnly = True
        Me.dg2_QtyDiff.Width = 70
        '
        'dg2_SubTotal
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_SubTotal.DefaultCellStyle = DataGridViewCellStyle17
        Me.dg2_SubTotal.HeaderText = "Sub Total"
        Me.dg2_SubTotal.Name = "dg2_SubTotal"
        Me.dg2_SubTotal.ReadOnly = True
        '
        'dg2_CategoryName
        '
        Me.dg2_CategoryName.HeaderText = "Category Name"
        Me.dg2_CategoryName.Name = "dg2_CategoryName"
        Me.dg2_CategoryName.ReadOnly = True
        Me.dg2_CategoryName.Width = 150
        '
        'frmTrn_Reconcile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(912, 529)
        Me.Controls.Add(Me.pnlAdd)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.dg2)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.dg1)
        Me.Name = "frmTrn_Reconcile"
        Me.Text = "Reconcile Transaction"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAdd.ResumeLayout(False)
        Me.pnlAdd.PerformLayout()
        CType(Me.numUpdwn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents dg2 As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpDate2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpDate1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents btnAddAll As System.Windows.Forms.Button
    Friend WithEvents dg1_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Post As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dg1_ReconcileNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ReconcileDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Branch As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Total As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Remark As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Entry As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Update As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_PostedBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents pnlAdd As System.Windows.Forms.Panel
    Friend WithEvents btnAddOpt As System.Windows.Forms.Button
    Friend WithEvents rboFasMoving As System.Windows.Forms.RadioButton
    Friend WithEvents rboAllItem As System.Windows.Forms.RadioButton
    Friend WithEvents lblAddMode As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSearchItem As System.Windows.Forms.Button
    Friend WithEvents numUpdwn As System.Windows.Forms.NumericUpDown
    Friend WithEvents dg2_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_ItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_UOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_COGS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_QtyAft As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_COGSAft As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_QtyDiff As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_SubTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_CategoryName As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrn_SalesInv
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
        Dim DataGridViewCellStyle294 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle295 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle296 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle297 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle298 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle299 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle300 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle301 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle302 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle303 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle304 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle305 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle306 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle307 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle308 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle309 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle310 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle311 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle312 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle313 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle314 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle315 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle316 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle317 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle318 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle319 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle320 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle321 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle322 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle323 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle324 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle325 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle326 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle327 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle328 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle329 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle330 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle331 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle332 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle333 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle334 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle335 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle336 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle337 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle338 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.btnPrint = New System.Windows.Forms.Button
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpDate2 = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtpDate1 = New System.Windows.Forms.DateTimePicker
        Me.lblTitle = New System.Windows.Forms.Label
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.dg1 = New System.Windows.Forms.DataGridView
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_Post = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.dg1_SInvNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_SInvDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_DueDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_Customer = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_Branch = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_TotalDO = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg_TotalSRet = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg_DeliveryFee = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_Total = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_CN = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_FinalAmount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_Remark = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_EntryBy = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_Update = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_PostedBy = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.txtID = New System.Windows.Forms.TextBox
        Me.TabCData = New System.Windows.Forms.TabControl
        Me.TabPGR = New System.Windows.Forms.TabPage
        Me.txtIDdg2 = New System.Windows.Forms.TextBox
        Me.dg2 = New System.Windows.Forms.DataGridView
        Me.dg2_No = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_DONo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_DODate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_RefNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_DeliverBy = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_VehicleNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_Remark = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_SubTotal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_DiscRate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_DiscRateAmt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_DiscAmount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_TaxRate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_TaxAmount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_Amount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg3 = New System.Windows.Forms.DataGridView
        Me.dg3_No = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg3_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg3_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg3_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg3_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg3_Price = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg3_DiscRate1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg3_DiscRate2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg3_DiscAmount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg3_Amount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TabPPRet = New System.Windows.Forms.TabPage
        Me.txtIDdg4 = New System.Windows.Forms.TextBox
        Me.dg4 = New System.Windows.Forms.DataGridView
        Me.dg4_No = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg4_SlsRetNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg4_SlsRetDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg4_DONo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg4_DODate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg4_Remark = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg4_Subtotal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg4_DiscRate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg4_DiscRateAmt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg4_DiscAmount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg4_TaxRate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg4_TaxAmt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg4_Amt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg5 = New System.Windows.Forms.DataGridView
        Me.dg5_No = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg5_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg5_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg5_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg5_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg5_Price = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg5_DiscRate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg5_DiscAmt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg5_Amt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.btnSearchItem = New System.Windows.Forms.Button
        Me.pnlHeader.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabCData.SuspendLayout()
        Me.TabPGR.SuspendLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPPRet.SuspendLayout()
        CType(Me.dg4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg5, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.pnlHeader.Size = New System.Drawing.Size(956, 78)
        Me.pnlHeader.TabIndex = 155
        '
        'btnPrint
        '
        Me.btnPrint.Image = My.Resources.Resources.printer_26
        Me.btnPrint.Location = New System.Drawing.Point(287, 5)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(89, 38)
        Me.btnPrint.TabIndex = 54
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
        Me.lblTitle.Location = New System.Drawing.Point(628, 3)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(326, 36)
        Me.lblTitle.TabIndex = 38
        Me.lblTitle.Text = "Sales Invoice"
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
        'dg1
        '
        Me.dg1.AllowUserToAddRows = False
        Me.dg1.AllowUserToDeleteRows = False
        Me.dg1.AllowUserToResizeRows = False
        Me.dg1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg1.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle294.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle294.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle294.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle294.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle294.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle294.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle294.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle294
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_Post, Me.dg1_SInvNo, Me.dg1_SInvDate, Me.dg1_DueDate, Me.dg1_Customer, Me.dg1_Branch, Me.dg1_TotalDO, Me.dg_TotalSRet, Me.dg_DeliveryFee, Me.dg1_Total, Me.dg1_CN, Me.dg1_FinalAmount, Me.dg1_Remark, Me.dg1_EntryBy, Me.dg1_Update, Me.dg1_PostedBy})
        Me.dg1.EnableHeadersVisualStyles = False
        Me.dg1.Location = New System.Drawing.Point(3, 87)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(462, 503)
        Me.dg1.TabIndex = 156
        '
        'dg1_No
        '
        DataGridViewCellStyle295.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_No.DefaultCellStyle = DataGridViewCellStyle295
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
        Me.dg1_Post.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1_Post.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dg1_Post.Width = 40
        '
        'dg1_SInvNo
        '
        Me.dg1_SInvNo.HeaderText = "Sls Inv No"
        Me.dg1_SInvNo.Name = "dg1_SInvNo"
        Me.dg1_SInvNo.ReadOnly = True
        '
        'dg1_SInvDate
        '
        Me.dg1_SInvDate.HeaderText = "Sls Inv Date"
        Me.dg1_SInvDate.Name = "dg1_SInvDate"
        Me.dg1_SInvDate.ReadOnly = True
        Me.dg1_SInvDate.Width = 90
        '
        'dg1_DueDate
        '
        Me.dg1_DueDate.HeaderText = "Due Date"
        Me.dg1_DueDate.Name = "dg1_DueDate"
        Me.dg1_DueDate.ReadOnly = True
        Me.dg1_DueDate.Width = 90
        '
        'dg1_Customer
        '
        Me.dg1_Customer.HeaderText = "Customer"
        Me.dg1_Customer.Name = "dg1_Customer"
        Me.dg1_Customer.ReadOnly = True
        Me.dg1_Customer.Width = 180
        '
        'dg1_Branch
        '
        Me.dg1_Branch.HeaderText = "Branch"
        Me.dg1_Branch.Name = "dg1_Branch"
        Me.dg1_Branch.ReadOnly = True
        Me.dg1_Branch.Width = 180
        '
        'dg1_TotalDO
        '
        DataGridViewCellStyle296.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_TotalDO.DefaultCellStyle = DataGridViewCellStyle296
        Me.dg1_TotalDO.HeaderText = "Total DO"
        Me.dg1_TotalDO.Name = "dg1_TotalDO"
        Me.dg1_TotalDO.ReadOnly = True
        Me.dg1_TotalDO.Width = 120
        '
        'dg_TotalSRet
        '
        DataGridViewCellStyle297.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg_TotalSRet.DefaultCellStyle = DataGridViewCellStyle297
        Me.dg_TotalSRet.HeaderText = "Total Sls Return"
        Me.dg_TotalSRet.Name = "dg_TotalSRet"
        Me.dg_TotalSRet.ReadOnly = True
        Me.dg_TotalSRet.Width = 120
        '
        'dg_DeliveryFee
        '
        DataGridViewCellStyle298.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg_DeliveryFee.DefaultCellStyle = DataGridViewCellStyle298
        Me.dg_DeliveryFee.HeaderText = "Delivery Fee"
        Me.dg_DeliveryFee.Name = "dg_DeliveryFee"
        Me.dg_DeliveryFee.ReadOnly = True
        Me.dg_DeliveryFee.Width = 120
        '
        'dg1_Total
        '
        DataGridViewCellStyle299.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_Total.DefaultCellStyle = DataGridViewCellStyle299
        Me.dg1_Total.HeaderText = "Total"
        Me.dg1_Total.Name = "dg1_Total"
        Me.dg1_Total.ReadOnly = True
        '
        'dg1_CN
        '
        DataGridViewCellStyle300.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_CN.DefaultCellStyle = DataGridViewCellStyle300
        Me.dg1_CN.HeaderText = "Credit Note"
        Me.dg1_CN.Name = "dg1_CN"
        Me.dg1_CN.ReadOnly = True
        '
        'dg1_FinalAmount
        '
        DataGridViewCellStyle301.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_FinalAmount.DefaultCellStyle = DataGridViewCellStyle301
        Me.dg1_FinalAmount.HeaderText = "Final Amount"
        Me.dg1_FinalAmount.Name = "dg1_FinalAmount"
        Me.dg1_FinalAmount.ReadOnly = True
        '
        'dg1_Remark
        '
        Me.dg1_Remark.HeaderText = "Remark"
        Me.dg1_Remark.Name = "dg1_Remark"
        Me.dg1_Remark.ReadOnly = True
        Me.dg1_Remark.Width = 200
        '
        'dg1_EntryBy
        '
        Me.dg1_EntryBy.HeaderText = "Entry By"
        Me.dg1_EntryBy.Name = "dg1_EntryBy"
        Me.dg1_EntryBy.ReadOnly = True
        Me.dg1_EntryBy.Width = 180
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
        Me.txtID.Location = New System.Drawing.Point(100, 163)
        Me.txtID.MaxLength = 20
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(139, 20)
        Me.txtID.TabIndex = 158
        Me.txtID.Visible = False
        '
        'TabCData
        '
        Me.TabCData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabCData.Controls.Add(Me.TabPGR)
        Me.TabCData.Controls.Add(Me.TabPPRet)
        Me.TabCData.Location = New System.Drawing.Point(471, 87)
        Me.TabCData.Name = "TabCData"
        Me.TabCData.SelectedIndex = 0
        Me.TabCData.Size = New System.Drawing.Size(488, 503)
        Me.TabCData.TabIndex = 159
        '
        'TabPGR
        '
        Me.TabPGR.Controls.Add(Me.txtIDdg2)
        Me.TabPGR.Controls.Add(Me.dg2)
        Me.TabPGR.Controls.Add(Me.dg3)
        Me.TabPGR.Location = New System.Drawing.Point(4, 22)
        Me.TabPGR.Name = "TabPGR"
        Me.TabPGR.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPGR.Size = New System.Drawing.Size(480, 477)
        Me.TabPGR.TabIndex = 0
        Me.TabPGR.Text = "Delivery Order"
        Me.TabPGR.UseVisualStyleBackColor = True
        '
        'txtIDdg2
        '
        Me.txtIDdg2.BackColor = System.Drawing.Color.White
        Me.txtIDdg2.Location = New System.Drawing.Point(111, 104)
        Me.txtIDdg2.MaxLength = 20
        Me.txtIDdg2.Name = "txtIDdg2"
        Me.txtIDdg2.Size = New System.Drawing.Size(83, 20)
        Me.txtIDdg2.TabIndex = 165
        Me.txtIDdg2.Visible = False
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
        DataGridViewCellStyle302.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle302.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle302.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle302.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle302.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle302.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle302.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle302
        Me.dg2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg2_No, Me.dg2_DONo, Me.dg2_DODate, Me.dg2_RefNo, Me.dg2_DeliverBy, Me.dg2_VehicleNo, Me.dg2_Remark, Me.dg2_SubTotal, Me.dg2_DiscRate, Me.dg2_DiscRateAmt, Me.dg2_DiscAmount, Me.dg2_TaxRate, Me.dg2_TaxAmount, Me.dg2_Amount})
        Me.dg2.EnableHeadersVisualStyles = False
        Me.dg2.Location = New System.Drawing.Point(6, 3)
        Me.dg2.MultiSelect = False
        Me.dg2.Name = "dg2"
        Me.dg2.ReadOnly = True
        Me.dg2.RowHeadersVisible = False
        Me.dg2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg2.Size = New System.Drawing.Size(468, 287)
        Me.dg2.TabIndex = 163
        '
        'dg2_No
        '
        DataGridViewCellStyle303.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg2_No.DefaultCellStyle = DataGridViewCellStyle303
        Me.dg2_No.HeaderText = "No"
        Me.dg2_No.Name = "dg2_No"
        Me.dg2_No.ReadOnly = True
        Me.dg2_No.Width = 40
        '
        'dg2_DONo
        '
        Me.dg2_DONo.HeaderText = "DO No"
        Me.dg2_DONo.Name = "dg2_DONo"
        Me.dg2_DONo.ReadOnly = True
        Me.dg2_DONo.Width = 120
        '
        'dg2_DODate
        '
        DataGridViewCellStyle304.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg2_DODate.DefaultCellStyle = DataGridViewCellStyle304
        Me.dg2_DODate.HeaderText = "DO Date"
        Me.dg2_DODate.Name = "dg2_DODate"
        Me.dg2_DODate.ReadOnly = True
        Me.dg2_DODate.Width = 80
        '
        'dg2_RefNo
        '
        Me.dg2_RefNo.HeaderText = "Ref No"
        Me.dg2_RefNo.Name = "dg2_RefNo"
        Me.dg2_RefNo.ReadOnly = True
        Me.dg2_RefNo.Width = 120
        '
        'dg2_DeliverBy
        '
        Me.dg2_DeliverBy.HeaderText = "Deliver By"
        Me.dg2_DeliverBy.Name = "dg2_DeliverBy"
        Me.dg2_DeliverBy.ReadOnly = True
        Me.dg2_DeliverBy.Width = 120
        '
        'dg2_VehicleNo
        '
        Me.dg2_VehicleNo.HeaderText = "Vehicle No"
        Me.dg2_VehicleNo.Name = "dg2_VehicleNo"
        Me.dg2_VehicleNo.ReadOnly = True
        Me.dg2_VehicleNo.Width = 120
        '
        'dg2_Remark
        '
        Me.dg2_Remark.HeaderText = "Remark"
        Me.dg2_Remark.Name = "dg2_Remark"
        Me.dg2_Remark.ReadOnly = True
        Me.dg2_Remark.Width = 200
        '
        'dg2_SubTotal
        '
        DataGridViewCellStyle305.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_SubTotal.DefaultCellStyle = DataGridViewCellStyle305
        Me.dg2_SubTotal.HeaderText = "Sub Total"
        Me.dg2_SubTotal.Name = "dg2_SubTotal"
        Me.dg2_SubTotal.ReadOnly = True
        '
        'dg2_DiscRate
        '
        DataGridViewCellStyle306.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_DiscRate.DefaultCellStyle = DataGridViewCellStyle306
        Me.dg2_DiscRate.HeaderText = "Disc Rate"
        Me.dg2_DiscRate.Name = "dg2_DiscRate"
        Me.dg2_DiscRate.ReadOnly = True
        Me.dg2_DiscRate.Width = 90
        '
        'dg2_DiscRateAmt
        '
        DataGridViewCellStyle307.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_DiscRateAmt.DefaultCellStyle = DataGridViewCellStyle307
        Me.dg2_DiscRateAmt.HeaderText = "Disc Rate Amt"
        Me.dg2_DiscRateAmt.Name = "dg2_DiscRateAmt"
        Me.dg2_DiscRateAmt.ReadOnly = True
        '
        'dg2_DiscAmount
        '
        DataGridViewCellStyle308.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_DiscAmount.DefaultCellStyle = DataGridViewCellStyle308
        Me.dg2_DiscAmount.HeaderText = "Disc Amount"
        Me.dg2_DiscAmount.Name = "dg2_DiscAmount"
        Me.dg2_DiscAmount.ReadOnly = True
        '
        'dg2_TaxRate
        '
        DataGridViewCellStyle309.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_TaxRate.DefaultCellStyle = DataGridViewCellStyle309
        Me.dg2_TaxRate.HeaderText = "Tax Rate"
        Me.dg2_TaxRate.Name = "dg2_TaxRate"
        Me.dg2_TaxRate.ReadOnly = True
        Me.dg2_TaxRate.Width = 80
        '
        'dg2_TaxAmount
        '
        DataGridViewCellStyle310.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_TaxAmount.DefaultCellStyle = DataGridViewCellStyle310
        Me.dg2_TaxAmount.HeaderText = "Tax Amount"
        Me.dg2_TaxAmount.Name = "dg2_TaxAmount"
        Me.dg2_TaxAmount.ReadOnly = True
        Me.dg2_TaxAmount.Width = 90
        '
        'dg2_Amount
        '
        DataGridViewCellStyle311.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_Amount.DefaultCellStyle = DataGridViewCellStyle311
        Me.dg2_Amount.HeaderText = "Amount"
        Me.dg2_Amount.Name = "dg2_Amount"
        Me.dg2_Amount.ReadOnly = True
        '
        'dg3
        '
        Me.dg3.AllowUserToAddRows = False
        Me.dg3.AllowUserToDeleteRows = False
        Me.dg3.AllowUserToResizeRows = False
        Me.dg3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg3.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle312.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle312.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle312.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle312.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle312.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle312.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle312.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle312
        Me.dg3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg3_No, Me.dg3_ItemID, Me.dg3_ItemName, Me.dg3_Qty, Me.dg3_UOM, Me.dg3_Price, Me.dg3_DiscRate1, Me.dg3_DiscRate2, Me.dg3_DiscAmount, Me.dg3_Amount})
        Me.dg3.EnableHeadersVisualStyles = False
        Me.dg3.Location = New System.Drawing.Point(6, 295)
        Me.dg3.MultiSelect = False
        Me.dg3.Name = "dg3"
        Me.dg3.ReadOnly = True
        Me.dg3.RowHeadersVisible = False
        Me.dg3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg3.Size = New System.Drawing.Size(468, 176)
        Me.dg3.TabIndex = 149
        '
        'dg3_No
        '
        DataGridViewCellStyle313.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg3_No.DefaultCellStyle = DataGridViewCellStyle313
        Me.dg3_No.HeaderText = "No"
        Me.dg3_No.Name = "dg3_No"
        Me.dg3_No.ReadOnly = True
        Me.dg3_No.Width = 40
        '
        'dg3_ItemID
        '
        Me.dg3_ItemID.HeaderText = "Item ID"
        Me.dg3_ItemID.Name = "dg3_ItemID"
        Me.dg3_ItemID.ReadOnly = True
        '
        'dg3_ItemName
        '
        Me.dg3_ItemName.HeaderText = "Item Name"
        Me.dg3_ItemName.Name = "dg3_ItemName"
        Me.dg3_ItemName.ReadOnly = True
        Me.dg3_ItemName.Width = 200
        '
        'dg3_Qty
        '
        DataGridViewCellStyle314.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg3_Qty.DefaultCellStyle = DataGridViewCellStyle314
        Me.dg3_Qty.HeaderText = "Qty"
        Me.dg3_Qty.Name = "dg3_Qty"
        Me.dg3_Qty.ReadOnly = True
        Me.dg3_Qty.Width = 70
        '
        'dg3_UOM
        '
        DataGridViewCellStyle315.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg3_UOM.DefaultCellStyle = DataGridViewCellStyle315
        Me.dg3_UOM.HeaderText = "UOM"
        Me.dg3_UOM.Name = "dg3_UOM"
        Me.dg3_UOM.ReadOnly = True
        Me.dg3_UOM.Width = 60
        '
        'dg3_Price
        '
        DataGridViewCellStyle316.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg3_Price.DefaultCellStyle = DataGridViewCellStyle316
        Me.dg3_Price.HeaderText = "Price"
        Me.dg3_Price.Name = "dg3_Price"
        Me.dg3_Price.ReadOnly = True
        Me.dg3_Price.Width = 90
        '
        'dg3_DiscRate1
        '
        DataGridViewCellStyle317.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg3_DiscRate1.DefaultCellStyle = DataGridViewCellStyle317
        Me.dg3_DiscRate1.HeaderText = "Disc Rate 1"
        Me.dg3_DiscRate1.Name = "dg3_DiscRate1"
        Me.dg3_DiscRate1.ReadOnly = True
        Me.dg3_DiscRate1.Width = 90
        '
        'dg3_DiscRate2
        '
        DataGridViewCellStyle318.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg3_DiscRate2.DefaultCellStyle = DataGridViewCellStyle318
        Me.dg3_DiscRate2.HeaderText = "Disc Rate 2"
        Me.dg3_DiscRate2.Name = "dg3_DiscRate2"
        Me.dg3_DiscRate2.ReadOnly = True
        Me.dg3_DiscRate2.Width = 90
        '
        'dg3_DiscAmount
        '
        DataGridViewCellStyle319.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg3_DiscAmount.DefaultCellStyle = DataGridViewCellStyle319
        Me.dg3_DiscAmount.HeaderText = "Disc Amount"
        Me.dg3_DiscAmount.Name = "dg3_DiscAmount"
        Me.dg3_DiscAmount.ReadOnly = True
        '
        'dg3_Amount
        '
        DataGridViewCellStyle320.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg3_Amount.DefaultCellStyle = DataGridViewCellStyle320
        Me.dg3_Amount.HeaderText = "Amount"
        Me.dg3_Amount.Name = "dg3_Amount"
        Me.dg3_Amount.ReadOnly = True
        '
        'TabPPRet
        '
        Me.TabPPRet.Controls.Add(Me.txtIDdg4)
        Me.TabPPRet.Controls.Add(Me.dg4)
        Me.TabPPRet.Controls.Add(Me.dg5)
        Me.TabPPRet.Location = New System.Drawing.Point(4, 22)
        Me.TabPPRet.Name = "TabPPRet"
        Me.TabPPRet.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPPRet.Size = New System.Drawing.Size(480, 477)
        Me.TabPPRet.TabIndex = 1
        Me.TabPPRet.Text = "Sales Return"
        Me.TabPPRet.UseVisualStyleBackColor = True
        '
        'txtIDdg4
        '
        Me.txtIDdg4.BackColor = System.Drawing.Color.White
        Me.txtIDdg4.Location = New System.Drawing.Point(111, 106)
        Me.txtIDdg4.MaxLength = 20
        Me.txtIDdg4.Name = "txtIDdg4"
        Me.txtIDdg4.Size = New System.Drawing.Size(83, 20)
        Me.txtIDdg4.TabIndex = 173
        Me.txtIDdg4.Visible = False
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
        DataGridViewCellStyle321.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle321.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle321.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle321.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle321.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle321.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle321.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg4.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle321
        Me.dg4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg4_No, Me.dg4_SlsRetNo, Me.dg4_SlsRetDate, Me.dg4_DONo, Me.dg4_DODate, Me.dg4_Remark, Me.dg4_Subtotal, Me.dg4_DiscRate, Me.dg4_DiscRateAmt, Me.dg4_DiscAmount, Me.dg4_TaxRate, Me.dg4_TaxAmt, Me.dg4_Amt})
        Me.dg4.EnableHeadersVisualStyles = False
        Me.dg4.Location = New System.Drawing.Point(6, 3)
        Me.dg4.MultiSelect = False
        Me.dg4.Name = "dg4"
        Me.dg4.ReadOnly = True
        Me.dg4.RowHeadersVisible = False
        Me.dg4.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg4.Size = New System.Drawing.Size(468, 287)
        Me.dg4.TabIndex = 171
        '
        'dg4_No
        '
        DataGridViewCellStyle322.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg4_No.DefaultCellStyle = DataGridViewCellStyle322
        Me.dg4_No.HeaderText = "No"
        Me.dg4_No.Name = "dg4_No"
        Me.dg4_No.ReadOnly = True
        Me.dg4_No.Width = 40
        '
        'dg4_SlsRetNo
        '
        Me.dg4_SlsRetNo.HeaderText = "Sls Return No"
        Me.dg4_SlsRetNo.Name = "dg4_SlsRetNo"
        Me.dg4_SlsRetNo.ReadOnly = True
        Me.dg4_SlsRetNo.Width = 120
        '
        'dg4_SlsRetDate
        '
        DataGridViewCellStyle323.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg4_SlsRetDate.DefaultCellStyle = DataGridViewCellStyle323
        Me.dg4_SlsRetDate.HeaderText = "Sls Return Date"
        Me.dg4_SlsRetDate.Name = "dg4_SlsRetDate"
        Me.dg4_SlsRetDate.ReadOnly = True
        Me.dg4_SlsRetDate.Width = 110
        '
        'dg4_DONo
        '
        Me.dg4_DONo.HeaderText = "DO No"
        Me.dg4_DONo.Name = "dg4_DONo"
        Me.dg4_DONo.ReadOnly = True
        Me.dg4_DONo.Width = 120
        '
        'dg4_DODate
        '
        Me.dg4_DODate.HeaderText = "DO Date"
        Me.dg4_DODate.Name = "dg4_DODate"
        Me.dg4_DODate.ReadOnly = True
        '
        'dg4_Remark
        '
        Me.dg4_Remark.HeaderText = "Remark"
        Me.dg4_Remark.Name = "dg4_Remark"
        Me.dg4_Remark.ReadOnly = True
        Me.dg4_Remark.Width = 200
        '
        'dg4_Subtotal
        '
        DataGridViewCellStyle324.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg4_Subtotal.DefaultCellStyle = DataGridViewCellStyle324
        Me.dg4_Subtotal.HeaderText = "Sub Total"
        Me.dg4_Subtotal.Name = "dg4_Subtotal"
        Me.dg4_Subtotal.ReadOnly = True
        '
        'dg4_DiscRate
        '
        DataGridViewCellStyle325.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg4_DiscRate.DefaultCellStyle = DataGridViewCellStyle325
        Me.dg4_DiscRate.HeaderText = "Disc Rate"
        Me.dg4_DiscRate.Name = "dg4_DiscRate"
        Me.dg4_DiscRate.ReadOnly = True
        Me.dg4_DiscRate.Width = 90
        '
        'dg4_DiscRateAmt
        '
        DataGridViewCellStyle326.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg4_DiscRateAmt.DefaultCellStyle = DataGridViewCellStyle326
        Me.dg4_DiscRateAmt.HeaderText = "Disc Rate Amt"
        Me.dg4_DiscRateAmt.Name = "dg4_DiscRateAmt"
        Me.dg4_DiscRateAmt.ReadOnly = True
        '
        'dg4_DiscAmount
        '
        DataGridViewCellStyle327.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg4_DiscAmount.DefaultCellStyle = DataGridViewCellStyle327
        Me.dg4_DiscAmount.HeaderText = "Disc Amount"
        Me.dg4_DiscAmount.Name = "dg4_DiscAmount"
        Me.dg4_DiscAmount.ReadOnly = True
        '
        'dg4_TaxRate
        '
        DataGridViewCellStyle328.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg4_TaxRate.DefaultCellStyle = DataGridViewCellStyle328
        Me.dg4_TaxRate.HeaderText = "Tax Rate"
        Me.dg4_TaxRate.Name = "dg4_TaxRate"
        Me.dg4_TaxRate.ReadOnly = True
        Me.dg4_TaxRate.Width = 80
        '
        'dg4_TaxAmt
        '
        DataGridViewCellStyle329.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg4_TaxAmt.DefaultCellStyle = DataGridViewCellStyle329
        Me.dg4_TaxAmt.HeaderText = "Tax Amount"
        Me.dg4_TaxAmt.Name = "dg4_TaxAmt"
        Me.dg4_TaxAmt.ReadOnly = True
        Me.dg4_TaxAmt.Width = 90
        '
        'dg4_Amt
        '
        DataGridViewCellStyle330.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg4_Amt.DefaultCellStyle = DataGridViewCellStyle330
        Me.dg4_Amt.HeaderText = "Amount"
        Me.dg4_Amt.Name = "dg4_Amt"
        Me.dg4_Amt.ReadOnly = True
        '
        'dg5
        '
        Me.dg5.AllowUserToAddRows = False
        Me.dg5.AllowUserToDeleteRows = False
        Me.dg5.AllowUserToResizeRows = False
        Me.dg5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg5.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle331.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle331.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle331.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle331.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle331.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle331.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle331.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg5.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle331
        Me.dg5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg5.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg5_No, Me.dg5_ItemID, Me.dg5_ItemName, Me.dg5_Qty, Me.dg5_UOM, Me.dg5_Price, Me.dg5_DiscRate, Me.dg5_DiscAmt, Me.dg5_Amt})
        Me.dg5.EnableHeadersVisualStyles = False
        Me.dg5.Location = New System.Drawing.Point(6, 295)
        Me.dg5.MultiSelect = False
        Me.dg5.Name = "dg5"
        Me.dg5.ReadOnly = True
        Me.dg5.RowHeadersVisible = False
        Me.dg5.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg5.Size = New System.Drawing.Size(468, 176)
        Me.dg5.TabIndex = 169
        '
        'dg5_No
        '
        DataGridViewCellStyle332.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg5_No.DefaultCellStyle = DataGridViewCellStyle332
        Me.dg5_No.HeaderText = "No"
        Me.dg5_No.Name = "dg5_No"
        Me.dg5_No.ReadOnly = True
        Me.dg5_No.Width = 40
        '
        'dg5_ItemID
        '
        Me.dg5_ItemID.HeaderText = "Item ID"
        Me.dg5_ItemID.Name = "dg5_ItemID"
        Me.dg5_ItemID.ReadOnly = True
        '
        'dg5_ItemName
        '
        Me.dg5_ItemName.HeaderText = "Item Name"
        Me.dg5_ItemName.Name = "dg5_ItemName"
        Me.dg5_ItemName.ReadOnly = True
        Me.dg5_ItemName.Width = 200
        '
        'dg5_Qty
        '
        DataGridViewCellStyle333.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg5_Qty.DefaultCellStyle = DataGridViewCellStyle333
        Me.dg5_Qty.HeaderText = "Qty"
        Me.dg5_Qty.Name = "dg5_Qty"
        Me.dg5_Qty.ReadOnly = True
        Me.dg5_Qty.Width = 70
        '
        'dg5_UOM
        '
        DataGridViewCellStyle334.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg5_UOM.DefaultCellStyle = DataGridViewCellStyle334
        Me.dg5_UOM.HeaderText = "UOM"
        Me.dg5_UOM.Name = "dg5_UOM"
        Me.dg5_UOM.ReadOnly = True
        Me.dg5_UOM.Width = 60
        '
        'dg5_Price
        '
        DataGridViewCellStyle335.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg5_Price.DefaultCellStyle = DataGridViewCellStyle335
        Me.dg5_Price.HeaderText = "Price"
        Me.dg5_Price.Name = "dg5_Price"
        Me.dg5_Price.ReadOnly = True
        Me.dg5_Price.Width = 90
        '
        'dg5_DiscRate
        '
        DataGridViewCellStyle336.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg5_DiscRate.DefaultCellStyle = DataGridViewCellStyle336
        Me.dg5_DiscRate.HeaderText = "Disc Rate"
        Me.dg5_DiscRate.Name = "dg5_DiscRate"
        Me.dg5_DiscRate.ReadOnly = True
        Me.dg5_DiscRate.Width = 90
        '
        'dg5_DiscAmt
        '
        DataGridViewCellStyle337.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg5_DiscAmt.DefaultCellStyle = DataGridViewCellStyle337
        Me.dg5_DiscAmt.HeaderText = "Disc Amount"
        Me.dg5_DiscAmt.Name = "dg5_DiscAmt"
        Me.dg5_DiscAmt.ReadOnly = True
        '
        'dg5_Amt
        '
        DataGridViewCellStyle338.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg5_Amt.DefaultCellStyle = DataGridViewCellStyle338
        Me.dg5_Amt.HeaderText = "Amount"
        Me.dg5_Amt.Name = "dg5_Amt"
        Me.dg5_Amt.ReadOnly = True
        '
        'btnSearchItem
        '
        Me.btnSearchItem.Image = My.Resources.Resources.search_13
        Me.btnSearchItem.Location = New System.Drawing.Point(746, 48)
        Me.btnSearchItem.Name = "btnSearchItem"
        Me.btnSearchItem.Size = New System.Drawing.Size(28, 26)
        Me.btnSearchItem.TabIndex = 55
        Me.btnSearchItem.Text = "&"
        Me.btnSearchItem.UseVisualStyleBackColor = True
        '
        'frmTrn_SalesInv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(963, 593)
        Me.Controls.Add(Me.TabCData)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.dg1)
        Me.Name = "frmTrn_SalesInv"
        Me.Text = "Sales Invoice"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabCData.ResumeLayout(False)
        Me.TabPGR.ResumeLayout(False)
        Me.TabPGR.PerformLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPPRet.ResumeLayout(False)
        Me.TabPPRet.PerformLayout()
        CType(Me.dg4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg5, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpDate2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpDate1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents TabCData As System.Windows.Forms.TabControl
    Friend WithEvents TabPGR As System.Windows.Forms.TabPage
    Friend WithEvents txtIDdg2 As System.Windows.Forms.TextBox
    Friend WithEvents dg2 As System.Windows.Forms.DataGridView
    Friend WithEvents dg3 As System.Windows.Forms.DataGridView
    Friend WithEvents TabPPRet As System.Windows.Forms.TabPage
    Friend WithEvents txtIDdg4 As System.Windows.Forms.TextBox
    Friend WithEvents dg4 As System.Windows.Forms.DataGridView
    Friend WithEvents dg5 As System.Windows.Forms.DataGridView
    Friend WithEvents dg5_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg5_ItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg5_ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg5_Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg5_UOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg5_Price As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg5_DiscRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg5_DiscAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg5_Amt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_ItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_UOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_Price As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_DiscRate1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_DiscRate2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_DiscAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_SlsRetNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_SlsRetDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_DONo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_DODate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_Remark As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_Subtotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_DiscRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_DiscRateAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_DiscAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_TaxRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_TaxAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_Amt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_DONo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_DODate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_RefNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_DeliverBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_VehicleNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Remark As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_SubTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_DiscRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_DiscRateAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_DiscAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_TaxRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_TaxAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Post As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dg1_SInvNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_SInvDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_DueDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Customer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Branch As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_TotalDO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg_TotalSRet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg_DeliveryFee As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Total As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_CN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_FinalAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Remark As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_EntryBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Update As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_PostedBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnSearchItem As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrn_TransferView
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
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.dg2 = New System.Windows.Forms.DataGridView()
        Me.dg2_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_COGS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpDate2 = New System.Windows.Forms.DateTimePicker()
        Me.dtpDate1 = New System.Windows.Forms.DateTimePicker()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.btnSearchItem = New System.Windows.Forms.Button()
        Me.cboStatus = New System.Windows.Forms.ComboBox()
        Me.lblRegion = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Post = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dg1_Approve = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dg1_Cancel = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dg1_TransferNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_TrfSendDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_BranchKirim = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_BranchTerima = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_DeliveryBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_VehicleNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Remark = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Receive = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_ReceiveDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_ReceiveBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Entry = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Update = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_PostedBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_ApproveBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_CancelBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.SFD = New System.Windows.Forms.SaveFileDialog()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(587, 3)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(364, 36)
        Me.lblTitle.TabIndex = 4
        Me.lblTitle.Text = "Transfer View Transaction"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg2_No, Me.dg2_ItemID, Me.dg2_ItemName, Me.dg2_Qty, Me.dg2_UOM, Me.dg2_COGS, Me.dg2_Amount})
        Me.dg2.EnableHeadersVisualStyles = False
        Me.dg2.Location = New System.Drawing.Point(3, 362)
        Me.dg2.MultiSelect = False
        Me.dg2.Name = "dg2"
        Me.dg2.ReadOnly = True
        Me.dg2.RowHeadersVisible = False
        Me.dg2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg2.Size = New System.Drawing.Size(953, 164)
        Me.dg2.TabIndex = 7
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
        Me.dg2_ItemName.Width = 300
        '
        'dg2_Qty
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N0"
        DataGridViewCellStyle3.NullValue = Nothing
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
        Me.dg2_UOM.Width = 60
        '
        'dg2_COGS
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.dg2_COGS.DefaultCellStyle = DataGridViewCellStyle5
        Me.dg2_COGS.HeaderText = "COGS"
        Me.dg2_COGS.Name = "dg2_COGS"
        Me.dg2_COGS.ReadOnly = True
        '
        'dg2_Amount
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.dg2_Amount.DefaultCellStyle = DataGridViewCellStyle6
        Me.dg2_Amount.HeaderText = "Amount"
        Me.dg2_Amount.Name = "dg2_Amount"
        Me.dg2_Amount.ReadOnly = True
        '
        'txtSearch
        '
        Me.txtSearch.BackColor = System.Drawing.Color.White
        Me.txtSearch.Location = New System.Drawing.Point(399, 51)
        Me.txtSearch.MaxLength = 100
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(324, 20)
        Me.txtSearch.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(337, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Search"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(182, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "To"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Date From"
        '
        'dtpDate2
        '
        Me.dtpDate2.CustomFormat = "dd-MMM-yyyy"
        Me.dtpDate2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate2.Location = New System.Drawing.Point(208, 51)
        Me.dtpDate2.Name = "dtpDate2"
        Me.dtpDate2.Size = New System.Drawing.Size(111, 20)
        Me.dtpDate2.TabIndex = 8
        '
        'dtpDate1
        '
        Me.dtpDate1.CustomFormat = "dd-MMM-yyyy"
        Me.dtpDate1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate1.Location = New System.Drawing.Point(65, 51)
        Me.dtpDate1.Name = "dtpDate1"
        Me.dtpDate1.Size = New System.Drawing.Size(111, 20)
        Me.dtpDate1.TabIndex = 6
        '
        'pnlHeader
        '
        Me.pnlHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHeader.Controls.Add(Me.btnExport)
        Me.pnlHeader.Controls.Add(Me.btnSearchItem)
        Me.pnlHeader.Controls.Add(Me.cboStatus)
        Me.pnlHeader.Controls.Add(Me.lblRegion)
        Me.pnlHeader.Controls.Add(Me.btnPrint)
        Me.pnlHeader.Controls.Add(Me.txtSearch)
        Me.pnlHeader.Controls.Add(Me.Label3)
        Me.pnlHeader.Controls.Add(Me.Label2)
        Me.pnlHeader.Controls.Add(Me.dtpDate2)
        Me.pnlHeader.Controls.Add(Me.Label1)
        Me.pnlHeader.Controls.Add(Me.dtpDate1)
        Me.pnlHeader.Controls.Add(Me.lblTitle)
        Me.pnlHeader.Controls.Add(Me.btnExit)
        Me.pnlHeader.Controls.Add(Me.btnEdit)
        Me.pnlHeader.Location = New System.Drawing.Point(3, 3)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(953, 78)
        Me.pnlHeader.TabIndex = 4
        '
        'btnSearchItem
        '
        Me.btnSearchItem.Image = My.Resources.Resources.search_13
        Me.btnSearchItem.Location = New System.Drawing.Point(897, 47)
        Me.btnSearchItem.Name = "btnSearchItem"
        Me.btnSearchItem.Size = New System.Drawing.Size(28, 26)
        Me.btnSearchItem.TabIndex = 48
        Me.btnSearchItem.Text = "&"
        Me.btnSearchItem.UseVisualStyleBackColor = True
        '
        'cboStatus
        '
        Me.cboStatus.BackColor = System.Drawing.Color.White
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.FormattingEnabled = True
        Me.cboStatus.Items.AddRange(New Object() {"Unresponded", "Responded", "Approved", "Cancelled", "ALL"})
        Me.cboStatus.Location = New System.Drawing.Point(773, 51)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(106, 21)
        Me.cboStatus.TabIndex = 28
        '
        'lblRegion
        '
        Me.lblRegion.AutoSize = True
        Me.lblRegion.Location = New System.Drawing.Point(726, 55)
        Me.lblRegion.Name = "lblRegion"
        Me.lblRegion.Size = New System.Drawing.Size(37, 13)
        Me.lblRegion.TabIndex = 27
        Me.lblRegion.Text = "Status"
        '
        'btnPrint
        '
        Me.btnPrint.Image = My.Resources.Resources.printer_26
        Me.btnPrint.Location = New System.Drawing.Point(97, 5)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(89, 38)
        Me.btnPrint.TabIndex = 12
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Image = My.Resources.Resources.delete_26
        Me.btnExit.Location = New System.Drawing.Point(287, 5)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(89, 38)
        Me.btnExit.TabIndex = 3
        Me.btnExit.Text = "E&xit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Image = My.Resources.Resources.edit_26
        Me.btnEdit.Location = New System.Drawing.Point(2, 5)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(89, 38)
        Me.btnEdit.TabIndex = 1
        Me.btnEdit.Text = "&View"
        Me.btnEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnEdit.UseVisualStyleBackColor = True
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
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_Post, Me.dg1_Approve, Me.dg1_Cancel, Me.dg1_TransferNo, Me.dg1_TrfSendDate, Me.dg1_BranchKirim, Me.dg1_BranchTerima, Me.dg1_DeliveryBy, Me.dg1_VehicleNo, Me.dg1_Total, Me.dg1_Remark, Me.dg1_Receive, Me.dg1_ReceiveDate, Me.dg1_ReceiveBy, Me.dg1_Entry, Me.dg1_Update, Me.dg1_PostedBy, Me.dg1_ApproveBy, Me.dg1_CancelBy})
        Me.dg1.EnableHeadersVisualStyles = False
        Me.dg1.Location = New System.Drawing.Point(3, 87)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(953, 269)
        Me.dg1.TabIndex = 5
        '
        'dg1_No
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_No.DefaultCellStyle = DataGridViewCellStyle8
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
        'dg1_Approve
        '
        Me.dg1_Approve.HeaderText = "Approve"
        Me.dg1_Approve.Name = "dg1_Approve"
        Me.dg1_Approve.ReadOnly = True
        Me.dg1_Approve.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1_Approve.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dg1_Approve.Width = 50
        '
        'dg1_Cancel
        '
        Me.dg1_Cancel.HeaderText = "Cancel"
        Me.dg1_Cancel.Name = "dg1_Cancel"
        Me.dg1_Cancel.ReadOnly = True
        Me.dg1_Cancel.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1_Cancel.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dg1_Cancel.Width = 50
        '
        'dg1_TransferNo
        '
        Me.dg1_TransferNo.HeaderText = "Transfer No"
        Me.dg1_TransferNo.Name = "dg1_TransferNo"
        Me.dg1_TransferNo.ReadOnly = True
        Me.dg1_TransferNo.Width = 150
        '
        'dg1_TrfSendDate
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.Format = "dd-MMM-yyyy"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.dg1_TrfSendDate.DefaultCellStyle = DataGridViewCellStyle9
        Me.dg1_TrfSendDate.HeaderText = "Transfer Date"
        Me.dg1_TrfSendDate.Name = "dg1_TrfSendDate"
        Me.dg1_TrfSendDate.ReadOnly = True
        '
        'dg1_BranchKirim
        '
        Me.dg1_BranchKirim.HeaderText = "From Branch"
        Me.dg1_BranchKirim.Name = "dg1_BranchKirim"
        Me.dg1_BranchKirim.ReadOnly = True
        Me.dg1_BranchKirim.Width = 300
        '
        'dg1_BranchTerima
        '
        Me.dg1_BranchTerima.HeaderText = "To Branch "
        Me.dg1_BranchTerima.Name = "dg1_BranchTerima"
        Me.dg1_BranchTerima.ReadOnly = True
        Me.dg1_BranchTerima.Width = 300
        '
        'dg1_DeliveryBy
        '
        Me.dg1_DeliveryBy.HeaderText = "Delivery By"
        Me.dg1_DeliveryBy.Name = "dg1_DeliveryBy"
        Me.dg1_DeliveryBy.ReadOnly = True
        Me.dg1_DeliveryBy.Width = 120
        '
        'dg1_VehicleNo
        '
        Me.dg1_VehicleNo.HeaderText = "Vehicle No"
        Me.dg1_VehicleNo.Name = "dg1_VehicleNo"
        Me.dg1_VehicleNo.ReadOnly = True
        '
        'dg1_Total
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.dg1_Total.DefaultCellStyle = DataGridViewCellStyle10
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
        'dg1_Receive
        '
        Me.dg1_Receive.HeaderText = "Receive"
        Me.dg1_Receive.Name = "dg1_Receive"
        Me.dg1_Receive.ReadOnly = True
        Me.dg1_Receive.Visible = False
        '
        'dg1_ReceiveDate
        '
        DataGridViewCellStyle11.Format = "dd-MMM-yyyy"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.dg1_ReceiveDate.DefaultCellStyle = DataGridViewCellStyle11
        Me.dg1_ReceiveDate.HeaderText = "Receive Date"
        Me.dg1_ReceiveDate.Name = "dg1_ReceiveDate"
        Me.dg1_ReceiveDate.ReadOnly = True
        '
        'dg1_ReceiveBy
        '
        Me.dg1_ReceiveBy.HeaderText = "Receive By"
        Me.dg1_ReceiveBy.Name = "dg1_ReceiveBy"
        Me.dg1_ReceiveBy.ReadOnly = True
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
        'dg1_ApproveBy
        '
        Me.dg1_ApproveBy.HeaderText = "Approve By"
        Me.dg1_ApproveBy.Name = "dg1_ApproveBy"
        Me.dg1_ApproveBy.ReadOnly = True
        Me.dg1_ApproveBy.Width = 180
        '
        'dg1_CancelBy
        '
        Me.dg1_CancelBy.HeaderText = "Cancel By"
        Me.dg1_CancelBy.Name = "dg1_CancelBy"
        Me.dg1_CancelBy.ReadOnly = True
        Me.dg1_CancelBy.Width = 180
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.White
        Me.txtID.Location = New System.Drawing.Point(69, 168)
        Me.txtID.MaxLength = 20
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(139, 20)
        Me.txtID.TabIndex = 6
        Me.txtID.Visible = False
        '
        'btnExport
        '
        Me.btnExport.Image = My.Resources.Resources.save_26
        Me.btnExport.Location = New System.Drawing.Point(192, 5)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(89, 38)
        Me.btnExport.TabIndex = 12
        Me.btnExport.Text = "&Export to XLSX"
        Me.btnExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'frmTrn_TransferView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(960, 529)
        Me.Controls.Add(Me.dg2)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.dg1)
        Me.Controls.Add(Me.txtID)
        Me.Name = "frmTrn_TransferView"
        Me.Text = "Transfer View"
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents dg2 As System.Windows.Forms.DataGridView
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpDate2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDate1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents cboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents lblRegion As System.Windows.Forms.Label
    Friend WithEvents dg2_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_ItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_UOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_COGS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Post As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dg1_Approve As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dg1_Cancel As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dg1_TransferNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_TrfSendDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_BranchKirim As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_BranchTerima As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_DeliveryBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_VehicleNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Total As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Remark As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Receive As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ReceiveDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ReceiveBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Entry As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Update As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_PostedBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ApproveBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_CancelBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnSearchItem As System.Windows.Forms.Button
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents SFD As System.Windows.Forms.SaveFileDialog
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRpt_StockOnHand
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
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSearchItemName = New System.Windows.Forms.TextBox()
        Me.txtSearchItemID = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSearchBranchName = New System.Windows.Forms.TextBox()
        Me.txtSearchBranchID = New System.Windows.Forms.TextBox()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpDate1 = New System.Windows.Forms.DateTimePicker()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.SFD = New System.Windows.Forms.SaveFileDialog()
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Branch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_SOH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_SalesPerDay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_SCD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlHeader.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHeader.Controls.Add(Me.btnSearch)
        Me.pnlHeader.Controls.Add(Me.Label4)
        Me.pnlHeader.Controls.Add(Me.txtSearchItemName)
        Me.pnlHeader.Controls.Add(Me.txtSearchItemID)
        Me.pnlHeader.Controls.Add(Me.Label3)
        Me.pnlHeader.Controls.Add(Me.txtSearchBranchName)
        Me.pnlHeader.Controls.Add(Me.txtSearchBranchID)
        Me.pnlHeader.Controls.Add(Me.btnExport)
        Me.pnlHeader.Controls.Add(Me.Label1)
        Me.pnlHeader.Controls.Add(Me.dtpDate1)
        Me.pnlHeader.Controls.Add(Me.lblTitle)
        Me.pnlHeader.Controls.Add(Me.btnExit)
        Me.pnlHeader.Location = New System.Drawing.Point(3, 3)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(1113, 78)
        Me.pnlHeader.TabIndex = 1
        '
        'btnSearch
        '
        Me.btnSearch.Image = My.Resources.Resources.search_13
        Me.btnSearch.Location = New System.Drawing.Point(874, 47)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(28, 26)
        Me.btnSearch.TabIndex = 51
        Me.btnSearch.Text = "&"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(523, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Item [F1]"
        '
        'txtSearchItemName
        '
        Me.txtSearchItemName.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtSearchItemName.Location = New System.Drawing.Point(657, 51)
        Me.txtSearchItemName.MaxLength = 100
        Me.txtSearchItemName.Name = "txtSearchItemName"
        Me.txtSearchItemName.ReadOnly = True
        Me.txtSearchItemName.Size = New System.Drawing.Size(200, 20)
        Me.txtSearchItemName.TabIndex = 17
        Me.txtSearchItemName.TabStop = False
        '
        'txtSearchItemID
        '
        Me.txtSearchItemID.BackColor = System.Drawing.Color.White
        Me.txtSearchItemID.Location = New System.Drawing.Point(577, 52)
        Me.txtSearchItemID.MaxLength = 20
        Me.txtSearchItemID.Name = "txtSearchItemID"
        Me.txtSearchItemID.Size = New System.Drawing.Size(74, 20)
        Me.txtSearchItemID.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(164, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Branch [F1]"
        '
        'txtSearchBranchName
        '
        Me.txtSearchBranchName.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtSearchBranchName.Location = New System.Drawing.Point(310, 51)
        Me.txtSearchBranchName.MaxLength = 100
        Me.txtSearchBranchName.Name = "txtSearchBranchName"
        Me.txtSearchBranchName.ReadOnly = True
        Me.txtSearchBranchName.Size = New System.Drawing.Size(200, 20)
        Me.txtSearchBranchName.TabIndex = 14
        Me.txtSearchBranchName.TabStop = False
        '
        'txtSearchBranchID
        '
        Me.txtSearchBranchID.BackColor = System.Drawing.Color.White
        Me.txtSearchBranchID.Location = New System.Drawing.Point(232, 51)
        Me.txtSearchBranchID.MaxLength = 20
        Me.txtSearchBranchID.Name = "txtSearchBranchID"
        Me.txtSearchBranchID.Size = New System.Drawing.Size(74, 20)
        Me.txtSearchBranchID.TabIndex = 13
        '
        'btnExport
        '
        Me.btnExport.Image = My.Resources.Resources.save_26
        Me.btnExport.Location = New System.Drawing.Point(6, 5)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(89, 38)
        Me.btnExport.TabIndex = 11
        Me.btnExport.Text = "&Export to XLSX"
        Me.btnExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Date"
        '
        'dtpDate1
        '
        Me.dtpDate1.CustomFormat = "dd-MMM-yyyy"
        Me.dtpDate1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate1.Location = New System.Drawing.Point(39, 51)
        Me.dtpDate1.Name = "dtpDate1"
        Me.dtpDate1.Size = New System.Drawing.Size(111, 20)
        Me.dtpDate1.TabIndex = 6
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(785, 3)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(326, 36)
        Me.lblTitle.TabIndex = 4
        Me.lblTitle.Text = "Stock On Hand"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Image = My.Resources.Resources.delete_26
        Me.btnExit.Location = New System.Drawing.Point(101, 5)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(89, 38)
        Me.btnExit.TabIndex = 3
        Me.btnExit.Text = "E&xit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExit.UseVisualStyleBackColor = True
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
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_Branch, Me.dg1_Item, Me.dg1_SOH, Me.dg1_SalesPerDay, Me.dg1_SCD})
        Me.dg1.EnableHeadersVisualStyles = False
        Me.dg1.Location = New System.Drawing.Point(3, 87)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(1113, 448)
        Me.dg1.TabIndex = 2
        '
        'SFD
        '
        Me.SFD.DefaultExt = "xlsx"
        Me.SFD.Title = "Save To XLSX"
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
        'dg1_Branch
        '
        Me.dg1_Branch.HeaderText = "Branch"
        Me.dg1_Branch.Name = "dg1_Branch"
        Me.dg1_Branch.ReadOnly = True
        Me.dg1_Branch.Width = 350
        '
        'dg1_Item
        '
        Me.dg1_Item.HeaderText = "Item"
        Me.dg1_Item.Name = "dg1_Item"
        Me.dg1_Item.ReadOnly = True
        Me.dg1_Item.Width = 350
        '
        'dg1_SOH
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N2"
        Me.dg1_SOH.DefaultCellStyle = DataGridViewCellStyle3
        Me.dg1_SOH.HeaderText = "Stock On Hand"
        Me.dg1_SOH.Name = "dg1_SOH"
        Me.dg1_SOH.ReadOnly = True
        Me.dg1_SOH.Width = 120
        '
        'dg1_SalesPerDay
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        Me.dg1_SalesPerDay.DefaultCellStyle = DataGridViewCellStyle4
        Me.dg1_SalesPerDay.HeaderText = "Sales Per Day"
        Me.dg1_SalesPerDay.Name = "dg1_SalesPerDay"
        Me.dg1_SalesPerDay.ReadOnly = True
        Me.dg1_SalesPerDay.Width = 120
        '
        'dg1_SCD
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        Me.dg1_SCD.DefaultCellStyle = DataGridViewCellStyle5
        Me.dg1_SCD.HeaderText = "Stock Cover Day"
        Me.dg1_SCD.Name = "dg1_SCD"
        Me.dg1_SCD.ReadOnly = True
        Me.dg1_SCD.Width = 120
        '
        'frmRpt_StockOnHand
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(1120, 538)
        Me.Controls.Add(Me.dg1)
        Me.Controls.Add(Me.pnlHeader)
        Me.Name = "frmRpt_StockOnHand"
        Me.Text = "Stock On Hand"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpDate1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSearchItemName As System.Windows.Forms.TextBox
    Friend WithEvents txtSearchItemID As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSearchBranchName As System.Windows.Forms.TextBox
    Friend WithEvents txtSearchBranchID As System.Windows.Forms.TextBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents SFD As System.Windows.Forms.SaveFileDialog
    Friend WithEvents dg1_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Branch As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_SOH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_SalesPerDay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_SCD As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

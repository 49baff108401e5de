<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearch_GR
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
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.dg2 = New System.Windows.Forms.DataGridView()
        Me.dg2_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_DiscRate1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_DiscRate2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_DiscAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblTotQty = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_GRNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_GRDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_RefNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_PONo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_PODate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Supplier = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtSearch
        '
        Me.txtSearch.BackColor = System.Drawing.Color.White
        Me.txtSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearch.Location = New System.Drawing.Point(97, 12)
        Me.txtSearch.MaxLength = 100
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(743, 22)
        Me.txtSearch.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(5, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 16)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Search"
        '
        'btnSearch
        '
        Me.btnSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch.Image = Global.QuadeTo.My.Resources.Resources.search_13
        Me.btnSearch.Location = New System.Drawing.Point(846, 9)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(77, 28)
        Me.btnSearch.TabIndex = 5
        Me.btnSearch.Text = "&Search"
        Me.btnSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'dg1
        '
        Me.dg1.AllowUserToAddRows = False
        Me.dg1.AllowUserToDeleteRows = False
        Me.dg1.AllowUserToResizeRows = False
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
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_GRNo, Me.dg1_GRDate, Me.dg1_RefNo, Me.dg1_PONo, Me.dg1_PODate, Me.dg1_Supplier})
        Me.dg1.EnableHeadersVisualStyles = False
        Me.dg1.Location = New System.Drawing.Point(8, 49)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(915, 276)
        Me.dg1.TabIndex = 14
        '
        'btnSelect
        '
        Me.btnSelect.Image = Global.QuadeTo.My.Resources.Resources.checkmark_26
        Me.btnSelect.Location = New System.Drawing.Point(739, 521)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(89, 38)
        Me.btnSelect.TabIndex = 16
        Me.btnSelect.Text = "&Select"
        Me.btnSelect.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Image = Global.QuadeTo.My.Resources.Resources.undo_26
        Me.btnCancel.Location = New System.Drawing.Point(834, 521)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(89, 38)
        Me.btnCancel.TabIndex = 15
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.White
        Me.txtID.Location = New System.Drawing.Point(167, 209)
        Me.txtID.MaxLength = 20
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(139, 20)
        Me.txtID.TabIndex = 17
        Me.txtID.TabStop = False
        Me.txtID.Visible = False
        '
        'dg2
        '
        Me.dg2.AllowUserToAddRows = False
        Me.dg2.AllowUserToDeleteRows = False
        Me.dg2.AllowUserToResizeRows = False
        Me.dg2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg2.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dg2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg2_No, Me.dg2_ItemID, Me.dg2_ItemName, Me.dg2_Qty, Me.dg2_UOM, Me.dg2_Price, Me.dg2_DiscRate1, Me.dg2_DiscRate2, Me.dg2_DiscAmount, Me.dg2_Amount})
        Me.dg2.EnableHeadersVisualStyles = False
        Me.dg2.Location = New System.Drawing.Point(8, 331)
        Me.dg2.MultiSelect = False
        Me.dg2.Name = "dg2"
        Me.dg2.ReadOnly = True
        Me.dg2.RowHeadersVisible = False
        Me.dg2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg2.Size = New System.Drawing.Size(915, 151)
        Me.dg2.TabIndex = 18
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
        '
        'dg2_ItemName
        '
        Me.dg2_ItemName.HeaderText = "Item Name"
        Me.dg2_ItemName.Name = "dg2_ItemName"
        Me.dg2_ItemName.ReadOnly = True
        Me.dg2_ItemName.Width = 200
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
        Me.dg2_UOM.Width = 60
        '
        'dg2_Price
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_Price.DefaultCellStyle = DataGridViewCellStyle5
        Me.dg2_Price.HeaderText = "Price"
        Me.dg2_Price.Name = "dg2_Price"
        Me.dg2_Price.ReadOnly = True
        '
        'dg2_DiscRate1
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_DiscRate1.DefaultCellStyle = DataGridViewCellStyle6
        Me.dg2_DiscRate1.HeaderText = "Disc Rate 1"
        Me.dg2_DiscRate1.Name = "dg2_DiscRate1"
        Me.dg2_DiscRate1.ReadOnly = True
        Me.dg2_DiscRate1.Width = 90
        '
        'dg2_DiscRate2
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_DiscRate2.DefaultCellStyle = DataGridViewCellStyle7
        Me.dg2_DiscRate2.HeaderText = "Disc Rate 2"
        Me.dg2_DiscRate2.Name = "dg2_DiscRate2"
        Me.dg2_DiscRate2.ReadOnly = True
        Me.dg2_DiscRate2.Width = 90
        '
        'dg2_DiscAmount
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_DiscAmount.DefaultCellStyle = DataGridViewCellStyle8
        Me.dg2_DiscAmount.HeaderText = "Disc Amount"
        Me.dg2_DiscAmount.Name = "dg2_DiscAmount"
        Me.dg2_DiscAmount.ReadOnly = True
        '
        'dg2_Amount
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_Amount.DefaultCellStyle = DataGridViewCellStyle9
        Me.dg2_Amount.HeaderText = "Amount"
        Me.dg2_Amount.Name = "dg2_Amount"
        Me.dg2_Amount.ReadOnly = True
        '
        'lblTotQty
        '
        Me.lblTotQty.BackColor = System.Drawing.Color.MediumBlue
        Me.lblTotQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotQty.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblTotQty.ForeColor = System.Drawing.Color.White
        Me.lblTotQty.Location = New System.Drawing.Point(791, 485)
        Me.lblTotQty.Name = "lblTotQty"
        Me.lblTotQty.Size = New System.Drawing.Size(132, 20)
        Me.lblTotQty.TabIndex = 22
        Me.lblTotQty.Text = "0"
        Me.lblTotQty.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(733, 489)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(50, 13)
        Me.Label24.TabIndex = 21
        Me.Label24.Text = "Total Qty"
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
        'dg1_GRNo
        '
        Me.dg1_GRNo.HeaderText = "GR No"
        Me.dg1_GRNo.Name = "dg1_GRNo"
        Me.dg1_GRNo.ReadOnly = True
        Me.dg1_GRNo.Width = 150
        '
        'dg1_GRDate
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_GRDate.DefaultCellStyle = DataGridViewCellStyle11
        Me.dg1_GRDate.HeaderText = "GR Date"
        Me.dg1_GRDate.Name = "dg1_GRDate"
        Me.dg1_GRDate.ReadOnly = True
        '
        'dg1_RefNo
        '
        Me.dg1_RefNo.HeaderText = "Ref No"
        Me.dg1_RefNo.Name = "dg1_RefNo"
        Me.dg1_RefNo.ReadOnly = True
        '
        'dg1_PONo
        '
        Me.dg1_PONo.HeaderText = "PO No"
        Me.dg1_PONo.Name = "dg1_PONo"
        Me.dg1_PONo.ReadOnly = True
        '
        'dg1_PODate
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_PODate.DefaultCellStyle = DataGridViewCellStyle13
        Me.dg1_PODate.HeaderText = "PO Date"
        Me.dg1_PODate.Name = "dg1_PODate"
        Me.dg1_PODate.ReadOnly = True
        '
        'dg1_Supplier
        '
        Me.dg1_Supplier.HeaderText = "Supplier"
        Me.dg1_Supplier.Name = "dg1_Supplier"
        Me.dg1_Supplier.ReadOnly = True
        Me.dg1_Supplier.Width = 250
        '
        'frmSearch_GR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(926, 565)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblTotQty)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.dg2)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.dg1)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.Label5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSearch_GR"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search Goods Receive"
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents dg2 As System.Windows.Forms.DataGridView
    Friend WithEvents dg2_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_ItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_UOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Price As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_DiscRate1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_DiscRate2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_DiscAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblTotQty As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents dg1_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_GRNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_GRDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_RefNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_PONo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_PODate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Supplier As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearch_PO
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnSearch = New System.Windows.Forms.Button
        Me.dg1 = New System.Windows.Forms.DataGridView
        Me.btnSelect = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.txtID = New System.Windows.Forms.TextBox
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_PONo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_PODate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_ExpDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_Supplier = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_Branch = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_Remark = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.btnSearch.Image = My.Resources.Resources.search_13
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
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_PONo, Me.dg1_PODate, Me.dg1_ExpDate, Me.dg1_Supplier, Me.dg1_Branch, Me.dg1_Remark})
        Me.dg1.EnableHeadersVisualStyles = False
        Me.dg1.Location = New System.Drawing.Point(8, 49)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(915, 456)
        Me.dg1.TabIndex = 14
        '
        'btnSelect
        '
        Me.btnSelect.Image = My.Resources.Resources.checkmark_26
        Me.btnSelect.Location = New System.Drawing.Point(739, 511)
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
        Me.btnCancel.Image = My.Resources.Resources.undo_26
        Me.btnCancel.Location = New System.Drawing.Point(834, 511)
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
        'dg1_No
        '
        Me.dg1_No.HeaderText = "No"
        Me.dg1_No.Name = "dg1_No"
        Me.dg1_No.ReadOnly = True
        Me.dg1_No.Width = 40
        '
        'dg1_PONo
        '
        Me.dg1_PONo.HeaderText = "PO No"
        Me.dg1_PONo.Name = "dg1_PONo"
        Me.dg1_PONo.ReadOnly = True
        Me.dg1_PONo.Width = 130
        '
        'dg1_PODate
        '
        Me.dg1_PODate.HeaderText = "PO Date"
        Me.dg1_PODate.Name = "dg1_PODate"
        Me.dg1_PODate.ReadOnly = True
        Me.dg1_PODate.Width = 100
        '
        'dg1_ExpDate
        '
        Me.dg1_ExpDate.HeaderText = "Exp Date"
        Me.dg1_ExpDate.Name = "dg1_ExpDate"
        Me.dg1_ExpDate.ReadOnly = True
        Me.dg1_ExpDate.Width = 100
        '
        'dg1_Supplier
        '
        Me.dg1_Supplier.HeaderText = "Supplier"
        Me.dg1_Supplier.Name = "dg1_Supplier"
        Me.dg1_Supplier.ReadOnly = True
        Me.dg1_Supplier.Width = 220
        '
        'dg1_Branch
        '
        Me.dg1_Branch.HeaderText = "Branch"
        Me.dg1_Branch.Name = "dg1_Branch"
        Me.dg1_Branch.ReadOnly = True
        Me.dg1_Branch.Width = 180
        '
        'dg1_Remark
        '
        Me.dg1_Remark.HeaderText = "Remark"
        Me.dg1_Remark.Name = "dg1_Remark"
        Me.dg1_Remark.ReadOnly = True
        Me.dg1_Remark.Width = 200
        '
        'frmSearch_PO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(927, 554)
        Me.ControlBox = False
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
        Me.Name = "frmSearch_PO"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search Purchase Order"
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents dg1_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_PONo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_PODate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ExpDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Supplier As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Branch As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Remark As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

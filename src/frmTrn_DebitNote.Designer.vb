<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrn_DebitNote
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
        Me.dg1_DNNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_DNDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Supplier = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_PurInvNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_PurInvDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Remark = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Entry = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Update = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_PostedBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.btnSearchItem = New System.Windows.Forms.Button()
        Me.pnlHeader.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHeader.Controls.Add(Me.btnSearchItem)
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
        Me.lblTitle.Text = "Debit Note"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Image = Global.QuadeTo.My.Resources.Resources.delete_26
        Me.btnExit.Location = New System.Drawing.Point(287, 5)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(89, 38)
        Me.btnExit.TabIndex = 37
        Me.btnExit.Text = "E&xit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Image = Global.QuadeTo.My.Resources.Resources.minus_26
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
        Me.btnEdit.Image = Global.QuadeTo.My.Resources.Resources.edit_26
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
        Me.btnAdd.Image = Global.QuadeTo.My.Resources.Resources.plus_26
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
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_Post, Me.dg1_DNNo, Me.dg1_DNDate, Me.dg1_Supplier, Me.dg1_PurInvNo, Me.dg1_PurInvDate, Me.dg1_Amount, Me.dg1_Remark, Me.dg1_Entry, Me.dg1_Update, Me.dg1_PostedBy})
        Me.dg1.EnableHeadersVisualStyles = False
        Me.dg1.Location = New System.Drawing.Point(3, 87)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(905, 440)
        Me.dg1.TabIndex = 162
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
        'dg1_Post
        '
        Me.dg1_Post.HeaderText = "Post"
        Me.dg1_Post.Name = "dg1_Post"
        Me.dg1_Post.ReadOnly = True
        Me.dg1_Post.Width = 40
        '
        'dg1_DNNo
        '
        Me.dg1_DNNo.HeaderText = "DN No"
        Me.dg1_DNNo.Name = "dg1_DNNo"
        Me.dg1_DNNo.ReadOnly = True
        Me.dg1_DNNo.Width = 120
        '
        'dg1_DNDate
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_DNDate.DefaultCellStyle = DataGridViewCellStyle3
        Me.dg1_DNDate.HeaderText = "DN Date"
        Me.dg1_DNDate.Name = "dg1_DNDate"
        Me.dg1_DNDate.ReadOnly = True
        Me.dg1_DNDate.Width = 80
        '
        'dg1_Supplier
        '
        Me.dg1_Supplier.HeaderText = "Supplier"
        Me.dg1_Supplier.Name = "dg1_Supplier"
        Me.dg1_Supplier.ReadOnly = True
        Me.dg1_Supplier.Width = 150
        '
        'dg1_PurInvNo
        '
        Me.dg1_PurInvNo.HeaderText = "Purchase Inv No"
        Me.dg1_PurInvNo.Name = "dg1_PurInvNo"
        Me.dg1_PurInvNo.ReadOnly = True
        Me.dg1_PurInvNo.Width = 120
        '
        'dg1_PurInvDate
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_PurInvDate.DefaultCellStyle = DataGridViewCellStyle4
        Me.dg1_PurInvDate.HeaderText = "Pur Inv Date"
        Me.dg1_PurInvDate.Name = "dg1_PurInvDate"
        Me.dg1_PurInvDate.ReadOnly = True
        '
        'dg1_Amount
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_Amount.DefaultCellStyle = DataGridViewCellStyle5
        Me.dg1_Amount.HeaderText = "Amount"
        Me.dg1_Amount.Name = "dg1_Amount"
        Me.dg1_Amount.ReadOnly = True
        Me.dg1_Amount.Width = 120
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
        'btnSearchItem
        '
        Me.btnSearchItem.Image = Global.QuadeTo.My.Resources.Resources.search_13
        Me.btnSearchItem.Location = New System.Drawing.Point(746, 47)
        Me.btnSearchItem.Name = "btnSearchItem"
        Me.btnSearchItem.Size = New System.Drawing.Size(28, 26)
        Me.btnSearchItem.TabIndex = 165
        Me.btnSearchItem.Text = "&"
        Me.btnSearchItem.UseVisualStyleBackColor = True
        '
        'frmTrn_DebitNote
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(912, 529)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.dg1)
        Me.Name = "frmTrn_DebitNote"
        Me.Text = "Debit Note"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents dg1_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Post As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dg1_DNNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_DNDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Supplier As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_PurInvNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_PurInvDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Remark As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Entry As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Update As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_PostedBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnSearchItem As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNotaRetur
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
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtNRNo = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpNRDate = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtSuppID = New System.Windows.Forms.TextBox
        Me.txtSuppName = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtFakturNo = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.dg1 = New System.Windows.Forms.DataGridView
        Me.dg1_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.dg1_PRetNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg1_PRetDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2 = New System.Windows.Forms.DataGridView
        Me.dg2_No = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_Price = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dg2_Total = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblAmount = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblPPN = New System.Windows.Forms.Label
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnPost = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.pnlHeader.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.BackColor = System.Drawing.Color.SteelBlue
        Me.pnlHeader.Controls.Add(Me.lblTitle)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(900, 40)
        Me.pnlHeader.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Text = "Nota Retur"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Nota Retur No"
        '
        'txtNRNo
        '
        Me.txtNRNo.Location = New System.Drawing.Point(110, 52)
        Me.txtNRNo.MaxLength = 20
        Me.txtNRNo.Name = "txtNRNo"
        Me.txtNRNo.Size = New System.Drawing.Size(150, 20)
        Me.txtNRNo.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(280, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Date"
        '
        'dtpNRDate
        '
        Me.dtpNRDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpNRDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpNRDate.Location = New System.Drawing.Point(330, 52)
        Me.dtpNRDate.Name = "dtpNRDate"
        Me.dtpNRDate.Size = New System.Drawing.Size(110, 20)
        Me.dtpNRDate.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Supplier"
        '
        'txtSuppID
        '
        Me.txtSuppID.Location = New System.Drawing.Point(110, 78)
        Me.txtSuppID.MaxLength = 20
        Me.txtSuppID.Name = "txtSuppID"
        Me.txtSuppID.Size = New System.Drawing.Size(100, 20)
        Me.txtSuppID.TabIndex = 3
        '
        'txtSuppName
        '
        Me.txtSuppName.BackColor = System.Drawing.Color.White
        Me.txtSuppName.Location = New System.Drawing.Point(216, 78)
        Me.txtSuppName.Name = "txtSuppName"
        Me.txtSuppName.ReadOnly = True
        Me.txtSuppName.Size = New System.Drawing.Size(300, 20)
        Me.txtSuppName.TabIndex = 4
        Me.txtSuppName.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Faktur No"
        '
        'txtFakturNo
        '
        Me.txtFakturNo.Location = New System.Drawing.Point(110, 104)
        Me.txtFakturNo.MaxLength = 50
        Me.txtFakturNo.Name = "txtFakturNo"
        Me.txtFakturNo.Size = New System.Drawing.Size(200, 20)
        Me.txtFakturNo.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(560, 55)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Status"
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(610, 54)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Text = "New"
        '
        'dg1
        '
        Me.dg1.AllowUserToAddRows = False
        Me.dg1.AllowUserToDeleteRows = False
        Me.dg1.AllowUserToResizeRows = False
        Me.dg1.BackgroundColor = System.Drawing.Color.White
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_Check, Me.dg1_PRetNo, Me.dg1_PRetDate})
        Me.dg1.Location = New System.Drawing.Point(12, 136)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(300, 330)
        Me.dg1.TabIndex = 6
        '
        'dg1_Check
        '
        Me.dg1_Check.HeaderText = ""
        Me.dg1_Check.Name = "dg1_Check"
        Me.dg1_Check.Width = 30
        '
        'dg1_PRetNo
        '
        Me.dg1_PRetNo.HeaderText = "Return No"
        Me.dg1_PRetNo.Name = "dg1_PRetNo"
        Me.dg1_PRetNo.ReadOnly = True
        Me.dg1_PRetNo.Width = 150
        '
        'dg1_PRetDate
        '
        Me.dg1_PRetDate.HeaderText = "Return Date"
        Me.dg1_PRetDate.Name = "dg1_PRetDate"
        Me.dg1_PRetDate.ReadOnly = True
        Me.dg1_PRetDate.Width = 100
        '
        'dg2
        '
        Me.dg2.AllowUserToAddRows = False
        Me.dg2.AllowUserToDeleteRows = False
        Me.dg2.AllowUserToResizeRows = False
        Me.dg2.BackgroundColor = System.Drawing.Color.White
        Me.dg2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg2_No, Me.dg2_ItemID, Me.dg2_ItemName, Me.dg2_Qty, Me.dg2_Price, Me.dg2_Total})
        Me.dg2.Location = New System.Drawing.Point(320, 136)
        Me.dg2.Name = "dg2"
        Me.dg2.ReadOnly = True
        Me.dg2.RowHeadersVisible = False
        Me.dg2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg2.Size = New System.Drawing.Size(568, 330)
        Me.dg2.TabIndex = 7
        '
        'dg2_No
        '
        Me.dg2_No.HeaderText = "No"
        Me.dg2_No.Name = "dg2_No"
        Me.dg2_No.Width = 40
        '
        'dg2_ItemID
        '
        Me.dg2_ItemID.HeaderText = "Item ID"
        Me.dg2_ItemID.Name = "dg2_ItemID"
        Me.dg2_ItemID.Width = 90
        '
        'dg2_ItemName
        '
        Me.dg2_ItemName.HeaderText = "Item Name"
        Me.dg2_ItemName.Name = "dg2_ItemName"
        Me.dg2_ItemName.Width = 200
        '
        'dg2_Qty
        '
        Me.dg2_Qty.HeaderText = "Qty"
        Me.dg2_Qty.Name = "dg2_Qty"
        Me.dg2_Qty.Width = 60
        '
        'dg2_Price
        '
        Me.dg2_Price.HeaderText = "Price"
        Me.dg2_Price.Name = "dg2_Price"
        Me.dg2_Price.Width = 80
        '
        'dg2_Total
        '
        Me.dg2_Total.HeaderText = "Total"
        Me.dg2_Total.Name = "dg2_Total"
        Me.dg2_Total.Width = 90
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(640, 476)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Amount"
        '
        'lblAmount
        '
        Me.lblAmount.Location = New System.Drawing.Point(700, 476)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(188, 16)
        Me.lblAmount.Text = "0"
        Me.lblAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(640, 498)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "PPN"
        '
        'lblPPN
        '
        Me.lblPPN.Location = New System.Drawing.Point(700, 498)
        Me.lblPPN.Name = "lblPPN"
        Me.lblPPN.Size = New System.Drawing.Size(188, 16)
        Me.lblPPN.Text = "0"
        Me.lblPPN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(12, 530)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(89, 38)
        Me.btnNew.TabIndex = 8
        Me.btnNew.Text = "&New"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Image = My.Resources.Resources.save_26
        Me.btnSave.Location = New System.Drawing.Point(107, 530)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(89, 38)
        Me.btnSave.TabIndex = 9
        Me.btnSave.Text = "&Save"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnPost
        '
        Me.btnPost.Location = New System.Drawing.Point(202, 530)
        Me.btnPost.Name = "btnPost"
        Me.btnPost.Size = New System.Drawing.Size(89, 38)
        Me.btnPost.TabIndex = 10
        Me.btnPost.Text = "P&ost"
        Me.btnPost.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Image = My.Resources.Resources.printer_26
        Me.btnPrint.Location = New System.Drawing.Point(297, 530)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(89, 38)
        Me.btnPrint.TabIndex = 11
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Image = My.Resources.Resources.undo_26
        Me.btnExit.Location = New System.Drawing.Point(799, 530)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(89, 38)
        Me.btnExit.TabIndex = 12
        Me.btnExit.Text = "E&xit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'frmNotaRetur
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(900, 580)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnPost)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.lblPPN)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.dg2)
        Me.Controls.Add(Me.dg1)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtFakturNo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtSuppName)
        Me.Controls.Add(Me.txtSuppID)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dtpNRDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtNRNo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pnlHeader)
        Me.Name = "frmNotaRetur"
        Me.Text = "Nota Retur"
        Me.pnlHeader.ResumeLayout(False)
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNRNo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpNRDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSuppID As System.Windows.Forms.TextBox
    Friend WithEvents txtSuppName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtFakturNo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents dg1_Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dg1_PRetNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_PRetDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2 As System.Windows.Forms.DataGridView
    Friend WithEvents dg2_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_ItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Price As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Total As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblPPN As System.Windows.Forms.Label
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnPost As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrn_TransferRcvDetail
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
        Me.dg2 = New System.Windows.Forms.DataGridView()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.dg1_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dg1_TransferNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_TrfSendDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_BranchKirim = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_DeliveryBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_VehicleNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Remark = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.dtpTrfRcvDate = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtReceiveBy = New System.Windows.Forms.TextBox()
        Me.pnlData = New System.Windows.Forms.Panel()
        Me.cboSloc = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.dg2_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_COGS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_ExpireDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlData.SuspendLayout()
        Me.SuspendLayout()
        '
        'dg2
        '
        Me.dg2.AllowUserToAddRows = False
        Me.dg2.AllowUserToDeleteRows = False
        Me.dg2.AllowUserToResizeRows = False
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
        Me.dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg2_No, Me.dg2_ItemID, Me.dg2_ItemName, Me.dg2_Qty, Me.dg2_UOM, Me.dg2_COGS, Me.dg2_Amount, Me.dg1_ExpireDate})
        Me.dg2.EnableHeadersVisualStyles = False
        Me.dg2.Location = New System.Drawing.Point(3, 314)
        Me.dg2.MultiSelect = False
        Me.dg2.Name = "dg2"
        Me.dg2.ReadOnly = True
        Me.dg2.RowHeadersVisible = False
        Me.dg2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg2.Size = New System.Drawing.Size(779, 164)
        Me.dg2.TabIndex = 5
        '
        'lblMode
        '
        Me.lblMode.AutoSize = True
        Me.lblMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMode.Location = New System.Drawing.Point(3, 3)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(64, 16)
        Me.lblMode.TabIndex = 3
        Me.lblMode.Text = "lblMode"
        '
        'btnSave
        '
        Me.btnSave.Image = My.Resources.Resources.save_26
        Me.btnSave.Location = New System.Drawing.Point(598, 484)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(89, 38)
        Me.btnSave.TabIndex = 14
        Me.btnSave.Text = "&Approve"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Image = My.Resources.Resources.undo_26
        Me.btnCancel.Location = New System.Drawing.Point(693, 484)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(89, 38)
        Me.btnCancel.TabIndex = 15
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'dg1
        '
        Me.dg1.AllowUserToAddRows = False
        Me.dg1.AllowUserToDeleteRows = False
        Me.dg1.AllowUserToResizeRows = False
        Me.dg1.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_Check, Me.dg1_TransferNo, Me.dg1_TrfSendDate, Me.dg1_BranchKirim, Me.dg1_DeliveryBy, Me.dg1_VehicleNo, Me.dg1_Total, Me.dg1_Remark})
        Me.dg1.EnableHeadersVisualStyles = False
        Me.dg1.Location = New System.Drawing.Point(3, 101)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(779, 207)
        Me.dg1.TabIndex = 16
        '
        'dg1_Check
        '
        Me.dg1_Check.HeaderText = ""
        Me.dg1_Check.Name = "dg1_Check"
        Me.dg1_Check.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1_Check.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dg1_Check.Width = 40
        '
        'dg1_TransferNo
        '
        Me.dg1_TransferNo.HeaderText = "Transfer No"
        Me.dg1_TransferNo.Name = "dg1_TransferNo"
        Me.dg1_TransferNo.ReadOnly = True
        Me.dg1_TransferNo.Width = 120
        '
        'dg1_TrfSendDate
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_TrfSendDate.DefaultCellStyle = DataGridViewCellStyle3
        Me.dg1_TrfSendDate.HeaderText = "Transfer Date"
        Me.dg1_TrfSendDate.Name = "dg1_TrfSendDate"
        Me.dg1_TrfSendDate.ReadOnly = True
        '
        'dg1_BranchKirim
        '
        Me.dg1_BranchKirim.HeaderText = "From Branch"
        Me.dg1_BranchKirim.Name = "dg1_BranchKirim"
        Me.dg1_BranchKirim.ReadOnly = True
        Me.dg1_BranchKirim.Width = 160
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
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_Total.DefaultCellStyle = DataGridViewCellStyle4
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
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.White
        Me.txtID.Location = New System.Drawing.Point(16, 168)
        Me.txtID.MaxLength = 20
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(139, 20)
        Me.txtID.TabIndex = 17
        Me.txtID.Visible = False
        '
        'dtpTrfRcvDate
        '
        Me.dtpTrfRcvDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpTrfRcvDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTrfRcvDate.Location = New System.Drawing.Point(111, 7)
        Me.dtpTrfRcvDate.Name = "dtpTrfRcvDate"
        Me.dtpTrfRcvDate.Size = New System.Drawing.Size(132, 20)
        Me.dtpTrfRcvDate.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Receive Date"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(419, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Receive By"
        '
        'txtReceiveBy
        '
        Me.txtReceiveBy.BackColor = System.Drawing.Color.White
        Me.txtReceiveBy.Location = New System.Drawing.Point(509, 8)
        Me.txtReceiveBy.MaxLength = 20
        Me.txtReceiveBy.Name = "txtReceiveBy"
        Me.txtReceiveBy.Size = New System.Drawing.Size(132, 20)
        Me.txtReceiveBy.TabIndex = 10
        '
        'pnlData
        '
        Me.pnlData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlData.Controls.Add(Me.cboSloc)
        Me.pnlData.Controls.Add(Me.txtReceiveBy)
        Me.pnlData.Controls.Add(Me.Label25)
        Me.pnlData.Controls.Add(Me.Label4)
        Me.pnlData.Controls.Add(Me.Label1)
        Me.pnlData.Controls.Add(Me.dtpTrfRcvDate)
        Me.pnlData.Location = New System.Drawing.Point(3, 24)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Size = New System.Drawing.Size(779, 71)
        Me.pnlData.TabIndex = 4
        '
        'cboSloc
        '
        Me.cboSloc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSloc.FormattingEnabled = True
        Me.cboSloc.Location = New System.Drawing.Point(111, 40)
        Me.cboSloc.Name = "cboSloc"
        Me.cboSloc.Size = New System.Drawing.Size(132, 21)
        Me.cboSloc.TabIndex = 29
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(9, 43)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(59, 13)
        Me.Label25.TabIndex = 28
        Me.Label25.Text = "Sloc Name"
        '
        'dg2_No
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg2_No.DefaultCellStyle = DataGridViewCellStyle5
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
        'dg2_Qty
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_Qty.DefaultCellStyle = DataGridViewCellStyle6
        Me.dg2_Qty.HeaderText = "Qty"
        Me.dg2_Qty.Name = "dg2_Qty"
        Me.dg2_Qty.ReadOnly = True
        Me.dg2_Qty.Width = 70
        '
        'dg2_UOM
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg2_UOM.DefaultCellStyle = DataGridViewCellStyle7
        Me.dg2_UOM.HeaderText = "UOM"
        Me.dg2_UOM.Name = "dg2_UOM"
        Me.dg2_UOM.ReadOnly = True
        Me.dg2_UOM.Width = 60
        '
        'dg2_COGS
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_COGS.DefaultCellStyle = DataGridViewCellStyle8
        Me.dg2_COGS.HeaderText = "COGS"
        Me.dg2_COGS.Name = "dg2_COGS"
        Me.dg2_COGS.ReadOnly = True
        '
        'dg2_Amount
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_Amount.DefaultCellStyle = DataGridViewCellStyle9
        Me.dg2_Amount.HeaderText = "Amount"
        Me.dg2_Amount.Name = "dg2_Amount"
        Me.dg2_Amount.ReadOnly = True
        '
        'dg1_ExpireDate
        '
        Me.dg1_ExpireDate.HeaderText = "Expired Date"
        Me.dg1_ExpireDate.Name = "dg1_ExpireDate"
        Me.dg1_ExpireDate.ReadOnly = True
        '
        'frmTrn_TransferRcvDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(786, 528)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.dg1)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.dg2)
        Me.Controls.Add(Me.lblMode)
        Me.Controls.Add(Me.pnlData)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTrn_TransferRcvDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Transfer Receive Detail Transaction"
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlData.ResumeLayout(False)
        Me.pnlData.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dg2 As System.Windows.Forms.DataGridView
    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents dg1_Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dg1_TransferNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_TrfSendDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_BranchKirim As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_DeliveryBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_VehicleNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Total As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Remark As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dtpTrfRcvDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtReceiveBy As System.Windows.Forms.TextBox
    Friend WithEvents pnlData As System.Windows.Forms.Panel
    Friend WithEvents cboSloc As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents dg2_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_ItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_UOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_COGS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ExpireDate As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

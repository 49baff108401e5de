<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrn_TransferViewDetail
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
        Me.lblMode = New System.Windows.Forms.Label()
        Me.pnlData = New System.Windows.Forms.Panel()
        Me.lblIDCap = New System.Windows.Forms.Label()
        Me.txtTransNo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTransDate = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPBNo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtBranchKirim = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtBranchTerima = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDeliveryBy = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtVehicleNo = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtStatus = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtRemark = New System.Windows.Forms.TextBox()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_COGS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_SubTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LabelTotal = New System.Windows.Forms.Label()
        Me.lblCapTotal = New System.Windows.Forms.Label()
        Me.lblEntry = New System.Windows.Forms.Label()
        Me.lblUpdate = New System.Windows.Forms.Label()
        Me.btnApprove = New System.Windows.Forms.Button()
        Me.btnReject = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMode
        '
        Me.lblMode.Location = New System.Drawing.Point(8, 6)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(870, 17)
        Me.lblMode.TabIndex = 0
        Me.lblMode.Text = "FORM MODE"
        Me.lblMode.AutoSize = False
        Me.Controls.Add(Me.lblMode)
        Me.lblMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'lblIDCap
        '
        Me.lblIDCap.Location = New System.Drawing.Point(8, 10)
        Me.lblIDCap.Name = "lblIDCap"
        Me.lblIDCap.Size = New System.Drawing.Size(90, 17)
        Me.lblIDCap.TabIndex = 1
        Me.lblIDCap.Text = "Transfer No"
        Me.lblIDCap.AutoSize = False
        Me.pnlData.Controls.Add(Me.lblIDCap)
        '
        'txtTransNo
        '
        Me.txtTransNo.Location = New System.Drawing.Point(100, 8)
        Me.txtTransNo.Name = "txtTransNo"
        Me.txtTransNo.Size = New System.Drawing.Size(180, 20)
        Me.txtTransNo.TabIndex = 2
        Me.pnlData.Controls.Add(Me.txtTransNo)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(300, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Transfer Date"
        Me.Label1.AutoSize = False
        Me.pnlData.Controls.Add(Me.Label1)
        '
        'txtTransDate
        '
        Me.txtTransDate.Location = New System.Drawing.Point(395, 8)
        Me.txtTransDate.Name = "txtTransDate"
        Me.txtTransDate.Size = New System.Drawing.Size(130, 20)
        Me.txtTransDate.TabIndex = 4
        Me.pnlData.Controls.Add(Me.txtTransDate)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(560, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 17)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Req. Item No"
        Me.Label4.AutoSize = False
        Me.pnlData.Controls.Add(Me.Label4)
        '
        'txtPBNo
        '
        Me.txtPBNo.Location = New System.Drawing.Point(625, 8)
        Me.txtPBNo.Name = "txtPBNo"
        Me.txtPBNo.Size = New System.Drawing.Size(200, 20)
        Me.txtPBNo.TabIndex = 6
        Me.pnlData.Controls.Add(Me.txtPBNo)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 17)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "From Branch"
        Me.Label2.AutoSize = False
        Me.pnlData.Controls.Add(Me.Label2)
        '
        'txtBranchKirim
        '
        Me.txtBranchKirim.Location = New System.Drawing.Point(100, 36)
        Me.txtBranchKirim.Name = "txtBranchKirim"
        Me.txtBranchKirim.Size = New System.Drawing.Size(330, 20)
        Me.txtBranchKirim.TabIndex = 8
        Me.pnlData.Controls.Add(Me.txtBranchKirim)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(440, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 17)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "To Branch"
        Me.Label3.AutoSize = False
        Me.pnlData.Controls.Add(Me.Label3)
        '
        'txtBranchTerima
        '
        Me.txtBranchTerima.Location = New System.Drawing.Point(525, 36)
        Me.txtBranchTerima.Name = "txtBranchTerima"
        Me.txtBranchTerima.Size = New System.Drawing.Size(300, 20)
        Me.txtBranchTerima.TabIndex = 10
        Me.pnlData.Controls.Add(Me.txtBranchTerima)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 66)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 17)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Delivery By"
        Me.Label5.AutoSize = False
        Me.pnlData.Controls.Add(Me.Label5)
        '
        'txtDeliveryBy
        '
        Me.txtDeliveryBy.Location = New System.Drawing.Point(100, 64)
        Me.txtDeliveryBy.Name = "txtDeliveryBy"
        Me.txtDeliveryBy.Size = New System.Drawing.Size(200, 20)
        Me.txtDeliveryBy.TabIndex = 12
        Me.pnlData.Controls.Add(Me.txtDeliveryBy)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(310, 66)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 17)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Vehicle No"
        Me.Label6.AutoSize = False
        Me.pnlData.Controls.Add(Me.Label6)
        '
        'txtVehicleNo
        '
        Me.txtVehicleNo.Location = New System.Drawing.Point(395, 64)
        Me.txtVehicleNo.Name = "txtVehicleNo"
        Me.txtVehicleNo.Size = New System.Drawing.Size(130, 20)
        Me.txtVehicleNo.TabIndex = 14
        Me.pnlData.Controls.Add(Me.txtVehicleNo)
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(560, 66)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 17)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Status"
        Me.Label8.AutoSize = False
        Me.pnlData.Controls.Add(Me.Label8)
        '
        'txtStatus
        '
        Me.txtStatus.Location = New System.Drawing.Point(625, 64)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Size = New System.Drawing.Size(200, 20)
        Me.txtStatus.TabIndex = 16
        Me.pnlData.Controls.Add(Me.txtStatus)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 94)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 17)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Remark"
        Me.Label7.AutoSize = False
        Me.pnlData.Controls.Add(Me.Label7)
        '
        'txtRemark
        '
        Me.txtRemark.Location = New System.Drawing.Point(100, 92)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(725, 20)
        Me.txtRemark.TabIndex = 18
        Me.pnlData.Controls.Add(Me.txtRemark)
        '
        'pnlData
        '
        Me.pnlData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlData.Location = New System.Drawing.Point(8, 28)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Size = New System.Drawing.Size(868, 124)
        Me.pnlData.TabIndex = 1
        Me.Controls.Add(Me.pnlData)
        Me.dg1_No.HeaderText = "No"
        Me.dg1_No.Name = "dg1_No"
        Me.dg1_No.Width = 40
        Me.dg1_No.ReadOnly = True
        Me.dg1_No.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_ItemID.HeaderText = "Item ID"
        Me.dg1_ItemID.Name = "dg1_ItemID"
        Me.dg1_ItemID.Width = 110
        Me.dg1_ItemID.ReadOnly = True
        Me.dg1_ItemName.HeaderText = "Item Name"
        Me.dg1_ItemName.Name = "dg1_ItemName"
        Me.dg1_ItemName.Width = 300
        Me.dg1_ItemName.ReadOnly = True
        Me.dg1_Qty.HeaderText = "Qty"
        Me.dg1_Qty.Name = "dg1_Qty"
        Me.dg1_Qty.Width = 80
        Me.dg1_Qty.ReadOnly = True
        Me.dg1_Qty.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_UOM.HeaderText = "UOM"
        Me.dg1_UOM.Name = "dg1_UOM"
        Me.dg1_UOM.Width = 70
        Me.dg1_UOM.ReadOnly = True
        Me.dg1_COGS.HeaderText = "COGS"
        Me.dg1_COGS.Name = "dg1_COGS"
        Me.dg1_COGS.Width = 100
        Me.dg1_COGS.ReadOnly = True
        Me.dg1_COGS.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_SubTotal.HeaderText = "Sub Total"
        Me.dg1_SubTotal.Name = "dg1_SubTotal"
        Me.dg1_SubTotal.Width = 120
        Me.dg1_SubTotal.ReadOnly = True
        Me.dg1_SubTotal.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        '
        'dg1
        '
        Me.dg1.AllowUserToAddRows = False
        Me.dg1.AllowUserToDeleteRows = False
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_ItemID, Me.dg1_ItemName, Me.dg1_Qty, Me.dg1_UOM, Me.dg1_COGS, Me.dg1_SubTotal})
        Me.dg1.Location = New System.Drawing.Point(8, 155)
        Me.dg1.Name = "dg1"
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.MultiSelect = False
        Me.dg1.Size = New System.Drawing.Size(884, 270)
        Me.dg1.TabIndex = 2
        Me.Controls.Add(Me.dg1)
        '
        'LabelTotal
        '
        Me.LabelTotal.Location = New System.Drawing.Point(640, 435)
        Me.LabelTotal.Name = "LabelTotal"
        Me.LabelTotal.Size = New System.Drawing.Size(60, 17)
        Me.LabelTotal.TabIndex = 10
        Me.LabelTotal.Text = "Total"
        Me.LabelTotal.AutoSize = False
        Me.Controls.Add(Me.LabelTotal)
        '
        'lblCapTotal
        '
        Me.lblCapTotal.Location = New System.Drawing.Point(705, 433)
        Me.lblCapTotal.Name = "lblCapTotal"
        Me.lblCapTotal.Size = New System.Drawing.Size(165, 17)
        Me.lblCapTotal.TabIndex = 11
        Me.lblCapTotal.Text = "0"
        Me.lblCapTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCapTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.lblCapTotal)
        '
        'lblEntry
        '
        Me.lblEntry.Location = New System.Drawing.Point(8, 480)
        Me.lblEntry.Name = "lblEntry"
        Me.lblEntry.Size = New System.Drawing.Size(400, 17)
        Me.lblEntry.TabIndex = 12
        Me.lblEntry.Text = ""
        Me.lblEntry.AutoSize = False
        Me.Controls.Add(Me.lblEntry)
        '
        'lblUpdate
        '
        Me.lblUpdate.Location = New System.Drawing.Point(8, 500)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(400, 17)
        Me.lblUpdate.TabIndex = 13
        Me.lblUpdate.Text = ""
        Me.lblUpdate.AutoSize = False
        Me.Controls.Add(Me.lblUpdate)
        '
        'btnApprove
        '
        Me.btnApprove.Location = New System.Drawing.Point(520, 490)
        Me.btnApprove.Name = "btnApprove"
        Me.btnApprove.Size = New System.Drawing.Size(85, 30)
        Me.btnApprove.TabIndex = 14
        Me.btnApprove.Text = "&Approve"
        Me.btnApprove.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.btnApprove)
        '
        'btnReject
        '
        Me.btnReject.Location = New System.Drawing.Point(610, 490)
        Me.btnReject.Name = "btnReject"
        Me.btnReject.Size = New System.Drawing.Size(175, 30)
        Me.btnReject.TabIndex = 15
        Me.btnReject.Text = "Cance&l Transfer"
        Me.btnReject.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.btnReject)
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(790, 490)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(85, 30)
        Me.btnCancel.TabIndex = 16
        Me.btnCancel.Text = "&Close"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.btnCancel)
        '
        'frmTrn_TransferViewDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 540)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmTrn_TransferViewDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Transfer View Detail Transaction"
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents pnlData As System.Windows.Forms.Panel
    Friend WithEvents lblIDCap As System.Windows.Forms.Label
    Friend WithEvents txtTransNo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTransDate As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPBNo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtBranchKirim As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtBranchTerima As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDeliveryBy As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtVehicleNo As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents dg1_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_UOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_COGS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_SubTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LabelTotal As System.Windows.Forms.Label
    Friend WithEvents lblCapTotal As System.Windows.Forms.Label
    Friend WithEvents lblEntry As System.Windows.Forms.Label
    Friend WithEvents lblUpdate As System.Windows.Forms.Label
    Friend WithEvents btnApprove As System.Windows.Forms.Button
    Friend WithEvents btnReject As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class

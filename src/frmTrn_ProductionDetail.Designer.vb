<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrn_ProductionDetail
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
        Me.txtProdNo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpProdDate = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtItemID = New System.Windows.Forms.TextBox()
        Me.txtItemName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtQty = New System.Windows.Forms.TextBox()
        Me.lblUOM = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtRemark = New System.Windows.Forms.TextBox()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_ItemIDSource = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_ItemNameSource = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_BaseQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_COGS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_SubTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkPosted = New System.Windows.Forms.CheckBox()
        Me.LabelCOGS = New System.Windows.Forms.Label()
        Me.lblCapCOGS = New System.Windows.Forms.Label()
        Me.LabelTotal = New System.Windows.Forms.Label()
        Me.lblCapTotal = New System.Windows.Forms.Label()
        Me.lblEntry = New System.Windows.Forms.Label()
        Me.lblUpdate = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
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
        Me.lblIDCap.Text = "Production No"
        Me.lblIDCap.AutoSize = False
        Me.pnlData.Controls.Add(Me.lblIDCap)
        '
        'txtProdNo
        '
        Me.txtProdNo.Location = New System.Drawing.Point(100, 8)
        Me.txtProdNo.Name = "txtProdNo"
        Me.txtProdNo.Size = New System.Drawing.Size(180, 20)
        Me.txtProdNo.TabIndex = 2
        Me.pnlData.Controls.Add(Me.txtProdNo)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(300, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Production Date"
        Me.Label1.AutoSize = False
        Me.pnlData.Controls.Add(Me.Label1)
        '
        'dtpProdDate
        '
        Me.dtpProdDate.Location = New System.Drawing.Point(395, 8)
        Me.dtpProdDate.Name = "dtpProdDate"
        Me.dtpProdDate.Size = New System.Drawing.Size(130, 20)
        Me.dtpProdDate.TabIndex = 4
        Me.dtpProdDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpProdDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.pnlData.Controls.Add(Me.dtpProdDate)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Item"
        Me.Label3.AutoSize = False
        Me.pnlData.Controls.Add(Me.Label3)
        '
        'txtItemID
        '
        Me.txtItemID.Location = New System.Drawing.Point(100, 36)
        Me.txtItemID.Name = "txtItemID"
        Me.txtItemID.Size = New System.Drawing.Size(120, 20)
        Me.txtItemID.TabIndex = 6
        Me.pnlData.Controls.Add(Me.txtItemID)
        '
        'txtItemName
        '
        Me.txtItemName.Location = New System.Drawing.Point(225, 36)
        Me.txtItemName.Name = "txtItemName"
        Me.txtItemName.Size = New System.Drawing.Size(300, 20)
        Me.txtItemName.TabIndex = 7
        Me.pnlData.Controls.Add(Me.txtItemName)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(560, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 17)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Qty"
        Me.Label4.AutoSize = False
        Me.pnlData.Controls.Add(Me.Label4)
        '
        'txtQty
        '
        Me.txtQty.Location = New System.Drawing.Point(625, 36)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(100, 20)
        Me.txtQty.TabIndex = 9
        Me.txtQty.Text = "0"
        Me.pnlData.Controls.Add(Me.txtQty)
        '
        'lblUOM
        '
        Me.lblUOM.Location = New System.Drawing.Point(730, 38)
        Me.lblUOM.Name = "lblUOM"
        Me.lblUOM.Size = New System.Drawing.Size(90, 17)
        Me.lblUOM.TabIndex = 10
        Me.lblUOM.Text = ""
        Me.lblUOM.AutoSize = False
        Me.pnlData.Controls.Add(Me.lblUOM)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 66)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 17)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Remark"
        Me.Label7.AutoSize = False
        Me.pnlData.Controls.Add(Me.Label7)
        '
        'txtRemark
        '
        Me.txtRemark.Location = New System.Drawing.Point(100, 64)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(725, 20)
        Me.txtRemark.TabIndex = 12
        Me.pnlData.Controls.Add(Me.txtRemark)
        '
        'pnlData
        '
        Me.pnlData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlData.Location = New System.Drawing.Point(8, 28)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Size = New System.Drawing.Size(868, 96)
        Me.pnlData.TabIndex = 1
        Me.Controls.Add(Me.pnlData)
        Me.dg1_No.HeaderText = "No"
        Me.dg1_No.Name = "dg1_No"
        Me.dg1_No.Width = 40
        Me.dg1_No.ReadOnly = True
        Me.dg1_No.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_ItemIDSource.HeaderText = "Item ID"
        Me.dg1_ItemIDSource.Name = "dg1_ItemIDSource"
        Me.dg1_ItemIDSource.Width = 110
        Me.dg1_ItemIDSource.ReadOnly = True
        Me.dg1_ItemNameSource.HeaderText = "Item Name"
        Me.dg1_ItemNameSource.Name = "dg1_ItemNameSource"
        Me.dg1_ItemNameSource.Width = 280
        Me.dg1_ItemNameSource.ReadOnly = True
        Me.dg1_BaseQty.HeaderText = "Qty / Unit"
        Me.dg1_BaseQty.Name = "dg1_BaseQty"
        Me.dg1_BaseQty.Width = 80
        Me.dg1_BaseQty.ReadOnly = True
        Me.dg1_BaseQty.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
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
        Me.dg1_COGS.Width = 90
        Me.dg1_COGS.ReadOnly = True
        Me.dg1_COGS.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_SubTotal.HeaderText = "Sub Total"
        Me.dg1_SubTotal.Name = "dg1_SubTotal"
        Me.dg1_SubTotal.Width = 110
        Me.dg1_SubTotal.ReadOnly = True
        Me.dg1_SubTotal.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        '
        'dg1
        '
        Me.dg1.AllowUserToAddRows = False
        Me.dg1.AllowUserToDeleteRows = False
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_ItemIDSource, Me.dg1_ItemNameSource, Me.dg1_BaseQty, Me.dg1_Qty, Me.dg1_UOM, Me.dg1_COGS, Me.dg1_SubTotal})
        Me.dg1.Location = New System.Drawing.Point(8, 100)
        Me.dg1.Name = "dg1"
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.MultiSelect = False
        Me.dg1.Size = New System.Drawing.Size(884, 340)
        Me.dg1.TabIndex = 2
        Me.Controls.Add(Me.dg1)
        '
        'chkPosted
        '
        Me.chkPosted.Location = New System.Drawing.Point(8, 455)
        Me.chkPosted.Name = "chkPosted"
        Me.chkPosted.Size = New System.Drawing.Size(80, 17)
        Me.chkPosted.TabIndex = 10
        Me.chkPosted.Text = "Posted"
        Me.chkPosted.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.chkPosted)
        '
        'LabelCOGS
        '
        Me.LabelCOGS.Location = New System.Drawing.Point(400, 455)
        Me.LabelCOGS.Name = "LabelCOGS"
        Me.LabelCOGS.Size = New System.Drawing.Size(80, 17)
        Me.LabelCOGS.TabIndex = 11
        Me.LabelCOGS.Text = "COGS / Unit"
        Me.LabelCOGS.AutoSize = False
        Me.Controls.Add(Me.LabelCOGS)
        '
        'lblCapCOGS
        '
        Me.lblCapCOGS.Location = New System.Drawing.Point(485, 453)
        Me.lblCapCOGS.Name = "lblCapCOGS"
        Me.lblCapCOGS.Size = New System.Drawing.Size(130, 17)
        Me.lblCapCOGS.TabIndex = 12
        Me.lblCapCOGS.Text = "0"
        Me.lblCapCOGS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCapCOGS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.lblCapCOGS)
        '
        'LabelTotal
        '
        Me.LabelTotal.Location = New System.Drawing.Point(640, 455)
        Me.LabelTotal.Name = "LabelTotal"
        Me.LabelTotal.Size = New System.Drawing.Size(60, 17)
        Me.LabelTotal.TabIndex = 13
        Me.LabelTotal.Text = "Total"
        Me.LabelTotal.AutoSize = False
        Me.Controls.Add(Me.LabelTotal)
        '
        'lblCapTotal
        '
        Me.lblCapTotal.Location = New System.Drawing.Point(705, 453)
        Me.lblCapTotal.Name = "lblCapTotal"
        Me.lblCapTotal.Size = New System.Drawing.Size(165, 17)
        Me.lblCapTotal.TabIndex = 14
        Me.lblCapTotal.Text = "0"
        Me.lblCapTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCapTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.lblCapTotal)
        '
        'lblEntry
        '
        Me.lblEntry.Location = New System.Drawing.Point(8, 500)
        Me.lblEntry.Name = "lblEntry"
        Me.lblEntry.Size = New System.Drawing.Size(400, 17)
        Me.lblEntry.TabIndex = 15
        Me.lblEntry.Text = ""
        Me.lblEntry.AutoSize = False
        Me.Controls.Add(Me.lblEntry)
        '
        'lblUpdate
        '
        Me.lblUpdate.Location = New System.Drawing.Point(8, 520)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(400, 17)
        Me.lblUpdate.TabIndex = 16
        Me.lblUpdate.Text = ""
        Me.lblUpdate.AutoSize = False
        Me.Controls.Add(Me.lblUpdate)
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(700, 510)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(85, 30)
        Me.btnSave.TabIndex = 17
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.btnSave)
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(790, 510)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(85, 30)
        Me.btnCancel.TabIndex = 18
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.btnCancel)
        '
        'frmTrn_ProductionDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmTrn_ProductionDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Production Detail Transaction"
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents pnlData As System.Windows.Forms.Panel
    Friend WithEvents lblIDCap As System.Windows.Forms.Label
    Friend WithEvents txtProdNo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpProdDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtItemID As System.Windows.Forms.TextBox
    Friend WithEvents txtItemName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents lblUOM As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents dg1_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ItemIDSource As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ItemNameSource As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_BaseQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_UOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_COGS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_SubTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkPosted As System.Windows.Forms.CheckBox
    Friend WithEvents LabelCOGS As System.Windows.Forms.Label
    Friend WithEvents lblCapCOGS As System.Windows.Forms.Label
    Friend WithEvents LabelTotal As System.Windows.Forms.Label
    Friend WithEvents lblCapTotal As System.Windows.Forms.Label
    Friend WithEvents lblEntry As System.Windows.Forms.Label
    Friend WithEvents lblUpdate As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class

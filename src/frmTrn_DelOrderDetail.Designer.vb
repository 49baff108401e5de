<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrn_DelOrderDetail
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyleR As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyleC As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyleE As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlData = New System.Windows.Forms.Panel()
        Me.pnlAmount = New System.Windows.Forms.Panel()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.lblEntry = New System.Windows.Forms.Label()
        Me.lblUpdate = New System.Windows.Forms.Label()
        Me.chkPosted = New System.Windows.Forms.CheckBox()
        Me.btnDel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.lblIDCap = New System.Windows.Forms.Label()
        Me.txtDONo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpDODate = New System.Windows.Forms.DateTimePicker()
        Me.lblSONo = New System.Windows.Forms.Label()
        Me.txtSONo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSODate = New System.Windows.Forms.TextBox()
        Me.lblCust = New System.Windows.Forms.Label()
        Me.txtCustID = New System.Windows.Forms.TextBox()
        Me.txtCustName = New System.Windows.Forms.TextBox()
        Me.lblBranch = New System.Windows.Forms.Label()
        Me.txtBranchID = New System.Windows.Forms.TextBox()
        Me.txtBranchName = New System.Windows.Forms.TextBox()
        Me.lblRefNo = New System.Windows.Forms.Label()
        Me.txtRefNo = New System.Windows.Forms.TextBox()
        Me.lblDeliveryBy = New System.Windows.Forms.Label()
        Me.txtDeliveryBy = New System.Windows.Forms.TextBox()
        Me.lblVehicleNo = New System.Windows.Forms.Label()
        Me.txtVehicleNo = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cboSloc = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblCapSubTotal = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtDiscRate = New System.Windows.Forms.TextBox()
        Me.lblCapDiscRateAmount = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtDiscAmount = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtTaxRate = New System.Windows.Forms.TextBox()
        Me.lblCapPPNAmount = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblCapTotal = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtRemark = New System.Windows.Forms.TextBox()
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_QtySisa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_DiscRate1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_DiscRate2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_DiscAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_SubTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlData.SuspendLayout()
        Me.pnlAmount.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlData
        '
        Me.pnlData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlData.Controls.Add(Me.lblIDCap)
        Me.pnlData.Controls.Add(Me.txtDONo)
        Me.pnlData.Controls.Add(Me.Label1)
        Me.pnlData.Controls.Add(Me.dtpDODate)
        Me.pnlData.Controls.Add(Me.lblSONo)
        Me.pnlData.Controls.Add(Me.txtSONo)
        Me.pnlData.Controls.Add(Me.Label5)
        Me.pnlData.Controls.Add(Me.txtSODate)
        Me.pnlData.Controls.Add(Me.lblCust)
        Me.pnlData.Controls.Add(Me.txtCustID)
        Me.pnlData.Controls.Add(Me.txtCustName)
        Me.pnlData.Controls.Add(Me.lblBranch)
        Me.pnlData.Controls.Add(Me.txtBranchID)
        Me.pnlData.Controls.Add(Me.txtBranchName)
        Me.pnlData.Controls.Add(Me.lblRefNo)
        Me.pnlData.Controls.Add(Me.txtRefNo)
        Me.pnlData.Controls.Add(Me.lblDeliveryBy)
        Me.pnlData.Controls.Add(Me.txtDeliveryBy)
        Me.pnlData.Controls.Add(Me.lblVehicleNo)
        Me.pnlData.Controls.Add(Me.txtVehicleNo)
        Me.pnlData.Controls.Add(Me.Label25)
        Me.pnlData.Controls.Add(Me.cboSloc)
        Me.pnlData.Location = New System.Drawing.Point(8, 28)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Size = New System.Drawing.Size(806, 168)
        Me.pnlData.TabIndex = 1
        '
        'pnlAmount
        '
        Me.pnlAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAmount.Controls.Add(Me.Label12)
        Me.pnlAmount.Controls.Add(Me.lblCapSubTotal)
        Me.pnlAmount.Controls.Add(Me.Label13)
        Me.pnlAmount.Controls.Add(Me.txtDiscRate)
        Me.pnlAmount.Controls.Add(Me.lblCapDiscRateAmount)
        Me.pnlAmount.Controls.Add(Me.Label16)
        Me.pnlAmount.Controls.Add(Me.txtDiscAmount)
        Me.pnlAmount.Controls.Add(Me.Label15)
        Me.pnlAmount.Controls.Add(Me.txtTaxRate)
        Me.pnlAmount.Controls.Add(Me.lblCapPPNAmount)
        Me.pnlAmount.Controls.Add(Me.Label2)
        Me.pnlAmount.Controls.Add(Me.lblCapTotal)
        Me.pnlAmount.Location = New System.Drawing.Point(508, 404)
        Me.pnlAmount.Name = "pnlAmount"
        Me.pnlAmount.Size = New System.Drawing.Size(306, 136)
        Me.pnlAmount.TabIndex = 4
        '
        'lblIDCap
        '
        Me.lblIDCap.AutoSize = True
        Me.lblIDCap.Location = New System.Drawing.Point(8, 11)
        Me.lblIDCap.Size = New System.Drawing.Size(60, 13)
        Me.lblIDCap.TabIndex = 1
        Me.lblIDCap.Text = "DO No"
        Me.lblIDCap.Name = "lblIDCap"
        '
        'txtDONo
        '
        Me.txtDONo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtDONo.Location = New System.Drawing.Point(100, 8)
        Me.txtDONo.Size = New System.Drawing.Size(150, 20)
        Me.txtDONo.TabIndex = 2
        Me.txtDONo.ReadOnly = True
        Me.txtDONo.TabStop = False
        Me.txtDONo.Name = "txtDONo"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 37)
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "DO Date"
        Me.Label1.Name = "Label1"
        '
        'dtpDODate
        '
        Me.dtpDODate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpDODate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDODate.Location = New System.Drawing.Point(100, 34)
        Me.dtpDODate.Size = New System.Drawing.Size(150, 20)
        Me.dtpDODate.TabIndex = 4
        Me.dtpDODate.Name = "dtpDODate"
        '
        'lblSONo
        '
        Me.lblSONo.AutoSize = True
        Me.lblSONo.Location = New System.Drawing.Point(8, 63)
        Me.lblSONo.Size = New System.Drawing.Size(60, 13)
        Me.lblSONo.TabIndex = 5
        Me.lblSONo.Text = "SO No"
        Me.lblSONo.Name = "lblSONo"
        '
        'txtSONo
        '
        Me.txtSONo.BackColor = System.Drawing.Color.White
        Me.txtSONo.Location = New System.Drawing.Point(100, 60)
        Me.txtSONo.Size = New System.Drawing.Size(150, 20)
        Me.txtSONo.TabIndex = 6
        Me.txtSONo.MaxLength = 30
        Me.txtSONo.Name = "txtSONo"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 89)
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "SO Date"
        Me.Label5.Name = "Label5"
        '
        'txtSODate
        '
        Me.txtSODate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtSODate.Location = New System.Drawing.Point(100, 86)
        Me.txtSODate.Size = New System.Drawing.Size(150, 20)
        Me.txtSODate.TabIndex = 8
        Me.txtSODate.ReadOnly = True
        Me.txtSODate.TabStop = False
        Me.txtSODate.Name = "txtSODate"
        '
        'lblCust
        '
        Me.lblCust.AutoSize = True
        Me.lblCust.Location = New System.Drawing.Point(8, 115)
        Me.lblCust.Size = New System.Drawing.Size(60, 13)
        Me.lblCust.TabIndex = 9
        Me.lblCust.Text = "Customer"
        Me.lblCust.Name = "lblCust"
        '
        'txtCustID
        '
        Me.txtCustID.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCustID.Location = New System.Drawing.Point(100, 112)
        Me.txtCustID.Size = New System.Drawing.Size(100, 20)
        Me.txtCustID.TabIndex = 10
        Me.txtCustID.ReadOnly = True
        Me.txtCustID.TabStop = False
        Me.txtCustID.Name = "txtCustID"
        '
        'txtCustName
        '
        Me.txtCustName.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCustName.Location = New System.Drawing.Point(203, 112)
        Me.txtCustName.Size = New System.Drawing.Size(200, 20)
        Me.txtCustName.TabIndex = 11
        Me.txtCustName.ReadOnly = True
        Me.txtCustName.TabStop = False
        Me.txtCustName.Name = "txtCustName"
        '
        'lblBranch
        '
        Me.lblBranch.AutoSize = True
        Me.lblBranch.Location = New System.Drawing.Point(8, 141)
        Me.lblBranch.Size = New System.Drawing.Size(60, 13)
        Me.lblBranch.TabIndex = 12
        Me.lblBranch.Text = "Branch"
        Me.lblBranch.Name = "lblBranch"
        '
        'txtBranchID
        '
        Me.txtBranchID.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBranchID.Location = New System.Drawing.Point(100, 138)
        Me.txtBranchID.Size = New System.Drawing.Size(100, 20)
        Me.txtBranchID.TabIndex = 13
        Me.txtBranchID.ReadOnly = True
        Me.txtBranchID.TabStop = False
        Me.txtBranchID.Name = "txtBranchID"
        '
        'txtBranchName
        '
        Me.txtBranchName.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBranchName.Location = New System.Drawing.Point(203, 138)
        Me.txtBranchName.Size = New System.Drawing.Size(200, 20)
        Me.txtBranchName.TabIndex = 14
        Me.txtBranchName.ReadOnly = True
        Me.txtBranchName.TabStop = False
        Me.txtBranchName.Name = "txtBranchName"
        '
        'lblRefNo
        '
        Me.lblRefNo.AutoSize = True
        Me.lblRefNo.Location = New System.Drawing.Point(430, 11)
        Me.lblRefNo.Size = New System.Drawing.Size(60, 13)
        Me.lblRefNo.TabIndex = 15
        Me.lblRefNo.Text = "Ref No"
        Me.lblRefNo.Name = "lblRefNo"
        '
        'txtRefNo
        '
        Me.txtRefNo.BackColor = System.Drawing.Color.White
        Me.txtRefNo.Location = New System.Drawing.Point(520, 8)
        Me.txtRefNo.Size = New System.Drawing.Size(200, 20)
        Me.txtRefNo.TabIndex = 16
        Me.txtRefNo.MaxLength = 50
        Me.txtRefNo.Name = "txtRefNo"
        '
        'lblDeliveryBy
        '
        Me.lblDeliveryBy.AutoSize = True
        Me.lblDeliveryBy.Location = New System.Drawing.Point(430, 37)
        Me.lblDeliveryBy.Size = New System.Drawing.Size(60, 13)
        Me.lblDeliveryBy.TabIndex = 17
        Me.lblDeliveryBy.Text = "Delivery By"
        Me.lblDeliveryBy.Name = "lblDeliveryBy"
        '
        'txtDeliveryBy
        '
        Me.txtDeliveryBy.BackColor = System.Drawing.Color.White
        Me.txtDeliveryBy.Location = New System.Drawing.Point(520, 34)
        Me.txtDeliveryBy.Size = New System.Drawing.Size(200, 20)
        Me.txtDeliveryBy.TabIndex = 18
        Me.txtDeliveryBy.MaxLength = 50
        Me.txtDeliveryBy.Name = "txtDeliveryBy"
        '
        'lblVehicleNo
        '
        Me.lblVehicleNo.AutoSize = True
        Me.lblVehicleNo.Location = New System.Drawing.Point(430, 63)
        Me.lblVehicleNo.Size = New System.Drawing.Size(60, 13)
        Me.lblVehicleNo.TabIndex = 19
        Me.lblVehicleNo.Text = "Vehicle No"
        Me.lblVehicleNo.Name = "lblVehicleNo"
        '
        'txtVehicleNo
        '
        Me.txtVehicleNo.BackColor = System.Drawing.Color.White
        Me.txtVehicleNo.Location = New System.Drawing.Point(520, 60)
        Me.txtVehicleNo.Size = New System.Drawing.Size(200, 20)
        Me.txtVehicleNo.TabIndex = 20
        Me.txtVehicleNo.MaxLength = 50
        Me.txtVehicleNo.Name = "txtVehicleNo"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(430, 89)
        Me.Label25.Size = New System.Drawing.Size(60, 13)
        Me.Label25.TabIndex = 21
        Me.Label25.Text = "Sloc"
        Me.Label25.Name = "Label25"
        '
        'cboSloc
        '
        Me.cboSloc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSloc.Location = New System.Drawing.Point(520, 86)
        Me.cboSloc.Size = New System.Drawing.Size(200, 21)
        Me.cboSloc.TabIndex = 22
        Me.cboSloc.Name = "cboSloc"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(5, 8)
        Me.Label12.Size = New System.Drawing.Size(60, 13)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "Sub Total"
        Me.Label12.Name = "Label12"
        '
        'lblCapSubTotal
        '
        Me.lblCapSubTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCapSubTotal.Location = New System.Drawing.Point(180, 5)
        Me.lblCapSubTotal.Size = New System.Drawing.Size(120, 20)
        Me.lblCapSubTotal.TabIndex = 24
        Me.lblCapSubTotal.Text = "0"
        Me.lblCapSubTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCapSubTotal.Name = "lblCapSubTotal"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(5, 34)
        Me.Label13.Size = New System.Drawing.Size(60, 13)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "Disc (%)"
        Me.Label13.Name = "Label13"
        '
        'txtDiscRate
        '
        Me.txtDiscRate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtDiscRate.Location = New System.Drawing.Point(120, 31)
        Me.txtDiscRate.Size = New System.Drawing.Size(55, 20)
        Me.txtDiscRate.TabIndex = 26
        Me.txtDiscRate.ReadOnly = True
        Me.txtDiscRate.TabStop = False
        Me.txtDiscRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDiscRate.Name = "txtDiscRate"
        '
        'lblCapDiscRateAmount
        '
        Me.lblCapDiscRateAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCapDiscRateAmount.Location = New System.Drawing.Point(180, 31)
        Me.lblCapDiscRateAmount.Size = New System.Drawing.Size(120, 20)
        Me.lblCapDiscRateAmount.TabIndex = 27
        Me.lblCapDiscRateAmount.Text = "0"
        Me.lblCapDiscRateAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCapDiscRateAmount.Name = "lblCapDiscRateAmount"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(5, 60)
        Me.Label16.Size = New System.Drawing.Size(60, 13)
        Me.Label16.TabIndex = 28
        Me.Label16.Text = "Disc Amount"
        Me.Label16.Name = "Label16"
        '
        'txtDiscAmount
        '
        Me.txtDiscAmount.BackColor = System.Drawing.Color.White
        Me.txtDiscAmount.Location = New System.Drawing.Point(180, 57)
        Me.txtDiscAmount.Size = New System.Drawing.Size(120, 20)
        Me.txtDiscAmount.TabIndex = 29
        Me.txtDiscAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDiscAmount.Name = "txtDiscAmount"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(5, 86)
        Me.Label15.Size = New System.Drawing.Size(60, 13)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "Tax (%)"
        Me.Label15.Name = "Label15"
        '
        'txtTaxRate
        '
        Me.txtTaxRate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTaxRate.Location = New System.Drawing.Point(120, 83)
        Me.txtTaxRate.Size = New System.Drawing.Size(55, 20)
        Me.txtTaxRate.TabIndex = 31
        Me.txtTaxRate.ReadOnly = True
        Me.txtTaxRate.TabStop = False
        Me.txtTaxRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTaxRate.Name = "txtTaxRate"
        '
        'lblCapPPNAmount
        '
        Me.lblCapPPNAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCapPPNAmount.Location = New System.Drawing.Point(180, 83)
        Me.lblCapPPNAmount.Size = New System.Drawing.Size(120, 20)
        Me.lblCapPPNAmount.TabIndex = 32
        Me.lblCapPPNAmount.Text = "0"
        Me.lblCapPPNAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCapPPNAmount.Name = "lblCapPPNAmount"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 112)
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Total"
        Me.Label2.Name = "Label2"
        '
        'lblCapTotal
        '
        Me.lblCapTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCapTotal.Location = New System.Drawing.Point(180, 109)
        Me.lblCapTotal.Size = New System.Drawing.Size(120, 20)
        Me.lblCapTotal.TabIndex = 34
        Me.lblCapTotal.Text = "0"
        Me.lblCapTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCapTotal.Name = "lblCapTotal"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 410)
        Me.Label11.Size = New System.Drawing.Size(60, 13)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "Remark"
        Me.Label11.Name = "Label11"
        '
        'txtRemark
        '
        Me.txtRemark.BackColor = System.Drawing.Color.White
        Me.txtRemark.Location = New System.Drawing.Point(8, 426)
        Me.txtRemark.MaxLength = 200
        Me.txtRemark.Multiline = True
        Me.txtRemark.Size = New System.Drawing.Size(480, 60)
        Me.txtRemark.TabIndex = 36
        Me.txtRemark.Name = "txtRemark"
        '
        'dg1
        '
        Me.dg1.AllowUserToAddRows = False
        Me.dg1.AllowUserToDeleteRows = False
        Me.dg1.AllowUserToResizeRows = False
        Me.dg1.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyleR.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyleC.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyleE.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyleE.BackColor = System.Drawing.Color.LightYellow
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_ItemID, Me.dg1_ItemName, Me.dg1_QtySisa, Me.dg1_Qty, Me.dg1_UOM, Me.dg1_Price, Me.dg1_DiscRate1, Me.dg1_DiscRate2, Me.dg1_DiscAmount, Me.dg1_SubTotal})
        Me.dg1.EnableHeadersVisualStyles = False
        Me.dg1.Location = New System.Drawing.Point(8, 202)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dg1.Size = New System.Drawing.Size(806, 160)
        Me.dg1.TabIndex = 2
        '
        'dg1_No
        '
        Me.dg1_No.DefaultCellStyle = DataGridViewCellStyleC
        Me.dg1_No.HeaderText = "No"
        Me.dg1_No.Name = "dg1_No"
        Me.dg1_No.ReadOnly = True
        Me.dg1_No.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dg1_No.Width = 40
        '
        'dg1_ItemID
        '
        Me.dg1_ItemID.HeaderText = "Item ID"
        Me.dg1_ItemID.Name = "dg1_ItemID"
        Me.dg1_ItemID.ReadOnly = True
        Me.dg1_ItemID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dg1_ItemID.Width = 90
        '
        'dg1_ItemName
        '
        Me.dg1_ItemName.HeaderText = "Item Name"
        Me.dg1_ItemName.Name = "dg1_ItemName"
        Me.dg1_ItemName.ReadOnly = True
        Me.dg1_ItemName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dg1_ItemName.Width = 180
        '
        'dg1_QtySisa
        '
        Me.dg1_QtySisa.DefaultCellStyle = DataGridViewCellStyleR
        Me.dg1_QtySisa.HeaderText = "Qty Left"
        Me.dg1_QtySisa.Name = "dg1_QtySisa"
        Me.dg1_QtySisa.ReadOnly = True
        Me.dg1_QtySisa.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dg1_QtySisa.Width = 70
        '
        'dg1_Qty
        '
        Me.dg1_Qty.DefaultCellStyle = DataGridViewCellStyleE
        Me.dg1_Qty.HeaderText = "Qty"
        Me.dg1_Qty.Name = "dg1_Qty"
        Me.dg1_Qty.ReadOnly = False
        Me.dg1_Qty.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dg1_Qty.Width = 70
        '
        'dg1_UOM
        '
        Me.dg1_UOM.DefaultCellStyle = DataGridViewCellStyleC
        Me.dg1_UOM.HeaderText = "UOM"
        Me.dg1_UOM.Name = "dg1_UOM"
        Me.dg1_UOM.ReadOnly = True
        Me.dg1_UOM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dg1_UOM.Width = 50
        '
        'dg1_Price
        '
        Me.dg1_Price.DefaultCellStyle = DataGridViewCellStyleR
        Me.dg1_Price.HeaderText = "Price"
        Me.dg1_Price.Name = "dg1_Price"
        Me.dg1_Price.ReadOnly = True
        Me.dg1_Price.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dg1_Price.Width = 90
        '
        'dg1_DiscRate1
        '
        Me.dg1_DiscRate1.DefaultCellStyle = DataGridViewCellStyleR
        Me.dg1_DiscRate1.HeaderText = "Disc 1 (%)"
        Me.dg1_DiscRate1.Name = "dg1_DiscRate1"
        Me.dg1_DiscRate1.ReadOnly = True
        Me.dg1_DiscRate1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dg1_DiscRate1.Width = 60
        '
        'dg1_DiscRate2
        '
        Me.dg1_DiscRate2.DefaultCellStyle = DataGridViewCellStyleR
        Me.dg1_DiscRate2.HeaderText = "Disc 2 (%)"
        Me.dg1_DiscRate2.Name = "dg1_DiscRate2"
        Me.dg1_DiscRate2.ReadOnly = True
        Me.dg1_DiscRate2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dg1_DiscRate2.Width = 60
        '
        'dg1_DiscAmount
        '
        Me.dg1_DiscAmount.DefaultCellStyle = DataGridViewCellStyleR
        Me.dg1_DiscAmount.HeaderText = "Disc Amount"
        Me.dg1_DiscAmount.Name = "dg1_DiscAmount"
        Me.dg1_DiscAmount.ReadOnly = True
        Me.dg1_DiscAmount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dg1_DiscAmount.Width = 90
        '
        'dg1_SubTotal
        '
        Me.dg1_SubTotal.DefaultCellStyle = DataGridViewCellStyleR
        Me.dg1_SubTotal.HeaderText = "Sub Total"
        Me.dg1_SubTotal.Name = "dg1_SubTotal"
        Me.dg1_SubTotal.ReadOnly = True
        Me.dg1_SubTotal.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dg1_SubTotal.Width = 100
        '
        'lblMode
        '
        Me.lblMode.AutoSize = True
        Me.lblMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMode.Location = New System.Drawing.Point(5, 5)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(64, 16)
        Me.lblMode.TabIndex = 0
        Me.lblMode.Text = "lblMode"
        '
        'chkPosted
        '
        Me.chkPosted.AutoSize = True
        Me.chkPosted.Location = New System.Drawing.Point(740, 6)
        Me.chkPosted.Name = "chkPosted"
        Me.chkPosted.Size = New System.Drawing.Size(59, 17)
        Me.chkPosted.TabIndex = 9
        Me.chkPosted.Text = "Posted"
        Me.chkPosted.UseVisualStyleBackColor = True
        '
        'btnDel
        '
        Me.btnDel.Image = My.Resources.Resources.minus_26
        Me.btnDel.Location = New System.Drawing.Point(8, 366)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(89, 36)
        Me.btnDel.TabIndex = 3
        Me.btnDel.Text = "&Delete"
        Me.btnDel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Image = My.Resources.Resources.save_26
        Me.btnSave.Location = New System.Drawing.Point(630, 548)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(89, 38)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "&Save"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Image = My.Resources.Resources.undo_26
        Me.btnCancel.Location = New System.Drawing.Point(725, 548)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(89, 38)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblEntry
        '
        Me.lblEntry.AutoSize = True
        Me.lblEntry.Location = New System.Drawing.Point(8, 548)
        Me.lblEntry.Name = "lblEntry"
        Me.lblEntry.Size = New System.Drawing.Size(40, 13)
        Me.lblEntry.TabIndex = 20
        Me.lblEntry.Text = "lblEntry"
        '
        'lblUpdate
        '
        Me.lblUpdate.AutoSize = True
        Me.lblUpdate.Location = New System.Drawing.Point(8, 566)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(40, 13)
        Me.lblUpdate.TabIndex = 20
        Me.lblUpdate.Text = "lblUpdate"
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(300, 370)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(100, 20)
        Me.txtID.TabIndex = 21
        Me.txtID.TabStop = False
        Me.txtID.Visible = False
        '
        'frmTrn_DelOrderDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(822, 592)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtRemark)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.btnDel)
        Me.Controls.Add(Me.chkPosted)
        Me.Controls.Add(Me.lblEntry)
        Me.Controls.Add(Me.lblUpdate)
        Me.Controls.Add(Me.pnlAmount)
        Me.Controls.Add(Me.pnlData)
        Me.Controls.Add(Me.dg1)
        Me.Controls.Add(Me.lblMode)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTrn_DelOrderDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Delivery Order"
        Me.pnlData.ResumeLayout(False)
        Me.pnlData.PerformLayout()
        Me.pnlAmount.ResumeLayout(False)
        Me.pnlAmount.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlData As System.Windows.Forms.Panel
    Friend WithEvents pnlAmount As System.Windows.Forms.Panel
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents lblEntry As System.Windows.Forms.Label
    Friend WithEvents lblUpdate As System.Windows.Forms.Label
    Friend WithEvents chkPosted As System.Windows.Forms.CheckBox
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents lblIDCap As System.Windows.Forms.Label
    Friend WithEvents txtDONo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpDODate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblSONo As System.Windows.Forms.Label
    Friend WithEvents txtSONo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSODate As System.Windows.Forms.TextBox
    Friend WithEvents lblCust As System.Windows.Forms.Label
    Friend WithEvents txtCustID As System.Windows.Forms.TextBox
    Friend WithEvents txtCustName As System.Windows.Forms.TextBox
    Friend WithEvents lblBranch As System.Windows.Forms.Label
    Friend WithEvents txtBranchID As System.Windows.Forms.TextBox
    Friend WithEvents txtBranchName As System.Windows.Forms.TextBox
    Friend WithEvents lblRefNo As System.Windows.Forms.Label
    Friend WithEvents txtRefNo As System.Windows.Forms.TextBox
    Friend WithEvents lblDeliveryBy As System.Windows.Forms.Label
    Friend WithEvents txtDeliveryBy As System.Windows.Forms.TextBox
    Friend WithEvents lblVehicleNo As System.Windows.Forms.Label
    Friend WithEvents txtVehicleNo As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cboSloc As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblCapSubTotal As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtDiscRate As System.Windows.Forms.TextBox
    Friend WithEvents lblCapDiscRateAmount As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtDiscAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtTaxRate As System.Windows.Forms.TextBox
    Friend WithEvents lblCapPPNAmount As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblCapTotal As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Friend WithEvents dg1_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_QtySisa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_UOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Price As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_DiscRate1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_DiscRate2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_DiscAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_SubTotal As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

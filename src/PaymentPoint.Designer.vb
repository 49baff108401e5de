<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PaymentPoint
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabProduct = New System.Windows.Forms.TabPage()
        Me.dgDetail = New System.Windows.Forms.DataGridView()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txtRef = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tabPayment = New System.Windows.Forms.TabPage()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtCashAmt = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Method = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_RefNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_EDCId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_EDCName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Cardno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_CardType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_VerifyNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_ExtraCRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_ECAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dg3 = New System.Windows.Forms.DataGridView()
        Me.dg3_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_Desc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_Price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabC = New System.Windows.Forms.TabControl()
        Me.TabPTrans = New System.Windows.Forms.TabPage()
        Me.TabPSuggest = New System.Windows.Forms.TabPage()
        Me.dg2 = New System.Windows.Forms.DataGridView()
        Me.dg2_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblSubTotalAmt = New System.Windows.Forms.Label()
        Me.lblRptCaption = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Value = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabControl1.SuspendLayout()
        Me.tabProduct.SuspendLayout()
        CType(Me.dgDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPayment.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabC.SuspendLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabProduct)
        Me.TabControl1.Controls.Add(Me.tabPayment)
        Me.TabControl1.Location = New System.Drawing.Point(1, 55)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(845, 424)
        Me.TabControl1.TabIndex = 0
        '
        'tabProduct
        '
        Me.tabProduct.Controls.Add(Me.dgDetail)
        Me.tabProduct.Controls.Add(Me.Button2)
        Me.tabProduct.Controls.Add(Me.txtRef)
        Me.tabProduct.Controls.Add(Me.Label2)
        Me.tabProduct.Controls.Add(Me.ComboBox1)
        Me.tabProduct.Controls.Add(Me.Label1)
        Me.tabProduct.Location = New System.Drawing.Point(4, 22)
        Me.tabProduct.Name = "tabProduct"
        Me.tabProduct.Padding = New System.Windows.Forms.Padding(3)
        Me.tabProduct.Size = New System.Drawing.Size(837, 398)
        Me.tabProduct.TabIndex = 0
        Me.tabProduct.Text = "Product"
        Me.tabProduct.UseVisualStyleBackColor = True
        '
        'dgDetail
        '
        Me.dgDetail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgDetail.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgDetail.ColumnHeadersVisible = False
        Me.dgDetail.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Item, Me.Value})
        Me.dgDetail.Location = New System.Drawing.Point(7, 64)
        Me.dgDetail.MultiSelect = False
        Me.dgDetail.Name = "dgDetail"
        Me.dgDetail.ReadOnly = True
        Me.dgDetail.RowHeadersVisible = False
        Me.dgDetail.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgDetail.ShowCellErrors = False
        Me.dgDetail.ShowCellToolTips = False
        Me.dgDetail.ShowEditingIcon = False
        Me.dgDetail.ShowRowErrors = False
        Me.dgDetail.Size = New System.Drawing.Size(824, 328)
        Me.dgDetail.TabIndex = 5
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(747, 33)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Search"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtRef
        '
        Me.txtRef.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRef.Location = New System.Drawing.Point(101, 32)
        Me.txtRef.Name = "txtRef"
        Me.txtRef.Size = New System.Drawing.Size(634, 26)
        Me.txtRef.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Refrance Number"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(104, 5)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(372, 21)
        Me.ComboBox1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nama Product"
        '
        'tabPayment
        '
        Me.tabPayment.Controls.Add(Me.Label7)
        Me.tabPayment.Controls.Add(Me.txtCashAmt)
        Me.tabPayment.Controls.Add(Me.Label5)
        Me.tabPayment.Controls.Add(Me.dg1)
        Me.tabPayment.Controls.Add(Me.Label3)
        Me.tabPayment.Controls.Add(Me.dg3)
        Me.tabPayment.Controls.Add(Me.TabC)
        Me.tabPayment.Controls.Add(Me.dg2)
        Me.tabPayment.Controls.Add(Me.Label6)
        Me.tabPayment.Location = New System.Drawing.Point(4, 22)
        Me.tabPayment.Name = "tabPayment"
        Me.tabPayment.Size = New System.Drawing.Size(837, 398)
        Me.tabPayment.TabIndex = 2
        Me.tabPayment.Text = "Payment"
        Me.tabPayment.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(471, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(54, 18)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Promo"
        '
        'txtCashAmt
        '
        Me.txtCashAmt.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCashAmt.Location = New System.Drawing.Point(162, 321)
        Me.txtCashAmt.Name = "txtCashAmt"
        Me.txtCashAmt.Size = New System.Drawing.Size(156, 38)
        Me.txtCashAmt.TabIndex = 22
        Me.txtCashAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 329)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(152, 25)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Cash Payment"
        '
        'dg1
        '
        Me.dg1.AllowUserToAddRows = False
        Me.dg1.AllowUserToDeleteRows = False
        Me.dg1.AllowUserToResizeRows = False
        Me.dg1.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_Method, Me.dg1_Total, Me.dg1_RefNo, Me.dg1_EDCId, Me.dg1_EDCName, Me.dg1_Cardno, Me.dg1_CardType, Me.dg1_VerifyNo, Me.dg1_Amount, Me.dg1_ExtraCRate, Me.dg1_ECAmt})
        Me.dg1.EnableHeadersVisualStyles = False
        Me.dg1.Location = New System.Drawing.Point(0, 216)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        Me.dg1.RowHeadersVisible = False
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dg1.RowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dg1.RowTemplate.Height = 30
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(830, 105)
        Me.dg1.TabIndex = 20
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
        'dg1_Method
        '
        Me.dg1_Method.HeaderText = "Method Payment"
        Me.dg1_Method.Name = "dg1_Method"
        Me.dg1_Method.ReadOnly = True
        Me.dg1_Method.Width = 170
        '
        'dg1_Total
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_Total.DefaultCellStyle = DataGridViewCellStyle3
        Me.dg1_Total.HeaderText = "Total"
        Me.dg1_Total.Name = "dg1_Total"
        Me.dg1_Total.ReadOnly = True
        '
        'dg1_RefNo
        '
        Me.dg1_RefNo.HeaderText = "Ref No"
        Me.dg1_RefNo.Name = "dg1_RefNo"
        Me.dg1_RefNo.ReadOnly = True
        Me.dg1_RefNo.Width = 150
        '
        'dg1_EDCId
        '
        Me.dg1_EDCId.HeaderText = "EDC ID"
        Me.dg1_EDCId.Name = "dg1_EDCId"
        Me.dg1_EDCId.ReadOnly = True
        Me.dg1_EDCId.Visible = False
        '
        'dg1_EDCName
        '
        Me.dg1_EDCName.HeaderText = "EDC"
        Me.dg1_EDCName.Name = "dg1_EDCName"
        Me.dg1_EDCName.ReadOnly = True
        '
        'dg1_Cardno
        '
        Me.dg1_Cardno.HeaderText = "Card No"
        Me.dg1_Cardno.Name = "dg1_Cardno"
        Me.dg1_Cardno.ReadOnly = True
        Me.dg1_Cardno.Width = 200
        '
        'dg1_CardType
        '
        Me.dg1_CardType.HeaderText = "CardType"
        Me.dg1_CardType.Name = "dg1_CardType"
        Me.dg1_CardType.ReadOnly = True
        Me.dg1_CardType.Width = 150
        '
        'dg1_VerifyNo
        '
        Me.dg1_VerifyNo.HeaderText = "Verify No"
        Me.dg1_VerifyNo.Name = "dg1_VerifyNo"
        Me.dg1_VerifyNo.ReadOnly = True
        '
        'dg1_Amount
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_Amount.DefaultCellStyle = DataGridViewCellStyle4
        Me.dg1_Amount.HeaderText = "Amount"
        Me.dg1_Amount.Name = "dg1_Amount"
        Me.dg1_Amount.ReadOnly = True
        '
        'dg1_ExtraCRate
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_ExtraCRate.DefaultCellStyle = DataGridViewCellStyle5
        Me.dg1_ExtraCRate.HeaderText = "E.Charge Rate"
        Me.dg1_ExtraCRate.Name = "dg1_ExtraCRate"
        Me.dg1_ExtraCRate.ReadOnly = True
        '
        'dg1_ECAmt
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_ECAmt.DefaultCellStyle = DataGridViewCellStyle6
        Me.dg1_ECAmt.HeaderText = "E.Charge Amt"
        Me.dg1_ECAmt.Name = "dg1_ECAmt"
        Me.dg1_ECAmt.ReadOnly = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 184)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(106, 29)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Payment"
        '
        'dg3
        '
        Me.dg3.AllowUserToAddRows = False
        Me.dg3.AllowUserToDeleteRows = False
        Me.dg3.AllowUserToResizeRows = False
        Me.dg3.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dg3.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dg3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg3_No, Me.dg3_Desc, Me.dg3_Qty, Me.dg3_UOM, Me.dg3_Price, Me.dg3_Amount})
        Me.dg3.EnableHeadersVisualStyles = False
        Me.dg3.Location = New System.Drawing.Point(472, 26)
        Me.dg3.MultiSelect = False
        Me.dg3.Name = "dg3"
        Me.dg3.ReadOnly = True
        Me.dg3.RowHeadersVisible = False
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dg3.RowsDefaultCellStyle = DataGridViewCellStyle15
        Me.dg3.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg3.RowTemplate.Height = 25
        Me.dg3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg3.Size = New System.Drawing.Size(360, 173)
        Me.dg3.TabIndex = 18
        '
        'dg3_No
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg3_No.DefaultCellStyle = DataGridViewCellStyle9
        Me.dg3_No.HeaderText = "No"
        Me.dg3_No.Name = "dg3_No"
        Me.dg3_No.ReadOnly = True
        Me.dg3_No.Width = 40
        '
        'dg3_Desc
        '
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg3_Desc.DefaultCellStyle = DataGridViewCellStyle10
        Me.dg3_Desc.HeaderText = "Description"
        Me.dg3_Desc.Name = "dg3_Desc"
        Me.dg3_Desc.ReadOnly = True
        Me.dg3_Desc.Width = 150
        '
        'dg3_Qty
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.dg3_Qty.DefaultCellStyle = DataGridViewCellStyle11
        Me.dg3_Qty.HeaderText = "Qty"
        Me.dg3_Qty.Name = "dg3_Qty"
        Me.dg3_Qty.ReadOnly = True
        Me.dg3_Qty.Width = 40
        '
        'dg3_UOM
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.dg3_UOM.DefaultCellStyle = DataGridViewCellStyle12
        Me.dg3_UOM.HeaderText = "UOM"
        Me.dg3_UOM.Name = "dg3_UOM"
        Me.dg3_UOM.ReadOnly = True
        Me.dg3_UOM.Width = 50
        '
        'dg3_Price
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.dg3_Price.DefaultCellStyle = DataGridViewCellStyle13
        Me.dg3_Price.HeaderText = "Price"
        Me.dg3_Price.Name = "dg3_Price"
        Me.dg3_Price.ReadOnly = True
        Me.dg3_Price.Width = 80
        '
        'dg3_Amount
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.dg3_Amount.DefaultCellStyle = DataGridViewCellStyle14
        Me.dg3_Amount.HeaderText = "Amount"
        Me.dg3_Amount.Name = "dg3_Amount"
        Me.dg3_Amount.ReadOnly = True
        Me.dg3_Amount.Visible = False
        Me.dg3_Amount.Width = 80
        '
        'TabC
        '
        Me.TabC.Controls.Add(Me.TabPTrans)
        Me.TabC.Controls.Add(Me.TabPSuggest)
        Me.TabC.Location = New System.Drawing.Point(713, 5)
        Me.TabC.Name = "TabC"
        Me.TabC.SelectedIndex = 0
        Me.TabC.Size = New System.Drawing.Size(111, 84)
        Me.TabC.TabIndex = 17
        Me.TabC.Visible = False
        '
        'TabPTrans
        '
        Me.TabPTrans.Location = New System.Drawing.Point(4, 22)
        Me.TabPTrans.Name = "TabPTrans"
        Me.TabPTrans.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPTrans.Size = New System.Drawing.Size(103, 58)
        Me.TabPTrans.TabIndex = 0
        Me.TabPTrans.Text = "Transaction"
        Me.TabPTrans.UseVisualStyleBackColor = True
        '
        'TabPSuggest
        '
        Me.TabPSuggest.Location = New System.Drawing.Point(4, 22)
        Me.TabPSuggest.Name = "TabPSuggest"
        Me.TabPSuggest.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPSuggest.Size = New System.Drawing.Size(103, 58)
        Me.TabPSuggest.TabIndex = 1
        Me.TabPSuggest.Text = "Suggest Promo"
        Me.TabPSuggest.UseVisualStyleBackColor = True
        '
        'dg2
        '
        Me.dg2.AllowUserToAddRows = False
        Me.dg2.AllowUserToDeleteRows = False
        Me.dg2.AllowUserToResizeRows = False
        Me.dg2.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dg2.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.dg2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg2_No, Me.dg2_Description, Me.dg2_Qty, Me.dg2_UOM, Me.dg2_Price, Me.dg2_Amount})
        Me.dg2.EnableHeadersVisualStyles = False
        Me.dg2.Location = New System.Drawing.Point(3, 26)
        Me.dg2.MultiSelect = False
        Me.dg2.Name = "dg2"
        Me.dg2.ReadOnly = True
        Me.dg2.RowHeadersVisible = False
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dg2.RowsDefaultCellStyle = DataGridViewCellStyle23
        Me.dg2.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2.RowTemplate.Height = 25
        Me.dg2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg2.Size = New System.Drawing.Size(460, 155)
        Me.dg2.TabIndex = 16
        '
        'dg2_No
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg2_No.DefaultCellStyle = DataGridViewCellStyle17
        Me.dg2_No.HeaderText = "No"
        Me.dg2_No.Name = "dg2_No"
        Me.dg2_No.ReadOnly = True
        Me.dg2_No.Width = 40
        '
        'dg2_Description
        '
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2_Description.DefaultCellStyle = DataGridViewCellStyle18
        Me.dg2_Description.HeaderText = "Description"
        Me.dg2_Description.Name = "dg2_Description"
        Me.dg2_Description.ReadOnly = True
        Me.dg2_Description.Width = 150
        '
        'dg2_Qty
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.dg2_Qty.DefaultCellStyle = DataGridViewCellStyle19
        Me.dg2_Qty.HeaderText = "Qty"
        Me.dg2_Qty.Name = "dg2_Qty"
        Me.dg2_Qty.ReadOnly = True
        Me.dg2_Qty.Width = 50
        '
        'dg2_UOM
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.dg2_UOM.DefaultCellStyle = DataGridViewCellStyle20
        Me.dg2_UOM.HeaderText = "UOM"
        Me.dg2_UOM.Name = "dg2_UOM"
        Me.dg2_UOM.ReadOnly = True
        Me.dg2_UOM.Width = 50
        '
        'dg2_Price
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.dg2_Price.DefaultCellStyle = DataGridViewCellStyle21
        Me.dg2_Price.HeaderText = "Price"
        Me.dg2_Price.Name = "dg2_Price"
        Me.dg2_Price.ReadOnly = True
        Me.dg2_Price.Width = 80
        '
        'dg2_Amount
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.dg2_Amount.DefaultCellStyle = DataGridViewCellStyle22
        Me.dg2_Amount.HeaderText = "Amount"
        Me.dg2_Amount.Name = "dg2_Amount"
        Me.dg2_Amount.ReadOnly = True
        Me.dg2_Amount.Width = 80
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(2, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 18)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Transaction"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 485)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 25)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Sub Total"
        '
        'lblSubTotalAmt
        '
        Me.lblSubTotalAmt.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubTotalAmt.Location = New System.Drawing.Point(265, 485)
        Me.lblSubTotalAmt.Name = "lblSubTotalAmt"
        Me.lblSubTotalAmt.Size = New System.Drawing.Size(145, 25)
        Me.lblSubTotalAmt.TabIndex = 22
        Me.lblSubTotalAmt.Text = "999,999,999"
        Me.lblSubTotalAmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRptCaption
        '
        Me.lblRptCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRptCaption.Location = New System.Drawing.Point(326, 13)
        Me.lblRptCaption.Name = "lblRptCaption"
        Me.lblRptCaption.Size = New System.Drawing.Size(511, 29)
        Me.lblRptCaption.TabIndex = 13
        Me.lblRptCaption.Text = "Label"
        Me.lblRptCaption.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.obsabexretail_288x84
        Me.PictureBox1.Location = New System.Drawing.Point(1, -1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(162, 50)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 14
        Me.PictureBox1.TabStop = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(761, 480)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 37)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Print"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Item
        '
        Me.Item.HeaderText = ""
        Me.Item.Name = "Item"
        Me.Item.ReadOnly = True
        Me.Item.Width = 250
        '
        'Value
        '
        Me.Value.HeaderText = ""
        Me.Value.Name = "Value"
        Me.Value.ReadOnly = True
        Me.Value.Width = 350
        '
        'PaymentPoint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(847, 604)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblSubTotalAmt)
        Me.Controls.Add(Me.lblRptCaption)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "PaymentPoint"
        Me.Text = "PaymentPoint"
        Me.TabControl1.ResumeLayout(False)
        Me.tabProduct.ResumeLayout(False)
        Me.tabProduct.PerformLayout()
        CType(Me.dgDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPayment.ResumeLayout(False)
        Me.tabPayment.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabC.ResumeLayout(False)
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabProduct As System.Windows.Forms.TabPage
    Friend WithEvents lblRptCaption As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents tabPayment As System.Windows.Forms.TabPage
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtRef As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents dgDetail As System.Windows.Forms.DataGridView
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dg2 As System.Windows.Forms.DataGridView
    Friend WithEvents dg3 As System.Windows.Forms.DataGridView
    Friend WithEvents TabC As System.Windows.Forms.TabControl
    Friend WithEvents TabPTrans As System.Windows.Forms.TabPage
    Friend WithEvents TabPSuggest As System.Windows.Forms.TabPage
    Friend WithEvents dg3_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_Desc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_UOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_Price As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Description As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_UOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Price As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents dg1_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Method As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Total As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_RefNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_EDCId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_EDCName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Cardno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_CardType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_VerifyNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ExtraCRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ECAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblSubTotalAmt As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCashAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Value As System.Windows.Forms.DataGridViewTextBoxColumn

End Class

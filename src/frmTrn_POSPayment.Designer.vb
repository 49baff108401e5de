Partial Class frmTrn_POSPayment
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTrn_POSPayment))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblCapChange = New System.Windows.Forms.Label()
        Me.lblChange = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblExtraChargeAmt = New System.Windows.Forms.Label()
        Me.lblPB1Rate = New System.Windows.Forms.Label()
        Me.lblServiceChargeRate = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblTotalPaymentAmt = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblTotalAmt = New System.Windows.Forms.Label()
        Me.lblPB1 = New System.Windows.Forms.Label()
        Me.lblServiceCharge = New System.Windows.Forms.Label()
        Me.lblPB1Amt = New System.Windows.Forms.Label()
        Me.lblServiceChargeAmt = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblSubTotalAmt = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.txtRemark = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCashAmt = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnOtherPayment = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnAddCash = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.pdReceipt = New System.Drawing.Printing.PrintDocument()
        Me.dg2 = New System.Windows.Forms.DataGridView()
        Me.dg2_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabC = New System.Windows.Forms.TabControl()
        Me.TabPTrans = New System.Windows.Forms.TabPage()
        Me.TabPSuggest = New System.Windows.Forms.TabPage()
        Me.dg3 = New System.Windows.Forms.DataGridView()
        Me.dg3_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_Desc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_Price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabC.SuspendLayout()
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.dg1.Location = New System.Drawing.Point(3, 275)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        Me.dg1.RowHeadersVisible = False
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dg1.RowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dg1.RowTemplate.Height = 30
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(947, 149)
        Me.dg1.TabIndex = 1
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
        'dg1_Method
        '
        Me.dg1_Method.HeaderText = "Method Payment"
        Me.dg1_Method.Name = "dg1_Method"
        Me.dg1_Method.ReadOnly = True
        Me.dg1_Method.Width = 170
        '
        'dg1_Total
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_Total.DefaultCellStyle = DataGridViewCellStyle11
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
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_Amount.DefaultCellStyle = DataGridViewCellStyle12
        Me.dg1_Amount.HeaderText = "Amount"
        Me.dg1_Amount.Name = "dg1_Amount"
        Me.dg1_Amount.ReadOnly = True
        '
        'dg1_ExtraCRate
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_ExtraCRate.DefaultCellStyle = DataGridViewCellStyle13
        Me.dg1_ExtraCRate.HeaderText = "E.Charge Rate"
        Me.dg1_ExtraCRate.Name = "dg1_ExtraCRate"
        Me.dg1_ExtraCRate.ReadOnly = True
        '
        'dg1_ECAmt
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_ECAmt.DefaultCellStyle = DataGridViewCellStyle14
        Me.dg1_ECAmt.HeaderText = "E.Charge Amt"
        Me.dg1_ECAmt.Name = "dg1_ECAmt"
        Me.dg1_ECAmt.ReadOnly = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(-2, 244)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 29)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Payment"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblCapChange)
        Me.Panel1.Controls.Add(Me.lblChange)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.lblExtraChargeAmt)
        Me.Panel1.Controls.Add(Me.lblPB1Rate)
        Me.Panel1.Controls.Add(Me.lblServiceChargeRate)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.lblTotalPaymentAmt)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.lblTotalAmt)
        Me.Panel1.Controls.Add(Me.lblPB1)
        Me.Panel1.Controls.Add(Me.lblServiceCharge)
        Me.Panel1.Controls.Add(Me.lblPB1Amt)
        Me.Panel1.Controls.Add(Me.lblServiceChargeAmt)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.lblSubTotalAmt)
        Me.Panel1.Controls.Add(Me.ShapeContainer1)
        Me.Panel1.Location = New System.Drawing.Point(564, 430)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(386, 220)
        Me.Panel1.TabIndex = 11
        '
        'lblCapChange
        '
        Me.lblCapChange.AutoSize = True
        Me.lblCapChange.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCapChange.Location = New System.Drawing.Point(4, 186)
        Me.lblCapChange.Name = "lblCapChange"
        Me.lblCapChange.Size = New System.Drawing.Size(87, 25)
        Me.lblCapChange.TabIndex = 15
        Me.lblCapChange.Text = "Change"
        '
        'lblChange
        '
        Me.lblChange.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChange.Location = New System.Drawing.Point(239, 186)
        Me.lblChange.Name = "lblChange"
        Me.lblChange.Size = New System.Drawing.Size(145, 25)
        Me.lblChange.TabIndex = 16
        Me.lblChange.Text = "999,999,999"
        Me.lblChange.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(138, 25)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Extra Charge"
        '
        'lblExtraChargeAmt
        '
        Me.lblExtraChargeAmt.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExtraChargeAmt.Location = New System.Drawing.Point(238, 96)
        Me.lblExtraChargeAmt.Name = "lblExtraChargeAmt"
        Me.lblExtraChargeAmt.Size = New System.Drawing.Size(145, 25)
        Me.lblExtraChargeAmt.TabIndex = 14
        Me.lblExtraChargeAmt.Text = "999,999,999"
        Me.lblExtraChargeAmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPB1Rate
        '
        Me.lblPB1Rate.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPB1Rate.Location = New System.Drawing.Point(178, 66)
        Me.lblPB1Rate.Name = "lblPB1Rate"
        Me.lblPB1Rate.Size = New System.Drawing.Size(61, 25)
        Me.lblPB1Rate.TabIndex = 7
        Me.lblPB1Rate.Text = "10 %"
        Me.lblPB1Rate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblServiceChargeRate
        '
        Me.lblServiceChargeRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServiceChargeRate.Location = New System.Drawing.Point(178, 36)
        Me.lblServiceChargeRate.Name = "lblServiceChargeRate"
        Me.lblServiceChargeRate.Size = New System.Drawing.Size(61, 25)
        Me.lblServiceChargeRate.TabIndex = 6
        Me.lblServiceChargeRate.Text = "10 %"
        Me.lblServiceChargeRate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(3, 161)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(150, 25)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Total Payment"
        '
        'lblTotalPaymentAmt
        '
        Me.lblTotalPaymentAmt.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalPaymentAmt.Location = New System.Drawing.Point(238, 161)
        Me.lblTotalPaymentAmt.Name = "lblTotalPaymentAmt"
        Me.lblTotalPaymentAmt.Size = New System.Drawing.Size(145, 25)
        Me.lblTotalPaymentAmt.TabIndex = 12
        Me.lblTotalPaymentAmt.Text = "999,999,999"
        Me.lblTotalPaymentAmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 126)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(136, 25)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Total Charge"
        '
        'lblTotalAmt
        '
        Me.lblTotalAmt.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalAmt.Location = New System.Drawing.Point(238, 126)
        Me.lblTotalAmt.Name = "lblTotalAmt"
        Me.lblTotalAmt.Size = New System.Drawing.Size(145, 25)
        Me.lblTotalAmt.TabIndex = 11
        Me.lblTotalAmt.Text = "999,999,999"
        Me.lblTotalAmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPB1
        '
        Me.lblPB1.AutoSize = True
        Me.lblPB1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPB1.Location = New System.Drawing.Point(3, 66)
        Me.lblPB1.Name = "lblPB1"
        Me.lblPB1.Size = New System.Drawing.Size(58, 25)
        Me.lblPB1.TabIndex = 3
        Me.lblPB1.Text = "PB 1"
        '
        'lblServiceCharge
        '
        Me.lblServiceCharge.AutoSize = True
        Me.lblServiceCharge.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServiceCharge.Location = New System.Drawing.Point(3, 36)
        Me.lblServiceCharge.Name = "lblServiceCharge"
        Me.lblServiceCharge.Size = New System.Drawing.Size(160, 25)
        Me.lblServiceCharge.TabIndex = 2
        Me.lblServiceCharge.Text = "Service Charge"
        '
        'lblPB1Amt
        '
        Me.lblPB1Amt.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPB1Amt.Location = New System.Drawing.Point(238, 66)
        Me.lblPB1Amt.Name = "lblPB1Amt"
        Me.lblPB1Amt.Size = New System.Drawing.Size(145, 25)
        Me.lblPB1Amt.TabIndex = 10
        Me.lblPB1Amt.Text = "999,999,999"
        Me.lblPB1Amt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblServiceChargeAmt
        '
        Me.lblServiceChargeAmt.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServiceChargeAmt.Location = New System.Drawing.Point(238, 36)
        Me.lblServiceChargeAmt.Name = "lblServiceChargeAmt"
        Me.lblServiceChargeAmt.Size = New System.Drawing.Size(145, 25)
        Me.lblServiceChargeAmt.TabIndex = 9
        Me.lblServiceChargeAmt.Text = "999,999,999"
        Me.lblServiceChargeAmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 25)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Sub Total"
        '
        'lblSubTotalAmt
        '
        Me.lblSubTotalAmt.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubTotalAmt.Location = New System.Drawing.Point(238, 6)
        Me.lblSubTotalAmt.Name = "lblSubTotalAmt"
        Me.lblSubTotalAmt.Size = New System.Drawing.Size(145, 25)
        Me.lblSubTotalAmt.TabIndex = 8
        Me.lblSubTotalAmt.Text = "999,999,999"
        Me.lblSubTotalAmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(384, 218)
        Me.ShapeContainer1.TabIndex = 0
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.BorderWidth = 2
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 3
        Me.LineShape1.X2 = 380
        Me.LineShape1.Y1 = 156
        Me.LineShape1.Y2 = 156
        '
        'txtRemark
        '
        Me.txtRemark.BackColor = System.Drawing.Color.White
        Me.txtRemark.Enabled = False
        Me.txtRemark.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemark.Location = New System.Drawing.Point(3, 595)
        Me.txtRemark.Multiline = True
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(515, 83)
        Me.txtRemark.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(-2, 567)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 25)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Remark"
        '
        'txtCashAmt
        '
        Me.txtCashAmt.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCashAmt.Location = New System.Drawing.Point(5, 462)
        Me.txtCashAmt.Name = "txtCashAmt"
        Me.txtCashAmt.Size = New System.Drawing.Size(208, 38)
        Me.txtCashAmt.TabIndex = 3
        Me.txtCashAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(0, 434)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(152, 25)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Cash Payment"
        '
        'btnOtherPayment
        '
        Me.btnOtherPayment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOtherPayment.Image = CType(resources.GetObject("btnOtherPayment.Image"), System.Drawing.Image)
        Me.btnOtherPayment.Location = New System.Drawing.Point(320, 457)
        Me.btnOtherPayment.Name = "btnOtherPayment"
        Me.btnOtherPayment.Size = New System.Drawing.Size(102, 51)
        Me.btnOtherPayment.TabIndex = 5
        Me.btnOtherPayment.Text = "F3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Other Pay"
        Me.btnOtherPayment.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnOtherPayment.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.Location = New System.Drawing.Point(428, 457)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(90, 51)
        Me.btnDelete.TabIndex = 6
        Me.btnDelete.Text = "F4" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Delete"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnAddCash
        '
        Me.btnAddCash.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddCash.Image = CType(resources.GetObject("btnAddCash.Image"), System.Drawing.Image)
        Me.btnAddCash.Location = New System.Drawing.Point(224, 457)
        Me.btnAddCash.Name = "btnAddCash"
        Me.btnAddCash.Size = New System.Drawing.Size(90, 51)
        Me.btnAddCash.TabIndex = 4
        Me.btnAddCash.Text = "F2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Add"
        Me.btnAddCash.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddCash.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.Location = New System.Drawing.Point(823, 660)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(127, 68)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "Esc" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "&Cancel"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.Location = New System.Drawing.Point(690, 660)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(127, 68)
        Me.btnSave.TabIndex = 9
        Me.btnSave.Text = " F1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " &Print"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'pdReceipt
        '
        '
        'dg2
        '
        Me.dg2.AllowUserToAddRows = False
        Me.dg2.AllowUserToDeleteRows = False
        Me.dg2.AllowUserToResizeRows = False
        Me.dg2.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dg2.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dg2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg2_No, Me.dg2_Description, Me.dg2_Qty, Me.dg2_UOM, Me.dg2_Price, Me.dg2_Amount})
        Me.dg2.EnableHeadersVisualStyles = False
        Me.dg2.Location = New System.Drawing.Point(3, 27)
        Me.dg2.MultiSelect = False
        Me.dg2.Name = "dg2"
        Me.dg2.ReadOnly = True
        Me.dg2.RowHeadersVisible = False
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dg2.RowsDefaultCellStyle = DataGridViewCellStyle16
        Me.dg2.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2.RowTemplate.Height = 25
        Me.dg2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg2.Size = New System.Drawing.Size(518, 214)
        Me.dg2.TabIndex = 12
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
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2_Description.DefaultCellStyle = DataGridViewCellStyle3
        Me.dg2_Description.HeaderText = "Description"
        Me.dg2_Description.Name = "dg2_Description"
        Me.dg2_Description.ReadOnly = True
        Me.dg2_Description.Width = 200
        '
        'dg2_Qty
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.dg2_Qty.DefaultCellStyle = DataGridViewCellStyle4
        Me.dg2_Qty.HeaderText = "Qty"
        Me.dg2_Qty.Name = "dg2_Qty"
        Me.dg2_Qty.ReadOnly = True
        Me.dg2_Qty.Width = 45
        '
        'dg2_UOM
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.dg2_UOM.DefaultCellStyle = DataGridViewCellStyle5
        Me.dg2_UOM.HeaderText = "UOM"
        Me.dg2_UOM.Name = "dg2_UOM"
        Me.dg2_UOM.ReadOnly = True
        Me.dg2_UOM.Width = 50
        '
        'dg2_Price
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.dg2_Price.DefaultCellStyle = DataGridViewCellStyle6
        Me.dg2_Price.HeaderText = "Price"
        Me.dg2_Price.Name = "dg2_Price"
        Me.dg2_Price.ReadOnly = True
        Me.dg2_Price.Width = 75
        '
        'dg2_Amount
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.dg2_Amount.DefaultCellStyle = DataGridViewCellStyle7
        Me.dg2_Amount.HeaderText = "Amount"
        Me.dg2_Amount.Name = "dg2_Amount"
        Me.dg2_Amount.ReadOnly = True
        Me.dg2_Amount.Width = 80
        '
        'TabC
        '
        Me.TabC.Controls.Add(Me.TabPTrans)
        Me.TabC.Controls.Add(Me.TabPSuggest)
        Me.TabC.Location = New System.Drawing.Point(823, 6)
        Me.TabC.Name = "TabC"
        Me.TabC.SelectedIndex = 0
        Me.TabC.Size = New System.Drawing.Size(111, 91)
        Me.TabC.TabIndex = 13
        Me.TabC.Visible = False
        '
        'TabPTrans
        '
        Me.TabPTrans.Location = New System.Drawing.Point(4, 22)
        Me.TabPTrans.Name = "TabPTrans"
        Me.TabPTrans.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPTrans.Size = New System.Drawing.Size(103, 65)
        Me.TabPTrans.TabIndex = 0
        Me.TabPTrans.Text = "Transaction"
        Me.TabPTrans.UseVisualStyleBackColor = True
        '
        'TabPSuggest
        '
        Me.TabPSuggest.Location = New System.Drawing.Point(4, 22)
        Me.TabPSuggest.Name = "TabPSuggest"
        Me.TabPSuggest.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPSuggest.Size = New System.Drawing.Size(103, 65)
        Me.TabPSuggest.TabIndex = 1
        Me.TabPSuggest.Text = "Suggest Promo"
        Me.TabPSuggest.UseVisualStyleBackColor = True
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
        Me.dg3.Location = New System.Drawing.Point(527, 27)
        Me.dg3.MultiSelect = False
        Me.dg3.Name = "dg3"
        Me.dg3.ReadOnly = True
        Me.dg3.RowHeadersVisible = False
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dg3.RowsDefaultCellStyle = DataGridViewCellStyle18
        Me.dg3.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg3.RowTemplate.Height = 25
        Me.dg3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg3.Size = New System.Drawing.Size(423, 214)
        Me.dg3.TabIndex = 13
        '
        'dg3_No
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg3_No.DefaultCellStyle = DataGridViewCellStyle19
        Me.dg3_No.HeaderText = "No"
        Me.dg3_No.Name = "dg3_No"
        Me.dg3_No.ReadOnly = True
        Me.dg3_No.Width = 40
        '
        'dg3_Desc
        '
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg3_Desc.DefaultCellStyle = DataGridViewCellStyle20
        Me.dg3_Desc.HeaderText = "Description"
        Me.dg3_Desc.Name = "dg3_Desc"
        Me.dg3_Desc.ReadOnly = True
        Me.dg3_Desc.Width = 200
        '
        'dg3_Qty
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.dg3_Qty.DefaultCellStyle = DataGridViewCellStyle21
        Me.dg3_Qty.HeaderText = "Qty"
        Me.dg3_Qty.Name = "dg3_Qty"
        Me.dg3_Qty.ReadOnly = True
        Me.dg3_Qty.Width = 40
        '
        'dg3_UOM
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.dg3_UOM.DefaultCellStyle = DataGridViewCellStyle22
        Me.dg3_UOM.HeaderText = "UOM"
        Me.dg3_UOM.Name = "dg3_UOM"
        Me.dg3_UOM.ReadOnly = True
        Me.dg3_UOM.Width = 50
        '
        'dg3_Price
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.dg3_Price.DefaultCellStyle = DataGridViewCellStyle23
        Me.dg3_Price.HeaderText = "Price"
        Me.dg3_Price.Name = "dg3_Price"
        Me.dg3_Price.ReadOnly = True
        Me.dg3_Price.Width = 80
        '
        'dg3_Amount
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.dg3_Amount.DefaultCellStyle = DataGridViewCellStyle15
        Me.dg3_Amount.HeaderText = "Amount"
        Me.dg3_Amount.Name = "dg3_Amount"
        Me.dg3_Amount.ReadOnly = True
        Me.dg3_Amount.Visible = False
        Me.dg3_Amount.Width = 80
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(2, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 18)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Transaction"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(524, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 18)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Suggest Promo"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(2, 504)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(107, 16)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "F5 : Cash = Total"
        '
        'frmTrn_POSPayment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(953, 732)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.dg3)
        Me.Controls.Add(Me.dg2)
        Me.Controls.Add(Me.TabC)
        Me.Controls.Add(Me.btnOtherPayment)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnAddCash)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtCashAmt)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtRemark)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dg1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmTrn_POSPayment"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Payment Charge"
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabC.ResumeLayout(False)
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

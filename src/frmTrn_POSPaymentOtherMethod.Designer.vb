<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrn_POSPaymentOtherMethod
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
        Me.components = New System.ComponentModel.Container
        Me.CboEDC = New System.Windows.Forms.ComboBox
        Me.txtVerifyNo = New System.Windows.Forms.TextBox
        Me.txtAmount = New System.Windows.Forms.TextBox
        Me.pnlEDC = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtCardType = New System.Windows.Forms.TextBox
        Me.lblCapExtraRateAmount = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtExtraChargeRate = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.lblCapTotal = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.maskCardNo = New System.Windows.Forms.MaskedTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.rboEDC = New System.Windows.Forms.RadioButton
        Me.rboVoucher = New System.Windows.Forms.RadioButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.rboCredit = New System.Windows.Forms.RadioButton
        Me.pnlVoucher = New System.Windows.Forms.Panel
        Me.txtVoucherType = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtVoucherNo = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtVoucherAmount = New System.Windows.Forms.TextBox
        Me.txtVoucherMember = New System.Windows.Forms.TextBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.pnlCredit = New System.Windows.Forms.Panel
        Me.txtMemberAmount = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtMemberName = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtMemberPlafond = New System.Windows.Forms.TextBox
        Me.txtMemberBalance = New System.Windows.Forms.TextBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnConnect = New System.Windows.Forms.Button
        Me.pnlEDC.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlVoucher.SuspendLayout()
        Me.pnlCredit.SuspendLayout()
        Me.SuspendLayout()
        '
        'CboEDC
        '
        Me.CboEDC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboEDC.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboEDC.FormattingEnabled = True
        Me.CboEDC.Items.AddRange(New Object() {"Mandiri", "BCA", "CIMB Niaga", "Danamon"})
        Me.CboEDC.Location = New System.Drawing.Point(219, 10)
        Me.CboEDC.Name = "CboEDC"
        Me.CboEDC.Size = New System.Drawing.Size(241, 39)
        Me.CboEDC.TabIndex = 0
        '
        'txtVerifyNo
        '
        Me.txtVerifyNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVerifyNo.Location = New System.Drawing.Point(219, 143)
        Me.txtVerifyNo.Name = "txtVerifyNo"
        Me.txtVerifyNo.Size = New System.Drawing.Size(338, 38)
        Me.txtVerifyNo.TabIndex = 3
        '
        'txtAmount
        '
        Me.txtAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmount.Location = New System.Drawing.Point(219, 187)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(338, 38)
        Me.txtAmount.TabIndex = 4
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlEDC
        '
        Me.pnlEDC.Controls.Add(Me.btnConnect)
        Me.pnlEDC.Controls.Add(Me.Label1)
        Me.pnlEDC.Controls.Add(Me.txtCardType)
        Me.pnlEDC.Controls.Add(Me.lblCapExtraRateAmount)
        Me.pnlEDC.Controls.Add(Me.Label13)
        Me.pnlEDC.Controls.Add(Me.txtExtraChargeRate)
        Me.pnlEDC.Controls.Add(Me.Label15)
        Me.pnlEDC.Controls.Add(Me.lblCapTotal)
        Me.pnlEDC.Controls.Add(Me.Label11)
        Me.pnlEDC.Controls.Add(Me.maskCardNo)
        Me.pnlEDC.Controls.Add(Me.Label6)
        Me.pnlEDC.Controls.Add(Me.CboEDC)
        Me.pnlEDC.Controls.Add(Me.Label5)
        Me.pnlEDC.Controls.Add(Me.Label2)
        Me.pnlEDC.Controls.Add(Me.txtAmount)
        Me.pnlEDC.Controls.Add(Me.Label4)
        Me.pnlEDC.Controls.Add(Me.txtVerifyNo)
        Me.pnlEDC.Location = New System.Drawing.Point(2, 51)
        Me.pnlEDC.Name = "pnlEDC"
        Me.pnlEDC.Size = New System.Drawing.Size(591, 326)
        Me.pnlEDC.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 108)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 25)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Card Type"
        '
        'txtCardType
        '
        Me.txtCardType.BackColor = System.Drawing.Color.White
        Me.txtCardType.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCardType.Location = New System.Drawing.Point(219, 99)
        Me.txtCardType.Name = "txtCardType"
        Me.txtCardType.Size = New System.Drawing.Size(338, 38)
        Me.txtCardType.TabIndex = 2
        Me.txtCardType.TabStop = False
        '
        'lblCapExtraRateAmount
        '
        Me.lblCapExtraRateAmount.BackColor = System.Drawing.Color.MediumBlue
        Me.lblCapExtraRateAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCapExtraRateAmount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCapExtraRateAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCapExtraRateAmount.ForeColor = System.Drawing.Color.White
        Me.lblCapExtraRateAmount.Location = New System.Drawing.Point(339, 231)
        Me.lblCapExtraRateAmount.Name = "lblCapExtraRateAmount"
        Me.lblCapExtraRateAmount.Size = New System.Drawing.Size(218, 38)
        Me.lblCapExtraRateAmount.TabIndex = 6
        Me.lblCapExtraRateAmount.Text = "0"
        Me.lblCapExtraRateAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(302, 240)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(31, 25)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "%"
        '
        'txtExtraChargeRate
        '
        Me.txtExtraChargeRate.BackColor = System.Drawing.Color.White
        Me.txtExtraChargeRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExtraChargeRate.Location = New System.Drawing.Point(220, 231)
        Me.txtExtraChargeRate.MaxLength = 20
        Me.txtExtraChargeRate.Name = "txtExtraChargeRate"
        Me.txtExtraChargeRate.Size = New System.Drawing.Size(76, 38)
        Me.txtExtraChargeRate.TabIndex = 5
        Me.txtExtraChargeRate.Text = "0.00"
        Me.txtExtraChargeRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(10, 240)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(138, 25)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "Extra Charge"
        '
        'lblCapTotal
        '
        Me.lblCapTotal.BackColor = System.Drawing.Color.MediumBlue
        Me.lblCapTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCapTotal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCapTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCapTotal.ForeColor = System.Drawing.Color.White
        Me.lblCapTotal.Location = New System.Drawing.Point(219, 275)
        Me.lblCapTotal.Name = "lblCapTotal"
        Me.lblCapTotal.Size = New System.Drawing.Size(337, 38)
        Me.lblCapTotal.TabIndex = 7
        Me.lblCapTotal.Text = "0"
        Me.lblCapTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(10, 285)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 25)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "Total"
        '
        'maskCardNo
        '
        Me.maskCardNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.maskCardNo.Location = New System.Drawing.Point(220, 55)
        Me.maskCardNo.Mask = "0000-0000-0000-0000"
        Me.maskCardNo.Name = "maskCardNo"
        Me.maskCardNo.Size = New System.Drawing.Size(337, 38)
        Me.maskCardNo.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(10, 196)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 25)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Amount"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(10, 152)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 25)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Verify No"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(10, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 25)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Card No"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(10, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 25)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "EDC"
        '
        'rboEDC
        '
        Me.rboEDC.AutoSize = True
        Me.rboEDC.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rboEDC.Location = New System.Drawing.Point(7, 3)
        Me.rboEDC.Name = "rboEDC"
        Me.rboEDC.Size = New System.Drawing.Size(74, 29)
        Me.rboEDC.TabIndex = 0
        Me.rboEDC.TabStop = True
        Me.rboEDC.Text = "EDC"
        Me.rboEDC.UseVisualStyleBackColor = True
        '
        'rboVoucher
        '
        Me.rboVoucher.AutoSize = True
        Me.rboVoucher.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rboVoucher.Location = New System.Drawing.Point(148, 3)
        Me.rboVoucher.Name = "rboVoucher"
        Me.rboVoucher.Size = New System.Drawing.Size(110, 29)
        Me.rboVoucher.TabIndex = 1
        Me.rboVoucher.TabStop = True
        Me.rboVoucher.Text = "Voucher"
        Me.rboVoucher.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.rboCredit)
        Me.Panel2.Controls.Add(Me.rboVoucher)
        Me.Panel2.Controls.Add(Me.rboEDC)
        Me.Panel2.Location = New System.Drawing.Point(2, 7)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(591, 38)
        Me.Panel2.TabIndex = 0
        '
        'rboCredit
        '
        Me.rboCredit.AutoSize = True
        Me.rboCredit.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rboCredit.Location = New System.Drawing.Point(315, 3)
        Me.rboCredit.Name = "rboCredit"
        Me.rboCredit.Size = New System.Drawing.Size(166, 29)
        Me.rboCredit.TabIndex = 2
        Me.rboCredit.TabStop = True
        Me.rboCredit.Text = "Credit/Deposit"
        Me.rboCredit.UseVisualStyleBackColor = True
        '
        'pnlVoucher
        '
        Me.pnlVoucher.Controls.Add(Me.txtVoucherType)
        Me.pnlVoucher.Controls.Add(Me.Label3)
        Me.pnlVoucher.Controls.Add(Me.txtVoucherNo)
        Me.pnlVoucher.Controls.Add(Me.Label7)
        Me.pnlVoucher.Controls.Add(Me.Label8)
        Me.pnlVoucher.Controls.Add(Me.Label9)
        Me.pnlVoucher.Controls.Add(Me.txtVoucherAmount)
        Me.pnlVoucher.Controls.Add(Me.txtVoucherMember)
        Me.pnlVoucher.Location = New System.Drawing.Point(2, 460)
        Me.pnlVoucher.Name = "pnlVoucher"
        Me.pnlVoucher.Size = New System.Drawing.Size(591, 326)
        Me.pnlVoucher.TabIndex = 4
        '
        'txtVoucherType
        '
        Me.txtVoucherType.BackColor = System.Drawing.Color.White
        Me.txtVoucherType.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVoucherType.Location = New System.Drawing.Point(231, 55)
        Me.txtVoucherType.Name = "txtVoucherType"
        Me.txtVoucherType.ReadOnly = True
        Me.txtVoucherType.Size = New System.Drawing.Size(338, 38)
        Me.txtVoucherType.TabIndex = 21
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(22, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(146, 25)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Voucher Type"
        '
        'txtVoucherNo
        '
        Me.txtVoucherNo.BackColor = System.Drawing.Color.White
        Me.txtVoucherNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVoucherNo.Location = New System.Drawing.Point(231, 10)
        Me.txtVoucherNo.Name = "txtVoucherNo"
        Me.txtVoucherNo.Size = New System.Drawing.Size(338, 38)
        Me.txtVoucherNo.TabIndex = 19
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(22, 152)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 25)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Amount"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(22, 108)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 25)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Member"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(22, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(125, 25)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Voucher No"
        '
        'txtVoucherAmount
        '
        Me.txtVoucherAmount.BackColor = System.Drawing.Color.White
        Me.txtVoucherAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVoucherAmount.Location = New System.Drawing.Point(231, 143)
        Me.txtVoucherAmount.Name = "txtVoucherAmount"
        Me.txtVoucherAmount.ReadOnly = True
        Me.txtVoucherAmount.Size = New System.Drawing.Size(338, 38)
        Me.txtVoucherAmount.TabIndex = 24
        Me.txtVoucherAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVoucherMember
        '
        Me.txtVoucherMember.BackColor = System.Drawing.Color.White
        Me.txtVoucherMember.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVoucherMember.Location = New System.Drawing.Point(231, 99)
        Me.txtVoucherMember.Name = "txtVoucherMember"
        Me.txtVoucherMember.ReadOnly = True
        Me.txtVoucherMember.Size = New System.Drawing.Size(338, 38)
        Me.txtVoucherMember.TabIndex = 23
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Image = My.Resources.Resources.checkmark_32
        Me.btnOK.Location = New System.Drawing.Point(407, 385)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(90, 51)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "&OK"
        Me.btnOK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Image = My.Resources.Resources.undo_32
        Me.btnCancel.Location = New System.Drawing.Point(503, 385)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(90, 51)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'pnlCredit
        '
        Me.pnlCredit.Controls.Add(Me.txtMemberAmount)
        Me.pnlCredit.Controls.Add(Me.Label10)
        Me.pnlCredit.Controls.Add(Me.txtMemberName)
        Me.pnlCredit.Controls.Add(Me.Label12)
        Me.pnlCredit.Controls.Add(Me.Label14)
        Me.pnlCredit.Controls.Add(Me.Label16)
        Me.pnlCredit.Controls.Add(Me.txtMemberPlafond)
        Me.pnlCredit.Controls.Add(Me.txtMemberBalance)
        Me.pnlCredit.Location = New System.Drawing.Point(2, 51)
        Me.pnlCredit.Name = "pnlCredit"
        Me.pnlCredit.Size = New System.Drawing.Size(591, 326)
        Me.pnlCredit.TabIndex = 25
        '
        'txtMemberAmount
        '
        Me.txtMemberAmount.BackColor = System.Drawing.Color.White
        Me.txtMemberAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMemberAmount.Location = New System.Drawing.Point(231, 99)
        Me.txtMemberAmount.Name = "txtMemberAmount"
        Me.txtMemberAmount.Size = New System.Drawing.Size(338, 38)
        Me.txtMemberAmount.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(22, 108)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(85, 25)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Amount"
        '
        'txtMemberName
        '
        Me.txtMemberName.BackColor = System.Drawing.Color.Azure
        Me.txtMemberName.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMemberName.Location = New System.Drawing.Point(231, 10)
        Me.txtMemberName.Name = "txtMemberName"
        Me.txtMemberName.ReadOnly = True
        Me.txtMemberName.Size = New System.Drawing.Size(338, 38)
        Me.txtMemberName.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(22, 64)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(85, 25)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Plafond"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(22, 152)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(90, 25)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "Balance"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(22, 19)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(152, 25)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Member Name"
        '
        'txtMemberPlafond
        '
        Me.txtMemberPlafond.BackColor = System.Drawing.Color.Azure
        Me.txtMemberPlafond.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMemberPlafond.Location = New System.Drawing.Point(231, 55)
        Me.txtMemberPlafond.Name = "txtMemberPlafond"
        Me.txtMemberPlafond.ReadOnly = True
        Me.txtMemberPlafond.Size = New System.Drawing.Size(338, 38)
        Me.txtMemberPlafond.TabIndex = 3
        Me.txtMemberPlafond.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMemberBalance
        '
        Me.txtMemberBalance.BackColor = System.Drawing.Color.Azure
        Me.txtMemberBalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMemberBalance.Location = New System.Drawing.Point(231, 143)
        Me.txtMemberBalance.Name = "txtMemberBalance"
        Me.txtMemberBalance.ReadOnly = True
        Me.txtMemberBalance.Size = New System.Drawing.Size(338, 38)
        Me.txtMemberBalance.TabIndex = 7
        Me.txtMemberBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'btnConnect
        '
        Me.btnConnect.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConnect.Enabled = False
        Me.btnConnect.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConnect.Location = New System.Drawing.Point(466, 9)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(90, 40)
        Me.btnConnect.TabIndex = 26
        Me.btnConnect.Text = "Connect"
        Me.btnConnect.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'frmTrn_POSPaymentOtherMethod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(595, 440)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlEDC)
        Me.Controls.Add(Me.pnlCredit)
        Me.Controls.Add(Me.pnlVoucher)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmTrn_POSPaymentOtherMethod"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Other Payment"
        Me.pnlEDC.ResumeLayout(False)
        Me.pnlEDC.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.pnlVoucher.ResumeLayout(False)
        Me.pnlVoucher.PerformLayout()
        Me.pnlCredit.ResumeLayout(False)
        Me.pnlCredit.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CboEDC As System.Windows.Forms.ComboBox
    Friend WithEvents txtVerifyNo As System.Windows.Forms.TextBox
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents pnlEDC As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents rboEDC As System.Windows.Forms.RadioButton
    Friend WithEvents rboVoucher As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents pnlVoucher As System.Windows.Forms.Panel
    Friend WithEvents maskCardNo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblCapExtraRateAmount As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtExtraChargeRate As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblCapTotal As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCardType As System.Windows.Forms.TextBox
    Friend WithEvents txtVoucherType As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtVoucherNo As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtVoucherAmount As System.Windows.Forms.TextBox
    Friend WithEvents txtVoucherMember As System.Windows.Forms.TextBox
    Friend WithEvents rboCredit As System.Windows.Forms.RadioButton
    Friend WithEvents pnlCredit As System.Windows.Forms.Panel
    Friend WithEvents txtMemberAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtMemberName As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtMemberPlafond As System.Windows.Forms.TextBox
    Friend WithEvents txtMemberBalance As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnConnect As System.Windows.Forms.Button
End Class

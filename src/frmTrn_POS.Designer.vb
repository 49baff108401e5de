Partial Class frmTrn_POS
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_ItemDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_TaxRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_TaxAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_COGS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_TopUpNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlTotal = New System.Windows.Forms.Panel()
        Me.lblDrawerState = New System.Windows.Forms.Label()
        Me.lblLastTrans = New System.Windows.Forms.Label()
        Me.lblSubTotal = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlCmd = New System.Windows.Forms.Panel()
        Me.pnlBtn = New System.Windows.Forms.Panel()
        Me.btn19 = New System.Windows.Forms.Button()
        Me.btn18 = New System.Windows.Forms.Button()
        Me.btn17 = New System.Windows.Forms.Button()
        Me.btn16 = New System.Windows.Forms.Button()
        Me.btn15 = New System.Windows.Forms.Button()
        Me.btn14 = New System.Windows.Forms.Button()
        Me.btn13 = New System.Windows.Forms.Button()
        Me.btn12 = New System.Windows.Forms.Button()
        Me.btn11 = New System.Windows.Forms.Button()
        Me.btn10 = New System.Windows.Forms.Button()
        Me.btn6 = New System.Windows.Forms.Button()
        Me.btn5 = New System.Windows.Forms.Button()
        Me.btn4 = New System.Windows.Forms.Button()
        Me.btn3 = New System.Windows.Forms.Button()
        Me.btn2 = New System.Windows.Forms.Button()
        Me.btn1 = New System.Windows.Forms.Button()
        Me.btn9 = New System.Windows.Forms.Button()
        Me.btn8 = New System.Windows.Forms.Button()
        Me.btn7 = New System.Windows.Forms.Button()
        Me.txtRemark = New System.Windows.Forms.TextBox()
        Me.lblRemark = New System.Windows.Forms.Label()
        Me.lstQueue = New System.Windows.Forms.ListBox()
        Me.lblQueue = New System.Windows.Forms.Label()
        Me.pnlInput = New System.Windows.Forms.Panel()
        Me.lblLastItemQtyPrice = New System.Windows.Forms.Label()
        Me.lblLastItemDesc = New System.Windows.Forms.Label()
        Me.lblQty = New System.Windows.Forms.Label()
        Me.txtIDItem = New System.Windows.Forms.TextBox()
        Me.pnlInfo = New System.Windows.Forms.Panel()
        Me.lblMember = New System.Windows.Forms.Label()
        Me.lblPOSNo = New System.Windows.Forms.Label()
        Me.lblUser = New System.Windows.Forms.Label()
        Me.lblShift = New System.Windows.Forms.Label()
        Me.lblCashier = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblMemberGrp = New System.Windows.Forms.Label()
        Me.lblDateTime = New System.Windows.Forms.Label()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.pdReceipt = New System.Drawing.Printing.PrintDocument()
        Me.pdReceiptSalesReturn = New System.Drawing.Printing.PrintDocument()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblBranch = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTotal.SuspendLayout()
        Me.pnlCmd.SuspendLayout()
        Me.pnlBtn.SuspendLayout()
        Me.pnlInput.SuspendLayout()
        Me.pnlInfo.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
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
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_ItemID, Me.dg1_ItemDesc, Me.dg1_Qty, Me.dg1_UOM, Me.dg1_Price, Me.dg1_Amount, Me.dg1_TaxRate, Me.dg1_TaxAmount, Me.dg1_COGS, Me.dg1_TopUpNo})
        Me.dg1.EnableHeadersVisualStyles = False
        Me.dg1.Location = New System.Drawing.Point(2, 191)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        Me.dg1.RowHeadersVisible = False
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dg1.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dg1.RowTemplate.Height = 50
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(620, 485)
        Me.dg1.TabIndex = 4
        '
        'dg1_No
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_No.DefaultCellStyle = DataGridViewCellStyle7
        Me.dg1_No.HeaderText = "No"
        Me.dg1_No.Name = "dg1_No"
        Me.dg1_No.ReadOnly = True
        Me.dg1_No.Width = 40
        '
        'dg1_ItemID
        '
        Me.dg1_ItemID.HeaderText = "Item ID"
        Me.dg1_ItemID.Name = "dg1_ItemID"
        Me.dg1_ItemID.ReadOnly = True
        Me.dg1_ItemID.Visible = False
        '
        'dg1_ItemDesc
        '
        Me.dg1_ItemDesc.HeaderText = "Item Description"
        Me.dg1_ItemDesc.Name = "dg1_ItemDesc"
        Me.dg1_ItemDesc.ReadOnly = True
        Me.dg1_ItemDesc.Width = 380
        '
        'dg1_Qty
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_Qty.DefaultCellStyle = DataGridViewCellStyle3
        Me.dg1_Qty.HeaderText = "Qty"
        Me.dg1_Qty.Name = "dg1_Qty"
        Me.dg1_Qty.ReadOnly = True
        Me.dg1_Qty.Width = 60
        '
        'dg1_UOM
        '
        Me.dg1_UOM.HeaderText = "UOM"
        Me.dg1_UOM.Name = "dg1_UOM"
        Me.dg1_UOM.ReadOnly = True
        Me.dg1_UOM.Width = 50
        '
        'dg1_Price
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_Price.DefaultCellStyle = DataGridViewCellStyle4
        Me.dg1_Price.HeaderText = "Price"
        Me.dg1_Price.Name = "dg1_Price"
        Me.dg1_Price.ReadOnly = True
        Me.dg1_Price.Width = 90
        '
        'dg1_Amount
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_Amount.DefaultCellStyle = DataGridViewCellStyle5
        Me.dg1_Amount.HeaderText = "Amount"
        Me.dg1_Amount.Name = "dg1_Amount"
        Me.dg1_Amount.ReadOnly = True
        '
        'dg1_TaxRate
        '
        Me.dg1_TaxRate.HeaderText = "Tax Rate"
        Me.dg1_TaxRate.Name = "dg1_TaxRate"
        Me.dg1_TaxRate.ReadOnly = True
        Me.dg1_TaxRate.Visible = False
        '
        'dg1_TaxAmount
        '
        Me.dg1_TaxAmount.HeaderText = "Tax Amount"
        Me.dg1_TaxAmount.Name = "dg1_TaxAmount"
        Me.dg1_TaxAmount.ReadOnly = True
        Me.dg1_TaxAmount.Visible = False
        '
        'dg1_COGS
        '
        Me.dg1_COGS.HeaderText = "COGS"
        Me.dg1_COGS.Name = "dg1_COGS"
        Me.dg1_COGS.ReadOnly = True
        Me.dg1_COGS.Visible = False
        '
        'dg1_TopUpNo
        '
        Me.dg1_TopUpNo.HeaderText = "Top Up No"
        Me.dg1_TopUpNo.Name = "dg1_TopUpNo"
        Me.dg1_TopUpNo.ReadOnly = True
        Me.dg1_TopUpNo.Visible = False
        '
        'pnlTotal
        '
        Me.pnlTotal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTotal.BackColor = System.Drawing.Color.White
        Me.pnlTotal.Controls.Add(Me.lblDrawerState)
        Me.pnlTotal.Controls.Add(Me.lblLastTrans)
        Me.pnlTotal.Controls.Add(Me.lblSubTotal)
        Me.pnlTotal.Controls.Add(Me.Label2)
        Me.pnlTotal.Controls.Add(Me.Label1)
        Me.pnlTotal.Location = New System.Drawing.Point(2, 91)
        Me.pnlTotal.Name = "pnlTotal"
        Me.pnlTotal.Size = New System.Drawing.Size(620, 98)
        Me.pnlTotal.TabIndex = 3
        '
        'lblDrawerState
        '
        Me.lblDrawerState.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDrawerState.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDrawerState.Location = New System.Drawing.Point(490, 5)
        Me.lblDrawerState.Name = "lblDrawerState"
        Me.lblDrawerState.Size = New System.Drawing.Size(126, 29)
        Me.lblDrawerState.TabIndex = 4
        Me.lblDrawerState.Text = "Drawer State"
        Me.lblDrawerState.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLastTrans
        '
        Me.lblLastTrans.AutoSize = True
        Me.lblLastTrans.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastTrans.Location = New System.Drawing.Point(10, 40)
        Me.lblLastTrans.Name = "lblLastTrans"
        Me.lblLastTrans.Size = New System.Drawing.Size(189, 29)
        Me.lblLastTrans.TabIndex = 3
        Me.lblLastTrans.Text = "Last Transaction"
        '
        'lblSubTotal
        '
        Me.lblSubTotal.AutoSize = True
        Me.lblSubTotal.Font = New System.Drawing.Font("Arial", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubTotal.Location = New System.Drawing.Point(118, 69)
        Me.lblSubTotal.Name = "lblSubTotal"
        Me.lblSubTotal.Size = New System.Drawing.Size(354, 72)
        Me.lblSubTotal.TabIndex = 2
        Me.lblSubTotal.Text = "99,999,999"
        Me.lblSubTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSubTotal.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 55)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Rp."
        Me.Label2.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(231, 33)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Last Transaction"
        '
        'pnlCmd
        '
        Me.pnlCmd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlCmd.BackColor = System.Drawing.Color.MintCream
        Me.pnlCmd.Controls.Add(Me.pnlBtn)
        Me.pnlCmd.Controls.Add(Me.txtRemark)
        Me.pnlCmd.Controls.Add(Me.lblRemark)
        Me.pnlCmd.Controls.Add(Me.lstQueue)
        Me.pnlCmd.Controls.Add(Me.lblQueue)
        Me.pnlCmd.Location = New System.Drawing.Point(624, 190)
        Me.pnlCmd.Name = "pnlCmd"
        Me.pnlCmd.Size = New System.Drawing.Size(285, 486)
        Me.pnlCmd.TabIndex = 6
        '
        'pnlBtn
        '
        Me.pnlBtn.AutoScroll = True
        Me.pnlBtn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBtn.Controls.Add(Me.btn19)
        Me.pnlBtn.Controls.Add(Me.btn18)
        Me.pnlBtn.Controls.Add(Me.btn17)
        Me.pnlBtn.Controls.Add(Me.btn16)
        Me.pnlBtn.Controls.Add(Me.btn15)
        Me.pnlBtn.Controls.Add(Me.btn14)
        Me.pnlBtn.Controls.Add(Me.btn13)
        Me.pnlBtn.Controls.Add(Me.btn12)
        Me.pnlBtn.Controls.Add(Me.btn11)
        Me.pnlBtn.Controls.Add(Me.btn10)
        Me.pnlBtn.Controls.Add(Me.btn6)
        Me.pnlBtn.Controls.Add(Me.btn5)
        Me.pnlBtn.Controls.Add(Me.btn4)
        Me.pnlBtn.Controls.Add(Me.btn3)
        Me.pnlBtn.Controls.Add(Me.btn2)
        Me.pnlBtn.Controls.Add(Me.btn1)
        Me.pnlBtn.Controls.Add(Me.btn9)
        Me.pnlBtn.Controls.Add(Me.btn8)
        Me.pnlBtn.Controls.Add(Me.btn7)
        Me.pnlBtn.Location = New System.Drawing.Point(1, 3)
        Me.pnlBtn.Name = "pnlBtn"
        Me.pnlBtn.Size = New System.Drawing.Size(279, 245)
        Me.pnlBtn.TabIndex = 17
        '
        'btn19
        '
        Me.btn19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn19.Location = New System.Drawing.Point(4, 346)
        Me.btn19.Name = "btn19"
        Me.btn19.Size = New System.Drawing.Size(80, 51)
        Me.btn19.TabIndex = 35
        Me.btn19.TabStop = False
        Me.btn19.Text = "F19"
        Me.btn19.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn19.UseVisualStyleBackColor = True
        '
        'btn18
        '
        Me.btn18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn18.Location = New System.Drawing.Point(177, 289)
        Me.btn18.Name = "btn18"
        Me.btn18.Size = New System.Drawing.Size(80, 51)
        Me.btn18.TabIndex = 34
        Me.btn18.TabStop = False
        Me.btn18.Text = "F18"
        Me.btn18.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn18.UseVisualStyleBackColor = True
        '
        'btn17
        '
        Me.btn17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn17.Location = New System.Drawing.Point(90, 289)
        Me.btn17.Name = "btn17"
        Me.btn17.Size = New System.Drawing.Size(80, 51)
        Me.btn17.TabIndex = 33
        Me.btn17.TabStop = False
        Me.btn17.Text = "F17"
        Me.btn17.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn17.UseVisualStyleBackColor = True
        '
        'btn16
        '
        Me.btn16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn16.Location = New System.Drawing.Point(4, 289)
        Me.btn16.Name = "btn16"
        Me.btn16.Size = New System.Drawing.Size(80, 51)
        Me.btn16.TabIndex = 32
        Me.btn16.TabStop = False
        Me.btn16.Text = "F16"
        Me.btn16.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn16.UseVisualStyleBackColor = True
        '
        'btn15
        '
        Me.btn15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn15.Location = New System.Drawing.Point(176, 232)
        Me.btn15.Name = "btn15"
        Me.btn15.Size = New System.Drawing.Size(80, 51)
        Me.btn15.TabIndex = 31
        Me.btn15.TabStop = False
        Me.btn15.Text = "F15"
        Me.btn15.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn15.UseVisualStyleBackColor = True
        '
        'btn14
        '
        Me.btn14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn14.Location = New System.Drawing.Point(90, 232)
        Me.btn14.Name = "btn14"
        Me.btn14.Size = New System.Drawing.Size(80, 51)
        Me.btn14.TabIndex = 30
        Me.btn14.TabStop = False
        Me.btn14.Text = "F14"
        Me.btn14.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn14.UseVisualStyleBackColor = True
        '
        'btn13
        '
        Me.btn13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn13.Location = New System.Drawing.Point(4, 232)
        Me.btn13.Name = "btn13"
        Me.btn13.Size = New System.Drawing.Size(80, 51)
        Me.btn13.TabIndex = 29
        Me.btn13.TabStop = False
        Me.btn13.Text = "F13"
        Me.btn13.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn13.UseVisualStyleBackColor = True
        '
        'btn12
        '
        Me.btn12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn12.Location = New System.Drawing.Point(176, 175)
        Me.btn12.Name = "btn12"
        Me.btn12.Size = New System.Drawing.Size(80, 51)
        Me.btn12.TabIndex = 28
        Me.btn12.TabStop = False
        Me.btn12.Text = "F12"
        Me.btn12.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn12.UseVisualStyleBackColor = True
        '
        'btn11
        '
        Me.btn11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn11.Location = New System.Drawing.Point(90, 175)
        Me.btn11.Name = "btn11"
        Me.btn11.Size = New System.Drawing.Size(80, 51)
        Me.btn11.TabIndex = 27
        Me.btn11.TabStop = False
        Me.btn11.Text = "F11"
        Me.btn11.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn11.UseVisualStyleBackColor = True
        '
        'btn10
        '
        Me.btn10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn10.Location = New System.Drawing.Point(4, 175)
        Me.btn10.Name = "btn10"
        Me.btn10.Size = New System.Drawing.Size(80, 51)
        Me.btn10.TabIndex = 26
        Me.btn10.TabStop = False
        Me.btn10.Text = "F10"
        Me.btn10.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn10.UseVisualStyleBackColor = True
        '
        'btn6
        '
        Me.btn6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn6.Location = New System.Drawing.Point(176, 61)
        Me.btn6.Name = "btn6"
        Me.btn6.Size = New System.Drawing.Size(80, 51)
        Me.btn6.TabIndex = 22
        Me.btn6.TabStop = False
        Me.btn6.Text = "F6"
        Me.btn6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn6.UseVisualStyleBackColor = True
        '
        'btn5
        '
        Me.btn5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn5.Location = New System.Drawing.Point(90, 61)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(80, 51)
        Me.btn5.TabIndex = 21
        Me.btn5.TabStop = False
        Me.btn5.Text = "F5"
        Me.btn5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn5.UseVisualStyleBackColor = True
        '
        'btn4
        '
        Me.btn4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn4.Location = New System.Drawing.Point(4, 61)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(80, 51)
        Me.btn4.TabIndex = 20
        Me.btn4.TabStop = False
        Me.btn4.Text = "F4"
        Me.btn4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn4.UseVisualStyleBackColor = True
        '
        'btn3
        '
        Me.btn3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn3.Location = New System.Drawing.Point(176, 4)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(80, 51)
        Me.btn3.TabIndex = 19
        Me.btn3.TabStop = False
        Me.btn3.Text = "F3"
        Me.btn3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn3.UseVisualStyleBackColor = True
        '
        'btn2
        '
        Me.btn2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn2.Location = New System.Drawing.Point(90, 4)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(80, 51)
        Me.btn2.TabIndex = 18
        Me.btn2.TabStop = False
        Me.btn2.Text = "F2"
        Me.btn2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn2.UseVisualStyleBackColor = True
        '
        'btn1
        '
        Me.btn1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn1.Location = New System.Drawing.Point(4, 4)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(80, 51)
        Me.btn1.TabIndex = 17
        Me.btn1.TabStop = False
        Me.btn1.Text = "F1"
        Me.btn1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn1.UseVisualStyleBackColor = True
        '
        'btn9
        '
        Me.btn9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn9.Location = New System.Drawing.Point(176, 118)
        Me.btn9.Name = "btn9"
        Me.btn9.Size = New System.Drawing.Size(80, 51)
        Me.btn9.TabIndex = 25
        Me.btn9.TabStop = False
        Me.btn9.Text = "F9"
        Me.btn9.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn9.UseVisualStyleBackColor = True
        '
        'btn8
        '
        Me.btn8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn8.Location = New System.Drawing.Point(90, 118)
        Me.btn8.Name = "btn8"
        Me.btn8.Size = New System.Drawing.Size(80, 51)
        Me.btn8.TabIndex = 24
        Me.btn8.TabStop = False
        Me.btn8.Text = "F8"
        Me.btn8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn8.UseVisualStyleBackColor = True
        '
        'btn7
        '
        Me.btn7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn7.Location = New System.Drawing.Point(4, 118)
        Me.btn7.Name = "btn7"
        Me.btn7.Size = New System.Drawing.Size(80, 51)
        Me.btn7.TabIndex = 23
        Me.btn7.TabStop = False
        Me.btn7.Text = "F7"
        Me.btn7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn7.UseVisualStyleBackColor = True
        '
        'txtRemark
        '
        Me.txtRemark.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRemark.BackColor = System.Drawing.Color.White
        Me.txtRemark.Enabled = False
        Me.txtRemark.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemark.Location = New System.Drawing.Point(6, 271)
        Me.txtRemark.Multiline = True
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(273, 44)
        Me.txtRemark.TabIndex = 19
        Me.txtRemark.TabStop = False
        '
        'lblRemark
        '
        Me.lblRemark.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRemark.AutoSize = True
        Me.lblRemark.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemark.Location = New System.Drawing.Point(3, 255)
        Me.lblRemark.Name = "lblRemark"
        Me.lblRemark.Size = New System.Drawing.Size(50, 13)
        Me.lblRemark.TabIndex = 18
        Me.lblRemark.Text = "Remark"
        '
        'lstQueue
        '
        Me.lstQueue.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstQueue.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstQueue.FormattingEnabled = True
        Me.lstQueue.ItemHeight = 20
        Me.lstQueue.Location = New System.Drawing.Point(3, 335)
        Me.lstQueue.Name = "lstQueue"
        Me.lstQueue.Size = New System.Drawing.Size(276, 144)
        Me.lstQueue.TabIndex = 10
        Me.lstQueue.TabStop = False
        '
        'lblQueue
        '
        Me.lblQueue.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblQueue.AutoSize = True
        Me.lblQueue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQueue.Location = New System.Drawing.Point(3, 318)
        Me.lblQueue.Name = "lblQueue"
        Me.lblQueue.Size = New System.Drawing.Size(44, 13)
        Me.lblQueue.TabIndex = 9
        Me.lblQueue.Text = "Queue"
        '
        'pnlInput
        '
        Me.pnlInput.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlInput.BackColor = System.Drawing.Color.White
        Me.pnlInput.Controls.Add(Me.lblLastItemQtyPrice)
        Me.pnlInput.Controls.Add(Me.lblLastItemDesc)
        Me.pnlInput.Controls.Add(Me.lblQty)
        Me.pnlInput.Controls.Add(Me.txtIDItem)
        Me.pnlInput.Location = New System.Drawing.Point(2, 671)
        Me.pnlInput.Name = "pnlInput"
        Me.pnlInput.Size = New System.Drawing.Size(907, 47)
        Me.pnlInput.TabIndex = 7
        '
        'lblLastItemQtyPrice
        '
        Me.lblLastItemQtyPrice.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLastItemQtyPrice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastItemQtyPrice.Location = New System.Drawing.Point(708, 18)
        Me.lblLastItemQtyPrice.Name = "lblLastItemQtyPrice"
        Me.lblLastItemQtyPrice.Size = New System.Drawing.Size(193, 16)
        Me.lblLastItemQtyPrice.TabIndex = 3
        Me.lblLastItemQtyPrice.Text = "Last Item Qty And Price"
        Me.lblLastItemQtyPrice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLastItemDesc
        '
        Me.lblLastItemDesc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLastItemDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastItemDesc.Location = New System.Drawing.Point(356, 18)
        Me.lblLastItemDesc.Name = "lblLastItemDesc"
        Me.lblLastItemDesc.Size = New System.Drawing.Size(352, 16)
        Me.lblLastItemDesc.TabIndex = 2
        Me.lblLastItemDesc.Text = "Last Item Desc"
        '
        'lblQty
        '
        Me.lblQty.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQty.Location = New System.Drawing.Point(243, 8)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.Size = New System.Drawing.Size(65, 31)
        Me.lblQty.TabIndex = 1
        Me.lblQty.Text = "1"
        Me.lblQty.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIDItem
        '
        Me.txtIDItem.BackColor = System.Drawing.Color.White
        Me.txtIDItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIDItem.Location = New System.Drawing.Point(6, 8)
        Me.txtIDItem.Name = "txtIDItem"
        Me.txtIDItem.Size = New System.Drawing.Size(231, 31)
        Me.txtIDItem.TabIndex = 0
        '
        'pnlInfo
        '
        Me.pnlInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlInfo.BackColor = System.Drawing.Color.White
        Me.pnlInfo.Controls.Add(Me.lblMember)
        Me.pnlInfo.Controls.Add(Me.lblPOSNo)
        Me.pnlInfo.Controls.Add(Me.lblUser)
        Me.pnlInfo.Controls.Add(Me.lblShift)
        Me.pnlInfo.Controls.Add(Me.lblCashier)
        Me.pnlInfo.Location = New System.Drawing.Point(624, 91)
        Me.pnlInfo.Name = "pnlInfo"
        Me.pnlInfo.Size = New System.Drawing.Size(285, 98)
        Me.pnlInfo.TabIndex = 2
        '
        'lblMember
        '
        Me.lblMember.AutoSize = True
        Me.lblMember.BackColor = System.Drawing.Color.White
        Me.lblMember.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMember.ForeColor = System.Drawing.Color.Black
        Me.lblMember.Location = New System.Drawing.Point(7, 77)
        Me.lblMember.Name = "lblMember"
        Me.lblMember.Size = New System.Drawing.Size(60, 15)
        Me.lblMember.TabIndex = 4
        Me.lblMember.Text = "Member"
        '
        'lblPOSNo
        '
        Me.lblPOSNo.AutoSize = True
        Me.lblPOSNo.BackColor = System.Drawing.Color.White
        Me.lblPOSNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPOSNo.ForeColor = System.Drawing.Color.Black
        Me.lblPOSNo.Location = New System.Drawing.Point(7, 5)
        Me.lblPOSNo.Name = "lblPOSNo"
        Me.lblPOSNo.Size = New System.Drawing.Size(57, 15)
        Me.lblPOSNo.TabIndex = 3
        Me.lblPOSNo.Text = "POS No"
        '
        'lblUser
        '
        Me.lblUser.AutoSize = True
        Me.lblUser.BackColor = System.Drawing.Color.White
        Me.lblUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUser.ForeColor = System.Drawing.Color.Black
        Me.lblUser.Location = New System.Drawing.Point(7, 59)
        Me.lblUser.Name = "lblUser"
        Me.lblUser.Size = New System.Drawing.Size(37, 15)
        Me.lblUser.TabIndex = 2
        Me.lblUser.Text = "User"
        '
        'lblShift
        '
        Me.lblShift.AutoSize = True
        Me.lblShift.BackColor = System.Drawing.Color.White
        Me.lblShift.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShift.ForeColor = System.Drawing.Color.Black
        Me.lblShift.Location = New System.Drawing.Point(7, 41)
        Me.lblShift.Name = "lblShift"
        Me.lblShift.Size = New System.Drawing.Size(36, 15)
        Me.lblShift.TabIndex = 1
        Me.lblShift.Text = "Shift"
        '
        'lblCashier
        '
        Me.lblCashier.AutoSize = True
        Me.lblCashier.BackColor = System.Drawing.Color.White
        Me.lblCashier.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCashier.ForeColor = System.Drawing.Color.Black
        Me.lblCashier.Location = New System.Drawing.Point(7, 23)
        Me.lblCashier.Name = "lblCashier"
        Me.lblCashier.Size = New System.Drawing.Size(56, 15)
        Me.lblCashier.TabIndex = 0
        Me.lblCashier.Text = "Cashier"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Black
        Me.Panel2.Controls.Add(Me.lblMemberGrp)
        Me.Panel2.Controls.Add(Me.lblDateTime)
        Me.Panel2.Location = New System.Drawing.Point(624, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(285, 87)
        Me.Panel2.TabIndex = 1
        '
        'lblMemberGrp
        '
        Me.lblMemberGrp.BackColor = System.Drawing.Color.Black
        Me.lblMemberGrp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMemberGrp.ForeColor = System.Drawing.Color.White
        Me.lblMemberGrp.Location = New System.Drawing.Point(0, 68)
        Me.lblMemberGrp.Name = "lblMemberGrp"
        Me.lblMemberGrp.Size = New System.Drawing.Size(282, 15)
        Me.lblMemberGrp.TabIndex = 5
        Me.lblMemberGrp.Text = "MemberGroup"
        Me.lblMemberGrp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDateTime
        '
        Me.lblDateTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDateTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateTime.ForeColor = System.Drawing.Color.White
        Me.lblDateTime.Location = New System.Drawing.Point(10, 3)
        Me.lblDateTime.Name = "lblDateTime"
        Me.lblDateTime.Size = New System.Drawing.Size(276, 60)
        Me.lblDateTime.TabIndex = 0
        Me.lblDateTime.Text = "Current Date Time"
        Me.lblDateTime.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(68, 267)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(100, 20)
        Me.txtID.TabIndex = 5
        Me.txtID.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(6, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(160, 80)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(169, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(176, 33)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Bright P.O.S"
        '
        'lblBranch
        '
        Me.lblBranch.AutoSize = True
        Me.lblBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBranch.Location = New System.Drawing.Point(170, 54)
        Me.lblBranch.Name = "lblBranch"
        Me.lblBranch.Size = New System.Drawing.Size(88, 29)
        Me.lblBranch.TabIndex = 1
        Me.lblBranch.Text = "Branch"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.lblBranch)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Location = New System.Drawing.Point(2, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(620, 87)
        Me.Panel1.TabIndex = 0
        '
        'frmTrn_POS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Crimson
        Me.ClientSize = New System.Drawing.Size(910, 721)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlInfo)
        Me.Controls.Add(Me.pnlInput)
        Me.Controls.Add(Me.pnlCmd)
        Me.Controls.Add(Me.pnlTotal)
        Me.Controls.Add(Me.dg1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmTrn_POS"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Point Of Sales"
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTotal.ResumeLayout(False)
        Me.pnlTotal.PerformLayout()
        Me.pnlCmd.ResumeLayout(False)
        Me.pnlCmd.PerformLayout()
        Me.pnlBtn.ResumeLayout(False)
        Me.pnlInput.ResumeLayout(False)
        Me.pnlInput.PerformLayout()
        Me.pnlInfo.ResumeLayout(False)
        Me.pnlInfo.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrn_BPPTodaySales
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
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.dtpDate2 = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblRegisterDate = New System.Windows.Forms.Label()
        Me.dtpDate1 = New System.Windows.Forms.DateTimePicker()
        Me.cboStatus = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.cboShiftID = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboCashierID = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboUserID = New System.Windows.Forms.ComboBox()
        Me.lblAccessGrp = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_BPPNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Sts = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_BPPDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_ShiftID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_UserID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_CashierID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_BillAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Payment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Change = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2 = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnRePrintReceipt = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.dg3 = New System.Windows.Forms.DataGridView()
        Me.dg3_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_PaymentMethod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_RefNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_EDCName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_CardNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_CardType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_VerifyNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pdReceipt = New System.Drawing.Printing.PrintDocument()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dg2_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Product = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_TaxRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_TaxAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_SubTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlHeader.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHeader.Controls.Add(Me.dtpDate2)
        Me.pnlHeader.Controls.Add(Me.Label3)
        Me.pnlHeader.Controls.Add(Me.lblRegisterDate)
        Me.pnlHeader.Controls.Add(Me.dtpDate1)
        Me.pnlHeader.Controls.Add(Me.cboStatus)
        Me.pnlHeader.Controls.Add(Me.Label4)
        Me.pnlHeader.Controls.Add(Me.btnSearch)
        Me.pnlHeader.Controls.Add(Me.cboShiftID)
        Me.pnlHeader.Controls.Add(Me.Label2)
        Me.pnlHeader.Controls.Add(Me.cboCashierID)
        Me.pnlHeader.Controls.Add(Me.Label1)
        Me.pnlHeader.Controls.Add(Me.cboUserID)
        Me.pnlHeader.Controls.Add(Me.lblAccessGrp)
        Me.pnlHeader.Controls.Add(Me.lblTitle)
        Me.pnlHeader.Location = New System.Drawing.Point(3, 3)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(956, 89)
        Me.pnlHeader.TabIndex = 0
        '
        'dtpDate2
        '
        Me.dtpDate2.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtpDate2.CalendarTrailingForeColor = System.Drawing.Color.White
        Me.dtpDate2.CustomFormat = "dd-MMM-yyyy"
        Me.dtpDate2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate2.Location = New System.Drawing.Point(214, 9)
        Me.dtpDate2.Name = "dtpDate2"
        Me.dtpDate2.Size = New System.Drawing.Size(113, 20)
        Me.dtpDate2.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(188, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "To"
        '
        'lblRegisterDate
        '
        Me.lblRegisterDate.AutoSize = True
        Me.lblRegisterDate.Location = New System.Drawing.Point(7, 12)
        Me.lblRegisterDate.Name = "lblRegisterDate"
        Me.lblRegisterDate.Size = New System.Drawing.Size(56, 13)
        Me.lblRegisterDate.TabIndex = 0
        Me.lblRegisterDate.Text = "Date From"
        '
        'dtpDate1
        '
        Me.dtpDate1.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtpDate1.CalendarTrailingForeColor = System.Drawing.Color.White
        Me.dtpDate1.CustomFormat = "dd-MMM-yyyy"
        Me.dtpDate1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate1.Location = New System.Drawing.Point(69, 8)
        Me.dtpDate1.Name = "dtpDate1"
        Me.dtpDate1.Size = New System.Drawing.Size(113, 20)
        Me.dtpDate1.TabIndex = 1
        '
        'cboStatus
        '
        Me.cboStatus.BackColor = System.Drawing.Color.White
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.FormattingEnabled = True
        Me.cboStatus.Items.AddRange(New Object() {"ALL", "PAID", "RETURN", "PAYMENT"})
        Me.cboStatus.Location = New System.Drawing.Point(259, 34)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(113, 21)
        Me.cboStatus.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(197, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Status"
        '
        'btnSearch
        '
        Me.btnSearch.Image = Global.QuadeTo.My.Resources.Resources.search_26
        Me.btnSearch.Location = New System.Drawing.Point(389, 51)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(89, 35)
        Me.btnSearch.TabIndex = 13
        Me.btnSearch.Text = "&Search"
        Me.btnSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'cboShiftID
        '
        Me.cboShiftID.BackColor = System.Drawing.Color.White
        Me.cboShiftID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboShiftID.FormattingEnabled = True
        Me.cboShiftID.Items.AddRange(New Object() {"ALL", "01", "02", "03"})
        Me.cboShiftID.Location = New System.Drawing.Point(259, 65)
        Me.cboShiftID.Name = "cboShiftID"
        Me.cboShiftID.Size = New System.Drawing.Size(113, 21)
        Me.cboShiftID.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(197, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Shift ID"
        '
        'cboCashierID
        '
        Me.cboCashierID.BackColor = System.Drawing.Color.White
        Me.cboCashierID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCashierID.FormattingEnabled = True
        Me.cboCashierID.Location = New System.Drawing.Point(69, 65)
        Me.cboCashierID.Name = "cboCashierID"
        Me.cboCashierID.Size = New System.Drawing.Size(113, 21)
        Me.cboCashierID.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Cashier ID"
        '
        'cboUserID
        '
        Me.cboUserID.BackColor = System.Drawing.Color.White
        Me.cboUserID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUserID.FormattingEnabled = True
        Me.cboUserID.Location = New System.Drawing.Point(69, 34)
        Me.cboUserID.Name = "cboUserID"
        Me.cboUserID.Size = New System.Drawing.Size(113, 21)
        Me.cboUserID.TabIndex = 6
        '
        'lblAccessGrp
        '
        Me.lblAccessGrp.AutoSize = True
        Me.lblAccessGrp.Location = New System.Drawing.Point(7, 38)
        Me.lblAccessGrp.Name = "lblAccessGrp"
        Me.lblAccessGrp.Size = New System.Drawing.Size(43, 13)
        Me.lblAccessGrp.TabIndex = 5
        Me.lblAccessGrp.Text = "User ID"
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(578, 3)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(376, 36)
        Me.lblTitle.TabIndex = 4
        Me.lblTitle.Text = "Today Sales"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dg1
        '
        Me.dg1.AllowUserToAddRows = False
        Me.dg1.AllowUserToDeleteRows = False
        Me.dg1.AllowUserToResizeRows = False
        Me.dg1.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_BPPNo, Me.dg1_Sts, Me.dg1_BPPDate, Me.dg1_ShiftID, Me.dg1_UserID, Me.dg1_CashierID, Me.dg1_BillAmount, Me.dg1_Payment, Me.dg1_Change})
        Me.dg1.EnableHeadersVisualStyles = False
        Me.dg1.Location = New System.Drawing.Point(3, 95)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(956, 278)
        Me.dg1.TabIndex = 1
        '
        'dg1_No
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_No.DefaultCellStyle = DataGridViewCellStyle1
        Me.dg1_No.HeaderText = "No"
        Me.dg1_No.Name = "dg1_No"
        Me.dg1_No.ReadOnly = True
        Me.dg1_No.Width = 40
        '
        'dg1_BPPNo
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_BPPNo.DefaultCellStyle = DataGridViewCellStyle6
        Me.dg1_BPPNo.HeaderText = "Receipt No"
        Me.dg1_BPPNo.Name = "dg1_BPPNo"
        Me.dg1_BPPNo.ReadOnly = True
        Me.dg1_BPPNo.Width = 110
        '
        'dg1_Sts
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_Sts.DefaultCellStyle = DataGridViewCellStyle13
        Me.dg1_Sts.HeaderText = "Status"
        Me.dg1_Sts.Name = "dg1_Sts"
        Me.dg1_Sts.ReadOnly = True
        Me.dg1_Sts.Width = 70
        '
        'dg1_BPPDate
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_BPPDate.DefaultCellStyle = DataGridViewCellStyle5
        Me.dg1_BPPDate.HeaderText = "Receipt Date"
        Me.dg1_BPPDate.Name = "dg1_BPPDate"
        Me.dg1_BPPDate.ReadOnly = True
        '
        'dg1_ShiftID
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_ShiftID.DefaultCellStyle = DataGridViewCellStyle4
        Me.dg1_ShiftID.HeaderText = "Shift"
        Me.dg1_ShiftID.Name = "dg1_ShiftID"
        Me.dg1_ShiftID.ReadOnly = True
        Me.dg1_ShiftID.Width = 60
        '
        'dg1_UserID
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dg1_UserID.DefaultCellStyle = DataGridViewCellStyle2
        Me.dg1_UserID.HeaderText = "User"
        Me.dg1_UserID.Name = "dg1_UserID"
        Me.dg1_UserID.ReadOnly = True
        '
        'dg1_CashierID
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_CashierID.DefaultCellStyle = DataGridViewCellStyle3
        Me.dg1_CashierID.HeaderText = "Cashier"
        Me.dg1_CashierID.Name = "dg1_CashierID"
        Me.dg1_CashierID.ReadOnly = True
        Me.dg1_CashierID.Width = 60
        '
        'dg1_BillAmount
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_BillAmount.DefaultCellStyle = DataGridViewCellStyle7
        Me.dg1_BillAmount.HeaderText = "Bill Amount"
        Me.dg1_BillAmount.Name = "dg1_BillAmount"
        Me.dg1_BillAmount.ReadOnly = True
        '
        'dg1_Payment
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_Payment.DefaultCellStyle = DataGridViewCellStyle8
        Me.dg1_Payment.HeaderText = "Payment"
        Me.dg1_Payment.Name = "dg1_Payment"
        Me.dg1_Payment.ReadOnly = True
        '
        'dg1_Change
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_Change.DefaultCellStyle = DataGridViewCellStyle9
        Me.dg1_Change.HeaderText = "Change"
        Me.dg1_Change.Name = "dg1_Change"
        Me.dg1_Change.ReadOnly = True
        '
        'dg2
        '
        Me.dg2.AllowUserToAddRows = False
        Me.dg2.AllowUserToDeleteRows = False
        Me.dg2.AllowUserToResizeRows = False
        Me.dg2.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dg2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg2_No, Me.dg2_Product, Me.dg2_Description, Me.dg2_Qty, Me.dg2_Price, Me.dg2_TaxRate, Me.dg2_TaxAmt, Me.dg2_SubTotal})
        Me.dg2.EnableHeadersVisualStyles = False
        Me.dg2.Location = New System.Drawing.Point(3, 406)
        Me.dg2.MultiSelect = False
        Me.dg2.Name = "dg2"
        Me.dg2.ReadOnly = True
        Me.dg2.RowHeadersVisible = False
        Me.dg2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg2.Size = New System.Drawing.Size(585, 222)
        Me.dg2.TabIndex = 3
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnRePrintReceipt)
        Me.Panel1.Controls.Add(Me.btnExit)
        Me.Panel1.Location = New System.Drawing.Point(3, 631)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(956, 49)
        Me.Panel1.TabIndex = 5
        '
        'btnRePrintReceipt
        '
        Me.btnRePrintReceipt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRePrintReceipt.Image = Global.QuadeTo.My.Resources.Resources.printer_26
        Me.btnRePrintReceipt.Location = New System.Drawing.Point(760, 3)
        Me.btnRePrintReceipt.Name = "btnRePrintReceipt"
        Me.btnRePrintReceipt.Size = New System.Drawing.Size(99, 43)
        Me.btnRePrintReceipt.TabIndex = 0
        Me.btnRePrintReceipt.Text = "&RePrint Receipt"
        Me.btnRePrintReceipt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnRePrintReceipt.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Image = Global.QuadeTo.My.Resources.Resources.delete_26
        Me.btnExit.Location = New System.Drawing.Point(865, 3)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(89, 43)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "E&xit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(72, 171)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(100, 20)
        Me.txtID.TabIndex = 2
        Me.txtID.Visible = False
        '
        'dg3
        '
        Me.dg3.AllowUserToAddRows = False
        Me.dg3.AllowUserToDeleteRows = False
        Me.dg3.AllowUserToResizeRows = False
        Me.dg3.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dg3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg3_No, Me.dg3_PaymentMethod, Me.dg3_Amount, Me.dg3_RefNo, Me.dg3_EDCName, Me.dg3_CardNo, Me.dg1_CardType, Me.dg3_VerifyNo})
        Me.dg3.EnableHeadersVisualStyles = False
        Me.dg3.Location = New System.Drawing.Point(594, 406)
        Me.dg3.MultiSelect = False
        Me.dg3.Name = "dg3"
        Me.dg3.ReadOnly = True
        Me.dg3.RowHeadersVisible = False
        Me.dg3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg3.Size = New System.Drawing.Size(365, 222)
        Me.dg3.TabIndex = 4
        '
        'dg3_No
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg3_No.DefaultCellStyle = DataGridViewCellStyle15
        Me.dg3_No.HeaderText = "No"
        Me.dg3_No.Name = "dg3_No"
        Me.dg3_No.ReadOnly = True
        Me.dg3_No.Width = 40
        '
        'dg3_PaymentMethod
        '
        Me.dg3_PaymentMethod.HeaderText = "Method"
        Me.dg3_PaymentMethod.Name = "dg3_PaymentMethod"
        Me.dg3_PaymentMethod.ReadOnly = True
        '
        'dg3_Amount
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg3_Amount.DefaultCellStyle = DataGridViewCellStyle16
        Me.dg3_Amount.HeaderText = "Amount"
        Me.dg3_Amount.Name = "dg3_Amount"
        Me.dg3_Amount.ReadOnly = True
        '
        'dg3_RefNo
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg3_RefNo.DefaultCellStyle = DataGridViewCellStyle17
        Me.dg3_RefNo.HeaderText = "Ref No"
        Me.dg3_RefNo.Name = "dg3_RefNo"
        Me.dg3_RefNo.ReadOnly = True
        '
        'dg3_EDCName
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dg3_EDCName.DefaultCellStyle = DataGridViewCellStyle18
        Me.dg3_EDCName.HeaderText = "EDC"
        Me.dg3_EDCName.Name = "dg3_EDCName"
        Me.dg3_EDCName.ReadOnly = True
        Me.dg3_EDCName.Width = 200
        '
        'dg3_CardNo
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg3_CardNo.DefaultCellStyle = DataGridViewCellStyle19
        Me.dg3_CardNo.HeaderText = "Card No"
        Me.dg3_CardNo.Name = "dg3_CardNo"
        Me.dg3_CardNo.ReadOnly = True
        Me.dg3_CardNo.Width = 150
        '
        'dg1_CardType
        '
        Me.dg1_CardType.HeaderText = "CardType"
        Me.dg1_CardType.Name = "dg1_CardType"
        Me.dg1_CardType.ReadOnly = True
        '
        'dg3_VerifyNo
        '
        Me.dg3_VerifyNo.HeaderText = "Verify No"
        Me.dg3_VerifyNo.Name = "dg3_VerifyNo"
        Me.dg3_VerifyNo.ReadOnly = True
        '
        'pdReceipt
        '
        '
        'lblAmount
        '
        Me.lblAmount.AutoSize = True
        Me.lblAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmount.Location = New System.Drawing.Point(870, 376)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(89, 20)
        Me.lblAmount.TabIndex = 12
        Me.lblAmount.Text = "99,999,999"
        Me.lblAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(741, 376)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 20)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Total Amount :"
        '
        'dg2_No
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg2_No.DefaultCellStyle = DataGridViewCellStyle12
        Me.dg2_No.HeaderText = "No"
        Me.dg2_No.Name = "dg2_No"
        Me.dg2_No.ReadOnly = True
        Me.dg2_No.Width = 40
        '
        'dg2_Product
        '
        Me.dg2_Product.HeaderText = "Product"
        Me.dg2_Product.Name = "dg2_Product"
        Me.dg2_Product.ReadOnly = True
        Me.dg2_Product.Width = 90
        '
        'dg2_Description
        '
        Me.dg2_Description.HeaderText = "Description"
        Me.dg2_Description.Name = "dg2_Description"
        Me.dg2_Description.ReadOnly = True
        Me.dg2_Description.Width = 230
        '
        'dg2_Qty
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_Qty.DefaultCellStyle = DataGridViewCellStyle20
        Me.dg2_Qty.HeaderText = "Qty"
        Me.dg2_Qty.Name = "dg2_Qty"
        Me.dg2_Qty.ReadOnly = True
        Me.dg2_Qty.Width = 60
        '
        'dg2_Price
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_Price.DefaultCellStyle = DataGridViewCellStyle21
        Me.dg2_Price.HeaderText = "Price"
        Me.dg2_Price.Name = "dg2_Price"
        Me.dg2_Price.ReadOnly = True
        Me.dg2_Price.Width = 90
        '
        'dg2_TaxRate
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_TaxRate.DefaultCellStyle = DataGridViewCellStyle22
        Me.dg2_TaxRate.HeaderText = "Tax Rate"
        Me.dg2_TaxRate.Name = "dg2_TaxRate"
        Me.dg2_TaxRate.ReadOnly = True
        Me.dg2_TaxRate.Width = 80
        '
        'dg2_TaxAmt
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_TaxAmt.DefaultCellStyle = DataGridViewCellStyle23
        Me.dg2_TaxAmt.HeaderText = "Tax Amount"
        Me.dg2_TaxAmt.Name = "dg2_TaxAmt"
        Me.dg2_TaxAmt.ReadOnly = True
        '
        'dg2_SubTotal
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_SubTotal.DefaultCellStyle = DataGridViewCellStyle24
        Me.dg2_SubTotal.HeaderText = "Sub Total"
        Me.dg2_SubTotal.Name = "dg2_SubTotal"
        Me.dg2_SubTotal.ReadOnly = True
        '
        'frmTrn_BPPTodaySales
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(962, 682)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.dg3)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.dg2)
        Me.Controls.Add(Me.dg1)
        Me.Controls.Add(Me.pnlHeader)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTrn_BPPTodaySales"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Today Payment Point Transactions"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents cboShiftID As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboCashierID As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboUserID As System.Windows.Forms.ComboBox
    Friend WithEvents lblAccessGrp As System.Windows.Forms.Label
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents dg2 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnRePrintReceipt As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents cboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents dg3 As System.Windows.Forms.DataGridView
    Friend WithEvents pdReceipt As System.Drawing.Printing.PrintDocument
    Friend WithEvents dtpDate2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblRegisterDate As System.Windows.Forms.Label
    Friend WithEvents dtpDate1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dg1_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_BPPNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Sts As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_BPPDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ShiftID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_UserID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_CashierID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_BillAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Payment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Change As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_PaymentMethod As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_RefNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_EDCName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_CardNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_CardType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_VerifyNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Product As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Description As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Price As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_TaxRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_TaxAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_SubTotal As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

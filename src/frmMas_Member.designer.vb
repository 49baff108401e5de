<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMas_Member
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMas_Member))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.pnlBtn = New System.Windows.Forms.Panel()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.pnlSave = New System.Windows.Forms.Panel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_StsActive = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dg1_Id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlData = New System.Windows.Forms.Panel()
        Me.lblUpdate = New System.Windows.Forms.Label()
        Me.lblEntry = New System.Windows.Forms.Label()
        Me.pnlData2 = New System.Windows.Forms.Panel()
        Me.txtCredit = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtDeposit = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtCountPoint = New System.Windows.Forms.TextBox()
        Me.txtPlafond = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDiscRate = New System.Windows.Forms.TextBox()
        Me.txtKTPNo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblBirthDate = New System.Windows.Forms.Label()
        Me.dtpBirthDate = New System.Windows.Forms.DateTimePicker()
        Me.lblExpDate = New System.Windows.Forms.Label()
        Me.dtpExpDate = New System.Windows.Forms.DateTimePicker()
        Me.lblRegisterDate = New System.Windows.Forms.Label()
        Me.dtpRegisterDate = New System.Windows.Forms.DateTimePicker()
        Me.lblBarcode = New System.Windows.Forms.Label()
        Me.lblID = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtMobile = New System.Windows.Forms.TextBox()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.chkStsActive = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.lblMbrGrp = New System.Windows.Forms.Label()
        Me.txtBarcode = New System.Windows.Forms.TextBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboMbrGroup = New System.Windows.Forms.ComboBox()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.pnlHeader.SuspendLayout()
        Me.pnlBtn.SuspendLayout()
        Me.pnlSave.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlData.SuspendLayout()
        Me.pnlData2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHeader.Controls.Add(Me.btnSearch)
        Me.pnlHeader.Controls.Add(Me.pnlBtn)
        Me.pnlHeader.Controls.Add(Me.txtSearch)
        Me.pnlHeader.Controls.Add(Me.pnlSave)
        Me.pnlHeader.Controls.Add(Me.Label1)
        Me.pnlHeader.Controls.Add(Me.lblTitle)
        Me.pnlHeader.Location = New System.Drawing.Point(3, 3)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(908, 76)
        Me.pnlHeader.TabIndex = 0
        '
        'btnSearch
        '
        Me.btnSearch.Image = My.Resources.Resources.search_13
        Me.btnSearch.Location = New System.Drawing.Point(348, 43)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(28, 26)
        Me.btnSearch.TabIndex = 50
        Me.btnSearch.Text = "&"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'pnlBtn
        '
        Me.pnlBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlBtn.Controls.Add(Me.btnAdd)
        Me.pnlBtn.Controls.Add(Me.btnEdit)
        Me.pnlBtn.Controls.Add(Me.btnDelete)
        Me.pnlBtn.Controls.Add(Me.btnExit)
        Me.pnlBtn.Location = New System.Drawing.Point(529, 3)
        Me.pnlBtn.Name = "pnlBtn"
        Me.pnlBtn.Size = New System.Drawing.Size(376, 44)
        Me.pnlBtn.TabIndex = 48
        '
        'btnAdd
        '
        Me.btnAdd.Image = CType(resources.GetObject("btnAdd.Image"), System.Drawing.Image)
        Me.btnAdd.Location = New System.Drawing.Point(1, 3)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(89, 38)
        Me.btnAdd.TabIndex = 0
        Me.btnAdd.Text = "&Add"
        Me.btnAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Image = CType(resources.GetObject("btnEdit.Image"), System.Drawing.Image)
        Me.btnEdit.Location = New System.Drawing.Point(96, 3)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(89, 38)
        Me.btnEdit.TabIndex = 1
        Me.btnEdit.Text = "&Edit"
        Me.btnEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.Location = New System.Drawing.Point(191, 3)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(89, 38)
        Me.btnDelete.TabIndex = 2
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Image = CType(resources.GetObject("btnExit.Image"), System.Drawing.Image)
        Me.btnExit.Location = New System.Drawing.Point(286, 3)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(89, 38)
        Me.btnExit.TabIndex = 3
        Me.btnExit.Text = "E&xit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        Me.txtSearch.BackColor = System.Drawing.Color.White
        Me.txtSearch.Location = New System.Drawing.Point(97, 47)
        Me.txtSearch.MaxLength = 100
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(245, 20)
        Me.txtSearch.TabIndex = 6
        '
        'pnlSave
        '
        Me.pnlSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSave.Controls.Add(Me.btnSave)
        Me.pnlSave.Controls.Add(Me.btnCancel)
        Me.pnlSave.Location = New System.Drawing.Point(719, 47)
        Me.pnlSave.Name = "pnlSave"
        Me.pnlSave.Size = New System.Drawing.Size(186, 44)
        Me.pnlSave.TabIndex = 2
        Me.pnlSave.Visible = False
        '
        'btnSave
        '
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.Location = New System.Drawing.Point(1, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(89, 38)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "&Save"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.Location = New System.Drawing.Point(96, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(89, 38)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Search"
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(3, 3)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(443, 36)
        Me.lblTitle.TabIndex = 4
        Me.lblTitle.Text = "Master Member"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dg1
        '
        Me.dg1.AllowUserToAddRows = False
        Me.dg1.AllowUserToDeleteRows = False
        Me.dg1.AllowUserToResizeRows = False
        Me.dg1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dg1.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_StsActive, Me.dg1_Id, Me.dg1_Name})
        Me.dg1.EnableHeadersVisualStyles = False
        Me.dg1.Location = New System.Drawing.Point(3, 85)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(417, 553)
        Me.dg1.TabIndex = 1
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
        'dg1_StsActive
        '
        Me.dg1_StsActive.HeaderText = "Actv"
        Me.dg1_StsActive.Name = "dg1_StsActive"
        Me.dg1_StsActive.ReadOnly = True
        Me.dg1_StsActive.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1_StsActive.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dg1_StsActive.Width = 40
        '
        'dg1_Id
        '
        Me.dg1_Id.HeaderText = "Member ID"
        Me.dg1_Id.Name = "dg1_Id"
        Me.dg1_Id.ReadOnly = True
        '
        'dg1_Name
        '
        Me.dg1_Name.HeaderText = "Member Name"
        Me.dg1_Name.Name = "dg1_Name"
        Me.dg1_Name.ReadOnly = True
        Me.dg1_Name.Width = 200
        '
        'pnlData
        '
        Me.pnlData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlData.BackColor = System.Drawing.Color.White
        Me.pnlData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlData.Controls.Add(Me.lblUpdate)
        Me.pnlData.Controls.Add(Me.lblEntry)
        Me.pnlData.Controls.Add(Me.pnlData2)
        Me.pnlData.Controls.Add(Me.lblMode)
        Me.pnlData.Location = New System.Drawing.Point(426, 85)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Size = New System.Drawing.Size(483, 553)
        Me.pnlData.TabIndex = 2
        '
        'lblUpdate
        '
        Me.lblUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblUpdate.AutoSize = True
        Me.lblUpdate.Location = New System.Drawing.Point(3, 536)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(57, 13)
        Me.lblUpdate.TabIndex = 38
        Me.lblUpdate.Text = "Update By"
        '
        'lblEntry
        '
        Me.lblEntry.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEntry.AutoSize = True
        Me.lblEntry.Location = New System.Drawing.Point(3, 517)
        Me.lblEntry.Name = "lblEntry"
        Me.lblEntry.Size = New System.Drawing.Size(46, 13)
        Me.lblEntry.TabIndex = 37
        Me.lblEntry.Text = "Entry By"
        '
        'pnlData2
        '
        Me.pnlData2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlData2.AutoScroll = True
        Me.pnlData2.Controls.Add(Me.txtCredit)
        Me.pnlData2.Controls.Add(Me.Label13)
        Me.pnlData2.Controls.Add(Me.txtDeposit)
        Me.pnlData2.Controls.Add(Me.Label11)
        Me.pnlData2.Controls.Add(Me.Label12)
        Me.pnlData2.Controls.Add(Me.txtCountPoint)
        Me.pnlData2.Controls.Add(Me.txtPlafond)
        Me.pnlData2.Controls.Add(Me.Label9)
        Me.pnlData2.Controls.Add(Me.Label6)
        Me.pnlData2.Controls.Add(Me.txtDiscRate)
        Me.pnlData2.Controls.Add(Me.txtKTPNo)
        Me.pnlData2.Controls.Add(Me.Label4)
        Me.pnlData2.Controls.Add(Me.lblBirthDate)
        Me.pnlData2.Controls.Add(Me.dtpBirthDate)
        Me.pnlData2.Controls.Add(Me.lblExpDate)
        Me.pnlData2.Controls.Add(Me.dtpExpDate)
        Me.pnlData2.Controls.Add(Me.lblRegisterDate)
        Me.pnlData2.Controls.Add(Me.dtpRegisterDate)
        Me.pnlData2.Controls.Add(Me.lblBarcode)
        Me.pnlData2.Controls.Add(Me.lblID)
        Me.pnlData2.Controls.Add(Me.Label5)
        Me.pnlData2.Controls.Add(Me.txtEmail)
        Me.pnlData2.Controls.Add(Me.Label10)
        Me.pnlData2.Controls.Add(Me.txtMobile)
        Me.pnlData2.Controls.Add(Me.txtPhone)
        Me.pnlData2.Controls.Add(Me.txtID)
        Me.pnlData2.Controls.Add(Me.chkStsActive)
        Me.pnlData2.Controls.Add(Me.Label3)
        Me.pnlData2.Controls.Add(Me.lblName)
        Me.pnlData2.Controls.Add(Me.txtAddress)
        Me.pnlData2.Controls.Add(Me.lblMbrGrp)
        Me.pnlData2.Controls.Add(Me.txtBarcode)
        Me.pnlData2.Controls.Add(Me.txtName)
        Me.pnlData2.Controls.Add(Me.Label2)
        Me.pnlData2.Controls.Add(Me.cboMbrGroup)
        Me.pnlData2.Location = New System.Drawing.Point(0, 32)
        Me.pnlData2.Name = "pnlData2"
        Me.pnlData2.Size = New System.Drawing.Size(478, 482)
        Me.pnlData2.TabIndex = 1
        '
        'txtCredit
        '
        Me.txtCredit.BackColor = System.Drawing.Color.White
        Me.txtCredit.Location = New System.Drawing.Point(114, 399)
        Me.txtCredit.MaxLength = 0
        Me.txtCredit.Name = "txtCredit"
        Me.txtCredit.Size = New System.Drawing.Size(140, 20)
        Me.txtCredit.TabIndex = 34
        Me.txtCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCredit.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 402)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(34, 13)
        Me.Label13.TabIndex = 33
        Me.Label13.Text = "Credit"
        Me.Label13.Visible = False
        '
        'txtDeposit
        '
        Me.txtDeposit.BackColor = System.Drawing.Color.White
        Me.txtDeposit.Location = New System.Drawing.Point(294, 373)
        Me.txtDeposit.MaxLength = 0
        Me.txtDeposit.Name = "txtDeposit"
        Me.txtDeposit.Size = New System.Drawing.Size(140, 20)
        Me.txtDeposit.TabIndex = 32
        Me.txtDeposit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDeposit.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(226, 376)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(43, 13)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "Deposit"
        Me.Label11.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 376)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(62, 13)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "Count Point"
        '
        'txtCountPoint
        '
        Me.txtCountPoint.BackColor = System.Drawing.Color.White
        Me.txtCountPoint.Location = New System.Drawing.Point(114, 373)
        Me.txtCountPoint.MaxLength = 0
        Me.txtCountPoint.Name = "txtCountPoint"
        Me.txtCountPoint.Size = New System.Drawing.Size(72, 20)
        Me.txtCountPoint.TabIndex = 30
        Me.txtCountPoint.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPlafond
        '
        Me.txtPlafond.BackColor = System.Drawing.Color.White
        Me.txtPlafond.Location = New System.Drawing.Point(295, 347)
        Me.txtPlafond.MaxLength = 0
        Me.txtPlafond.Name = "txtPlafond"
        Me.txtPlafond.Size = New System.Drawing.Size(140, 20)
        Me.txtPlafond.TabIndex = 28
        Me.txtPlafond.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(226, 350)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 13)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Plafond"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 350)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 13)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Discount (%)"
        '
        'txtDiscRate
        '
        Me.txtDiscRate.BackColor = System.Drawing.Color.White
        Me.txtDiscRate.Location = New System.Drawing.Point(114, 347)
        Me.txtDiscRate.MaxLength = 0
        Me.txtDiscRate.Name = "txtDiscRate"
        Me.txtDiscRate.Size = New System.Drawing.Size(72, 20)
        Me.txtDiscRate.TabIndex = 26
        Me.txtDiscRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtKTPNo
        '
        Me.txtKTPNo.BackColor = System.Drawing.Color.White
        Me.txtKTPNo.Location = New System.Drawing.Point(114, 192)
        Me.txtKTPNo.MaxLength = 20
        Me.txtKTPNo.Name = "txtKTPNo"
        Me.txtKTPNo.Size = New System.Drawing.Size(319, 20)
        Me.txtKTPNo.TabIndex = 16
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 195)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "KTP No"
        '
        'lblBirthDate
        '
        Me.lblBirthDate.AutoSize = True
        Me.lblBirthDate.Location = New System.Drawing.Point(10, 170)
        Me.lblBirthDate.Name = "lblBirthDate"
        Me.lblBirthDate.Size = New System.Drawing.Size(54, 13)
        Me.lblBirthDate.TabIndex = 13
        Me.lblBirthDate.Text = "Birth Date"
        '
        'dtpBirthDate
        '
        Me.dtpBirthDate.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtpBirthDate.CalendarTrailingForeColor = System.Drawing.Color.White
        Me.dtpBirthDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpBirthDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpBirthDate.Location = New System.Drawing.Point(114, 166)
        Me.dtpBirthDate.Name = "dtpBirthDate"
        Me.dtpBirthDate.Size = New System.Drawing.Size(139, 20)
        Me.dtpBirthDate.TabIndex = 14
        '
        'lblExpDate
        '
        Me.lblExpDate.AutoSize = True
        Me.lblExpDate.Location = New System.Drawing.Point(10, 144)
        Me.lblExpDate.Name = "lblExpDate"
        Me.lblExpDate.Size = New System.Drawing.Size(68, 13)
        Me.lblExpDate.TabIndex = 11
        Me.lblExpDate.Text = "Expired Date"
        '
        'dtpExpDate
        '
        Me.dtpExpDate.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtpExpDate.CalendarTrailingForeColor = System.Drawing.Color.White
        Me.dtpExpDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpExpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpExpDate.Location = New System.Drawing.Point(114, 140)
        Me.dtpExpDate.Name = "dtpExpDate"
        Me.dtpExpDate.Size = New System.Drawing.Size(139, 20)
        Me.dtpExpDate.TabIndex = 12
        '
        'lblRegisterDate
        '
        Me.lblRegisterDate.AutoSize = True
        Me.lblRegisterDate.Location = New System.Drawing.Point(10, 118)
        Me.lblRegisterDate.Name = "lblRegisterDate"
        Me.lblRegisterDate.Size = New System.Drawing.Size(72, 13)
        Me.lblRegisterDate.TabIndex = 9
        Me.lblRegisterDate.Text = "Register Date"
        '
        'dtpRegisterDate
        '
        Me.dtpRegisterDate.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtpRegisterDate.CalendarTrailingForeColor = System.Drawing.Color.White
        Me.dtpRegisterDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpRegisterDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRegisterDate.Location = New System.Drawing.Point(114, 114)
        Me.dtpRegisterDate.Name = "dtpRegisterDate"
        Me.dtpRegisterDate.Size = New System.Drawing.Size(139, 20)
        Me.dtpRegisterDate.TabIndex = 10
        '
        'lblBarcode
        '
        Me.lblBarcode.AutoSize = True
        Me.lblBarcode.Location = New System.Drawing.Point(10, 64)
        Me.lblBarcode.Name = "lblBarcode"
        Me.lblBarcode.Size = New System.Drawing.Size(64, 13)
        Me.lblBarcode.TabIndex = 5
        Me.lblBarcode.Text = "Barcode No"
        '
        'lblID
        '
        Me.lblID.AutoSize = True
        Me.lblID.Location = New System.Drawing.Point(10, 12)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(59, 13)
        Me.lblID.TabIndex = 0
        Me.lblID.Text = "Member ID"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 298)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Mobile"
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.Color.White
        Me.txtEmail.Location = New System.Drawing.Point(114, 321)
        Me.txtEmail.MaxLength = 50
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(320, 20)
        Me.txtEmail.TabIndex = 24
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 324)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(32, 13)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "Email"
        '
        'txtMobile
        '
        Me.txtMobile.BackColor = System.Drawing.Color.White
        Me.txtMobile.Location = New System.Drawing.Point(114, 295)
        Me.txtMobile.MaxLength = 20
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.Size = New System.Drawing.Size(140, 20)
        Me.txtMobile.TabIndex = 22
        '
        'txtPhone
        '
        Me.txtPhone.BackColor = System.Drawing.Color.White
        Me.txtPhone.Location = New System.Drawing.Point(114, 269)
        Me.txtPhone.MaxLength = 20
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(140, 20)
        Me.txtPhone.TabIndex = 20
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.White
        Me.txtID.Location = New System.Drawing.Point(114, 9)
        Me.txtID.MaxLength = 20
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(140, 20)
        Me.txtID.TabIndex = 1
        '
        'chkStsActive
        '
        Me.chkStsActive.AutoSize = True
        Me.chkStsActive.Enabled = False
        Me.chkStsActive.Location = New System.Drawing.Point(379, 11)
        Me.chkStsActive.Name = "chkStsActive"
        Me.chkStsActive.Size = New System.Drawing.Size(56, 17)
        Me.chkStsActive.TabIndex = 2
        Me.chkStsActive.Text = "Active"
        Me.chkStsActive.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkStsActive.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 272)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Phone"
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(10, 38)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(76, 13)
        Me.lblName.TabIndex = 3
        Me.lblName.Text = "Member Name"
        '
        'txtAddress
        '
        Me.txtAddress.BackColor = System.Drawing.Color.White
        Me.txtAddress.Location = New System.Drawing.Point(114, 218)
        Me.txtAddress.MaxLength = 500
        Me.txtAddress.Multiline = True
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(320, 45)
        Me.txtAddress.TabIndex = 18
        '
        'lblMbrGrp
        '
        Me.lblMbrGrp.AutoSize = True
        Me.lblMbrGrp.Location = New System.Drawing.Point(10, 90)
        Me.lblMbrGrp.Name = "lblMbrGrp"
        Me.lblMbrGrp.Size = New System.Drawing.Size(77, 13)
        Me.lblMbrGrp.TabIndex = 7
        Me.lblMbrGrp.Text = "Member Group"
        '
        'txtBarcode
        '
        Me.txtBarcode.BackColor = System.Drawing.Color.White
        Me.txtBarcode.Location = New System.Drawing.Point(114, 61)
        Me.txtBarcode.MaxLength = 100
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Size = New System.Drawing.Size(320, 20)
        Me.txtBarcode.TabIndex = 6
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.White
        Me.txtName.Location = New System.Drawing.Point(114, 35)
        Me.txtName.MaxLength = 100
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(320, 20)
        Me.txtName.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 221)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Address"
        '
        'cboMbrGroup
        '
        Me.cboMbrGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMbrGroup.FormattingEnabled = True
        Me.cboMbrGroup.Items.AddRange(New Object() {"Zone 1", "Zone 2", "Zone 3", "Zone 4"})
        Me.cboMbrGroup.Location = New System.Drawing.Point(114, 87)
        Me.cboMbrGroup.Name = "cboMbrGroup"
        Me.cboMbrGroup.Size = New System.Drawing.Size(320, 21)
        Me.cboMbrGroup.TabIndex = 8
        '
        'lblMode
        '
        Me.lblMode.AutoSize = True
        Me.lblMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMode.Location = New System.Drawing.Point(4, 6)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(64, 16)
        Me.lblMode.TabIndex = 0
        Me.lblMode.Text = "lblMode"
        '
        'frmMas_Member
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(912, 640)
        Me.Controls.Add(Me.pnlData)
        Me.Controls.Add(Me.dg1)
        Me.Controls.Add(Me.pnlHeader)
        Me.Name = "frmMas_Member"
        Me.Text = "Master Member"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlBtn.ResumeLayout(False)
        Me.pnlSave.ResumeLayout(False)
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlData.ResumeLayout(False)
        Me.pnlData.PerformLayout()
        Me.pnlData2.ResumeLayout(False)
        Me.pnlData2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents pnlData As System.Windows.Forms.Panel
    Friend WithEvents pnlSave As System.Windows.Forms.Panel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents chkStsActive As System.Windows.Forms.CheckBox
    Friend WithEvents lblMbrGrp As System.Windows.Forms.Label
    Friend WithEvents cboMbrGroup As System.Windows.Forms.ComboBox
    Friend WithEvents txtBarcode As System.Windows.Forms.TextBox
    Friend WithEvents txtMobile As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlData2 As System.Windows.Forms.Panel
    Friend WithEvents lblBarcode As System.Windows.Forms.Label
    Friend WithEvents txtCredit As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtDeposit As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtCountPoint As System.Windows.Forms.TextBox
    Friend WithEvents txtPlafond As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDiscRate As System.Windows.Forms.TextBox
    Friend WithEvents txtKTPNo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblBirthDate As System.Windows.Forms.Label
    Friend WithEvents dtpBirthDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblExpDate As System.Windows.Forms.Label
    Friend WithEvents dtpExpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblRegisterDate As System.Windows.Forms.Label
    Friend WithEvents dtpRegisterDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dg1_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_StsActive As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dg1_Id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pnlBtn As System.Windows.Forms.Panel
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents lblUpdate As System.Windows.Forms.Label
    Friend WithEvents lblEntry As System.Windows.Forms.Label
End Class

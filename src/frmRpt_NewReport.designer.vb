Partial Class frmRpt_NewReport
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRpt_NewReport))
        Me.grp_Branch = New System.Windows.Forms.GroupBox()
        Me.grp_Closed = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboToClosed = New System.Windows.Forms.ComboBox()
        Me.cboFromClosed = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabBranch = New System.Windows.Forms.TabPage()
        Me.pnlBranch = New System.Windows.Forms.Panel()
        Me.chkNotZero = New System.Windows.Forms.CheckBox()
        Me.chkActiveOnly = New System.Windows.Forms.CheckBox()
        Me.lstBranch = New System.Windows.Forms.ListBox()
        Me.chkSelectAllBranch = New System.Windows.Forms.CheckBox()
        Me.btnAddBranch = New System.Windows.Forms.Button()
        Me.clstBranch = New System.Windows.Forms.CheckedListBox()
        Me.btnDellAllBranch = New System.Windows.Forms.Button()
        Me.txtBranch = New System.Windows.Forms.TextBox()
        Me.btnBranch = New System.Windows.Forms.Button()
        Me.btnDellBranch = New System.Windows.Forms.Button()
        Me.tabItem = New System.Windows.Forms.TabPage()
        Me.pnlItem = New System.Windows.Forms.Panel()
        Me.lstSelectItem = New System.Windows.Forms.ListBox()
        Me.chkSelectAllItem = New System.Windows.Forms.CheckBox()
        Me.btnAddItem = New System.Windows.Forms.Button()
        Me.clstItem = New System.Windows.Forms.CheckedListBox()
        Me.btnDelAllItem = New System.Windows.Forms.Button()
        Me.txtSearchItem2 = New System.Windows.Forms.TextBox()
        Me.btnSearchItem2 = New System.Windows.Forms.Button()
        Me.btnDelItem = New System.Windows.Forms.Button()
        Me.tabSupplier = New System.Windows.Forms.TabPage()
        Me.pnlSupplier = New System.Windows.Forms.Panel()
        Me.lstSupplier = New System.Windows.Forms.ListBox()
        Me.chkSelectAllSupplier = New System.Windows.Forms.CheckBox()
        Me.btnAddSupplier = New System.Windows.Forms.Button()
        Me.clstSupplier = New System.Windows.Forms.CheckedListBox()
        Me.btnDellAllSupplier = New System.Windows.Forms.Button()
        Me.txtSearchSupplier = New System.Windows.Forms.TextBox()
        Me.btnSupplier = New System.Windows.Forms.Button()
        Me.btnDellSupplier = New System.Windows.Forms.Button()
        Me.tabMember = New System.Windows.Forms.TabPage()
        Me.pnlMember = New System.Windows.Forms.Panel()
        Me.chkSelectAllMemberGroup = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSearchMGrp = New System.Windows.Forms.TextBox()
        Me.btnSearchMgrp = New System.Windows.Forms.Button()
        Me.clstMemberGroup = New System.Windows.Forms.CheckedListBox()
        Me.chkSelectAllMember = New System.Windows.Forms.CheckBox()
        Me.clstMember = New System.Windows.Forms.CheckedListBox()
        Me.txtSearchMember = New System.Windows.Forms.TextBox()
        Me.btnMember = New System.Windows.Forms.Button()
        Me.lblRptCaption = New System.Windows.Forms.Label()
        Me.lblCap_Filter = New System.Windows.Forms.Label()
        Me.cboFilter2 = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cboFilter = New System.Windows.Forms.ComboBox()
        Me.grp12_Rpt = New System.Windows.Forms.GroupBox()
        Me.dtp12_Date2 = New System.Windows.Forms.DateTimePicker()
        Me.dtp12_Date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.grp1_Rpt = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cbo1_RepType = New System.Windows.Forms.ComboBox()
        Me.dtp1_Date2 = New System.Windows.Forms.DateTimePicker()
        Me.dtp1_Date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.grp5_Rpt = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbo5_RepType = New System.Windows.Forms.ComboBox()
        Me.dtp5_Date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.grp0_Rpt = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cbo0_User = New System.Windows.Forms.ComboBox()
        Me.dtp0_Date2 = New System.Windows.Forms.DateTimePicker()
        Me.dtp0_Date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.grp9_Rpt = New System.Windows.Forms.GroupBox()
        Me.dtp9_Date2 = New System.Windows.Forms.DateTimePicker()
        Me.dtp9_Date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.grp10_Rpt = New System.Windows.Forms.GroupBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.cbo10_View = New System.Windows.Forms.ComboBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.cbo10_RepType = New System.Windows.Forms.ComboBox()
        Me.dtp10_Date2 = New System.Windows.Forms.DateTimePicker()
        Me.dtp10_Date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.grp11_Rpt = New System.Windows.Forms.GroupBox()
        Me.dtp11_Date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.SFD = New System.Windows.Forms.SaveFileDialog()
        Me.grp_ItemCat = New System.Windows.Forms.GroupBox()
        Me.clstItemCat2 = New System.Windows.Forms.CheckedListBox()
        Me.chkSelectAllCat = New System.Windows.Forms.CheckBox()
        Me.clstItemCat1 = New System.Windows.Forms.CheckedListBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.dtp7_Date1 = New System.Windows.Forms.DateTimePicker()
        Me.cbo7_RepType = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.dtp7_Date2 = New System.Windows.Forms.DateTimePicker()
        Me.cbo7_View = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txt7_MaxRow = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.grp7_Rpt = New System.Windows.Forms.GroupBox()
        Me.chkXLS = New System.Windows.Forms.CheckBox()
        Me.grp_Branch.SuspendLayout()
        Me.grp_Closed.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabBranch.SuspendLayout()
        Me.pnlBranch.SuspendLayout()
        Me.tabItem.SuspendLayout()
        Me.pnlItem.SuspendLayout()
        Me.tabSupplier.SuspendLayout()
        Me.pnlSupplier.SuspendLayout()
        Me.tabMember.SuspendLayout()
        Me.pnlMember.SuspendLayout()
        Me.grp12_Rpt.SuspendLayout()
        Me.grp1_Rpt.SuspendLayout()
        Me.grp5_Rpt.SuspendLayout()
        Me.grp0_Rpt.SuspendLayout()
        Me.grp9_Rpt.SuspendLayout()
        Me.grp10_Rpt.SuspendLayout()
        Me.grp11_Rpt.SuspendLayout()
        Me.grp_ItemCat.SuspendLayout()
        Me.grp7_Rpt.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp_Branch
        '
        Me.grp_Branch.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Branch.Controls.Add(Me.grp_Closed)
        Me.grp_Branch.Controls.Add(Me.TabControl1)
        Me.grp_Branch.Controls.Add(Me.lblRptCaption)
        Me.grp_Branch.Controls.Add(Me.lblCap_Filter)
        Me.grp_Branch.Controls.Add(Me.cboFilter2)
        Me.grp_Branch.Controls.Add(Me.Label26)
        Me.grp_Branch.Controls.Add(Me.cboFilter)
        Me.grp_Branch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp_Branch.Location = New System.Drawing.Point(2, 2)
        Me.grp_Branch.Name = "grp_Branch"
        Me.grp_Branch.Size = New System.Drawing.Size(860, 453)
        Me.grp_Branch.TabIndex = 5
        Me.grp_Branch.TabStop = False
        Me.grp_Branch.Text = "Select Branches, Supplier, and Items"
        '
        'grp_Closed
        '
        Me.grp_Closed.Controls.Add(Me.Label6)
        Me.grp_Closed.Controls.Add(Me.cboToClosed)
        Me.grp_Closed.Controls.Add(Me.cboFromClosed)
        Me.grp_Closed.Controls.Add(Me.Label8)
        Me.grp_Closed.Location = New System.Drawing.Point(408, 44)
        Me.grp_Closed.Name = "grp_Closed"
        Me.grp_Closed.Size = New System.Drawing.Size(443, 50)
        Me.grp_Closed.TabIndex = 29
        Me.grp_Closed.TabStop = False
        Me.grp_Closed.Text = "Closing Period"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 13)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "From:"
        '
        'cboToClosed
        '
        Me.cboToClosed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboToClosed.FormattingEnabled = True
        Me.cboToClosed.Location = New System.Drawing.Point(299, 20)
        Me.cboToClosed.Name = "cboToClosed"
        Me.cboToClosed.Size = New System.Drawing.Size(135, 21)
        Me.cboToClosed.TabIndex = 28
        '
        'cboFromClosed
        '
        Me.cboFromClosed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFromClosed.FormattingEnabled = True
        Me.cboFromClosed.Location = New System.Drawing.Point(71, 18)
        Me.cboFromClosed.Name = "cboFromClosed"
        Me.cboFromClosed.Size = New System.Drawing.Size(135, 21)
        Me.cboFromClosed.TabIndex = 27
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(234, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(23, 13)
        Me.Label8.TabIndex = 26
        Me.Label8.Text = "To:"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tabBranch)
        Me.TabControl1.Controls.Add(Me.tabItem)
        Me.TabControl1.Controls.Add(Me.tabSupplier)
        Me.TabControl1.Controls.Add(Me.tabMember)
        Me.TabControl1.Location = New System.Drawing.Point(3, 77)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(848, 373)
        Me.TabControl1.TabIndex = 13
        '
        'tabBranch
        '
        Me.tabBranch.Controls.Add(Me.pnlBranch)
        Me.tabBranch.Location = New System.Drawing.Point(4, 22)
        Me.tabBranch.Name = "tabBranch"
        Me.tabBranch.Padding = New System.Windows.Forms.Padding(3)
        Me.tabBranch.Size = New System.Drawing.Size(840, 347)
        Me.tabBranch.TabIndex = 0
        Me.tabBranch.Text = "Branch"
        Me.tabBranch.UseVisualStyleBackColor = True
        '
        'pnlBranch
        '
        Me.pnlBranch.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlBranch.Controls.Add(Me.chkNotZero)
        Me.pnlBranch.Controls.Add(Me.chkActiveOnly)
        Me.pnlBranch.Controls.Add(Me.lstBranch)
        Me.pnlBranch.Controls.Add(Me.chkSelectAllBranch)
        Me.pnlBranch.Controls.Add(Me.btnAddBranch)
        Me.pnlBranch.Controls.Add(Me.clstBranch)
        Me.pnlBranch.Controls.Add(Me.btnDellAllBranch)
        Me.pnlBranch.Controls.Add(Me.txtBranch)
        Me.pnlBranch.Controls.Add(Me.btnBranch)
        Me.pnlBranch.Controls.Add(Me.btnDellBranch)
        Me.pnlBranch.Location = New System.Drawing.Point(2, 0)
        Me.pnlBranch.Name = "pnlBranch"
        Me.pnlBranch.Size = New System.Drawing.Size(840, 347)
        Me.pnlBranch.TabIndex = 18
        '
        'chkNotZero
        '
        Me.chkNotZero.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkNotZero.AutoSize = True
        Me.chkNotZero.Location = New System.Drawing.Point(457, 324)
        Me.chkNotZero.Name = "chkNotZero"
        Me.chkNotZero.Size = New System.Drawing.Size(80, 17)
        Me.chkNotZero.TabIndex = 9
        Me.chkNotZero.Text = "Result <> 0"
        Me.chkNotZero.UseVisualStyleBackColor = True
        Me.chkNotZero.Visible = False
        '
        'chkActiveOnly
        '
        Me.chkActiveOnly.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkActiveOnly.AutoSize = True
        Me.chkActiveOnly.Checked = True
        Me.chkActiveOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkActiveOnly.Location = New System.Drawing.Point(86, 324)
        Me.chkActiveOnly.Name = "chkActiveOnly"
        Me.chkActiveOnly.Size = New System.Drawing.Size(80, 17)
        Me.chkActiveOnly.TabIndex = 8
        Me.chkActiveOnly.Text = "Active Only"
        Me.chkActiveOnly.UseVisualStyleBackColor = True
        '
        'lstBranch
        '
        Me.lstBranch.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstBranch.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstBranch.FormattingEnabled = True
        Me.lstBranch.ItemHeight = 14
        Me.lstBranch.Location = New System.Drawing.Point(457, 10)
        Me.lstBranch.Name = "lstBranch"
        Me.lstBranch.Size = New System.Drawing.Size(376, 298)
        Me.lstBranch.TabIndex = 7
        '
        'chkSelectAllBranch
        '
        Me.chkSelectAllBranch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSelectAllBranch.AutoSize = True
        Me.chkSelectAllBranch.Location = New System.Drawing.Point(10, 324)
        Me.chkSelectAllBranch.Name = "chkSelectAllBranch"
        Me.chkSelectAllBranch.Size = New System.Drawing.Size(70, 17)
        Me.chkSelectAllBranch.TabIndex = 3
        Me.chkSelectAllBranch.Text = "Select All"
        Me.chkSelectAllBranch.UseVisualStyleBackColor = True
        '
        'btnAddBranch
        '
        Me.btnAddBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddBranch.Location = New System.Drawing.Point(407, 48)
        Me.btnAddBranch.Name = "btnAddBranch"
        Me.btnAddBranch.Size = New System.Drawing.Size(44, 36)
        Me.btnAddBranch.TabIndex = 4
        Me.btnAddBranch.Text = ">"
        Me.btnAddBranch.UseVisualStyleBackColor = True
        '
        'clstBranch
        '
        Me.clstBranch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.clstBranch.CheckOnClick = True
        Me.clstBranch.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clstBranch.FormattingEnabled = True
        Me.clstBranch.Location = New System.Drawing.Point(8, 36)
        Me.clstBranch.Name = "clstBranch"
        Me.clstBranch.Size = New System.Drawing.Size(393, 276)
        Me.clstBranch.TabIndex = 2
        '
        'btnDellAllBranch
        '
        Me.btnDellAllBranch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDellAllBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDellAllBranch.Location = New System.Drawing.Point(407, 255)
        Me.btnDellAllBranch.Name = "btnDellAllBranch"
        Me.btnDellAllBranch.Size = New System.Drawing.Size(44, 36)
        Me.btnDellAllBranch.TabIndex = 6
        Me.btnDellAllBranch.Text = "<<"
        Me.btnDellAllBranch.UseVisualStyleBackColor = True
        '
        'txtBranch
        '
        Me.txtBranch.BackColor = System.Drawing.Color.White
        Me.txtBranch.Location = New System.Drawing.Point(8, 10)
        Me.txtBranch.MaxLength = 20
        Me.txtBranch.Name = "txtBranch"
        Me.txtBranch.Size = New System.Drawing.Size(359, 20)
        Me.txtBranch.TabIndex = 0
        '
        'btnBranch
        '
        Me.btnBranch.Image = CType(resources.GetObject("btnBranch.Image"), System.Drawing.Image)
        Me.btnBranch.Location = New System.Drawing.Point(373, 6)
        Me.btnBranch.Name = "btnBranch"
        Me.btnBranch.Size = New System.Drawing.Size(28, 26)
        Me.btnBranch.TabIndex = 1
        Me.btnBranch.Text = "&"
        Me.btnBranch.UseVisualStyleBackColor = True
        '
        'btnDellBranch
        '
        Me.btnDellBranch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDellBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDellBranch.Location = New System.Drawing.Point(407, 213)
        Me.btnDellBranch.Name = "btnDellBranch"
        Me.btnDellBranch.Size = New System.Drawing.Size(44, 36)
        Me.btnDellBranch.TabIndex = 5
        Me.btnDellBranch.Text = "<"
        Me.btnDellBranch.UseVisualStyleBackColor = True
        '
        'tabItem
        '
        Me.tabItem.Controls.Add(Me.pnlItem)
        Me.tabItem.Location = New System.Drawing.Point(4, 22)
        Me.tabItem.Name = "tabItem"
        Me.tabItem.Padding = New System.Windows.Forms.Padding(3)
        Me.tabItem.Size = New System.Drawing.Size(840, 347)
        Me.tabItem.TabIndex = 1
        Me.tabItem.Text = "Item"
        Me.tabItem.UseVisualStyleBackColor = True
        '
        'pnlItem
        '
        Me.pnlItem.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlItem.Controls.Add(Me.lstSelectItem)
        Me.pnlItem.Controls.Add(Me.chkSelectAllItem)
        Me.pnlItem.Controls.Add(Me.btnAddItem)
        Me.pnlItem.Controls.Add(Me.clstItem)
        Me.pnlItem.Controls.Add(Me.btnDelAllItem)
        Me.pnlItem.Controls.Add(Me.txtSearchItem2)
        Me.pnlItem.Controls.Add(Me.btnSearchItem2)
        Me.pnlItem.Controls.Add(Me.btnDelItem)
        Me.pnlItem.Location = New System.Drawing.Point(0, 0)
        Me.pnlItem.Name = "pnlItem"
        Me.pnlItem.Size = New System.Drawing.Size(840, 347)
        Me.pnlItem.TabIndex = 16
        '
        'lstSelectItem
        '
        Me.lstSelectItem.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstSelectItem.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSelectItem.FormattingEnabled = True
        Me.lstSelectItem.ItemHeight = 14
        Me.lstSelectItem.Location = New System.Drawing.Point(457, 10)
        Me.lstSelectItem.Name = "lstSelectItem"
        Me.lstSelectItem.Size = New System.Drawing.Size(376, 312)
        Me.lstSelectItem.TabIndex = 7
        '
        'chkSelectAllItem
        '
        Me.chkSelectAllItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSelectAllItem.AutoSize = True
        Me.chkSelectAllItem.Location = New System.Drawing.Point(10, 324)
        Me.chkSelectAllItem.Name = "chkSelectAllItem"
        Me.chkSelectAllItem.Size = New System.Drawing.Size(70, 17)
        Me.chkSelectAllItem.TabIndex = 3
        Me.chkSelectAllItem.Text = "Select All"
        Me.chkSelectAllItem.UseVisualStyleBackColor = True
        '
        'btnAddItem
        '
        Me.btnAddItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddItem.Location = New System.Drawing.Point(407, 48)
        Me.btnAddItem.Name = "btnAddItem"
        Me.btnAddItem.Size = New System.Drawing.Size(44, 36)
        Me.btnAddItem.TabIndex = 4
        Me.btnAddItem.Text = ">"
        Me.btnAddItem.UseVisualStyleBackColor = True
        '
        'clstItem
        '
        Me.clstItem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.clstItem.CheckOnClick = True
        Me.clstItem.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clstItem.FormattingEnabled = True
        Me.clstItem.Location = New System.Drawing.Point(8, 36)
        Me.clstItem.Name = "clstItem"
        Me.clstItem.Size = New System.Drawing.Size(393, 276)
        Me.clstItem.TabIndex = 2
        '
        'btnDelAllItem
        '
        Me.btnDelAllItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDelAllItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelAllItem.Location = New System.Drawing.Point(407, 255)
        Me.btnDelAllItem.Name = "btnDelAllItem"
        Me.btnDelAllItem.Size = New System.Drawing.Size(44, 36)
        Me.btnDelAllItem.TabIndex = 6
        Me.btnDelAllItem.Text = "<<"
        Me.btnDelAllItem.UseVisualStyleBackColor = True
        '
        'txtSearchItem2
        '
        Me.txtSearchItem2.BackColor = System.Drawing.Color.White
        Me.txtSearchItem2.Location = New System.Drawing.Point(8, 10)
        Me.txtSearchItem2.MaxLength = 20
        Me.txtSearchItem2.Name = "txtSearchItem2"
        Me.txtSearchItem2.Size = New System.Drawing.Size(359, 20)
        Me.txtSearchItem2.TabIndex = 0
        '
        'btnSearchItem2
        '
        Me.btnSearchItem2.Image = CType(resources.GetObject("btnSearchItem2.Image"), System.Drawing.Image)
        Me.btnSearchItem2.Location = New System.Drawing.Point(373, 6)
        Me.btnSearchItem2.Name = "btnSearchItem2"
        Me.btnSearchItem2.Size = New System.Drawing.Size(28, 26)
        Me.btnSearchItem2.TabIndex = 1
        Me.btnSearchItem2.Text = "&"
        Me.btnSearchItem2.UseVisualStyleBackColor = True
        '
        'btnDelItem
        '
        Me.btnDelItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDelItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelItem.Location = New System.Drawing.Point(407, 213)
        Me.btnDelItem.Name = "btnDelItem"
        Me.btnDelItem.Size = New System.Drawing.Size(44, 36)
        Me.btnDelItem.TabIndex = 5
        Me.btnDelItem.Text = "<"
        Me.btnDelItem.UseVisualStyleBackColor = True
        '
        'tabSupplier
        '
        Me.tabSupplier.Controls.Add(Me.pnlSupplier)
        Me.tabSupplier.Location = New System.Drawing.Point(4, 22)
        Me.tabSupplier.Name = "tabSupplier"
        Me.tabSupplier.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSupplier.Size = New System.Drawing.Size(840, 347)
        Me.tabSupplier.TabIndex = 2
        Me.tabSupplier.Text = "Supplier"
        Me.tabSupplier.UseVisualStyleBackColor = True
        '
        'pnlSupplier
        '
        Me.pnlSupplier.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSupplier.Controls.Add(Me.lstSupplier)
        Me.pnlSupplier.Controls.Add(Me.chkSelectAllSupplier)
        Me.pnlSupplier.Controls.Add(Me.btnAddSupplier)
        Me.pnlSupplier.Controls.Add(Me.clstSupplier)
        Me.pnlSupplier.Controls.Add(Me.btnDellAllSupplier)
        Me.pnlSupplier.Controls.Add(Me.txtSearchSupplier)
        Me.pnlSupplier.Controls.Add(Me.btnSupplier)
        Me.pnlSupplier.Controls.Add(Me.btnDellSupplier)
        Me.pnlSupplier.Location = New System.Drawing.Point(0, 1)
        Me.pnlSupplier.Name = "pnlSupplier"
        Me.pnlSupplier.Size = New System.Drawing.Size(840, 347)
        Me.pnlSupplier.TabIndex = 17
        '
        'lstSupplier
        '
        Me.lstSupplier.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstSupplier.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSupplier.FormattingEnabled = True
        Me.lstSupplier.ItemHeight = 14
        Me.lstSupplier.Location = New System.Drawing.Point(457, 10)
        Me.lstSupplier.Name = "lstSupplier"
        Me.lstSupplier.Size = New System.Drawing.Size(376, 312)
        Me.lstSupplier.TabIndex = 7
        '
        'chkSelectAllSupplier
        '
        Me.chkSelectAllSupplier.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSelectAllSupplier.AutoSize = True
        Me.chkSelectAllSupplier.Location = New System.Drawing.Point(10, 324)
        Me.chkSelectAllSupplier.Name = "chkSelectAllSupplier"
        Me.chkSelectAllSupplier.Size = New System.Drawing.Size(70, 17)
        Me.chkSelectAllSupplier.TabIndex = 3
        Me.chkSelectAllSupplier.Text = "Select All"
        Me.chkSelectAllSupplier.UseVisualStyleBackColor = True
        '
        'btnAddSupplier
        '
        Me.btnAddSupplier.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddSupplier.Location = New System.Drawing.Point(407, 48)
        Me.btnAddSupplier.Name = "btnAddSupplier"
        Me.btnAddSupplier.Size = New System.Drawing.Size(44, 36)
        Me.btnAddSupplier.TabIndex = 4
        Me.btnAddSupplier.Text = ">"
        Me.btnAddSupplier.UseVisualStyleBackColor = True
        '
        'clstSupplier
        '
        Me.clstSupplier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.clstSupplier.CheckOnClick = True
        Me.clstSupplier.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clstSupplier.FormattingEnabled = True
        Me.clstSupplier.Location = New System.Drawing.Point(8, 36)
        Me.clstSupplier.Name = "clstSupplier"
        Me.clstSupplier.Size = New System.Drawing.Size(393, 276)
        Me.clstSupplier.TabIndex = 2
        '
        'btnDellAllSupplier
        '
        Me.btnDellAllSupplier.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDellAllSupplier.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDellAllSupplier.Location = New System.Drawing.Point(407, 255)
        Me.btnDellAllSupplier.Name = "btnDellAllSupplier"
        Me.btnDellAllSupplier.Size = New System.Drawing.Size(44, 36)
        Me.btnDellAllSupplier.TabIndex = 6
        Me.btnDellAllSupplier.Text = "<<"
        Me.btnDellAllSupplier.UseVisualStyleBackColor = True
        '
        'txtSearchSupplier
        '
        Me.txtSearchSupplier.BackColor = System.Drawing.Color.White
        Me.txtSearchSupplier.Location = New System.Drawing.Point(8, 10)
        Me.txtSearchSupplier.MaxLength = 20
        Me.txtSearchSupplier.Name = "txtSearchSupplier"
        Me.txtSearchSupplier.Size = New System.Drawing.Size(359, 20)
        Me.txtSearchSupplier.TabIndex = 0
        '
        'btnSupplier
        '
        Me.btnSupplier.Image = CType(resources.GetObject("btnSupplier.Image"), System.Drawing.Image)
        Me.btnSupplier.Location = New System.Drawing.Point(373, 6)
        Me.btnSupplier.Name = "btnSupplier"
        Me.btnSupplier.Size = New System.Drawing.Size(28, 26)
        Me.btnSupplier.TabIndex = 1
        Me.btnSupplier.Text = "&"
        Me.btnSupplier.UseVisualStyleBackColor = True
        '
        'btnDellSupplier
        '
        Me.btnDellSupplier.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDellSupplier.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDellSupplier.Location = New System.Drawing.Point(407, 213)
        Me.btnDellSupplier.Name = "btnDellSupplier"
        Me.btnDellSupplier.Size = New System.Drawing.Size(44, 36)
        Me.btnDellSupplier.TabIndex = 5
        Me.btnDellSupplier.Text = "<"
        Me.btnDellSupplier.UseVisualStyleBackColor = True
        '
        'tabMember
        '
        Me.tabMember.Controls.Add(Me.pnlMember)
        Me.tabMember.Location = New System.Drawing.Point(4, 22)
        Me.tabMember.Name = "tabMember"
        Me.tabMember.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMember.Size = New System.Drawing.Size(840, 347)
        Me.tabMember.TabIndex = 3
        Me.tabMember.Text = "Member"
        Me.tabMember.UseVisualStyleBackColor = True
        '
        'pnlMember
        '
        Me.pnlMember.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMember.Controls.Add(Me.chkSelectAllMemberGroup)
        Me.pnlMember.Controls.Add(Me.Label9)
        Me.pnlMember.Controls.Add(Me.Label5)
        Me.pnlMember.Controls.Add(Me.txtSearchMGrp)
        Me.pnlMember.Controls.Add(Me.btnSearchMgrp)
        Me.pnlMember.Controls.Add(Me.clstMemberGroup)
        Me.pnlMember.Controls.Add(Me.chkSelectAllMember)
        Me.pnlMember.Controls.Add(Me.clstMember)
        Me.pnlMember.Controls.Add(Me.txtSearchMember)
        Me.pnlMember.Controls.Add(Me.btnMember)
        Me.pnlMember.Location = New System.Drawing.Point(0, 1)
        Me.pnlMember.Name = "pnlMember"
        Me.pnlMember.Size = New System.Drawing.Size(840, 347)
        Me.pnlMember.TabIndex = 18
        '
        'chkSelectAllMemberGroup
        '
        Me.chkSelectAllMemberGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSelectAllMemberGroup.AutoSize = True
        Me.chkSelectAllMemberGroup.Location = New System.Drawing.Point(438, 324)
        Me.chkSelectAllMemberGroup.Name = "chkSelectAllMemberGroup"
        Me.chkSelectAllMemberGroup.Size = New System.Drawing.Size(143, 17)
        Me.chkSelectAllMemberGroup.TabIndex = 13
        Me.chkSelectAllMemberGroup.Text = "Select All Member Group"
        Me.chkSelectAllMemberGroup.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(437, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(110, 16)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Member Group"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 16)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Member"
        '
        'txtSearchMGrp
        '
        Me.txtSearchMGrp.BackColor = System.Drawing.Color.White
        Me.txtSearchMGrp.Location = New System.Drawing.Point(438, 28)
        Me.txtSearchMGrp.MaxLength = 20
        Me.txtSearchMGrp.Name = "txtSearchMGrp"
        Me.txtSearchMGrp.Size = New System.Drawing.Size(359, 20)
        Me.txtSearchMGrp.TabIndex = 9
        '
        'btnSearchMgrp
        '
        Me.btnSearchMgrp.Image = CType(resources.GetObject("btnSearchMgrp.Image"), System.Drawing.Image)
        Me.btnSearchMgrp.Location = New System.Drawing.Point(803, 24)
        Me.btnSearchMgrp.Name = "btnSearchMgrp"
        Me.btnSearchMgrp.Size = New System.Drawing.Size(28, 26)
        Me.btnSearchMgrp.TabIndex = 10
        Me.btnSearchMgrp.Text = "&"
        Me.btnSearchMgrp.UseVisualStyleBackColor = True
        '
        'clstMemberGroup
        '
        Me.clstMemberGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.clstMemberGroup.CheckOnClick = True
        Me.clstMemberGroup.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clstMemberGroup.FormattingEnabled = True
        Me.clstMemberGroup.Location = New System.Drawing.Point(438, 53)
        Me.clstMemberGroup.Name = "clstMemberGroup"
        Me.clstMemberGroup.Size = New System.Drawing.Size(393, 259)
        Me.clstMemberGroup.TabIndex = 8
        '
        'chkSelectAllMember
        '
        Me.chkSelectAllMember.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSelectAllMember.AutoSize = True
        Me.chkSelectAllMember.Location = New System.Drawing.Point(10, 324)
        Me.chkSelectAllMember.Name = "chkSelectAllMember"
        Me.chkSelectAllMember.Size = New System.Drawing.Size(111, 17)
        Me.chkSelectAllMember.TabIndex = 3
        Me.chkSelectAllMember.Text = "Select All Member"
        Me.chkSelectAllMember.UseVisualStyleBackColor = True
        '
        'clstMember
        '
        Me.clstMember.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.clstMember.CheckOnClick = True
        Me.clstMember.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clstMember.FormattingEnabled = True
        Me.clstMember.Location = New System.Drawing.Point(8, 53)
        Me.clstMember.Name = "clstMember"
        Me.clstMember.Size = New System.Drawing.Size(393, 259)
        Me.clstMember.TabIndex = 2
        '
        'txtSearchMember
        '
        Me.txtSearchMember.BackColor = System.Drawing.Color.White
        Me.txtSearchMember.Location = New System.Drawing.Point(8, 28)
        Me.txtSearchMember.MaxLength = 20
        Me.txtSearchMember.Name = "txtSearchMember"
        Me.txtSearchMember.Size = New System.Drawing.Size(359, 20)
        Me.txtSearchMember.TabIndex = 0
        '
        'btnMember
        '
        Me.btnMember.Image = CType(resources.GetObject("btnMember.Image"), System.Drawing.Image)
        Me.btnMember.Location = New System.Drawing.Point(373, 24)
        Me.btnMember.Name = "btnMember"
        Me.btnMember.Size = New System.Drawing.Size(28, 26)
        Me.btnMember.TabIndex = 1
        Me.btnMember.Text = "&"
        Me.btnMember.UseVisualStyleBackColor = True
        '
        'lblRptCaption
        '
        Me.lblRptCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRptCaption.Location = New System.Drawing.Point(408, 14)
        Me.lblRptCaption.Name = "lblRptCaption"
        Me.lblRptCaption.Size = New System.Drawing.Size(448, 29)
        Me.lblRptCaption.TabIndex = 12
        Me.lblRptCaption.Text = "Report"
        Me.lblRptCaption.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCap_Filter
        '
        Me.lblCap_Filter.AutoSize = True
        Me.lblCap_Filter.Location = New System.Drawing.Point(6, 49)
        Me.lblCap_Filter.Name = "lblCap_Filter"
        Me.lblCap_Filter.Size = New System.Drawing.Size(29, 13)
        Me.lblCap_Filter.TabIndex = 4
        Me.lblCap_Filter.Text = "Filter"
        '
        'cboFilter2
        '
        Me.cboFilter2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFilter2.FormattingEnabled = True
        Me.cboFilter2.Items.AddRange(New Object() {"Branch", "Branch Group", "Region", "Sub Region"})
        Me.cboFilter2.Location = New System.Drawing.Point(119, 46)
        Me.cboFilter2.Name = "cboFilter2"
        Me.cboFilter2.Size = New System.Drawing.Size(220, 21)
        Me.cboFilter2.TabIndex = 5
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(6, 22)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(29, 13)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "Filter"
        '
        'cboFilter
        '
        Me.cboFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFilter.FormattingEnabled = True
        Me.cboFilter.Items.AddRange(New Object() {"Branch", "Branch Group", "Region", "Sub Region", "Select All"})
        Me.cboFilter.Location = New System.Drawing.Point(119, 19)
        Me.cboFilter.Name = "cboFilter"
        Me.cboFilter.Size = New System.Drawing.Size(220, 21)
        Me.cboFilter.TabIndex = 1
        '
        'grp12_Rpt
        '
        Me.grp12_Rpt.Controls.Add(Me.dtp12_Date2)
        Me.grp12_Rpt.Controls.Add(Me.dtp12_Date1)
        Me.grp12_Rpt.Controls.Add(Me.Label14)
        Me.grp12_Rpt.Controls.Add(Me.Label15)
        Me.grp12_Rpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp12_Rpt.Location = New System.Drawing.Point(8, 461)
        Me.grp12_Rpt.Name = "grp12_Rpt"
        Me.grp12_Rpt.Size = New System.Drawing.Size(424, 78)
        Me.grp12_Rpt.TabIndex = 18
        Me.grp12_Rpt.TabStop = False
        Me.grp12_Rpt.Text = "Report"
        '
        'dtp12_Date2
        '
        Me.dtp12_Date2.CustomFormat = "dd-MMM-yyyy"
        Me.dtp12_Date2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp12_Date2.Location = New System.Drawing.Point(283, 20)
        Me.dtp12_Date2.Name = "dtp12_Date2"
        Me.dtp12_Date2.Size = New System.Drawing.Size(132, 20)
        Me.dtp12_Date2.TabIndex = 7
        Me.dtp12_Date2.Value = New Date(2014, 3, 5, 0, 0, 0, 0)
        '
        'dtp12_Date1
        '
        Me.dtp12_Date1.CustomFormat = "dd-MMM-yyyy"
        Me.dtp12_Date1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp12_Date1.Location = New System.Drawing.Point(119, 20)
        Me.dtp12_Date1.Name = "dtp12_Date1"
        Me.dtp12_Date1.Size = New System.Drawing.Size(132, 20)
        Me.dtp12_Date1.TabIndex = 5
        Me.dtp12_Date1.Value = New Date(2014, 3, 5, 0, 0, 0, 0)
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(257, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(20, 13)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "To"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(56, 13)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Date From"
        '
        'grp1_Rpt
        '
        Me.grp1_Rpt.Controls.Add(Me.Label21)
        Me.grp1_Rpt.Controls.Add(Me.cbo1_RepType)
        Me.grp1_Rpt.Controls.Add(Me.dtp1_Date2)
        Me.grp1_Rpt.Controls.Add(Me.dtp1_Date1)
        Me.grp1_Rpt.Controls.Add(Me.Label2)
        Me.grp1_Rpt.Controls.Add(Me.Label4)
        Me.grp1_Rpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp1_Rpt.Location = New System.Drawing.Point(12, 0)
        Me.grp1_Rpt.Name = "grp1_Rpt"
        Me.grp1_Rpt.Size = New System.Drawing.Size(424, 78)
        Me.grp1_Rpt.TabIndex = 18
        Me.grp1_Rpt.TabStop = False
        Me.grp1_Rpt.Text = "Report"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 49)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(66, 13)
        Me.Label21.TabIndex = 8
        Me.Label21.Text = "Report Type"
        '
        'cbo1_RepType
        '
        Me.cbo1_RepType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo1_RepType.FormattingEnabled = True
        Me.cbo1_RepType.Items.AddRange(New Object() {"By Branch", "Consolidation"})
        Me.cbo1_RepType.Location = New System.Drawing.Point(119, 46)
        Me.cbo1_RepType.Name = "cbo1_RepType"
        Me.cbo1_RepType.Size = New System.Drawing.Size(296, 21)
        Me.cbo1_RepType.TabIndex = 9
        '
        'dtp1_Date2
        '
        Me.dtp1_Date2.CustomFormat = "dd-MMM-yyyy"
        Me.dtp1_Date2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp1_Date2.Location = New System.Drawing.Point(283, 20)
        Me.dtp1_Date2.Name = "dtp1_Date2"
        Me.dtp1_Date2.Size = New System.Drawing.Size(132, 20)
        Me.dtp1_Date2.TabIndex = 7
        Me.dtp1_Date2.Value = New Date(2014, 3, 5, 12, 0, 0, 0)
        '
        'dtp1_Date1
        '
        Me.dtp1_Date1.CustomFormat = "dd-MMM-yyyy"
        Me.dtp1_Date1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp1_Date1.Location = New System.Drawing.Point(119, 20)
        Me.dtp1_Date1.Name = "dtp1_Date1"
        Me.dtp1_Date1.Size = New System.Drawing.Size(132, 20)
        Me.dtp1_Date1.TabIndex = 5
        Me.dtp1_Date1.Value = New Date(2014, 3, 5, 12, 0, 0, 0)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(257, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "To"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Date From"
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.Location = New System.Drawing.Point(669, 622)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(89, 38)
        Me.btnPrint.TabIndex = 14
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Image = CType(resources.GetObject("btnExit.Image"), System.Drawing.Image)
        Me.btnExit.Location = New System.Drawing.Point(764, 622)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(89, 38)
        Me.btnExit.TabIndex = 15
        Me.btnExit.Text = "E&xit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'grp5_Rpt
        '
        Me.grp5_Rpt.Controls.Add(Me.Label1)
        Me.grp5_Rpt.Controls.Add(Me.cbo5_RepType)
        Me.grp5_Rpt.Controls.Add(Me.dtp5_Date1)
        Me.grp5_Rpt.Controls.Add(Me.Label22)
        Me.grp5_Rpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp5_Rpt.Location = New System.Drawing.Point(438, 0)
        Me.grp5_Rpt.Name = "grp5_Rpt"
        Me.grp5_Rpt.Size = New System.Drawing.Size(424, 78)
        Me.grp5_Rpt.TabIndex = 16
        Me.grp5_Rpt.TabStop = False
        Me.grp5_Rpt.Text = "Report"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Report Type"
        '
        'cbo5_RepType
        '
        Me.cbo5_RepType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo5_RepType.FormattingEnabled = True
        Me.cbo5_RepType.Items.AddRange(New Object() {"By Branch", "Consolidation"})
        Me.cbo5_RepType.Location = New System.Drawing.Point(119, 46)
        Me.cbo5_RepType.Name = "cbo5_RepType"
        Me.cbo5_RepType.Size = New System.Drawing.Size(296, 21)
        Me.cbo5_RepType.TabIndex = 7
        '
        'dtp5_Date1
        '
        Me.dtp5_Date1.CustomFormat = "dd-MMM-yyyy"
        Me.dtp5_Date1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp5_Date1.Location = New System.Drawing.Point(119, 20)
        Me.dtp5_Date1.Name = "dtp5_Date1"
        Me.dtp5_Date1.Size = New System.Drawing.Size(132, 20)
        Me.dtp5_Date1.TabIndex = 5
        Me.dtp5_Date1.Value = New Date(2014, 3, 5, 0, 0, 0, 0)
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 24)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(30, 13)
        Me.Label22.TabIndex = 4
        Me.Label22.Text = "Date"
        '
        'grp0_Rpt
        '
        Me.grp0_Rpt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grp0_Rpt.Controls.Add(Me.Label13)
        Me.grp0_Rpt.Controls.Add(Me.cbo0_User)
        Me.grp0_Rpt.Controls.Add(Me.dtp0_Date2)
        Me.grp0_Rpt.Controls.Add(Me.dtp0_Date1)
        Me.grp0_Rpt.Controls.Add(Me.Label3)
        Me.grp0_Rpt.Controls.Add(Me.Label7)
        Me.grp0_Rpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp0_Rpt.Location = New System.Drawing.Point(8, 459)
        Me.grp0_Rpt.Name = "grp0_Rpt"
        Me.grp0_Rpt.Size = New System.Drawing.Size(424, 154)
        Me.grp0_Rpt.TabIndex = 17
        Me.grp0_Rpt.TabStop = False
        Me.grp0_Rpt.Text = "Report"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 49)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 13)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "User"
        '
        'cbo0_User
        '
        Me.cbo0_User.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo0_User.FormattingEnabled = True
        Me.cbo0_User.Location = New System.Drawing.Point(119, 46)
        Me.cbo0_User.Name = "cbo0_User"
        Me.cbo0_User.Size = New System.Drawing.Size(296, 21)
        Me.cbo0_User.TabIndex = 9
        '
        'dtp0_Date2
        '
        Me.dtp0_Date2.CustomFormat = "dd-MMM-yyyy"
        Me.dtp0_Date2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp0_Date2.Location = New System.Drawing.Point(283, 20)
        Me.dtp0_Date2.Name = "dtp0_Date2"
        Me.dtp0_Date2.Size = New System.Drawing.Size(132, 20)
        Me.dtp0_Date2.TabIndex = 7
        Me.dtp0_Date2.Value = New Date(2014, 3, 5, 0, 0, 0, 0)
        '
        'dtp0_Date1
        '
        Me.dtp0_Date1.CustomFormat = "dd-MMM-yyyy"
        Me.dtp0_Date1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp0_Date1.Location = New System.Drawing.Point(119, 20)
        Me.dtp0_Date1.Name = "dtp0_Date1"
        Me.dtp0_Date1.Size = New System.Drawing.Size(132, 20)
        Me.dtp0_Date1.TabIndex = 5
        Me.dtp0_Date1.Value = New Date(2014, 3, 5, 0, 0, 0, 0)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(257, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "To"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Date From"
        '
        'grp9_Rpt
        '
        Me.grp9_Rpt.Controls.Add(Me.dtp9_Date2)
        Me.grp9_Rpt.Controls.Add(Me.dtp9_Date1)
        Me.grp9_Rpt.Controls.Add(Me.Label52)
        Me.grp9_Rpt.Controls.Add(Me.Label53)
        Me.grp9_Rpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp9_Rpt.Location = New System.Drawing.Point(438, 0)
        Me.grp9_Rpt.Name = "grp9_Rpt"
        Me.grp9_Rpt.Size = New System.Drawing.Size(424, 78)
        Me.grp9_Rpt.TabIndex = 26
        Me.grp9_Rpt.TabStop = False
        Me.grp9_Rpt.Text = "Report"
        '
        'dtp9_Date2
        '
        Me.dtp9_Date2.CustomFormat = "dd-MMM-yyyy"
        Me.dtp9_Date2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp9_Date2.Location = New System.Drawing.Point(283, 20)
        Me.dtp9_Date2.Name = "dtp9_Date2"
        Me.dtp9_Date2.Size = New System.Drawing.Size(132, 20)
        Me.dtp9_Date2.TabIndex = 7
        Me.dtp9_Date2.Value = New Date(2014, 3, 5, 0, 0, 0, 0)
        '
        'dtp9_Date1
        '
        Me.dtp9_Date1.CustomFormat = "dd-MMM-yyyy"
        Me.dtp9_Date1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp9_Date1.Location = New System.Drawing.Point(119, 20)
        Me.dtp9_Date1.Name = "dtp9_Date1"
        Me.dtp9_Date1.Size = New System.Drawing.Size(132, 20)
        Me.dtp9_Date1.TabIndex = 5
        Me.dtp9_Date1.Value = New Date(2014, 3, 5, 0, 0, 0, 0)
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(257, 24)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(20, 13)
        Me.Label52.TabIndex = 6
        Me.Label52.Text = "To"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(6, 24)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(56, 13)
        Me.Label53.TabIndex = 4
        Me.Label53.Text = "Date From"
        '
        'grp10_Rpt
        '
        Me.grp10_Rpt.Controls.Add(Me.Label80)
        Me.grp10_Rpt.Controls.Add(Me.cbo10_View)
        Me.grp10_Rpt.Controls.Add(Me.Label75)
        Me.grp10_Rpt.Controls.Add(Me.cbo10_RepType)
        Me.grp10_Rpt.Controls.Add(Me.dtp10_Date2)
        Me.grp10_Rpt.Controls.Add(Me.dtp10_Date1)
        Me.grp10_Rpt.Controls.Add(Me.Label78)
        Me.grp10_Rpt.Controls.Add(Me.Label79)
        Me.grp10_Rpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp10_Rpt.Location = New System.Drawing.Point(3, 0)
        Me.grp10_Rpt.Name = "grp10_Rpt"
        Me.grp10_Rpt.Size = New System.Drawing.Size(424, 128)
        Me.grp10_Rpt.TabIndex = 27
        Me.grp10_Rpt.TabStop = False
        Me.grp10_Rpt.Text = "Report"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(5, 76)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(30, 13)
        Me.Label80.TabIndex = 14
        Me.Label80.Text = "View"
        '
        'cbo10_View
        '
        Me.cbo10_View.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo10_View.FormattingEnabled = True
        Me.cbo10_View.Items.AddRange(New Object() {"Per Item Category", "Per Item"})
        Me.cbo10_View.Location = New System.Drawing.Point(118, 73)
        Me.cbo10_View.Name = "cbo10_View"
        Me.cbo10_View.Size = New System.Drawing.Size(296, 21)
        Me.cbo10_View.TabIndex = 15
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(5, 49)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(66, 13)
        Me.Label75.TabIndex = 8
        Me.Label75.Text = "Report Type"
        '
        'cbo10_RepType
        '
        Me.cbo10_RepType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo10_RepType.FormattingEnabled = True
        Me.cbo10_RepType.Items.AddRange(New Object() {"By Branch", "Consolidation"})
        Me.cbo10_RepType.Location = New System.Drawing.Point(118, 46)
        Me.cbo10_RepType.Name = "cbo10_RepType"
        Me.cbo10_RepType.Size = New System.Drawing.Size(296, 21)
        Me.cbo10_RepType.TabIndex = 9
        '
        'dtp10_Date2
        '
        Me.dtp10_Date2.CustomFormat = "dd-MMM-yyyy"
        Me.dtp10_Date2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp10_Date2.Location = New System.Drawing.Point(282, 20)
        Me.dtp10_Date2.Name = "dtp10_Date2"
        Me.dtp10_Date2.Size = New System.Drawing.Size(132, 20)
        Me.dtp10_Date2.TabIndex = 7
        Me.dtp10_Date2.Value = New Date(2014, 3, 5, 0, 0, 0, 0)
        '
        'dtp10_Date1
        '
        Me.dtp10_Date1.CustomFormat = "dd-MMM-yyyy"
        Me.dtp10_Date1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp10_Date1.Location = New System.Drawing.Point(118, 20)
        Me.dtp10_Date1.Name = "dtp10_Date1"
        Me.dtp10_Date1.Size = New System.Drawing.Size(132, 20)
        Me.dtp10_Date1.TabIndex = 5
        Me.dtp10_Date1.Value = New Date(2014, 3, 5, 0, 0, 0, 0)
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(256, 24)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(20, 13)
        Me.Label78.TabIndex = 6
        Me.Label78.Text = "To"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(6, 24)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(56, 13)
        Me.Label79.TabIndex = 4
        Me.Label79.Text = "Date From"
        '
        'grp11_Rpt
        '
        Me.grp11_Rpt.Controls.Add(Me.dtp11_Date1)
        Me.grp11_Rpt.Controls.Add(Me.Label90)
        Me.grp11_Rpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp11_Rpt.Location = New System.Drawing.Point(438, 772)
        Me.grp11_Rpt.Name = "grp11_Rpt"
        Me.grp11_Rpt.Size = New System.Drawing.Size(424, 78)
        Me.grp11_Rpt.TabIndex = 28
        Me.grp11_Rpt.TabStop = False
        Me.grp11_Rpt.Text = "Stock Cover Day (SCD)"
        '
        'dtp11_Date1
        '
        Me.dtp11_Date1.CustomFormat = "dd-MMM-yyyy"
        Me.dtp11_Date1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp11_Date1.Location = New System.Drawing.Point(119, 19)
        Me.dtp11_Date1.Name = "dtp11_Date1"
        Me.dtp11_Date1.Size = New System.Drawing.Size(132, 20)
        Me.dtp11_Date1.TabIndex = 5
        Me.dtp11_Date1.Value = New Date(2014, 3, 5, 0, 0, 0, 0)
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(6, 23)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(30, 13)
        Me.Label90.TabIndex = 4
        Me.Label90.Text = "Date"
        '
        'SFD
        '
        Me.SFD.DefaultExt = "xlsx"
        Me.SFD.Title = "Save To XLSX"
        '
        'grp_ItemCat
        '
        Me.grp_ItemCat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_ItemCat.Controls.Add(Me.clstItemCat2)
        Me.grp_ItemCat.Controls.Add(Me.chkSelectAllCat)
        Me.grp_ItemCat.Controls.Add(Me.clstItemCat1)
        Me.grp_ItemCat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp_ItemCat.Location = New System.Drawing.Point(438, 462)
        Me.grp_ItemCat.Name = "grp_ItemCat"
        Me.grp_ItemCat.Size = New System.Drawing.Size(424, 154)
        Me.grp_ItemCat.TabIndex = 19
        Me.grp_ItemCat.TabStop = False
        Me.grp_ItemCat.Text = "Select Category"
        '
        'clstItemCat2
        '
        Me.clstItemCat2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.clstItemCat2.CheckOnClick = True
        Me.clstItemCat2.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clstItemCat2.FormattingEnabled = True
        Me.clstItemCat2.Location = New System.Drawing.Point(210, 19)
        Me.clstItemCat2.Name = "clstItemCat2"
        Me.clstItemCat2.Size = New System.Drawing.Size(205, 106)
        Me.clstItemCat2.TabIndex = 11
        '
        'chkSelectAllCat
        '
        Me.chkSelectAllCat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSelectAllCat.AutoSize = True
        Me.chkSelectAllCat.Location = New System.Drawing.Point(9, 131)
        Me.chkSelectAllCat.Name = "chkSelectAllCat"
        Me.chkSelectAllCat.Size = New System.Drawing.Size(70, 17)
        Me.chkSelectAllCat.TabIndex = 10
        Me.chkSelectAllCat.Text = "Select All"
        Me.chkSelectAllCat.UseVisualStyleBackColor = True
        '
        'clstItemCat1
        '
        Me.clstItemCat1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.clstItemCat1.CheckOnClick = True
        Me.clstItemCat1.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clstItemCat1.FormattingEnabled = True
        Me.clstItemCat1.Location = New System.Drawing.Point(9, 19)
        Me.clstItemCat1.Name = "clstItemCat1"
        Me.clstItemCat1.Size = New System.Drawing.Size(195, 106)
        Me.clstItemCat1.TabIndex = 9
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(6, 24)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(56, 13)
        Me.Label38.TabIndex = 4
        Me.Label38.Text = "Date From"
        '
        'dtp7_Date1
        '
        Me.dtp7_Date1.CustomFormat = "dd-MMM-yyyy"
        Me.dtp7_Date1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp7_Date1.Location = New System.Drawing.Point(119, 20)
        Me.dtp7_Date1.Name = "dtp7_Date1"
        Me.dtp7_Date1.Size = New System.Drawing.Size(132, 20)
        Me.dtp7_Date1.TabIndex = 5
        Me.dtp7_Date1.Value = New Date(2014, 3, 5, 0, 0, 0, 0)
        '
        'cbo7_RepType
        '
        Me.cbo7_RepType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo7_RepType.FormattingEnabled = True
        Me.cbo7_RepType.Items.AddRange(New Object() {"By Branch", "Consolidation"})
        Me.cbo7_RepType.Location = New System.Drawing.Point(119, 46)
        Me.cbo7_RepType.Name = "cbo7_RepType"
        Me.cbo7_RepType.Size = New System.Drawing.Size(296, 21)
        Me.cbo7_RepType.TabIndex = 9
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(6, 49)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(66, 13)
        Me.Label35.TabIndex = 8
        Me.Label35.Text = "Report Type"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(256, 24)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(20, 13)
        Me.Label39.TabIndex = 6
        Me.Label39.Text = "To"
        '
        'dtp7_Date2
        '
        Me.dtp7_Date2.CustomFormat = "dd-MMM-yyyy"
        Me.dtp7_Date2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp7_Date2.Location = New System.Drawing.Point(282, 20)
        Me.dtp7_Date2.Name = "dtp7_Date2"
        Me.dtp7_Date2.Size = New System.Drawing.Size(132, 20)
        Me.dtp7_Date2.TabIndex = 7
        Me.dtp7_Date2.Value = New Date(2014, 3, 5, 0, 0, 0, 0)
        '
        'cbo7_View
        '
        Me.cbo7_View.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo7_View.FormattingEnabled = True
        Me.cbo7_View.Items.AddRange(New Object() {"Zero Sales", "Highest Value", "Lowest Value", "Highest Qty", "Lowest Qty"})
        Me.cbo7_View.Location = New System.Drawing.Point(118, 73)
        Me.cbo7_View.Name = "cbo7_View"
        Me.cbo7_View.Size = New System.Drawing.Size(296, 21)
        Me.cbo7_View.TabIndex = 11
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(5, 76)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(30, 13)
        Me.Label40.TabIndex = 10
        Me.Label40.Text = "View"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(5, 103)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(83, 13)
        Me.Label42.TabIndex = 14
        Me.Label42.Text = "Max Data Rows"
        '
        'txt7_MaxRow
        '
        Me.txt7_MaxRow.Location = New System.Drawing.Point(118, 100)
        Me.txt7_MaxRow.Name = "txt7_MaxRow"
        Me.txt7_MaxRow.Size = New System.Drawing.Size(66, 20)
        Me.txt7_MaxRow.TabIndex = 15
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(190, 103)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(91, 13)
        Me.Label43.TabIndex = 16
        Me.Label43.Text = "** 0 To View All **"
        '
        'grp7_Rpt
        '
        Me.grp7_Rpt.Controls.Add(Me.Label43)
        Me.grp7_Rpt.Controls.Add(Me.txt7_MaxRow)
        Me.grp7_Rpt.Controls.Add(Me.Label42)
        Me.grp7_Rpt.Controls.Add(Me.Label40)
        Me.grp7_Rpt.Controls.Add(Me.cbo7_View)
        Me.grp7_Rpt.Controls.Add(Me.dtp7_Date2)
        Me.grp7_Rpt.Controls.Add(Me.Label39)
        Me.grp7_Rpt.Controls.Add(Me.Label35)
        Me.grp7_Rpt.Controls.Add(Me.cbo7_RepType)
        Me.grp7_Rpt.Controls.Add(Me.dtp7_Date1)
        Me.grp7_Rpt.Controls.Add(Me.Label38)
        Me.grp7_Rpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp7_Rpt.Location = New System.Drawing.Point(0, 166)
        Me.grp7_Rpt.Name = "grp7_Rpt"
        Me.grp7_Rpt.Size = New System.Drawing.Size(424, 142)
        Me.grp7_Rpt.TabIndex = 24
        Me.grp7_Rpt.TabStop = False
        Me.grp7_Rpt.Text = "Report"
        '
        'chkXLS
        '
        Me.chkXLS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkXLS.AutoSize = True
        Me.chkXLS.Location = New System.Drawing.Point(12, 622)
        Me.chkXLS.Name = "chkXLS"
        Me.chkXLS.Size = New System.Drawing.Size(100, 17)
        Me.chkXLS.TabIndex = 14
        Me.chkXLS.Text = "Export as XLSX"
        Me.chkXLS.UseVisualStyleBackColor = True
        '
        'frmRpt_NewReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(865, 672)
        Me.ControlBox = False
        Me.Controls.Add(Me.grp_Branch)
        Me.Controls.Add(Me.chkXLS)
        Me.Controls.Add(Me.grp7_Rpt)
        Me.Controls.Add(Me.grp12_Rpt)
        Me.Controls.Add(Me.grp1_Rpt)
        Me.Controls.Add(Me.grp11_Rpt)
        Me.Controls.Add(Me.grp9_Rpt)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.grp0_Rpt)
        Me.Controls.Add(Me.grp10_Rpt)
        Me.Controls.Add(Me.grp5_Rpt)
        Me.Controls.Add(Me.grp_ItemCat)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRpt_NewReport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Report"
        Me.grp_Branch.ResumeLayout(False)
        Me.grp_Branch.PerformLayout()
        Me.grp_Closed.ResumeLayout(False)
        Me.grp_Closed.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tabBranch.ResumeLayout(False)
        Me.pnlBranch.ResumeLayout(False)
        Me.pnlBranch.PerformLayout()
        Me.tabItem.ResumeLayout(False)
        Me.pnlItem.ResumeLayout(False)
        Me.pnlItem.PerformLayout()
        Me.tabSupplier.ResumeLayout(False)
        Me.pnlSupplier.ResumeLayout(False)
        Me.pnlSupplier.PerformLayout()
        Me.tabMember.ResumeLayout(False)
        Me.pnlMember.ResumeLayout(False)
        Me.pnlMember.PerformLayout()
        Me.grp12_Rpt.ResumeLayout(False)
        Me.grp12_Rpt.PerformLayout()
        Me.grp1_Rpt.ResumeLayout(False)
        Me.grp1_Rpt.PerformLayout()
        Me.grp5_Rpt.ResumeLayout(False)
        Me.grp5_Rpt.PerformLayout()
        Me.grp0_Rpt.ResumeLayout(False)
        Me.grp0_Rpt.PerformLayout()
        Me.grp9_Rpt.ResumeLayout(False)
        Me.grp9_Rpt.PerformLayout()
        Me.grp10_Rpt.ResumeLayout(False)
        Me.grp10_Rpt.PerformLayout()
        Me.grp11_Rpt.ResumeLayout(False)
        Me.grp11_Rpt.PerformLayout()
        Me.grp_ItemCat.ResumeLayout(False)
        Me.grp_ItemCat.PerformLayout()
        Me.grp7_Rpt.ResumeLayout(False)
        Me.grp7_Rpt.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

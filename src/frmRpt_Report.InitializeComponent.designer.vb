Partial Class frmRpt_Report
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblRptCaption = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.grp0_Rpt = New System.Windows.Forms.GroupBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.cbo0_SubRegion = New System.Windows.Forms.ComboBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.cbo0_Region = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cbo0_BranchGroup = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cbo0_User = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cbo0_Branch = New System.Windows.Forms.ComboBox()
        Me.dtp0_Date2 = New System.Windows.Forms.DateTimePicker()
        Me.dtp0_Date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.grp1_Rpt = New System.Windows.Forms.GroupBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.cbo1_SubRegion = New System.Windows.Forms.ComboBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.cbo1_Region = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cbo1_BranchGroup = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cbo1_RepType = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cbo1_Branch = New System.Windows.Forms.ComboBox()
        Me.dtp1_Date2 = New System.Windows.Forms.DateTimePicker()
        Me.dtp1_Date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.grp2_Rpt = New System.Windows.Forms.GroupBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.cbo2_SubRegion = New System.Windows.Forms.ComboBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.cbo2_Region = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cbo2_BranchGroup = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cbo2_RepType = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cbo2_Branch = New System.Windows.Forms.ComboBox()
        Me.dtp2_Date2 = New System.Windows.Forms.DateTimePicker()
        Me.dtp2_Date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.grp3_Rpt = New System.Windows.Forms.GroupBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.cbo3_SubRegion = New System.Windows.Forms.ComboBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.cbo3_Region = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cbo3_RepType = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cbo3_BranchGroup = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cbo3_Branch = New System.Windows.Forms.ComboBox()
        Me.dtp3_Date2 = New System.Windows.Forms.DateTimePicker()
        Me.dtp3_Date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.grp4_Rpt = New System.Windows.Forms.GroupBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.cbo4_SubRegion = New System.Windows.Forms.ComboBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.cbo4_Region = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cbo4_BranchGroup = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cbo4_User = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cbo4_Branch = New System.Windows.Forms.ComboBox()
        Me.dtp4_Date2 = New System.Windows.Forms.DateTimePicker()
        Me.dtp4_Date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.grp5_Rpt = New System.Windows.Forms.GroupBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.cbo5_SubRegion = New System.Windows.Forms.ComboBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.cbo5_Region = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbo5_RepType = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cbo5_BranchGroup = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cbo5_Branch = New System.Windows.Forms.ComboBox()
        Me.dtp5_Date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.grp6_Rpt = New System.Windows.Forms.GroupBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.cbo6_SubRegion = New System.Windows.Forms.ComboBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.cbo6_Region = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cbo6_RepType = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.cbo6_BranchGroup = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cbo6_Branch = New System.Windows.Forms.ComboBox()
        Me.dtp6_Date2 = New System.Windows.Forms.DateTimePicker()
        Me.dtp6_Date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.grp7_Rpt = New System.Windows.Forms.GroupBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.cbo7_SubRegion = New System.Windows.Forms.ComboBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.cbo7_Region = New System.Windows.Forms.ComboBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txt7_MaxRow = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.cbo7_ItemCategory = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.cbo7_View = New System.Windows.Forms.ComboBox()
        Me.dtp7_Date2 = New System.Windows.Forms.DateTimePicker()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cbo7_RepType = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cbo7_BranchGroup = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.cbo7_Branch = New System.Windows.Forms.ComboBox()
        Me.dtp7_Date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.grp8_Rpt = New System.Windows.Forms.GroupBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.cbo8_SubRegion = New System.Windows.Forms.ComboBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.cbo8_Region = New System.Windows.Forms.ComboBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.cbo8_RepType = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.cbo8_BranchGroup = New System.Windows.Forms.ComboBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.cbo8_Branch = New System.Windows.Forms.ComboBox()
        Me.dtp8_Date2 = New System.Windows.Forms.DateTimePicker()
        Me.dtp8_Date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.grp9_Rpt = New System.Windows.Forms.GroupBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.cbo9_SubRegion = New System.Windows.Forms.ComboBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.cbo9_Region = New System.Windows.Forms.ComboBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.cbo9_BranchGroup = New System.Windows.Forms.ComboBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.cbo9_Branch = New System.Windows.Forms.ComboBox()
        Me.dtp9_Date2 = New System.Windows.Forms.DateTimePicker()
        Me.dtp9_Date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.grp10_Rpt = New System.Windows.Forms.GroupBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.cbo10_ItemCategory = New System.Windows.Forms.ComboBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.cbo10_View = New System.Windows.Forms.ComboBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.cbo10_SubRegion = New System.Windows.Forms.ComboBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.cbo10_Region = New System.Windows.Forms.ComboBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.cbo10_RepType = New System.Windows.Forms.ComboBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.cbo10_BranchGroup = New System.Windows.Forms.ComboBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.cbo10_Branch = New System.Windows.Forms.ComboBox()
        Me.dtp10_Date2 = New System.Windows.Forms.DateTimePicker()
        Me.dtp10_Date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.grp11_Rpt = New System.Windows.Forms.GroupBox()
        Me.dtp11_Date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.grp0_Rpt.SuspendLayout()
        Me.grp1_Rpt.SuspendLayout()
        Me.grp2_Rpt.SuspendLayout()
        Me.grp3_Rpt.SuspendLayout()
        Me.grp4_Rpt.SuspendLayout()
        Me.grp5_Rpt.SuspendLayout()
        Me.grp6_Rpt.SuspendLayout()
        Me.grp7_Rpt.SuspendLayout()
        Me.grp8_Rpt.SuspendLayout()
        Me.grp9_Rpt.SuspendLayout()
        Me.grp10_Rpt.SuspendLayout()
        Me.grp11_Rpt.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblRptCaption
        '
        Me.lblRptCaption.AutoSize = True
        Me.lblRptCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRptCaption.Location = New System.Drawing.Point(12, 15)
        Me.lblRptCaption.Name = "lblRptCaption"
        Me.lblRptCaption.Size = New System.Drawing.Size(49, 16)
        Me.lblRptCaption.TabIndex = 0
        Me.lblRptCaption.Text = "Report"
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.Image = My.Resources.Resources.printer_26
        Me.btnPrint.Location = New System.Drawing.Point(1098, 966)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(89, 38)
        Me.btnPrint.TabIndex = 12
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Image = My.Resources.Resources.delete_26
        Me.btnExit.Location = New System.Drawing.Point(1193, 966)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(89, 38)
        Me.btnExit.TabIndex = 13
        Me.btnExit.Text = "E&xit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'grp0_Rpt
        '
        Me.grp0_Rpt.Controls.Add(Me.Label55)
        Me.grp0_Rpt.Controls.Add(Me.cbo0_SubRegion)
        Me.grp0_Rpt.Controls.Add(Me.Label56)
        Me.grp0_Rpt.Controls.Add(Me.cbo0_Region)
        Me.grp0_Rpt.Controls.Add(Me.Label26)
        Me.grp0_Rpt.Controls.Add(Me.cbo0_BranchGroup)
        Me.grp0_Rpt.Controls.Add(Me.Label13)
        Me.grp0_Rpt.Controls.Add(Me.cbo0_User)
        Me.grp0_Rpt.Controls.Add(Me.Label12)
        Me.grp0_Rpt.Controls.Add(Me.cbo0_Branch)
        Me.grp0_Rpt.Controls.Add(Me.dtp0_Date2)
        Me.grp0_Rpt.Controls.Add(Me.dtp0_Date1)
        Me.grp0_Rpt.Controls.Add(Me.Label3)
        Me.grp0_Rpt.Controls.Add(Me.Label7)
        Me.grp0_Rpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp0_Rpt.Location = New System.Drawing.Point(15, 34)
        Me.grp0_Rpt.Name = "grp0_Rpt"
        Me.grp0_Rpt.Size = New System.Drawing.Size(460, 277)
        Me.grp0_Rpt.TabIndex = 4
        Me.grp0_Rpt.TabStop = False
        Me.grp0_Rpt.Text = "Sales POS Detail"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(6, 156)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(63, 13)
        Me.Label55.TabIndex = 12
        Me.Label55.Text = "Sub Region"
        '
        'cbo0_SubRegion
        '
        Me.cbo0_SubRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo0_SubRegion.FormattingEnabled = True
        Me.cbo0_SubRegion.Location = New System.Drawing.Point(119, 153)
        Me.cbo0_SubRegion.Name = "cbo0_SubRegion"
        Me.cbo0_SubRegion.Size = New System.Drawing.Size(296, 21)
        Me.cbo0_SubRegion.TabIndex = 13
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(6, 129)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(41, 13)
        Me.Label56.TabIndex = 10
        Me.Label56.Text = "Region"
        '
        'cbo0_Region
        '
        Me.cbo0_Region.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo0_Region.FormattingEnabled = True
        Me.cbo0_Region.Location = New System.Drawing.Point(119, 126)
        Me.cbo0_Region.Name = "cbo0_Region"
        Me.cbo0_Region.Size = New System.Drawing.Size(296, 21)
        Me.cbo0_Region.TabIndex = 11
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(6, 22)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(73, 13)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "Branch Group"
        '
        'cbo0_BranchGroup
        '
        Me.cbo0_BranchGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo0_BranchGroup.FormattingEnabled = True
        Me.cbo0_BranchGroup.Location = New System.Drawing.Point(119, 19)
        Me.cbo0_BranchGroup.Name = "cbo0_BranchGroup"
        Me.cbo0_BranchGroup.Size = New System.Drawing.Size(296, 21)
        Me.cbo0_BranchGroup.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 102)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 13)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "User"
        '
        'cbo0_User
        '
        Me.cbo0_User.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo0_User.FormattingEnabled = True
        Me.cbo0_User.Location = New System.Drawing.Point(119, 99)
        Me.cbo0_User.Name = "cbo0_User"
        Me.cbo0_User.Size = New System.Drawing.Size(296, 21)
        Me.cbo0_User.TabIndex = 9
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 49)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Branch"
        '
        'cbo0_Branch
        '
        Me.cbo0_Branch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo0_Branch.FormattingEnabled = True
        Me.cbo0_Branch.Location = New System.Drawing.Point(119, 46)
        Me.cbo0_Branch.Name = "cbo0_Branch"
        Me.cbo0_Branch.Size = New System.Drawing.Size(296, 21)
        Me.cbo0_Branch.TabIndex = 3
        '
        'dtp0_Date2
        '
        Me.dtp0_Date2.CustomFormat = "dd-MMM-yyyy"
        Me.dtp0_Date2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp0_Date2.Location = New System.Drawing.Point(283, 73)
        Me.dtp0_Date2.Name = "dtp0_Date2"
        Me.dtp0_Date2.Size = New System.Drawing.Size(132, 20)
        Me.dtp0_Date2.TabIndex = 7
        Me.dtp0_Date2.Value = New Date(2014, 3, 5, 0, 0, 0, 0)
        '
        'dtp0_Date1
        '
        Me.dtp0_Date1.CustomFormat = "dd-MMM-yyyy"
        Me.dtp0_Date1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp0_Date1.Location = New System.Drawing.Point(119, 73)
        Me.dtp0_Date1.Name = "dtp0_Date1"
        Me.dtp0_Date1.Size = New System.Drawing.Size(132, 20)
        Me.dtp0_Date1.TabIndex = 5
        Me.dtp0_Date1.Value = New Date(2014, 3, 5, 0, 0, 0, 0)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(257, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "To"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 77)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Date From"
        '
        'grp1_Rpt
        '
        Me.grp1_Rpt.Controls.Add(Me.Label57)
        Me.grp1_Rpt.Controls.Add(Me.cbo1_SubRegion)
        Me.grp1_Rpt.Controls.Add(Me.Label58)
        Me.grp1_Rpt.Controls.Add(Me.cbo1_Region)
        Me.grp1_Rpt.Controls.Add(Me.Label23)
        Me.grp1_Rpt.Controls.Add(Me.cbo1_BranchGroup)
        Me.grp1_Rpt.Controls.Add(Me.Label21)
        Me.grp1_Rpt.Controls.Add(Me.cbo1_RepType)
        Me.grp1_Rpt.Controls.Add(Me.Label14)
        Me.grp1_Rpt.Controls.Add(Me.cbo1_Branch)
        Me.grp1_Rpt.Controls.Add(Me.dtp1_Date2)
        Me.grp1_Rpt.Controls.Add(Me.dtp1_Date1)
        Me.grp1_Rpt.Controls.Add(Me.Label2)
        Me.grp1_Rpt.Controls.Add(Me.Label4)
        Me.grp1_Rpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp1_Rpt.Location = New System.Drawing.Point(15, 317)
        Me.grp1_Rpt.Name = "grp1_Rpt"
        Me.grp1_Rpt.Size = New System.Drawing.Size(460, 277)
        Me.grp1_Rpt.TabIndex = 2
        Me.grp1_Rpt.TabStop = False
        Me.grp1_Rpt.Text = "Sales POS Daily Summary 1"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(6, 155)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(63, 13)
        Me.Label57.TabIndex = 12
        Me.Label57.Text = "Sub Region"
        '
        'cbo1_SubRegion
        '
        Me.cbo1_SubRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo1_SubRegion.FormattingEnabled = True
        Me.cbo1_SubRegion.Location = New System.Drawing.Point(119, 152)
        Me.cbo1_SubRegion.Name = "cbo1_SubRegion"
        Me.cbo1_SubRegion.Size = New System.Drawing.Size(296, 21)
        Me.cbo1_SubRegion.TabIndex = 13
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(6, 128)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(41, 13)
        Me.Label58.TabIndex = 10
        Me.Label58.Text = "Region"
        '
        'cbo1_Region
        '
        Me.cbo1_Region.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo1_Region.FormattingEnabled = True
        Me.cbo1_Region.Location = New System.Drawing.Point(119, 125)
        Me.cbo1_Region.Name = "cbo1_Region"
        Me.cbo1_Region.Size = New System.Drawing.Size(296, 21)
        Me.cbo1_Region.TabIndex = 11
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(6, 22)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(73, 13)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "Branch Group"
        '
        'cbo1_BranchGroup
        '
        Me.cbo1_BranchGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo1_BranchGroup.FormattingEnabled = True
        Me.cbo1_BranchGroup.Location = New System.Drawing.Point(119, 19)
        Me.cbo1_BranchGroup.Name = "cbo1_BranchGroup"
        Me.cbo1_BranchGroup.Size = New System.Drawing.Size(296, 21)
        Me.cbo1_BranchGroup.TabIndex = 1
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 101)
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
        Me.cbo1_RepType.Location = New System.Drawing.Point(119, 98)
        Me.cbo1_RepType.Name = "cbo1_RepType"
        Me.cbo1_RepType.Size = New System.Drawing.Size(296, 21)
        Me.cbo1_RepType.TabIndex = 9
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 48)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 13)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Branch"
        '
        'cbo1_Branch
        '
        Me.cbo1_Branch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo1_Branch.FormattingEnabled = True
        Me.cbo1_Branch.Location = New System.Drawing.Point(119, 45)
        Me.cbo1_Branch.Name = "cbo1_Branch"
        Me.cbo1_Branch.Size = New System.Drawing.Size(296, 21)
        Me.cbo1_Branch.TabIndex = 3
        '
        'dtp1_Date2
        '
        Me.dtp1_Date2.CustomFormat = "dd-MMM-yyyy"
        Me.dtp1_Date2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp1_Date2.Location = New System.Drawing.Point(283, 72)
        Me.dtp1_Date2.Name = "dtp1_Date2"
        Me.dtp1_Date2.Size = New System.Drawing.Size(132, 20)
        Me.dtp1_Date2.TabIndex = 7
        Me.dtp1_Date2.Value = New Date(2014, 3, 5, 12, 0, 0, 0)
        '
        'dtp1_Date1
        '
        Me.dtp1_Date1.CustomFormat = "dd-MMM-yyyy"
        Me.dtp1_Date1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp1_Date1.Location = New System.Drawing.Point(119, 72)
        Me.dtp1_Date1.Name = "dtp1_Date1"
        Me.dtp1_Date1.Size = New System.Drawing.Size(132, 20)
        Me.dtp1_Date1.TabIndex = 5
        Me.dtp1_Date1.Value = New Date(2014, 3, 5, 12, 0, 0, 0)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(257, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "To"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Date From"
        '
        'grp2_Rpt
        '
        Me.grp2_Rpt.Controls.Add(Me.Label59)
        Me.grp2_Rpt.Controls.Add(Me.cbo2_SubRegion)
        Me.grp2_Rpt.Controls.Add(Me.Label60)
        Me.grp2_Rpt.Controls.Add(Me.cbo2_Region)
        Me.grp2_Rpt.Controls.Add(Me.Label25)
        Me.grp2_Rpt.Controls.Add(Me.cbo2_BranchGroup)
        Me.grp2_Rpt.Controls.Add(Me.Label24)
        Me.grp2_Rpt.Controls.Add(Me.cbo2_RepType)
        Me.grp2_Rpt.Controls.Add(Me.Label18)
        Me.grp2_Rpt.Controls.Add(Me.cbo2_Branch)
        Me.grp2_Rpt.Controls.Add(Me.dtp2_Date2)
        Me.grp2_Rpt.Controls.Add(Me.dtp2_Date1)
        Me.grp2_Rpt.Controls.Add(Me.Label5)
        Me.grp2_Rpt.Controls.Add(Me.Label6)
        Me.grp2_Rpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp2_Rpt.Location = New System.Drawing.Point(15, 604)
        Me.grp2_Rpt.Name = "grp2_Rpt"
        Me.grp2_Rpt.Size = New System.Drawing.Size(460, 184)
        Me.grp2_Rpt.TabIndex = 3
        Me.grp2_Rpt.TabStop = False
        Me.grp2_Rpt.Text = "Sales POS Daily Summary 2"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(6, 156)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(63, 13)
        Me.Label59.TabIndex = 12
        Me.Label59.Text = "Sub Region"
        '
        'cbo2_SubRegion
        '
        Me.cbo2_SubRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo2_SubRegion.FormattingEnabled = True
        Me.cbo2_SubRegion.Location = New System.Drawing.Point(119, 153)
        Me.cbo2_SubRegion.Name = "cbo2_SubRegion"
        Me.cbo2_SubRegion.Size = New System.Drawing.Size(296, 21)
        Me.cbo2_SubRegion.TabIndex = 13
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(6, 129)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(41, 13)
        Me.Label60.TabIndex = 10
        Me.Label60.Text = "Region"
        '
        'cbo2_Region
        '
        Me.cbo2_Region.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo2_Region.FormattingEnabled = True
        Me.cbo2_Region.Location = New System.Drawing.Point(119, 126)
        Me.cbo2_Region.Name = "cbo2_Region"
        Me.cbo2_Region.Size = New System.Drawing.Size(296, 21)
        Me.cbo2_Region.TabIndex = 11
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 22)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(73, 13)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Branch Group"
        '
        'cbo2_BranchGroup
        '
        Me.cbo2_BranchGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo2_BranchGroup.FormattingEnabled = True
        Me.cbo2_BranchGroup.Location = New System.Drawing.Point(119, 19)
        Me.cbo2_BranchGroup.Name = "cbo2_BranchGroup"
        Me.cbo2_BranchGroup.Size = New System.Drawing.Size(296, 21)
        Me.cbo2_BranchGroup.TabIndex = 1
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(6, 102)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(66, 13)
        Me.Label24.TabIndex = 8
        Me.Label24.Text = "Report Type"
        '
        'cbo2_RepType
        '
        Me.cbo2_RepType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo2_RepType.FormattingEnabled = True
        Me.cbo2_RepType.Items.AddRange(New Object() {"By Branch", "Consolidation"})
        Me.cbo2_RepType.Location = New System.Drawing.Point(119, 99)
        Me.cbo2_RepType.Name = "cbo2_RepType"
        Me.cbo2_RepType.Size = New System.Drawing.Size(296, 21)
        Me.cbo2_RepType.TabIndex = 9
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 49)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(41, 13)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "Branch"
        '
        'cbo2_Branch
        '
        Me.cbo2_Branch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo2_Branch.FormattingEnabled = True
        Me.cbo2_Branch.Location = New System.Drawing.Point(119, 46)
        Me.cbo2_Branch.Name = "cbo2_Branch"
        Me.cbo2_Branch.Size = New System.Drawing.Size(296, 21)
        Me.cbo2_Branch.TabIndex = 3
        '
        'dtp2_Date2
        '
        Me.dtp2_Date2.CustomFormat = "dd-MMM-yyyy"
        Me.dtp2_Date2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp2_Date2.Location = New System.Drawing.Point(283, 73)
        Me.dtp2_Date2.Name = "dtp2_Date2"
        Me.dtp2_Date2.Size = New System.Drawing.Size(132, 20)
        Me.dtp2_Date2.TabIndex = 7
        Me.dtp2_Date2.Value = New Date(2014, 3, 5, 12, 0, 0, 0)
        '
        'dtp2_Date1
        '
        Me.dtp2_Date1.CustomFormat = "dd-MMM-yyyy"
        Me.dtp2_Date1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp2_Date1.Location = New System.Drawing.Point(119, 73)
        Me.dtp2_Date1.Name = "dtp2_Date1"
        Me.dtp2_Date1.Size = New System.Drawing.Size(132, 20)
        Me.dtp2_Date1.TabIndex = 5
        Me.dtp2_Date1.Value = New Date(2014, 3, 5, 12, 0, 0, 0)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(257, 77)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(20, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "To"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 77)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Date From"
        '
        'grp3_Rpt
        '
        Me.grp3_Rpt.Controls.Add(Me.Label61)
        Me.grp3_Rpt.Controls.Add(Me.cbo3_SubRegion)
        Me.grp3_Rpt.Controls.Add(Me.Label62)
        Me.grp3_Rpt.Controls.Add(Me.cbo3_Region)
        Me.grp3_Rpt.Controls.Add(Me.Label28)
        Me.grp3_Rpt.Controls.Add(Me.cbo3_RepType)
        Me.grp3_Rpt.Controls.Add(Me.Label27)
        Me.grp3_Rpt.Controls.Add(Me.cbo3_BranchGroup)
        Me.grp3_Rpt.Controls.Add(Me.Label15)
        Me.grp3_Rpt.Controls.Add(Me.cbo3_Branch)
        Me.grp3_Rpt.Controls.Add(Me.dtp3_Date2)
        Me.grp3_Rpt.Controls.Add(Me.dtp3_Date1)
        Me.grp3_Rpt.Controls.Add(Me.Label8)
        Me.grp3_Rpt.Controls.Add(Me.Label9)
        Me.grp3_Rpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp3_Rpt.Location = New System.Drawing.Point(484, 34)
        Me.grp3_Rpt.Name = "grp3_Rpt"
        Me.grp3_Rpt.Size = New System.Drawing.Size(460, 277)
        Me.grp3_Rpt.TabIndex = 5
        Me.grp3_Rpt.TabStop = False
        Me.grp3_Rpt.Text = "Sales POS Monthly Summary"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(6, 156)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(63, 13)
        Me.Label61.TabIndex = 12
        Me.Label61.Text = "Sub Region"
        '
        'cbo3_SubRegion
        '
        Me.cbo3_SubRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo3_SubRegion.FormattingEnabled = True
        Me.cbo3_SubRegion.Location = New System.Drawing.Point(119, 153)
        Me.cbo3_SubRegion.Name = "cbo3_SubRegion"
        Me.cbo3_SubRegion.Size = New System.Drawing.Size(296, 21)
        Me.cbo3_SubRegion.TabIndex = 13
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(6, 129)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(41, 13)
        Me.Label62.TabIndex = 10
        Me.Label62.Text = "Region"
        '
        'cbo3_Region
        '
        Me.cbo3_Region.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo3_Region.FormattingEnabled = True
        Me.cbo3_Region.Location = New System.Drawing.Point(119, 126)
        Me.cbo3_Region.Name = "cbo3_Region"
        Me.cbo3_Region.Size = New System.Drawing.Size(296, 21)
        Me.cbo3_Region.TabIndex = 11
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(6, 102)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(66, 13)
        Me.Label28.TabIndex = 8
        Me.Label28.Text = "Report Type"
        '
        'cbo3_RepType
        '
        Me.cbo3_RepType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo3_RepType.FormattingEnabled = True
        Me.cbo3_RepType.Items.AddRange(New Object() {"By Branch", "Consolidation"})
        Me.cbo3_RepType.Location = New System.Drawing.Point(119, 99)
        Me.cbo3_RepType.Name = "cbo3_RepType"
        Me.cbo3_RepType.Size = New System.Drawing.Size(296, 21)
        Me.cbo3_RepType.TabIndex = 9
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(6, 22)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(73, 13)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Branch Group"
        '
        'cbo3_BranchGroup
        '
        Me.cbo3_BranchGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo3_BranchGroup.FormattingEnabled = True
        Me.cbo3_BranchGroup.Location = New System.Drawing.Point(119, 19)
        Me.cbo3_BranchGroup.Name = "cbo3_BranchGroup"
        Me.cbo3_BranchGroup.Size = New System.Drawing.Size(296, 21)
        Me.cbo3_BranchGroup.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 49)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(41, 13)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Branch"
        '
        'cbo3_Branch
        '
        Me.cbo3_Branch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo3_Branch.FormattingEnabled = True
        Me.cbo3_Branch.Location = New System.Drawing.Point(119, 46)
        Me.cbo3_Branch.Name = "cbo3_Branch"
        Me.cbo3_Branch.Size = New System.Drawing.Size(296, 21)
        Me.cbo3_Branch.TabIndex = 3
        '
        'dtp3_Date2
        '
        Me.dtp3_Date2.CustomFormat = "MMM-yyyy"
        Me.dtp3_Date2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp3_Date2.Location = New System.Drawing.Point(283, 73)
        Me.dtp3_Date2.Name = "dtp3_Date2"
        Me.dtp3_Date2.ShowUpDown = True
        Me.dtp3_Date2.Size = New System.Drawing.Size(132, 20)
        Me.dtp3_Date2.TabIndex = 7
        Me.dtp3_Date2.Value = New Date(2014, 3, 5, 12, 0, 0, 0)
        '
        'dtp3_Date1
        '
        Me.dtp3_Date1.CustomFormat = "MMM-yyyy"
        Me.dtp3_Date1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp3_Date1.Location = New System.Drawing.Point(119, 73)
        Me.dtp3_Date1.Name = "dtp3_Date1"
        Me.dtp3_Date1.ShowUpDown = True
        Me.dtp3_Date1.Size = New System.Drawing.Size(132, 20)
        Me.dtp3_Date1.TabIndex = 5
        Me.dtp3_Date1.Value = New Date(2014, 3, 5, 12, 0, 0, 0)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(257, 77)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(20, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "To"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 77)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Date From"
        '
        'grp4_Rpt
        '
        Me.grp4_Rpt.Controls.Add(Me.Label63)
        Me.grp4_Rpt.Controls.Add(Me.cbo4_SubRegion)
        Me.grp4_Rpt.Controls.Add(Me.Label64)
        Me.grp4_Rpt.Controls.Add(Me.cbo4_Region)
        Me.grp4_Rpt.Controls.Add(Me.Label29)
        Me.grp4_Rpt.Controls.Add(Me.cbo4_BranchGroup)
        Me.grp4_Rpt.Controls.Add(Me.Label17)
        Me.grp4_Rpt.Controls.Add(Me.cbo4_User)
        Me.grp4_Rpt.Controls.Add(Me.Label16)
        Me.grp4_Rpt.Controls.Add(Me.cbo4_Branch)
        Me.grp4_Rpt.Controls.Add(Me.dtp4_Date2)
        Me.grp4_Rpt.Controls.Add(Me.dtp4_Date1)
        Me.grp4_Rpt.Controls.Add(Me.Label10)
        Me.grp4_Rpt.Controls.Add(Me.Label11)
        Me.grp4_Rpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp4_Rpt.Location = New System.Drawing.Point(484, 317)
        Me.grp4_Rpt.Name = "grp4_Rpt"
        Me.grp4_Rpt.Size = New System.Drawing.Size(460, 206)
        Me.grp4_Rpt.TabIndex = 6
        Me.grp4_Rpt.TabStop = False
        Me.grp4_Rpt.Text = "Sales POS by User Detail"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(6, 156)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(63, 13)
        Me.Label63.TabIndex = 12
        Me.Label63.Text = "Sub Region"
        '
        'cbo4_SubRegion
        '
        Me.cbo4_SubRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo4_SubRegion.FormattingEnabled = True
        Me.cbo4_SubRegion.Location = New System.Drawing.Point(119, 153)
        Me.cbo4_SubRegion.Name = "cbo4_SubRegion"
        Me.cbo4_SubRegion.Size = New System.Drawing.Size(296, 21)
        Me.cbo4_SubRegion.TabIndex = 13
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(6, 129)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(41, 13)
        Me.Label64.TabIndex = 10
        Me.Label64.Text = "Region"
        '
        'cbo4_Region
        '
        Me.cbo4_Region.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo4_Region.FormattingEnabled = True
        Me.cbo4_Region.Location = New System.Drawing.Point(119, 126)
        Me.cbo4_Region.Name = "cbo4_Region"
        Me.cbo4_Region.Size = New System.Drawing.Size(296, 21)
        Me.cbo4_Region.TabIndex = 11
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(6, 22)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(73, 13)
        Me.Label29.TabIndex = 0
        Me.Label29.Text = "Branch Group"
        '
        'cbo4_BranchGroup
        '
        Me.cbo4_BranchGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo4_BranchGroup.FormattingEnabled = True
        Me.cbo4_BranchGroup.Location = New System.Drawing.Point(119, 19)
        Me.cbo4_BranchGroup.Name = "cbo4_BranchGroup"
        Me.cbo4_BranchGroup.Size = New System.Drawing.Size(296, 21)
        Me.cbo4_BranchGroup.TabIndex = 1
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 102)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 13)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "User"
        '
        'cbo4_User
        '
        Me.cbo4_User.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo4_User.FormattingEnabled = True
        Me.cbo4_User.Location = New System.Drawing.Point(119, 99)
        Me.cbo4_User.Name = "cbo4_User"
        Me.cbo4_User.Size = New System.Drawing.Size(296, 21)
        Me.cbo4_User.TabIndex = 9
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 49)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(41, 13)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "Branch"
        '
        'cbo4_Branch
        '
        Me.cbo4_Branch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo4_Branch.FormattingEnabled = True
        Me.cbo4_Branch.Location = New System.Drawing.Point(119, 46)
        Me.cbo4_Branch.Name = "cbo4_Branch"
        Me.cbo4_Branch.Size = New System.Drawing.Size(296, 21)
        Me.cbo4_Branch.TabIndex = 3
        '
        'dtp4_Date2
        '
        Me.dtp4_Date2.CustomFormat = "dd-MMM-yyyy"
        Me.dtp4_Date2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp4_Date2.Location = New System.Drawing.Point(283, 73)
        Me.dtp4_Date2.Name = "dtp4_Date2"
        Me.dtp4_Date2.Size = New System.Drawing.Size(132, 20)
        Me.dtp4_Date2.TabIndex = 7
        Me.dtp4_Date2.Value = New Date(2014, 3, 5, 0, 0, 0, 0)
        '
        'dtp4_Date1
        '
        Me.dtp4_Date1.CustomFormat = "dd-MMM-yyyy"
        Me.dtp4_Date1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp4_Date1.Location = New System.Drawing.Point(119, 73)
        Me.dtp4_Date1.Name = "dtp4_Date1"
        Me.dtp4_Date1.Size = New System.Drawing.Size(132, 20)
        Me.dtp4_Date1.TabIndex = 5
        Me.dtp4_Date1.Value = New Date(2014, 3, 5, 0, 0, 0, 0)
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(257, 77)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(20, 13)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "To"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 77)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 13)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "Date From"
        '
        'grp5_Rpt
        '
        Me.grp5_Rpt.Controls.Add(Me.Label54)
        Me.grp5_Rpt.Controls.Add(Me.cbo5_SubRegion)
        Me.grp5_Rpt.Controls.Add(Me.Label49)
        Me.grp5_Rpt.Controls.Add(Me.cbo5_Region)
        Me.grp5_Rpt.Controls.Add(Me.Label1)
        Me.grp5_Rpt.Controls.Add(Me.cbo5_RepType)
        Me.grp5_Rpt.Controls.Add(Me.Label19)
        Me.grp5_Rpt.Controls.Add(Me.cbo5_BranchGroup)
        Me.grp5_Rpt.Controls.Add(Me.Label20)
        Me.grp5_Rpt.Controls.Add(Me.cbo5_Branch)
        Me.grp5_Rpt.Controls.Add(Me.dtp5_Date1)
        Me.grp5_Rpt.Controls.Add(Me.Label22)
        Me.grp5_Rpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp5_Rpt.Location = New System.Drawing.Point(950, 317)
        Me.grp5_Rpt.Name = "grp5_Rpt"
        Me.grp5_Rpt.Size = New System.Drawing.Size(460, 277)
        Me.grp5_Rpt.TabIndex = 1
        Me.grp5_Rpt.TabStop = False
        Me.grp5_Rpt.Text = "Stock On Hand"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(6, 156)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(63, 13)
        Me.Label54.TabIndex = 10
        Me.Label54.Text = "Sub Region"
        '
        'cbo5_SubRegion
        '
        Me.cbo5_SubRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo5_SubRegion.FormattingEnabled = True
        Me.cbo5_SubRegion.Location = New System.Drawing.Point(119, 153)
        Me.cbo5_SubRegion.Name = "cbo5_SubRegion"
        Me.cbo5_SubRegion.Size = New System.Drawing.Size(296, 21)
        Me.cbo5_SubRegion.TabIndex = 11
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(6, 129)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(41, 13)
        Me.Label49.TabIndex = 8
        Me.Label49.Text = "Region"
        '
        'cbo5_Region
        '
        Me.cbo5_Region.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo5_Region.FormattingEnabled = True
        Me.cbo5_Region.Location = New System.Drawing.Point(119, 126)
        Me.cbo5_Region.Name = "cbo5_Region"
        Me.cbo5_Region.Size = New System.Drawing.Size(296, 21)
        Me.cbo5_Region.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 102)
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
        Me.cbo5_RepType.Location = New System.Drawing.Point(119, 99)
        Me.cbo5_RepType.Name = "cbo5_RepType"
        Me.cbo5_RepType.Size = New System.Drawing.Size(296, 21)
        Me.cbo5_RepType.TabIndex = 7
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(73, 13)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Branch Group"
        '
        'cbo5_BranchGroup
        '
        Me.cbo5_BranchGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo5_BranchGroup.FormattingEnabled = True
        Me.cbo5_BranchGroup.Location = New System.Drawing.Point(119, 19)
        Me.cbo5_BranchGroup.Name = "cbo5_BranchGroup"
        Me.cbo5_BranchGroup.Size = New System.Drawing.Size(296, 21)
        Me.cbo5_BranchGroup.TabIndex = 1
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 49)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(41, 13)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Branch"
        '
        'cbo5_Branch
        '
        Me.cbo5_Branch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo5_Branch.FormattingEnabled = True
        Me.cbo5_Branch.Location = New System.Drawing.Point(119, 46)
        Me.cbo5_Branch.Name = "cbo5_Branch"
        Me.cbo5_Branch.Size = New System.Drawing.Size(296, 21)
        Me.cbo5_Branch.TabIndex = 3
        '
        'dtp5_Date1
        '
        Me.dtp5_Date1.CustomFormat = "dd-MMM-yyyy"
        Me.dtp5_Date1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp5_Date1.Location = New System.Drawing.Point(119, 73)
        Me.dtp5_Date1.Name = "dtp5_Date1"
        Me.dtp5_Date1.Size = New System.Drawing.Size(132, 20)
        Me.dtp5_Date1.TabIndex = 5
        Me.dtp5_Date1.Value = New Date(2014, 3, 5, 0, 0, 0, 0)
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 77)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(30, 13)
        Me.Label22.TabIndex = 4
        Me.Label22.Text = "Date"
        '
        'grp6_Rpt
        '
        Me.grp6_Rpt.Controls.Add(Me.Label65)
        Me.grp6_Rpt.Controls.Add(Me.cbo6_SubRegion)
        Me.grp6_Rpt.Controls.Add(Me.Label66)
        Me.grp6_Rpt.Controls.Add(Me.cbo6_Region)
        Me.grp6_Rpt.Controls.Add(Me.Label31)
        Me.grp6_Rpt.Controls.Add(Me.cbo6_RepType)
        Me.grp6_Rpt.Controls.Add(Me.Label30)
        Me.grp6_Rpt.Controls.Add(Me.cbo6_BranchGroup)
        Me.grp6_Rpt.Controls.Add(Me.Label32)
        Me.grp6_Rpt.Controls.Add(Me.cbo6_Branch)
        Me.grp6_Rpt.Controls.Add(Me.dtp6_Date2)
        Me.grp6_Rpt.Controls.Add(Me.dtp6_Date1)
        Me.grp6_Rpt.Controls.Add(Me.Label33)
        Me.grp6_Rpt.Controls.Add(Me.Label34)
        Me.grp6_Rpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp6_Rpt.Location = New System.Drawing.Point(15, 794)
        Me.grp6_Rpt.Name = "grp6_Rpt"
        Me.grp6_Rpt.Size = New System.Drawing.Size(460, 277)
        Me.grp6_Rpt.TabIndex = 7
        Me.grp6_Rpt.TabStop = False
        Me.grp6_Rpt.Text = "Sales POS Per Item"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(6, 156)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(63, 13)
        Me.Label65.TabIndex = 12
        Me.Label65.Text = "Sub Region"
        '
        'cbo6_SubRegion
        '
        Me.cbo6_SubRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo6_SubRegion.FormattingEnabled = True
        Me.cbo6_SubRegion.Location = New System.Drawing.Point(119, 153)
        Me.cbo6_SubRegion.Name = "cbo6_SubRegion"
        Me.cbo6_SubRegion.Size = New System.Drawing.Size(296, 21)
        Me.cbo6_SubRegion.TabIndex = 13
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(6, 129)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(41, 13)
        Me.Label66.TabIndex = 10
        Me.Label66.Text = "Region"
        '
        'cbo6_Region
        '
        Me.cbo6_Region.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo6_Region.FormattingEnabled = True
        Me.cbo6_Region.Location = New System.Drawing.Point(119, 126)
        Me.cbo6_Region.Name = "cbo6_Region"
        Me.cbo6_Region.Size = New System.Drawing.Size(296, 21)
        Me.cbo6_Region.TabIndex = 11
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(6, 102)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(66, 13)
        Me.Label31.TabIndex = 8
        Me.Label31.Text = "Report Type"
        '
        'cbo6_RepType
        '
        Me.cbo6_RepType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo6_RepType.FormattingEnabled = True
        Me.cbo6_RepType.Items.AddRange(New Object() {"By Branch", "Consolidation"})
        Me.cbo6_RepType.Location = New System.Drawing.Point(119, 99)
        Me.cbo6_RepType.Name = "cbo6_RepType"
        Me.cbo6_RepType.Size = New System.Drawing.Size(296, 21)
        Me.cbo6_RepType.TabIndex = 9
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(6, 22)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(73, 13)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "Branch Group"
        '
        'cbo6_BranchGroup
        '
        Me.cbo6_BranchGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo6_BranchGroup.FormattingEnabled = True
        Me.cbo6_BranchGroup.Location = New System.Drawing.Point(119, 19)
        Me.cbo6_BranchGroup.Name = "cbo6_BranchGroup"
        Me.cbo6_BranchGroup.Size = New System.Drawing.Size(296, 21)
        Me.cbo6_BranchGroup.TabIndex = 1
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(6, 49)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(41, 13)
        Me.Label32.TabIndex = 2
        Me.Label32.Text = "Branch"
        '
        'cbo6_Branch
        '
        Me.cbo6_Branch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo6_Branch.FormattingEnabled = True
        Me.cbo6_Branch.Location = New System.Drawing.Point(119, 46)
        Me.cbo6_Branch.Name = "cbo6_Branch"
        Me.cbo6_Branch.Size = New System.Drawing.Size(296, 21)
        Me.cbo6_Branch.TabIndex = 3
        '
        'dtp6_Date2
        '
        Me.dtp6_Date2.CustomFormat = "dd-MMM-yyyy"
        Me.dtp6_Date2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp6_Date2.Location = New System.Drawing.Point(283, 73)
        Me.dtp6_Date2.Name = "dtp6_Date2"
        Me.dtp6_Date2.Size = New System.Drawing.Size(132, 20)
        Me.dtp6_Date2.TabIndex = 7
        Me.dtp6_Date2.Value = New Date(2014, 3, 5, 0, 0, 0, 0)
        '
        'dtp6_Date1
        '
        Me.dtp6_Date1.CustomFormat = "dd-MMM-yyyy"
        Me.dtp6_Date1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp6_Date1.Location = New System.Drawing.Point(119, 73)
        Me.dtp6_Date1.Name = "dtp6_Date1"
        Me.dtp6_Date1.Size = New System.Drawing.Size(132, 20)
        Me.dtp6_Date1.TabIndex = 5
        Me.dtp6_Date1.Value = New Date(2014, 3, 5, 0, 0, 0, 0)
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(257, 77)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(20, 13)
        Me.Label33.TabIndex = 6
        Me.Label33.Text = "To"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(6, 77)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(56, 13)
        Me.Label34.TabIndex = 4
        Me.Label34.Text = "Date From"
        '
        'grp7_Rpt
        '
        Me.grp7_Rpt.Controls.Add(Me.Label67)
        Me.grp7_Rpt.Controls.Add(Me.cbo7_SubRegion)
        Me.grp7_Rpt.Controls.Add(Me.Label68)
        Me.grp7_Rpt.Controls.Add(Me.cbo7_Region)
        Me.grp7_Rpt.Controls.Add(Me.Label43)
        Me.grp7_Rpt.Controls.Add(Me.txt7_MaxRow)
        Me.grp7_Rpt.Controls.Add(Me.Label42)
        Me.grp7_Rpt.Controls.Add(Me.Label41)
        Me.grp7_Rpt.Controls.Add(Me.cbo7_ItemCategory)
        Me.grp7_Rpt.Controls.Add(Me.Label40)
        Me.grp7_Rpt.Controls.Add(Me.cbo7_View)
        Me.grp7_Rpt.Controls.Add(Me.dtp7_Date2)
        Me.grp7_Rpt.Controls.Add(Me.Label39)
        Me.grp7_Rpt.Controls.Add(Me.Label35)
        Me.grp7_Rpt.Controls.Add(Me.cbo7_RepType)
        Me.grp7_Rpt.Controls.Add(Me.Label36)
        Me.grp7_Rpt.Controls.Add(Me.cbo7_BranchGroup)
        Me.grp7_Rpt.Controls.Add(Me.Label37)
        Me.grp7_Rpt.Controls.Add(Me.cbo7_Branch)
        Me.grp7_Rpt.Controls.Add(Me.dtp7_Date1)
        Me.grp7_Rpt.Controls.Add(Me.Label38)
        Me.grp7_Rpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp7_Rpt.Location = New System.Drawing.Point(485, 719)
        Me.grp7_Rpt.Name = "grp7_Rpt"
        Me.grp7_Rpt.Size = New System.Drawing.Size(460, 277)
        Me.grp7_Rpt.TabIndex = 9
        Me.grp7_Rpt.TabStop = False
        Me.grp7_Rpt.Text = "Item Fast And Slow Moving"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(5, 236)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(63, 13)
        Me.Label67.TabIndex = 19
        Me.Label67.Text = "Sub Region"
        '
        'cbo7_SubRegion
        '
        Me.cbo7_SubRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo7_SubRegion.FormattingEnabled = True
        Me.cbo7_SubRegion.Location = New System.Drawing.Point(118, 233)
        Me.cbo7_SubRegion.Name = "cbo7_SubRegion"
        Me.cbo7_SubRegion.Size = New System.Drawing.Size(296, 21)
        Me.cbo7_SubRegion.TabIndex = 20
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(5, 209)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(41, 13)
        Me.Label68.TabIndex = 17
        Me.Label68.Text = "Region"
        '
        'cbo7_Region
        '
        Me.cbo7_Region.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo7_Region.FormattingEnabled = True
        Me.cbo7_Region.Location = New System.Drawing.Point(118, 206)
        Me.cbo7_Region.Name = "cbo7_Region"
        Me.cbo7_Region.Size = New System.Drawing.Size(296, 21)
        Me.cbo7_Region.TabIndex = 18
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(191, 183)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(91, 13)
        Me.Label43.TabIndex = 16
        Me.Label43.Text = "** 0 To View All **"
        '
        'txt7_MaxRow
        '
        Me.txt7_MaxRow.Location = New System.Drawing.Point(119, 180)
        Me.txt7_MaxRow.Name = "txt7_MaxRow"
        Me.txt7_MaxRow.Size = New System.Drawing.Size(66, 20)
        Me.txt7_MaxRow.TabIndex = 15
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(6, 183)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(83, 13)
        Me.Label42.TabIndex = 14
        Me.Label42.Text = "Max Data Rows"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(5, 156)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(72, 13)
        Me.Label41.TabIndex = 12
        Me.Label41.Text = "Item Category"
        '
        'cbo7_ItemCategory
        '
        Me.cbo7_ItemCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo7_ItemCategory.FormattingEnabled = True
        Me.cbo7_ItemCategory.Location = New System.Drawing.Point(118, 153)
        Me.cbo7_ItemCategory.Name = "cbo7_ItemCategory"
        Me.cbo7_ItemCategory.Size = New System.Drawing.Size(296, 21)
        Me.cbo7_ItemCategory.TabIndex = 13
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(5, 129)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(30, 13)
        Me.Label40.TabIndex = 10
        Me.Label40.Text = "View"
        '
        'cbo7_View
        '
        Me.cbo7_View.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo7_View.FormattingEnabled = True
        Me.cbo7_View.Items.AddRange(New Object() {"Zero Sales", "Highest Value", "Lowest Value", "Highest Qty", "Lowest Qty"})
        Me.cbo7_View.Location = New System.Drawing.Point(118, 126)
        Me.cbo7_View.Name = "cbo7_View"
        Me.cbo7_View.Size = New System.Drawing.Size(296, 21)
        Me.cbo7_View.TabIndex = 11
        '
        'dtp7_Date2
        '
        Me.dtp7_Date2.CustomFormat = "dd-MMM-yyyy"
        Me.dtp7_Date2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp7_Date2.Location = New System.Drawing.Point(282, 73)
        Me.dtp7_Date2.Name = "dtp7_Date2"
        Me.dtp7_Date2.Size = New System.Drawing.Size(132, 20)
        Me.dtp7_Date2.TabIndex = 7
        Me.dtp7_Date2.Value = New Date(2014, 3, 5, 0, 0, 0, 0)
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(256, 77)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(20, 13)
        Me.Label39.TabIndex = 6
        Me.Label39.Text = "To"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(6, 102)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(66, 13)
        Me.Label35.TabIndex = 8
        Me.Label35.Text = "Report Type"
        '
        'cbo7_RepType
        '
        Me.cbo7_RepType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo7_RepType.FormattingEnabled = True
        Me.cbo7_RepType.Items.AddRange(New Object() {"By Branch", "Consolidation"})
        Me.cbo7_RepType.Location = New System.Drawing.Point(119, 99)
        Me.cbo7_RepType.Name = "cbo7_RepType"
        Me.cbo7_RepType.Size = New System.Drawing.Size(296, 21)
        Me.cbo7_RepType.TabIndex = 9
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(6, 22)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(73, 13)
        Me.Label36.TabIndex = 0
        Me.Label36.Text = "Branch Group"
        '
        'cbo7_BranchGroup
        '
        Me.cbo7_BranchGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo7_BranchGroup.FormattingEnabled = True
        Me.cbo7_BranchGroup.Location = New System.Drawing.Point(119, 19)
        Me.cbo7_BranchGroup.Name = "cbo7_BranchGroup"
        Me.cbo7_BranchGroup.Size = New System.Drawing.Size(296, 21)
        Me.cbo7_BranchGroup.TabIndex = 1
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(6, 49)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(41, 13)
        Me.Label37.TabIndex = 2
        Me.Label37.Text = "Branch"
        '
        'cbo7_Branch
        '
        Me.cbo7_Branch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo7_Branch.FormattingEnabled = True
        Me.cbo7_Branch.Location = New System.Drawing.Point(119, 46)
        Me.cbo7_Branch.Name = "cbo7_Branch"
        Me.cbo7_Branch.Size = New System.Drawing.Size(296, 21)
        Me.cbo7_Branch.TabIndex = 3
        '
        'dtp7_Date1
        '
        Me.dtp7_Date1.CustomFormat = "dd-MMM-yyyy"
        Me.dtp7_Date1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp7_Date1.Location = New System.Drawing.Point(119, 73)
        Me.dtp7_Date1.Name = "dtp7_Date1"
        Me.dtp7_Date1.Size = New System.Drawing.Size(132, 20)
        Me.dtp7_Date1.TabIndex = 5
        Me.dtp7_Date1.Value = New Date(2014, 3, 5, 0, 0, 0, 0)
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(6, 77)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(56, 13)
        Me.Label38.TabIndex = 4
        Me.Label38.Text = "Date From"
        '
        'grp8_Rpt
        '
        Me.grp8_Rpt.Controls.Add(Me.Label71)
        Me.grp8_Rpt.Controls.Add(Me.cbo8_SubRegion)
        Me.grp8_Rpt.Controls.Add(Me.Label72)
        Me.grp8_Rpt.Controls.Add(Me.cbo8_Region)
        Me.grp8_Rpt.Controls.Add(Me.Label44)
        Me.grp8_Rpt.Controls.Add(Me.cbo8_RepType)
        Me.grp8_Rpt.Controls.Add(Me.Label45)
        Me.grp8_Rpt.Controls.Add(Me.cbo8_BranchGroup)
        Me.grp8_Rpt.Controls.Add(Me.Label46)
        Me.grp8_Rpt.Controls.Add(Me.cbo8_Branch)
        Me.grp8_Rpt.Controls.Add(Me.dtp8_Date2)
        Me.grp8_Rpt.Controls.Add(Me.dtp8_Date1)
        Me.grp8_Rpt.Controls.Add(Me.Label47)
        Me.grp8_Rpt.Controls.Add(Me.Label48)
        Me.grp8_Rpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp8_Rpt.Location = New System.Drawing.Point(485, 529)
        Me.grp8_Rpt.Name = "grp8_Rpt"
        Me.grp8_Rpt.Size = New System.Drawing.Size(460, 184)
        Me.grp8_Rpt.TabIndex = 8
        Me.grp8_Rpt.TabStop = False
        Me.grp8_Rpt.Text = "Sales POS Per Category"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(5, 156)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(63, 13)
        Me.Label71.TabIndex = 12
        Me.Label71.Text = "Sub Region"
        '
        'cbo8_SubRegion
        '
        Me.cbo8_SubRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo8_SubRegion.FormattingEnabled = True
        Me.cbo8_SubRegion.Location = New System.Drawing.Point(118, 153)
        Me.cbo8_SubRegion.Name = "cbo8_SubRegion"
        Me.cbo8_SubRegion.Size = New System.Drawing.Size(296, 21)
        Me.cbo8_SubRegion.TabIndex = 13
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(5, 129)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(41, 13)
        Me.Label72.TabIndex = 10
        Me.Label72.Text = "Region"
        '
        'cbo8_Region
        '
        Me.cbo8_Region.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo8_Region.FormattingEnabled = True
        Me.cbo8_Region.Location = New System.Drawing.Point(118, 126)
        Me.cbo8_Region.Name = "cbo8_Region"
        Me.cbo8_Region.Size = New System.Drawing.Size(296, 21)
        Me.cbo8_Region.TabIndex = 11
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(6, 102)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(66, 13)
        Me.Label44.TabIndex = 8
        Me.Label44.Text = "Report Type"
        '
        'cbo8_RepType
        '
        Me.cbo8_RepType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo8_RepType.FormattingEnabled = True
        Me.cbo8_RepType.Items.AddRange(New Object() {"By Branch", "Consolidation"})
        Me.cbo8_RepType.Location = New System.Drawing.Point(119, 99)
        Me.cbo8_RepType.Name = "cbo8_RepType"
        Me.cbo8_RepType.Size = New System.Drawing.Size(296, 21)
        Me.cbo8_RepType.TabIndex = 9
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(6, 22)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(73, 13)
        Me.Label45.TabIndex = 0
        Me.Label45.Text = "Branch Group"
        '
        'cbo8_BranchGroup
        '
        Me.cbo8_BranchGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo8_BranchGroup.FormattingEnabled = True
        Me.cbo8_BranchGroup.Location = New System.Drawing.Point(119, 19)
        Me.cbo8_BranchGroup.Name = "cbo8_BranchGroup"
        Me.cbo8_BranchGroup.Size = New System.Drawing.Size(296, 21)
        Me.cbo8_BranchGroup.TabIndex = 1
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(6, 49)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(41, 13)
        Me.Label46.TabIndex = 2
        Me.Label46.Text = "Branch"
        '
        'cbo8_Branch
        '
        Me.cbo8_Branch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo8_Branch.FormattingEnabled = True
        Me.cbo8_Branch.Location = New System.Drawing.Point(119, 46)
        Me.cbo8_Branch.Name = "cbo8_Branch"
        Me.cbo8_Branch.Size = New System.Drawing.Size(296, 21)
        Me.cbo8_Branch.TabIndex = 3
        '
        'dtp8_Date2
        '
        Me.dtp8_Date2.CustomFormat = "dd-MMM-yyyy"
        Me.dtp8_Date2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp8_Date2.Location = New System.Drawing.Point(283, 73)
        Me.dtp8_Date2.Name = "dtp8_Date2"
        Me.dtp8_Date2.Size = New System.Drawing.Size(132, 20)
        Me.dtp8_Date2.TabIndex = 7
        Me.dtp8_Date2.Value = New Date(2014, 3, 5, 0, 0, 0, 0)
        '
        'dtp8_Date1
        '
        Me.dtp8_Date1.CustomFormat = "dd-MMM-yyyy"
        Me.dtp8_Date1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp8_Date1.Location = New System.Drawing.Point(119, 73)
        Me.dtp8_Date1.Name = "dtp8_Date1"
        Me.dtp8_Date1.Size = New System.Drawing.Size(132, 20)
        Me.dtp8_Date1.TabIndex = 5
        Me.dtp8_Date1.Value = New Date(2014, 3, 5, 0, 0, 0, 0)
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(257, 77)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(20, 13)
        Me.Label47.TabIndex = 6
        Me.Label47.Text = "To"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(6, 77)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(56, 13)
        Me.Label48.TabIndex = 4
        Me.Label48.Text = "Date From"
        '
        'grp9_Rpt
        '
        Me.grp9_Rpt.Controls.Add(Me.Label69)
        Me.grp9_Rpt.Controls.Add(Me.cbo9_SubRegion)
        Me.grp9_Rpt.Controls.Add(Me.Label70)
        Me.grp9_Rpt.Controls.Add(Me.cbo9_Region)
        Me.grp9_Rpt.Controls.Add(Me.Label50)
        Me.grp9_Rpt.Controls.Add(Me.cbo9_BranchGroup)
        Me.grp9_Rpt.Controls.Add(Me.Label51)
        Me.grp9_Rpt.Controls.Add(Me.cbo9_Branch)
        Me.grp9_Rpt.Controls.Add(Me.dtp9_Date2)
        Me.grp9_Rpt.Controls.Add(Me.dtp9_Date1)
        Me.grp9_Rpt.Controls.Add(Me.Label52)
        Me.grp9_Rpt.Controls.Add(Me.Label53)
        Me.grp9_Rpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp9_Rpt.Location = New System.Drawing.Point(950, 34)
        Me.grp9_Rpt.Name = "grp9_Rpt"
        Me.grp9_Rpt.Size = New System.Drawing.Size(460, 277)
        Me.grp9_Rpt.TabIndex = 10
        Me.grp9_Rpt.TabStop = False
        Me.grp9_Rpt.Text = "Waste"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(7, 129)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(63, 13)
        Me.Label69.TabIndex = 10
        Me.Label69.Text = "Sub Region"
        '
        'cbo9_SubRegion
        '
        Me.cbo9_SubRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo9_SubRegion.FormattingEnabled = True
        Me.cbo9_SubRegion.Location = New System.Drawing.Point(120, 126)
        Me.cbo9_SubRegion.Name = "cbo9_SubRegion"
        Me.cbo9_SubRegion.Size = New System.Drawing.Size(296, 21)
        Me.cbo9_SubRegion.TabIndex = 11
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(7, 102)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(41, 13)
        Me.Label70.TabIndex = 8
        Me.Label70.Text = "Region"
        '
        'cbo9_Region
        '
        Me.cbo9_Region.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo9_Region.FormattingEnabled = True
        Me.cbo9_Region.Location = New System.Drawing.Point(120, 99)
        Me.cbo9_Region.Name = "cbo9_Region"
        Me.cbo9_Region.Size = New System.Drawing.Size(296, 21)
        Me.cbo9_Region.TabIndex = 9
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(6, 22)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(73, 13)
        Me.Label50.TabIndex = 0
        Me.Label50.Text = "Branch Group"
        '
        'cbo9_BranchGroup
        '
        Me.cbo9_BranchGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo9_BranchGroup.FormattingEnabled = True
        Me.cbo9_BranchGroup.Location = New System.Drawing.Point(119, 19)
        Me.cbo9_BranchGroup.Name = "cbo9_BranchGroup"
        Me.cbo9_BranchGroup.Size = New System.Drawing.Size(296, 21)
        Me.cbo9_BranchGroup.TabIndex = 1
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(6, 49)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(41, 13)
        Me.Label51.TabIndex = 2
        Me.Label51.Text = "Branch"
        '
        'cbo9_Branch
        '
        Me.cbo9_Branch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo9_Branch.FormattingEnabled = True
        Me.cbo9_Branch.Location = New System.Drawing.Point(119, 46)
        Me.cbo9_Branch.Name = "cbo9_Branch"
        Me.cbo9_Branch.Size = New System.Drawing.Size(296, 21)
        Me.cbo9_Branch.TabIndex = 3
        '
        'dtp9_Date2
        '
        Me.dtp9_Date2.CustomFormat = "dd-MMM-yyyy"
        Me.dtp9_Date2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp9_Date2.Location = New System.Drawing.Point(283, 73)
        Me.dtp9_Date2.Name = "dtp9_Date2"
        Me.dtp9_Date2.Size = New System.Drawing.Size(132, 20)
        Me.dtp9_Date2.TabIndex = 7
        Me.dtp9_Date2.Value = New Date(2014, 3, 5, 0, 0, 0, 0)
        '
        'dtp9_Date1
        '
        Me.dtp9_Date1.CustomFormat = "dd-MMM-yyyy"
        Me.dtp9_Date1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp9_Date1.Location = New System.Drawing.Point(119, 73)
        Me.dtp9_Date1.Name = "dtp9_Date1"
        Me.dtp9_Date1.Size = New System.Drawing.Size(132, 20)
        Me.dtp9_Date1.TabIndex = 5
        Me.dtp9_Date1.Value = New Date(2014, 3, 5, 0, 0, 0, 0)
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(257, 77)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(20, 13)
        Me.Label52.TabIndex = 6
        Me.Label52.Text = "To"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(6, 77)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(56, 13)
        Me.Label53.TabIndex = 4
        Me.Label53.Text = "Date From"
        '
        'grp10_Rpt
        '
        Me.grp10_Rpt.Controls.Add(Me.Label81)
        Me.grp10_Rpt.Controls.Add(Me.cbo10_ItemCategory)
        Me.grp10_Rpt.Controls.Add(Me.Label80)
        Me.grp10_Rpt.Controls.Add(Me.cbo10_View)
        Me.grp10_Rpt.Controls.Add(Me.Label73)
        Me.grp10_Rpt.Controls.Add(Me.cbo10_SubRegion)
        Me.grp10_Rpt.Controls.Add(Me.Label74)
        Me.grp10_Rpt.Controls.Add(Me.cbo10_Region)
        Me.grp10_Rpt.Controls.Add(Me.Label75)
        Me.grp10_Rpt.Controls.Add(Me.cbo10_RepType)
        Me.grp10_Rpt.Controls.Add(Me.Label76)
        Me.grp10_Rpt.Controls.Add(Me.cbo10_BranchGroup)
        Me.grp10_Rpt.Controls.Add(Me.Label77)
        Me.grp10_Rpt.Controls.Add(Me.cbo10_Branch)
        Me.grp10_Rpt.Controls.Add(Me.dtp10_Date2)
        Me.grp10_Rpt.Controls.Add(Me.dtp10_Date1)
        Me.grp10_Rpt.Controls.Add(Me.Label78)
        Me.grp10_Rpt.Controls.Add(Me.Label79)
        Me.grp10_Rpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp10_Rpt.Location = New System.Drawing.Point(951, 981)
        Me.grp10_Rpt.Name = "grp10_Rpt"
        Me.grp10_Rpt.Size = New System.Drawing.Size(460, 277)
        Me.grp10_Rpt.TabIndex = 11
        Me.grp10_Rpt.TabStop = False
        Me.grp10_Rpt.Text = "Sales Margin"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(5, 210)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(72, 13)
        Me.Label81.TabIndex = 16
        Me.Label81.Text = "Item Category"
        '
        'cbo10_ItemCategory
        '
        Me.cbo10_ItemCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo10_ItemCategory.FormattingEnabled = True
        Me.cbo10_ItemCategory.Location = New System.Drawing.Point(118, 207)
        Me.cbo10_ItemCategory.Name = "cbo10_ItemCategory"
        Me.cbo10_ItemCategory.Size = New System.Drawing.Size(296, 21)
        Me.cbo10_ItemCategory.TabIndex = 17
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(5, 183)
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
        Me.cbo10_View.Location = New System.Drawing.Point(118, 180)
        Me.cbo10_View.Name = "cbo10_View"
        Me.cbo10_View.Size = New System.Drawing.Size(296, 21)
        Me.cbo10_View.TabIndex = 15
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(5, 156)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(63, 13)
        Me.Label73.TabIndex = 12
        Me.Label73.Text = "Sub Region"
        '
        'cbo10_SubRegion
        '
        Me.cbo10_SubRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo10_SubRegion.FormattingEnabled = True
        Me.cbo10_SubRegion.Location = New System.Drawing.Point(118, 153)
        Me.cbo10_SubRegion.Name = "cbo10_SubRegion"
        Me.cbo10_SubRegion.Size = New System.Drawing.Size(296, 21)
        Me.cbo10_SubRegion.TabIndex = 13
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(5, 129)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(41, 13)
        Me.Label74.TabIndex = 10
        Me.Label74.Text = "Region"
        '
        'cbo10_Region
        '
        Me.cbo10_Region.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo10_Region.FormattingEnabled = True
        Me.cbo10_Region.Location = New System.Drawing.Point(118, 126)
        Me.cbo10_Region.Name = "cbo10_Region"
        Me.cbo10_Region.Size = New System.Drawing.Size(296, 21)
        Me.cbo10_Region.TabIndex = 11
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(6, 102)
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
        Me.cbo10_RepType.Location = New System.Drawing.Point(119, 99)
        Me.cbo10_RepType.Name = "cbo10_RepType"
        Me.cbo10_RepType.Size = New System.Drawing.Size(296, 21)
        Me.cbo10_RepType.TabIndex = 9
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(6, 22)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(73, 13)
        Me.Label76.TabIndex = 0
        Me.Label76.Text = "Branch Group"
        '
        'cbo10_BranchGroup
        '
        Me.cbo10_BranchGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo10_BranchGroup.FormattingEnabled = True
        Me.cbo10_BranchGroup.Location = New System.Drawing.Point(119, 19)
        Me.cbo10_BranchGroup.Name = "cbo10_BranchGroup"
        Me.cbo10_BranchGroup.Size = New System.Drawing.Size(296, 21)
        Me.cbo10_BranchGroup.TabIndex = 1
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(6, 49)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(41, 13)
        Me.Label77.TabIndex = 2
        Me.Label77.Text = "Branch"
        '
        'cbo10_Branch
        '
        Me.cbo10_Branch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo10_Branch.FormattingEnabled = True
        Me.cbo10_Branch.Location = New System.Drawing.Point(119, 46)
        Me.cbo10_Branch.Name = "cbo10_Branch"
        Me.cbo10_Branch.Size = New System.Drawing.Size(296, 21)
        Me.cbo10_Branch.TabIndex = 3
        '
        'dtp10_Date2
        '
        Me.dtp10_Date2.CustomFormat = "dd-MMM-yyyy"
        Me.dtp10_Date2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp10_Date2.Location = New System.Drawing.Point(283, 73)
        Me.dtp10_Date2.Name = "dtp10_Date2"
        Me.dtp10_Date2.Size = New System.Drawing.Size(132, 20)
        Me.dtp10_Date2.TabIndex = 7
        Me.dtp10_Date2.Value = New Date(2014, 3, 5, 0, 0, 0, 0)
        '
        'dtp10_Date1
        '
        Me.dtp10_Date1.CustomFormat = "dd-MMM-yyyy"
        Me.dtp10_Date1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp10_Date1.Location = New System.Drawing.Point(119, 73)
        Me.dtp10_Date1.Name = "dtp10_Date1"
        Me.dtp10_Date1.Size = New System.Drawing.Size(132, 20)
        Me.dtp10_Date1.TabIndex = 5
        Me.dtp10_Date1.Value = New Date(2014, 3, 5, 0, 0, 0, 0)
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(257, 77)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(20, 13)
        Me.Label78.TabIndex = 6
        Me.Label78.Text = "To"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(6, 77)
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
        Me.grp11_Rpt.Location = New System.Drawing.Point(951, 600)
        Me.grp11_Rpt.Name = "grp11_Rpt"
        Me.grp11_Rpt.Size = New System.Drawing.Size(460, 277)
        Me.grp11_Rpt.TabIndex = 14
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
        'frmRpt_Report
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1294, 1016)
        Me.ControlBox = False
        Me.Controls.Add(Me.grp11_Rpt)
        Me.Controls.Add(Me.grp10_Rpt)
        Me.Controls.Add(Me.grp9_Rpt)
        Me.Controls.Add(Me.grp8_Rpt)
        Me.Controls.Add(Me.grp7_Rpt)
        Me.Controls.Add(Me.grp6_Rpt)
        Me.Controls.Add(Me.grp1_Rpt)
        Me.Controls.Add(Me.grp4_Rpt)
        Me.Controls.Add(Me.grp3_Rpt)
        Me.Controls.Add(Me.grp2_Rpt)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.lblRptCaption)
        Me.Controls.Add(Me.grp5_Rpt)
        Me.Controls.Add(Me.grp0_Rpt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRpt_Report"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Report"
        Me.grp0_Rpt.ResumeLayout(False)
        Me.grp0_Rpt.PerformLayout()
        Me.grp1_Rpt.ResumeLayout(False)
        Me.grp1_Rpt.PerformLayout()
        Me.grp2_Rpt.ResumeLayout(False)
        Me.grp2_Rpt.PerformLayout()
        Me.grp3_Rpt.ResumeLayout(False)
        Me.grp3_Rpt.PerformLayout()
        Me.grp4_Rpt.ResumeLayout(False)
        Me.grp4_Rpt.PerformLayout()
        Me.grp5_Rpt.ResumeLayout(False)
        Me.grp5_Rpt.PerformLayout()
        Me.grp6_Rpt.ResumeLayout(False)
        Me.grp6_Rpt.PerformLayout()
        Me.grp7_Rpt.ResumeLayout(False)
        Me.grp7_Rpt.PerformLayout()
        Me.grp8_Rpt.ResumeLayout(False)
        Me.grp8_Rpt.PerformLayout()
        Me.grp9_Rpt.ResumeLayout(False)
        Me.grp9_Rpt.PerformLayout()
        Me.grp10_Rpt.ResumeLayout(False)
        Me.grp10_Rpt.PerformLayout()
        Me.grp11_Rpt.ResumeLayout(False)
        Me.grp11_Rpt.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

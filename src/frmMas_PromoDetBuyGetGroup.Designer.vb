<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMas_PromoDetBuyGetGroup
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
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtItemGroupNameBuy = New System.Windows.Forms.TextBox()
        Me.txtItemGroupIDBuy = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.grpBuy = New System.Windows.Forms.GroupBox()
        Me.btn_DelItemGroupBuy = New System.Windows.Forms.Button()
        Me.btn_AddItemGroupBuy = New System.Windows.Forms.Button()
        Me.lblUOMBuy = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtQtyBuy = New System.Windows.Forms.TextBox()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_ItemGroupID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_ItemGroupName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpGet = New System.Windows.Forms.GroupBox()
        Me.dg2 = New System.Windows.Forms.DataGridView()
        Me.dg2_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_ItemGroupID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_ItemGroupName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_DelItemGroupGet = New System.Windows.Forms.Button()
        Me.txtItemGroupIDGet = New System.Windows.Forms.TextBox()
        Me.txtItemGroupNameGet = New System.Windows.Forms.TextBox()
        Me.btn_AddItemGroupGet = New System.Windows.Forms.Button()
        Me.txtQtyGet = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblUOMGet = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.grpBuy.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpGet.SuspendLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 133)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Group [F1]"
        '
        'txtItemGroupNameBuy
        '
        Me.txtItemGroupNameBuy.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtItemGroupNameBuy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemGroupNameBuy.Location = New System.Drawing.Point(92, 156)
        Me.txtItemGroupNameBuy.MaxLength = 20
        Me.txtItemGroupNameBuy.Name = "txtItemGroupNameBuy"
        Me.txtItemGroupNameBuy.ReadOnly = True
        Me.txtItemGroupNameBuy.Size = New System.Drawing.Size(289, 20)
        Me.txtItemGroupNameBuy.TabIndex = 2
        Me.txtItemGroupNameBuy.TabStop = False
        '
        'txtItemGroupIDBuy
        '
        Me.txtItemGroupIDBuy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemGroupIDBuy.Location = New System.Drawing.Point(92, 130)
        Me.txtItemGroupIDBuy.MaxLength = 20
        Me.txtItemGroupIDBuy.Name = "txtItemGroupIDBuy"
        Me.txtItemGroupIDBuy.Size = New System.Drawing.Size(139, 20)
        Me.txtItemGroupIDBuy.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.checkmark_26
        Me.btnOK.Location = New System.Drawing.Point(357, 454)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(89, 38)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "&OK"
        Me.btnOK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Image = My.Resources.Resources.undo_26
        Me.btnCancel.Location = New System.Drawing.Point(452, 454)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(89, 38)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'grpBuy
        '
        Me.grpBuy.Controls.Add(Me.btn_DelItemGroupBuy)
        Me.grpBuy.Controls.Add(Me.btn_AddItemGroupBuy)
        Me.grpBuy.Controls.Add(Me.lblUOMBuy)
        Me.grpBuy.Controls.Add(Me.Label2)
        Me.grpBuy.Controls.Add(Me.txtQtyBuy)
        Me.grpBuy.Controls.Add(Me.txtItemGroupIDBuy)
        Me.grpBuy.Controls.Add(Me.txtItemGroupNameBuy)
        Me.grpBuy.Controls.Add(Me.Label3)
        Me.grpBuy.Controls.Add(Me.dg1)
        Me.grpBuy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpBuy.Location = New System.Drawing.Point(5, 2)
        Me.grpBuy.Name = "grpBuy"
        Me.grpBuy.Size = New System.Drawing.Size(536, 215)
        Me.grpBuy.TabIndex = 0
        Me.grpBuy.TabStop = False
        Me.grpBuy.Text = "BUY"
        '
        'btn_DelItemGroupBuy
        '
        Me.btn_DelItemGroupBuy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_DelItemGroupBuy.Image = My.Resources.Resources.minus2_13
        Me.btn_DelItemGroupBuy.Location = New System.Drawing.Point(493, 179)
        Me.btn_DelItemGroupBuy.Name = "btn_DelItemGroupBuy"
        Me.btn_DelItemGroupBuy.Size = New System.Drawing.Size(32, 23)
        Me.btn_DelItemGroupBuy.TabIndex = 10
        Me.btn_DelItemGroupBuy.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_DelItemGroupBuy.UseVisualStyleBackColor = True
        '
        'btn_AddItemGroupBuy
        '
        Me.btn_AddItemGroupBuy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_AddItemGroupBuy.Image = My.Resources.Resources.plus2_13
        Me.btn_AddItemGroupBuy.Location = New System.Drawing.Point(455, 179)
        Me.btn_AddItemGroupBuy.Name = "btn_AddItemGroupBuy"
        Me.btn_AddItemGroupBuy.Size = New System.Drawing.Size(32, 23)
        Me.btn_AddItemGroupBuy.TabIndex = 9
        Me.btn_AddItemGroupBuy.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_AddItemGroupBuy.UseVisualStyleBackColor = True
        '
        'lblUOMBuy
        '
        Me.lblUOMBuy.AutoSize = True
        Me.lblUOMBuy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUOMBuy.Location = New System.Drawing.Point(154, 185)
        Me.lblUOMBuy.Name = "lblUOMBuy"
        Me.lblUOMBuy.Size = New System.Drawing.Size(32, 13)
        Me.lblUOMBuy.TabIndex = 5
        Me.lblUOMBuy.Text = "UOM"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 185)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Qty"
        '
        'txtQtyBuy
        '
        Me.txtQtyBuy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQtyBuy.Location = New System.Drawing.Point(92, 182)
        Me.txtQtyBuy.MaxLength = 20
        Me.txtQtyBuy.Name = "txtQtyBuy"
        Me.txtQtyBuy.Size = New System.Drawing.Size(56, 20)
        Me.txtQtyBuy.TabIndex = 4
        Me.txtQtyBuy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dg1
        '
        Me.dg1.AllowUserToAddRows = False
        Me.dg1.AllowUserToDeleteRows = False
        Me.dg1.AllowUserToResizeRows = False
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
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_ItemGroupID, Me.dg1_ItemGroupName, Me.dg1_UOM, Me.dg1_Qty})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg1.DefaultCellStyle = DataGridViewCellStyle13
        Me.dg1.EnableHeadersVisualStyles = False
        Me.dg1.Location = New System.Drawing.Point(6, 17)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(519, 107)
        Me.dg1.TabIndex = 0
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
        'dg1_ItemGroupID
        '
        Me.dg1_ItemGroupID.HeaderText = "Group ID"
        Me.dg1_ItemGroupID.Name = "dg1_ItemGroupID"
        Me.dg1_ItemGroupID.ReadOnly = True
        Me.dg1_ItemGroupID.Width = 110
        '
        'dg1_ItemGroupName
        '
        Me.dg1_ItemGroupName.HeaderText = "Group Name"
        Me.dg1_ItemGroupName.Name = "dg1_ItemGroupName"
        Me.dg1_ItemGroupName.ReadOnly = True
        Me.dg1_ItemGroupName.Width = 230
        '
        'dg1_UOM
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_UOM.DefaultCellStyle = DataGridViewCellStyle8
        Me.dg1_UOM.HeaderText = "UOM"
        Me.dg1_UOM.Name = "dg1_UOM"
        Me.dg1_UOM.ReadOnly = True
        Me.dg1_UOM.Width = 50
        '
        'dg1_Qty
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg1_Qty.DefaultCellStyle = DataGridViewCellStyle9
        Me.dg1_Qty.HeaderText = "Qty"
        Me.dg1_Qty.Name = "dg1_Qty"
        Me.dg1_Qty.ReadOnly = True
        Me.dg1_Qty.Width = 60
        '
        'grpGet
        '
        Me.grpGet.Controls.Add(Me.dg2)
        Me.grpGet.Controls.Add(Me.btn_DelItemGroupGet)
        Me.grpGet.Controls.Add(Me.txtItemGroupIDGet)
        Me.grpGet.Controls.Add(Me.txtItemGroupNameGet)
        Me.grpGet.Controls.Add(Me.btn_AddItemGroupGet)
        Me.grpGet.Controls.Add(Me.txtQtyGet)
        Me.grpGet.Controls.Add(Me.Label4)
        Me.grpGet.Controls.Add(Me.lblUOMGet)
        Me.grpGet.Controls.Add(Me.Label6)
        Me.grpGet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpGet.Location = New System.Drawing.Point(5, 223)
        Me.grpGet.Name = "grpGet"
        Me.grpGet.Size = New System.Drawing.Size(536, 225)
        Me.grpGet.TabIndex = 1
        Me.grpGet.TabStop = False
        Me.grpGet.Text = "GET"
        '
        'dg2
        '
        Me.dg2.AllowUserToAddRows = False
        Me.dg2.AllowUserToDeleteRows = False
        Me.dg2.AllowUserToResizeRows = False
        Me.dg2.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dg2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg2_No, Me.dg2_ItemGroupID, Me.dg2_ItemGroupName, Me.dg2_UOM, Me.dg2_Qty})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg2.DefaultCellStyle = DataGridViewCellStyle3
        Me.dg2.EnableHeadersVisualStyles = False
        Me.dg2.Location = New System.Drawing.Point(6, 19)
        Me.dg2.MultiSelect = False
        Me.dg2.Name = "dg2"
        Me.dg2.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dg2.RowHeadersVisible = False
        Me.dg2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg2.Size = New System.Drawing.Size(519, 107)
        Me.dg2.TabIndex = 6
        '
        'dg2_No
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg2_No.DefaultCellStyle = DataGridViewCellStyle5
        Me.dg2_No.HeaderText = "No"
        Me.dg2_No.Name = "dg2_No"
        Me.dg2_No.ReadOnly = True
        Me.dg2_No.Width = 40
        '
        'dg2_ItemGroupID
        '
        Me.dg2_ItemGroupID.HeaderText = "Group ID"
        Me.dg2_ItemGroupID.Name = "dg2_ItemGroupID"
        Me.dg2_ItemGroupID.ReadOnly = True
        Me.dg2_ItemGroupID.Width = 110
        '
        'dg2_ItemGroupName
        '
        Me.dg2_ItemGroupName.HeaderText = "Group Name"
        Me.dg2_ItemGroupName.Name = "dg2_ItemGroupName"
        Me.dg2_ItemGroupName.ReadOnly = True
        Me.dg2_ItemGroupName.Width = 230
        '
        'dg2_UOM
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg2_UOM.DefaultCellStyle = DataGridViewCellStyle11
        Me.dg2_UOM.HeaderText = "UOM"
        Me.dg2_UOM.Name = "dg2_UOM"
        Me.dg2_UOM.ReadOnly = True
        Me.dg2_UOM.Width = 50
        '
        'dg2_Qty
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg2_Qty.DefaultCellStyle = DataGridViewCellStyle6
        Me.dg2_Qty.HeaderText = "Qty"
        Me.dg2_Qty.Name = "dg2_Qty"
        Me.dg2_Qty.ReadOnly = True
        Me.dg2_Qty.Width = 60
        '
        'btn_DelItemGroupGet
        '
        Me.btn_DelItemGroupGet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_DelItemGroupGet.Image = My.Resources.Resources.minus2_13
        Me.btn_DelItemGroupGet.Location = New System.Drawing.Point(493, 184)
        Me.btn_DelItemGroupGet.Name = "btn_DelItemGroupGet"
        Me.btn_DelItemGroupGet.Size = New System.Drawing.Size(32, 23)
        Me.btn_DelItemGroupGet.TabIndex = 8
        Me.btn_DelItemGroupGet.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_DelItemGroupGet.UseVisualStyleBackColor = True
        '
        'txtItemGroupIDGet
        '
        Me.txtItemGroupIDGet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemGroupIDGet.Location = New System.Drawing.Point(92, 135)
        Me.txtItemGroupIDGet.MaxLength = 20
        Me.txtItemGroupIDGet.Name = "txtItemGroupIDGet"
        Me.txtItemGroupIDGet.Size = New System.Drawing.Size(139, 20)
        Me.txtItemGroupIDGet.TabIndex = 2
        '
        'txtItemGroupNameGet
        '
        Me.txtItemGroupNameGet.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtItemGroupNameGet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemGroupNameGet.Location = New System.Drawing.Point(92, 161)
        Me.txtItemGroupNameGet.MaxLength = 20
        Me.txtItemGroupNameGet.Name = "txtItemGroupNameGet"
        Me.txtItemGroupNameGet.ReadOnly = True
        Me.txtItemGroupNameGet.Size = New System.Drawing.Size(289, 20)
        Me.txtItemGroupNameGet.TabIndex = 3
        Me.txtItemGroupNameGet.TabStop = False
        '
        'btn_AddItemGroupGet
        '
        Me.btn_AddItemGroupGet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_AddItemGroupGet.Image = My.Resources.Resources.plus2_13
        Me.btn_AddItemGroupGet.Location = New System.Drawing.Point(455, 184)
        Me.btn_AddItemGroupGet.Name = "btn_AddItemGroupGet"
        Me.btn_AddItemGroupGet.Size = New System.Drawing.Size(32, 23)
        Me.btn_AddItemGroupGet.TabIndex = 7
        Me.btn_AddItemGroupGet.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_AddItemGroupGet.UseVisualStyleBackColor = True
        '
        'txtQtyGet
        '
        Me.txtQtyGet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQtyGet.Location = New System.Drawing.Point(92, 187)
        Me.txtQtyGet.MaxLength = 20
        Me.txtQtyGet.Name = "txtQtyGet"
        Me.txtQtyGet.Size = New System.Drawing.Size(56, 20)
        Me.txtQtyGet.TabIndex = 5
        Me.txtQtyGet.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 138)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "ItemGroup [F1]"
        '
        'lblUOMGet
        '
        Me.lblUOMGet.AutoSize = True
        Me.lblUOMGet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUOMGet.Location = New System.Drawing.Point(154, 190)
        Me.lblUOMGet.Name = "lblUOMGet"
        Me.lblUOMGet.Size = New System.Drawing.Size(32, 13)
        Me.lblUOMGet.TabIndex = 6
        Me.lblUOMGet.Text = "UOM"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 190)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Qty"
        '
        'frmMas_PromoDetBuyGetGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(546, 494)
        Me.ControlBox = False
        Me.Controls.Add(Me.grpGet)
        Me.Controls.Add(Me.grpBuy)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmMas_PromoDetBuyGetGroup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Setting Buy Get Item Group"
        Me.grpBuy.ResumeLayout(False)
        Me.grpBuy.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpGet.ResumeLayout(False)
        Me.grpGet.PerformLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtItemGroupNameBuy As System.Windows.Forms.TextBox
    Friend WithEvents txtItemGroupIDBuy As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents grpBuy As System.Windows.Forms.GroupBox
    Friend WithEvents lblUOMBuy As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtQtyBuy As System.Windows.Forms.TextBox
    Friend WithEvents grpGet As System.Windows.Forms.GroupBox
    Friend WithEvents btn_DelItemGroupGet As System.Windows.Forms.Button
    Friend WithEvents txtItemGroupIDGet As System.Windows.Forms.TextBox
    Friend WithEvents txtItemGroupNameGet As System.Windows.Forms.TextBox
    Friend WithEvents btn_AddItemGroupGet As System.Windows.Forms.Button
    Friend WithEvents txtQtyGet As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents dg1_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ItemGroupID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ItemGroupName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_UOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblUOMGet As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dg2 As System.Windows.Forms.DataGridView
    Friend WithEvents dg2_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_ItemGroupID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_ItemGroupName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_UOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btn_DelItemGroupBuy As System.Windows.Forms.Button
    Friend WithEvents btn_AddItemGroupBuy As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMas_ItemDetailUnit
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
        Me.txtFactor = New System.Windows.Forms.TextBox
        Me.lblFactor = New System.Windows.Forms.Label
        Me.lblMode = New System.Windows.Forms.Label
        Me.lblLength = New System.Windows.Forms.Label
        Me.txtLength = New System.Windows.Forms.TextBox
        Me.txtWidth = New System.Windows.Forms.TextBox
        Me.lblWidth = New System.Windows.Forms.Label
        Me.txtHeight = New System.Windows.Forms.TextBox
        Me.lblHeight = New System.Windows.Forms.Label
        Me.txtBruto = New System.Windows.Forms.TextBox
        Me.lblBruto = New System.Windows.Forms.Label
        Me.txtNetto = New System.Windows.Forms.TextBox
        Me.lblNetto = New System.Windows.Forms.Label
        Me.cboSizeUnit = New System.Windows.Forms.ComboBox
        Me.cboWeightUnit = New System.Windows.Forms.ComboBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblUOM = New System.Windows.Forms.Label
        Me.cboUOM = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'txtFactor
        '
        Me.txtFactor.Location = New System.Drawing.Point(76, 53)
        Me.txtFactor.MaxLength = 0
        Me.txtFactor.Name = "txtFactor"
        Me.txtFactor.Size = New System.Drawing.Size(139, 20)
        Me.txtFactor.TabIndex = 31
        Me.txtFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFactor
        '
        Me.lblFactor.AutoSize = True
        Me.lblFactor.Location = New System.Drawing.Point(4, 56)
        Me.lblFactor.Name = "lblFactor"
        Me.lblFactor.Size = New System.Drawing.Size(37, 13)
        Me.lblFactor.TabIndex = 30
        Me.lblFactor.Text = "Factor"
        '
        'lblMode
        '
        Me.lblMode.AutoSize = True
        Me.lblMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMode.Location = New System.Drawing.Point(3, 3)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(64, 16)
        Me.lblMode.TabIndex = 29
        Me.lblMode.Text = "lblMode"
        '
        'lblLength
        '
        Me.lblLength.AutoSize = True
        Me.lblLength.Location = New System.Drawing.Point(4, 82)
        Me.lblLength.Name = "lblLength"
        Me.lblLength.Size = New System.Drawing.Size(40, 13)
        Me.lblLength.TabIndex = 32
        Me.lblLength.Text = "Length"
        Me.lblLength.Visible = False
        '
        'txtLength
        '
        Me.txtLength.Location = New System.Drawing.Point(76, 79)
        Me.txtLength.MaxLength = 0
        Me.txtLength.Name = "txtLength"
        Me.txtLength.Size = New System.Drawing.Size(139, 20)
        Me.txtLength.TabIndex = 33
        Me.txtLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLength.Visible = False
        '
        'txtWidth
        '
        Me.txtWidth.Location = New System.Drawing.Point(76, 105)
        Me.txtWidth.MaxLength = 0
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.Size = New System.Drawing.Size(139, 20)
        Me.txtWidth.TabIndex = 35
        Me.txtWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtWidth.Visible = False
        '
        'lblWidth
        '
        Me.lblWidth.AutoSize = True
        Me.lblWidth.Location = New System.Drawing.Point(4, 108)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.Size = New System.Drawing.Size(35, 13)
        Me.lblWidth.TabIndex = 34
        Me.lblWidth.Text = "Width"
        Me.lblWidth.Visible = False
        '
        'txtHeight
        '
        Me.txtHeight.Location = New System.Drawing.Point(76, 131)
        Me.txtHeight.MaxLength = 0
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.Size = New System.Drawing.Size(139, 20)
        Me.txtHeight.TabIndex = 37
        Me.txtHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtHeight.Visible = False
        '
        'lblHeight
        '
        Me.lblHeight.AutoSize = True
        Me.lblHeight.Location = New System.Drawing.Point(4, 134)
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.Size = New System.Drawing.Size(38, 13)
        Me.lblHeight.TabIndex = 36
        Me.lblHeight.Text = "Height"
        Me.lblHeight.Visible = False
        '
        'txtBruto
        '
        Me.txtBruto.Location = New System.Drawing.Point(76, 183)
        Me.txtBruto.MaxLength = 0
        Me.txtBruto.Name = "txtBruto"
        Me.txtBruto.Size = New System.Drawing.Size(139, 20)
        Me.txtBruto.TabIndex = 41
        Me.txtBruto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtBruto.Visible = False
        '
        'lblBruto
        '
        Me.lblBruto.AutoSize = True
        Me.lblBruto.Location = New System.Drawing.Point(4, 186)
        Me.lblBruto.Name = "lblBruto"
        Me.lblBruto.Size = New System.Drawing.Size(32, 13)
        Me.lblBruto.TabIndex = 40
        Me.lblBruto.Text = "Bruto"
        Me.lblBruto.Visible = False
        '
        'txtNetto
        '
        Me.txtNetto.Location = New System.Drawing.Point(76, 157)
        Me.txtNetto.MaxLength = 0
        Me.txtNetto.Name = "txtNetto"
        Me.txtNetto.Size = New System.Drawing.Size(139, 20)
        Me.txtNetto.TabIndex = 39
        Me.txtNetto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNetto.Visible = False
        '
        'lblNetto
        '
        Me.lblNetto.AutoSize = True
        Me.lblNetto.Location = New System.Drawing.Point(4, 160)
        Me.lblNetto.Name = "lblNetto"
        Me.lblNetto.Size = New System.Drawing.Size(33, 13)
        Me.lblNetto.TabIndex = 38
        Me.lblNetto.Text = "Netto"
        Me.lblNetto.Visible = False
        '
        'cboSizeUnit
        '
        Me.cboSizeUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSizeUnit.FormattingEnabled = True
        Me.cboSizeUnit.Items.AddRange(New Object() {"Unit 1", "Unit 2", "Unit 3", "Unit 4"})
        Me.cboSizeUnit.Location = New System.Drawing.Point(221, 130)
        Me.cboSizeUnit.Name = "cboSizeUnit"
        Me.cboSizeUnit.Size = New System.Drawing.Size(92, 21)
        Me.cboSizeUnit.TabIndex = 42
        Me.cboSizeUnit.Visible = False
        '
        'cboWeightUnit
        '
        Me.cboWeightUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWeightUnit.FormattingEnabled = True
        Me.cboWeightUnit.Items.AddRange(New Object() {"Unit 1", "Unit 2", "Unit 3", "Unit 4"})
        Me.cboWeightUnit.Location = New System.Drawing.Point(221, 182)
        Me.cboWeightUnit.Name = "cboWeightUnit"
        Me.cboWeightUnit.Size = New System.Drawing.Size(92, 21)
        Me.cboWeightUnit.TabIndex = 43
        Me.cboWeightUnit.Visible = False
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Image = My.Resources.Resources.checkmark_26
        Me.btnSave.Location = New System.Drawing.Point(152, 224)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(89, 38)
        Me.btnSave.TabIndex = 75
        Me.btnSave.Text = "&OK"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Image = My.Resources.Resources.undo_26
        Me.btnCancel.Location = New System.Drawing.Point(247, 224)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(89, 38)
        Me.btnCancel.TabIndex = 74
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblUOM
        '
        Me.lblUOM.AutoSize = True
        Me.lblUOM.Location = New System.Drawing.Point(4, 29)
        Me.lblUOM.Name = "lblUOM"
        Me.lblUOM.Size = New System.Drawing.Size(32, 13)
        Me.lblUOM.TabIndex = 111
        Me.lblUOM.Text = "UOM"
        '
        'cboUOM
        '
        Me.cboUOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUOM.FormattingEnabled = True
        Me.cboUOM.Items.AddRange(New Object() {"Unit 1", "Unit 2", "Unit 3", "Unit 4"})
        Me.cboUOM.Location = New System.Drawing.Point(76, 26)
        Me.cboUOM.Name = "cboUOM"
        Me.cboUOM.Size = New System.Drawing.Size(139, 21)
        Me.cboUOM.TabIndex = 110
        '
        'frmMas_ItemDetailUnit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(340, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblUOM)
        Me.Controls.Add(Me.cboUOM)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.cboWeightUnit)
        Me.Controls.Add(Me.cboSizeUnit)
        Me.Controls.Add(Me.txtBruto)
        Me.Controls.Add(Me.lblBruto)
        Me.Controls.Add(Me.txtNetto)
        Me.Controls.Add(Me.lblNetto)
        Me.Controls.Add(Me.txtHeight)
        Me.Controls.Add(Me.lblHeight)
        Me.Controls.Add(Me.txtWidth)
        Me.Controls.Add(Me.lblWidth)
        Me.Controls.Add(Me.txtLength)
        Me.Controls.Add(Me.lblLength)
        Me.Controls.Add(Me.txtFactor)
        Me.Controls.Add(Me.lblFactor)
        Me.Controls.Add(Me.lblMode)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmMas_ItemDetailUnit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Item Detail Unit"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtFactor As System.Windows.Forms.TextBox
    Friend WithEvents lblFactor As System.Windows.Forms.Label
    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents lblLength As System.Windows.Forms.Label
    Friend WithEvents txtLength As System.Windows.Forms.TextBox
    Friend WithEvents txtWidth As System.Windows.Forms.TextBox
    Friend WithEvents lblWidth As System.Windows.Forms.Label
    Friend WithEvents txtHeight As System.Windows.Forms.TextBox
    Friend WithEvents lblHeight As System.Windows.Forms.Label
    Friend WithEvents txtBruto As System.Windows.Forms.TextBox
    Friend WithEvents lblBruto As System.Windows.Forms.Label
    Friend WithEvents txtNetto As System.Windows.Forms.TextBox
    Friend WithEvents lblNetto As System.Windows.Forms.Label
    Friend WithEvents cboSizeUnit As System.Windows.Forms.ComboBox
    Friend WithEvents cboWeightUnit As System.Windows.Forms.ComboBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblUOM As System.Windows.Forms.Label
    Friend WithEvents cboUOM As System.Windows.Forms.ComboBox
End Class

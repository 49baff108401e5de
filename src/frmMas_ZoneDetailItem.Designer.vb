<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMas_ZoneDetailItem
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
        Me.lblMode = New System.Windows.Forms.Label
        Me.txtSellPrice = New System.Windows.Forms.TextBox
        Me.lblSellPrice = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblUOM = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtItemName = New System.Windows.Forms.TextBox
        Me.txtItemID = New System.Windows.Forms.TextBox
        Me.lblRemark = New System.Windows.Forms.Label
        Me.txtUOM = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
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
        'txtSellPrice
        '
        Me.txtSellPrice.Location = New System.Drawing.Point(85, 105)
        Me.txtSellPrice.MaxLength = 0
        Me.txtSellPrice.Name = "txtSellPrice"
        Me.txtSellPrice.Size = New System.Drawing.Size(139, 20)
        Me.txtSellPrice.TabIndex = 35
        Me.txtSellPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSellPrice
        '
        Me.lblSellPrice.AutoSize = True
        Me.lblSellPrice.Location = New System.Drawing.Point(4, 108)
        Me.lblSellPrice.Name = "lblSellPrice"
        Me.lblSellPrice.Size = New System.Drawing.Size(65, 13)
        Me.lblSellPrice.TabIndex = 34
        Me.lblSellPrice.Text = "Selling Price"
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Image = My.Resources.Resources.checkmark_26
        Me.btnSave.Location = New System.Drawing.Point(222, 200)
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
        Me.btnCancel.Location = New System.Drawing.Point(317, 200)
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
        Me.lblUOM.Location = New System.Drawing.Point(4, 82)
        Me.lblUOM.Name = "lblUOM"
        Me.lblUOM.Size = New System.Drawing.Size(32, 13)
        Me.lblUOM.TabIndex = 111
        Me.lblUOM.Text = "UOM"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 13)
        Me.Label3.TabIndex = 112
        Me.Label3.Text = "Item"
        '
        'txtItemName
        '
        Me.txtItemName.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtItemName.Location = New System.Drawing.Point(85, 53)
        Me.txtItemName.MaxLength = 20
        Me.txtItemName.Name = "txtItemName"
        Me.txtItemName.ReadOnly = True
        Me.txtItemName.Size = New System.Drawing.Size(316, 20)
        Me.txtItemName.TabIndex = 114
        '
        'txtItemID
        '
        Me.txtItemID.BackColor = System.Drawing.Color.White
        Me.txtItemID.Location = New System.Drawing.Point(85, 27)
        Me.txtItemID.MaxLength = 20
        Me.txtItemID.Name = "txtItemID"
        Me.txtItemID.ReadOnly = True
        Me.txtItemID.Size = New System.Drawing.Size(139, 20)
        Me.txtItemID.TabIndex = 113
        '
        'lblRemark
        '
        Me.lblRemark.AutoSize = True
        Me.lblRemark.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemark.ForeColor = System.Drawing.Color.Red
        Me.lblRemark.Location = New System.Drawing.Point(230, 30)
        Me.lblRemark.Name = "lblRemark"
        Me.lblRemark.Size = New System.Drawing.Size(44, 13)
        Me.lblRemark.TabIndex = 115
        Me.lblRemark.Text = "Remark"
        '
        'txtUOM
        '
        Me.txtUOM.BackColor = System.Drawing.Color.White
        Me.txtUOM.Location = New System.Drawing.Point(85, 79)
        Me.txtUOM.MaxLength = 0
        Me.txtUOM.Name = "txtUOM"
        Me.txtUOM.ReadOnly = True
        Me.txtUOM.Size = New System.Drawing.Size(139, 20)
        Me.txtUOM.TabIndex = 117
        '
        'frmMas_ZoneDetailItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(410, 244)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtUOM)
        Me.Controls.Add(Me.lblRemark)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtItemName)
        Me.Controls.Add(Me.txtItemID)
        Me.Controls.Add(Me.lblUOM)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.txtSellPrice)
        Me.Controls.Add(Me.lblSellPrice)
        Me.Controls.Add(Me.lblMode)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmMas_ZoneDetailItem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Zone Item Detail"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents txtSellPrice As System.Windows.Forms.TextBox
    Friend WithEvents lblSellPrice As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtItemName As System.Windows.Forms.TextBox
    Friend WithEvents txtItemID As System.Windows.Forms.TextBox
    Friend WithEvents lblRemark As System.Windows.Forms.Label
    Friend WithEvents txtUOM As System.Windows.Forms.TextBox
    Friend WithEvents lblUOM As System.Windows.Forms.Label
End Class

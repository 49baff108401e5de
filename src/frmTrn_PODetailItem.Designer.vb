<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrn_PODetailItem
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
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtItemName = New System.Windows.Forms.TextBox
        Me.txtItemID = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtQty = New System.Windows.Forms.TextBox
        Me.txtPrice = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDiscRate1 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtDiscRate2 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblCapAmount = New System.Windows.Forms.Label
        Me.lblCapDiscAmount = New System.Windows.Forms.Label
        Me.lblCapTotAmount = New System.Windows.Forms.Label
        Me.lblUOM = New System.Windows.Forms.Label
        Me.txtBaseUOM = New System.Windows.Forms.TextBox
        Me.txtFactor = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'lblMode
        '
        Me.lblMode.AutoSize = True
        Me.lblMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMode.Location = New System.Drawing.Point(3, 3)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(64, 16)
        Me.lblMode.TabIndex = 0
        Me.lblMode.Text = "lblMode"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Item [F1]"
        '
        'txtItemName
        '
        Me.txtItemName.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtItemName.Location = New System.Drawing.Point(89, 50)
        Me.txtItemName.MaxLength = 20
        Me.txtItemName.Name = "txtItemName"
        Me.txtItemName.ReadOnly = True
        Me.txtItemName.Size = New System.Drawing.Size(289, 20)
        Me.txtItemName.TabIndex = 3
        Me.txtItemName.TabStop = False
        '
        'txtItemID
        '
        Me.txtItemID.Location = New System.Drawing.Point(89, 24)
        Me.txtItemID.MaxLength = 20
        Me.txtItemID.Name = "txtItemID"
        Me.txtItemID.Size = New System.Drawing.Size(139, 20)
        Me.txtItemID.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 79)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Qty"
        '
        'txtQty
        '
        Me.txtQty.Location = New System.Drawing.Point(89, 76)
        Me.txtQty.MaxLength = 20
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(64, 20)
        Me.txtQty.TabIndex = 5
        Me.txtQty.Text = "0"
        Me.txtQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPrice
        '
        Me.txtPrice.BackColor = System.Drawing.Color.White
        Me.txtPrice.Location = New System.Drawing.Point(89, 102)
        Me.txtPrice.MaxLength = 20
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.ReadOnly = True
        Me.txtPrice.Size = New System.Drawing.Size(139, 20)
        Me.txtPrice.TabIndex = 8
        Me.txtPrice.TabStop = False
        Me.txtPrice.Text = "0"
        Me.txtPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 105)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Price"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 157)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Disc Rate 1"
        '
        'txtDiscRate1
        '
        Me.txtDiscRate1.BackColor = System.Drawing.Color.White
        Me.txtDiscRate1.Location = New System.Drawing.Point(89, 154)
        Me.txtDiscRate1.MaxLength = 20
        Me.txtDiscRate1.Name = "txtDiscRate1"
        Me.txtDiscRate1.ReadOnly = True
        Me.txtDiscRate1.Size = New System.Drawing.Size(64, 20)
        Me.txtDiscRate1.TabIndex = 12
        Me.txtDiscRate1.TabStop = False
        Me.txtDiscRate1.Text = "0"
        Me.txtDiscRate1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 183)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Disc Amount"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Image = My.Resources.Resources.undo_26
        Me.btnCancel.Location = New System.Drawing.Point(287, 236)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(89, 38)
        Me.btnCancel.TabIndex = 22
        Me.btnCancel.Text = "&Exit"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.checkmark_26
        Me.btnOK.Location = New System.Drawing.Point(192, 236)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(89, 38)
        Me.btnOK.TabIndex = 21
        Me.btnOK.Text = "&OK"
        Me.btnOK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(207, 157)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Disc Rate 2"
        '
        'txtDiscRate2
        '
        Me.txtDiscRate2.BackColor = System.Drawing.Color.White
        Me.txtDiscRate2.Location = New System.Drawing.Point(293, 154)
        Me.txtDiscRate2.MaxLength = 20
        Me.txtDiscRate2.Name = "txtDiscRate2"
        Me.txtDiscRate2.ReadOnly = True
        Me.txtDiscRate2.Size = New System.Drawing.Size(64, 20)
        Me.txtDiscRate2.TabIndex = 15
        Me.txtDiscRate2.TabStop = False
        Me.txtDiscRate2.Text = "0"
        Me.txtDiscRate2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(159, 157)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(15, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "%"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(363, 157)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(15, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "%"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 131)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 13)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Amount"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 209)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(70, 13)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Total Amount"
        '
        'lblCapAmount
        '
        Me.lblCapAmount.BackColor = System.Drawing.Color.MediumBlue
        Me.lblCapAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCapAmount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCapAmount.ForeColor = System.Drawing.Color.White
        Me.lblCapAmount.Location = New System.Drawing.Point(89, 127)
        Me.lblCapAmount.Name = "lblCapAmount"
        Me.lblCapAmount.Size = New System.Drawing.Size(139, 20)
        Me.lblCapAmount.TabIndex = 10
        Me.lblCapAmount.Text = "0"
        Me.lblCapAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCapDiscAmount
        '
        Me.lblCapDiscAmount.BackColor = System.Drawing.Color.MediumBlue
        Me.lblCapDiscAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCapDiscAmount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCapDiscAmount.ForeColor = System.Drawing.Color.White
        Me.lblCapDiscAmount.Location = New System.Drawing.Point(89, 179)
        Me.lblCapDiscAmount.Name = "lblCapDiscAmount"
        Me.lblCapDiscAmount.Size = New System.Drawing.Size(139, 20)
        Me.lblCapDiscAmount.TabIndex = 18
        Me.lblCapDiscAmount.Text = "0"
        Me.lblCapDiscAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCapTotAmount
        '
        Me.lblCapTotAmount.BackColor = System.Drawing.Color.MediumBlue
        Me.lblCapTotAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCapTotAmount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCapTotAmount.ForeColor = System.Drawing.Color.White
        Me.lblCapTotAmount.Location = New System.Drawing.Point(89, 205)
        Me.lblCapTotAmount.Name = "lblCapTotAmount"
        Me.lblCapTotAmount.Size = New System.Drawing.Size(139, 20)
        Me.lblCapTotAmount.TabIndex = 20
        Me.lblCapTotAmount.Text = "0"
        Me.lblCapTotAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblUOM
        '
        Me.lblUOM.AutoSize = True
        Me.lblUOM.Location = New System.Drawing.Point(159, 79)
        Me.lblUOM.Name = "lblUOM"
        Me.lblUOM.Size = New System.Drawing.Size(32, 13)
        Me.lblUOM.TabIndex = 23
        Me.lblUOM.Text = "UOM"
        '
        'txtBaseUOM
        '
        Me.txtBaseUOM.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtBaseUOM.Location = New System.Drawing.Point(264, 76)
        Me.txtBaseUOM.MaxLength = 20
        Me.txtBaseUOM.Name = "txtBaseUOM"
        Me.txtBaseUOM.ReadOnly = True
        Me.txtBaseUOM.Size = New System.Drawing.Size(60, 20)
        Me.txtBaseUOM.TabIndex = 24
        Me.txtBaseUOM.TabStop = False
        Me.txtBaseUOM.Visible = False
        '
        'txtFactor
        '
        Me.txtFactor.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtFactor.Location = New System.Drawing.Point(264, 102)
        Me.txtFactor.MaxLength = 20
        Me.txtFactor.Name = "txtFactor"
        Me.txtFactor.ReadOnly = True
        Me.txtFactor.Size = New System.Drawing.Size(60, 20)
        Me.txtFactor.TabIndex = 25
        Me.txtFactor.TabStop = False
        Me.txtFactor.Visible = False
        '
        'frmTrn_PODetailItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(384, 280)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtFactor)
        Me.Controls.Add(Me.txtBaseUOM)
        Me.Controls.Add(Me.lblUOM)
        Me.Controls.Add(Me.lblCapTotAmount)
        Me.Controls.Add(Me.lblCapDiscAmount)
        Me.Controls.Add(Me.lblCapAmount)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtDiscRate2)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtDiscRate1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtPrice)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtQty)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtItemName)
        Me.Controls.Add(Me.txtItemID)
        Me.Controls.Add(Me.lblMode)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmTrn_PODetailItem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Purchase Order Detail Item Transaction"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtItemName As System.Windows.Forms.TextBox
    Friend WithEvents txtItemID As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents txtPrice As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDiscRate1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDiscRate2 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblCapAmount As System.Windows.Forms.Label
    Friend WithEvents lblCapDiscAmount As System.Windows.Forms.Label
    Friend WithEvents lblCapTotAmount As System.Windows.Forms.Label
    Friend WithEvents lblUOM As System.Windows.Forms.Label
    Friend WithEvents txtBaseUOM As System.Windows.Forms.TextBox
    Friend WithEvents txtFactor As System.Windows.Forms.TextBox
End Class

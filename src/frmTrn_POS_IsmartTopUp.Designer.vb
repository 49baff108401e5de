<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrn_POS_IsmartTopUp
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblOperator = New System.Windows.Forms.Label()
        Me.cboOperator = New System.Windows.Forms.ComboBox()
        Me.lblVType = New System.Windows.Forms.Label()
        Me.cboVType = New System.Windows.Forms.ComboBox()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.cboAmount = New System.Windows.Forms.ComboBox()
        Me.lblHPNo = New System.Windows.Forms.Label()
        Me.txtHPNo = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblOperator
        '
        Me.lblOperator.Location = New System.Drawing.Point(10, 15)
        Me.lblOperator.Name = "lblOperator"
        Me.lblOperator.Size = New System.Drawing.Size(80, 20)
        Me.lblOperator.Text = "Operator"
        '
        'cboOperator
        '
        Me.cboOperator.Location = New System.Drawing.Point(95, 12)
        Me.cboOperator.Name = "cboOperator"
        Me.cboOperator.Size = New System.Drawing.Size(250, 21)
        Me.cboOperator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblVType
        '
        Me.lblVType.Location = New System.Drawing.Point(10, 45)
        Me.lblVType.Name = "lblVType"
        Me.lblVType.Size = New System.Drawing.Size(80, 20)
        Me.lblVType.Text = "Voucher"
        '
        'cboVType
        '
        Me.cboVType.Location = New System.Drawing.Point(95, 42)
        Me.cboVType.Name = "cboVType"
        Me.cboVType.Size = New System.Drawing.Size(250, 21)
        Me.cboVType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblAmount
        '
        Me.lblAmount.Location = New System.Drawing.Point(10, 75)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(80, 20)
        Me.lblAmount.Text = "Amount"
        '
        'cboAmount
        '
        Me.cboAmount.Location = New System.Drawing.Point(95, 72)
        Me.cboAmount.Name = "cboAmount"
        Me.cboAmount.Size = New System.Drawing.Size(250, 21)
        Me.cboAmount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblHPNo
        '
        Me.lblHPNo.Location = New System.Drawing.Point(10, 105)
        Me.lblHPNo.Name = "lblHPNo"
        Me.lblHPNo.Size = New System.Drawing.Size(80, 20)
        Me.lblHPNo.Text = "Phone No"
        '
        'txtHPNo
        '
        Me.txtHPNo.Location = New System.Drawing.Point(95, 102)
        Me.txtHPNo.Name = "txtHPNo"
        Me.txtHPNo.Size = New System.Drawing.Size(250, 20)
        Me.txtHPNo.Text = ""
        Me.txtHPNo.MaxLength = 20
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(175, 150)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 30)
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(265, 150)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 30)
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmTrn_POS_IsmartTopUp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(360, 200)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtHPNo)
        Me.Controls.Add(Me.lblHPNo)
        Me.Controls.Add(Me.cboAmount)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.cboVType)
        Me.Controls.Add(Me.lblVType)
        Me.Controls.Add(Me.cboOperator)
        Me.Controls.Add(Me.lblOperator)
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTrn_POS_IsmartTopUp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ismart Top Up"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblOperator As System.Windows.Forms.Label
    Friend WithEvents cboOperator As System.Windows.Forms.ComboBox
    Friend WithEvents lblVType As System.Windows.Forms.Label
    Friend WithEvents cboVType As System.Windows.Forms.ComboBox
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents cboAmount As System.Windows.Forms.ComboBox
    Friend WithEvents lblHPNo As System.Windows.Forms.Label
    Friend WithEvents txtHPNo As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class

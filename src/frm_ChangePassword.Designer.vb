<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_ChangePassword
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.lblOldPassword = New System.Windows.Forms.Label()
        Me.lblOldPassword.Location = New System.Drawing.Point(12, 15)
        Me.lblOldPassword.Size = New System.Drawing.Size(110, 20)
        Me.lblOldPassword.Text = "Old Password"
        Me.txtOldPassword = New System.Windows.Forms.TextBox()
        Me.txtOldPassword.Location = New System.Drawing.Point(130, 12)
        Me.txtOldPassword.Name = "txtOldPassword"
        Me.txtOldPassword.Size = New System.Drawing.Size(220, 20)
        Me.txtOldPassword.PasswordChar = "*"c
        Me.lblNewPassword = New System.Windows.Forms.Label()
        Me.lblNewPassword.Location = New System.Drawing.Point(12, 43)
        Me.lblNewPassword.Size = New System.Drawing.Size(110, 20)
        Me.lblNewPassword.Text = "New Password"
        Me.txtNewPassword = New System.Windows.Forms.TextBox()
        Me.txtNewPassword.Location = New System.Drawing.Point(130, 40)
        Me.txtNewPassword.Name = "txtNewPassword"
        Me.txtNewPassword.Size = New System.Drawing.Size(220, 20)
        Me.txtNewPassword.PasswordChar = "*"c
        Me.lblConfirm = New System.Windows.Forms.Label()
        Me.lblConfirm.Location = New System.Drawing.Point(12, 71)
        Me.lblConfirm.Size = New System.Drawing.Size(110, 20)
        Me.lblConfirm.Text = "Confirm"
        Me.txtConfirm = New System.Windows.Forms.TextBox()
        Me.txtConfirm.Location = New System.Drawing.Point(130, 68)
        Me.txtConfirm.Name = "txtConfirm"
        Me.txtConfirm.Size = New System.Drawing.Size(220, 20)
        Me.txtConfirm.PasswordChar = "*"c
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnSave.Location = New System.Drawing.Point(40, 106)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(85, 28)
        Me.btnSave.Text = "&Save"
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnCancel.Location = New System.Drawing.Point(135, 106)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(85, 28)
        Me.btnCancel.Text = "&Cancel"
        Me.ClientSize = New System.Drawing.Size(370, 146)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblOldPassword, Me.txtOldPassword, Me.lblNewPassword, Me.txtNewPassword, Me.lblConfirm, Me.txtConfirm, Me.btnSave, Me.btnCancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_ChangePassword"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Change Password"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblOldPassword As System.Windows.Forms.Label
    Friend WithEvents txtOldPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblNewPassword As System.Windows.Forms.Label
    Friend WithEvents txtNewPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblConfirm As System.Windows.Forms.Label
    Friend WithEvents txtConfirm As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Attendance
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
        Me.lblUserID = New System.Windows.Forms.Label()
        Me.lblUserID.Location = New System.Drawing.Point(12, 15)
        Me.lblUserID.Size = New System.Drawing.Size(110, 20)
        Me.lblUserID.Text = "User ID"
        Me.txtUserID = New System.Windows.Forms.TextBox()
        Me.txtUserID.Location = New System.Drawing.Point(130, 12)
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.Size = New System.Drawing.Size(220, 20)
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.lblPassword.Location = New System.Drawing.Point(12, 43)
        Me.lblPassword.Size = New System.Drawing.Size(110, 20)
        Me.lblPassword.Text = "Password"
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.txtPassword.Location = New System.Drawing.Point(130, 40)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(220, 20)
        Me.txtPassword.PasswordChar = "*"c
        Me.lblDateTime = New System.Windows.Forms.Label()
        Me.lblDateTime.Location = New System.Drawing.Point(130, 68)
        Me.lblDateTime.Name = "lblDateTime"
        Me.lblDateTime.Size = New System.Drawing.Size(220, 20)
        Me.btnIn = New System.Windows.Forms.Button()
        Me.btnIn.Location = New System.Drawing.Point(40, 106)
        Me.btnIn.Name = "btnIn"
        Me.btnIn.Size = New System.Drawing.Size(85, 28)
        Me.btnIn.Text = "Clock &In"
        Me.btnOut = New System.Windows.Forms.Button()
        Me.btnOut.Location = New System.Drawing.Point(135, 106)
        Me.btnOut.Name = "btnOut"
        Me.btnOut.Size = New System.Drawing.Size(85, 28)
        Me.btnOut.Text = "Clock &Out"
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnClose.Location = New System.Drawing.Point(230, 106)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(85, 28)
        Me.btnClose.Text = "&Close"
        Me.ClientSize = New System.Drawing.Size(370, 146)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblUserID, Me.txtUserID, Me.lblPassword, Me.txtPassword, Me.lblDateTime, Me.btnIn, Me.btnOut, Me.btnClose})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Attendance"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Attendance"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblUserID As System.Windows.Forms.Label
    Friend WithEvents txtUserID As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblDateTime As System.Windows.Forms.Label
    Friend WithEvents btnIn As System.Windows.Forms.Button
    Friend WithEvents btnOut As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class

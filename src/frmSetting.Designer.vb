<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetting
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
        Me.chkWA = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        Me.lblServer = New System.Windows.Forms.Label()
        Me.lblServer.Location = New System.Drawing.Point(12, 15)
        Me.lblServer.Size = New System.Drawing.Size(110, 20)
        Me.lblServer.Text = "Server"
        Me.txtServer = New System.Windows.Forms.TextBox()
        Me.txtServer.Location = New System.Drawing.Point(130, 12)
        Me.txtServer.Name = "txtServer"
        Me.txtServer.Size = New System.Drawing.Size(220, 20)
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.lblUserName.Location = New System.Drawing.Point(12, 43)
        Me.lblUserName.Size = New System.Drawing.Size(110, 20)
        Me.lblUserName.Text = "User Name"
        Me.txtUserName = New System.Windows.Forms.TextBox()
        Me.txtUserName.Location = New System.Drawing.Point(130, 40)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(220, 20)
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.lblPassword.Location = New System.Drawing.Point(12, 71)
        Me.lblPassword.Size = New System.Drawing.Size(110, 20)
        Me.lblPassword.Text = "Password"
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.txtPassword.Location = New System.Drawing.Point(130, 68)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(220, 20)
        Me.txtPassword.PasswordChar = "*"c
        Me.lblDatabase = New System.Windows.Forms.Label()
        Me.lblDatabase.Location = New System.Drawing.Point(12, 99)
        Me.lblDatabase.Size = New System.Drawing.Size(110, 20)
        Me.lblDatabase.Text = "Database"
        Me.txtDatabase = New System.Windows.Forms.TextBox()
        Me.txtDatabase.Location = New System.Drawing.Point(130, 96)
        Me.txtDatabase.Name = "txtDatabase"
        Me.txtDatabase.Size = New System.Drawing.Size(220, 20)
        Me.chkWA.Location = New System.Drawing.Point(130, 124)
        Me.chkWA.Name = "chkWA"
        Me.chkWA.Size = New System.Drawing.Size(200, 20)
        Me.chkWA.Text = "Windows Authentication"
        Me.lblBranchID = New System.Windows.Forms.Label()
        Me.lblBranchID.Location = New System.Drawing.Point(12, 157)
        Me.lblBranchID.Size = New System.Drawing.Size(110, 20)
        Me.lblBranchID.Text = "Branch ID"
        Me.txtBranchID = New System.Windows.Forms.TextBox()
        Me.txtBranchID.Location = New System.Drawing.Point(130, 154)
        Me.txtBranchID.Name = "txtBranchID"
        Me.txtBranchID.Size = New System.Drawing.Size(220, 20)
        Me.lblCashierID = New System.Windows.Forms.Label()
        Me.lblCashierID.Location = New System.Drawing.Point(12, 185)
        Me.lblCashierID.Size = New System.Drawing.Size(110, 20)
        Me.lblCashierID.Text = "Cashier ID"
        Me.txtCashierID = New System.Windows.Forms.TextBox()
        Me.txtCashierID.Location = New System.Drawing.Point(130, 182)
        Me.txtCashierID.Name = "txtCashierID"
        Me.txtCashierID.Size = New System.Drawing.Size(220, 20)
        Me.lblLogoPOS = New System.Windows.Forms.Label()
        Me.lblLogoPOS.Location = New System.Drawing.Point(12, 213)
        Me.lblLogoPOS.Size = New System.Drawing.Size(110, 20)
        Me.lblLogoPOS.Text = "Logo POS"
        Me.txtLogoPOS = New System.Windows.Forms.TextBox()
        Me.txtLogoPOS.Location = New System.Drawing.Point(130, 210)
        Me.txtLogoPOS.Name = "txtLogoPOS"
        Me.txtLogoPOS.Size = New System.Drawing.Size(220, 20)
        Me.lblLogoReceipt = New System.Windows.Forms.Label()
        Me.lblLogoReceipt.Location = New System.Drawing.Point(12, 241)
        Me.lblLogoReceipt.Size = New System.Drawing.Size(110, 20)
        Me.lblLogoReceipt.Text = "Logo Receipt"
        Me.txtLogoReceipt = New System.Windows.Forms.TextBox()
        Me.txtLogoReceipt.Location = New System.Drawing.Point(130, 238)
        Me.txtLogoReceipt.Name = "txtLogoReceipt"
        Me.txtLogoReceipt.Size = New System.Drawing.Size(220, 20)
        Me.lblPathDBBackup = New System.Windows.Forms.Label()
        Me.lblPathDBBackup.Location = New System.Drawing.Point(12, 269)
        Me.lblPathDBBackup.Size = New System.Drawing.Size(110, 20)
        Me.lblPathDBBackup.Text = "Backup Path"
        Me.txtPathDBBackup = New System.Windows.Forms.TextBox()
        Me.txtPathDBBackup.Location = New System.Drawing.Point(130, 266)
        Me.txtPathDBBackup.Name = "txtPathDBBackup"
        Me.txtPathDBBackup.Size = New System.Drawing.Size(220, 20)
        Me.lblPortBCA = New System.Windows.Forms.Label()
        Me.lblPortBCA.Location = New System.Drawing.Point(12, 297)
        Me.lblPortBCA.Size = New System.Drawing.Size(110, 20)
        Me.lblPortBCA.Text = "Port BCA"
        Me.txtPortBCA = New System.Windows.Forms.TextBox()
        Me.txtPortBCA.Location = New System.Drawing.Point(130, 294)
        Me.txtPortBCA.Name = "txtPortBCA"
        Me.txtPortBCA.Size = New System.Drawing.Size(220, 20)
        Me.lblPortMandiri = New System.Windows.Forms.Label()
        Me.lblPortMandiri.Location = New System.Drawing.Point(12, 325)
        Me.lblPortMandiri.Size = New System.Drawing.Size(110, 20)
        Me.lblPortMandiri.Text = "Port Mandiri"
        Me.txtPortMandiri = New System.Windows.Forms.TextBox()
        Me.txtPortMandiri.Location = New System.Drawing.Point(130, 322)
        Me.txtPortMandiri.Name = "txtPortMandiri"
        Me.txtPortMandiri.Size = New System.Drawing.Size(220, 20)
        Me.lblPortPTM = New System.Windows.Forms.Label()
        Me.lblPortPTM.Location = New System.Drawing.Point(12, 353)
        Me.lblPortPTM.Size = New System.Drawing.Size(110, 20)
        Me.lblPortPTM.Text = "Port PTM"
        Me.txtPortPTM = New System.Windows.Forms.TextBox()
        Me.txtPortPTM.Location = New System.Drawing.Point(130, 350)
        Me.txtPortPTM.Name = "txtPortPTM"
        Me.txtPortPTM.Size = New System.Drawing.Size(220, 20)
        Me.btnTest = New System.Windows.Forms.Button()
        Me.btnTest.Location = New System.Drawing.Point(80, 388)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(85, 28)
        Me.btnTest.Text = "&Test"
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnSave.Location = New System.Drawing.Point(175, 388)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(85, 28)
        Me.btnSave.Text = "&Save"
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnCancel.Location = New System.Drawing.Point(270, 388)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(85, 28)
        Me.btnCancel.Text = "&Cancel"
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(370, 428)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblServer, Me.txtServer, Me.lblUserName, Me.txtUserName, Me.lblPassword, Me.txtPassword, Me.lblDatabase, Me.txtDatabase, Me.chkWA, Me.lblBranchID, Me.txtBranchID, Me.lblCashierID, Me.txtCashierID, Me.lblLogoPOS, Me.txtLogoPOS, Me.lblLogoReceipt, Me.txtLogoReceipt, Me.lblPathDBBackup, Me.txtPathDBBackup, Me.lblPortBCA, Me.txtPortBCA, Me.lblPortMandiri, Me.txtPortMandiri, Me.lblPortPTM, Me.txtPortPTM, Me.btnTest, Me.btnSave, Me.btnCancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Option Setting"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblServer As System.Windows.Forms.Label
    Friend WithEvents txtServer As System.Windows.Forms.TextBox
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblDatabase As System.Windows.Forms.Label
    Friend WithEvents txtDatabase As System.Windows.Forms.TextBox
    Friend WithEvents lblBranchID As System.Windows.Forms.Label
    Friend WithEvents txtBranchID As System.Windows.Forms.TextBox
    Friend WithEvents lblCashierID As System.Windows.Forms.Label
    Friend WithEvents txtCashierID As System.Windows.Forms.TextBox
    Friend WithEvents lblLogoPOS As System.Windows.Forms.Label
    Friend WithEvents txtLogoPOS As System.Windows.Forms.TextBox
    Friend WithEvents lblLogoReceipt As System.Windows.Forms.Label
    Friend WithEvents txtLogoReceipt As System.Windows.Forms.TextBox
    Friend WithEvents lblPathDBBackup As System.Windows.Forms.Label
    Friend WithEvents txtPathDBBackup As System.Windows.Forms.TextBox
    Friend WithEvents lblPortBCA As System.Windows.Forms.Label
    Friend WithEvents txtPortBCA As System.Windows.Forms.TextBox
    Friend WithEvents lblPortMandiri As System.Windows.Forms.Label
    Friend WithEvents txtPortMandiri As System.Windows.Forms.TextBox
    Friend WithEvents lblPortPTM As System.Windows.Forms.Label
    Friend WithEvents txtPortPTM As System.Windows.Forms.TextBox
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents chkWA As System.Windows.Forms.CheckBox
End Class

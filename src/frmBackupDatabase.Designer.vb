<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBackupDatabase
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
        Me.lblPath = New System.Windows.Forms.Label()
        Me.lblPath.Location = New System.Drawing.Point(12, 15)
        Me.lblPath.Size = New System.Drawing.Size(110, 20)
        Me.lblPath.Text = "Backup Folder"
        Me.txtPath = New System.Windows.Forms.TextBox()
        Me.txtPath.Location = New System.Drawing.Point(130, 12)
        Me.txtPath.Name = "txtPath"
        Me.txtPath.Size = New System.Drawing.Size(220, 20)
        Me.lblLastBackup = New System.Windows.Forms.Label()
        Me.lblLastBackup.Location = New System.Drawing.Point(130, 40)
        Me.lblLastBackup.Name = "lblLastBackup"
        Me.lblLastBackup.Size = New System.Drawing.Size(220, 20)
        Me.btnBackup = New System.Windows.Forms.Button()
        Me.btnBackup.Location = New System.Drawing.Point(40, 78)
        Me.btnBackup.Name = "btnBackup"
        Me.btnBackup.Size = New System.Drawing.Size(85, 28)
        Me.btnBackup.Text = "&Backup"
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnClose.Location = New System.Drawing.Point(135, 78)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(85, 28)
        Me.btnClose.Text = "&Close"
        Me.ClientSize = New System.Drawing.Size(370, 118)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblPath, Me.txtPath, Me.lblLastBackup, Me.btnBackup, Me.btnClose})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBackupDatabase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Backup Database"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblPath As System.Windows.Forms.Label
    Friend WithEvents txtPath As System.Windows.Forms.TextBox
    Friend WithEvents lblLastBackup As System.Windows.Forms.Label
    Friend WithEvents btnBackup As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class

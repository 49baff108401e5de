''' <summary>
''' Backup Database: the database server writes a backup of the database into the folder given
''' (My.Settings.PathDBBackup), one file per run named after the database and the time.
''' </summary>
Public Class frmBackupDatabase

    Private Sub frmBackupDatabase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        txtPath.Text = My.Settings.PathDBBackup
        lblLastBackup.Text = ""
    End Sub

    Private Sub btnBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackup.Click
        Dim strFile As String
        If Trim(txtPath.Text) = "" Then
            MsgBox("Fill the backup folder", MsgBoxStyle.Exclamation, "QuadeTo")
            Exit Sub
        End If
        strFile = IO.Path.Combine(Trim(txtPath.Text), G_strDatabaseNm & "_" & Format(pc_GetServerDateTime(), "yyyyMMdd_HHmmss") & ".bak")
        Me.Cursor = Cursors.WaitCursor
        If New clsMaster().BACKUP_DB(strFile) Then
            My.Settings.PathDBBackup = Trim(txtPath.Text)
            My.Settings.Save()
            lblLastBackup.Text = strFile
            MsgBox("Backup saved to " & strFile, MsgBoxStyle.Information, "QuadeTo")
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class

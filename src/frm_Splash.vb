''' <summary>
''' Shown first by MainForm: finds Connection.dat and Register.dat, builds G_strConn and tests it.
''' Without a working connection or till registration it opens frmSetting, and ends the program
''' when the settings are cancelled.
''' </summary>
Public Class frm_Splash

    Private Sub frm_Splash_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim strServer As String = "", strUser As String = "", strPassword As String = "", strDatabase As String = ""
        Dim intWA As Integer = 0

        G_strMyPath = Application.StartupPath & IO.Path.DirectorySeparatorChar
        G_appVersion = Application.ProductVersion
        lblVersion.Text = "Version " & G_appVersion
        Application.DoEvents()

        Do
            If da_CheckConnFile(strServer, strUser, strPassword, strDatabase, intWA) Then
                G_strConn = da_GetConnString(strServer, strUser, strPassword, strDatabase, intWA)
                If da_TestConnection(G_strConn) And da_CheckRegisterFile(False) Then Exit Do
            End If
            If frmSetting.ShowDialog() <> DialogResult.OK Then End
        Loop
        G_strServerNm = strServer
        G_strDatabaseNm = strDatabase
        Me.Close()
    End Sub
End Class

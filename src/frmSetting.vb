''' <summary>
''' Option Setting: the connection to the database (Connection.dat) and the till's registration
''' (Register.dat, through My.Settings and da_CheckRegisterFile). Closes with OK after a save.
''' </summary>
Public Class frmSetting

    ''' <summary>
    ''' Fills the fields from two stores: da_CheckConnFile hands back the saved connection values
    ''' through its ByRef arguments, and the till values come straight from My.Settings.
    ''' </summary>
    Private Sub frmSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim strServer As String = "", strUser As String = "", strPassword As String = "", strDatabase As String = ""
        Dim intWA As Integer = 0
        ' G_strMyPath must end with the separator, because btnSave_Click finds Connection.dat by
        ' plain concatenation. It is only set here when nothing has set it yet.
        If G_strMyPath = "" Then G_strMyPath = Application.StartupPath & IO.Path.DirectorySeparatorChar
        da_CheckConnFile(strServer, strUser, strPassword, strDatabase, intWA)
        txtServer.Text = strServer
        txtUserName.Text = strUser
        txtPassword.Text = strPassword
        txtDatabase.Text = strDatabase
        ' Any nonzero value ticks the box, and a save writes it back as 1 or 0.
        chkWA.Checked = (intWA <> 0)
        txtBranchID.Text = My.Settings.BranchID
        txtCashierID.Text = My.Settings.CashierID
        txtLogoPOS.Text = My.Settings.LogoPOS
        txtLogoReceipt.Text = My.Settings.LogoReceipt
        txtPathDBBackup.Text = My.Settings.PathDBBackup
        txtPortBCA.Text = My.Settings.PortBCA
        txtPortMandiri.Text = My.Settings.PortMandiri
        txtPortPTM.Text = My.Settings.PortPTM
    End Sub

    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        ' Tests the values as they are typed, without saving them. Only a successful test is
        ' reported here.
        If da_TestConnection(da_GetConnString(Trim(txtServer.Text), Trim(txtUserName.Text), Trim(txtPassword.Text), Trim(txtDatabase.Text), IIf(chkWA.Checked, 1, 0))) Then
            MsgBox("Connection OK", MsgBoxStyle.Information, "QuadeTo")
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' Checked before anything is written, so a missing ID leaves both Connection.dat and
            ' the settings as they were.
            If Trim(txtBranchID.Text) = "" Or Trim(txtCashierID.Text) = "" Then
                MsgBox("Branch ID and Cashier ID must be filled", MsgBoxStyle.Exclamation, "QuadeTo")
                Exit Sub
            End If
            ' False overwrites the file. It holds one value per line in this fixed order: server,
            ' user, password, database, then the WA flag.
            Dim sw As New IO.StreamWriter(G_strMyPath & "Connection.dat", False)
            sw.WriteLine(pc_Encryption(Trim(txtServer.Text)))
            sw.WriteLine(pc_Encryption(Trim(txtUserName.Text)))
            sw.WriteLine(pc_Encryption(Trim(txtPassword.Text)))
            sw.WriteLine(pc_Encryption(Trim(txtDatabase.Text)))
            sw.WriteLine(pc_Encryption(IIf(chkWA.Checked, "1", "0")))
            sw.Close()

            My.Settings.BranchID = Trim(txtBranchID.Text)
            My.Settings.CashierID = Trim(txtCashierID.Text)
            My.Settings.LogoPOS = Trim(txtLogoPOS.Text)
            My.Settings.LogoReceipt = Trim(txtLogoReceipt.Text)
            My.Settings.PathDBBackup = Trim(txtPathDBBackup.Text)
            My.Settings.PortBCA = Trim(txtPortBCA.Text)
            My.Settings.PortMandiri = Trim(txtPortMandiri.Text)
            My.Settings.PortPTM = Trim(txtPortPTM.Text)
            My.Settings.Save()
            da_CheckRegisterFile(True)

            ' The global connection string changes only after both stores are written. An
            ' exception above leaves it as it was and keeps the form open without an OK result.
            G_strConn = da_GetConnString(Trim(txtServer.Text), Trim(txtUserName.Text), Trim(txtPassword.Text), Trim(txtDatabase.Text), IIf(chkWA.Checked, 1, 0))
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class

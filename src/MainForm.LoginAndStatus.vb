' Runs the main window's startup, login and logout, exit prompts and status strip. On load it
' shows a splash dialog, copies six company config values into globals by row position, starts the
' timer, maximizes the window and then calls the login handler directly. The login menu item's
' caption holds the login state. Logging in enables the top menus and fills the status strip.
' Logging out records the logout, clears the saved login number, disables the menus and closes
' every other open form.
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' MsgBox returns 7 for No; cancelling the event keeps the form open.
        If MsgBox("Are You Sure To Exit? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Exit Application") = 7 Then
            e.Cancel = True
        End If
    End Sub

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim blnLaunch As Boolean = False

            For Each s As String In My.Application.CommandLineArgs
                If s = "/LAUNCH" Then
                    blnLaunch = True
                End If
            Next

            Me.Hide()

            frm_Splash.ShowDialog()

            Dim P As New clsMaster
            Dim dts_config As DataSet
            dts_config = P.GET_CONFIG("COMPANY_ADDR", "COMPANY_ADDR_2", "COMPANY_ADDR_3", _
                                      "COMPANY_FAX", "COMPANY_NAME", "COMPANY_TLPN")
            ' Rows are read by position in the order the keys were passed: 0–2 are address lines,
            ' 3 fax, 4 name, 5 telephone. Fewer than six rows throws, and the Catch below reports
            ' it.
            With dts_config.Tables(0)
                G_strCompanyName = Trim(.Rows(4).Item("Value"))
                G_strCompanyAddr = Trim(.Rows(0).Item("Value")) & vbCrLf & _
                                   Trim(.Rows(1).Item("Value")) & vbCrLf & _
                                   Trim(.Rows(2).Item("Value"))
                G_strCompanyTelp = Trim(.Rows(5).Item("Value"))
                G_strCompanyFax = Trim(.Rows(3).Item("Value"))
            End With

            Timer1.Enabled = True
            Me.Text = "QuadeTo " & G_appVersion & " ~ " & G_strBranchNm

            Me.WindowState = FormWindowState.Maximized

            m_blnLogIN = False

            ' The handler branches on the menu caption, so the login dialog appears here only
            ' while the caption reads "&Log In".
            LogInToolStripMenuItem_Click(Nothing, Nothing)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Public Sub LogInToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogInToolStripMenuItem.Click
        Dim X As New clsTransaction
        Try
            ' The caption doubles as the state flag, so any text change made elsewhere must keep
            ' these exact strings.
            If LogInToolStripMenuItem.Text = "&Log In" Then
                frm_Login.ShowDialog()
                ' Only a true result from the dialog unlocks the menus; a cancelled login leaves
                ' everything disabled.
                m_blnLogIN = frm_Login.p_blnOK
                If m_blnLogIN Then
                    LogInToolStripMenuItem.Text = "&Log Out"
                    MasterToolStripMenuItem.Enabled = True
                    StoreToolStripMenuItem.Enabled = True
                    TransactionToolStripMenuItem.Enabled = True
                    ReportToolStripMenuItem.Enabled = True
                    InsertStatusPanel(m_blnLogIN)
                    InsertMenu(m_blnLogIN)
                End If
            Else
                m_blnLogIN = False

                ' The logout is recorded with the saved number before it is cleared; reversing the
                ' two steps would send an empty number.
                X.UPDATE_LOGIN_LOGOUT(My.Settings.LoginNo)
                My.Settings.LoginNo = ""
                My.Settings.Save()
                LogInToolStripMenuItem.Text = "&Log In"
                MasterToolStripMenuItem.Enabled = False
                StoreToolStripMenuItem.Enabled = False
                TransactionToolStripMenuItem.Enabled = False
                ReportToolStripMenuItem.Enabled = False
                InsertStatusPanel(m_blnLogIN)
                ' The loop runs backward because each Close removes a form from OpenForms, which
                ' would shift the indices of a forward loop.
                For intX As Integer = My.Application.OpenForms.Count - 1 To 0 Step -1
                    If Not My.Application.OpenForms.Item(intX) Is Me Then
                        My.Application.OpenForms.Item(intX).Close()
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Try
            ' 6 is Yes. End stops the process at once, so FormClosing does not raise a second
            ' prompt.
            If MsgBox("Are You Sure To Exit? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Exit Application") = 6 Then
                End
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub MainForm_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The widths are fixed fractions that total 0.97 of the form width. For example, a
        ' 1000-pixel form gives 240, 230, 280 and 220.
        TSSlblBranch.Width = Me.Width * 0.24
        TSSlblUser.Width = Me.Width * 0.23
        TSSlblConnect.Width = Me.Width * 0.28
        TSSlblDateTime.Width = Me.Width * 0.22
    End Sub

    Private Sub InsertStatusPanel(ByVal pi_blnLogin As Boolean)
        Try
            If pi_blnLogin Then
                TSSlblBranch.Text = G_strBranchNm
                TSSlblBranch.ToolTipText = "Branch Info"
                TSSlblConnect.Text = G_strServerNm & " [" & G_strDatabaseNm & "]"
                TSSlblConnect.ToolTipText = "Connection to..."
                TSSlblUser.Text = G_strUserNm
                TSSlblUser.ToolTipText = "User Name & User Access Group"
            Else
                TSSlblBranch.Text = ""
                TSSlblBranch.ToolTipText = ""
                TSSlblConnect.Text = ""
                TSSlblConnect.ToolTipText = ""
                TSSlblUser.Text = ""
                TSSlblUser.ToolTipText = ""
            End If

            ' The clock label is refreshed in both branches with the server's time, not the local
            ' clock.
            TSSlblDateTime.Text = Format(pc_GetServerDateTime, "dddd, dd/MMM/yyyy HH:mm:ss")
            TSSlblDateTime.ToolTipText = "Server Date Time"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' The menu stays visible when logged out. When logged in, visibility comes from a
    ''' read-permission check on the menu name minus its suffix, so "ReportToolStripMenuItem" is
    ''' checked as "Report".
    ''' </summary>
    Private Sub setMenu(ByRef mn As ToolStripMenuItem, ByVal pi_blnLogin As Boolean)
        Try
            mn.Visible = True
            If pi_blnLogin Then
                mn.Visible = IIf(pc_IsUserValid(G_strUserID, mn.Name.Replace("ToolStripMenuItem", ""), ProcessEnum.Enum_Read, False), True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class

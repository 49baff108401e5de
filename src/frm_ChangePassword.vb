''' <summary>Change Password: the logged-in user gives the old password and the new one twice.</summary>
Public Class frm_ChangePassword

    Private Sub frm_ChangePassword_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        txtOldPassword.Text = ""
        txtNewPassword.Text = ""
        txtConfirm.Text = ""
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' Looks up the logged-in G_strUserID with an empty branch argument, unlike the login
            ' form, which passes G_strBranchID.
            Dim dsUser As DataSet = New clsSystem().GET_USERLOGIN("", G_strUserID, "")
            If dsUser Is Nothing OrElse dsUser.Tables(0).Rows.Count = 0 OrElse _
               Trim(dsUser.Tables(0).Rows(0)("Password") & "") <> pc_Encryption(Trim(txtOldPassword.Text)) Then
                MsgBox("Old password is wrong", MsgBoxStyle.Exclamation, "QuadeTo")
                Exit Sub
            End If
            ' Runs only after the old password has matched, so a wrong old password is reported
            ' first. Both sides are trimmed before they are compared.
            If Trim(txtNewPassword.Text) <> Trim(txtConfirm.Text) Then
                MsgBox("New password and confirmation differ", MsgBoxStyle.Exclamation, "QuadeTo")
                Exit Sub
            End If
            ' A one-row M_User table with UserId and Password. The new password is stored in its
            ' pc_Encryption form, the same form the login check compares against.
            Dim dsData As New DataSet
            dsData.Tables.Add("M_User")
            dsData.Tables(0).Columns.Add("UserId")
            dsData.Tables(0).Columns.Add("Password")
            dsData.Tables(0).Rows.Add(G_strUserID, pc_Encryption(Trim(txtNewPassword.Text)))
            If New clsMaster().UPDATE_USER_CHANGEPASS(dsData) Then
                MsgBox("Password changed", MsgBoxStyle.Information, "QuadeTo")
                ' The form closes only when the update succeeds. If it returns False, the form
                ' stays open with no message.
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class

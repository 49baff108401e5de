''' <summary>
''' Asks a supervisor's user and password of this branch. p_blnUserMasuk tells whether they were
''' right; P_strUserId is the approving user, whose rights the caller checks.
''' </summary>
Public Class frm_Approval
    ''' <summary>
    ''' Stays False until the OK check passes. SetFormApprove and Cancel both reset it, so a False
    ''' after the form closes means the approval was refused or abandoned.
    ''' </summary>
    Public p_blnUserMasuk As Boolean
    Public P_strUserId As String

    ''' <summary>
    ''' Call this before each showing so that a result and user ID left from an earlier approval are
    ''' cleared. It returns False only if setting the controls throws.
    ''' </summary>
    Public Function SetFormApprove(ByVal pi_strTitle As String) As Boolean
        Try
            p_blnUserMasuk = False
            P_strUserId = ""
            lblTitle.Text = pi_strTitle
            txtUserID.Text = ""
            txtPassword.Text = ""
            txtUserID.Focus()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        p_blnUserMasuk = False
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim objSystem As New clsSystem
        Try
            ' The lookup is limited to G_strBranchID, so only users of this branch can approve.
            Dim dsUser As DataSet = objSystem.GET_USERLOGIN(G_strBranchID, Trim(txtUserID.Text), "")
            ' OrElse stops at the first true test, so Rows(0) is read only when a row exists. The
            ' stored Password is compared with pc_Encryption of the typed text.
            If Trim(txtUserID.Text) = "" OrElse dsUser Is Nothing OrElse dsUser.Tables(0).Rows.Count = 0 OrElse _
               Trim(dsUser.Tables(0).Rows(0)("Password") & "") <> pc_Encryption(Trim(txtPassword.Text)) Then
                MsgBox("Wrong User ID or Password", MsgBoxStyle.Exclamation, "Approval")
                txtPassword.Focus()
                Exit Sub
            End If
            ' The ID is taken from the stored row, not from the typed text.
            P_strUserId = Trim(dsUser.Tables(0).Rows(0)("UserId"))
            p_blnUserMasuk = True
            Me.Close()
            Me.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class

''' <summary>
''' Picks the member of the sale by member ID or card barcode. p_strMemberID returns the member
''' found, "" for a blank entry (the default member), or the member given when cancelled.
''' </summary>
Public Class frmTrn_POSMember
    Public p_strMemberID As String
    Private m_strMemberID As String

    Public Function SetFormPOS_SetMember(ByVal pi_strMemberID As String) As Boolean
        Try
            m_strMemberID = pi_strMemberID
            p_strMemberID = pi_strMemberID
            txtMemberID.Text = pi_strMemberID
            lblMemberName.Text = ""
            txtMemberID.Focus()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        p_strMemberID = m_strMemberID
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim clsMast As New clsMaster
        Dim ds As DataSet
        Try
            If Trim(txtMemberID.Text) = "" Then
                p_strMemberID = ""
                Me.Close()
                Me.Dispose()
                Exit Sub
            End If
            ' The entry is tried as a member ID first, then as a card barcode.
            ds = clsMast.GET_MEMBER(Trim(txtMemberID.Text), "", "", 1)
            If ds.Tables(0).Rows.Count = 0 Then ds = clsMast.GET_MEMBER("", Trim(txtMemberID.Text), "", 1)
            If ds.Tables(0).Rows.Count = 0 Then
                MsgBox("Member not found", MsgBoxStyle.Information, "Member")
                txtMemberID.Focus()
                Exit Sub
            End If
            p_strMemberID = Trim(ds.Tables(0).Rows(0).Item("MemberID"))
            Me.Close()
            Me.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' The member entered pays off credit or tops up a deposit: frmTrn_MemberPayment takes the
    ''' amount, the POS saves it and prints the receipt; the sale keeps the member it had.
    ''' </summary>
    Private Sub btnPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayment.Click
        With frmTrn_MemberPayment
            If Trim(txtMemberID.Text) <> "" AndAlso .SetFormMemberPayment(Trim(txtMemberID.Text)) Then .ShowDialog()
            If .m_dblAmount > 0 Then frmTrn_POS.SetMemberPayment(.m_strMemberID, .m_dblAmount) : btnCancel_Click(btnCancel, e)
        End With
    End Sub

End Class

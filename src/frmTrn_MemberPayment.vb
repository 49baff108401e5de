''' <summary>
''' Collects a positive payment amount for one member. A caller first calls SetFormMemberPayment
''' with a member ID, which resets the stored amount to zero and fills the name, plafond and branch
''' balance boxes, showing any lookup error and returning False. OK validates the typed amount,
''' stores it in m_dblAmount and closes the form. Cancel closes it with the amount still zero, so
''' the caller reads m_dblAmount afterwards to tell the two outcomes apart.
''' </summary>
Public Class frmTrn_MemberPayment

    ' -------------------------------------------------------------------------
    ' Form Member Payment Information
    ' -------------------------------------------------------------------------
    Public m_strMemberID As String
    Public m_dblAmount As Double
    Private m_dblBalance As Double
    Private m_dblPlafond As Double

    ' -------------------------------------------------------------------------
    ' Set Form Member Payment Information
    ' -------------------------------------------------------------------------
    Public Function SetFormMemberPayment(ByVal pi_strMemberID As String) As Boolean

        Try
            m_strMemberID = pi_strMemberID
            ' Reset so a cancelled or reused form reports zero rather than an earlier amount.
            m_dblAmount = 0
            ' GetMemberInfo returns True even when the member is not found, so this method still
            ' returns True in that case.
            GetMemberInfo()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try

    End Function

    ' -------------------------------------------------------------------------
    ' Get Member Information
    ' -------------------------------------------------------------------------
    Private Function GetMemberInfo() As Object
        Dim l_Cmaster As New clsMaster

        Try
            Dim l_ds As DataSet
            l_ds = l_Cmaster.GET_MEMBER(m_strMemberID, "", "", "", "", "", "", "")
            With l_ds.Tables(0)
                If .Rows.Count > 0 Then
                    txtMemberName.Text = Trim(pc_FixNull(.Rows(0).Item("MemberName"), ""))
                    ' A member with no plafond reads as zero.
                    m_dblPlafond = CDbl(pc_FixNull(.Rows(0).Item("Plafond"), 0))
                    txtMemberPlafond.Text = Format(m_dblPlafond, "#,##0")

                    ' Zeroed first so a member with no balance row keeps a balance of 0 instead of
                    ' the previous member's value.
                    m_dblBalance = 0
                    ' The balance is looked up for the current branch in G_strBranchID, not for
                    ' all branches.
                    l_ds = l_Cmaster.GET_MEMBERBALANCE(G_strBranchID, m_strMemberID)
                    With l_ds.Tables(0)
                        If .Rows.Count > 0 Then
                            m_dblBalance = CDbl(pc_FixNull(.Rows(0).Item("Amount"), 0))
                            txtMemberBalance.Text = Format(m_dblBalance, "#,##0")
                        End If
                    End With

                    ' Set focus
                    txtMemberAmount.Focus()
                Else
                    MsgBox("Member not found", MsgBoxStyle.Information, "Member Credit/Deposit")
                    txtMemberName.Focus()
                End If
            End With

            Return True
        Catch ex As Exception
            ' Any lookup failure ends here and is rethrown to the caller, which shows it and
            ' returns False.
            Throw
        End Try
    End Function

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' OrElse keeps CDbl from running on non-numeric text; for example "abc", "0" and "-5" are
        ' rejected and "250" is accepted.
        If Not IsNumeric(txtMemberAmount.Text) OrElse CDbl(txtMemberAmount.Text) <= 0 Then
            MsgBox("Amount must be greater than zero", MsgBoxStyle.Information, "Credit/Deposit Payment")
            txtMemberAmount.Focus()
            Exit Sub
        End If

        m_dblAmount = CDbl(txtMemberAmount.Text)
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' m_dblAmount is not touched here, so it stays at the zero set when the form was prepared.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class

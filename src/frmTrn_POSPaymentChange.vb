''' <summary>
''' Shows the change amount and counts down toward closing the form: SetFormPaymentChange formats
''' the amount, resets the counter and calls the tick handler once, and each later timer tick
''' advances the counter until it reaches the limit.
''' </summary>
Public Class frmTrn_POSPaymentChange
    Const IntLimit As Integer = 15
    Private m_intCountDown As Integer
    Public Function SetFormPaymentChange(ByVal pi_dblChange As Double) As Boolean
        Dim myclsMaster As New clsMaster
        Try
            ' For example, 12500 shows as "12,500".
            lblChangeAmount.Text = Format(pi_dblChange, "#,##0")
            m_intCountDown = 0
            Timer1_Tick(Timer1, Nothing)
            Return True
        Catch ex As Exception
            myclsMaster = Nothing
            Dim dtMST As DataSet
            dtMST = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function
    Private Sub btnQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuit.Click
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        m_intCountDown += 1
        ' After the direct first call the label shows 14, and the fifteenth increment closes the
        ' form.
        If m_intCountDown >= IntLimit Then
            btnQuit_Click(btnQuit, Nothing)
            Return
        End If
        lblCountDown.Text = "SC : " & (IntLimit - m_intCountDown)
    End Sub
End Class

' Lets a user close the next monthly period. On load it reads the latest closing period from the
' master object. It then either offers the following month with Save enabled, or shows the last
' closing as current with Save disabled. Saving checks the user's approve rights and passes the
' title label's text to the update call.
Imports QuadeTo.modPublic
Imports QuadeTo.modProcess
Imports System.Resources
Public Class FrmTrn_ClosingPeriodNew

    Private objMas As New clsMaster
    Dim dtpMax As Date
    ''' <summary>
    ''' Server time is read once when the form is created, so the current month stays fixed while
    ''' the form is open.
    ''' </summary>
    Dim dtpNow As Date = pc_GetServerDateTime()
    Private Sub FrmTrn_ClosingPeriodNew_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ds As DataSet
        Dim strMax As String
        Dim dt As DataTable
        ds = objMas.CHECKMAXCLOSING()
        dt = ds.Tables(0)
        ' If no row or a null period comes back, the title and Save button keep their designer
        ' state.
        If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0).Item("ClosingPeriod")) Then
            dtpMax = CDate(dt.Rows(0).Item("ClosingPeriod"))

            ' The month and the year are compared. If the last closing falls in the server's current
            ' month, nothing is due; otherwise the following month is offered, e.g. last closing
            ' March, server date May, so April is shown.
            If Month(dtpMax) <> Month(dtpNow) OrElse Year(dtpMax) <> Year(dtpNow) Then
                dtpMax = dtpMax.AddMonths(1)
                strMax = dtpMax.ToString("MMMM-yyyy")

                btnSave.Enabled = True
                lblTitle.Text = "Closing " & strMax
            Else
                strMax = dtpMax.ToString("MMMM-yyyy")
                btnSave.Enabled = False
                lblTitle.Text = "Last Closing " & strMax
            End If
        End If
        dt = Nothing
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            ' Stops silently when the user lacks approve rights for this form's name.
            If Not pc_IsUserValid(G_strUserID, Name, ProcessEnum.Enum_Approve, True) Then Exit Sub
            ' The full label text, including its "Closing " prefix, is the argument, so rewording
            ' the title changes what the update receives.
            If objMas.UPDATE_CLOSINGPERIOD2(lblTitle.Text) Then
                MsgBox("Closing Success", MsgBoxStyle.Information)
                Me.Close()
            Else
                MsgBox("Closing Fail", MsgBoxStyle.Critical)
            End If

        Catch ex As Exception
            ' Any exception is shown in a message box, and the form stays open.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
End Class

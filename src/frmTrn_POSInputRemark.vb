''' <summary>
''' Edits the remark of the sale; p_blnOk tells whether p_strRemark was confirmed.
''' </summary>
Public Class frmTrn_POSInputRemark
    ''' <summary>
    ''' Only OK sets this to True. Cancel or closing the window leaves it False, and p_strRemark
    ''' then holds the value that was passed in.
    ''' </summary>
    Public p_blnOk As Boolean
    Public p_strRemark As String

    ''' <summary>
    ''' Must be called before each ShowDialog to reset p_blnOk from any previous use of the form.
    ''' </summary>
    Public Function SetFormPOS_InputRemark(ByVal pi_strRemark As String) As Boolean
        Try
            p_blnOk = False
            p_strRemark = pi_strRemark
            txtRemark.Text = pi_strRemark
            txtRemark.Focus()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The remark is trimmed before it is returned.
        p_strRemark = Trim(txtRemark.Text)
        p_blnOk = True
        Me.Close()
        Me.Dispose()
    End Sub

End Class

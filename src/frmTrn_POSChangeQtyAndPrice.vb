''' <summary>
''' A small input dialog that collects a whole-number quantity or price for the point-of-sale
''' screen. The caller first runs SetFormPOS_ChangeQtyPrice to set the mode, caption and starting
''' value, then reads p_dblQty once the form closes. p_dblQty is reset to 0 at setup and is set only
''' by OK, so Cancel or Escape leaves it at 0. The text box stays in "#,##0" form: the arrow keys
''' step the value, Enter acts as OK, and losing focus reformats it. OK and Cancel both close and
''' dispose the form.
''' </summary>
Public Class frmTrn_POSChangeQtyAndPrice
    Public p_dblQty As Double
    Private m_intMode As Integer

    'add=========================================================================================
    'Purpose    : This function will used to Pop up Input form.
    'Argument   : pi_intMode    = (1)-Change Qty, (2)-Change Price
    '             pi_intNoUrut  = No. Urut item yang mau diubah qty-nya
    '   added 20120217
    '             pi_dblInput   = Input untuk di form untuk pi_intMode 2 (change price)
    'Used By    : frmTrn_POS
    '=========================================================================================
    Public Function SetFormPOS_ChangeQtyPrice(ByVal pi_intMode As Integer, _
        Optional ByVal pi_intNoUrut As Integer = 0, Optional ByVal pi_dblInput As Double = 0) _
        As Boolean

        Try
            m_intMode = pi_intMode
            ' Clearing the result here means a dialog dismissed without OK reports 0 to the
            ' caller.
            p_dblQty = 0
            If m_intMode = 1 Then       'Change Qty
                If pi_intNoUrut <> 0 Then
                    ' Item number 3 gives the caption "Change Qty No. 3", while 0 leaves out the
                    ' number. Mode 2 keeps the label text set in the designer.
                    lblMode.Text = "Change Qty No. " & pi_intNoUrut
                Else
                    lblMode.Text = "Change Qty"
                End If
            Else            'Change Price
            End If

            'added 20120217
            txtInput.Text = Format(CDbl(pi_dblInput), "#,##0")
            'end added 20120217

            Me.CancelButton = btnCancel
            txtInput.Focus()
            SetFormPOS_ChangeQtyPrice = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            SetFormPOS_ChangeQtyPrice = False
        End Try
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' OK also closes through this handler once it has stored the value.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            ' The formatted text converts back to a number, so "1,235" becomes 1235. Text that
            ' fails to convert throws before the close, so the error is shown and the dialog stays
            ' open.
            p_dblQty = txtInput.Text
            btnCancel_Click(btnCancel, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtInput_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.GotFocus
        Try
            ' Selecting the whole value lets the next keystroke replace it.
            txtInput.SelectionStart = 0
            txtInput.SelectionLength = Len(txtInput.Text)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInput.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Up
                    ' Up adds one and reformats, so "1,234" becomes "1,235". Text that is not a
                    ' number throws in CDbl and the error is shown.
                    txtInput.Text = Format(CDbl(txtInput.Text) + 1, "#,##0")
                Case Keys.Down
                    ' Stepping down stops when the value is 1 or less.
                    If CDbl(txtInput.Text) <= 1 Then Exit Sub
                    ' Down takes 2 to 1, and the check above stops it there.
                    txtInput.Text = Format(CDbl(txtInput.Text) - 1, "#,##0")
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtInput_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput.KeyPress
        Try
            ' Character 13 is Enter, which submits as if OK were clicked.
            If Asc(e.KeyChar) = 13 Then
                btnOK_Click(btnOK, Nothing)
            Else
                ' Setting Handled to True drops the typed character, so pc_InputNumeric's result
                ' decides which keys get through.
                e.Handled = pc_InputNumeric(CStr(e.KeyChar), False, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtInput_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.LostFocus
        Dim dblAmt As Double

        Try
            ' Text that is not numeric leaves dblAmt at 0, so "abc" becomes "0". The format also
            ' rounds, so 1234.6 shows as "1,235".
            If IsNumeric(txtInput.Text) Then dblAmt = CDbl(txtInput.Text)
            txtInput.Text = Format(dblAmt, "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class

''' <summary>
''' Setoran: the cashier records cash handed over during the shift as T_LoginDetail rows
''' (SaldoType "SETORAN") of the current login (My.Settings.LoginNo).
''' </summary>
Public Class frmTrn_POSDeposit

    Private Sub frmTrn_POSDeposit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblLogin.Text = "Login No : " & My.Settings.LoginNo & "   User : " & G_strUserID & "   Cashier : " & G_strCashierNo
        ' The amount box starts at a formatted zero, the same value it is reset to after each
        ' save.
        txtAmount.Text = Format(0, "#,##0")
        InsertGrid()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the database on every call. Cells hold formatted text, while the
    ''' total is summed from the raw Amount values, so formatting never affects the sum.
    ''' </summary>
    Private Sub InsertGrid()
        Dim clsTrans As New clsTransaction
        Dim ds As DataSet
        Dim dt As New DataTable
        Dim dblTotal As Double = 0
        Try
            dt.Columns.Add("Date Time")
            dt.Columns.Add("Type")
            dt.Columns.Add("Amount")
            dt.Columns.Add("Picked Up By")
            ' With no LoginNo, the grid is left empty and the total shows 0.
            If Trim(My.Settings.LoginNo) <> "" Then
                ' Every detail row of the login is listed, not only SETORAN rows, and the total
                ' adds each row's Amount whatever its SaldoType.
                ds = clsTrans.GET_LOGINDET("", My.Settings.LoginNo)
                For Each dr As DataRow In ds.Tables(0).Rows
                    dt.Rows.Add(Format(dr.Item("EntryDateTime"), "dd MMM yyyy HH:mm"), Trim(pc_FixNull(dr.Item("SaldoType"), "")), _
                                Format(pc_FixNull(dr.Item("Amount"), 0), "#,##0"), Trim(pc_FixNull(dr.Item("PickUpID"), "")))
                    dblTotal += pc_FixNull(dr.Item("Amount"), 0)
                Next
            End If
            dg1.DataSource = dt
            lblTotal.Text = "Total : " & Format(dblTotal, "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Enter moves focus to Save instead of saving. Other keys go through pc_InputNumeric, and a
    ''' True result blocks the key.
    ''' </summary>
    Private Sub txtAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmount.KeyPress
        If Asc(e.KeyChar) = 13 Then
            btnSave.Focus()
            Exit Sub
        End If
        e.Handled = pc_InputNumeric(e.KeyChar, False, False)
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim clsTrans As New clsTransaction
        Dim ds As DataSet
        Try
            If Trim(My.Settings.LoginNo) = "" Then
                MsgBox("No login found for this register", MsgBoxStyle.Information, "Setoran")
                Exit Sub
            End If
            ' Rejects text that is not numeric, as well as zero or negative amounts, before
            ' anything is written.
            If Not IsNumeric(txtAmount.Text) OrElse CDbl(txtAmount.Text) <= 0 Then
                MsgBox("Amount must be greater than 0", MsgBoxStyle.Information, "Setoran")
                txtAmount.Focus()
                Exit Sub
            End If
            ' The template supplies an empty T_LoginDetail table, and only row 0 is filled. The
            ' pick-up columns are left unset here, because the pick-up form fills them later.
            ds = pc_GetDSTemplate("T_LoginDetail")
            With ds.Tables(0)
                .Rows.Add()
                .Rows(0).Item("LoginNo") = My.Settings.LoginNo
                .Rows(0).Item("SaldoType") = "SETORAN"
                .Rows(0).Item("Amount") = CDbl(txtAmount.Text)
                ' The entry time comes from the server clock, so deposits from different registers
                ' share one time source.
                .Rows(0).Item("EntryDateTime") = pc_GetServerDateTime()
            End With
            ' If the insert fails, the amount stays in the box for another try, and the grid is
            ' not refreshed.
            If clsTrans.INSERT_LOGINDET(ds) = True Then
                txtAmount.Text = Format(0, "#,##0")
                InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class

''' <summary>
''' PickUp: the supervisor collects the cashiers' deposits (Setoran) not picked up yet; each
''' collected row gets the collecting user, amount, time and remark.
''' </summary>
Public Class frmTrn_POSDepositPickUp

    Private Sub frmTrn_POSDepositPickUp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        txtRemark.Text = ""
        InsertGrid()
    End Sub

    ''' <summary>
    ''' Rebuilds the list on each call, so after a pick-up the grid shows exactly what GET_LOGINDET
    ''' returns with True as its fourth argument.
    ''' </summary>
    Private Sub InsertGrid()
        Dim clsTrans As New clsTransaction
        Dim ds As DataSet
        Dim dt As New DataTable
        Try
            dt.Columns.Add("ID")
            dt.Columns.Add("Login No")
            dt.Columns.Add("User")
            dt.Columns.Add("Cashier")
            dt.Columns.Add("Date Time")
            ' Amount is typed as Double so the grid sorts it as a number and formats it through
            ' the column style. The value passed on at pick-up stays numeric.
            dt.Columns.Add("Amount", GetType(Double))
            ds = clsTrans.GET_LOGINDET("", "", "", True)
            For Each dr As DataRow In ds.Tables(0).Rows
                dt.Rows.Add(dr.Item("ID"), Trim(dr.Item("LoginNo")), Trim(pc_FixNull(dr.Item("UserID"), "")), Trim(pc_FixNull(dr.Item("CashierID"), "")), _
                            Format(dr.Item("EntryDateTime"), "dd MMM yyyy HH:mm"), pc_FixNull(dr.Item("Amount"), 0))
            Next
            dg1.DataSource = dt
            dg1.Columns("Amount").DefaultCellStyle.Format = "#,##0"
            dg1.MultiSelect = True
            ' Pick Up is disabled when the list is empty.
            btnPickUp.Enabled = dt.Rows.Count > 0
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnPickUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPickUp.Click
        Dim clsTrans As New clsTransaction
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim dtNow As DateTime
        Try
            If dg1.SelectedRows.Count = 0 Then
                MsgBox("Select the deposits to pick up", MsgBoxStyle.Information, "Pick Up")
                Exit Sub
            End If
            ' One server timestamp is shared by every row in the batch, so all deposits collected
            ' together carry the same pick-up time.
            dtNow = pc_GetServerDateTime()
            ' The update table is built by hand with only the columns that
            ' UPDATE_LOGINDET_PICKUPDEPOSIT receives.
            For Each strCol As String In New String() {"ID", "LoginNo", "PickUpID", "AmountPickUp", "PickUpDateTime", "PickUpRemark"}
                dt.Columns.Add(strCol)
            Next
            dt.Columns("PickUpDateTime").DataType = GetType(DateTime)
            dt.Columns("AmountPickUp").DataType = GetType(Double)
            ' Cells are read by position: 0 is ID, 1 is LoginNo and 5 is Amount. Reordering the
            ' columns in InsertGrid would break this mapping. Each deposit is collected for its
            ' full amount.
            For Each dr As DataGridViewRow In dg1.SelectedRows
                dt.Rows.Add(dr.Cells(0).Value, dr.Cells(1).Value, G_strUserID, dr.Cells(5).Value, dtNow, Trim(txtRemark.Text))
            Next
            ds.Tables.Add(dt)
            ' On failure the remark and the current grid are kept as they are.
            If clsTrans.UPDATE_LOGINDET_PICKUPDEPOSIT(ds) = True Then
                MsgBox(dt.Rows.Count & " deposit(s) picked up", MsgBoxStyle.Information, "Pick Up")
                txtRemark.Text = ""
                InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class

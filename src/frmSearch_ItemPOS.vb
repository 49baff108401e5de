''' <summary>
''' Looks an item up by ID, name or barcode for the register; p_strItemID returns the chosen
''' item, or "" when cancelled.
''' </summary>
Public Class frmSearch_ItemPOS
    ''' <summary>
    ''' Stays "" until OK picks a row, and Cancel sets it back to "" explicitly.
    ''' </summary>
    Public p_strItemID As String

    ''' <summary>
    ''' The barcode, if given, becomes the search text, so the first load is already filtered by it.
    ''' </summary>
    Public Function SetFormSearchItemSales(Optional ByVal pi_strBarcode As String = "") As Boolean
        Try
            p_strItemID = ""
            txtSearch.Text = pi_strBarcode
            InsertGrid()
            txtSearch.Focus()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Private Sub InsertGrid()
        Dim clsMast As New clsMaster
        Dim ds As DataSet
        ' Built fresh on each load and bound to the grid, so grid column 0 is Item ID here, which
        ' btnOK_Click reads.
        Dim dt As New DataTable
        Try
            dt.Columns.Add("Item ID")
            dt.Columns.Add("Item Name")
            dt.Columns.Add("Barcode")
            ds = clsMast.GET_ITEM("", "1", "", "", "", "", "", "", Trim(txtSearch.Text))
            ' Fallback query: when the text in the ninth position finds nothing, it is sent again
            ' in the tenth position with the ninth left blank. An empty search never takes this
            ' path.
            If ds.Tables(0).Rows.Count = 0 And Trim(txtSearch.Text) <> "" Then
                ds = clsMast.GET_ITEM("", "1", "", "", "", "", "", "", "", Trim(txtSearch.Text))
            End If
            For Each dr As DataRow In ds.Tables(0).Rows
                dt.Rows.Add(Trim(dr.Item("ItemId")), Trim(pc_FixNull(dr.Item("ItemName"), "")), _
                            IIf(ds.Tables(0).Columns.Contains("Barcode1"), Trim(pc_FixNull(dr.Item("Barcode1"), "")), ""))
            Next
            dg1.DataSource = dt
            ' Lets the name column take the remaining width.
            dg1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        InsertGrid()
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        ' Enter (13) reloads and moves focus to the grid for picking.
        If Asc(e.KeyChar) = 13 Then
            InsertGrid()
            dg1.Focus()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        p_strItemID = ""
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' With no current row the dialog stays open and p_strItemID keeps its value.
        If dg1.CurrentRow Is Nothing Then Exit Sub
        p_strItemID = Trim(dg1.Item(0, dg1.CurrentRow.Index).Value)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        ' Header clicks have RowIndex -1 and are ignored.
        If e.RowIndex >= 0 Then btnOK_Click(btnOK, Nothing)
    End Sub

    Private Sub dg1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg1.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            btnOK_Click(btnOK, Nothing)
        End If
    End Sub

End Class

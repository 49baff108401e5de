''' <summary>
''' Shows the name and this branch's selling price of an item scanned or typed in.
''' </summary>
Public Class frmTrn_POSCheckPrice

    ''' <summary>
    ''' Focus returns to the barcode box each time the form is activated, so the next scan needs no
    ''' click first.
    ''' </summary>
    Private Sub frmTrn_POSCheckPrice_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtBarcode.Focus()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub txtBarcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBarcode.KeyPress
        Dim clsMast As New clsMaster
        Dim ds As DataSet
        Try
            ' Only Enter (13) starts a lookup, and every other key is typed normally. Handled then
            ' keeps the Enter out of the textbox.
            If Asc(e.KeyChar) <> 13 Then Exit Sub
            e.Handled = True
            lblItemName.Text = ""
            lblPrice.Text = ""
            ' Both labels are cleared before the blank check, so an Enter on an empty box still
            ' wipes the previous result.
            If Trim(txtBarcode.Text) = "" Then Exit Sub

            ds = clsMast.GET_ITEM(Trim(txtBarcode.Text))
            ' When the first GET_ITEM argument finds nothing, the same text is tried again as the
            ' tenth argument, so one box serves both lookups.
            If ds.Tables(0).Rows.Count = 0 Then ds = clsMast.GET_ITEM("", "", "", "", "", "", "", "", "", Trim(txtBarcode.Text))
            If ds.Tables(0).Rows.Count = 0 Then
                lblItemName.Text = "Item not found"
            Else
                Dim strItemID As String = Trim(ds.Tables(0).Rows(0).Item("ItemId"))
                lblItemName.Text = strItemID & " - " & Trim(pc_FixNull(ds.Tables(0).Rows(0).Item("ItemName"), ""))
                ' The price comes from a second query on the item ID found and G_strBranchID. The
                ' name stays shown even when the branch has no price row.
                ds = clsMast.GET_ITEMDETAIL(strItemID, G_strBranchID)
                If ds.Tables(0).Rows.Count > 0 Then
                    lblPrice.Text = "Price : " & Format(pc_FixNull(ds.Tables(0).Rows(0).Item("SellingPrice"), 0), "#,##0")
                Else
                    lblPrice.Text = "No price for this branch"
                End If
            End If
            ' Selecting the text lets the next scan overwrite the old code.
            txtBarcode.SelectAll()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class

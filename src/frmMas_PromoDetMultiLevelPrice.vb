''' <summary>
''' Multi-level price entry of the promo form: one item and its Qty/Price tiers. frmMas_Promo
''' calls SetFormMultiLevelPrice (1 = add, 2 = edit with the item and the cached tier rows), shows
''' the dialog, and receives the result through GridMultiLevel_Add / GridMultiLevel_Edit.
''' </summary>
Public Class frmMas_PromoDetMultiLevelPrice
    ''' <summary>
    ''' Holds the mode passed to SetFormMultiLevelPrice; btnOK_Click reads it to choose between
    ''' GridMultiLevel_Edit and GridMultiLevel_Add.
    ''' </summary>
    Private m_FormMode As FormModeEnum

    Public Function SetFormMultiLevelPrice(ByVal pi_FormMode As Integer, ByVal pi_strItemID As String, ByVal pi_dsData As DataSet) As Boolean
        Try
            ' The Integer is stored into the enum field as is. Any value other than Enum_Edit
            ' leaves the form blank with the item code editable, as for a new item.
            m_FormMode = pi_FormMode
            txtItemID.Text = ""
            txtItemName.Text = ""
            lblUOM.Text = ""
            txtQty.Text = 0
            txtPrice.Text = 0
            ' The tier grid is emptied before loading, so a reused dialog never keeps rows from an
            ' earlier call.
            dg1.Rows.Clear()
            txtItemID.Enabled = True

            If m_FormMode = FormModeEnum.Enum_Edit Then
                txtItemID.Text = Trim(pi_strItemID)
                GetItemInfo()
                txtItemID.Enabled = False
                If Not pi_dsData Is Nothing Then
                    ' Only cached rows for this item are taken, sorted by Qty ascending, so the
                    ' grid lists tiers from the smallest quantity up.
                    For Each r As DataRow In pi_dsData.Tables(0).Select("ItemID=" & pc_StrToSQL(Trim(pi_strItemID)), "Qty")
                        AddTierRow(CDbl(r.Item("Qty")), CDbl(r.Item("Price")))
                    Next
                End If
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Private Sub AddTierRow(ByVal pi_dblQty As Double, ByVal pi_dblPrice As Double)
        ' The index is read before Rows.Add, so it points at the row just added. Column 0 is left
        ' for the number that dg1_RowPrePaint writes.
        Dim i As Integer = dg1.RowCount
        dg1.Rows.Add()
        ' "#,##0" rounds to a whole number with grouping, e.g. 1500.75 shows as 1,501. btnOK_Click
        ' reads these formatted strings back with CDbl, so the rounded value is what gets
        ' returned.
        dg1.Item(1, i).Value = Format(pi_dblQty, "#,##0")
        dg1.Item(2, i).Value = Format(pi_dblPrice, "#,##0")
    End Sub

    Private Sub BrowseItem()
        Try
            With frmSearch_Item
                If .SetFormSearchItem("", "", "", "", "", "", "1", "", "", False, "") Then
                    .ShowDialog()
                    If .p_strID <> "" Then
                        txtItemID.Text = .p_strID
                        GetItemInfo()
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Name and UOM are cleared first, so a code that is blank, unknown or fails to load leaves
    ''' both fields empty. Returns True only when the lookup finds a row. Errors are swallowed and
    ''' return False.
    ''' </summary>
    Private Function GetItemInfo() As Boolean
        Dim objClass As New clsMaster
        Dim ds As DataSet
        txtItemName.Text = ""
        lblUOM.Text = ""
        If Trim(txtItemID.Text) = "" Then Return False
        Try
            ds = objClass.GET_ITEM_SEARCH(Trim(txtItemID.Text), 1, "", "", "", "", "", "", "", "", "", "", "", False, "", "", False, "")
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    txtItemName.Text = Trim(.Rows(0)("ItemName"))
                    lblUOM.Text = Trim(.Rows(0)("BaseUOM"))
                    Return True
                End If
            End With
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub btnAddTier_Click(sender As Object, e As EventArgs) Handles btnAddTier.Click
        Try
            ' IsNumeric is tested first so that CDbl never runs on text such as "abc".
            If Not IsNumeric(txtQty.Text) OrElse CDbl(txtQty.Text) <= 0 Then
                MsgBox("Qty must be higher than 0", MsgBoxStyle.Information, "Multi Level Price")
                txtQty.Focus()
                Exit Sub
            End If
            If Not IsNumeric(txtPrice.Text) OrElse CDbl(txtPrice.Text) <= 0 Then
                MsgBox("Price must be higher than 0", MsgBoxStyle.Information, "Multi Level Price")
                txtPrice.Focus()
                Exit Sub
            End If
            ' Duplicate quantities are found by comparing numbers with the formatted grid text,
            ' e.g. typing 10 is rejected when a row shows "10".
            For i As Integer = 0 To dg1.RowCount - 1
                If CDbl(dg1.Item(1, i).Value) = CDbl(txtQty.Text) Then
                    MsgBox("Qty " & txtQty.Text & " duplicate input", MsgBoxStyle.Information, "Multi Level Price")
                    Exit Sub
                End If
            Next
            AddTierRow(CDbl(txtQty.Text), CDbl(txtPrice.Text))
            txtQty.Text = 0
            txtPrice.Text = 0
            txtQty.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnDelTier_Click(sender As Object, e As EventArgs) Handles btnDelTier.Click
        Try
            If dg1.RowCount <= 0 Then Exit Sub
            ' Only the selected row is removed. RowPrePaint then renumbers the rest.
            dg1.Rows.RemoveAt(dg1.CurrentRow.Index)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim dsItem As New DataSet
        Dim dsTier As New DataSet
        Dim blnOK As Boolean
        Try
            ' The item is looked up again here, so a code edited after the last lookup is still
            ' checked.
            If Not GetItemInfo() Then
                MsgBox("Item must be filled", MsgBoxStyle.Information, "Multi Level Price")
                txtItemID.Focus()
                Exit Sub
            End If
            If dg1.RowCount = 0 Then
                MsgBox("Minimal 1 price level must be filled", MsgBoxStyle.Information, "Multi Level Price")
                txtQty.Focus()
                Exit Sub
            End If

            ' Both tables are built from the grid. The tier table gets one row per grid row, each
            ' with the same ItemID.
            dsItem.Tables.Add(0)
            With dsItem.Tables(0)
                .Columns.Add("ItemID", GetType(String))
                .Columns.Add("ItemName", GetType(String))
                .Columns.Add("UOM", GetType(String))
                .Rows.Add(Trim(txtItemID.Text), Trim(txtItemName.Text), Trim(lblUOM.Text))
            End With
            dsTier.Tables.Add(0)
            With dsTier.Tables(0)
                .Columns.Add("ItemID", GetType(String))
                .Columns.Add("Qty", GetType(Double))
                .Columns.Add("Price", GetType(Double))
                For i As Integer = 0 To dg1.RowCount - 1
                    .Rows.Add(Trim(txtItemID.Text), CDbl(dg1.Item(1, i).Value), CDbl(dg1.Item(2, i).Value))
                Next
            End With

            If m_FormMode = FormModeEnum.Enum_Edit Then
                blnOK = frmMas_Promo.GridMultiLevel_Edit(dsItem, dsTier)
            Else
                blnOK = frmMas_Promo.GridMultiLevel_Add(dsItem, dsTier)
            End If
            ' The dialog closes only when the promo form accepts the data. A False result keeps it
            ' open for correction.
            If blnOK Then Close() : Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Close()
        Dispose()
    End Sub

    Private Sub txtItemID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtItemID.KeyDown
        If e.KeyCode = Keys.F1 Then BrowseItem()
    End Sub

    Private Sub txtItemID_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtItemID.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            ' Enter on an empty code opens the browser; otherwise it looks up the typed code.
            ' Focus moves to Qty only when a name was found.
            If Trim(txtItemID.Text) = "" Then BrowseItem() Else GetItemInfo()
            If Trim(txtItemName.Text) <> "" Then txtQty.Focus()
        End If
    End Sub

    Private Sub txtItemID_LostFocus(sender As Object, e As EventArgs) Handles txtItemID.LostFocus
        GetItemInfo()
    End Sub

    Private Sub txtQty_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtQty.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then txtPrice.Focus()
    End Sub

    Private Sub txtPrice_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPrice.KeyPress
        ' Enter in Price adds the tier through the button handler. That handler never reads e, so
        ' Nothing is passed.
        If Asc(e.KeyChar) = Keys.Enter Then btnAddTier_Click(btnAddTier, Nothing)
    End Sub

    Private Sub dg1_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        ' The cell is written only when its number differs, which avoids a value change on every
        ' repaint. Rows are numbered from 1 in display order.
        If e.RowIndex >= 0 AndAlso Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
    End Sub

End Class

''' <summary>
''' Edits two lists for a promotion: purchase items in grid dg1 and special-price items in grid dg2.
''' Each list is built from an item ID box, a name box, a UOM label and numeric boxes.
''' SetFormPurchase is called before the form is used; it records the mode in m_FormMode, clears
''' inputs and, in edit mode, fills both grids from the supplied data sets. Item IDs resolve to a
''' name and base UOM through GetItemInfo, either when typed and confirmed with Enter or focus loss,
''' or when picked in frmSearch_Item with F1 or Enter on an empty box. The add buttons copy the
''' boxes into a grid row after checking the quantity, the resolved name and for a duplicate ID. On
''' OK, IsValid and SaveData turn both grids into data sets and pass them to frmMas_Promo, using
''' m_FormMode to choose GridPurchase_Add or GridPurchase_Edit, and then the form closes.
''' </summary>
Public Class frmMas_PromoDetPurchase
    'Dim & Objet
    Private m_FormMode As FormModeEnum

#Region "FORM SET VALUE"
    ''' <summary>
    ''' Entry point for the form. The mode is stored first because SaveData later reads it to choose
    ''' between add and edit on frmMas_Promo. In edit mode pi_dsDataPur must be supplied. The first
    ''' table of each data set is read by the same column names that SaveData writes, so data saved
    ''' from this form loads back in the same shape.
    ''' </summary>
    Public Function SetFormPurchase(ByVal pi_FormMode As Integer, Optional ByVal pi_dsDataPur As DataSet = Nothing, Optional ByVal pi_dsDataSpecPur As DataSet = Nothing) As Boolean
        Dim lo_Cls As New clsMaster
        Try
            ' set value to mode
            m_FormMode = pi_FormMode
            ' Clears the boxes and both grids first, so rows from an earlier call never remain.
            ' The grids restart at index 0, which the loops below rely on when they write to row
            ' i.
            Call InsertBlank()
            If m_FormMode = FormModeEnum.Enum_Edit Then
                Dim lo_dtTempPur As DataTable = pi_dsDataPur.Tables(0)
                ' The special-price table is read only inside this check. When the purchase table
                ' is empty, dg2 stays empty even if pi_dsDataSpecPur has rows.
                If lo_dtTempPur.Rows.Count > 0 Then
                    For i = 0 To lo_dtTempPur.Rows.Count - 1
                        dg1.Rows.Add()
                        dg1.Item(1, i).Value = Trim(lo_dtTempPur.Rows(i).Item("ItemIDPur"))
                        dg1.Item(2, i).Value = Trim(lo_dtTempPur.Rows(i).Item("ItemNamePur"))
                        dg1.Item(3, i).Value = Trim(lo_dtTempPur.Rows(i).Item("UOMPur"))
                        ' Column 0 is left empty here because dg1_RowPrePaint fills in the running
                        ' row number. Quantities are stored as formatted text, e.g. 1500 becomes
                        ' "1,500", and SaveData converts them back with CDbl.
                        dg1.Item(4, i).Value = Format(lo_dtTempPur.Rows(i).Item("QtyPur"), "#,##0")
                    Next
                    Dim LodtSpecPur As DataTable = pi_dsDataSpecPur.Tables(0)
                    If LodtSpecPur.Rows.Count > 0 Then
                        For i = 0 To LodtSpecPur.Rows.Count - 1
                            dg2.Rows.Add()
                            dg2.Item(1, i).Value = Trim(LodtSpecPur.Rows(i).Item("ItemIDSpecPur"))
                            dg2.Item(2, i).Value = Trim(LodtSpecPur.Rows(i).Item("ItemNameSpecPur"))
                            dg2.Item(3, i).Value = Trim(LodtSpecPur.Rows(i).Item("UOMSpecPur"))
                            dg2.Item(4, i).Value = Format(LodtSpecPur.Rows(i).Item("QtySpecPur"), "#,##0")
                            ' Price gets the same whole-number format, so any fraction is rounded
                            ' away in the grid, e.g. 12.7 shows as "13".
                            dg2.Item(5, i).Value = Format(LodtSpecPur.Rows(i).Item("PriceSpecPur"), "#,##0")
                        Next
                    End If
                    LodtSpecPur = Nothing
                End If
                lo_dtTempPur = Nothing
            End If
            Return True
        Catch ex As Exception
            ' Any exception, such as a table or column missing from the passed data sets, is shown
            ' and the method returns False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function
#End Region

#Region "FUNCTION DAN PROCESS "
    ''' <summary>
    ''' Resets both entry areas and empties both grids. The numeric boxes get a formatted zero
    ''' rather than an empty string, so the add handlers' quantity checks and CDbl calls start from
    ''' a number.
    ''' </summary>
    Private Sub InsertBlank()
        Try
            'purchase
            txtItemIDPur.Text = ""
            txtItemNamePur.Text = ""
            txtQtyPur.Text = Format(0, "#,##0")
            lblUOMPur.Text = ""
            'special purchase
            txtItemIDSpecPur.Text = ""
            txtItemNameSpecPur.Text = ""
            txtQtySpecPur.Text = Format(0, "#,##0")
            txtPriceSpecPur.Text = Format(0, "#,##0")
            lblUOMSpecPur.Text = ""

            dg1.Rows.Clear()
            dg2.Rows.Clear()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the item search dialog. When it returns a non-empty ID, writes that ID to the given ID
    ''' box and resolves the name and UOM through GetItemInfo. The three controls are passed in so
    ''' the purchase and special-price areas share this code. If p_strID comes back empty, the boxes
    ''' are left as they were.
    ''' </summary>
    Private Sub BrowseItem(ByVal po_txtId As TextBox, ByVal po_txtName As TextBox, ByVal po_lblUOM As Label)
        Try
            With frmSearch_Item
                If .SetFormSearchItem("", "", "", "", "", "", "1", "", "", False, "") Then
                    .ShowDialog()
                    If .p_strID <> "" Then
                        po_txtId.Text = .p_strID
                        Call GetItemInfo(po_txtId, po_txtName, po_lblUOM)
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the ID in the given box and writes the item's name and base UOM, using only the
    ''' first returned row. Name and UOM are cleared before anything else. So a blank ID, an ID with
    ''' no match or a failed lookup leaves the name box empty, and the add handlers treat an empty
    ''' name as "item not found". Returns False for a blank ID or on an exception (no message is
    ''' shown), and True otherwise, even when no row matched.
    ''' </summary>
    Private Function GetItemInfo(ByVal po_txtId As TextBox, ByVal po_txtName As TextBox, ByVal po_lblUOM As Label)
        Dim lo_Cls As New clsMaster
        Dim lo_ds As DataSet
        po_txtName.Text = ""
        po_lblUOM.Text = ""

        If Trim(po_txtId.Text) = "" Then Return False
        Try
            lo_ds = lo_Cls.GET_ITEM_SEARCH(Trim(po_txtId.Text), 1, "", "", "", "", "", "", "", "", "", "", "", False, "", "", False, "")
            With lo_ds.Tables(0)
                If .Rows.Count > 0 Then
                    po_txtName.Text = Trim(.Rows(0).Item("ItemName"))
                    po_lblUOM.Text = Trim(.Rows(0).Item("BaseUOM"))
                End If
            End With
            Return True
        Catch ex As Exception

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Adds the entered purchase item to dg1. The checks run in order: quantity, resolved name,
    ''' then duplicate ID. Each failure shows a message, moves focus to the box to correct and
    ''' leaves the grid unchanged.
    ''' </summary>
    Private Sub btn_AddItemPur_Click(sender As Object, e As EventArgs) Handles btn_AddItemPur.Click
        Dim pc_chkRowExist As Boolean
        Dim pi_rowIdx As Integer
        Dim ps_MsgBoxCpt As String = "Add Purchase Item"
        Try
            ' The text is compared with 0 through VB's implicit conversion. When focus left the
            ' box, txtQtyPur_LostFocus had already turned non-numeric text into "0", which stops
            ' here.
            If txtQtyPur.Text <= 0 Then
                MsgBox("Qty Purchase must be higher than 0", MsgBoxStyle.Information, ps_MsgBoxCpt)
                txtQtyPur.Focus()
                Exit Sub
            End If
            If Trim(txtItemNamePur.Text) = "" Then
                MsgBox("Item Purchase not found", MsgBoxStyle.Information, ps_MsgBoxCpt)
                txtItemIDPur.Focus()
                Exit Sub
            End If

            ' Scans column 1 for the trimmed ID. A match sets the flag, which blocks a second row
            ' for the same item.
            If dg1.RowCount > 0 Then
                For pi_rowIdx = 0 To dg1.RowCount - 1
                    If Trim(dg1.Item(1, pi_rowIdx).Value) = Trim(txtItemIDPur.Text) Then
                        pc_chkRowExist = True
                        Exit For
                    End If
                Next
            End If
            '
            If Not pc_chkRowExist Then
                ' The new row is appended at the end, so its index is the row count taken before
                ' Rows.Add.
                pi_rowIdx = dg1.RowCount
                dg1.Rows.Add()
                dg1.Item(1, pi_rowIdx).Value = Trim(txtItemIDPur.Text)
                dg1.Item(2, pi_rowIdx).Value = Trim(txtItemNamePur.Text)
                dg1.Item(3, pi_rowIdx).Value = Trim(lblUOMPur.Text)
                ' The quantity is passed through CDbl and reformatted, so the cell holds the same
                ' whole-number text as rows loaded in SetFormPurchase.
                dg1.Item(4, pi_rowIdx).Value = Format(CDbl(txtQtyPur.Text), "#,##0")
                'Old Qty/Price
                txtItemIDPur.Text = ""
                txtItemNamePur.Text = ""
                lblUOMPur.Text = ""
                txtQtyPur.Text = Format(0, "#,##0")
            Else
                Dim ls_Msg As String = "Item Purchase : " & Trim(txtItemIDPur.Text) & " - " & Trim(txtItemNamePur.Text) & " duplicate input"
                MsgBox(ls_Msg, MsgBoxStyle.Information, "Duplicate Inputed")
                txtItemIDPur.Focus()
                Exit Sub
            End If
            txtItemIDPur.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Removes the current row of dg1 after a Yes/No confirmation. The RowCount guard avoids
    ''' reading CurrentRow on an empty grid. Answering No leaves the grid and focus unchanged.
    ''' </summary>
    Private Sub btn_DelItemPur_Click(sender As Object, e As EventArgs) Handles btn_DelItemPur.Click
        Dim ls_Msg As String
        Dim ls_idItem As String
        Dim ls_NameItem As String
        Try
            If dg1.RowCount <= 0 Then Exit Sub
            ls_idItem = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
            ls_NameItem = Trim(dg1.Item(2, dg1.CurrentRow.Index).Value)

            ls_Msg = "Are You Sure To Item Purchase : " & ls_idItem & " - " & ls_NameItem
            If MsgBox(ls_Msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Purchase Item") = MsgBoxResult.Yes Then
                dg1.Rows.RemoveAt(dg1.CurrentRow.Index)
                txtItemIDPur.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as btn_AddItemPur_Click, applied to dg2 with an extra price column. Only the
    ''' quantity is checked against zero, so a price of 0 is accepted.
    ''' </summary>
    Private Sub btn_AddItemSpecPur_Click(sender As Object, e As EventArgs) Handles btn_AddItemSpecPur.Click
        Dim pc_chkRowExist As Boolean
        Dim pi_rowIdx As Integer
        Dim ls_MsgBoxCpt As String = "Add Special Price Item"
        Try
            If txtQtySpecPur.Text <= 0 Then
                MsgBox("Qty SSpecial Price Itempecial Price must not be lower than 0", MsgBoxStyle.Information, ls_MsgBoxCpt)
                txtQtySpecPur.Focus()
                Exit Sub
            End If
            If Trim(txtItemNameSpecPur.Text) = "" Then
                MsgBox("Item Special Price not found", MsgBoxStyle.Information, ls_MsgBoxCpt)
                txtItemIDSpecPur.Focus()
                Exit Sub
            End If

            If dg2.RowCount > 0 Then
                For pi_rowIdx = 0 To dg2.RowCount - 1
                    If Trim(dg2.Item(1, pi_rowIdx).Value) = Trim(txtItemIDSpecPur.Text) Then
                        pc_chkRowExist = True
                        Exit For
                    End If
                Next
            End If
            '
            If Not pc_chkRowExist Then
                pi_rowIdx = dg2.RowCount
                dg2.Rows.Add()
                dg2.Item(1, pi_rowIdx).Value = Trim(txtItemIDSpecPur.Text)
                dg2.Item(2, pi_rowIdx).Value = Trim(txtItemNameSpecPur.Text)
                dg2.Item(3, pi_rowIdx).Value = Trim(lblUOMSpecPur.Text)
                dg2.Item(4, pi_rowIdx).Value = Format(CDbl(txtQtySpecPur.Text), "#,##0")
                ' Price, like quantity, is stored as whole-number text, e.g. 2500.4 becomes
                ' "2,500".
                dg2.Item(5, pi_rowIdx).Value = Format(CDbl(txtPriceSpecPur.Text), "#,##0")

                txtItemIDSpecPur.Text = ""
                txtItemNameSpecPur.Text = ""
                lblUOMSpecPur.Text = ""
                txtQtySpecPur.Text = Format(0, "#,##0")
                txtPriceSpecPur.Text = Format(0, "#,##0")
            Else
                Dim ls_Msg As String = "Item Special Price : " & Trim(txtItemIDSpecPur.Text) & " - " & Trim(txtItemNameSpecPur.Text) & " duplicate input"
                MsgBox(ls_Msg, MsgBoxStyle.Information, "Duplicate Inputed")
                txtItemIDSpecPur.Focus()
                Exit Sub
            End If
            txtItemIDSpecPur.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of btn_DelItemPur_Click, working on dg2 and the special-price ID box.
    ''' </summary>
    Private Sub btn_DelItemSpecPur_Click(sender As Object, e As EventArgs) Handles btn_DelItemSpecPur.Click
        Dim ls_Msg As String
        Dim ls_idItem As String
        Dim ls_NameItem As String
        Try
            If dg2.RowCount <= 0 Then Exit Sub
            ls_idItem = Trim(dg2.Item(1, dg2.CurrentRow.Index).Value)
            ls_NameItem = Trim(dg2.Item(2, dg2.CurrentRow.Index).Value)

            ls_Msg = "Are You Sure To Item Special Price : " & ls_idItem & " - " & ls_NameItem
            If MsgBox(ls_Msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Special Price Item With Purchase") = MsgBoxResult.Yes Then
                dg2.Rows.RemoveAt(dg2.CurrentRow.Index)
                txtItemIDSpecPur.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Requires at least one row in each grid before saving, and focuses the ID box of the first
    ''' empty grid. If an exception is thrown, its message is shown and execution falls through to
    ''' return True.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim ls_MsgBoxCpt As String = "Input Special Price Item With Purchase"
        Try
            If dg1.Rows.Count <= 0 Then
                MsgBox("Data item purchase in grid not found", MsgBoxStyle.Information, ls_MsgBoxCpt)
                txtItemIDPur.Focus()
                Return False
            End If
            If dg2.Rows.Count <= 0 Then
                MsgBox("Data item special price in grid not found", MsgBoxStyle.Information, ls_MsgBoxCpt)
                txtItemIDSpecPur.Focus()
                Return False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Copies both grids into new single-table data sets whose column names match those
    ''' SetFormPurchase reads. Column 0, the row number, is not copied. Formatted quantity and price
    ''' text is converted back to Double, e.g. "1,500" becomes 1500 under a culture that uses the
    ''' comma as group separator.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim lo_dsDataPur As New DataSet
        Dim lo_dsDataSpecPur As New DataSet

        Try
            ' DATA PURCHASE
            lo_dsDataPur.Tables.Add(0)
            With lo_dsDataPur.Tables(0)
                .Columns.Add("ItemIDPur", GetType(String))
                .Columns.Add("ItemNamePur", GetType(String))
                .Columns.Add("UOMPur", GetType(String))
                .Columns.Add("QtyPur", GetType(Double))
                For i = 0 To dg1.RowCount - 1
                    .Rows.Add()
                    .Rows(i)("ItemIDPur") = Trim(dg1.Item(1, i).Value)
                    .Rows(i)("ItemNamePur") = Trim(dg1.Item(2, i).Value)
                    .Rows(i)("UOMPur") = Trim(dg1.Item(3, i).Value)
                    .Rows(i)("QtyPur") = CDbl(dg1.Item(4, i).Value)
                Next
            End With

            ' DATA SPECIAL PRICE
            lo_dsDataSpecPur.Tables.Add(0)
            With lo_dsDataSpecPur.Tables(0)
                .Columns.Add("ItemIDSpecPur", GetType(String))
                .Columns.Add("ItemNameSpecPur", GetType(String))
                .Columns.Add("UOMSpecPur", GetType(String))
                .Columns.Add("QtySpecPur", GetType(Double))
                .Columns.Add("PriceSpecPur", GetType(Double))
                For i = 0 To dg2.RowCount - 1
                    .Rows.Add()
                    .Rows(i)("ItemIDSpecPur") = Trim(dg2.Item(1, i).Value)
                    .Rows(i)("ItemNameSpecPur") = Trim(dg2.Item(2, i).Value)
                    .Rows(i)("UOMSpecPur") = Trim(dg2.Item(3, i).Value)
                    .Rows(i)("QtySpecPur") = CDbl(dg2.Item(4, i).Value)
                    .Rows(i)("PriceSpecPur") = CDbl(dg2.Item(5, i).Value)
                Next
            End With

            ' Starts as True, so a mode other than add or edit reports success without calling
            ' frmMas_Promo. Otherwise the result comes from GridPurchase_Add or GridPurchase_Edit,
            ' and a False result there keeps this form open in btnOK_Click.
            SaveData = True
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    SaveData = frmMas_Promo.GridPurchase_Add(lo_dsDataPur, lo_dsDataSpecPur)
                Case FormModeEnum.Enum_Edit
                    SaveData = frmMas_Promo.GridPurchase_Edit(lo_dsDataPur, lo_dsDataSpecPur)
            End Select

            lo_dsDataPur = Nothing
            lo_dsDataSpecPur = Nothing

            Return SaveData
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            lo_dsDataPur = Nothing
            lo_dsDataSpecPur = Nothing
            Return False
        End Try
    End Function

#End Region

#Region "FORM EVENT"
    ''' <summary>
    ''' Validates, saves, and closes only when both succeed. Closing reuses btnCancel_Click, which
    ''' also disposes the form. When SaveData returns False the form stays open with its grids
    ''' intact.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Try
            If IsValid() Then ' di adjusment data item purchase & special price
                If SaveData() Then
                    Call btnCancel_Click(btnCancel, Nothing)
                Else
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' F1 opens the item search. Focus moves to the quantity box only if the pick resolved to a
    ''' name.
    ''' </summary>
    Private Sub txtItemIDPur_KeyDown(sender As Object, e As KeyEventArgs) Handles txtItemIDPur.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                Call BrowseItem(txtItemIDPur, txtItemNamePur, lblUOMPur)
                If Trim(txtItemNamePur.Text) <> "" Then txtQtyPur.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Enter (character code 13) on a filled ID resolves it directly; on an empty ID it opens the
    ''' search instead. After a direct lookup, focus moves to quantity whenever GetItemInfo returns
    ''' True, which includes an ID with no match.
    ''' </summary>
    Private Sub txtItemIDPur_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtItemIDPur.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                If Trim(txtItemIDPur.Text) <> "" Then
                    If GetItemInfo(txtItemIDPur, txtItemNamePur, lblUOMPur) Then txtQtyPur.Focus()
                Else
                    Call BrowseItem(txtItemIDPur, txtItemNamePur, lblUOMPur)
                    If Trim(txtItemNamePur.Text) <> "" Then txtQtyPur.Focus()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Resolves the ID each time focus leaves the box, so the name and UOM follow the typed text
    ''' before an add. Leaving with an unknown or blank ID clears them.
    ''' </summary>
    Private Sub txtItemIDPur_LostFocus(sender As Object, e As EventArgs) Handles txtItemIDPur.LostFocus
        Try
            Call GetItemInfo(txtItemIDPur, txtItemNamePur, lblUOMPur)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Enter moves focus to the add button. Any other key goes to pc_InputNumeric, and a True
    ''' result marks the key handled so it is not typed into the box.
    ''' </summary>
    Private Sub txtQtyPur_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtQtyPur.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                btn_AddItemPur.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Reformats the quantity on leaving the box. Non-numeric text leaves dbl at its default 0, so
    ''' "abc" becomes "0" and "1500" becomes "1,500".
    ''' </summary>
    Private Sub txtQtyPur_LostFocus(sender As Object, e As EventArgs) Handles txtQtyPur.LostFocus
        Dim dbl As Double
        Try
            If IsNumeric(txtQtyPur.Text) Then dbl = txtQtyPur.Text
            txtQtyPur.Text = Format(dbl, "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Same as txtItemIDPur_KeyDown, using the special-price boxes.
    ''' </summary>
    Private Sub txtItemIDSpecPur_KeyDown(sender As Object, e As KeyEventArgs) Handles txtItemIDSpecPur.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                Call BrowseItem(txtItemIDSpecPur, txtItemNameSpecPur, lblUOMSpecPur)
                If Trim(txtItemNameSpecPur.Text) <> "" Then txtQtySpecPur.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Same Enter handling as txtItemIDPur_KeyPress, using the special-price boxes.
    ''' </summary>
    Private Sub txtItemIDSpecPur_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtItemIDSpecPur.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                If Trim(txtItemIDSpecPur.Text) <> "" Then
                    If GetItemInfo(txtItemIDSpecPur, txtItemNameSpecPur, lblUOMSpecPur) Then txtQtySpecPur.Focus()
                Else
                    Call BrowseItem(txtItemIDSpecPur, txtItemNameSpecPur, lblUOMSpecPur)
                    If Trim(txtItemNameSpecPur.Text) <> "" Then txtQtySpecPur.Focus()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Same as txtItemIDPur_LostFocus, for the special-price ID.
    ''' </summary>
    Private Sub txtItemIDSpecPur_LostFocus(sender As Object, e As EventArgs) Handles txtItemIDSpecPur.LostFocus
        Try
            Call GetItemInfo(txtItemIDSpecPur, txtItemNameSpecPur, lblUOMSpecPur)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Enter moves on to the price box rather than the add button, so special-price entry runs ID,
    ''' quantity, price, then add.
    ''' </summary>
    Private Sub txtQtySpecPur_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtQtySpecPur.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                txtPriceSpecPur.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Same reformatting as txtQtyPur_LostFocus, for the special-price quantity.
    ''' </summary>
    Private Sub txtQtySpecPur_LostFocus(sender As Object, e As EventArgs) Handles txtQtySpecPur.LostFocus
        Dim dbl As Double
        Try
            If IsNumeric(txtQtySpecPur.Text) Then dbl = txtQtySpecPur.Text
            txtQtySpecPur.Text = Format(dbl, "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Enter moves focus to the special-price add button. Other keys are filtered through
    ''' pc_InputNumeric as for the quantity boxes.
    ''' </summary>
    Private Sub txtPriceSpecPur_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPriceSpecPur.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                btn_AddItemSpecPur.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Same reformatting as txtQtyPur_LostFocus, for the price, e.g. "2500" becomes "2,500".
    ''' </summary>
    Private Sub txtPriceSpecPur_LostFocus(sender As Object, e As EventArgs) Handles txtPriceSpecPur.LostFocus
        Dim dbl As Double
        Try
            If IsNumeric(txtPriceSpecPur.Text) Then dbl = txtPriceSpecPur.Text
            txtPriceSpecPur.Text = Format(dbl, "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Keeps column 0 showing the 1-based row position, e.g. row index 2 shows 3. The value is
    ''' compared as text and written only when it differs, so after a delete the remaining rows
    ''' renumber as they repaint. A RowIndex below 0 is skipped.
    ''' </summary>
    Private Sub dg1_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Same numbering as dg1_RowPrePaint, applied to dg2.
    ''' </summary>
    Private Sub dg2_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        Try
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg2.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Each time the form is activated, focus goes to the purchase ID box, or to its quantity box
    ''' when the ID box is disabled.
    ''' </summary>
    Private Sub frmMas_PromoDetPurchase_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        Try
            If txtItemIDPur.Enabled Then
                txtItemIDPur.Focus()
            Else
                txtQtyPur.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Closes and then disposes the form. btnOK_Click also calls this after a successful save.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Close()
        Dispose()
    End Sub
#End Region

End Class

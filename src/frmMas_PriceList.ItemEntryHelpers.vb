Partial Public Class frmMas_PriceList
    ' The helpers the other frmMas_PriceList parts call (combos, mode, blank entry row, check,
    ' supplier lookup, search), the item entry of the price-list grid, and the joining of the
    ' designer's buttons to their handlers (the handlers in the other parts carry no Handles).

    Private Sub frmMas_PriceList_JoinEvents(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Each designer button and event is joined to its handler here at Load. A second
        ' AddHandler for the same pair would make that handler run twice per event, so each join
        ' appears exactly once.
        AddHandler btnAdd.Click, AddressOf btnAdd_Click
        AddHandler btnEdit.Click, AddressOf btnEdit_Click
        AddHandler btnDelete.Click, AddressOf btnDelete_Click
        AddHandler btnExit.Click, AddressOf btnExit_Click
        AddHandler btnSave.Click, AddressOf btnSave_Click
        AddHandler btnCancel.Click, AddressOf btnCancel_Click
        AddHandler btnSearch.Click, AddressOf btnSearch_Click
        AddHandler txtSearch.KeyPress, AddressOf txtSearch_KeyPress
        AddHandler dg1.CurrentCellChanged, AddressOf dg1_CurrentCellChanged
        AddHandler txtSupplierID.LostFocus, AddressOf txtSupplierID_LostFocus
        AddHandler btnPLOkEdit.Click, AddressOf btnPLOkEdit_Click
        AddHandler btnPLCancelEdit.Click, AddressOf btnPLCancelEdit_Click
        AddHandler btnPrint.Click, AddressOf btnPrint_Click
        AddHandler btnPrint2.Click, AddressOf btnPrint2_Click
        AddHandler btnActive.Click, AddressOf btnActive_Click
        AddHandler btnSearch2.Click, AddressOf btnSearch2_Click
        AddHandler btnImport.Click, AddressOf btnImport_Click
        AddHandler btnBrowseImp.Click, AddressOf btnBrowseImp_Click
        AddHandler btnOKImp.Click, AddressOf btnOKImp_Click
        AddHandler btnCancelImp.Click, AddressOf btnCancelImp_Click
        ' The list is filled only after every handler is in place, so any events raised while it
        ' fills already reach their handlers.
        InsertGrid()
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs)
        Try
            ' Search only reloads the list through InsertGrid, the same call that Load and a
            ' successful activation make.
            InsertGrid()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub InsertCbo()
        Dim clsM As New clsMaster
        Try
            ' DisplayMember and ValueMember are both the UOM column, so SelectedValue takes a
            ' plain unit name. GetItemInfo and dg2_CellDoubleClick set units that way.
            cboPLUOM.DataSource = clsM.GET_UOM("", "").Tables(0)
            cboPLUOM.DisplayMember = "UOM"
            cboPLUOM.ValueMember = "UOM"
            ' Only the add combo is cleared to no selection. The edit combo keeps its binding's
            ' default position, which dg2_CellDoubleClick replaces before the edit panel is shown.
            cboPLUOM.SelectedIndex = -1
            cboPLUOMEdit.DataSource = clsM.GET_UOM("", "").Tables(0)
            cboPLUOMEdit.DisplayMember = "UOM"
            cboPLUOMEdit.ValueMember = "UOM"
            clsM = Nothing
        Catch ex As Exception
            clsM = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub InsertBlankTabPL()
        Try
            txtPLIDItem.Text = ""
            txtPLNameItem.Text = ""
            ' Twice: from a row after the first, the bound box lands on row 0 before it takes -1.
            cboPLUOM.SelectedIndex = -1 : cboPLUOM.SelectedIndex = -1
            ' Both dates start at the server's date and time, so a new row defaults to equal start
            ' and end, which the add check accepts.
            dtpPLStartDate.Value = pc_GetServerDateTime()
            dtpPLEndDate.Value = pc_GetServerDateTime()
            ' The numbers become the text "0", "0" and "1". Discount and multiple pass the add
            ' checks as they are, but price must be typed above 0.
            txtPLDisc.Text = 0
            txtPLPrice.Text = 0
            txtPLQtyMultiplyOrder.Text = 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' True is browse mode (list and search usable, entry locked); False is add/edit mode.
    ''' </summary>
    Private Sub SetObjectMode(ByVal pi_blnActive As Boolean)
        Try
            dg1.Enabled = pi_blnActive
            pnlBtn.Visible = pi_blnActive
            txtSearch.Enabled = pi_blnActive
            btnSearch.Enabled = pi_blnActive
            pnlSave.Visible = Not pi_blnActive
            ' Esc maps to Exit while browsing and to Cancel while entering. The edit panel later
            ' swaps it to btnPLCancelEdit and back.
            CancelButton = IIf(pi_blnActive, btnExit, btnCancel)
            ' ReadOnly and Enabled flip together, so the supplier ID can be typed only in add or
            ' edit mode.
            txtSupplierID.ReadOnly = pi_blnActive
            txtSupplierID.Enabled = Not pi_blnActive
            pnlPL.Enabled = Not pi_blnActive
            ' The item panel is always shown and the edit, copy and import panels are always
            ' hidden, so switching mode closes any open sub-panel without running its cancel
            ' handler.
            pnlPL.Visible = True
            pnlPLEdit.Visible = False
            pnlCopy.Visible = False
            pnlImport.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Function IsValid() As Boolean
        Dim clsM As New clsMaster
        Dim strCaption As String = "Save Price List"
        Try
            ' Or evaluates both sides. A blank name, which GetSupplierInfo leaves for an unknown
            ' ID, fails this check even when an ID is typed.
            If Trim(txtSupplierID.Text) = "" Or Trim(txtSupplierItemName.Text) = "" Then
                MsgBox("Supplier must be filled", MsgBoxStyle.Information, strCaption)
                txtSupplierID.Focus()
                Return False
            End If
            ' Only a new price list is checked against existing ones for the supplier. In edit
            ' mode the supplier's own list is expected to exist.
            If m_FormMode = FormModeEnum.Enum_Add Then
                If clsM.GET_SUPPLIER_PRICELIST(Trim(txtSupplierID.Text), "", "", "", "", "").Tables(0).Rows.Count > 0 Then
                    MsgBox("Price list of this supplier already exists, use Edit", MsgBoxStyle.Information, strCaption)
                    txtSupplierID.Focus()
                    Return False
                End If
            End If
            If dg2.RowCount = 0 Then
                MsgBox("Minimal 1 item must be filled", MsgBoxStyle.Information, strCaption)
                txtPLIDItem.Focus()
                Return False
            End If
            Return True
        Catch ex As Exception
            ' Returning False from the Catch means a failed lookup blocks the save as well.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills the supplier name for the typed supplier ID (empty when unknown).
    ''' </summary>
    Private Sub GetSupplierInfo()
        Dim clsM As New clsMaster
        Dim ds As DataSet
        Try
            ' The name is cleared first, so a blank or unknown ID leaves it empty and IsValid then
            ' rejects the supplier.
            txtSupplierItemName.Text = ""
            If Trim(txtSupplierID.Text) = "" Then Exit Sub
            ds = clsM.GET_SUPPLIER(Trim(txtSupplierID.Text), "", "", "", "", "", False)
            If ds.Tables(0).Rows.Count > 0 Then
                ' Appending "" turns a database null into an empty string before Trim. The ID box
                ' is rewritten with the stored ID.
                txtSupplierID.Text = Trim(ds.Tables(0).Rows(0).Item("SupplierId") & "")
                txtSupplierItemName.Text = Trim(ds.Tables(0).Rows(0).Item("SupplierName") & "")
                ' In add mode the new price list takes the supplier's ID as its own ID.
                If m_FormMode = FormModeEnum.Enum_Add Then txtID.Text = txtSupplierID.Text
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub BrowseItem()
        Try
            With frmSearch_Item
                ' The dialog opens only when SetFormSearchItem returns True. An empty p_strID
                ' after it closes leaves the typed ID untouched.
                If .SetFormSearchItem("", "", "", "", "", "", "1", "", "", False, "") Then
                    .ShowDialog()
                    If .p_strID <> "" Then
                        txtPLIDItem.Text = .p_strID
                        GetItemInfo()
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Function GetItemInfo() As Boolean
        Dim clsM As New clsMaster
        Dim ds As DataSet
        ' The name is cleared before anything else, so a blank or unknown ID leaves it empty.
        ' txtPLIDItem_KeyPress treats a non-empty name as a found item.
        txtPLNameItem.Text = ""
        If Trim(txtPLIDItem.Text) = "" Then Return False
        Try
            ' Only the first returned row is used. Its ID and name replace what was typed.
            ds = clsM.GET_ITEM(Trim(txtPLIDItem.Text), 1, "", "", "", "", "", "", "", "", "", "")
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    txtPLIDItem.Text = Trim(.Rows(0)("ItemId") & "")
                    txtPLNameItem.Text = Trim(.Rows(0)("ItemName") & "")
                    ' This overwrites whatever multiple was typed. The "#0" format rounds, so 2.6
                    ' shows as "3".
                    txtPLQtyMultiplyOrder.Text = Format(pc_FixNull(.Rows(0)("QtyMultiplyOrder"), 1), "#0")
                    ' The unit combo changes only when the item has an order unit. Otherwise the
                    ' previous selection stays, so a unit from an earlier item can carry over.
                    If Trim(pc_FixNull(.Rows(0)("UOMOrder"), "") & "") <> "" Then
                        cboPLUOM.SelectedValue = Trim(pc_FixNull(.Rows(0)("UOMOrder"), "") & "")
                    End If
                    Return True
                End If
            End With
            Return False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Private Sub txtPLIDItem_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPLIDItem.KeyDown
        If e.KeyCode = Keys.F1 Then BrowseItem()
    End Sub

    Private Sub txtPLIDItem_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPLIDItem.KeyPress
        ' The Enter character has code 13, the same value as Keys.Enter. A blank ID opens the
        ' browser, any other ID is looked up, and focus moves to the start date only when a name
        ' was found.
        If Asc(e.KeyChar) = Keys.Enter Then
            If Trim(txtPLIDItem.Text) = "" Then BrowseItem() Else GetItemInfo()
            If Trim(txtPLNameItem.Text) <> "" Then dtpPLStartDate.Focus()
        End If
    End Sub

    Private Sub txtPLIDItem_LostFocus(sender As Object, e As EventArgs) Handles txtPLIDItem.LostFocus
        ' Enter followed by the focus move runs GetItemInfo a second time from here.
        GetItemInfo()
    End Sub

    Private Sub btnPLAddItem_Click(sender As Object, e As EventArgs) Handles btnPLAddItem.Click
        Dim strCaption As String = "Add Item Price List"
        Dim intRow As Integer
        Try
            ' GetItemInfo re-reads the item so the row uses the stored ID and name. It also resets
            ' the multiple and possibly the unit, replacing anything typed there since the last
            ' lookup.
            If Not GetItemInfo() Then
                MsgBox("Item must be filled", MsgBoxStyle.Information, strCaption)
                txtPLIDItem.Focus()
                Exit Sub
            End If
            If dtpPLStartDate.Value > dtpPLEndDate.Value Then
                MsgBox("End date must be greater than start date", MsgBoxStyle.Information, strCaption)
                dtpPLStartDate.Focus()
                Exit Sub
            End If
            ' IsNumeric runs first and OrElse skips CDbl on non-numeric text, so bad input gets a
            ' message instead of an exception.
            If Not IsNumeric(txtPLPrice.Text) OrElse CDbl(txtPLPrice.Text) <= 0 Then
                MsgBox("Price must be higher than 0", MsgBoxStyle.Information, strCaption)
                txtPLPrice.Focus()
                Exit Sub
            End If
            If Not IsNumeric(txtPLDisc.Text) OrElse CDbl(txtPLDisc.Text) < 0 Then
                MsgBox("Disc rate must not be lower than 0", MsgBoxStyle.Information, strCaption)
                txtPLDisc.Focus()
                Exit Sub
            End If
            If Not IsNumeric(txtPLQtyMultiplyOrder.Text) OrElse CDbl(txtPLQtyMultiplyOrder.Text) <= 0 Then
                MsgBox("Multiply Order Qty must be higher than 0", MsgBoxStyle.Information, strCaption)
                txtPLQtyMultiplyOrder.Focus()
                Exit Sub
            End If
            If cboPLUOM.SelectedIndex < 0 Then
                MsgBox("UOM must be Choose", MsgBoxStyle.Information, strCaption)
                cboPLUOM.Focus()
                Exit Sub
            End If
            ' The duplicate check trims both sides but compares case-sensitively.
            For intRow = 0 To dg2.RowCount - 1
                If Trim(dg2.Item(1, intRow).Value) = Trim(txtPLIDItem.Text) Then
                    MsgBox("Item : " & Trim(txtPLIDItem.Text) & "-" & Trim(txtPLNameItem.Text) & " duplicate input", MsgBoxStyle.Information, "Duplicate Inputed")
                    Exit Sub
                End If
            Next
            ' RowCount read before Add is the new row's index. Column 0 gets its 1-based number,
            ' so with 3 rows the new row is index 3, numbered 4.
            intRow = dg2.RowCount
            dg2.Rows.Add()
            dg2.Item(0, intRow).Value = intRow + 1
            dg2.Item(1, intRow).Value = Trim(txtPLIDItem.Text)
            dg2.Item(2, intRow).Value = Trim(txtPLNameItem.Text)
            ' Dates are stored in the grid as text. dg2_CellDoubleClick parses them back with
            ' CDate.
            dg2.Item(3, intRow).Value = Format(dtpPLStartDate.Value, "dd-MMM-yyyy")
            dg2.Item(4, intRow).Value = Format(dtpPLEndDate.Value, "dd-MMM-yyyy")
            dg2.Item(5, intRow).Value = Format(CDbl(txtPLDisc.Text), "0.##")
            dg2.Item(6, intRow).Value = Format(CDbl(txtPLPrice.Text), "#,##0.00")
            dg2.Item(7, intRow).Value = Format(CDbl(txtPLQtyMultiplyOrder.Text), "#0")
            dg2.Item(8, intRow).Value = Trim(cboPLUOM.Text)
            ' The entry boxes are reset only after the row is in, ready for the next item.
            InsertBlankTabPL()
            txtPLIDItem.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnPLDelItem_Click(sender As Object, e As EventArgs) Handles btnPLDelItem.Click
        Try
            If dg2.RowCount <= 0 Then Exit Sub
            If MsgBox("Are You Sure To Delete Item : " & Trim(dg2.Item(1, dg2.CurrentRow.Index).Value) & " - " & Trim(dg2.Item(2, dg2.CurrentRow.Index).Value), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Item") = MsgBoxResult.Yes Then
                dg2.Rows.RemoveAt(dg2.CurrentRow.Index)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' In add/edit mode a double click opens the row in the edit panel (btnPLOkEdit writes it back).
    ''' </summary>
    Private Sub dg2_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg2.CellDoubleClick
        Try
            ' Or evaluates both sides. A visible pnlSave means add or edit mode, because
            ' SetObjectMode hides it while browsing.
            If dg2.RowCount <= 0 Or pnlSave.Visible = False Then Exit Sub
            Dim i As Integer = dg2.CurrentRow.Index
            pnlSave.Enabled = False
            pnlPL.Enabled = False
            pnlPL.Visible = False
            ' btnPLCancelEdit_Click sets this back to False.
            m_blnOnlySelectTabPL = True
            ' The edit panel takes the place of the item panel it hides.
            pnlPLEdit.Location = pnlPL.Location
            pnlPLEdit.Enabled = True
            pnlPLEdit.Visible = True
            txtPLSupIDEdit.Text = Trim(txtSupplierID.Text)
            txtPLSupNameEdit.Text = Trim(txtSupplierItemName.Text)
            txtPLItemIDEdit.Text = Trim(dg2.Item(1, i).Value)
            txtPLItemNameEdit.Text = Trim(dg2.Item(2, i).Value)
            ' Depending on how a row arrived, its dates are held as "dd-MMM yyyy", "dd-MMM-yyyy"
            ' or "yyyy-MM-dd" text, and CDate must read whichever form is there.
            dtpPLStartDateEdit.Value = CDate(dg2.Item(3, i).Value)
            dtpPLEndDateEdit.Value = CDate(dg2.Item(4, i).Value)
            txtPLDiscEdit.Text = Format(CDbl(dg2.Item(5, i).Value), "0.##")
            ' CDbl reads the grouped price text back, so "1,234.50" becomes 1234.5 before it is
            ' formatted again.
            txtPLPriceEdit.Text = Format(CDbl(dg2.Item(6, i).Value), "#,##0.00")
            txtPLQtyMulOrderEdit.Text = Format(CDbl(dg2.Item(7, i).Value), "#0")
            cboPLUOMEdit.SelectedValue = Trim(dg2.Item(8, i).Value)
            ' Esc now cancels the edit. btnPLCancelEdit_Click hands it back to btnCancel.
            CancelButton = btnPLCancelEdit
            dtpPLStartDateEdit.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class

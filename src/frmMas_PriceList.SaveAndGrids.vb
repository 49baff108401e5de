' Shows suppliers and their price lists on a form and saves a supplier's price list through
' clsMaster. InsertGrid fills the supplier grid dg1 from the search box. Its current row feeds
' dg1_CurrentCellChanged, which copies the supplier ID into txtID and calls InsertData to fill the
' price-list grids dg2 and dg3. m_FormMode, set by the Add, Edit and Cancel handlers, is shared
' state that decides whether btnActive may be enabled and whether SaveData inserts or updates.
' SaveData builds its rows from the text shown in dg2, so the display formats used when loading
' are also the formats it reads back.
Imports System.Math
Partial Public Class frmMas_PriceList
    Inherits System.Windows.Forms.Form

#Region "Method"

    'Update Klik dg1, dan datagrid Pricelist
    Private Sub dg1_CurrentCellChanged(sender As Object, e As System.EventArgs)
        ' If dg1 has no current row, reading CurrentRow fails and execution simply continues with
        ' the next statement, so InsertData still runs.
        On Error Resume Next
        ' txtID is cleared before the read, so a failed read leaves it empty rather than stale,
        ' and InsertData then only blanks the tabs.
        txtID.Text = "" : txtID.Text = Trim(dg1.Item(2, dg1.CurrentRow.Index).Value)
        txtSupplierID.Text = Trim(dg1.Item(2, dg1.CurrentRow.Index).Value)
        txtSupplierItemName.Text = Trim(dg1.Item(3, dg1.CurrentRow.Index).Value)
        InsertData()
    End Sub

    ' menampilkan data
    Private Sub InsertData()
        Dim ds, ds2 As DataSet : Dim dt, dt2 As DataTable : Dim X As Integer
        Dim clsMaster As New clsMaster
        Dim strId, strName As String
        Try
            strId = txtID.Text
            ' The tabs and combos are reset before the empty-ID check, so choosing no supplier
            ' still clears the form.
            InsertBlankTabPL()
            InsertCbo()
            If strId = "" Then Exit Sub
            strName = Trim(txtSearch.Text)

            'load data dg2 pricelist
            dg2.Rows.Clear()
            ' Only the supplier ID is passed as a filter; the other filter arguments are empty.
            ds = clsMaster.GET_SUPPLIER_PRICELIST(strId, "", "", "", "", "")
            dt = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                For X = 0 To dt.Rows.Count - 1
                    dg2.Rows.Add()
                    dg2.Item(0, X).Value = X + 1
                    dg2.Item(1, X).Value = Trim(dt.Rows(X).Item("ItemId"))
                    dg2.Item(2, X).Value = Trim(dt.Rows(X).Item("ItemName"))
                    dg2.Item(3, X).Value = Format(dt.Rows(X).Item("StartDate"), "dd-MMM-yyyy")
                    dg2.Item(4, X).Value = Format(dt.Rows(X).Item("EndDate"), "dd-MMM-yyyy")
                    ' Each value is shown as display text: a discount of 12.5 shows as "12.5", a
                    ' price of 1234.5 shows as "1,234.50", and a quantity of 2.6 shows as "3".
                    ' SaveData later parses this text back.
                    dg2.Item(5, X).Value = Format(dt.Rows(X).Item("DiscountRate"), "0.##")
                    dg2.Item(6, X).Value = Format(dt.Rows(X).Item("Price"), "#,##0.00")
                    dg2.Item(7, X).Value = Format(dt.Rows(X).Item("QtyMultiplyOrder"), "#0")
                    dg2.Item(8, X).Value = Trim(dt.Rows(X).Item("UOMOrder"))
                Next
            End If
            dt = Nothing

            'load data dg3 pricelistAuto
            dg3.Rows.Clear() : ds2 = clsMaster.GET_SUPPLIER_PRICELISTAUTO(strId, "", "", "", "", "") : dt2 = ds2.Tables(0)
            If dt2.Rows.Count > 0 Then
                For X = 0 To dt2.Rows.Count - 1
                    dg3.Rows.Add()
                    dg3.Item(0, X).Value = X + 1
                    dg3.Item(1, X).Value = Trim(dt2.Rows(X).Item("ItemId"))
                    dg3.Item(2, X).Value = Trim(dt2.Rows(X).Item("ItemName"))
                    dg3.Item(3, X).Value = Format(dt2.Rows(X).Item("StartDate"), "dd-MMM-yyyy")
                    dg3.Item(4, X).Value = Format(dt2.Rows(X).Item("EndDate"), "dd-MMM-yyyy")
                    dg3.Item(5, X).Value = Format(dt2.Rows(X).Item("DiscountRate"), "0.##")
                    dg3.Item(6, X).Value = Format(dt2.Rows(X).Item("Price"), "#,##0.00")
                    dg3.Item(7, X).Value = Format(dt2.Rows(X).Item("QtyMultiplyOrder"), "#0")
                    dg3.Item(8, X).Value = Trim(dt2.Rows(X).Item("UOMOrder"))
                Next

                'mengecek active diDg3
                If dt2.Rows(0).Item("Active") = 1 Then
                    lblMode2.Text = "Pricelist Activated"
                    ' btnActive is set here only in edit mode, and only when the list is not yet
                    ' active; other modes leave it unchanged.
                    If m_FormMode = FormModeEnum.Enum_Edit Then btnActive.Enabled = False
                Else
                    lblMode2.Text = "Pricelist Not Active"
                    If m_FormMode = FormModeEnum.Enum_Edit Then btnActive.Enabled = True
                End If

                'input label di dg2
                If Not Trim(pc_FixNull(dt2.Rows(0).Item("EntryUser"), "")) = "" Then lblEntry.Text = "Entry By: " & Trim(dt2.Rows(0).Item("EntryUser")) & ", " & dt2.Rows(0).Item("EntryDate")
                If Not Trim(pc_FixNull(dt2.Rows(0).Item("UpdateUser"), "")) = "" Then lblUpdate.Text = "Activated By: " & Trim(dt2.Rows(0).Item("UpdateUser")) & ", " & dt2.Rows(0).Item("UpdateDate")
            Else
                ' With no automatic rows, search and print on the second grid are disabled and all
                ' three status labels are cleared.
                btnSearch2.Enabled = False
                txtSearch2.Enabled = False
                btnPrint2.Enabled = False
                lblEntry.Text = "" : lblUpdate.Text = "" : lblMode2.Text = ""
            End If
            dt2 = Nothing

            clsMaster = Nothing : ds = Nothing
        Catch ex As Exception
            clsMaster = Nothing : ds = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region
#Region "Control"

    'klik add
    Private Sub btnAdd_Click(sender As Object, e As EventArgs)
        Try
            ' The permission check comes first, so a refused user leaves the mode and grids
            ' unchanged.
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) Then Exit Sub
            lblMode.Text = "FORM MODE ADD NEW DATA" : m_FormMode = FormModeEnum.Enum_Add
            InsertCbo()
            SetObjectMode(False)
            txtSupplierID.Focus()
            ' The grids are emptied so that a new supplier starts with no price rows.
            dg2.Rows.Clear() : dg3.Rows.Clear() : btnPrint2.Enabled = False
            btnSearch2.Enabled = False : txtSearch2.Enabled = False
            lblEntry.Text = "" : lblMode2.Text = "" : lblUpdate.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    'load form
    Private Sub frmMas_PriceList_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Centers the import panel. For example, a form 800 wide with a panel 300 wide gives a
            ' left edge of 250.
            pnlImport.Location = New System.Drawing.Point((Me.Width - pnlImport.Width) / (2), (Me.Height - pnlImport.Height) / (2))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
        Try
            ' pnlSave is placed at the same height as pnlBtn.
            pnlSave.Top = pnlBtn.Top
            lblMode.Text = "" : lblMode2.Text = "" : lblUpdate.Text = "" : lblEntry.Text = ""
            btnActive.Enabled = False
            If pnlPLEdit.Location = pnlPL.Location Then pnlPLEdit.Visible = False Else pnlPLEdit.Visible = False
            InsertBlankTabPL()
            InsertCbo()
            ' True is the browse state, the same one Cancel returns to; Add and Edit pass False.
            SetObjectMode(True)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    ' In browse mode an activation lists the suppliers again, so one added meanwhile shows.
    Private Sub frmMas_PriceList_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' A message box of this form closing activates it too: the supplier shown before stays the
        ' current one, and a box shown by this refresh does not start another one.
        Static blnBusy As Boolean
        If blnBusy Then Exit Sub
        Try
            blnBusy = True
            If m_FormMode = FormModeEnum.Enum_None Then
                ' The ID is saved first because InsertGrid ends by reloading from dg1's current
                ' row, which rewrites txtID.
                Dim strID As String = Trim(txtID.Text)
                InsertGrid()
                For i As Integer = 0 To dg1.RowCount - 1
                    If Trim(dg1.Item(2, i).Value) = strID Then dg1.CurrentCell = dg1.Item(2, i) : Exit For
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        Finally
            ' Resetting in Finally means that later activations refresh again, even after an
            ' error.
            blnBusy = False
        End Try
    End Sub

    'tidak dipakai
    Private Sub btnItem_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    'klik edit
    Private Sub btnEdit_Click(sender As Object, e As EventArgs)
        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) Then Exit Sub
            ' Editing needs a selected supplier.
            If Trim(txtID.Text) = "" Then Exit Sub
            lblMode.Text = "FORM MODE EDIT DATA"
            m_FormMode = FormModeEnum.Enum_Edit
            ' InsertData runs after the mode is set to edit, so its activation check can enable
            ' btnActive.
            InsertData()
            SetObjectMode(False)
            ' These run after SetObjectMode, so the key fields end up locked whatever that call
            ' set.
            txtID.Enabled = False : txtSupplierID.Enabled = False : txtSupplierItemName.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    'klik delete di dg1
    Private Sub btnDelete_Click(sender As Object, e As EventArgs)
        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub
            ' The supplier name in the prompt comes from column 3 of dg1's current row.
            If MsgBox("Are you sure to Delete This Supplier : " & Trim(txtID.Text) & " - " & Trim(dg1.Item(3, dg1.CurrentRow.Index).Value) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Supplier") = MsgBoxResult.No Then Exit Sub
            Dim clsMaster As New clsMaster
            ' The list is refreshed only when the delete succeeds; a False result is reported as
            ' the supplier being used elsewhere.
            If clsMaster.DELETE_PRICELIST(Trim(txtID.Text)) Then MsgBox("Delete Success", vbInformation) : InsertGrid() Else MsgBox("Supplier can not Delete" & Chr(13) & "Supplier had been used in other function", vbInformation)
            clsMaster = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    'klik exit
    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs)
        ' Disposing the form closes it.
        Dispose()
    End Sub

    'klik cancel
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs)
        Try
            lblMode.Text = ""
            txtID.Enabled = True
            ' Reloads the current dg1 row, so the fields and grids return to the stored data.
            dg1_CurrentCellChanged(dg1, Nothing)
            ' This comes after the reload because InsertData, still seeing edit mode, may have
            ' enabled btnActive.
            btnActive.Enabled = False
            m_FormMode = Nothing
            SetObjectMode(True)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    'klik save dan memanggil saveData()
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs)
        Try
            ' IsValid must pass before anything is written.
            If Not IsValid() Then Exit Sub
            If SaveData() Then
                MsgBox("Save Success", MsgBoxStyle.Information)
                ' This has to happen while m_FormMode is still add mode, because the Cancel call
                ' on the next line resets it.
                If m_FormMode = FormModeEnum.Enum_Add Then dg2.Rows.Clear()
                btnCancel_Click(btnCancel, Nothing)
                ' Refreshes the supplier list once the form is back in browse mode.
                InsertGrid()
            Else
                MsgBox("Save Fail", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ' menyimpan data
    Private Function SaveData() As Boolean
        Dim clsMaster As New clsMaster : Dim ds As DataSet
        Dim dt As DataTable : Dim X As Integer
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Rows are addressed by X, so this depends on the template's first table starting with
            ' no rows.
            ds = pc_GetDSTemplate("M_PriceList")
            ' If dg2 is empty, the template is still passed on, with no rows in it.
            If dg2.RowCount > 0 Then
                dt = ds.Tables(0)
                For X = 0 To dg2.RowCount - 1
                    dt.Rows.Add()
                    ' Every row takes the supplier from txtSupplierID, not from dg2.
                    dt.Rows(X).Item("SupplierID") = Trim(txtSupplierID.Text)
                    dt.Rows(X).Item("ItemId") = Trim(dg2.Item(1, X).Value)
                    ' CDate and CDbl parse the text that InsertData formatted, so the cells must
                    ' still hold values in a form these conversions accept.
                    dt.Rows(X).Item("StartDate") = CDate(dg2.Item(3, X).Value)
                    dt.Rows(X).Item("EndDate") = CDate(dg2.Item(4, X).Value)
                    dt.Rows(X).Item("DiscountRate") = CDbl(dg2.Item(5, X).Value)
                    dt.Rows(X).Item("Price") = CDbl(dg2.Item(6, X).Value)
                    dt.Rows(X).Item("QtyMultiplyOrder") = CDbl(dg2.Item(7, X).Value)
                    dt.Rows(X).Item("UOMOrder") = Trim(dg2.Item(8, X).Value)

                    dt.Rows(X).Item("UpdateUser") = G_strUserID
                    ' The server time is fetched once for each row.
                    dt.Rows(X).Item("UpdateDate") = pc_GetServerDateTime()
                Next
                dt = Nothing
            End If

            ' In any mode other than add or edit, neither call runs, and SaveData keeps its
            ' default value of False.
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add : SaveData = clsMaster.INSERT_PRICELIST(ds)
                Case FormModeEnum.Enum_Edit : SaveData = clsMaster.UPDATE_PRICELIST(ds)
            End Select

            clsMaster = Nothing : ds = Nothing
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            clsMaster = Nothing : ds = Nothing
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ' Any conversion or save error reports failure, so btnSave_Click shows "Save Fail"
            ' after the error box.
            SaveData = False
        End Try
    End Function

    'klik supplierID
    Private Sub txtSupplierID_LostFocus(sender As Object, e As System.EventArgs)
        Try
            ' Looks up the supplier whenever the ID box loses focus.
            GetSupplierInfo()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    'klik enter searchText di dg1
    Private Sub txtSearch_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        Try
            ' The Enter character has code 13, the same value as Keys.Enter, so pressing Enter
            ' runs the search as if the button had been clicked.
            If Asc(e.KeyChar) = Keys.Enter Then btnSearch_Click(btnSearch, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region
#Region "Grid"

    ' menampilkan search supplier dan pricelist di dg2
    Private Sub InsertGrid()
        Dim clsMaster As New clsMaster : Dim ds As DataSet : Dim dt As DataTable
        Dim strSupid, strSupName, strCity, strCountry, strSearch, strStfid, strStfname As String
        Dim X, Y As Integer
        strSupid = "" : strSupName = "" : strCity = "" : strCountry = "" : strSearch = "" : strStfid = "" : strStfname = ""
        Try
            Me.Cursor = Cursors.WaitCursor
            strSearch = Trim(txtSearch.Text)
            ' The search text goes in the fifth filter position, and the last argument is False.
            ds = clsMaster.GET_SUPPLIER("", "", "", "", strSearch, "", False)

            'menampilkan search supplier di Dg1
            dg1.Rows.Clear() : dt = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                For X = 0 To dt.Rows.Count - 1
                    dg1.Rows.Add()
                    dg1.Item(0, X).Value = X + 1
                    ' A null Active value counts as 0 and shows as unchecked.
                    dg1.Item(1, X).Value = IIf(pc_FixNull(dt.Rows(X).Item("Active"), 0) = 1, True, False)
                    dg1.Item(2, X).Value = Trim(pc_FixNull(dt.Rows(X).Item("SupplierId"), ""))
                    dg1.Item(3, X).Value = Trim(pc_FixNull(dt.Rows(X).Item("SupplierName"), ""))
                Next
            End If
            dt = Nothing

            'menampilkan Pricelist di Dg2
            dg2.Rows.Clear() : ds = clsMaster.GET_SUPPLIER_PRICELIST("", "", "", strSearch, "", "") : dt = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                For Y = 0 To dt.Rows.Count - 1
                    dg2.Rows.Add()
                    dg2.Item(0, Y).Value = Y + 1
                    dg2.Item(1, Y).Value = Trim(dt.Rows(Y).Item("ItemId"))
                    dg2.Item(2, Y).Value = Trim(dt.Rows(Y).Item("ItemName"))

                Next
            End If
            dt = Nothing
            ' When dg1 has a current row, InsertData clears dg2 and reloads it for that supplier.
            ' With no row, txtID ends up empty and InsertData returns before touching dg2.
            dg1_CurrentCellChanged(dg1, Nothing)
            clsMaster = Nothing : ds = Nothing
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsMaster = Nothing : ds = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ' menampilkan Search Supplier di dg1
    Private Sub InsertGridDg1()
        Dim ds As New DataSet : Dim clsMaster As New clsMaster : Dim X As Integer
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The search text is the only filter, given as the third argument.
            ds = clsMaster.GET_SUPPLIER_PRICELIST3("", "", Trim(txtSearch.Text))
            Dim dt As DataTable = ds.Tables(0)
            ' dg1 is cleared only when the query returns rows, so an empty result leaves the
            ' previous list in place.
            If dt.Rows.Count > 0 Then
                dg1.Rows.Clear()
                For X = 0 To dt.Rows.Count - 1
                    dg1.Rows.Add()
                    dg1.Item(0, X).Value = X + 1
                    dg1.Item(1, X).Value = IIf(pc_FixNull(dt.Rows(X).Item("Active"), 0) = 1, True, False)
                    dg1.Item(2, X).Value = Trim(pc_FixNull(dt.Rows(X).Item("SupplierId"), ""))
                    dg1.Item(3, X).Value = Trim(pc_FixNull(dt.Rows(X).Item("SupplierName"), ""))
                Next
            End If
            dt = Nothing
            dg1_CurrentCellChanged(dg1, Nothing)
            clsMaster = Nothing : ds = Nothing
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ds = Nothing : clsMaster = Nothing
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ' menampilkan Pricelist di dg2 setiap masuk ke modeEdit
    Private Sub InsertGridDg2()
        Dim ds As New DataSet : Dim clsMaster As New clsMaster : Dim X As Integer
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The tabs and combos are reset before loading, as InsertData does.
            InsertBlankTabPL()
            InsertCbo()
            ' Filters by txtSupplierID rather than txtID.
            ds = clsMaster.GET_SUPPLIER_PRICELIST(Trim(txtSupplierID.Text), "", "", "", "", "")
            Dim dt As DataTable = ds.Tables(0)
            ' As with dg1, dg2 is cleared only when rows come back, so an empty result leaves the
            ' existing rows.
            If dt.Rows.Count > 0 Then
                dg2.Rows.Clear()
                For X = 0 To dt.Rows.Count - 1
                    dg2.Rows.Add()
                    dg2.Item(0, X).Value = X + 1
                    dg2.Item(1, X).Value = Trim(dt.Rows(X).Item("ItemId"))
                    dg2.Item(2, X).Value = Trim(dt.Rows(X).Item("ItemName"))
                    dg2.Item(3, X).Value = Format(dt.Rows(X).Item("StartDate"), "dd-MMM-yyyy")
                    dg2.Item(4, X).Value = Format(dt.Rows(X).Item("EndDate"), "dd-MMM-yyyy")
                    dg2.Item(5, X).Value = Format(dt.Rows(X).Item("DiscountRate"), "0.##")
                    dg2.Item(6, X).Value = Format(dt.Rows(X).Item("Price"), "#,##0.00")
                    dg2.Item(7, X).Value = Format(dt.Rows(X).Item("QtyMultiplyOrder"), "#0")
                    dg2.Item(8, X).Value = Trim(dt.Rows(X).Item("UOMOrder"))
                Next
            End If
            dt = Nothing
            clsMaster = Nothing
            ds = Nothing

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            clsMaster = Nothing : ds = Nothing
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region
End Class

' Edits the buy and get item lists of a buy-X-get-Y promotion detail in two grids: dg1 for buy
' items and dg2 for get items. The owner first calls SetFormBuyGet to set the mode and, in edit
' mode, to preload both grids. The user then looks items up by ID (Enter, F1 or leaving the field)
' through GetItemInfo or the search form, enters a quantity and adds rows, and each grid refuses a
' repeated item ID. On OK, IsValid requires both grids to have rows, SaveData copies the grids
' into two DataSets and hands them to frmMas_Promo, and the form closes only when that hand-off
' succeeds. The buy and get sides use mirrored handlers that share only m_FormMode.
Imports System.Data
Imports System.Data.SqlClient
Imports QuadeTo.modPublic
Public Class frmMas_PromoDetBuyGet

    ''' <summary>
    ''' Mode stored by SetFormBuyGet; SaveData reads it to choose between the add and the edit
    ''' hand-off, and any other mode skips the hand-off.
    ''' </summary>
    Private m_FormMode As FormModeEnum
    ''' <summary>
    ''' Resets both entry panels to an empty ID, name and unit with quantity "0", and empties both
    ''' grids; SetFormBuyGet calls it before loading, so edit data never lands on top of earlier
    ''' rows.
    ''' </summary>
    Private Sub InsertBlank()
        Try
            txtItemIDBuy.Text = ""
            txtItemNameBuy.Text = ""
            txtQtyBuy.Text = Format(0, "#,##0")
            lblUOMBuy.Text = ""

            txtItemIDGet.Text = ""
            txtItemNameGet.Text = ""
            txtQtyGet.Text = Format(0, "#,##0")
            lblUOMGet.Text = ""

            dg1.Rows.Clear()
            dg2.Rows.Clear()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Opens the item search form as a modal dialog. When the user picks an item (p_strID not
    ''' empty), it writes the ID into the given box and fills the name and unit through GetItemInfo.
    ''' Taking the three controls as parameters lets the buy side and the get side share it. If
    ''' SetFormSearchItem returns False, the dialog is not shown.
    ''' </summary>
    Private Sub BrowseItem(ByVal po_txtId As TextBox, ByVal po_txtName As TextBox, ByVal po_lblUOM As Label)
        Dim lfrmSearch_Item As frmSearch_Item
        Try
            lfrmSearch_Item = frmSearch_Item
            If lfrmSearch_Item.SetFormSearchItem("", "", "", "", "", "", "1", "", "", False, "") Then
                lfrmSearch_Item.ShowDialog()
                If lfrmSearch_Item.p_strID <> "" Then
                    po_txtId.Text = lfrmSearch_Item.p_strID
                    GetItemInfo(po_txtId, po_txtName, po_lblUOM)
                End If
            End If
            ' This only clears the local reference; frmSearch_Item is the form's default instance
            ' and is not disposed here.
            lfrmSearch_Item = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Looks up the item whose ID is in po_txtId and writes its trimmed ItemName and BaseUOM into
    ''' the name box and unit label. Returns a Boolean held in Object: False for a blank ID or when
    ''' the query throws, and True whenever the query ran, even if no row matched. Callers therefore
    ''' check the name box, not the return value, to tell whether the item exists.
    ''' </summary>
    Private Function GetItemInfo(ByVal po_txtId As TextBox, ByVal po_txtName As TextBox, ByVal po_lblUOM As Label) As Object
        Dim lobj_clsMaster As New clsMaster
        Dim lds_Data As DataSet
        Dim ldt_Data As DataTable
        ' Cleared first so that a blank, unknown or failing ID leaves the name and unit empty; the
        ' add handlers treat an empty name as "item not found".
        po_txtName.Text = ""
        po_lblUOM.Text = ""
        If Trim(po_txtId.Text) = "" Then
            GetItemInfo = False
        Else
            Try
                lds_Data = lobj_clsMaster.GET_ITEM_SEARCH(Trim(po_txtId.Text), 1, "", "", "", "", "", "", "", "", "", "", "", False, "", "", False, "")
                ldt_Data = lds_Data.Tables(0)
                ' Only the first row is used if the search returns several.
                If ldt_Data.Rows.Count > 0 Then
                    po_txtName.Text = Trim(ldt_Data.Rows(0).Item("ItemName"))
                    po_lblUOM.Text = Trim(ldt_Data.Rows(0).Item("BaseUOM"))
                End If
                ldt_Data = Nothing

                GetItemInfo = True
            Catch ex As Exception
                GetItemInfo = False
            End Try
        End If
    End Function
    ''' <summary>
    ''' Validates the buy entry and appends it to dg1 as columns 1 to 4 (ID, name, unit, quantity);
    ''' column 0 is left for dg1_RowPrePaint to number. The quantity must be above 0 and the name
    ''' box must be filled, which shows that a lookup found the item.
    ''' </summary>
    Private Sub btn_AddItemBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_AddItemBuy.Click
        Dim li_Row As Integer
        Dim lb_dataSame As Boolean
        Dim lc_Title As String = "Add Buy Item"
        Try
            ' The text is compared with a number through late-bound conversion; "0" fails this
            ' check, and text that cannot be converted raises an error that the Catch reports.
            If txtQtyBuy.Text <= 0 Then
                MsgBox("Qty Buy must be higher than 0", MsgBoxStyle.Information, lc_Title)
                txtQtyBuy.Focus()
                Exit Sub
            End If
            If Trim(txtItemNameBuy.Text) = "" Then
                MsgBox("Item Buy not found", MsgBoxStyle.Information, lc_Title)
                txtItemIDBuy.Focus()
                Exit Sub
            End If
            If dg1.RowCount > 0 Then
                For li_Row = 0 To dg1.RowCount - 1
                    ' The duplicate test uses only the trimmed item ID, so the same item cannot
                    ' appear twice in dg1 even with a different quantity; the existing row is not
                    ' updated.
                    If Trim(dg1.Item(1, li_Row).Value) = Trim(txtItemIDBuy.Text) Then
                        lb_dataSame = True
                        Exit For
                    End If
                Next
            End If

            If lb_dataSame = False Then
                ' The new row's index is taken before Rows.Add, so with 3 rows the new row lands
                ' at index 3.
                li_Row = dg1.RowCount
                dg1.Rows.Add()
                dg1.Item(1, li_Row).Value = Trim(txtItemIDBuy.Text)
                dg1.Item(2, li_Row).Value = Trim(txtItemNameBuy.Text)
                dg1.Item(3, li_Row).Value = Trim(lblUOMBuy.Text)
                ' Stored as formatted text with grouping and no decimals, e.g. 1500.6 becomes
                ' "1,501"; SaveData turns this text back into a number with CDbl.
                dg1.Item(4, li_Row).Value = Format(CDbl(txtQtyBuy.Text), "#,##0")
                ' The entry fields are reset only after a successful add, so a refused duplicate
                ' keeps its input for correction.
                txtItemIDBuy.Text = ""
                txtItemNameBuy.Text = ""
                lblUOMBuy.Text = ""
                txtQtyBuy.Text = Format(0, "#,##0")
            Else
                MsgBox("Item Buy : " & Trim(txtItemIDBuy.Text) & " - " & Trim(txtItemNameBuy.Text) & " duplicate input", MsgBoxStyle.Information, "Duplicate Inputed")
                txtItemIDBuy.Focus()
                Exit Sub
            End If
            txtItemIDBuy.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Removes dg1's current row after a Yes answer, and returns at once when the grid is empty.
    ''' The row numbers in column 0 are rewritten on the next paint.
    ''' </summary>
    Private Sub btn_DelItemBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_DelItemBuy.Click
        Dim lc_ItemID As String
        Dim lc_ItemName As String
        Try
            If dg1.RowCount <= 0 Then Exit Sub
            lc_ItemID = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
            lc_ItemName = Trim(dg1.Item(2, dg1.CurrentRow.Index).Value)
            If MsgBox("Are You Sure To Item Buy : " & lc_ItemID & " - " & lc_ItemName, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Buy Item") = MsgBoxResult.Yes Then
                dg1.Rows.RemoveAt(dg1.CurrentRow.Index)
                txtItemIDBuy.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Get-side copy of btn_AddItemBuy_Click for dg2, with the same checks: quantity above 0, name
    ''' filled and no repeated item ID within dg2. An item can still appear in both dg1 and dg2,
    ''' because each grid is checked on its own.
    ''' </summary>
    Private Sub btn_AddItemGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_AddItemGet.Click
        Dim li_Row As Integer
        Dim lb_dataSame As Boolean
        Dim lc_Title As String = "Add Get Item"
        Try
            If txtQtyGet.Text <= 0 Then
                MsgBox("Qty Get must not be lower than 0", MsgBoxStyle.Information, lc_Title)
                txtQtyGet.Focus()
                Exit Sub
            End If
            If Trim(txtItemNameGet.Text) = "" Then
                MsgBox("Item Get not found", MsgBoxStyle.Information, lc_Title)
                txtItemIDGet.Focus()
                Exit Sub
            End If
            If dg2.RowCount > 0 Then
                For li_Row = 0 To dg2.RowCount - 1
                    If Trim(dg2.Item(1, li_Row).Value) = Trim(txtItemIDGet.Text) Then
                        lb_dataSame = True
                        Exit For
                    End If
                Next
            End If

            If lb_dataSame = False Then
                li_Row = dg2.RowCount
                dg2.Rows.Add()
                dg2.Item(1, li_Row).Value = Trim(txtItemIDGet.Text)
                dg2.Item(2, li_Row).Value = Trim(txtItemNameGet.Text)
                dg2.Item(3, li_Row).Value = Trim(lblUOMGet.Text)
                dg2.Item(4, li_Row).Value = Format(CDbl(txtQtyGet.Text), "#,##0")
                txtItemIDGet.Text = ""
                txtItemNameGet.Text = ""
                lblUOMGet.Text = ""
                txtQtyGet.Text = Format(0, "#,##0")
            Else
                MsgBox("Item Get : " & Trim(txtItemIDGet.Text) & " - " & Trim(txtItemNameGet.Text) & " duplicate input", MsgBoxStyle.Information, "Duplicate Inputed")
                txtItemIDGet.Focus()
                Exit Sub
            End If
            txtItemIDGet.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Get-side copy of btn_DelItemBuy_Click, acting on dg2.
    ''' </summary>
    Private Sub btn_DelItemGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_DelItemGet.Click
        Dim lc_ItemID As String
        Dim lc_ItemName As String
        Try
            If dg2.RowCount <= 0 Then Exit Sub
            lc_ItemID = Trim(dg2.Item(1, dg2.CurrentRow.Index).Value)
            lc_ItemName = Trim(dg2.Item(2, dg2.CurrentRow.Index).Value)
            If MsgBox("Are You Sure To Item Get : " & lc_ItemID & " - " & lc_ItemName, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Buy Item Get Item") = MsgBoxResult.Yes Then
                dg2.Rows.RemoveAt(dg2.CurrentRow.Index)
                txtItemIDGet.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Shows a message, moves focus and returns False when a grid has no rows. The buy grid is
    ''' checked first, so at most one message appears. Reaching the end returns True.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim lc_Title As String = "Input Buy Item Get Item"
        Try
            If dg1.Rows.Count <= 0 Then
                MsgBox("Data item buy in grid not found", MsgBoxStyle.Information, lc_Title)
                txtItemIDBuy.Focus()
                Exit Function
            End If
            If dg2.Rows.Count <= 0 Then
                MsgBox("Data item get in grid not found", MsgBoxStyle.Information, lc_Title)
                txtItemIDGet.Focus()
                Exit Function
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
        IsValid = True
    End Function
    ''' <summary>
    ''' Entry point that the owner calls before showing the form. Stores the mode and clears the
    ''' form. In edit mode it fills dg1 from the first table of pi_dsDataBuy (ItemIDBuy,
    ''' ItemNameBuy, UOMBuy, QtyBuy) and dg2 from the first table of pi_dsDataGet. Returns False
    ''' after showing the error if loading throws, for example when edit mode receives no DataSet or
    ''' a column is missing.
    ''' </summary>
    Public Function SetFormBuyGet(ByVal pi_FormMode As Integer, Optional ByVal pi_dsDataBuy As DataSet = Nothing, Optional ByVal pi_dsDataGet As DataSet = Nothing) As Boolean
        Dim lobj_clsMaster As New clsMaster
        Dim li_row As Integer
        Try
            m_FormMode = pi_FormMode
            Call InsertBlank()
            If m_FormMode = FormModeEnum.Enum_Edit Then
                With pi_dsDataBuy.Tables(0)
                    If .Rows.Count > 0 Then
                        For li_row = 0 To .Rows.Count - 1
                            dg1.Rows.Add()
                            dg1.Item(1, li_row).Value = Trim(.Rows(li_row).Item("ItemIDBuy"))
                            dg1.Item(2, li_row).Value = Trim(.Rows(li_row).Item("ItemNameBuy"))
                            dg1.Item(3, li_row).Value = Trim(.Rows(li_row).Item("UOMBuy"))
                            ' Loaded quantities get the same "#,##0" text as typed ones, so
                            ' SaveData handles loaded rows and added rows alike.
                            dg1.Item(4, li_row).Value = Format(.Rows(li_row).Item("QtyBuy"), "#,##0")
                        Next
                        ' The get table is read only inside the branch where the buy table has
                        ' rows, so an empty buy table also leaves dg2 empty.
                        With pi_dsDataGet.Tables(0)
                            If .Rows.Count > 0 Then
                                For li_row = 0 To .Rows.Count - 1
                                    dg2.Rows.Add()
                                    dg2.Item(1, li_row).Value = Trim(.Rows(li_row).Item("ItemIDGet"))
                                    dg2.Item(2, li_row).Value = Trim(.Rows(li_row).Item("ItemNameget"))
                                    dg2.Item(3, li_row).Value = Trim(.Rows(li_row).Item("UOMGet"))
                                    dg2.Item(4, li_row).Value = Format(.Rows(li_row).Item("QtyGet"), "#,##0")
                                Next
                            End If
                        End With
                    End If
                End With
            End If
            SetFormBuyGet = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            SetFormBuyGet = False
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds the grid contents as two DataSets whose first tables use the column names that
    ''' SetFormBuyGet reads, with quantities as Double. It passes them to frmMas_Promo's
    ''' GridBuyGet_Add or GridBuyGet_Edit according to the mode. The result is that method's return
    ''' value; it is True when the mode is neither, and False after an error message on any
    ''' exception.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim ldt_Buy As New DataSet
        Dim ldt_Get As New DataSet
        Dim ld_dtBuy As DataTable
        Dim ld_dtGet As DataTable
        Dim li_Row As Integer
        Try
            '----- Buat Type Field Table Buy
            ldt_Buy.Tables.Add(0)
            ' Index 0 is the table just added. Grid rows are copied in order, so row i of the
            ' table matches row i of dg1.
            With ldt_Buy.Tables(0)
                .Columns.Add("ItemIDBuy", GetType(String))
                .Columns.Add("ItemNameBuy", GetType(String))
                .Columns.Add("UOMBuy", GetType(String))
                .Columns.Add("QtyBuy", GetType(Double))

                For li_Row = 0 To dg1.RowCount - 1
                    .Rows.Add()
                    .Rows(li_Row).Item("ItemIDBuy") = Trim(dg1.Item(1, li_Row).Value)
                    .Rows(li_Row).Item("ItemNameBuy") = Trim(dg1.Item(2, li_Row).Value)
                    .Rows(li_Row).Item("UOMBuy") = Trim(dg1.Item(3, li_Row).Value)
                    ' CDbl parses the "#,##0" text back into a number, e.g. "1,501" gives 1501
                    ' under a culture that uses a comma for grouping.
                    .Rows(li_Row).Item("QtyBuy") = CDbl(dg1.Item(4, li_Row).Value)
                Next
            End With

            '----- Buat Type Field Table Get
            ldt_Get.Tables.Add(0)
            ' Same layout as the buy table, with Get in the column names, filled from dg2.
            With ldt_Get.Tables(0)
                .Columns.Add("ItemIDGet", GetType(String))
                .Columns.Add("ItemNameGet", GetType(String))
                .Columns.Add("UOMGet", GetType(String))
                .Columns.Add("QtyGet", GetType(Double))

                For li_Row = 0 To dg2.RowCount - 1
                    .Rows.Add()
                    .Rows(li_Row).Item("ItemIDGet") = Trim(dg2.Item(1, li_Row).Value)
                    .Rows(li_Row).Item("ItemNameGet") = Trim(dg2.Item(2, li_Row).Value)
                    .Rows(li_Row).Item("UOMGet") = Trim(dg2.Item(3, li_Row).Value)
                    .Rows(li_Row).Item("QtyGet") = CDbl(dg2.Item(4, li_Row).Value)
                Next
            End With

            SaveData = True
            Select Case m_FormMode
                Case modPublic.FormModeEnum.Enum_Add
                    ' frmMas_Promo here is the owner form's default instance. The data is handed
                    ' over in memory; this form itself writes nothing to the database.
                    SaveData = frmMas_Promo.GridBuyGet_Add(ldt_Buy, ldt_Get)
                Case modPublic.FormModeEnum.Enum_Edit
                    SaveData = frmMas_Promo.GridBuyGet_Edit(ldt_Buy, ldt_Get)
            End Select
            ldt_Buy = Nothing
            ldt_Get = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ldt_Buy = Nothing
            ldt_Get = Nothing
            SaveData = False
        End Try
    End Function
    ''' <summary>
    ''' Closes the form only when validation and the hand-off both succeed; otherwise the form stays
    ''' open with the grids unchanged.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            If Not IsValid() Then Exit Sub
            If SaveData() Then
                ' Reuses the Cancel handler so that closing and disposal happen in one place.
                btnCancel_Click(btnCancel, Nothing)
            Else
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' F1 opens the item search for the buy side. Focus moves on to the quantity only when a name
    ''' was filled in, meaning an item was chosen and found.
    ''' </summary>
    Private Sub txtItemIDBuy_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItemIDBuy.KeyDown
        Try
            If e.KeyCode = Windows.Forms.Keys.F1 Then
                BrowseItem(txtItemIDBuy, txtItemNameBuy, lblUOMBuy)
                If Trim(txtItemNameBuy.Text) <> "" Then
                    txtQtyBuy.Focus()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    ''' <summary>
    ''' Enter (character 13) looks up a typed ID, or opens the search when the box is blank. Focus
    ''' moves to the quantity whenever GetItemInfo returns True, which includes an ID with no
    ''' matching item.
    ''' </summary>
    Private Sub txtItemIDBuy_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtItemIDBuy.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                If Trim(txtItemIDBuy.Text) <> "" Then
                    If GetItemInfo(txtItemIDBuy, txtItemNameBuy, lblUOMBuy) Then
                        txtQtyBuy.Focus()
                    End If
                Else
                    BrowseItem(txtItemIDBuy, txtItemNameBuy, lblUOMBuy)
                    If Trim(txtItemNameBuy.Text) <> "" Then
                        txtQtyBuy.Focus()
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the name and unit each time the ID box loses focus, so an ID edited by hand cannot
    ''' keep the name of the previous item.
    ''' </summary>
    Private Sub txtItemIDBuy_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItemIDBuy.LostFocus
        Try
            Call GetItemInfo(txtItemIDBuy, txtItemNameBuy, lblUOMBuy)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Enter moves focus to the add button so that a second Enter adds the row. Other keys go
    ''' through pc_InputNumeric, whose result is assigned to Handled, so True drops the keystroke.
    ''' </summary>
    Private Sub txtQtyBuy_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQtyBuy.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                btn_AddItemBuy.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Normalises the quantity text: numeric input is reformatted, e.g. "1500" becomes "1,500", and
    ''' anything non-numeric or blank becomes "0", which the add check then refuses.
    ''' </summary>
    Private Sub txtQtyBuy_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQtyBuy.LostFocus
        Dim ldb_Qty As Double
        Try
            If IsNumeric(txtQtyBuy.Text) Then ldb_Qty = CDbl(txtQtyBuy.Text)
            txtQtyBuy.Text = Format(ldb_Qty, "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Get-side twin of txtItemIDBuy_KeyDown: F1 searches, and focus moves to the get quantity when
    ''' an item was found.
    ''' </summary>
    Private Sub txtItemIDGet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItemIDGet.KeyDown
        Try
            If e.KeyCode = Windows.Forms.Keys.F1 Then
                BrowseItem(txtItemIDGet, txtItemNameGet, lblUOMGet)
                If Trim(txtItemNameGet.Text) <> "" Then
                    txtQtyGet.Focus()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Get-side twin of txtItemIDBuy_KeyPress, with the same rule that True from GetItemInfo moves
    ''' focus even when no item matched.
    ''' </summary>
    Private Sub txtItemIDGet_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtItemIDGet.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                If Trim(txtItemIDGet.Text) <> "" Then
                    If GetItemInfo(txtItemIDGet, txtItemNameGet, lblUOMGet) Then
                        txtQtyGet.Focus()
                    End If
                Else
                    BrowseItem(txtItemIDGet, txtItemNameGet, lblUOMGet)
                    If Trim(txtItemNameGet.Text) <> "" Then
                        txtQtyGet.Focus()
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the get name and unit in step with the get ID whenever the box loses focus.
    ''' </summary>
    Private Sub txtItemIDGet_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItemIDGet.LostFocus
        Try
            Call GetItemInfo(txtItemIDGet, txtItemNameGet, lblUOMGet)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Enter jumps to the get add button; other keys are filtered by pc_InputNumeric as on the buy
    ''' side.
    ''' </summary>
    Private Sub txtQtyGet_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQtyGet.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                btn_AddItemGet.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Same normalisation as the buy quantity; non-numeric text becomes "0".
    ''' </summary>
    Private Sub txtQtyGet_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQtyGet.LostFocus
        Dim ldb_Qty As Double
        Try
            If IsNumeric(txtQtyGet.Text) Then ldb_Qty = CDbl(txtQtyGet.Text)
            txtQtyGet.Text = Format(ldb_Qty, "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Keeps column 0 showing the row's 1-based position. The cell is written only when the shown
    ''' value differs, not on every paint. After row 2 of 3 is deleted, the old third row paints at
    ''' index 1 and is relabelled 2.
    ''' </summary>
    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Same row numbering for dg2.
    ''' </summary>
    Private Sub dg2_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                If Convert.ToString(dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg2.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' On each activation, focus goes to the buy ID box, or to the buy quantity when the ID box is
    ''' disabled.
    ''' </summary>
    Private Sub frmMas_PromoDetBuyGet_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            If txtItemIDBuy.Enabled Then
                txtItemIDBuy.Focus()
            Else
                txtQtyBuy.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    Private Sub txtQtyBuy_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQtyBuy.TextChanged

    End Sub

    ''' <summary>
    ''' Close followed by Dispose releases the form and its controls, so this instance cannot be
    ''' shown again afterwards.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            Me.Close()
            Me.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
End Class

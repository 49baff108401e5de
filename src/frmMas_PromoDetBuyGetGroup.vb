''' <summary>
''' A dialog that builds two lists of item groups, a "buy" list in dg1 and a "get" list in dg2,
''' where each row holds a group ID, name, unit of measure and a whole-number quantity. The caller
''' must first call SetFormBuyGetGroup, which stores the mode in m_FormMode, clears the inputs and,
''' in edit mode, preloads both grids from DataSets. The user looks up a group by typing its ID or
''' pressing F1 to browse. GetItemGroupInfo fills the name and unit, and the add buttons check the
''' entry and append it to the matching grid. On OK, both grids must be non-empty; SaveData then
''' packs each grid into a DataSet and passes both to frmMas_Promo's add or edit method according to
''' m_FormMode, and the dialog closes.
''' </summary>
Public Class frmMas_PromoDetBuyGetGroup

    ''' <summary>
    ''' Set once by SetFormBuyGetGroup and read by SaveData to choose between the add and edit
    ''' handlers on frmMas_Promo, so the setup call must come before OK is pressed.
    ''' </summary>
    Private m_FormMode As FormModeEnum


    ''' <summary>
    ''' Returns False only when an exception is caught and shown. In edit mode both DataSets must be
    ''' supplied, because their first tables are read directly.
    ''' </summary>
    Public Function SetFormBuyGetGroup(ByVal pi_FormMode As Integer, _
                                       Optional pi_dsDataBuy As DataSet = Nothing, _
                                       Optional pi_dsDataGet As DataSet = Nothing) As Boolean
        Dim lo_Master As New clsMaster
        Dim i As Integer

        Try

            ' The Integer argument is stored in the enum field by implicit conversion, so callers
            ' pass a FormModeEnum value.
            m_FormMode = pi_FormMode

            'Insert Blank
            Call InsertBlank()

            'Editing
            If m_FormMode = FormModeEnum.Enum_Edit Then

                'INput Grid Buy
                With pi_dsDataBuy.Tables(0)
                    If .Rows.Count > 0 Then
                        ' The grid was just cleared, so each new row lands at index i and the loop
                        ' counter can address its cells. Column 0 is left for the row number
                        ' painted by dg1_RowPrePaint.
                        For i = 0 To .Rows.Count - 1
                            dg1.Rows.Add()
                            dg1.Item(1, i).Value = Trim(.Rows(i).Item("ItemGroupIDBuy"))
                            dg1.Item(2, i).Value = Trim(.Rows(i).Item("ItemGroupNameBuy"))
                            dg1.Item(3, i).Value = Trim(.Rows(i).Item("UOMBuy"))
                            ' Quantities are shown as grouped whole numbers; for example, 1500
                            ' becomes "1,500". SaveData parses this text back with CDbl.
                            dg1.Item(4, i).Value = Format(.Rows(i).Item("QtyBuy"), "#,##0")
                        Next


                        'INput Grid Get
                        With pi_dsDataGet.Tables(0)
                            If .Rows.Count > 0 Then
                                For i = 0 To .Rows.Count - 1
                                    dg2.Rows.Add()
                                    dg2.Item(1, i).Value = Trim(.Rows(i).Item("ItemGroupIDGet"))
                                    dg2.Item(2, i).Value = Trim(.Rows(i).Item("ItemGroupNameget"))
                                    dg2.Item(3, i).Value = Trim(.Rows(i).Item("UOMGet"))
                                    dg2.Item(4, i).Value = Format(.Rows(i).Item("QtyGet"), "#,##0")
                                Next
                            End If
                        End With
                    End If
                End With
            End If


            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Resets both entry panels to blank, sets each quantity box to "0" and empties both grids.
    ''' </summary>
    Private Sub InsertBlank()
        Try
            txtItemGroupIDBuy.Text = ""
            txtItemGroupNameBuy.Text = ""
            txtQtyBuy.Text = Format(0, "#,##0")
            lblUOMBuy.Text = ""
            txtItemGroupIDGet.Text = ""
            txtItemGroupNameGet.Text = ""
            txtQtyGet.Text = Format(0, "#,##0")
            lblUOMGet.Text = ""

            'CLEAR GRID
            dg1.Rows.Clear()
            dg2.Rows.Clear()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    ''' <summary>
    ''' Shows the item group search dialog through the project's default instance of
    ''' frmSearch_ItemGroup. The dialog is opened only if its setup call returns True, and a
    ''' non-blank p_strID is then copied into the ID box and resolved to a name and unit.
    ''' </summary>
    Private Sub BrowseItemGroup(ByVal po_txtId As TextBox, ByVal po_txtName As TextBox, ByVal po_lblUOM As Label)
        Dim lo_Browse As frmSearch_ItemGroup
        Try


            lo_Browse = frmSearch_ItemGroup

            If lo_Browse.SetFormSearchItemGroup() = True Then
                lo_Browse.ShowDialog()

                If lo_Browse.p_strID <> "" Then
                    po_txtId.Text = lo_Browse.p_strID
                    Call GetItemGroupInfo(po_txtId, po_txtName, po_lblUOM)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Always clears the name and unit first. It returns False for a blank ID or a caught error,
    ''' and True once the lookup has run, even if no row came back. A True result therefore does not
    ''' prove the group exists; a blank name box is what marks an unknown ID.
    ''' </summary>
    Private Function GetItemGroupInfo(ByVal po_txtId As TextBox, ByVal po_txtName As TextBox, ByVal po_lblUOM As Label)
        Dim lo_Master As New clsMaster
        Dim lo_ds As DataSet
        Dim lo_dt As DataTable

        po_txtName.Text = ""
        po_lblUOM.Text = ""

        If Trim(po_txtId.Text) = "" Then
            Return False
        End If

        Try

            ' Only the ID is used as a filter; the other three arguments are passed as empty
            ' strings. Only the first returned row is used.
            lo_ds = lo_Master.GET_ITEMGROUP(Trim(po_txtId.Text), "", "", "")

            lo_dt = lo_ds.Tables(0)
            If lo_dt.Rows.Count > 0 Then
                po_txtName.Text = Trim(lo_dt.Rows(0).Item("ItemGroupName"))
                po_lblUOM.Text = Trim(lo_dt.Rows(0).Item("BaseUOM"))
            End If

            Return True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Checks run in this order: the quantity must be above zero, then the grid is scanned for the
    ''' same ID, then the name must be filled, which means the lookup found the group. A non-numeric
    ''' quantity makes CDbl throw, and the Catch below reports it.
    ''' </summary>
    Private Sub btn_AddItemGroupBuy_Click(sender As System.Object, e As System.EventArgs) Handles btn_AddItemGroupBuy.Click
        Dim strTitle As String = "Add Buy Group"

        Try

            If CDbl(txtQtyBuy.Text) <= 0 Then
                MsgBox("Qty Buy must be higher than 0", MsgBoxStyle.Information, strTitle)
                txtQtyBuy.Focus()
                Exit Sub
            End If

            Dim i_index As Integer
            Dim lb_IsExists As Boolean
            If dg1.RowCount > 0 Then
                For i_index = 0 To dg1.RowCount - 1
                    ' Duplicates are matched on the trimmed ID in column 1. For example, " G01"
                    ' and "G01" count as the same group.
                    If Trim(dg1.Item(1, i_index).Value) = Trim(txtItemGroupIDBuy.Text) Then
                        lb_IsExists = True
                        Exit For
                    End If
                Next
            End If

            If Trim(txtItemGroupNameBuy.Text) = "" Then
                MsgBox("Group Buy not found", MsgBoxStyle.Information, strTitle)
                txtItemGroupIDBuy.Focus()
                Exit Sub
            End If

            If Not lb_IsExists Then
                ' The new row's index is taken as the row count before Rows.Add, so the cells
                ' written next belong to the row just added.
                i_index = dg1.RowCount
                dg1.Rows.Add()
                dg1.Item(1, i_index).Value = Trim(txtItemGroupIDBuy.Text)
                dg1.Item(2, i_index).Value = Trim(txtItemGroupNameBuy.Text)
                dg1.Item(3, i_index).Value = Trim(lblUOMBuy.Text)
                ' Re-formatting through CDbl stores, for example, "1,500" typed in the box as the
                ' number 1500 shown as "1,500".
                dg1.Item(4, i_index).Value = Format(CDbl(txtQtyBuy.Text), "#,##0")

                ' The entry panel is cleared only after a successful add. This leaves it ready for
                ' the next group.
                txtItemGroupIDBuy.Text = ""
                txtItemGroupNameBuy.Text = ""
                lblUOMBuy.Text = ""
                txtQtyBuy.Text = Format(0, "#,##0")
            Else
                MsgBox("Group Buy : " & Trim(txtItemGroupIDBuy.Text) & " - " & Trim(txtItemGroupNameBuy.Text) & " duplicate input", _
                       MsgBoxStyle.Information, "Duplicate Inputed")
                txtItemGroupIDBuy.Focus()
                Exit Sub
            End If

            txtItemGroupIDBuy.Focus()


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Removes the grid's current row after a Yes/No confirmation. An empty grid returns at once,
    ''' before CurrentRow is touched.
    ''' </summary>
    Private Sub btn_DelItemGroupBuy_Click(sender As System.Object, e As System.EventArgs) Handles btn_DelItemGroupBuy.Click
        Dim lo_IDBuy, lo_NameBuy As String

        Try
            If dg1.RowCount <= 0 Then
                Exit Sub
            End If

            lo_IDBuy = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
            lo_NameBuy = Trim(dg1.Item(2, dg1.CurrentRow.Index).Value)

            If MsgBox("Are You Sure To Group Buy : " & lo_IDBuy & " - " & lo_NameBuy, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Buy Group") = MsgBoxResult.Yes Then

                dg1.Rows.RemoveAt(dg1.CurrentRow.Index)
                txtItemGroupIDBuy.Focus()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the buy-side add for dg2. Here the name check comes before the duplicate scan, and
    ''' the zero-quantity rule is the same.
    ''' </summary>
    Private Sub btn_AddItemGroupGet_Click(sender As System.Object, e As System.EventArgs) Handles btn_AddItemGroupGet.Click
        Dim strTitle As String = "Add Get Group"

        Try
            If CDbl(txtQtyGet.Text) <= 0 Then
                MsgBox("Qty Get must not be lower than 0", MsgBoxStyle.Information, strTitle)
                txtQtyGet.Focus()
                Exit Sub
            End If
            If Trim(txtItemGroupNameGet.Text) = "" Then
                MsgBox("Group Get not found", MsgBoxStyle.Information, strTitle)
                txtItemGroupIDGet.Focus()
                Exit Sub
            End If


            Dim i_index As Integer
            Dim lb_IsExists As Boolean
            If dg2.RowCount > 0 Then
                For i_index = 0 To dg2.RowCount - 1
                    If Trim(dg2.Item(1, i_index).Value) = Trim(txtItemGroupIDGet.Text) Then
                        lb_IsExists = True
                        Exit For
                    End If
                Next
            End If

            If Not lb_IsExists Then
                ' As on the buy side, the row count before adding is the index of the row being
                ' added.
                i_index = dg2.RowCount
                dg2.Rows.Add()
                dg2.Item(1, i_index).Value = Trim(txtItemGroupIDGet.Text)
                dg2.Item(2, i_index).Value = Trim(txtItemGroupNameGet.Text)
                dg2.Item(3, i_index).Value = Trim(lblUOMGet.Text)
                dg2.Item(4, i_index).Value = Format(CDbl(txtQtyGet.Text), "#,##0")

                txtItemGroupIDGet.Text = ""
                txtItemGroupNameGet.Text = ""
                lblUOMGet.Text = ""
                txtQtyGet.Text = Format(0, "#,##0")
            Else
                MsgBox("Group Get : " & Trim(txtItemGroupIDGet.Text) & " - " & Trim(txtItemGroupNameGet.Text) & " duplicate input", _
                       MsgBoxStyle.Information, "Duplicate Inputed")
                txtItemGroupIDGet.Focus()
                Exit Sub
            End If

            txtItemGroupIDGet.Focus()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the buy-side delete for dg2, using the current row and a Yes/No confirmation.
    ''' </summary>
    Private Sub btn_DelItemGroupGet_Click(sender As System.Object, e As System.EventArgs) Handles btn_DelItemGroupGet.Click
        Dim lo_IDGet, lo_NameGet As String

        Try
            If dg2.RowCount <= 0 Then
                Exit Sub
            End If

            lo_IDGet = Trim(dg2.Item(1, dg2.CurrentRow.Index).Value)
            lo_NameGet = Trim(dg2.Item(2, dg2.CurrentRow.Index).Value)

            If MsgBox("Are You Sure To Group Get : " & lo_IDGet & " - " & lo_NameGet, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Buy Group Get Group") = MsgBoxResult.Yes Then

                dg2.Rows.RemoveAt(dg2.CurrentRow.Index)
                txtItemGroupIDGet.Focus()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Requires at least one row in each grid. On failure it moves focus to the matching ID box so
    ''' the user can add a row.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim strTitle = "Input Buy Group Get Group"

        Try

            If dg1.Rows.Count <= 0 Then
                MsgBox("Data group buy in grid not found", MsgBoxStyle.Information, strTitle)
                txtItemGroupIDBuy.Focus()
                Return False
            End If


            If dg2.Rows.Count <= 0 Then
                MsgBox("Data group get in grid not found", MsgBoxStyle.Information, strTitle)
                txtItemGroupIDGet.Focus()
                Return False
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Builds one DataSet per grid. The column names match the ones SetFormBuyGetGroup reads, so
    ''' data saved here can be passed back in for editing.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim i As Integer
        Dim ds_DataBuy As New DataSet
        Dim ds_DataGet As New DataSet

        Try


            ds_DataBuy.Tables.Add(0)
            With ds_DataBuy.Tables(0)
                .Columns.Add("ItemGroupIDBuy", GetType(System.String))
                .Columns.Add("ItemGroupNameBuy", GetType(System.String))
                .Columns.Add("UOMBuy", GetType(System.String))
                .Columns.Add("QtyBuy", GetType(System.Double))
                ' Grid cell text is copied row by row. The quantity text, such as "2,000", is
                ' parsed back to the Double 2000.
                For i = 0 To dg1.RowCount - 1
                    .Rows.Add()
                    .Rows(i)("ItemGroupIDBuy") = Trim(dg1.Item(1, i).Value)
                    .Rows(i)("ItemGroupNameBuy") = Trim(dg1.Item(2, i).Value)
                    .Rows(i)("UOMBuy") = Trim(dg1.Item(3, i).Value)
                    .Rows(i)("QtyBuy") = CDbl(dg1.Item(4, i).Value)
                Next
            End With


            ds_DataGet.Tables.Add(0)
            With ds_DataGet.Tables(0)
                .Columns.Add("ItemGroupIDGet", GetType(System.String))
                .Columns.Add("ItemGroupNameGet", GetType(System.String))
                .Columns.Add("UOMGet", GetType(System.String))
                .Columns.Add("QtyGet", GetType(System.Double))
                For i = 0 To dg2.RowCount - 1
                    .Rows.Add()
                    .Rows(i)("ItemGroupIDGet") = Trim(dg2.Item(1, i).Value)
                    .Rows(i)("ItemGroupNameGet") = Trim(dg2.Item(2, i).Value)
                    .Rows(i)("UOMGet") = Trim(dg2.Item(3, i).Value)
                    .Rows(i)("QtyGet") = CDbl(dg2.Item(4, i).Value)
                Next
            End With

            'Add detail Buy Group
            SaveData = True
            ' The receiving form's method decides the final result. A False from it keeps this
            ' dialog open, because btnOK_Click closes only on success.
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    SaveData = frmMas_Promo.GridBuyGetGrp_Add(ds_DataBuy, ds_DataGet)

                Case FormModeEnum.Enum_Edit
                    SaveData = frmMas_Promo.GridBuyGetGrp_Edit(ds_DataBuy, ds_DataGet)
            End Select


            ds_DataBuy = Nothing
            ds_DataGet = Nothing

            Return SaveData
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ds_DataBuy = Nothing
            ds_DataGet = Nothing

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Closes the dialog only after both validation and the hand-off succeed. Closing is done by
    ''' reusing the cancel handler.
    ''' </summary>
    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Try

            If IsValid() = False Then
                Exit Sub
            End If

            If SaveData() = False Then
                Exit Sub
            End If

            Call btnCancel_Click(btnCancel, Nothing)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' F1 opens the browser. Focus moves on to the quantity only if a group name was filled in.
    ''' </summary>
    Private Sub txtItemGroupIDBuy_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtItemGroupIDBuy.KeyDown
        Try
            If e.KeyCode = Windows.Forms.Keys.F1 Then
                Call BrowseItemGroup(txtItemGroupIDBuy, txtItemGroupNameBuy, lblUOMBuy)

                If Trim(txtItemGroupNameBuy.Text) <> "" Then
                    txtQtyBuy.Focus()
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Enter with an ID resolves it directly, and Enter with a blank ID opens the browser. Because
    ''' GetItemGroupInfo returns True whenever the lookup runs, focus can move to quantity even for
    ''' an unknown ID.
    ''' </summary>
    Private Sub txtItemGroupIDBuy_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtItemGroupIDBuy.KeyPress
        Dim lb_InfoOK As Boolean
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                If Trim(txtItemGroupIDBuy.Text) <> "" Then
                    'Retrieve item group name and UOM
                    lb_InfoOK = GetItemGroupInfo(txtItemGroupIDBuy, txtItemGroupNameBuy, lblUOMBuy)

                    If lb_InfoOK Then
                        txtQtyBuy.Focus()
                    End If
                Else
                    'Show help
                    Call BrowseItemGroup(txtItemGroupIDBuy, txtItemGroupNameBuy, lblUOMBuy)
                    If Trim(txtItemGroupNameBuy.Text) <> "" Then
                        txtQtyBuy.Focus()
                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Re-resolving on leaving the box keeps the name and unit in step with whatever ID was typed
    ''' last. A blank ID clears both.
    ''' </summary>
    Private Sub txtItemGroupIDBuy_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItemGroupIDBuy.LostFocus
        Try
            Call GetItemGroupInfo(txtItemGroupIDBuy, txtItemGroupNameBuy, lblUOMBuy)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Enter moves focus to the add button. That triggers the quantity's LostFocus formatting
    ''' before the button is pressed.
    ''' </summary>
    Private Sub txtQtyBuy_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtQtyBuy.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                btn_AddItemGroupBuy.Focus()
            Else
                ' Setting Handled to the helper's result means a True return stops the key from
                ' reaching the box.
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Any non-numeric text resets the box to "0". Numeric text is rounded to a whole number with
    ''' grouping; for example, "1234.6" becomes "1,235".
    ''' </summary>
    Private Sub txtQtyBuy_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQtyBuy.LostFocus
        Dim ldbl_Qty As Double

        Try

            If IsNumeric(txtQtyBuy.Text) Then
                ldbl_Qty = CDbl(txtQtyBuy.Text)
            End If

            txtQtyBuy.Text = Format(ldbl_Qty, "#,##0")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    ''' <summary>
    ''' Get-side copy of the F1 browse handler.
    ''' </summary>
    Private Sub txtItemGroupIDGet_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtItemGroupIDGet.KeyDown
        Try
            If e.KeyCode = Windows.Forms.Keys.F1 Then
                Call BrowseItemGroup(txtItemGroupIDGet, txtItemGroupNameGet, lblUOMGet)


                If Trim(txtItemGroupNameGet.Text) <> "" Then
                    txtQtyGet.Focus()
                End If
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Get-side copy of the Enter handler, with the same direct lookup or browse choice.
    ''' </summary>
    Private Sub txtItemGroupIDGet_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtItemGroupIDGet.KeyPress
        Dim lb_InfoOK As Boolean
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                If Trim(txtItemGroupIDGet.Text) <> "" Then
                    'Retrieve item group name and UOM
                    lb_InfoOK = GetItemGroupInfo(txtItemGroupIDGet, txtItemGroupNameGet, lblUOMGet)

                    If lb_InfoOK Then
                        txtQtyGet.Focus()
                    End If
                Else
                    'Show help
                    Call BrowseItemGroup(txtItemGroupIDGet, txtItemGroupNameGet, lblUOMGet)
                    If Trim(txtItemGroupNameGet.Text) <> "" Then
                        txtQtyGet.Focus()
                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Get-side copy of the lookup on leaving the box.
    ''' </summary>
    Private Sub txtItemGroupIDGet_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItemGroupIDGet.LostFocus
        Try
            Call GetItemGroupInfo(txtItemGroupIDGet, txtItemGroupNameGet, lblUOMGet)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Get-side copy of the quantity key filter.
    ''' </summary>
    Private Sub txtQtyGet_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtQtyGet.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                btn_AddItemGroupGet.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Get-side copy of the quantity formatting. For example, "abc" becomes "0" and "12" stays
    ''' "12".
    ''' </summary>
    Private Sub txtQtyGet_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQtyGet.LostFocus
        Dim ldbl_Qty As Double

        Try

            If IsNumeric(txtQtyGet.Text) Then
                ldbl_Qty = CDbl(txtQtyGet.Text)
            End If

            txtQtyGet.Text = Format(ldbl_Qty, "#,##0")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Keeps column 0 as a 1-based row number. For example, after the first of three rows is
    ''' deleted, the old third row, now at index 1, shows 2. The value is written only when it
    ''' differs, so painting does not keep rewriting the cell.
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
    ''' Same numbering for the get grid.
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
    ''' Each time the form is activated, focus goes to the buy ID box if it is enabled, otherwise to
    ''' the buy quantity box.
    ''' </summary>
    Private Sub frmMas_PromoDetBuyGetGroup_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Try

            If txtItemGroupIDBuy.Enabled = True Then
                txtItemGroupIDBuy.Focus()
            Else
                txtQtyBuy.Focus()

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtQtyBuy_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtQtyBuy.TextChanged

    End Sub

    ''' <summary>
    ''' Closes and then disposes the form. OK also calls this after a successful save.
    ''' </summary>
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Try
            Me.Close()
            Me.Dispose()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
End Class

' Saves an item master record together with its unit conversions, zone prices and regions, and
' handles the form's toolbar and unit-grid buttons. The Add and Edit buttons unlock the controls
' and set m_FormMode. Save runs IsValid, then SaveData, which fills four template datasets from
' the text boxes and the dg2, dgZone and dgRegion grids. SaveData then calls INSERT_ITEM or
' UPDATE_ITEM according to that mode and, on success, runs the MappingZoneItem procedure. Grid_Add
' and Grid_Edit put a one-row unit dataset into dg2, where column 0 holds the sequence number,
' column 1 the UOM and column 2 the factor.
Imports ADODB
Partial Public Class frmMas_Item
    Inherits System.Windows.Forms.Form

#Region "SAVE"
    ''' <summary>
    ''' Returns True only when INSERT_ITEM or UPDATE_ITEM reports success. Any exception raised
    ''' before that call, such as CDbl on non-numeric text, shows the message, resets the cursor and
    ''' returns False because boolSave is still False.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim clsMaster As New clsMaster
        Dim dsItem As DataSet
        Dim dsItemUnit As DataSet
        Dim dsItemZone As DataSet
        Dim dsItemRegion As DataSet
        Dim boolSave As Boolean = False

        Try


            Me.Cursor = Cursors.WaitCursor

            ' Each template gives a dataset whose first table has the target columns, and rows are
            ' then added and filled by column name.
            dsItem = pc_GetDSTemplate("I_Item")
            dsItemUnit = pc_GetDSTemplate("I_ItemUnit")
            dsItemZone = pc_GetDSTemplate("I_ItemZone")
            dsItemRegion = pc_GetDSTemplate("I_ItemRegion")

            ' The item header is a single row, always at index 0.
            With dsItem.Tables(0)
                .Rows.Add()
                .Rows(0)("ItemId") = Trim(txtID.Text)
                .Rows(0)("ItemName") = Trim(txtName.Text)
                .Rows(0)("ItemStructName") = Trim(txtStructName.Text)
                .Rows(0)("Barcode1") = Trim(txtBarcode1.Text)
                .Rows(0)("Barcode2") = Trim(txtBarcode2.Text)
                .Rows(0)("Barcode3") = Trim(txtBarcode3.Text)
                .Rows(0)("CategoryId") = Trim(cboCategory.SelectedValue)
                .Rows(0)("BaseUOM") = Trim(cboBaseUOM.SelectedValue)
                .Rows(0)("QtyMultiplyOrder") = CDbl(txtQtyMultiplyOrder.Text)
                .Rows(0)("Point") = CDbl(txtPoint.Text)
                .Rows(0)("UOMOrder") = Trim(cboUOM.SelectedValue)

                ' ItemType takes the upper-cased caption of whichever of the three radio buttons
                ' is checked. If none is checked, the column is not assigned here.
                If rboKonsinyasi.Checked = True Then .Rows(0)("ItemType") = UCase(Trim(rboKonsinyasi.Text))
                If rboJoinBisnis.Checked = True Then .Rows(0)("ItemType") = UCase(Trim(rboJoinBisnis.Text))
                If rboBrgSndr.Checked = True Then .Rows(0)("ItemType") = UCase(Trim(rboBrgSndr.Text))

                ' Checkbox flags are stored as 1 or 0 rather than as Boolean values.
                .Rows(0)("Active") = IIf(chkStsActive.Checked = True, 1, 0)
                .Rows(0)("OpenPrice") = IIf(chkOpenPrice.Checked = True, 1, 0)
                .Rows(0)("BOM") = IIf(chkBOM.Checked = True, 1, 0)
                .Rows(0)("Konversi") = IIf(chkKonversi.Checked = True, 1, 0)
                .Rows(0)("PPN") = IIf(chkPPN.Checked = True, 1, 0)
                .Rows(0)("StsPO") = IIf(chkPO.Checked = True, 1, 0)
                .Rows(0)("StsSO") = IIf(chkSO.Checked = True, 1, 0)

                If rboStock.Checked = True Then .Rows(0)("StatusItem") = UCase(Trim(rboStock.Text))
                If rboNonStock.Checked = True Then .Rows(0)("StatusItem") = UCase(Trim(rboNonStock.Text))
                If rboService.Checked = True Then .Rows(0)("StatusItem") = UCase(Trim(rboService.Text))

                ' Both the entry and the update stamps are set on every save, in edit mode as
                ' well. Each call fetches the server time separately.
                .Rows(0)("EntryUser") = G_strUserID
                .Rows(0)("EntryDate") = pc_GetServerDateTime()
                .Rows(0)("UpdateUser") = G_strUserID
                .Rows(0)("UpdateDate") = pc_GetServerDateTime()
            End With

            ' Every dg2 row becomes one unit row. Table index i lines up with grid index i because
            ' the template table starts empty.
            If dg2.RowCount > 0 Then
                With dsItemUnit.Tables(0)
                    For i As Integer = 0 To dg2.RowCount - 1
                        .Rows.Add()
                        .Rows(i)("ItemId") = Trim(txtID.Text)
                        .Rows(i)("UOM") = Trim(dg2.Item(1, i).Value)
                        .Rows(i)("Factor") = CDbl(dg2.Item(2, i).Value)
                        ' A factor of 0 is stored as 1, so a grid value of "0" saves as factor 1.
                        If .Rows(i)("Factor") = 0 Then .Rows(i)("Factor") = 1
                        ' Dimensions and weights are always saved as zeros and empty strings,
                        ' whatever dg2 columns 3 to 9 show.
                        .Rows(i)("Length") = 0
                        .Rows(i)("Width") = 0
                        .Rows(i)("Height") = 0
                        .Rows(i)("SizeUnit") = ""
                        .Rows(i)("Netto") = 0
                        .Rows(i)("Bruto") = 0
                        .Rows(i)("WeightUnit") = ""
                        .Rows(i)("UpdateUser") = G_strUserID
                        .Rows(i)("UpdateDate") = pc_GetServerDateTime()
                    Next
                End With
            End If
            Dim intNoSeq As Integer

            ' Only rows whose column 0 checkbox is True are copied. intNoSeq counts the rows
            ' added, not the grid index, so if grid rows 0 and 2 are checked they become table
            ' rows 0 and 1.
            If dgZone.RowCount > 0 Then
                With dsItemZone.Tables(0)
                    intNoSeq = 0
                    For i As Integer = 0 To dgZone.RowCount - 1
                        If dgZone.Item(0, i).Value = True Then
                            .Rows.Add()
                            .Rows(intNoSeq)("ItemId") = Trim(txtID.Text)
                            .Rows(intNoSeq)("ZoneID") = Trim(dgZone.Item(1, i).Value)
                            ' The selling price comes from dgZone column 3. StsPO and StsSO come
                            ' from the header checkboxes, so every selected zone gets the same
                            ' flags.
                            .Rows(intNoSeq)("SellingPrice") = CDbl(dgZone.Item(3, i).Value)
                            .Rows(intNoSeq)("StsPO") = IIf(chkPO.Checked = True, 1, 0)
                            .Rows(intNoSeq)("StsSO") = IIf(chkSO.Checked = True, 1, 0)
                            .Rows(intNoSeq)("UpdateUser") = G_strUserID
                            .Rows(intNoSeq)("UpdateDate") = pc_GetServerDateTime()
                            intNoSeq += 1
                        End If
                    Next
                End With
            End If

            Dim intNoSeqRegion As Integer

            ' Regions follow the same checked-rows-only pattern as zones, with their own counter.
            If dgRegion.RowCount > 0 Then
                With dsItemRegion.Tables(0)
                    intNoSeqRegion = 0
                    For i As Integer = 0 To dgRegion.RowCount - 1
                        If dgRegion.Item(0, i).Value = True Then
                            .Rows.Add()
                            .Rows(intNoSeqRegion)("ItemId") = Trim(txtID.Text)
                            .Rows(intNoSeqRegion)("RegionID") = Trim(dgRegion.Item(1, i).Value)
                            .Rows(intNoSeqRegion)("UpdateUser") = G_strUserID
                            .Rows(intNoSeqRegion)("UpdateDate") = pc_GetServerDateTime()
                            intNoSeqRegion += 1
                        End If
                    Next
                End With
            End If

            ' m_FormMode is set by the Add or Edit button. Any other value matches neither case,
            ' leaves boolSave False, and Save then reports failure.
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    boolSave = clsMaster.INSERT_ITEM(dsItem, dsItemUnit, dsItemZone, dsItemRegion)
                Case FormModeEnum.Enum_Edit
                    boolSave = clsMaster.UPDATE_ITEM(dsItem, dsItemUnit, dsItemZone, dsItemRegion)
            End Select


            ' The procedure runs only after a successful save, with the trimmed item ID passed
            ' through pc_StrToSQL. Its exceptions are caught and ignored, so the save result stays
            ' True.
            If boolSave = True Then
                Try
                    da_ExecSQL2("exec MappingZoneItem " & pc_StrToSQL(Trim(txtID.Text)))
                Catch ex As Exception

                End Try
            End If

            clsMaster = Nothing
            dsItem = Nothing

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsMaster = Nothing
            dsItem = Nothing
            Me.Cursor = Cursors.Default
        End Try
        Return boolSave
    End Function
#End Region

#Region "GRID UOM"
    ''' <summary>
    ''' Only row 0 of the dataset is read. The trimmed UOM is compared with dg2 column 1, and a
    ''' match shows a duplicate message and returns False. Otherwise a new row is appended with
    ''' numbers formatted "#,##0", so a factor of 1200 shows as "1,200". An empty dataset or an
    ''' exception also returns False.
    ''' </summary>
    Public Function Grid_Add(ByVal pi_dsData As DataSet) As Boolean
        Dim blnstsfound As Boolean
        Try

            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then

                    If dg2.RowCount > 0 Then
                        For a As Integer = 0 To dg2.RowCount - 1
                            If Trim(dg2.Item(1, a).Value) = Trim(.Rows(0)("UOM")) Then
                                blnstsfound = True
                                Exit For
                            End If
                        Next
                    End If
                    If blnstsfound = False Then
                        ' The new row's index equals the row count taken before the add, so cells
                        ' are written into the row just appended.
                        Dim intIndex As Integer = dg2.RowCount
                        dg2.Rows.Add()
                        dg2.Item(0, intIndex).Value = .Rows(0)("NoSeq")
                        dg2.Item(1, intIndex).Value = Trim(.Rows(0)("UOM"))
                        dg2.Item(2, intIndex).Value = Format(.Rows(0)("Factor"), "#,##0")
                        dg2.Item(3, intIndex).Value = Format(.Rows(0)("Length"), "#,##0")
                        dg2.Item(4, intIndex).Value = Format(.Rows(0)("Width"), "#,##0")
                        dg2.Item(5, intIndex).Value = Format(.Rows(0)("Height"), "#,##0")
                        dg2.Item(6, intIndex).Value = Trim(.Rows(0)("SizeUnit"))
                        dg2.Item(7, intIndex).Value = Format(.Rows(0)("Netto"), "#,##0")
                        dg2.Item(8, intIndex).Value = Format(.Rows(0)("Bruto"), "#,##0")
                        dg2.Item(9, intIndex).Value = Trim(.Rows(0)("WeightUnit"))
                        Return True
                    Else
                        MsgBox("UOM : " & Trim(.Rows(0)("UOM")), MsgBoxStyle.Information, "Duplicate Inputed")
                        Return False
                    End If

                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            pi_dsData = Nothing
        End Try
        Return False
    End Function

    ''' <summary>
    ''' The duplicate check skips the row whose column 0 equals the incoming NoSeq, so a unit may
    ''' keep its own UOM. The row with that NoSeq then gets columns 1 to 9 overwritten, while column
    ''' 0 stays as it is. False is returned when there is a duplicate, no row matches, the dataset
    ''' is empty, or an exception occurs.
    ''' </summary>
    Public Function Grid_Edit(ByVal pi_dsData As DataSet) As Boolean
        Dim blnstsfound As Boolean
        Try

            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then

                    If dg2.RowCount > 0 Then
                        For a As Integer = 0 To dg2.RowCount - 1
                            ' Column 0 is converted with CInt before comparing, so the stored
                            ' sequence number must be numeric.
                            If CInt(dg2.Item(0, a).Value) <> .Rows(0)("NoSeq") Then
                                If Trim(dg2.Item(1, a).Value) = Trim(.Rows(0)("UOM")) Then
                                    blnstsfound = True
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                    If blnstsfound = False Then
                        Dim blnDataFound As Boolean = False
                        For a As Integer = 0 To dg2.Rows.Count - 1
                            If CInt(dg2.Item(0, a).Value) = .Rows(0)("NoSeq") Then
                                dg2.Item(1, a).Value = Trim(.Rows(0)("UOM"))
                                dg2.Item(2, a).Value = Format(.Rows(0)("Factor"), "#,##0")
                                dg2.Item(3, a).Value = Format(.Rows(0)("Length"), "#,##0")
                                dg2.Item(4, a).Value = Format(.Rows(0)("Width"), "#,##0")
                                dg2.Item(5, a).Value = Format(.Rows(0)("Height"), "#,##0")
                                dg2.Item(6, a).Value = Trim(.Rows(0)("SizeUnit"))
                                dg2.Item(7, a).Value = Format(.Rows(0)("Netto"), "#,##0")
                                dg2.Item(8, a).Value = Format(.Rows(0)("Bruto"), "#,##0")
                                dg2.Item(9, a).Value = Trim(.Rows(0)("WeightUnit"))
                                blnDataFound = True
                                Return True
                            End If
                        Next
                        If blnDataFound = False Then
                            MsgBox("UOM : " & Trim(.Rows(0)("UOM")) & " not found", MsgBoxStyle.Information, "Update data not found")
                            Return False
                        End If
                    Else
                        MsgBox("UOM : " & Trim(.Rows(0)("UOM")), MsgBoxStyle.Information, "Duplicate Inputed")
                        Return False
                    End If

                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            pi_dsData = Nothing
        End Try
        Return False
    End Function
#End Region

#Region "ButtonClick"
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try

            ' The insert permission is checked before the form is changed. Passing True as the
            ' last argument is the same pattern used by Edit and Delete.
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) Then
                Exit Sub
            End If

            ' m_FormMode is set last, so if an earlier step throws, the mode keeps its previous
            ' value.
            InsertBlank()
            insertChkGridAdd("", True)

            SetObjectMode(False)
            ' New items are always saved as active, and the checkbox is locked so this cannot be
            ' changed during an add.
            chkStsActive.Enabled = False
            chkStsActive.Checked = True
            txtID.Enabled = True
            txtID.Focus()

            lblMode.Text = "FORM MODE ADD NEW DATA"
            m_FormMode = FormModeEnum.Enum_Add

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        ' Editing needs a loaded item ID. An empty ID returns before the permission check.
        If Trim(txtID.Text) = "" Then Return
        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) Then
                Exit Sub
            End If

            InsertData(True)
            SetObjectMode(False)
            ' The ID is locked in edit mode because SaveData sends it as ItemId to UPDATE_ITEM.
            txtID.Enabled = False
            txtName.Focus()

            lblMode.Text = "FORM MODE EDIT DATA"
            m_FormMode = FormModeEnum.Enum_Edit

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If Trim(txtID.Text) = "" Then Return
        Try

            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) Then
                Exit Sub
            End If

            ' The confirmation shows the ID and the value in dg1 column 3 of the current row, and
            ' nothing happens unless the answer is Yes.
            If MsgBox("Are you sure to Delete This Item : " & Trim(txtID.Text) & " - " & Trim(dg1.Item(3, dg1.CurrentRow.Index).Value) & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Delete Product") = vbYes Then
                Dim clsMaster As New clsMaster
                ' When DELETE_ITEM returns False, the user sees the "used in other function"
                ' message. dg1 is reloaded through InsertGrid only after a successful delete.
                If clsMaster.DELETE_ITEM(Trim(txtID.Text)) = True Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    InsertGrid()
                Else
                    MsgBox("Item can not be deleted" & Chr(13) & "Item has been used in other function", MsgBoxStyle.Information)
                End If
                clsMaster = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Disposing the form closes it directly, without going through the Cancel logic.
        Me.Dispose()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' SaveData runs only when IsValid passes. A failed save keeps the form in its current
            ' mode so the user can correct the input and retry.
            If IsValid() Then
                If SaveData() Then
                    MsgBox("Save Success", MsgBoxStyle.Information)
                    ' The Cancel handler is called directly to return to view mode, then
                    ' InsertGrid reloads dg1 so it shows the saved item.
                    btnCancel_Click(btnCancel, Nothing)
                    InsertGrid()
                Else
                    MsgBox("Save Fail", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            lblMode.Text = ""
            ' SetObjectMode(True) is the opposite of the False call made by Add and Edit. txtID is
            ' re-enabled because Edit disabled it.
            SetObjectMode(True)
            txtID.Enabled = True

            ' The dg1 current-cell handler is invoked directly with no event args, so it must not
            ' depend on e.
            dg1_CurrentCellChanged(dg1, Nothing)

            ' Nothing resets m_FormMode to the enum's default value.
            m_FormMode = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

#Region "Button UOM"
    Private Sub btnAddUnit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddUnit.Click
        Try
            ' The next sequence number is the row count plus one, so with 3 units the new one gets
            ' 4. This matches the renumbering done after a delete.
            Dim intNoSeq As Integer = dg2.RowCount + 1
            With frmMas_ItemDetailUnit
                ' The form's default instance is prepared in add mode with empty and zero values.
                ' The dialog opens only if that setup returns True.
                If .SetFormItemDetailUnit(FormModeEnum.Enum_Add, intNoSeq, "", 0, 0, 0, 0, "", 0, 0, "") Then
                    .ShowDialog()
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnEditUnit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditUnit.Click
        Try
            ' Exits when the button is disabled, so calling this handler from code cannot edit a
            ' unit.
            If btnEditUnit.Enabled = False Then
                Exit Sub
            End If

            ' An empty txtIDUnit ends the handler before it reads the current dg2 row.
            If Trim(txtIDUnit.Text) = "" Then Exit Sub

            ' The sequence number, UOM and factor come from the current dg2 row. The dimension,
            ' weight and unit arguments are passed with their initial zero or empty values.
            Dim intNoSeq As Integer = dg2.Item(0, dg2.CurrentRow.Index).Value
            Dim strUOM As String = Trim(dg2.Item(1, dg2.CurrentRow.Index).Value)
            Dim dblFactor As Double = dg2.Item(2, dg2.CurrentRow.Index).Value
            Dim dblLength As Double
            Dim dblWidth As Double
            Dim dblHeight As Double
            Dim strMeasureUnit As String = ""
            Dim dblNetto As Double
            Dim dblBruto As Double
            Dim strWeightUnit As String = ""

            With frmMas_ItemDetailUnit
                If .SetFormItemDetailUnit(FormModeEnum.Enum_Edit, intNoSeq, strUOM, dblFactor, dblLength, dblWidth, dblHeight, strMeasureUnit, dblNetto, dblBruto, strWeightUnit) Then
                    .ShowDialog()
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnDelUnit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelUnit.Click
        Try
            ' Deleting needs at least one unit row and a non-empty txtIDUnit, and the user must
            ' confirm.
            If dg2.RowCount <= 0 Then Exit Sub
            If Trim(txtIDUnit.Text) = "" Then Exit Sub
            If MsgBox("Are You Sure To Delete Item Unit UOM : " & Trim(txtIDUnit.Text), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Item Unit") = vbYes Then

                ' After removing the current row, column 0 is rewritten as position plus one, from
                ' the new current row to the end. This keeps NoSeq values equal to grid position,
                ' which Grid_Edit relies on to find a row.
                dg2.Rows.RemoveAt(dg2.CurrentRow.Index)
                'renumbering dg2
                If dg2.RowCount > 0 Then
                    For a As Integer = dg2.CurrentRow.Index To dg2.RowCount - 1
                        dg2.Item(0, a).Value = a + 1
                    Next
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

#Region "Grid Tampil"
    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        ' A double-click goes through the same path as the Edit button, including its empty-ID
        ' check and permission check.
        btnEdit_Click(btnEdit, Nothing)
    End Sub

#End Region

End Class

''' <summary>
''' Master Price form (MainForm Price menu): price-change documents (T_PriceChange with its
''' T_PriceChangeDetail lines). Each line sets a new selling price of an item in one zone; adding
''' an item lists the item's zones with their current price (I_ItemZone), and the new price is
''' typed in the grid. Posted documents can no longer be edited or deleted.
''' </summary>
Public Class frmMas_Price
    ''' <summary>
    ''' Holds Enum_Add or Enum_Edit while the save panel is shown, and Enum_None after a save or
    ''' cancel. SaveData uses it to choose between insert and update, and it generates a new
    ''' document number only in Enum_Add.
    ''' </summary>
    Dim m_FormMode As FormModeEnum
    ''' <summary>
    ''' Set by InsertData when the loaded header has StsPosted = 1, and cleared by InsertBlank.
    ''' btnEdit and btnDelete refuse to act while it is True.
    ''' </summary>
    Dim m_blnPosted As Boolean

#Region "Sub Procedure"
    ''' <summary>
    ''' Resets the header fields and the detail grid to an empty document. Both dates take the
    ''' server clock from pc_GetServerDateTime. The document list dg1 and the search box are left as
    ''' they are.
    ''' </summary>
    Private Sub InsertBlank()
        Try
            txtID.Text = ""
            txtItemID.Text = ""
            txtItemName.Text = ""
            dtpPriceChangeDate.Value = pc_GetServerDateTime()
            dtpEffectiveDate.Value = pc_GetServerDateTime()
            dg2.Rows.Clear()
            m_blnPosted = False
            lblEntry.Text = ""
            lblUpdate.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the detail columns only once, so repeated calls add nothing. Every other method reads
    ''' the columns by position: 1 is item ID, 3 is zone ID, 4 is zone name and 5 is selling price.
    ''' Column 5 is the only one left writable.
    ''' </summary>
    Private Sub InsertColumns()
        If dg2.Columns.Count > 0 Then Exit Sub
        dg2.Columns.Add("dg2_No", "No")
        dg2.Columns.Add("dg2_ItemId", "Item ID")
        dg2.Columns.Add("dg2_ItemName", "Item Name")
        dg2.Columns.Add("dg2_ZoneId", "Zone ID")
        dg2.Columns.Add("dg2_ZoneName", "Zone Name")
        dg2.Columns.Add("dg2_SellingPrice", "Selling Price")
        dg2.Columns(0).Width = 35
        dg2.Columns(2).Width = 150
        dg2.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        For i As Integer = 0 To 4
            dg2.Columns(i).ReadOnly = True
        Next
    End Sub

    ''' <summary>
    ''' True means browse mode: the list, search and command buttons are usable and the data is
    ''' read-only. False means entry mode: the save panel is shown, the data is editable and the
    ''' list is locked. Text boxes in pnlData2 switch through ReadOnly, and the other non-label
    ''' controls switch through Enabled.
    ''' </summary>
    Private Sub SetObjectMode(ByVal pi_blnActive As Boolean)
        Try
            pnlBtn.Visible = pi_blnActive
            txtSearch.Enabled = pi_blnActive
            btnSearch.Enabled = pi_blnActive
            dg1.Enabled = pi_blnActive
            pnlSave.Visible = Not pi_blnActive
            For Each c As Control In pnlData2.Controls
                If TypeOf c Is TextBox Then
                    DirectCast(c, TextBox).ReadOnly = pi_blnActive
                ElseIf Not TypeOf c Is Label Then
                    c.Enabled = Not pi_blnActive
                End If
            Next
            ' Stays read-only in both modes, because the ID is either auto-numbered or loaded from
            ' the list, and the item name comes only from a lookup.
            txtID.ReadOnly = True
            txtItemName.ReadOnly = True
            ' The grid stays enabled in browse mode so lines can still be scrolled; edits are
            ' blocked through ReadOnly instead.
            dg2.Enabled = True
            dg2.ReadOnly = pi_blnActive
            ' Locks columns 0 to 4 again once the grid-wide lock is lifted, so in entry mode only
            ' Selling Price accepts input.
            If Not pi_blnActive Then
                For i As Integer = 0 To 4
                    dg2.Columns(i).ReadOnly = True
                Next
            End If
            ' Escape acts as Exit while browsing and as Cancel while entering.
            CancelButton = IIf(pi_blnActive, btnExit, btnCancel)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Refills the document list from GET_PRICECHANGE_1, filtered by the trimmed search text.
    ''' Column 1 gets the document number and column 2 the effective date; column 0 is numbered by
    ''' dg1_RowPrePaint.
    ''' </summary>
    Private Sub InsertGrid()
        Dim l_clsMaster As New clsMaster
        Dim l_dsData As DataSet
        Try
            Me.Cursor = Cursors.WaitCursor
            l_dsData = l_clsMaster.GET_PRICECHANGE_1(Trim(txtSearch.Text), False)
            dg1.Rows.Clear()
            With l_dsData.Tables(0)
                For I As Integer = 0 To .Rows.Count - 1
                    dg1.Rows.Add()
                    dg1(1, I).Value = Trim(.Rows(I)("PriceChangeNo") & "")
                    If Not IsDBNull(.Rows(I)("EffectiveDate")) Then dg1(2, I).Value = Format(.Rows(I)("EffectiveDate"), "dd-MMM-yyyy")
                Next
            End With
            ' Loads whichever row is current after the refill into the detail panel. With an empty
            ' list, the handler leaves the panel blank.
            dg1_CurrentCellChanged(dg1, Nothing)
            l_clsMaster = Nothing
            l_dsData = Nothing
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            l_clsMaster = Nothing
            l_dsData = Nothing
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Appends at index RowCount, which is the new last row. The price is formatted "#,##0.##", so
    ''' 12500.5 shows as "12,500.5" and 12500 shows as "12,500". IsValid and SaveData read it back
    ''' with IsNumeric and CDbl under the current culture.
    ''' </summary>
    Private Sub AddDetailRow(ByVal pi_strItemId As String, ByVal pi_strItemName As String, ByVal pi_strZoneId As String,
                             ByVal pi_strZoneName As String, ByVal pi_dblPrice As Double)
        Dim i As Integer = dg2.RowCount
        dg2.Rows.Add()
        dg2(1, i).Value = pi_strItemId
        dg2(2, i).Value = pi_strItemName
        dg2(3, i).Value = pi_strZoneId
        dg2(4, i).Value = pi_strZoneName
        dg2(5, i).Value = Format(pi_dblPrice, "#,##0.##")
    End Sub

    ''' <summary>
    ''' Loads the document whose number is in txtID. The number is read before InsertBlank because
    ''' InsertBlank clears txtID. The header comes from GET_PRICE_1 and the lines from GET_PRICE. A
    ''' blank number leaves the form empty.
    ''' </summary>
    Private Sub InsertData()
        Dim l_clsMaster As New clsMaster
        Dim l_dsData As DataSet
        Dim l_ID As String
        Try
            l_ID = Trim(txtID.Text)
            InsertBlank()
            If l_ID = "" Then Exit Sub
            l_dsData = l_clsMaster.GET_PRICE_1(l_ID)
            With l_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    txtID.Text = Trim(.Rows(0)("PriceChangeNo") & "")
                    If Not IsDBNull(.Rows(0)("PriceChangeDate")) Then dtpPriceChangeDate.Value = .Rows(0)("PriceChangeDate")
                    If Not IsDBNull(.Rows(0)("EffectiveDate")) Then dtpEffectiveDate.Value = .Rows(0)("EffectiveDate")
                    ' pc_FixNull turns DBNull into 0, so a null status counts as not posted.
                    m_blnPosted = (pc_FixNull(.Rows(0)("StsPosted"), 0) = 1)
                    ' Each audit label is filled only when its user field is not blank.
                    If Trim(pc_FixNull(.Rows(0)("EntryUser"), "")) <> "" Then
                        lblEntry.Text = "Entry By : " & Trim(.Rows(0)("EntryUser")) & ", " & Format(.Rows(0)("EntryDate"), "dd-MMM-yyyy HH:mm")
                    End If
                    If Trim(pc_FixNull(.Rows(0)("UpdateUser"), "")) <> "" Then
                        lblUpdate.Text = "Update By : " & Trim(.Rows(0)("UpdateUser")) & ", " & Format(.Rows(0)("UpdateDate"), "dd-MMM-yyyy HH:mm")
                    End If
                End If
            End With
            l_dsData = l_clsMaster.GET_PRICE(l_ID)
            With l_dsData.Tables(0)
                For I As Integer = 0 To .Rows.Count - 1
                    AddDetailRow(Trim(.Rows(I)("ItemId") & ""), Trim(.Rows(I)("ItemName") & ""), Trim(.Rows(I)("ZoneId") & ""),
                                 Trim(.Rows(I)("ZoneName") & ""), pc_FixNull(.Rows(I)("SellingPrice"), 0))
                Next
            End With
            l_clsMaster = Nothing
            l_dsData = Nothing
        Catch ex As Exception
            l_clsMaster = Nothing
            l_dsData = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Opens frmSearch_Item as a dialog. An empty p_strID means nothing was picked; otherwise the
    ''' chosen ID goes into txtItemID and GetItemInfo fills in the name.
    ''' </summary>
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
    ''' Clears the name first, so a failed lookup leaves no stale name. Returns True only when
    ''' GET_ITEM finds a row, and then replaces the typed ID with the ID as stored. btnAddItem
    ''' depends on this return value.
    ''' </summary>
    Private Function GetItemInfo() As Boolean
        Dim l_clsMaster As New clsMaster
        Dim l_dsData As DataSet
        txtItemName.Text = ""
        If Trim(txtItemID.Text) = "" Then Return False
        Try
            l_dsData = l_clsMaster.GET_ITEM(Trim(txtItemID.Text), 1, "", "", "", "", "", "", "", "", "", "")
            With l_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    txtItemID.Text = Trim(.Rows(0)("ItemId") & "")
                    txtItemName.Text = Trim(.Rows(0)("ItemName") & "")
                    Return True
                End If
            End With
            Return False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function
#End Region

#Region "Function"
    ''' <summary>
    ''' EndEdit commits a price still being typed, so the checks see it. At least one line is
    ''' required, and every price must be numeric and above 0; blank, "abc" or "0" each fail. On the
    ''' first failure the current cell moves to that price.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim l_msg As String = "Save Price"
        Try
            dg2.EndEdit()
            If dg2.RowCount = 0 Then
                MsgBox("Minimal 1 item must be filled", MsgBoxStyle.Information, l_msg)
                txtItemID.Focus()
                Return False
            End If
            For i As Integer = 0 To dg2.RowCount - 1
                If Not IsNumeric(dg2(5, i).Value) OrElse CDbl(dg2(5, i).Value) <= 0 Then
                    MsgBox("Selling price of " & dg2(1, i).Value & " / " & dg2(4, i).Value & " must be higher than 0", MsgBoxStyle.Information, l_msg)
                    dg2.CurrentCell = dg2(5, i)
                    Return False
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Builds one header DataSet and one detail DataSet from the table templates and passes both to
    ''' clsMaster in a single call. The result is returned to btnSave_Click, which shows Save Fail
    ''' when it is False.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim l_clsMaster As New clsMaster
        Dim l_dsHdr As DataSet
        Dim l_dsDet As DataSet
        Dim l_dtNow As Date
        Dim l_strPrefix As String
        Dim l_blnOK As Boolean
        Try
            Me.Cursor = Cursors.WaitCursor
            l_dtNow = pc_GetServerDateTime()
            ' A new number is "PC" plus the two-digit year and month of the server time, followed
            ' by what pc_GetTableAutoNo returns for that prefix with length argument 4.
            If m_FormMode = FormModeEnum.Enum_Add Then
                l_strPrefix = "PC" & Format(l_dtNow, "yyMM")
                txtID.Text = l_strPrefix & pc_GetTableAutoNo("T_PriceChange", "PriceChangeNo", 4, l_strPrefix)
            End If

            ' The header holds a single row. Both dates are cut to their date part, and StsPosted
            ' is written as 0 on every save.
            l_dsHdr = pc_GetDSTemplate("T_PriceChange")
            With l_dsHdr.Tables(0)
                .Rows.Add()
                .Rows(0)("PriceChangeNo") = Trim(txtID.Text)
                .Rows(0)("PriceChangeDate") = dtpPriceChangeDate.Value.Date
                .Rows(0)("EffectiveDate") = dtpEffectiveDate.Value.Date
                .Rows(0)("EntryUser") = G_strUserID
                .Rows(0)("EntryDate") = l_dtNow
                .Rows(0)("UpdateUser") = G_strUserID
                .Rows(0)("UpdateDate") = l_dtNow
                .Rows(0)("StsPosted") = 0
            End With
            ' Adds one detail row per grid line in grid order, so detail row i matches grid row i.
            l_dsDet = pc_GetDSTemplate("T_PriceChangeDetail")
            With l_dsDet.Tables(0)
                For i As Integer = 0 To dg2.RowCount - 1
                    .Rows.Add()
                    .Rows(i)("PriceChangeNo") = Trim(txtID.Text)
                    .Rows(i)("ItemId") = Trim(dg2(1, i).Value)
                    .Rows(i)("ZoneId") = Trim(dg2(3, i).Value)
                    .Rows(i)("SellingPrice") = CDbl(dg2(5, i).Value)
                Next
            End With

            ' With Enum_None neither branch runs, so l_blnOK stays False and the save is reported
            ' as failed.
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    l_blnOK = l_clsMaster.INSERT_PRICECHANGE_1(l_dsHdr, l_dsDet)
                Case FormModeEnum.Enum_Edit
                    l_blnOK = l_clsMaster.UPDATE_PRICE(l_dsHdr, l_dsDet)
            End Select
            l_clsMaster = Nothing
            Me.Cursor = Cursors.Default
            Return l_blnOK
        Catch ex As Exception
            l_clsMaster = Nothing
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function
#End Region

    ''' <summary>
    ''' The save panel takes the button panel's position, since SetObjectMode shows only one of them
    ''' at a time. InsertColumns must run before InsertGrid, because InsertGrid leads to InsertData
    ''' and then AddDetailRow, which writes cells by column index.
    ''' </summary>
    Private Sub frmMas_Price_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            pnlSave.Top = pnlBtn.Top
            lblMode.Text = ""
            txtName.Visible = False
            btnSaveNext.Visible = False
            InsertColumns()
            InsertBlank()
            SetObjectMode(True)
            InsertGrid()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Needs insert permission. The "&lt;&lt; AUTO NUMBER &gt;&gt;" placeholder stays until
    ''' SaveData writes the generated number.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) Then Exit Sub
            lblMode.Text = "FORM MODE ADD NEW DATA"
            m_FormMode = FormModeEnum.Enum_Add
            InsertBlank()
            txtID.Text = "<< AUTO NUMBER >>"
            SetObjectMode(False)
            dtpEffectiveDate.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Needs update permission, a loaded document and one that is not posted. The price change date
    ''' picker is disabled after SetObjectMode enables it, so in edit mode that date cannot change.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub
            If m_blnPosted Then
                MsgBox("Price change had been posted", MsgBoxStyle.Information, "Edit Price")
                Exit Sub
            End If
            lblMode.Text = "FORM MODE EDIT DATA"
            m_FormMode = FormModeEnum.Enum_Edit
            SetObjectMode(False)
            dtpPriceChangeDate.Enabled = False
            dtpEffectiveDate.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Needs delete permission, a loaded document, no posting and a Yes answer. After a successful
    ''' delete, InsertGrid refreshes the list and reloads the current row.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub
            If m_blnPosted Then
                MsgBox("Price change can not Delete" & Chr(13) & "Price change had been posted", MsgBoxStyle.Information)
                Exit Sub
            End If
            If MsgBox("Are you sure to Delete This Price Change : " & Trim(txtID.Text) & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Delete Price") = MsgBoxResult.Yes Then
                Dim l_clsMaster As New clsMaster
                If l_clsMaster.DELETE_PRICECHANGE(Trim(txtID.Text)) Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    InsertGrid()
                Else
                    MsgBox("Price change can not Delete", MsgBoxStyle.Information)
                End If
                l_clsMaster = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Closes the form by disposing it.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Dispose()
    End Sub

    ''' <summary>
    ''' The saved number is kept before InsertGrid, because InsertGrid reloads the panel from the
    ''' current list row. Selecting the matching row afterwards loads the saved document again.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If IsValid() Then
                If SaveData() Then
                    MsgBox("Save Success", MsgBoxStyle.Information)
                    Dim l_strNo As String = Trim(txtID.Text)
                    m_FormMode = FormModeEnum.Enum_None
                    lblMode.Text = ""
                    SetObjectMode(True)
                    InsertGrid()
                    For i As Integer = 0 To dg1.RowCount - 1
                        If Trim(dg1(1, i).Value) = l_strNo Then dg1.CurrentCell = dg1(1, i) : Exit For
                    Next
                Else
                    ' SaveData has already written the generated number into txtID, so the
                    ' placeholder is put back for the next attempt.
                    If m_FormMode = FormModeEnum.Enum_Add Then txtID.Text = "<< AUTO NUMBER >>"
                    MsgBox("Save Fail", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Returns to browse mode and reloads the selected list row, dropping unsaved changes. After an
    ''' Add, this shows again the document that was selected before it.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            lblMode.Text = ""
            SetObjectMode(True)
            dg1_CurrentCellChanged(dg1, Nothing)
            m_FormMode = FormModeEnum.Enum_None
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Adds one line per zone of the item, with the zone's current selling price as the start
    ''' value; zones already listed for the item are skipped.
    ''' </summary>
    Private Sub btnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddItem.Click
        Dim l_clsMaster As New clsMaster
        Dim l_dsData As DataSet
        Dim l_blnFound As Boolean
        Try
            ' Checks the typed ID and fills the name in the same call.
            If Not GetItemInfo() Then
                MsgBox("Item must be filled", MsgBoxStyle.Information, "Add Item")
                txtItemID.Focus()
                Exit Sub
            End If
            l_dsData = l_clsMaster.GET_ITEM_ZONE(Trim(txtItemID.Text))
            With l_dsData.Tables(0)
                If .Rows.Count = 0 Then
                    MsgBox("Item has no active zone", MsgBoxStyle.Information, "Add Item")
                    Exit Sub
                End If
                ' A zone is skipped when any existing line has the same item ID and zone ID.
                ' Adding the same item twice therefore adds only missing zones, and prices already
                ' typed stay as they are.
                For I As Integer = 0 To .Rows.Count - 1
                    l_blnFound = False
                    For j As Integer = 0 To dg2.RowCount - 1
                        If Trim(dg2(1, j).Value) = Trim(.Rows(I)("ItemId")) And Trim(dg2(3, j).Value) = Trim(.Rows(I)("ZoneID")) Then l_blnFound = True : Exit For
                    Next
                    If Not l_blnFound Then
                        AddDetailRow(Trim(.Rows(I)("ItemId") & ""), Trim(.Rows(I)("ItemName") & ""), Trim(.Rows(I)("ZoneID") & ""),
                                     Trim(.Rows(I)("ZoneName") & ""), pc_FixNull(.Rows(I)("SellingPrice"), 0))
                    End If
                Next
            End With
            ' Clears the entry fields for the next item. This is reached only after a successful
            ' lookup with at least one zone.
            txtItemID.Text = ""
            txtItemName.Text = ""
            txtItemID.Focus()
            l_clsMaster = Nothing
        Catch ex As Exception
            l_clsMaster = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Removes the current detail line. Nothing happens on an empty grid.
    ''' </summary>
    Private Sub btnDelItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelItem.Click
        Try
            If dg2.RowCount <= 0 Then Exit Sub
            dg2.Rows.RemoveAt(dg2.CurrentRow.Index)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtItemID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtItemID.KeyDown
        ' F1 opens the item search.
        If e.KeyCode = Keys.F1 Then BrowseItem()
    End Sub

    Private Sub txtItemID_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtItemID.KeyPress
        ' With a blank ID, the search opens first. The add runs in any case, so cancelling the
        ' search ends in the "Item must be filled" message.
        If Asc(e.KeyChar) = Keys.Enter Then
            If Trim(txtItemID.Text) = "" Then BrowseItem()
            btnAddItem_Click(btnAddItem, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' On Error Resume Next covers the case of no current row: reading its index fails, the
    ''' assignment is skipped, txtID stays "" and InsertData leaves the form blank.
    ''' </summary>
    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1(1, dg1.CurrentRow.Index).Value)
        InsertData()
    End Sub

    ''' <summary>
    ''' Goes through the same permission and posting checks as the Edit button.
    ''' </summary>
    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        btnEdit_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Keeps column 0 equal to the 1-based row index and writes it only when it differs. After row
    ''' 2 of 3 is removed, the former row 3 shows 2.
    ''' </summary>
    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        If e.RowIndex >= 0 AndAlso Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
    End Sub

    ''' <summary>
    ''' Numbers the detail lines the same way, so they renumber after btnDelItem removes a row.
    ''' </summary>
    Private Sub dg2_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        If e.RowIndex >= 0 AndAlso Convert.ToString(dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg2.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
    End Sub

    ''' <summary>
    ''' Refills the list using the current search text.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        InsertGrid()
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        ' Enter in the search box runs the same search as the button.
        If Asc(e.KeyChar) = Keys.Enter Then btnSearch_Click(btnSearch, Nothing)
    End Sub
End Class

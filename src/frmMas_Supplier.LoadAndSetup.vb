Partial Public Class frmMas_Supplier
    ' Load and the helpers that the other frmMas_Supplier parts call (list, blank, combos, mode,
    ' item lookup on the price-list tab), in the style of the other master forms.

    Private Sub frmMas_Supplier_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Combos are bound before InsertBlank, because binding a DataSource selects its first row
        ' and InsertBlankTabPL then clears cboPLUOM back to no selection; browse mode is set
        ' before the supplier list is filled.
        Try
            ' pnlSave takes pnlBtn's position, and SetObjectMode shows only one of the two panels,
            ' so they occupy the same spot on screen.
            pnlSave.Top = pnlBtn.Top
            lblMode.Text = ""
            ' The copy-price, area-tick and export handlers in frmMas_Supplier.CopyAndExport.vb carry no Handles.
            AddHandler btnCopyPrice.Click, AddressOf btnCopyPrice_Click
            AddHandler btnProcess.Click, AddressOf btnProcess_Click
            AddHandler btnCancelCopy.Click, AddressOf btnCancelCopy_Click
            AddHandler dg3.CellValueChanged, AddressOf dg3_CellValueChanged
            AddHandler btnExport.Click, AddressOf btnExport_Click
            InsertCbo()
            InsertBlank()
            SetObjectMode(True)
            InsertGrid()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ' In browse mode an activation lists the suppliers again, so one added meanwhile shows.
    Private Sub frmMas_Supplier_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' A message box of this form closing activates it too: the supplier shown before stays the
        ' current one, and a box shown by this refresh does not start another one.
        Static blnBusy As Boolean
        If blnBusy Then Exit Sub
        Try
            blnBusy = True
            ' Only browse mode rebuilds the list; in add or edit mode the grid is disabled and the
            ' details being typed are left alone.
            If m_FormMode = FormModeEnum.Enum_None Then
                ' The shown ID is read before InsertGrid rebuilds dg1, so that the same supplier
                ' can be made current again afterwards.
                Dim strID As String = Trim(txtID.Text)
                InsertGrid()
                For i As Integer = 0 To dg1.RowCount - 1
                    ' Column 2 holds the trimmed SupplierId, and the first match becomes current;
                    ' if the supplier is no longer listed, the current cell stays where the
                    ' rebuild left it.
                    If Trim(dg1.Item(2, i).Value) = strID Then dg1.CurrentCell = dg1.Item(2, i) : Exit For
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        Finally
            blnBusy = False
        End Try
    End Sub

    Private Sub InsertBlank()
        Try
            ' Only TextBoxes that sit directly in TabPData are cleared; text boxes inside nested
            ' containers are not reached by this loop.
            For Each ctls As Control In TabPData.Controls
                If TypeOf ctls Is TextBox Then CType(ctls, TextBox).Text = ""
            Next
            ' Both dates take the server's time, not the local clock.
            dtpRegisterDate.Value = pc_GetServerDateTime()
            dtpContractDate.Value = pc_GetServerDateTime()
            ' The numeric fields reset to 0 rather than blank, so the CDbl conversions in SaveData
            ' get a number.
            txtTOP.Text = 0
            txtDiscRate.Text = 0
            txtPPN.Text = 0
            chkStsActive.Checked = True
            lblEntry.Text = ""
            lblUpdate.Text = ""
            ' Only the price-list grid is emptied here; the area grid dg3 is rebuilt by
            ' insertChkBlank.
            dg2.Rows.Clear()
            InsertBlankTabPL()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub InsertBlankTabPL()
        Try
            txtPLIDItem.Text = ""
            txtPLNameItem.Text = ""
            dtpPLStartDate.Value = pc_GetServerDateTime()
            dtpPLEndDate.Value = pc_GetServerDateTime()
            txtPLDisc.Text = 0
            txtPLPrice.Text = 0
            ' The order multiple defaults to 1, which is the same fallback GetItemInfo uses for a
            ' null QtyMultiplyOrder.
            txtPLQtyMultiplyOrder.Text = 1
            cboPLUOM.SelectedIndex = -1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub InsertCbo()
        Dim clsM As New clsMaster
        Try
            cboSubRegion.DataSource = clsM.GET_SUBREGION("", "", "", "", "").Tables(0)
            cboSubRegion.DisplayMember = "SubRegionName"
            cboSubRegion.ValueMember = "SubRegionID"

            cboBank.DataSource = clsM.GET_BANK("", "", "", "").Tables(0)
            cboBank.DisplayMember = "BankName"
            cboBank.ValueMember = "BankID"

            cboPLUOM.DataSource = clsM.GET_UOM("", "").Tables(0)
            cboPLUOM.DisplayMember = "UOM"
            cboPLUOM.ValueMember = "UOM"

            ' cboPLUOMEdit gets its own table from a second call, so the two UOM combos do not
            ' share a binding position and picking a value in one does not move the other.
            cboPLUOMEdit.DataSource = clsM.GET_UOM("", "").Tables(0)
            cboPLUOMEdit.DisplayMember = "UOM"
            cboPLUOMEdit.ValueMember = "UOM"
            clsM = Nothing
        Catch ex As Exception
            clsM = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' True is browse mode (list and search usable, details read-only); False is add/edit mode.
    ''' </summary>
    Private Sub SetObjectMode(ByVal pi_blnActive As Boolean)
        Try
            dg1.Enabled = pi_blnActive
            pnlBtn.Visible = pi_blnActive
            txtSearch.Enabled = pi_blnActive
            btnSearch.Enabled = pi_blnActive
            pnlSave.Visible = Not pi_blnActive
            ' Esc maps to btnExit in browse mode and to btnCancel in add or edit mode.
            CancelButton = IIf(pi_blnActive, btnExit, btnCancel)

            For Each ctls As Control In TabPData.Controls
                If TypeOf ctls Is TextBox Then
                    ' TextBoxes become read-only instead of disabled, so their text can still be
                    ' selected and copied while browsing.
                    CType(ctls, TextBox).ReadOnly = pi_blnActive
                ElseIf TypeOf ctls Is ComboBox Or TypeOf ctls Is DateTimePicker Or TypeOf ctls Is CheckBox Then
                    ctls.Enabled = Not pi_blnActive
                End If
            Next
            ' txtID is enabled only outside browse mode; btnAdd_Click enables it again after this
            ' call.
            txtID.Enabled = Not pi_blnActive

            pnlPLInput.Enabled = Not pi_blnActive
            ' Every call, in either mode, returns the price-list tab to its input panel and hides
            ' the edit and copy panels.
            pnlPLInput.Visible = True
            pnlPLEdit.Visible = False
            pnlCopy.Visible = False
            dg3.ReadOnly = pi_blnActive
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub InsertGrid()
        Dim dsTemp As DataSet
        Dim clsM As New clsMaster
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Only the search text is passed as a filter, so clearing txtSearch lists suppliers
            ' without a name filter.
            dsTemp = clsM.GET_SUPPLIER("", "", "", "", Trim(txtSearch.Text), "", False)
            dg1.Rows.Clear()
            With dsTemp.Tables(0)
                For i As Integer = 0 To .Rows.Count - 1
                    dg1.Rows.Add()
                    ' pc_FixNull turns a null Active into 0, so such a supplier shows unticked;
                    ' column 0 is left unset.
                    dg1(1, i).Value = IIf(pc_FixNull(.Rows(i)("Active"), 0) = 1, True, False)
                    dg1(2, i).Value = Trim(.Rows(i)("SupplierId") & "")
                    dg1(3, i).Value = Trim(.Rows(i)("SupplierName") & "")
                Next
            End With
            ' The handler is called directly with Nothing for e, so the details follow whatever
            ' row is current after the rebuild.
            dg1_CurrentCellChanged(dg1, Nothing)
            clsM = Nothing
            dsTemp = Nothing
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            clsM = Nothing
            dsTemp = Nothing
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub BrowseItem()
        Try
            With frmSearch_Item
                If .SetFormSearchItem("", "", "", "", "", "", "1", "", "", False, "") Then
                    .ShowDialog()
                    ' An empty p_strID means nothing was picked, so the price-list fields keep
                    ' their values.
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

    ''' <summary>
    ''' Looks up the typed item on the price-list tab; fills the name and order UOM. Returns False
    ''' when the code is blank or unknown.
    ''' </summary>
    Private Function GetItemInfo() As Boolean
        Dim clsM As New clsMaster
        Dim ds As DataSet
        ' The name is cleared first, so a blank or unknown code leaves it empty while the UOM and
        ' multiple keep their earlier values.
        txtPLNameItem.Text = ""
        If Trim(txtPLIDItem.Text) = "" Then Return False
        Try
            ds = clsM.GET_ITEM(Trim(txtPLIDItem.Text), 1, "", "", "", "", "", "", "", "", "", "")
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    txtPLIDItem.Text = Trim(.Rows(0)("ItemId") & "")
                    txtPLNameItem.Text = Trim(.Rows(0)("ItemName") & "")
                    ' A null gives 1; "#0" drops the decimals with rounding, so 12 shows as "12"
                    ' and 2.6 shows as "3".
                    txtPLQtyMultiplyOrder.Text = Format(pc_FixNull(.Rows(0)("QtyMultiplyOrder"), 1), "#0")
                    cboPLUOM.SelectedValue = Trim(pc_FixNull(.Rows(0)("UOMOrder"), "") & "")
                    Return True
                End If
            End With
            ' Reaching this point means no item row was found; the name has already been blanked
            ' at the start.
            Return False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

End Class

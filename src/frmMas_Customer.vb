''' <summary>
''' Maintains customer master records. A search grid (dg1) lists customers, and moving its current
''' cell loads the chosen record into the detail fields through InsertData. Add and Edit switch the
''' form into an input mode with SetObjectMode(False) and record the mode in m_FormMode. Save runs
''' IsValid and then SaveData, which sends the customer row plus the ticked branches in dg2 to
''' clsMaster as an insert or an update, depending on m_FormMode. Cancel or a successful save
''' returns to browse mode and reloads the selected row. A separate Excel import path reads sheet
''' rows into the same customer template and inserts them in one call.
''' </summary>
Public Class frmMas_Customer
    ''' <summary>
    ''' Holds the current mode: Enum_Add, Enum_Edit, or the enum's zero value after Cancel. SaveData
    ''' and IsValid branch on it, so it must be set before SetObjectMode(False) opens the input
    ''' panel.
    ''' </summary>
    Dim m_FormMode As FormModeEnum

    Private Sub frmMas_Customer_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            If m_FormMode = 0 Then
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub frmMas_Customer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The save panel is placed exactly over the button panel. SetObjectMode shows one and
            ' hides the other, so the two appear to swap in place.
            pnlSave.Top = pnlBtn.Top
            lblMode.Text = ""
            InsertBlank()
            btnAdd.Visible = False
            btnImport.Visible = False
            txtAddress.Enabled = False
            txtEmail1.Enabled = False
            txtEmail2.Enabled = False
            txtEmail3.Enabled = False
            txtFax1.Enabled = False
            txtFax2.Enabled = False
            txtName.Enabled = False
            txtPhone1.Enabled = False
            txtPhone2.Enabled = False
            txtPICName.Enabled = False
            txtPlafond.Enabled = False
            txtRemark.Enabled = False
            txtID.Enabled = False
            dtpRegisterDate.Enabled = False
            dtpContractDate.Enabled = False
            chkStsActive.Enabled = False

            ' The form starts in browse mode: the grid and search are live, and the detail fields
            ' are read-only.
            SetObjectMode(True)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#Region "Function & SUb"
    ''' <summary>
    ''' Resets the detail area to a new-record state. It blanks every TextBox directly inside
    ''' pnlData2, sets both dates to the server time, sets the credit amount to 0, ticks Active and
    ''' clears the audit labels. Controls outside pnlData2 are left alone.
    ''' </summary>
    Private Sub InsertBlank()
        Try
            Dim ctls As Control
            For Each ctls In pnlData2.Controls
                If TypeOf ctls Is TextBox Then
                    CType(ctls, TextBox).Text = ""
                End If
            Next

            dtpRegisterDate.Value = pc_GetServerDateTime
            dtpContractDate.Value = pc_GetServerDateTime

            txtPlafond.Text = 0

            chkStsActive.Checked = True

            lblEntry.Text = ""
            lblUpdate.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the form between browse (True) and input (False). In browse, the grid, search and
    ''' button panel are usable, the detail text boxes are read-only, the dates, Active box and
    ''' branch tick column are locked, the save panel is hidden, and Esc maps to Exit. Input mode is
    ''' the exact inverse, with Esc mapped to Cancel.
    ''' </summary>
    Private Sub SetObjectMode(ByVal pi_blnActive As Boolean)
        Try
            dg1.Enabled = pi_blnActive
            pnlBtn.Visible = pi_blnActive
            txtSearch.Enabled = pi_blnActive
            btnSearch.Enabled = pi_blnActive
            ' Setting CancelButton decides which button the Esc key presses, so Esc leaves the
            ' form when browsing and cancels the edit when in input mode.
            If pi_blnActive Then
                CancelButton = btnExit
            Else
                CancelButton = btnCancel
            End If
            Dim ctls As Object
            ' Only ReadOnly is switched here, not Enabled, so each text box keeps whatever Enabled
            ' state it already had.
            For Each ctls In pnlData2.Controls
                If TypeOf ctls Is TextBox Then
                    CType(ctls, TextBox).ReadOnly = pi_blnActive
                End If
            Next
            dtpRegisterDate.Enabled = Not pi_blnActive
            dtpContractDate.Enabled = Not pi_blnActive
            chkStsActive.Enabled = Not pi_blnActive
            dg2_Check.ReadOnly = pi_blnActive
            dg2_Check.Visible = Not pi_blnActive

            txtSearch.ReadOnly = Not pi_blnActive
            pnlSave.Visible = Not pi_blnActive
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Refills dg1 from GET_CUSTOMER, filtered by the trimmed search text. Column 0 is left for the
    ''' row number that dg1_RowPrePaint writes. Column 1 holds Active, column 2 the ID and column 3
    ''' the name.
    ''' </summary>
    Private Sub InsertGrid()
        Dim dsTemp As DataSet
        Dim clsM As New clsMaster
        Dim strSearch As String
        Try
            Me.Cursor = Cursors.WaitCursor
            strSearch = Trim(txtSearch.Text)
            dsTemp = clsM.GET_CUSTOMER("", "", "", "", strSearch, "")
            dg1.Rows.Clear()
            With dsTemp.Tables(0)
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        dg1.Rows.Add()
                        ' A null Active shows as unticked. Any value other than 1 also shows
                        ' unticked, so for example 0 or 2 both give False.
                        If IsDBNull(.Rows(i)("Active")) Then
                            dg1(1, i).Value = False
                        Else
                            dg1(1, i).Value = IIf(.Rows(i)("Active") = 1, True, False)
                        End If
                        dg1(2, i).Value = Trim(.Rows(i)("CustomerId") & "")
                        dg1(3, i).Value = Trim(.Rows(i)("CustomerName") & "")
                    Next
                End If
            End With
            ' Loads the detail for whichever row is now current. If the search returned nothing,
            ' that call clears txtID, and InsertData then blanks the form.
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

    ''' <summary>
    ''' Fills dg2 for a new customer with every branch from GET_BRANCH1, all unticked, so the user
    ''' ticks the branches to attach.
    ''' </summary>
    Private Sub InsertGridBranchBlank()
        Dim dsTemp As DataSet
        Dim clsM As New clsMaster
        Try
            dsTemp = clsM.GET_BRANCH1("", 1, "", "", "", "", "", "", False)
            dg2.Rows.Clear()
            With dsTemp.Tables(0)
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        dg2.Rows.Add()
                        dg2(0, i).Value = False
                        dg2(1, i).Value = Trim(.Rows(i)("BranchId"))
                        dg2(2, i).Value = Trim(.Rows(i)("BranchName"))
                    Next
                End If
            End With
            clsM = Nothing
            dsTemp = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsM = Nothing
            dsTemp = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Fills dg2 for editing from GET_CUSTBRANCH for the current ID. A row is ticked when its STS
    ''' is 1 and unticked for any other value. This replaces whatever list InsertData put in dg2.
    ''' </summary>
    Private Sub InsertGridBranch()
        Dim dsTemp As DataSet
        Dim clsM As New clsMaster
        Try
            dsTemp = clsM.GET_CUSTBRANCH(Trim(txtID.Text))

            dg2.Rows.Clear()
            With dsTemp.Tables(0)
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        dg2.Rows.Add()
                        dg2(0, i).Value = IIf(.Rows(i)("STS") = 1, True, False)
                        dg2(1, i).Value = Trim(.Rows(i)("BranchId"))
                        dg2(2, i).Value = Trim(.Rows(i)("BranchName"))
                    Next
                End If
            End With
            clsM = Nothing
            dsTemp = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsM = Nothing
            dsTemp = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Loads one customer into the detail fields. It always blanks the form and dg2 first, so an
    ''' empty ID leaves a clean form. It then lists the customer's branches in dg2, unticked.
    ''' </summary>
    Private Sub InsertData()
        Dim dsTemp As DataSet
        Dim clsM As New clsMaster
        Dim strId As String
        Dim numRow As Integer
        Dim strSearch As String

        Try
            ' The ID is captured before InsertBlank runs, because that blanking empties the
            ' panel's text boxes.
            strId = Trim(txtID.Text)
            InsertBlank()
            dg2.Rows.Clear()
            If strId = "" Then Exit Sub

            strSearch = Trim(txtSearch.Text)
            dsTemp = clsM.GET_CUSTOMER(strId, "", "", "", "", "")
            With dsTemp.Tables(0)
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        txtID.Text = Trim(.Rows(i)("CustomerId") & "")
                        txtName.Text = Trim(.Rows(i)("CustomerName") & "")
                        ' pc_FixNull substitutes 0 for a null Active, so a null shows the box
                        ' unticked.
                        chkStsActive.Checked = IIf(pc_FixNull(.Rows(i)("Active"), 0) = 1, True, False)
                        ' A null date falls back to 1 Jan 1990, because a DateTimePicker cannot
                        ' hold an empty value.
                        dtpRegisterDate.Value = pc_FixNull(.Rows(0)("RegisterDate"), "1 jan 1990")
                        dtpContractDate.Value = pc_FixNull(.Rows(0)("ContractDate"), "1 jan 1990")
                        txtPICName.Text = Trim(.Rows(i)("PICName") & "")
                        txtAddress.Text = Trim(.Rows(i)("Address") & "")
                        txtPhone1.Text = Trim(.Rows(i)("Phone1") & "")
                        txtPhone2.Text = Trim(.Rows(i)("Phone2") & "")
                        txtFax1.Text = Trim(.Rows(i)("Fax1") & "")
                        txtFax2.Text = Trim(.Rows(i)("Fax2") & "")
                        txtEmail1.Text = Trim(.Rows(i)("Email1") & "")
                        txtEmail2.Text = Trim(.Rows(i)("Email2") & "")
                        txtEmail3.Text = Trim(.Rows(i)("Email3") & "")
                        ' Shown with thousands grouping and no decimals; for example, 1500000
                        ' displays as "1,500,000".
                        txtPlafond.Text = Format(pc_FixNull(.Rows(i)("Plafond"), 0), "#,##0")
                        txtRemark.Text = Trim(.Rows(i)("Remark") & "")

                        ' The audit line appears only when a user name is stored. For example,
                        ' user "ADM" with entry date 5 Mar 2021 14:07 gives "Entry By : ADM,
                        ' 05-Mar-2021 14:07".
                        If Trim(pc_FixNull(.Rows(0)("EntryUser"), "")) <> "" Then
                            lblEntry.Text = "Entry By : " & Trim(.Rows(0)("EntryUser")) & ", " & Format(.Rows(0)("EntryDate"), "dd-MMM-yyyy HH:mm")
                        End If
                        If Trim(pc_FixNull(.Rows(0)("UpdateUser"), "")) <> "" Then
                            lblUpdate.Text = "Update By : " & Trim(.Rows(0)("UpdateUser")) & ", " & Format(.Rows(0)("UpdateDate"), "dd-MMM-yyyy HH:mm")
                        End If

                    Next
                End If
            End With

            dsTemp = clsM.GET_CUSTOMER_BRANCH(strId, "", "")
            With dsTemp.Tables(0)
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        dg2.Rows.Add()
                        dg2(0, i).Value = False
                        dg2(1, i).Value = Trim(.Rows(i)("BranchId"))
                        dg2(2, i).Value = Trim(.Rows(i)("BranchName"))
                    Next
                End If
            End With

            clsM = Nothing
            dsTemp = Nothing
        Catch ex As Exception
            clsM = Nothing
            dsTemp = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Checks the input in order: ID present, ID not already stored (Add mode only), then name
    ''' present. It stops at the first failure, shows a message and puts focus on the offending box.
    ''' Any exception counts as invalid.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim dsTemp As DataSet
        Dim clsM As New clsMaster
        Dim StrCaption As String = "Save Customer"
        Try
            If Trim(txtID.Text) = "" Then
                MsgBox(lblID.Text & " must be filled", MsgBoxStyle.Information, StrCaption)
                txtID.Focus()
                Return False
            End If

            ' The duplicate lookup runs only when adding. In Edit mode txtID is disabled, so the
            ' key cannot be changed to clash with another record.
            If m_FormMode = FormModeEnum.Enum_Add Then
                dsTemp = clsM.GET_CUSTOMER(Trim(txtID.Text), "", "", "", "", "")
                If dsTemp.Tables(0).Rows.Count > 0 Then
                    MsgBox(lblID.Text & " Duplicate Input", MsgBoxStyle.Information, StrCaption)
                    clsM = Nothing
                    dsTemp = Nothing
                    txtID.Focus()
                    Return False
                End If
                clsM = Nothing
                dsTemp = Nothing
            End If


            If Trim(txtName.Text) = "" Then
                MsgBox(lblName.Text & " must be filled", MsgBoxStyle.Information, StrCaption)
                txtName.Focus()
                Return False
            End If

        Catch ex As Exception
            clsM = Nothing
            dsTemp = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Builds a one-row customer DataSet and a branch DataSet from the screen, then calls
    ''' INSERT_CUSTOMER or UPDATE_CUSTOMER depending on m_FormMode. It returns that call's result.
    ''' If the mode is neither Add nor Edit, the function value stays False.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim dsTemp As DataSet
        Dim dsTemp2 As DataSet

        Dim clsM As New clsMaster
        Dim i As Integer


        Try
            Me.Cursor = Cursors.WaitCursor

            dsTemp = pc_GetDSTemplate("M_Customer")
            With dsTemp.Tables(0)
                ' The new row is addressed as index 0 afterwards, so this relies on the template
                ' table coming back with no rows.
                .Rows.Add()
                .Rows(0)("CustomerId") = Trim(txtID.Text)
                .Rows(0)("CustomerName") = Trim(txtName.Text)
                .Rows(0)("RegisterDate") = dtpRegisterDate.Value
                .Rows(0)("ContractDate") = dtpContractDate.Value
                .Rows(0)("PICName") = Trim(txtPICName.Text)
                .Rows(0)("Address") = Trim(txtAddress.Text)
                .Rows(0)("Phone1") = Trim(txtPhone1.Text)
                .Rows(0)("Phone2") = Trim(txtPhone2.Text)
                .Rows(0)("Fax1") = Trim(txtFax1.Text)
                .Rows(0)("Fax2") = Trim(txtFax2.Text)
                .Rows(0)("Email1") = Trim(txtEmail1.Text)
                .Rows(0)("Email2") = Trim(txtEmail2.Text)
                .Rows(0)("Email3") = Trim(txtEmail3.Text)
                ' CDbl turns the formatted credit text back into a number before storing it.
                .Rows(0)("Plafond") = CDbl(txtPlafond.Text)
                .Rows(0)("Active") = IIf(chkStsActive.Checked, 1, 0)
                .Rows(0)("Remark") = Trim(txtRemark.Text)
                ' Entry and update audit fields are both filled here. Each pc_GetServerDateTime
                ' call fetches the server time separately.
                .Rows(0)("EntryUser") = G_strUserID
                .Rows(0)("EntryDate") = pc_GetServerDateTime

                .Rows(0)("UpdateUser") = G_strUserID
                .Rows(0)("UpdateDate") = pc_GetServerDateTime

            End With

            dsTemp2 = pc_GetDSTemplate("M_CustomerBranch")

            ' Only ticked rows of dg2 become branch rows, and nNumRow tracks the index of the next
            ' one. For example, with five branches where the 2nd and 4th are ticked, rows 0 and 1
            ' receive those two BranchIds. With nothing ticked, dsTemp2 stays empty.
            If dg2.RowCount > 0 Then
                With dsTemp2.Tables(0)
                    Dim nNumRow As Integer = 0
                    For i = 0 To dg2.RowCount - 1
                        If dg2(0, i).Value = True Then
                            .Rows.Add(nNumRow)
                            .Rows(nNumRow)("CustomerId") = Trim(txtID.Text)
                            .Rows(nNumRow)("BranchId") = Trim(dg2(1, i).Value)
                            .Rows(nNumRow)("UpdateUser") = G_strUserID
                            .Rows(nNumRow)("UpdateDate") = pc_GetServerDateTime
                            nNumRow = nNumRow + 1
                        End If
                    Next
                End With
            End If

            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    SaveData = clsM.INSERT_CUSTOMER(dsTemp, dsTemp2)
                Case FormModeEnum.Enum_Edit
                    SaveData = clsM.UPDATE_CUSTOMER(dsTemp, dsTemp2)
            End Select

            clsM = Nothing
            dsTemp = Nothing
            Me.Cursor = Cursors.Default

            Return SaveData
        Catch ex As Exception
            clsM = Nothing
            dsTemp = Nothing
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Looks up an item by the ID in po_txtId and writes its ItemName into po_txtName. It returns
    ''' True only when a row is found. An empty ID returns False without querying, and any error
    ''' also returns False with no message.
    ''' </summary>
    Private Function GetItemInfo(ByVal po_txtId As TextBox, ByVal po_txtName As TextBox) As Boolean
        Dim dsTemp As DataSet
        Dim clsM As New clsMaster
        If Trim(po_txtId.Text) = "" Then
            Return False
        End If
        Try
            dsTemp = clsM.GET_ITEM(Trim(po_txtId.Text), 1, 0, "", "", "", "", "", "", "", "", "")

            ' The name box is cleared before the check, so a lookup that finds nothing leaves it
            ' empty rather than showing a previous item.
            po_txtName.Text = ""
            With dsTemp.Tables(0)
                If .Rows.Count > 0 Then
                    po_txtName.Text = Trim(.Rows(0)("ItemName"))
                    Return True
                End If
            End With
            Return False

        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Enters Add mode. The form is blanked, every branch is listed unticked, the input panel opens
    ''' and focus goes to the editable ID box.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            lblMode.Text = "FORM MODE ADD NEW DATA"
            m_FormMode = FormModeEnum.Enum_Add
            InsertBlank()
            InsertGridBranchBlank()
            SetObjectMode(False)
            txtID.Enabled = True
            txtID.Focus()
            ' SetObjectMode(False) has just enabled the Active box. Re-ticking and locking it
            ' means a new customer is always saved as active.
            chkStsActive.Checked = True
            chkStsActive.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    ''' <summary>
    ''' Enters Edit mode for the customer in txtID. It does nothing when no customer is selected.
    ''' The detail is reloaded from the database first, so the edit starts from stored values, not
    ''' from whatever was left on screen.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Try
            If Trim(txtID.Text) = "" Then Exit Sub
            InsertData()
            InsertGridBranch()
            lblMode.Text = "FORM MODE EDIT DATA"
            m_FormMode = FormModeEnum.Enum_Edit
            SetObjectMode(False)
            ' The key is locked during editing because the update is identified by this ID.
            txtID.Enabled = False
            txtName.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected customer after a Yes/No confirmation that shows the ID and the name
    ''' from dg1 column 3. A False result from DELETE_CUSTOMER is reported as the customer still
    ''' being in use elsewhere, and the grid is refreshed only on success.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim clsM As clsMaster
        Try
            If Trim(txtID.Text) = "" Then Exit Sub

            If MsgBox("Are you sure to Delete This Customer : " & Trim(txtID.Text) & " - " & Trim(dg1(3, dg1.CurrentRow.Index).Value) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Customer") = MsgBoxResult.Yes Then
                clsM = New clsMaster
                If clsM.DELETE_CUSTOMER(Trim(txtID.Text)) Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    InsertGrid()
                Else
                    MsgBox("Customer can not Delete" & vbCr & "Customer had been used in other function", MsgBoxStyle.Information)
                End If
                clsM = Nothing
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Dispose closes the form and releases it, so it cannot be shown again afterward.
        Me.Dispose()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' IsValid shows its own messages, so a False result simply ends the click. SaveData
            ' failures are reported here as "Save Fail".
            If IsValid() Then
                If SaveData() Then
                    MsgBox("Save Success", MsgBoxStyle.Information)
                    ' Going back to browse reloads the saved record, and dg1 is re-queried after it.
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

    ''' <summary>
    ''' Returns to browse mode and discards any unsaved input by reloading the current grid row from
    ''' the database.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            lblMode.Text = ""
            SetObjectMode(True)
            txtID.Enabled = True

            dg1_CurrentCellChanged(dg1, Nothing)

            ' Assigning Nothing to an enum gives its zero value, which clears the Add or Edit
            ' mode.
            m_FormMode = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    Private Sub dg1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' A double-click goes through the same path as Edit. txtID already holds the clicked
            ' customer, because changing the current cell set it.
            btnEdit_Click(Nothing, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the current row's ID (column 2) into txtID and loads its detail.
    ''' </summary>
    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        ' When dg1 has no current row, reading CurrentRow fails and the error is skipped. txtID
        ' then stays empty, and InsertData just blanks the form.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1(2, dg1.CurrentRow.Index).Value)
        InsertData()
    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            ' Writes a 1-based row number into column 0, so row index 4 shows 5. It writes only
            ' when the text differs, so the cell is not reassigned on every paint.
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            InsertGrid()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' Keys.Enter is 13, the character code of the Enter key in KeyPress, so pressing Enter
            ' in the search box runs the search.
            If Asc(e.KeyChar) = Keys.Enter Then btnSearch_Click(btnSearch, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Enter moves through the fields in this order: ID, name, register date, contract date, PIC
    ''' name, then address.
    ''' </summary>
    Private Sub txtID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            If Asc(e.KeyChar) = Keys.Enter Then txtName.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            If Asc(e.KeyChar) = Keys.Enter Then dtpRegisterDate.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpRegisterDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            If Asc(e.KeyChar) = Keys.Enter Then dtpContractDate.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpContractDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            If Asc(e.KeyChar) = Keys.Enter Then txtPICName.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtPICName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            If Asc(e.KeyChar) = Keys.Enter Then txtAddress.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Enter moves on to the next field. For any other key, a True result from pc_InputPhone marks
    ''' the key handled, so the box drops that character. The phone and fax handlers below follow
    ''' the same pattern.
    ''' </summary>
    Private Sub txtPhone1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtPhone2.Focus()
            Else
                e.Handled = pc_InputPhone(e.KeyChar)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtPhone2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtFax1.Focus()
            Else
                e.Handled = pc_InputPhone(e.KeyChar)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtFax1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtFax2.Focus()
            Else
                e.Handled = pc_InputPhone(e.KeyChar)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtFax2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtEmail1.Focus()
            Else
                e.Handled = pc_InputPhone(e.KeyChar)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Enter moves from the first email to the second, then the third, and then to the credit
    ''' amount.
    ''' </summary>
    Private Sub txtEmail1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            If Asc(e.KeyChar) = Keys.Enter Then txtEmail2.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtEmail2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            If Asc(e.KeyChar) = Keys.Enter Then txtEmail3.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtEmail3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            If Asc(e.KeyChar) = Keys.Enter Then txtPlafond.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtPlafond_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtRemark.Focus()
            Else
                ' For keys other than Enter, a True result from pc_InputNumeric marks the key
                ' handled, so the character is discarded.
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Reformats the credit amount when focus leaves it. For example, "1500000" becomes
    ''' "1,500,000", and text that is not numeric leaves the value at 0, so it shows "0".
    ''' </summary>
    Private Sub txtPlafond_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim nYear As Double
        Try
            If IsNumeric(txtPlafond.Text) Then nYear = txtPlafond.Text
            txtPlafond.Text = Format(nYear, "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Dim dlgFile As New OpenFileDialog
        Dim strFile As String = ""
        dlgFile.Title = "Import File Excel"
        dlgFile.InitialDirectory = "C:\"
        dlgFile.Filter = "Excel File 2007 (*.xlsx)|*.xlsx|Excel File 2003 (*.xls)|*.xls"
        dlgFile.FilterIndex = 1
        dlgFile.RestoreDirectory = True
        ' Nothing happens unless the user confirms a file. The wait cursor is reset here after
        ' importExcel returns.
        If dlgFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim dtTable As New DataTable
            Dim DsTemp As New DataSet
            ' The sheet is read through Excel in importExcel, which reports its own errors; no OLE DB
            ' connection is opened (none is needed, and Mono has no OLE DB).
            Me.Cursor = Cursors.WaitCursor
            strFile = dlgFile.FileName
            importExcel(strFile)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' These are held at form level so the error path in importExcel can close the workbook and
    ''' quit the Excel instance that the Try block opened.
    ''' </summary>
    Dim xlApp As Microsoft.Office.Interop.Excel.Application
    Dim xlWBook As Microsoft.Office.Interop.Excel.Workbook
    Dim xlWSht As Microsoft.Office.Interop.Excel.Worksheet

    ''' <summary>
    ''' Imports customers from the first sheet of an Excel workbook. Row 1 is treated as a header,
    ''' and reading runs down from row 2 until column A is blank. Collected rows are inserted
    ''' together in a single INSERT_CUSTOMER call with an empty branch set, and Excel is closed on
    ''' both the normal and the error path.
    ''' </summary>
    Public Sub importExcel(ByVal pi_str As String)
        Dim clsM As New clsMaster
        Dim strTitle As String = "Import Excel File"
        Dim blnRes As Boolean = False
        Dim dsCustomer As DataSet
        Dim dsCustBranch As DataSet

        Try
            xlWBook = Nothing
            xlApp = New Microsoft.Office.Interop.Excel.ApplicationClass
            xlWBook = xlApp.Workbooks.Open(Trim(pi_str))
            xlWSht = xlWBook.Sheets(1)

            Dim intCol As Long = 1
            Dim intRow As Long = 2
            Dim nNumRow As Integer = 0

            dsCustomer = pc_GetDSTemplate("M_Customer")
            dsCustBranch = pc_GetDSTemplate("M_CustomerBranch")
            Dim dsTemp As DataSet
            While Trim(xlWSht.Cells(intRow, 1).value) <> ""
                Dim blnNext As Boolean
                Dim blnExists As Boolean

                blnNext = True
                ' Each sheet ID is looked up in the database. On a match, answering No stops
                ' reading, but rows already collected are still inserted. Answering Yes skips only
                ' that row. For example, if rows 2 to 4 are read, row 3 is a match and the answer
                ' is Yes, then rows 2 and 4 become template rows 0 and 1.
                dsTemp = clsM.GET_CUSTOMER(Trim(xlWSht.Cells(intRow, 1).value), "", "", "", "", "")
                If dsTemp.Tables(0).Rows.Count > 0 Then
                    If MsgBox("Customer Id '" & Trim(xlWSht.Cells(intRow, 1).value) & "' is Duplicated" & vbCr & "Do you want to continue next row?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, strTitle) = MsgBoxResult.No Then
                        Exit While
                    End If
                    blnNext = False
                Else
                    blnExists = False
                End If


                If blnNext Then
                    With dsCustomer.Tables(0)
                        .Rows.Add(nNumRow)
                        .Rows(nNumRow)("CustomerId") = Trim(xlWSht.Cells(intRow, 1).value)
                        .Rows(nNumRow)("CustomerName") = Trim(xlWSht.Cells(intRow, 2).value)

                        ' A blank contract date is stored as 1 Jan 1990, the same fallback
                        ' InsertData uses when a date is null.
                        If (Trim(xlWSht.Cells(intRow, 3).value)) = "" Then
                            .Rows(nNumRow)("ContractDate") = "1 jan 1990"
                        Else
                            .Rows(nNumRow)("ContractDate") = Trim(xlWSht.Cells(intRow, 3).value)
                        End If

                        .Rows(nNumRow)("PICName") = Trim(xlWSht.Cells(intRow, 4).value)
                        .Rows(nNumRow)("Address") = Trim(xlWSht.Cells(intRow, 5).value)
                        .Rows(nNumRow)("Phone1") = Trim(xlWSht.Cells(intRow, 6).value)
                        .Rows(nNumRow)("Phone2") = Trim(xlWSht.Cells(intRow, 7).value)
                        .Rows(nNumRow)("Fax1") = Trim(xlWSht.Cells(intRow, 8).value)
                        .Rows(nNumRow)("Email1") = Trim(xlWSht.Cells(intRow, 9).value)
                        ' CDbl throws if this cell cannot be converted to a number. That jumps to
                        ' the Catch before any insert is made, so nothing from the sheet is saved.
                        .Rows(nNumRow)("Plafond") = CDbl(xlWSht.Cells(intRow, 10).value)
                        .Rows(nNumRow)("Remark") = Trim(xlWSht.Cells(intRow, 11).value)
                        .Rows(nNumRow)("EntryUser") = G_strUserID
                        .Rows(nNumRow)("EntryDate") = pc_GetServerDateTime
                        ' Imported customers are always marked active, and the register and update
                        ' fields are not set here.
                        .Rows(nNumRow)("Active") = 1

                        nNumRow = nNumRow + 1
                    End With

                End If

                intRow += 1
            End While

            Dim blnResult As Boolean = False
            ' This message is shown whenever no row was collected, which includes a sheet with
            ' nothing under the header.
            If dsCustomer.Tables(0).Rows.Count > 0 Then
                blnResult = clsM.INSERT_CUSTOMER(dsCustomer, dsCustBranch)
            Else
                MsgBox("Customer Id is Duplicated", MsgBoxStyle.Information, strTitle)
            End If

            If blnResult Then
                ' After a successful insert, the detail area is reloaded for the ID currently in
                ' txtID.
                InsertData()
                MsgBox("Import Excel Completed", MsgBoxStyle.OkCancel, strTitle)
            End If

            dsCustomer = Nothing
            dsCustBranch = Nothing
            xlWSht = Nothing
            Me.Cursor = Cursors.WaitCursor
            xlWBook.Close()
            ' Handing control back to the user before Quit lets Excel close normally instead of
            ' being left running under automation.
            xlApp.UserControl = True
            xlApp.Quit()
        Catch ex As Exception
            clsM = Nothing
            dsCustomer = Nothing
            dsCustBranch = Nothing
            xlWSht = Nothing
            Me.Cursor = Cursors.WaitCursor
            ' Either object may still be Nothing if the error happened before Excel started or
            ' before the workbook opened, so each is checked before being closed.
            If xlWBook IsNot Nothing Then xlWBook.Close()
            If xlApp IsNot Nothing Then
                xlApp.UserControl = True
                xlApp.Quit()
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Me.Cursor = Cursors.Default
        End Try

    End Sub
End Class

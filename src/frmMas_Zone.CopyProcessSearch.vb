' Handles the copy, search, checkbox and Excel-import panel events of the zone master form. The
' process button loads either the branches or the items of the zone picked in cboCopyZone through
' clsMaster, depending on lblCopyFlag, into a newly built in-memory table, dsBranchGrid or
' dsItemGrid. The search buttons and checkbox handlers then read and update that table and redraw
' it through InsertBranchGrid or InsertItemGrid. Checkbox clicks in dg2 and dg3 are written back
' into the matching table row by ID.
Imports System
Imports System.Data

Partial Public Class frmMas_Zone
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a check/ID/name grid table from the chosen zone's data after a Yes confirmation. A
    ''' "No" answer leaves everything unchanged, and any exception is shown in a message box.
    ''' </summary>
    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        Dim rsZone As DataSet
        Dim X As Integer

        Dim clsZone As New clsMaster
        Dim I As Integer
        Dim J As Integer
        Try
            Dim Valid As Boolean
            ' A label text of "0" selects the branch copy, and any other value selects the item
            ' copy.
            If lblCopyFlag.Text = 0 Then
                Valid = MsgBox("Are you sure want to copy branches from this zone??" & vbCr & "Any modified branch details will be replaced", vbYesNo + vbQuestion, "Copy Branches From Zone") = vbYes
                If Valid = True Then
                    rsZone = clsZone.GET_ZONE_BRANCH(Trim(cboCopyZone.SelectedValue), False, "")

                    pnlData.Enabled = True

                    ' The table is rebuilt from scratch, so checks or edits made earlier in the
                    ' branch grid are discarded, which is what the prompt warns about.
                    dsBranchGrid = Nothing
                    dsBranchGrid = New DataSet
                    ' The table is afterwards reached only by index 0, so its name does not
                    ' matter.
                    dsBranchGrid.Tables.Add(0)
                    With dsBranchGrid.Tables(0)
                        .Columns.Add("Check", GetType(Boolean))
                        .Columns.Add("BranchID", GetType(String))
                        .Columns.Add("BranchName", GetType(String))
                    End With

                    With rsZone.Tables(0)
                        If .Rows.Count > 0 Then
                            For I = 0 To .Rows.Count - 1
                                ' Taking the count before Rows.Add gives the index of the row
                                ' about to be added. For example, with 3 rows already present, X
                                ' is 3 and the new row is Rows(3).
                                X = dsBranchGrid.Tables(0).Rows.Count
                                dsBranchGrid.Tables(0).Rows.Add()
                                ' An STS of 1 becomes checked, and any other value becomes
                                ' unchecked. A null STS is turned into 0 by pc_FixNull and so is
                                ' also unchecked.
                                dsBranchGrid.Tables(0).Rows(X).Item("Check") = IIf(pc_FixNull(.Rows(I).Item("STS"), 0) = 1, True, False)
                                dsBranchGrid.Tables(0).Rows(X).Item("BranchID") = Trim(.Rows(I).Item("BranchId"))
                                dsBranchGrid.Tables(0).Rows(X).Item("BranchName") = Trim(.Rows(I).Item("BranchName"))
                            Next
                        End If
                    End With

                    ' An empty search text redraws the grid with every copied branch.
                    InsertBranchGrid(dsBranchGrid, "")
                    MsgBox("Copy branches from zone done", vbInformation)
                    ' Calls the cancel-copy handler directly once the copy has been shown.
                    btnCancelCopy_Click(btnCancelCopy, Nothing)
                End If
            Else
                Valid = MsgBox("Are you sure want to copy items from this zone??" & vbCr & "Any modified item details will be replaced", vbYesNo + vbQuestion, "Copy Items From Zone") = vbYes
                If Valid = True Then
                    rsZone = clsZone.GET_ZONE_ITEM(Trim(cboCopyZone.SelectedValue), False, "", False)

                    pnlData.Enabled = True

                    ' As with branches, the whole item table is replaced, so earlier item checks
                    ' and prices are lost.
                    dsItemGrid = Nothing
                    dsItemGrid = New DataSet
                    dsItemGrid.Tables.Add(0)
                    With dsItemGrid.Tables(0)
                        .Columns.Add("Check", GetType(Boolean))
                        .Columns.Add("ItemID", GetType(String))
                        .Columns.Add("ItemName", GetType(String))
                        .Columns.Add("UOM", GetType(String))
                        .Columns.Add("SellingPrice", GetType(Double))
                    End With

                    With rsZone.Tables(0)
                        If .Rows.Count > 0 Then
                            For J = 0 To .Rows.Count - 1
                                X = dsItemGrid.Tables(0).Rows.Count
                                dsItemGrid.Tables(0).Rows.Add()
                                dsItemGrid.Tables(0).Rows(X).Item("Check") = IIf(pc_FixNull(.Rows(J).Item("STS"), 0) = 1, True, False)
                                dsItemGrid.Tables(0).Rows(X).Item("ItemID") = Trim(.Rows(J).Item("ItemId"))
                                dsItemGrid.Tables(0).Rows(X).Item("ItemName") = Trim(.Rows(J).Item("ItemName"))
                                ' The grid's UOM column is filled from the source's BaseUOM field.
                                dsItemGrid.Tables(0).Rows(X).Item("UOM") = Trim(.Rows(J).Item("BaseUOM"))
                                ' A null selling price is stored as 0 rather than left empty.
                                dsItemGrid.Tables(0).Rows(X).Item("SellingPrice") = pc_FixNull(.Rows(J).Item("SellingPrice"), 0)
                            Next
                        End If
                    End With

                    InsertItemGrid(dsItemGrid, "", "")
                    MsgBox("Copy items from zone done", vbInformation)
                    btnCancelCopy_Click(btnCancelCopy, Nothing)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Only branches currently shown in dg3 are set to the select-all state, so rows hidden by a
    ''' branch search keep their own check value.
    ''' </summary>
    Private Sub chkSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelectAll.Click
        Dim I As Integer
        Dim X As Integer
        Try
            If dg3.RowCount > 0 Then
                For I = 0 To dg3.RowCount - 1
                    For X = 0 To dsBranchGrid.Tables(0).Rows.Count - 1
                        ' Column 1 of dg3 holds the branch ID. Rows are matched by ID because a
                        ' filtered grid's row positions need not match the table's.
                        If dsBranchGrid.Tables(0).Rows(X).Item("BranchID") = dg3(1, I).Value Then
                            dsBranchGrid.Tables(0).Rows(X).Item("Check") = chkSelectAll.Checked
                            Exit For
                        End If
                    Next
                Next
            End If
            ' Redraws with an empty search, so after select-all the grid shows every branch again.
            InsertBranchGrid(dsBranchGrid, "")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSearchItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchItem.Click
        Try
            ' Filters the item grid by the trimmed search text. The checks stay in dsItemGrid, so
            ' they survive changing the search.
            InsertItemGrid(dsItemGrid, Trim(txtSearchItem.Text), "")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSearchBranch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchBranch.Click
        Try
            ' Filters the branch grid by the trimmed search text, drawing from the full
            ' dsBranchGrid table.
            InsertBranchGrid(dsBranchGrid, Trim(txtSearchBranch.Text))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Committing at once makes a checkbox click in the item grid (dg2) or the branch grid (dg3)
    ''' raise CellValueChanged straight away, instead of waiting for the cell to lose focus.
    ''' </summary>
    Private Sub EndEditMode(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dg2.CurrentCellDirtyStateChanged, dg3.CurrentCellDirtyStateChanged
        If CType(sender, DataGridView).IsCurrentCellDirty Then
            CType(sender, DataGridView).CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    Private Sub dg2_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg2.CellValueChanged
        Dim I As Integer

        ' Writes back only while m_blnEditCheck is True, the grid has rows and the check column is
        ' visible. Otherwise value changes in dg2 do not reach dsItemGrid.
        If m_blnEditCheck = False Then
            Exit Sub
        End If
        If dg2.Rows.Count <= 0 Then
            Exit Sub
        End If
        If dg2_Check.Visible = False Then
            Exit Sub
        End If

        Try
            For I = 0 To dsItemGrid.Tables(0).Rows.Count - 1
                ' Looks up the table row by the item ID in column 1 of the current grid row, since
                ' a search can show a subset whose row indexes differ from the table's.
                If Trim(dsItemGrid.Tables(0).Rows(I).Item("ItemID")) = Trim(dg2.Item(1, dg2.CurrentRow.Index).Value) Then
                    m_blnEditCheck = True
                    ' EditedFormattedValue gives the checkbox state the user just set, which
                    ' EndEditMode has already committed.
                    dsItemGrid.Tables(0).Rows(I).Item("Check") = dg2.CurrentCell.EditedFormattedValue
                    Exit For
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg3_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg3.CellValueChanged
        Dim I As Integer

        ' Same guards as dg2_CellValueChanged, applied to the branch grid and dsBranchGrid.
        If m_blnEditCheck = False Then
            Exit Sub
        End If
        If dg3.Rows.Count <= 0 Then
            Exit Sub
        End If
        If dg3_Check.Visible = False Then
            Exit Sub
        End If

        Try
            For I = 0 To dsBranchGrid.Tables(0).Rows.Count - 1
                ' Matches on the trimmed branch ID from column 1 of the current dg3 row, and stops
                ' at the first match.
                If Trim(dsBranchGrid.Tables(0).Rows(I).Item("BranchID")) = Trim(dg3.Item(1, dg3.CurrentRow.Index).Value) Then
                    m_blnEditCheck = True
                    dsBranchGrid.Tables(0).Rows(I).Item("Check") = dg3.CurrentCell.EditedFormattedValue
                    Exit For
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Pressing Enter runs the same item search as the button.
    ''' </summary>
    Private Sub txtSearchItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearchItem.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Enter
                    btnSearchItem_Click(btnSearchItem, Nothing)
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Pressing Enter runs the same branch search as the button.
    ''' </summary>
    Private Sub txtSearchBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearchBranch.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Enter
                    btnSearchBranch_Click(btnSearchBranch, Nothing)
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnBrowseImp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseImp.Click
        Try
            ' The "*.xls*" pattern matches both .xls and .xlsx style files. FilterIndex is
            ' 1-based, so 1 selects the Excel entry.
            Me.ofdExcel.Filter = "Excel files (*.xls*)|*.xls*|All files (*.*)|*.*"
            Me.ofdExcel.FilterIndex = 1
            ' RestoreDirectory puts the process's current directory back after the dialog closes.
            Me.ofdExcel.RestoreDirectory = True

            If Me.ofdExcel.ShowDialog() = DialogResult.OK Then

                Me.txtFileExcel.Text = Me.ofdExcel.FileName
                ' Focus moves to the OK button so the chosen file can be confirmed straight away.
                Me.btnOKImp.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancelImp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelImp.Click
        Try
            ' Clears lblFlag and re-enables the main grid and panels that the import panel left
            ' usable only after it closes, then hides the import panel.
            lblFlag.Text = ""
            dg1.Enabled = True
            pnlHeader.Enabled = True
            pnlData.Enabled = True
            pnlImport.Enabled = False
            pnlImport.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtFileExcel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFileExcel.KeyPress
        Try
            ' Character code 13 is Enter. It moves focus to the browse button instead of adding a
            ' character.
            If Asc(e.KeyChar) = 13 Then
                Me.btnBrowseImp.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
End Class

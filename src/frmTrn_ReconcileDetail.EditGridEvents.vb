' Handles the events of a reconcile-detail form whose item list lives twice: in the DataSet
' dsItemGrid and in the visible grid dg1, which the edit panel writes to side by side. The OK
' button in the edit panel validates the entered item, then either appends a new row to both or
' updates the matching row in both, and finishes with InsertTotal. The import panel records its
' mode in Label2's caption, and btnOKImp_Click reads that caption back to choose between ImpQty
' and ImpPDT. The handlers that open a panel call SetEditMode(True), and the handlers that close
' one call SetEditMode(False). Grid events keep the row numbers in column 0 and txtID in step with
' the current row.
#Region "Imports"
Imports QuadeTo.ModControl
Imports QuadeTo.ModProcess
Imports QuadeTo.modPublic
#End Region

Partial Public Class frmTrn_ReconcileDetail
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

#Region "Events"
    ''' <summary>
    ''' In add mode, every numeric field goes through CDbl, so non-numeric text raises an error that
    ''' the Catch shows as a message box. In that case the DataSet row may already have been added
    ''' while dg1 has not.
    ''' </summary>
    Private Sub btnOKEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOKEdit.Click
        Dim dsGetData As DataSet
        Dim intRow As Integer
        Dim c As New clsMaster
        Dim strCategory As String
        Try

            ' Validate item
            If IsValidItem() = False Then Exit Sub

            If m_FormModeItem = FormModeEnum.Enum_Add Then
                ' The count is read before Rows.Add, so it indexes the new row. With 3 existing
                ' rows, intRow is 3, which is the added one.
                intRow = dsItemGrid.Tables(0).Rows.Count
                dsItemGrid.Tables(0).Rows.Add()
                ' Insert Master value
                dsItemGrid.Tables(0).Rows(intRow)("ItemID") = Trim(txtItemID.Text)
                dsItemGrid.Tables(0).Rows(intRow)("ItemName") = Trim(txtItemName.Text)
                dsItemGrid.Tables(0).Rows(intRow)("UOM") = Trim(lblUOM.Text)

                dsItemGrid.Tables(0).Rows(intRow)("Qty") = CDbl(txtQty.Text)
                dsItemGrid.Tables(0).Rows(intRow)("COGS") = CDbl(txtCOGS.Text)
                dsItemGrid.Tables(0).Rows(intRow)("QtyAft") = CDbl(txtQtyAft.Text)
                dsItemGrid.Tables(0).Rows(intRow)("COGSAft") = CDbl(txtCOGSAft.Text)
                dsItemGrid.Tables(0).Rows(intRow)("QtyDiff") = CDbl(txtQtyDiff.Text)
                dsItemGrid.Tables(0).Rows(intRow)("SubTotal") = CDbl(txtSubTotal.Text)
                dsItemGrid.Tables(0).Rows(intRow)("ExpireDate") = dtExp.Value

                strCategory = ""
                ' Category stays an empty string when the item lookup returns no rows, and that
                ' empty value goes into both the table and grid column 10.
                dsGetData = c.GET_ITEMDETAIL(Trim(txtItemID.Text), "", "", "", "", False)
                If dsGetData.Tables(0).Rows.Count > 0 Then
                    strCategory = Trim(dsGetData.Tables(0).Rows(0)("CategoryName"))
                End If

                dsItemGrid.Tables(0).Rows(intRow)("Category") = strCategory

                ' Column 0 is left for dg1_RowPrePaint to number. "#0" drops decimals (12.6 shows
                ' as "13") and "#,##0" adds separators (1234.7 shows as "1,235"), while the
                ' DataSet keeps the unrounded doubles.
                dg1.Rows.Add()
                dg1(1, dg1.Rows.Count - 1).Value = Trim(txtItemID.Text)
                dg1(2, dg1.Rows.Count - 1).Value = Trim(txtItemName.Text)
                dg1(3, dg1.Rows.Count - 1).Value = Trim(lblUOM.Text)
                dg1(4, dg1.Rows.Count - 1).Value = Format(CDbl(txtQty.Text), "#0")
                dg1(5, dg1.Rows.Count - 1).Value = Format(CDbl(txtCOGS.Text), "#,##0")
                dg1(6, dg1.Rows.Count - 1).Value = Format(CDbl(txtQtyAft.Text), "#0")
                dg1(7, dg1.Rows.Count - 1).Value = Format(CDbl(txtCOGSAft.Text), "#,##0")
                dg1(8, dg1.Rows.Count - 1).Value = Format(CDbl(txtQtyDiff.Text), "#0")
                dg1(9, dg1.Rows.Count - 1).Value = Format(CDbl(txtSubTotal.Text), "#,##0")
                dg1(10, dg1.Rows.Count - 1).Value = Trim(strCategory)
                ' Called directly so that txtID is refreshed from whatever row is current after
                ' the add.
                dg1_CurrentCellChanged(dg1, Nothing)

                ' The add branch leaves pnlEdit visible and runs the Add button's handler, while
                ' the edit branch below hides the panel.
                btnAdd_Click(btnAdd, Nothing)
            Else

                ' Only after-values change in edit mode; Qty and COGS are kept. GoTo stops at the
                ' first row whose trimmed ItemID matches, so any later duplicate is left alone. If
                ' nothing matches, the loop simply falls through to the same label.
                For intRow = 0 To dsItemGrid.Tables(0).Rows.Count - 1
                    If Trim(dsItemGrid.Tables(0).Rows(intRow)("ItemID")) = Trim(txtItemID.Text) Then
                        dsItemGrid.Tables(0).Rows(intRow)("QtyAft") = CDbl(txtQtyAft.Text)
                        dsItemGrid.Tables(0).Rows(intRow)("COGSAft") = CDbl(txtCOGSAft.Text)
                        dsItemGrid.Tables(0).Rows(intRow)("QtyDiff") = CDbl(txtQtyDiff.Text)
                        dsItemGrid.Tables(0).Rows(intRow)("SubTotal") = CDbl(txtSubTotal.Text)
                        dsItemGrid.Tables(0).Rows(intRow)("ExpireDate") = dtExp.Value
                        GoTo InsertTotal
                    End If
                Next
InsertTotal:
                SetEditMode(False)

                ' The grid side writes to dg1.CurrentRow rather than to a row matched by ItemID,
                ' so it relies on the edited item still being the current grid row.
                dg1(6, dg1.CurrentRow.Index).Value = Format(CDbl(txtQtyAft.Text), "#0")
                dg1(7, dg1.CurrentRow.Index).Value = Format(CDbl(txtCOGSAft.Text), "#,##0")
                dg1(8, dg1.CurrentRow.Index).Value = Format(CDbl(txtQtyDiff.Text), "#0")
                dg1(9, dg1.CurrentRow.Index).Value = Format(CDbl(txtSubTotal.Text), "#,##0")
                dg1_CurrentCellChanged(dg1, Nothing)

                pnlEdit.Visible = False

            End If

            ' Runs after both the add path and the edit path. Despite the shared name, the label
            ' above and this method call are separate things.
            InsertTotal()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Undoes what opening the edit panel set up: it leaves edit mode and hides the panel without
    ''' touching dsItemGrid or dg1.
    ''' </summary>
    Private Sub btnCancelEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelEdit.Click
        Try
            SetEditMode(False)
            pnlEdit.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing while the grid is empty. Label2's caption doubles as the import mode that
    ''' btnOKImp_Click checks later.
    ''' </summary>
    Private Sub btnImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Try
            ' check have data
            If dg1.RowCount <= 0 Then
                Exit Sub
            End If

            SetEditMode(True)

            Label2.Text = strImportQty
            pnlImport.Visible = True
            Me.CancelButton = btnCancelImp
            txtFileTxt.Text = ""
            btnBrowseImp.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Txt files are the default filter. RestoreDirectory puts the working directory back after the
    ''' dialog, and a chosen path moves focus on to OK.
    ''' </summary>
    Private Sub btnBrowseImp_Click(sender As System.Object, e As System.EventArgs) Handles btnBrowseImp.Click
        Try
            With ofdTxt
                .Filter = "Text Document files (*.txt)|*.txt|All files (*.*)|*.*"
                .FilterIndex = 1
                .RestoreDirectory = True

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    txtFileTxt.Text = .FileName
                    btnOKImp.Focus()
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other handlers, this one has no Try. If Label2 matches neither constant, clicking
    ''' OK does nothing.
    ''' </summary>
    Private Sub btnOKImp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOKImp.Click
        If Label2.Text = strImportQty Then
            'Call quantity
            ImpQty()
        ElseIf Label2.Text = strImportPDT Then
            'Call PDT
            ImpPDT()
        End If
    End Sub

    ''' <summary>
    ''' Closes the import panel opened by either btnImport_Click or btnImpPDT_Click and leaves edit
    ''' mode.
    ''' </summary>
    Private Sub btnCancelImp_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelImp.Click
        Try
            SetEditMode(False)
            pnlImport.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking any cell and pressing Enter in the grid both go through the Edit button's
    ''' handler.
    ''' </summary>
    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            btnEdit_Click(btnEdit, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        ' When there is no current row, the CurrentRow access fails and is skipped, so txtID stays
        ' as the empty string set just before.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1(1, dg1.CurrentRow.Index).Value)
    End Sub


    Private Sub dg1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg1.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                btnEdit_Click(btnEdit, Nothing)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                ' Column 0 shows a 1-based row number, so row index 2 shows 3. Writing only when
                ' the text differs avoids assigning a cell value on every repaint.
                If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only where it is attached with AddHandler.
    ''' The result of pc_InputNumeric becomes e.Handled, and True suppresses the key.
    ''' </summary>
    Private Sub dg1Textbox_keyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            e.Handled = pc_InputNumeric(e.KeyChar, False, True)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' Validate form
            If IsValid() = False Then Exit Sub

            ' On success the form is hidden, closed and disposed before InsertGrid is called on
            ' frmTrn_Reconcile. On failure the form stays open with its data.
            If SaveData() = True Then
                MsgBox("Save Success", MsgBoxStyle.Information)
                Me.Hide()
                Me.Close()
                Me.Dispose()
                frmTrn_Reconcile.InsertGrid()
            Else
                MsgBox("Save Fail", MsgBoxStyle.Information)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            ' View mode closes without asking. Every other mode closes only after a Yes to the
            ' prompt; No keeps the form open.
            If m_FormMode = FormModeEnum.Enum_View Then
                Me.Hide()
                Me.Close()
                Me.Dispose()
            Else
                If MsgBox("Are you sure to exit without save? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exit Transaction") = vbYes Then
                    Me.Hide()
                    Me.Close()
                    Me.Dispose()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtItemID_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItemID.KeyDown
        Try
            ' F1 opens the item browser, and focus moves to quantity-after only if the item name
            ' came back non-empty.
            If e.KeyCode = Keys.F1 Then
                BrowseItem()

                If Trim(txtItemName.Text) <> "" Then
                    txtQtyAft.Focus()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtItemID_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtItemID.KeyPress
        Try
            ' Enter with an ID typed looks the item up and moves on only when GetItemInfo returns
            ' True. Enter in an empty box opens the browser instead.
            If Asc(e.KeyChar) = 13 Then
                ' Get Item Info
                If Trim(txtItemID.Text) <> "" Then
                    If GetItemInfo() Then txtQtyAft.Focus()
                Else
                    BrowseItem()

                    If Trim(txtItemName.Text) <> "" Then
                        txtQtyAft.Focus()
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtItemID_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtItemID.LostFocus
        Try
            ' The lookup also runs on leaving the box, so Enter followed by the focus change can
            ' run GetItemInfo twice.
            GetItemInfo()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub


    Private Sub dtpReconcileDate_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles dtpReconcileDate.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                ' Enter on the date moves focus to Edit when the all-item or fast-moving flag is
                ' set, and to Add otherwise.
                If m_blnAllItem = True Or m_blnFastMoving = True Then
                    btnEdit.Focus()
                Else
                    btnAdd.Focus()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtQtyAft_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtQtyAft.KeyPress
        Try
            ' Enter jumps to the OK button, and every other key is filtered through
            ' pc_InputNumeric.
            If Asc(e.KeyChar) = 13 Then
                btnOKEdit.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, False, True)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtQtyAft_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtQtyAft.LostFocus
        ' The sender is used late-bound. Non-numeric text becomes 0 and decimals are rounded away,
        ' so "abc" becomes "0" and "7.6" becomes "8". InsertTotalDetail then runs on the
        ' normalized text.
        Dim dblValue As Double = 0
        Try
            If IsNumeric(sender.Text) = True Then
                dblValue = sender.Text
            End If

            sender.Text = Format(dblValue, "#0")

            InsertTotalDetail()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtFileTxt_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtFileTxt.KeyPress
        Try
            ' Enter in the path box moves focus to Browse rather than starting the import.
            If Asc(e.KeyChar) = 13 Then
                btnBrowseImp.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSearchItem_Click(sender As System.Object, e As System.EventArgs) Handles btnSearchItem.Click
        Try
            ' The Search button and Enter in the search box both reload through InsertItemGrid
            ' with dsItemGrid and the trimmed search text.
            InsertItemGrid(dsItemGrid, Trim(txtSearchItem.Text))

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearchItem_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearchItem.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                InsertItemGrid(dsItemGrid, Trim(txtSearchItem.Text))
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles dg1.SortCompare
        ' Columns 4 to 9 hold numbers as text, some with thousands separators, so they are compared as
        ' numbers. As plain strings, "1,200" would sort before "900". All other columns compare as
        ' text.
        If e.Column.Index = 4 Or e.Column.Index = 5 Or e.Column.Index = 6 Or e.Column.Index = 7 Or e.Column.Index = 8 Or e.Column.Index = 9 Then
            ' CDbl reads the grouped text back as a number, so "1,200" against "900" compares 1200
            ' with 900 and gives 1.
            If CDbl(e.CellValue1.ToString) > CDbl(e.CellValue2.ToString) Then
                e.SortResult = 1
            ElseIf CDbl(e.CellValue1.ToString) < CDbl(e.CellValue2.ToString) Then
                e.SortResult = -1
            Else
                e.SortResult = 0
            End If
        Else
            If e.CellValue1.ToString > e.CellValue2.ToString Then
                e.SortResult = 1
            ElseIf e.CellValue1.ToString < e.CellValue2.ToString Then
                e.SortResult = -1
            Else
                e.SortResult = 0
            End If
        End If
        ' Setting Handled makes the grid use SortResult instead of its own comparison.
        e.Handled = True
    End Sub
#End Region

#Region "Private Sub"
    ''' <summary>
    ''' Opens the import panel in PDT mode. Unlike btnImport_Click, it does not check for an empty
    ''' grid and does not set CancelButton.
    ''' </summary>
    Private Sub btnImpPDT_Click(sender As System.Object, e As System.EventArgs) Handles btnImpPDT.Click
        Try
            pnlImport.Visible = True
            SetEditMode(True)
            txtFileTxt.Text = ""
            Label2.Text = strImportPDT
            btnBrowseImp.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

End Class

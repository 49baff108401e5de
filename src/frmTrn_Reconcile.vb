''' <summary>
''' Lists stock reconciliation transactions for a date range and search text, shows the item lines
''' of the selected one, and starts add, edit, view, delete and print actions on it. InsertGrid
''' fills dg1 and then calls dg1_CurrentCellChanged, which copies the selected reconcile number into
''' txtID and loads dg2 through InsertGridDetail. txtID is the shared state that the edit, delete
''' and print handlers read. A posted row turns the edit button into View and disables delete. The
''' BLIND_SYSTEM setting hides quantity and cost columns in dg2 and blocks a second reconciliation
''' for the same server day. The add-with-options path shows the pnlAdd overlay, which btnCancel
''' undoes.
''' </summary>
Public Class frmTrn_Reconcile

    Private Sub frmTrn_Reconcile_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Try
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub frmTrn_Reconcile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cMst As New clsMaster

        Try
            txtSearch.Text = ""
            ' Builds the first day of the server's current month as text such as "01-March-<year>"
            ' and lets CDate parse it. The server clock is read twice here.
            dtpDate1.Value = CDate("01-" & MonthName(Month(pc_GetServerDateTime)) & "-" & Year(pc_GetServerDateTime))
            ' Adding one month and then subtracting one day gives the month's last day: 1 March
            ' becomes 1 April, then 31 March.
            dtpDate2.Value = DateAdd(DateInterval.Day, -1, (DateAdd(DateInterval.Month, 1, dtpDate1.Value)))
            numUpdwn.Enabled = False

            ' When the setting is empty, the grid keeps the column layout set in the designer.
            If cMst.GET_CONFIG_STR("BLIND_SYSTEM") <> "" Then
                ' The string setting is compared with the number 1 by late conversion, so a
                ' non-numeric value raises an error that the Catch reports.
                If cMst.GET_CONFIG_STR("BLIND_SYSTEM") = 1 Then
                    ' Columns 5, 6 and 8 hold COGS, QtyAfter and QtyDiff, as filled by
                    ' InsertGridDetail.
                    dg2.Columns(5).Visible = False
                    dg2.Columns(6).Visible = False
                    ' Column 7 holds COGSAfter, so in blind mode it is the only cost column shown
                    ' and is labelled plainly.
                    dg2.Columns(7).HeaderText = "COGS"
                    dg2.Columns(8).Visible = False
                Else
                    ' Any other non-empty value restores the columns hidden above, together with
                    ' the longer header.
                    dg2.Columns(5).Visible = True
                    dg2.Columns(6).Visible = True
                    dg2.Columns(7).HeaderText = "COGS Aft"
                    dg2.Columns(8).Visible = True
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Public Sub InsertGrid()
        Dim cTrs As New clsTransaction
        Dim ds As DataSet

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Clearing first keeps the row index i in line with the DataTable row index in the
            ' loop below.
            dg1.Rows.Clear()

            ' Only the date range and the trimmed search text are passed. The two empty strings
            ' leave the other filters blank.
            ds = cTrs.GET_RECONCILE1(dtpDate1.Value, dtpDate2.Value, "", "", Trim(txtSearch.Text))
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        dg1.Rows.Add()
                        ' A null StsPosted counts as 0, so the row shows as not posted. This flag
                        ' in column 1 later drives the View mode and the delete lock.
                        dg1.Item(1, i).Value = IIf(pc_FixNull(.Rows(i).Item("StsPosted"), 0) = 1, True, False)
                        ' Column 2 holds the reconcile number that dg1_CurrentCellChanged reads
                        ' back into txtID. Column 0 is reserved for the row number painted in
                        ' dg1_RowPrePaint.
                        dg1.Item(2, i).Value = Trim(.Rows(i).Item("ReconcileNo") & "")
                        dg1.Item(3, i).Value = Format(.Rows(i).Item("ReconcileDate"), "dd-MMM-yyyy")
                        dg1.Item(4, i).Value = Trim(.Rows(i).Item("BranchID") & "") & "- " & Trim(.Rows(i).Item("BranchName") & "")
                        ' The "#,##0" format rounds to whole units with thousands separators:
                        ' 1234567.8 shows as "1,234,568".
                        dg1.Item(5, i).Value = Format(.Rows(i).Item("Total"), "#,##0")
                        dg1.Item(6, i).Value = Trim(.Rows(i).Item("Remark") & "")
                        ' Each audit column is filled only when its user name is non-blank, so an
                        ' unposted row leaves column 9 empty.
                        If Trim(pc_FixNull(.Rows(i).Item("EntryUser"), "")) <> "" Then dg1.Item(7, i).Value = Trim(.Rows(i).Item("EntryUser")) & ", " & Format(.Rows(i).Item("EntryDate"), "dd-MMM-yyyy HH:mm")
                        If Trim(pc_FixNull(.Rows(i).Item("UpdateUser"), "")) <> "" Then dg1.Item(8, i).Value = Trim(.Rows(i).Item("UpdateUser")) & ", " & Format(.Rows(i).Item("UpdateDate"), "dd-MMM-yyyy HH:mm")
                        If Trim(pc_FixNull(.Rows(i).Item("PostedUser"), "")) <> "" Then dg1.Item(9, i).Value = Trim(.Rows(i).Item("PostedUser")) & ", " & Format(.Rows(i).Item("PostedDate"), "dd-MMM-yyyy HH:mm")
                    Next i
                End If
            End With

            ' Calling the handler directly syncs txtID, the button states and dg2 with the row
            ' that is current after the refill. With no rows it leaves txtID empty and dg2
            ' cleared.
            dg1_CurrentCellChanged(dg1, Nothing)

            cTrs = Nothing
            ds = Nothing

            ' The cursor is reset both here and in the Catch, so a failed load does not leave the
            ' wait cursor showing.
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            cTrs = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub InsertGridDetail()
        Dim cTrs As New clsTransaction
        Dim ds As DataSet
        Dim ID As String

        Try
            ' The detail lines come from the reconcile number in txtID, not from the grid
            ' selection directly.
            ID = Trim(txtID.Text)
            dg2.Rows.Clear()

            ' A blank ID leaves dg2 empty because it was cleared just above.
            If ID = "" Then Exit Sub

            ds = cTrs.GET_RECONCILE2(ID, "")
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        dg2.Rows.Add()
                        dg2.Item(1, i).Value = Trim(.Rows(i).Item("ItemID"))
                        dg2.Item(2, i).Value = Trim(.Rows(i).Item("ItemName"))
                        dg2.Item(3, i).Value = Trim(.Rows(i).Item("UOM"))
                        ' The "#0" format shows quantities without decimals, so 12.6 shows as
                        ' "13".
                        dg2.Item(4, i).Value = Format(.Rows(i).Item("Qty"), "#0")
                        dg2.Item(5, i).Value = Format(.Rows(i).Item("COGS"), "#,##0")
                        dg2.Item(6, i).Value = Format(.Rows(i).Item("QtyAfter"), "#0")
                        dg2.Item(7, i).Value = Format(.Rows(i).Item("COGSAfter"), "#,##0")
                        dg2.Item(8, i).Value = Format(.Rows(i).Item("QtyDiff"), "#0")
                        dg2.Item(9, i).Value = Format(.Rows(i).Item("SubTotal"), "#,##0")
                        dg2.Item(10, i).Value = Trim(.Rows(i).Item("CategoryName"))
                    Next i
                End If
            End With

            cTrs = Nothing
            ds = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            cTrs = Nothing
            ds = Nothing
        End Try
    End Sub

    Private Sub Print_RECONCILE()
        Dim cRpt As New clsReport
        Dim frm As frmRpt_View
        Dim ds As DataSet
        Dim ID As String

        Try
            ' Uses the reconcile number of the current dg1 row, which btnPrint_Click has already
            ' checked is non-blank.
            ID = Trim(txtID.Text)

            ds = cRpt.GET_REP_RECONCILE(ID)
            If ds.Tables(0).Rows.Count > 0 Then
                Dim rpt As New rpt_Reconcile

                rpt.SetDataSource(ds.Tables(0))
                ' The report receives the company name and the printing user as parameters, in
                ' addition to the table rows.
                rpt.SetParameterValue("CompanyName", G_strCompanyName)
                rpt.SetParameterValue("UserPrint", G_strUserID)

                frm = New frmRpt_View
                frm.crvReport.ReportSource = rpt
                frm.crvReport.Refresh()
                ' The viewer opens without blocking, so this list stays usable while the report is
                ' shown.
                frm.Show()

                rpt = Nothing
            Else
                ' An empty result from the report query produces only this message and opens no
                ' viewer.
                MsgBox("Data Not Found", MsgBoxStyle.Information)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            cRpt = Nothing
            ds = Nothing
        End Try
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Dim cMst As New clsMaster, cTrs As New clsTransaction, ds As DataSet
        Dim dtSO As DateTime = pc_GetServerDateTime

        Try

            'check Blind system
            If cMst.GET_CONFIG_STR("BLIND_SYSTEM") <> "" Then
                If cMst.GET_CONFIG_STR("BLIND_SYSTEM") = 1 Then
                    ds = cTrs.GET_RECONCILE1(dtSO.Date, "", "", "", "")
                    ' In blind mode a new reconciliation is refused when the lookup for the server
                    ' date returns any row. The permission check runs only after this
                    ' test.
                    If ds.Tables(0).Rows.Count > 0 Then
                        MsgBox("Stock Opname is done for today", MsgBoxStyle.OkOnly, "Reconcile")
                        Exit Sub
                    End If
                End If
            End If

            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) = True Then Exit Sub

            ' Add mode is opened with no ID, no caller name, all option flags False and a count of
            ' 0, unlike the options path in btnAddOpt_Click.
            If frmTrn_ReconcileDetail.SetFormDetail(FormModeEnum.Enum_Add, "", "", False, False, False, 0) = True Then
                ' ShowDialog blocks until the detail form closes.
                frmTrn_ReconcileDetail.ShowDialog()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnAddAll_Click(sender As Object, e As EventArgs) Handles btnAddAll.Click
        Dim cMst As New clsMaster, cTrs As New clsTransaction, ds As DataSet
        Dim dtSO As DateTime = pc_GetServerDateTime

        Try

            'check Blind system
            If cMst.GET_CONFIG_STR("BLIND_SYSTEM") <> "" Then
                If cMst.GET_CONFIG_STR("BLIND_SYSTEM") = 1 Then
                    ds = cTrs.GET_RECONCILE1(dtSO.Date, "", "", "", "")
                    ' Same blind-mode check as btnAdd_Click, so both add paths are refused under
                    ' the same condition before the permission check runs.
                    If ds.Tables(0).Rows.Count > 0 Then
                        MsgBox("Stock Opname is done for today", MsgBoxStyle.OkOnly, "Reconcile")
                        Exit Sub
                    End If
                End If
            End If

            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) = True Then Exit Sub

            ' Locks the header and both grids while the options panel is open. btnCancel_Click
            ' reverses each of these settings.
            pnlHeader.Enabled = False
            dg1.Enabled = False
            dg2.Enabled = False
            pnlAdd.Enabled = True
            pnlAdd.Visible = True

            ' Defaults to all items. rboAllItem_CheckedChanged then disables the count box.
            rboAllItem.Checked = True
            rboAllItem.Focus()
            lblAddMode.Text = "Add Reconcile By :"
            ' Escape now triggers btnCancel instead of closing the form.
            Me.CancelButton = btnCancel

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) = True Then Exit Sub

            ' The permission check runs before the selection check, so an unauthorised user is
            ' refused even when no row is selected.
            If Trim(txtID.Text) = "" Then Exit Sub

            ' The mode comes from the button caption set in dg1_CurrentCellChanged: "&Edit" opens
            ' Edit mode, and "&View", set for posted rows, opens View mode. The form name is
            ' passed as the caller.
            If frmTrn_ReconcileDetail.SetFormDetail(IIf(UCase(Mid(btnEdit.Text, 1, 5)) = "&EDIT", FormModeEnum.Enum_Edit, FormModeEnum.Enum_View), Trim(txtID.Text), Me.Name, False, False, False, 0) = True Then
                ' Unlike the add paths, the detail form opens without blocking.
                frmTrn_ReconcileDetail.Show()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Dim cTrs As clsTransaction

        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) = True Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub

            If MsgBox("Are you sure to Delete This Reconcile Transaction : " & Trim(txtID.Text) & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Delete Reconcile Transaction") = MsgBoxResult.Yes Then
                cTrs = New clsTransaction
                ' A False result is reported to the user as a posted transaction. The grid is
                ' reloaded only after a successful delete.
                If cTrs.DELETE_RECONCILE(Trim(txtID.Text)) = True Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    InsertGrid()
                Else
                    MsgBox("Reconcile Transaction can not Delete" & Chr(13) & "Reconcile Transaction had been posted", MsgBoxStyle.Information)
                End If
                cTrs = Nothing
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ' Disposing the form closes it.
        Me.Dispose()
    End Sub

    Private Sub dg1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' Double-clicking any cell reuses the edit path, so the same permission check and Edit
            ' or View choice apply.
            btnEdit_Click(btnEdit, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_CurrentCellChanged(sender As Object, e As EventArgs) Handles dg1.CurrentCellChanged
        Try
            ' Resets txtID, the edit caption, the delete button and dg2 first, so an empty grid
            ' leaves no stale selection behind.
            txtID.Text = ""
            btnEdit.Text = "&Edit"
            btnDelete.Enabled = True
            dg2.Rows.Clear()

            If IsNothing(dg1.CurrentRow) Then Exit Sub

            ' Reads the reconcile number from column 2, then InsertGridDetail loads its lines from
            ' txtID.
            txtID.Text = Trim(dg1.Item(2, dg1.CurrentRow.Index).Value)
            InsertGridDetail()
            ' A posted row, with column 1 True, switches the edit button to View and disables
            ' delete.
            If dg1.Item(1, dg1.CurrentRow.Index).Value = True Then
                btnEdit.Text = "&View"
                btnDelete.Enabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                ' Writes the 1-based row number into column 0 only when it differs, so repaints do
                ' not keep rewriting the cell. Row index 4 shows 5.
                If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg2_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                If Convert.ToString(dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg2.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' Asc of the typed character is compared with the Enter key code, so pressing Enter
            ' reloads the list.
            If Asc(e.KeyChar) = Keys.Enter Then InsertGrid()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged
        Try
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dtpDate1.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                ' If the end date is earlier than the start date, the start date is moved back to
                ' the end date, so the query never gets an inverted range. The same rule runs on
                ' Enter and on LostFocus for both pickers.
                If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
                InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate1_LostFocus(sender As Object, e As EventArgs) Handles dtpDate1.LostFocus
        Try
            If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dtpDate2.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
                InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate2_LostFocus(sender As Object, e As EventArgs) Handles dtpDate2.LostFocus
        Try
            If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Try

            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Print, True) = True Then Exit Sub
            ' Nothing is printed when no row is selected.
            If Trim(txtID.Text) = "" Then Exit Sub

            Print_RECONCILE()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnAddOpt_Click(sender As Object, e As EventArgs) Handles btnAddOpt.Click
        Try

            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) = True Then Exit Sub

            ' Passes the All Items flag, the Fast Moving flag, a third flag as False and the
            ' spinner value. The spinner value is passed even when All Items is chosen and the
            ' spinner is disabled.
            If frmTrn_ReconcileDetail.SetFormDetail(FormModeEnum.Enum_Add, "", "", IIf(rboAllItem.Checked = True, True, False), IIf(rboFasMoving.Checked = True, True, False), False, numUpdwn.Value) = True Then
                frmTrn_ReconcileDetail.ShowDialog()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub frmTrn_Reconcile_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Try
            ' Centres the options panel on the form. A form width of 1000 and a panel width of 400
            ' put the panel at x = 300. The division gives a Double, which is converted to Integer
            ' for Point.
            pnlAdd.Location = New Point((Me.Width - pnlAdd.Width) / 2, (Me.Height - pnlAdd.Height) / 2)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Try
            pnlHeader.Enabled = True
            dg1.Enabled = True
            dg2.Enabled = True
            pnlAdd.Enabled = False
            pnlAdd.Visible = False
            ' Gives Escape back to btnExit and moves focus away from the hidden panel.
            Me.CancelButton = btnExit
            btnPrint.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSearchItem_Click(sender As Object, e As EventArgs) Handles btnSearchItem.Click
        InsertGrid()
    End Sub

    Private Sub txtMaxItem_KeyPress(sender As Object, e As KeyPressEventArgs)
        Try
            ' Enter moves focus to btnAddAll. Any other key is kept or rejected according to
            ' pc_InputNumeric.
            If Asc(e.KeyChar) = Keys.Enter Then btnAddAll.Focus() Else e.Handled = pc_InputNumeric(e.KeyChar, False, False)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub rboAllItem_CheckedChanged(sender As Object, e As EventArgs) Handles rboAllItem.CheckedChanged
        ' Each handler acts only when its own option becomes checked. Because the two options
        ' uncheck each other, together they switch the count box off for All Items and on for Fast
        ' Moving.
        If rboAllItem.Checked = True Then numUpdwn.Enabled = False
    End Sub

    Private Sub rboFasMoving_CheckedChanged(sender As Object, e As EventArgs) Handles rboFasMoving.CheckedChanged
        If rboFasMoving.Checked = True Then numUpdwn.Enabled = True
    End Sub
End Class

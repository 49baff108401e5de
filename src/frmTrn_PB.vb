''' <summary>
''' Lists transaction headers for a date range and search text in dg1, and shows the item lines of
''' the selected header in dg2. InsertGrid fills dg1 and then calls dg1_CurrentCellChanged directly.
''' That handler copies the selected row's number into txtID and calls InsertGridDetail. txtID is
''' the shared selection that the edit, delete, print and picking-list handlers read. Printing is
''' two steps: btnPrint_Click locks the form and shows pnlPrint, then btnPrintProcess_Click runs the
''' chosen report or btnCancel_Click unlocks the form.
''' </summary>
Public Class frmTrn_PB
    Private Sub frmTrn_PB_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    ''' <summary>
    ''' Sets the default range to the whole current month by server time. The grid is not loaded
    ''' here; it fills only when InsertGrid runs from a search action.
    ''' </summary>
    Private Sub frmTrn_PB_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim lc_strSql As String = ""
        Dim lo_clsMSTR As New clsMaster
        Try
            txtSearch.Text = ""
            ' Builds a "01-<month name>-<year>" string from the server date and assigns it to the
            ' picker, so dtpDate1 lands on day 1 of the server's current month.
            dtpDate1.Value = "01" & "-" & MonthName(Month(pc_GetServerDateTime)) & "-" & Year(pc_GetServerDateTime())
            ' Adding one month and then subtracting one day gives the month's last day. From day 1
            ' of a 30-day month, +1 month is day 1 of the next month, and -1 day is day 30.
            dtpDate2.Value = DateAdd(DateInterval.Day, -1, (DateAdd(DateInterval.Month, 1, dtpDate1.Value)))
            btnPL.Visible = False
            ' btnPL starts hidden and is shown only when G_isWarehouse is true.
            If G_isWarehouse Then btnPL.Visible = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Reloads dg1 from GET_PB1 and then refreshes the selection-dependent state. It runs on Enter
    ''' in the search box or date pickers, on the search button, and after a successful delete.
    ''' </summary>
    Public Sub InsertGrid()
        Dim lo_dstSTOCKI1 As DataSet
        Dim lo_clsSTRF As New clsTransaction
        Dim lc_intRow As Integer

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Clearing first keeps the new rows indexed from 0, so dg1 row lc_intRow matches data
            ' row lc_intRow in the loop below.
            dg1.Rows.Clear()
            ' Only the two dates and the trimmed search text are passed; the other filter
            ' arguments are empty strings.
            lo_dstSTOCKI1 = lo_clsSTRF.GET_PB1(dtpDate1.Value, dtpDate2.Value, "", "", "", Trim(txtSearch.Text), "", "")
            With lo_dstSTOCKI1.Tables(0)
                If .Rows.Count > 0 Then
                    For lc_intRow = 0 To .Rows.Count - 1
                        dg1.Rows.Add()
                        ' A null StsPosted is treated as 0, so column 1 is ticked only when the
                        ' value equals 1. dg1_CurrentCellChanged reads this tick to lock rows into
                        ' view mode.
                        dg1.Item(1, lc_intRow).Value = IIf(pc_FixNull(.Rows(lc_intRow).Item("StsPosted"), 0) = 1, True, False)
                        dg1.Item(2, lc_intRow).Value = Trim(.Rows(lc_intRow).Item("PBNo") & "")
                        dg1.Item(3, lc_intRow).Value = Format((.Rows(lc_intRow).Item("PBDate")), "dd-MMM-yyyy")
                        dg1.Item(4, lc_intRow).Value = Trim(.Rows(lc_intRow).Item("FromBranchName") & "")
                        dg1.Item(5, lc_intRow).Value = Trim(.Rows(lc_intRow).Item("ToBranchName") & "")
                        ' "#,##0" adds thousands separators and rounds away decimals, so 1234.6
                        ' shows as "1,235".
                        dg1.Item(6, lc_intRow).Value = Format((.Rows(lc_intRow).Item("Total")), "#,##0")
                        dg1.Item(7, lc_intRow).Value = Trim(.Rows(lc_intRow).Item("Remark") & "")
                        ' Column 8 holds TransNo. A non-blank value switches the Edit button to
                        ' View in dg1_CurrentCellChanged.
                        dg1.Item(8, lc_intRow).Value = Trim(.Rows(lc_intRow).Item("TransNo") & "")
                        ' The entry, update and posted audit columns are filled only when their
                        ' user field is non-blank. Otherwise the cell stays empty and the matching
                        ' date is not formatted.
                        If Trim(pc_FixNull(.Rows(lc_intRow).Item("EntryUser"), "")) <> "" Then dg1.Item(9, lc_intRow).Value = Trim(.Rows(lc_intRow).Item("EntryUser")) & ", " & Format((.Rows(lc_intRow).Item("EntryDate")), "dd-MMM-yyyy HH:mm")
                        If Trim(pc_FixNull(.Rows(lc_intRow).Item("UpdateUser"), "")) <> "" Then dg1.Item(10, lc_intRow).Value = Trim(.Rows(lc_intRow).Item("UpdateUser")) & ", " & Format((.Rows(lc_intRow).Item("UpdateDate")), "dd-MMM-yyyy HH:mm")
                        If Trim(pc_FixNull(.Rows(lc_intRow).Item("PostedUser"), "")) <> "" Then dg1.Item(11, lc_intRow).Value = Trim(.Rows(lc_intRow).Item("PostedUser")) & ", " & Format((.Rows(lc_intRow).Item("PostedDate")), "dd-MMM-yyyy HH:mm")
                    Next
                End If
            End With

            ' The handler is called directly so that txtID, dg2 and the button states follow the
            ' reloaded grid even when the grid does not raise CurrentCellChanged.
            dg1_CurrentCellChanged(dg1, Nothing)

            lo_clsSTRF = Nothing
            lo_dstSTOCKI1 = Nothing
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            lo_clsSTRF = Nothing
            lo_dstSTOCKI1 = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Fills dg2 with the item lines of the transaction whose number is in txtID. It is called only
    ''' from dg1_CurrentCellChanged.
    ''' </summary>
    Private Sub InsertGridDetail()
        Dim lo_clsSTRF As New clsTransaction
        Dim lc_intRow As Integer, lc_strTransNo As String
        Dim lo_dstCart As DataSet
        Try
            lc_strTransNo = Trim(txtID.Text)

            ' dg2 is cleared before the blank check, so an empty selection leaves the detail grid
            ' empty rather than showing stale lines.
            dg2.Rows.Clear()
            If lc_strTransNo = "" Then Exit Sub

            lo_dstCart = lo_clsSTRF.GET_PB2(lc_strTransNo, "")
            With lo_dstCart.Tables(0)
                If .Rows.Count > 0 Then
                    For lc_intRow = 0 To .Rows.Count - 1
                        dg2.Rows.Add()
                        dg2.Item(1, lc_intRow).Value = Trim(.Rows(lc_intRow).Item("ItemID"))
                        dg2.Item(2, lc_intRow).Value = Trim(.Rows(lc_intRow).Item("ItemName"))
                        dg2.Item(3, lc_intRow).Value = Format((.Rows(lc_intRow).Item("Qty")), "#,##0")
                    Next
                End If
            End With

            lo_clsSTRF = Nothing
            lo_dstCart = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            lo_clsSTRF = Nothing
            lo_dstCart = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' pi_blnSortCat selects both the data query flag and the report layout: True uses
    ''' rpt_PBperCat, False uses rpt_PB. Both layouts get the same two parameters.
    ''' </summary>
    Private Sub Print_PB(ByVal pi_blnSortCat As Boolean)
        Dim lo_clsReport As New clsReport
        Dim lc_strTransNo As String, lo_rptReqi As rpt_PBperCat, lo_frmRpt As frmRpt_View, lo_rptReqiStd As rpt_PB, lo_frmRptStd As frmRpt_View
        Dim lo_dstReport As DataSet
        Try
            lc_strTransNo = Trim(txtID.Text)

            If pi_blnSortCat Then
                lo_dstReport = lo_clsReport.GET_REP_PB(lc_strTransNo, True)
            Else
                lo_dstReport = lo_clsReport.GET_REP_PB(lc_strTransNo, False)
            End If

            ' When the query returns no rows, only a message is shown and no viewer opens.
            If lo_dstReport.Tables(0).Rows.Count > 0 Then
                If pi_blnSortCat = True Then
                    lo_rptReqi = New rpt_PBperCat
                    lo_rptReqi.SetDataSource(lo_dstReport.Tables(0))
                    lo_rptReqi.SetParameterValue("CompanyName", G_strCompanyName)
                    lo_rptReqi.SetParameterValue("UserPrint", G_strUserID)
                    lo_frmRpt = New frmRpt_View
                    lo_frmRpt.crvReport.ReportSource = lo_rptReqi
                    lo_frmRpt.crvReport.Refresh()
                    ' Show is non-modal, so each print opens its own viewer window and the list
                    ' form stays usable.
                    lo_frmRpt.Show()
                    lo_rptReqi = Nothing
                Else
                    lo_rptReqiStd = New rpt_PB
                    lo_rptReqiStd.SetDataSource(lo_dstReport.Tables(0))
                    lo_rptReqiStd.SetParameterValue("CompanyName", G_strCompanyName)
                    lo_rptReqiStd.SetParameterValue("UserPrint", G_strUserID)
                    lo_frmRptStd = New frmRpt_View
                    lo_frmRptStd.crvReport.ReportSource = lo_rptReqiStd
                    lo_frmRptStd.crvReport.Refresh()
                    lo_frmRptStd.Show()
                    lo_rptReqiStd = Nothing
                End If
            Else
                MsgBox("Data Not Found", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            lo_clsReport = Nothing
            lo_dstReport = Nothing
        End Try
    End Sub
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim lo_frmSTRFDtl As New frmTrn_PBDetail

        Try
            ' Every action handler checks the user's right for its process type before doing
            ' anything. This one checks Insert.
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) Then Exit Sub
            ' Add mode gets empty strings for both the transaction number and the caller form
            ' name. The detail form opens only when SetFormDetail returns True.
            If lo_frmSTRFDtl.SetFormDetail(FormModeEnum.Enum_Add, "", "") Then lo_frmSTRFDtl.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Dim lo_frmSTRFDtl As New frmTrn_PBDetail

        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub
            ' The mode comes from the button caption set by dg1_CurrentCellChanged. If the first
            ' five characters, uppercased, are "&EDIT", the form opens in Edit mode; any other
            ' caption, such as "&View", opens it in View mode.
            If lo_frmSTRFDtl.SetFormDetail(IIf(UCase(Mid(btnEdit.Text, 1, 5)) = "&EDIT", FormModeEnum.Enum_Edit, FormModeEnum.Enum_View), Trim(txtID.Text), Me.Name) Then lo_frmSTRFDtl.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim lo_clsTrans As clsTransaction
        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub
            If MsgBox("Are you sure to Delete This Request Item Transaction : " & Trim(txtID.Text) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Request Item Transaction") = MsgBoxResult.Yes Then
                lo_clsTrans = New clsTransaction

                ' A False result is reported to the user as a posted transaction. The grid is
                ' reloaded only on success, so the list stays unchanged after a refusal.
                If lo_clsTrans.DELETE_PB(Trim(txtID.Text)) Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    InsertGrid()
                Else
                    MsgBox("Request Item Transaction can not Delete" + vbCr + "Request Item Transaction had been posted", MsgBoxStyle.Information)
                End If
                lo_clsTrans = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Dispose closes the form and frees its controls.
        Me.Dispose()
    End Sub
    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' A double-click goes through the Edit handler, so the same permission check and
            ' Edit/View choice apply.
            btnEdit_Click(btnEdit, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        Dim lo_clsSTRF As New clsTransaction

        ' Each failing statement is skipped. When dg1 has no current row, the next assignment
        ' fails and txtID stays blank. InsertGridDetail then only clears dg2, and the button
        ' checks below are skipped.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(2, dg1.CurrentRow.Index).Value)
        InsertGridDetail()
        ' The caption and Delete are reset on every row change, then the caption is switched to
        ' "&View" for posted rows or rows with a TransNo.
        btnEdit.Text = "&Edit"
        btnDelete.Enabled = True
        If Trim(txtID.Text) <> "" Then
            ' A posted row both switches to View and disables Delete.
            If dg1.Item(1, dg1.CurrentRow.Index).Value = True Then btnEdit.Text = "&View" : btnDelete.Enabled = False
            ' A non-blank TransNo switches to View but leaves Delete enabled.
            If Trim(dg1.Item(8, dg1.CurrentRow.Index).Value) <> "" Then btnEdit.Text = "&View"
        End If

        lo_clsSTRF = Nothing
    End Sub
    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            ' Column 0 holds the 1-based row number, so row index 0 shows 1. It is written only
            ' when it differs, which avoids a cell update on every repaint.
            If e.RowIndex >= 0 AndAlso Convert.ToString(Me.dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then Me.dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dg2_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        Try
            ' Same 1-based numbering for the detail grid's column 0.
            If e.RowIndex >= 0 AndAlso Convert.ToString(Me.dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then Me.dg2.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' Only Enter (character code 13) triggers a reload; other keys type normally.
            Select Case Asc(e.KeyChar)
                Case 13
                    InsertGrid()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        Try
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dtpDate1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDate1.KeyPress
        Try
            Select Case Asc(e.KeyChar)
                Case 13
                    ' If the end date is earlier than the start date, the start is pulled back to
                    ' the end before reloading. With a start on day 10 and an end on day 5, both
                    ' become day 5, so the query range is never inverted.
                    If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
                    InsertGrid()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dtpDate1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate1.LostFocus
        Try
            ' Leaving the picker applies the same ordering rule without reloading the grid.
            If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dtpDate2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDate2.KeyPress
        Try
            Select Case Asc(e.KeyChar)
                Case 13
                    ' Same ordering rule and reload as Enter in dtpDate1; the start date is the
                    ' one adjusted here too.
                    If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
                    InsertGrid()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dtpDate2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate2.LostFocus
        Try
            If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Print, True) Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub

            ' Header, list and detail are disabled while the print choice is open, so the
            ' selection in txtID cannot change before printing.
            pnlHeader.Enabled = False : dg1.Enabled = False : dg2.Enabled = False
            pnlPrint.Enabled = True : pnlPrint.Visible = True
            rboItemID.Checked = True
            rboItemID.Focus()
            lblReqNo.Text = "Print Request Item No : " & Trim(txtID.Text)
            ' Esc now triggers btnCancel, which closes the panel; btnCancel_Click sets Esc back to
            ' btnExit.
            Me.CancelButton = btnCancel
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnPrintProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintProcess.Click
        Try
            If Trim(txtID.Text) = "" Then Exit Sub
            ' rboItemID selects the standard layout. Any other choice selects the per-category
            ' layout.
            If rboItemID.Checked = True Then
                Print_PB(False)
            Else
                Print_PB(True)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            pnlHeader.Enabled = True : dg1.Enabled = True : dg2.Enabled = True
            pnlPrint.Enabled = False : pnlPrint.Visible = False
            ' Restores Esc to closing the form once the print panel is hidden.
            Me.CancelButton = btnExit
            btnPrint.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub frmTrn_PB_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            ' Centres the print panel on the form. For a form 800 wide and a panel 300 wide, the x
            ' position is (800 - 300) / 2 = 250.
            pnlPrint.Location = New Point((Me.Width - pnlPrint.Width) / 2, (Me.Height - pnlPrint.Height) / 2)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSearchItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchItem.Click
        ' The search button reloads the list the same way Enter does in the search box.
        InsertGrid()
    End Sub

    Private Sub btnPL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPL.Click
        Dim lo_frm As New frmTrn_PickingList
        Try
            ' The picking list uses the Insert permission and needs a selected transaction. The
            ' picking-list form is shown only when setFormPickingList returns True.
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) Then Exit Sub
            If txtID.Text = "" Then Exit Sub
            If lo_frm.setFormPickingList(txtID.Text) Then
                lo_frm.BringToFront()
                lo_frm.Show()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
End Class

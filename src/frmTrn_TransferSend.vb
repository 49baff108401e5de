''' <summary>
''' Lists stock transfer transactions for the current branch (G_strBranchID), filtered by a date
''' range and search text, with the item lines of the selected transfer shown below. InsertGrid
''' fills dg1 from GET_TRANSFER1, then calls dg1_CurrentCellChanged, which copies the selected row's
''' number into txtID and refills dg2 through InsertGridDetail. txtID is the state shared by the
''' handlers: edit, delete and print read it and do nothing when it is empty. The selected row's
''' posted flag and received flag switch btnEdit between Edit and View, and btnEdit_Click reads that
''' caption back to choose the detail form's mode. The date handlers pull the start date back
''' whenever it passes the end date.
''' </summary>
Public Class frmTrn_TransferSend

    ''' <summary>
    ''' The Try block is empty, so activating the form does not reload anything; within this class
    ''' the list refreshes only through Enter, the search button or a successful delete.
    ''' </summary>
    Private Sub frmTrn_TransferSend_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub frmTrn_TransferSend_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            txtSearch.Text = ""
            ' Builds a first-of-month string from the server clock, such as "01-March-<year>" for
            ' a server date in March, and assigns it through implicit string-to-date conversion.
            dtpDate1.Value = "01-" & MonthName(Month(pc_GetServerDateTime), False) & "-" & Year(pc_GetServerDateTime)
            ' Last day of the month: one month is added to the 1st and one day is subtracted, so
            ' "01-February" becomes the last day of February in both leap and common years.
            dtpDate2.Value = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, dtpDate1.Value))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Public Sub InsertGrid()
        Dim clsR As New clsTransaction
        Dim ds As DataSet
        Try
            Me.Cursor = Cursors.WaitCursor
            dg1.Rows.Clear()
            ' Only the date range, the current branch and the trimmed search text vary; every
            ' other argument is a fixed empty string or False.
            ds = clsR.GET_TRANSFER1(dtpDate1.Value, dtpDate2.Value, "", "", "", "", G_strBranchID, "", Trim(txtSearch.Text), "", False, False, "", False, False)
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        dg1.Rows.Add()
                        ' Each status checkbox is ticked only when its column equals 1; any other
                        ' value leaves it unticked.
                        dg1.Item(1, i).Value = IIf(pc_FixNull(.Rows(i)("StsPosted"), 0) = 1, True, False)
                        dg1.Item(2, i).Value = IIf(pc_FixNull(.Rows(i)("StsApprove"), 0) = 1, True, False)
                        dg1.Item(3, i).Value = IIf(pc_FixNull(.Rows(i)("StsCancel"), 0) = 1, True, False)
                        ' Column 4 holds TransNo, and dg1_CurrentCellChanged copies it into txtID,
                        ' so the column index must stay in step with that handler.
                        dg1.Item(4, i).Value = Trim(.Rows(i)("TransNo"))
                        dg1.Item(5, i).Value = Format(.Rows(i)("TransDate"), "dd-MMM-yyyy")
                        ' Appending "" turns DBNull into an empty string before Trim, so a missing
                        ' name still yields "ID- " and no error.
                        dg1.Item(6, i).Value = Trim(.Rows(i)("BranchIDKirim") & "") & "- " & Trim(.Rows(i)("BranchNameKirim") & "")
                        dg1.Item(7, i).Value = Trim(.Rows(i)("BranchIDTerima") & "") & "- " & Trim(.Rows(i)("BranchNameTerima") & "")
                        ' Column 8 (PBNo) being non-empty is what btnEdit_Click uses to open the
                        ' detail form in by-PB mode.
                        dg1.Item(8, i).Value = Trim(.Rows(i)("PBNo") & "")
                        dg1.Item(9, i).Value = Trim(.Rows(i)("DeliveryBy") & "")
                        dg1.Item(10, i).Value = Trim(.Rows(i)("VehicleNo") & "")
                        dg1.Item(11, i).Value = Format(.Rows(i)("Amount"), "#,##0")
                        dg1.Item(12, i).Value = Trim(.Rows(i)("Remark") & "")
                        ' 1 when a receive date exists and 0 when it is null;
                        ' dg1_CurrentCellChanged switches the edit button to View for 1.
                        dg1.Item(13, i).Value = IIf(IsDBNull(.Rows(i)("TransTerimaDate")) = True, 0, 1)
                        ' The audit columns stay blank when no user is recorded, so a null entry
                        ' or update date is never formatted.
                        If Trim(pc_FixNull(.Rows(i)("EntryUser"), "")) <> "" Then
                            dg1.Item(14, i).Value = Trim(.Rows(i)("EntryUser")) & ", " & Format(.Rows(i)("EntryDate"), "dd-MMM-yyyy HH:mm")
                        End If
                        If Trim(pc_FixNull(.Rows(i)("UpdateUser"), "")) <> "" Then
                            dg1.Item(15, i).Value = Trim(.Rows(i)("UpdateUser")) & ", " & Format(.Rows(i)("UpdateDate"), "dd-MMM-yyyy HH:mm")
                        End If
                    Next
                End If
            End With

            ' Called directly to sync txtID and dg2 with the new current row; when no rows come
            ' back, CurrentRow is Nothing, the handler's error is skipped, txtID stays empty and
            ' dg2 is cleared.
            dg1_CurrentCellChanged(dg1, Nothing)

            clsR = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsR = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub InsertGridDetail()
        Dim clsR As New clsTransaction
        Dim ds As DataSet
        Dim ID As String
        Try
            ID = Trim(txtID.Text)

            dg2.Rows.Clear()
            ' dg2 is cleared before this check, so an empty selection leaves an empty detail grid.
            If ID = "" Then
                Exit Sub
            End If

            ds = clsR.GET_TRANSFER2(ID, "")
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        dg2.Rows.Add()
                        dg2.Item(1, i).Value = Trim(.Rows(i)("ItemID"))
                        dg2.Item(2, i).Value = Trim(.Rows(i)("ItemName"))
                        dg2.Item(3, i).Value = Format(.Rows(i)("Qty"), "#,##0")
                        dg2.Item(4, i).Value = Trim(.Rows(i)("UOM"))
                        ' Only COGS goes through pc_FixNull with a default of 0 before formatting;
                        ' Qty and SubTotal are formatted as returned.
                        dg2.Item(5, i).Value = Format(pc_FixNull(.Rows(i)("COGS"), 0), "#,##0")
                        dg2.Item(6, i).Value = Format(.Rows(i)("SubTotal"), "#,##0")
                    Next
                End If
            End With

            clsR = Nothing
            ds = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")

            clsR = Nothing
            ds = Nothing
        End Try
    End Sub

    Private Sub Print_TRF()
        Dim oCls As New clsReport
        Dim ds As DataSet
        Dim strID As String
        Dim RptTrf As rpt_Transfer
        Dim objRpt As frmRpt_View
        Try
            strID = Trim(txtID.Text)
            ' The report reads the transfer number in txtID; the first table becomes the data
            ' source and the company name and printing user are passed as parameters.
            ds = oCls.GET_REP_TRF(strID)

            If ds.Tables(0).Rows.Count > 0 Then
                RptTrf = New rpt_Transfer
                RptTrf.SetDataSource(ds.Tables(0))
                RptTrf.SetParameterValue("CompanyName", G_strCompanyName)
                RptTrf.SetParameterValue("UserPrint", G_strUserID)

                objRpt = New frmRpt_View
                objRpt.crvReport.ReportSource = RptTrf
                objRpt.crvReport.Refresh()
                ' The viewer is shown modelessly, so this method returns while the report is still
                ' open.
                objRpt.Show()
                RptTrf = Nothing
            Else
                MsgBox("Data Not Found", MsgBoxStyle.Information)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            oCls = Nothing
            ds = Nothing
        End Try
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim FrmDetail As New frmTrn_TransferSendDetail
        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) = False Then
                Exit Sub
            End If
            ' The form opens only when SetFormDetail returns True; add mode passes an empty
            ' transfer number and False for the by-PB flag, while btnAddByPB_Click passes True.
            If FrmDetail.SetFormDetail(FormModeEnum.Enum_Add, "", "", False) = True Then
                FrmDetail.Show()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnAddByPB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddByPB.Click
        Dim FrmDetail As New frmTrn_TransferSendDetail
        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) = False Then
                Exit Sub
            End If
            If FrmDetail.SetFormDetail(FormModeEnum.Enum_Add, "", "", True) = True Then
                FrmDetail.Show()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Dim FrmDetail As New frmTrn_TransferSendDetail, IsByPB As Boolean
        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) = False Then
                Exit Sub
            End If
            If Trim(txtID.Text) = "" Then
                Exit Sub
            End If

            ' A row whose PB number is filled in opens in by-PB mode.
            IsByPB = IIf(Trim(dg1.Item(8, dg1.CurrentRow.Index).Value) <> "", True, False)

            ' The mode is chosen from the button caption: the first five characters equal to
            ' "&EDIT" in any case give Edit, anything else ("&View") gives View.
            If FrmDetail.SetFormDetail(IIf(UCase(Mid(btnEdit.Text, 1, 5)) = "&EDIT", FormModeEnum.Enum_Edit, FormModeEnum.Enum_View), Trim(txtID.Text), Me.Name, IsByPB) = True Then
                FrmDetail.Show()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim cls As clsTransaction
        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) = False Then
                Exit Sub
            End If
            If Trim(txtID.Text) = "" Then
                Exit Sub
            End If

            If MsgBox("Are you sure to Delete This Transfer Transaction : " & Trim(txtID.Text) & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Delete Transfer Transaction") = MsgBoxResult.Yes Then
                cls = New clsTransaction
                ' A False result is reported as an already-posted transfer; on success the list is
                ' reloaded, which resets the selection and txtID.
                If cls.DELETE_TRANSFER(Trim(txtID.Text)) = True Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    InsertGrid()
                Else
                    MsgBox("Transfer Transaction can not Delete" & Chr(13) & "Transfer Transaction had been posted", MsgBoxStyle.Information)
                End If
                cls = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Print, True) = False Then
                Exit Sub
            End If
            If Trim(txtID.Text) = "" Then
                Exit Sub
            End If
            Print_TRF()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Disposing closes the form along with its controls.
        Me.Dispose()
    End Sub

    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' Double-clicking a row behaves like the edit button, including its permission check
            ' and the Edit/View choice.
            btnEdit_Click(btnEdit, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        ' Any error below, such as no current row after an empty reload, is skipped and execution
        ' continues on the next line.
        On Error Resume Next
        ' Cleared first so that a failed read of the current row leaves txtID empty rather than
        ' holding the previous transfer number.
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(4, dg1.CurrentRow.Index).Value)

        InsertGridDetail()
        ' Defaults are restored on every selection and then narrowed: posted rows become View-only
        ' with delete disabled, and received rows become View-only while delete stays enabled.
        btnEdit.Text = "&Edit"
        btnDelete.Enabled = True
        If Trim(txtID.Text) <> "" Then
            If dg1.Item(1, dg1.CurrentRow.Index).Value = True Then
                btnEdit.Text = "&View"
                btnDelete.Enabled = False
            End If
            If dg1.Item(13, dg1.CurrentRow.Index).Value = 1 Then
                btnEdit.Text = "&View"
            End If

        End If
    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                ' Column 0 shows a 1-based row number, written only when it differs so that
                ' repaints do not keep rewriting the cell.
                If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg2_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                If Convert.ToString(dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg2.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' Enter runs the search; the TextChanged handler is empty, so typing alone does not
            ' reload the list.
            If Asc(e.KeyChar) = Keys.Enter Then
                InsertGrid()
            End If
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
            If Asc(e.KeyChar) = Keys.Enter Then
                ' If the end date is before the start date, the start date is moved to the end
                ' date, so a start of the 10th and an end of the 5th both become the 5th before
                ' the reload.
                If dtpDate2.Value < dtpDate1.Value Then
                    dtpDate1.Value = dtpDate2.Value
                End If
                InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same correction on leaving the picker, but without reloading the list.
    ''' </summary>
    Private Sub dtpDate1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate1.LostFocus
        Try
            If dtpDate2.Value < dtpDate1.Value Then
                dtpDate1.Value = dtpDate2.Value
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDate2.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                If dtpDate2.Value < dtpDate1.Value Then
                    dtpDate1.Value = dtpDate2.Value
                End If
                InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate2.LostFocus
        Try
            ' The start date is the one moved here too, even though this is the end-date picker.
            If dtpDate2.Value < dtpDate1.Value Then
                dtpDate1.Value = dtpDate2.Value
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same reload as Enter, with no date-order correction first.
    ''' </summary>
    Private Sub btnSearchItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchItem.Click
        InsertGrid()
    End Sub
End Class

''' <summary>
''' A Windows form that lists canvassing load transactions matching the search text and date range
''' in dg1, shows the item lines of the selected load in dg2, and opens add, edit/view, delete,
''' print and approval actions for it. InsertGrid fills dg1 and then calls dg1_CurrentCellChanged,
''' which copies the selected load number into txtID, refills dg2 through InsertGridDetail, and sets
''' the Edit/View caption and Delete state from the posted flag. Edit, Delete and Print exit when
''' txtID is blank, though Edit and Print read the load number again from column 3 of the current
''' dg1 row. Each of these actions and Approval first checks the user's permission through
''' pc_IsUserValid.
''' </summary>
Public Class FrmTrn_CanvasLoad

    Private Sub FrmTrn_CanvasLoad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        ' The Try body is empty, so gaining focus has no effect.
        Try

        Catch ex As Exception
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub FrmTrn_CanvasLoad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            txtSearch.Text = ""
            ' Builds a "01-<month name>-<year>" string from the server date and relies on implicit
            ' conversion to a date, so the start of the range is the 1st of the server's current
            ' month.
            dtpDate1.Value = "01" & "-" & MonthName(Month(pc_GetServerDateTime)) & "-" & Year(pc_GetServerDateTime)
            ' Adds one month to the 1st and steps back one day to get the month's last day, so a
            ' 30-day month ends on the 30th and February ends on the 28th or 29th.
            dtpDate2.Value = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, +1, dtpDate1.Value))
        Catch ex As Exception
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Public Sub InsertGrid()
        Dim ds As DataSet
        Dim i As Integer
        Dim cls As New clsTransaction

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Clearing first keeps the loop index i equal to the new row index, because rows are
            ' added from an empty grid.
            dg1.Rows.Clear()

            ds = cls.GET_CANVASLOAD1(Trim(txtSearch.Text), dtpDate1.Value, dtpDate2.Value, "", False)
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg1.Rows.Add()
                        ' StsPosted 2 ticks column 1 and StsPosted 1 ticks column 2, and any other
                        ' value leaves both unticked; column 2 later decides View mode and whether
                        ' Delete is enabled.
                        dg1(1, i).Value = IIf(.Rows(i)("StsPosted") = 2, True, False)
                        dg1(2, i).Value = IIf(.Rows(i)("StsPosted") = 1, True, False)
                        dg1(3, i).Value = Trim(.Rows(i)("CanvassingLoadNo"))
                        dg1(4, i).Value = Format(.Rows(i)("CanvassingLoadDate"), "dd-MMM-yyyy")
                        ' Appending "" turns a DBNull into an empty string before Trim, giving a
                        ' sender text such as "ID- Name".
                        dg1(5, i).Value = Trim(.Rows(i)("BranchIDKirim") & "") & "- " & Trim(.Rows(i)("BranchNameKirim") & "")
                        dg1(6, i).Value = Trim(.Rows(i)("DeliveryBy") & "")
                        dg1(7, i).Value = Trim(.Rows(i)("VehicleNo") & "")
                        ' Whole number with thousands separators, so 1234567.6 shows as
                        ' "1,234,568".
                        dg1(8, i).Value = Format(.Rows(i)("Amount"), "#,##0")
                        dg1(9, i).Value = Trim(.Rows(i)("Remark") & "")
                        ' Audit columns are filled only when pc_FixNull yields a non-blank user,
                        ' shown as "user, dd-MMM-yyyy HH:mm"; otherwise the cell stays empty.
                        If Trim(pc_FixNull(.Rows(i)("EntryUser"), "")) <> "" Then dg1(10, i).Value = Trim(.Rows(i)("EntryUser")) & ", " & Format(.Rows(i)("EntryDate"), "dd-MMM-yyyy HH:mm")
                        If Trim(pc_FixNull(.Rows(i)("UpdateUser"), "")) <> "" Then dg1(11, i).Value = Trim(.Rows(i)("UpdateUser")) & ", " & Format(.Rows(i)("UpdateDate"), "dd-MMM-yyyy HH:mm")
                        If Trim(pc_FixNull(.Rows(i)("PostedUser"), "")) <> "" Then dg1(12, i).Value = Trim(.Rows(i)("PostedUser")) & ", " & Format(.Rows(i)("PostedDate"), "dd-MMM-yyyy HH:mm")
                    Next
                End If
            End With

            ' Called directly so txtID, dg2 and the buttons follow the reloaded grid; when dg1 is
            ' empty, txtID is left blank and dg2 is cleared.
            dg1_CurrentCellChanged(dg1, Nothing)
            cls = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            ' The cursor is reset here too, so a failed load does not leave the wait cursor
            ' showing.
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "ERROR")
            cls = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub InsertGridDetail()
        Dim ds As DataSet

        Dim i As Integer
        Dim cls As New clsTransaction
        Dim strTrfNo As String
        Try

            strTrfNo = Trim(txtID.Text)
            dg2.Rows.Clear()
            ' With no selected load, dg2 stays empty and no query runs.
            If strTrfNo = "" Then Exit Sub

            ' The key is read again from column 3 of the current dg1 row; when called from
            ' dg1_CurrentCellChanged it holds the same value as txtID.
            ds = cls.GET_CANVASLOAD2(Trim(dg1(3, dg1.CurrentRow.Index).Value), "")
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg2.Rows.Add()
                        dg2(1, i).Value = Trim(.Rows(i)("ItemID"))
                        dg2(2, i).Value = Trim(.Rows(i)("ItemName"))
                        ' Qty, COGS and SubTotal all use the whole-number format with thousands
                        ' separators.
                        dg2(3, i).Value = Format(.Rows(i)("Qty"), "#,##0")
                        dg2(4, i).Value = Trim(.Rows(i)("UOM"))
                        dg2(5, i).Value = Format(.Rows(i)("COGS"), "#,##0")
                        dg2(6, i).Value = Format(.Rows(i)("SubTotal"), "#,##0")
                    Next
                End If
            End With

            cls = Nothing
            ds = Nothing

        Catch ex As Exception
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "ERROR")
            cls = Nothing
            ds = Nothing
        End Try
    End Sub

    Private Sub Print_TRF()
        Dim dsTrans As DataSet
        Dim cls As New clsReport
        Dim rptDoc As rpt_Canvassing
        Dim frmView As frmRpt_View
        Dim strTransNo As String
        Try
            ' The current dg1 row supplies the load number; if there is no current row the
            ' resulting error lands in the Catch.
            strTransNo = Trim(dg1(3, dg1.CurrentRow.Index).Value)
            dsTrans = cls.GET_REP_CVS(strTransNo)
            If dsTrans.Tables(0).Rows.Count > 0 Then
                rptDoc = New rpt_Canvassing
                ' The report binds only to the first table, and CompanyName comes from the global
                ' company name.
                rptDoc.SetDataSource(dsTrans.Tables(0))
                rptDoc.SetParameterValue("CompanyName", G_strCompanyName)

                frmView = New frmRpt_View
                frmView.crvReport.ReportSource = rptDoc
                frmView.crvReport.Refresh()
                ' The viewer opens modelessly, so this form stays usable while the report is
                ' shown.
                frmView.Show()
                rptDoc = Nothing
            Else
                ' Shown when the report query returns no rows for the load number.
                MsgBox("Data Not Found", vbInformation)
            End If
        Catch ex As Exception
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "ERROR")
            cls = Nothing
            dsTrans = Nothing
        End Try
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim frmNewH As New FrmTrn_CanvasLoadDetail
        Try
            ' Sets the global transaction type before the detail form opens; btnExit_Click resets
            ' it to blank.
            G_strTrnType = "CANVASSING"
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) = False Then Exit Sub

            ' The detail form is shown only when SetFormDetail returns True; add mode passes an
            ' empty key and caller.
            If frmNewH.SetFormDetail(FormModeEnum.Enum_Add, "", "", False) = True Then frmNewH.Show()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Dim frmNew As New FrmTrn_CanvasLoadDetail
        Dim bolEdit As Boolean
        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) = False Then Exit Sub
            If (Trim(txtID.Text) = "") Then Exit Sub

            ' True when the Remark cell in column 9 is non-blank; it is passed to the detail form
            ' as the last argument.
            bolEdit = IIf(Trim(dg1(9, dg1.CurrentRow.Index).Value) <> "", True, False)
            ' The mode comes from the button caption: "&Edit" opens Edit mode, while "&View", set
            ' for rows whose column 2 is ticked, opens View mode.
            If frmNew.SetFormDetail(IIf(UCase(Mid(btnEdit.Text, 1, 5)) = "&EDIT", FormModeEnum.Enum_Edit, FormModeEnum.Enum_View), Trim(dg1(3, dg1.CurrentRow.Index).Value), Me.Name, bolEdit) = True Then frmNew.Show()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim cls As clsTransaction
        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) = False Then Exit Sub

            If Trim(txtID.Text) = "" Then Exit Sub
            ' Only a Yes answer goes on to delete.
            If (MsgBox("Are you sure to Delete This Canvas Transaction : " & Trim(txtID.Text) & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Delete Canvas Transaction") = MsgBoxResult.Yes) Then
                cls = New clsTransaction
                ' A False result is reported as an already posted transaction; on success
                ' InsertGrid reloads dg1, which also refreshes txtID and dg2.
                If cls.DELETE_CANVASLOAD(Trim(txtID.Text)) = True Then
                    MsgBox("Delete Success", vbInformation)
                    Call InsertGrid()
                Else
                    MsgBox("Canvas Transaction can not Delete" & vbCr & "Canvas Transaction had been posted", vbInformation)
                End If
                cls = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Print, True) = False Then Exit Sub

            If Trim(txtID.Text) = "" Then Exit Sub

            Call Print_TRF()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        G_strTrnType = ""
        ' Clears the global transaction type before disposing, which closes the form.
        Me.Dispose()
    End Sub

    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' Double-click runs the full Edit handler, including its permission check and
            ' caption-based mode.
            Call btnEdit_Click(btnEdit, Nothing)

        Catch ex As Exception
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "ERROR")

        End Try
    End Sub

    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        ' Any error, such as having no current row, skips only the failing statement and later
        ' lines still run.
        On Error Resume Next

        ' Cleared first so that if reading the cell fails, txtID is blank instead of keeping the
        ' previous load number.
        txtID.Text = ""
        txtID.Text = Trim(dg1(3, dg1.CurrentRow.Index).Value)
        InsertGridDetail()
        ' Resets the caption; for a blank selection the Delete button keeps its earlier enabled
        ' state.
        btnEdit.Text = "&Edit"
        If Trim(txtID.Text) <> "" Then
            ' Column 2 is ticked when StsPosted is 1, which switches to View and disables Delete;
            ' otherwise Edit and Delete stay available.
            If dg1(2, dg1.CurrentRow.Index).Value = True Then
                btnEdit.Text = "&View"
                btnDelete.Enabled = False
            Else
                btnEdit.Text = "&Edit"
                btnDelete.Enabled = True
            End If
        End If
    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex < 0 Then Exit Sub
            ' Writes the 1-based row number into column 0 only when it differs, so row index 4
            ' shows 5 and unchanged rows are not rewritten on each repaint.
            If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg2_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        Try
            ' Same numbering rule as dg1, applied to the detail grid.
            If e.RowIndex < 0 Then Exit Sub
            If Convert.ToString(dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg2.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' Enter arrives as character code 13, which equals Keys.Enter, so pressing Enter
            ' reloads the list.
            If Asc(e.KeyChar) = Keys.Enter Then
                Call InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        ' The Try body is empty, so typing alone does not search; Enter or the search button does.
        Try

        Catch ex As Exception
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDate1.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                ' If the end date is before the start date, the start is pulled to the end date,
                ' giving a one-day range before reloading.
                If dtpDate2.Value < dtpDate1.Value Then
                    dtpDate1.Value = dtpDate2.Value
                End If
                Call InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate1.LostFocus
        Try
            ' Same clamp as on Enter, applied on leaving the control without reloading.
            If dtpDate2.Value < dtpDate1.Value Then
                dtpDate1.Value = dtpDate2.Value
            End If
        Catch ex As Exception
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDate2.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                ' Enter in the end-date picker clamps the range the same way and reloads.
                If dtpDate2.Value < dtpDate1.Value Then
                    dtpDate1.Value = dtpDate2.Value
                End If
                Call InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate2.LostFocus
        Try
            ' Same clamp on leaving the end-date picker, without reloading.
            If dtpDate2.Value < dtpDate1.Value Then
                dtpDate1.Value = dtpDate2.Value
            End If
        Catch ex As Exception
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSearchItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearchItem.Click
        ' No Try here, since InsertGrid handles its own errors.
        Call InsertGrid()
    End Sub

    Private Sub btnApproval_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApproval.Click
        Try
            ' Approval is gated by the Insert permission.
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) = False Then Exit Sub

            ' Passes the load number and the formatted "dd-MMM-yyyy" date text from the current
            ' dg1 row to the form's default instance, which is shown only when setFormDetail
            ' returns True.
            If FrmTrn_CanvasApprovalDtl.setFormDetail(Trim(dg1(3, dg1.CurrentRow.Index).Value), Trim(dg1(4, dg1.CurrentRow.Index).Value)) = True Then FrmTrn_CanvasApprovalDtl.Show()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub


End Class

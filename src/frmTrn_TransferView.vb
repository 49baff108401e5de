''' <summary>
''' Lists transfer transactions for a date range, status and search text, shows the line items of
''' the selected transaction, and lets the user open, print or export them. InsertGrid fills dg1
''' from GET_TRANSFER1 and then calls dg1_CurrentCellChanged. That handler copies the selected
''' transaction number into txtID, reloads dg2 through InsertGridDetail, and sets the caption of
''' btnEdit. txtID is the shared state: the edit, print and detail paths all read it and do nothing
''' when it is empty. The date pickers pull the start date back so it is never later than the end
''' date, and the export runs the same query into an xlsx file.
''' </summary>
Public Class frmTrn_TransferView

    Private Sub frmTrn_TransferView_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub frmTrn_TransferView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            txtSearch.Text = ""

            ' Builds a string of "01-", the full month name and the year of the server time, then
            ' relies on the implicit String-to-Date conversion. Parsing it therefore depends on
            ' the current culture recognising that month name.
            dtpDate1.Value = "01-" & MonthName(Month(pc_GetServerDateTime), False) & "-" & CStr(Year(pc_GetServerDateTime))
            ' Adds one month to the 1st and then subtracts a day to get the month's last day. For
            ' example, the 1st of a 30-day month becomes the 1st of the next month, then the 30th.
            dtpDate2.Value = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, dtpDate1.Value))

            cboStatus.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Public Sub InsertGrid()
        Dim zRow As Integer
        Dim tbl As DataTable
        Dim ds As DataSet
        Dim clsT As New clsTransaction
        Try
            Me.Cursor = Cursors.WaitCursor

            Call dg1.Rows.Clear()

            ' Indices 0 to 3 are passed as the index in text form, so index 2 sends "2". Index 4
            ' and above send "". With nothing selected the index is -1, which is below 4, so "-1"
            ' is sent.
            Dim zStatus As String = IIf(cboStatus.SelectedIndex < 4, cboStatus.SelectedIndex, "")

            ' btnExport_Click repeats this exact argument list so the file matches the grid. Keep
            ' the two calls in step when changing filters.
            ds = clsT.GET_TRANSFER1(dtpDate1.Value, dtpDate2.Value, "", "", "", "", "", "", Trim(txtSearch.Text), zStatus, False, False, "", False, True)

            tbl = ds.Tables(0)
            If tbl.Rows.Count > 0 Then
                ' One grid row is added per table row, so zRow addresses both. Column 0 is left
                ' for the row number that dg1_RowPrePaint writes.
                For zRow = 0 To tbl.Rows.Count - 1
                    Call dg1.Rows.Add()
                    ' A flag shows True only when the value, after pc_FixNull with fallback 0,
                    ' equals 1. dg1_CurrentCellChanged reads columns 2 and 3 to choose the button
                    ' caption.
                    dg1.Item(1, zRow).Value = IIf(pc_FixNull(tbl.Rows(zRow).Item("StsPosted"), 0) = 1, True, False)
                    dg1.Item(2, zRow).Value = IIf(pc_FixNull(tbl.Rows(zRow).Item("StsApprove"), 0) = 1, True, False)
                    dg1.Item(3, zRow).Value = IIf(pc_FixNull(tbl.Rows(zRow).Item("StsCancel"), 0) = 1, True, False)
                    ' Column 4 must hold TransNo, because dg1_CurrentCellChanged copies it into
                    ' txtID. Detail loading, edit and print all depend on that value.
                    dg1.Item(4, zRow).Value = Trim(CStr(tbl.Rows(zRow).Item("TransNo")))
                    dg1.Item(5, zRow).Value = tbl.Rows(zRow).Item("TransDate")
                    ' Appending "" turns a DBNull into an empty string before CStr, so a missing
                    ' ID and name give "- " rather than an error.
                    dg1.Item(6, zRow).Value = Trim(CStr(tbl.Rows(zRow).Item("BranchIDKirim") & "")) & "- " & Trim(CStr(tbl.Rows(zRow).Item("BranchNameKirim") & ""))
                    dg1.Item(7, zRow).Value = Trim(CStr(tbl.Rows(zRow).Item("BranchIDTerima") & "")) & "- " & Trim(CStr(tbl.Rows(zRow).Item("BranchNameTerima") & ""))
                    dg1.Item(8, zRow).Value = Trim(CStr(pc_FixNull(tbl.Rows(zRow).Item("DeliveryBy") & "", "")))
                    dg1.Item(9, zRow).Value = Trim(CStr(pc_FixNull(tbl.Rows(zRow).Item("VehicleNo") & "", "")))
                    dg1.Item(10, zRow).Value = tbl.Rows(zRow).Item("Amount")
                    dg1.Item(11, zRow).Value = Trim(CStr(pc_FixNull(tbl.Rows(zRow).Item("Remark"), "") & ""))
                    ' Column 12 is 1 when TransTerimaDate has a value and 0 when it is null.
                    ' Column 13 holds the date itself, or Nothing.
                    dg1.Item(12, zRow).Value = IIf(IsDBNull(tbl.Rows(zRow).Item("TransTerimaDate")), 0, 1)
                    If IsDBNull(tbl.Rows(zRow).Item("TransTerimaDate")) Then
                        dg1.Item(13, zRow).Value = Nothing
                    Else
                        dg1.Item(13, zRow).Value = tbl.Rows(zRow).Item("TransTerimaDate")
                    End If
                    dg1.Item(14, zRow).Value = Trim(CStr(tbl.Rows(zRow).Item("ReceiveBy") & ""))
                    ' Each of the audit columns 15 to 19 is filled only when its user name is
                    ' non-empty, as "user, dd-MMM-yyyy HH:mm". Otherwise the cell stays blank from
                    ' the cleared grid.
                    If Trim(CStr(pc_FixNull(tbl.Rows(zRow).Item("EntryUser"), ""))) <> "" Then
                        dg1.Item(15, zRow).Value = Trim(CStr(tbl.Rows(zRow).Item("EntryUser"))) & ", " & _
                                                Format(tbl.Rows(zRow).Item("EntryDate"), "dd-MMM-yyyy HH:mm")
                    End If
                    If Trim(CStr(pc_FixNull(tbl.Rows(zRow).Item("UpdateUser"), ""))) <> "" Then
                        dg1.Item(16, zRow).Value = Trim(CStr(tbl.Rows(zRow).Item("UpdateUser"))) & ", " & _
                                                Format(tbl.Rows(zRow).Item("UpdateDate"), "dd-MMM-yyyy HH:mm")
                    End If
                    If Trim(CStr(pc_FixNull(tbl.Rows(zRow).Item("PostedUser"), ""))) <> "" Then
                        dg1.Item(17, zRow).Value = Trim(CStr(tbl.Rows(zRow).Item("PostedUser"))) & ", " & _
                                                Format(tbl.Rows(zRow).Item("PostedDate"), "dd-MMM-yyyy HH:mm")
                    End If
                    If Trim(CStr(pc_FixNull(tbl.Rows(zRow).Item("ApproveUser"), ""))) <> "" Then
                        dg1.Item(18, zRow).Value = Trim(CStr(tbl.Rows(zRow).Item("ApproveUser"))) & ", " & _
                                                Format(tbl.Rows(zRow).Item("ApproveDate"), "dd-MMM-yyyy HH:mm")
                    End If
                    If Trim(CStr(pc_FixNull(tbl.Rows(zRow).Item("CancelUser"), ""))) <> "" Then
                        dg1.Item(19, zRow).Value = Trim(CStr(tbl.Rows(zRow).Item("CancelUser"))) & ", " & _
                                                Format(tbl.Rows(zRow).Item("CancelDate"), "dd-MMM-yyyy HH:mm")
                    End If
                Next zRow
            End If
            tbl = Nothing

            ' Syncs txtID, dg2 and the button caption to the current row after a reload. On an
            ' empty grid there is no CurrentRow, so the handler's error is skipped and txtID stays
            ' "". InsertGridDetail then leaves dg2 empty.
            Call dg1_CurrentCellChanged(dg1, Nothing)

            clsT = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ' The cursor is also reset here so that a failed query does not leave the wait cursor
            ' showing.
            clsT = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub InsertGridDetail()
        Dim clsT As New clsTransaction
        Dim ds As DataSet
        Dim tbl As DataTable
        Dim zTransNo As String
        Dim zRow As Integer
        Try
            ' txtID is set by dg1_CurrentCellChanged from column 4 of the selected dg1 row.
            zTransNo = Trim(txtID.Text)

            ' The grid is cleared before the empty check, so having no selected transaction leaves
            ' an empty detail grid rather than stale lines.
            Call dg2.Rows.Clear()

            If zTransNo = "" Then Exit Sub

            ds = clsT.GET_TRANSFER2(zTransNo, "")

            tbl = ds.Tables(0)
            If tbl.Rows.Count > 0 Then
                For zRow = 0 To tbl.Rows.Count - 1
                    Call dg2.Rows.Add()
                    dg2.Item(1, zRow).Value = Trim(CStr(tbl.Rows(zRow).Item("ItemID")))
                    dg2.Item(2, zRow).Value = Trim(CStr(tbl.Rows(zRow).Item("ItemName")))
                    dg2.Item(3, zRow).Value = tbl.Rows(zRow).Item("Qty")
                    dg2.Item(4, zRow).Value = Trim(CStr(tbl.Rows(zRow).Item("UOM")))
                    dg2.Item(5, zRow).Value = tbl.Rows(zRow).Item("COGS")
                    dg2.Item(6, zRow).Value = tbl.Rows(zRow).Item("SubTotal")
                Next zRow
            End If
            tbl = Nothing
            clsT = Nothing
            ds = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsT = Nothing
            ds = Nothing
        End Try
    End Sub

    Private Sub Print_TRF()
        Dim ds As DataSet
        Dim clsR As New clsReport
        Try
            Dim zTransNo As String = Trim(txtID.Text)

            ds = clsR.GET_REP_TRF(zTransNo)

            ' The report viewer opens only when the query returns at least one row. Otherwise a
            ' message is shown.
            If ds.Tables(0).Rows.Count > 0 Then
                Dim objRpt As New rpt_Transfer
                objRpt.SetDataSource(ds.Tables(0))

                ' The report parameters come from the global company name and the current user ID.
                objRpt.SetParameterValue("CompanyName", G_strCompanyName)
                objRpt.SetParameterValue("UserPrint", G_strUserID)

                Dim frmV As New frmRpt_View
                frmV.crvReport.ReportSource = objRpt
                frmV.crvReport.Refresh()
                frmV.Show()
                objRpt = Nothing
            Else
                MsgBox("Data Not Found", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsR = Nothing
            ds = Nothing
        End Try
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Dim frm As New frmTrn_TransferViewDetail
        Try
            ' The update permission is checked before anything else. The user ID, form name and
            ' process kind are passed to pc_IsUserValid.
            If pc_IsUserValid(G_strUserID, Me.Name, modPublic.ProcessEnum.Enum_Update, True) = False Then Exit Sub
            If Trim(Me.txtID.Text) = "" Then Exit Sub
            ' The mode comes from the caption set in dg1_CurrentCellChanged. A caption whose first
            ' five characters are "&VIEW", ignoring case, opens view mode; anything else, such as
            ' "&Respond", opens edit mode. The form is shown only when SetFormDetail returns True.
            If frm.SetFormDetail(IIf(UCase(Mid(Me.btnEdit.Text, 1, 5)) = "&VIEW", FormModeEnum.Enum_View, FormModeEnum.Enum_Edit), Trim(Me.txtID.Text), "") = True Then
                frm.Show()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Disposing the form closes it and releases its controls, not just hides it.
        Me.Dispose()
    End Sub

    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' Reuses the button handler, so a double-click obeys the same permission, empty-ID and
            ' mode rules.
            Call btnEdit_Click(btnEdit, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub


    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        ' Lets every later step run even when there is no current row or the cell is empty.
        ' Without it, an empty grid would raise an error on the next index lookup.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(4, dg1.CurrentRow.Index).Value)
        InsertGridDetail()
        ' The caption starts at "&View" and becomes "&Respond" for users with approve rights. It
        ' is then forced back to "&View" when the row is approved or cancelled. btnEdit_Click
        ' reads this caption to pick the form mode.
        btnEdit.Text = "&View"

        If pc_IsUserValid(G_strUserID, Me.Name, modPublic.ProcessEnum.Enum_Approve, False) = True Then
            btnEdit.Text = "&Respond"
        End If

        If Trim(txtID.Text) <> "" Then
            ' Columns 2 and 3 hold the approve and cancel flags filled in InsertGrid.
            If (dg1.Item(2, dg1.CurrentRow.Index).Value = True _
                Or dg1.Item(3, dg1.CurrentRow.Index).Value = True) _
                    Then
                btnEdit.Text = "&View"
            End If
        End If
    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                ' Writes the 1-based row number into column 0, so row index 4 shows 5. Comparing
                ' as strings first avoids rewriting the cell, and so repainting, on every paint.
                If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dg2_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                ' Same numbering rule as dg1, applied to the detail grid.
                If Convert.ToString(dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg2.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' Character code 13 is Enter, so pressing Enter in the search box runs the search.
            If Asc(e.KeyChar) = 13 Then
                Call InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        Try
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDate1.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                ' Before searching, a start date later than the end date is set to the end date,
                ' so the query never gets an inverted range.
                If dtpDate1.Value > dtpDate2.Value Then
                    dtpDate1.Value = dtpDate2.Value
                End If
                Call InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate1.LostFocus
        Try
            ' The same range rule is applied when focus leaves the picker, not only on Enter.
            If dtpDate1.Value > dtpDate2.Value Then
                dtpDate1.Value = dtpDate2.Value
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dtpDate2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDate2.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                If dtpDate1.Value > dtpDate2.Value Then
                    dtpDate1.Value = dtpDate2.Value
                End If
                Call InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate2.LostFocus
        Try
            ' This handler moves the start date, not the end date, when the range is inverted.
            If dtpDate1.Value > dtpDate2.Value Then
                dtpDate1.Value = dtpDate2.Value
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            ' The print permission is checked first. Print_TRF reads txtID itself, so an empty ID
            ' stops here.
            If pc_IsUserValid(G_strUserID, Me.Name, modPublic.ProcessEnum.Enum_Print, True) = False Then Exit Sub

            If Trim(Me.txtID.Text) = "" Then Exit Sub

            Call Print_TRF()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub cboStatus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboStatus.SelectedIndexChanged
        Try
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSearchItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearchItem.Click
        ' The button runs the same search as pressing Enter, without the date-range correction the
        ' pickers apply.
        InsertGrid()
    End Sub

    Private Sub btnExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExport.Click
        Dim bAcess As New clsReport
        Dim i As Integer = 0
        Dim iRow As Integer = 0
        Dim clsT As New clsTransaction
        Dim ds As DataSet

        Try
            With SFD
                .FileName = ""
                .InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                .Filter = "XLSX File (*.xlsx)|*.xlsx"
            End With

            ' Nothing is queried or written unless the user confirms a file name.
            If SFD.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim zStatus As String = IIf(cboStatus.SelectedIndex < 4, cboStatus.SelectedIndex, "")

                ' Uses the same arguments as InsertGrid so the file matches what the grid shows.
                ds = clsT.GET_TRANSFER1(dtpDate1.Value, dtpDate2.Value, "", "", "", "", "", "", Trim(txtSearch.Text), zStatus, False, False, "", False, True)

                Using pck As New OfficeOpenXml.ExcelPackage()
                Dim pck_wb As OfficeOpenXml.ExcelWorkbook = pck.Workbook
                Dim ws As OfficeOpenXml.ExcelWorksheet

                ' A new package has no worksheets, so the Add branch runs. The sheet name is the
                ' search text twice joined by "-", which is just "-" when the search is empty, with
                ' characters Excel rejects replaced by "_" and cut to 31 characters.
                If pck_wb.Worksheets.Count > 0 Then
                    ws = pck_wb.Worksheets.Item(1)
                Else
                    Dim zSheet As String = Trim(txtSearch.Text) & "-" & Trim(txtSearch.Text)
                    For Each zCh As Char In ":\/?*[]"
                        zSheet = zSheet.Replace(zCh, "_"c)
                    Next
                    ws = pck_wb.Worksheets.Add(Microsoft.VisualBasic.Left(zSheet, 31))
                End If


                ' Row 1 receives the column names. i starts at 0 and is incremented first because
                ' EPPlus cell indices are 1-based.
                For Each col In ds.Tables(0).Columns
                    i += 1
                    ws.Cells(1, i).Value = col.ColumnName
                Next

                ' Data goes from row 2 down (iRow + 1), and i is reset for each row so columns
                ' restart at 1.
                For Each row In ds.Tables(0).Rows
                    iRow += 1
                    i = 0
                    For Each col In ds.Tables(0).Columns
                        i += 1
                        ' The number format is picked from the column's type. DateTime gets
                        ' "yyyy-mm-dd", Double gets "#,##0.00", and every other type, including
                        ' integers and decimals, gets the text format "@".
                        If col.DataType.Equals(System.Type.GetType("System.DateTime")) Then
                            ws.Cells(iRow + 1, i).Style.Numberformat.Format = "yyyy-mm-dd"
                        ElseIf col.DataType.Equals(System.Type.GetType("System.Double")) Then
                            ws.Cells(iRow + 1, i).Style.Numberformat.Format = "#,##0.00"
                        Else
                            ws.Cells(iRow + 1, i).Style.Numberformat.Format = "@"
                        End If
                        ' Null values are written as the literal text "NULL" rather than left
                        ' blank.
                        ws.Cells(iRow + 1, i).Value = IIf(IsDBNull(row(col.ColumnName)), "NULL", row(col.ColumnName))
                    Next
                Next
                ' The file is saved inside the Using block, before the package is disposed.
                pck.SaveAs(New System.IO.FileInfo(SFD.FileName))
                End Using
                MsgBox("Create Report Success", MsgBoxStyle.Information)
                ' Opening the saved file has its own Try, so a failure to launch it adds no error
                ' after the success message.
                Try
                    Process.Start(SFD.FileName)
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
End Class

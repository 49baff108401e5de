''' <summary>
''' Lists canvassing transactions for the current branch (G_strBranchID) within a date range and
''' shows the items of the selected one in a second grid. Load sets the range to the current server
''' month. Enter in the search box or a date picker, or the search button, runs InsertGrid, which
''' refills dg1 and then calls dg1_CurrentCellChanged. That handler copies the selected transaction
''' number into txtID, reloads dg2 through InsertGridDetail and sets the Edit/View caption and
''' Delete state from the posted flag. Add, Edit and Delete all read txtID or the current dg1 row,
''' pass the permission check in pc_IsUserValid, and then open FrmTrn_CanvasSendDetail or call
''' DELETE_CANVAS.
''' </summary>
Public Class FrmTrn_CanvasSend
    ''' <summary>
    ''' Extra receipt text passed unchanged to PS_PrintReceiptCanvas by the PdReceipt PrintPage
    ''' handler.
    ''' </summary>
    Private m_strReceiptExtraData As String

    Private Sub FrmTrn_CanvasSend_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        Try
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub FrmTrn_CanvasSend_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            txtSearch.Text = ""

            ' Builds the first day of the server's current month from a "01-<month name>-<year>"
            ' string. A server date in March gives "01-March-<year>", which CDate parses as 1
            ' March.
            dtpDate1.Value = CDate("01-" & MonthName(DateAndTime.Month(pc_GetServerDateTime), False) & "-" & CStr(Year(pc_GetServerDateTime)))
            ' Last day of the same month: add one month, then subtract one day. For example, 1
            ' March becomes 1 April, then 31 March.
            dtpDate2.Value = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, dtpDate1.Value))
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds dg1 from GET_CANVAS1, filtered by the two dates, the branch and the trimmed search
    ''' text; all other filter arguments are blank or False. Column 0 holds the row number set in
    ''' RowPrePaint, column 1 the posted flag and column 2 the transaction number, which later code
    ''' reads back.
    ''' </summary>
    Public Sub InsertGrid()
        Dim clsTrn As New clsTransaction
        Dim dsTemp As DataSet

        Try
            Cursor = Cursors.WaitCursor

            dg1.Rows.Clear()

            dsTemp = clsTrn.GET_CANVAS1(dtpDate1.Value, dtpDate2.Value, "", "", "", "", "", G_strBranchID, Trim(txtSearch.Text), "", False, False, "", False, "")
            With dsTemp.Tables(0)
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        dg1.Rows.Add()
                        ' A StsPosted value of 1 becomes True. dg1_CurrentCellChanged reads this
                        ' column to switch Edit to View and to disable Delete.
                        dg1.Item(1, i).Value = IIf(.Rows(i)!StsPosted = 1, True, False)
                        dg1.Item(2, i).Value = Trim(.Rows(i)!CanvassingNo)
                        dg1.Item(3, i).Value = Format(.Rows(i)!CanvassingDate, "dd-MMM-yyyy")
                        dg1.Item(4, i).Value = Trim(.Rows(i)!BranchIDSend & "") & "- " & Trim(.Rows(i)!BranchNameSend & "")
                        dg1.Item(5, i).Value = Trim(.Rows(i)!BranchIDReceive & "") & "- " & Trim(.Rows(i)!BranchNameReceive & "")
                        dg1.Item(6, i).Value = Trim(.Rows(i)!DeliveryBy & "")
                        dg1.Item(7, i).Value = Trim(.Rows(i)!VehicleNo & "")
                        dg1.Item(8, i).Value = Format(.Rows(i)!Amount, "#,##0")
                        dg1.Item(9, i).Value = Trim(.Rows(i)!Remark & "")
                        ' Column 10 shows ReceiveBy, but only when EntryUser is not blank.
                        If Trim(pc_FixNull(.Rows(i)!EntryUser, "")) <> "" Then dg1.Item(10, i).Value = Trim(.Rows(i)!ReceiveBy & "")
                        ' Columns 12 and 11 get "user, dd-MMM-yyyy HH:mm" stamps for the update
                        ' and the posting. Each is filled only when that user is set.
                        If Trim(pc_FixNull(.Rows(i)!UpdateUser, "")) <> "" Then dg1.Item(12, i).Value = Trim(.Rows(i)!UpdateUser) & ", " & Format(.Rows(i)!UpdateDate, "dd-MMM-yyyy HH:mm")
                        If Trim(pc_FixNull(.Rows(i)!PostedUser, "")) <> "" Then dg1.Item(11, i).Value = Trim(.Rows(i)!PostedUser) & ", " & Format(.Rows(i)!PostedDate, "dd-MMM-yyyy HH:mm")
                    Next
                End If
            End With


            ' The grid was cleared and refilled, so txtID, dg2 and the buttons are brought in line
            ' with the new current row. On an empty grid, the handler's On Error Resume Next
            ' leaves txtID blank and InsertGridDetail clears dg2.
            Call dg1_CurrentCellChanged(dg1, Nothing)

            clsTrn = Nothing
            dsTemp = Nothing
            Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            clsTrn = Nothing
            dsTemp = Nothing
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Fills dg2 with the items (quantity, UOM, COGS, subtotal) of the transaction selected in dg1,
    ''' fetched through GET_CANVAS2.
    ''' </summary>
    Private Sub InsertGridDetail()
        Dim clsTrn As New clsTransaction
        Dim dsTemp As DataSet
        Dim strTransNo As String

        Try
            strTransNo = Trim(txtID.Text)
            dg2.Rows.Clear()

            ' dg2 has already been cleared, so an empty selection leaves the detail grid empty
            ' instead of showing the previous transaction.
            If strTransNo = "" Then Exit Sub

            dsTemp = clsTrn.GET_CANVAS2(Trim(dg1.Item(2, dg1.CurrentRow.Index).Value), "")
            With dsTemp.Tables(0)
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        dg2.Rows.Add()
                        dg2.Item(1, i).Value = Trim(.Rows(i)!ItemID)
                        dg2.Item(2, i).Value = Trim(.Rows(i)!ItemName)
                        dg2.Item(3, i).Value = Format(.Rows(i)!Qty, "#,##0")
                        dg2.Item(4, i).Value = Trim(.Rows(i)!UOM)
                        dg2.Item(5, i).Value = Format(.Rows(i)!COGS, "#,##0")
                        dg2.Item(6, i).Value = Format(.Rows(i)!SubTotal, "#,##0")
                    Next
                End If
            End With
            clsTrn = Nothing
            dsTemp = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            clsTrn = Nothing
            dsTemp = Nothing
        End Try
    End Sub


    ''' <summary>
    ''' Loads report data for the current row's transaction through GET_REP_CVS and binds it to
    ''' rpt_Canvassing with the CompanyName parameter. The report is shown in a frmRpt_View window
    ''' that does not block this form.
    ''' </summary>
    Private Sub Print_TRF()
        Dim clsRep As New clsReport
        Dim dsTmp As DataSet
        Dim rpt As rpt_Canvassing
        Dim frmView As frmRpt_View
        Dim strTransNo As String

        Try
            strTransNo = Trim(dg1.Item(2, dg1.CurrentRow.Index).Value)
            dsTmp = clsRep.GET_REP_CVS(strTransNo)

            With dsTmp
                If .Tables(0).Rows.Count > 0 Then
                    rpt = New rpt_Canvassing
                    rpt.SetDataSource(dsTmp.Tables(0))
                    rpt.SetParameterValue("CompanyName", G_strCompanyName)

                    frmView = New frmRpt_View
                    frmView.crvReport.ReportSource = rpt
                    frmView.crvReport.Refresh()

                    frmView.Show()

                    ' Only the local reference is released; the viewer keeps the report through
                    ' ReportSource.
                    rpt = Nothing
                Else
                    MsgBox("Data Not Found", MsgBoxStyle.Information)
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            clsRep = Nothing
            dsTmp = Nothing
        End Try
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Dim frm As New FrmTrn_CanvasSendDetail

        Try
            ' Sets the global transaction type before the permission check; btnExit_Click clears
            ' it again.
            G_strTrnType = "CANVASSING"
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) = False Then Exit Sub

            ' Opens the detail form in Add mode with no transaction number, and shows it only if
            ' SetFormDetail returns True.
            If frm.SetFormDetail(FormModeEnum.Enum_Add, "", "", False) = True Then
                frm.Show()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        Dim blnView As Boolean
        Dim frm As New FrmTrn_CanvasSendDetail

        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) = False Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub

            ' True whenever the Amount text in column 8 is not blank; for example "1,250" gives
            ' True.
            blnView = IIf(Trim(dg1.Item(8, dg1.CurrentRow.Index).Value) <> "", True, False)

            ' The mode follows the button caption set in dg1_CurrentCellChanged: "&Edit" opens
            ' Edit mode, and "&View", used for posted rows, opens View mode.
            If frm.SetFormDetail(IIf(UCase(Mid(btnEdit.Text, 1, 5)) = "&EDIT", FormModeEnum.Enum_Edit, FormModeEnum.Enum_View), Trim(dg1.Item(2, dg1.CurrentRow.Index).Value), Me.Name, blnView) = True Then
                frm.Show()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Dim pDeliver As clsTransaction

        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) = False Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub

            If MsgBox("Are you sure to Delete This Canvas Transaction : " & Trim(txtID.Text) & " ?", vbQuestion + vbYesNo, "Delete Canvas Transaction") = vbYes Then
                pDeliver = New clsTransaction

                ' A False result is reported as the transaction being already posted. The list is
                ' reloaded only after a successful delete.
                If pDeliver.DELETE_CANVAS(Trim(txtID.Text)) = True Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    Call InsertGrid()
                Else
                    MsgBox("Canvas Transaction can not Delete" & vbCr & "Canvas Transaction had been posted", MsgBoxStyle.Information)
                End If

                pDeliver = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Try
            ' The receipt printer name comes from application settings; an empty name stops
            ' printing with a message.
            Dim PrinterName As String = My.Settings.PrinterCashier
            If PrinterName <> "" Then
                PdReceipt.PrinterSettings.PrinterName = PrinterName
                ' Print raises PdReceipt's PrintPage event, which prnReceipt_PrintPage handles for
                ' the current row.
                PdReceipt.Print()
                PdReceipt.Dispose()
            Else
                MsgBox("Receipt can not be printed" & vbCr & "Printer device not found", vbExclamation, "QuadeTo")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ' Clears the transaction type set by btnAdd_Click before the form is disposed.
        G_strTrnType = ""
        Me.Dispose()
    End Sub

    Private Sub dg1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' A double-click goes through the same path as the Edit button, so the permission
            ' check and the Edit/View choice both apply.
            Call btnEdit_Click(btnEdit, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_CurrentCellChanged(sender As Object, e As EventArgs) Handles dg1.CurrentCellChanged
        ' Any error, such as no current row, moves on to the next statement, so the button caption
        ' is still reset further down.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(2, dg1.CurrentRow.Index).Value)
        Call InsertGridDetail()
        ' Resets the caption first. When txtID is blank, Delete keeps whatever enabled state it
        ' already had.
        btnEdit.Text = "&Edit"
        If Trim(txtID.Text) <> "" Then
            ' Posted rows (column 1 True) can only be viewed and not deleted; unposted rows can be
            ' edited and deleted.
            If dg1.Item(1, dg1.CurrentRow.Index).Value = True Then
                btnEdit.Text = "&View"
                btnDelete.Enabled = False
            Else
                btnEdit.Text = "&Edit"
                btnDelete.Enabled = True
            End If
        End If

    End Sub

    Private Sub dg1_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex < 0 Then Exit Sub
            ' Shows a 1-based row number in column 0, written only when it differs so repaints
            ' don't keep rewriting the cell. Row index 0 shows 1.
            If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub dg2_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        Try
            If e.RowIndex < 0 Then Exit Sub
            ' Same 1-based numbering for the detail grid.
            If Convert.ToString(dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg2.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' Character code 13 is Enter, which reloads the list with the current search text.
            If Asc(e.KeyChar) = 13 Then Me.InsertGrid()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        Try

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles dtpDate1.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                ' If the end date is earlier than the start date, the start is pulled back to the
                ' end before reloading. For example, start 10th and end 5th become 5th to 5th.
                If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
                InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDate1.LostFocus
        Try
            ' Applies the same date-order rule when focus leaves, without reloading.
            If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate2_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles dtpDate2.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
                InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDate2.LostFocus
        Try
            If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub


    Private Sub btnSearchItem_Click(sender As Object, e As EventArgs) Handles btnSearchItem.Click
        Call InsertGrid()
    End Sub

    Private Sub prnReceipt_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PdReceipt.PrintPage
        Try
            ' Prints the receipt for the current dg1 row's transaction number onto the page
            ' supplied by the event; a blank number shows a message instead.
            If Trim(dg1.Item(2, dg1.CurrentRow.Index).Value) <> "" Then
                PS_PrintReceiptCanvas(Trim(dg1.Item(2, dg1.CurrentRow.Index).Value), False, e, m_strReceiptExtraData, "")
            Else
                MsgBox("Receipt can not be printed" & vbCr & "Transaction Number Not Found", vbExclamation, "QuadeTo")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub
End Class

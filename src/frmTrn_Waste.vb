''' <summary>
''' Lists waste transactions and their item lines, and opens the detail and report forms for the
''' selected one. InsertGrid fills dg1 with header rows for the chosen date range and search text,
''' then calls dg1_CurrentCellChanged. That handler copies the selected WasteNo into txtID and calls
''' InsertGridDetail, which loads that transaction's lines into dg2. txtID is the shared state that
''' edit, delete and print read. A posted row (column 1 checked) turns Edit into View and disables
''' Delete, and pc_IsUserValid gates add, edit, delete and print.
''' </summary>
Public Class frmTrn_Waste

    Private Sub frmTrn_Waste_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    ''' <summary>
    ''' Only the date range is set here; the grids stay empty until the user presses Enter in a
    ''' filter field or clicks the search button.
    ''' </summary>
    Private Sub frmTrn_Waste_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            txtSearch.Text = ""
            ' Builds a text like 01-March-<year> from the server clock and relies on implicit
            ' string-to-date conversion, so the range starts on the first of the server's current
            ' month.
            dtpDate1.Value = "01-" & MonthName(Month(pc_GetServerDateTime)) & "-" & Year(pc_GetServerDateTime)
            ' Adds one month and then subtracts one day to get the month's last day. For example,
            ' 01-Feb becomes 01-Mar and then the last day of February, which covers both 28- and
            ' 29-day years.
            dtpDate2.Value = DateAdd(DateInterval.Day, -1, (DateAdd(DateInterval.Month, 1, dtpDate1.Value)))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds dg1 from GET_WASTE1 using both picker dates, an empty third argument and the
    ''' trimmed search text. Rows are added in result order, so grid row i always matches data row
    ''' i. Column 0 is left for the row numbers painted by dg1_RowPrePaint.
    ''' </summary>
    Public Sub InsertGrid()
        Dim ObjTrn As New clsTransaction()
        Dim ds As DataSet
        Dim i As Integer

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Clearing first makes each search replace the previous rows instead of appending to
            ' them.
            dg1.Rows.Clear()

            ds = ObjTrn.GET_WASTE1(dtpDate1.Value, dtpDate2.Value, "", Trim(txtSearch.Text))

            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg1.Rows.Add()
                        ' A null StsPosted becomes 0 through pc_FixNull, so the checkbox is ticked
                        ' only when the stored value equals 1.
                        dg1.Item(1, i).Value = IIf(pc_FixNull(.Rows(i).Item("StsPosted"), 0) = 1, True, False)
                        ' Appending an empty string turns a database null into text, so Trim does
                        ' not fail on missing values.
                        dg1.Item(2, i).Value = Trim(.Rows(i).Item("WasteNo") & "")
                        dg1.Item(3, i).Value = Format(.Rows(i).Item("WasteDate"), "dd-MMM-yyyy")
                        dg1.Item(4, i).Value = Trim(.Rows(i).Item("BranchID") & "") & "- " & Trim(.Rows(i).Item("BranchName") & "")
                        dg1.Item(5, i).Value = Format(.Rows(i).Item("Total"), "#,##0")
                        dg1.Item(6, i).Value = Trim(.Rows(i).Item("Remark") & "")
                        ' Each audit column (entry, update, posted) is filled only when its user
                        ' field is non-blank. Otherwise the cell stays empty and the matching date
                        ' is never formatted.
                        If Trim(pc_FixNull(.Rows(i).Item("EntryUser"), "")) <> "" Then
                            dg1.Item(7, i).Value = Trim(.Rows(i).Item("EntryUser")) & ", " & Format(.Rows(i).Item("EntryDate"), "dd-MMM-yyyy HH:mm")
                        End If
                        If Trim(pc_FixNull(.Rows(i).Item("UpdateUser"), "")) <> "" Then
                            dg1.Item(8, i).Value = Trim(.Rows(i).Item("UpdateUser")) & ", " & Format(.Rows(i).Item("UpdateDate"), "dd-MMM-yyyy HH:mm")
                        End If
                        If Trim(pc_FixNull(.Rows(i).Item("PostedUser"), "")) <> "" Then
                            dg1.Item(9, i).Value = Trim(.Rows(i).Item("PostedUser")) & ", " & Format(.Rows(i).Item("PostedDate"), "dd-MMM-yyyy HH:mm")
                        End If
                    Next
                End If
            End With

            ' Calling the handler directly syncs txtID, dg2 and the button states with the new
            ' current row. On an empty grid txtID ends blank and dg2 is cleared.
            dg1_CurrentCellChanged(dg1, Nothing)

            ObjTrn = Nothing
            ds = Nothing

            ' The cursor is reset in both the success path and the catch path, so a failure does
            ' not leave the wait cursor showing.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ObjTrn = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Loads the lines of the transaction in txtID into dg2. The grid is cleared before the blank
    ''' check, so an empty selection leaves no lines from an earlier row.
    ''' </summary>
    Private Sub InsertGridDetail()
        Dim ObjTrn As New clsTransaction()
        Dim ds As DataSet
        Dim ID As String
        Dim i As Integer

        Try
            ID = Trim(txtID.Text)

            dg2.Rows.Clear()
            If ID = "" Then
                Exit Sub
            End If

            ds = ObjTrn.GET_WASTE2(ID, "")

            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg2.Rows.Add()
                        dg2.Item(1, i).Value = Trim(.Rows(i).Item("ItemID"))
                        dg2.Item(2, i).Value = Trim(.Rows(i).Item("ItemName"))
                        dg2.Item(3, i).Value = Format(.Rows(i).Item("Qty"), "#,##0")
                        dg2.Item(4, i).Value = Trim(.Rows(i).Item("UOM"))
                        dg2.Item(5, i).Value = Format(.Rows(i).Item("COGS"), "#,##0")
                        dg2.Item(6, i).Value = Format(.Rows(i).Item("SubTotal"), "#,##0")
                    Next
                End If
            End With

            ObjTrn = Nothing
            ds = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ObjTrn = Nothing
            ds = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Fetches report rows for the WasteNo in txtID and binds them to rpt_Waste with company name
    ''' and user parameters. It then shows the report in a new viewer without blocking this form. An
    ''' empty result only shows a message.
    ''' </summary>
    Private Sub Print_WASTE()
        Dim ObjRpt As New clsReport()
        Dim Ds As DataSet
        Dim WasteNo As String

        Try
            WasteNo = Trim(txtID.Text)

            Ds = ObjRpt.GET_REP_WASTE(WasteNo)

            If Ds.Tables(0).Rows.Count > 0 Then
                Dim rpt As New rpt_Waste()
                rpt.SetDataSource(Ds.Tables(0))
                rpt.SetParameterValue("CompanyName", G_strCompanyName)
                rpt.SetParameterValue("UserPrint", G_strUserID)
                Dim frm As New frmRpt_View
                frm.crvReport.ReportSource = rpt
                frm.crvReport.Refresh()
                frm.Show()
                rpt = Nothing
            Else
                MsgBox("Data Not Found", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ObjRpt = Nothing
            Ds = Nothing
        End Try
    End Sub

#Region "Button Click Function"
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim frm As New frmTrn_WasteDetail()

        Try
            ' Rights are checked before the detail form is shown. The form object is already
            ' created, but it is shown only when SetFormDetail returns True.
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) Then
                Exit Sub
            End If

            If frm.SetFormDetail(FormModeEnum.Enum_Add, "", "") Then
                frm.Show()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Dim frm As New frmTrn_WasteDetail()

        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) Then
                Exit Sub
            End If

            If Trim(txtID.Text) = "" Then
                Exit Sub
            End If

            ' The mode comes from the button caption set in dg1_CurrentCellChanged. Its first five
            ' characters, uppercased, equal "&EDIT" for unposted rows, giving Edit mode, while
            ' "&View" on posted rows gives View mode. The form name is passed as the caller.
            If frm.SetFormDetail(IIf(UCase(Mid(btnEdit.Text, 1, 5)) = "&EDIT", _
                                                FormModeEnum.Enum_Edit, FormModeEnum.Enum_View), _
                                                Trim(txtID.Text), _
                                                Me.Name) Then
                frm.Show()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim ObjTrn As clsTransaction

        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) Then
                Exit Sub
            End If

            If Trim(txtID.Text) = "" Then
                Exit Sub
            End If

            If MsgBox("Are you sure to Delete This Waste Transaction : " & Trim(txtID.Text) & " ?", _
                        MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Waste Transaction") = MsgBoxResult.Yes Then

                ObjTrn = New clsTransaction()
                ' A False result is reported as a posted transaction. On success the list is
                ' reloaded, which also resets the selection and dg2.
                If ObjTrn.DELETE_WASTE(Trim(txtID.Text)) Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    InsertGrid()
                Else
                    MsgBox("Waste Transaction can not Delete" & vbCr & "Waste Transaction had been posted", MsgBoxStyle.Information)
                End If
                ObjTrn = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Disposing the form closes it.
        Me.Dispose()
    End Sub
#End Region

#Region "Datagrid1 Function"
    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' Reusing the Edit handler means a double-click follows the same permission, blank-ID
            ' and posted-means-view rules. The event arguments are not needed.
            btnEdit_Click(btnEdit, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        Dim ObjTrn As New clsTransaction()
        ' Errors, such as having no current row, are skipped statement by statement instead of
        ' stopping the handler.
        On Error Resume Next
        ' Blanking first means that if the read below fails, txtID ends empty rather than keeping
        ' the previous row's ID, and InsertGridDetail then just clears dg2.
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(2, dg1.CurrentRow.Index).Value)

        InsertGridDetail()

        ' The defaults are restored on every change, so a posted row's View/disabled state does
        ' not carry over to an unposted row.
        btnEdit.Text = "&Edit"
        btnDelete.Enabled = True

        If dg1.Item(1, dg1.CurrentRow.Index).Value = True Then
            btnEdit.Text = "&View"
            btnDelete.Enabled = False
        End If
    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex < 0 Then
                Exit Sub
            End If

            ' Writes the 1-based row number into column 0 (row index 0 shows 1). It writes only
            ' when the value differs, so unchanged rows are not rewritten on every paint.
            If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

#Region "Datagrid2 Function"
    Private Sub dg2_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        Try
            If e.RowIndex < 0 Then
                Exit Sub
            End If

            ' Same 1-based numbering for the detail grid's column 0.
            If Convert.ToString(dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg2.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

#Region "Text Search Function"
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' Character code 13 is Enter, so the list reloads only when Enter is pressed, not on
            ' every keystroke.
            If Asc(e.KeyChar) = 13 Then
                InsertGrid()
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
#End Region

#Region "DateTimePicker 1 Function"
    Private Sub dtpDate1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDate1.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                ' If the end date is before the start date, the start is pulled back to the end,
                ' so the range is never inverted. For example, a start on the 10th and an end on
                ' the 5th both become the 5th.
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
    ''' Applies the same clamp when focus leaves the picker, without reloading the list.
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
#End Region

#Region "DateTimePicker 2 Function"
    Private Sub dtpDate2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDate2.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                ' Applies the same clamp as the start picker. Even here the start date is moved,
                ' not the end date.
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
            ' Applies the same clamp on leaving the end picker, again without a reload.
            If dtpDate2.Value < dtpDate1.Value Then
                dtpDate1.Value = dtpDate2.Value
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            ' Print rights and a selected transaction are both required before the report is
            ' built.
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Print, True) Then
                Exit Sub
            End If

            If Trim(txtID.Text) = "" Then
                Exit Sub
            End If

            Call Print_WASTE()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSearchItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchItem.Click
        ' Reloads with the current filters. Unlike the Enter handlers, it does not clamp the date
        ' range first.
        InsertGrid()
    End Sub
End Class

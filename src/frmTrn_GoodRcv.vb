''' <summary>
''' Lists goods-receive headers for a date range in grid dg1, filtered by search text and posted
''' status, and shows the item lines of the selected receipt in grid dg2. Moving the current cell in
''' dg1 copies that row's GR number into txtID. Edit, delete, detail loading and both print paths
''' all read txtID, so it acts as the form's shared selection. Print opens an overlay panel that
''' locks the header and grids until Cancel. It then either sends the receipt to the configured
''' printer through pdGR or builds a Crystal report in the report viewer form. The date pickers keep
''' the start date from falling after the end date by pulling the start back.
''' </summary>
Public Class frmTrn_GoodRcv

    '   Call subroutine when form's  Activated

    Private Sub frmTrn_GoodRcv_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    '   Call  subroutine when form load

    Private Sub frmTrn_GoodRcv_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            txtSearch.Text = ""
            ' Builds a "01-MonthName-Year" string from the server date, giving the first day of
            ' the current month. A server date in March gives "01-March-" plus the year, which is
            ' then converted to a Date when assigned.
            dtpDate1.Value = "01-" & MonthName(Month(pc_GetServerDateTime), False) & "-" & Year(pc_GetServerDateTime)
            ' Adds one month and then subtracts one day to reach the last day of the start month.
            ' From the 1st of February it steps to the 1st of March and back to the last day of
            ' February, so 28 or 29 days come out without a lookup.
            dtpDate2.Value = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, dtpDate1.Value))
            ' Index 2 is the option that InsertGrid turns into an empty status, so the first load
            ' passes no posted value.
            cboStsPosted.SelectedIndex = 2
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    '   Call subroutine when  resize
    '

    Private Sub frmTrn_GoodRcv_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            ' Centres the print panel using the form's outer Width and Height. The results are
            ' fractional and are converted to whole pixels for the Point.
            pnlPrint.Location = New Point((Me.Width - pnlPrint.Width) / 2, (Me.Height - pnlPrint.Height) / 2)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Reloads dg1 from GET_GR1 using the two dates, the search text and the posted-status combo.
    ''' It then re-selects through dg1_CurrentCellChanged, so txtID, dg2 and the Edit and Delete
    ''' buttons follow the new contents.
    ''' </summary>
    Public Sub InsertGrid()
        '   Initialize varible
        Dim ds As DataSet
        Dim clsTrn As New clsTransaction
        Dim StsPosted As String
        '   Call subroutine GET_GR1 get data of Goods Receive and insert to datagrid dg1
        Try
            Cursor = Cursors.WaitCursor
            ' Index 0 or 1 becomes the status string "0" or "1". Any index of 2 or more becomes an
            ' empty string.
            StsPosted = IIf(cboStsPosted.SelectedIndex < 2, cboStsPosted.SelectedIndex, "")
            ds = clsTrn.GET_GR1(dtpDate1.Value, dtpDate2.Value, "", "", "", "", Trim(txtSearch.Text), "", "", "", StsPosted, "0", False, False)
            Dim dv As New DataView(ds.Tables(0))
            ' Newest receipts come first, and receipts on the same date are ordered by GR number,
            ' also descending.
            dv.Sort = "GRDate DESC ,GRNo DESC "
            dg1.Rows.Clear()

            With dv
                If .Count > 0 Then
                    Dim dtpdate As String
                    For I As Integer = 0 To .Count - 1
                        dg1.Rows.Add()
                        ' A null StsPosted is treated as 0, so the posted checkbox is ticked only
                        ' when the value equals 1.
                        dg1.Item(dg1_Pos.Index, I).Value = IIf(pc_FixNull(.Item(I)("StsPosted"), 0) = 1, True, False)
                        dg1.Item(dg1_RcvNo.Index, I).Value = Trim(.Item(I)("GRNo") & "")
                        dg1.Item(dg1_RcvDate.Index, I).Value = Format(.Item(I)("GRDate"), "dd-MMM-yyyy")
                        dg1.Item(dg1_PONo.Index, I).Value = Trim(.Item(I)("PONo") & "")
                        dg1.Item(dg1_PODate.Index, I).Value = Format(.Item(I)("PODate"), "dd-MMM-yyyy")
                        dg1.Item(dg1_PInvNo.Index, I).Value = Trim(pc_FixNull(.Item(I)("PInvNo"), "") & "")
                        ' The invoice date is tested for null so a receipt with no invoice date
                        ' shows a blank cell instead of formatting a null.
                        If IsDBNull(.Item(I)("PInvDate")) Then
                            dtpdate = ""
                        Else
                            dtpdate = Format(.Item(I)("PInvDate"), "dd-MMM-yyyy")
                        End If
                        dg1.Item(dg1_PInvDate.Index, I).Value = dtpdate
                        dg1.Item(dg1_Branch.Index, I).Value = Trim(.Item(I)("BranchID") & "") & "- " & Trim(.Item(I)("BranchName") & "")
                        dg1.Item(dg1_Supplier.Index, I).Value = Trim(.Item(I)("SupplierID") & "") & "- " & Trim(.Item(I)("SupplierName") & "")
                        ' The columns named SubTotal, DiscRate, DiscAmt and TaxRate receive RefNo,
                        ' DeliveryBy, VehicleNo and ReceiveBy, in that order.
                        dg1.Item(dg1_SubTotal.Index, I).Value = Trim(.Item(I)("RefNo") & "")
                        dg1.Item(dg1_DiscRate.Index, I).Value = Trim(.Item(I)("DeliveryBy") & "")
                        dg1.Item(dg1_DiscAmt.Index, I).Value = Trim(.Item(I)("VehicleNo") & "")
                        dg1.Item(dg1_TaxRate.Index, I).Value = Trim(.Item(I)("ReceiveBy") & "")
                        dg1.Item(dg1_Remark.Index, I).Value = Trim(.Item(I)("Remark") & "")

                        ' Each audit cell is filled only when its user is present, as "user,
                        ' dd-MMM-yyyy HH:mm"; otherwise the cell is left empty.
                        If Trim(pc_FixNull(.Item(I)("EntryUser"), "")) <> "" Then dg1.Item(dg1_Entry.Index, I).Value = _
                            Trim(.Item(I)("EntryUser")) & ", " & Format(.Item(I)("EntryDate"), "dd-MMM-yyyy HH:mm")

                        If Trim(pc_FixNull(.Item(I)("UpdateUser"), "")) <> "" Then dg1.Item(dg1_Update.Index, I).Value = _
                            Trim(.Item(I)("UpdateUser")) & ", " & Format(.Item(I)("UpdateDate"), "dd-MMM-yyyy HH:mm")

                        If Trim(pc_FixNull(.Item(I)("PostedUser"), "")) <> "" Then dg1.Item(dg1_PostedBy.Index, I).Value = _
                            Trim(.Item(I)("PostedUser")) & ", " & Format(.Item(I)("PostedDate"), "dd-MMM-yyyy HH:mm")
                    Next
                End If
            End With
            ' Called directly so txtID, dg2 and the button states match whichever row is current
            ' after the reload, including when the grid is now empty.
            dg1_CurrentCellChanged(dg1, Nothing)
            '   Destroy object
            clsTrn = Nothing
            ds = Nothing
            Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            'Destory object
            clsTrn = Nothing
            ds = Nothing
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Loads dg2 with the item lines of the GR number held in txtID, so callers must set txtID
    ''' before calling it.
    ''' </summary>
    Private Sub InsertGridDetail()
        '   Initialize varible
        Dim ds As DataSet
        Dim I As Integer
        Dim clsTrn As New clsTransaction
        Dim varPriceCode As String
        '   Call subroutine GET_GR2 get data of Goods Receive detail and insert to datagrid dg2
        Try
            varPriceCode = Trim(txtID.Text)
            dg2.Rows.Clear()
            ' dg2 is already cleared, so a blank GR number leaves the detail grid empty instead of
            ' showing the previous receipt's items.
            If varPriceCode = "" Then Exit Sub
            ds = clsTrn.GET_GR2(varPriceCode, "", "", "", False)
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    For I = 0 To .Rows.Count - 1
                        dg2.Rows.Add()
                        dg2.Item(dg2_ItemID.Index, I).Value = Trim(.Rows(I)("ItemID"))
                        dg2.Item(dg2_ItemName.Index, I).Value = Trim(.Rows(I)("ItemName"))
                        ' Quantity gets thousands separators and no decimals, so 1234.6 shows as
                        ' "1,235".
                        dg2.Item(dg2_Qty.Index, I).Value = Format(.Rows(I)("Qty"), "#,##0")
                        dg2.Item(dg2_UOM.Index, I).Value = Trim(.Rows(I)("UOM"))
                    Next
                End If
            End With
            '   Destroy object
            clsTrn = Nothing
            ds = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            'Destory object
            clsTrn = Nothing
            ds = Nothing
        End Try
    End Sub

    '   Call subroutine when btnAdd click

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim frmDetail As New frmTrn_GoodRcvDetail
        Try
            Dim blnOK As Boolean
            '   Call function pc_IsUserValid to check user have permission for this process or not
            If pc_IsUserValid(G_strUserID, CType(Me, Form).Name, ProcessEnum.Enum_Insert, True) = False Then Exit Sub
            '   Call subroutine SetFormDetail of form frmTrn_GoodRcvDetail
            blnOK = frmDetail.SetFormDetail(FormModeEnum.Enum_Add, "", "")
            ' The detail form opens only when SetFormDetail reports success. Show is modeless, so
            ' this list is not reloaded when that form closes.
            If blnOK = True Then frmDetail.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    '   Call subroutine when btnEdit click

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Dim frmDetail As New frmTrn_GoodRcvDetail
        Try
            Dim blnOK As Boolean
            '   Call function pc_IsUserValid to check user have permission for this process or not
            If pc_IsUserValid(G_strUserID, CType(Me, Form).Name, ProcessEnum.Enum_Update, True) = False Then Exit Sub
            ' The mode passed next depends on the caption that dg1_CurrentCellChanged sets:
            ' "&Edit" opens in edit mode, and "&View", used for posted rows, opens read-only. This
            ' form's name is passed as the caller.
            If Trim(txtID.Text) = "" Then Exit Sub
            '   Call subroutine SetFormDetail of form frmTrn_GoodRcvDetail
            blnOK = frmDetail.SetFormDetail(IIf(UCase(Mid(btnEdit.Text, 1, 5)) = "&EDIT", FormModeEnum.Enum_Edit, FormModeEnum.Enum_View), Trim(txtID.Text), CType(Me, Form).Name)
            If blnOK = True Then frmDetail.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    '   Call subroutine when btnDelete click

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            '   Call function pc_IsUserValid to check user have permission for this process or not
            If pc_IsUserValid(G_strUserID, CType(Me, Form).Name, ProcessEnum.Enum_Delete, True) = False Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub
            ' Only a Yes answer proceeds. Any other answer leaves the record and the grid
            ' untouched.
            If MsgBox("Are you sure to Delete This Goods Receive : " + Trim(txtID.Text) + " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Goods Receive") = MsgBoxResult.Yes Then
                Dim clsTrn As New clsTransaction
                ' A False result is reported to the user as a posted receipt. The grid is reloaded
                ' only after a successful delete.
                If clsTrn.DELETE_GR(Trim(txtID.Text)) = True Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    InsertGrid()
                Else
                    MsgBox("Goods Receive can not Delete" & Chr(13) & "Goods Receive had been posted", MsgBoxStyle.Information)
                End If
                clsTrn = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    '   Call subroutine when btnPrint click

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            '   Call function pc_CheckPosted to check this GR Number is already post or not
            If pc_CheckPosted("T_GR", "GRNo", Trim(txtID.Text), True) = False Then Exit Sub

            '   Call function pc_IsUserValid to check user have permission for this process or not
            If pc_IsUserValid(G_strUserID, CType(Me, Form).Name, ProcessEnum.Enum_Print, True) = False Then Exit Sub

            ' Disable command when no line data detail
            If Trim(txtID.Text) = "" Then Exit Sub

            ' Disabling the header and both grids stops the selection in txtID from changing while
            ' the print options are open. btnCancel_Click reverses every step here.
            pnlHeader.Enabled = False
            dg1.Enabled = False
            dg2.Enabled = False
            pnlPrint.Enabled = True
            pnlPrint.Visible = True
            ' The direct-printer option is preselected each time the panel opens.
            rboStuct.Checked = True
            rboStuct.Focus()
            lblGRNo.Text = "Print GR No : " + Trim(txtID.Text)
            ' Esc now closes the print panel instead of the form. btnCancel_Click puts btnExit
            ' back as the cancel button.
            Me.CancelButton = btnCancel
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    '   Call subroutine when btnExit click

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Close alone would leave the form object alive, so it is also disposed.
        Me.Close()
        Me.Dispose()
    End Sub

    '   Call subroutine when grid dg1 cell doubleclick

    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' A double-click goes through the same permission and selection checks as the Edit or
            ' View button. The event arguments are not used.
            btnEdit_Click(btnEdit, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    '   Call subroutine when grid dg1 cell is changed

    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        '   Call subroutine InsertGridDetail if dg1 first cell clicked
        Dim clsTrn As New clsTransaction

        ' Errors are skipped line by line. With an empty grid, CurrentRow is Nothing, so the
        ' lookups below fail without a message.
        On Error Resume Next
        ' Cleared first so that if the row lookup fails, txtID stays blank instead of keeping the
        ' previous GR number.
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(dg1_RcvNo.Index, dg1.CurrentRow.Index).Value)
        InsertGridDetail()
        ' The buttons are reset to the editable state and then overridden for a posted row. If the
        ' posted test itself fails, as with no current row, Resume Next continues into the block,
        ' so the buttons end as View with Delete disabled.
        btnEdit.Text = "&Edit"
        btnDelete.Enabled = True
        If dg1.Item(dg1_Pos.Index, dg1.CurrentRow.Index).Value = True Then
            btnEdit.Text = "&View"
            btnDelete.Enabled = False
        End If
    End Sub

    '   Call subroutine when grid dg1 row is changing

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            '   Insert row number
            If e.RowIndex >= 0 Then
                ' Writes the 1-based row number into the first cell; row index 4 shows 5. It
                ' writes only when the value differs, because setting a cell value during painting
                ' would otherwise trigger repainting on every pass.
                If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    '   Call subroutine when grid dg2 row is changing

    Private Sub dg2_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        Try
            '   Insert row number
            If e.RowIndex >= 0 Then
                ' Same numbering rule for the detail grid: the value is written only when it does
                ' not already match the row position plus one.
                If Convert.ToString(dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg2.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        'Search Grid
        Try
            ' Character code 13 is Enter, so pressing Enter in the search box reruns the search.
            If Asc(e.KeyChar) = 13 Then
                InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Typing in the search box does not reload anything; the search runs only on Enter or the
    ''' search button.
    ''' </summary>
    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        Try

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDate1.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                ' If the end date is before the start date, the start date is pulled back to it
                ' before searching. A start on the 10th and an end on the 5th both become the 5th,
                ' giving a one-day range.
                If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
                InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same start-not-after-end rule when focus leaves the start date, without
    ''' reloading the grid.
    ''' </summary>
    Private Sub dtpDate1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate1.LostFocus
        Try
            If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDate2.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
                InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same rule for the end date. It is always the start date that moves, never the
    ''' end date.
    ''' </summary>
    Private Sub dtpDate2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate2.LostFocus
        Try
            If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            pnlHeader.Enabled = True
            dg1.Enabled = True
            dg2.Enabled = True
            pnlPrint.Enabled = False
            pnlPrint.Visible = False
            ' Restores Esc to closing the form and returns focus to the Print button.
            Me.CancelButton = btnExit
            btnPrint.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnPrintProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintProcess.Click
        Try
            If Trim(txtID.Text) = "" Then Exit Sub
            ' The selected option decides the output: the direct option prints through pdGR, and
            ' the other opens a Crystal report preview.
            If rboStuct.Checked = True Then
                Struct_GR()
            Else
                Print_GR()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub Struct_GR()
        Try
            ' The printer name comes from the application settings, and printing is attempted only
            ' when that name is not blank.
            Dim vPrinter As String = My.Settings.PrinterCashier
            If vPrinter <> "" Then
                pdGR.PrinterSettings.PrinterName = vPrinter
                ' Print raises pdGR.PrintPage, and pdGR_PrintPage does the drawing. The document
                ' is disposed after the print call returns.
                pdGR.Print()
                pdGR.Dispose()
            Else
                MsgBox("Receipt can not be printed" & Chr(13) & "Printer device not found", MsgBoxStyle.Exclamation, "QuadeTo")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub pdGR_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdGR.PrintPage
        Try
            If Trim(txtID.Text) <> "" Then
                ' PS_PrintGR draws the receipt onto the page graphics in e for this GR number and
                ' user. Any extra pages depend on what PS_PrintGR sets on e.
                PS_PrintGR(Trim(txtID.Text), G_strUserID, e)
            Else
                MsgBox("GR can not be printed" & Chr(13) & "Transaction Number Not Found", MsgBoxStyle.Exclamation, "QuadeTo")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub Print_GR()
        Dim ds As DataSet
        Dim clsRpt As New clsReport
        Dim paramField As CrystalDecisions.Shared.ParameterField
        Dim paramValue As CrystalDecisions.Shared.ParameterDiscreteValue
        Dim paramFields As New CrystalDecisions.Shared.ParameterFields
        Dim D_GrNo As String
        Try
            '   Initialize varible
            If Trim(txtID.Text) = "" Then Exit Sub
            D_GrNo = Trim(txtID.Text)
            ' The report data is fetched before the viewer opens, so a GR number with no report
            ' rows only shows "Data Not Found".
            ds = clsRpt.GET_REP_GR(D_GrNo)
            If ds.Tables(0).Rows.Count > 0 Then
                ' The default instance of the viewer form is shown first and is filled by the
                ' steps below.
                frmRpt_View.Show()
                ' The names CompanyName and UserPrint must match the report's parameter names; the
                ' values come from the global company name and user ID.
                paramField = New CrystalDecisions.Shared.ParameterField
                paramField.ParameterFieldName = "CompanyName"
                paramValue = New CrystalDecisions.Shared.ParameterDiscreteValue
                paramValue.Value = G_strCompanyName
                paramField.CurrentValues.Add(paramValue)
                paramFields.Add(paramField)
                paramField = New CrystalDecisions.Shared.ParameterField
                paramField.ParameterFieldName = "UserPrint"
                paramValue = New CrystalDecisions.Shared.ParameterDiscreteValue
                paramValue.Value = G_strUserID
                paramField.CurrentValues.Add(paramValue)
                paramFields.Add(paramField)
                '   Create object rptGR
                Dim rptGR As New rpt_GR
                rptGR.SetDataSource(ds.Tables(0))
                ' The parameters are assigned before the report source and then refreshed, so the
                ' viewer renders with both values already supplied.
                frmRpt_View.crvReport.ParameterFieldInfo = paramFields
                frmRpt_View.crvReport.ReportSource = rptGR
                frmRpt_View.crvReport.Refresh()
                rptGR = Nothing
            Else
                MsgBox("Data Not Found", MsgBoxStyle.Information)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            'Destroy object
            clsRpt = Nothing
            ds = Nothing
        End Try
    End Sub


    ''' <summary>
    ''' Changing the posted filter does not reload the grid. InsertGrid reads the combo at the next
    ''' search.
    ''' </summary>
    Private Sub cboStsPosted_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboStsPosted.SelectedIndexChanged
        Try

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSearchItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchItem.Click
        ' Reruns the header search with the current dates, search text and posted filter.
        InsertGrid()
    End Sub
End Class

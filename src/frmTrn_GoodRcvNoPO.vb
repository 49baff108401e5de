' Lists goods-receive records for a date range in the master grid dg1, filtered by search text and
' posted status, and shows the item lines of the selected record in the detail grid dg2.
' InsertGrid fills dg1 from clsTransaction.GET_GR1 and then calls dg1_CurrentCellChanged, which
' copies the selected GR number into txtID and calls InsertGridDetail. txtID is the shared state
' that the edit, delete and print handlers read. The add, edit/view, delete and print actions
' check the user's rights through pc_IsUserValid before acting. Printing opens pnlPrint, which
' disables the rest of the form until a receipt print, a Crystal report or an Excel export runs,
' or until Cancel restores the form.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class frmTrn_GoodRcvNoPO

    Private Sub frmTrn_GoodRcvNoPO_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
    End Sub

    Private Sub frmTrn_GoodRcvNoPO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            txtSearch.Text = ""
            ' Builds a text such as "01-March-<year>" from the server clock and assigns it to a
            ' DateTime property. The implicit conversion then parses it, so the start date is the
            ' first day of the current server month.
            dtpDate1.Value = "01-" & MonthName(Month(pc_GetServerDateTime())) & "-" & Year(pc_GetServerDateTime())
            ' Adds one month and takes away one day to get the last day of that month. For
            ' example, a start of the 1st of February becomes the 1st of March, minus one day is
            ' the 28th or 29th of February.
            dtpDate2.Value = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, dtpDate1.Value))
            ' Index 2 means "no posted filter" in InsertGrid. Load does not call InsertGrid, so
            ' the grid stays empty until a search is run.
            cboStsPosted.SelectedIndex = 2
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub frmTrn_GoodRcvNoPO_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            ' Keeps the print panel centred on the form after every resize. Integer division of
            ' the size difference gives its top-left corner.
            pnlPrint.Location = New Point(CInt((Me.Width - pnlPrint.Width) / 2), CInt((Me.Height - pnlPrint.Height) / 2))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Public Sub InsertGrid()
        Dim ocls As New clsTransaction
        Dim ds As DataSet
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Indexes 0 and 1 are passed on as the posted-status value, and index 2 sends an empty
            ' string so the filter is not applied.
            Dim _StsPosted As String = IIf(cboStsPosted.SelectedIndex < 2, cboStsPosted.SelectedIndex, "")
            ' The two date pickers bound the range, and the trimmed search box is the only
            ' free-text filter passed.
            ds = ocls.GET_GR1(dtpDate1.Value, dtpDate2.Value, "", "", "", "", Trim(txtSearch.Text), "", "", "", _StsPosted, "1", False, False)
            Dim dv As New DataView(ds.Tables(0))
            ' Sorting newest first by date and then by number means view row i is the row that
            ' goes into grid row i.
            dv.Sort = "GRDate DESC ,GRNo DESC "
            ' Rows are added in view order, so dg1(column, i) always addresses the row just added.
            ' Column 0 is left for the row number that dg1_RowPrePaint writes.
            dg1.Rows.Clear()
            With dv
                If .Count > 0 Then
                    Dim i As Integer
                    Dim _datePInv As String
                    For i = 0 To .Count - 1
                        dg1.Rows.Add()
                        ' Column 1 holds the posted flag, which dg1_CurrentCellChanged reads to
                        ' choose between Edit and View.
                        dg1(1, i).Value = IIf(.Item(i).Item("StsPosted") = 1, True, False)
                        ' Column 2 holds the GR number, which becomes txtID when the row is
                        ' selected.
                        dg1(2, i).Value = Trim(.Item(i).Item("GRNo") & "")
                        dg1(3, i).Value = Format(.Item(i).Item("GRDate"), "dd-MMM-yyyy")
                        ' Appending "" turns a DBNull value into an empty string before Trim, and
                        ' a null invoice date likewise leaves its cell blank.
                        dg1(4, i).Value = Trim(pc_FixNull(.Item(i).Item("PInvNo"), "") & "")
                        If IsDBNull(.Item(i).Item("PInvDate")) Then
                            _datePInv = ""
                        Else : _datePInv = Format(.Item(i).Item("PInvDate"), "dd-MMM-yyyy")
                        End If
                        dg1(5, i).Value = _datePInv
                        ' Branch and supplier are shown as "ID- Name" pairs.
                        dg1(6, i).Value = Trim(.Item(i).Item("BranchID") & "") & "- " & Trim(.Item(i).Item("BranchName") & "")
                        dg1(7, i).Value = Trim(.Item(i).Item("SupplierID") & "") & "- " & Trim(.Item(i).Item("SupplierName") & "")
                        dg1(8, i).Value = Trim(.Item(i).Item("RefNo") & "")
                        dg1(9, i).Value = Trim(.Item(i).Item("DeliveryBy") & "")
                        dg1(10, i).Value = Trim(.Item(i).Item("VehicleNo") & "")
                        dg1(11, i).Value = Trim(.Item(i).Item("ReceiveBy") & "")
                        dg1(12, i).Value = Trim(.Item(i).Item("Remark") & "")
                        ' An audit column is filled only when its user name is present; otherwise
                        ' the cell is left empty and the date is not formatted.
                        If Trim(pc_FixNull(.Item(i).Item("EntryUser"), "")) <> "" Then
                            dg1(13, i).Value = Trim(.Item(i).Item("EntryUser")) & ", " & Format(.Item(i).Item("EntryDate"), "dd-MMM-yyyy HH:mm")
                        End If
                        If Trim(pc_FixNull(.Item(i).Item("UpdateUser"), "")) <> "" Then
                            dg1(14, i).Value = Trim(.Item(i).Item("UpdateUser")) & ", " & Format(.Item(i).Item("UpdateDate"), "dd-MMM-yyyy HH:mm")
                        End If
                        If Trim(pc_FixNull(.Item(i).Item("PostedUser"), "")) <> "" Then
                            dg1(15, i).Value = Trim(.Item(i).Item("PostedUser")) & ", " & Format(.Item(i).Item("PostedDate"), "dd-MMM-yyyy HH:mm")
                        End If
                    Next
                End If
            End With
            ' Calling the selection handler directly brings txtID, dg2 and the button states in
            ' line with the newly loaded grid.
            dg1_CurrentCellChanged(dg1, Nothing)
            ocls = Nothing
            ds = Nothing
            ' The cursor is reset on both the success and the error path, so a failed query does
            ' not leave the wait cursor showing.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ocls = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Loads the item lines of the record whose number is in txtID into dg2, using
    ''' clsTransaction.GET_GR2.
    ''' </summary>
    Private Sub InsertGridDetail()
        Dim ocls As New clsTransaction
        Dim ds As DataSet
        Try
            Dim _TransactNo As String = Trim(txtID.Text)
            ' Clearing dg2 before the empty-number check means a grid with no selection never
            ' shows lines left over from an earlier record.
            dg2.Rows.Clear()
            If _TransactNo = "" Then Exit Sub
            ds = ocls.GET_GR2(_TransactNo, "", "", "", False)
            Dim dt As DataTable = ds.Tables(0)
            With dt
                If .Rows.Count > 0 Then
                    Dim i As Integer
                    For i = 0 To .Rows.Count - 1
                        dg2.Rows.Add()
                        dg2(1, i).Value = Trim(.Rows(i).Item("ItemID"))
                        dg2(2, i).Value = Trim(.Rows(i).Item("ItemName"))
                        ' Quantity is shown with thousands separators and no decimals. For
                        ' example, 1234.6 is rounded to "1,235".
                        dg2(3, i).Value = Format(.Rows(i).Item("Qty"), "#,##0")
                        dg2(4, i).Value = Trim(.Rows(i).Item("UOM"))
                    Next
                End If
            End With
            dt = Nothing
            ocls = Nothing
            ds = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ocls = Nothing
            ds = Nothing
        End Try
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim frm As New frmTrn_GoodRcvNoPODetail
        Try
            ' Adding requires the insert right. The detail form opens only when its SetFormDetail
            ' call returns True, and it is shown modeless.
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) = False Then Exit Sub
            If frm.SetFormDetail(1, "", "") = True Then
                frm.Show()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Dim frm As New frmTrn_GoodRcvNoPODetail
        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) = False Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub
            ' The button caption decides the mode. "&Edit", set for unposted rows, opens the
            ' detail form in edit mode, and "&View" opens it in view mode. Both require the update
            ' right.
            If frm.SetFormDetail(IIf(UCase(Mid(btnEdit.Text, 1, 5)) = "&EDIT", FormModeEnum.Enum_Edit, FormModeEnum.Enum_View), Trim(txtID.Text), Me.Name) = True Then
                frm.Show()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim odb As clsTransaction
        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) = False Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub
            If MsgBox("Are you sure to Delete This Goods Receive : " & Trim(txtID.Text) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Goods Receive") = MsgBoxResult.Yes Then
                odb = New clsTransaction
                ' On success the list is reloaded, which resets the selection. A False result is
                ' reported to the user as a posted record that cannot be deleted.
                If odb.DELETE_GR(Trim(txtID.Text)) Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    InsertGrid()
                Else
                    MsgBox("Goods Receive can not Delete" & Chr(13) & "Goods Receive had been posted", MsgBoxStyle.Information)
                End If
                odb = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnPrint.Click
        Try
            ' Printing first goes through pc_CheckPosted on table T_GR with the GR number as key,
            ' then the print-right check. This happens before the empty-number check.
            If pc_CheckPosted("T_GR", "GRNo", Trim(txtID.Text), True) = False Then Exit Sub
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Print, True) = False Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub
            ' Disabling the header and both grids makes the print panel act like a dialog.
            ' Pointing CancelButton at btnCancel lets Esc close the panel, and btnCancel_Click
            ' undoes all of this.
            pnlHeader.Enabled = False : dg1.Enabled = False : dg2.Enabled = False
            pnlPrint.Enabled = True : pnlPrint.Visible = True
            rboStuct.Checked = True : rboStuct.Focus()
            lblGRNo.Text = "Print GR No : " & Trim(txtID.Text)
            Me.CancelButton = btnCancel
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Disposing the form closes it.
        Me.Dispose()
    End Sub

#Region "Field Validation"
    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' Double-clicking a row behaves exactly like the Edit/View button, including the
            ' rights check.
            btnEdit_Click(btnEdit, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        Finally : End Try
    End Sub
    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        Dim ocls As New clsTransaction
        ' When there is no current row, for example after a search that finds nothing, the
        ' CurrentRow lines fail and are skipped. txtID stays empty, so InsertGridDetail clears dg2
        ' and returns.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1(2, dg1.CurrentRow.Index).Value)
        InsertGridDetail()
        btnEdit.Text = "&Edit"
        btnDelete.Enabled = True
        ' Posted rows can only be viewed, and they cannot be deleted.
        If dg1(1, dg1.CurrentRow.Index).Value = True Then
            btnEdit.Text = "&View"
            btnDelete.Enabled = False
        End If

    End Sub
    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                ' The row number is written only when it differs from the one shown, which avoids
                ' writing the cell on every repaint. For example, row index 4 shows 5.
                If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        Finally : End Try
    End Sub
    Private Sub dg2_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        Try
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg2.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        Finally : End Try
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' Only the Enter key (character 13) runs the search, so typing alone does not query
            ' the database.
            If Asc(e.KeyChar) = 13 Then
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
            If Asc(e.KeyChar) = 13 Then
                ' If the end date is before the start date, the start is pulled down to the end.
                ' For example, a start on the 10th and an end on the 5th both become the 5th.
                If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
                InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dtpDate1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate1.LostFocus
        Try
            ' The same correction runs when the picker loses focus, so the range is fixed even
            ' without pressing Enter.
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
    Private Sub dtpDate2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate2.LostFocus
        Try
            If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            pnlHeader.Enabled = True : dg1.Enabled = True : dg2.Enabled = True
            pnlPrint.Enabled = False : pnlPrint.Visible = False
            ' Handing Esc back to btnExit restores the form's normal cancel behaviour.
            Me.CancelButton = btnExit
            btnPrint.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnPrintProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintProcess.Click
        Try
            If Trim(txtID.Text) = "" Then Exit Sub
            ' The radio choice picks the output: rboStuct prints a receipt, rboReport opens the
            ' Crystal report, and any other choice exports to Excel.
            If rboStuct.Checked Then
                Struct_GR()
            Else
                If rboReport.Checked Then
                    Print_GR()
                Else
                    ExportConsDetail_GR()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Writes the first table from GET_GR_CONSDETAIL to an .xlsx file chosen by the user. Column
    ''' names go in sheet row 1 and data rows start at row 2. Sheet cells are 1-based, so data row n
    ''' goes to sheet row n + 1.
    ''' </summary>
    Private Sub ExportConsDetail_GR()
        Dim ocls As New clsTransaction
        Dim _TRow As Integer = 0
        Dim i As Integer = 0
        Try
            '=== Open dialog save file
            With SFD
                .FileName = "" : .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                .Filter = "XLSX File (*.xlsx)|*.xlsx"
            End With
            If SFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim ds As DataSet = ocls.GET_GR_CONSDETAIL(Trim(txtID.Text))
                '== Start Excel Command

                Using oExcel As New OfficeOpenXml.ExcelPackage
                Dim oBook As OfficeOpenXml.ExcelWorkbook = oExcel.Workbook
                Dim oSheet As OfficeOpenXml.ExcelWorksheet
                ' A new package has no worksheets, so "Sheet1" is added. The first existing sheet
                ' is used only if one is already there.
                If oBook.Worksheets.Count > 0 Then
                    oSheet = oBook.Worksheets(1)
                Else
                    oSheet = oBook.Worksheets.Add("Sheet1")
                End If
                '-- Create column header
                For Each dsc As DataColumn In ds.Tables(0).Columns
                    i += 1
                    oSheet.Cells(1, i).Value = dsc.ColumnName
                Next
                '-- create and fill rows
                For Each dsr As DataRow In ds.Tables(0).Rows
                    _TRow += 1
                    i = 0
                    For Each dsc As DataColumn In ds.Tables(0).Columns
                        i += 1
                        ' The number format follows the column's data type. DateTime columns get
                        ' yyyy-mm-dd, Double columns get two decimals, and every other type,
                        ' Decimal included, is formatted as text "@".
                        If dsc.DataType.Equals(Type.GetType("System.DateTime")) Then
                            oSheet.Cells(_TRow + 1, i).Style.Numberformat.Format = "yyyy-mm-dd"
                        ElseIf dsc.DataType.Equals(Type.GetType("System.Double")) Then
                            oSheet.Cells(_TRow + 1, i).Style.Numberformat.Format = "#,##0.00"
                        Else
                            oSheet.Cells(_TRow + 1, i).Style.Numberformat.Format = "@"
                        End If
                        ' DBNull values are written as empty strings rather than left unset.
                        oSheet.Cells(_TRow + 1, i).Value = IIf(IsDBNull(dsr(dsc.ColumnName)), "", dsr(dsc.ColumnName))
                    Next
                Next
                '== Save file into disk
                oExcel.SaveAs(New IO.FileInfo(SFD.FileName))
                End Using

                ' The file is already saved at this point. If opening it with its associated
                ' program fails, only a success message is shown.
                Try
                    System.Diagnostics.Process.Start(SFD.FileName)
                Catch ex As Exception
                    MsgBox("Create Report Success", MsgBoxStyle.Information)
                End Try
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly + vbCritical, "ERROR")
        Finally
        End Try

    End Sub
    ''' <summary>
    ''' Prints to the printer named in the PrinterCashier setting. An empty setting shows a message
    ''' instead of printing. pdGR.Print raises pdGR_PrintPage, which does the drawing.
    ''' </summary>
    Private Sub Struct_GR()
        Try
            Dim _PrinterCashier As String = My.Settings.PrinterCashier
            If _PrinterCashier <> "" Then
                pdGR.PrinterSettings.PrinterName = _PrinterCashier
                pdGR.Print()
                pdGR.Dispose()
            Else
                MsgBox("Receipt can not be printed" & Chr(13) & "Printer device not found", MsgBoxStyle.Exclamation, "QuadeTo")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        Finally : End Try
    End Sub
    Private Sub pdGR_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdGR.PrintPage
        Try
            If Trim(txtID.Text) <> "" Then
                ' PS_PrintGR draws the page for this GR number and user onto the print event's
                ' graphics.
                PS_PrintGR(Trim(txtID.Text), G_strUserID, e)
            Else
                MsgBox("GR can not be printed" & Chr(13) & "Transaction Number Not Found", MsgBoxStyle.Exclamation, "QuadeTo")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        Finally : End Try
    End Sub
    ''' <summary>
    ''' Loads the report rows with clsReport.GET_REP_GR and shows them in frmRpt_View through
    ''' rpt_GR. The company name and the printing user are passed as the CompanyName and UserPrint
    ''' parameter fields. An empty result shows "Data Not Found" and opens no viewer.
    ''' </summary>
    Private Sub Print_GR()
        Dim ocls As New clsReport
        Dim ds As DataSet
        Dim dPrm As ParameterField
        Dim dPrmVal As ParameterDiscreteValue
        Dim prmFields As New ParameterFields
        Dim _NoForm As String
        Try
            If Trim(txtID.Text) = "" Then Exit Sub
            _NoForm = Trim(txtID.Text)
            ds = ocls.GET_REP_GR(_NoForm)
            If ds.Tables(0).Rows.Count > 0 Then
                frmRpt_View.Show()
                '-- Company Name
                dPrm = New ParameterField
                dPrm.ParameterFieldName = "CompanyName"
                dPrmVal = New ParameterDiscreteValue
                dPrmVal.Value = G_strCompanyName
                dPrm.CurrentValues.Add(dPrmVal)
                prmFields.Add(dPrm)
                '-- User Print
                dPrm = New ParameterField
                dPrm.ParameterFieldName = "UserPrint"
                dPrmVal = New ParameterDiscreteValue
                dPrmVal.Value = G_strUserID
                dPrm.CurrentValues.Add(dPrmVal)
                prmFields.Add(dPrm)
                Dim rpt As New rpt_GR
                rpt.SetDataSource(ds.Tables(0))
                ' The parameter collection is set on the viewer before ReportSource and Refresh.
                ' The names must match the parameter names defined in rpt_GR.
                frmRpt_View.crvReport.ParameterFieldInfo = prmFields
                frmRpt_View.crvReport.ReportSource = rpt
                frmRpt_View.crvReport.Refresh()
                rpt = Nothing
            Else
                MsgBox("Data Not Found", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ocls = Nothing
            ds = Nothing
        Finally

        End Try


    End Sub

    Private Sub cboStsPosted_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboStsPosted.SelectedIndexChanged
        Try
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSearchItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchItem.Click
        ' Runs the same search as Enter in the search box. Clicking the button takes focus from a
        ' date picker, and its LostFocus correction runs first.
        InsertGrid()
    End Sub
End Class

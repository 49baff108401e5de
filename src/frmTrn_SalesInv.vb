''' <summary>
''' Browses sales invoices in a master–detail layout. A date range and search text fill the invoice
''' grid dg1; the selected invoice fills dg2 with its delivery orders and dg4 with its sales
''' returns, and the selected row in each of those fills the item grids dg3 and dg5. The key of each
''' current row is kept in txtID, txtIDdg2 and txtIDdg4, which the loaders and the edit, delete and
''' print buttons read. A reload cascades downward: each list loader ends by calling the
''' CurrentCellChanged handler of the level below it. Add, edit, delete and print first check the
''' user's permission through pc_IsUserValid.
''' </summary>
Public Class frmTrn_SalesInv

    ''' <summary>
    ''' Within this class, the list loads only through Enter in the search or date boxes, the
    ''' search button, or a successful delete.
    ''' </summary>
    Private Sub frmTrn_SalesInv_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    ''' <summary>
    ''' Sets the default filter to the server's current calendar month. For any server date in
    ''' February of a leap year, Date1 becomes the 1st and Date2 the 29th.
    ''' </summary>
    Private Sub frmTrn_SalesInv_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            txtSearch.Text = ""
            ' The "01-<month name>-<year>" string is converted to a Date when assigned, so the
            ' month name must parse under the current culture.
            dtpDate1.Value = "01-" + MonthName(Month(pc_GetServerDateTime)) + "-" + CStr(Year(pc_GetServerDateTime))
            ' Adding one month and then subtracting one day gives the last day of Date1's month,
            ' for example the 1st of January, then the 1st of February, then the 31st of January.
            dtpDate2.Value = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, dtpDate1.Value))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Refills the invoice grid from GET_SINV1. Column 0 is left empty here because dg1_RowPrePaint
    ''' writes the row numbers into it.
    ''' </summary>
    Sub InsertGrid()
        Dim obj As New clsTransaction
        Dim ds As DataSet
        Dim dt As DataTable
        Dim n As Integer
        Try
            Cursor = Cursors.WaitCursor
            ' Rows are written by index n below, so the grid must be empty first, or table row n
            ' would land on a leftover row.
            dg1.Rows.Clear()

            ' Only the date range and the trimmed search text vary here; the other arguments are
            ' always passed as empty strings.
            ds = obj.GET_SINV1(dtpDate1.Value, dtpDate2.Value, "", "", "", Trim(txtSearch.Text), "", "")
            dt = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                For n = 0 To dt.Rows.Count - 1
                    dg1.Rows.Add()
                    ' pc_FixNull turns a null posted flag into 0, so such rows show as unposted.
                    ' dg1_CurrentCellChanged reads this checkbox to choose between Edit and View
                    ' and to enable or disable Delete.
                    dg1.Item(1, n).Value = IIf(pc_FixNull(dt.Rows(n).Item("StsPosted"), 0) = 1, True, False)
                    ' Appending "" turns a DBNull into an empty string before Trim. The same guard
                    ' appears on the other text columns.
                    dg1.Item(2, n).Value = Trim(dt.Rows(n).Item("SInvNo") & "")
                    dg1.Item(3, n).Value = Format(dt.Rows(n).Item("SInvDate"), "dd-MMM-yyyy")
                    dg1.Item(4, n).Value = Format(dt.Rows(n).Item("DueDate"), "dd-MMM-yyyy")
                    ' Shown as "ID- Name", joining the customer code and name in one column.
                    dg1.Item(5, n).Value = Trim(dt.Rows(n).Item("CustomerID") & "") & "- " & Trim(dt.Rows(n).Item("CustomerName"))
                    dg1.Item(6, n).Value = Trim(dt.Rows(n).Item("BranchID") & "") & "- " & Trim(dt.Rows(n).Item("BranchName"))
                    ' "#,##0.##" adds thousands separators and up to two decimals, so 1234567.5
                    ' shows as "1,234,567.5" and 1000 as "1,000".
                    dg1.Item(7, n).Value = Format(dt.Rows(n).Item("TotalTransactionDO"), "#,##0.##")
                    dg1.Item(8, n).Value = Format(dt.Rows(n).Item("TotalTransactionSRet"), "#,##0.##")
                    dg1.Item(9, n).Value = Format(dt.Rows(n).Item("DeliveryFee"), "#,##0.##")
                    dg1.Item(10, n).Value = Format(dt.Rows(n).Item("FinalAmountSInv"), "#,##0.##")
                    dg1.Item(11, n).Value = Format(dt.Rows(n).Item("FinalAmountCN"), "#,##0.##")
                    dg1.Item(12, n).Value = Format(dt.Rows(n).Item("FinalAmount"), "#,##0.##")
                    dg1.Item(13, n).Value = Trim(dt.Rows(n).Item("Remark") & "")
                    ' The audit columns are filled only when a user is recorded, as "user,
                    ' dd-MMM-yyyy HH:mm". Otherwise the cell stays blank, as do the update and
                    ' posted columns below.
                    If Trim(pc_FixNull(dt.Rows(n).Item("EntryUser"), "")) <> "" Then dg1.Item(14, n).Value = Trim(dt.Rows(n).Item("EntryUser")) & ", " & Format(dt.Rows(n).Item("EntryDate"), "dd-MMM-yyyy HH:mm")
                    If Trim(pc_FixNull(dt.Rows(n).Item("UpdateUser"), "")) <> "" Then dg1.Item(15, n).Value = Trim(dt.Rows(n).Item("UpdateUser")) & ", " & Format(dt.Rows(n).Item("UpdateDate"), "dd-MMM-yyyy HH:mm")
                    If Trim(pc_FixNull(dt.Rows(n).Item("PostedUser"), "")) <> "" Then dg1.Item(16, n).Value = Trim(dt.Rows(n).Item("PostedUser")) & ", " & Format(dt.Rows(n).Item("PostedDate"), "dd-MMM-yyyy HH:mm")
                Next
            End If
            dt = Nothing
            ' Syncs txtID and the child grids with whatever row is current after the reload. With
            ' no rows, txtID ends empty and InsertGridDetail just clears dg2 and dg4.
            dg1_CurrentCellChanged(dg1, Nothing)

            obj = Nothing
            ds = Nothing
            Cursor = Cursors.Default

        Catch ex As Exception
            ' On failure the wait cursor is also restored here, because the reset at the end of
            ' the Try block was skipped.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            obj = Nothing
            ds = Nothing
            Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Loads the delivery orders and sales returns of the invoice in txtID into dg2 and dg4, then
    ''' cascades to their item grids.
    ''' </summary>
    Private Sub InsertGridDetail()
        Dim obj As New clsTransaction
        Dim ds As DataSet
        Dim dt As DataTable
        Dim dt2 As DataTable
        Dim n As Integer, szWhere As String

        Try
            szWhere = Trim(txtID.Text)
            dg2.Rows.Clear()
            dg4.Rows.Clear()
            ' Both grids are cleared before this check, so an empty selection leaves them blank
            ' instead of showing the previous invoice.
            If szWhere = "" Then Exit Sub

            ds = obj.GET_SINV_DO(szWhere, "")
            dt = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                For n = 0 To dt.Rows.Count - 1
                    dg2.Rows.Add()
                    dg2.Item(1, n).Value = Trim(dt.Rows(n).Item("DONo") & "")
                    dg2.Item(2, n).Value = Format(dt.Rows(n).Item("DODate"), "dd-MMM-yyyy")
                    dg2.Item(3, n).Value = Trim(dt.Rows(n).Item("RefNo") & "")
                    dg2.Item(4, n).Value = Trim(dt.Rows(n).Item("DeliveryBy") & "")
                    dg2.Item(5, n).Value = Trim(dt.Rows(n).Item("VehicleNo") & "")
                    dg2.Item(6, n).Value = Trim(dt.Rows(n).Item("Remark") & "")
                    dg2.Item(7, n).Value = Format(dt.Rows(n).Item("TotalTransaction"), "#,##0.##")
                    ' Rates use "0.##" without separators, so 10 shows as "10" and 12.5 as "12.5".
                    dg2.Item(8, n).Value = Format(dt.Rows(n).Item("DiscRate"), "0.##")
                    dg2.Item(9, n).Value = Format(dt.Rows(n).Item("DiscAmount"), "#,##0.##")
                    dg2.Item(10, n).Value = Format(dt.Rows(n).Item("DiscAmount1"), "#,##0.##")
                    dg2.Item(11, n).Value = Format(dt.Rows(n).Item("TaxRate"), "0.##")
                    dg2.Item(12, n).Value = Format(dt.Rows(n).Item("TaxAmount"), "#,##0.##")
                    dg2.Item(13, n).Value = Format(dt.Rows(n).Item("FinalTotal"), "#,##0.##")
                Next
            End If
            dt = Nothing

            ' The same DataSet variable is reused for the returns query. The first table it
            ' returns feeds dg4.
            ds = obj.GET_SINV_SRET(szWhere, "")
            dt2 = ds.Tables(0)
            If dt2.Rows.Count > 0 Then
                For n = 0 To dt2.Rows.Count - 1
                    dg4.Rows.Add()
                    dg4.Item(1, n).Value = Trim(dt2.Rows(n).Item("SRetNo") & "")
                    dg4.Item(2, n).Value = Format(dt2.Rows(n).Item("SRetDate"), "dd-MMM-yyyy")
                    dg4.Item(3, n).Value = Trim(dt2.Rows(n).Item("DONo") & "")
                    dg4.Item(4, n).Value = Format(dt2.Rows(n).Item("DODate"), "dd-MMM-yyyy")
                    dg4.Item(5, n).Value = Trim(dt2.Rows(n).Item("Remark") & "")
                    dg4.Item(6, n).Value = Format(dt2.Rows(n).Item("Amount"), "#,##0.##")
                    dg4.Item(7, n).Value = Format(dt2.Rows(n).Item("DiscRate"), "0.##")
                    dg4.Item(8, n).Value = Format(dt2.Rows(n).Item("DiscAmount"), "#,##0.##")
                    dg4.Item(9, n).Value = Format(dt2.Rows(n).Item("DiscAmount1"), "#,##0.##")
                    dg4.Item(10, n).Value = Format(dt2.Rows(n).Item("TaxRate"), "0.##")
                    dg4.Item(11, n).Value = Format(dt2.Rows(n).Item("TaxAmount"), "#,##0.##")
                    dg4.Item(12, n).Value = Format(dt2.Rows(n).Item("FinalTotal"), "#,##0.##")
                Next
            End If
            dt2 = Nothing
            ' Drives the item grids from the new current rows. For an empty dg2 or dg4 the handler
            ' leaves the key box empty, and the matching item grid is cleared.
            dg2_CurrentCellChanged(dg2, Nothing)
            dg4_CurrentCellChanged(dg4, Nothing)

            obj = Nothing
            ds = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            obj = Nothing
            ds = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Loads the item lines of the selected delivery order, looked up by both the invoice number
    ''' and the delivery-order number.
    ''' </summary>
    Private Sub InsertGridDODetail()
        Dim obj As New clsTransaction
        Dim ds As DataSet
        Dim dt As DataTable
        Dim n As Integer, szWhere As String, szWhere2 As String
        Try
            szWhere = Trim(txtID.Text)
            szWhere2 = Trim(txtIDdg2.Text)
            dg3.Rows.Clear()
            ' Only an empty delivery-order number stops the query; an empty txtID is still passed
            ' through.
            If szWhere2 = "" Then Exit Sub

            ds = obj.GET_SINV_DODET(szWhere, szWhere2, "")
            dt = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                For n = 0 To dt.Rows.Count - 1
                    dg3.Rows.Add()
                    dg3.Item(1, n).Value = Trim(dt.Rows(n).Item("ItemID") & "")
                    dg3.Item(2, n).Value = Trim(dt.Rows(n).Item("ItemName") & "")
                    ' Quantities use "#,##0", so decimals are rounded off in the display, for
                    ' example 1234.4 shows as "1,234".
                    dg3.Item(3, n).Value = Format(dt.Rows(n).Item("Qty"), "#,##0")
                    dg3.Item(4, n).Value = Trim(dt.Rows(n).Item("UOM") & "")
                    dg3.Item(5, n).Value = Format(dt.Rows(n).Item("Price"), "#,##0.##")
                    ' Delivery-order items carry two discount rates, while return items in dg5
                    ' carry one.
                    dg3.Item(6, n).Value = Format(dt.Rows(n).Item("DiscRate1"), "0.##")
                    dg3.Item(7, n).Value = Format(dt.Rows(n).Item("DiscRate2"), "0.##")
                    dg3.Item(8, n).Value = Format(dt.Rows(n).Item("DiscAmount"), "#,##0.##")
                    dg3.Item(9, n).Value = Format(dt.Rows(n).Item("Total"), "#,##0.##")
                Next
            End If
            dt = Nothing

            obj = Nothing
            ds = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            obj = Nothing
            ds = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Loads the item lines of the selected sales return into dg5, keyed by the invoice number and
    ''' the return number from txtIDdg4.
    ''' </summary>
    Private Sub InsertGridSRetDetail()
        Dim obj As New clsTransaction
        Dim ds As DataSet
        Dim dt As DataTable
        Dim n As Integer, szWhere As String, szWhere4 As String
        Try
            szWhere = Trim(txtID.Text)
            szWhere4 = Trim(txtIDdg4.Text)
            dg5.Rows.Clear()
            If szWhere4 = "" Then Exit Sub

            ds = obj.GET_SINV_SRETDET(szWhere, szWhere4, "")
            dt = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                For n = 0 To dt.Rows.Count - 1
                    dg5.Rows.Add()
                    dg5.Item(1, n).Value = Trim(dt.Rows(n).Item("ItemID"))
                    dg5.Item(2, n).Value = Trim(dt.Rows(n).Item("ItemName"))
                    dg5.Item(3, n).Value = Format(dt.Rows(n).Item("Qty"), "#,##0")
                    dg5.Item(4, n).Value = Trim(dt.Rows(n).Item("UOM"))
                    dg5.Item(5, n).Value = Format(dt.Rows(n).Item("Price"), "#,##0.##")
                    dg5.Item(6, n).Value = Format(dt.Rows(n).Item("DiscRate"), "0.##")
                    dg5.Item(7, n).Value = Format(dt.Rows(n).Item("DiscAmount"), "#,##0.##")
                    dg5.Item(8, n).Value = Format(dt.Rows(n).Item("Total"), "#,##0.##")
                Next
            End If
            dt = Nothing

            obj = Nothing
            ds = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            obj = Nothing
            ds = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Prints the invoice in txtID. The header rows bind to the main report and the detail rows to
    ''' its first subreport, and the result opens in a report viewer form.
    ''' </summary>
    Private Sub Print_SINV()
        Dim obj As New clsReport
        Dim szWhere As String
        Dim ds As DataSet, ds2 As DataSet
        Try
            szWhere = Trim(txtID.Text)

            ds = obj.GET_REP_SINV(szWhere)
            ' The detail query runs even when the header turns out to be empty.
            ds2 = obj.GET_REP_SINVDET(szWhere)
            If ds.Tables(0).Rows.Count > 0 Then
                Dim rpt As New rpt_SInv
                Dim frm As frmRpt_View

                rpt.SetDataSource(ds.Tables(0))
                ' The return value of OpenSubreport is not used. The detail data is bound through
                ' Subreports(0), so it goes to whichever subreport comes first in the collection.
                rpt.OpenSubreport("rpt_SInvDet")
                rpt.Subreports(0).SetDataSource(ds2.Tables(0))

                ' The company name and the printing user come from the global variables and fill
                ' the report parameters.
                rpt.SetParameterValue("CompanyName", G_strCompanyName)
                rpt.SetParameterValue("UserPrint", G_strUserID)

                frm = New frmRpt_View
                frm.crvReport.ReportSource = rpt
                frm.crvReport.Refresh()
                ' The viewer is shown modelessly, so several reports can stay open beside this
                ' form.
                frm.Show()

                rpt = Nothing
            Else
                ' 64 + 0 is the Information icon with only an OK button.
                MsgBox("Data Not Found", 64 + 0)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            obj = Nothing
            ds = Nothing
        End Try
    End Sub
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim obj As New frmTrn_SalesInvDetail
        Try
            ' Stops silently unless the user holds insert permission for this form.
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) = False Then Exit Sub

            ' The detail form opens in add mode with an empty invoice number and an empty caller
            ' name. It is shown only when SetFormDetail returns True.
            If obj.SetFormDetail(FormModeEnum.Enum_Add, "", "") = True Then obj.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Dim obj As New frmTrn_SalesInvDetail

        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) = False Then Exit Sub
            ' Nothing to edit when no invoice row is selected.
            If Trim(txtID.Text) = "" Then Exit Sub

            ' The mode comes from the button caption set in dg1_CurrentCellChanged: "&Edit"
            ' upper-cases to "&EDIT" and opens Edit, while "&View" (posted invoices) opens View.
            ' This form's name is passed as the caller.
            If obj.SetFormDetail(IIf(UCase(Mid(btnEdit.Text, 1, 5)) = "&EDIT", FormModeEnum.Enum_Edit, FormModeEnum.Enum_View), Trim(txtID.Text), Me.Name) = True Then obj.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim obj As clsTransaction
        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) = False Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub

            ' Deletion proceeds only after the user confirms with Yes.
            If MsgBox("Are you sure to Delete This Sales Invoice : " & Trim(txtID.Text) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Sales Invoice") = MsgBoxResult.Yes Then

                obj = New clsTransaction
                ' A False result is reported as the invoice having been posted. No other reason is
                ' shown.
                If obj.DELETE_SINV(Trim(txtID.Text)) = True Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    ' Reloading also re-runs dg1_CurrentCellChanged, so txtID moves to the new
                    ' current row rather than keeping the deleted number.
                    InsertGrid()
                Else
                    MsgBox("Sales Invoice can not Delete" & Chr(13) & _
                           "Sales Invoice had been posted", MsgBoxStyle.Information)
                End If
                obj = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Dispose closes the form and releases its controls.
        Me.Dispose()
    End Sub
    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' Delegates to the Edit button, so a double-click follows the same permission,
            ' selection and Edit/View rules.
            btnEdit_Click(btnEdit, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Runs on every move of the current cell and when called directly after a reload. It copies
    ''' the invoice number from column 2 into txtID, refreshes dg2 and dg4, and sets the Edit/Delete
    ''' state from the posted checkbox.
    ''' </summary>
    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        Dim obj As New clsTransaction

        Do
            ' Errors such as a missing current row do not stop the handler. The Do loop runs a
            ' single pass and is left by Exit Do.
            On Error Resume Next
            ' Cleared first, so if reading the current row fails, txtID stays empty instead of
            ' keeping the previous invoice.
            txtID.Text = ""
            txtID.Text = Trim(dg1.Item(2, dg1.CurrentRow.Index).Value)

            InsertGridDetail()
            ' Resets to the editable state before the posted check, so moving from a posted row to
            ' an unposted one re-enables Delete.
            btnEdit.Text = "&Edit"
            btnDelete.Enabled = True

            ' Posted invoices can only be viewed and cannot be deleted.
            If dg1.Item(1, dg1.CurrentRow.Index).Value = True Then
                btnEdit.Text = "&View"
                btnDelete.Enabled = False
            End If

            Exit Do
        Loop
    End Sub
    ''' <summary>
    ''' Copies the delivery-order number from column 1 into txtIDdg2 and reloads dg3, using the same
    ''' single-pass error handling as dg1.
    ''' </summary>
    Private Sub dg2_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg2.CurrentCellChanged
        Dim obj As New clsTransaction

        Do
            On Error Resume Next
            txtIDdg2.Text = ""
            txtIDdg2.Text = Trim(dg2.Item(1, dg2.CurrentRow.Index).Value)

            InsertGridDODetail()

            Exit Do
        Loop
    End Sub
    ''' <summary>
    ''' Copies the sales-return number from column 1 into txtIDdg4 and reloads dg5, in the same way
    ''' as for delivery orders.
    ''' </summary>
    Private Sub dg4_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg4.CurrentCellChanged
        Dim obj As New clsTransaction

        Do
            On Error Resume Next
            txtIDdg4.Text = ""
            txtIDdg4.Text = Trim(dg4.Item(1, dg4.CurrentRow.Index).Value)

            InsertGridSRetDetail()

            Exit Do
        Loop
    End Sub
    ''' <summary>
    ''' Numbers the rows in column 0 as they are painted, so row index 0 shows 1. The cell is
    ''' written only when its text differs, so the repaint caused by setting it does not write it
    ''' again.
    ''' </summary>
    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Applies the same row numbering to the delivery-order grid.
    ''' </summary>
    Private Sub dg2_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        Try
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg2.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Applies the same row numbering to the delivery-order items grid.
    ''' </summary>
    Private Sub dg3_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg3.RowPrePaint
        Try
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg3.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg3.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Applies the same row numbering to the sales-return grid.
    ''' </summary>
    Private Sub dg4_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg4.RowPrePaint
        Try
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg4.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg4.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Applies the same row numbering to the sales-return items grid.
    ''' </summary>
    Private Sub dg5_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg5.RowPrePaint
        Try
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg5.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg5.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' Character code 13 is Enter, which runs the search.
            If Asc(e.KeyChar) = 13 Then InsertGrid()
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
    Private Sub dtpDate1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDate1.KeyPress
        Try
            ' On Enter, an inverted range is corrected before loading.
            If Asc(e.KeyChar) = 13 Then
                ' When the end date is before the start date, the start date is pulled down to it.
                ' For example, a start of the 10th and an end of the 5th both become the 5th.
                If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
                InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dtpDate1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate1.LostFocus
        Try
            ' Applies the same range correction when the box loses focus, without reloading the
            ' list.
            If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDate2.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                ' Even when the end date is the one being edited, it is the start date that moves.
                If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
                InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dtpDate2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate2.LostFocus
        Try
            ' Applies the same correction when leaving the end date; again only Date1 changes.
            If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            ' Printing needs print permission and a selected invoice.
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Print, True) = False Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub

            Print_SINV()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSearchItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearchItem.Click
        ' Reloads with the dates as they stand; unlike Enter in the date boxes, the range is not
        ' corrected first.
        InsertGrid()
    End Sub
End Class

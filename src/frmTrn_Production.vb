' Lists production records between two dates, filtered by the search text, in the master grid dg1,
' and shows the source items of the selected record in the detail grid dg2. InsertGrid fills dg1
' from GET_PROD1 and then calls dg1_CurrentCellChanged. That handler copies the selected
' production number into txtID, reloads dg2 through InsertGridDetail, and sets the Edit/View
' caption and the Delete button from the posted flag. txtID is the shared state that the edit,
' delete and double-click handlers read. The date handlers keep the start date no later than the
' end date before any reload.
Imports System.Data.SqlClient
Public Class frmTrn_Production
    Private Sub frmTrn_Production_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    Private Sub frmTrn_Production_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            txtSearch.Text = ""
            ' Builds the first day of the server's current month from a "01-MonthName-Year"
            ' string, so any server day in March gives the first of March of that year.
            dtpDate1.Value = CDate("01" & "-" & MonthName(Month(pc_GetServerDateTime), False) & "-" & Year(pc_GetServerDateTime))
            ' Moving one month forward and one day back gives the last day of the start month;
            ' from the first of February in a leap year this yields the 29th.
            dtpDate2.Value = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, dtpDate1.Value))

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Public Sub InsertGrid()
        Dim MySQL As New clsTransaction
        Dim Ds As DataSet
        Dim Dt As DataTable
        Dim i As Integer

        Try
            Cursor = Cursors.WaitCursor
            ' Rows are cleared first so that loop index i is also the grid row index used by
            ' dg1(column, i).
            dg1.Rows.Clear()
            Ds = MySQL.GET_PROD1(dtpDate1.Value, dtpDate2.Value, "", "", Trim(txtSearch.Text))
            Dt = Ds.Tables(0)
            If Dt.Rows.Count > 0 Then
                For i = 0 To Dt.Rows.Count - 1
                    dg1.Rows.Add()
                    ' Column 1 is the posted check box, and a null StsPosted counts as 0, so the
                    ' box is unchecked. dg1_CurrentCellChanged later reads this cell to choose
                    ' between View and Edit.
                    dg1(1, i).Value = IIf(pc_FixNull(Dt.Rows(i)("StsPosted"), 0) = 1, True, False)
                    dg1(2, i).Value = Trim(Dt.Rows(i)("ProdNo") & "")
                    dg1(3, i).Value = Format(Dt.Rows(i)("ProdDate"), "dd-MMM-yyyy")
                    ' Branch is shown as "ID- Name", and null parts become empty text through the
                    ' & "" concatenation.
                    dg1(4, i).Value = Trim(Dt.Rows(i)("BranchID") & "") & "- " & Trim(Dt.Rows(i)("BranchName") & "")
                    dg1(5, i).Value = Trim(Dt.Rows(i)("ItemId") & "")
                    dg1(6, i).Value = Trim(Dt.Rows(i)("ItemName") & "")
                    dg1(7, i).Value = Format(Dt.Rows(i)("Qty"), "#,##0")
                    dg1(8, i).Value = Trim(Dt.Rows(i)("UOM") & "")
                    dg1(9, i).Value = Trim(Dt.Rows(i)("Remark") & "")
                    ' The entry, update and posted audit columns are filled only when their user
                    ' field is non-blank; otherwise the cell stays empty.
                    If Trim(pc_FixNull(Dt.Rows(i)("EntryUser"), "")) <> "" Then _
                    dg1(10, i).Value = Trim(Dt.Rows(i)("EntryUser")) & ", " & Format(Dt.Rows(i)("EntryDate"), "dd-MMM-yyyy HH:mm")
                    If Trim(pc_FixNull(Dt.Rows(i)("UpdateUser"), "")) <> "" Then _
                    dg1(11, i).Value = Trim(Dt.Rows(i)("UpdateUser")) & ", " & Format(Dt.Rows(i)("UpdateDate"), "dd-MMM-yyyy HH:mm")
                    If Trim(pc_FixNull(Dt.Rows(i)("PostedUser"), "")) <> "" Then _
                    dg1(12, i).Value = Trim(Dt.Rows(i)("PostedUser")) & ", " & Format(Dt.Rows(i)("PostedDate"), "dd-MMM-yyyy HH:mm")

                Next
            End If
            Dt = Nothing
            ' Calling the selection handler directly makes txtID, dg2 and the buttons match the
            ' row that is current after the reload. When the grid is empty they are cleared
            ' instead.
            dg1_CurrentCellChanged(dg1, Nothing)

            MySQL = Nothing
            Ds = Nothing
            Cursor = Cursors.Default
        Catch ex As Exception
            ' The cursor is reset here as well, so a failed load does not leave the wait cursor
            ' showing.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            MySQL = Nothing
            Ds = Nothing
            Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub InsertGridDetail()
        Dim MySQL As New clsTransaction
        Dim Ds As DataSet
        Dim Dt As DataTable
        Dim i As Integer
        Dim ID As String
        Try
            ID = Trim(txtID.Text)
            dg2.Rows.Clear()
            ' With no selected production, dg2 stays empty after the clear above.
            If ID = "" Then Exit Sub
            Ds = MySQL.GET_PROD2(ID, "")
            Dt = Ds.Tables(0)

            If Dt.Rows.Count > 0 Then
                For i = 0 To Dt.Rows.Count - 1
                    dg2.Rows.Add()
                    dg2(1, i).Value = Trim(Dt.Rows(i)("ItemIDSource"))
                    dg2(2, i).Value = Trim(Dt.Rows(i)("ItemNameSource"))
                    ' Quantity is shown with thousands separators and no decimals, so 1234.6
                    ' displays as "1,235".
                    dg2(3, i).Value = Format(Dt.Rows(i)("Qty"), "#,##0")
                    dg2(4, i).Value = Trim(Dt.Rows(i)("UOM"))
                Next
            End If
            Dt = Nothing
            MySQL = Nothing
            Ds = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            MySQL = Nothing
            Ds = Nothing
        End Try
    End Sub
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim MyFrm As New frmTrn_ProductionDetail
        Try
            ' Add mode gets an empty ID and no caller name, and the detail form is shown only when
            ' SetFormDetail accepts the setup by returning True.
            If MyFrm.SetFormDetail(FormModeEnum.Enum_Add, "", "") = True Then MyFrm.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Dim MyFrm As New frmTrn_ProductionDetail
        Try
            If Trim(txtID.Text) = "" Then Exit Sub
            ' The mode comes from the button caption: "&Edit" gives "&EDIT" as its first five
            ' upper-cased characters and opens Edit mode, while "&View" (set for posted rows)
            ' opens View mode. This form's name is passed as the caller.
            If MyFrm.SetFormDetail(IIf(UCase(Mid(btnEdit.Text, 1, 5)) = "&EDIT", FormModeEnum.Enum_Edit, FormModeEnum.Enum_View), Trim(txtID.Text), Me.Name) = True Then MyFrm.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            ' The user's delete permission for this form is checked before the selection or the
            ' confirmation prompt.
            If pc_IsUserValid(G_strUserID, Name, ProcessEnum.Enum_Delete, True) = False Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub
            If MsgBox("Are you sure to Delete This Production : " & Trim(txtID.Text) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Production") = MsgBoxResult.Yes Then
                Dim MySQL As New clsTransaction
                ' A False result from DELETE_PROD is reported to the user as the record having
                ' been posted.
                If MySQL.DELETE_PROD(Trim(txtID.Text)) = True Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    ' Reloading the list also re-runs the selection handler, which updates txtID
                    ' and the buttons.
                    InsertGrid()
                Else
                    MsgBox("Production can not Delete" & Chr(13) & "Production had been posted", MsgBoxStyle.Information)
                End If
                MySQL = Nothing
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Disposing the form closes it.
        Dispose()
    End Sub

    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' A double-click behaves exactly like the Edit button, including View mode for posted
            ' rows.
            btnEdit_Click(btnEdit, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        Dim MySQL As New clsTransaction
        ' When dg1 has no current row, CurrentRow is Nothing and the next lines raise errors that
        ' are skipped, so txtID stays empty and Delete ends up disabled.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1(2, dg1.CurrentRow.Index).Value)
        InsertGridDetail()

        ' The default state is an editable record. Delete is enabled only when a row is selected,
        ' and a posted row switches the caption to View and disables Delete.
        btnEdit.Text = "&Edit"
        btnDelete.Enabled = False
        If Trim(txtID.Text) <> "" Then
            btnDelete.Enabled = True
            If dg1(1, dg1.CurrentRow.Index).Value = True Then
                btnEdit.Text = "&View"
                btnDelete.Enabled = False
            End If

        End If
    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex < 0 Then Exit Sub
            ' Column 0 shows the 1-based row number, so row index 4 shows 5. The cell is written
            ' only when it differs, so each repaint does not set it again.
            If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub
    Private Sub dg2_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        Try
            If e.RowIndex < 0 Then Exit Sub
            ' Same 1-based numbering for the detail grid.
            If Convert.ToString(dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg2.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' Pressing Enter in the search box reloads the list with the current text and dates.
            If Asc(e.KeyChar) = System.Windows.Forms.Keys.Enter Then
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
    Private Sub dtpDate1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDate1.KeyPress
        Try
            If Asc(e.KeyChar) = System.Windows.Forms.Keys.Enter Then
                ' An end date earlier than the start date pulls the start back to it, so a start
                ' on the 20th and an end on the 10th both become the 10th before the reload.
                If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
                InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate1.LostFocus
        Try
            ' The same correction is made when the start picker loses focus, without reloading.
            If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDate2.KeyPress
        Try
            If Asc(e.KeyChar) = System.Windows.Forms.Keys.Enter Then
                ' Same correction as for the start picker, applied before the reload triggered
                ' from the end picker.
                If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
                InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate2.LostFocus
        Try
            ' The start date is adjusted, never the end date, even when the end picker was the one
            ' changed.
            If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSearchItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchItem.Click
        ' The search button runs the same reload as pressing Enter.
        InsertGrid()
    End Sub

End Class

' A search dialog that lets the user tick several purchase return numbers and hand them back to
' the caller. SetFormSearchPRet stores the filters, builds the two working tables and calls
' InsertGrid, which loads rows for the date pickers' range into dsPRet and shows them in dg1
' through InsertPRetGrid. The Check values the user sets in dg1 are written back to dsPRet, so
' ticks survive a text search that hides rows. Moving the current row in dg1 reloads the dg2
' detail grid for that number. btnSelect copies every ticked number into p_dsPRetSelected and
' closes the form, so the caller reads its result from that public table.
Option Explicit On
Public Class frmSearch_PRetMulti
    ''' <summary>
    ''' Result table read by the caller, holding one PRetNo column with one row per ticked return.
    ''' </summary>
    Public p_dsPRetSelected As New DataSet
    Private m_strSuppID As String
    Private m_strBranchID As String
    Private m_strStsPInv As String
    Private m_blPInv As Boolean
    Private m_dt1 As Date
    Private m_dt2 As Date
    ''' <summary>
    ''' Master copy of every loaded return with its Check flag; dg1 shows only a filtered view of
    ''' it, so ticks are kept here rather than in the grid.
    ''' </summary>
    Private dsPRet As New DataSet
    ''' <summary>
    ''' While False, dg1_CellValueChanged ignores changes, so filling dg1 from code does not write
    ''' back into dsPRet.
    ''' </summary>
    Private m_blnEditCheck As Boolean
    ''' <summary>
    ''' Returns True on success; on any error it shows a message and returns False. Both tables are
    ''' rebuilt from scratch before InsertGrid runs, because InsertGrid clears and refills
    ''' dsPRet.Tables(0) and expects these columns to exist.
    ''' </summary>
    Public Function SetFormSearchPRet(Optional ByVal pi_strSuppID As String = "", Optional ByVal pi_strBranchID As String = "", Optional ByVal pi_strStsPInv As String = "", Optional ByVal pi_blPInv As Boolean = False) As Boolean
        Try
            m_strSuppID = pi_strSuppID
            m_strBranchID = pi_strBranchID
            m_strStsPInv = pi_strStsPInv
            m_blPInv = pi_blPInv
            txtSearch.Text = ""

            'Dataset Yang berisi PRetNo yang sudah di check / terselected
            p_dsPRetSelected = Nothing
            p_dsPRetSelected = New DataSet
            p_dsPRetSelected.Tables.Add(0)
            With p_dsPRetSelected.Tables(0)
                .Columns.Add("PRetNo", GetType(String))
            End With

            'Dataset Yang berisi Semua ListPRet
            dsPRet = Nothing
            dsPRet = New DataSet
            dsPRet.Tables.Add(0)
            With dsPRet.Tables(0)
                .Columns.Add("Check", GetType(Boolean))
                .Columns.Add("PRetNo", GetType(String))
                .Columns.Add("PRetDate", GetType(Date))
                .Columns.Add("GRNo", GetType(String))
                .Columns.Add("GRDate", GetType(Date))
                .Columns.Add("SupplierID", GetType(String))
                .Columns.Add("SupplierName", GetType(String))
            End With

            InsertGrid()
            m_blnEditCheck = True
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            Return False
        End Try
    End Function
    Private Sub InsertGrid()
        Dim dsPRet1 As DataSet
        Dim intRs As Integer
        Dim o_clsTrans As New clsTransaction
        Dim intCounter As Integer
        Try
            Cursor = Cursors.WaitCursor
            m_dt1 = dtpDate1.Value
            m_dt2 = dtpDate2.Value
            ' Loads rows for the range m_dt1 to m_dt2 with the supplier, branch and status filters
            ' stored by SetFormSearchPRet.
            dsPRet1 = o_clsTrans.GET_PRET1(m_dt1, m_dt2, _
                                          "", "", m_strSuppID, m_strBranchID, "", 1, m_strStsPInv, 1, m_blPInv)
            ' The old rows are dropped first, so each reload discards any ticks the user had set.
            dsPRet.Tables(0).Rows.Clear()

            With dsPRet1.Tables(0)
                If .Rows.Count > 0 Then
                    For intCounter = 0 To .Rows.Count - 1
                        ' The next row index is the current row count; for example, with 3 rows
                        ' already copied, intRs is 3 and the new row is Rows(3).
                        intRs = dsPRet.Tables(0).Rows.Count
                        dsPRet.Tables(0).Rows.Add()
                        dsPRet.Tables(0).Rows(intRs).Item("Check") = False
                        ' Appending "" turns a DBNull into an empty string before Trim, so a null
                        ' text field is stored as "". Date fields are copied unchanged.
                        dsPRet.Tables(0).Rows(intRs).Item("PRetNo") = Trim(.Rows(intCounter).Item("PRetNo") & "")
                        dsPRet.Tables(0).Rows(intRs).Item("PRetDate") = .Rows(intCounter).Item("PRetDate")
                        dsPRet.Tables(0).Rows(intRs).Item("GRNo") = Trim(.Rows(intCounter).Item("GRNo") & "")
                        dsPRet.Tables(0).Rows(intRs).Item("GRDate") = .Rows(intCounter).Item("GRDate")
                        dsPRet.Tables(0).Rows(intRs).Item("SupplierID") = Trim(.Rows(intCounter).Item("SupplierID") & "")
                        dsPRet.Tables(0).Rows(intRs).Item("SupplierName") = Trim(.Rows(intCounter).Item("SupplierName") & "")
                    Next
                End If
            End With

            InsertPRetGrid(dsPRet)
            ' Refreshes txtID and the detail grid for whatever row is current after the reload.
            dg1_CurrentCellChanged(dg1, Nothing)

            o_clsTrans = Nothing
            dsPRet1 = Nothing
            Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            o_clsTrans = Nothing
            dsPRet1 = Nothing
            Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub InsertPRetGrid(ByVal pi_dsData As DataSet, Optional ByVal pi_strSearch As String = "")
        Dim dsPRet1 As New DataSet
        Dim dr As DataRow()
        Dim intCounter As Integer
        Try
            ' If either picker has changed since the last load, the data is fetched again first.
            ' InsertGrid calls back into this method, but by then m_dt1 and m_dt2 match the
            ' pickers, so that inner call does not reload a second time. Because pi_dsData is
            ' dsPRet, the outer call then filters the refreshed rows.
            If DateTime.Compare(m_dt1, dtpDate1.Value) <> 0 Or DateTime.Compare(m_dt2, dtpDate2.Value) <> 0 Then
                InsertGrid()
            End If
            ' Switched off during the refill and back on at the end, so the values written into
            ' dg1 below are not copied back into dsPRet.
            m_blnEditCheck = False
            If pi_strSearch <> "" Then
                ' This is a prefix match on three columns, and single quotes are doubled for the
                ' filter syntax. For example, typing PR0'1 gives "PRetNo LIKE 'PR0''1%' OR GRNo
                ' LIKE 'PR0''1%' OR SupplierName LIKE 'PR0''1%'".
                dr = pi_dsData.Tables(0).Select("PRetNo LIKE '" & Replace(Trim(txtSearch.Text), "'", "''") & "%'" + _
                         " OR GRNo LIKE '" & Replace(Trim(txtSearch.Text), "'", "''") & "%'" + _
                         " OR SupplierName LIKE '" & Replace(Trim(txtSearch.Text), "'", "''") & "%'")
            Else
                dr = pi_dsData.Tables(0).Select()
            End If

            dg1.Rows.Clear()
            If dr.Length > 0 Then
                For intCounter = 0 To dr.Length - 1
                    dg1.Rows.Add()
                    dg1(0, intCounter).Value = dr(intCounter).Item("Check")
                    dg1(1, intCounter).Value = Trim(dr(intCounter).Item("PRetNo"))
                    dg1(2, intCounter).Value = Format(dr(intCounter).Item("PRetDate"), "dd-MMM-yyyy")
                    dg1(3, intCounter).Value = Trim(dr(intCounter).Item("GRNo"))
                    ' A return with no GR number shows a blank GR date instead of a formatted
                    ' date.
                    If Trim(dr(intCounter).Item("GRNo")) = "" Then
                        dg1(4, intCounter).Value = ""
                    Else
                        dg1(4, intCounter).Value = Format(dr(intCounter).Item("GRDate"), "dd-MMM-yyyy")
                    End If
                    ' Supplier is shown as "ID- Name", for example "S01- Acme".
                    dg1(5, intCounter).Value = Trim(dr(intCounter).Item("SupplierID") & "") & "- " & Trim(dr(intCounter).Item("SupplierName") & "")
                Next
            End If
            m_blnEditCheck = True
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub InsertGridDetail()
        Dim dsPRet2 As DataSet
        Dim o_clsTrans As New clsTransaction
        Dim intCounter As Integer
        Dim dblQty As Double
        Dim strID As String

        Try
            ' The return number comes from txtID, which dg1_CurrentCellChanged sets from the
            ' current dg1 row.
            strID = Trim(txtID.Text)
            dg2.Rows.Clear()
            dblQty = 0
            ' The total is reset to 0 before the early exit, so an empty selection shows an empty
            ' grid and a zero total.
            lblTotQty.Text = Format(dblQty, "#,##0")
            If strID = "" Then
                Exit Sub
            End If
            dsPRet2 = o_clsTrans.GET_PRET2(strID, "", "", True)
            With dsPRet2.Tables(0)
                If .Rows.Count > 0 Then
                    For intCounter = 0 To .Rows.Count - 1
                        dg2.Rows.Add()
                        dg2(1, intCounter).Value = Trim(.Rows(intCounter).Item("ItemID"))
                        dg2(2, intCounter).Value = Trim(.Rows(intCounter).Item("ItemName"))
                        dg2(3, intCounter).Value = Format(.Rows(intCounter).Item("Qty"), "#,##0")
                        ' The raw Qty values are summed, not the formatted text; for example, rows
                        ' of 2 and 1500 give a total label of "1,502".
                        dblQty = dblQty + .Rows(intCounter).Item("Qty")
                        dg2(4, intCounter).Value = Trim(.Rows(intCounter).Item("UOM"))
                        dg2(5, intCounter).Value = Format(.Rows(intCounter).Item("Price"), "#,##0")

                        dg2(6, intCounter).Value = Format(.Rows(intCounter).Item("DiscRate"), "#,##0")
                        dg2(7, intCounter).Value = Format(.Rows(intCounter).Item("DiscAmount"), "#,##0")
                        dg2(8, intCounter).Value = Format(.Rows(intCounter).Item("DetailAmount"), "#,##0")

                    Next
                    lblTotQty.Text = Format(dblQty, "#,##0")
                End If
            End With

            o_clsTrans = Nothing
            dsPRet2 = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            o_clsTrans = Nothing
            dsPRet2 = Nothing
        End Try
    End Sub

    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        btnSelect_Click(btnSelect, Nothing)
    End Sub
    ''' <summary>
    ''' Commits a checkbox click at once, so CellValueChanged fires when the box is clicked and not
    ''' only when the cell is left.
    ''' </summary>
    Private Sub EndEditMode(ByVal sender As Object, ByVal e As EventArgs) Handles dg1.CurrentCellDirtyStateChanged
        If dg1.IsCurrentCellDirty = True Then
            dg1.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub
    Private Sub dg1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellValueChanged
        Dim intCounter As Integer
        If m_blnEditCheck = False Then Exit Sub
        If dg1.Rows.Count <= 0 Then Exit Sub
        Try
            With dsPRet.Tables(0)
                For intCounter = 0 To dsPRet.Tables(0).Rows.Count - 1
                    ' The matching dsPRet row is found by PRetNo, because the row index in dg1
                    ' differs from the one in dsPRet once a search has hidden rows.
                    If Trim(.Rows(intCounter).Item("PRetNo")) = Trim(dg1(1, dg1.CurrentRow.Index).Value) Then
                        m_blnEditCheck = True
                        ' EditedFormattedValue holds the checkbox state the user just committed.
                        .Rows(intCounter).Item("Check") = dg1.CurrentCell.EditedFormattedValue
                        Exit For
                    End If
                Next
            End With
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub
    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        ' When dg1 has no current row, CurrentRow is Nothing and the read fails. The error is
        ' skipped, txtID stays "", and InsertGridDetail then clears dg2 and exits.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1(1, dg1.CurrentRow.Index).Value)
        InsertGridDetail()
    End Sub
    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        Dim intCounter As Integer
        Dim intCurRow As Integer
        Try
            ' The loop reads ticks from dsPRet, not from dg1, so numbers hidden by the current
            ' search are still returned.
            If dsPRet.Tables(0).Rows.Count > 0 Then
                With p_dsPRetSelected.Tables(0)
                    intCurRow = 0
                    For intCounter = 0 To dsPRet.Tables(0).Rows.Count - 1
                        If dsPRet.Tables(0).Rows(intCounter).Item("Check") = True Then
                            ' Rows.Add(intCurRow) creates the row, and the next line sets its
                            ' PRetNo. For example, with Check values True, False, True, the result
                            ' holds two rows at indices 0 and 1.
                            .Rows.Add(intCurRow)
                            .Rows(intCurRow).Item("PRetNo") = Trim(dsPRet.Tables(0).Rows(intCounter).Item("PRetNo"))
                            intCurRow = intCurRow + 1
                        End If
                    Next
                End With
            End If

            ' Closing through the cancel handler ends the dialog once p_dsPRetSelected is filled.
            btnCancel_Click(btnCancel, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub
    Private Sub dg1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg1.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Enter
                    btnSelect_Click(btnSelect, Nothing)
                Case Keys.Up
                    ' Pressing the Up arrow on the first row moves focus back to the search box,
                    ' which pairs with the Down arrow in txtSearch_KeyDown.
                    If dg1.CurrentRow.Index = 0 Then
                        txtSearch.Focus()
                    End If
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub dg2_RowPrePaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                ' Writes the 1-based row number into column 0. It writes only when the value
                ' differs, which avoids changing the cell again on every repaint.
                If Convert.ToString(dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg2.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Edit tracking is turned off before the form closes, so no CellValueChanged handling runs
        ' during teardown.
        m_blnEditCheck = False
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Enter
                    btnSearch_Click(btnSearch, Nothing)
                Case Keys.Down
                    dg1.Focus()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub
    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
    End Sub
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' The search always filters the full dsPRet, so clearing the text and searching again
        ' shows every loaded row.
        InsertPRetGrid(dsPRet, Trim(txtSearch.Text))
        dg1_CurrentCellChanged(dg1, Nothing)
    End Sub
    Private Sub btnSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnSearch.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Left
                    txtSearch.Focus()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub
    Private Sub frmSearch_Branch_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Focus returns to the search box each time the form is activated.
        txtSearch.Focus()
    End Sub

    Private Sub frmSearch_PRetMulti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            txtSearch.Text = ""
            ' The range defaults to the server's current month. For a server date in March,
            ' dtpDate1 becomes 1 March, and dtpDate2 adds one month to get 1 April, then subtracts
            ' one day to get 31 March.
            dtpDate1.Value = CDate("01-" & MonthName(Month(pc_GetServerDateTime), False) & "-" & Year(pc_GetServerDateTime))
            dtpDate2.Value = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, dtpDate1.Value))
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub
End Class

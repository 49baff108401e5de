' Goods-receipt lookup dialog. SetFormSearchGR stores the caller's filters and loads the matching
' headers into dg1 through GET_GR1. Each change of dg1's current cell copies that row's GRNo into
' txtID and reloads its line items into dg2 through GET_GR2, with a quantity total. Select
' (button, Enter or double-click) copies txtID into p_strID and closes the form, which the caller
' then reads. The search text is reapplied with the stored filters whenever Enter is pressed in
' the search box or Search is clicked.
Imports System.Data.SqlClient
Public Class frmSearch_GR
    ''' <summary>
    ''' Result read by the caller after the form closes. It is cleared at the start of each
    ''' SetFormSearchGR call, so an empty value means no receipt was selected.
    ''' </summary>
    Public p_strID As String

    Dim m_strSuppID As String
    Dim m_strBranchID As String
    Dim m_strStsPReturn As String
    Dim m_strStsPInv As String
    Dim m_blPInv As Boolean
    Dim m_blnDateRange As Boolean
    ''' <summary>
    ''' InsertGrid handles its own exceptions, so this flag is the only way SetFormSearchGR learns
    ''' that the load failed.
    ''' </summary>
    Dim m_blLoadFailed As Boolean

    ''' <summary>
    ''' The filters stay in fields so every later search reuses them. Returns False when the load
    ''' failed; the error has already been shown by then.
    ''' </summary>
    Public Function SetFormSearchGR(Optional ByVal pi_strSuppID As String = "", _
                                    Optional ByVal pi_strBranchID As String = "", _
                                    Optional ByVal pi_strStsPReturn As String = "", _
                                    Optional ByVal pi_strStsPInv As String = "", _
                                    Optional ByVal pi_blPInv As Boolean = False, _
                                    Optional ByVal pi_blnDateRange As Boolean = False) As Boolean

        Try
            p_strID = ""

            m_strSuppID = pi_strSuppID
            m_strBranchID = pi_strBranchID
            m_strStsPReturn = pi_strStsPReturn
            m_strStsPInv = pi_strStsPInv
            m_blPInv = pi_blPInv
            m_blnDateRange = pi_blnDateRange

            ' Clearing the box first makes the initial load use no search text.
            txtSearch.Text = ""

            InsertGrid()

            Return Not m_blLoadFailed
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Private Sub InsertGrid()

        Dim clsTrans As New clsTransaction
        Dim dsData As DataSet
        Dim strSearch As String
        Dim i As Integer

        Try
            m_blLoadFailed = False
            Me.Cursor = Cursors.WaitCursor

            strSearch = Trim(txtSearch.Text)

            ' Only the supplier, branch, search text, the two status strings and the two flags
            ' vary. The empty strings and "1" values are the same on every search.
            dsData = clsTrans.GET_GR1("", "", "", "", m_strSuppID, m_strBranchID, strSearch, "1", m_strStsPReturn, m_strStsPInv, "1", "", _
                                      m_blPInv, m_blnDateRange)

            dg1.Rows.Clear()
            With dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg1.Rows.Add()
                        ' Columns 1 to 6 are filled here, and RowPrePaint writes the row number
                        ' into column 0. Appending "" turns a DBNull value into an empty string
                        ' before Trim.
                        dg1.Item(1, i).Value = Trim(.Rows(i).Item("GRNo") & "")
                        dg1.Item(2, i).Value = Format(.Rows(i).Item("GRDate"), "dd-MMM-yyyy")
                        dg1.Item(3, i).Value = Trim(.Rows(i).Item("RefNo") & "")
                        dg1.Item(4, i).Value = Trim(.Rows(i).Item("PONo") & "")
                        ' When PONo is blank, the PO date cell stays blank and PODate is not
                        ' formatted.
                        If dg1.Item(4, i).Value = "" Then
                            dg1.Item(5, i).Value = ""
                        Else
                            dg1.Item(5, i).Value = Format(.Rows(i).Item("PODate"), "dd-MMM-yyyy")
                        End If
                        ' Shows the supplier as "ID- Name". For example, ID S01 and name Alpha
                        ' give "S01- Alpha".
                        dg1.Item(6, i).Value = Trim(.Rows(i).Item("SupplierID") & "") & "- " & _
                                               Trim(.Rows(i).Item("SupplierName") & "")
                    Next
                End If
            End With
            ' Called directly so the details refresh even when the current cell did not change.
            ' With no rows, txtID ends up empty and dg2 is cleared.
            dg1_CurrentCellChanged(dg1, Nothing)

            clsTrans = Nothing
            dsData = Nothing

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ' Read by SetFormSearchGR to report failure to the caller.
            m_blLoadFailed = True
            clsTrans = Nothing
            dsData = Nothing

            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub InsertGridDetail()

        Dim clsTrans As New clsTransaction
        Dim dsData As DataSet
        Dim strID As String
        Dim i As Integer
        Dim dblQty As Double

        Try
            ' dg2 and the total are reset before the empty-ID exit, so an empty selection leaves
            ' an empty detail grid and a total of 0.
            strID = Trim(txtID.Text)
            dg2.Rows.Clear()
            dblQty = 0
            lblTotQty.Text = Format(dblQty, "#,##0")
            If strID = "" Then Exit Sub

            dsData = clsTrans.GET_GR2(strID, "", "", "", True)

            With dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg2.Rows.Add()
                        dg2.Item(1, i).Value = Trim(.Rows(i).Item("ItemID"))
                        dg2.Item(2, i).Value = Trim(.Rows(i).Item("ItemName"))
                        dg2.Item(3, i).Value = Format(.Rows(i).Item("Qty"), "#,##0")
                        ' Raw quantities are summed, but each one is displayed rounded. For
                        ' example, 1.4 and 2.4 show as 1 and 2, while the total of 3.8 shows as 4.
                        dblQty = dblQty + .Rows(i).Item("Qty")
                        dg2.Item(4, i).Value = Trim(.Rows(i).Item("UOM"))
                        dg2.Item(5, i).Value = Format(.Rows(i).Item("Price"), "#,##0")
                        dg2.Item(6, i).Value = Format(.Rows(i).Item("DiscRate1"), "#,##0")
                        dg2.Item(7, i).Value = Format(.Rows(i).Item("DiscRate2"), "#,##0")
                        dg2.Item(8, i).Value = Format(.Rows(i).Item("DiscAmount"), "#,##0")
                        dg2.Item(9, i).Value = Format(.Rows(i).Item("SubTotal"), "#,##0")
                    Next
                    lblTotQty.Text = Format(dblQty, "#,##0")
                End If
            End With

            clsTrans = Nothing
            dsData = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsTrans = Nothing
            dsData = Nothing
        End Try
    End Sub

    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        btnSelect_Click(btnSelect, Nothing)
    End Sub

    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        ' With no current row, the next line fails and is skipped. txtID keeps the empty value
        ' just set, and InsertGridDetail still runs and clears the details.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
        InsertGridDetail()
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        Try
            ' txtID holds the GRNo of the row that last became current, so the selection follows
            ' the highlighted row.
            p_strID = Trim(txtID.Text)
            ' Closing reuses the Cancel path. p_strID stays set because it is a field of this
            ' object and can still be read after Dispose.
            btnCancel_Click(btnCancel, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg1.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Enter : btnSelect_Click(btnSelect, Nothing)
                Case Keys.Up
                    ' Pressing Up on the first row returns focus to the search box, the reverse of
                    ' Down there.
                    If dg1.CurrentRow.Index = 0 Then txtSearch.Focus()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            ' Writes the 1-based row number into column 0, but only when it differs. This avoids
            ' rewriting the cell on every repaint.
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg2_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        Try
            ' Same numbering as in dg1, applied to the detail rows.
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg2.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Enter : btnSearch_Click(btnSearch, Nothing)
                ' Down moves focus from the search box into the result grid.
                Case Keys.Down : dg1.Focus()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged

    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' Reloads dg1 using the current search text and the filters stored by SetFormSearchGR.
        InsertGrid()
    End Sub

    Private Sub btnSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnSearch.KeyDown
        Try
            Select Case e.KeyCode
                ' Left moves focus from the Search button back to the search box.
                Case Keys.Left : txtSearch.Focus()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Puts focus in the search box each time the form is activated, so typing starts a new search.
    ''' </summary>
    Private Sub frmSearch_Branch_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtSearch.Focus()
    End Sub
End Class

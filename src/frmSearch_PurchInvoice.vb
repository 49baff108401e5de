''' <summary>
''' A search dialog that lists purchase invoices filtered by branch, supplier, the HasDN value and
''' typed search text, and hands back the chosen invoice number in p_strID. The caller first runs
''' SetFormSearchPInv, which clears p_strID, stores the three filters in fields and fills the grid.
''' Later searches from the button or the Enter key reuse those stored filters. Selecting by button,
''' Enter or double-click copies txtID into p_strID, then closes and disposes the form, so p_strID
''' stays empty when the user cancels.
''' </summary>
Public Class frmSearch_PurchInvoice

    Public p_strID As String
    Dim m_strBranchID, m_strSuppID, m_strHasDN As String
    Dim m_blnGridFailed As Boolean

    Public Function SetFormSearchPInv(Optional ByVal pi_strBranchID As String = "", _
                                      Optional ByVal pi_strSuppID As String = "", _
                                      Optional ByVal pi_strHasDN As String = "") As Boolean
        Try
            p_strID = ""
            m_strBranchID = pi_strBranchID
            m_strSuppID = pi_strSuppID
            m_strHasDN = pi_strHasDN
            txtSearch.Text = ""
            Call InsertGrid()
            ' InsertGrid catches its own errors and only sets m_blnGridFailed, so this flag is the
            ' only way a load failure reaches the caller.
            SetFormSearchPInv = Not m_blnGridFailed
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            SetFormSearchPInv = False
        End Try
    End Function


    Private Sub InsertGrid()
        Dim objTR As New clsTransaction
        Dim strSearch As String
        Dim i As Integer
        Dim ds As DataSet
        ' Reset on every load so a failure from an earlier search does not make a later successful
        ' one look failed.
        m_blnGridFailed = False
        Try
            Me.Cursor = Cursors.WaitCursor
            strSearch = Trim(txtSearch.Text)
            ' The search text is trimmed, while branch, supplier and HasDN come from the fields
            ' that SetFormSearchPInv stored.
            ds = objTR.GET_PINV1("", "", "", m_strSuppID, m_strBranchID, strSearch, m_strHasDN, 1)
            ' The grid is cleared before refilling, so the new rows start at index 0 and line up
            ' with the loop counter i.
            dg1.Rows.Clear()
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg1.Rows.Add()
                        ' Column 0 is left for the row number painted in dg1_RowPrePaint, and
                        ' column 1 holds the invoice number that dg1_CurrentCellChanged copies to
                        ' txtID. Appending "" turns a DBNull value into an empty string before
                        ' Trim.
                        dg1.Item(1, i).Value = Trim(.Rows(i)("PInvNo") & "")
                        dg1.Item(2, i).Value = Format(.Rows(i)("PInvDate"), "dd-MMM-yyyy")
                        ' Joins ID and name with "- ", so ID "S01" and name "North" show as "S01-
                        ' North".
                        dg1.Item(3, i).Value = Trim(.Rows(i)("SupplierID") & "") & "- " & Trim(.Rows(i)("SupplierName") & "")
                        dg1.Item(4, i).Value = Trim(.Rows(i)("BranchID") & "") & "- " & Trim(.Rows(i)("BranchName") & "")
                        dg1.Item(5, i).Value = Trim(.Rows(i)("NoInvSupplier1") & "")
                        dg1.Item(6, i).Value = Trim(.Rows(i)("NoInvTax") & "")
                        dg1.Item(7, i).Value = Trim(.Rows(i)("Remark") & "")
                    Next i
                End If
            End With
            ' Syncs txtID with the current row after the refill. With no rows, CurrentRow is
            ' Nothing and the failed read is skipped by On Error Resume Next, which leaves txtID
            ' empty.
            Call dg1_CurrentCellChanged(dg1, Nothing)
            objTR = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            m_blnGridFailed = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            objTR = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Call btnSelect_Click(btnSelect, Nothing)
    End Sub

    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        On Error Resume Next
        ' Cleared first, so txtID ends up empty rather than stale when the next line fails.
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        Try
            ' An empty txtID yields an empty p_strID even though the user chose Select.
            p_strID = Trim(txtID.Text)
            Call btnCancel_Click(btnCancel, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg1.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Enter : Call btnSelect_Click(btnSelect, Nothing)
                ' Pressing Up on the first row moves focus back to the search box, the reverse of
                ' Down in txtSearch_KeyDown.
                Case Keys.Up : If dg1.CurrentRow.Index = 0 Then txtSearch.Focus()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                With dg1.Rows(e.RowIndex)
                    ' Writes the 1-based row number only when it differs, so row index 4 shows 5,
                    ' and repaints do not reset an already correct value.
                    If Convert.ToString(.Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then .Cells(0).Value = e.RowIndex + 1
                End With
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Dispose follows Close, and p_strID stays readable by the caller afterwards as a plain
        ' field.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Enter : Call btnSearch_Click(btnSearch, Nothing)
                Case Keys.Down : dg1.Focus()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged

    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Call InsertGrid()
    End Sub

    Private Sub btnSearch_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnSearch.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Left : txtSearch.Focus()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub


    Private Sub frmSearch_Branch_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        txtSearch.Focus()
    End Sub

End Class

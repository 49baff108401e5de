''' <summary>
''' Item picker: SetFormSearchItem stores the BOM, item-status, supplier, date and branch filters,
''' clears the search box and loads once. After that, only Enter in the search box or the search
''' button reload the list, because there is no TextChanged handler or ready flag. InsertGrid runs
''' GET_ITEM_SEARCH with the stored filters plus the current search text and fills in ID, name,
''' order unit and price. Selecting by Enter, double-click or the select button copies txtID, which
''' follows the current row, into p_strID and closes the form; cancelling leaves the "" set at the
''' start.
''' </summary>
Public Class frmSearch_ItemPO

    Public p_strID As String
    ''' <summary>
    ''' All five are filled by SetFormSearchItem and read only by InsertGrid.
    ''' </summary>
    Dim m_strStsBOM, m_strStsItem1, m_strStsItem2, m_strSuppID, m_strBranchID As String
    ''' <summary>
    ''' Passed to GET_ITEM_SEARCH as given; the default in SetFormSearchItem is "".
    ''' </summary>
    Dim m_dtDate As Object

    ''' <summary>
    ''' Lists the items the supplier has a price for on pi_dtDate at the branch, with the order
    ''' unit and price (GET_ITEM_SEARCH with a supplier). Returns False when loading fails.
    ''' </summary>
    Public Function SetFormSearchItem(Optional ByVal pi_strStsBOM As String = "", _
                                      Optional ByVal pi_strStsItem1 As String = "", _
                                      Optional ByVal pi_strStsItem2 As String = "", _
                                      Optional ByVal pi_strSuppID As String = "", _
                                      Optional ByVal pi_dtDate As Object = "", _
                                      Optional ByVal pi_strBranchID As String = "") As Boolean
        Try
            ' Reset first so closing with Cancel hands back an empty string.
            p_strID = ""
            m_strStsBOM = pi_strStsBOM
            m_strStsItem1 = pi_strStsItem1
            m_strStsItem2 = pi_strStsItem2
            m_strSuppID = pi_strSuppID
            m_dtDate = pi_dtDate
            m_strBranchID = pi_strBranchID
            ' No TextChanged handler exists here, so clearing the box does not reload; the next
            ' line is the only initial load.
            txtSearch.Text = ""
            Call InsertGrid()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Private Sub InsertGrid()
        Dim objMaster As New clsMaster
        Dim i As Integer
        Dim ds As DataSet
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The second argument is fixed at "1" here, where frmSearch_Item passes its own status
            ' filter in that position.
            ds = objMaster.GET_ITEM_SEARCH("", "1", m_strStsBOM, "", "", "", m_strStsItem1, m_strStsItem2, Trim(txtSearch.Text), _
                                           m_strSuppID, m_dtDate, m_strBranchID, "", False)
            dg1.Rows.Clear()
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg1.Rows.Add()
                        ' Column 0 is kept for the row number painted in dg1_RowPrePaint.
                        ' Appending "" makes a DBNull field an empty string.
                        dg1.Item(1, i).Value = Trim(.Rows(i)("ItemId") & "")
                        dg1.Item(2, i).Value = Trim(.Rows(i)("ItemName") & "")
                        ' Unit and price cells stay blank when the result set lacks UOMOrder or
                        ' Price.
                        If .Columns.Contains("UOMOrder") Then dg1.Item(3, i).Value = Trim(.Rows(i)("UOMOrder") & "")
                        ' The "#,##0.##" pattern groups thousands and keeps at most two decimals;
                        ' for example, 1234.567 shows as 1,234.57 and 1500 as 1,500.
                        If .Columns.Contains("Price") Then dg1.Item(4, i).Value = Format(pc_FixNull(.Rows(i)("Price"), 0), "#,##0.##")
                    Next i
                End If
            End With
            ' Brings txtID in line with the current row after reloading; on an empty grid it stays
            ' "".
            Call dg1_CurrentCellChanged(dg1, Nothing)
            objMaster = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            objMaster = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Call btnSelect_Click(btnSelect, Nothing)
    End Sub

    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        ' Failures such as a missing current row are skipped, so txtID keeps the "" set first.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        Try
            ' p_strID is what the caller reads after the form closes.
            p_strID = Trim(txtID.Text)
            Call btnCancel_Click(btnCancel, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg1.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Enter
                    ' Handled stops the grid from processing Enter itself after the selection.
                    e.Handled = True
                    Call btnSelect_Click(btnSelect, Nothing)
                ' Up from the first row returns focus to the search box.
                Case Keys.Up : If dg1.CurrentRow.Index = 0 Then txtSearch.Focus()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            ' Numbers rows from 1 in column 0, writing only when the shown value differs; for
            ' example, index 2 gets 3.
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Shared exit for Cancel and Select: Cancel reaches it with p_strID still "", and Select
    ''' reaches it after storing the ID.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        Try
            Select Case e.KeyCode
                ' Enter is the only key path to a reload besides the search button.
                Case Keys.Enter : Call btnSearch_Click(btnSearch, Nothing)
                Case Keys.Down : dg1.Focus()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Call InsertGrid()
    End Sub

    Private Sub frmSearch_ItemPO_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Each activation puts focus back in the search box.
        txtSearch.Focus()
    End Sub

End Class

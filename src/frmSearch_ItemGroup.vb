''' <summary>
''' Item group lookup dialog. The caller calls SetFormSearchItemGroup, shows the dialog and reads
''' p_strID (empty when nothing was picked).
''' </summary>
Public Class frmSearch_ItemGroup
    ''' <summary>
    ''' Result for the caller. It is reset by SetFormSearchItemGroup and set only in btnSelect_Click
    ''' from txtID, so "" means nothing was picked or the grid was empty.
    ''' </summary>
    Public p_strID As String
    ''' <summary>
    ''' Keeps InsertGrid idle until SetFormSearchItemGroup has run, since TextChanged reloads on
    ''' every edit of the search box.
    ''' </summary>
    Dim m_blnReady As Boolean

#Region "User Defined Function"

    ''' <summary>
    ''' Takes no filters. It clears the result, opens the gate, blanks the search box and loads. If
    ''' the box held text, clearing it triggers one load through TextChanged, and the direct call
    ''' loads once more.
    ''' </summary>
    Public Function SetFormSearchItemGroup() As Boolean
        Try
            p_strID = ""
            m_blnReady = True
            txtSearch.Text = ""
            InsertGrid()

            Return True
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            Return False
        End Try
    End Function

    Private Sub InsertGrid()
        Dim dsData As DataSet
        Dim objMaster As New clsMaster
        Try
            If Not m_blnReady Then Exit Sub
            Me.Cursor = Cursors.WaitCursor

            ' The search text is the only varying argument, passed in the fourth position with the
            ' others blank.
            dsData = objMaster.GET_ITEMGROUP("", "", "", Trim(txtSearch.Text))
            dg1.Rows.Clear()
            If Not dsData Is Nothing Then
                With dsData.Tables(0)
                    For i As Integer = 0 To .Rows.Count - 1
                        dg1.Rows.Add()
                        ' Column 0 is reserved for the row number painted in dg1_RowPrePaint.
                        ' Appending "" maps a DBNull field to an empty string before trimming.
                        dg1.Item(1, i).Value = Trim(.Rows(i).Item("ItemGroupID") & "")
                        dg1.Item(2, i).Value = Trim(.Rows(i).Item("ItemGroupName") & "")
                    Next
                End With
            End If

            ' Syncs txtID with the current row after the reload, leaving it empty when no rows
            ' came back.
            dg1_CurrentCellChanged(dg1, Nothing)

            objMaster = Nothing
            dsData = Nothing
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            objMaster = Nothing
            dsData = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "Control Event"

    Private Sub dg1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Call btnSelect_Click(btnSelect, Nothing)
    End Sub

    Private Sub dg1_CurrentCellChanged(sender As Object, e As EventArgs) Handles dg1.CurrentCellChanged
        ' With no current row the index lookup fails; the error is skipped and txtID keeps the ""
        ' set just above.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
    End Sub

    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        Try
            p_strID = Trim(txtID.Text)
            ' Closes through the cancel handler after storing p_strID, so the caller gets the
            ' picked ID.
            Call btnCancel_Click(btnCancel, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_KeyDown(sender As Object, e As KeyEventArgs) Handles dg1.KeyDown
        Try
            Select Case e.KeyCode
                Case 13
                    ' Enter (13) selects, and marking it handled keeps the grid from also acting
                    ' on the key.
                    e.Handled = True
                    Call btnSelect_Click(btnSelect, Nothing)
                Case 38
                    ' Up (38) from the first row hands focus back to the search box.
                    If dg1.CurrentRow.Index = 0 Then txtSearch.Focus()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If Not e.RowIndex < 0 Then
                ' Keeps column 0 numbered from 1 in display order, writing only when the shown
                ' value is stale; for example, index 0 shows 1.
                If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Disposing closes the dialog; the caller reads p_strID from the instance it holds.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        Try
            Select Case e.KeyCode
                Case 13
                    Call btnSearch_Click(btnSearch, Nothing)
                ' Down (40) moves to the grid. Enter (13) runs the same search that TextChanged
                ' already ran.
                Case 40
                    dg1.Focus()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged
        ' Reloads on every change, so typing filters the list live.
        Call btnSearch_Click(btnSearch, Nothing)
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Call InsertGrid()
    End Sub

    Private Sub btnSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles btnSearch.KeyDown
        Try
            Select Case e.KeyCode
                ' Left (37) on the search button goes back to the search box.
                Case 37
                    txtSearch.Focus()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub frmSearch_ItemGroup_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        txtSearch.Focus()
    End Sub

#End Region
End Class

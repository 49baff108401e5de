''' <summary>
''' Picks one line from a purchase or sales order. SetFormSearchItemPOSO records which kind of order
''' and its number, clears the result and search box, and loads once. InsertGrid fetches all of the
''' order's lines on every call and filters them on the client by the search text, so each search
''' repeats the full fetch. A purchase order wins when both flags are set, and with neither set no
''' data is fetched and the grid stays empty. Selection copies txtID, which tracks the current row,
''' into p_strID and closes the form.
''' </summary>
Public Class frmSearch_ItemPOSO
    Public p_strID As String
    Dim m_blnPO As Boolean
    Dim m_blnSO As Boolean
    Dim m_strPONo As String
    Dim m_strSONo As String

#Region "User Defined Function"

    ''' <summary>
    ''' Lists the lines of an order that still have quantity left: the purchase order's
    ''' (GET_PO2_GR) when pi_blnPO is set, the sales order's (GET_SO2_DO) when pi_blnSO is set.
    ''' </summary>
    Public Function SetFormSearchItemPOSO(Optional ByVal pi_blnPO As Boolean = False, _
                                          Optional ByVal pi_strPONo As String = "", _
                                          Optional ByVal pi_blnSO As Boolean = False, _
                                          Optional ByVal pi_strSONo As String = "") As Boolean
        Try
            m_blnPO = pi_blnPO
            m_strPONo = pi_strPONo
            m_blnSO = pi_blnSO
            m_strSONo = pi_strSONo

            ' Reset so a dialog closed by Cancel leaves it empty.
            p_strID = ""
            txtSearch.Text = ""
            InsertGrid()

            Return True
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            Return False
        End Try
    End Function

    Private Sub InsertGrid()
        ' Starts as Nothing so the case with neither flag set falls through to an empty grid.
        Dim dsData As DataSet = Nothing
        Dim objTrans As New clsTransaction
        Dim strSearch As String
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Upper-cased once so the matching below ignores case; for example, "ab" finds item ID
            ' "XAB01".
            strSearch = UCase(Trim(txtSearch.Text))

            If m_blnPO = True Then
                ' Takes precedence over the sales branch, so m_blnSO is ignored when m_blnPO is
                ' set.
                dsData = objTrans.GET_PO2_GR(Trim(m_strPONo), "", "")
            ElseIf m_blnSO = True Then
                dsData = objTrans.GET_SO2_DO(Trim(m_strSONo))
            End If

            dg1.Rows.Clear()
            If dsData IsNot Nothing Then
                With dsData.Tables(0)
                    For i As Integer = 0 To .Rows.Count - 1
                        ' The search text keeps the lines whose item ID or name contains it.
                        If strSearch = "" OrElse InStr(UCase(.Rows(i).Item("ItemID") & ""), strSearch) > 0 OrElse InStr(UCase(.Rows(i).Item("ItemName") & ""), strSearch) > 0 Then
                            ' Rows.Add returns the new row's index, which is needed because
                            ' filtered-out lines make the grid index lag behind i.
                            Dim n As Integer = dg1.Rows.Add()
                            dg1.Item(1, n).Value = Trim(.Rows(i).Item("ItemID") & "")
                            dg1.Item(2, n).Value = Trim(.Rows(i).Item("ItemName") & "")
                            ' The "#,##0" pattern rounds to whole numbers and groups thousands;
                            ' for example, 1500.6 shows as 1,501.
                            dg1.Item(3, n).Value = Format(.Rows(i).Item("QTYSISA"), "#,##0")
                            dg1.Item(4, n).Value = Trim(.Rows(i).Item("UOM") & "")
                            ' Price uses the same whole-number pattern, so any fractional part is
                            ' rounded off in the display.
                            dg1.Item(5, n).Value = Format(.Rows(i).Item("Price"), "#,##0")
                        End If
                    Next
                End With
            End If

            ' Sets txtID from the current row after the reload, or leaves it "" when the filter
            ' kept nothing.
            dg1_CurrentCellChanged(dg1, Nothing)

            objTrans = Nothing
            dsData = Nothing
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            objTrans = Nothing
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
        ' A missing current row raises inside the lookup; the error is skipped and txtID stays "".
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
    End Sub

    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        Try
            p_strID = Trim(txtID.Text)
            ' Leaves through the cancel handler once p_strID holds the picked ID.
            Call btnCancel_Click(btnCancel, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_KeyDown(sender As Object, e As KeyEventArgs) Handles dg1.KeyDown
        Try
            Select Case e.KeyCode
                Case 13
                    ' Enter (13) selects and is marked handled so the grid does not act on it too.
                    e.Handled = True
                    Call btnSelect_Click(btnSelect, Nothing)
                Case 38
                    ' Up (38) on the first row returns focus to the search box.
                    If dg1.CurrentRow.Index = 0 Then txtSearch.Focus()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If Not e.RowIndex < 0 Then
                ' Numbers the rows from 1 in column 0, writing only stale values; for example,
                ' index 0 shows 1.
                If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        Try
            Select Case e.KeyCode
                Case 13
                    ' With no TextChanged handler, Enter (13) and the search button are the only
                    ' ways to refilter; Down (40) moves into the grid.
                    Call btnSearch_Click(btnSearch, Nothing)
                Case 40
                    dg1.Focus()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Call InsertGrid()
    End Sub

    Private Sub frmSearch_ItemPOSO_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Puts focus in the search box whenever the form is activated.
        txtSearch.Focus()
    End Sub

#End Region
End Class

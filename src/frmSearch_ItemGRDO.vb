''' <summary>
''' Lets the user pick one item from a grid and hands its code back to the caller through p_strID.
''' The caller first calls SetFormSearchItemGRDO, which stores the mode flags and filters in the
''' form's fields and fills the grid through InsertGrid. Every change to the search text runs
''' InsertGrid again with those stored values. Enter, double-click or the Select button copies the
''' current row's code from txtID into p_strID and closes the form; Cancel closes it and leaves
''' p_strID empty.
''' </summary>
Public Class frmSearch_ItemGRDO
    ''' <summary>
    ''' The caller reads this after the form closes. It is cleared during setup and set only in
    ''' btnSelect_Click, so an empty value means no row was chosen.
    ''' </summary>
    Public p_strID As String
    ''' <summary>
    ''' Mode flags and filter values set in SetFormSearchItemGRDO and read again by InsertGrid on
    ''' every reload.
    ''' </summary>
    Dim m_blnPRet As Boolean
    Dim m_blnSRet As Boolean
    Dim m_strGRNO As String
    Dim m_strDONO As String
    Dim m_strSuppID As String
    Dim m_strBranchID As String
    Dim m_dtDate As DateTime
#Region "User Defined Function"

    ''' <summary>
    ''' Call this before showing the form. With both flags False, InsertGrid neither clears nor
    ''' fills the grid. The default date literal holds only a time, so it is DateTime's minimum
    ''' date. On an exception it shows a message box and returns False.
    ''' </summary>
    Public Function SetFormSearchItemGRDO(Optional ByVal pi_blnPRet As Boolean = False, _
                                        Optional ByVal pi_strGRNo As String = "", _
                                        Optional ByVal pi_blnSRret As Boolean = False, _
                                        Optional ByVal pi_strDONo As String = "", _
                                        Optional ByVal pi_strSuppID As String = "", _
                                        Optional ByVal pi_strBranchID As String = "", _
                    Optional ByVal pi_dtDate As DateTime = #12:00:00 AM#) As Boolean
        Try
            m_blnPRet = pi_blnPRet
            m_blnSRet = pi_blnSRret
            m_strGRNO = pi_strGRNo
            m_strDONO = pi_strDONo
            m_strSuppID = pi_strSuppID
            m_strBranchID = pi_strBranchID
            m_dtDate = pi_dtDate

            ' Clearing this stops a reused form from returning the previous pick.
            p_strID = ""
            ' If the box held text, clearing it raises TextChanged, which already reloads the
            ' grid. The explicit call below still loads the grid when the box was already empty
            ' and no event fires.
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
        Dim objTrans As New clsTransaction
        Dim strSearch As String
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The search text narrows the list: as a prefix of code, name or category in the item
            ' search, and as the exact item code or barcode on receipt or delivery order lines.
            strSearch = Trim(txtSearch.Text)

            ' With the first flag set and no GR number, the grid lists items from the master
            ' search filtered by supplier, date and branch. With a GR number, it lists that
            ' document's lines.
            If m_blnPRet = True Then
                If m_strGRNO = "" Then
                    dsData = objMaster.GET_ITEM_SEARCH("", 1, "", "", "", "", "", "", strSearch, m_strSuppID, m_dtDate, m_strBranchID, "", m_blnPRet, "", "", False, "")
                    dg1.Rows.Clear()
                    With dsData.Tables(0)
                        If .Rows.Count > 0 Then
                            For i As Integer = 0 To .Rows.Count - 1
                                dg1.Rows.Add()
                                dg1.Item(1, i).Value = Trim(.Rows(i).Item("ItemId") & "")
                                dg1.Item(2, i).Value = Trim(.Rows(i).Item("ItemName") & "")
                                ' The master search gives no document quantity, so 0 is shown.
                                ' "#,##0" drops decimals and adds group separators, for example
                                ' 1234 becomes "1,234".
                                dg1.Item(3, i).Value = Format(0, "#,##0")
                                dg1.Item(4, i).Value = Trim(.Rows(i).Item("UOMOrder") & "")
                                dg1.Item(5, i).Value = Format(.Rows(i).Item("Price"), "#,##0")
                            Next
                        End If
                    End With
                Else
                    ' The same search text is passed in two argument slots.
                    dsData = objTrans.GET_GR2(Trim(m_strGRNO), "", strSearch, strSearch, False)
                    dg1.Rows.Clear()
                    With dsData.Tables(0)
                        If .Rows.Count > 0 Then
                            For i As Integer = 0 To .Rows.Count - 1
                                dg1.Rows.Add()
                                dg1.Item(1, i).Value = Trim(.Rows(i).Item("ItemID") & "")
                                dg1.Item(2, i).Value = Trim(.Rows(i).Item("ItemName") & "")
                                dg1.Item(3, i).Value = Format(.Rows(i).Item("Qty"), "#,##0")
                                dg1.Item(4, i).Value = Trim(.Rows(i).Item("UOM") & "")
                                dg1.Item(5, i).Value = Format(.Rows(i).Item("Price"), "#,##0")
                            Next
                        End If
                    End With
                End If

            End If

            ' This flag is checked on its own, not as an ElseIf. If both flags are set, these rows
            ' replace the ones loaded above.
            If m_blnSRet = True Then
                dsData = objTrans.GET_DO2(Trim(m_strDONO), "", strSearch, strSearch)
                dg1.Rows.Clear()
                With dsData.Tables(0)
                    If .Rows.Count > 0 Then
                        For i As Integer = 0 To .Rows.Count - 1
                            dg1.Rows.Add()
                            ' Unlike the other branches, these fields are not joined with "". A
                            ' DBNull value here throws, and the Catch below shows the message and
                            ' resets the cursor.
                            dg1.Item(1, i).Value = Trim(.Rows(i).Item("ItemID"))
                            dg1.Item(2, i).Value = Trim(.Rows(i).Item("ItemName"))
                            dg1.Item(3, i).Value = Format(.Rows(i).Item("Qty"), "#,##0")
                            dg1.Item(4, i).Value = Trim(.Rows(i).Item("UOM"))
                            dg1.Item(5, i).Value = Format(.Rows(i).Item("Price"), "#,##0")
                        Next
                    End If
                End With
            End If

            ' Keeps txtID in step with the reloaded grid. An empty grid leaves txtID blank.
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
        ' When there is no current row, the assignment below throws and is skipped, so txtID stays
        ' blank from the line before.
        On Error Resume Next
        txtID.Text = ""

        ' Column 1 holds the item code; column 0 holds the row number drawn in RowPrePaint.
        txtID.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
    End Sub

    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        Try
            ' Whatever txtID holds becomes the result, so it is empty when the grid had no row.
            p_strID = Trim(txtID.Text)
            Call btnCancel_Click(btnCancel, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_KeyDown(sender As Object, e As KeyEventArgs) Handles dg1.KeyDown
        Try
            Select Case e.KeyCode
                ' 13 is Enter. 38 is Up Arrow, which returns focus to the search box only from the
                ' first row.
                Case 13
                    Call btnSelect_Click(btnSelect, Nothing)
                Case 38
                    If dg1.CurrentRow.Index = 0 Then txtSearch.Focus()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If Not e.RowIndex < 0 Then
                ' Shows a 1-based row number in column 0. It writes only when the value differs,
                ' so repaints don't keep setting the cell.
                If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' p_strID is a plain field, so the caller can still read it after the form is disposed.
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' 13 (Enter) reloads the grid; 40 (Down Arrow) moves focus into the grid.
    ''' </summary>
    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        Try
            Select Case e.KeyCode
                Case 13
                    Call btnSearch_Click(btnSearch, Nothing)
                Case 40
                    dg1.Focus()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Each keystroke reloads the grid from a new query.
    ''' </summary>
    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged
        Call btnSearch_Click(btnSearch, Nothing)
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Call InsertGrid()
    End Sub

    Private Sub btnSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles btnSearch.KeyDown
        Try
            Select Case e.KeyCode
                ' 37 is Left Arrow.
                Case 37
                    txtSearch.Focus()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Despite its name, this handles this form's Activated event and puts focus in the search box.
    ''' </summary>
    Private Sub frmSearch_Branch_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        txtSearch.Focus()
    End Sub

#End Region
End Class

''' <summary>
''' Lists the transfers for the current branch in dg1, each with a tick box, and shows the items of
''' the transfer under the current dg1 cell in dg2. Moving the current cell writes that transfer
''' number into txtID, and InsertGridDetail reads it back from there. On save, IsValid checks the
''' ticked rows, the receive date and the receiver. SaveData then builds one row per ticked transfer
''' in the "T_Transfer" template dataset, with the receive date, the receiver and the storage
''' location ID looked up from the name in cboSloc, and passes it to UPDATE_TRANSFERRCV. Load fills
''' cboSloc before InsertBlank fills the grids.
''' </summary>
Public Class frmTrn_TransferRcvDetail
    '-------------------------------------------------------------------------------------------------------------
    Private Sub InsertBlank()
        Try
            '------------------------------------------------------------------------------------------------
            txtReceiveBy.Text = ""
            ' The receive date defaults to the server's date rather than the local clock, and the
            ' time part is dropped.
            dtpTrfRcvDate.Value = pc_GetServerDateTime.Date
            '------------------------------------------------------------------------------------------------
            Call InsertGrid()
            '------------------------------------------------------------------------------------------------

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds dg1 from the first table of GET_TRANSFER1, passing only the branch ID G_strBranchID
    ''' and empty or False values for the other arguments; every row starts unticked.
    ''' </summary>
    Private Sub InsertGrid()
        Dim ds As DataSet
        Dim dTable As DataTable
        Dim i As Integer
        Dim oClass As New clsTransaction
        Try
            dg1.Rows.Clear()
            ds = oClass.GET_TRANSFER1("", "", "", "", "", 0, "", G_strBranchID, "", "", False, False, "", False, False)
            dTable = ds.Tables(0)
            If dTable.Rows.Count > 0 Then
                For i = 0 To dTable.Rows.Count - 1
                    dg1.Rows.Add()
                    dg1(0, i).Value = False
                    dg1(1, i).Value = Trim(dTable.Rows(i)("TransNo"))
                    dg1(2, i).Value = Format(dTable.Rows(i)("TransDate"), "dd-MMM-yyyy")
                    ' The sending branch shows as ID, hyphen, space, then name; for example, "B01"
                    ' and "North" give "B01- North".
                    dg1(3, i).Value = Trim(dTable.Rows(i)("BranchIDKirim")) & "- " & Trim(dTable.Rows(i)("BranchNameKirim"))
                    dg1(4, i).Value = Trim(dTable.Rows(i)("DeliveryBy"))
                    dg1(5, i).Value = Trim(dTable.Rows(i)("VehicleNo"))
                    ' "#,##0" rounds to a whole number with thousands separators; for example,
                    ' 1234567.8 shows as "1,234,568".
                    dg1(6, i).Value = Format(dTable.Rows(i)("Amount"), "#,##0")
                    dg1(7, i).Value = Trim(dTable.Rows(i)("Remark"))
                Next
            End If
            dTable = Nothing
            ' Called directly so that dg2 shows the details of whatever row is current after the
            ' refill; the handler never reads its event arguments, so Nothing is passed.
            Call dg1_CurrentCellChanged(dg1, Nothing)
            '--------------------------------------------------------------------------------
            oClass = Nothing
            ds = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            oClass = Nothing
            ds = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Fills dg2 with the item lines of the transfer whose number is in txtID; dg2 is cleared
    ''' first, so an empty ID leaves it empty.
    ''' </summary>
    Private Sub InsertGridDetail()
        Dim ds As DataSet
        Dim dTable As DataTable
        Dim i As Integer
        Dim oClass As New clsTransaction
        Dim strID As String
        Try
            strID = Trim(txtID.Text)
            dg2.Rows.Clear()
            If strID = "" Then
                Exit Sub
            End If
            '------------------------------------------------------------------------------------------------
            ds = oClass.GET_TRANSFER2(strID, "")
            '------------------------------------------------------------------------------------------------
            dTable = ds.Tables(0)
            If dTable.Rows.Count > 0 Then
                For i = 0 To dTable.Rows.Count - 1
                    dg2.Rows.Add()
                    ' Column 0 is left unset here because dg2_RowPrePaint writes the row numbers
                    ' into it.
                    dg2(1, i).Value = Trim(dTable.Rows(i)("ItemID"))
                    dg2(2, i).Value = Trim(dTable.Rows(i)("ItemName"))
                    dg2(3, i).Value = Format(dTable.Rows(i)("Qty"), "#,##0")
                    dg2(4, i).Value = Trim(dTable.Rows(i)("UOM"))
                    dg2(5, i).Value = Format(dTable.Rows(i)("COGS"), "#,##0")
                    dg2(6, i).Value = Format(dTable.Rows(i)("SubTotal"), "#,##0")
                    ' A null expiry date is replaced by the fallback given to pc_FixNull before
                    ' CDate, so the cell always receives a date.
                    dg2(7, i).Value = CDate(pc_FixNull(dTable.Rows(i)("ExpireDate"), "1999-01-01"))
                Next
            End If
            '------------------------------------------------------------------------------------------------
            dTable = Nothing
            oClass = Nothing
            ds = Nothing
            '------------------------------------------------------------------------------------------------
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            oClass = Nothing
            ds = Nothing
        End Try
    End Sub
    '-------------------------------------------------------------------------------------------------------------
    Private Function IsValid() As Boolean
        ' Returns False with a message and moves focus at the first failing check: no ticked
        ' transfer, a receive date earlier than a ticked transfer's date, or an empty receiver.
        Dim strCaption As String
        Dim i As Integer
        Dim bolHeader As Boolean
        Dim bolTransDate As Boolean
        strCaption = "Save Transfer Receive Transaction"
        Try
            bolHeader = False
            bolTransDate = True
            For i = 0 To dg1.Rows.Count - 1
                If dg1(0, i).Value = True Then
                    bolHeader = True
                    ' The transfer date is read back from the "dd-MMM-yyyy" text in column 2 and
                    ' compared with the receive date, both without a time part, so receiving on
                    ' the same day passes.
                    If CDate(dg1(2, i).Value) > dtpTrfRcvDate.Value.Date Then
                        bolTransDate = False
                        ' Leaving the loop keeps i on the offending row, so the message below
                        ' names that transfer number.
                        Exit For
                    End If
                End If
            Next
            If bolHeader = False Then
                MsgBox("Receive Transaction not found", MsgBoxStyle.Information, strCaption)
                dg1.Focus()
                Return False
            End If

            If bolTransDate = False Then
                MsgBox("Receive Date is not Valid with Transfer Date in Transfer No : " & Trim(dg1(1, i).Value), MsgBoxStyle.Information, strCaption)
                dtpTrfRcvDate.Focus()
                Return False
            End If

            If Trim(txtReceiveBy.Text) = "" Then
                MsgBox("Receive by must be filled", MsgBoxStyle.Information, strCaption)
                txtReceiveBy.Focus()
                Return False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Returns True only when UPDATE_TRANSFERRCV does; any exception, including the missing-detail
    ''' check, shows the message and returns False.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim ds As DataSet
        Dim count As Integer
        Dim i As Integer
        Dim oClass As New clsTransaction
        count = 0
        SaveData = False
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The template dataset supplies the column layout that UPDATE_TRANSFERRCV receives.
            ds = pc_GetDSTemplate("T_Transfer")

            Dim dTable As DataTable
            dTable = ds.Tables(0)

            For i = 0 To dg1.Rows.Count - 1
                If dg1(0, i).Value = True Then
                    dTable.Rows.Add()
                    ' count indexes template rows separately from i because unticked grid rows are
                    ' skipped; for example, ticks on grid rows 0 and 2 fill template rows 0 and 1.
                    dTable.Rows(count)("TransNo") = Trim(dg1(1, i).Value)
                    dTable.Rows(count)("TransTerimaDate") = dtpTrfRcvDate.Value.Date
                    dTable.Rows(count)("ReceiveBy") = Trim(txtReceiveBy.Text)
                    count = count + 1
                    '----------------------------------------------------------------------------- modified 2010-03-16
                    '-------------------------------------------- generate SlocID based on selected SlocName
                    Dim oSloc As New clsMaster
                    Dim dsSloc As DataSet
                    ' The location ID is found from the name currently shown in cboSloc; if no
                    ' location matches, SlocID stays unset on that row.
                    dsSloc = oSloc.GET_SLOC("", cboSloc.Text)
                    If dsSloc.Tables(0).Rows.Count > 0 Then
                        dTable.Rows(count - 1)("SlocID") = dsSloc.Tables(0).Rows(0)("SlocID")
                    End If
                    '-------------------------------------------- generate SlocID based on selected SlocName
                    '----------------------------------------------------------------------------- modified 2010-03-16
                    Dim dsCheck As DataSet
                    Dim dtCheck As DataTable
                    ' Each ticked transfer must already have item lines; if any has none, the
                    ' exception stops the save before UPDATE_TRANSFERRCV is called, so no rows are
                    ' sent.
                    dsCheck = oClass.GET_TRANSFER2(Trim(dg1(1, i).Value), "")
                    dtCheck = dsCheck.Tables(0)
                    If dtCheck.Rows.Count = 0 Then
                        Throw (New Exception("Incomplete data, please wait for data synchronization"))
                    End If
                    dtCheck = Nothing
                End If
            Next
            dTable = Nothing

            SaveData = oClass.UPDATE_TRANSFERRCV(ds)

            oClass = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            oClass = Nothing
            ds = Nothing
            ' The cursor is restored on the failure path too, since the success path's reset is
            ' skipped when an exception is thrown.
            Me.Cursor = Cursors.Default
            Return False
        End Try
    End Function
    '-------------------------------------------------------------------------------------------------------------
    Private Sub frmTrn_TransferRcvDetail_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim i As Integer
            Dim ds As DataSet
            Dim oMaster As New clsMaster
            ' Every location name is loaded and the first is preselected; SaveData later maps the
            ' chosen name back to its ID.
            ds = oMaster.GET_SLOC("", "")
            Dim dt As DataTable
            dt = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                For i = 0 To dt.Rows.Count - 1
                    cboSloc.Items.Add(Trim(dt.Rows(i)("SlocName")))
                Next
            End If
            dt = Nothing
            If cboSloc.Items.Count > 0 Then cboSloc.Text = cboSloc.Items(0)


            lblMode.Text = "FORM MODE " & "ADD NEW DATA"
            ' InsertBlank clears txtReceiveBy, so the user name is written after it; the field is
            ' then locked, so the receiver is always the logged-in user.
            Call InsertBlank()
            txtReceiveBy.ReadOnly = True
            txtReceiveBy.Enabled = False
            txtReceiveBy.Text = G_strUserNm
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' Saving happens only after validation passes; on success the form closes, and on
            ' failure it stays open with the user's ticks intact.
            If IsValid() = True Then
                If SaveData() = True Then
                    MsgBox("Save Success", MsgBoxStyle.Information)
                    Me.Close()
                    Me.Dispose()
                Else
                    MsgBox("Save Fail", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        ' When dg1 has no current row, CurrentRow is Nothing and the assignment fails; the error
        ' is skipped, so txtID stays empty and InsertGridDetail clears dg2.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1(1, dg1.CurrentRow.Index).Value)
        Call InsertGridDetail()
    End Sub

    Private Sub dg2_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        Try
            ' Column 0 gets the 1-based row number, so the third row shows 3; it is written only
            ' when the text differs, so an already-numbered row is not rewritten on every paint.
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg2.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpTrfRcvDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpTrfRcvDate.KeyPress
        Try
            ' Enter (character 13) moves focus from the date to the receiver field, and from there
            ' to dg1.
            If Asc(e.KeyChar) = 13 Then
                txtReceiveBy.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtReceiveBy_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtReceiveBy.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                dg1.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    '-------------------------------------------------------------------------------------------------------------
End Class

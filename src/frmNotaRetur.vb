''' <summary>
''' Nota Retur: groups a supplier's purchase returns under one tax return note (T_NotaRetur,
''' T_NotaReturDetail), saves, posts and prints it (rptNotaRetur). Typing an existing note number
''' and pressing Enter loads it; a new note takes the next number from M_DocumentNumber (type NR).
''' </summary>
Public Class frmNotaRetur
    ''' <summary>
    ''' Key of the note on screen. It is empty until a note is loaded by GetNRInfo or a new one is
    ''' saved, and post and print do nothing while it is empty.
    ''' </summary>
    Private m_strNRID As String = ""
    ''' <summary>
    ''' Holds "New" or the Status read from the note. It decides which returns GET_PRETNO lists,
    ''' whether SaveData inserts or updates, which permission btnSave checks, and which controls
    ''' SetButtons enables.
    ''' </summary>
    Private m_strStatus As String = "New"
    ''' <summary>
    ''' Raised while dg1 is being filled or cleared, so dg1_CellValueChanged does not rebuild the
    ''' item grid once for every row.
    ''' </summary>
    Private m_blnLoading As Boolean

#Region "Method"

    ''' <summary>
    ''' Resets the form to an unsaved note. Clearing m_strNRID and setting the status to "New" is
    ''' what makes the next save an insert.
    ''' </summary>
    Private Sub InsertBlank()
        Try
            m_blnLoading = True
            m_strNRID = ""
            m_strStatus = "New"
            lblStatus.Text = m_strStatus
            txtNRNo.Text = ""
            ' Number and supplier are unlocked here because GetNRInfo locks them when it loads a
            ' note.
            txtNRNo.ReadOnly = False
            dtpNRDate.Value = pc_GetServerDateTime()
            txtSuppID.Text = ""
            txtSuppID.ReadOnly = False
            txtSuppName.Text = ""
            txtFakturNo.Text = ""
            dg1.Rows.Clear()
            dg2.Rows.Clear()
            ' With the "#,##0.##" format the optional decimals drop, so zero shows as "0".
            ' SaveData later reads this text back with CDbl.
            lblAmount.Text = Format(0, "#,##0.##")
            lblPPN.Text = Format(0, "#,##0.##")
            m_blnLoading = False
            ' With the status "New", Save stays enabled while Post and Print are disabled.
            SetButtons()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' A posted note can only be printed; a saved one can be changed, posted and printed.
    ''' </summary>
    Private Sub SetButtons()
        btnSave.Enabled = (m_strStatus <> "Posted")
        btnPost.Enabled = (m_strStatus = "Save")
        btnPrint.Enabled = (m_strStatus <> "New")
        dg1.Enabled = (m_strStatus <> "Posted")
        txtFakturNo.ReadOnly = (m_strStatus = "Posted")
        dtpNRDate.Enabled = (m_strStatus <> "Posted")
    End Sub

    ''' <summary>
    ''' Clears the name before the lookup, so a blank or unknown ID leaves the name empty. btnSave
    ''' treats an empty name as no supplier. The function returns True only when a supplier row is
    ''' found.
    ''' </summary>
    Private Function GetSupplierInfo() As Boolean
        Dim clsTrans As New clsTransaction
        Dim ds As DataSet
        txtSuppName.Text = ""
        If Trim(txtSuppID.Text) = "" Then Return False
        Try
            ds = clsTrans.GET_SUPPLIER2(Trim(txtSuppID.Text))
            If ds IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
                ' Appending "" turns a DBNull into an empty string before Trim.
                txtSuppName.Text = Trim(ds.Tables(0).Rows(0)("SName") & "")
                ' Reloads the return list for this supplier. That call also rebuilds the items and
                ' totals through InsertGridItem.
                InsertGridPRet()
                Return True
            End If
            Return False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Private Sub BrowseSupplier()
        Try
            With frmSearch_Supplier
                If .SetFormSearchSupplier() = True Then
                    .ShowDialog()
                    ' An empty p_strID after the dialog means no supplier was picked, so the
                    ' current ID is kept.
                    If .p_strID <> "" Then
                        txtSuppID.Text = .p_strID
                        GetSupplierInfo()
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Lists the supplier's purchase returns for the note's status (GET_PRETNO): a new note sees
    ''' the returns on no note yet, a saved one also its own, a posted one only its own. The
    ''' returns already on the note are ticked.
    ''' </summary>
    Private Sub InsertGridPRet()
        Dim clsTrans As New clsTransaction
        Dim ds As DataSet
        Dim lstLinked As New List(Of String)
        Try
            m_blnLoading = True
            dg1.Rows.Clear()
            ' Linked returns are read only for a saved note. For a new note lstLinked stays empty,
            ' so no row starts ticked.
            If m_strNRID <> "" Then
                ds = clsTrans.GET_DATANRDETAIL(m_strNRID)
                If ds IsNot Nothing Then
                    For Each dr As DataRow In ds.Tables(0).Rows
                        lstLinked.Add(Trim(dr("PRetNo") & ""))
                    Next
                End If
            End If
            ' The status and note key are passed so the server list follows the rule in the
            ' summary above.
            ds = clsTrans.GET_PRETNO(Trim(txtSuppID.Text), m_strStatus, m_strNRID)
            If ds IsNot Nothing Then
                With ds.Tables(0)
                    For i As Integer = 0 To .Rows.Count - 1
                        ' Index i addresses the row just added only because dg1 was cleared at the
                        ' start.
                        dg1.Rows.Add()
                        dg1.Item(1, i).Value = Trim(.Rows(i)("PRetNo") & "")
                        dg1.Item(2, i).Value = Trim(.Rows(i)("PRetDate2") & "")
                        dg1.Item(0, i).Value = lstLinked.Contains(Trim(.Rows(i)("PRetNo") & ""))
                    Next
                End With
            End If
            ' The flag is cleared before InsertGridItem so the totals are computed once for the
            ' whole list.
            m_blnLoading = False
            InsertGridItem()
        Catch ex As Exception
            ' The flag is also reset on error; otherwise later ticks would never update the items.
            m_blnLoading = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Returns the trimmed return numbers of the rows whose column 0 is ticked, in grid order.
    ''' InsertGridItem, SaveData and btnSave all use this list.
    ''' </summary>
    Private Function GetCheckedPRet() As List(Of String)
        Dim lst As New List(Of String)
        For i As Integer = 0 To dg1.RowCount - 1
            If CBool(pc_FixNull(dg1.Item(0, i).Value, False)) Then lst.Add(Trim(dg1.Item(1, i).Value & ""))
        Next
        Return lst
    End Function

    ''' <summary>
    ''' Sums the items of the ticked returns (GET_NRDETAIL). The PPN is the supplier's PPN rate on
    ''' that amount.
    ''' </summary>
    Private Sub InsertGridItem()
        Dim clsTrans As New clsTransaction
        Dim clsMst As New clsMaster
        Dim ds As DataSet
        Dim lst As List(Of String)
        Dim dblAmount As Double = 0
        Dim dblPPNRate As Double = 0
        Try
            dg2.Rows.Clear()
            lst = GetCheckedPRet()
            ' When nothing is ticked the item grid stays empty and both totals show "0". The
            ' supplier's PPN rate is still read.
            If lst.Count > 0 Then
                ' The ticked numbers go to the server as one comma-joined string. For example, the
                ' ticked returns A and B give "A,B".
                ds = clsTrans.GET_NRDETAIL(String.Join(",", lst.ToArray()))
                If ds IsNot Nothing Then
                    With ds.Tables(0)
                        For i As Integer = 0 To .Rows.Count - 1
                            dg2.Rows.Add()
                            ' Column 0 holds a 1-based row number.
                            dg2.Item(0, i).Value = i + 1
                            dg2.Item(1, i).Value = Trim(.Rows(i)("ItemID") & "")
                            dg2.Item(2, i).Value = Trim(.Rows(i)("NRItemName") & "")
                            dg2.Item(3, i).Value = Format(.Rows(i)("NRQty"), "#,##0.##")
                            dg2.Item(4, i).Value = Format(.Rows(i)("NRPrice"), "#,##0.##")
                            dg2.Item(5, i).Value = Format(.Rows(i)("NRTotal"), "#,##0.##")
                            ' The sum uses the raw NRTotal values, not the formatted cell text.
                            dblAmount = dblAmount + pc_FixNull(.Rows(i)("NRTotal"), 0)
                        Next
                    End With
                End If
            End If
            ds = clsMst.GET_SUPPLIER(Trim(txtSuppID.Text), "", "", "", "", "", False)
            If ds IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then dblPPNRate = pc_FixNull(ds.Tables(0).Rows(0)("PPN"), 0)
            lblAmount.Text = Format(dblAmount, "#,##0.##")
            ' The rate is a percentage. An amount of 12,345.678 at rate 10 gives 1234.5678, which
            ' shows as "1,234.57".
            lblPPN.Text = Format(dblAmount * dblPPNRate / 100, "#,##0.##")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Loads an existing note by its number (GET_DATANR).
    ''' </summary>
    Private Function GetNRInfo() As Boolean
        Dim clsTrans As New clsTransaction
        Dim ds As DataSet
        Try
            If Trim(txtNRNo.Text) = "" Then Return False
            ds = clsTrans.GET_DATANR(Trim(txtNRNo.Text))
            ' An unknown number leaves the form as it was and returns False.
            If ds Is Nothing OrElse ds.Tables(0).Rows.Count = 0 Then
                MsgBox("Nota Retur not found", MsgBoxStyle.Information, "Nota Retur")
                Return False
            End If
            With ds.Tables(0).Rows(0)
                ' m_strNRID and m_strStatus must be set before GetSupplierInfo runs below, because
                ' InsertGridPRet reads them to list and tick this note's returns.
                m_strNRID = Trim(.Item("NRID") & "")
                m_strStatus = Trim(.Item("Status") & "")
                txtNRNo.Text = Trim(.Item("NotaReturNo") & "")
                ' Locking the number and supplier makes the Enter and F1 handlers ignore those
                ' fields for a loaded note.
                txtNRNo.ReadOnly = True
                txtFakturNo.Text = Trim(.Item("FakturNo") & "")
                ' A null date leaves the picker at its current value.
                If Not IsDBNull(.Item("NotaReturDate")) Then dtpNRDate.Value = .Item("NotaReturDate")
                txtSuppID.Text = Trim(.Item("SupplierId") & "")
                txtSuppID.ReadOnly = True
            End With
            lblStatus.Text = m_strStatus
            GetSupplierInfo()
            SetButtons()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Private Function SaveData() As Boolean
        Dim clsTrans As New clsTransaction
        Dim dsHeader As DataSet
        Dim dsDetail As New DataSet
        Dim lst As List(Of String)
        Dim strDocNo As String
        Dim ds As DataSet
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The header and detail are built from what is on screen at this moment: the ticked
            ' returns and the label totals.
            lst = GetCheckedPRet()

            dsHeader = pc_GetDSTemplate("T_NotaRetur")
            With dsHeader.Tables(0)
                .Rows.Add()
                .Rows(0)("FakturNo") = Trim(txtFakturNo.Text)
                ' For a new note this value is replaced below by the number taken from the
                ' counter.
                .Rows(0)("NotaReturNo") = Trim(txtNRNo.Text)
                .Rows(0)("NotaReturDate") = dtpNRDate.Value.Date
                .Rows(0)("SupplierId") = Trim(txtSuppID.Text)
                ' Amount and PPN are parsed back from the formatted labels, so they carry at most
                ' two decimals. For example, "1,234.57" becomes 1234.57.
                .Rows(0)("Amount") = CDbl(lblAmount.Text)
                .Rows(0)("PPN") = CDbl(lblPPN.Text)
                .Rows(0)("CreateDate") = pc_GetServerDateTime()
                .Rows(0)("CreateBy") = G_strUserID
            End With

            ' The detail is a plain one-column table with one row per ticked return, keyed by
            ' return number only.
            dsDetail.Tables.Add()
            dsDetail.Tables(0).Columns.Add("PRetNo", GetType(String))
            For Each strPRetNo As String In lst
                dsDetail.Tables(0).Rows.Add(strPRetNo)
            Next

            If m_strStatus = "New" Then
                ' The next number is taken now and stored back as the counter with the header.
                ds = clsTrans.GET_NRDOCNO()
                If ds Is Nothing OrElse ds.Tables(0).Rows.Count = 0 Then
                    MsgBox("Document number for Nota Retur (NR) not found", MsgBoxStyle.Critical, "ERROR")
                    Me.Cursor = Cursors.Default
                    Return False
                End If
                strDocNo = Trim(ds.Tables(0).Rows(0)("NRDocNo") & "")
                dsHeader.Tables(0).Rows(0)("NotaReturNo") = strDocNo
                If Not clsTrans.INSERT_NOTARETUR(dsHeader, strDocNo) Then
                    Me.Cursor = Cursors.Default
                    Return False
                End If
                ' The new note's key is looked up by its document number. The detail insert below
                ' needs that key.
                ds = clsTrans.GET_NRID(strDocNo)
                If ds Is Nothing OrElse ds.Tables(0).Rows.Count = 0 Then
                    Me.Cursor = Cursors.Default
                    Return False
                End If
                m_strNRID = Trim(ds.Tables(0).Rows(0)("NRID") & "")
                ' Showing the new number lets btnSave reload the note through GetNRInfo after the
                ' save.
                txtNRNo.Text = strDocNo
            Else
                ' An existing note is updated by its stored key, and its number stays as loaded.
                If Not clsTrans.UPDATE_NOTARETUR(dsHeader, m_strNRID) Then
                    Me.Cursor = Cursors.Default
                    Return False
                End If
            End If

            ' btnSave already refuses a save with no ticked return, so this test matters only for
            ' other callers.
            If dsDetail.Tables(0).Rows.Count > 0 Then
                ' The header has already been written at this point, so a failure here returns
                ' False after the header is stored.
                If Not clsTrans.INSERT_NOTARETURDETAIL(dsDetail, m_strNRID) Then
                    Me.Cursor = Cursors.Default
                    Return False
                End If
            End If
            Me.Cursor = Cursors.Default
            Return True
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Private Sub PrintNR()
        Dim clsRep As New clsReport
        Dim ds As DataSet
        Try
            ' The report is bound to the first table of the result and shown in a window that is
            ' not modal.
            ds = clsRep.GET_RPT_NOTARETUR(m_strNRID)
            If ds IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
                Dim rptDoc As New rptNotaRetur
                Dim rptView As New frmRpt_View
                rptDoc.SetDataSource(ds.Tables(0))
                rptView.crvReport.ReportSource = rptDoc
                rptView.crvReport.Refresh()
                rptView.Show()
            Else
                MsgBox("Data Not Found", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region

#Region "Control Event"

    Private Sub frmNotaRetur_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InsertBlank()
    End Sub

    Private Sub txtNRNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNRNo.KeyPress
        ' Enter with a number loads that note; Enter on an empty number moves on to the supplier
        ' for a new note. Enter is ignored once the number is locked.
        If Asc(e.KeyChar) = 13 And Not txtNRNo.ReadOnly Then
            If Trim(txtNRNo.Text) <> "" Then
                If GetNRInfo() Then txtFakturNo.Focus()
            Else
                txtSuppID.Focus()
            End If
        End If
    End Sub

    Private Sub txtSuppID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSuppID.KeyDown
        ' F1 opens the supplier search only while the supplier can still be changed. Focus moves
        ' to the faktur field only when a supplier was found.
        If e.KeyCode = Keys.F1 And Not txtSuppID.ReadOnly Then
            BrowseSupplier()
            If Trim(txtSuppName.Text) <> "" Then txtFakturNo.Focus()
            ' Brings the main form forward and then this form, so this form ends on top after the
            ' search dialog closes.
            MainForm.BringToFront()
            Me.BringToFront()
        End If
    End Sub

    Private Sub txtSuppID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSuppID.KeyPress
        ' Enter looks up a typed ID, or opens the search when the field is empty.
        If Asc(e.KeyChar) = 13 And Not txtSuppID.ReadOnly Then
            If Trim(txtSuppID.Text) <> "" Then
                If GetSupplierInfo() Then txtFakturNo.Focus()
            Else
                BrowseSupplier()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Commits a checkbox click at once, so CellValueChanged fires without leaving the cell.
    ''' </summary>
    Private Sub dg1_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellDirtyStateChanged
        If dg1.IsCurrentCellDirty Then dg1.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    Private Sub dg1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellValueChanged
        ' Changes made while the grid is being filled are ignored.
        If m_blnLoading Then Exit Sub
        ' Only the tick column rebuilds the items and totals.
        If e.ColumnIndex = 0 Then InsertGridItem()
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        InsertBlank()
        txtNRNo.Focus()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' The permission checked is insert for a new note and update for a saved one.
            If Not pc_IsUserValid(G_strUserID, Me.Name, IIf(m_strStatus = "New", ProcessEnum.Enum_Insert, ProcessEnum.Enum_Update), True) Then Exit Sub
            ' The name is filled only by a successful supplier lookup, so an empty name means
            ' there is no valid supplier.
            If Trim(txtSuppName.Text) = "" Then
                MsgBox("Supplier must be filled", MsgBoxStyle.Information, "Save Nota Retur")
                txtSuppID.Focus()
                Exit Sub
            End If
            If GetCheckedPRet().Count = 0 Then
                MsgBox("Purchase Return must be selected", MsgBoxStyle.Information, "Save Nota Retur")
                dg1.Focus()
                Exit Sub
            End If
            If SaveData() Then
                MsgBox("Save Success", MsgBoxStyle.Information)
                ' Reloading by number refreshes the status, locks and buttons from the stored
                ' note; for a new note it also picks up the key just created.
                GetNRInfo()
            Else
                MsgBox("Save Fail", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnPost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPost.Click
        Dim clsTrans As New clsTransaction
        Try
            ' Posting needs a saved note, which means a key must be present.
            If m_strNRID = "" Then Exit Sub
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Approve, True) Then Exit Sub
            If MsgBox("Are you sure to Post Nota Retur : " & Trim(txtNRNo.Text) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Post Nota Retur") = MsgBoxResult.Yes Then
                If clsTrans.POST_NR(m_strNRID) Then
                    MsgBox("Post Success", MsgBoxStyle.Information)
                    ' Reloads the note so the status, grids and buttons follow the status stored
                    ' after posting.
                    GetNRInfo()
                Else
                    MsgBox("Post Fail", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Printing needs a saved note, because the report is fetched by its key.
        If m_strNRID = "" Then Exit Sub
        If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Print, True) Then Exit Sub
        PrintNR()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Disposing the form also closes it.
        Me.Dispose()
    End Sub

#End Region

End Class

' Builds and saves a goods receipt that has no purchase order, using the form's header fields and
' two grids, and it handles the grid and button events around that save. SaveData fills template
' datasets for the header, the detail lines from dg1 and the consignment lines from dg2. It
' refuses posted documents, refreshes item expiry records and calls ProcessPosted, then inserts or
' updates through clsTransaction depending on m_FormMode. btnAdd either fills dg1 and dg2 from
' consignment data for the supplier and period, or opens the item dialog, and btnEdit reuses that
' dialog with the current row. txtID, set on cell change, is the selected-row flag that Edit and
' Delete check, and the window close is cancelled, so Save and Cancel end the form with Dispose.
Imports System.ComponentModel
Partial Public Class frmTrn_GoodRcvNoPODetail
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when INSERT_GR or UPDATE_GR reports success. A posted document, an
    ''' unmatched form mode or any exception leaves it False, and exceptions are shown in a message
    ''' box here instead of reaching the caller.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim clsProc As New clsTransaction
        Dim clsMst As New clsMaster
        Dim bRet As Boolean = False
        Dim dsHD As DataSet
        Dim dsDT As DataSet
        Dim dsTemp As DataSet
        Try
            Cursor = Cursors.WaitCursor

            '================================CREATE DATASET==============================================
            dsHD = pc_GetDSTemplate("T_GR")
            dsDT = pc_GetDSTemplate("T_GRDetail")
            Dim dsDTCons As DataSet = pc_GetDSTemplate("T_GRDetailCons")
            '================================GENERATE GOODS RECEIPT NO===================================
            Dim strTrnNo As String
            Dim strFullTrnNo As String
            If m_FormMode = FormModeEnum.Enum_Add Then
                ' In Add mode the number prefix is the branch ID, then "-GR-", then the server
                ' date as two-digit year and month, so branch B01 gives "B01-GR-" followed by four
                ' digits.
                strTrnNo = G_strBranchID + "-GR-" + Format(pc_GetServerDateTime(), "yyMM")
                ' The suffix comes from pc_GetTableAutoNo, called with table T_GR, field GRNo,
                ' width argument 5 and the prefix just built.
                strFullTrnNo = strTrnNo + pc_GetTableAutoNo("T_GR", "GRNo", 5, strTrnNo)
            Else
                strFullTrnNo = m_strRcvNo
            End If

            ' Looks up any stored receipt with this number, and a match whose StsPosted is 1
            ' blocks the save. This is what stops edits to a receipt that was already posted.
            Dim dsPOPast As DataSet = clsProc.GET_GR1("", "", strFullTrnNo, "", "", "", "", "", "", "", "", "", False, False)
            With dsPOPast.Tables(0)
                If .Rows.Count > 0 Then
                    If .Rows(0).Item("StsPosted") = 1 Then
                        Cursor = Cursors.Default
                        MsgBox("Cannot save, document is already posted!", MsgBoxStyle.Critical, "ERROR")
                        bRet = False
                        ' Jumps past everything else, including the reference cleanup, straight to
                        ' the return, and the cursor has already been reset just above.
                        GoTo Jump
                    End If
                End If
            End With

            '================================SAVE INTO HEADER TABLE======================================
            With dsHD.Tables(0)
                ' The header table gets exactly one row, so every later write addresses row 0.
                .Rows.Add()
                .Rows(0).Item("GRNo") = strFullTrnNo
                .Rows(0).Item("GRDate") = dtpRcvDate.Value
                .Rows(0).Item("SupplierID") = Trim(txtSuppID.Text)
                .Rows(0).Item("SupplierName") = Trim(txtSuppName.Text)
                .Rows(0).Item("BranchID") = Trim(G_strBranchID)
                .Rows(0).Item("BranchName") = Trim(G_strBranchNm)
                .Rows(0).Item("PONo") = ""
                .Rows(0).Item("RefNo") = Trim(txtRefNo.Text)
                .Rows(0).Item("DeliveryBy") = Trim(txtDeliverBy.Text)
                .Rows(0).Item("VehicleNo") = Trim(txtVehicleNo.Text)
                .Rows(0).Item("ReceiveBy") = Trim(txtReceiveBy.Text)
                .Rows.Item(0).Item("Remark") = Trim(txtRemark.Text)
                ' The consignment flag is stored as 1 or 0, while both consignment dates are saved
                ' whether or not it is checked.
                If chkConsigment.Checked Then
                    .Rows(0).Item("Consigment") = 1
                Else
                    .Rows(0).Item("Consigment") = 0
                End If
                .Rows(0).Item("ConsBeginDate") = dtpConsBegin.Value
                .Rows(0).Item("ConsEndDate") = dtpConsEnd.Value
                ' Totals are parsed back from label and textbox text with CDbl. Non-numeric or
                ' empty text throws, which the outer Catch turns into an error message and a
                ' failed save.
                .Rows.Item(0).Item("TotalTransaction") = CDbl(lblCapSubTotal.Text)
                .Rows.Item(0).Item("DiscRate") = CDbl(txtDiscRate.Text)
                .Rows.Item(0).Item("DiscAmount") = CDbl(lblCapDiscRateAmount.Text)
                .Rows.Item(0).Item("DiscAmount1") = CDbl(txtDiscAmount.Text)
                .Rows.Item(0).Item("TaxRate") = CDbl(txtTaxRate.Text)
                .Rows.Item(0).Item("TaxAmount") = CDbl(lblCapPPNAmount.Text)
                .Rows.Item(0).Item("FinalTotal") = CDbl(lblCapTotal.Text)
                .Rows(0).Item("StsActive") = 1
                .Rows(0).Item("StsPReturn") = 0
                .Rows(0).Item("StsPInv") = 0
                ' StsPosted follows the checkbox, but PostedUser and PostedDate are stamped on
                ' every save, posted or not.
                .Rows(0).Item("StsPosted") = IIf(chkPosted.Checked = True, 1, 0)
                .Rows(0).Item("EntryUser") = G_strUserID
                .Rows(0).Item("EntryDate") = pc_GetServerDateTime()
                .Rows(0).Item("UpdateUser") = G_strUserID
                .Rows(0).Item("UpdateDate") = pc_GetServerDateTime()
                .Rows(0).Item("PostedUser") = G_strUserID
                .Rows(0).Item("PostedDate") = pc_GetServerDateTime()
                ' The storage location is resolved by the name shown in cboSloc. If nothing
                ' matches, SlocID keeps the template's default value.
                Dim dsLoc As DataSet = CType(clsMst.GET_SLOC("", cboSloc.Text), DataSet)
                If dsLoc.Tables(0).Rows.Count > 0 Then
                    .Rows(0).Item("SlocID") = dsLoc.Tables(0).Rows(0).Item("SlocID")
                End If
            End With

            '================================SAVE INTO DETAIL TABLE======================================
            If dg1.RowCount > 0 Then
                With dsDT.Tables(0)
                    Dim i As Integer
                    Dim j As Integer = 0
                    For i = 0 To dg1.RowCount - 1
                        ' Only grid rows with a quantity (column 3) above zero are stored. j
                        ' counts stored rows apart from i, so for grid quantities 2, 0 and 5 the
                        ' detail table gets rows 0 and 1.
                        If CDbl(dg1.Item(3, i).Value) > 0 Then
                            .Rows.Add()
                            .Rows(j).Item("GRNo") = strFullTrnNo
                            .Rows(j).Item("ItemID") = Trim(CStr(dg1.Item(1, i).Value))
                            .Rows(j).Item("ItemName") = Trim(CStr(dg1.Item(2, i).Value))
                            .Rows(j).Item("UOM") = Trim(CStr(dg1.Item(4, i).Value))
                            .Rows(j).Item("Qty") = CDbl(dg1.Item(3, i).Value)
                            .Rows(j).Item("Price") = CDbl(dg1.Item(5, i).Value)
                            .Rows(j).Item("DiscRate1") = CDbl(dg1.Item(6, i).Value)
                            .Rows(j).Item("DiscRate2") = CDbl(dg1.Item(7, i).Value)
                            .Rows(j).Item("DiscAmount") = CDbl(dg1.Item(8, i).Value)
                            .Rows(j).Item("SubTotal") = CDbl(dg1.Item(9, i).Value)
                            ' Column 13 must hold a value CDate accepts, and an empty cell throws
                            ' and aborts the whole save.
                            .Rows(j).Item("ExpireDate") = CDate(dg1.Item(13, i).Value)
                            j = j + 1
                        End If
                    Next
                End With
            End If

            '================================SAVE INTO DETAIL CONSIGNMENT TABLE==========================
            If dg2.RowCount > 0 Then
                With dsDTCons.Tables(0)
                    Dim i As Integer
                    Dim j As Integer = 0
                    For i = 0 To dg2.RowCount - 1
                        ' The consignment grid is filtered the same way, and its branch columns 7
                        ' and 8 are copied without conversion.
                        If CDbl(dg2.Item(3, i).Value) > 0 Then
                            .Rows.Add()
                            .Rows(j).Item("GRNo") = strFullTrnNo
                            .Rows(j).Item("ItemID") = Trim(CStr(dg2.Item(1, i).Value))
                            .Rows(j).Item("ItemName") = Trim(CStr(dg2.Item(2, i).Value))
                            .Rows(j).Item("UOM") = Trim(CStr(dg2.Item(4, i).Value))
                            .Rows(j).Item("Qty") = CDbl(dg2.Item(3, i).Value)
                            .Rows(j).Item("Price") = CDbl(dg2.Item(5, i).Value)
                            .Rows(j).Item("SubTotal") = CDbl(dg2.Item(6, i).Value)
                            .Rows(j).Item("BranchID") = dg2.Item(7, i).Value
                            .Rows(j).Item("BranchName") = dg2.Item(8, i).Value
                            j = j + 1
                        End If
                    Next
                End With
            End If
            '///fill ItemExpired Table
            Try
                ' Expiry dates are refreshed only for non-consignment receipts. Each item is
                ' updated if it already has a row, otherwise inserted. This runs before the
                ' receipt itself is stored, and an error here is passed on, so the save stops.
                If chkConsigment.Checked = False Then
                    With dsDT.Tables(0)
                        If .Rows.Count > 0 Then

                            For i As Integer = 0 To .Rows.Count - 1
                                ' An item that appears on two detail rows is processed twice, so
                                ' the expiry date of the later row is the one left stored.
                                Dim DsExp As DataSet = clsMst.GET_ITEMEXPIRED(CStr(.Rows(i).Item("ItemId")), "")
                                If DsExp.Tables(0).Rows.Count > 0 Then
                                    clsMst.UPDATE_ITEMEXPIRED_STR(Trim(CStr(.Rows(i).Item("ItemId"))), Trim(CStr(.Rows(i).Item("ItemName"))), CDate(.Rows(i).Item("ExpireDate")))
                                Else
                                    clsMst.INSERT_ITEMEXPIRED_STR(Trim(CStr(.Rows(i).Item("ItemId"))), Trim(CStr(.Rows(i).Item("ItemName"))), CDate(.Rows(i).Item("ExpireDate")))
                                End If
                            Next
                        End If
                    End With
                End If
            Catch ex As Exception
                Throw
            End Try

            ' Both tables start empty and are handed to ProcessPosted with the header and detail.
            ' Only UPDATE_GR receives them, and INSERT_GR takes just the three receipt datasets.
            Dim dsTrnR As DataSet = pc_GetDSTemplate("R_Transaction")
            Dim dsTrnSM As DataSet = pc_GetDSTemplate("R_StockMovement")

            ProcessPosted(dsHD, dsDT, dsTrnR, dsTrnSM)

            ' View mode matches neither case, so bRet stays False and the caller reports a failed
            ' save.
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    bRet = clsProc.INSERT_GR(dsHD, dsDT, dsDTCons)
                Case FormModeEnum.Enum_Edit
                    bRet = clsProc.UPDATE_GR(dsHD, dsDT, dsDTCons, dsTrnR, dsTrnSM)
            End Select

            clsProc = Nothing
            dsHD = Nothing
            dsDT = Nothing
            dsTemp = Nothing
            Cursor = Cursors.Default

        Catch ex As Exception

            clsProc = Nothing
            dsHD = Nothing
            dsDT = Nothing
            dsTemp = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Cursor = Cursors.Default
        End Try
' Reached both from the posted-document check and after a normal or failed save.
Jump:
        Return bRet

    End Function

    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' Double-click acts as Edit only while the button is visible, and btnEdit_Click checks
            ' Enabled on its own.
            If btnEdit.Visible Then btnEdit_Click(btnEdit, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        ' With no current row, CurrentRow is Nothing and the next lookup errors. The error is
        ' skipped, leaving txtID empty, which re-enables supplier and date.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(CStr(dg1.Item(1, dg1.CurrentRow.Index).Value))
        txtSuppID.Enabled = True
        dtpRcvDate.Enabled = True
        ' Once an item row is selected, supplier and receipt date are locked, since the detail
        ' lines depend on them.
        If Trim(txtID.Text) <> "" Then
            txtSuppID.Enabled = False
            dtpRcvDate.Enabled = False
        End If
    End Sub
    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex < 0 Then
                Exit Sub
            End If
            ' Column 0 is renumbered during paint to the 1-based row position, so numbering closes
            ' up after a delete. The value is written only when it differs, which avoids a cell
            ' change on every repaint.
            If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub frmTrn_GoodRcvDetail_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Every close request through the window is cancelled, so the form is ended only by
        ' Dispose.
        e.Cancel = True
    End Sub
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try

            ' Nothing can be added until a supplier has been resolved.
            If txtSuppName.Text = "" Then Exit Sub

            If chkConsigment.Checked Then
                Dim clsTrans = New clsTransaction
                Dim ds As DataTable
                Dim dsItem As DataSet = clsTrans.GET_GRDETCONS(Trim(txtSuppID.Text), dtpConsBegin.Value, dtpConsEnd.Value)
                ds = dsItem.Tables(0)
                Dim sItemId As String = ""
                Dim dPrice As Double = 0
                Dim dqty As Double = 0
                Dim iRow As Integer = -1
                If ds.Rows.Count > 0 Then
                    For i As Integer = 0 To ds.Rows.Count - 1
                        ' Consecutive source rows with the same item and price merge into one dg1
                        ' line, and only adjacent rows merge. Source rows (A, 10, qty 2), (A, 10,
                        ' qty 3), (B, 5, qty 1) give dg1 lines A qty 5 subtotal 50 and B qty 1
                        ' subtotal 5, while dg2 gets all three rows.
                        If Not sItemId = Trim(ds.Rows(i).Item("ItemId")) Or dPrice <> ds.Rows(i).Item("Price") Then
                            ' Before a new group starts, the finished quantity, price and subtotal
                            ' are written to the previous dg1 line.
                            If iRow >= 0 Then
                                dg1.Item(3, iRow).Value = dqty
                                dg1.Item(5, iRow).Value = dPrice
                                dg1.Item(9, iRow).Value = dqty * dPrice
                            End If
                            sItemId = Trim(ds.Rows(i).Item("ItemId"))
                            dPrice = ds.Rows(i).Item("Price")
                            dqty = 0
                            dg1.Rows.Add()
                            ' iRow is the index of the dg1 line for the current group, starting
                            ' from -1.
                            iRow = iRow + 1
                            dg1.Item(1, iRow).Value = Trim(ds.Rows(i).Item("ItemId"))
                            dg1.Item(2, iRow).Value = Trim(ds.Rows(i).Item("ItemName"))
                            dg1.Item(3, iRow).Value = 0
                            dg1.Item(4, iRow).Value = Trim(ds.Rows(i).Item("UOM"))
                            dg1.Item(5, iRow).Value = 0
                            dg1.Item(6, iRow).Value = 0
                            dg1.Item(7, iRow).Value = 0
                            dg1.Item(8, iRow).Value = 0
                            dg1.Item(9, iRow).Value = 0

                        End If
                        dqty = dqty + ds.Rows(i).Item("Qty")
                        ' dg2 gets one row per source row, addressed directly by the loop index i.
                        dg2.Rows.Add()
                        dg2.Item(1, i).Value = Trim(ds.Rows(i).Item("ItemId"))
                        dg2.Item(2, i).Value = Trim(ds.Rows(i).Item("ItemName"))
                        dg2.Item(3, i).Value = ds.Rows(i).Item("Qty")
                        dg2.Item(4, i).Value = Trim(ds.Rows(i).Item("UOM"))
                        dg2.Item(5, i).Value = ds.Rows(i).Item("Price")
                        dg2.Item(6, i).Value = ds.Rows(i).Item("Qty") * ds.Rows(i).Item("Price")
                        dg2.Item(7, i).Value = Trim(ds.Rows(i).Item("BranchId"))
                        dg2.Item(8, i).Value = Trim(ds.Rows(i).Item("BranchName"))

                    Next
                    ' The last group is never followed by a change of item or price, so it is
                    ' flushed here after the loop.
                    If iRow >= 0 Then
                        dg1.Item(3, iRow).Value = dqty
                        dg1.Item(5, iRow).Value = dPrice
                        dg1.Item(9, iRow).Value = dqty * dPrice
                    End If
                End If

                InsertTotal()
                ' Calling the cell-change handler refreshes txtID and the supplier and date locks
                ' for the newly filled grid.
                dg1_CurrentCellChanged(dg1, Nothing)
                RefreshStates()
            Else
                ' The new line number passed to the item dialog is the current row count plus one,
                ' with blank item values and Date.MinValue as the expiry.
                Dim i As Integer = dg1.RowCount + 1
                If frmTrn_GoodRcvNoPODetailItem.SetFormGRDetailItem(FormModeEnum.Enum_Add, Trim(txtSuppID.Text), Trim(G_strBranchID), dtpRcvDate.Value, i, "", 0, "", 0, 0, 0, Date.MinValue) Then
                    frmTrn_GoodRcvNoPODetailItem.MyParForm = Me
                    frmTrn_GoodRcvNoPODetailItem.ShowDialog()
                End If
                If dg1.Rows.Count > 0 Then
                    ' Once any line exists, the consignment checkbox is disabled so the receipt
                    ' cannot switch modes with lines present.
                    chkConsigment.Enabled = False
                End If
            End If
            MainForm.BringToFront()
            BringToFront()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    Private Sub btnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Try
            ' The Enabled check is needed because the double-click handler calls this method
            ' directly, bypassing the button's own state.
            If Not btnEdit.Enabled Then
                Exit Sub
            End If
            If txtSuppName.Text = "" Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub

            Dim iLineId As Integer
            Dim strItemId As String
            Dim dQty As Double
            Dim strUoM As String
            Dim dPrice As Double
            Dim dDisc1 As Double
            Dim dDisc2 As Double
            Dim dtExpire As Date
            ' The current row's values seed the dialog in Edit mode, and column 0 holds the line
            ' number painted by RowPrePaint.
            iLineId = dg1.Item(0, dg1.CurrentRow.Index).Value
            strItemId = Trim(CStr(dg1.Item(1, dg1.CurrentRow.Index).Value))
            strUoM = Trim(CStr(dg1.Item(4, dg1.CurrentRow.Index).Value))
            dQty = dg1.Item(3, dg1.CurrentRow.Index).Value
            dPrice = dg1.Item(5, dg1.CurrentRow.Index).Value
            dDisc1 = dg1.Item(6, dg1.CurrentRow.Index).Value
            dDisc2 = dg1.Item(7, dg1.CurrentRow.Index).Value
            ' The expiry is formatted to text and then implicitly converted back to Date, so an
            ' empty or invalid cell throws into the Catch below.
            dtExpire = Format(dg1.Item(13, dg1.CurrentRow.Index).Value, "")
            With frmTrn_GoodRcvNoPODetailItem
                If .SetFormGRDetailItem(FormModeEnum.Enum_Edit, Trim(txtSuppID.Text), Trim(G_strBranchID), dtpRcvDate.Value, iLineId, strItemId, dQty, strUoM, dPrice, dDisc1, dDisc2, dtExpire) Then
                    .MyParForm = Me
                    .ShowDialog()
                End If
            End With
            MainForm.BringToFront()
            BringToFront()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDel.Click
        Try

            If dg1.RowCount <= 0 Then Exit Sub
            ' txtID being empty means no item row is current, so Delete does nothing.
            If Trim(txtID.Text) = "" Then Exit Sub

            If MsgBox("Are You Sure To Delete Item : " + Trim(CStr(dg1.Item(1, dg1.CurrentRow.Index).Value)) + " - " + Trim(CStr(dg1.Item(2, dg1.CurrentRow.Index).Value)), MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Delete Detail Item") = MsgBoxResult.Yes Then


                ' After removal the cell-change handler runs so that txtID and the supplier and
                ' date locks match the new current row.
                dg1.Rows.RemoveAt(dg1.CurrentRow.Index)
                dg1_CurrentCellChanged(dg1, Nothing)

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try

            ' SaveData runs only after IsValid passes. On success the form is disposed and the
            ' list form's grid is reloaded.
            If IsValid() Then


                If SaveData() Then
                    MsgBox("Save Success", MsgBoxStyle.Information)
                    Me.Dispose()
                    frmTrn_GoodRcvNoPO.InsertGrid()
                Else

                    MsgBox("Save Fail", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")

        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            ' View mode has nothing to lose, so it closes without asking.
            If m_FormMode = FormModeEnum.Enum_View Then

                Me.Dispose()

            Else

                If MsgBox("Are you sure to exit without save? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exit Transaction") = MsgBoxResult.Yes Then


                    Me.Dispose()

                End If
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSuppID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSuppID.KeyDown
        Try
            ' F1 opens the supplier browser, and focus moves on only if a supplier name was filled
            ' in.
            If e.KeyCode = Keys.F1 Then

                BrowseSupplier()
                If Not Trim(txtSuppName.Text) = "" Then
                    txtRefNo.Focus()
                End If
                MainForm.BringToFront()
                BringToFront()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSuppID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSuppID.KeyPress

        Try
            ' Enter (character code 13) looks up a typed ID, or opens the browser when the box is
            ' empty.
            If Asc(e.KeyChar) = 13 Then


                If Not Trim(txtSuppID.Text) = "" Then

                    If GetSupplierInfo() Then txtRefNo.Focus()

                Else

                    BrowseSupplier()
                    If Not Trim(txtSuppName.Text) = "" Then
                        txtRefNo.Focus()
                    End If
                    MainForm.BringToFront()
                    BringToFront()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub


    Private Sub txtSuppID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSuppID.LostFocus

        Try

            ' Looking up again on focus loss fills the supplier details even when the user leaves
            ' the box without pressing Enter.
            GetSupplierInfo()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub


End Class

' Saves a goods receipt and drives the grid editing and lookup keys around it. SaveData copies the
' header fields and grid rows into dataset templates, computes the totals, refreshes item expiry
' records and runs ProcessPosted. It then inserts or updates the receipt and may close the
' purchase order. The selected grid row sets txtID, which gates Edit and Delete. btnEdit fills
' pnlEdit from that row, and btnProcess writes the edited quantity, discount, subtotal and expiry
' back into the same row. btnSave runs IsValid before SaveData, and since Closing is always
' cancelled, the buttons end the form with Dispose.
Imports QuadeTo.modPublic
Imports QuadeTo.modProcess

Partial Public Class frmTrn_GoodRcvDetail
    Inherits System.Windows.Forms.Form

#Region "Save"
    ''' <summary>
    ''' Returns the result of INSERT_GR or UPDATE_GR. It returns False if the document is already
    ''' posted or if an exception is raised before that call; in both cases a message is shown.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim objTrans As New clsTransaction
        Dim objCls As New clsMaster
        Dim objSys As New clsSystem
        Dim dsHeader As DataSet
        Dim dsDetail As DataSet
        Dim dsAPData As DataSet
        Dim dsSloc As DataSet
        Dim dtHeader As DataTable
        Dim dtDetail As DataTable
        Dim dtShift As Date
        Dim i As Integer
        Dim DiscAmount As Double
        Dim DiscAmount1 As Double
        Dim TaxAmount As Double
        Dim FinalAmount As Double
        Dim strNewID As String
        Dim strRcvNo As String
        Dim ObjExpired As DataSet
        Dim blnOK As Boolean = False
        Dim blnPosted As Boolean
        Dim ds As DataSet
        Dim UpdPODS As DataSet
        Dim x As Double
        Try
            Cursor = Cursors.WaitCursor
            dsHeader = pc_GetDSTemplate("T_GR")
            dsDetail = pc_GetDSTemplate("T_GRDetail")
            dtShift = dtpRcvDate.Value
            ' Outside head office and warehouse, the date picker is ignored and the shift date
            ' worked out from the server time is used instead.
            If G_isHeadOffice = False And G_isWarehouse = False Then
                dtShift = objSys.GET_DATESHIFT(pc_GetServerDateTime)
            End If

            ' Set Invoice Doc No.
            If m_FormMode = FormModeEnum.Enum_Add Then
                ' In Add mode the number is the branch, "-GR-" and the server year and month as
                ' yyMM, followed by a five-wide counter from pc_GetTableAutoNo, which is scoped to
                ' that prefix.
                strNewID = G_strBranchID & "-GR-" & Format(pc_GetServerDateTime, "yyMM")
                strRcvNo = strNewID & pc_GetTableAutoNo("T_GR", "GRNo", 5, strNewID)
            Else
                strRcvNo = m_strRcvNo
            End If

            ' Looks up the receipt by number so that a document already marked posted is never
            ' overwritten; a new number normally finds no row and passes.
            ds = objTrans.GET_GR1("", "", strRcvNo, "", "", "", "", "", "", "", "", "", False, False)
            If ds.Tables(0).Rows.Count > 0 Then
                If ds.Tables(0).Rows(0)("StsPosted") = 1 Then
                    Cursor = Cursors.Default
                    MsgBox("Cannot save, document is already posted!", MsgBoxStyle.Critical, "ERROR")
                    blnOK = False
                    Exit Function
                End If
            End If

            ' Insert into T_GR
            dtHeader = dsHeader.Tables(0)
            ' The header template gets exactly one row, and every later header read uses index 0.
            dtHeader.Rows.Add()
            dtHeader.Rows(0)("GRNo") = strRcvNo
            dtHeader.Rows(0)("GRDate") = dtShift
            dtHeader.Rows(0)("SupplierID") = Trim(txtSuppID.Text)
            dtHeader.Rows(0)("SupplierName") = Trim(txtSuppName.Text)
            dtHeader.Rows(0)("BranchID") = Trim(G_strBranchID)
            dtHeader.Rows(0)("BranchName") = Trim(G_strBranchNm)
            dtHeader.Rows(0)("PONo") = Trim(txtPONo.Text)
            ' CDate raises an error on an empty or invalid PO date; the outer Catch reports it and
            ' the save returns False.
            dtHeader.Rows(0)("PODate") = CDate(txtPODate.Text)
            dtHeader.Rows(0)("RefNo") = Trim(txtRefNo.Text)
            dtHeader.Rows(0)("DeliveryBy") = Trim(txtDeliverBy.Text)
            dtHeader.Rows(0)("VehicleNo") = Trim(txtVehicleNo.Text)
            dtHeader.Rows(0)("ReceiveBy") = Trim(txtReceiveBy.Text)
            dtHeader.Rows(0)("Remark") = Trim(txtRemark.Text)
            dtHeader.Rows(0)("Consigment") = 0
            ' SlocID is set only when the storage location name in cboSloc is found; otherwise the
            ' template's default stays.
            dsSloc = objCls.GET_SLOC("", cboSloc.Text)
            If dsSloc.Tables(0).Rows.Count > 0 Then
                dtHeader.Rows(0)("SlocID") = dsSloc.Tables(0).Rows(0)("SlocID")
            End If
            ' The gross total is the sum of grid column 10, the per-line subtotal, which holds
            ' text formatted as "#,##0.##" and is parsed back with CDbl.
            For i = 0 To dg1.RowCount - 1
                x = x + CDbl(dg1.Item(10, i).Value)
            Next

            ' Worked example: x = 1000, DiscRate 10, DiscAmount 50 and TaxRate 11 give 100 and 50
            ' in discounts, 850 net, 93.5 tax and 943.5 final. If the fixed discount were 950, the
            ' net would be below zero, so FinalAmount becomes 0, DiscAmount1 is cut to 900 and the
            ' tax is 0.
            DiscAmount = x * (m_dblDiscRate / 100)
            DiscAmount1 = m_dblDiscAmount
            If x - DiscAmount - DiscAmount1 > 0 Then
                FinalAmount = x - DiscAmount - DiscAmount1
            Else
                FinalAmount = 0
                DiscAmount1 = x - DiscAmount
            End If
            TaxAmount = FinalAmount * (m_dblTaxRate / 100)
            FinalAmount += TaxAmount

            dtHeader.Rows(0)("TotalTransaction") = x
            dtHeader.Rows(0)("DiscRate") = m_dblDiscRate
            dtHeader.Rows(0)("DiscAmount") = DiscAmount
            dtHeader.Rows(0)("DiscAmount1") = DiscAmount1
            dtHeader.Rows(0)("TaxRate") = m_dblTaxRate
            dtHeader.Rows(0)("TaxAmount") = TaxAmount
            dtHeader.Rows(0)("FinalTotal") = FinalAmount
            dtHeader.Rows(0)("StsActive") = 1
            dtHeader.Rows(0)("StsPReturn") = 0
            dtHeader.Rows(0)("StsPInv") = 0
            ' The posted flag follows the checkbox, while PostedUser and PostedDate are stamped on
            ' every save.
            dtHeader.Rows(0)("StsPosted") = IIf(chkPosted.Checked = True, 1, 0)
            dtHeader.Rows(0)("EntryUser") = G_strUserID
            dtHeader.Rows(0)("EntryDate") = pc_GetServerDateTime
            dtHeader.Rows(0)("UpdateUser") = G_strUserID
            dtHeader.Rows(0)("UpdateDate") = pc_GetServerDateTime
            dtHeader.Rows(0)("PostedUser") = G_strUserID
            dtHeader.Rows(0)("PostedDate") = pc_GetServerDateTime

            ' Insert into T_GRDetail
            If dg1.RowCount > 0 Then
                ' Detail row i mirrors grid row i. Columns 1, 2, 5, 4, 6-10 and 14 map to the
                ' item, name, UOM, quantity, price, discounts, subtotal and expiry.
                dtDetail = dsDetail.Tables(0)
                For i = 0 To dg1.RowCount - 1
                    dtDetail.Rows.Add()
                    dtDetail.Rows(i)("GRNo") = strRcvNo
                    dtDetail.Rows(i)("ItemID") = Trim(dg1.Item(1, i).Value)
                    dtDetail.Rows(i)("ItemName") = Trim(dg1.Item(2, i).Value)
                    dtDetail.Rows(i)("UOM") = Trim(dg1.Item(5, i).Value)
                    dtDetail.Rows(i)("Qty") = CDbl(dg1.Item(4, i).Value)
                    dtDetail.Rows(i)("Price") = CDbl(dg1.Item(6, i).Value)
                    dtDetail.Rows(i)("DiscRate1") = CDbl(dg1.Item(7, i).Value)
                    dtDetail.Rows(i)("DiscRate2") = CDbl(dg1.Item(8, i).Value)
                    dtDetail.Rows(i)("DiscAmount") = CDbl(dg1.Item(9, i).Value)
                    dtDetail.Rows(i)("SubTotal") = CDbl(dg1.Item(10, i).Value)
                    ' Column 14 holds the expiry as "yyyy-MM-dd" text, written by
                    ' btnProcess_Click.
                    dtDetail.Rows(i)("ExpireDate") = CDate(dg1.Item(14, i).Value)
                Next
            End If

            ' Expiry records are written before the receipt itself. Any error in this block is
            ' passed on, so the save stops and returns False.
            Try
                ' Reads the template table again, so this block also runs when the grid had no
                ' rows; the row count check then skips it.
                dtDetail = dsDetail.Tables(0)
                ' Update Ta_ItemExpired
                If dtDetail.Rows.Count > 0 Then
                    For i = 0 To dtDetail.Rows.Count - 1
                        ' Updates the item's expiry record when one exists and inserts one
                        ' otherwise. If an item appears twice in the grid, the later row's date is
                        ' the one that remains.
                        ObjExpired = objCls.GET_ITEMEXPIRED(dtDetail.Rows(i)("ItemId"), "")
                        If ObjExpired.Tables(0).Rows.Count > 0 Then
                            'update
                            objCls.UPDATE_ITEMEXPIRED_STR(Trim(dtDetail.Rows(i)("ItemId")), _
                                                          Trim(dtDetail.Rows(i)("ItemName")), _
                                                          CDate(dtDetail.Rows(i)("ExpireDate")))
                        Else
                            'New
                            objCls.INSERT_ITEMEXPIRED_STR(Trim(dtDetail.Rows(i)("ItemId")), _
                                                          Trim(dtDetail.Rows(i)("ItemName")), _
                                                          CDate(dtDetail.Rows(i)("ExpireDate")))
                        End If
                    Next
                End If

                dtDetail = Nothing
            Catch ex As Exception
                Throw
            End Try

            dsAPData = pc_GetDSTemplate("R_Transaction")
            ds = pc_GetDSTemplate("R_StockMovement")

            ' ProcessPosted sees the header and detail and fills the two movement templates; its
            ' result decides the purchase order closing below. Only UPDATE_GR receives those
            ' templates.
            blnPosted = ProcessPosted(dsHeader, dsDetail, dsAPData, ds)
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    blnOK = objTrans.INSERT_GR(dsHeader, dsDetail, Nothing)

                Case FormModeEnum.Enum_Edit
                    blnOK = objTrans.UPDATE_GR(dsHeader, dsDetail, Nothing, dsAPData, ds)
            End Select

            ' The purchase order is closed only after a successful save of a posted receipt. A
            ' non-partial order closes at once. A partial one closes when GET_PO2_GR returns no
            ' rows for it.
            If blnOK = True And blnPosted = True Then
                ' Rows(0) expects the order to exist; an empty result raises an error that the
                ' outer Catch reports.
                UpdPODS = objTrans.GET_PO1("", "", dsHeader.Tables(0).Rows(0)("PONo"), "", "", "", "", "", False)
                If UpdPODS.Tables(0).Rows(0)("StsPartial") = 0 Then
                    objTrans.UPDATE_PO_CLOSE("AUTO", pc_GetServerDateTime, dsHeader.Tables(0).Rows(0)("PONo"))
                Else
                    UpdPODS = objTrans.GET_PO2_GR(dsHeader.Tables(0).Rows(0)("PONo"), "", "")
                    If UpdPODS.Tables(0).Rows.Count = 0 Then
                        objTrans.UPDATE_PO_CLOSE("AUTO", pc_GetServerDateTime, dsHeader.Tables(0).Rows(0)("PONo"))
                    End If
                End If
            End If

            objTrans = Nothing
            dsHeader = Nothing
            dsDetail = Nothing
            ds = Nothing
            Cursor = Cursors.Default
        Catch ex As Exception
            objTrans = Nothing
            dsHeader = Nothing
            dsDetail = Nothing
            ds = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Cursor = Cursors.Default
        End Try

        Return blnOK
    End Function
#End Region


    ''' <summary>
    ''' Double-clicking a grid cell behaves like pressing Edit, including its guards.
    ''' </summary>
    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            btnEdit_Click(btnEdit, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged

        ' With no current row the read of CurrentRow fails and is skipped, so txtID stays empty
        ' and the PO number stays editable.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
        txtPONo.Enabled = True
        If txtID.Text <> "" Then
            ' The PO number is locked while a grid row is selected, so the lines cannot be moved
            ' to a different order.
            txtPONo.Enabled = False
        End If

    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                ' Column 0 shows the 1-based row number. It is written only when it differs, so
                ' the cell is not set again on every repaint.
                If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub frmTrn_GoodRcvDetail_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Every close request is cancelled, so the window cannot be closed from its caption or by
        ' the system.
        e.Cancel = True
    End Sub

    Private Sub frmTrn_GoodRcvDetail_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            ' Centres both pop-up panels in the form. The Double results of the division are
            ' converted to the Integer coordinates that Point takes.
            pnlEdit.Location = New Point((Me.Width - pnlEdit.Width) / 2, (Me.Height - pnlEdit.Height) / 2)
            pnlAdd.Location = New Point((Me.Width - pnlAdd.Width) / 2, (Me.Height - pnlAdd.Height) / 2)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Try
            ' This also guards the double-click path, which calls this handler directly even while
            ' the button is disabled.
            If btnEdit.Enabled = False Then
                Exit Sub
            End If
            If Trim(txtID.Text) = "" Then
                Exit Sub
            End If

            SetEditMode(True)
            pnlEdit.Visible = True

            Me.CancelButton = btnCancelEdit
            txtItemID.Text = Trim(txtID.Text)
            txtItemName.Text = Trim(dg1.Item(2, dg1.CurrentRow.Index).Value)
            txtQty.Text = Format(CDbl(dg1.Item(4, dg1.CurrentRow.Index).Value), "#,##0.##")
            lblUOM.Text = Trim(dg1.Item(5, dg1.CurrentRow.Index).Value)
            ' The edit panel is filled from the current row: name from column 2, quantity from 4,
            ' UOM from 5 and expiry from 14.
            dtExpEdit.Value = CDate(dg1.Item(14, dg1.CurrentRow.Index).Value)

            txtQty.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        Try
            If dg1.RowCount <= 0 Then
                Exit Sub
            End If
            If Trim(txtID.Text) = "" Then
                Exit Sub
            End If


            If MsgBox("Are You Sure To Delete Item : " & Trim(dg1.Item(1, dg1.CurrentRow.Index).Value) & " - " & Trim(dg1.Item(2, dg1.CurrentRow.Index).Value), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Detail Item") = MsgBoxResult.Yes Then
                ' After removal the current cell handler is called again to refresh txtID and the
                ' PO number lock for whichever row is now current.
                dg1.Rows.RemoveAt(dg1.CurrentRow.Index)
                dg1_CurrentCellChanged(dg1, Nothing)

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        Dim blnFound As Boolean
        Dim i As Integer
        Dim discAmtPerItem As Double
        Dim totItem As Double
        Dim frmHeader As String = "Edit Item Goods Receive"
        Try
            ' The new quantity must be above zero and no more than column 3, the quantity still
            ' open on the PO. For example, with 10 left, 12 is rejected.
            If CDbl(txtQty.Text) <= 0 Then
                MsgBox("Qty must be higher than 0", MsgBoxStyle.Information, frmHeader)
                txtQty.Focus()
                Exit Sub
            ElseIf CDbl(txtQty.Text) > CDbl(dg1.Item(3, dg1.CurrentRow.Index).Value) Then
                MsgBox("Qty cannot higher than po left qty" & vbCr & "PO left qty = " & Format(CDbl(dg1.Item(3, dg1.CurrentRow.Index).Value), "#,##0.##"), MsgBoxStyle.Information, frmHeader)
                txtQty.Focus()
                Exit Sub
            ElseIf (dtExpEdit.Value < Format(pc_GetServerDateTime, "yyyy-MM-dd")) Then
                MsgBox("Exp Date not be lower then today", MsgBoxStyle.Information, frmHeader)
                dtExpEdit.Focus()
                Exit Sub
            End If

            'check item tersebut udah ada di grid
            If dg1.RowCount > 0 Then
                ' Finds the grid row by item ID; the edit applies only to the first match.
                For i = 0 To dg1.RowCount - 1
                    If Trim(dg1.Item(1, i).Value) = Trim(txtItemID.Text) Then
                        blnFound = True
                        Exit For
                    End If
                Next
            End If

            If blnFound = True Then
                'edit spesifik kolom langsung dan formula
                For i = 0 To dg1.RowCount - 1
                    If Trim(dg1.Item(1, i).Value) = Trim(txtItemID.Text) Then
                        dg1.Item(4, i).Value = Format(CDbl(txtQty.Text), "#,##0.##") 'total qty
                        ' Column 11 is recalculated as the new quantity times column 13.
                        dg1.Item(11, i).Value = Format(CDbl(dg1.Item(4, i).Value) * CDbl(dg1.Item(13, i).Value), "#,##0.##")

                        ' The discount amount and line total are read back from discAmtPerItem and
                        ' totItem after this call and written to columns 9 and 10, which SaveData
                        ' later sums.
                        InsertTotalPerItem(CDbl(txtQty.Text), CDbl(dg1.Item(6, i).Value), _
                            CDbl(dg1.Item(7, i).Value), CDbl(dg1.Item(8, i).Value), discAmtPerItem, totItem)

                        dg1.Item(9, i).Value = Format(discAmtPerItem, "#,##0.##") 'disc amount
                        dg1.Item(10, i).Value = Format(totItem, "#,##0.##") 'subtotal
                        dg1.Item(14, i).Value = Format(dtExpEdit.Value, "yyyy-MM-dd")

                        Exit For

                    End If
                Next
                ' Closing the panel through the cancel handler also turns off edit mode and
                ' returns focus to the grid.
                btnCancelEdit_Click(btnCancelEdit, Nothing)
            Else
                MsgBox("Item : " & Trim(txtItemID.Text) & "-" & Trim(txtItemName.Text) & " not found in grid", MsgBoxStyle.Information, "Item not Found")
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancelEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelEdit.Click
        Try
            SetEditMode(False)
            pnlEdit.Visible = False
            dg1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If IsValid() = True Then
                If SaveData() = True Then
                    MsgBox("Save Success", MsgBoxStyle.Information)
                    ' The form is disposed before the list form's grid is reloaded through
                    ' InsertGrid.
                    Me.Dispose()
                    frmTrn_GoodRcv.InsertGrid()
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
            ' In view mode nothing can be changed, so the form exits without asking.
            If m_FormMode = FormModeEnum.Enum_View Then
                Me.Dispose()

            ElseIf MsgBox("Are you sure to exit without save? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exit Transaction") = MsgBoxResult.Yes Then
                Me.Dispose()

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSuppID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSuppID.KeyDown
        Try
            ' F1 opens the supplier browser. Focus moves to the PO number only if a supplier name
            ' was filled in, and both forms are then brought back to the front.
            If e.KeyCode = Keys.F1 Then
                BrowseSupplier()
                If Trim(txtSuppName.Text) <> "" Then
                    txtPONo.Focus()
                End If
                MainForm.BringToFront()
                Me.BringToFront()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSuppID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSuppID.KeyPress
        Try
            ' Enter is detected by comparing the character code with Keys.Enter (13). A typed ID
            ' is resolved directly, and an empty box opens the browser.
            If Asc(e.KeyChar) = Keys.Enter Then
                If Trim(txtSuppID.Text) <> "" Then
                    If GetSupplierInfo() Then
                        txtPONo.Focus()
                    End If
                Else
                    BrowseSupplier()
                    If Trim(txtSuppName.Text) <> "" Then
                        txtPONo.Focus()
                    End If
                    MainForm.BringToFront()
                    Me.BringToFront()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSuppID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSuppID.LostFocus
        Try
            ' Leaving the supplier box always resolves the typed ID, so the name is filled even
            ' without pressing Enter.
            GetSupplierInfo()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtPONo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPONo.KeyDown
        Try
            ' F1 opens the PO browser. Focus moves to the reference number only when a PO date was
            ' filled in.
            If e.KeyCode = Keys.F1 Then
                BrowsePO()
                If Trim(txtPODate.Text) <> "" Then
                    txtRefNo.Focus()
                End If
                MainForm.BringToFront()
                Me.BringToFront()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class

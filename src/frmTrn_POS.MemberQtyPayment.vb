' Implements the POS form's pop-up actions: member selection, coupons, item browsing, quantity
' changes, reprinting the last receipt, member creation, remarks, payment and today's sales. Each
' routine calls a Set... method on a modal form, shows the form only when that call returns True,
' and reads the form's p_ properties after ShowDialog returns. The routines share state through
' form fields such as m_strPOSNoH and the member fields, and through grid dg1. In dg1, column 0
' holds the value passed to the quantity form, then 1 item ID, 2 name, 3 quantity, 4 UOM, 5 price,
' 6 subtotal, 7 tax rate, 8 tax amount, 9 COGS and 10 top-up number. Member and remark changes
' reach the POS history only when m_strPOSNoH is non-empty, and most routines end by returning
' focus to txtIDItem, with any exception shown in a message box.
Partial Public Class frmTrn_POS
    Inherits System.Windows.Forms.Form

    Private Sub SetMember()
        Dim obj As New clsMaster
        Dim ds As DataSet
        Dim objP As New clsTransaction
        Try
            With frmTrn_POSMember
                ' The current member ID is passed in, and the dialog opens only when the setup
                ' call returns True; otherwise no member fields change.
                If .SetFormPOS_SetMember(m_strMemberID) = True Then
                    .ShowDialog()
                    ' A non-empty p_strMemberID means a member was chosen. An empty one falls back
                    ' to the first group returned for argument 1 and the first member in that
                    ' group.
                    If .p_strMemberID <> "" Then
                        ' When the lookup returns no rows, the previous member fields stay as they
                        ' were, and the group lookup below then uses the old group ID.
                        ds = obj.GET_MEMBER(.p_strMemberID, "", "", 1, "", "", "", "")
                        With ds.Tables(0)
                            If .Rows.Count > 0 Then
                                m_strMemberID = .Rows(0).Item("MemberID")
                                m_strMemberName = .Rows(0).Item("MemberName")
                                m_strGroupMemberID = .Rows(0).Item("GroupMemberID")
                            End If
                        End With

                        ' Group name is read from the group table because the member row only
                        ' carries the group ID.
                        ds = obj.GET_MEMBERGROUP(m_strGroupMemberID, "", "", "", "", "")
                        With ds.Tables(0)
                            If .Rows.Count > 0 Then
                                m_strGroupMemberID = .Rows(0).Item("GroupMemberID")
                                m_strGroupMemberName = .Rows(0).Item("GroupMemberName")
                            End If
                        End With
                    Else
                        ' The group is loaded first because the member query below is filtered by
                        ' m_strGroupMemberID.
                        ds = obj.GET_MEMBERGROUP("", "", "", "", 1, "")
                        With ds.Tables(0)
                            If .Rows.Count > 0 Then
                                m_strGroupMemberID = .Rows(0).Item("GroupMemberID")
                                m_strGroupMemberName = .Rows(0).Item("GroupMemberName")
                            End If
                        End With

                        ds = obj.GET_MEMBER("", "", m_strGroupMemberID, 1, "", "", "", "")
                        With ds.Tables(0)
                            If .Rows.Count > 0 Then
                                m_strMemberID = .Rows(0).Item("MemberID")
                                m_strMemberName = .Rows(0).Item("MemberName")
                            End If
                        End With
                    End If
                End If
            End With
            ' The stored history is updated only once a transaction number exists. Before the
            ' first item, the fields are just kept for later rows.
            If m_strPOSNoH <> "" Then
                objP.UPDATE_POSHIS_MEMBER( _
                        m_strPOSNoH, _
                        m_strGroupMemberID, _
                        m_strGroupMemberName, _
                        m_strMemberID, _
                        m_strMemberName _
                    )
            End If
            obj = Nothing
            ds = Nothing
            ' Focus goes back to the item entry box so scanning can continue right after the
            ' dialog closes.
            txtIDItem.Focus()
            dg1.ClearSelection()
            Me.BringToFront()
        Catch ex As Exception
            obj = Nothing
            ds = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub setCoupon()
        Try
            ' This routine reads nothing back from the coupon form after it closes.
            With frmTrn_POSCoupon
                If .setFormCoupon Then
                    .ShowDialog()
                End If
            End With
            txtIDItem.Focus()
        Catch ex As Exception
            ' The inner exception's message is preferred when present, because it usually names
            ' the underlying cause.
            MsgBox(If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ex.Message), MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub SetBrowseItem(Optional ByVal barcode As String = "")
        Try
            With frmSearch_ItemPOS
                ' The optional barcode seeds the search, so an unknown scanned code can open the
                ' search already filtered.
                If .SetFormSearchItemSales(barcode) = True Then
                    .ShowDialog()
                    If .p_strItemID <> "" Then
                        txtIDItem.Text = .p_strItemID
                        ' The chosen ID is placed in txtIDItem first because GetItemData is called
                        ' without an ID of its own.
                        GetItemData("", False, "", 0)
                    End If
                End If
            End With
            txtIDItem.Focus()
            dg1.ClearSelection()
            Me.BringToFront()
        Catch ex As Exception
            MsgBox(If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ex.Message), MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub SetChangeQtyF4()
        Dim objP As New clsTransaction
        Dim dblQty As Double
        Dim i As Integer
        Try
            i = 0
            ' lblQty holds the quantity for the next scanned item. CType throws on non-numeric
            ' text, and the Catch block reports it.
            dblQty = CType(lblQty.Text, Double)
            With frmTrn_POSChangeQtyAndPrice
                ' Mode 1 with index 0, since no grid row is involved here; only the pending
                ' quantity is edited.
                If .SetFormPOS_ChangeQtyPrice(1, i, dblQty) = True Then
                    .ShowDialog()
                    ' Zero is treated as "cancelled", so a quantity can never be set to 0 here.
                    If .p_dblQty <> 0 Then
                        ' "#,##0" shows whole numbers with separators. For example, 2.6 displays
                        ' as "3" and 1500 as "1,500".
                        lblQty.Text = Format(CType(.p_dblQty, Double), "#,##0")
                    End If
                End If
            End With
            txtIDItem.Focus()
            dg1.ClearSelection()
            Me.BringToFront()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub SetChangeQtyF5()
        Dim objP As New clsTransaction
        Dim objSys As New clsSystem
        Dim objM As New clsMaster

        Dim i, j As Integer
        Dim dblQty, dblInput As Double

        Dim ds, dsx As DataSet

        Dim blnDGFocus As Boolean
        ' When the config CASH_REGISTER_MODE equals "1", the stock shortage check below is skipped
        ' and quantities may exceed available stock.
        Dim blnAvailableStockModeNegative As Boolean = (objM.GET_CONFIG_STR("CASH_REGISTER_MODE") = "1")

        Try
            blnDGFocus = m_blnDGFocus
            With frmTrn_POSChangeQtyAndPrice
                ' No transaction header means there are no grid rows to change.
                If Trim(txtID.Text) = "" Then Exit Sub
                ' Edits the selected row when the grid has focus, and otherwise row 0.
                If blnDGFocus = True Then
                    j = dg1.CurrentRow.Index
                Else
                    j = 0
                End If
                ' Rows carrying a top-up number in column 10 cannot have their quantity changed.
                If Trim(dg1.Item(10, j).Value) <> "" Then
                    Exit Sub
                End If
                ' dblQty keeps the old quantity so the difference can be recorded as a separate
                ' history row.
                i = dg1.Item(0, j).Value
                dblQty = dg1.Item(3, j).Value
                If .SetFormPOS_ChangeQtyPrice(1, i, dblQty) = True Then
                    .ShowDialog()
                    If .p_dblQty <> 0 Then
                        ds = objM.GET_ITEM_SALES(Trim(dg1.Item(1, j).Value), "", "", "", "")
                        If ds.Tables(0).Rows.Count > 0 Then
                            ' Only items whose status is "STOCK" are checked against the last
                            ' stock movement for this branch. Other statuses skip straight to the
                            ' update.
                            If Trim(ds.Tables(0).Rows(0)!StatusItem) = "STOCK" Then
                                Dim QtyAvailable As Double
                                dsx = objSys.GET_LASTSTOCKMOVEMENT(G_strBranchID, Trim(dg1.Item(1, j).Value), False)
                                QtyAvailable = 0
                                If dsx.Tables(0).Rows.Count > 0 Then
                                    ' A missing movement row or a null QtyAvailable counts as zero
                                    ' stock, so the new quantity is rejected unless negative stock
                                    ' is allowed.
                                    QtyAvailable = pc_FixNull(dsx.Tables(0).Rows(0)!QtyAvailable, 0)
                                End If
                                If Trim(ds.Tables(0).Rows(0)!StatusItem) = "STOCK" Then
                                    If Not blnAvailableStockModeNegative And (QtyAvailable < .p_dblQty) Then
                                        MsgBox("Stock not enough for this item" + Chr(13) + "Stock Available : " + Format((QtyAvailable), "#,##0"), MsgBoxStyle.Information, "QuadeTo")
                                        objM = Nothing
                                        objSys = Nothing
                                        ds = Nothing
                                        dsx = Nothing
                                        Exit Sub
                                    End If
                                End If
                            End If
                        End If
                        ' The change is stored as a delta. Old 3 and new 5 give +2, and old 3 and
                        ' new 1 give -2.
                        dblInput = .p_dblQty - dblQty
                        ' An unchanged quantity writes nothing and also skips the focus reset
                        ' below.
                        If dblInput = 0 Then
                            Exit Sub
                        Else
                            dg1.Item(3, j).Value = Format((.p_dblQty), "#,##0")
                            ' The grid subtotal is recomputed from the new quantity and price. For
                            ' example, 5 × 10,000 gives "50,000".
                            dg1.Item(6, j).Value = Format((CDbl(dg1.Item(3, j).Value) * CDbl(dg1.Item(5, j).Value)), "#,##0")
                            ' The last-item display and totals are refreshed before the history
                            ' row is written, so the screen already shows the new values.
                            InsertLastItemInfo(j)
                            InsertTotal()
                            ' A one-row history record is built from the table template and holds
                            ' only the delta for this item.
                            ds = pc_GetDSTemplate("S_POSHistory")
                            With ds.Tables(0)
                                .Rows.Add()
                                .Rows(0)("POSNo") = Trim(m_strPOSNoH)
                                .Rows(0)("POSDate") = m_dtPOSDate
                                .Rows(0)("POSDateTime") = m_dtPOSDateTimeH
                                .Rows(0)("BranchId") = G_strBranchID
                                .Rows(0)("CashierID") = G_strCashierNo
                                .Rows(0)("ShiftID") = m_strShiftID
                                .Rows(0)("UserID") = G_strUserID

                                .Rows(0)("GroupMemberID") = m_strGroupMemberID
                                .Rows(0)("GroupMemberName") = m_strGroupMemberName
                                .Rows(0)("MemberID") = m_strMemberID
                                .Rows(0)("MemberName") = m_strMemberName

                                .Rows(0)("ItemID") = Trim(dg1.Item(1, j).Value)
                                .Rows(0)("ItemName") = Trim(dg1.Item(2, j).Value)
                                .Rows(0)("UOM") = Trim(dg1.Item(4, j).Value)
                                ' Qty is the signed delta, so the quantity change is recorded as a
                                ' positive or negative adjustment row.
                                .Rows(0)("Qty") = CType((dblInput), Double)
                                .Rows(0)("COGS") = CDbl(dg1.Item(9, j).Value)
                                .Rows(0)("Price") = CDbl(dg1.Item(5, j).Value)
                                .Rows(0)("TaxRate") = CDbl(dg1.Item(7, j).Value)
                                .Rows(0)("TaxAmount") = CType(dg1.Item(8, j).Value, Double)
                                ' Subtotal uses the delta, not the new total. Delta +2 at price
                                ' 10,000 gives 20,000, while the grid shows 50,000.
                                .Rows(0)("Subtotal") = (dblInput) * CDbl(dg1.Item(5, j).Value)
                                .Rows(0)("Status") = "O"
                                .Rows(0)("POSType") = "POS"
                                .Rows(0)("Remark") = Trim(txtRemark.Text)
                                .Rows(0)("TopUpNo") = ""

                                ' Coupon columns are filled only when a coupon number is active,
                                ' and are otherwise left as the template gives them.
                                If G_CouponNo <> "" Then
                                    .Rows(0)("CouponNo") = G_CouponNo
                                    .Rows(0)("CouponGroupID") = G_CouponID
                                End If
                            End With
                            objP.INSERT_POS_HISTORY(ds)
                        End If
                    End If
                End If
            End With
            txtIDItem.Focus()
            dg1.ClearSelection()
            Me.BringToFront()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub SetRePrintLastTransaction()
        Dim obj As New clsTransaction
        Dim ds As DataSet
        Dim dv As DataView
        Dim strPrinter As String
        Try
            ' Cleared first so that a lookup with no rows leaves no stale receipt number.
            m_strLastPOSNo = ""
            ds = obj.GET_POS1_TODAYSALES(m_dtPOSDate, "", "", G_strBranchID, "", G_strCashierNo, G_strUserID, "")
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    dv = New DataView(ds.Tables(0))
                    ' POSNo is sorted as text in descending order, and row 0 is taken as the last
                    ' transaction, so this relies on POS numbers sorting in issue order.
                    dv.Sort = "POSNo DESC"
                    m_strLastPOSNo = Trim(dv(0)!POSNo)
                    strPrinter = My.Settings.PrinterCashier
                    If strPrinter <> "" Then
                        pdReceipt.PrinterSettings.PrinterName = strPrinter
                        ' Print raises the print document's page events while m_strLastPOSNo holds
                        ' the number found above.
                        pdReceipt.Print()
                        pdReceipt.Dispose()
                    Else
                        MsgBox("Receipt can not be printed" + Chr(13) + "Printer device not found", MsgBoxStyle.Exclamation, "QuadeTo")
                    End If
                Else
                    MsgBox("Last transaction not found", MsgBoxStyle.Information, "QuadeTo")
                End If
            End With
            txtIDItem.Focus()
            dg1.ClearSelection()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' The member form opens maximized and modal, and the POS form is brought back to the front
    ''' after it closes.
    ''' </summary>
    Private Sub SetCreateMember()
        Try
            With frmMas_Member
                .WindowState = FormWindowState.Maximized
                .BringToFront()
                .ShowDialog()
            End With
            txtIDItem.Focus()
            dg1.ClearSelection()
            Me.BringToFront()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub SetInputRemark()
        Dim objP As New clsTransaction
        Dim strRemark As String
        Try
            strRemark = Trim(txtRemark.Text)
            With frmTrn_POSInputRemark
                If .SetFormPOS_InputRemark(strRemark) = True Then
                    .ShowDialog()
                    If .p_blnOk = True Then
                        ' An existing transaction gets its stored remark updated first, and then
                        ' InsertRemark refreshes the display. Without a transaction, the remark
                        ' only sits in txtRemark until the first item is saved.
                        If m_strPOSNoH <> "" Then
                            objP.UPDATE_POSHIS_REMARK(m_strPOSNoH, .p_strRemark)
                            InsertRemark()
                        Else
                            txtRemark.Text = Trim(.p_strRemark)
                        End If
                    End If
                End If
            End With
            txtIDItem.Focus()
            dg1.ClearSelection()
            Me.BringToFront()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub SetPayment()
        Try
            Dim dsD As DataSet
            Dim dtD As DataTable
            ' Payment needs an open transaction, and an empty txtID means nothing has been sold
            ' yet.
            If Trim(txtID.Text) = "" Then
                MsgBox("Detail Transaction not found", MsgBoxStyle.Information, "QuadeTo")
                txtIDItem.Focus()
                dg1.ClearSelection()
                Exit Sub
            End If
            Dim strItemIDTopUp As String = ""
            Dim dblTopUpValue As Double
            Dim dblTopUpTotal As Double
            ' The detail table is rebuilt from every grid row, so the payment form sees the
            ' quantities and prices currently on screen.
            dsD = pc_GetDSTemplate("S_POSDetail")
            If dg1.RowCount > 0 Then
                dtD = dsD.Tables(0)
                For i As Integer = 0 To dg1.RowCount - 1
                    dtD.Rows.Add()
                    dtD.Rows(i)("ItemID") = Trim(dg1.Item(1, i).Value)
                    dtD.Rows(i)("ItemName") = Trim(dg1.Item(2, i).Value)
                    dtD.Rows(i)("UOM") = Trim(dg1.Item(4, i).Value)
                    dtD.Rows(i)("Qty") = CType(dg1.Item(3, i).Value, Double)
                    dtD.Rows(i)("COGS") = CDbl(dg1.Item(9, i).Value)
                    dtD.Rows(i)("Price") = CDbl(dg1.Item(5, i).Value)
                    dtD.Rows(i)("TaxRate") = CDbl(dg1.Item(7, i).Value)
                    dtD.Rows(i)("TaxAmount") = CType(dg1.Item(8, i).Value, Double)
                    ' Subtotal is copied from the grid text as shown, for example "50,000", not
                    ' recomputed.
                    dtD.Rows(i)("Subtotal") = Trim(dg1.Item(6, i).Value)
                    dtD.Rows(i)("TopUpNo") = Trim(dg1.Item(10, i).Value)
                    ' The row whose item ID equals this fixed code switches payment to the other
                    ' path. If several rows match, the last one wins.
                    If Trim(dg1.Item(1, i).Value) = "00003854" Then
                        strItemIDTopUp = Trim(dg1.Item(1, i).Value)
                        dblTopUpValue = dg1.Item(3, i).Value
                        dblTopUpTotal = dtD.Rows(i)("Subtotal")
                    End If
                Next
            End If
            ' When that item is present, payment is opened with a fixed remark string, m_dblReqID
            ' and its subtotal as the amount.
            If strItemIDTopUp <> "" Then
                ' This path ignores the return value of SetFormPaymentPOS and passes no coupon. It
                ' passes m_dblReqID and the top-up subtotal instead.
                With frmTrn_POSPayment
                    .SetFormPaymentPOS(G_strUserID, dsD, m_strPOSNoH, CStr(m_dtPOSDate), _
                        m_strShiftID, m_strGroupMemberID, m_strGroupMemberName, m_strMemberID, m_strMemberName, _
                        "VOUCHER MIVEBEX", "", "", _
                        CType(m_dblReqID, String), _
                        dblTopUpTotal, "", "", "")
                    .ShowDialog()
                End With
            Else
                With frmTrn_POSPayment
                    ' Normal sales pass the typed remark and the active coupon, and the payment
                    ' form opens only if its setup call returns True.
                    If .SetFormPaymentPOS(G_strUserID, dsD, m_strPOSNoH, CStr(m_dtPOSDate), _
                        m_strShiftID, m_strGroupMemberID, m_strGroupMemberName, m_strMemberID, m_strMemberName, _
                        Trim(txtRemark.Text), "", "", _
                        "", _
                        0, "", G_CouponID, G_CouponNo) = True Then
                        .ShowDialog()
                    End If
                End With
            End If
            txtIDItem.Focus()
            dg1.ClearSelection()
            Me.BringToFront()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub SetTodaySales()
        Try
            With frmTrn_POSTodaySales
                ' The False argument is passed through to the today's-sales form, which opens only
                ' when setup succeeds.
                If .SetFormTodaySales(m_dtPOSDate, G_strUserID, G_strCashierNo, m_strShiftID, False) Then
                    .ShowDialog()
                End If
            End With
            txtIDItem.Focus()
            dg1.ClearSelection()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class

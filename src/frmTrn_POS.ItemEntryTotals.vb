' Adds scanned or typed items to the open sale held in grid dg1, keeps the subtotal and tax total
' in step, and logs each addition as a history record. GetItemData looks the item up, checks price
' and stock, then either merges it into a matching line or inserts a new one, and puts the touched
' line at row 0. It then calls InsertLastItemInfo and InsertTotal before writing the history row.
' Grid columns 1 to 10 hold item id, name, quantity, unit, unit price, line total, tax rate,
' per-unit tax, cost and top-up or bill reference, all as formatted strings that are parsed back
' with CDbl. Savedata_CancelTrans marks the current sale number's history as cancelled.
Partial Public Class frmTrn_POS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' pi_strTopUpNo goes to the item lookup and becomes the line reference. A non-empty
    ''' pi_strBPPReqId replaces that reference and makes pi_dblBPPAmount both price and cost. force
    ''' takes the first lookup row instead of opening the browse list when several rows match.
    ''' </summary>
    Sub GetItemData(Optional ByVal pi_strTopUpNo As String = "", Optional ByVal force As Boolean = False, _
                    Optional ByVal pi_strBPPReqId As String = "", Optional ByVal pi_dblBPPAmount As Double = 0)
        Dim clsM As New clsMaster
        Dim clsSys As New clsSystem
        Dim clsT As New clsTransaction
        Dim ds, DSH, dsStock As DataSet
        Dim dt, dtH As DataTable
        Dim i As Integer
        Dim isExist As Boolean
        Dim cogs, qtyDisc, qty, price, discnt, taxrate, taxamount As Double
        Dim is_cash_register As Boolean
        Dim cPOSNo, cRemark, cItemDesc As String
        Dim z, z2 As Integer

        ' Cash register mode is on only when the config value is exactly "1". An empty or any
        ' other value leaves it off, and while it is on the stock checks below are skipped.
        is_cash_register = False
        If Not clsM.GET_CONFIG_STR("CASH_REGISTER_MODE") = "" Then
            If clsM.GET_CONFIG_STR("CASH_REGISTER_MODE") = "1" Then
                is_cash_register = True
            Else
                is_cash_register = False
            End If
        End If

        Try
            If Trim(txtIDItem.Text) = "" Then Exit Sub
            ds = clsM.GET_ITEM_SALES(Trim(txtIDItem.Text), Trim(txtIDItem.Text), "", "", pi_strTopUpNo)

            ' With several matches and no force, only the browse list opens. The input box is not
            ' cleared because the reset at the end sits inside the Else.
            If ds.Tables(0).Rows.Count > 1 And force = False Then
                SetBrowseItem(Trim(txtIDItem.Text))
            Else

                dt = ds.Tables(0)
                If dt.Rows.Count > 0 Then
                    If pi_strBPPReqId = "" Then
                        ' A non-empty Product marks a payment point item. Such an item is accepted
                        ' only when a top-up number or bill request id comes with it.
                        If pi_strTopUpNo = "" And pc_FixNull(dt.Rows(0).Item("Product"), "") <> "" Then
                            MsgBox("Cannot insert Payment Point Item directly", MsgBoxStyle.Information, "QuadeTo")
                            txtIDItem.Focus()
                            clsM = Nothing
                            ds = Nothing
                            Exit Sub
                        End If
                    End If

                    price = dt.Rows(0).Item("SellingPrice")
                    ' A bill's line is charged the bill's amount, which the bill service is paid.
                    If pi_strBPPReqId <> "" Then price = pi_dblBPPAmount

                    ' A zero or negative price, including a zero bill amount, stops here before
                    ' any grid or sale-number change.
                    If price <= 0 Then
                        MsgBox("Sales price not found", MsgBoxStyle.Information, "QuadeTo")
                        txtIDItem.Focus()
                        clsM = Nothing
                        ds = Nothing
                        Exit Sub
                    End If

                    ' The first accepted item of a sale creates the sale number and its status, so
                    ' later history rows have a POSNo to refer to.
                    If m_strPOSNoH = "" Then
                        InsertNewPOSNo()
                        InsertStatus()
                    End If

                    isExist = False
                    ' A line matches only on the same item id with an empty reference column.
                    ' Top-up and bill lines therefore are never merged and always get their own
                    ' row. On a match, i keeps the found row index.
                    If dg1.RowCount > 0 Then
                        For i = 0 To dg1.RowCount - 1
                            If Trim(dg1.Item(1, i).Value) = Trim(dt.Rows(0).Item("ItemId")) And Trim(dg1.Item(10, i).Value) = "" Then
                                isExist = True
                                Exit For
                            End If
                        Next
                    End If

                    ' qtyDisc is the branch's available stock and stays 0 when no movement row
                    ' exists. So a STOCK item with no movement history is refused unless cash
                    ' register mode is on.
                    dsStock = clsSys.GET_LASTSTOCKMOVEMENT(G_strBranchID, Trim(dt.Rows(0).Item("ItemId")), False)
                    qtyDisc = 0
                    If dsStock.Tables(0).Rows.Count > 0 Then qtyDisc = pc_FixNull(dsStock.Tables(0).Rows(0)("QtyAvailable"), 0)

                    If isExist = True Then
                        If Trim(dt.Rows(0).Item("StatusItem")) = "STOCK" Then
                            ' The check covers the merged total: with 3 already on the line, 2
                            ' being added and 4 available, 4 < 5 and the addition is refused.
                            If is_cash_register = False And qtyDisc < dg1.Item(3, i).Value + CDbl(lblQty.Text) Then
                                MsgBox("Stock not enough for this item" & Chr(13) & "Stock Available : " & Format(qtyDisc, "#,##0"), MsgBoxStyle.Information, "QuadeTo")
                                txtIDItem.Focus()
                                clsM = Nothing
                                ds = Nothing
                                dsStock = Nothing
                                Exit Sub
                            End If

                        End If

                        ' Column 3 holds a formatted string. Adding a Double to it converts it to
                        ' a number, and the sum is formatted back.
                        dg1.Item(3, i).Value = Format(dg1.Item(3, i).Value + CDbl(lblQty.Text), "#,##0")

                        cPOSNo = dg1.Item(1, i).Value
                        cRemark = dg1.Item(2, i).Value
                        qty = dg1.Item(3, i).Value
                        cItemDesc = dg1.Item(4, i).Value
                        ' The merged line is moved to the top. Its first four columns are saved,
                        ' the row is removed, a row is appended, and every row shifts down by one.
                        dg1.Rows.RemoveAt(i)
                        i = 0
                        dg1.Rows.Add()
                        ' Copying from the bottom up keeps values from being overwritten before
                        ' they move. Row 0 keeps its old columns 5 to 10 until they are rewritten
                        ' after the If.
                        For z = dg1.Rows.Count - 1 To 1 Step -1
                            dg1.Item(1, z).Value = dg1.Item(1, z - 1).Value
                            dg1.Item(2, z).Value = dg1.Item(2, z - 1).Value
                            dg1.Item(3, z).Value = dg1.Item(3, z - 1).Value
                            dg1.Item(4, z).Value = dg1.Item(4, z - 1).Value
                            dg1.Item(5, z).Value = dg1.Item(5, z - 1).Value
                            dg1.Item(6, z).Value = dg1.Item(6, z - 1).Value
                            dg1.Item(7, z).Value = dg1.Item(7, z - 1).Value
                            dg1.Item(8, z).Value = dg1.Item(8, z - 1).Value
                            dg1.Item(9, z).Value = dg1.Item(9, z - 1).Value
                            dg1.Item(10, z).Value = dg1.Item(10, z - 1).Value
                        Next
                        dg1.Item(1, i).Value = Trim(cPOSNo)
                        dg1.Item(2, i).Value = Trim(cRemark)
                        dg1.Item(3, i).Value = Format(CDbl(qty), "#,##0")
                        dg1.Item(4, i).Value = Trim(cItemDesc)
                    Else

                        If Trim(dt.Rows(0).Item("StatusItem")) = "STOCK" Then
                            If is_cash_register = False And qtyDisc < CDbl(lblQty.Text) Then
                                MsgBox("Stock not enough for this item" & Chr(13) & "Stock Available : " & Format(qtyDisc, "#,##0"), MsgBoxStyle.Information, "QuadeTo")
                                txtIDItem.Focus()
                                clsM = Nothing
                                ds = Nothing
                                dsStock = Nothing
                                Exit Sub
                            End If
                        End If

                        ' A new line is built by the same shift-down, so the item always lands at
                        ' row 0.
                        i = 0
                        dg1.Rows.Add()
                        For z2 = dg1.Rows.Count - 1 To 1 Step -1
                            dg1.Item(1, z2).Value = dg1.Item(1, z2 - 1).Value
                            dg1.Item(2, z2).Value = dg1.Item(2, z2 - 1).Value
                            dg1.Item(3, z2).Value = dg1.Item(3, z2 - 1).Value
                            dg1.Item(4, z2).Value = dg1.Item(4, z2 - 1).Value
                            dg1.Item(5, z2).Value = dg1.Item(5, z2 - 1).Value
                            dg1.Item(6, z2).Value = dg1.Item(6, z2 - 1).Value
                            dg1.Item(7, z2).Value = dg1.Item(7, z2 - 1).Value
                            dg1.Item(8, z2).Value = dg1.Item(8, z2 - 1).Value
                            dg1.Item(9, z2).Value = dg1.Item(9, z2 - 1).Value
                            dg1.Item(10, z2).Value = dg1.Item(10, z2 - 1).Value
                        Next
                        dg1.Item(1, i).Value = Trim(dt.Rows(0).Item("ItemId"))
                        dg1.Item(2, i).Value = Trim(dt.Rows(0).Item("ItemName"))
                        dg1.Item(3, i).Value = Format(CDbl(lblQty.Text), "#,##0")
                        dg1.Item(4, i).Value = Trim(dt.Rows(0).Item("BaseUOM"))

                    End If
                    ' The price is stored rounded to a whole number. The line total multiplies the
                    ' parsed quantity and price: 2 × "1,500" gives "3,000".
                    dg1.Item(5, i).Value = Format(price, "#,##0")
                    dg1.Item(6, i).Value = Format(CDbl(dg1.Item(3, i).Value) * CDbl(dg1.Item(5, i).Value), "#,##0")

                    taxrate = 0 : taxamount = 0 : discnt = 0
                    ' For PPN items the price is treated as tax-inclusive at 10%. Price 11,000
                    ' gives a net of 11,000 × 100 / 110 = 10,000 and a per-unit tax of 1,000,
                    ' stored in column 8.
                    If dt.Rows(0).Item("PPN") = 1 Then
                        '10%
                        taxrate = 10
                        taxamount = CDbl(dg1.Item(5, i).Value) * 100 / (100 + taxrate)
                        discnt = taxamount * taxrate / 100
                    End If
                    dg1.Item(7, i).Value = Format(taxrate, "0.##")
                    dg1.Item(8, i).Value = Format(Math.Round(discnt), "#,##0")

                    ' A bill line's cost equals the bill amount; other items use the item's COGS,
                    ' or 0 when it is null.
                    If pi_strBPPReqId <> "" Then
                        cogs = pi_dblBPPAmount
                    Else
                        cogs = pc_FixNull(dt.Rows(0).Item("COGS"), 0)
                    End If
                    dg1.Item(9, i).Value = Format(cogs, "#,##0")

                    If pi_strBPPReqId <> "" Then
                        dg1.Item(10, i).Value = Trim(pi_strBPPReqId)
                    Else
                        dg1.Item(10, i).Value = Trim(pi_strTopUpNo)
                    End If

                    ' Both calls read row 0 after it is complete. The total is recomputed from the
                    ' whole grid each time.
                    InsertLastItemInfo(i)

                    InsertTotal()


                    ' Each call logs one history row with status "O". Its Qty and Subtotal use
                    ' only the quantity added now, not the merged line quantity.
                    DSH = pc_GetDSTemplate("S_POSHistory")
                    dtH = DSH.Tables(0)
                    dtH.Rows.Add()

                    dtH.Rows(0)("POSNo") = Trim(m_strPOSNoH)
                    dtH.Rows(0)("POSDate") = m_dtPOSDate
                    dtH.Rows(0)("POSDateTime") = m_dtPOSDateTimeH
                    dtH.Rows(0)("BranchId") = G_strBranchID
                    dtH.Rows(0)("CashierID") = G_strCashierNo
                    dtH.Rows(0)("ShiftID") = m_strShiftID
                    dtH.Rows(0)("UserID") = G_strUserID
                    dtH.Rows(0)("GroupMemberID") = m_strGroupMemberID
                    dtH.Rows(0)("GroupMemberName") = m_strGroupMemberName
                    dtH.Rows(0)("MemberID") = m_strMemberID
                    dtH.Rows(0)("MemberName") = m_strMemberName
                    dtH.Rows(0)("ItemID") = Trim(ds.Tables(0).Rows(0)("ItemId"))
                    dtH.Rows(0)("ItemName") = Trim(ds.Tables(0).Rows(0)("ItemName"))
                    dtH.Rows(0)("UOM") = Trim(ds.Tables(0).Rows(0)("BaseUOM"))
                    dtH.Rows(0)("Qty") = CDbl(lblQty.Text)
                    ' History COGS comes from the item row even for bill lines, whereas grid
                    ' column 9 holds the bill amount.
                    dtH.Rows(0)("COGS") = pc_FixNull(ds.Tables(0).Rows(0)("COGS"), 0)
                    dtH.Rows(0)("Price") = CDbl(dg1.Item(5, i).Value)

                    dtH.Rows(0)("TaxRate") = Format(taxrate, "0.##")
                    dtH.Rows(0)("TaxAmount") = Format(Math.Round(discnt), "#,##0")
                    dtH.Rows(0)("Subtotal") = CDbl(lblQty.Text) * CDbl(dg1.Item(5, i).Value)
                    dtH.Rows(0)("Status") = "O"
                    dtH.Rows(0)("POSType") = "POS"
                    dtH.Rows(0)("Remark") = Trim(txtRemark.Text)

                    If G_CouponNo <> "" Then
                        dtH.Rows(0)("CouponNo") = G_CouponNo
                        dtH.Rows(0)("CouponGroupID") = G_CouponID
                    End If
                    If pi_strBPPReqId <> "" Then
                        dtH.Rows(0)("TopUpNo") = Trim(pi_strBPPReqId)
                    Else
                        dtH.Rows(0)("TopUpNo") = Trim(pi_strTopUpNo)
                    End If
                    dtH = Nothing
                    clsT.INSERT_POS_HISTORY(DSH)
                Else
                    MsgBox("Barcode No / Item ID not found", MsgBoxStyle.Information, "QuadeTo")
                End If

                ' The input is reset for the next scan. The quantity label returns to 1 and the
                ' current-cell handler refreshes for the cleared selection.
                txtIDItem.Text = ""
                txtIDItem.Focus()

                dg1.ClearSelection()
                lblQty.Text = Format(1, "#,##0")
                dg1_CurrentCellChanged(dg1, Nothing)

                dt = Nothing
            End If

            clsM = Nothing
            ds = Nothing

        Catch ex As Exception
            clsM = Nothing
            ds = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub
    ''' <summary>
    ''' Shows the given row's id and name, its quantity, unit and line total, and a fresh
    ''' available-stock figure. Stock is 0 when the branch has no movement row.
    ''' </summary>
    Private Sub InsertLastItemInfo(ByVal pi_intR As Integer)
        Dim iStock As Double
        Dim objSys As New clsSystem

        Dim ds As DataSet
        Try
            iStock = 0
            ds = objSys.GET_LASTSTOCKMOVEMENT(G_strBranchID, Trim(dg1.Item(1, pi_intR).Value), False)
            If ds.Tables(0).Rows.Count > 0 Then iStock = ds.Tables(0).Rows(0)("QtyAvailable")

            lblLastItemDesc.Text = Trim(dg1.Item(1, pi_intR).Value) & " - " & Trim(dg1.Item(2, pi_intR).Value)
            lblLastItemQtyPrice.Text = Trim(dg1.Item(3, pi_intR).Value) & " " & Trim(dg1.Item(4, pi_intR).Value) & " = " & Format(CDbl(dg1.Item(6, pi_intR).Value), "#,##0") & " ; S = " & Format(iStock, "#,##0")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds the subtotal label by summing column 6 over all rows. It also sets m_TotTaxAmount
    ''' to per-unit tax × quantity per row, so 1,000 tax × 3 units adds 3,000. m_TotDiscAmount is
    ''' only reset to 0 here.
    ''' </summary>
    Private Sub InsertTotal()
        Dim i As Integer
        Dim t As Double
        Try
            t = 0
            m_TotTaxAmount = 0
            m_TotDiscAmount = 0
            For i = 0 To dg1.RowCount - 1
                t = t + CDbl(dg1.Item(6, i).Value)
                m_TotTaxAmount = m_TotTaxAmount + (CDbl(dg1.Item(8, i).Value) * CDbl(dg1.Item(3, i).Value))
            Next
            lblSubTotal.Text = Format(t, "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub
    ''' <summary>
    ''' Sends the current sale number m_strPOSNoH to the cancel update. Any error is shown in a
    ''' message box and not rethrown.
    ''' </summary>
    Sub Savedata_CancelTrans()
        Dim clsT As New clsTransaction

        Try
            clsT.UPDATE_POSHIS_CANCEL(m_strPOSNoH)

            clsT = Nothing

        Catch ex As Exception
            clsT = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub


End Class

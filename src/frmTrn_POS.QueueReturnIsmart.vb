' Runs the POS form's command actions and wires the first four function buttons: deleting a line,
' sales return, member payment, parking and restoring a queued sale, cancelling, goods receipt,
' payment-point and top-up entry, and exit. Each procedure works on the detail grid dg1, whose
' columns 1 to 10 hold item ID, name, qty, UOM, price, subtotal, tax rate, tax amount, COGS and
' top-up number. A non-blank column 10 marks a payment-point line, and every action checks it
' before changing or adding lines. The header fields (POS number, date, member) and the branch
' StsQueue setting are shared across procedures; the setting decides whether btn13 stays enabled
' after queue changes.
Imports QuadeTo.modPublic
Imports QuadeTo.modProcess
Imports System.Drawing.Printing
Imports System.Collections
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class frmTrn_POS

#Region "PROCEDURE"

    ''' <summary>
    ''' Removes the current grid line after confirmation and records the removal as a reversing POS
    ''' history row. It acts only while the grid has focus and a transaction ID exists.
    ''' </summary>
    Private Sub SetDeleteItem()
        Dim objTrans As New clsTransaction
        Dim dblQty As Double
        Dim dblPrice As Double
        Dim dblSubtotal As Double
        Dim dblCOGS As Double
        Dim dblTaxRate As Double
        Dim dblTaxAmount As Double

        Dim dsTopUp As DataSet
        Dim dsPOSHistory As DataSet

        Dim strItemID As String
        Dim strItemName As String
        Dim strUOM As String
        Dim dtTopUp As DataTable
        Try
            If m_blnDGFocus = True Then
                If Trim(txtID.Text) = "" Then
                    Exit Sub
                End If
                ' A transaction must keep at least one grid row, so deleting the only remaining
                ' row is refused.
                If dg1.Rows.Count = 1 Then
                    MsgBox("Last detail transaction cannot be deleted", vbInformation, "QuadeTo")
                    Exit Sub
                End If
                ' For a line with a top-up number, the top-up record is looked up. The delete is
                ' blocked only when that lookup returns a row; a top-up number with no stored
                ' record can still be deleted.
                If Trim(dg1.Item(10, dg1.CurrentRow.Index).Value) <> "" Then
                    dsTopUp = objTrans.GET_ISMART_TOPUP(Trim(dg1.Item(10, dg1.CurrentRow.Index).Value))
                    dtTopUp = dsTopUp.Tables(0)
                    If dtTopUp.Rows.Count > 0 Then
                        MsgBox("Payment Point Item cannot be deleted", vbInformation, "QuadeTo")
                        Exit Sub
                    End If
                    dtTopUp = Nothing
                End If

                ' All values are read before RemoveAt, because after removal CurrentRow no longer
                ' points at this line.
                strItemID = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
                strItemName = Trim(dg1.Item(2, dg1.CurrentRow.Index).Value)
                strUOM = Trim(dg1.Item(4, dg1.CurrentRow.Index).Value)
                dblQty = dg1.Item(3, dg1.CurrentRow.Index).Value
                dblPrice = dg1.Item(5, dg1.CurrentRow.Index).Value
                dblSubtotal = dg1.Item(6, dg1.CurrentRow.Index).Value
                dblTaxRate = dg1.Item(7, dg1.CurrentRow.Index).Value
                dblTaxAmount = dg1.Item(8, dg1.CurrentRow.Index).Value
                dblCOGS = dg1.Item(9, dg1.CurrentRow.Index).Value

                If MsgBox("Are You Sure To Delete Item : " & Trim(strItemID) & " - " & strItemName, vbQuestion + vbYesNo, "Delete Item POS") = vbYes Then
                    dg1.Rows.RemoveAt(dg1.CurrentRow.Index)
                    ' Totals are recalculated from the remaining rows before the history entry is
                    ' written.
                    Call InsertTotal()

                    ' The history row uses the S_POSHistory template, so it has the same columns
                    ' as a normal sale line. Qty and Subtotal are negated and price and tax are
                    ' kept. Example: deleting qty 2 with subtotal 30,000 writes Qty -2 and
                    ' Subtotal -30,000 under the same POS number.
                    dsPOSHistory = pc_GetDSTemplate("S_POSHistory")
                    With dsPOSHistory.Tables(0)
                        .Rows.Add()
                        .Rows(0).Item("POSNo") = Trim(m_strPOSNoH)
                        .Rows(0).Item("POSDate") = m_dtPOSDate
                        .Rows(0).Item("POSDateTime") = m_dtPOSDateTimeH
                        .Rows(0).Item("BranchId") = G_strBranchID
                        .Rows(0).Item("CashierID") = G_strCashierNo
                        .Rows(0).Item("ShiftID") = m_strShiftID
                        .Rows(0).Item("UserID") = G_strUserID
                        .Rows(0).Item("GroupMemberID") = m_strGroupMemberID
                        .Rows(0).Item("GroupMemberName") = m_strGroupMemberName
                        .Rows(0).Item("MemberID") = m_strMemberID
                        .Rows(0).Item("MemberName") = m_strMemberName
                        .Rows(0).Item("ItemID") = Trim(strItemID)
                        .Rows(0).Item("ItemName") = Trim(strItemName)
                        .Rows(0).Item("UOM") = Trim(strUOM)
                        .Rows(0).Item("Qty") = dblQty * -1
                        .Rows(0).Item("COGS") = dblCOGS
                        .Rows(0).Item("Price") = dblPrice
                        .Rows(0).Item("TaxRate") = dblTaxRate
                        .Rows(0).Item("TaxAmount") = dblTaxAmount
                        .Rows(0).Item("Subtotal") = dblSubtotal * -1
                        ' Status O and POSType POS tag the reversal as an open POS entry. TopUpNo
                        ' is left blank because top-up lines never reach this point.
                        .Rows(0).Item("Status") = "O"
                        .Rows(0).Item("POSType") = "POS"
                        .Rows(0).Item("Remark") = Trim(txtRemark.Text)
                        .Rows(0).Item("TopUpNo") = ""
                        ' Coupon fields are filled only when a coupon number is active; otherwise
                        ' they keep the template defaults.
                        If G_CouponNo <> "" Then
                            .Rows(0).Item("CouponNo") = G_CouponNo
                            .Rows(0).Item("CouponGroupID") = G_CouponID
                        End If
                    End With
                    objTrans.INSERT_POS_HISTORY(dsPOSHistory)
                End If

            End If
            txtIDItem.Focus()
            dg1.ClearSelection()
            Me.BringToFront()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Turns the current sale into a sales return. This needs approval from a second user, then the
    ''' return is saved, the return receipt is printed and the form is cleared.
    ''' </summary>
    Private Sub SetSalesReturn()
        Dim intCount As Integer
        Dim strPrinterCashier As String
        Try
            If Trim(txtID.Text) = "" Then
                Exit Sub
            End If

            ' Any line with a top-up number blocks the whole return. Unlike cancel and delete, no
            ' top-up lookup is made.
            If dg1.RowCount > 0 Then
                For intCount = 0 To dg1.RowCount - 1
                    If Trim(dg1.Item(10, intCount).Value) <> "" Then
                        MsgBox("Payment Point Item cannot be returned", vbInformation, "QuadeTo")
                        Exit Sub
                    End If
                Next
            End If


            With frm_Approval
                ' The approval dialog is shown only if SetFormApprove accepts the title. The
                ' approving user must also pass the Approve permission check for this form before
                ' anything is saved.
                If .SetFormApprove("Sales Return Approval") = True Then
                    .ShowDialog()
                    If .p_blnUserMasuk Then
                        If pc_IsUserValid(.P_strUserId, Me.Name, ProcessEnum.Enum_Approve, True) = False Then Exit Sub

                        If Savedata_SalesReturn() = True Then

                            ' Printing depends on the PrinterCashier user setting. With it blank,
                            ' the return is still saved and the form cleared, but only a warning
                            ' is shown instead of a receipt.
                            strPrinterCashier = My.Settings.PrinterCashier
                            If strPrinterCashier <> "" Then
                                pdReceiptSalesReturn.PrinterSettings.PrinterName = strPrinterCashier

                                pdReceiptSalesReturn.Print()
                                pdReceiptSalesReturn.Dispose()
                            Else
                                MsgBox("Receipt can not be printed" & vbCr & "Printer device not found", vbExclamation, "QuadeTo")
                            End If
                            Call InsertBlank()
                        End If
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")

        End Try
    End Sub

    ''' <summary>
    ''' Saves a payment for the given member and amount, then prints the standard receipt to the
    ''' cashier printer and clears the form. Nothing is printed or cleared when the save returns
    ''' False.
    ''' </summary>
    Public Sub SetMemberPayment(ByVal pi_strMemberID As String, ByVal pi_dblAmount As Double)
        Dim strPrinterCashier As String
        Try
            If Savedata_MemberPayment(pi_strMemberID, pi_dblAmount) = True Then

                strPrinterCashier = My.Settings.PrinterCashier
                If strPrinterCashier <> "" Then
                    pdReceipt.PrinterSettings.PrinterName = strPrinterCashier

                    pdReceipt.Print()
                    pdReceipt.Dispose()
                Else
                    MsgBox("Receipt can not be printed" & vbCr & "Printer device not found", vbExclamation, "QuadeTo")
                End If
                Call InsertBlank()
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the queue form for the current POS number, then refreshes the queue list and the state
    ''' of btn13.
    ''' </summary>
    Private Sub SetQueue()
        Dim objMaster As New clsMaster
        Dim dsSett As DataSet

        Try
            With frmTrn_POSQueue
                If .SetFormQueue(m_strPOSNoH) = True Then
                    .ShowDialog()
                End If
            End With

            txtIDItem.Focus()
            dg1.ClearSelection()
            Call InsertList()

            ' btn13 is disabled only when the branch group has StsQueue 0 and the queue list is
            ' empty. Example: StsQueue 0 with two queued sales keeps it enabled, while StsQueue 1
            ' keeps it enabled even with an empty list.
            btn13.Enabled = True
            dsSett = objMaster.GET_BRANCHGROUP_BYBRANCH(G_strBranchID)
            If dsSett.Tables(0).Rows.Count > 0 Then
                If dsSett.Tables(0).Rows(0).Item("StsQueue") = 0 Then
                    If lstQueue.Items.Count = 0 Then
                        btn13.Enabled = False
                    End If
                End If
            End If

            Me.BringToFront()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Reloads a parked sale into the form and returns True, or returns False for an empty POS
    ''' number or any error. The header comes from the queue history and the lines from the
    ''' history-to-POS query. The record is then marked open so it leaves the queue.
    ''' </summary>
    Public Function RestoreQueue(ByVal pi_strPosNoH As String) As Boolean
        Dim objTrans As New clsTransaction
        Dim objMaster As New clsMaster
        Dim dsPOSHis As DataSet
        Dim dsSett As DataSet
        Dim intI As Integer
        Dim dt1 As DataTable
        Dim dt2 As DataTable
        Dim intNo As Integer

        Try
            If pi_strPosNoH <> "" Then
                ' The form takes over this POS number, so later saves and history rows use it.
                m_strPOSNoH = pi_strPosNoH
                dsPOSHis = objTrans.GET_POSHISTORY_QUEUE(pi_strPosNoH, "", "", "", "")
                dt1 = dsPOSHis.Tables(0)
                ' Member and time fields are restored only when the queue query returns a row;
                ' otherwise the current values are kept.
                If dt1.Rows.Count > 0 Then
                    m_dtPOSDateTimeH = dt1.Rows(0).Item("POSDateTime")
                    m_strGroupMemberID = Trim(dt1.Rows(0).Item("GroupMemberID"))
                    m_strGroupMemberName = Trim(dt1.Rows(0).Item("GroupMemberName"))
                    m_strMemberID = Trim(dt1.Rows(0).Item("MemberID"))
                    m_strMemberName = Trim(dt1.Rows(0).Item("MemberName"))
                End If
                dt1 = Nothing

                intNo = 0
                dsPOSHis = objTrans.GET_POSHISTORY_TO_POS(pi_strPosNoH, "")
                dt2 = dsPOSHis.Tables(0)
                For intI = 0 To dt2.Rows.Count - 1
                    ' Only history rows with positive Qty become grid lines, so negative reversal
                    ' rows like those written by SetDeleteItem are not shown as items. intNo
                    ' counts only the added rows and serves as their grid index, which assumes the
                    ' grid starts empty.
                    If CDbl(dt2.Rows(intI).Item("Qty")) > 0 Then
                        dg1.Rows.Add()

                        dg1.Item(1, intNo).Value = Trim(dt2.Rows(intI).Item("ItemID"))

                        dg1.Item(2, intNo).Value = Trim(dt2.Rows(intI).Item("ItemName"))
                        ' Numbers are stored as formatted text. For example, qty 1234.6 becomes
                        ' "1,235" under "#,##0", and tax rate 10.5 stays "10.5" under "0.##".
                        dg1.Item(3, intNo).Value = Format(CDbl(dt2.Rows(intI).Item("Qty")), "#,##0")
                        dg1.Item(4, intNo).Value = Trim(dt2.Rows(intI).Item("UOM"))
                        dg1.Item(5, intNo).Value = Format(CDbl(dt2.Rows(intI).Item("Price")), "#,##0")
                        dg1.Item(6, intNo).Value = Format(CDbl(dt2.Rows(intI).Item("Subtotal")), "#,##0")
                        dg1.Item(7, intNo).Value = Format(CDbl(dt2.Rows(intI).Item("TaxRate")), "0.##")
                        dg1.Item(8, intNo).Value = Format(CDbl(dt2.Rows(intI).Item("TaxAmount")), "#,##0")
                        dg1.Item(9, intNo).Value = Format(CDbl(dt2.Rows(intI).Item("COGS")), "#,##0")

                        dg1.Item(10, intNo).Value = Trim(dt2.Rows(intI).Item("TopUpNo"))
                        intNo = intNo + 1
                    End If

                Next
                dt2 = Nothing

                ' intNo - 1 is the index of the last added line. It is -1 when no positive rows
                ' were found.
                Call InsertLastItemInfo(intNo - 1)
                Call InsertTotal()
                Call InsertRemark()

                ' The status is switched from queued to open only after the grid and totals are
                ' filled, so an exception during loading leaves the record queued.
                objTrans.UPDATE_POSHIS_QUEUETOOPEN(pi_strPosNoH)

                Call InsertList()

                btn13.Enabled = True
                dsSett = objMaster.GET_BRANCHGROUP_BYBRANCH(G_strBranchID)
                If dsSett.Tables(0).Rows.Count > 0 Then
                    If dsSett.Tables(0).Rows(0).Item("StsQueue") = 0 Then
                        If lstQueue.Items.Count = 0 Then
                            btn13.Enabled = False
                        End If
                    End If
                End If
                ' The cell-change handler is called directly with Nothing as its event argument,
                ' so its logic runs for the newly filled grid.
                dg1_CurrentCellChanged(dg1, Nothing)
                Me.BringToFront()
                RestoreQueue = True
            Else
                RestoreQueue = False
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            RestoreQueue = False
        End Try
    End Function

    ''' <summary>
    ''' Cancels the whole current sale after confirmation through Savedata_CancelTrans, then clears
    ''' the form. Cancelling is refused when any line's top-up number has a stored top-up record.
    ''' </summary>
    Public Sub SetCancelTransaction()
        Dim objTrans As New clsTransaction
        Dim dsTrans As DataSet
        Dim intCount As Integer
        Dim dtTopUp As DataTable
        Try
            If Trim(txtID.Text) = "" Then
                Exit Sub
            End If

            If dg1.RowCount > 0 Then
                For intCount = 0 To dg1.RowCount - 1
                    If Trim(dg1.Item(10, intCount).Value) <> "" Then
                        dsTrans = objTrans.GET_ISMART_TOPUP(Trim(dg1.Item(10, intCount).Value))
                        dtTopUp = dsTrans.Tables(0)

                        If dtTopUp.Rows.Count > 0 Then
                            MsgBox("Payment Point Item cannot be cancelled", vbInformation, "QuadeTo")
                            Exit Sub
                        End If
                        dtTopUp = Nothing
                    End If
                Next
            End If


            ' InsertBlank runs after Savedata_CancelTrans whether or not the save succeeded,
            ' because its result is not checked.
            If MsgBox("Are You Sure To Cancel This Sales? ", vbQuestion + vbYesNo, "QuadeTo") = vbYes Then
                Call Savedata_CancelTrans()

                Call InsertBlank()

            End If


            txtIDItem.Focus()
            dg1.ClearSelection()
            Me.BringToFront()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Shows the goods-receipt form maximized and modal, then returns focus to item entry.
    ''' </summary>
    Private Sub SetInputGR()

        Try
            With frmTrn_GoodRcv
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

    ''' <summary>
    ''' Adds a payment-point item through the BPP switch dialog. Only one payment-point line is
    ''' allowed per transaction, and this procedure has no error handler of its own.
    ''' </summary>
    Private Sub SetBPP()
        Dim intCount As Integer
        Dim dsItem As DataSet
        Dim objMaster As clsMaster

        If dg1.RowCount > 0 Then
            For intCount = 0 To dg1.RowCount - 1
                If Trim(dg1.Item(10, intCount).Value) <> "" Then
                    MsgBox("Only 1 Payment Point Per Transaction Allowed ", vbInformation, "QuadeTo")
                    Exit Sub
                End If
            Next
        End If

        With frmTrn_BPPSwitch
            ' The current member and member group are copied into the global member fields before
            ' the dialog opens.
            G_MemberGroupID = m_strGroupMemberID
            G_MemberGroupName = m_strGroupMemberName
            G_MemberID = m_strMemberID
            G_MemberName = m_strMemberName
            .WindowState = FormWindowState.Normal
            .BringToFront()

            .ShowDialog()

            ' Choosing the top-up option hands off to SetIsmart. Any other choice is looked up as
            ' a BPP product, and products of type RUMAHZAKAT or WATERBOM are not added here.
            If .p_strSelectedBPP = "ISMART TOPUP" Then
                SetIsmart()
            Else
                objMaster = New clsMaster
                dsItem = objMaster.GET_BPPPRODUCT("", .p_strBPPItemID)
                If dsItem.Tables(0).Rows.Count > 0 Then
                    If dsItem.Tables(0).Rows(0).Item("BPPType") <> "RUMAHZAKAT" Then
                        If dsItem.Tables(0).Rows(0).Item("BPPType") <> "WATERBOM" Then
                            If .p_strBPPItemID <> "" Then
                                ' The chosen item is entered with qty 1, and GetItemData receives
                                ' the request ID and amount from the dialog with an empty top-up
                                ' number.
                                txtIDItem.Text = .p_strBPPItemID
                                lblQty.Text = Format(1, "#,##0")

                                Call GetItemData("", True, .p_strReqID, .p_dblAmount)

                            End If
                        End If
                    End If
                End If
            End If

        End With
        txtIDItem.Focus()

    End Sub

    ''' <summary>
    ''' Adds a top-up item. It is allowed only when no line already carries a top-up number and the
    ''' system option row has a non-blank IsmartTerminalID; otherwise the activation form is shown
    ''' instead.
    ''' </summary>
    Private Sub SetIsmart()
        Dim objSystem As New clsSystem
        Dim dsOption As DataSet
        Dim intCount As Integer
        Dim strMac As String

        Try

            If dg1.RowCount > 0 Then
                For intCount = 0 To dg1.RowCount - 1
                    If Trim(dg1.Item(10, intCount).Value) <> "" Then
                        MsgBox("Only 1 Top Up Per Transaction Allowed ", vbInformation, "QuadeTo")
                        Exit Sub
                    End If
                Next
            End If

            dsOption = objSystem.GET_OPTION
            If dsOption.Tables(0).Rows.Count > 0 Then
                ' The Windows account name after the domain backslash and the first network
                ' adapter's physical address are read here.
                Dim identity As Security.Principal.WindowsIdentity
                Dim userName As String
                identity = Security.Principal.WindowsIdentity.GetCurrent
                userName = identity.Name.Substring(identity.Name.IndexOf("\") + 1)

                Dim AdapterList As System.Net.NetworkInformation.NetworkInterface()
                AdapterList = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
                strMac = AdapterList(0).GetPhysicalAddress.ToString()

                If dsOption.Tables(0).Rows(0).Item("IsmartTerminalID") <> "" Then
                    With frmTrn_POS_IsmartTopUp
                        .WindowState = FormWindowState.Normal
                        .BringToFront()

                        .ShowDialog()
                        ' An empty item ID from the dialog means nothing was chosen. Otherwise the
                        ' item is added with qty 1 and the dialog's top-up number, which ends up
                        ' in grid column 10.
                        If .p_strItemID <> "" Then
                            txtIDItem.Text = .p_strItemID
                            lblQty.Text = Format(1, "#,##0")

                            Call GetItemData(.p_strTopUpNo, True, "", 0)
                        End If
                    End With
                Else
                    Call SetActivationIsmart()
                End If
            Else
                Call SetActivationIsmart()
            End If

            txtIDItem.Focus()
            dg1.ClearSelection()
            Me.BringToFront()


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Shows the top-up activation dialog modally. It is reached when no terminal ID is configured.
    ''' </summary>
    Private Sub SetActivationIsmart()

        Try
            With frmTrn_POS_IsmartActivation
                .WindowState = FormWindowState.Normal
                .BringToFront()

                .ShowDialog()
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Closes the POS form after confirmation. Exit is refused while the grid has a transaction or
    ''' while any queued sale (status Q) exists for this branch and cashier.
    ''' </summary>
    Private Sub SetExit()
        Dim objTrans As New clsTransaction
        Dim dsTrans As DataSet
        Try
            If Trim(txtID.Text) <> "" Then
                MsgBox("Detail Transaction must be blank", vbInformation, "QuadeTo")
                dg1.Focus()
                Exit Sub
            End If

            dsTrans = objTrans.GET_POSHISTORY_QUEUE("", G_strBranchID, G_strCashierNo, "", "Q")
            If dsTrans.Tables(0).Rows.Count > 0 Then
                MsgBox("There is another queue transaction", vbInformation, "QuadeTo")

                txtIDItem.Focus()
                dg1.ClearSelection()
                Exit Sub
            End If


            If MsgBox("Are You Sure To Exit? ", vbQuestion + vbYesNo, "Exit POS") = vbYes Then
                Close()
                Dispose()
            End If

            objTrans = Nothing
            dsTrans = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            objTrans = Nothing
            dsTrans = Nothing
        End Try
    End Sub

#End Region

#Region "BUTTON"
    ''' <summary>
    ''' Opens member selection through SetMember.
    ''' </summary>
    Private Sub btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1.Click
        Try
            Call SetMember()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Works as a toggle. When the grid has focus, it returns focus to item entry and clears the
    ''' selection; otherwise it opens the item browser with an empty filter.
    ''' </summary>
    Private Sub btn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2.Click
        Try
            If m_blnDGFocus = True Then
                txtIDItem.Focus()
                dg1.ClearSelection()
            Else
                Call SetBrowseItem("")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Shows the price-check dialog modally, then returns focus to item entry.
    ''' </summary>
    Private Sub btn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn3.Click
        Try
            With frmTrn_POSCheckPrice
                .ShowDialog()
            End With

            txtIDItem.Focus()
            dg1.ClearSelection()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Runs the quantity-change action via SetChangeQtyF4.
    ''' </summary>
    Private Sub btn4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn4.Click
        Try
            Call SetChangeQtyF4()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region
End Class

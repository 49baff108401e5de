' Runs a bill-payment (BPP) dialog: the cashier picks a product, asks a SOAP service for the bill,
' and then either opens a modal payment window or pushes item lines into the main POS form. Load
' fills the product combo with two fixed entries and then the names from the product master.
' Changing the selection resets the input layout and clears the selected BPP type, so a new Search
' is needed. Search runs the Inquiry, records it with INSERTUPDATE_BPPPAYMENT, resolves sales
' items and may call OK itself. OK branches on the combo text to a helper or to a generic path
' that builds a one-row S_BPPDetail set, shows frmTrn_POSPayment and sends Commit. The form then
' closes and disposes itself, leaving its results in the public p_ fields.
Imports QuadeTo.ServiceBPP

Public Class frmTrn_BPPSwitch

    ''' <summary>
    ''' BPP type from the product master row matched in Search, sent as RefType in both Inquiry and
    ''' Commit. A combo change and Cancel set it back to "", and the top-up branch of OK sets it to
    ''' that entry's label.
    ''' </summary>
    Public p_strSelectedBPP As String = ""
    ''' <summary>
    ''' ID returned by a successful Inquiry. Commit sends it back as req.ID, and it is passed to the
    ''' payment form; the generic OK path clears it after payment.
    ''' </summary>
    Public p_strReqID As String
    ''' <summary>
    ''' Barcode as it stood when the Inquiry succeeded, so OK, Commit and setCoupon use the number
    ''' that was inquired and not text typed afterwards. setRZSuperQurban replaces it with the item
    ''' name.
    ''' </summary>
    Public p_strBarcode As String
    ''' <summary>
    ''' Sales item ID resolved from the service's first product code, or a fixed voucher ID set by
    ''' cboCms. When it is not empty, OK only closes the form on the generic path. After a generic
    ''' payment it may take m_strBPPItemID2.
    ''' </summary>
    Public p_strBPPItemID As String
    ''' <summary>
    ''' Sales item ID for the service's second product code. It stays "" when that code is empty or
    ''' "00", and setOM skips the second line in those cases.
    ''' </summary>
    Public p_strBPPItemID2 As String
    Public p_dblBPPPrice As Double
    Public p_dblBPPPrice2 As Double
    ''' <summary>
    ''' Parsed amount of the current payment. OK zeroes it on entry, and the generic and e-voucher
    ''' paths zero it again after the payment window closes.
    ''' </summary>
    Public p_dblAmount As Double
    Public p_custID As String

    ''' <summary>
    ''' Quantities from the Inquiry response for the first and second products. Search sets each one
    ''' only when the matching product code is present (and for the second, not "00"). setOM writes
    ''' them into the POS form's quantity label.
    ''' </summary>
    Public p_dblQty As Double
    Public p_dblQty2 As Double
    ''' <summary>
    ''' POS date and shift, filled at load by pc_GetPOSDateShift. Every detail row and every
    ''' payment-form call uses them.
    ''' </summary>
    Private m_dtBPPDate As Date
    Private m_strShiftID As String
    ''' <summary>
    ''' ItemID of the product master row that matches the combo text. It is sent as ProductID for
    ''' three BPP types and copied into p_strBPPItemID after a generic payment. It is not cleared on
    ''' a combo change, so a Search that finds no master row keeps the earlier value.
    ''' </summary>
    Private m_strBPPItemID2 As String

    ''' <summary>
    ''' The fixed entries are added before the master products, so index 0 is always the first fixed
    ''' entry. Names are trimmed because OK and SelectedIndexChanged compare the combo text exactly.
    ''' </summary>
    Private Sub frmTrn_BPPSwitch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim clsMs As New clsMaster
        Dim dsBPP As DataSet

        dsBPP = clsMs.GET_BPPPRODUCT("", "")

        Call pc_GetPOSDateShift(m_dtBPPDate, m_strShiftID)
        cboPayment.Items.Add("ISMART TOPUP")
        cboPayment.Items.Add("POS PAY (PAKET POS)")
        With dsBPP.Tables(0)
            If .Rows.Count > 0 Then
                For i As Integer = 0 To .Rows.Count - 1
                    cboPayment.Items.Add(Trim(.Rows(i).Item("Product")))
                Next
            End If
        End With

        ' Setting the index raises SelectedIndexChanged, which configures the inputs for the first
        ' entry before the form is shown.
        If cboPayment.SelectedIndex < 0 Then
            cboPayment.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Order of steps: find the master row for the chosen text, call Inquiry, keep the ID and
    ''' barcode, resolve up to two sales items, show the receipt and amount, record the inquiry,
    ''' then either run OK automatically or move focus to OK.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Dim clsMs As New clsMaster
        Dim dsBPP As DataSet
        Dim clsTrans As New clsTransaction
        Dim svc As New ServiceBPPSoapClient
        Try
            ' The combo text is the first filter, and only the first matching row is used. If no
            ' row matches, the type keeps the "" set by the combo change.
            dsBPP = clsMs.GET_BPPPRODUCT(cboPayment.Text, "")
            With dsBPP.Tables(0)
                If .Rows.Count > 0 Then
                    p_strSelectedBPP = Trim(.Rows(0).Item("BPPType"))
                    m_strBPPItemID2 = Trim(.Rows(0).Item("ItemID"))
                End If
            End With

            Me.Cursor = Cursors.WaitCursor

            ' Branch and user come from the globals. The barcode box becomes RefNo and the
            ' reference box becomes CustID.
            Dim req As New TBPPRequest
            req.BranchID = G_strBranchID
            req.UserID = G_strUserID
            req.RefType = p_strSelectedBPP
            req.RefNo = txtBarcode.Text
            req.CustID = txtRef.Text

            ' Only these types send the master item as ProductID; all others send an empty one.
            If p_strSelectedBPP = "RUMAHZAKAT" Or p_strSelectedBPP = "WATERBOM" Or p_strSelectedBPP = "CITILINK PAYMENT" Then
                req.ProductID = m_strBPPItemID2
            Else
                req.ProductID = ""
            End If
            ' G_CustID is set before the call, so it holds the typed reference even when the
            ' inquiry fails or throws.
            G_CustID = Trim(txtRef.Text)
            Dim rsp As TBPPResponse = svc.Inquiry(req)

            ' Result 0 is a failed inquiry. The form stays open for another try, and nothing is
            ' recorded. The amount of an earlier inquiry is cleared, so OK cannot pay that bill
            ' under the number now typed.
            If rsp.Result = 0 Then
                MsgBox("[" & rsp.Code & "] " & rsp.Message, MsgBoxStyle.Critical, "ERROR")
                txtAmount.Text = ""
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            p_strReqID = rsp.ID

            If p_strSelectedBPP = "WATERBOM" Or p_strSelectedBPP = "CITILINK_PAYMENT" Then
                Dim frmPOS As frmTrn_POS

                frmPOS = frmTrn_POS
                ' m_dblReqID takes CDbl of the service ID, so a non-numeric ID raises here and the
                ' Catch shows it. frmTrn_POS is the default form instance, and setting the local
                ' to Nothing only drops this reference.
                frmPOS.m_dblReqID = CDbl(p_strReqID)
                frmPOS = Nothing
            End If

            p_strBarcode = txtBarcode.Text

            ' Reset before the lookup so an item from an earlier search cannot trigger the
            ' automatic OK below, nor its second item reach setOM.
            p_strBPPItemID = ""
            p_strBPPItemID2 = ""
            ' Item lookups run only when the service returns a product code. Without one, both
            ' item IDs stay "" and the cashier has to press OK.
            If rsp.ProductID <> "" Then
                Dim dsItem As DataSet
                Dim dsManualItem As DataSet

                ' The service product code is the first filter of the sales-item lookup, and the
                ' first row's ItemId is taken.
                dsItem = clsMs.GET_ITEM_SALES(rsp.ProductID, "", "", "", "")
                With dsItem.Tables(0)
                    If .Rows.Count > 0 Then
                        p_strBPPItemID = Trim(.Rows(0).Item("ItemId"))
                        p_dblQty = rsp.Qty
                    Else
                        ' For the two CMS types a missing sales item gives no message. The receipt
                        ' and amount are still shown and the inquiry is still recorded.
                        If p_strSelectedBPP <> "CMS" And p_strSelectedBPP <> "CMS_H2H" Then
                            MsgBox("Item Not Found", MsgBoxStyle.Critical, "ERROR")
                        End If
                    End If
                End With

                If rsp.ProductID2 <> "" Then
                    dsManualItem = Nothing
                    ' A second code of "00" counts as no second item: its quantity is not stored
                    ' and no lookup runs.
                    If rsp.ProductID2 <> "00" Then
                        p_dblQty2 = rsp.Qty2
                        dsManualItem = clsMs.GET_ITEM_SALES(rsp.ProductID2, "", "", "", "")
                        With dsManualItem.Tables(0)
                            If .Rows.Count > 0 Then
                                p_strBPPItemID2 = Trim(.Rows(0).Item("ItemId"))
                            End If
                        End With
                    End If
                End If
            End If

            ' The service separates receipt lines with "|". Each one becomes a line break in the
            ' receipt box.
            txtReceipt.Text = rsp.Receipt.Replace("|", vbNewLine)
            ' The service amount may use a comma as the decimal mark. With a culture that reads
            ' "." as the decimal point, "150000,50" becomes "150000.50", then 150000.5, shown as
            ' "150,000.50". OK parses this formatted text back.
            txtAmount.Text = CDbl(rsp.Amount.Replace(",", ".")).ToString("#,##0.00")
            ' Every successful inquiry is recorded here, before any payment, with the raw amount
            ' string and the service status. Commit records the same ID again later.
            clsTrans.INSERTUPDATE_BPPPAYMENT(rsp.ID, req.RefType, req.RefNo, "", rsp.Amount, rsp.Status, req.BranchID, req.UserID, "", "", req.CustID)

            ' A resolved sales item makes Search finish the job through OK. On the generic path OK
            ' then just closes the form with the item ID set.
            If p_strBPPItemID <> "" Then
                Call btnOK_Click(btnOK, Nothing)
            Else
                btnOK.Focus()
            End If
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            txtAmount.Text = ""
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Leaves p_strSelectedBPP empty, the same value a combo change gives, so no type is left from
    ''' a search made earlier.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        p_strSelectedBPP = ""
        Close()
        Dispose()
    End Sub

    ''' <summary>
    ''' Fixed labels are checked first. Any other combo text falls to the generic branch, which pays
    ''' the amount found by Search.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim clsMs As New clsMaster
        Dim dsDt As DataSet
        Dim clsTrans As New clsTransaction
        Dim svc As New ServiceBPPSoapClient

        Try
            p_dblAmount = 0
            ' The top-up entry does no payment here: it only records the label as the selected
            ' type and closes.
            If cboPayment.Text = "ISMART TOPUP" Then
                p_strSelectedBPP = "ISMART TOPUP"
                Close()
                Dispose()
            ElseIf cboPayment.Text = "POS PAY (PAKET POS)" Then
                Call SetPOSPay()
                Close()
                Dispose()
            ElseIf cboPayment.Text = "VOUCHER WATERBOM" Then
                Call setWaterBom()
                Close()
                Dispose()
            ElseIf cboPayment.Text = "SUPERQURBAN KAMBING" Or cboPayment.Text = "SUPERQURBAN SAPI 1/7" Or _
                    cboPayment.Text = "SUPERQURBAN SAPI 1 EKOR" Then
                Call setRZSuperQurban()
                Close()
                Dispose()
            ElseIf cboPayment.Text = "OTOMONTIR" Then
                Call setCoupon()
                Call setOM()
                Close()
                Dispose()
            ElseIf cboPayment.Text = "E-VOUCHER BBM" Then
                Call CheckItem()
                Close()
                Dispose()
            Else
                ' Empty or unreadable amount text gives 0. A zero or negative amount leaves the
                ' form open with no message.
                Try
                    p_dblAmount = CDbl(txtAmount.Text)
                Catch ex As Exception
                    p_dblAmount = 0
                End Try
                If p_dblAmount > 0 Then
                    ' A resolved sales item means no payment window or Commit runs here. The form
                    ' closes with p_strBPPItemID and p_dblQty left for the code that opened it.
                    If p_strBPPItemID <> "" Then
                        Close()
                        Dispose()
                        Exit Sub
                    End If
                    ' One detail row holds the whole bill: Qty 1, Price and Subtotal both equal
                    ' the amount, with no tax or discount. For an amount of 150000 the row is Qty
                    ' 1, Price 150000, Subtotal 150000.
                    dsDt = pc_GetDSTemplate("S_BPPDetail")
                    With dsDt.Tables(0)
                        .Rows.Add()
                        .Rows(0).Item("BPPNo") = ""
                        .Rows(0).Item("BPPDate") = m_dtBPPDate
                        .Rows(0).Item("BPPProduct") = p_strSelectedBPP
                        .Rows(0).Item("BPPDescription") = p_strBarcode
                        .Rows(0).Item("Qty") = 1
                        .Rows(0).Item("Price") = p_dblAmount
                        .Rows(0).Item("TaxRate") = 0
                        .Rows(0).Item("TaxAmount") = 0
                        .Rows(0).Item("Subtotal") = p_dblAmount
                        .Rows(0).Item("Discount") = 0
                    End With
                    Dim frmPayment As frmTrn_POSPayment

                    ' This is the default instance of the payment form. SetFormPaymentPOS must
                    ' load the row and context before ShowDialog.
                    frmPayment = frmTrn_POSPayment
                    Call frmPayment.SetFormPaymentPOS(G_strUserID, dsDt, "", m_dtBPPDate, m_strShiftID, "", "", "", "", cboPayment.Text, _
                                                      p_strSelectedBPP, p_strBarcode, p_strReqID, p_dblAmount, "", "", "")
                    ' Modal. The service Commit is sent only when the payment window reports
                    ' p_blnPaymentDone. The payment is recorded only on Result 1. Another result
                    ' or an error from the commit is shown, and the dialog still closes.
                    frmPayment.ShowDialog()
                    If frmPayment.p_blnPaymentDone = True Then
                        Try
                            ' Commit reuses the inquiry's ID and type, the barcode kept at inquiry
                            ' time and the parsed amount. CustID is not set on this request.
                            Dim req As New TBPPRequest
                            req.BranchID = G_strBranchID
                            req.UserID = G_strUserID
                            req.RefType = p_strSelectedBPP
                            req.RefNo = p_strBarcode
                            req.ID = p_strReqID
                            req.Amount = p_dblAmount
                            Dim rsp As TBPPResponse = svc.Commit(req)
                            If rsp.Result = 1 Then
                                ' Records the commit under the same ID with the status Commit
                                ' returned. CustID is passed empty this time.
                                Call clsTrans.INSERTUPDATE_BPPPAYMENT(req.ID, req.RefType, req.RefNo, "", req.Amount, rsp.Status, req.BranchID, req.UserID, "", "", "")
                            Else
                                MsgBox("[" & rsp.Code & "] " & rsp.Message, MsgBoxStyle.Critical, "ERROR")
                            End If
                        Catch ex As Exception
                            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
                        End Try
                    End If
                    frmPayment = Nothing

                    ' pc_FixNull treats a Nothing master item as empty. A non-empty master item
                    ' replaces p_strBPPItemID once the payment is finished.
                    If pc_FixNull(m_strBPPItemID2, "") <> "" Then
                        p_strBPPItemID = m_strBPPItemID2
                    End If
                    ' Clears the request ID and amount in the public fields after the payment
                    ' finishes.
                    p_strReqID = ""
                    p_dblAmount = 0
                    Close()
                    Dispose()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Fills the three nominal labels. cboCms_SelectedIndexChanged maps these exact texts to an
    ''' amount and an item ID, so change both places together.
    ''' </summary>
    Private Sub setCboEVoucher()
        Try
            cboCms.Items.Clear()
            cboCms.Items.Add("E-VOUCHER BBM RP. 25.000")
            cboCms.Items.Add("E-VOUCHER BBM RP. 50.000")
            cboCms.Items.Add("E-VOUCHER BBM RP. 100.000")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")

        End Try
    End Sub
    ''' <summary>
    ''' Builds one detail row in which Qty comes from the reference box, while Price and Subtotal
    ''' both take the whole amount box. If either number fails to parse, the amount and the quantity
    ''' both become 0.
    ''' </summary>
    Private Sub setEVoucher()
        Dim iQty As Double
        Dim dsDt As DataSet
        Try
            Try
                p_dblAmount = CDbl(txtAmount.Text)
                iQty = CDbl(txtRef.Text)
            Catch ex As Exception
                p_dblAmount = 0
                iQty = 0
            End Try

            dsDt = pc_GetDSTemplate("S_BPPDetail")
            With dsDt.Tables(0)
                .Rows.Add()
                .Rows(0).Item("BPPNo") = ""
                .Rows(0).Item("BPPDate") = m_dtBPPDate
                .Rows(0).Item("BPPProduct") = p_strSelectedBPP
                .Rows(0).Item("BPPDescription") = txtBarcode.Text
                .Rows(0).Item("Qty") = iQty
                .Rows(0).Item("Price") = p_dblAmount
                .Rows(0).Item("TaxRate") = 0
                .Rows(0).Item("TaxAmount") = 0
                .Rows(0).Item("Subtotal") = p_dblAmount
                .Rows(0).Item("Discount") = 0

            End With
            Dim frmPayment As frmTrn_POSPayment

            frmPayment = frmTrn_POSPayment
            Call frmPayment.SetFormPaymentPOS(G_strUserID, dsDt, "", m_dtBPPDate, m_strShiftID, "", "", "", "", cboPayment.Text, _
                                                      p_strSelectedBPP, txtBarcode.Text, p_strReqID, p_dblAmount, "", "", "")
            frmPayment.ShowDialog()
            frmPayment = Nothing

            If pc_FixNull(m_strBPPItemID2, "") <> "" Then
                p_strBPPItemID = m_strBPPItemID2
            End If
            p_dblAmount = 0
            Close()
            Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")

        End Try
    End Sub
    ''' <summary>
    ''' Lists barcodes of T_Order_Pay rows with STATUS 0 whose trx_server date is the server's
    ''' current date, newest first. The combo is cleared only when rows come back, so with no rows
    ''' its earlier entries remain. Picking one copies it into the hidden barcode box.
    ''' </summary>
    Private Sub setCMSH2H()
        Dim dsCms As New DataSet
        Dim strSQL As String
        Try
            strSQL = "SELECT * FROM T_Order_Pay WHERE STATUS = 0 AND convert(date, trx_server, 11) = cast(getdate() as date) ORDER BY trx_server DESC"
            dsCms = da_GetDS(strSQL)
            With dsCms.Tables(0)
                If .Rows.Count > 0 Then
                    cboCms.Items.Clear()
                    For i As Integer = 0 To .Rows.Count - 1
                        cboCms.Items.Add(Trim(.Rows(i).Item("Barcode")))
                    Next
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the sales item whose name filter is the combo text, and the member from the global
    ''' member and group IDs. It then builds one detail row and a pipe-joined remark, and opens the
    ''' payment window with the type "RUMAHZAKAT".
    ''' </summary>
    Private Sub setRZSuperQurban()
        Dim dsDt, dsItem, dsMember As DataSet
        Dim clsMs As New clsMaster
        Dim strRemark As String
        Try
            dsItem = clsMs.GET_ITEM_SALES("", "", "", Trim(cboPayment.Text), "")
            dsMember = clsMs.GET_MEMBER(G_MemberID, "", G_MemberGroupID, "", "", "", "", "")
            If dsItem.Tables(0).Rows.Count > 0 Then
                dsDt = pc_GetDSTemplate("S_BPPDetail")
                With dsDt.Tables(0)
                    .Rows.Add()
                    .Rows(0).Item("BPPNo") = ""
                    .Rows(0).Item("BPPDate") = m_dtBPPDate
                    .Rows(0).Item("BPPProduct") = "SUPERQURBAN"
                    .Rows(0).Item("BPPDescription") = Trim(dsItem.Tables(0).Rows(0).Item("ItemName"))
                    ' The remark joins the member fields, the typed reference and the item name
                    ' with " | ".
                    strRemark = dsMember.Tables(0).Rows(0).Item("MemberID") & " | " & dsMember.Tables(0).Rows(0).Item("MemberName") & " | " & _
                                    dsMember.Tables(0).Rows(0).Item("BirthDate") & " | " & dsMember.Tables(0).Rows(0).Item("KTPNo") & " | " & _
                                    dsMember.Tables(0).Rows(0).Item("Address") & " | " & dsMember.Tables(0).Rows(0).Item("Phone") & " | " & _
                                    dsMember.Tables(0).Rows(0).Item("Phone") & " | " & dsMember.Tables(0).Rows(0).Item("Email") & " | " & _
                                    dsMember.Tables(0).Rows(0).Item("GroupMemberID") & " | " & Trim(txtRef.Text) & " | " & _
                                    Trim(dsItem.Tables(0).Rows(0).Item("ItemName"))

                    ' An empty barcode box means quantity 1; otherwise that box holds the
                    ' quantity. Subtotal is quantity × selling price, e.g. 2 × 3,000,000 =
                    ' 6,000,000, and that becomes p_dblAmount.
                    If Trim(txtBarcode.Text) = "" Then
                        .Rows(0).Item("Qty") = 1
                    Else
                        .Rows(0).Item("Qty") = CDbl(txtBarcode.Text)
                    End If
                    .Rows(0).Item("Price") = CDbl(dsItem.Tables(0).Rows(0).Item("SellingPrice"))
                    .Rows(0).Item("TaxRate") = 0
                    .Rows(0).Item("TaxAmount") = 0
                    .Rows(0).Item("Subtotal") = CDbl(.Rows(0).Item("Qty")) * CDbl(.Rows(0).Item("Price"))
                    .Rows(0).Item("Discount") = 0
                    p_dblAmount = CDbl(.Rows(0).Item("Subtotal"))
                    ' From here on p_strBarcode holds the item name, which the payment form
                    ' receives as the barcode.
                    p_strBarcode = Trim(dsItem.Tables(0).Rows(0).Item("ItemName"))
                End With
                Dim frmPayment As frmTrn_POSPayment

                frmPayment = frmTrn_POSPayment
                Call frmPayment.SetFormPaymentPOS(G_strUserID, dsDt, "", m_dtBPPDate, m_strShiftID, G_MemberGroupID, _
                                                  G_MemberGroupName, G_MemberID, G_MemberName, _
                                                  Trim(dsItem.Tables(0).Rows(0).Item("ItemName")), "RUMAHZAKAT", _
                                                  p_strBarcode, p_strReqID, _
                                                  p_dblAmount, strRemark, "", "")
                frmPayment.ShowDialog()
                frmPayment = Nothing
                ' Clears the inputs for the next entry and adds a blank line to the POS form.
                txtBarcode.Text = ""
                txtAmount.Text = ""
                txtBarcode.Focus()
                Me.BringToFront()
                frmTrn_POS.InsertBlank()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Puts the master item into the POS form with quantity 1. It passes the parsed amount as
    ''' GetItemData's fourth argument, where the other helpers pass 0, and puts the barcode in the
    ''' remark.
    ''' </summary>
    Private Sub setCitilink()
        Try
            With frmTrn_POS
                .txtIDItem.Text = m_strBPPItemID2
                .lblQty.Text = CDbl(1)
                .GetItemData("", False, "", CDbl(txtAmount.Text))
                .txtRemark.Text = Trim(txtBarcode.Text)
            End With



        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")

        End Try
    End Sub

    ''' <summary>
    ''' Puts the item resolved by Search into the POS form, with the barcode box read as a ticket
    ''' count. Empty or non-numeric text makes CDbl throw, and the message is shown.
    ''' </summary>
    Private Sub setWaterBom()
        Try
            With frmTrn_POS
                .txtIDItem.Text = p_strBPPItemID
                .lblQty.Text = CDbl(txtBarcode.Text)
                .GetItemData("", False, "", 0)
                .txtRemark.Text = "WATERBOM VIA PAYMENT POINT"
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")

        End Try
    End Sub
    ''' <summary>
    ''' Takes the item ID from a config entry keyed by the combo text. Price keeps the unit price
    ''' while Subtotal is unit × quantity: with 50000 and 3 tickets, Price is 50000 and Subtotal is
    ''' 150000. A blank box gives quantity 1, with Subtotal equal to the unit price.
    ''' </summary>
    Private Sub setWaterBoom()
        Dim dsDt, dsItem As DataSet
        Dim clsMs As New clsMaster
        Dim strItemID As String
        Dim dblQty As Double = 0
        Dim dblPrice As Double = 0
        Try
            strItemID = clsMs.GET_CONFIG_STR(Trim(cboPayment.Text))
            dsItem = clsMs.GET_ITEM_SALES(strItemID, "", "", "", "")
            If dsItem.Tables(0).Rows.Count > 0 Then
                dsDt = pc_GetDSTemplate("S_BPPDetail")
                With dsDt.Tables(0)
                    .Rows.Add()
                    .Rows(0).Item("BPPNo") = ""
                    .Rows(0).Item("BPPDate") = m_dtBPPDate
                    .Rows(0).Item("BPPProduct") = "VOUCHER WATERBOM"
                    .Rows(0).Item("BPPDescription") = Trim(dsItem.Tables(0).Rows(0).Item("ItemName"))
                    dblPrice = CDbl(dsItem.Tables(0).Rows(0).Item("SellingPrice"))
                    If txtBarcode.Text = "" Then
                        dblQty = 1
                    Else
                        ' Implicit conversion from the text; non-numeric text throws into the
                        ' Catch.
                        dblQty = txtBarcode.Text
                        dblPrice = dblPrice * dblQty
                    End If
                    .Rows(0).Item("Qty") = dblQty
                    .Rows(0).Item("Price") = CDbl(dsItem.Tables(0).Rows(0).Item("SellingPrice"))
                    .Rows(0).Item("TaxRate") = 0
                    .Rows(0).Item("TaxAmount") = 0
                    .Rows(0).Item("Subtotal") = dblPrice
                    .Rows(0).Item("Discount") = 0

                End With
                Dim frmPayment As frmTrn_POSPayment

                frmPayment = frmTrn_POSPayment
                Call frmPayment.SetFormPaymentPOS(G_strUserID, dsDt, "", m_dtBPPDate, m_strShiftID, "", "", "", "", "VOUCHER WATERBOM", "WATERBOM", "", p_strReqID, CDbl(dsDt.Tables(0).Rows(0).Item("Subtotal")), "", "", "")
                frmPayment.ShowDialog()
                frmPayment = Nothing
                txtBarcode.Text = ""
                txtAmount.Text = ""
                txtBarcode.Focus()
                dsDt = Nothing
                Me.BringToFront()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Requires a barcode and a non-zero amount. It then builds one "POSPAY" detail row with Qty 1,
    ''' where Price and Subtotal both take the typed amount, and shows the payment window.
    ''' </summary>
    Private Sub SetPOSPay()
        Dim dsDt As DataSet
        Try

            If Trim(txtBarcode.Text) = "" Then
                MsgBox("Please Scan/Input POSPay Receipt Barcode!", MsgBoxStyle.Information, "Cashier App")
                txtBarcode.Focus()
                Exit Sub
            End If

            If Trim(txtAmount.Text) = 0 Then
                MsgBox("Please Input POSPay Receipt Amount!", MsgBoxStyle.Information, "Cashier App")
                txtBarcode.Focus()
                Exit Sub
            End If

            dsDt = pc_GetDSTemplate("S_BPPDetail")
            With dsDt.Tables(0)
                .Rows.Add()
                .Rows(0).Item("BPPNo") = ""
                .Rows(0).Item("BPPDate") = m_dtBPPDate
                .Rows(0).Item("BPPProduct") = "POSPAY"
                .Rows(0).Item("BPPDescription") = txtBarcode.Text
                .Rows(0).Item("Qty") = 1
                .Rows(0).Item("Price") = CDbl(txtAmount.Text)
                .Rows(0).Item("TaxRate") = 0
                .Rows(0).Item("TaxAmount") = 0
                .Rows(0).Item("Subtotal") = CDbl(txtAmount.Text)
                .Rows(0).Item("Discount") = 0
            End With
            Dim frmPayment As frmTrn_POSPayment

            frmPayment = frmTrn_POSPayment
            Call frmPayment.SetFormPaymentPOS(G_strUserID, dsDt, "", m_dtBPPDate, m_strShiftID, "", "", "", "", "POS PAY (PAKET POS)", True, "", "", 0, "", "", "")
            frmPayment.ShowDialog()
            frmPayment = Nothing
            txtBarcode.Text = ""
            txtAmount.Text = ""
            txtBarcode.Focus()
            Me.BringToFront()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Each GetItemData call reads the item ID and quantity set just before it, so each pair is set
    ''' first. The second line is added only for a real second item, and the barcode becomes both
    ''' the coupon number and the order ID in the remark.
    ''' </summary>
    Private Sub setOM()
        Try
            With frmTrn_POS
                .txtIDItem.Text = p_strBPPItemID
                .lblQty.Text = p_dblQty
                .GetItemData("", False, "", 0)
                If p_strBPPItemID2 <> "" Then
                    If p_strBPPItemID2 <> "00" Then
                        .txtIDItem.Text = p_strBPPItemID2
                        .lblQty.Text = p_dblQty2
                        .GetItemData("", False, "", 0)
                    End If
                End If

                G_CouponNo = Trim(txtBarcode.Text)

                .txtRemark.Text = "OTOMONTIR - Order ID: " & Trim(txtBarcode.Text)
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")

        End Try
    End Sub
    ''' <summary>
    ''' Inserts a coupon only when the first group found has a name equal to the trimmed combo text.
    ''' The coupon number is the barcode kept at inquiry time. Create, POS and expiry dates use the
    ''' local clock, while EntryDate uses the server time.
    ''' </summary>
    Private Sub setCoupon()
        Dim dsCpn, dsDt As DataSet
        Dim clsMs As New clsMaster
        Try
            dsCpn = clsMs.GET_COUPONGROUP("", "", Trim(cboPayment.Text), "")
            If dsCpn.Tables(0).Rows.Count > 0 Then
                If Trim(cboPayment.Text) = Trim(dsCpn.Tables(0).Rows(0).Item("CouponGroupName")) Then
                    dsDt = pc_GetDSTemplate("M_Coupon")
                    With dsDt.Tables(0)
                        .Rows.Add()
                        .Rows(0).Item("CouponNo") = Trim(p_strBarcode)
                        .Rows(0).Item("CouponGroupID") = Trim(dsCpn.Tables(0).Rows(0).Item("CouponGroupID"))
                        .Rows(0).Item("CreateDate") = Date.Now
                        .Rows(0).Item("POSDate") = Date.Now
                        .Rows(0).Item("BranchID") = G_strBranchID
                        .Rows(0).Item("EntryUser") = G_strUserID
                        .Rows(0).Item("EntryDate") = pc_GetServerDateTime()
                        .Rows(0).Item("ExpireDate") = Date.Now
                    End With
                    G_CouponID = dsCpn.Tables(0).Rows(0).Item("CouponGroupID")
                    Call clsMs.INSERT_COUPON(dsDt)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")

        End Try
    End Sub
    ''' <summary>
    ''' Key code 13 is Enter, which acts like pressing OK.
    ''' </summary>
    Private Sub cboPayment_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Asc(e.KeyChar) = 13 Then
            btnOK_Click(sender, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Each entry sets its own layout. Every branch then clears the selected type and the receipt,
    ''' so a type from an earlier search never carries over to a new product.
    ''' </summary>
    Private Sub cboPayment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPayment.SelectedIndexChanged
        If cboPayment.Text = "ISMART TOPUP" Then
            Label2.Text = "Scan Barcode / Booking Code"
            Label3.Text = "Reference / Phone No"
            txtBarcode.Text = ""
            cboCms.Visible = False
            btnCMS.Visible = False
            txtBarcode.Visible = True
            txtBarcode.Enabled = False
            txtRef.Text = ""
            txtRef.Enabled = False
            txtAmount.Text = ""
            txtAmount.Enabled = False
            btnSearch.Enabled = False
            btnSearch.Visible = True
        ElseIf cboPayment.Text = "POS PAY (PAKET POS)" Then
            Label2.Text = "Scan Barcode / Booking Code"
            Label3.Text = "Reference / Phone No"
            txtBarcode.Enabled = True
            txtBarcode.Visible = True
            cboCms.Visible = False
            btnCMS.Visible = False
            txtRef.Text = ""
            txtRef.Enabled = False
            txtAmount.Enabled = True
            btnSearch.Enabled = False
            btnSearch.Visible = True
            txtBarcode.Text = ""
        ElseIf cboPayment.Text = "VOUCHER WATERBOM" Then

            Label2.Text = "Jumlah Tiket"
            Label3.Text = "Reference / Phone No"
            txtBarcode.Enabled = True
            txtBarcode.Visible = True
            cboCms.Visible = False
            btnCMS.Visible = False
            txtReceipt.Text = "VOUCHER WATERBOM"
            txtRef.Enabled = False
            txtAmount.Enabled = False
            btnSearch.Enabled = True
            btnSearch.Visible = True
            txtBarcode.Text = ""
        ElseIf cboPayment.Text = "SUPERQURBAN KAMBING" Or cboPayment.Text = "SUPERQURBAN SAPI 1/7" Or _
               cboPayment.Text = "SUPERQURBAN SAPI 1 EKOR" Then
            txtBarcode.Enabled = True
            txtBarcode.Visible = True
            txtRef.Enabled = True
            cboCms.Visible = False
            btnCMS.Visible = False
            txtAmount.Enabled = False
            btnSearch.Enabled = True
            btnSearch.Visible = True
            txtBarcode.Text = ""
        ElseIf cboPayment.Text = "OTOMONTIR" Then
            Label2.Text = "Scan Barcode / Booking Code"
            Label3.Text = "Reference / Phone No"
            txtBarcode.Enabled = True
            txtBarcode.Visible = True
            txtRef.Enabled = False
            cboCms.Visible = False
            btnCMS.Visible = False
            txtAmount.Enabled = False
            btnSearch.Enabled = True
            btnSearch.Visible = True
            txtBarcode.Text = ""
        ElseIf cboPayment.Text = "MULTI PAYMENT H2H" Then
            Label2.Text = "Scan Barcode / Booking Code"
            Label3.Text = "Reference / Phone No"
            txtBarcode.Enabled = True
            txtBarcode.Text = ""
            txtRef.Text = ""
            txtRef.Enabled = True
            txtAmount.Text = ""
            txtAmount.Enabled = False
            btnSearch.Enabled = True
            btnSearch.Visible = True
            cboCms.Visible = True
            cboCms.Width = 265
            btnCMS.Visible = True
            txtBarcode.Visible = False
            Call setCMSH2H()
        ElseIf cboPayment.Text = "E-VOUCHER BBM" Then
            Label2.Text = "Select Nominal Voucher"
            Label3.Text = "Qty"
            txtBarcode.Enabled = True
            txtBarcode.Text = ""
            txtRef.Text = ""
            txtRef.Enabled = True
            txtAmount.Text = ""
            txtAmount.Enabled = False
            btnSearch.Enabled = False
            btnSearch.Visible = False
            cboCms.Visible = True
            cboCms.Width = 400
            btnCMS.Visible = False
            txtBarcode.Visible = False
            Call setCboEVoucher()
        Else
            Label2.Text = "Scan Barcode / Booking Code"
            Label3.Text = "Reference / Phone No"
            txtBarcode.Visible = True
            cboCms.Visible = False
            btnCMS.Visible = False
            txtBarcode.Enabled = True
            txtRef.Text = ""
            txtRef.Enabled = True
            txtAmount.Text = ""
            txtAmount.Enabled = False
            btnSearch.Enabled = True
            btnSearch.Visible = True
            txtBarcode.Text = ""
        End If
        p_strSelectedBPP = ""
        txtReceipt.Text = ""
        If txtBarcode.Enabled = True Then
            txtBarcode.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter starts a search when Search is enabled, otherwise it moves to the amount box if that
    ''' is editable. When both are disabled, Enter does nothing.
    ''' </summary>
    Private Sub txtBarcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBarcode.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Enter
                    If btnSearch.Enabled = True Then
                        Call btnSearch_Click(btnSearch, Nothing)
                    Else
                        If txtAmount.Enabled = True Then
                            txtAmount.Focus()
                        End If
                    End If
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")

        End Try
    End Sub

    ''' <summary>
    ''' Starts MultiPayment.exe from the CMS folder under the application base directory, and does
    ''' nothing if the file is missing. If a process with that name is running, each one found is
    ''' killed and a Start follows each kill.
    ''' </summary>
    Private Sub btnCMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCMS.Click
        Dim CMSProc() As System.Diagnostics.Process = Process.GetProcessesByName("MultiPayment")
        Dim startInfo As System.Diagnostics.ProcessStartInfo
        Dim proc As System.Diagnostics.Process

        Try

            If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory + "CMS\MultiPayment.exe") Then
                startInfo = New System.Diagnostics.ProcessStartInfo()
                proc = New System.Diagnostics.Process()

                With startInfo
                    .UseShellExecute = True
                    .FileName = AppDomain.CurrentDomain.BaseDirectory + "CMS\MultiPayment.exe"
                    .WindowStyle = ProcessWindowStyle.Normal
                End With

                If CMSProc.Length = 0 Then
                    proc = System.Diagnostics.Process.Start(startInfo)
                ElseIf CMSProc.Length > 0 Then
                    For Each newProcess As Process In Process.GetProcesses
                        If newProcess.ProcessName = "MultiPayment" Then
                            newProcess.Kill()
                            proc = System.Diagnostics.Process.Start(startInfo)
                        End If
                    Next
                End If
            End If


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' For the multi-payment entry the chosen barcode fills the hidden barcode box. For vouchers,
    ''' each label sets the unit amount and a fixed item ID; a text matching none of the three
    ''' leaves both as they were.
    ''' </summary>
    Private Sub cboCms_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCms.SelectedIndexChanged
        If cboPayment.Text = "MULTI PAYMENT H2H" Then
            txtBarcode.Text = cboCms.Text
        ElseIf cboPayment.Text = "E-VOUCHER BBM" Then
            If cboCms.Text = "E-VOUCHER BBM RP. 25.000" Then
                txtAmount.Text = "25000"
                p_strBPPItemID = "vm0001"
            ElseIf cboCms.Text = "E-VOUCHER BBM RP. 50.000" Then
                txtAmount.Text = "50000"
                p_strBPPItemID = "vm0002"
            ElseIf cboCms.Text = "E-VOUCHER BBM RP. 100.000" Then
                txtAmount.Text = "100000"
                p_strBPPItemID = "vm0003"
            End If
            txtRef.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Puts the chosen voucher item into the POS form with the quantity from the reference box, and
    ''' marks the POS form's selected BPP. Empty or non-numeric quantity text throws into the Catch.
    ''' </summary>
    Private Sub CheckItem()
        Try
            With frmTrn_POS
                .txtIDItem.Text = p_strBPPItemID
                .lblQty.Text = CDbl(txtRef.Text)
                .GetItemData("", False, "", 0)
                .m_strSelectedBPP = "E-VOUCHER BBM"
                .txtRemark.Text = "E-VOUCHER BBM"
            End With


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")

        End Try
    End Sub
    Private Sub txtRef_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRef.KeyDown
        If txtRef.Text <> "" Then
            If cboPayment.Text = "E-VOUCHER BBM" Then
                ' The nominal's unit amount is set again first, so each key press shows unit ×
                ' quantity instead of multiplying the last result. Val reads only the leading
                ' number, so other text does not throw here.
                Call cboCms_SelectedIndexChanged(cboCms, Nothing)
                txtAmount.Text = Val(txtAmount.Text) * Val(txtRef.Text)

            End If
        End If

    End Sub
End Class

' Fills the item grids for a chosen goods receipt or purchase return, checks the invoice entry,
' and packs the form into five datasets to save a purchase invoice. The item grids dg2 and dg4 are
' filtered views of the in-memory item sets dsDataItemGR and dsDataItemPRet, keyed by the number
' held in txtIDdg1 or txtIDdg3. SaveData, in contrast, writes every row of those sets, so each
' grid shows one document at a time while the save covers all of them. IsValid returns False with
' a message at the first failed check, and SaveData does not call it itself. InsertTotalPerItem
' returns a line's cascaded discount and net amount through ByRef arguments.
Partial Public Class frmTrn_PurchInvDetail
    Inherits System.Windows.Forms.Form

#Region "Transaction Process"
    ''' <summary>
    ''' Rebuilds dg2 from scratch for the goods receipt number in txtIDdg1, showing only that
    ''' receipt's rows from dsDataItemGR.
    ''' </summary>
    Private Sub InsertGridGRItem()
        Dim intRow As Integer
        Dim aryRow() As DataRow
        Dim dblTotQty As Double
        Try

            ' Clearing first means each call replaces the grid contents, so picking another
            ' receipt never leaves rows from the previous one.
            dg2.Rows.Clear()

            ' The total is reset and shown before the early exit, so an empty selection still
            ' leaves the label at 0 rather than a stale sum.
            dblTotQty = 0
            lblTotQtyGR.Text = Format(dblTotQty, "#,##0")

            If Trim(txtIDdg1.Text) = "" Then Exit Sub
            'search
            aryRow = dsDataItemGR.Tables(0).Select("GRNo=" & pc_StrToSQL(Trim(txtIDdg1.Text)))
            ' Rows are written by position, so row intRow of the grid matches entry intRow of
            ' aryRow; this holds because the grid was cleared above. Column 0 is left untouched.
            If aryRow.Length > 0 Then
                For intRow = 0 To aryRow.Length - 1

                    dg2.Rows.Add()

                    dg2.Item(1, intRow).Value = Trim(aryRow(intRow)("ItemID"))
                    dg2.Item(2, intRow).Value = Trim(aryRow(intRow)("ItemName"))
                    ' The quantity is shown with no decimals, but the running total adds the raw
                    ' value, so fractional quantities are hidden per row yet still count in the
                    ' sum.
                    dg2.Item(3, intRow).Value = Format(aryRow(intRow)("Qty"), "#,##0")
                    ' A DBNull Qty cannot convert to Double and throws here, which ends the loop
                    ' and goes to the error message with the grid only partly filled.
                    dblTotQty += aryRow(intRow)("Qty")
                    dg2.Item(4, intRow).Value = Trim(aryRow(intRow)("UOM"))
                    dg2.Item(5, intRow).Value = Format(aryRow(intRow)("Price"), "#,##0.00")

                    dg2.Item(6, intRow).Value = Format(aryRow(intRow)("DiscRate1"), "0.00")
                    dg2.Item(7, intRow).Value = Format(aryRow(intRow)("DiscRate2"), "0.00")
                    dg2.Item(8, intRow).Value = Format(aryRow(intRow)("DiscAmount"), "#,##0.00")
                    dg2.Item(9, intRow).Value = Format(aryRow(intRow)("TotalAmount"), "#,##0.00")

                Next
            End If
            lblTotQtyGR.Text = Format(dblTotQty, "#,##0")

            ' The grid's current-cell handler is run directly with Nothing as its event arguments,
            ' so that handler must not depend on the EventArgs it receives.
            Call dg2_CurrentCellChanged(dg2, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Same rebuild as InsertGridGRItem, but for purchase returns: it fills dg4 from dsDataItemPRet
    ''' by the number in txtIDdg3. Return items carry one discount rate, so the grid has one column
    ''' fewer than dg2.
    ''' </summary>
    Private Sub InsertGridPRetItem()
        Dim intRow As Integer
        Dim aryRow() As DataRow
        Dim dblTotQty As Double
        Try

            dg4.Rows.Clear()

            dblTotQty = 0
            lblTotQtyPRet.Text = Format(dblTotQty, "#,##0")

            If Trim(txtIDdg3.Text) = "" Then Exit Sub
            'search
            aryRow = dsDataItemPRet.Tables(0).Select("PRetNo=" & pc_StrToSQL(Trim(txtIDdg3.Text)))
            If aryRow.Length > 0 Then
                For intRow = 0 To aryRow.Length - 1

                    dg4.Rows.Add()

                    dg4.Item(1, intRow).Value = Trim(aryRow(intRow)("ItemID"))
                    dg4.Item(2, intRow).Value = Trim(aryRow(intRow)("ItemName"))
                    dg4.Item(3, intRow).Value = Format(aryRow(intRow)("Qty"), "#,##0")
                    dblTotQty += aryRow(intRow)("Qty")
                    dg4.Item(4, intRow).Value = Trim(aryRow(intRow)("UOM"))
                    dg4.Item(5, intRow).Value = Format(aryRow(intRow)("Price"), "#,##0.00")

                    dg4.Item(6, intRow).Value = Format(aryRow(intRow)("DiscRate"), "0.00")
                    dg4.Item(7, intRow).Value = Format(aryRow(intRow)("DiscAmount"), "#,##0.00")
                    dg4.Item(8, intRow).Value = Format(aryRow(intRow)("TotalAmount"), "#,##0.00")

                Next
                ' This update sits inside the If, but the label was already set to 0 above, so a
                ' number with no matching rows still shows 0.
                lblTotQtyPRet.Text = Format(dblTotQty, "#,##0")
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure. Each failure shows a message,
    ''' moves focus to a field and returns False. Returns True only when all checks pass.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim objBPClass As New clsMaster
        Dim ds As DataSet
        Dim strMsgTitle As String = "Save Purchase Invoice Transaction"

        Try

            ' Both the supplier code and the name must be non-blank after trimming; either one
            ' empty rejects the entry.
            If Trim(txtSuppID.Text) = "" Or Trim(txtSuppName.Text) = "" Then
                MsgBox("Supplier must be filled", MsgBoxStyle.Information, strMsgTitle)
                txtSuppID.Focus()
                Return False
            End If
            ' An empty txtIDdg2 is taken to mean that no detail document was chosen, so focus goes
            ' to the goods receipt number field.
            If Trim(txtIDdg2.Text) = "" Then
                MsgBox("Detail Transaction not found", MsgBoxStyle.Information, strMsgTitle)
                txtGRNo.Focus()
                Return False
            End If
            ' The label text is parsed with CDbl, so thousand separators in the display format are
            ' accepted. A total of exactly 0 is rejected as well. Text that cannot be parsed
            ' throws, and the Catch returns False.
            If CDbl(lblCapTotalPInv.Text) <= 0 Then
                MsgBox("Total Amount Pur Inv must not be lower than 0", MsgBoxStyle.Information, strMsgTitle)
                txtGRNo.Focus()
                Return False
            End If


            objBPClass = Nothing
            ds = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            objBPClass = Nothing
            ds = Nothing
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Builds one invoice header plus GR header, GR item, return header and return item datasets
    ''' from blank templates, then hands all five to INSERT_PINV or UPDATE_PINV by form mode.
    ''' Returns that call's result, or False if the document is posted, the mode is neither Add nor
    ''' Edit, or any step throws.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim ds As DataSet
        Dim dsSvGRHD As DataSet
        Dim dsSvGRDT As DataSet
        Dim dsSvRetHD As DataSet
        Dim dsSvRetDT As DataSet
        Dim dsTmp As DataSet
        Dim intRow As Integer
        Dim objBPClass As New clsTransaction
        Dim blnResult As Boolean
        Dim strPrefixNo As String
        Dim strNewPInvNo As String
        Try
            Me.Cursor = Cursors.WaitCursor

            ds = pc_GetDSTemplate("T_PInv")
            dsSvGRHD = pc_GetDSTemplate("T_PInvGR")
            dsSvGRDT = pc_GetDSTemplate("T_PInvGRDetail")
            dsSvRetHD = pc_GetDSTemplate("T_PInvReturn")
            dsSvRetDT = pc_GetDSTemplate("T_PInvReturnDetail")

            ' In Add mode a new number is built from the branch, the literal "-PI-" and the server
            ' date as two-digit year and month. pc_GetTableAutoNo gets the table, column, 5 and
            ' that prefix, and its result is appended to the prefix. In Edit mode the number held
            ' by the form is reused.
            If m_FormMode = FormModeEnum.Enum_Add Then
                'Insert/Generate New No
                strPrefixNo = G_strBranchID & "-PI-" & Format(pc_GetServerDateTime, "yyMM")
                strNewPInvNo = strPrefixNo & _
                               pc_GetTableAutoNo("T_PInv", "PInvNo", 5, strPrefixNo)
            Else
                strNewPInvNo = m_strPInvNo
            End If

            'Check for Posted Data
            dsTmp = objBPClass.GET_PINV1("", "", strNewPInvNo, "", "", "", "", "")
            With dsTmp.Tables(0)
                If .Rows.Count > 0 Then
                    If .Rows(0)("StsPosted") = 1 Then
                        Me.Cursor = Cursors.Default
                        MsgBox("Cannot save, document is already posted!", MsgBoxStyle.Critical, "ERROR")
                        Return False
                    End If
                End If
            End With

            ' The header table gets exactly one row. Every write uses index 0, which assumes the
            ' template table comes back with no rows.
            With ds.Tables(0)
                .Rows.Add()
                .Rows(0)("PInvNo") = strNewPInvNo

                .Rows(0)("PInvDate") = dtpPInvDate.Value

                .Rows(0)("SupplierID") = Trim(txtSuppID.Text)
                .Rows(0)("SupplierName") = Trim(txtSuppName.Text)

                .Rows(0)("BranchID") = G_strBranchID
                .Rows(0)("BranchName") = G_strBranchNm

                .Rows(0)("NoInvSupplier1") = Trim(txtNoInvSupp.Text)
                .Rows(0)("NoInvTax") = Trim(txtNoInvTax.Text)

                .Rows(0)("TermOfPayment") = Trim(txtToP.Text)

                ' These totals are read back from the display labels, so the saved figures are
                ' whatever the form last computed and showed.
                .Rows(0)("TotalTransactionGR") = CDbl(lblCapTotalGR.Text)
                .Rows(0)("TotalTransactionPRet") = CDbl(lblCapTotalPRet.Text)

                .Rows(0)("MailerRefNo") = Trim(txtRefNo.Text)
                .Rows(0)("MailerBillNo") = Trim(txtBillNo.Text)

                .Rows(0)("BankID") = Trim(CStr(cboBank.SelectedValue))

                .Rows(0)("DiscRate") = CDbl(txtDiscRate.Text)
                .Rows(0)("DiscAmount") = CDbl(txtDiscAmount.Text)
                .Rows(0)("TaxRate") = CDbl(txtTaxRate.Text)
                .Rows(0)("TaxAmount") = CDbl(txtTaxAmount.Text)
                .Rows(0)("PPHRate") = CDbl(txtPPHRate.Text)
                .Rows(0)("PPHAmount") = CDbl(txtPPHAmount.Text)
                .Rows(0)("MailerCharge") = CDbl(txtMailerCharge.Text)
                .Rows(0)("BankCharge") = CDbl(txtBankCharge.Text)
                ' The invoice total is stored both as FinalAmountPInv and as FinalAmount, with
                ' FinalAmountDN fixed at 0, so FinalAmount equals the invoice total here.
                .Rows(0)("FinalAmountPInv") = CDbl(lblCapTotalPInv.Text)
                .Rows(0)("FinalAmountDN") = 0
                .Rows(0)("FinalAmount") = CDbl(lblCapTotalPInv.Text)

                .Rows(0)("Remark") = Trim(txtRemark.Text)

                ' The posted flag comes from the checkbox. Saving with it ticked makes the posted
                ' check above reject any later save of this number.
                .Rows(0)("StsPosted") = IIf(chkPosted.Checked, 1, 0)

                .Rows(0)("EntryUser") = G_strUserID
                .Rows(0)("EntryDate") = pc_GetServerDateTime()
                .Rows(0)("UpdateUser") = G_strUserID
                .Rows(0)("UpdateDate") = pc_GetServerDateTime()
                .Rows(0)("PostedUser") = G_strUserID
                .Rows(0)("PostedDate") = pc_GetServerDateTime()
            End With

            'GR Header
            If dg1.RowCount > 0 Then
                ' One header row per dg1 row. Writing to .Rows(intRow) after each Add works only
                ' because the template table starts empty, so row intRow is the one just added.
                ' The same pattern holds for the three loops below.
                With dsSvGRHD.Tables(0)
                    For intRow = 0 To dg1.RowCount - 1
                        .Rows.Add()
                        .Rows(intRow)("PInvNo") = strNewPInvNo
                        .Rows(intRow)("GRNo") = Trim(dg1.Item(1, intRow).Value)
                        .Rows(intRow)("GRDate") = CDate(dg1.Item(2, intRow).Value)
                        .Rows(intRow)("BranchID") = Trim(dg1.Item(3, intRow).Value)
                        .Rows(intRow)("BranchName") = Trim(dg1.Item(4, intRow).Value)
                        .Rows(intRow)("RefNo") = Trim(dg1.Item(5, intRow).Value)

                        .Rows(intRow)("DeliveryBy") = Trim(dg1.Item(6, intRow).Value)
                        .Rows(intRow)("VehicleNo") = Trim(dg1.Item(7, intRow).Value)
                        .Rows(intRow)("ReceiveBy") = Trim(dg1.Item(8, intRow).Value)
                        .Rows(intRow)("Remark") = Trim(dg1.Item(9, intRow).Value)

                        ' The tax-include flag is copied from column 17 as is, without conversion,
                        ' while the amounts from columns 10 to 16 go through CDbl.
                        .Rows(intRow)("StsTaxInclude") = dg1.Item(17, intRow).Value

                        .Rows(intRow)("TotalTransaction") = CDbl(dg1.Item(10, intRow).Value)
                        .Rows(intRow)("DiscRate") = CDbl(dg1.Item(11, intRow).Value)
                        .Rows(intRow)("DiscAmount") = CDbl(dg1.Item(12, intRow).Value)
                        .Rows(intRow)("DiscAmount1") = CDbl(dg1.Item(13, intRow).Value)
                        .Rows(intRow)("TaxRate") = CDbl(dg1.Item(14, intRow).Value)
                        .Rows(intRow)("TaxAmount") = CDbl(dg1.Item(15, intRow).Value)
                        .Rows(intRow)("FinalTotal") = CDbl(dg1.Item(16, intRow).Value)
                    Next
                End With
            End If

            'GR DT
            If dsDataItemGR.Tables(0).Rows.Count > 0 Then
                With dsSvGRDT.Tables(0)
                    For intRow = 0 To dsDataItemGR.Tables(0).Rows.Count - 1
                        .Rows.Add()
                        .Rows(intRow)("PInvNo") = strNewPInvNo
                        .Rows(intRow)("GRNo") = Trim(dsDataItemGR.Tables(0).Rows(intRow)("GRNo"))
                        .Rows(intRow)("ItemID") = Trim(dsDataItemGR.Tables(0).Rows(intRow)("ItemID"))
                        .Rows(intRow)("ItemName") = Trim(dsDataItemGR.Tables(0).Rows(intRow)("ItemName"))
                        .Rows(intRow)("UOM") = Trim(dsDataItemGR.Tables(0).Rows(intRow)("UOM"))
                        .Rows(intRow)("Qty") = CDbl(dsDataItemGR.Tables(0).Rows(intRow)("Qty"))
                        .Rows(intRow)("Price") = CDbl(dsDataItemGR.Tables(0).Rows(intRow)("Price"))
                        .Rows(intRow)("DiscRate1") = CDbl(dsDataItemGR.Tables(0).Rows(intRow)("DiscRate1"))
                        .Rows(intRow)("DiscRate2") = CDbl(dsDataItemGR.Tables(0).Rows(intRow)("DiscRate2"))
                        .Rows(intRow)("DiscAmount") = CDbl(dsDataItemGR.Tables(0).Rows(intRow)("DiscAmount"))
                        ' The source column TotalAmount is stored under the name Total in the save
                        ' template.
                        .Rows(intRow)("Total") = CDbl(dsDataItemGR.Tables(0).Rows(intRow)("TotalAmount"))

                    Next
                End With
            End If

            'RM Header
            If dg3.RowCount > 0 Then
                With dsSvRetHD.Tables(0)
                    For intRow = 0 To dg3.RowCount - 1
                        .Rows.Add()
                        .Rows(intRow)("PInvNo") = strNewPInvNo
                        .Rows(intRow)("PRetNo") = Trim(dg3.Item(1, intRow).Value)
                        .Rows(intRow)("PRetDate") = CDate(dg3.Item(2, intRow).Value)
                        .Rows(intRow)("BranchID") = Trim(dg3.Item(3, intRow).Value)
                        .Rows(intRow)("BranchName") = Trim(dg3.Item(4, intRow).Value)

                        ' A return need not refer to a goods receipt. When column 5 is blank, GRNo
                        ' and GRDate are not set and keep the template defaults. The date is
                        ' tested through column 5 as well, so a blank number never reaches CDate
                        ' on column 6.
                        If dg3.Item(5, intRow).Value <> "" Then
                            .Rows(intRow)("GRNo") = Trim(dg3.Item(5, intRow).Value)
                        End If
                        If dg3.Item(5, intRow).Value <> "" Then
                            .Rows(intRow)("GRDate") = CDate(dg3.Item(6, intRow).Value)
                        End If

                        .Rows(intRow)("Remark") = Trim(dg3.Item(7, intRow).Value)
                        .Rows(intRow)("Amount") = CDbl(dg3.Item(8, intRow).Value)
                        .Rows(intRow)("DiscRate") = CDbl(dg3.Item(9, intRow).Value)
                        .Rows(intRow)("DiscAmount") = CDbl(dg3.Item(10, intRow).Value)
                        .Rows(intRow)("DiscAmount1") = CDbl(dg3.Item(11, intRow).Value)
                        .Rows(intRow)("TaxRate") = CDbl(dg3.Item(12, intRow).Value)
                        .Rows(intRow)("TaxAmount") = CDbl(dg3.Item(13, intRow).Value)
                        .Rows(intRow)("FinalTotal") = CDbl(dg3.Item(14, intRow).Value)
                    Next
                End With
            End If

            'PRD DT
            If dsDataItemPRet.Tables(0).Rows.Count > 0 Then
                With dsSvRetDT.Tables(0)
                    For intRow = 0 To dsDataItemPRet.Tables(0).Rows.Count - 1
                        .Rows.Add()
                        .Rows(intRow)("PInvNo") = strNewPInvNo
                        .Rows(intRow)("PRetNo") = Trim(dsDataItemPRet.Tables(0).Rows(intRow)("PRetNo"))
                        .Rows(intRow)("ItemID") = Trim(dsDataItemPRet.Tables(0).Rows(intRow)("ItemID"))
                        .Rows(intRow)("ItemName") = Trim(dsDataItemPRet.Tables(0).Rows(intRow)("ItemName"))
                        .Rows(intRow)("UOM") = Trim(dsDataItemPRet.Tables(0).Rows(intRow)("UOM"))
                        .Rows(intRow)("Qty") = CDbl(dsDataItemPRet.Tables(0).Rows(intRow)("Qty"))
                        .Rows(intRow)("Price") = CDbl(dsDataItemPRet.Tables(0).Rows(intRow)("Price"))
                        .Rows(intRow)("DiscRate") = CDbl(dsDataItemPRet.Tables(0).Rows(intRow)("DiscRate"))
                        .Rows(intRow)("DiscAmount") = CDbl(dsDataItemPRet.Tables(0).Rows(intRow)("DiscAmount"))
                        .Rows(intRow)("Total") = CDbl(dsDataItemPRet.Tables(0).Rows(intRow)("TotalAmount"))
                    Next
                End With
            End If

            ' Only Add and Edit call the data layer. Any other mode leaves blnResult at False, so
            ' the method returns False with no message.
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    blnResult = objBPClass.INSERT_PINV(ds, dsSvGRHD, dsSvGRDT, dsSvRetHD, dsSvRetDT)
                Case FormModeEnum.Enum_Edit
                    blnResult = objBPClass.UPDATE_PINV(ds, dsSvGRHD, dsSvGRDT, dsSvRetHD, dsSvRetDT)
            End Select

            objBPClass = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default
            Return blnResult
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            objBPClass = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default
            Return False
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Computes a line's discount and net amount with two cascaded percentage discounts and writes
    ''' them back through the ByRef arguments. Example: qty 10 and price 1000 give gross 10000;
    ''' rate1 10 takes 1000 and leaves 9000; rate2 5 takes 5% of 9000, which is 450; the outputs are
    ''' discount 1450 and total 8550.
    ''' </summary>
    Private Sub InsertTotalPerItem(ByVal pi_dblQty As Double, _
                                   ByVal pi_dblPrice As Double, _
                                   ByVal pi_dblDiscRate1 As Double, _
                                   ByVal pi_dblDiscRate2 As Double, _
                                   ByRef pi_dblDiscAmount As Double, _
                                   ByRef pi_dblTotAmount As Double)
        Dim dblTotGross As Double
        Dim dblTotDiscAmt As Double
        Dim dblTotNetB4Tax As Double
        Dim dblSubTotalNetAmt As Double

        Try
            dblTotNetB4Tax = 0
            dblTotGross = 0
            dblTotDiscAmt = 0
            dblSubTotalNetAmt = 0

            dblTotGross = (pi_dblQty * pi_dblPrice)
            dblTotNetB4Tax = (pi_dblQty * pi_dblPrice)

            ' The second rate applies to the amount left after the first. When rate1 is 0 or
            ' negative, that amount stays equal to gross, so rate2 then applies to the full gross.
            If pi_dblDiscRate1 > 0 Then
                dblTotDiscAmt = dblTotNetB4Tax * (pi_dblDiscRate1 / 100)
                dblTotNetB4Tax = dblTotGross - dblTotDiscAmt
            End If
            ' Rates of 0 or below are skipped, so a negative rate never adds to the discount.
            If pi_dblDiscRate2 > 0 Then
                dblTotDiscAmt += dblTotNetB4Tax * (pi_dblDiscRate2 / 100)
            End If
            dblSubTotalNetAmt = dblTotGross - dblTotDiscAmt
            ' The outputs are assigned only at the end, so a failure earlier leaves the caller's
            ' values unchanged.
            pi_dblDiscAmount = dblTotDiscAmt
            pi_dblTotAmount = dblSubTotalNetAmt
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class

' Saves a sales invoice form and keeps its on-screen totals in step with its grids. SaveData
' builds five template datasets and passes them together to one insert or update call, chosen by
' the form mode. The five hold the header, delivery orders from dg1, their items from
' dsDataItemDO, returns from dg3, and their items from dsDataItemSRet. InsertTotal writes the tax
' and total labels that SaveData later reads back with CDbl, so the totals have to be refreshed
' before a save. The current-cell handlers copy the selected row's key into text boxes, and
' btnEdit_Click depends on txtIDdg2 being filled.
Imports QuadeTo.clsTransaction
Imports QuadeTo.modPublic
Imports System.Data.SqlClient

Partial Public Class frmTrn_SalesInvDetail
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the insert or update call reports success. It returns False when the
    ''' invoice is already posted, when an exception is caught (after its message is shown), or when
    ''' the form mode is neither add nor edit, because p_blnResult then keeps its default False.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim strTrxNo As String
        Dim dsT_SInv As DataSet, objT_SInv As DataTable
        Dim dsT_SInvDO As DataSet, objT_SInvDO As DataTable
        Dim dsT_SInvDODetail As DataSet, objT_SInvDODetail As DataTable
        Dim dsT_SInvReturn As DataSet, objT_SInvReturn As DataTable
        Dim dsT_SInvReturnDetail As DataSet, objT_SInvReturnDetail As DataTable
        Dim dsObj As DataSet, objObj As DataTable
        Dim p_blnResult As Boolean
        Dim l_intCtr As Integer
        Dim l_objTrans As New clsTransaction
        Dim strSInvHead As String
        Try
            Cursor = Cursors.WaitCursor
            ' Rows are added below and then addressed by index from 0. This needs the first table
            ' of each template to start with no rows, so that each new row's index matches the
            ' loop counter.
            dsT_SInv = pc_GetDSTemplate("T_SInv")
            dsT_SInvDO = pc_GetDSTemplate("T_SInvDO")
            dsT_SInvDODetail = pc_GetDSTemplate("T_SInvDODetail")
            dsT_SInvReturn = pc_GetDSTemplate("T_SInvReturn")
            dsT_SInvReturnDetail = pc_GetDSTemplate("T_SInvReturnDetail")
            If m_FormMode = FormModeEnum.Enum_Add Then
                ' In add mode the prefix is the branch ID, "-SI-", and the server date as
                ' two-digit year and month. pc_GetTableAutoNo then supplies the counter for that
                ' prefix, with 5 passed as its width argument.
                strSInvHead = G_strBranchID & "-SI-" & Format(pc_GetServerDateTime, "yyMM")
                strTrxNo = strSInvHead & _
                      pc_GetTableAutoNo("T_SInv", "SInvNo", 5, strSInvHead)
            Else
                strTrxNo = m_strSInvNo
            End If
            ' Looks the number up so that an invoice already marked posted is not overwritten. In
            ' add mode a newly generated number normally finds no row, so the check matters mostly
            ' when editing.
            dsObj = l_objTrans.GET_SINV1("", "", strTrxNo, "", "", "", "", "")
            objObj = dsObj.Tables(0)
            If objObj.Rows.Count > 0 Then
                ' The comparison with 1 is late-bound. Any other value, including 0, lets the save
                ' go on.
                If objObj.Rows(0)("StsPosted") = 1 Then
                    Cursor = Cursors.Default
                    MsgBox("Cannot save, document is already posted!", MsgBoxStyle.Critical, "ERROR")
                    Return False
                End If
            End If
            objObj = Nothing
            objT_SInv = dsT_SInv.Tables(0)
            ' The header table gets exactly one row. Label values formatted by InsertTotal are
            ' turned back into numbers with CDbl, which accepts the group separators from
            ' "#,##0.##". A label or text box that cannot be converted throws, and the Catch
            ' returns False.
            objT_SInv.Rows.Add()
            objT_SInv.Rows(0)("SInvNo") = strTrxNo
            objT_SInv.Rows(0)("SInvDate") = Me.dtpSInvDate.Value
            objT_SInv.Rows(0)("DueDate") = Me.dtpDueDate.Value
            objT_SInv.Rows(0)("CustomerID") = Trim(Me.txtCustID.Text)
            objT_SInv.Rows(0)("CustomerName") = Trim(Me.txtCustName.Text)
            objT_SInv.Rows(0)("BranchID") = Trim(Me.txtBranchID.Text)
            objT_SInv.Rows(0)("BranchName") = Trim(Me.txtBranchName.Text)
            objT_SInv.Rows(0)("TotalTransactionDO") = CDbl(Me.lblCapTotalDO.Text)
            objT_SInv.Rows(0)("TotalTransactionSRet") = CDbl(Me.lblCapTotalSRet.Text)
            objT_SInv.Rows(0)("DeliveryFee") = CDbl(Me.txtDeliveryFee.Text)
            objT_SInv.Rows(0)("FinalAmountSInv") = CDbl(Me.lblCapTotalSInv.Text)
            ' FinalAmountCN is fixed at 0, so FinalAmount always equals FinalAmountSInv.
            objT_SInv.Rows(0)("FinalAmountCN") = 0
            objT_SInv.Rows(0)("FinalAmount") = CDbl(Me.lblCapTotalSInv.Text)
            objT_SInv.Rows(0)("Remark") = Trim(Me.txtRemark.Text)
            objT_SInv.Rows(0)("StsPosted") = IIf(chkPosted.Checked, 1, 0)
            objT_SInv.Rows(0)("TaxRate") = CDbl(Me.txtTaxRate.Text)
            objT_SInv.Rows(0)("TaxAmount") = CDbl(Me.txtTaxAmount.Text)
            objT_SInv.Rows(0)("EntryUser") = G_strUserID
            ' Entry, update and posted audit fields all get the current user and a fresh server
            ' time on every save, edits included. The posted fields are filled even when chkPosted
            ' is unchecked. Each pc_GetServerDateTime call is separate, so the times can differ
            ' slightly.
            objT_SInv.Rows(0)("EntryDate") = pc_GetServerDateTime()
            objT_SInv.Rows(0)("UpdateUser") = G_strUserID
            objT_SInv.Rows(0)("UpdateDate") = pc_GetServerDateTime()
            objT_SInv.Rows(0)("PostedUser") = G_strUserID
            objT_SInv.Rows(0)("PostedDate") = pc_GetServerDateTime()
            objT_SInv = Nothing
            ' Columns 1 to 13 of dg1 map to the delivery order fields. Column 0 holds the row
            ' number written by dg1_RowPrePaint, and column 14 holds the tax-include flag read in
            ' dg1_CurrentCellChanged; neither is saved.
            If dg1.RowCount > 0 Then
                objT_SInvDO = dsT_SInvDO.Tables(0)
                For l_intCtr = 0 To dg1.RowCount - 1
                    objT_SInvDO.Rows.Add()
                    objT_SInvDO.Rows(l_intCtr)("SInvNo") = strTrxNo
                    objT_SInvDO.Rows(l_intCtr)("DONo") = Trim(dg1.Item(1, l_intCtr).Value)
                    ' A cell that CDate or CDbl cannot convert raises an exception. The Catch then
                    ' reports it and returns False before anything is written.
                    objT_SInvDO.Rows(l_intCtr)("DODate") = CDate(dg1.Item(2, l_intCtr).Value)
                    objT_SInvDO.Rows(l_intCtr)("RefNo") = Trim(dg1.Item(3, l_intCtr).Value)
                    objT_SInvDO.Rows(l_intCtr)("DeliveryBy") = Trim(dg1.Item(4, l_intCtr).Value)
                    objT_SInvDO.Rows(l_intCtr)("VehicleNo") = Trim(dg1.Item(5, l_intCtr).Value)
                    objT_SInvDO.Rows(l_intCtr)("Remark") = Trim(dg1.Item(6, l_intCtr).Value)
                    objT_SInvDO.Rows(l_intCtr)("TotalTransaction") = CDbl(dg1.Item(7, l_intCtr).Value)
                    objT_SInvDO.Rows(l_intCtr)("DiscRate") = CDbl(dg1.Item(8, l_intCtr).Value)
                    objT_SInvDO.Rows(l_intCtr)("DiscAmount") = CDbl(dg1.Item(9, l_intCtr).Value)
                    objT_SInvDO.Rows(l_intCtr)("DiscAmount1") = CDbl(dg1.Item(10, l_intCtr).Value)
                    objT_SInvDO.Rows(l_intCtr)("TaxRate") = CDbl(dg1.Item(11, l_intCtr).Value)
                    objT_SInvDO.Rows(l_intCtr)("TaxAmount") = CDbl(dg1.Item(12, l_intCtr).Value)
                    objT_SInvDO.Rows(l_intCtr)("FinalTotal") = CDbl(dg1.Item(13, l_intCtr).Value)
                Next
                objT_SInvDO = Nothing
            End If
            ' Delivery order items come from the dsDataItemDO field rather than from a grid. Its
            ' TotalAmount column is stored as Total.
            If dsDataItemDO.Tables(0).Rows.Count > 0 Then
                objT_SInvDODetail = dsT_SInvDODetail.Tables(0)
                For l_intCtr = 0 To dsDataItemDO.Tables(0).Rows.Count - 1
                    objT_SInvDODetail.Rows.Add()
                    objT_SInvDODetail.Rows(l_intCtr)("SInvNo") = strTrxNo
                    objT_SInvDODetail.Rows(l_intCtr)("DONo") = Trim(dsDataItemDO.Tables(0).Rows(l_intCtr)("DONo"))
                    objT_SInvDODetail.Rows(l_intCtr)("ItemID") = Trim(dsDataItemDO.Tables(0).Rows(l_intCtr)("ItemID"))
                    objT_SInvDODetail.Rows(l_intCtr)("ItemName") = Trim(dsDataItemDO.Tables(0).Rows(l_intCtr)("ItemName"))
                    objT_SInvDODetail.Rows(l_intCtr)("UOM") = Trim(dsDataItemDO.Tables(0).Rows(l_intCtr)("UOM"))
                    objT_SInvDODetail.Rows(l_intCtr)("Qty") = CDbl(dsDataItemDO.Tables(0).Rows(l_intCtr)("Qty"))
                    objT_SInvDODetail.Rows(l_intCtr)("Price") = CDbl(dsDataItemDO.Tables(0).Rows(l_intCtr)("Price"))
                    ' Delivery order items carry two discount rates, while return items below
                    ' carry a single DiscRate.
                    objT_SInvDODetail.Rows(l_intCtr)("DiscRate1") = CDbl(dsDataItemDO.Tables(0).Rows(l_intCtr)("DiscRate1"))
                    objT_SInvDODetail.Rows(l_intCtr)("DiscRate2") = CDbl(dsDataItemDO.Tables(0).Rows(l_intCtr)("DiscRate2"))
                    objT_SInvDODetail.Rows(l_intCtr)("DiscAmount") = CDbl(dsDataItemDO.Tables(0).Rows(l_intCtr)("DiscAmount"))
                    objT_SInvDODetail.Rows(l_intCtr)("Total") = CDbl(dsDataItemDO.Tables(0).Rows(l_intCtr)("TotalAmount"))
                Next
                objT_SInvDODetail = Nothing
            End If
            ' Columns 1 to 12 of dg3 map to the return fields. Column 0 is again the painted row
            ' number and is skipped.
            If dg3.RowCount > 0 Then
                objT_SInvReturn = dsT_SInvReturn.Tables(0)
                For l_intCtr = 0 To dg3.RowCount - 1
                    objT_SInvReturn.Rows.Add()
                    objT_SInvReturn.Rows(l_intCtr)("SInvNo") = strTrxNo
                    objT_SInvReturn.Rows(l_intCtr)("SRetNo") = Trim(dg3.Item(1, l_intCtr).Value)
                    objT_SInvReturn.Rows(l_intCtr)("SRetDate") = CDate(dg3.Item(2, l_intCtr).Value)
                    objT_SInvReturn.Rows(l_intCtr)("DONo") = Trim(dg3.Item(3, l_intCtr).Value)
                    objT_SInvReturn.Rows(l_intCtr)("DODate") = CDate(dg3.Item(4, l_intCtr).Value)
                    objT_SInvReturn.Rows(l_intCtr)("Remark") = Trim(dg3.Item(5, l_intCtr).Value)
                    objT_SInvReturn.Rows(l_intCtr)("Amount") = CDbl(dg3.Item(6, l_intCtr).Value)
                    objT_SInvReturn.Rows(l_intCtr)("DiscRate") = CDbl(dg3.Item(7, l_intCtr).Value)
                    objT_SInvReturn.Rows(l_intCtr)("DiscAmount") = CDbl(dg3.Item(8, l_intCtr).Value)
                    objT_SInvReturn.Rows(l_intCtr)("DiscAmount1") = CDbl(dg3.Item(9, l_intCtr).Value)
                    objT_SInvReturn.Rows(l_intCtr)("TaxRate") = CDbl(dg3.Item(10, l_intCtr).Value)
                    objT_SInvReturn.Rows(l_intCtr)("TaxAmount") = CDbl(dg3.Item(11, l_intCtr).Value)
                    objT_SInvReturn.Rows(l_intCtr)("FinalTotal") = CDbl(dg3.Item(12, l_intCtr).Value)
                Next
                objT_SInvReturn = Nothing
            End If
            ' Return items come from the dsDataItemSRet field, and its TotalAmount column is
            ' stored as Total, as with delivery order items.
            If dsDataItemSRet.Tables(0).Rows.Count > 0 Then
                objT_SInvReturnDetail = dsT_SInvReturnDetail.Tables(0)
                For l_intCtr = 0 To dsDataItemSRet.Tables(0).Rows.Count - 1
                    objT_SInvReturnDetail.Rows.Add()
                    objT_SInvReturnDetail.Rows(l_intCtr)("SInvNo") = strTrxNo
                    objT_SInvReturnDetail.Rows(l_intCtr)("SRetNo") = Trim(dsDataItemSRet.Tables(0).Rows(l_intCtr)("SRetNo"))
                    objT_SInvReturnDetail.Rows(l_intCtr)("ItemID") = Trim(dsDataItemSRet.Tables(0).Rows(l_intCtr)("ItemID"))
                    objT_SInvReturnDetail.Rows(l_intCtr)("ItemName") = Trim(dsDataItemSRet.Tables(0).Rows(l_intCtr)("ItemName"))
                    objT_SInvReturnDetail.Rows(l_intCtr)("UOM") = Trim(dsDataItemSRet.Tables(0).Rows(l_intCtr)("UOM"))
                    objT_SInvReturnDetail.Rows(l_intCtr)("Qty") = CDbl(dsDataItemSRet.Tables(0).Rows(l_intCtr)("Qty"))
                    objT_SInvReturnDetail.Rows(l_intCtr)("Price") = CDbl(dsDataItemSRet.Tables(0).Rows(l_intCtr)("Price"))
                    objT_SInvReturnDetail.Rows(l_intCtr)("DiscRate") = CDbl(dsDataItemSRet.Tables(0).Rows(l_intCtr)("DiscRate"))
                    objT_SInvReturnDetail.Rows(l_intCtr)("DiscAmount") = CDbl(dsDataItemSRet.Tables(0).Rows(l_intCtr)("DiscAmount"))
                    objT_SInvReturnDetail.Rows(l_intCtr)("Total") = CDbl(dsDataItemSRet.Tables(0).Rows(l_intCtr)("TotalAmount"))
                Next
                objT_SInvReturnDetail = Nothing
            End If

            ' All five datasets go in one call so the header and its details are handed over
            ' together. A detail dataset whose grid or source was empty is passed with no rows.
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    p_blnResult = l_objTrans.INSERT_SINV(dsT_SInv, dsT_SInvDO, dsT_SInvDODetail, dsT_SInvReturn, dsT_SInvReturnDetail)
                Case FormModeEnum.Enum_Edit
                    p_blnResult = l_objTrans.UPDATE_SINV(dsT_SInv, dsT_SInvDO, dsT_SInvDODetail, dsT_SInvReturn, dsT_SInvReturnDetail)
                ' View mode or any other mode makes no call. p_blnResult stays False, so
                ' btnSave_Click shows "Save Fail".
                Case Else

            End Select
            ' The wait cursor is reset on every exit path: the posted check, this normal return,
            ' and the Catch.
            l_objTrans = Nothing
            dsT_SInv = Nothing
            Cursor = Cursors.Default
            Return (p_blnResult)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            l_objTrans = Nothing
            dsT_SInv = Nothing
            Cursor = Cursors.Default
            Return (False)
        End Try
    End Function
    ''' <summary>
    ''' Applies two cascading percentage discounts and returns the combined discount and the net
    ''' amount through the ByRef arguments. Example: Qty 10 and Price 1000 give SubTotal 10000.
    ''' DiscRate1 10 gives a discount of 1000 and a base of 9000. DiscRate2 5 adds 450, so
    ''' DiscAmount is 1450 and the total is 8550. If an exception is caught, the ByRef outputs are
    ''' left as the caller passed them.
    ''' </summary>
    Private Sub InsertTotalPerItem(ByVal pi_dblQty As Double, ByVal pi_dblPrice As Double, ByVal pi_dblDiscRate1 As Double, ByVal pi_dblDiscRate2 As Double, ByRef pi_dblDiscAmount As Double, ByRef pi_dblTotAmount As Double)
        Try
            Dim TotalTransaction As Double = 0
            Dim DiscAmount As Double = 0
            Dim FinalTotal As Double = 0
            Dim SubTotal As Double = 0

            'Struktur Transaction
            'Total1= Qty x Price
            'Disc1=(Qty x Price) x DiscRate1
            'Total2= (Qty x Price) - Disc1
            'Disc 2= Total2 x DiscRate2
            'Total3= Total2 - Disc2


            SubTotal = 0
            DiscAmount = 0
            TotalTransaction = 0
            FinalTotal = 0

            SubTotal = CDbl(pi_dblQty) * CDbl(pi_dblPrice)
            TotalTransaction = CDbl(pi_dblQty) * CDbl(pi_dblPrice)

            If CDbl(pi_dblDiscRate1) > 0 Then
                DiscAmount = TotalTransaction * (CDbl(pi_dblDiscRate1) / 100)
                ' The reduced amount becomes the base for the second rate, so rate 2 applies after
                ' rate 1. With rate 1 at zero or below, the base stays the full subtotal.
                TotalTransaction = SubTotal - DiscAmount
            End If

            If CDbl(pi_dblDiscRate2) > 0 Then
                DiscAmount = DiscAmount + (CDbl(TotalTransaction) * (CDbl(pi_dblDiscRate2) / 100))
            End If


            ' Taking SubTotal minus the summed discount gives the same figure as Total3 in the
            ' structure above. For example, 10000 minus 1450 equals 9000 minus 450.
            FinalTotal = SubTotal - DiscAmount

            pi_dblDiscAmount = DiscAmount
            pi_dblTotAmount = FinalTotal

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Recomputes the invoice tax rate, tax amount and the delivery order, return and grand total
    ''' labels from dg1, dg3 and the delivery fee. A nonzero pi_dblTaxAmount replaces the computed
    ''' invoice tax in the grand total.
    ''' </summary>
    Private Sub InsertTotal(Optional ByVal pi_dblDiscRate As Double = 0, _
    Optional ByVal pi_dblTaxAmount As Double = 0, _
    Optional ByVal pi_dblPPHAmount As Double = 0)
        Try
            Dim DiscRateAmount As Double = 0
            Dim NetAmount As Double = 0
            Dim TaxAmount As Double = 0
            Dim TaxAmountSInv As Double = 0
            Dim TaxRate As Double = 0
            Dim SubTotal As Double = 0
            Dim TotalT As Double = 0
            Dim TaxAmountT As Double = 0
            Dim TaxAmountSRet As Double = 0
            Dim DeliveryFee As Double = 0
            Dim DiscAmountSRet As Double = 0

            'untuk total DO
            TotalT = 0
            DiscAmountSRet = 0
            DeliveryFee = 0
            TaxAmountT = 0
            TaxAmountSRet = 0
            TaxRate = 0

            ' For each delivery order row, the net is column 7 minus the rounded discount (column
            ' 7 times the column 8 percentage) minus column 10, and the nets are summed into
            ' TotalT. TaxAmountT sums the stored column 12, not the TaxAmount computed here.
            For i As Integer = 0 To dg1.RowCount - 1
                SubTotal = 0
                DiscRateAmount = 0
                NetAmount = 0
                TaxAmount = 0

                With dg1
                    ' Math.Round with no digits rounds to a whole number and sends halves to the
                    ' even neighbour, so 2.5 becomes 2. Example: total 12345 at 10 gives 1234.5,
                    ' kept as 1234.
                    DiscRateAmount = Math.Round(CDbl(.Item(7, i).Value) * (CDbl(.Item(8, i).Value) / 100))
                    ' Example: column 7 at 12000, column 8 at 10 and column 10 at 200 give a
                    ' discount of 1200 and a net of 10600.
                    NetAmount = CDbl(.Item(7, i).Value) - DiscRateAmount - .Item(10, i).Value
                    TaxAmount = NetAmount * (CDbl(.Item(11, i).Value) / 100)
                    ' TaxRate keeps the last positive column 11 rate seen, and rows with zero do
                    ' not reset it. With rates 10 and then 0, it stays 10.
                    If CDbl(.Item(11, i).Value) > 0 Then
                        TaxRate = .Item(11, i).Value
                    End If
                    SubTotal = NetAmount

                    TaxAmountT = TaxAmountT + CDbl(.Item(12, i).Value)
                    TotalT = TotalT + SubTotal
                End With
            Next

            ' For each return row, column 11 is added to the return tax. Column 6 minus columns 8
            ' and 9 is added to DiscAmountSRet, which therefore holds the net return amount.
            ' Example: 5000 minus 500 minus 0 gives 4500.
            For i As Integer = 0 To dg3.RowCount - 1
                TaxAmountSRet = TaxAmountSRet + CDbl(dg3.Item(11, i).Value)
                DiscAmountSRet = DiscAmountSRet + CDbl(dg3.Item(6, i).Value) - CDbl(dg3.Item(8, i).Value) - CDbl(dg3.Item(9, i).Value)
            Next

            ' An empty or non-numeric delivery fee throws here. The Catch then shows the message,
            ' and every label keeps its previous value.
            DeliveryFee = CDbl(txtDeliveryFee.Text)

            ' Example: TotalT 10600, returns 4500 and TaxRate 10 give (10600 minus 4500) times
            ' 0.10, which is 610. With no delivery fee the grand total is 6710.
            If pi_dblTaxAmount = 0 Then
                TaxAmountSInv = (TotalT - DiscAmountSRet) * (TaxRate / 100)
            Else
                TaxAmountSInv = pi_dblTaxAmount
            End If

            Me.txtTaxRate.Text = Format(CDbl(TaxRate), "0.00")
            ' The tax box shows the stored delivery order tax minus the return tax. The grand
            ' total below uses TaxAmountSInv instead, so the two figures can differ.
            Me.txtTaxAmount.Text = Format(CDbl(TaxAmountT - TaxAmountSRet), "#,##0.00")
            Me.lblCapTotalDO.Text = Format(CDbl(TotalT), "#,##0.##")
            ' The return total is shown as a negative number. SaveData stores that sign as it is
            ' in TotalTransactionSRet.
            Me.lblCapTotalSRet.Text = Format(CDbl(DiscAmountSRet * (-1)), "#,##0.##")
            ' "#,##0.##" drops trailing zeros, so 6710 appears as "6,710". SaveData parses this
            ' label back into FinalAmount.
            Me.lblCapTotalSInv.Text = Format(CDbl((TotalT - DiscAmountSRet) + DeliveryFee + TaxAmountSInv), "#,##0.##")


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Saving is attempted only after IsValid passes. On success this form is disposed first, then
    ''' InsertGrid is called on the default frmTrn_SalesInv instance so that its list reflects the
    ''' save.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If IsValid() = False Then Exit Sub

            If SaveData() = True Then
                MsgBox("Save Success", MsgBoxStyle.Information)
                Me.Dispose()
                frmTrn_SalesInv.InsertGrid()
            Else
                MsgBox("Save Fail", MsgBoxStyle.Information)
                Exit Sub
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' In view mode nothing can have changed, so the form closes without asking.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            If m_FormMode = FormModeEnum.Enum_View Then
                Me.Dispose()
            Else

                If MsgBox("Are you sure to exit without save? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                    "Exit Transaction") = MsgBoxResult.Yes Then
                    Me.Dispose()
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking an item row reuses the edit button handler. It passes Nothing as the event
    ''' args, which btnEdit_Click does not read.
    ''' </summary>
    Private Sub dg2_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg2.CellDoubleClick
        Try
            btnEdit_Click(btnEdit, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' With no current row, CurrentRow is Nothing and the line that reads it raises an error. On
    ''' Error Resume Next skips that line, leaving txtIDdg1 empty, and the branch below then clears
    ''' and disables chkTaxInclude.
    ''' </summary>
    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged

        On Error Resume Next

        txtIDdg1.Text = ""

        txtIDdg1.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)

        ' Runs after the key box is updated, including when the key was left empty.
        InsertGridDOItem()

        chkTaxInclude.Enabled = True

        If txtIDdg1.Text = "" Then
            chkTaxInclude.Checked = False
            chkTaxInclude.Enabled = False
        Else
            ' Column 14 equal to 1 checks the box, and any other value unchecks it.
            chkTaxInclude.Checked = IIf(dg1.Item(14, dg1.CurrentRow.Index).Value = 1, True, False)
        End If


    End Sub

    ''' <summary>
    ''' Fills txtIDdg2, which btnEdit_Click requires to be non-empty before it opens the edit panel.
    ''' </summary>
    Private Sub dg2_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg2.CurrentCellChanged

        On Error Resume Next

        txtIDdg2.Text = ""

        txtIDdg2.Text = Trim(dg2.Item(1, dg2.CurrentRow.Index).Value)

    End Sub
    ''' <summary>
    ''' Mirrors dg1_CurrentCellChanged for the returns grid: the key goes to txtIDdg3, then
    ''' InsertGridSRetItem runs.
    ''' </summary>
    Private Sub dg3_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg3.CurrentCellChanged

        On Error Resume Next

        txtIDdg3.Text = ""

        txtIDdg3.Text = Trim(dg3.Item(1, dg3.CurrentRow.Index).Value)

        InsertGridSRetItem()

    End Sub

    ''' <summary>
    ''' Keeps column 0 showing a 1-based row number. The value is written only when it differs, so
    ''' repaints do not keep assigning a cell that is already correct.
    ''' </summary>
    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex < 0 Then Exit Sub
            If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Same row numbering as dg1_RowPrePaint, applied to the item grid.
    ''' </summary>
    Private Sub dg2_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        Try
            If e.RowIndex < 0 Then Exit Sub
            If Convert.ToString(dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg2.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Same row numbering, applied to the returns grid.
    ''' </summary>
    Private Sub dg3_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg3.RowPrePaint
        Try
            If e.RowIndex < 0 Then Exit Sub
            If Convert.ToString(dg3.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg3.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Same row numbering, applied to dg4.
    ''' </summary>
    Private Sub dg4_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg4.RowPrePaint
        Try
            If e.RowIndex < 0 Then Exit Sub
            If Convert.ToString(dg4.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg4.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the price editor for the selected dg2 item. It first locks the grids, panels, save,
    ''' cancel, the returns tab and the delivery order controls, and sets m_blnOnlySelectTab. It
    ''' then fills pnlEdit from columns 2 and 5 of the current row. The Enabled check matters
    ''' because dg2_CellDoubleClick calls this method directly, so a second double-click while
    ''' editing returns early.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Try
            If Not btnEdit.Enabled Then Exit Sub

            If Trim(txtIDdg2.Text) = "" Then Exit Sub

            dg1.Enabled = False
            dg2.Enabled = False
            chkPosted.Enabled = False
            pnlData.Enabled = False
            pnlAmount.Enabled = False
            btnSave.Enabled = False
            btnCancel.Enabled = False
            TabPSRet.Enabled = False
            m_blnOnlySelectTab = True
            btnEdit.Enabled = False
            txtDONo.Enabled = False
            btnAddDO.Enabled = False
            btnDeleteDO.Enabled = False
            txtRemark.Enabled = False

            pnlEdit.Enabled = True
            pnlEdit.Visible = True
            txtItemID.Text = Trim(txtIDdg2.Text)
            txtItemName.Text = Trim(dg2.Item(2, dg2.CurrentRow.Index).Value)
            txtPrice.Text = Format(CDbl(dg2.Item(5, dg2.CurrentRow.Index).Value), "#,##0.##")
            txtPrice.Focus()

            ' From here on, Escape triggers btnCancelEdit instead of the form's normal cancel
            ' button.
            Me.CancelButton = btnCancelEdit

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
End Class

' Handles the purchase-return form's goods-receipt lookup, item-line pricing, totals, validation
' and stock posting. GetGRInfo loads the receipt header for the current supplier and branch.
' BrowseItemGR lets the user pick an item and passes it to GetItemGRInfo, which fills the add-line
' fields from the supplier price list or the receipt detail and prices them through
' InsertTotalPerItem. InsertTotal turns the grid lines into header totals. ProcessPosted turns the
' saved return into a posting header row and one stock-movement row per line. The methods share
' the supplier, receipt-number and tax-rate text boxes and the global branch and user IDs.
Partial Public Class frmTrn_PurchReturnDetail
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False if the supplier name or receipt number is blank, or on any exception, with no
    ''' message. The receipt date and grid are cleared first, so they stay cleared even when the
    ''' lookup fails.
    ''' </summary>
    Private Function GetGRInfo()
        Dim dsData As DataSet
        Dim clsTrans As New clsTransaction
        Dim strDocNo As String

        Try
            txtGRDate.Text = ""
            dg1.Rows.Clear()

            strDocNo = Trim(txtGRNo.Text)
            If Trim(txtSuppName.Text) = "" Then Return False
            If Trim(strDocNo) = "" Then Return False
            ' The lookup filters by receipt number, supplier ID and branch, and only the first row
            ' is used. With no rows the typed number is kept, the date stays blank, and the
            ' function still returns True.
            dsData = clsTrans.GET_GR1("", "", Trim(strDocNo), "", Trim(txtSuppID.Text), Trim(G_strBranchID), "", 1, 0, "", 1, "", False, False)
            With dsData.Tables(0)
                If .Rows.Count > 0 Then
                    txtGRNo.Text = Trim(.Rows(0).Item("GRNo"))
                    txtGRDate.Text = Format(.Rows(0).Item("GRDate"), "dd-MMM-yyyy")
                    ' The receipt's tax rate replaces the header rate, which InsertTotal later
                    ' uses to compute PPN.
                    txtTaxRate.Text = Format(.Rows(0).Item("TaxRate"), "#,##0")
                End If
            End With

            ' Runs the grid's current-cell handler directly, with no event args, because the grid
            ' was just emptied.
            dg1_CurrentCellChanged(dg1, Nothing)

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' The dialog is only shown when the search form accepts the receipt number, supplier, branch
    ''' and return date. An empty p_strID after closing means nothing was chosen, and the add fields
    ''' are left untouched.
    ''' </summary>
    Private Sub BrowseItemGR()
        Try
            With frmSearch_ItemGRDO
                If .SetFormSearchItemGRDO(True, Trim(txtGRNo.Text), False, "", Trim(txtSuppID.Text), Trim(G_strBranchID), dtpPRetDate.Value) Then
                    .ShowDialog()
                    If Not .p_strID = "" Then
                        txtItemIDAdd.Text = .p_strID
                        GetItemGRInfo()
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Resets the add-line fields first, so an empty item ID or a lookup that returns no rows
    ''' leaves a cleared line. With no receipt number, the price comes from the supplier price list
    ''' at the return date. Otherwise it comes from that receipt's detail lines.
    ''' </summary>
    Private Function GetItemGRInfo()
        Dim dsData As DataSet
        Dim clsMast As New clsMaster
        Dim clsTrans As New clsTransaction
        Dim dblTmpDiscAmount As Double
        Dim dblTmpTotAmount As Double

        Try
            txtItemNameAdd.Text = ""
            txtQtyAdd.Text = Format(0, "#,##0")
            txtDiscRateAdd.Text = Format(0, "#,##0")
            lblUOMAdd.Text = ""
            lblAdd_QtySisa.Text = Format(0, "#,##0")
            lblAdd_Price.Text = Format(0, "#,##0")
            lblAdd_SubTotal.Text = Format(0, "#,##0")

            If Trim(txtItemIDAdd.Text) = "" Then Return False
            ' Price-list path: the remaining quantity stays 0, and the header tax rate is
            ' overwritten from the list's PPN column. The receipt path below leaves the tax rate
            ' alone.
            If Trim(txtGRNo.Text) = "" Then
                dsData = clsMast.GET_SUPPLIER_PRICELIST(Trim(txtSuppID.Text), Trim(txtItemIDAdd.Text), dtpPRetDate.Value, Trim(G_strBranchID), "", "")
                With dsData.Tables(0)
                    If .Rows.Count > 0 Then
                        txtItemIDAdd.Text = Trim(.Rows(0).Item("ItemId"))
                        txtItemNameAdd.Text = Trim(.Rows(0).Item("ItemName"))
                        lblAdd_QtySisa.Text = Format(0, "#,##0")
                        txtQtyAdd.Text = Format(0, "#,##0")
                        txtDiscRateAdd.Text = Format(0, "#,##0")
                        lblUOMAdd.Text = Trim(.Rows(0).Item("UOMOrder"))
                        lblAdd_Price.Text = Format(.Rows(0).Item("Price"), "#,##0")
                        txtTaxRate.Text = Format(.Rows(0).Item("PPN"), "#,##0")

                        ' The quantity was just set to 0, so the discount and subtotal come out as
                        ' 0 (for example, 0 × 15,000 = 0). The price is read from the raw row
                        ' rather than the formatted label, so no rounding from "#,##0" is applied.
                        InsertTotalPerItem(CDbl(txtQtyAdd.Text), CDbl(.Rows(0).Item("Price")), 0, dblTmpDiscAmount, dblTmpTotAmount)
                        lblAdd_DiscAmt.Text = Format(dblTmpDiscAmount, "#,##0")
                        lblAdd_SubTotal.Text = Format(dblTmpTotAmount, "#,##0")
                    End If
                End With
            Else
                'ambil ke GR2
                dsData = clsTrans.GET_GR2(Trim(txtGRNo.Text), "", Trim(txtItemIDAdd.Text), Trim(txtItemIDAdd.Text), False)
                With dsData.Tables(0)
                    If .Rows.Count > 0 Then
                        txtItemIDAdd.Text = Trim(.Rows(0).Item("ItemID"))
                        txtItemNameAdd.Text = Trim(.Rows(0).Item("ItemName"))
                        ' The quantity received on the receipt is shown as the remaining quantity
                        ' for this item.
                        lblAdd_QtySisa.Text = Format(.Rows(0).Item("Qty"), "#,##0")
                        txtQtyAdd.Text = Format(0, "#,##0")
                        txtDiscRateAdd.Text = Format(0, "#,##0")
                        lblUOMAdd.Text = Trim(.Rows(0).Item("UOM"))
                        lblAdd_Price.Text = Format(.Rows(0).Item("Price"), "#,##0")

                        InsertTotalPerItem(CDbl(txtQtyAdd.Text), CDbl(.Rows(0).Item("Price")), 0, dblTmpDiscAmount, dblTmpTotAmount)
                        lblAdd_DiscAmt.Text = Format(dblTmpDiscAmount, "#,##0")
                        lblAdd_SubTotal.Text = Format(dblTmpTotAmount, "#,##0")

                    End If
                End With

            End If

            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Computes amount = qty × price. The discount is applied only for a positive rate, and both
    ''' results go back through ByRef. For example, qty 3, price 10,000 and rate 5 give amount
    ''' 30,000, discount 1,500 and total 28,500. On an exception the ByRef values keep whatever the
    ''' caller passed in.
    ''' </summary>
    Private Sub InsertTotalPerItem(ByVal pi_dblQty As Double, ByVal pi_dblPrice As Double, ByVal pi_dblDiscRate As Double, ByRef pi_dblDiscAmount As Double, ByRef pi_dblTotAmount As Double)
        Try
            Dim dblAmount As Double = 0
            Dim dblDiscAmount As Double = 0
            Dim dblTotAmount As Double = 0

            dblAmount = pi_dblQty * pi_dblPrice
            If pi_dblDiscRate > 0 Then
                dblDiscAmount = dblAmount * (pi_dblDiscRate / 100)
            End If
            dblTotAmount = dblAmount - dblDiscAmount

            pi_dblDiscAmount = dblDiscAmount
            pi_dblTotAmount = dblTotAmount

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Sums column 9 of every grid row as the subtotal. The header percent discount is rounded to
    ''' whole units, and the flat discount amount is also subtracted to give DPP. PPN = DPP × tax
    ''' rate / 100, unrounded. For example, 100,000 with rate 10 gives 10,000, minus 5,000 gives DPP
    ''' 85,000, and tax 11 gives PPN 9,350 and total 94,350. Non-numeric text boxes make CDbl throw,
    ''' and the error is shown in a message box.
    ''' </summary>
    Private Sub InsertTotal()
        Dim dblDiscRateAmount As Double
        Dim dblTmpSubTotal As Double
        Dim dblTmpDiscRate As Double
        Dim dblTmpDPP As Double
        Dim dblTmpPPN As Double
        Dim dblTmpTotal As Double
        Dim i As Integer


        Try
            dblTmpSubTotal = 0
            dblDiscRateAmount = 0
            dblTmpDiscRate = 0
            dblTmpDPP = 0
            dblTmpPPN = 0
            dblTmpTotal = 0

            For i = 0 To dg1.RowCount - 1
                dblTmpSubTotal = dblTmpSubTotal + CDbl(dg1.Item(9, i).Value)
            Next

            dblDiscRateAmount = Math.Round(dblTmpSubTotal * (CDbl(txtDiscRate.Text) / 100))

            dblTmpDPP = (dblTmpSubTotal - dblDiscRateAmount - CDbl(txtDiscAmount.Text))

            dblTmpPPN = dblTmpDPP * (CDbl(txtTaxRate.Text) / 100)

            dblTmpTotal = dblTmpDPP + dblTmpPPN

            lblCapSubTotal.Text = Format(dblTmpSubTotal, "#,##0")
            lblCapDiscRateAmount.Text = Format(dblDiscRateAmount, "#,##0")
            lblCapPPNAmount.Text = Format(dblTmpPPN, "#,##0")
            lblCapTotal.Text = Format(dblTmpTotal, "#,##0")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' The only check is that the transaction ID is non-blank. Focus moves to the receipt number
    ''' when it fails. The function returns True in every other case, including after a caught
    ''' exception.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim dsData As DataSet
        Dim clsMast As New clsMaster
        Dim strHdr As String = "Save Purchase Return Transaction"

        Try
            If Trim(txtID.Text) = "" Then
                MsgBox("Detail Transaction not found", MsgBoxStyle.Information, strHdr)
                txtGRNo.Focus()
                Return False
            End If

            clsMast = Nothing
            dsData = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsMast = Nothing
            dsData = Nothing
        End Try

        Return True
    End Function
    ''' <summary>
    ''' Returns False without touching anything when chkPosted is unchecked. Once checked it returns
    ''' True, even if the header table has no row. Posting rows are written at indexes 0 and i, so
    ''' dsPost and dsPost2 must arrive with empty tables that already have the named columns.
    ''' </summary>
    Private Function ProcessPosted(ByRef dsData As DataSet, ByRef dsData2 As DataSet, ByRef dsPost As DataSet, ByRef dsPost2 As DataSet) As Boolean
        Dim clsSys As New clsSystem
        Dim clsMast As New clsMaster
        Dim dsTmp1 As DataSet
        Dim dsPrice As DataSet
        Dim dblFactor As Double
        Dim dblCOGS As Double
        Dim i As Integer

        Dim blnResult As Boolean = False

        If chkPosted.Checked Then
            If dsData.Tables(0).Rows.Count > 0 Then
                With dsPost.Tables(0)
                    .Rows.Add()
                    .Rows(0).Item("TransactionNo") = dsData.Tables(0).Rows(0).Item("PRetNo")
                    .Rows(0).Item("TransactionDate") = pc_GetServerDateTime.Date
                    .Rows(0).Item("TransactionDateTime") = pc_GetServerDateTime()
                    .Rows(0).Item("DocumentDate") = dsData.Tables(0).Rows(0).Item("PRetDate")
                    .Rows(0).Item("TransactionType") = "PURCHASE RETURN"
                    .Rows(0).Item("BranchID") = dsData.Tables(0).Rows(0).Item("BranchID")
                    .Rows(0).Item("BranchName") = dsData.Tables(0).Rows(0).Item("BranchName")
                    .Rows(0).Item("Remark") = dsData.Tables(0).Rows(0).Item("Remark")
                    .Rows(0).Item("ApproveUser") = G_strUserID
                    .Rows(0).Item("ApproveDate") = pc_GetServerDateTime()
                End With

                If dsData2.Tables(0).Rows.Count > 0 Then
                    ' Builds one posting row per return line; row i of dsPost2 mirrors row i of
                    ' dsData2.
                    For i = 0 To dsData2.Tables(0).Rows.Count - 1
                        With dsPost2.Tables(0)
                            .Rows.Add()
                            .Rows(i).Item("TransactionNo") = dsData.Tables(0).Rows(0).Item("PRetNo")
                            .Rows(i).Item("TransactionDate") = pc_GetServerDateTime.Date
                            .Rows(i).Item("TransactionDateTime") = pc_GetServerDateTime()
                            .Rows(i).Item("DocumentDate") = dsData.Tables(0).Rows(0).Item("PRetDate")
                            .Rows(i).Item("TransactionType") = "PURCHASE RETURN"
                            .Rows(i).Item("BranchID") = dsData.Tables(0).Rows(0).Item("BranchID")
                            .Rows(i).Item("BranchName") = dsData.Tables(0).Rows(0).Item("BranchName")
                            .Rows(i).Item("ItemID") = dsData2.Tables(0).Rows(i).Item("ItemID")
                            .Rows(i).Item("ItemName") = dsData2.Tables(0).Rows(i).Item("ItemName")
                            .Rows(i).Item("SalesPrice") = 0

                            ' The selling price comes from the item master and defaults to 0 when
                            ' the item is not found.
                            dsPrice = clsMast.GET_ITEMDETAIL(.Rows(i).Item("ItemID"), .Rows(i).Item("BranchID"), "", "", "", False)
                            If dsPrice.Tables(0).Rows.Count > 0 Then
                                .Rows(i).Item("SalesPrice") = dsPrice.Tables(0).Rows(0).Item("SellingPrice")
                            End If

                            .Rows(i).Item("Remark") = dsData.Tables(0).Rows(0).Item("Remark")
                            .Rows(i).Item("Posted") = 1
                            .Rows(i).Item("PostedUser") = G_strUserID
                            .Rows(i).Item("PostedDateTime") = pc_GetServerDateTime()
                            .Rows(i).Item("BOM") = 0

                            .Rows(i).Item("QtyDoc") = dsData2.Tables(0).Rows(i).Item("Qty")
                            .Rows(i).Item("UOMDoc") = dsData2.Tables(0).Rows(i).Item("UOM")
                            ' The factor converts the document UOM to the base unit and defaults
                            ' to 1 when the unit is not found.
                            dblFactor = 1
                            dsPrice = clsMast.GET_ITEMUNIT(.Rows(i).Item("ItemID"), .Rows(i).Item("UOMDoc"), "")
                            If dsPrice.Tables(0).Rows.Count > 0 Then
                                dblFactor = dsPrice.Tables(0).Rows(0).Item("Factor")
                            End If

                            dblCOGS = 0
                            ' The per-base-unit COGS is taken from the stock movement of the
                            ' originating receipt. COGSDoc scales it to the document unit and
                            ' rounds it; for example, COGS 2,000 × factor 12 = 24,000.
                            dsTmp1 = clsSys.GET_STOCKMOVEMENT(dsData.Tables(0).Rows(0).Item("GRNo"), .Rows(i).Item("BranchID"), .Rows(i).Item("ItemID"))
                            If dsTmp1.Tables(0).Rows.Count > 0 Then
                                dblCOGS = dsTmp1.Tables(0).Rows(0).Item("COGS")
                            End If
                            .Rows(i).Item("COGSDoc") = Math.Round(dblCOGS * dblFactor)

                            .Rows(i).Item("QtyLock") = 0
                            .Rows(i).Item("QtyBefore") = 0
                            .Rows(i).Item("COGSBefore") = 0
                            ' The item's last stock movement in the branch gives the starting
                            ' balance and lock; with no history these stay 0.
                            dsTmp1 = clsSys.GET_LASTSTOCKMOVEMENT(.Rows(i).Item("BranchID"), .Rows(i).Item("ItemID"), False)
                            If dsTmp1.Tables(0).Rows.Count > 0 Then
                                .Rows(i).Item("QtyLock") = dsTmp1.Tables(0).Rows(0).Item("QtyLock")
                                .Rows(i).Item("QtyBefore") = dsTmp1.Tables(0).Rows(0).Item("QtyAfter")
                                .Rows(i).Item("COGSBefore") = dsTmp1.Tables(0).Rows(0).Item("COGSAfter")
                            End If

                            ' The quantity is negative because returned stock leaves the branch;
                            ' for example, 2 boxes × 12 = −24.
                            .Rows(i).Item("Qty") = dsData2.Tables(0).Rows(i).Item("Qty") * dblFactor * (-1)
                            .Rows(i).Item("COGS") = dblCOGS
                            .Rows(i).Item("QtyAfter") = .Rows(i).Item("QtyBefore") + .Rows(i).Item("Qty")
                            .Rows(i).Item("COGSAfter") = .Rows(i).Item("COGSBefore")
                            If .Rows(i).Item("QtyAfter") <> 0 Then
                                ' Moving weighted average. For example, 100 units at 2,100 minus
                                ' 24 at 2,000 gives (210,000 − 48,000) / 76 ≈ 2,131.58. When
                                ' QtyAfter is 0 the division is skipped and COGSBefore is kept.
                                .Rows(i).Item("COGSAfter") = ((.Rows(i).Item("QtyBefore") * .Rows(i).Item("COGSBefore")) + (.Rows(i).Item("Qty") * .Rows(i).Item("COGS"))) / .Rows(i).Item("QtyAfter")
                            End If
                            ' Available stock is the new balance minus the locked quantity.
                            .Rows(i).Item("QtyAvailable") = .Rows(i).Item("QtyAfter") - .Rows(i).Item("QtyLock")
                        End With
                    Next
                End If

                ' Marks the return header as posted with the user and server time. This only
                ' happens when a header row exists.
                dsData.Tables(0).Rows(0).Item("StsPosted") = 1
                dsData.Tables(0).Rows(0).Item("PostedUser") = G_strUserID
                dsData.Tables(0).Rows(0).Item("PostedDate") = pc_GetServerDateTime()

            End If
            blnResult = True

        End If

        clsMast = Nothing
        dsPrice = Nothing
        dsTmp1 = Nothing

        Return blnResult
    End Function

End Class

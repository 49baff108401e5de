' Looks up a supplier and a purchase order, then loads PO line details so a goods-receipt line can
' be added. It also works out per-line discount and net totals, checks the header before saving,
' and builds stock-posting rows. GetSupplierInfo fills the supplier name and, when a PO number is
' present, calls GetPOInfo. GetPOInfo clears the item grid and resets the form-level discount and
' tax fields before reloading them from the PO header. BrowseItemPO feeds GetItemPOInfo, which
' fills the add-item fields from one PO line. ProcessPosted acts only when the posted checkbox is
' ticked, and it fills the caller's datasets in place.
Imports Microsoft.office.interop
Imports System.Windows.Forms
Partial Public Class frmTrn_GoodRcvDetail
    Inherits System.Windows.Forms.Form


    ''---Master Supplier
    Private Function GetSupplierInfo()
        Dim dsSup As DataSet
        Dim objSup As New clsMaster()
        ' The name is cleared first, so an empty or unknown ID leaves it blank. GetPOInfo relies
        ' on that blank name to decide whether to take the supplier from the PO.
        txtSuppName.Text = ""
        Try
            If Trim(txtSuppID.Text) = "" Then
                GetSupplierInfo = False
                Exit Function
            End If
            ' Only the first returned row is used. Finding no row is not an error: the name just
            ' stays blank.
            dsSup = objSup.GET_SUPPLIER(Trim(txtSuppID.Text), 1, "", "", "", "", False)
            With dsSup.Tables(0)
                If .Rows.Count > 0 Then
                    ' The ID is rewritten from the stored value, so the box shows the supplier ID
                    ' exactly as the lookup returned it, trimmed.
                    txtSuppID.Text = Trim(.Rows(0).Item("SupplierId"))
                    txtSuppName.Text = Trim(.Rows(0).Item("SupplierName"))
                    '2. check if pono not blank
                    If Trim(txtPONo.Text) <> "" Then
                        ' Reloading the PO here also clears the item grid and resets the PO rates.
                        ' The boolean result is ignored.
                        GetPOInfo()
                    End If
                End If
            End With
            ' Returns True whether or not a supplier row was found. Only an exception gives False.
            GetSupplierInfo = True
        Catch ex As Exception
            GetSupplierInfo = False
        End Try
    End Function
    ''--Purchase Order
    Private Sub BrowsePO()
        Dim frm As frmSearch_PO
        Try
            ' Once lines exist, switching PO is blocked, because GetPOInfo would wipe the grid and
            ' replace the discount and tax fields those lines were built with.
            If Trim(dg1.RowCount) > 0 Then
                MsgBox("Cannot change PO, items has been added", MsgBoxStyle.Information, "Insert PO")
                Exit Sub
            End If
            frm = frmSearch_PO
            ' The search is filtered by the current branch and the typed supplier. The dialog
            ' opens only when setup reports True.
            If frm.SetFormSearchPO(G_strBranchID, Trim(txtSuppID.Text), True) = True Then
                frm.ShowDialog()
                ' An empty p_strID means the user closed the search without choosing.
                If frm.p_strID <> "" Then
                    txtPONo.Text = frm.p_strID
                    GetPOInfo()
                End If
            End If
            frm = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Function GetPOInfo()
        Dim ds As DataSet
        Dim objPO As New clsTransaction
        Try
            txtPODate.Text = ""

            ' Resetting before the lookup means an empty or unknown PO leaves no lines and zero
            ' rates. Lines from a previous PO never carry over.
            dg1.Rows.Clear()
            m_dblDiscRate = 0
            m_dblTaxRate = 0
            m_dblDiscAmount = 0
            If Trim(txtPONo.Text) = "" Then
                GetPOInfo = False
                Exit Function
            End If
            ' Only the first header row is read. If none is found, txtPODate stays blank, which
            ' IsValid later treats as an invalid PO.
            ds = objPO.GET_PO1("", "", Trim(txtPONo.Text), Trim(txtSuppID.Text), G_strBranchID, 1, "", 1, False)
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    txtPONo.Text = Trim(.Rows(0).Item("PONo"))
                    txtPODate.Text = Format(.Rows(0).Item("PODate"), "dd-MMM-yyyy")
                    ' The supplier comes from the PO only when none is loaded yet, for example
                    ' when the user typed the PO number before any supplier.
                    If Trim(txtSuppName.Text) = "" Then
                        txtSuppID.Text = Trim(.Rows(0).Item("SupplierID"))
                        txtSuppName.Text = Trim(.Rows(0).Item("SupplierName"))
                    End If
                    ' The three rate fields are assigned last. If CDbl throws on a value, the
                    ' catch returns False while the text boxes set above keep their new values.
                    m_dblDiscRate = CDbl(.Rows(0).Item("DiscRate"))
                    m_dblTaxRate = CDbl(.Rows(0).Item("TaxRate"))
                    m_dblDiscAmount = CDbl(.Rows(0).Item("DiscAmount1"))
                End If
            End With
            GetPOInfo = True
        Catch ex As Exception
            GetPOInfo = False
        End Try
    End Function

    Private Sub BrowseItemPO()
        Dim frm As frmSearch_ItemPOSO
        Try
            frm = frmSearch_ItemPOSO
            ' The item search is limited to lines of the PO currently in txtPONo.
            If frm.SetFormSearchItemPOSO(True, Trim(txtPONo.Text), False, "") = True Then
                frm.ShowDialog()
                If frm.p_strID <> "" Then
                    txtItemIDAdd.Text = frm.p_strID
                    GetItemPOInfo()
                End If
            End If
            frm = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Function GetItemPOInfo()
        Dim ds As DataSet
        Dim objPO As New clsTransaction
        Try
            txtItemNameAdd.Text = ""

            txtQtyAdd.Text = Format(0, "#,##0.##")
            lblUOMAdd.Text = ""

            lblAdd_QtySisa.Text = ""
            lblAdd_Price.Text = ""
            lblAdd_DiscRate1.Text = ""
            lblAdd_DiscRate2.Text = ""

            ' The expiry date defaults to the server time, not the local clock. It keeps this
            ' value when the item is blank or not on the PO.
            dtExpAdd.Value = pc_GetServerDateTime()

            If Trim(txtItemIDAdd.Text) = "" Then
                GetItemPOInfo = False
                Exit Function
            End If

            ' The trimmed item ID is passed as both the second and third arguments.
            ds = objPO.GET_PO2_GR(Trim(txtPONo.Text), Trim(txtItemIDAdd.Text), Trim(txtItemIDAdd.Text))
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    txtItemIDAdd.Text = Trim(.Rows(0).Item("ItemID"))
                    txtItemNameAdd.Text = Trim(.Rows(0).Item("ItemName"))
                    ' The '#,##0.##' format keeps up to two decimals with grouping, so 1234.5
                    ' shows as 1,234.5 and 12 shows as 12.
                    lblAdd_QtySisa.Text = Format(.Rows(0).Item("QTYSISA"), "#,##0.##")
                    txtQtyAdd.Text = Format(0, "#,##0.##")
                    lblUOMAdd.Text = Trim(.Rows(0).Item("UOM"))
                    ' The factor is shown with up to four decimals, so a value like 0.0833 keeps
                    ' its precision.
                    txtFactorAdd.Text = Format(.Rows(0).Item("Factor"), "#,##0.####")
                    txtBaseUOMAdd.Text = Trim(.Rows(0).Item("BaseUOM"))
                    lblAdd_Price.Text = Format(.Rows(0).Item("Price"), "#,##0.##")
                    lblAdd_DiscRate1.Text = Format(.Rows(0).Item("DiscRate1"), "#,##0.##")
                    lblAdd_DiscRate2.Text = Format(.Rows(0).Item("DiscRate2"), "#,##0.##")

                    ' pc_FixNull is given the server time as its fallback, so a line without an
                    ' expiry date shows today's server date.
                    dtExpAdd.Value = CDate(pc_FixNull(.Rows(0).Item("ExpireDate"), pc_GetServerDateTime))
                End If
            End With
            GetItemPOInfo = True
        Catch ex As Exception
            GetItemPOInfo = False
        End Try
    End Function

    ''' <summary>
    ''' The second discount applies to the amount left after the first, not to the gross. Example:
    ''' qty 10, price 1000, rates 10 and 5 give subtotal 10000, first discount 1000, remainder 9000,
    ''' second discount 450, total discount 1450, net 8550. The results come back through the ByRef
    ''' arguments. On an exception, both are left unchanged.
    ''' </summary>
    Private Sub InsertTotalPerItem(ByVal pi_dblQty As Double, ByVal pi_dblPrice As Double, ByVal pi_dblDiscRate1 As Double, _
                                    ByVal pi_dblDiscRate2 As Double, ByRef pi_dblDiscAmount As Double, ByRef pi_dblTotAmount As Double)
        Dim dblSubtot As Double
        Dim dblDiscAmount_round As Double
        Dim dblDiscAmount As Double
        Dim dblSubTotNet As Double
        Try
            dblDiscAmount_round = 0
            dblSubtot = 0
            dblDiscAmount = 0
            dblSubTotNet = 0

            dblSubtot = pi_dblQty * pi_dblPrice
            dblDiscAmount_round = (pi_dblQty * pi_dblPrice)
            If pi_dblDiscRate1 > 0 Then
                dblDiscAmount = dblDiscAmount_round * (pi_dblDiscRate1 / 100)
                ' After the first discount, dblDiscAmount_round holds the reduced base. If rate 1
                ' is zero, it stays the full subtotal, so rate 2 applies to the gross.
                dblDiscAmount_round = dblSubtot - dblDiscAmount
            End If
            If pi_dblDiscRate2 > 0 Then
                dblDiscAmount = dblDiscAmount + (dblDiscAmount_round * (pi_dblDiscRate2 / 100))
            End If

            dblSubTotNet = dblSubtot - dblDiscAmount

            pi_dblDiscAmount = dblDiscAmount
            pi_dblTotAmount = dblSubTotNet
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Checks run in a fixed order: PO, then detail, then reference number. Only the first failure
    ''' is reported, and focus moves to the control that fixes it.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim objAdmin As New clsMaster
        Dim ds As DataSet
        Dim strTitle As String = "Save GR Transaction"

        Try
            If Trim(txtPONo.Text) = "" Or Trim(txtPODate.Text) = "" Then
                MsgBox("PO must be filled and correct", MsgBoxStyle.Information, strTitle)
                txtPONo.Focus()
                IsValid = False
                Exit Function
            End If


            ' A blank txtID is treated as having no detail transaction.
            If Trim(txtID.Text) = "" Then
                MsgBox("Detail Transaction not found", MsgBoxStyle.Information, strTitle)
                btnAddItem.Focus()
                IsValid = False
                Exit Function
            End If

            If Trim(txtRefNo.Text) = "" Then
                MsgBox("Ref No must be filled", MsgBoxStyle.Information, strTitle)
                txtRefNo.Focus()
                IsValid = False
                Exit Function
            End If


            objAdmin = Nothing
            ds = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            objAdmin = Nothing
            ds = Nothing
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Rows are added and then addressed by index (0 for the header, i for each detail). This
    ''' matches only when dsPost and dsPost2 arrive empty with the named columns already defined.
    ''' </summary>
    Private Function ProcessPosted(ByRef dsData As DataSet, ByRef dsData2 As DataSet, ByRef dsPost As DataSet, ByRef dsPost2 As DataSet) As Boolean
        Dim objSys As New clsSystem
        Dim ds, dsLock As DataSet
        Dim objmaster As New clsMaster
        Dim i As Integer
        Dim dblFactor As Double
        ProcessPosted = False
        If chkPosted.Checked = False Then
            Exit Function
        End If
        ''----posting to 
        If dsData.Tables(0).Rows.Count > 0 Then

            '' header
            With dsPost.Tables(0)
                .Rows.Add()
                .Rows(0)("TransactionNo") = dsData.Tables(0).Rows(0).Item("GRNo")
                ' TransactionDate comes from GET_DATESHIFT applied to the server time.
                ' TransactionDateTime keeps the raw server time.
                .Rows(0)("TransactionDate") = objSys.GET_DATESHIFT(pc_GetServerDateTime)
                .Rows(0)("TransactionDateTime") = pc_GetServerDateTime
                .Rows(0)("DocumentDate") = dsData.Tables(0).Rows(0).Item("GRDate")
                .Rows(0)("TransactionType") = "GOODS RECEIVE"
                .Rows(0)("BranchID") = dsData.Tables(0).Rows(0).Item("BranchID")
                .Rows(0)("BranchName") = dsData.Tables(0).Rows(0).Item("BranchName")
                .Rows(0)("Remark") = dsData.Tables(0).Rows(0).Item("Remark")
                .Rows(0)("ApproveUser") = G_strUserID
                .Rows(0)("ApproveDate") = pc_GetServerDateTime

            End With

            '' Detail
            If dsData2.Tables(0).Rows.Count > 0 Then
                For i = 0 To dsData2.Tables(0).Rows.Count - 1
                    With dsPost2.Tables(0)
                        .Rows.Add()
                        .Rows(i)("TransactionNo") = dsData.Tables(0).Rows(0).Item("GRNo")
                        .Rows(i)("TransactionDate") = objSys.GET_DATESHIFT(pc_GetServerDateTime)
                        .Rows(i)("TransactionDateTime") = pc_GetServerDateTime
                        .Rows(i)("DocumentDate") = dsData.Tables(0).Rows(0).Item("GRDate")
                        .Rows(i)("TransactionType") = "GOODS RECEIVE"
                        .Rows(i)("BranchID") = dsData.Tables(0).Rows(0).Item("BranchID")
                        .Rows(i)("BranchName") = dsData.Tables(0).Rows(0).Item("BranchName")
                        .Rows(i)("ItemID") = dsData2.Tables(0).Rows(i).Item("ItemID")
                        .Rows(i)("ItemName") = dsData2.Tables(0).Rows(i).Item("ItemName")
                        .Rows(i)("SalesPrice") = 0
                        ' SalesPrice stays 0 unless an item-detail row for this item and branch
                        ' supplies a selling price.
                        ds = objmaster.GET_ITEMDETAIL(.Rows(i).Item("ItemID"), .Rows(i).Item("BranchID"), "", "", "", False)
                        If ds.Tables(0).Rows.Count > 0 Then
                            .Rows(i)("SalesPrice") = ds.Tables(0).Rows(0).Item("SellingPrice")
                        End If
                        .Rows(i)("Remark") = dsData.Tables(0).Rows(0).Item("Remark")
                        .Rows(i)("Posted") = 1
                        .Rows(i)("PostedUser") = G_strUserID
                        .Rows(i)("PostedDateTime") = pc_GetServerDateTime

                        .Rows(i)("BOM") = 0
                        .Rows(i)("QtyDoc") = dsData2.Tables(0).Rows(i).Item("Qty")
                        .Rows(i)("UOMDoc") = dsData2.Tables(0).Rows(i).Item("UOM")

                        dblFactor = 1
                        ' The factor converts the document UOM to base units. It defaults to 1
                        ' when no unit row matches.
                        ds = objmaster.GET_ITEMUNIT(.Rows(i)("ItemID"), .Rows(i)("UOMDoc"), "")
                        If ds.Tables(0).Rows.Count > 0 Then
                            dblFactor = ds.Tables(0).Rows(0).Item("Factor")
                        End If
                        ' COGSDoc is cost per document unit, rounded to a whole number. Math.Round
                        ' rounds midpoint values to the even neighbour.
                        .Rows(i)("COGSDoc") = System.Math.Round(dsData2.Tables(0).Rows(i).Item("SubTotal") / dsData2.Tables(0).Rows(i).Item("Qty"))

                        .Rows(i)("QtyLock") = 0
                        .Rows(i)("QtyBefore") = 0
                        .Rows(i)("COGSBefore") = 0
                        ' The latest stock movement for the branch and item supplies the locked
                        ' quantity, prior quantity and prior cost. Without one, all three stay 0.
                        dsLock = objSys.GET_LASTSTOCKMOVEMENT(.Rows(i).Item("BranchID"), .Rows(i).Item("ItemID"), False)
                        If dsLock.Tables(0).Rows.Count > 0 Then
                            .Rows(i)("QtyLock") = dsLock.Tables(0).Rows(0).Item("QtyLock")
                            .Rows(i)("QtyBefore") = dsLock.Tables(0).Rows(0).Item("QtyAfter")
                            .Rows(i)("COGSBefore") = dsLock.Tables(0).Rows(0).Item("COGSAfter")
                        End If

                        .Rows(i)("Qty") = dsData2.Tables(0).Rows(i).Item("Qty") * dblFactor

                        ' COGS is cost per base unit. Example: SubTotal 8550, Qty 10, factor 12
                        ' gives COGSDoc 855, Qty 120, and COGS round(71.25) = 71.
                        .Rows(i)("COGS") = System.Math.Round(dsData2.Tables(0).Rows(i).Item("SubTotal") / dsData2.Tables(0).Rows(i).Item("Qty") / dblFactor)

                        .Rows(i)("QtyAfter") = .Rows(i)("QtyBefore") + .Rows(i)("Qty")
                        .Rows(i)("COGSAfter") = .Rows(i)("COGSBefore")

                        ' If the resulting quantity is zero, the previous cost is kept, which
                        ' avoids dividing by zero.
                        If .Rows(i)("QtyAfter") <> 0 Then
                            ' The weighted average is not rounded. Example: 30 before at 70 plus
                            ' 120 received at 71 gives (2100 + 8520) / 150 = 70.8.
                            .Rows(i)("COGSAfter") = ((.Rows(i)("QtyBefore") * .Rows(i)("COGSBefore")) + (.Rows(i)("Qty") * .Rows(i)("COGS"))) / .Rows(i)("QtyAfter")
                        End If
                        ' Available stock is the new quantity minus whatever the last movement had
                        ' locked.
                        .Rows(i)("QtyAvailable") = .Rows(i)("QtyAfter") - .Rows(i)("QtyLock")

                    End With

                Next
            End If
            '' status
            dsData.Tables(0).Rows(0)("StsPosted") = 1
            ' With StsPosted set just above, these mark the GR header in the caller's dataset as
            ' posted. Nothing is saved here.
            dsData.Tables(0).Rows(0)("PostedUser") = G_strUserID
            dsData.Tables(0).Rows(0)("PostedDate") = pc_GetServerDateTime

        End If

        ' Returns True whenever the checkbox is ticked, even if dsData had no header row and
        ' nothing was built.
        ProcessPosted = True
        objmaster = Nothing
        ds = Nothing
        dsLock = Nothing
    End Function

End Class

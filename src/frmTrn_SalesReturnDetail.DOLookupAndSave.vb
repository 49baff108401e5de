' Drives a sales return entry form: it looks up a DO and its items, prices the lines, totals the
' document, checks it and saves it. GetDOInfo loads the DO header and clears the grid.
' BrowseItemDO then opens an item search, and GetItemDOInfo fills the add-item fields using
' InsertTotalPerItem. InsertTotal sums grid column 9 into the caption labels. SaveData later reads
' those captions back as numbers, so they reflect the grid only as of the last InsertTotal call.
' SaveData copies the header and grid into template datasets, lets ProcessPosted build stock
' movement rows when Posted is checked, then inserts or updates according to m_FormMode.
Imports QuadeTo.modPublic
Imports QuadeTo.modProcess
Imports QuadeTo.clsConn

Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class frmTrn_SalesReturnDetail
    Inherits System.Windows.Forms.Form

#Region "Function"

    ''' <summary>
    ''' Needs both a customer name and a DO number, otherwise it returns False. The DO date and grid
    ''' are cleared first, so a failed or empty lookup leaves txtDODate blank, and IsValid then
    ''' rejects the save.
    ''' </summary>
    Private Function GetDOInfo()
        Dim objTrans As New clsTransaction
        Try
            txtDODate.Text = ""
            dg1.Rows.Clear()

            Dim strRcv As String = Trim(txtDONo.Text)
            If Trim(txtCustName.Text) = "" Then
                GetDOInfo = False
                Exit Function
            End If
            If Trim(strRcv) = "" Then
                GetDOInfo = False
                Exit Function
            End If

            Dim dsTrans As DataSet
            ' The DO is filtered by the customer ID and the current branch. Only the first
            ' returned row is used, and it also overwrites the typed DO number with its trimmed
            ' stored form.
            dsTrans = objTrans.GET_DO1("", "", Trim(strRcv), "", Trim(txtCustID.Text), Trim(modPublic.G_strBranchID), "", 1, 0, "", 1) 'lihat stsinv sales invoice sudah barang kene bayar charge dari DO
            With dsTrans.Tables(0)
                If .Rows.Count > 0 Then
                    txtDONo.Text = Trim(.Rows(0)("DONo"))
                    txtDODate.Text = Format(.Rows(0)("DODate"), "dd-MMM-yyyy")
                    txtTaxRate.Text = Format(.Rows(0)("TaxRate"), "#,##0.##")
                End If
            End With

            ' The grid was just cleared, so there is no current row here and this call leaves
            ' txtID empty until a grid row is selected again.
            Call dg1_CurrentCellChanged(dg1, Nothing) 'tambahan
            GetDOInfo = True
        Catch ex As Exception
            GetDOInfo = False
        End Try
    End Function

    ''' <summary>
    ''' The search form is configured for the current DO before it is shown. An empty p_strID after
    ''' the dialog closes means nothing was picked, and the add fields are left untouched.
    ''' </summary>
    Private Sub BrowseItemDO()
        Try
            With frmSearch_ItemGRDO
                If .SetFormSearchItemGRDO(False, "", True, Trim(txtDONo.Text), "", "", Date.MinValue) = True Then
                    .ShowDialog()
                    If Not .p_strID = "" Then
                        txtItemIDAdd.Text = .p_strID
                        GetItemDOInfo()
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

   ''' <summary>
   ''' Resets every add-item field to zero or blank before the lookup, so an empty item ID or an
   ''' unknown item leaves a cleared entry area rather than stale values.
   ''' </summary>
   Private Function GetItemDOInfo()
        Dim objTrans As New clsTransaction
        Try
            txtItemNameAdd.Text = ""
            txtQtyAdd.Text = Format(0, "#,##0.##")
            txtDiscRateAdd.Text = Format(0, "#,##0.##")
            lblUOMAdd.Text = ""
            lblAdd_QtySisa.Text = Format(0, "#,##0")
            lblAdd_Price.Text = Format(0, "#,##0.##")
            lblAdd_SubTotal.Text = Format(0, "#,##0.##")

            If Trim(txtItemIDAdd.Text) = "" Then
                GetItemDOInfo = False
                Exit Function
            End If

            Dim dsTrans As DataSet
            Dim dblDiscAmount, dblTotAmount As Double
            dsTrans = objTrans.GET_DO2(Trim(txtDONo.Text), "", Trim(txtItemIDAdd.Text), Trim(txtItemIDAdd.Text))
            With dsTrans.Tables(0)
                If .Rows.Count > 0 Then
                    txtItemIDAdd.Text = Trim(.Rows(0)("ItemID"))
                    txtItemNameAdd.Text = Trim(.Rows(0)("ItemName"))
                    lblAdd_QtySisa.Text = Format(.Rows(0)("Qty"), "#,##0")
                    txtQtyAdd.Text = Format(0, "#,##0")
                    txtDiscRateAdd.Text = Format(0, "#,##0.##")
                    lblUOMAdd.Text = Trim(.Rows(0)("UOM"))
                    lblAdd_Price.Text = Format(.Rows(0)("Price"), "#,##0.##")
                    ' The quantity was just set to "0", so the discount and subtotal computed here
                    ' are both 0. Only the unit price and the remaining quantity carry real values
                    ' at this point.
                    InsertTotalPerItem(txtQtyAdd.Text, .Rows(0)("Price"), 0, dblDiscAmount, dblTotAmount)
                    lblAdd_DiscAmt.Text = Format(dblDiscAmount, "#,##0.##")
                    lblAdd_SubTotal.Text = Format(dblTotAmount, "#,##0.##")
                End If
            End With
            GetItemDOInfo = True
        Catch ex As Exception
            GetItemDOInfo = False
        End Try
    End Function

    ''' <summary>
    ''' Returns results through the two ByRef outputs. For example, qty 4, price 25 and rate 10 give
    ''' subtotal 100, discount 10 and total 90. A rate of 0 or below gives no discount. On an
    ''' exception the outputs keep their incoming values.
    ''' </summary>
    Private Sub InsertTotalPerItem(ByVal pi_dblQty As Double, ByVal pi_dblPrice As Double, ByVal pi_dblDiscRate As Double, ByRef pi_dblDiscAmount As Double, ByRef pi_dblTotAmount As Double)
        Try
            Dim dblSubTotal As Double = 0
            Dim dblDiscAmount As Double = 0
            Dim dblTotAmount As Double = 0
            dblSubTotal = pi_dblQty * pi_dblPrice
            If pi_dblDiscRate > 0 Then
                dblDiscAmount = dblSubTotal * (pi_dblDiscRate / 100)
            End If

            dblTotAmount = dblSubTotal - dblDiscAmount
            pi_dblDiscAmount = dblDiscAmount
            pi_dblTotAmount = dblTotAmount
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Columns 9 of the grid hold each line's net amount, the same value SaveData stores as
    ''' DetailAmount. Non-numeric text in the rate, fixed-discount or tax boxes raises a conversion
    ''' error that is caught below, so the captions keep their previous values.
    ''' </summary>
    Private Sub InsertTotal()
        Try
            Dim dblSubTotal As Double = 0
            Dim dblDiscRateAmount As Double = 0
            Dim dblNet As Double = 0
            Dim dblTotal As Double = 0
            Dim dblPPNAmount As Double = 0
            Dim dblFinalAmount As Double = 0

            For i = 0 To dg1.RowCount - 1
                dblSubTotal = dblSubTotal + dg1.Item(9, i).Value
            Next

            ' Example: subtotal 1000, rate 10, fixed 50 gives a rate discount of 100 and a net of
            ' 850, then 11% tax 93.5 and total 943.5.
            dblDiscRateAmount = dblSubTotal * (txtDiscRate.Text / 100)
            dblNet = dblSubTotal - dblDiscRateAmount - txtDiscAmount.Text

            dblPPNAmount = dblNet * (txtTaxRate.Text / 100)
            dblFinalAmount = dblNet + dblPPNAmount

            lblCapSubTotal.Text = Format(dblSubTotal, "#,##0.##")
            lblCapDiscRateAmount.Text = Format(dblDiscRateAmount, "#,##0.##")
            lblCapPPNAmount.Text = Format(dblPPNAmount, "#,##0.##")
            lblCapTotal.Text = Format(dblFinalAmount, "#,##0.##")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Only two checks are made: a DO number with a loaded date, and a selected grid row. txtID is
    ''' filled solely by dg1_CurrentCellChanged.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim objMaster As New clsMaster
        Dim dsCheck As DataSet

        Dim strAdd As String = "Save Sales Return Transaction"
        Try
            If Trim(txtDONo.Text) = "" Or Trim(txtDODate.Text) = "" Then
                MsgBox("DO must be filled and correct", MsgBoxStyle.Information, strAdd)
                txtDONo.Focus()
                Return False
            End If

            If Trim(txtID.Text) = "" Then
                MsgBox("Detail Transaction not found", MsgBoxStyle.Information, strAdd)
                txtDONo.Focus()
                Return False
            End If

            objMaster = Nothing

            dsCheck = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            objMaster = Nothing

            dsCheck = Nothing
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Only does work when Posted is checked, and returns False otherwise, leaving dsPost and
    ''' dsPost2 empty. It writes into the ByRef datasets. The header table of dsData is expected to
    ''' hold exactly the one row SaveData added.
    ''' </summary>
    Private Function ProcessPosted(ByRef dsData As DataSet, ByRef dsData2 As DataSet, ByRef dsPost As DataSet, ByRef dsPost2 As DataSet) As Boolean
        Dim objSys As New clsSystem
        Dim objMaster As New clsMaster

        Dim dsItem, dsStock As DataSet
        Dim dblCOGSDoc, dblFactor As Double

        Dim i As Integer
        ProcessPosted = False
        If chkPosted.Checked = True Then
            If dsData.Tables(0).Rows.Count > 0 Then
                With dsPost.Tables(0)
                    ' Addressing Rows(0) right after Add relies on the template table starting
                    ' empty.
                    .Rows.Add()
                    .Rows(0)("TransactionNo") = dsData.Tables(0).Rows(0)("SRetNo")
                    .Rows(0)("TransactionDate") = modProcess.pc_GetServerDateTime().Date
                    .Rows(0)("TransactionDateTime") = modProcess.pc_GetServerDateTime()
                    .Rows(0)("DocumentDate") = dsData.Tables(0).Rows(0)("SRetDate")
                    .Rows(0)("TransactionType") = "SALES RETURN"
                    .Rows(0)("BranchID") = dsData.Tables(0).Rows(0)("BranchID")
                    .Rows(0)("BranchName") = dsData.Tables(0).Rows(0)("BranchName")
                    .Rows(0)("Remark") = dsData.Tables(0).Rows(0)("Remark")
                    .Rows(0)("ApproveUser") = modPublic.G_strUserID
                    .Rows(0)("ApproveDate") = modProcess.pc_GetServerDateTime
                End With

                If dsData2.Tables(0).Rows.Count > 0 Then
                    For i = 0 To dsData2.Tables(0).Rows.Count - 1
                        With dsPost2.Tables(0)
                            ' Indexing the new row by i relies on dsPost2 starting empty, so that
                            ' detail row i and movement row i line up.
                            .Rows.Add()
                            .Rows(i)("TransactionNo") = dsData.Tables(0).Rows(0)("SRetNo")
                            .Rows(i)("TransactionDate") = modProcess.pc_GetServerDateTime().Date
                            .Rows(i)("TransactionDateTime") = modProcess.pc_GetServerDateTime()
                            .Rows(i)("DocumentDate") = dsData.Tables(0).Rows(0)("SRetDate")
                            .Rows(i)("TransactionType") = "SALES RETURN"
                            .Rows(i)("BranchID") = dsData.Tables(0).Rows(0)("BranchID")
                            .Rows(i)("BranchName") = dsData.Tables(0).Rows(0)("BranchName")
                            .Rows(i)("ItemID") = dsData2.Tables(0).Rows(i)("ItemID")
                            .Rows(i)("ItemName") = dsData2.Tables(0).Rows(i)("ItemName")

                            .Rows(i)("SalesPrice") = 0
                            ' The selling price comes from the item master for this branch, and
                            ' defaults to 0 when the item is not found there.
                            dsItem = objMaster.GET_ITEMDETAIL(.Rows(i)("ItemID"), .Rows(i)("BranchID"), "", "", "", False)
                            If dsItem.Tables(0).Rows.Count > 0 Then
                                .Rows(i)("SalesPrice") = dsItem.Tables(0).Rows(0)("SellingPrice")
                            End If

                            .Rows(i)("Remark") = dsData.Tables(0).Rows(0)("Remark")
                            .Rows(i)("Posted") = 1
                            .Rows(i)("PostedUser") = modPublic.G_strUserID
                            .Rows(i)("PostedDateTime") = modProcess.pc_GetServerDateTime
                            .Rows(i)("BOM") = 0

                            .Rows(i)("QtyDoc") = dsData2.Tables(0).Rows(i)("Qty")
                            .Rows(i)("UOMDoc") = dsData2.Tables(0).Rows(i)("UOM")
                            dblFactor = 1
                            ' The factor converts the document UOM to the base unit. It stays 1
                            ' when the unit is not found for the item.
                            dsItem = objMaster.GET_ITEMUNIT(.Rows(i)("ItemID"), .Rows(i)("UOMDoc"), "")
                            If dsItem.Tables(0).Rows.Count > 0 Then
                                dblFactor = dsItem.Tables(0).Rows(0)("Factor")
                            End If

                            dblCOGSDoc = 0
                            ' The per-unit cost is taken from the stock movement recorded for the
                            ' original DO and this item, and is 0 if none exists.
                            dsStock = objSys.GET_STOCKMOVEMENT(dsData.Tables(0).Rows(0)("DONo"), .Rows(i)("BranchID"), .Rows(i)("ItemID"))
                            If dsStock.Tables(0).Rows.Count > 0 Then
                                dblCOGSDoc = dsStock.Tables(0).Rows(0)("COGS")
                            End If
                            ' The document-unit cost is the base cost times the factor, rounded to
                            ' a whole number. For example, a COGS of 8.4 with factor 2 gives 17.
                            .Rows(i)("COGSDoc") = Math.Round(dblCOGSDoc * dblFactor)

                            .Rows(i)("QtyLock") = 0
                            .Rows(i)("QtyBefore") = 0
                            .Rows(i)("COGSBefore") = 0
                            ' QtyBefore and COGSBefore come from the item's latest movement in the
                            ' branch. With no history they stay 0, so the return opens the stock
                            ' at its own cost.
                            dsStock = objSys.GET_LASTSTOCKMOVEMENT(.Rows(i)("BranchID"), .Rows(i)("ItemID"), False)
                            If dsStock.Tables(0).Rows.Count > 0 Then
                                .Rows(i)("QtyLock") = dsStock.Tables(0).Rows(0)("QtyLock")
                                .Rows(i)("QtyBefore") = dsStock.Tables(0).Rows(0)("QtyAfter")
                                .Rows(i)("COGSBefore") = dsStock.Tables(0).Rows(0)("COGSAfter")
                            End If


                            ' Returned quantity is added to stock in base units, for example 1 box
                            ' with factor 2 adds 2.
                            .Rows(i)("Qty") = dsData2.Tables(0).Rows(i)("Qty") * dblFactor
                            .Rows(i)("COGS") = dblCOGSDoc
                            .Rows(i)("QtyAfter") = .Rows(i)("QtyBefore") + .Rows(i)("Qty")

                            .Rows(i)("COGSAfter") = .Rows(i)("COGSBefore")
                            ' Moving average: QtyBefore 10 at 5, plus Qty 2 at 8, gives QtyAfter
                            ' 12 and COGSAfter (50 + 16) / 12 = 5.5. When QtyAfter is 0 the before
                            ' cost is kept, which avoids dividing by zero.
                            If .Rows(i)("QtyAfter") <> 0 Then
                                .Rows(i)("COGSAfter") = ((.Rows(i)("QtyBefore") * .Rows(i)("COGSBefore")) + (.Rows(i)("Qty") * .Rows(i)("COGS"))) / .Rows(i)("QtyAfter")
                            End If
                            .Rows(i)("QtyAvailable") = .Rows(i)("QtyAfter") - .Rows(i)("QtyLock")
                        End With

                    Next

                End If

                ' Marks the header dataset itself as posted, so the row saved by SaveData carries
                ' the posted status, user and time.
                With dsData.Tables(0)
                    .Rows(0)("StsPosted") = 1
                    .Rows(0)("PostedUser") = modPublic.G_strUserID
                    .Rows(0)("PostedDate") = modProcess.pc_GetServerDateTime()
                End With
            End If

            ' Reaching here with Posted checked returns True even when the header table had no
            ' rows.
            ProcessPosted = True
        End If
        objMaster = Nothing
        dsItem = Nothing
        dsStock = Nothing
    End Function

    ''' <summary>
    ''' Returns True only when the insert or update call reports success. A posted check failure, an
    ''' exception, or a form mode other than add or edit leaves it False.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim objTrans As New clsTransaction
        Dim i As Integer
        Dim dsTemp, dsTempD As DataSet
        Dim dsCheck, dsCheckDO, dsPost, dsPost2 As DataSet
        Dim tb1, tb2 As DataTable
        Dim strBrhID As String
        Dim strNo As String
        SaveData = False
        Try
            Me.Cursor = Cursors.WaitCursor
            dsTemp = modProcess.pc_GetDSTemplate("T_SalesReturn")
            dsTempD = modProcess.pc_GetDSTemplate("T_SalesReturnDetail")

            ' The new number's prefix is the branch, "-SR-" and the yyMM of server time.
            ' pc_GetTableAutoNo supplies the rest, given width 5 and this prefix.
            If m_FormMode = FormModeEnum.Enum_Add Then
                strBrhID = G_strBranchID & "-SR-" & Format(modProcess.pc_GetServerDateTime(), "yyMM")
                strNo = strBrhID & modProcess.pc_GetTableAutoNo("T_SalesReturn", "SRetNo", 5, strBrhID)
            Else
                strNo = m_strSRetNo
            End If


            ' An existing return that is already posted blocks any further save.
            dsCheck = objTrans.GET_SRET1("", "", strNo, "", "", "", "", "", "", "") 'tambahan
            With dsCheck.Tables(0)
                If .Rows.Count > 0 Then
                    If .Rows(0)("StsPosted") = 1 Then
                        Me.Cursor = Cursors.Default
                        MsgBox("Cannot save, document is already posted!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR")
                        SaveData = False
                        Exit Function
                    End If
                End If
            End With

            tb1 = dsTemp.Tables(0)

            ' The header row is filled from the form controls. The totals are read back from the
            ' captions that InsertTotal formatted, and CDbl accepts their thousands separators.
            tb1.Rows.Add()
            tb1.Rows(0)("SRetNo") = strNo
            tb1.Rows(0)("SRetDate") = dtpSRetDate.Value
            tb1.Rows(0)("CustomerID") = Trim(txtCustID.Text)
            tb1.Rows(0)("CustomerName") = Trim(txtCustName.Text)
            tb1.Rows(0)("BranchID") = Trim(modPublic.G_strBranchID)
            tb1.Rows(0)("BranchName") = Trim(modPublic.G_strBranchNm)
            tb1.Rows(0)("DONo") = Trim(txtDONo.Text)
            tb1.Rows(0)("DODate") = CDate(txtDODate.Text)
            tb1.Rows(0)("Remark") = Trim(txtRemark.Text)
            tb1.Rows(0)("TotalTransaction") = CDbl(lblCapSubTotal.Text)
            tb1.Rows(0)("DiscRate") = CDbl(txtDiscRate.Text)
            tb1.Rows(0)("DiscAmount") = CDbl(lblCapDiscRateAmount.Text)
            tb1.Rows(0)("DiscAmount1") = CDbl(txtDiscAmount.Text)
            tb1.Rows(0)("TaxRate") = CDbl(txtTaxRate.Text)
            tb1.Rows(0)("TaxAmount") = CDbl(lblCapPPNAmount.Text)
            tb1.Rows(0)("FinalAmount") = CDbl(lblCapTotal.Text)

            tb1.Rows(0)("StsActive") = 1

            tb1.Rows(0)("StsSInv") = 0
            tb1.Rows(0)("StsPosted") = IIf(chkPosted.Checked = True, 1, 0)

            tb1.Rows(0)("EntryUser") = modPublic.G_strUserID
            tb1.Rows(0)("EntryDate") = modProcess.pc_GetServerDateTime()
            tb1.Rows(0)("UpdateUser") = modPublic.G_strUserID
            tb1.Rows(0)("UpdateDate") = modProcess.pc_GetServerDateTime()

            tb1.Rows(0)("PostedUser") = modPublic.G_strUserID
            tb1.Rows(0)("PostedDate") = modProcess.pc_GetServerDateTime()

            Dim objMaster As New clsMaster
            ' The storage location is looked up by the combo's display text. SlocID is left unset
            ' when no match is found.
            Dim dsSloc As DataSet = objMaster.GET_SLOC("", cboSloc.Text)
            If dsSloc.Tables(0).Rows.Count > 0 Then
                tb1.Rows(0)("SlocID") = dsSloc.Tables(0).Rows(0)("SlocID")
            End If


            tb1 = Nothing

            If dg1.RowCount > 0 Then
                tb2 = dsTempD.Tables(0)
                ' Grid column map: 1 item ID, 2 name, 4 qty, 5 UOM, 6 price, 7 disc rate, 8 disc
                ' amount, 9 line amount.
                For i = 0 To dg1.RowCount - 1
                    tb2.Rows.Add()
                    tb2.Rows(i)("SRetNo") = strNo
                    tb2.Rows(i)("ItemID") = Trim(dg1.Item(1, i).Value)
                    tb2.Rows(i)("ItemName") = Trim(dg1.Item(2, i).Value)
                    tb2.Rows(i)("UOM") = Trim(dg1.Item(5, i).Value)
                    tb2.Rows(i)("Qty") = CDbl(dg1.Item(4, i).Value)
                    tb2.Rows(i)("Price") = CDbl(dg1.Item(6, i).Value)
                    tb2.Rows(i)("DiscRate") = CDbl(dg1.Item(7, i).Value)
                    tb2.Rows(i)("DiscAmount") = CDbl(dg1.Item(8, i).Value)
                    tb2.Rows(i)("DetailAmount") = CDbl(dg1.Item(9, i).Value)

                    ' COGS for each line is copied from the matching DO item row. It stays unset
                    ' when the item is not on the DO.
                    dsCheckDO = objTrans.GET_DO2(Trim(txtDONo.Text), "", Trim(dg1.Item(1, i).Value), "") 'tambahan
                    If dsCheckDO.Tables(0).Rows.Count > 0 Then
                        tb2.Rows(i)("COGS") = CDbl(dsCheckDO.Tables(0).Rows(0)("COGS"))
                    End If

                Next
                tb2 = Nothing
            End If

            ' Posting rows are built for every save, but only the edit branch below passes them
            ' on. The add branch sends header and detail only.
            dsPost = modProcess.pc_GetDSTemplate("R_Transaction")
            dsPost2 = modProcess.pc_GetDSTemplate("R_StockMovement")
            ProcessPosted(dsTemp, dsTempD, dsPost, dsPost2)

            Select Case m_FormMode
                Case FormModeEnum.Enum_Add : SaveData = objTrans.INSERT_SRET(dsTemp, dsTempD)
                Case FormModeEnum.Enum_Edit : SaveData = objTrans.UPDATE_SRET(dsTemp, dsTempD, dsPost, dsPost2)
            End Select
            objTrans = Nothing
            dsTemp = Nothing
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            objTrans = Nothing
            dsTemp = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Function


#End Region




    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            btnEdit_Click(btnEdit, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Keeps txtID equal to the item ID of the current grid row, which IsValid uses to tell whether
    ''' a detail line exists.
    ''' </summary>
    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        ' With no current row, CurrentRow is Nothing and the assignment fails silently, leaving
        ' txtID empty.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
    End Sub

    ''' <summary>
    ''' Keeps column 0 as a 1-based row number, so row index 0 shows 1.
    ''' </summary>
    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            ' Comparing as strings before writing avoids setting the cell, and triggering another
            ' repaint, when the number is already correct.
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Every Closing event is cancelled, so closing the window never disposes this form instance.
    ''' </summary>
    Private Sub frmTrn_SalesReturnDetail_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        e.Cancel = True
    End Sub
End Class

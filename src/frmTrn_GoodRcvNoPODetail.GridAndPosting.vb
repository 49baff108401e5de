' Keeps a goods-receipt form's item grid dg1 and its totals in step, then turns the saved receipt
' into stock-posting rows. GetSupplierInfo fills the supplier name and tax rate that InsertTotal
' later reads from txtTaxRate. Grid_Add and Grid_Edit copy the first row of a dataset into dg1 and
' refuse an ItemID that another row already holds. After each change they rerun InsertTotal and
' the grid's current-cell handler. IsValid checks the header before saving. ProcessPosted fills
' the caller's posting datasets, using the last stock movement for each item to roll quantities
' and weighted average cost forward.
Partial Public Class frmTrn_GoodRcvNoPODetail
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the supplier typed in txtSuppID and copies its trimmed ID, name and PPN rate into
    ''' the form; if no supplier row comes back, the fields stay cleared and the result is still
    ''' True.
    ''' </summary>
    Private Function GetSupplierInfo()
        Dim dsTemp As DataSet
        Dim objMaster As New clsMaster

        ' Name and tax rate are reset before the lookup, so a blank, unknown or failing ID leaves
        ' a 0 tax rate for InsertTotal to use.
        txtSuppName.Text = ""
        txtTaxRate.Text = Format(0, "0.##")
        If Trim(txtSuppID.Text) = "" Then Return False
        Try
            dsTemp = objMaster.GET_SUPPLIER(Trim(txtSuppID.Text), 1, "", "", "", "", False)
            With dsTemp.Tables(0)
                If .Rows.Count > 0 Then
                    ' The ID is written back trimmed, so later reads of txtSuppID see the stored
                    ' form of the ID.
                    txtSuppID.Text = Trim(.Rows(0).Item("SupplierId"))
                    txtSuppName.Text = Trim(.Rows(0).Item("SupplierName"))
                    txtTaxRate.Text = Format(.Rows(0).Item("PPN"), "0.##")
                End If
            End With
            Return True

        Catch ex As Exception

            ' Errors are swallowed without a message, leaving the cleared fields in place.
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Adds row 0 of the dataset as a new grid line and ignores any other rows; returns True only
    ''' when the line was added, and False when the dataset is empty, the item is already in the
    ''' grid, or an error was shown.
    ''' </summary>
    Function Grid_Add(ByVal pi_dsData As DataSet) As Boolean
        Dim lb_Exist As Boolean
        Dim ln_row As Integer
        Dim ln_i As Integer
        Try

            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    If dg1.RowCount > 0 Then
                        ' ItemID in column 1 is the duplicate key, compared after trimming both
                        ' sides, so "A01 " and "A01" count as the same item.
                        For ln_i = 0 To dg1.RowCount - 1 Step 1
                            If Trim(dg1.Item(1, ln_i).Value) = Trim(.Rows(0).Item("ItemID")) Then
                                lb_Exist = True
                                Exit For
                            End If
                        Next ln_i
                    End If

                    If Not lb_Exist Then
                        ' RowCount is read before Rows.Add, so it becomes the index of the new
                        ' row; e.g. with 3 rows, the new row is 3.
                        ln_row = dg1.RowCount
                        dg1.Rows.Add()
                        dg1.Item(1, ln_row).Value = Trim(.Rows(0).Item("ItemID"))
                        dg1.Item(2, ln_row).Value = Trim(.Rows(0).Item("ItemName"))
                        dg1.Item(3, ln_row).Value = .Rows(0).Item("Qty")
                        dg1.Item(4, ln_row).Value = Trim(.Rows(0).Item("UOM"))
                        dg1.Item(5, ln_row).Value = .Rows(0).Item("Price")
                        dg1.Item(6, ln_row).Value = .Rows(0).Item("DiscRate1")
                        dg1.Item(7, ln_row).Value = .Rows(0).Item("DiscRate2")
                        dg1.Item(8, ln_row).Value = .Rows(0).Item("DiscAmount")
                        dg1.Item(9, ln_row).Value = .Rows(0).Item("TotalAmount")
                        dg1.Item(10, ln_row).Value = .Rows(0).Item("BaseQty")
                        dg1.Item(11, ln_row).Value = Trim(.Rows(0).Item("BaseUOM"))
                        dg1.Item(12, ln_row).Value = .Rows(0).Item("Factor")
                        ' The expiry date is stored as yyyy-MM-dd text rather than as a date
                        ' value.
                        dg1.Item(13, ln_row).Value = Format(.Rows(0).Item("ExpireDate"), "yyyy-MM-dd")
                        ' Totals are recomputed from column 9 of every row, so this must run after
                        ' the new row's values are set.
                        InsertTotal()
                        ' The current-cell handler is called directly with Nothing for its event
                        ' args, so that handler must not depend on them.
                        dg1_CurrentCellChanged(dg1, Nothing)
                        Return True
                    Else
                        MsgBox("Item : " & Trim(.Rows(0).Item("ItemID")) & " - " & Trim(.Rows(0).Item("ItemName")) & " Duplicate Inputed", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Duplicate Inputed")
                        Return False
                    End If
                End If
            End With

            Return False

        Catch Exp As Exception
            MsgBox(Exp.Message, MsgBoxStyle.Critical, "ERROR")
            pi_dsData = Nothing

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Replaces the grid line whose sequence number in column 0 matches NoSeq in row 0 of the
    ''' dataset; the ItemID may change only to one no other line holds.
    ''' </summary>
    Function Grid_Edit(ByVal pi_dsData As DataSet) As Boolean
        Dim lb_Exist As Boolean
        Dim ln_i As Integer
        Dim ln_row As Integer
        Dim lb_edit As Boolean
        Try

            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    If dg1.RowCount > 0 Then
                        For ln_i = 0 To dg1.RowCount - 1 Step 1
                            ' The row being edited is skipped in the duplicate scan, so keeping
                            ' the same ItemID on that row is allowed.
                            If CInt(dg1.Item(0, ln_i).Value) <> .Rows(0).Item("NoSeq") Then
                                If Trim(dg1.Item(1, ln_i).Value) = Trim(.Rows(0).Item("ItemID")) Then
                                    lb_Exist = True
                                    Exit For
                                End If
                            End If
                        Next ln_i
                    End If

                    If Not lb_Exist Then
                        lb_edit = False
                        ' The first row whose column 0 equals NoSeq is overwritten, and the method
                        ' returns at once.
                        For ln_row = 0 To dg1.Rows.Count - 1
                            If CInt(dg1.Item(0, ln_row).Value) = .Rows(0).Item("NoSeq") Then
                                dg1.Item(1, ln_row).Value = Trim(.Rows(0).Item("ItemID"))
                                dg1.Item(2, ln_row).Value = Trim(.Rows(0).Item("ItemName"))
                                dg1.Item(3, ln_row).Value = .Rows(0).Item("Qty")
                                dg1.Item(4, ln_row).Value = Trim(.Rows(0).Item("UOM"))
                                dg1.Item(5, ln_row).Value = .Rows(0).Item("Price")
                                dg1.Item(6, ln_row).Value = .Rows(0).Item("DiscRate1")
                                dg1.Item(7, ln_row).Value = .Rows(0).Item("DiscRate2")
                                dg1.Item(8, ln_row).Value = .Rows(0).Item("DiscAmount")
                                dg1.Item(9, ln_row).Value = .Rows(0).Item("TotalAmount")
                                dg1.Item(10, ln_row).Value = .Rows(0).Item("BaseQty")
                                dg1.Item(11, ln_row).Value = Trim(.Rows(0).Item("BaseUOM"))
                                dg1.Item(12, ln_row).Value = .Rows(0).Item("Factor")
                                dg1.Item(13, ln_row).Value = Format(.Rows(0).Item("ExpireDate"), "yyyy-MM-dd")

                                ' Totals and the current-cell handler are rerun just as in
                                ' Grid_Add, after all columns are written.
                                InsertTotal()
                                lb_edit = True
                                dg1_CurrentCellChanged(dg1, Nothing)
                                Return True
                            End If
                        Next ln_row

                        ' The loop ran without a NoSeq match, so nothing was changed.
                        If Not lb_edit Then
                            MsgBox("Item : " & Trim(.Rows(0).Item("ItemID")) & " - " & Trim(.Rows(0).Item("ItemName")) & " not found in grid", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Update data not found")
                            Return False
                        End If
                    Else
                        MsgBox("Item : " & Trim(.Rows(0).Item("ItemID")) & " - " & Trim(.Rows(0).Item("ItemName")) & " Duplicate Inputed", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Duplicate Inputed")
                        Return False
                    End If
                End If
            End With

            Return False

        Catch Exp As Exception
            MsgBox(Exp.Message, MsgBoxStyle.Critical, "ERROR")
            pi_dsData = Nothing
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Works out the footer totals from the grid and the header discount and tax fields; e.g. line
    ''' totals 1,000, txtDiscRate 10, txtDiscAmount 50 and txtTaxRate 11 give a 100 rate discount, a
    ''' taxable 850, a tax of 93.5 and a total of 943.5.
    ''' </summary>
    Private Sub InsertTotal()
        Dim ldbl_TotalAmount As Double
        Dim ldbl_Totaldisc As Double
        Dim ldbl_TotalPPN As Double
        Dim ldbl_DiscRateAmount As Double
        Dim ldbl_SubTotal As Double
        Dim ldbl_LandedCost As Double
        Dim ln_i As Integer

        Try

            ' Calcuate Total
            ldbl_SubTotal = 0
            ldbl_Totaldisc = 0
            ldbl_LandedCost = 0
            ldbl_DiscRateAmount = 0
            ldbl_TotalPPN = 0
            ldbl_TotalAmount = 0

            ' Column 9 holds each line's total; a blank or non-numeric cell makes CDbl throw, and
            ' the catch below shows that error.
            For ln_i = 0 To dg1.RowCount - 1
                ldbl_SubTotal = ldbl_SubTotal + CDbl(dg1.Item(9, ln_i).Value)
            Next ln_i

            ' The percentage discount is taken from the gross subtotal, then the fixed discount
            ' amount is subtracted as well.
            ldbl_Totaldisc = ldbl_SubTotal * (CDbl(txtDiscRate.Text) / 100)
            ldbl_DiscRateAmount = ldbl_SubTotal - ldbl_Totaldisc - CDbl(txtDiscAmount.Text)
            ldbl_TotalPPN = ldbl_DiscRateAmount * (CDbl(txtTaxRate.Text) / 100)
            ldbl_TotalAmount = ldbl_DiscRateAmount + ldbl_TotalPPN

            ' lblCapDiscRateAmount shows only the percentage discount; the fixed amount is not
            ' included in it.
            lblCapSubTotal.Text = Format(ldbl_SubTotal, "#,##0.##")
            lblCapDiscRateAmount.Text = Format(ldbl_Totaldisc, "#,##0.##")
            lblCapPPNAmount.Text = Format(ldbl_TotalPPN, "#,##0.##")
            lblCapTotal.Text = Format(ldbl_TotalAmount, "#,##0.##")

        Catch Exp As Exception
            MsgBox(Exp.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Checks the header fields in order and stops at the first failure, moving focus to the
    ''' control the user must fix.
    ''' </summary>
    Private Function IsValid() As Boolean
        'Function ini digunakan untuk validasi
        Dim strMsg As String = "Save GR Transaction"
        Dim objMaster As New clsMaster
        Dim objTrn As DataSet

        Try

            ' An empty txtID is treated as having no transaction to save, and focus goes to
            ' btnAdd.
            If Trim(txtID.Text) = "" Then
                MsgBox("Detail Transaction not found", MsgBoxStyle.Information, strMsg)
                btnAdd.Focus()
                Return False
            End If

            'header
            If Trim(txtRefNo.Text) = "" Then
                MsgBox("Ref No must be filled", MsgBoxStyle.Information, strMsg)
                txtRefNo.Focus()
                Return False
            End If

            objMaster = Nothing
            objTrn = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            objMaster = Nothing
            objTrn = Nothing
        End Try
        Return True
    End Function

    ''' <summary>
    ''' When chkPosted is ticked, adds one header posting row to dsPost and one movement row per
    ''' receipt line to dsPost2, and marks the receipt header in dsData as posted; all four datasets
    ''' are ByRef, so the caller sees these changes.
    ''' </summary>
    Private Function ProcessPosted(ByRef dsData As DataSet, ByRef dsData2 As DataSet, _
                                ByRef dsPost As DataSet, ByRef dsPost2 As DataSet) As Boolean
        Dim dsItem As DataSet
        Dim dsLastMove As DataSet
        Dim Factor As Double
        Dim ln_i As Integer
        Dim objSystem As New clsSystem
        Dim objMaster As New clsMaster
        Dim lb_posting As Boolean
        lb_posting = False

        ' With the box unticked, nothing is built and False is returned; with it ticked, True is
        ' returned even if dsData has no rows.
        If chkPosted.Checked Then
            'Detail 1
            If dsData.Tables(0).Rows.Count > 0 Then
                With dsPost.Tables(0)
                    ' Fields are written to Rows(0) after the Add, so dsPost is expected to be
                    ' empty on entry; with rows already present, the first existing row would be
                    ' overwritten.
                    .Rows.Add()
                    .Rows(0).Item("TransactionNo") = dsData.Tables(0).Rows(0).Item("GRNo")
                    .Rows(0).Item("TransactionDate") = objSystem.GET_DATESHIFT(pc_GetServerDateTime())
                    .Rows(0).Item("TransactionDateTime") = pc_GetServerDateTime()
                    .Rows(0).Item("DocumentDate") = dsData.Tables(0).Rows(0).Item("GRDate")
                    .Rows(0).Item("TransactionType") = "GOODS RECEIVE"
                    .Rows(0).Item("BranchID") = dsData.Tables(0).Rows(0).Item("BranchID")
                    .Rows(0).Item("BranchName") = dsData.Tables(0).Rows(0).Item("BranchName")

                    .Rows(0).Item("Remark") = dsData.Tables(0).Rows(0).Item("Remark")

                    .Rows(0).Item("ApproveUser") = G_strUserID
                    .Rows(0).Item("ApproveDate") = pc_GetServerDateTime()
                End With
                'Detail 2
                If dsData2.Tables(0).Rows.Count > 0 Then
                    ' dsPost2 row ln_i matches dsData2 row ln_i, which again expects dsPost2 to
                    ' start empty.
                    For ln_i = 0 To dsData2.Tables(0).Rows.Count - 1

                        With dsPost2.Tables(0)
                            .Rows.Add()
                            .Rows(ln_i).Item("TransactionNo") = dsData.Tables(0).Rows(0).Item("GRNo")
                            .Rows(ln_i).Item("TransactionDate") = objSystem.GET_DATESHIFT(pc_GetServerDateTime())
                            .Rows(ln_i).Item("TransactionDateTime") = pc_GetServerDateTime()
                            .Rows(ln_i).Item("DocumentDate") = dsData.Tables(0).Rows(0).Item("GRDate")
                            .Rows(ln_i).Item("TransactionType") = "GOODS RECEIVE"
                            .Rows(ln_i).Item("BranchID") = dsData.Tables(0).Rows(0).Item("BranchID")
                            .Rows(ln_i).Item("BranchName") = dsData.Tables(0).Rows(0).Item("BranchName")

                            .Rows(ln_i).Item("ItemID") = dsData2.Tables(0).Rows(ln_i).Item("ItemID")
                            .Rows(ln_i).Item("ItemName") = dsData2.Tables(0).Rows(ln_i).Item("ItemName")
                            .Rows(ln_i).Item("SalesPrice") = 0
                            ' SalesPrice stays 0 when the item has no detail row for this branch.
                            dsItem = objMaster.GET_ITEMDETAIL(.Rows(ln_i).Item("ItemID"), .Rows(ln_i).Item("BranchID"), "", "", "", False)
                            If dsItem.Tables(0).Rows.Count > 0 Then
                                .Rows(ln_i).Item("SalesPrice") = dsItem.Tables(0).Rows(0).Item("SellingPrice")
                            End If

                            .Rows(ln_i).Item("Remark") = dsData.Tables(0).Rows(0).Item("Remark")
                            .Rows(ln_i).Item("Posted") = 1
                            .Rows(ln_i).Item("PostedUser") = G_strUserID
                            .Rows(ln_i).Item("PostedDateTime") = pc_GetServerDateTime()

                            .Rows(ln_i).Item("BOM") = 0
                            .Rows(ln_i).Item("QtyDoc") = dsData2.Tables(0).Rows(ln_i).Item("Qty")
                            .Rows(ln_i).Item("UOMDoc") = dsData2.Tables(0).Rows(ln_i).Item("UOM")
                            ' Factor converts the document unit into the base unit and stays 1
                            ' when no unit row is found.
                            Factor = 1
                            dsItem = objMaster.GET_ITEMUNIT(.Rows(ln_i).Item("ItemID"), .Rows(ln_i).Item("UOMDoc"), "")
                            If dsItem.Tables(0).Rows.Count > 0 Then
                                Factor = dsItem.Tables(0).Rows(0).Item("Factor")
                            End If
                            ' COGSDoc is the cost per document unit, and COGS below is the cost
                            ' per base unit; e.g. SubTotal 1,200 for 2 boxes with Factor 12 gives
                            ' COGSDoc 600, Qty 24 and COGS 50. Math.Round rounds to the nearest
                            ' integer, and a .5 goes to the even neighbour.
                            .Rows(ln_i).Item("COGSDoc") = Math.Round(dsData2.Tables(0).Rows(ln_i).Item("SubTotal") / dsData2.Tables(0).Rows(ln_i).Item("Qty"))
                            .Rows(ln_i).Item("QtyLock") = 0
                            .Rows(ln_i).Item("QtyBefore") = 0
                            .Rows(ln_i).Item("COGSBefore") = 0
                            ' Quantity, locked quantity and cost before this receipt come from the
                            ' item's last stock movement in the branch; they stay 0 when the item
                            ' has no movement.
                            dsLastMove = objSystem.GET_LASTSTOCKMOVEMENT(.Rows(ln_i).Item("BranchID"), .Rows(ln_i).Item("ItemID"), False)
                            If dsLastMove.Tables(0).Rows.Count > 0 Then
                                .Rows(ln_i).Item("QtyLock") = dsLastMove.Tables(0).Rows(0).Item("QtyLock")
                                .Rows(ln_i).Item("QtyBefore") = dsLastMove.Tables(0).Rows(0).Item("QtyAfter")
                                .Rows(ln_i).Item("COGSBefore") = dsLastMove.Tables(0).Rows(0).Item("COGSAfter")
                            End If

                            ' The receipt quantity is posted in base units.
                            .Rows(ln_i).Item("Qty") = dsData2.Tables(0).Rows(ln_i).Item("Qty") * Factor
                            .Rows(ln_i).Item("COGS") = Math.Round(dsData2.Tables(0).Rows(ln_i).Item("SubTotal") / dsData2.Tables(0).Rows(ln_i).Item("Qty") / Factor)
                            .Rows(ln_i).Item("QtyAfter") = .Rows(ln_i).Item("QtyBefore") + .Rows(ln_i).Item("Qty")
                            .Rows(ln_i).Item("COGSAfter") = .Rows(ln_i).Item("COGSBefore")
                            ' Weighted average cost: e.g. 26 on hand at 40 plus 24 received at 50
                            ' gives (1,040 + 1,200) / 50 = 44.8. When QtyAfter is 0, the earlier
                            ' cost is kept, so there is no division by zero.
                            If .Rows(ln_i).Item("QtyAfter") <> 0 Then
                                .Rows(ln_i).Item("COGSAfter") = ((.Rows(ln_i).Item("QtyBefore") * .Rows(ln_i).Item("COGSBefore")) + (.Rows(ln_i).Item("Qty") * .Rows(ln_i).Item("COGS"))) / .Rows(ln_i).Item("QtyAfter")
                            End If
                            ' Stock that the last movement locked is subtracted from what can be
                            ' used; e.g. QtyAfter 50 with QtyLock 5 gives 45.
                            .Rows(ln_i).Item("QtyAvailable") = .Rows(ln_i).Item("QtyAfter") - .Rows(ln_i).Item("QtyLock")
                        End With
                    Next ln_i
                End If

                'Update Header GR t_GRH
                dsData.Tables(0).Rows(0).Item("StsPosted") = 1
                ' The header is marked posted only when dsData has a row, and each server-time
                ' call here may give a slightly different time.
                dsData.Tables(0).Rows(0).Item("PostedUser") = G_strUserID
                dsData.Tables(0).Rows(0).Item("PostedDate") = pc_GetServerDateTime()

            End If
            lb_posting = True
        End If
        objMaster = Nothing
        dsItem = Nothing
        dsLastMove = Nothing
        Return lb_posting
    End Function
End Class

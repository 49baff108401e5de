' Validates, totals and saves a sales order held in this form, and keeps its item grid in step
' with the item dialog. Rows come in through Grid_Add and Grid_Edit from a single-row DataSet and
' are stored in dg1 as formatted text. After each change to the grid, InsertTotal rebuilds the
' subtotal, discount, tax and total labels from column 9 and the discount and tax boxes. IsValid
' reads those labels back before saving, and SaveData turns the header fields and the grid rows
' into the T_SO and T_SODetail template DataSets for the transaction class. Every method here uses
' the same column order: 0 sequence, 1 item ID, 2 name, 3 quantity, 4 UOM, 5 price, 6 and 7
' discount rates, 8 discount amount, 9 line total, and 10 to 12 base quantity, base UOM and
' factor.
Partial Public Class frmTrn_SODetail
    Inherits System.Windows.Forms.Form

#Region "Function"
    ''' <summary>
    ''' Checks customer, branch, txtID and then the two total conditions, in that order. It stops at
    ''' the first failure, shows a message and puts focus on the control to correct. It returns True
    ''' only when every check passes. A CDbl parse error on any label or text box is caught and also
    ''' gives False.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim dsData As DataSet
        Dim cMaster As New clsMaster
        Dim cTitle As String = "Save SO Transaction"

        Try
            '=== Validasi
            If Trim(txtCustID.Text) = "" Or Trim(txtCustName.Text) = "" Then
                MsgBox("Customer must be filled", MsgBoxStyle.Information, cTitle)
                txtCustID.Focus()
                Return False
            End If

            If Trim(txtBranchID.Text) = "" Or Trim(txtBranchName.Text) = "" Then
                MsgBox("Branch must be filled", MsgBoxStyle.Information, cTitle)
                txtBranchID.Focus()
                Return False
            End If

            If Trim(txtID.Text) = "" Then
                MsgBox("Detail Transaction not found", MsgBoxStyle.Information, cTitle)
                btnAdd.Focus()
                Return False
            End If

            ' The net amount before tax must be strictly positive, so zero is refused too. For
            ' example, a subtotal of 500 with a rate discount of 50 and a flat discount of 450
            ' gives 0 and fails. The labels hold text written by InsertTotal, so they must be
            ' current when this runs.
            If (CDbl(lblCapSubTotal.Text) - CDbl(lblCapDiscRateAmount.Text) - CDbl(txtDiscAmount.Text)) <= 0 Then
                MsgBox("Total Amount must not be lower than 0", MsgBoxStyle.Information, cTitle)
                txtDiscAmount.Focus()
                Return False
            End If

            ' This is a separate check because tax is added on top of the net amount; the final
            ' total label must also be above zero.
            If CDbl(lblCapTotal.Text) <= 0 Then
                MsgBox("Total Amount must not be lower than 0", MsgBoxStyle.Information, cTitle)
                txtDiscAmount.Focus()
                Return False
            End If
            '==

            cMaster = Nothing
            dsData = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            cMaster = Nothing
            dsData = Nothing
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Builds one header row and one detail row per grid line, then chooses the insert, update or
    ''' close call by form mode. It returns that call's result. It returns False if the posted check
    ''' refuses the save, if an exception occurs, or if the mode is neither add nor edit.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim i As Integer
        Dim dsHeader As DataSet
        Dim dsDtl As DataSet
        Dim dsCmp As DataSet
        Dim cTrans As New clsTransaction
        Dim isSaveSuccess As Boolean
        Dim cPrefix As String
        Dim cDocNo As String
        Dim dtCmp As DataTable
        Dim dtHeader As DataTable
        Dim dtDtl As DataTable
        Dim dRow As Integer

        Try
            Me.Cursor = Cursors.WaitCursor

            ' Both DataSets come from table templates, so every column name written below must
            ' exist in T_SO or T_SODetail.
            dsHeader = pc_GetDSTemplate("T_SO")
            dsDtl = pc_GetDSTemplate("T_SODetail")

            '=== Get SO No
            If m_FormMode = FormModeEnum.Enum_Add Then
                ' A new number is built from the branch ID, "-SO-" and the server date as
                ' two-digit year then two-digit month. pc_GetTableAutoNo is called with that
                ' prefix and 5, and its result is appended to the prefix.
                cPrefix = G_strBranchID & "-SO-" & Format(pc_GetServerDateTime, "yyMM")
                cDocNo = cPrefix & pc_GetTableAutoNo("T_SO", "SONo", 5, cPrefix)
            Else
                ' Edit mode keeps the number the order was loaded with, so the posted check and
                ' the update both target the stored order.
                cDocNo = m_strSONo
            End If
            '==

            '=== Get Transaction
            dsCmp = cTrans.GET_SO1("", "", cDocNo, "", "", "", "", "")
            ' The stored copy is re-read so that a document posted since the screen opened is
            ' refused. In add mode the new number normally has no stored row. An order loaded as
            ' posted (only then is Closed enabled) may still be closed.
            dtCmp = dsCmp.Tables(0)

            If dtCmp.Rows.Count > 0 Then
                If dtCmp.Rows(0).Item("StsPosted") = 1 And Not (chkClosed.Enabled And chkClosed.Checked) Then
                    Me.Cursor = Cursors.Default
                    MsgBox("Cannot save, document is already posted!", MsgBoxStyle.Critical, "ERROR")
                    Return False
                End If
            End If
            dtCmp = Nothing
            '==

            '=== Master
            dtHeader = dsHeader.Tables(0)
            ' Exactly one header row is added and filled from the form. The amounts are parsed
            ' back from the formatted labels that InsertTotal wrote.
            dtHeader.Rows.Add()

            ' Checkbox states are stored as 1 or 0 flags.
            dtHeader.Rows(0).Item("StsPosted") = IIf(chkPosted.Checked = True, 1, 0)
            dtHeader.Rows(0).Item("StsActive") = IIf(chkClosed.Checked = True, 0, 1)
            dtHeader.Rows(0).Item("SONo") = cDocNo
            dtHeader.Rows(0).Item("SODate") = dtpSODate.Value
            dtHeader.Rows(0).Item("ExpDate") = dtpExpDate.Value
            dtHeader.Rows(0).Item("DeliveryDate") = dtpDeliveryDate.Value
            dtHeader.Rows(0).Item("CustomerID") = Trim(txtCustID.Text)
            dtHeader.Rows(0).Item("CustomerName") = Trim(txtCustName.Text)
            dtHeader.Rows(0).Item("BranchID") = Trim(txtBranchID.Text)
            dtHeader.Rows(0).Item("BranchName") = Trim(txtBranchName.Text)
            dtHeader.Rows(0).Item("SalesmanID") = Trim(txtSalesmanID.Text)
            dtHeader.Rows(0).Item("SalesmanName") = Trim(txtSalesmanName.Text)
            dtHeader.Rows(0).Item("DelAddress") = Trim(txtDelAddr.Text)
            dtHeader.Rows(0).Item("StsFreeGoods") = IIf(chkFreeGoods.Checked = True, 1, 0)
            dtHeader.Rows(0).Item("StsPartial") = IIf(chkPartial.Checked = True, 1, 0)
            dtHeader.Rows(0).Item("TotalTransaction") = CDbl(lblCapSubTotal.Text)
            dtHeader.Rows(0).Item("DiscRate") = CDbl(txtDiscRate.Text)
            dtHeader.Rows(0).Item("DiscAmount") = CDbl(lblCapDiscRateAmount.Text)
            dtHeader.Rows(0).Item("DiscAmount1") = CDbl(txtDiscAmount.Text)
            dtHeader.Rows(0).Item("TaxRate") = CDbl(txtTaxRate.Text)
            dtHeader.Rows(0).Item("TaxAmount") = CDbl(lblCapPPNAmount.Text)
            dtHeader.Rows(0).Item("FinalTotal") = CDbl(lblCapTotal.Text)
            ' This later assignment overrides the one taken from chkClosed above, so the header
            ' row carries StsActive 1. A closed edit is saved through UPDATE_SO_CLOSE, which does
            ' not receive this row.
            dtHeader.Rows(0).Item("StsActive") = 1
            dtHeader.Rows(0).Item("Remark") = Trim(txtRemark.Text)

            ' Every audit column gets the current user and a server time on each save, whether the
            ' order is being added, edited, posted or closed. Each pc_GetServerDateTime call is
            ' made separately.
            dtHeader.Rows(0).Item("EntryUser") = G_strUserID
            dtHeader.Rows(0).Item("EntryDate") = pc_GetServerDateTime()
            dtHeader.Rows(0).Item("UpdateUser") = G_strUserID
            dtHeader.Rows(0).Item("UpdateDate") = pc_GetServerDateTime()
            dtHeader.Rows(0).Item("PostedUser") = G_strUserID
            dtHeader.Rows(0).Item("PostedDate") = pc_GetServerDateTime()
            dtHeader.Rows(0).Item("ClosedUser") = G_strUserID
            dtHeader.Rows(0).Item("ClosedDate") = pc_GetServerDateTime()
            dtHeader = Nothing
            '==

            '=== Detail
            If dg1.RowCount > 0 Then
                dtDtl = dsDtl.Tables(0)

                ' dRow addresses both the grid row and the detail row just added, which relies on
                ' the template table starting empty so the two indexes stay equal. Only grid
                ' columns 1 to 9 are saved; the sequence, base quantity, base UOM and factor are
                ' not written.
                For dRow = 0 To dg1.RowCount - 1
                    dtDtl.Rows.Add()

                    dtDtl.Rows(dRow).Item("SONo") = cDocNo
                    dtDtl.Rows(dRow).Item("ItemID") = Trim(dg1.Item(1, dRow).Value)
                    dtDtl.Rows(dRow).Item("ItemName") = Trim(dg1.Item(2, dRow).Value)
                    dtDtl.Rows(dRow).Item("UOM") = Trim(dg1.Item(4, dRow).Value)
                    dtDtl.Rows(dRow).Item("Qty") = CDbl(dg1.Item(3, dRow).Value)
                    dtDtl.Rows(dRow).Item("Price") = CDbl(dg1.Item(5, dRow).Value)
                    dtDtl.Rows(dRow).Item("DiscRate1") = CDbl(dg1.Item(6, dRow).Value)
                    dtDtl.Rows(dRow).Item("DiscRate2") = CDbl(dg1.Item(7, dRow).Value)
                    dtDtl.Rows(dRow).Item("DiscAmount") = CDbl(dg1.Item(8, dRow).Value)
                    dtDtl.Rows(dRow).Item("SubTotal") = CDbl(dg1.Item(9, dRow).Value)
                Next
                dtDtl = Nothing
            End If
            '==

            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    isSaveSuccess = cTrans.INSERT_SO(dsHeader, dsDtl)
                Case FormModeEnum.Enum_Edit
                    ' Closing an edited order sends only the user, the server time and the order
                    ' number; the header and detail DataSets built above are not passed.
                    If chkClosed.Checked = True Then
                        isSaveSuccess = cTrans.UPDATE_SO_CLOSE(G_strUserID, pc_GetServerDateTime, cDocNo)
                    Else
                        isSaveSuccess = cTrans.UPDATE_SO(dsHeader, dsDtl)
                    End If
            End Select
            cTrans = Nothing
            dsHeader = Nothing
            Me.Cursor = Cursors.Default

            Return isSaveSuccess
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            cTrans = Nothing
            dsHeader = Nothing
            Me.Cursor = Cursors.Default
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Adds the first row of pi_dsData as a new grid line unless its trimmed ItemID is already in
    ''' column 1 of some row. It returns True only when a line was added. An empty table gives False
    ''' silently, while a duplicate or an exception gives False with a message.
    ''' </summary>
    Public Function Grid_Add(ByVal pi_dsData As DataSet) As Boolean
        Dim bIsSama As Boolean
        Dim dtTmp As DataTable
        Dim dRow1 As Integer

        Try
            dtTmp = pi_dsData.Tables(0)

            If dtTmp.Rows.Count > 0 Then

                If dg1.RowCount > 0 Then
                    For dRow1 = 0 To dg1.RowCount - 1
                        If Trim(dg1.Item(1, dRow1).Value) = Trim(dtTmp.Rows(0).Item("ItemID")) Then
                            bIsSama = True
                            Exit For
                        End If
                    Next
                End If

                If bIsSama = False Then
                    ' RowCount taken before Rows.Add is the index of the row about to be added;
                    ' with 3 rows, the new one is index 3. Numbers are stored as text in the
                    ' "#,##0.##" form, so 1250.5 appears as 1,250.5 with comma grouping.
                    ' InsertTotal and SaveData later parse that text with CDbl.
                    dRow1 = dg1.RowCount
                    dg1.Rows().Add()
                    dg1.Item(1, dRow1).Value = Trim(dtTmp.Rows(0).Item("ItemID"))
                    dg1.Item(2, dRow1).Value = Trim(dtTmp.Rows(0).Item("ItemName"))
                    dg1.Item(3, dRow1).Value = Format(dtTmp.Rows(0).Item("Qty"), "#,##0.##")
                    dg1.Item(4, dRow1).Value = Trim(dtTmp.Rows(0).Item("UOM"))
                    dg1.Item(5, dRow1).Value = Format(dtTmp.Rows(0).Item("Price"), "#,##0.##")
                    dg1.Item(6, dRow1).Value = Format(dtTmp.Rows(0).Item("DiscRate1"), "#,##0.##")
                    dg1.Item(7, dRow1).Value = Format(dtTmp.Rows(0).Item("DiscRate2"), "#,##0.##")
                    dg1.Item(8, dRow1).Value = Format(dtTmp.Rows(0).Item("DiscAmount"), "#,##0.##")
                    dg1.Item(9, dRow1).Value = Format(dtTmp.Rows(0).Item("TotalAmount"), "#,##0.##")
                    dg1.Item(10, dRow1).Value = Format(dtTmp.Rows(0).Item("BaseQty"), "#,##0.##")
                    dg1.Item(11, dRow1).Value = Trim(dtTmp.Rows(0).Item("BaseUOM"))
                    dg1.Item(12, dRow1).Value = Format(dtTmp.Rows(0).Item("Factor"), "#,##0.##")

                    ' Totals are rebuilt after the row is filled. The current-cell handler is then
                    ' run directly with Nothing as its event argument, so it works on the new grid
                    ' state.
                    InsertTotal()
                    Call dg1_CurrentCellChanged(dg1, Nothing)

                    Return True
                Else
                    MsgBox("Item : " & Trim(dtTmp.Rows(0).Item("ItemID")) & " - " & Trim(dtTmp.Rows(0).Item("ItemName")) & " Duplicate Inputed", MsgBoxStyle.Information, "Duplicate Inputed")
                    Return False
                End If
            End If
            dtTmp = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            pi_dsData = Nothing
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Replaces the grid row whose column 0 equals the NoSeq of pi_dsData's first row. The
    ''' duplicate test skips that row, so a line can keep its own item. For example, editing
    ''' sequence 2 to the item it already holds passes, but switching it to an item held on sequence
    ''' 3 is refused.
    ''' </summary>
    Public Function Grid_Edit(ByVal pi_dsData As DataSet) As Boolean
        Dim bIsSama As Boolean
        Dim dtTmp As DataTable
        Dim bIsAda As Boolean
        Dim dRow1 As Integer


        Try
            dtTmp = pi_dsData.Tables(0)

            If dtTmp.Rows.Count > 0 Then

                If dg1.RowCount > 0 Then
                    For dRow1 = 0 To dg1.RowCount - 1
                        ' CInt on column 0 throws for a blank or non-numeric sequence cell, which
                        ' ends in the Catch with a message.
                        If CInt(dg1.Item(0, dRow1).Value) <> dtTmp.Rows(0).Item("NoSeq") Then
                            If Trim(dg1.Item(1, dRow1).Value) = Trim(dtTmp.Rows(0).Item("ItemID")) Then
                                bIsSama = True
                                Exit For
                            End If
                        End If
                    Next
                End If

                If bIsSama = False Then
                    bIsAda = False
                    ' Only the first row with a matching sequence is updated, because the method
                    ' returns inside the loop. bIsAda stays False only when no row matched.
                    For dRow1 = 0 To dg1.Rows.Count - 1
                        If CInt(dg1.Item(0, dRow1).Value) = dtTmp.Rows(0).Item("NoSeq") Then
                            dg1.Item(1, dRow1).Value = Trim(dtTmp.Rows(0).Item("ItemID"))
                            dg1.Item(2, dRow1).Value = Trim(dtTmp.Rows(0).Item("ItemName"))
                            dg1.Item(3, dRow1).Value = Format(dtTmp.Rows(0).Item("Qty"), "#,##0.##")
                            dg1.Item(4, dRow1).Value = Trim(dtTmp.Rows(0).Item("UOM"))
                            dg1.Item(5, dRow1).Value = Format(dtTmp.Rows(0).Item("Price"), "#,##0.##")
                            dg1.Item(6, dRow1).Value = Format(dtTmp.Rows(0).Item("DiscRate1"), "#,##0.##")
                            dg1.Item(7, dRow1).Value = Format(dtTmp.Rows(0).Item("DiscRate2"), "#,##0.##")
                            dg1.Item(8, dRow1).Value = Format(dtTmp.Rows(0).Item("DiscAmount"), "#,##0.##")
                            dg1.Item(9, dRow1).Value = Format(dtTmp.Rows(0).Item("TotalAmount"), "#,##0.##")
                            dg1.Item(10, dRow1).Value = Format(dtTmp.Rows(0).Item("BaseQty"), "#,##0.##")
                            dg1.Item(11, dRow1).Value = Trim(dtTmp.Rows(0).Item("BaseUOM"))
                            dg1.Item(12, dRow1).Value = Format(dtTmp.Rows(0).Item("Factor"), "#,##0.##")

                            InsertTotal()

                            bIsAda = True

                            Call dg1_CurrentCellChanged(dg1, Nothing)

                            Return True
                        End If
                    Next

                    If bIsAda = False Then
                        MsgBox("Item : " & Trim(dtTmp.Rows(0).Item("ItemID")) & " - " & Trim(dtTmp.Rows(0).Item("ItemName")) & " not found in grid", MsgBoxStyle.Information, "Update data not found")
                        Return False
                    End If
                Else
                    MsgBox("Item : " & Trim(dtTmp.Rows(0).Item("ItemID")) & " - " & Trim(dtTmp.Rows(0).Item("ItemName")) & " Duplicate Inputed", MsgBoxStyle.Information, "Duplicate Inputed")
                    Return False
                End If
            End If
            dtTmp = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            pi_dsData = Nothing
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Sums column 9 over all rows, then applies the rate discount, the flat discount and tax, in
    ''' that order. Example: lines of 600 and 400 give 1,000; a rate of 10 takes off 100; a flat 50
    ''' leaves 850; a tax rate of 10 adds 85, for a total of 935. With no rows, the total is minus
    ''' the flat discount plus tax on that amount.
    ''' </summary>
    Private Sub InsertTotal()
        Dim dSubTotal As Double
        Dim dDiscRateAmount As Double
        Dim dDiscAmount As Double
        Dim dTotalBeforePPN As Double
        Dim dPPN As Double
        Dim dFinalTotal As Double
        Dim dRow As Integer

        Try
            dSubTotal = 0
            dDiscRateAmount = 0
            dDiscAmount = 0
            dTotalBeforePPN = 0
            dPPN = 0
            dFinalTotal = 0

            For dRow = 0 To dg1.RowCount - 1
                dSubTotal = dSubTotal + CDbl(dg1.Item(9, dRow).Value)
            Next

            ' Blank or non-numeric text in the rate, flat discount or tax boxes makes CDbl throw.
            ' Because the labels are assigned only at the end, they then keep their previous
            ' values.
            dDiscRateAmount = dSubTotal * (CDbl(txtDiscRate.Text) / 100)
            dTotalBeforePPN = (dSubTotal - dDiscRateAmount) - CDbl(txtDiscAmount.Text)
            dPPN = dTotalBeforePPN * (CDbl(txtTaxRate.Text) / 100)

            dFinalTotal = dTotalBeforePPN + dPPN

            lblCapSubTotal.Text = Format(dSubTotal, "#,##0.##")
            lblCapDiscRateAmount.Text = Format(dDiscRateAmount, "#,##0.##")
            lblCapPPNAmount.Text = Format(dPPN, "#,##0.##")
            lblCapTotal.Text = Format(dFinalTotal, "#,##0.##")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region

#Region "Control"
    ''' <summary>
    ''' Passes the row count plus one as the sequence for the new line, with an empty item and zero
    ''' quantity, price and rates. The dialog opens modally only if SetFormSODetailItem returns
    ''' True.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim iTotalGrid As Integer
        Try
            iTotalGrid = dg1.RowCount + 1
            If frmTrn_SODetailItem.SetFormSODetailItem(1, iTotalGrid, "", 0, "", 0, 0, 0) = True Then
                frmTrn_SODetailItem.MyParForm = Me
                frmTrn_SODetailItem.ShowDialog()
            End If

            ' Runs whether or not the dialog opened, bringing the main form and then this form to
            ' the front.
            MainForm.BringToFront()
            Me.BringToFront()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Reads the current row's sequence, item, UOM, quantity, price and both discount rates, and
    ''' hands them to the item dialog. Quantity, price and rates are converted implicitly from the
    ''' grid's formatted text. A missing current row or an unparseable cell goes to the Catch.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Dim NoSeq As Integer
        Dim sItemID As String
        Dim sUOM As String
        Dim dQty, dPrice, dDiscRate1, dDiscRate2 As Double

        Try
            ' Nothing happens while the button is disabled or txtID is blank, the same txtID rule
            ' that IsValid and btnDel apply.
            If btnEdit.Enabled = False Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub

            NoSeq = dg1.Item(0, dg1.CurrentRow.Index).Value
            sItemID = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
            sUOM = Trim(dg1.Item(4, dg1.CurrentRow.Index).Value)
            dQty = dg1.Item(3, dg1.CurrentRow.Index).Value
            dPrice = dg1.Item(5, dg1.CurrentRow.Index).Value
            dDiscRate1 = dg1.Item(6, dg1.CurrentRow.Index).Value
            dDiscRate2 = dg1.Item(7, dg1.CurrentRow.Index).Value


            With frmTrn_SODetailItem
                If .SetFormSODetailItem(2, NoSeq, sItemID, dQty, sUOM, dPrice, dDiscRate1, dDiscRate2) = True Then
                    .MyParForm = Me
                    .ShowDialog()
                End If
            End With

            MainForm.BringToFront()
            Me.BringToFront()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Deleting needs at least one row and a non-blank txtID. It asks for confirmation, showing the
    ''' current row's item ID and name.
    ''' </summary>
    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        Try
            If dg1.RowCount <= 0 Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub

            If MsgBox("Are You Sure To Delete Item : " & Trim(dg1.Item(1, dg1.CurrentRow.Index).Value) & " - " & Trim(dg1.Item(2, dg1.CurrentRow.Index).Value), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Detail Item") = MsgBoxResult.Yes Then
                ' The row is removed before InsertTotal runs, so its column 9 no longer counts
                ' toward the totals. The sequence numbers in column 0 of the remaining rows are
                ' left unchanged.
                dg1.Rows.RemoveAt(dg1.CurrentRow.Index)
                Call dg1_CurrentCellChanged(dg1, Nothing)

                InsertTotal()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' F1 opens the customer browse. Focus moves to the salesman box only when the customer name
    ''' box is non-blank afterwards; otherwise focus stays here.
    ''' </summary>
    Private Sub txtCustID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCustID.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                BrowseCustomer()
                If Trim(txtCustName.Text) <> "" Then
                    txtSalesmanID.Focus()
                End If

                MainForm.BringToFront()
                Me.BringToFront()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

End Class

' Lets the user pick goods-receive (GR) and purchase-return documents for the supplier on the form
' and load each one into a header grid and a matching item table. The browse routines open a
' search dialog filtered by txtSuppID and put the chosen number into a textbox. The loaders read
' that number, fetch the header and then its lines through clsTransaction, and append one row to
' dg1 or dg3 plus item rows tagged with the document number in dsDataItemGR or dsDataItemPRet.
' Each then calls InsertTotal and the grid's CurrentCellChanged handler. If an exception occurs,
' the rows added for the document in progress are removed so the grid and item table stay paired.
Partial Public Class frmTrn_PurchInvDetail
    Inherits System.Windows.Forms.Form

#Region "Goods Receive"

#Region "Method"
    ''' <summary>
    ''' Only fills txtGRNo. Loading the GR is left to GetGRInfo, which reads that textbox.
    ''' </summary>
    Private Sub BrowseGR()
        Try
            ' The check is on the supplier name, but the search is filtered by txtSuppID, so both
            ' are expected to be filled together.
            If Trim(txtSuppName.Text) = "" Then
                MsgBox("Supplier must be filled", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Insert GR")
                txtSuppID.Focus()
                Exit Sub
            End If

            With frmSearch_GR
                ' When SetFormSearchGR returns False the dialog is never shown and txtGRNo is left
                ' untouched.
                If .SetFormSearchGR(Trim(txtSuppID.Text), "", "", "", True, False) Then
                    .ShowDialog()
                    ' An empty p_strID means the dialog closed without a choice, so the previous
                    ' contents of txtGRNo are kept.
                    If .p_strID <> "" Then
                        txtGRNo.Text = .p_strID
                    End If
                Else
                    Exit Sub
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Returns False for a blank supplier, a blank GR number, no match, or any exception, which is
    ''' reported in a message after the rows it added are removed. It adds the header to dg1 without checking whether that GR is
    ''' already listed; only GetGRInfoMultiPle skips duplicates.
    ''' </summary>
    Private Function GetGRInfo()
        Dim clsTrans As New clsTransaction
        ' Both start at -1 so the Catch block can tell whether a header row or item rows were
        ' added before the failure.
        Dim intHdrRow As Integer = -1, intItemRow As Integer = -1
        Try
            Dim ds As DataSet, ds1 As DataSet, dt As DataTable, dt1 As DataTable
            Dim x As Integer, y As Integer
            Dim strGRNo As String, strTrimGRNo As String

            strTrimGRNo = Trim(txtGRNo.Text)
            If Trim(txtSuppName.Text) = "" Then Return False
            If Trim(strTrimGRNo) = "" Then Return False

            ' Only the first returned row is used as the header, even if the query matches more
            ' than one.
            ds = clsTrans.GET_GR1("", "", Trim(strTrimGRNo), "", Trim(txtSuppID.Text), "", "", 1, "", "", 1, "", True, False)
            dt = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                ' The new header row's index is the row count before Add. With 3 rows already in
                ' dg1, the GR lands at index 3. intItemRow records where this GR's items begin so
                ' a failure can trim back to it.
                x = dg1.RowCount
                intItemRow = dsDataItemGR.Tables(0).Rows.Count

                dg1.Rows.Add()
                intHdrRow = x
                dg1.Item(1, x).Value = Trim(dt.Rows(0)("GRNo"))
                strGRNo = Trim(dt.Rows(0)("GRNo"))
                dg1.Item(2, x).Value = Format(dt.Rows(0)("GRDate"), "dd-MMM-yyyy")
                dg1.Item(3, x).Value = Trim(dt.Rows(0)("BranchID"))
                dg1.Item(4, x).Value = Trim(dt.Rows(0)("BranchName"))
                dg1.Item(5, x).Value = Trim(dt.Rows(0)("RefNo"))
                dg1.Item(6, x).Value = Trim(dt.Rows(0)("DeliveryBy"))
                dg1.Item(7, x).Value = Trim(dt.Rows(0)("VehicleNo"))
                dg1.Item(8, x).Value = Trim(dt.Rows(0)("ReceiveBy"))
                dg1.Item(9, x).Value = Trim(dt.Rows(0)("Remark"))
                dg1.Item(10, x).Value = Format(dt.Rows(0)("TotalTransaction"), "#,##0.00")
                dg1.Item(11, x).Value = Format(dt.Rows(0)("DiscRate"), "0.00")
                dg1.Item(12, x).Value = Format(dt.Rows(0)("DiscAmount"), "#,##0.00")
                dg1.Item(13, x).Value = Format(dt.Rows(0)("DiscAmount1"), "#,##0.00")
                dg1.Item(14, x).Value = Format(dt.Rows(0)("TaxRate"), "0.00")
                dg1.Item(15, x).Value = Format(dt.Rows(0)("TaxAmount"), "#,##0.00")
                dg1.Item(16, x).Value = Format(dt.Rows(0)("FinalTotal"), "#,##0.00")
                dg1.Item(17, x).Value = 0

                ' txtGRNo still holds the looked-up number here because it is cleared only after
                ' the load succeeds.
                ds1 = clsTrans.GET_GR2(Trim(txtGRNo.Text), "", "", "", True)
                dt1 = ds1.Tables(0)
                If dt1.Rows.Count > 0 Then
                    ' y starts at the current item count and follows each newly added row. With 5
                    ' existing items, a GR with 2 lines fills rows 5 and 6.
                    y = dsDataItemGR.Tables(0).Rows.Count
                    For x = 0 To dt1.Rows.Count - 1
                        dsDataItemGR.Tables(0).Rows.Add()

                        dsDataItemGR.Tables(0).Rows(y)("GRNo") = strGRNo
                        dsDataItemGR.Tables(0).Rows(y)("ItemID") = Trim(dt1.Rows(x)("ItemID"))
                        dsDataItemGR.Tables(0).Rows(y)("ItemName") = Trim(dt1.Rows(x)("ItemName"))
                        ' Values are stored as formatted text. A quantity of 1234 becomes "1,234"
                        ' and a price of 1500 becomes "1,500.00".
                        dsDataItemGR.Tables(0).Rows(y)("Qty") = Format(dt1.Rows(x)("Qty"), "#,##0")
                        dsDataItemGR.Tables(0).Rows(y)("UOM") = Trim(dt1.Rows(x)("UOM"))
                        dsDataItemGR.Tables(0).Rows(y)("Price") = Format(dt1.Rows(x)("Price"), "#,##0.00")
                        dsDataItemGR.Tables(0).Rows(y)("DiscRate1") = Format(dt1.Rows(x)("DiscRate1"), "0.00")
                        dsDataItemGR.Tables(0).Rows(y)("DiscRate2") = Format(dt1.Rows(x)("DiscRate2"), "0.00")
                        dsDataItemGR.Tables(0).Rows(y)("DiscAmount") = Format(dt1.Rows(x)("DiscAmount"), "#,##0.00")
                        dsDataItemGR.Tables(0).Rows(y)("TotalAmount") = Format(dt1.Rows(x)("SubTotal"), "#,##0.00")

                        y = y + 1
                    Next
                End If
                dt1 = Nothing

                ' Totals are recalculated only after both the header and its items are in place.
                ' An exception before this point removes any rows already added in dg1 and the item
                ' table.
                Call InsertTotal(0, 0, 0)
                ' Calls the grid's handler directly with a null event argument, so whatever it
                ' refreshes for the current header runs after the new rows exist.
                Call dg1_CurrentCellChanged(dg1, Nothing)

                ' The number is cleared only on success. On a miss it stays in the box, with
                ' focus, so the user can correct it.
                txtGRNo.Text = ""
                txtGRNo.Focus()
                Return True
            Else
                txtGRNo.Focus()
                Return False
            End If

        Catch ex As Exception
            ' Removes item rows from the index recorded for this GR, then the header row if it was
            ' added. The bounds check covers a failure that happened before dg1.Rows.Add.
            pc_RemoveRowsFrom(dsDataItemGR.Tables(0), intItemRow)
            If intHdrRow >= 0 AndAlso intHdrRow < dg1.RowCount Then dg1.Rows.RemoveAt(intHdrRow)
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads every GR number in pi_dsGR with the same header and item mapping as GetGRInfo, but
    ''' skips any number already in column 1 of dg1. The result is an Object holding a Boolean.
    ''' </summary>
    Private Function GetGRInfoMultiPle(ByVal pi_dsGR As DataSet)
        Dim clsTrans As New clsTransaction
        Dim intHdrRow As Integer = -1, intItemRow As Integer = -1
        Try
            Dim ds As DataSet, ds1 As DataSet, dt As DataTable, dt1 As DataTable
            Dim x As Integer, y As Integer, z As Integer, blnExist As Boolean
            Dim strGRNo As String, strTrimGRNo As String

            If Trim(txtSuppName.Text) = "" Then Return False
            ' An empty selection returns False before any query runs.
            If pi_dsGR.Tables(0).Rows.Count <= 0 Then Return False
            For z = 0 To pi_dsGR.Tables(0).Rows.Count - 1
                blnExist = False
                ' The scan covers rows appended earlier in this same loop, so a number repeated
                ' within pi_dsGR is loaded only once.
                If dg1.RowCount > 0 Then
                    For y = 0 To dg1.RowCount - 1
                        If Trim(pi_dsGR.Tables(0).Rows(z)("GRNo")) = Trim(dg1.Item(1, y).Value) Then
                            blnExist = True
                            Exit For
                        End If
                    Next
                End If
                strTrimGRNo = Trim(pi_dsGR.Tables(0).Rows(z)("GRNo"))
                If blnExist = False Then
                    ds = clsTrans.GET_GR1("", "", Trim(strTrimGRNo), "", Trim(txtSuppID.Text), "", "", 1, "", "", 1, "", True, False)
                    dt = ds.Tables(0)
                    ' A number the header query does not find is skipped silently and the loop
                    ' moves on to the next one.
                    If dt.Rows.Count > 0 Then
                        x = dg1.RowCount
                        intItemRow = dsDataItemGR.Tables(0).Rows.Count

                        dg1.Rows.Add()
                        intHdrRow = x
                        dg1.Item(1, x).Value = Trim(dt.Rows(0)("GRNo"))
                        strGRNo = Trim(dt.Rows(0)("GRNo"))
                        dg1.Item(2, x).Value = Format(dt.Rows(0)("GRDate"), "dd-MMM-yyyy")
                        dg1.Item(3, x).Value = Trim(dt.Rows(0)("BranchID"))
                        dg1.Item(4, x).Value = Trim(dt.Rows(0)("BranchName"))
                        dg1.Item(5, x).Value = Trim(dt.Rows(0)("RefNo"))
                        dg1.Item(6, x).Value = Trim(dt.Rows(0)("DeliveryBy"))
                        dg1.Item(7, x).Value = Trim(dt.Rows(0)("VehicleNo"))
                        dg1.Item(8, x).Value = Trim(dt.Rows(0)("ReceiveBy"))
                        dg1.Item(9, x).Value = Trim(dt.Rows(0)("Remark"))
                        dg1.Item(10, x).Value = Format(dt.Rows(0)("TotalTransaction"), "#,##0.00")
                        dg1.Item(11, x).Value = Format(dt.Rows(0)("DiscRate"), "0.00")
                        dg1.Item(12, x).Value = Format(dt.Rows(0)("DiscAmount"), "#,##0.00")
                        dg1.Item(13, x).Value = Format(dt.Rows(0)("DiscAmount1"), "#,##0.00")
                        dg1.Item(14, x).Value = Format(dt.Rows(0)("TaxRate"), "0.00")
                        dg1.Item(15, x).Value = Format(dt.Rows(0)("TaxAmount"), "#,##0.00")
                        dg1.Item(16, x).Value = Format(dt.Rows(0)("FinalTotal"), "#,##0.00")
                        dg1.Item(17, x).Value = 0

                        ' The detail query uses the number read back from the header row, not the
                        ' selection row.
                        ds1 = clsTrans.GET_GR2(Trim(strGRNo), "", "", "", True)
                        dt1 = ds1.Tables(0)
                        If dt1.Rows.Count > 0 Then
                            y = dsDataItemGR.Tables(0).Rows.Count
                            For x = 0 To dt1.Rows.Count - 1
                                dsDataItemGR.Tables(0).Rows.Add()

                                dsDataItemGR.Tables(0).Rows(y)("GRNo") = strGRNo
                                dsDataItemGR.Tables(0).Rows(y)("ItemID") = Trim(dt1.Rows(x)("ItemID"))
                                dsDataItemGR.Tables(0).Rows(y)("ItemName") = Trim(dt1.Rows(x)("ItemName"))
                                dsDataItemGR.Tables(0).Rows(y)("Qty") = Format(dt1.Rows(x)("Qty"), "#,##0")
                                dsDataItemGR.Tables(0).Rows(y)("UOM") = Trim(dt1.Rows(x)("UOM"))
                                dsDataItemGR.Tables(0).Rows(y)("Price") = Format(dt1.Rows(x)("Price"), "#,##0.00")
                                dsDataItemGR.Tables(0).Rows(y)("DiscRate1") = Format(dt1.Rows(x)("DiscRate1"), "0.00")
                                dsDataItemGR.Tables(0).Rows(y)("DiscRate2") = Format(dt1.Rows(x)("DiscRate2"), "0.00")
                                dsDataItemGR.Tables(0).Rows(y)("DiscAmount") = Format(dt1.Rows(x)("DiscAmount"), "#,##0.00")
                                dsDataItemGR.Tables(0).Rows(y)("TotalAmount") = Format(dt1.Rows(x)("SubTotal"), "#,##0.00")

                                y = y + 1
                            Next
                        End If
                        dt1 = Nothing

                        Call InsertTotal(0, 0, 0)
                        Call dg1_CurrentCellChanged(dg1, Nothing)
                        ' Resetting after each completed GR means a later failure rolls back only
                        ' the GR in progress. GRs already loaded stay in dg1 and the item table.
                        intHdrRow = -1 : intItemRow = -1
                    End If
                    dt = Nothing
                End If
            Next

            ' True is returned even when every number was a duplicate or not found.
            Return True

        Catch ex As Exception
            ' Uses the positions recorded for the GR that was being loaded when the exception
            ' occurred.
            pc_RemoveRowsFrom(dsDataItemGR.Tables(0), intItemRow)
            If intHdrRow >= 0 AndAlso intHdrRow < dg1.RowCount Then dg1.Rows.RemoveAt(intHdrRow)
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR")
            Return False
        End Try
    End Function
#End Region

#End Region

#Region "Purchase Return"

#Region "Method"
    ''' <summary>
    ''' Mirrors BrowseGR for purchase returns and fills txtPurRetNo. GetPRetInfo loads the selected
    ''' return.
    ''' </summary>
    Private Sub BrowsePRet()
        Try
            If Trim(txtSuppName.Text) = "" Then
                MsgBox("Supplier must be filled", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Insert GR")
                txtSuppID.Focus()
                Exit Sub
            End If

            With frmSearch_PurReturn
                ' If setup of the search form fails, the dialog is not shown and the textbox keeps
                ' its value.
                If .SetFormSearchPurReturn(Trim(txtSuppID.Text), "", 0) Then
                    .ShowDialog()
                    If .p_strID <> "" Then
                        txtPurRetNo.Text = .p_strID
                    End If
                Else
                    Exit Sub
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Loads one purchase return into dg3 and dsDataItemPRet. It returns False for a blank
    ''' supplier, a blank number, no match, or an exception, after rolling back the rows it added.
    ''' Unlike GetGRInfoMultiPle, it does not check whether the return is already listed.
    ''' </summary>
    Private Function GetPRetInfo()
        Dim clsTrans As New clsTransaction
        Dim intHdrRow As Integer = -1, intItemRow As Integer = -1
        Try
            Dim ds As DataSet, ds1 As DataSet, dt As DataTable, dt1 As DataTable
            Dim x As Integer, y As Integer
            Dim strPRetNo As String, strTrimPRetNo As String, strGRDate As String

            strTrimPRetNo = Trim(txtPurRetNo.Text)
            If Trim(txtSuppName.Text) = "" Then Return False
            If Trim(strTrimPRetNo) = "" Then Return False

            ' Only the first matching header row is used.
            ds = clsTrans.GET_PRET1("", "", Trim(strTrimPRetNo), "", Trim(txtSuppID.Text), "", "", 1, 0, 1, False)
            dt = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                ' Same indexing as for GR. The new dg3 row takes the pre-Add count, and intItemRow
                ' marks where this return's items start.
                x = dg3.RowCount
                intItemRow = dsDataItemPRet.Tables(0).Rows.Count

                dg3.Rows.Add()
                intHdrRow = x
                dg3.Item(1, x).Value = Trim(dt.Rows(0)("PRetNo"))
                strPRetNo = Trim(dt.Rows(0)("PRetNo"))
                dg3.Item(2, x).Value = Format(dt.Rows(0)("PRetDate"), "dd-MMM-yyyy")
                dg3.Item(3, x).Value = Trim(dt.Rows(0)("BranchID"))
                dg3.Item(4, x).Value = Trim(dt.Rows(0)("BranchName"))
                ' A return may carry no GR reference. A null GRNo becomes an empty string, and a
                ' null GRDate is shown blank instead of being passed to Format.
                dg3.Item(5, x).Value = Trim(pc_FixNull(dt.Rows(0)("GRNo"), "") & "")
                If IsDBNull(dt.Rows(0)("GRDate")) = True Then
                    strGRDate = ""
                Else
                    strGRDate = Format(dt.Rows(0)("GRDate"), "dd-MMM-yyyy")
                End If
                dg3.Item(6, x).Value = strGRDate
                dg3.Item(7, x).Value = Trim(dt.Rows(0)("Remark"))
                dg3.Item(8, x).Value = Format(dt.Rows(0)("TotalTransaction"), "#,##0.00")
                dg3.Item(9, x).Value = Format(dt.Rows(0)("DiscRate"), "0.00")
                dg3.Item(10, x).Value = Format(dt.Rows(0)("DiscAmount"), "#,##0.00")
                dg3.Item(11, x).Value = Format(dt.Rows(0)("DiscAmount1"), "#,##0.00")
                dg3.Item(12, x).Value = Format(dt.Rows(0)("TaxRate"), "0.00")
                dg3.Item(13, x).Value = Format(dt.Rows(0)("TaxAmount"), "#,##0.00")
                dg3.Item(14, x).Value = Format(dt.Rows(0)("FinalAmount"), "#,##0.00")

                ' Queried with the trimmed textbox number, while each item row is tagged with the
                ' number read back from the header.
                ds1 = clsTrans.GET_PRET2(Trim(strTrimPRetNo), "", "", False)
                dt1 = ds1.Tables(0)
                If dt1.Rows.Count > 0 Then
                    y = dsDataItemPRet.Tables(0).Rows.Count
                    For x = 0 To dt1.Rows.Count - 1
                        dsDataItemPRet.Tables(0).Rows.Add()

                        dsDataItemPRet.Tables(0).Rows(y)("PRetNo") = strPRetNo
                        dsDataItemPRet.Tables(0).Rows(y)("ItemID") = Trim(dt1.Rows(x)("ItemID"))
                        dsDataItemPRet.Tables(0).Rows(y)("ItemName") = Trim(dt1.Rows(x)("ItemName"))
                        dsDataItemPRet.Tables(0).Rows(y)("Qty") = Format(dt1.Rows(x)("Qty"), "#,##0")
                        dsDataItemPRet.Tables(0).Rows(y)("UOM") = Trim(dt1.Rows(x)("UOM"))
                        dsDataItemPRet.Tables(0).Rows(y)("Price") = Format(dt1.Rows(x)("Price"), "#,##0.00")
                        dsDataItemPRet.Tables(0).Rows(y)("DiscRate") = Format(dt1.Rows(x)("DiscRate"), "0.00")
                        dsDataItemPRet.Tables(0).Rows(y)("DiscAmount") = Format(dt1.Rows(x)("DiscAmount"), "#,##0.00")
                        ' The return's per-line total comes from DetailAmount and is stored under
                        ' the same TotalAmount column name the GR items use.
                        dsDataItemPRet.Tables(0).Rows(y)("TotalAmount") = Format(dt1.Rows(x)("DetailAmount"), "#,##0.00")

                        y = y + 1
                    Next
                End If
                dt1 = Nothing

                ' Totals are recalculated only after both the header and its items are in place,
                ' the same order used for GR.
                Call InsertTotal(0, 0, 0)
                Call dg3_CurrentCellChanged(dg3, Nothing)

                ' Clearing happens only on success. A miss leaves the typed number in place, with
                ' focus, for correction.
                txtPurRetNo.Text = ""
                txtPurRetNo.Focus()
                Return True
            Else
                txtPurRetNo.Focus()
                Return False
            End If

        Catch ex As Exception
            ' Trims the item table back to the index recorded before this return's items were
            ' added, then drops its dg3 row if one was created.
            pc_RemoveRowsFrom(dsDataItemPRet.Tables(0), intItemRow)
            If intHdrRow >= 0 AndAlso intHdrRow < dg3.RowCount Then dg3.Rows.RemoveAt(intHdrRow)
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR")
            Return False
        End Try
    End Function
#End Region

#End Region

End Class

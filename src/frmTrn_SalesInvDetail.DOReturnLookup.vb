' Loads delivery orders and sales returns into the invoice form and checks the form before saving.
' GetDOInfo and GetSRetInfo fetch a header through clsTransaction and append it as one row of dg1
' or dg3. They also append its lines to dsDataItemDO or dsDataItemSRet, each line tagged with the
' header number. InsertGridDOItem and InsertGridSRetItem rebuild dg2 or dg4 by filtering those
' tables on the number held in txtIDdg1 or txtIDdg3, so a header's items appear only after it has
' been loaded. BrowseSRet fills txtSlsRetNo from a search dialog, and IsValid checks the dates,
' the customer and that detail exists.
Partial Public Class frmTrn_SalesInvDetail
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False, with no message, when customer, branch or DO number is blank or when no
    ''' matching DO exists. On any error it shows the message and returns False. It returns True only after the header row and its items
    ''' are both added.
    ''' </summary>
    Private Function GetDOInfo()
        Dim ds, ds2 As DataSet
        Dim clsTrn As New clsTransaction
        Dim i, j As Integer
        Dim strDONo, strKey1 As String
        ' Both start at -1 so the error handler can tell whether anything was added; they take the
        ' grid and item-table row counts just before the first row is added, so a failure after
        ' that point can be undone back to them.
        Dim intDGRows As Integer = -1, intItemRows As Integer = -1

        Try
            strKey1 = Trim(txtDONo.Text)
            With clsTrn
                ' These guards check the customer and branch names, but only the IDs and the
                ' trimmed DO number reach the query.
                If Trim(txtCustName.Text) = "" Then Return False
                If Trim(txtBranchName.Text) = "" Then Return False
                If Trim(strKey1) = "" Then Return False

                ' Only the DO number, customer ID and branch ID vary here; every other argument is
                ' a fixed literal.
                ds = .GET_DO1("", "", Trim(strKey1), "", Trim(txtCustID.Text), Trim(txtBranchID.Text), "", 1, "", 0, 1)
            End With

            With ds.Tables(0)
                ' Only the first returned row becomes a header; any further rows are ignored.
                If .Rows.Count > 0 Then

                    ' Rows.Add appends at the end, so the old RowCount is the new row's index;
                    ' with 2 rows present, the header lands in row 2 and 2 is kept for rollback.
                    i = dg1.RowCount
                    intDGRows = i
                    intItemRows = dsDataItemDO.Tables(0).Rows.Count
                    dg1.Rows.Add()
                    ' Column 0 is not written; amounts are formatted with separators and up to two
                    ' decimals, so 1234.5 shows as "1,234.5", and rates use up to two decimals.
                    dg1.Item(1, i).Value = Trim(.Rows(0).Item("DONo"))
                    ' The number as returned by the database tags every item row below, and
                    ' InsertGridDOItem later filters on it.
                    strDONo = Trim(.Rows(0).Item("DONo"))
                    dg1.Item(2, i).Value = Format(.Rows(0).Item("DODate"), "dd-MMM-yyyy")
                    dg1.Item(3, i).Value = Trim(.Rows(0).Item("RefNo"))
                    dg1.Item(4, i).Value = Trim(.Rows(0).Item("DeliveryBy"))
                    dg1.Item(5, i).Value = Trim(.Rows(0).Item("VehicleNo"))
                    dg1.Item(6, i).Value = Trim(.Rows(0).Item("Remark"))
                    dg1.Item(7, i).Value = Format(.Rows(0).Item("TotalTransaction"), "#,##0.##")
                    dg1.Item(8, i).Value = Format(.Rows(0).Item("DiscRate"), "0.##")
                    dg1.Item(9, i).Value = Format(.Rows(0).Item("DiscAmount"), "#,##0.##")
                    dg1.Item(10, i).Value = Format(.Rows(0).Item("DiscAmount1"), "#,##0.##")
                    dg1.Item(11, i).Value = Format(.Rows(0).Item("TaxRate"), "0.##")
                    dg1.Item(12, i).Value = Format(.Rows(0).Item("TaxAmount"), "#,##0.##")
                    dg1.Item(13, i).Value = Format(.Rows(0).Item("FinalTotal"), "#,##0.##")

                    ' The text box still holds the DO number here; it is cleared only after the
                    ' items are loaded.
                    ds2 = clsTrn.GET_DO2(Trim(txtDONo.Text), "", "", "")
                    With ds2.Tables(0)
                        If .Rows.Count > 0 Then
                            ' j starts at the current item count, so each Rows.Add appends at
                            ' index j; with 5 items from an earlier DO, 3 new items go to rows 5,
                            ' 6 and 7.
                            j = dsDataItemDO.Tables(0).Rows.Count
                            For i = 0 To .Rows.Count - 1
                                dsDataItemDO.Tables(0).Rows.Add()
                                dsDataItemDO.Tables(0).Rows(j).Item("DONo") = strDONo
                                dsDataItemDO.Tables(0).Rows(j).Item("ItemID") = Trim(.Rows(i).Item("ItemID"))
                                dsDataItemDO.Tables(0).Rows(j).Item("ItemName") = Trim(.Rows(i).Item("ItemName"))
                                dsDataItemDO.Tables(0).Rows(j).Item("Qty") = Format(.Rows(i).Item("Qty"), "#,##0")
                                dsDataItemDO.Tables(0).Rows(j).Item("UOM") = Trim(.Rows(i).Item("UOM"))
                                dsDataItemDO.Tables(0).Rows(j).Item("Price") = Format(.Rows(i).Item("Price"), "#,##0.##")
                                dsDataItemDO.Tables(0).Rows(j).Item("DiscRate1") = Format(.Rows(i).Item("DiscRate1"), "0.##")
                                dsDataItemDO.Tables(0).Rows(j).Item("DiscRate2") = Format(.Rows(i).Item("DiscRate2"), "0.##")
                                dsDataItemDO.Tables(0).Rows(j).Item("DiscAmount") = Format(.Rows(i).Item("DiscAmount"), "#,##0.##")
                                ' The DO line's SubTotal is stored under TotalAmount, the column
                                ' InsertGridDOItem reads for dg2.
                                dsDataItemDO.Tables(0).Rows(j).Item("TotalAmount") = Format(.Rows(i).Item("SubTotal"), "#,##0.##")
                                j = j + 1
                            Next
                        End If
                    End With
                    ' Runs only after both the header row and its items are in place; the dg1
                    ' cell-change handler is then called directly with Nothing as its event
                    ' arguments.
                    InsertTotal(0, 0, 0)
                    dg1_CurrentCellChanged(dg1, Nothing)

                    ' Clearing must follow GET_DO2, which reads this same box, and it leaves the
                    ' box empty for the next number.
                    txtDONo.Text = ""
                    txtDONo.Focus()
                    Return True
                End If
                ' No matching DO: focus returns to the box and False comes back with no message.
                txtDONo.Focus()
                Return False
            End With

        Catch ex As Exception
            ' Errors are reported, and the grid row and items added so far are removed.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ' Rows are removed from the end until the grid is back to the saved count, which also
            ' drops a header added before the failure; at -1 nothing had been added and the loop
            ' is skipped.
            If intDGRows >= 0 Then
                While dg1.RowCount > intDGRows
                    dg1.Rows.RemoveAt(dg1.RowCount - 1)
                End While
            End If
            ' This is called with the saved count even when it is still -1, that is, when the
            ' failure came before any row was added.
            pc_RemoveRowsFrom(dsDataItemDO.Tables(0), intItemRows)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Customer and branch names must be present; otherwise a message names the missing one and
    ''' focus moves to the matching ID box.
    ''' </summary>
    Private Sub BrowseSRet()
        Try
            If Trim(txtCustName.Text) = "" Then
                MsgBox("Customer must be filled", MsgBoxStyle.Information, "Insert DO")
                txtCustID.Focus()
                Exit Sub
            End If
            If Trim(txtBranchName.Text) = "" Then
                MsgBox("Branch must be filled", MsgBoxStyle.Information, "Insert DO")
                txtBranchID.Focus()
                Exit Sub
            End If

            With frmSearch_SlsReturn
                ' The dialog opens only if the setup call returns True, and p_strID is read from
                ' the same default instance after it closes; a blank result leaves txtSlsRetNo
                ' unchanged.
                If .SetFormSearchSlsReturn(Trim(txtCustID.Text), Trim(txtBranchID.Text), 0) = True Then
                    .ShowDialog()
                    If .p_strID <> "" Then
                        txtSlsRetNo.Text = .p_strID
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' This mirrors GetDOInfo for sales returns, with the same False cases and the same reported
    ''' errors.
    ''' </summary>
    Private Function GetSRetInfo()
        Dim ds, ds2 As DataSet
        Dim clsTrn As New clsTransaction
        Dim i, j As Integer
        Dim strSRetNo, strKey1 As String
        Dim intDGRows As Integer = -1, intItemRows As Integer = -1

        Try
            strKey1 = Trim(txtSlsRetNo.Text)
            With clsTrn
                If Trim(txtCustName.Text) = "" Then Return False
                If Trim(txtBranchName.Text) = "" Then Return False
                If Trim(strKey1) = "" Then Return False

                ds = .GET_SRET1("", "", Trim(strKey1), "", Trim(txtCustID.Text), Trim(txtBranchID.Text), "", 1, 0, 1)
            End With

            With ds.Tables(0)
                If .Rows.Count > 0 Then

                    ' dg3 takes columns 1 to 12, including the linked DO number and its date,
                    ' which the DO header does not have.
                    i = dg3.RowCount
                    intDGRows = i
                    intItemRows = dsDataItemSRet.Tables(0).Rows.Count
                    dg3.Rows.Add()
                    dg3.Item(1, i).Value = Trim(.Rows(0).Item("SRetNo"))
                    strSRetNo = Trim(.Rows(0).Item("SRetNo"))
                    dg3.Item(2, i).Value = Format(.Rows(0).Item("SRetDate"), "dd-MMM-yyyy")
                    dg3.Item(3, i).Value = Trim(.Rows(0).Item("DONo"))
                    dg3.Item(4, i).Value = Format(.Rows(0).Item("DODate"), "dd-MMM-yyyy")
                    dg3.Item(5, i).Value = Trim(.Rows(0).Item("Remark"))
                    dg3.Item(6, i).Value = Format(.Rows(0).Item("TotalTransaction"), "#,##0.##")
                    dg3.Item(7, i).Value = Format(.Rows(0).Item("DiscRate"), "0.##")
                    dg3.Item(8, i).Value = Format(.Rows(0).Item("DiscAmount"), "#,##0.##")
                    dg3.Item(9, i).Value = Format(.Rows(0).Item("DiscAmount1"), "#,##0.##")
                    dg3.Item(10, i).Value = Format(.Rows(0).Item("TaxRate"), "0.##")
                    dg3.Item(11, i).Value = Format(.Rows(0).Item("TaxAmount"), "#,##0.##")
                    ' FinalAmount fills the last column here, where the DO header uses FinalTotal.
                    dg3.Item(12, i).Value = Format(.Rows(0).Item("FinalAmount"), "#,##0.##")

                    ' Unlike GetDOInfo, the items are fetched with strKey1, the trimmed number
                    ' read before the header query.
                    ds2 = clsTrn.GET_SRET2(Trim(strKey1), "", "")
                    With ds2.Tables(0)
                        If .Rows.Count > 0 Then
                            j = dsDataItemSRet.Tables(0).Rows.Count
                            For i = 0 To .Rows.Count - 1
                                dsDataItemSRet.Tables(0).Rows.Add()
                                dsDataItemSRet.Tables(0).Rows(j).Item("SRetNo") = strSRetNo
                                dsDataItemSRet.Tables(0).Rows(j).Item("ItemID") = Trim(.Rows(i).Item("ItemID"))
                                dsDataItemSRet.Tables(0).Rows(j).Item("ItemName") = Trim(.Rows(i).Item("ItemName"))
                                dsDataItemSRet.Tables(0).Rows(j).Item("Qty") = Format(.Rows(i).Item("Qty"), "#,##0")
                                dsDataItemSRet.Tables(0).Rows(j).Item("UOM") = Trim(.Rows(i).Item("UOM"))
                                dsDataItemSRet.Tables(0).Rows(j).Item("Price") = Format(.Rows(i).Item("Price"), "#,##0.##")
                                dsDataItemSRet.Tables(0).Rows(j).Item("DiscRate") = Format(.Rows(i).Item("DiscRate"), "0.##")
                                dsDataItemSRet.Tables(0).Rows(j).Item("DiscAmount") = Format(.Rows(i).Item("DiscAmount"), "#,##0.##")
                                ' The return line's DetailAmount is stored under TotalAmount, the
                                ' column InsertGridSRetItem reads for dg4.
                                dsDataItemSRet.Tables(0).Rows(j).Item("TotalAmount") = Format(.Rows(i).Item("DetailAmount"), "#,##0.##")
                                j = j + 1
                            Next
                        End If
                    End With
                    InsertTotal(0, 0, 0)
                    ' Only the dg3 handler runs here; dg1 and its handler are not touched.
                    dg3_CurrentCellChanged(dg3, Nothing)

                    txtSlsRetNo.Text = ""
                    txtSlsRetNo.Focus()
                    Return True
                End If
                txtSlsRetNo.Focus()
                Return False
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ' The rollback mirrors GetDOInfo, trimming dg3 and dsDataItemSRet back to the counts
            ' saved before the header row was added.
            If intDGRows >= 0 Then
                While dg3.RowCount > intDGRows
                    dg3.Rows.RemoveAt(dg3.RowCount - 1)
                End While
            End If
            pc_RemoveRowsFrom(dsDataItemSRet.Tables(0), intItemRows)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Rebuilds dg2 from dsDataItemDO for the DO number shown in txtIDdg1.
    ''' </summary>
    Private Sub InsertGridDOItem()
        Dim j As Integer
        Dim cust() As DataRow

        Try
            ' Clearing first means a blank txtIDdg1 leaves dg2 empty and skips
            ' dg2_CurrentCellChanged.
            dg2.Rows.Clear()
            If Trim(txtIDdg1.Text) = "" Then Exit Sub

            ' The trimmed number passes through pc_StrToSQL before it is joined into the
            ' DataTable.Select filter.
            cust = dsDataItemDO.Tables(0).Select("DONo=" & pc_StrToSQL(Trim(txtIDdg1.Text)))

            If cust.Length > 0 Then
                For j = 0 To cust.Length - 1
                    ' Because dg2 was just cleared, result row j becomes grid row j.
                    dg2.Rows.Add()
                    dg2.Item(1, j).Value = Trim(cust(j)("ItemID"))
                    dg2.Item(2, j).Value = Trim(cust(j)("ItemName"))
                    dg2.Item(3, j).Value = Format(cust(j)("Qty"), "#,##0")
                    dg2.Item(4, j).Value = Trim(cust(j)("UOM"))
                    dg2.Item(5, j).Value = Format(cust(j)("Price"), "#,##0.##")
                    dg2.Item(6, j).Value = Format(cust(j)("DiscRate1"), "0.##")
                    dg2.Item(7, j).Value = Format(cust(j)("DiscRate2"), "0.##")
                    dg2.Item(8, j).Value = Format(cust(j)("DiscAmount"), "#,##0.##")
                    dg2.Item(9, j).Value = Format(cust(j)("TotalAmount"), "#,##0.##")
                Next
            End If

            ' Also runs when no items matched, with dg2 empty.
            dg2_CurrentCellChanged(dg2, Nothing)
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds dg4 from dsDataItemSRet the same way, but no cell-change handler is called
    ''' afterwards.
    ''' </summary>
    Private Sub InsertGridSRetItem()
        Dim j As Integer
        Dim cust() As DataRow

        Try
            dg4.Rows.Clear()
            If Trim(txtIDdg3.Text) = "" Then Exit Sub

            ' Items are matched on the SRetNo tag that GetSRetInfo wrote from the header row.
            cust = dsDataItemSRet.Tables(0).Select("SRetNo=" & pc_StrToSQL(Trim(txtIDdg3.Text)))

            If cust.Length > 0 Then
                For j = 0 To cust.Length - 1
                    dg4.Rows.Add()
                    dg4.Item(1, j).Value = Trim(cust(j)("ItemID"))
                    dg4.Item(2, j).Value = Trim(cust(j)("ItemName"))
                    dg4.Item(3, j).Value = Format(cust(j)("Qty"), "#,##0")
                    dg4.Item(4, j).Value = Trim(cust(j)("UOM"))
                    dg4.Item(5, j).Value = Format(cust(j)("Price"), "#,##0.##")
                    dg4.Item(6, j).Value = Format(cust(j)("DiscRate"), "0.##")
                    dg4.Item(7, j).Value = Format(cust(j)("DiscAmount"), "#,##0.##")
                    dg4.Item(8, j).Value = Format(cust(j)("TotalAmount"), "#,##0.##")
                Next
            End If

            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure, showing a message and focusing the field
    ''' to correct.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim clsMst As New clsMaster
        Dim strCaption As String = "Save Sales Invoice Transaction"
        Dim ds As DataSet

        Try
            ' DateTimePicker.Value includes the time of day, so a due date on the invoice day
            ' passes unless its time is earlier.
            If dtpSInvDate.Value > dtpDueDate.Value Then
                MsgBox("Due Date not Valid", MsgBoxStyle.Information, strCaption)
                dtpDueDate.Focus()
                Return False
            End If

            If Trim(txtCustID.Text) = "" Or Trim(txtCustName.Text) = "" Then
                MsgBox("Customer must be filled", MsgBoxStyle.Information, strCaption)
                txtCustID.Focus()
                Return False
            End If

            ' Detail is judged only by txtIDdg2 being non-blank, and focus goes to the DO number
            ' box so the user can load one.
            If Trim(txtIDdg2.Text) = "" Then
                MsgBox("Detail Transaction not found", MsgBoxStyle.Information, strCaption)
                txtDONo.Focus()
                Return (False)
            End If

            clsMst = Nothing
            ds = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsMst = Nothing
            ds = Nothing

        End Try

        Return (True)

    End Function

End Class

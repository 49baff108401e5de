' Handles keyboard navigation, discount entry and item import for a goods-receipt form. Pressing
' Enter moves focus along the header fields and then to the Add and Save buttons. Leaving a
' discount box normalizes its text and calls InsertTotal to recompute totals. Importing runs in
' order: btnImport enters edit mode, btnBrowseImp fills txtFileExcel, and btnOKImp reads "item ID,
' quantity" lines into grid dg1, pricing each item from the supplier price list, then leaves edit
' mode. btnPdt starts an external reader program at a fixed path, first killing any copy already
' running.
Imports ADODB
Imports System.IO
Imports Microsoft.Office.Interop
Imports System.Management

Partial Public Class frmTrn_GoodRcvNoPODetail
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asc of the typed character is compared with Keys.Enter (13), so only the Enter key moves
    ''' focus; every other key is left to the control.
    ''' </summary>
    Private Sub dtpRcvDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpRcvDate.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then txtSuppID.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtRefNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRefNo.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then txtDeliverBy.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtDeliverBy_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDeliverBy.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then txtVehicleNo.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtVehicleNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVehicleNo.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then txtReceiveBy.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtReceiveBy_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtReceiveBy.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then btnAdd.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Enter moves on to the discount amount. Any other key is passed to pc_InputNumeric, and its
    ''' result becomes e.Handled, so a True result discards the key.
    ''' </summary>
    Private Sub txtDiscRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscRate.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtDiscAmount.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Text that is not numeric leaves Value at 0, so an empty or invalid box becomes "0". For
    ''' example, "12.345" becomes "12.35" with no thousands separator. InsertTotal then recomputes
    ''' the totals from the new text.
    ''' </summary>
    Private Sub txtDiscRate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscRate.LostFocus
        Try
            Dim Value As Double
            If IsNumeric(txtDiscRate.Text) Then Value = CDbl(txtDiscRate.Text)
            txtDiscRate.Text = Format(Value, "0.##")
            InsertTotal()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Same as the rate box, but pc_InputNumeric gets False as its second argument, so the two
    ''' boxes may accept different characters.
    ''' </summary>
    Private Sub txtDiscAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscAmount.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                btnSave.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Formats with a thousands separator, so 1500.5 becomes "1,500.5" and invalid text becomes
    ''' "0", before the totals are recomputed.
    ''' </summary>
    Private Sub txtDiscAmount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscAmount.LostFocus
        Try
            Dim Value As Double
            If IsNumeric(txtDiscAmount.Text) Then Value = CDbl(txtDiscAmount.Text)
            txtDiscAmount.Text = Format(Value, "#,##0.##")
            InsertTotal()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#Region " Form Event "
    ''' <summary>
    ''' Runs on every activation, including when focus returns from the file dialog or a message
    ''' box, so focus goes back to the supplier ID each time.
    ''' </summary>
    Private Sub frmTrn_GoodRcvNoPODetail_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            txtSuppID.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub chkConsigment_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkConsigment.CheckedChanged
        ' While dg1 has rows and the box is enabled, the box is forced back to checked and cannot
        ' be cleared. Re-checking raises this event once more, so RefreshStates may run twice.
        If dg1.Rows.Count > 0 And chkConsigment.Enabled Then chkConsigment.Checked = True
        Call RefreshStates()
    End Sub

    Private Sub dg2_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        Try
            ' Keeps column 0 as a 1-based row number. The string comparison writes the cell only
            ' when it differs, so rows that are already numbered are not rewritten on every paint.
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg2.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Starts an import by entering edit mode with an empty file path, so an earlier path cannot be
    ''' reused by accident.
    ''' </summary>
    Private Sub btnImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Try
            SetEditMode(True)
            txtFileExcel.Text = ""
            btnBrowseImp.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnBrowseImp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseImp.Click
        Try
            ' The pattern "*.txt*" also matches extensions that begin with txt. RestoreDirectory
            ' puts the working directory back after the dialog closes.
            ofdPDT.Filter = "Text files (*.txt*)|*.txt*|All files (*.*)|*.*"
            ofdPDT.FilterIndex = 1
            ofdPDT.RestoreDirectory = True
            If ofdPDT.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtFileExcel.Text = ofdPDT.FileName
                btnOKImp.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancelImp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelImp.Click
        Try
            SetEditMode(False)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Reads the chosen file one line at a time. Each item ID is looked up, then its supplier
    ''' price; a new row is appended to dg1, or the quantity is added to an existing row for the
    ''' same item. At the end InsertTotal runs and edit mode ends.
    ''' </summary>
    Private Sub btnOKImp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOKImp.Click
        Dim clsSys As New clsSystem, clsMc As clsMaster, clsTrn As clsTransaction
        Dim IsOK, IsFinish As Boolean, dblNetAmount, Disc, Amount, GrossAmount, dblNet As Double, NewRow As Integer, Line, Line2 As Long
        Dim Dt As New DataSet, DtTax As DataSet, DtItm As DataSet
        Dim strTitleMsg As String = "Import Text File", strMsg As String = ""
        Dim oRead As System.IO.StreamReader = Nothing

        Try
            If Trim(txtFileExcel.Text) = "" Then
                MsgBox("File Location not Found", MsgBoxStyle.Information, strTitleMsg)
                btnBrowseImp.Focus()
                Exit Sub
            End If

            If Not System.IO.File.Exists(Trim(txtFileExcel.Text)) Then
                MsgBox("The File is not Exist" & vbCr & "Please configure again", MsgBoxStyle.Information, strTitleMsg)
                btnBrowseImp.Focus()
                Exit Sub
            End If

            Dim Lst As List(Of String)

            IsOK = True
            ' If the user declines the replace prompt, IsOK stays False and nothing is read or
            ' cleared. Edit mode also stays on.
            If dg1.RowCount > 0 Then
                If MsgBox("Item Grid will be delete all and replace with the new one" & vbCr & "Are you sure to Import Item From PDT?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, strTitleMsg) = vbNo Then IsOK = False
            End If

            If IsOK Then
                oRead = New System.IO.StreamReader(Trim(txtFileExcel.Text))
                Lst = New List(Of String)

                strMsg = oRead.ReadLine
                clsMc = New clsMaster

                Line = 1
                Line2 = 1

                ' The grid is cleared only after confirmation, so every row comes from this file.
                dg1.Rows.Clear()

                Do While Not strMsg Is Nothing
                    dblNetAmount = 0 : Disc = 0 : dblNet = 0 : Amount = 0
                    Dim strItemID As String = ""
                    Dim arr() As String
                    Dim dblQty As Double = 0, blnIsMixed As Boolean, i As Integer
                    IsOK = True

                    ' Each line needs at least "ID,quantity". A line with no comma or a
                    ' non-numeric quantity throws, and the outer Catch shows it. Rows added before
                    ' that line stay, but InsertTotal and SetEditMode(False) are skipped.
                    arr = strMsg.Split(",")

                    strItemID = arr(0)
                    dblQty = CDbl(arr(1))

                    ' The next line is read before the current one is processed, so every path
                    ' through the body advances the loop.
                    strMsg = oRead.ReadLine
                    ' The trimmed ID is passed as both the lower and upper bound, so at most that
                    ' one item is matched. The price list is fetched only when the item exists,
                    ' and its first row supplies all pricing.
                    DtItm = clsMc.GET_ITEM_SALES(Trim(strItemID), Trim(strItemID), "", "", "")
                    If DtItm.Tables(0).Rows.Count > 0 Then Dt = clsMc.GET_SUPPLIER_PRICELIST2("", DtItm.Tables(0).Rows(0)("ItemId"), "", "", "")

                    ' OrElse skips the price-list check when the item is missing. An item with no
                    ' price-list row counts as not found. Answering No stops the import but keeps
                    ' the rows already added, and the totals still run.
                    If DtItm.Tables(0).Rows.Count <= 0 OrElse Dt.Tables(0).Rows.Count <= 0 Then
                        If MsgBox("Item not found" & vbCr & "Do you want to continue next row?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, strTitleMsg) = vbNo Then Exit Do
                        IsOK = False
                    Else
                        blnIsMixed = False
                        ' Finds an existing row for the same item in column 1. The file quantity
                        ' is added to that row's quantity, and the amounts are recomputed from
                        ' that row's own price and rates.
                        For i = 0 To dg1.RowCount - 1
                            If DtItm.Tables(0).Rows(0)("ItemId") = Trim(dg1.Item(1, i).Value) Then
                                blnIsMixed = True
                                dblQty += CDbl(dg1.Item(3, i).Value)
                                dg1.Item(3, i).Value = Format(dblQty, "#,##0")
                                ' The price is read back from the formatted cell. Because column 5
                                ' uses "#,##0", the price is a whole number here; a price of 12.6
                                ' is displayed and multiplied as 13.
                                Amount = dblQty * CDbl(dg1.Item(5, i).Value)

                                ' dblNetAmount starts as the gross amount and becomes the amount left
                                ' after the first discount. The second rate applies to that
                                ' remainder, so the discounts cascade.
                                ' Example: price 1,000, quantity 10, rates 10 and 5 give Amount
                                ' 10,000. Disc is 1,000 + 450 = 1,450 and the net is 8,550.
                                dblNetAmount = dblQty * CDbl(dg1.Item(5, i).Value)
                                If CDbl(dg1.Item(6, i).Value) > 0 Then
                                    Disc = dblNetAmount * (CDbl(dg1.Item(6, i).Value) / 100)
                                    dblNetAmount = Amount - Disc
                                End If
                                If CDbl(dg1.Item(7, i).Value) > 0 Then
                                    Disc += (dblNetAmount * (CDbl(dg1.Item(7, i).Value) / 100))
                                End If
                                dblNet = Amount - Disc
                                dg1.Item(8, i).Value = Format(Disc, "0.##")
                                dg1.Item(9, i).Value = Format(dblNet, "#,##0")

                                Dim dblFactor As Double = pc_FixNull(Dt.Tables(0).Rows(0)("Factor"), 1)
                                ' Column 10 holds the quantity in units of the price-list Factor;
                                ' for example, quantity 5 with factor 12 gives 60.
                                dg1.Item(10, i).Value = Format(dblQty * dblFactor, "0.##")

                                Exit For
                            End If

                        Next

                        ' A merged item must not also be appended, so IsOK is cleared.
                        If blnIsMixed Then IsOK = False
                    End If

                    If IsOK Then
                        With Dt.Tables(0)
                            If .Rows.Count > 0 Then
                                ' RowCount is read before Rows.Add, so NewRow is the index of the
                                ' row about to be added.
                                NewRow = dg1.RowCount
                                Amount = 0
                                dg1.Rows.Add()

                                dg1.Item(1, NewRow).Value = Trim(.Rows(0)("ItemId"))
                                dg1.Item(2, NewRow).Value = Trim(.Rows(0)("ItemName"))
                                dg1.Item(3, NewRow).Value = Format(dblQty, "#,##0")
                                dg1.Item(4, NewRow).Value = Trim(.Rows(0)("BaseUOM"))
                                dg1.Item(5, NewRow).Value = Format(.Rows(0)("Price"), "#,##0")

                                ' Both discount columns take the same DiscountRate. Example: price
                                ' 1,000, quantity 10, rate 10 gives a first discount of 1,000, a
                                ' second of 900 on the remaining 9,000, Disc 1,900 and a net of
                                ' 8,100.
                                dg1.Item(6, NewRow).Value = Format(.Rows(0)("DiscountRate"), "0.##")
                                dg1.Item(7, NewRow).Value = Format(.Rows(0)("DiscountRate"), "0.##")

                                Amount = dblQty * CDbl(dg1.Item(5, NewRow).Value)
                                dblNetAmount = dblQty * CDbl(dg1.Item(5, NewRow).Value)

                                If CDbl(dg1.Item(6, NewRow).Value) > 0 Then
                                    Disc = dblNetAmount * (CDbl(dg1.Item(6, NewRow).Value) / 100)
                                    dblNetAmount = Amount - Disc
                                End If
                                If CDbl(dg1.Item(7, NewRow).Value) > 0 Then
                                    Disc += (dblNetAmount * (CDbl(dg1.Item(7, NewRow).Value) / 100))
                                End If
                                dblNet = Amount - Disc
                                dg1.Item(8, NewRow).Value = Format(Disc, "0.##")
                                dg1.Item(9, NewRow).Value = Format(dblNet, "#,##0")

                                Dim dblFactor As Double = pc_FixNull(.Rows(0)("Factor"), 1)
                                dg1.Item(10, NewRow).Value = Format(dblQty * dblFactor, "0.##")

                                ' Column 11 repeats the base UOM and column 12 stores the factor
                                ' used for column 10.
                                dg1.Item(11, NewRow).Value = Trim(.Rows(0)("BaseUOM"))
                                dg1.Item(12, NewRow).Value = Format(dblFactor, "#,##0")

                            End If

                        End With
                    End If

                Loop
                clsMc = Nothing : Dt = Nothing : DtItm = Nothing
                ' Totals are recalculated once, after every line has been read, not once per row.
                Call InsertTotal()

                Call SetEditMode(False)
            End If

        Catch ex As Exception
            clsMc = Nothing : clsSys = Nothing : Dt = Nothing : DtTax = Nothing : DtItm = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        Finally
            ' Closes the reader on every path, including errors. On the early exits oRead is still
            ' Nothing, so the check skips the call.
            If oRead IsNot Nothing Then oRead.Close()
        End Try
    End Sub

    Private Sub btnPdt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPdt.Click
        ' A fixed install path is used. If the file is missing, the method does nothing and shows
        ' no message.
        Dim strPDTLocation As String = "C:\CipherLab\Forge\Batch\8 Series\Utilities\Data_Read.exe"
        ' The name lookup decides only whether running copies must be killed before starting.
        Dim ProcessList As Process() = Process.GetProcessesByName("Data_Read")
        Try

            If System.IO.File.Exists(strPDTLocation) Then
                Dim proFile As New ProcessStartInfo
                Dim ProDoor As Process = New Process()

                With proFile
                    ' UseShellExecute starts the executable through the shell in a normal window.
                    .UseShellExecute = True
                    .FileName = strPDTLocation
                    .WindowStyle = ProcessWindowStyle.Normal
                End With

                ' start program
                If ProcessList.Length = 0 Then
                    ProDoor = Process.Start(proFile)
                ElseIf ProcessList.Length > 0 Then
                    Dim p As Process
                    ' Every running process named Data_Read is killed, and one new copy is started
                    ' after the loop. Any exception in this method is shown in a message.
                    For Each p In Process.GetProcesses()
                        If p.ProcessName = "Data_Read" Then
                            p.Kill()
                        End If
                    Next p
                    ProDoor = Process.Start(proFile)
                End If
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region


End Class

' Reads a comma-separated text file of item codes and quantities into the item grid dg1, and
' starts an external Data_Read utility. For each line, the import looks up the item, its supplier
' price list and its last stock movement. It then either adds the quantity to a grid row that
' already holds that item or appends a new row, and recomputes discount, net amount and factored
' quantity from the price and two discount rates. After the loop it calls dg1_CurrentCellChanged
' and then SetEditMode(False). The second handler restarts the utility, killing any running copies
' first.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO
Imports ADODB
Partial Public Class frmTrn_GoodRcvDetail
    Inherits System.Windows.Forms.Form

    Private Sub btnOKImp_Click(sender As System.Object, e As System.EventArgs) Handles btnOKImp.Click
        Dim oSys As New clsSystem
        Dim dtPdtList As DataSet
        Dim dtPLPOList As New DataSet
        Dim dtBatchList As New DataSet
        Dim dbGrossAmount As Double
        Dim dbDisc1 As Double
        Dim dbNetAmount As Double
        Dim dbQtyAvailable As Double
        Dim intCurrRowGrid As Integer
        Dim oMst As clsMaster
        Dim fs As StreamReader = Nothing


        Try

            Dim strTitle As String = "Import Text File"
            Dim line As String = ""
            Dim oArrData() As String

            ' A blank path or a missing file stops here, before the grid or any lookup is touched.
            If Trim(txtFileExcel.Text) = "" Then
                MsgBox("File Location not Found", MsgBoxStyle.Information, strTitle)
                btnBrowseImp.Focus()
                Exit Sub
            End If
            If File.Exists(Trim(txtFileExcel.Text)) = False Then
                MsgBox("The File is not Exist" & vbCr & "Please configure again", MsgBoxStyle.Information, strTitle)
                btnBrowseImp.Focus()
                Exit Sub
            End If

            Dim IsSuccess As Boolean
            Dim txtLine As Long
            Dim intRecLeft As Long
            Dim lsLine As List(Of String)
            Dim impdblUOMPrice As Double = 0.0
            Dim strItem As String = ""
            Dim dbImpQty As Double = 0

            IsSuccess = True
            ' Confirmation is asked only when the grid already has rows, and answering No skips
            ' the whole import and leaves the grid as it was.
            If Me.dg1.RowCount > 0 Then
                If MsgBox("Item Grid will be delete all and replace with the new one" & vbCr & "Are you sure to Import Item From Excel?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, strTitle) = MsgBoxResult.No Then
                    IsSuccess = False
                End If
            End If

            If IsSuccess = True Then

                ' The reader is opened only after confirmation, and it is closed either after the
                ' loop or in the Catch.
                fs = New StreamReader(Trim(txtFileExcel.Text))
                lsLine = New List(Of String)
                ' The first line is read before the loop, and each pass reads the next line as
                ' soon as the current one is split. The lookups below therefore use strItem and
                ' dbImpQty, not the variable line.
                line = fs.ReadLine
                oMst = New clsMaster
                txtLine = 1
                intRecLeft = 1
                ' Clearing the grid first means the duplicate check below only ever matches rows
                ' added from this same file.
                dg1.Rows.Clear()
                Do Until line Is Nothing
                    ' Per-line totals are reset so that values from a skipped line do not carry
                    ' into the next one.
                    impdblUOMPrice = 0.0
                    dbGrossAmount = 0.0
                    dbDisc1 = 0.0
                    dbNetAmount = 0.0
                    strItem = ""
                    dbImpQty = 0
                    IsSuccess = True
                    ' Each line needs at least an item code and a numeric quantity, such as
                    ' "A100,5". A blank line or a missing or non-numeric quantity throws, and the
                    ' Catch ends the import while keeping the rows already added.
                    oArrData = line.Split(",")
                    strItem = oArrData(0)
                    dbImpQty = CDbl(oArrData(1))
                    line = fs.ReadLine

                    ' The trimmed item code is passed as both bounds of the lookup.
                    dtPdtList = oMst.GET_ITEM_SALES(Trim(strItem), Trim(strItem), "", "", "")
                    If dtPdtList.Tables(0).Rows.Count > 0 Then
                        dtPLPOList = oMst.GET_SUPPLIER_PRICELIST2("", dtPdtList.Tables(0).Rows(0)("ItemId"), "", "", "")
                        dtBatchList = oSys.GET_LASTSTOCKMOVEMENT(G_strBranchID, dtPdtList.Tables(0).Rows(0)("ItemId"), False)
                    End If
                    ' The Tables.Count test covers an empty DataSet, and QtyAvailable falls back
                    ' to 0 when there is no movement row.
                    If dtBatchList.Tables.Count > 0 AndAlso dtBatchList.Tables(0).Rows.Count > 0 Then
                        dbQtyAvailable = CDbl(dtBatchList.Tables(0).Rows(0)("QtyAvailable"))
                    Else
                        dbQtyAvailable = 0.0
                    End If

                    ' If any of the three lookups has no rows, the user chooses: No stops reading
                    ' further lines but still runs the normal finishing steps after the loop, and
                    ' Yes skips only this line.
                    If dtPdtList.Tables(0).Rows.Count <= 0 OrElse dtPLPOList.Tables(0).Rows.Count <= 0 OrElse dtBatchList.Tables(0).Rows.Count <= 0 Then
                        If MsgBox("Item not found" & vbCr & "Do you want to continue next row?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, strTitle) = MsgBoxResult.No Then
                            Exit Do
                        Else
                            IsSuccess = False
                        End If
                    Else
                        Dim isExist As Boolean = False
                        ' Column 1 holds ItemId. On a match, the file quantity is added to the
                        ' quantity in column 4, and the amounts are recomputed from the price
                        ' (column 6) and the rates in columns 7 and 8.
                        For intCurrRowGrid = 0 To Me.dg1.RowCount - 1
                            If dtPdtList.Tables(0).Rows(0)("ItemId") = Trim(dg1.Item(1, intCurrRowGrid).Value) Then
                                isExist = True
                                dbImpQty += CDbl(dg1.Item(4, intCurrRowGrid).Value)
                                ' Format "#,##0" rounds the quantity to a whole number, and a
                                ' later merge reads this rounded text back, so 2.5 is stored as 3.
                                dg1.Item(4, intCurrRowGrid).Value = Format(dbImpQty, "#,##0")

                                ' Example: quantity 10, price 1000, rates 10 and 5 give gross
                                ' 10000. The first discount is 1000 and net becomes 9000. The
                                ' second discount is 5% of 9000, so the total discount is 1450 and
                                ' net is 8550. If column 7 is 0, the second rate applies to the
                                ' full gross.
                                dbGrossAmount = dbImpQty * CDbl(dg1.Item(6, intCurrRowGrid).Value)
                                dbNetAmount = dbImpQty * CDbl(dg1.Item(6, intCurrRowGrid).Value)

                                If CDbl(dg1.Item(7, intCurrRowGrid).Value) > 0.0 Then
                                    dbDisc1 = dbNetAmount * (CDbl(dg1.Item(7, intCurrRowGrid).Value) / 100)
                                    dbNetAmount = dbGrossAmount - dbDisc1
                                End If
                                If CDbl(dg1.Item(8, intCurrRowGrid).Value) > 0.0 Then
                                    dbDisc1 += dbNetAmount * (CDbl(dg1.Item(8, intCurrRowGrid).Value) / 100)
                                End If

                                dbNetAmount = dbGrossAmount - dbDisc1
                                dg1.Item(9, intCurrRowGrid).Value = Format(dbDisc1, "0.##")
                                dg1.Item(10, intCurrRowGrid).Value = Format(dbNetAmount, "#,##0")
                                Dim impdblFactor As Double
                                ' The factor comes from the price list, with 1 passed to
                                ' pc_FixNull as the fallback. Column 11 holds quantity times
                                ' factor.
                                impdblFactor = pc_FixNull(dtPLPOList.Tables(0).Rows(0)("Factor"), 1)
                                dg1.Item(11, intCurrRowGrid).Value = Format((dbImpQty * impdblFactor), "0.##")
                                Exit For
                            End If
                        Next
                        ' A merged line clears IsSuccess so that no duplicate row is appended
                        ' below.
                        If isExist = True Then
                            IsSuccess = False
                        End If
                    End If

                    If IsSuccess = True Then
                        With dtPLPOList.Tables(0)
                            If .Rows.Count > 0 Then
                                ' The index is taken from RowCount before Rows.Add, and the new
                                ' row's cells are then addressed by this index.
                                intCurrRowGrid = CInt(dg1.RowCount)

                                dbGrossAmount = 0
                                dg1.Rows.Add()
                                dg1.Item(1, intCurrRowGrid).Value = Trim(.Rows(0)("ItemId"))
                                dg1.Item(2, intCurrRowGrid).Value = Trim(.Rows(0)("ItemName"))
                                dg1.Item(3, intCurrRowGrid).Value = Format(dbQtyAvailable, "0.##")
                                dg1.Item(4, intCurrRowGrid).Value = Format(dbImpQty, "#,##0")
                                dg1.Item(5, intCurrRowGrid).Value = Trim(.Rows(0)("BaseUOM"))
                                dg1.Item(6, intCurrRowGrid).Value = Format(.Rows(0)("Price"), "#,##0")
                                ' Columns 7 and 8 both receive the same DiscountRate, so the
                                ' compounding below applies it twice. For example, a 10% rate on
                                ' 1000 gives a discount of 100 + 90 = 190.
                                dg1.Item(7, intCurrRowGrid).Value = Format(.Rows(0)("DiscountRate"), "0.##")
                                dg1.Item(8, intCurrRowGrid).Value = Format(.Rows(0)("DiscountRate"), "0.##")

                                dbGrossAmount = dbImpQty * CDbl(dg1.Item(6, intCurrRowGrid).Value)
                                dbNetAmount = dbImpQty * CDbl(dg1.Item(6, intCurrRowGrid).Value)

                                If CDbl(dg1.Item(7, intCurrRowGrid).Value) > 0.0 Then
                                    dbDisc1 = dbNetAmount * (CDbl(dg1.Item(7, intCurrRowGrid).Value) / 100)
                                    dbNetAmount = dbGrossAmount - dbDisc1
                                End If
                                If CDbl(dg1.Item(8, intCurrRowGrid).Value) > 0.0 Then
                                    dbDisc1 += dbNetAmount * (CDbl(dg1.Item(8, intCurrRowGrid).Value) / 100)
                                End If

                                dbNetAmount = dbGrossAmount - dbDisc1
                                dg1.Item(9, intCurrRowGrid).Value = Format(dbDisc1, "0.##")
                                dg1.Item(10, intCurrRowGrid).Value = Format(dbNetAmount, "#,##0")

                                Dim impdblFactor As Double
                                impdblFactor = pc_FixNull(.Rows(0)("Factor"), 1)
                                dg1.Item(11, intCurrRowGrid).Value = Format((dbImpQty * impdblFactor), "0.##")
                                dg1.Item(12, intCurrRowGrid).Value = Trim(.Rows(0)("BaseUOM"))
                                ' Column 13 keeps the factor and column 12 the base UOM, alongside
                                ' the quantity converted in column 11.
                                dg1.Item(13, intCurrRowGrid).Value = Format(impdblFactor, "#,##0")
                                ' Each new row is stamped with the server date, not the client
                                ' date.
                                dg1.Item(14, intCurrRowGrid).Value = Format(pc_GetServerDateTime(), "yyyy-MM-dd")

                            End If
                        End With
                    End If
                Loop

                fs.Close()
                ' The cell-change handler is called directly with Nothing event args, so its work
                ' runs once over the imported rows before edit mode is turned off.
                dg1_CurrentCellChanged(Me.dg1, Nothing)
                oMst = Nothing
                dtPLPOList = Nothing
                dtPdtList = Nothing
                SetEditMode(False)
            End If
        Catch ex As Exception
            ' On any error the reader is closed if it was opened, and the message is shown. Rows
            ' added before the error stay in the grid.
            If fs IsNot Nothing Then fs.Close()
            oMst = Nothing
            oSys = Nothing
            dtPLPOList = Nothing
            dtBatchList = Nothing
            dtPdtList = Nothing
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try

    End Sub

    Private Sub btnPdt_Click(sender As System.Object, e As System.EventArgs) Handles btnPdt.Click
        Dim pra() As System.Diagnostics.Process
        ' The utility is started only from this fixed path.
        Dim strFileName As String = "C:\CipherLab\Forge\Batch\8 Series\Utilities\Data_Read.exe"
        ' This snapshot decides whether to start the utility directly or to kill running copies
        ' first.
        pra = Process.GetProcessesByName("Data_Read")
        Dim pc As Process
        Dim pi As ProcessStartInfo
        Dim p As Process
        Try

            ' Nothing happens when the utility is missing at this path, and any error is shown
            ' by the Catch.
            If System.IO.File.Exists(strFileName) Then
                pi = New ProcessStartInfo
                pc = New Process
                With pi
                    .UseShellExecute = True
                    .FileName = strFileName
                    .WindowStyle = ProcessWindowStyle.Normal
                End With
                If pra.Length = 0 Then
                    pc = Process.Start(pi)
                ElseIf pra.Length > 0 Then
                    Dim pcarr() As Process
                    ' The full process list is scanned again, and each process named Data_Read is
                    ' killed, not only those in the earlier snapshot.
                    pcarr = Process.GetProcesses
                    Dim i As Integer = 0
                    While i < pcarr.Length
                        p = pcarr(i)
                        If p.ProcessName = "Data_Read" Then
                            ' Each running Data_Read is killed, and one new copy is started
                            ' after the loop.
                            p.Kill()
                        End If
                        i += 1
                    End While
                    ' The new copy starts after the kills. An error from Kill or Start goes to the
                    ' Catch and is shown in a message box.
                    pc = Process.Start(pi)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

End Class

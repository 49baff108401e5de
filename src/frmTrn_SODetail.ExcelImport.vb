' Imports sales order items into the form's detail grid from the first sheet of an Excel workbook,
' replacing any rows the grid already held. The OK button handler checks the file path, opens the
' workbook through Excel automation, and reads rows from row 1 down until column A is blank. For
' each row it looks the item up through clsMaster, rejects duplicates and non-positive quantity or
' price, and appends a grid row with discount, subtotal, conversion factor and base quantity. It
' then shuts Excel down, ends the Excel process it started, and calls InsertTotal and
' SetEditMode(False). The form also centres the import panel on load and cancels every close
' request.
Imports System.IO
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports EXL = Microsoft.Office.Interop.Excel
Partial Public Class frmTrn_SODetail
    Inherits System.Windows.Forms.Form

#Region "Import Function"

    ''' <summary>
    ''' Works on the form-level xlApp, xlWBook and xlWSht fields, so the Catch block can release
    ''' whichever of them were already created.
    ''' </summary>
    Private Sub btnOKImp_Click(sender As System.Object, e As System.EventArgs) Handles btnOKImp.Click
        Dim cTit As String = "Import Excel File"
        Dim MCls As clsMaster
        Dim ds As DataSet
        Try
            ' A blank path stops before Excel is started, so there is nothing to release on this
            ' exit.
            If Trim(txtFileExcel.Text) = "" Then
                MsgBox("File Location not Found", MsgBoxStyle.Information, cTit)
                btnBrowseImp.Focus()
                Exit Sub
            End If
            If File.Exists(Trim(txtFileExcel.Text)) = False Then
                MsgBox("The File is not Exist" & vbCr & _
                       "Please configure again", MsgBoxStyle.Information, cTit)
                btnBrowseImp.Focus()
                Exit Sub
            End If
            Dim isLanjut As Boolean = True

            ' Confirmation is asked only when the grid has rows; answering No skips the whole
            ' import and leaves the grid untouched.
            If dg1.RowCount > 0 Then
                If MsgBox("Item Grid will be delete all and replace with the new one" & vbCr & _
                           "Are you sure to Import Item From Excel?", _
                           MsgBoxStyle.Question + MsgBoxStyle.YesNo, cTit) = MsgBoxResult.No Then
                    isLanjut = False
                End If
            End If

            If isLanjut = True Then
                ' The IDs of Excel processes already running are recorded before this import
                ' starts its own Excel; the one that appears next is taken as this import's, and
                ' the sweep after Quit ends only that one.
                Dim xlProccess = Diagnostics.Process.GetProcessesByName("Excel")
                Dim xlPid As Integer = 0

                ' Any Excel process that was not in the earlier list is taken as this one. If
                ' several appear, the last one enumerated wins. If none appears, xlPid stays 0.
                xlApp = New EXL.Application
                For Each p As Diagnostics.Process In Diagnostics.Process.GetProcessesByName("Excel")
                    If Not xlProccess.Any(Function(w) w.Id = p.Id) Then xlPid = p.Id
                Next
                xlWBook = xlApp.Workbooks.Open(Trim(txtFileExcel.Text))
                ' Excel collections are 1-based, so index 1 is the first sheet in the workbook.
                xlWSht = xlWBook.Sheets(1)

                MCls = New clsMaster
                Dim ds1 As DataSet

                Dim lRow As Long = 1
                Dim row As Long = 1
                Dim grow As Integer
                Dim iQty As Double
                Dim iPrice As Double
                Dim iSubTot As Double
                Dim GtSubTot As Double
                Dim GtDisc As Double
                Dim sItem As String

                ' Clearing first means the duplicate check below compares only against rows added
                ' by this import.
                dg1.Rows.Clear()

                ' Row 1 is read as data, so the sheet is expected to have no header row. The first
                ' blank item cell ends the import, even if rows below it hold data.
                Do Until Trim(xlWSht.Cells(row, 1).Value) = ""
                    sItem = ""
                    iQty = 0
                    iPrice = 0
                    ' isLanjut is reused per row as the flag that the row passed every check so
                    ' far.
                    isLanjut = True

                    sItem = Trim(xlWSht.Cells(row, 1).Value)
                    ds = MCls.GET_ITEM(Trim(sItem), 1, 0, "", "", "", "", "", "", "", "STOCK", "")
                    ' No rows in the first table means the item was not found. Answering No ends
                    ' the loop, but rows already added stay in the grid and the cleanup and totals
                    ' below still run.
                    If ds.Tables(0).Rows.Count <= 0 Then
                        If MsgBox("Row = " & row & ". Item not found" & vbCr & _
                                  "Do you want to continue next row?", _
                                  MsgBoxStyle.Question + MsgBoxStyle.YesNo, cTit) = MsgBoxResult.No Then
                            Exit Do
                        Else
                            isLanjut = False
                        End If
                    Else
                        Dim _findRow As Boolean = False
                        ' Column 1 holds the trimmed ItemId from the database, compared with the
                        ' trimmed text from the sheet.
                        For i As Integer = 0 To dg1.RowCount - 1
                            If sItem = Trim(dg1.Item(1, i).Value) Then
                                _findRow = True
                                Exit For
                            End If
                        Next

                        If _findRow = True Then
                            If MsgBox("Row = " & row & ". Item is duplicate" & vbCr & _
                                  "Do you want to continue next row?", _
                                  MsgBoxStyle.Question + MsgBoxStyle.YesNo, cTit) = MsgBoxResult.No Then
                                Exit Do
                            Else
                                isLanjut = False

                            End If
                        End If
                    End If

                    If isLanjut = True Then
                        ' Quantity and price are both checked even after quantity fails, so one
                        ' bad row can raise two prompts.
                        If IsNumeric(xlWSht.Cells(row, 2).Value) = False Then
                            If MsgBox("Row = " & row & ". Qty must be filled with numeric" & vbCr & _
                                     "Do you want to continue next row?", _
                                     MsgBoxStyle.Question + MsgBoxStyle.YesNo, cTit) = MsgBoxResult.No Then
                                Exit Do
                            Else
                                isLanjut = False
                            End If
                        Else
                            ' Numeric cell values arrive as Double, so fractional quantities are
                            ' kept.
                            iQty = xlWSht.Cells(row, 2).Value
                            If iQty <= 0 Then
                                If MsgBox("Row = " & row & ". Qty must be higher than 0" & vbCr & _
                                         "Do you want to continue next row?", _
                                         MsgBoxStyle.Question + MsgBoxStyle.YesNo, cTit) = MsgBoxResult.No Then
                                    Exit Do
                                Else
                                    isLanjut = False
                                End If
                            End If
                        End If

                        If IsNumeric(xlWSht.Cells(row, 3).Value) = False Then
                            If MsgBox("Row = " & row & ". Price must be filled with numeric" & vbCr & _
                                           "Do you want to continue next row?", _
                                           MsgBoxStyle.Question + MsgBoxStyle.YesNo, cTit) = MsgBoxResult.No Then
                                Exit Do
                            Else
                                isLanjut = False
                            End If
                        Else
                            iPrice = xlWSht.Cells(row, 3).Value
                            If iPrice <= 0 Then
                                If MsgBox("Row = " & row & ". Price must be higher than 0" & vbCr & _
                                               "Do you want to continue next row?", _
                                               MsgBoxStyle.Question + MsgBoxStyle.YesNo, cTit) = MsgBoxResult.No Then
                                    Exit Do
                                Else
                                    isLanjut = False
                                End If
                            End If
                        End If
                    End If

                    If isLanjut = True Then
                        With ds.Tables(0)
                            ' ds still holds this row's item lookup, because a failed lookup would
                            ' have cleared isLanjut.
                            If .Rows.Count > 0 Then
                                grow = Me.dg1.RowCount

                                iSubTot = 0
                                GtSubTot = 0
                                GtDisc = 0

                                Me.dg1.Rows.Add()
                                dg1.Item(1, grow).Value = Trim(.Rows(0)("ItemId"))
                                dg1.Item(2, grow).Value = Trim(.Rows(0)("ItemName"))
                                dg1.Item(3, grow).Value = Format(iQty, "#,##0.##")
                                dg1.Item(4, grow).Value = Trim(.Rows(0)("UOMOrder"))
                                dg1.Item(5, grow).Value = Format(iPrice, "#,##0.##")
                                ' Both discount percentages start at 0, so the two branches below
                                ' do nothing during import. GtDisc stays 0 and the net amount
                                ' equals the subtotal.
                                dg1.Item(6, grow).Value = Format(0, "#,##0.##")
                                dg1.Item(7, grow).Value = Format(0, "#,##0.##")

                                iSubTot = CDbl(dg1.Item(3, grow).Value) * CDbl(dg1.Item(5, grow).Value)
                                GtSubTot = iSubTot

                                If CDbl(dg1.Item(6, grow).Value) > 0 Then
                                    ' The discounts cascade. With a subtotal of 1000 and discounts
                                    ' of 10 and 5: the first gives 100, leaving 900; the second
                                    ' adds 45; total discount 145 and net 855.
                                    GtDisc = GtSubTot * (CDbl(dg1.Item(6, grow).Value) / 100)
                                    GtSubTot = iSubTot - GtDisc
                                End If
                                If CDbl(dg1.Item(7, grow).Value) > 0 Then
                                    GtDisc += GtSubTot * (CDbl(dg1.Item(7, grow).Value) / 100)
                                End If
                                dg1.Item(8, grow).Value = Format(GtDisc, "#,##0.##")
                                dg1.Item(9, grow).Value = Format(iSubTot - GtDisc, "#,##0.##")

                                '---------------- get factor convertion----------------
                                ds1 = MCls.GET_ITEMUNIT(Trim(.Rows(0)("ItemId")), .Rows(0)("UOMOrder"), "")
                                ' If no unit row is found, a factor of 1 is used, so the base
                                ' quantity equals the ordered quantity.
                                If ds1.Tables(0).Rows.Count > 0 Then
                                    dg1.Item(12, grow).Value = Trim(ds1.Tables(0).Rows(0)("Factor"))
                                Else
                                    dg1.Item(12, grow).Value = 1
                                End If
                                ' Base quantity is the ordered quantity times the factor. For
                                ' example, 3 with a factor of 12 gives 36.
                                dg1.Item(10, grow).Value = CDbl(dg1.Item(3, grow).Value) * CDbl(dg1.Item(12, grow).Value)
                                dg1.Item(11, grow).Value = Trim(.Rows(0)("BaseUOM"))
                            End If
                        End With
                    End If
                    row += 1
                Loop

                MCls = Nothing
                ds = Nothing
                xlWSht = Nothing
                ' The workbook is closed before Quit, so Excel has no open workbook when it is
                ' told to exit.
                xlWBook.Close()
                xlApp.UserControl = True
                xlApp.Quit()
                xlWBook = Nothing
                xlApp = Nothing
                ' Quit may leave the Excel process alive. The Excel process started by this
                ' import is ended here if its ID was not recorded before the import.
                Dim xlProccess2 As Diagnostics.Process() = Diagnostics.Process.GetProcessesByName("Excel")

                ' A process is killed only if it was absent from the first list and its ID matches
                ' xlPid. Excel instances the user already had open are left running.
                If xlProccess2.Length > 0 Then
                    Dim bExist As Boolean
                    For i As Integer = 0 To xlProccess2.Length - 1
                        bExist = False
                        For x As Integer = 0 To xlProccess.Length - 1
                            If xlProccess2(i).Id = xlProccess(x).Id Then
                                bExist = True
                                Exit For
                            End If
                        Next
                        If bExist = False AndAlso xlProccess2(i).Id = xlPid Then
                            xlProccess2(i).Kill()
                        End If
                    Next
                End If
                ' Reached after a normal end or an early Exit Do, but not when the grid-replace
                ' prompt was declined or an exception occurred.
                InsertTotal()
                SetEditMode(False)
            End If
        Catch ex As Exception
            ' Releases the same objects as the normal path but kills no process. GC.Collect
            ' followed by WaitForPendingFinalizers lets the dropped COM wrappers be finalized so
            ' Excel can exit.
            MCls = Nothing
            ds = Nothing
            xlWSht = Nothing
            If xlWBook IsNot Nothing Then xlWBook.Close()
            If xlApp IsNot Nothing Then
                xlApp.UserControl = True
                xlApp.Quit()
            End If
            xlWBook = Nothing
            xlApp = Nothing
            GC.Collect()
            GC.WaitForPendingFinalizers()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
    End Sub
#End Region

    Private Sub frmTrn_SODetail_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' The division gives a Double that is converted to Integer for Point, rounding halves
            ' to even. For example, (801 − 200) / 2 = 300.5 becomes 300.
            pnlImport.Location = New Point((Me.Width - pnlImport.Width) / 2, _
                                               (Me.Height - pnlImport.Height) / 2)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Setting Cancel on every Closing event blocks each close request, from code as well as from
    ''' the window.
    ''' </summary>
    Private Sub frmTrn_SODetail_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        'Prevent while pressing Alt + F4
        e.Cancel = True
    End Sub
End Class

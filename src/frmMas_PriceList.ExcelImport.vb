' Fills the price-list item grid dg2, either by reading rows from the first sheet of an Excel
' workbook or by copying rows out of a DataSet, optionally filtered by an item-code prefix. The
' Excel import starts its own Excel instance and walks the sheet from row 2 until column A is
' blank. It looks each code up through clsMaster and skips unknown or repeated codes if the user
' agrees. It then closes Excel and leaves import mode through btnCancelImp_Click. The form-level
' xlApp, xlWBook and xlWSht hold the Excel objects across the import and its error path.
Imports Newtonsoft.Json
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.IO
Imports System.Xml.Serialization
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing
Partial Public Class frmMas_PriceList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stops before touching Excel if the path box is blank or the file does not exist. If the grid
    ''' already holds rows, the user is asked before it is cleared, and answering No leaves both the
    ''' grid and Excel untouched.
    ''' </summary>
    Private Sub btnOKImp_Click(sender As Object, e As EventArgs)
        Dim strFunctionName As String = "Import Excel File"
        Dim cMaster As New clsMaster
        Dim mstrItem, mstrPLName, mstrUOM As String
        Dim mdtmStart, mdtmEnd As Date
        Dim mintCount As Integer
        Dim mblnOK As Boolean
        ' Stays 0 when no new Excel process shows up after the application object is created, and
        ' then the catch block kills nothing.
        Dim mintExcelPid As Integer = 0
        Try
            If Trim(txtFileExcel.Text) = "" Then
                MsgBox("File Location not Found", MsgBoxStyle.Information, strFunctionName)
                btnBrowseImp.Focus()
                Exit Sub
            End If
            If Not System.IO.File.Exists(Trim(txtFileExcel.Text)) Then
                MsgBox("The File is not Exist" & vbCr & "Please configure again", MsgBoxStyle.Information, strFunctionName)
                btnBrowseImp.Focus()
                Exit Sub
            End If
            mblnOK = True
            If dg2.RowCount > 0 Then
                If MsgBox("Item Grid will be delete all and replace with the new one" & vbCr & "Are you sure to Import Item From Excel?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, strFunctionName) = vbNo Then
                    mblnOK = False
                End If
            End If

            If mblnOK Then
                ' Snapshot of the Excel processes running before this import starts. Only the
                ' process started by this import, if missing from this list, is killed after
                ' Quit, so other Excel windows of the user survive.
                Dim prcExcelBefore As System.Diagnostics.Process() = System.Diagnostics.Process.GetProcessesByName("Excel")
                xlApp = New Excel.Application
                For Each p As System.Diagnostics.Process In System.Diagnostics.Process.GetProcessesByName("Excel")
                    ' Any Excel process whose Id is absent from the snapshot is taken as this
                    ' import's; if several appear, the last one enumerated wins.
                    If Not prcExcelBefore.Any(Function(w) w.Id = p.Id) Then mintExcelPid = p.Id
                Next
                xlWBook = xlApp.Workbooks.Open(Trim(txtFileExcel.Text))
                xlWSht = xlWBook.Sheets(1)

                Dim X As Long = 1
                ' Row 1 is treated as a header. Reading stops at the first row whose column A
                ' trims to empty, so a blank row in the middle of the sheet ends the import there.
                Dim mlngCount As Long = 2
                mintCount = 0
                dg2.Rows.Clear()
                Do Until Trim(xlWSht.Cells(mlngCount, 1).Value) = ""
                    'Item Code
                    mstrItem = Trim(xlWSht.Cells(mlngCount, 1).Value)
                    ' Columns C and D are turned into Date, formatted to day-month-year text and
                    ' parsed back, keeping only the calendar date. This runs before the item
                    ' lookup, so a cell CDate cannot read throws into the catch block even on a
                    ' row that would be skipped.
                    mdtmStart = CDate(Format(CDate(xlWSht.Cells(mlngCount, 3).Value), "dd-MMM-yyyy"))
                    mdtmEnd = CDate(Format(CDate(xlWSht.Cells(mlngCount, 4).Value), "dd-MMM-yyyy"))
                    mblnOK = True
                    'Search Item
                    Dim data As DataSet = cMaster.GET_ITEM_SEARCH(mstrItem, 1, "", "", "", "", "", "", "", "", "", "", "", False, "", "", False, "")
                    If data.Tables(0).Rows.Count <= 0 Then
                        ' Answering No ends the loop but keeps every row added so far; Yes skips
                        ' just this sheet row.
                        If MsgBox("Row = " & mlngCount & ". Item not found" & vbCr & "Do you want to continue next row?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, strFunctionName) = vbNo Then
                            Exit Do
                        Else
                            mblnOK = False
                        End If
                    Else
                        Dim K As Integer
                        Dim b As Boolean = False
                        ' The sheet code is compared with the ItemId already placed in column 1
                        ' during this run, since the grid was cleared first. For example, code A01
                        ' on sheet rows 2 and 5 triggers the duplicate prompt at row 5.
                        For K = 0 To dg2.RowCount - 1
                            If mstrItem = Trim(dg2.Item(1, K).Value) Then
                                b = True
                                Exit For
                            End If
                        Next
                        If b = True Then
                            If MsgBox("Row = " & mlngCount & ". Item is duplicate" & vbCr & "Do you want to continue next row?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, strFunctionName) = vbNo Then
                                Exit Do
                            Else
                                mblnOK = False
                            End If
                        End If
                    End If
                    If mblnOK Then
                        Dim mdtmData As DataTable = data.Tables(0)
                        If mdtmData.Rows.Count > 0 Then
                            'Item Code
                            dg2.Rows.Add()
                            dg2.Item(1, mintCount).Value = Trim(mdtmData.Rows(0).Item("ItemId"))
                            dg2.Item(2, mintCount).Value = Trim(mdtmData.Rows(0).Item("ItemName"))
                            ' Dates are stored as yyyy-MM-dd text here, whereas InsertPriceList
                            ' shows them as day, abbreviated month and year.
                            dg2.Item(3, mintCount).Value = Format(mdtmStart, "yyyy-MM-dd")
                            dg2.Item(4, mintCount).Value = Format(mdtmEnd, "yyyy-MM-dd")
                            ' Sheet column B is never read. Columns E, F and G fill grid columns
                            ' 5, 6 and 7, while the item name and base UOM come from the lookup
                            ' rather than the sheet.
                            dg2.Item(5, mintCount).Value = Format(xlWSht.Cells(mlngCount, 5).Value, "0.##")
                            dg2.Item(6, mintCount).Value = Format(xlWSht.Cells(mlngCount, 6).Value, "#,##0.00")
                            dg2.Item(7, mintCount).Value = Format(xlWSht.Cells(mlngCount, 7).Value, "0.##")
                            dg2.Item(8, mintCount).Value = Trim(mdtmData.Rows(0).Item("BaseUOM"))
                            mintCount = mintCount + 1
                        End If
                        mdtmData = Nothing
                    End If
                    mlngCount = mlngCount + 1
                Loop

                xlWSht = Nothing
                xlWBook.Close()
                xlApp.UserControl = True
                xlApp.Quit()
                ' Only the Excel process that belongs to this import's instance and is not in
                ' the earlier snapshot is killed.
                Dim excels = System.Diagnostics.Process.GetProcessesByName("Excel")
                If excels.Length > 0 Then
                    For i As Integer = 0 To excels.Length - 1
                        Dim ok As Boolean = False
                        For j As Integer = 0 To prcExcelBefore.Length - 1
                            If excels(i).Id = prcExcelBefore(j).Id Then
                                ok = True
                                Exit For
                            End If
                        Next
                        If Not ok AndAlso excels(i).Id = mintExcelPid Then excels(i).Kill()
                    Next
                End If

                ' Calls the cancel handler to leave import mode. This is reached only on the
                ' normal path, so after an exception the import panel stays open.
                btnCancelImp_Click(btnCancelImp, Nothing)
            End If

        Catch ex As Exception
            ' This path closes the workbook, quits, and kills the Excel process started by this
            ' import if it is still running.
            xlWSht = Nothing
            If xlWBook IsNot Nothing Then xlWBook.Close()
            If xlApp IsNot Nothing Then
                xlApp.UserControl = True
                xlApp.Quit()
            End If
            xlWBook = Nothing
            xlApp = Nothing
            For Each p As System.Diagnostics.Process In System.Diagnostics.Process.GetProcessesByName("Excel")
                If mintExcelPid <> 0 AndAlso p.Id = mintExcelPid Then p.Kill()
            Next
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Returns the form to normal editing: the main grid and header become usable again, and the
    ''' import panel is disabled and hidden.
    ''' </summary>
    Private Sub btnCancelImp_Click(sender As Object, e As EventArgs)
        Try
            dg1.Enabled = True
            pnlHeader.Enabled = True
            pnlImport.Enabled = False
            pnlImport.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub InsertPriceList(ByVal pi_dsData As DataSet, Optional ByVal pi_strSearch As String = "")
        Dim mdsData As New DataSet
        Try
            Dim drwFind As DataRow()
            ' Matches ItemID by prefix. Single quotes are doubled, so a search of O'B becomes LIKE
            ' 'O''B%' in the filter; an empty search selects every row of the first table.
            If pi_strSearch <> "" Then
                drwFind = pi_dsData.Tables(0).Select("ItemID LIKE '" & Replace(Trim(pi_strSearch), "'", "''") & "%'")
            Else
                drwFind = pi_dsData.Tables(0).Select
            End If
            ' The grid is rebuilt from scratch on each call, so a search with no matches leaves it
            ' empty.
            dg2.Rows.Clear()
            If drwFind.Length > 0 Then
                For i As Integer = 0 To drwFind.Length - 1
                    dg2.Rows.Add()
                    ' Rows are numbered from 1 in column 0, and MultiplyOrderQty is shown as a
                    ' whole number.
                    dg2.Item(0, i).Value = i + 1
                    dg2.Item(1, i).Value = Trim(drwFind(i)("ItemID"))
                    dg2.Item(2, i).Value = Trim(drwFind(i)("ItemName"))
                    dg2.Item(3, i).Value = Format(drwFind(i)("StartDate"), "dd-MMM yyyy")
                    dg2.Item(4, i).Value = Format(drwFind(i)("EndDate"), "dd-MMM yyyy")
                    dg2.Item(5, i).Value = Format(drwFind(i)("Disc"), "0.##")
                    dg2.Item(6, i).Value = Format(drwFind(i)("Price"), "#,##0.00")
                    dg2.Item(7, i).Value = Format(drwFind(i)("MultiplyOrderQty"), "#0")
                    dg2.Item(8, i).Value = Trim(drwFind(i)("UOM"))
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
End Class

' Exports a stock cover day report to an .xlsx file that the user picks, using the OfficeOpenXml
' package. Rows come from clsReport.GET_RPT_SCD1, filtered by the two date pickers, the selected
' branches, the mode and the item and category filter strings held on the form. The mode picks one
' of three column layouts: per branch, per item, or per item and branch. Each row gets raw values
' plus two formulas that Excel evaluates: average sales is sales divided by day sales, and SCD is
' stock divided by average sales. The thread culture is switched to en-US for the export and
' restored afterwards, and the saved file is then opened.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.IO
Imports OfficeOpenXml
Imports System.Data.OleDb
Imports System.Windows.forms.ListView
Imports System.Globalization
Imports System.Threading

Partial Public Class frmRpt_NewReport
    Inherits System.Windows.Forms.Form

#Region "REPORT 11 - REPORT DASHBOARD"

    ''' <summary>
    ''' pi_intMode 2 gives the per-branch layout, 1 the per-item layout, and 3 the
    ''' per-item-per-branch layout. It is also passed to the query. Any other value writes no header
    ''' or data rows.
    ''' </summary>
    Private Sub Print5B_SCD(ByVal pi_intMode As Integer)
        Dim clsR As New clsReport
        Dim ogleR As New clsMaster

        ' The current culture is saved so that the Finally block can restore it on both success
        ' and error.
        Dim orgCult As CultureInfo = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")

        ' Worksheet cells are 1-based and row 1 holds the headers, so data starts at row 2.
        Dim intrw As Integer = 2

        Try
            ' Clearing FileName stops a name from an earlier export being suggested. The dialog
            ' starts in the user's Documents folder and offers only .xlsx.
            With SFD
                .FileName = ""
                .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                .Filter = "XLSX File (*.xlsx)|*.xlsx"
            End With

            ' If the dialog is cancelled, nothing is queried or written and no message appears.
            If SFD.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Dim dtpDate As Date = dtp12_Date1.Value
                Dim dtp2Date As Date = dtp12_Date2.Value

                ' Only Tables(0) of the returned DataSet is read below. Column names differ per
                ' mode, so the query must return the set that matches pi_intMode.
                Dim rowDataSetSCD As DataSet = clsR.GET_RPT_SCD1(dtpDate, dtp2Date, m_dsBranchSelected, pi_intMode, _
                                                                 strInIdItemCats1, strInIdItemCats2, strInIdItems1)

                ' The package is disposed at End Using, right after SaveAs. The success message
                ' and the file launch come after that.
                Using objPackage As ExcelPackage = New ExcelPackage
                Dim ObjWorkbook As ExcelWorkbook = objPackage.Workbook
                Dim objWorkSheet As ExcelWorksheet

                ' A fresh package has no worksheets, so in practice the "SCD" sheet is added here.
                If ObjWorkbook.Worksheets.Count > 0 Then
                    objWorkSheet = ObjWorkbook.Worksheets.Item(1)
                Else
                    objWorkSheet = ObjWorkbook.Worksheets.Add("SCD")
                End If

                If pi_intMode = 2 Then
                    'BRANCH
                    objWorkSheet.Cells(1, 1).Value = "Branch ID"
                    objWorkSheet.Cells(1, 2).Value = "Branch Name"
                    objWorkSheet.Cells(1, 3).Value = "Regional"
                    objWorkSheet.Cells(1, 4).Value = "Total Inventory"
                    objWorkSheet.Cells(1, 5).Value = "Total HPP Sales"
                    objWorkSheet.Cells(1, 6).Value = "Day Sales"
                    objWorkSheet.Cells(1, 7).Value = "Avg Sales"
                    objWorkSheet.Cells(1, 8).Value = "SCD"

                    For Each row1 In rowDataSetSCD.Tables(0).Rows
                        objWorkSheet.Cells(intrw, 1).Value = row1("BranchID")
                        ' The "@" text format makes Excel treat identifier and name columns as
                        ' text rather than numbers.
                        objWorkSheet.Cells(intrw, 1).Style.Numberformat.Format = "@"

                        objWorkSheet.Cells(intrw, 2).Value = row1("BranchName")
                        objWorkSheet.Cells(intrw, 2).Style.Numberformat.Format = "@"

                        objWorkSheet.Cells(intrw, 3).Value = row1("SubRegionName")
                        objWorkSheet.Cells(intrw, 3).Style.Numberformat.Format = "@"

                        ' A null value is written as the string "0". IIf evaluates both branches,
                        ' which is harmless here because reading a DBNull column does not throw.
                        ' Excel coerces the text "0" when the formulas divide by it.
                        objWorkSheet.Cells(intrw, 4).Value = IIf(IsDBNull(row1("TotalInventory")), "0", row1("TotalInventory"))
                        objWorkSheet.Cells(intrw, 4).Style.Numberformat.Format = "#,##0.00"

                        objWorkSheet.Cells(intrw, 5).Value = IIf(IsDBNull(row1("TotalHPPSales")), "0", row1("TotalHPPSales"))
                        objWorkSheet.Cells(intrw, 5).Style.Numberformat.Format = "#,##0.00"

                        objWorkSheet.Cells(intrw, 6).Value = IIf(IsDBNull(row1("DaySales")), "0", row1("DaySales"))
                        objWorkSheet.Cells(intrw, 6).Style.Numberformat.Format = "#,##0.00"

                        ' Average sales per day is E/F, and SCD is D/G. For example, E2=3000 and
                        ' F2=30 give G2=100, and D2=5000 then gives H2=50 days of cover. When day
                        ' sales are 0 or null, G and H both show #DIV/0!. These are formula
                        ' strings that are computed when the workbook is opened, not here.
                        objWorkSheet.Cells(intrw, 7).Formula = "E" & intrw & "/F" & intrw
                        objWorkSheet.Cells(intrw, 7).Style.Numberformat.Format = "#,##0.00"

                        objWorkSheet.Cells(intrw, 8).Formula = "D" & intrw & "/G" & intrw
                        objWorkSheet.Cells(intrw, 8).Style.Numberformat.Format = "#,##0.00"

                        ' One worksheet row is written per DataRow, so the last data row is the
                        ' row count plus 1.
                        intrw = intrw + 1
                    Next
                ElseIf pi_intMode = 1 Then
                    'PER ITEM
                    objWorkSheet.Cells(1, 1).Value = "Item ID"
                    objWorkSheet.Cells(1, 2).Value = "Item Name"
                    objWorkSheet.Cells(1, 3).Value = "Category"
                    objWorkSheet.Cells(1, 4).Value = "Base UOM"
                    objWorkSheet.Cells(1, 5).Value = "Branch ID"
                    objWorkSheet.Cells(1, 6).Value = "Branch Name"
                    objWorkSheet.Cells(1, 7).Value = "SOH"
                    objWorkSheet.Cells(1, 8).Value = "Qty Sales"
                    objWorkSheet.Cells(1, 9).Value = "Day Sales"
                    objWorkSheet.Cells(1, 10).Value = "Avg Sales"
                    objWorkSheet.Cells(1, 11).Value = "SCD"

                    ' Per-item layout: SOH comes from QtyAvailable in column G. Avg Sales is J =
                    ' H/I and SCD is K = G/J. This is the same calculation as the branch layout,
                    ' shifted to these columns.
                    For Each row1 In rowDataSetSCD.Tables(0).Rows
                        objWorkSheet.Cells(intrw, 1).Value = row1("ItemID")
                        objWorkSheet.Cells(intrw, 1).Style.Numberformat.Format = "@"

                        objWorkSheet.Cells(intrw, 2).Value = row1("ItemName")
                        objWorkSheet.Cells(intrw, 2).Style.Numberformat.Format = "@"

                        objWorkSheet.Cells(intrw, 3).Value = row1("CategoryName")
                        objWorkSheet.Cells(intrw, 3).Style.Numberformat.Format = "@"

                        objWorkSheet.Cells(intrw, 4).Value = row1("BaseUOM")
                        objWorkSheet.Cells(intrw, 4).Style.Numberformat.Format = "@"

                        objWorkSheet.Cells(intrw, 5).Value = row1("BranchID")
                        objWorkSheet.Cells(intrw, 5).Style.Numberformat.Format = "@"

                        objWorkSheet.Cells(intrw, 6).Value = row1("BranchName")
                        objWorkSheet.Cells(intrw, 6).Style.Numberformat.Format = "@"

                        objWorkSheet.Cells(intrw, 7).Value = IIf(IsDBNull(row1("QtyAvailable")), "0", row1("QtyAvailable"))
                        objWorkSheet.Cells(intrw, 7).Style.Numberformat.Format = "#,##0.00"

                        objWorkSheet.Cells(intrw, 8).Value = IIf(IsDBNull(row1("QtySales")), "0", row1("QtySales"))
                        objWorkSheet.Cells(intrw, 8).Style.Numberformat.Format = "#,##0.00"

                        objWorkSheet.Cells(intrw, 9).Value = IIf(IsDBNull(row1("DaySales")), "0", row1("DaySales"))
                        objWorkSheet.Cells(intrw, 9).Style.Numberformat.Format = "#,##0.00"

                        objWorkSheet.Cells(intrw, 10).Formula = "H" & intrw & "/I" & intrw
                        objWorkSheet.Cells(intrw, 10).Style.Numberformat.Format = "#,##0.00"

                        objWorkSheet.Cells(intrw, 11).Formula = "G" & intrw & "/J" & intrw
                        objWorkSheet.Cells(intrw, 11).Style.Numberformat.Format = "#,##0.00"

                        intrw = intrw + 1
                    Next
                ElseIf pi_intMode = 3 Then
                    'PER ITEM - PER BRANCH
                    objWorkSheet.Cells(1, 1).Value = "Item ID"
                    objWorkSheet.Cells(1, 2).Value = "Item Name"
                    objWorkSheet.Cells(1, 3).Value = "Category"
                    objWorkSheet.Cells(1, 4).Value = "Base UOM"
                    objWorkSheet.Cells(1, 5).Value = "Branch ID"
                    objWorkSheet.Cells(1, 6).Value = "Branch Name"
                    ' Only the per-item-per-branch layout has this Price Zone column, which is
                    ' filled from ZoneID. It shifts every later column one place to the right
                    ' compared with the per-item layout.
                    objWorkSheet.Cells(1, 7).Value = "Price Zone"
                    objWorkSheet.Cells(1, 8).Value = "SOH"
                    objWorkSheet.Cells(1, 9).Value = "Qty Sales"
                    objWorkSheet.Cells(1, 10).Value = "Day Sales"
                    objWorkSheet.Cells(1, 11).Value = "Avg Sales"
                    objWorkSheet.Cells(1, 12).Value = "SCD"

                    For Each row1 In rowDataSetSCD.Tables(0).Rows
                        objWorkSheet.Cells(intrw, 1).Value = row1("ItemID")
                        objWorkSheet.Cells(intrw, 1).Style.Numberformat.Format = "@"

                        objWorkSheet.Cells(intrw, 2).Value = row1("ItemName")
                        objWorkSheet.Cells(intrw, 2).Style.Numberformat.Format = "@"

                        objWorkSheet.Cells(intrw, 3).Value = row1("CategoryName")
                        objWorkSheet.Cells(intrw, 3).Style.Numberformat.Format = "@"

                        objWorkSheet.Cells(intrw, 4).Value = row1("BaseUOM")
                        objWorkSheet.Cells(intrw, 4).Style.Numberformat.Format = "@"

                        objWorkSheet.Cells(intrw, 5).Value = row1("BranchID")
                        objWorkSheet.Cells(intrw, 5).Style.Numberformat.Format = "@"

                        objWorkSheet.Cells(intrw, 6).Value = row1("BranchName")
                        objWorkSheet.Cells(intrw, 6).Style.Numberformat.Format = "@"

                        objWorkSheet.Cells(intrw, 7).Value = row1("ZoneID")
                        objWorkSheet.Cells(intrw, 7).Style.Numberformat.Format = "@"

                        objWorkSheet.Cells(intrw, 8).Value = IIf(IsDBNull(row1("QtyAvailable")), "0", row1("QtyAvailable"))
                        objWorkSheet.Cells(intrw, 8).Style.Numberformat.Format = "#,##0.00"

                        objWorkSheet.Cells(intrw, 9).Value = IIf(IsDBNull(row1("QtySales")), "0", row1("QtySales"))
                        objWorkSheet.Cells(intrw, 9).Style.Numberformat.Format = "#,##0.00"

                        objWorkSheet.Cells(intrw, 10).Value = IIf(IsDBNull(row1("DaySales")), "0", row1("DaySales"))
                        objWorkSheet.Cells(intrw, 10).Style.Numberformat.Format = "#,##0.00"

                        ' Avg Sales is K = I/J (quantity sold divided by day sales), and SCD is L
                        ' = H/K (SOH divided by average sales). The same #DIV/0! result appears
                        ' when day sales are zero.
                        objWorkSheet.Cells(intrw, 11).Formula = "I" & intrw & "/J" & intrw
                        objWorkSheet.Cells(intrw, 11).Style.Numberformat.Format = "#,##0.00"

                        objWorkSheet.Cells(intrw, 12).Formula = "H" & intrw & "/K" & intrw
                        objWorkSheet.Cells(intrw, 12).Style.Numberformat.Format = "#,##0.00"

                        intrw = intrw + 1
                    Next
                End If

                ' The package is written to the path chosen in the dialog. A write failure, such
                ' as the file being open elsewhere, reaches the outer Catch, and no success
                ' message is shown.
                objPackage.SaveAs(New System.IO.FileInfo(SFD.FileName))
                End Using
                ' This runs only after SaveAs has returned without an exception.
                MsgBox("Create Report Success", vbInformation)

                ' The file is opened with whatever program is associated with .xlsx. A failure
                ' here is ignored, so the export still counts as successful.
                Try
                    System.Diagnostics.Process.Start(SFD.FileName)
                Catch ex As Exception

                End Try
            End If

        Catch ex As Exception
            ' Errors from the query, sheet building or saving end the export and are only reported
            ' in a message box.
            MsgBox(ex.Message, vbCritical, "ERROR")
        Finally
            ' Restoring the culture here keeps the en-US setting from leaking into the rest of the
            ' UI thread after an export.
            Thread.CurrentThread.CurrentCulture = orgCult
        End Try
    End Sub

#End Region

End Class

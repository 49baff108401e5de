' Exports the stock-on-hand versus par-level report to an .xlsx file that the user picks in a save
' dialog. The selected date and the form's selected branches are passed to clsReport, which
' returns the data. Each row of the first table becomes one worksheet row. Stored quantities are
' written as values, and the derived planning columns are written as Excel formulas that refer to
' cells in the same row, so Excel works them out when the file is opened. The thread culture is
' switched to en-US for the export and put back afterwards.
Imports System.Data.SqlClient
Imports System.IO
Imports OfficeOpenXml

Partial Public Class frmRpt_NewReport
    Inherits System.Windows.Forms.Form

#Region "Report 5 Stock On Hand Vs Par Level"

    Private Sub Print5A_StockOnHand_PB()

        Dim ds As DataSet
        Dim DtFrom As Date
        Dim clsR As New clsReport
        Dim clsM As New clsMaster

        ' The current culture is saved here so the Finally block can restore it, even when the
        ' export fails partway through.
        Dim OldCultureInfo As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
        System.Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")

        Dim ROWINDEX As Integer = 2
        Try
            With SFD
                .FileName = ""
                .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                .Filter = "XLSX File (*.xlsx)|*.xlsx"
            End With

            ' If the dialog is cancelled, nothing is queried or written and no message is shown.
            If SFD.ShowDialog = Windows.Forms.DialogResult.OK Then

                DtFrom = dtp5_Date1.Value

                ds = clsR.GET_RPT_STOCKONHAND_PB(DtFrom, m_dsBranchSelected)

                Using l_Objepl As New ExcelPackage
                Dim l_objsheet As ExcelWorksheet
                Dim l_objwb As ExcelWorkbook
                l_objwb = l_Objepl.Workbook
                ' A worksheet is created only when the package has none, so the code below always
                ' has a sheet to write to.
                If l_objwb.Worksheets.Count > 0 Then
                    l_objsheet = l_objwb.Worksheets.Item(1)
                Else
                    l_objsheet = l_objwb.Worksheets.Add("SOH_VS_PB")
                End If

                ' Row 1 holds the headers and data starts at ROWINDEX 2, so the row formulas below
                ' point at the same spreadsheet row as their data.
                l_objsheet.Cells(1, 1).Value = "Branch ID"
                l_objsheet.Cells(1, 2).Value = "Branch Name"
                l_objsheet.Cells(1, 3).Value = "Item ID"
                l_objsheet.Cells(1, 4).Value = "Item Name"
                l_objsheet.Cells(1, 5).Value = "Category"
                l_objsheet.Cells(1, 6).Value = "Base UOM"
                l_objsheet.Cells(1, 7).Value = "SOH"
                l_objsheet.Cells(1, 8).Value = "Outbound"
                l_objsheet.Cells(1, 9).Value = "Count Day"
                l_objsheet.Cells(1, 10).Value = "Minimum Order"
                l_objsheet.Cells(1, 11).Value = "Outbound/Day"
                l_objsheet.Cells(1, 12).Value = "SCD"
                l_objsheet.Cells(1, 13).Value = "Lead Time"
                l_objsheet.Cells(1, 14).Value = "SSD"
                l_objsheet.Cells(1, 15).Value = "ROP"
                l_objsheet.Cells(1, 16).Value = "Outs PO"
                l_objsheet.Cells(1, 17).Value = "PR"


                ' If the first table is empty, the file is still saved with only the header row.
                For Each ro In ds.Tables(0).Rows

                    ' "@" is Excel's text format, so the six identifier and name columns are
                    ' formatted as text rather than numbers.
                    l_objsheet.Cells(ROWINDEX, 1).Value = ro("BranchID") : l_objsheet.Cells(ROWINDEX, 1).Style.Numberformat.Format = "@"
                    l_objsheet.Cells(ROWINDEX, 2).Value = ro("BranchName") : l_objsheet.Cells(ROWINDEX, 2).Style.Numberformat.Format = "@"
                    l_objsheet.Cells(ROWINDEX, 3).Value = ro("ItemID") : l_objsheet.Cells(ROWINDEX, 3).Style.Numberformat.Format = "@"
                    l_objsheet.Cells(ROWINDEX, 4).Value = ro("ItemName") : l_objsheet.Cells(ROWINDEX, 4).Style.Numberformat.Format = "@"
                    l_objsheet.Cells(ROWINDEX, 5).Value = ro("CategoryName") : l_objsheet.Cells(ROWINDEX, 5).Style.Numberformat.Format = "@"
                    l_objsheet.Cells(ROWINDEX, 6).Value = ro("BaseUOM") : l_objsheet.Cells(ROWINDEX, 6).Style.Numberformat.Format = "@"
                    l_objsheet.Cells(ROWINDEX, 7).Value = IIf(IsDBNull(ro("QtyAvailable")), "0", ro("QtyAvailable")) : l_objsheet.Cells(ROWINDEX, 7).Style.Numberformat.Format = "#,##0.00"
                    l_objsheet.Cells(ROWINDEX, 8).Value = IIf(IsDBNull(ro("Outbound")), "0", ro("Outbound")) : l_objsheet.Cells(ROWINDEX, 8).Style.Numberformat.Format = "#,##0.00"
                    l_objsheet.Cells(ROWINDEX, 9).Value = IIf(IsDBNull(ro("CountDay")), "0", ro("CountDay")) : l_objsheet.Cells(ROWINDEX, 9).Style.Numberformat.Format = "#,##0.00"
                    l_objsheet.Cells(ROWINDEX, 10).Value = IIf(IsDBNull(ro("QtyMultiplyOrder")), "0", ro("QtyMultiplyOrder")) : l_objsheet.Cells(ROWINDEX, 10).Style.Numberformat.Format = "#,##0.00"
                    ' Outbound/Day (K) is Outbound (H) divided by Count Day (I). For example, 30 /
                    ' 10 gives 3.
                    l_objsheet.Cells(ROWINDEX, 11).Formula = "H" & ROWINDEX & "/I" & ROWINDEX : l_objsheet.Cells(ROWINDEX, 11).Style.Numberformat.Format = "#,##0.00"
                    ' SCD (L) is SOH (G) divided by Outbound/Day (K). For example, 12 / 3 gives 4.
                    l_objsheet.Cells(ROWINDEX, 12).Formula = "G" & ROWINDEX & "/K" & ROWINDEX : l_objsheet.Cells(ROWINDEX, 12).Style.Numberformat.Format = "#,##0.00"
                    ' A null lead time or outstanding PO is written as the number zero.
                    l_objsheet.Cells(ROWINDEX, 13).Value = IIf(IsDBNull(ro("LeadTime")), 0, ro("LeadTime")) : l_objsheet.Cells(ROWINDEX, 13).Style.Numberformat.Format = "#,##0.00"
                    ' The AUTO_PR_SSD setting is read once per row, so every row gets the same SSD
                    ' value.
                    l_objsheet.Cells(ROWINDEX, 14).Value = clsM.GET_CONFIG_STR("AUTO_PR_SSD") : l_objsheet.Cells(ROWINDEX, 14).Style.Numberformat.Format = "#,##0.00"
                    ' ROP (O) is K × (M + N). For example, 3 × (2 + 5) gives 21.
                    l_objsheet.Cells(ROWINDEX, 15).Formula = "K" & ROWINDEX & "*(M" & ROWINDEX & "+N" & ROWINDEX & ")" : l_objsheet.Cells(ROWINDEX, 15).Style.Numberformat.Format = "#,##0.00"
                    l_objsheet.Cells(ROWINDEX, 16).Value = IIf(IsDBNull(ro("OutsPO")), 0, ro("OutsPO")) : l_objsheet.Cells(ROWINDEX, 16).Style.Numberformat.Format = "#,##0.00"
                    ' PR (Q) is ROP minus SOH minus Outs PO. For example, 21 − 12 − 4 gives 5.
                    l_objsheet.Cells(ROWINDEX, 17).Formula = "O" & ROWINDEX & "-G" & ROWINDEX & "-P" & ROWINDEX : l_objsheet.Cells(ROWINDEX, 17).Style.Numberformat.Format = "#,##0.00"

                    ROWINDEX += 1
                Next

                ' The file is saved inside the Using block, so the package is released after it
                ' has been written.
                l_Objepl.SaveAs(New System.IO.FileInfo(SFD.FileName))
                End Using

                MsgBox("Create Report Success", MsgBoxStyle.Information)
                ' If the saved file cannot be opened, the error is swallowed, because the report
                ' has already been saved and success reported.
                Try
                    Process.Start(SFD.FileName)
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
            ' Any failure in the query, building the sheet or saving is shown as a message box
            ' rather than passed to the caller.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        Finally
            System.Threading.Thread.CurrentThread.CurrentCulture = OldCultureInfo
        End Try

    End Sub

#End Region

End Class

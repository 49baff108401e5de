' Handles part of the supplier form: copying another supplier's pricelist into the grid, syncing
' sub-region check marks, and exporting a report to Excel. The copy flow needs a set order.
' btnCopyPrice_Click locks the header and shows the copy panel with a supplier list.
' btnProcess_Click loads the chosen supplier's pricelist into dg2, then calls btnCancelCopy_Click
' to unlock the header again. dg3 edits write back into the shared dsSubRegion table, and the
' export writes the report rows for txtID to one worksheet.
Imports System.IO
Imports System.Drawing.Imaging
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports System.Net.Mail
Imports System.Math
Imports IsmartDev.Communication.Api
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmMas_Supplier
    Inherits System.Windows.Forms.Form

    Private Sub cboPLUOMEdit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboPLUOMEdit.KeyPress
        Try
            ' Character code 13 is Enter, so pressing Enter in the combo moves focus to the edit
            ' button.
            If Asc(e.KeyChar) = 13 Then
                btnPLEditItem.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCopyPrice_Click(sender As Object, e As EventArgs)
        Dim clsMas As New clsMaster
        Dim ds As DataSet
        Try
            ' The header stays locked while the copy panel is open; btnCancelCopy_Click unlocks
            ' it.
            pnlHeader.Enabled = False
            pnlData.Enabled = True
            pnlCopy.Enabled = True
            pnlCopy.Visible = True
            cboCopySupplier.Enabled = True
            cboCopySupplier.Visible = True
            btnProcess.Enabled = True
            btnProcess.Visible = True
            btnCancelCopy.Enabled = True
            btnCancelCopy.Visible = True
            ds = clsMas.GET_SUPPLIER("", 1, "", "", "", "", True)
            cboCopySupplier.DataSource = ds.Tables(0)
            cboCopySupplier.DisplayMember = "SupplierName"
            ' SupplierId is the value member, so btnProcess_Click reads the chosen supplier's id
            ' from SelectedValue.
            cboCopySupplier.ValueMember = "SupplierId"
            cboCopySupplier.Focus()

            clsMas = Nothing
            ds = Nothing
        Catch ex As Exception
            clsMas = Nothing
            ds = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnProcess_Click(sender As Object, e As EventArgs)
        Dim clsMas As New clsMaster
        Dim ds As DataSet
        Try
            ' The dialog result is turned into a Boolean, and ans is reused below to test whether
            ' rows came back.
            Dim ans As Boolean = MsgBox("Are you sure want to copy pricelist from this supplier??" & vbCr &
                                      "Any pricelist will be replaced", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Copy Pricelist From Supplier") = MsgBoxResult.Yes
            If ans = True Then
                pnlData.Enabled = True
                ' The grid is cleared before loading, so the current pricelist is replaced even
                ' when the source supplier has no rows: the grid is left empty and the done
                ' message still shows.
                dg2.Rows.Clear()
                ds = clsMas.GET_SUPPLIER_PRICELIST(Trim(cboCopySupplier.SelectedValue), "", "", "", "", "")
                Dim dt As DataTable = ds.Tables(0)
                ans = dt.Rows.Count > 0
                If ans = True Then
                    ' Because the grid was just cleared, each added row has index i, matching the
                    ' data row. Column 0 is left unset.
                    For i As Integer = 0 To dt.Rows.Count - 1
                        dg2.Rows.Add()
                        dg2.Item(1, i).Value = Trim(dt.Rows(i).Item("ItemId"))
                        dg2.Item(2, i).Value = Trim(dt.Rows(i).Item("ItemName"))
                        dg2.Item(3, i).Value = Format(dt.Rows(i).Item("StartDate"), "dd-MMM-yyyy")
                        dg2.Item(4, i).Value = Format(dt.Rows(i).Item("EndDate"), "dd-MMM-yyyy")
                        ' DiscountRate 12.5 shows as "12.5" and 10 as "10"; Price 1234.5 shows as
                        ' "1,234.50".
                        dg2.Item(5, i).Value = Format(dt.Rows(i).Item("DiscountRate"), "0.##")
                        dg2.Item(6, i).Value = Format(dt.Rows(i).Item("Price"), "#,##0.00")
                        dg2.Item(7, i).Value = Format(dt.Rows(i).Item("QtyMultiplyOrder"), "#0")
                        dg2.Item(8, i).Value = Trim(dt.Rows(i).Item("UOMOrder"))
                    Next
                End If
                dt = Nothing
                MsgBox("Copy pricelist from supplier done", MsgBoxStyle.Information)
                ' Closing the copy panel through the cancel handler restores the header panel.
                btnCancelCopy_Click(btnCancelCopy, Nothing)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancelCopy_Click(sender As Object, e As EventArgs)
        Try
            pnlHeader.Enabled = True
            pnlData.Enabled = True
            pnlCopy.Enabled = False
            pnlCopy.Visible = False

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg3_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs)
        Dim i As Integer
        ' Does nothing when the grid is empty or the check column is hidden.
        If dg3.Rows.Count <= 0 Then
            Exit Sub
        End If

        If Not dg3_check.Visible = True Then
            Exit Sub
        End If
        Try
            ' Linear search for the sub-region whose id matches column 1 of the current row; only
            ' the first match is updated. EditedFormattedValue gives the check state as edited,
            ' which may not be committed yet.
            For i = 0 To dsSubRegion.Tables(0).Rows.Count - 1
                If Trim(dsSubRegion.Tables(0).Rows(i).Item("SubRegionID")) = Trim(dg3.Item(1, dg3.CurrentRow.Index).Value) Then
                    dsSubRegion.Tables(0).Rows(i).Item("Check") = dg3.CurrentCell.EditedFormattedValue
                    Exit For
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnExport_Click(sender As Object, e As EventArgs)
        Dim clsRep As New clsReport
        Dim r As Integer = 0
        Dim c As Integer = 0
        Dim dsTmp As DataSet
        Dim clsTrans As New clsTransaction

        ' Without an id there is no report to fetch, so nothing is exported.
        If Trim(txtID.Text) = "" Then
            Exit Sub
        End If

        Try
            With SFD
                .FileName = ""
                .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                .Filter = "XLSX File (*.xlsx)|*.xlsx"
            End With
            If SFD.ShowDialog = Windows.Forms.DialogResult.OK Then
                dsTmp = clsRep.GET_REP_PCL(Trim(txtID.Text))
                Using package As New ExcelPackage
                Dim sh As ExcelWorksheet
                Dim book As ExcelWorkbook = package.Workbook
                ' A new ExcelPackage starts with no worksheets, so the Add branch is what runs;
                ' the sheet is named with the id twice, joined by a hyphen.
                If book.Worksheets.Count > 0 Then
                    sh = book.Worksheets.Item(1)
                Else
                    sh = book.Worksheets.Add(Trim(txtID.Text) & "-" & Trim(txtID.Text))
                End If

                ' Row 1 holds the column names, with c counting columns from 1.
                For Each col In dsTmp.Tables(0).Columns
                    c += 1
                    sh.Cells(1, c).Value = col.ColumnName
                Next
                ' Data starts on sheet row 2 (r + 1), and c restarts for each row.
                For Each row In dsTmp.Tables(0).Rows
                    r += 1
                    c = 0
                    For Each col In dsTmp.Tables(0).Columns
                        c += 1
                        ' Cell format follows the column type: dates as yyyy-mm-dd, doubles with
                        ' thousands separators and two decimals, everything else as text ("@").
                        If col.DataType.Equals(Type.GetType("System.DateTime")) Then
                            sh.Cells(r + 1, c).Style.Numberformat.Format = "yyyy-mm-dd"
                        ElseIf col.DataType.Equals(Type.GetType("System.Double")) Then
                            sh.Cells(r + 1, c).Style.Numberformat.Format = "#,##0.00"
                        Else
                            sh.Cells(r + 1, c).Style.Numberformat.Format = "@"
                        End If
                        ' Database nulls are written as the text "NULL" instead of an empty cell.
                        sh.Cells(r + 1, c).Value = IIf(IsDBNull(row(col.ColumnName)) = True, "NULL", row(col.ColumnName))

                    Next
                Next

                ' The workbook is saved to the chosen path before the Using block disposes the
                ' package.
                package.SaveAs(New FileInfo(SFD.FileName))
                End Using
                MsgBox("Create Report Success", MsgBoxStyle.Information)
                ' Opens the file with its associated program; any failure is ignored, so the
                ' success message still stands.
                Try
                    System.Diagnostics.Process.Start(SFD.FileName)
                Catch ex As Exception

                End Try
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class

' Handles the price list form's edit confirm and cancel, two Excel exports, pricelist activation
' and the first steps of Excel import. The edit confirm validates the edit panel, checks the
' chosen unit through clsMaster, writes the formatted values into the matching dg2 row, and then
' calls the cancel handler to hide the edit panel and re-enable the main panels. Both exports ask
' for a target path first, then copy the first table of a clsReport dataset into a new EPPlus
' workbook and save it to that path. Activation needs approval rights and a confirmation before it
' calls clsMaster.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports OfficeOpenXml.Drawing
Imports OfficeOpenXml.Drawing.Chart

Partial Public Class frmMas_PriceList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies the edit panel's values to the dg2 row whose column 1 matches the edited item ID.
    ''' Nothing in the grid changes unless every check passes.
    ''' </summary>
    Private Sub btnPLOkEdit_Click(sender As Object, e As EventArgs)
        Dim blnExistItem As Boolean
        Dim dt As DataSet
        Dim intIdx As Integer
        Dim obj As New clsMaster
        Dim strCaption As String = "Edit Item Price List"
        Dim strBaseUOM As String
        Try
            ' The checks run in order, and only the first one that fails is reported, with focus
            ' moved to its control. CDbl on non-numeric text throws, and the outer Catch shows
            ' that error as a message box.
            If dtpPLStartDateEdit.Value > dtpPLEndDateEdit.Value Then
                MsgBox("End date must be greater than start date", MsgBoxStyle.Information, strCaption)
                dtpPLStartDateEdit.Focus()
                Exit Sub
            ElseIf CDbl(txtPLDiscEdit.Text) < 0 Then
                MsgBox("Disc rate must not be lower than 0", MsgBoxStyle.Information, strCaption)
                txtPLDiscEdit.Focus()
                Exit Sub
            ElseIf CDbl(txtPLPriceEdit.Text) <= 0 Then
                MsgBox("Price must be higher than 0", MsgBoxStyle.Information, strCaption)
                txtPLPriceEdit.Focus()
                Exit Sub
            ElseIf CDbl(txtPLQtyMulOrderEdit.Text) <= 0 Then
                MsgBox("Multiply Order Qty must be higher than 0", MsgBoxStyle.Information, strCaption)
                txtPLQtyMulOrderEdit.Focus()
                Exit Sub
            ElseIf cboPLUOMEdit.SelectedIndex < 0 Then
                MsgBox("UOM must be Choose", MsgBoxStyle.Information, strCaption)
                cboPLUOMEdit.Focus()
                Exit Sub
            End If

            ' The item's base unit is read from the first row returned. If no row comes back,
            ' strBaseUOM stays empty, so every chosen unit is treated as differing from the base
            ' unit and must pass the GET_ITEMUNIT lookup.
            dt = obj.GET_ITEM(txtPLItemIDEdit.Text, 1, "", "", "", "", "", "", "", "", "", "")
            strBaseUOM = ""
            If dt.Tables(0).Rows.Count > 0 Then
                strBaseUOM = dt.Tables(0).Rows(0).Item("BaseUOM")
            End If

            ' The base unit is accepted as it is. Any other unit must exist as a unit row for this
            ' item, or the edit is refused.
            If strBaseUOM <> Trim(cboPLUOMEdit.Text) Then
                dt = obj.GET_ITEMUNIT(txtPLItemIDEdit.Text, cboPLUOMEdit.Text, "")
                If dt.Tables(0).Rows.Count = 0 Then
                    MsgBox("Order UOM must in item unit", MsgBoxStyle.Information, strCaption)
                    cboPLUOMEdit.Focus()
                    Exit Sub
                End If
            End If

            ' blnExistItem starts as False, so it stays False when the grid is empty or no column
            ' 1 value matches the trimmed item ID.
            If dg2.RowCount > 0 Then
                For intIdx = 0 To dg2.RowCount - 1
                    If Trim(dg2.Item(1, intIdx).Value) = Trim(txtPLItemIDEdit.Text) Then
                        blnExistItem = True
                        Exit For
                    End If
                Next
            End If

            If blnExistItem Then
                ' Only the first matching row is updated. Values are stored as formatted text:
                ' discount 12.5 becomes "12.5", price 1234.5 becomes "1,234.50", and order
                ' multiple 2.6 rounds to "3".
                For intIdx = 0 To dg2.RowCount - 1
                    If Trim(dg2.Item(1, intIdx).Value) = Trim(txtPLItemIDEdit.Text) Then
                        dg2.Item(3, intIdx).Value = Format(dtpPLStartDateEdit.Value, "dd-MMM yyyy")
                        dg2.Item(4, intIdx).Value = Format(dtpPLEndDateEdit.Value, "dd-MMM yyyy")
                        dg2.Item(5, intIdx).Value = Format(CDbl(txtPLDiscEdit.Text), "0.##")
                        dg2.Item(6, intIdx).Value = Format(CDbl(txtPLPriceEdit.Text), "#,##0.00")
                        dg2.Item(7, intIdx).Value = Format(CDbl(txtPLQtyMulOrderEdit.Text), "#0")
                        dg2.Item(8, intIdx).Value = Trim(cboPLUOMEdit.Text)
                        Exit For
                    End If
                Next
                ' Reuses the cancel handler to close the edit panel and restore the main panels
                ' once the row has been updated.
                btnPLCancelEdit_Click(btnPLCancelEdit, Nothing)
            Else
                MsgBox("Item : " & Trim(txtPLItemIDEdit.Text) & "-" & Trim(txtPLItemNameEdit.Text) & " not found in grid", MsgBoxStyle.Information, "Item not Found")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Returns the form from edit mode. It re-enables and shows the main panels, hides and disables
    ''' the edit panel, clears m_blnOnlySelectTabPL, and makes btnCancel the form's cancel button
    ''' again.
    ''' </summary>
    Private Sub btnPLCancelEdit_Click(sender As Object, e As EventArgs)
        Try
            pnlSave.Enabled = True
            pnlPL.Enabled = True
            pnlPL.Visible = True
            m_blnOnlySelectTabPL = False
            pnlPLEdit.Enabled = False
            pnlPLEdit.Visible = False
            CancelButton = btnCancel

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Exports the GET_REP_PCL result for the current ID to an .xlsx file. It does nothing when the
    ''' ID is blank or the save dialog is not confirmed.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs)
        Dim rpt As New clsReport
        Dim intRowCount As Integer = 0
        Dim trans As New clsTransaction
        Dim intColumn As Integer = 0

        If Trim(txtID.Text) = "" Then
            Exit Sub
        End If
        Try
            With SFD
                .FileName = ""
                .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                .Filter = "XLSX File (*.xlsx)|*.xlsx"
            End With

            If SFD.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            Dim dt As DataSet
            dt = rpt.GET_REP_PCL(Trim(txtID.Text))

            Using objPackage As New ExcelPackage()
            Dim objWorkBook As ExcelWorkbook = objPackage.Workbook

            Dim objWorkSheet As ExcelWorksheet
            ' The else branch names the new sheet from the ID written twice, so an ID of PL01
            ' gives a sheet named "PL01-PL01".
            If objWorkBook.Worksheets.Count > 0 Then
                objWorkSheet = objWorkBook.Worksheets(1)
            Else
                objWorkSheet = objWorkBook.Worksheets.Add(Trim(txtID.Text) & "-" & Trim(txtID.Text))
            End If

            ' Row 1 holds the column names. Each data row i is written to sheet row i+1. For
            ' example, 3 columns and 2 rows fill A1:C1 with headers and A2:C3 with data.
            For Each col In dt.Tables(0).Columns
                intColumn = intColumn + 1
                objWorkSheet.Cells(1, intColumn).Value = col.ColumnName
            Next

            For Each row In dt.Tables(0).Rows
                intRowCount = intRowCount + 1
                ' The column counter is reset for each row so that every row starts again at sheet
                ' column 1.
                intColumn = 0
                For Each col In dt.Tables(0).Columns
                    intColumn = intColumn + 1
                    ' The cell format follows the column's .NET type. DateTime columns get
                    ' yyyy-mm-dd, Double columns get two decimals with thousands separators, and
                    ' every other type, Decimal included, is formatted as text with "@".
                    If col.DataType.Equals(System.Type.GetType("System.DateTime")) Then
                        objWorkSheet.Cells(intRowCount + 1, intColumn).Style.Numberformat.Format = "yyyy-mm-dd"
                    ElseIf col.DataType.Equals(System.Type.GetType("System.Double")) Then
                        objWorkSheet.Cells(intRowCount + 1, intColumn).Style.Numberformat.Format = "#,##0.00"
                    Else
                        objWorkSheet.Cells(intRowCount + 1, intColumn).Style.Numberformat.Format = "@"
                    End If

                    ' Database nulls are written as the literal text "NULL" rather than left as
                    ' empty cells.
                    objWorkSheet.Cells(intRowCount + 1, intColumn).Value = IIf(IsDBNull(row(col.ColumnName)), "NULL", row(col.ColumnName))

                Next
            Next
            ' The workbook is only written to disk here. An error before this point leaves no file
            ' and shows the outer error message.
            objPackage.SaveAs(New FileInfo(SFD.FileName))
            End Using

            MsgBox("Create Report Success", MsgBoxStyle.Information)
            ' The saved file is opened with its associated program. Any failure to open it is
            ' ignored, because the success message has already been shown.
            Try
                Process.Start(SFD.FileName)
            Catch ex As Exception

            End Try

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    ''' <summary>
    ''' Does the same as btnPrint_Click, but takes its data from GET_REP_PCLAUTO, so the sheet's
    ''' columns and formats follow that result's columns.
    ''' </summary>
    Private Sub btnPrint2_Click(sender As Object, e As EventArgs)
        Dim rpt As New clsReport
        Dim intRowCount As Integer = 0
        Dim trans As New clsTransaction
        Dim intColumn As Integer = 0

        If Trim(txtID.Text) = "" Then
            Exit Sub
        End If
        Try
            With SFD
                .FileName = ""
                .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                .Filter = "XLSX File (*.xlsx)|*.xlsx"
            End With

            If SFD.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            Dim dt As DataSet
            dt = rpt.GET_REP_PCLAUTO(Trim(txtID.Text))

            Using objPackage As New ExcelPackage()
            Dim objWorkBook As ExcelWorkbook = objPackage.Workbook

            Dim objWorkSheet As ExcelWorksheet
            If objWorkBook.Worksheets.Count > 0 Then
                objWorkSheet = objWorkBook.Worksheets(1)
            Else
                objWorkSheet = objWorkBook.Worksheets.Add(Trim(txtID.Text) & "-" & Trim(txtID.Text))
            End If

            For Each col In dt.Tables(0).Columns
                intColumn = intColumn + 1
                objWorkSheet.Cells(1, intColumn).Value = col.ColumnName
            Next

            For Each row In dt.Tables(0).Rows
                intRowCount = intRowCount + 1
                intColumn = 0
                For Each col In dt.Tables(0).Columns
                    intColumn = intColumn + 1
                    If col.DataType.Equals(System.Type.GetType("System.DateTime")) Then
                        objWorkSheet.Cells(intRowCount + 1, intColumn).Style.Numberformat.Format = "yyyy-mm-dd"
                    ElseIf col.DataType.Equals(System.Type.GetType("System.Double")) Then
                        objWorkSheet.Cells(intRowCount + 1, intColumn).Style.Numberformat.Format = "#,##0.00"
                    Else
                        objWorkSheet.Cells(intRowCount + 1, intColumn).Style.Numberformat.Format = "@"
                    End If

                    objWorkSheet.Cells(intRowCount + 1, intColumn).Value = IIf(IsDBNull(row(col.ColumnName)), "NULL", row(col.ColumnName))

                Next
            Next
            objPackage.SaveAs(New FileInfo(SFD.FileName))
            End Using

            MsgBox("Create Report Success", MsgBoxStyle.Information)
            Try
                Process.Start(SFD.FileName)
            Catch ex As Exception

            End Try

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    Private Sub btnActive_Click(sender As Object, e As EventArgs)
        Try
            ' The user must pass pc_IsUserValid for the approve process on this form before
            ' anything else is checked.
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Approve, True) Then
                Exit Sub
            ElseIf Trim(txtID.Text) = "" Then
                Exit Sub
            ElseIf MsgBox("Are you sure to Replace This Pricelist : " & Trim(txtID.Text) & " - " & Trim(dg1.Item(3, dg1.CurrentRow.Index).Value) & " ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Active Pricelist") = MsgBoxResult.Yes Then
                Dim obj As New clsMaster
                ' The grid is reloaded through InsertGrid only when UPDATE_PRICELIST_AUTO returns
                ' True. A False result shows a failure message and leaves the grid unchanged.
                If obj.UPDATE_PRICELIST_AUTO(Trim(txtID.Text)) Then
                    MsgBox("Pricelist Activated", MsgBoxStyle.Information)
                    InsertGrid()
                Else
                    MsgBox("Activated Failed" & vbCr & "Pricelist had been used in other function", MsgBoxStyle.Information)
                End If
                obj = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSearch2_Click(sender As Object, e As EventArgs)

    End Sub

#Region "Import Item"

    ''' <summary>
    ''' Switches the form into import mode. It locks dg1 and the header panel, shows the import
    ''' panel, and clears the file path field so a new file must be chosen.
    ''' </summary>
    Private Sub btnImport_Click(sender As Object, e As EventArgs)
        Dim obj As New clsMaster
        Dim dt As DataSet
        Try

            dg1.Enabled = False
            pnlHeader.Enabled = False
            pnlImport.Enabled = True
            pnlImport.Visible = True
            lblModeEdit.Text = "Import Item From Excel"
            txtFileExcel.Text = ""
            txtFileExcel.Focus()
            obj = Nothing
            dt = Nothing
        Catch ex As Exception
            obj = Nothing
            dt = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnBrowseImp_Click(sender As Object, e As EventArgs)

        Try
            ' The "*.xls*" pattern matches .xls, .xlsx and .xlsm files. RestoreDirectory puts the
            ' process's working directory back after the dialog closes.
            ofdExcel.Filter = "Excel files (*.xls*)|*.xls*|All files (*.*)|*.*"
            ofdExcel.FilterIndex = 1
            ofdExcel.RestoreDirectory = True
            ' Only a confirmed choice replaces the path and moves focus to btnOKImp. Cancelling
            ' the dialog leaves txtFileExcel as it was.
            If ofdExcel.ShowDialog() = DialogResult.OK Then
                txtFileExcel.Text = ofdExcel.FileName
                btnOKImp.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region

End Class

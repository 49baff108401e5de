' Handles the zone form's Excel exchange. Two buttons put the form into branch or item import mode
' by setting lblFlag and showing the import panel. The OK button then reads the first sheet of the
' chosen workbook and ticks the matching branch or item rows in the in-memory datasets. Two copy
' buttons load every zone into a combo box and record the mode in lblCopyFlag. Two export buttons
' write the checked rows of the branch or item grid to a new workbook and free the Excel COM
' objects through ReleaseObject.
Imports System.IO
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop


Partial Public Class frmMas_Zone
    Inherits System.Windows.Forms.Form


#Region "Variable"

#End Region

#Region "Import"

    ''' <summary>
    ''' Applies the workbook according to lblFlag: 0 marks branches by the ID in column A, and any
    ''' other value marks items by the ID in column A with the selling price from column C. The
    ''' Excel objects are not declared in this method, so the Catch block can close whatever was
    ''' opened before a failure.
    ''' </summary>
    Private Sub btnOKImp_Click(sender As System.Object, e As System.EventArgs) Handles btnOKImp.Click
        ' y is the worksheet row being read.
        Dim x, y As Long
        Dim tmpItemID As String
        Dim r As Integer
        Dim stag As String = "Import Excel File"

        Try
            ' ------------------------------------ Check ---------------------------------------
            If Trim(txtFileExcel.Text) = "" Then
                MsgBox("File Location not Found", MsgBoxStyle.Information, stag)
                btnBrowseImp.Focus()
                Exit Sub
            End If

            If Not File.Exists(Trim(txtFileExcel.Text)) Then
                MsgBox("The File is not Exist" & vbCr & "Please configure again", MsgBoxStyle.Information, stag)
                btnBrowseImp.Focus()
                Exit Sub
            End If

            ' lblFlag holds the text 0 or 1 set by the import buttons, and VB converts it for this
            ' numeric comparison.
            If lblFlag.Text = 0 Then ' Import Branch 
                Dim ans As Boolean = True
                If dg3.RowCount > 0 Then
                    ' Answering No skips the import and leaves the current selection as it is;
                    ' with an empty grid the question is not asked.
                    If MsgBox("Selected branch will be unselected" & vbCr & "Are you sure to Import Selected Branch From Excel?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, stag) = MsgBoxResult.No Then
                        ans = False
                    End If
                End If

                If ans = True Then
                    If dg3.RowCount > 0 Then
                        ' Clears every branch check box in the grid before the sheet's IDs are
                        ' applied.
                        For r = 0 To dg3.RowCount - 1
                            dg3.Item(0, r).Value = False
                        Next
                    End If

                    ' Snapshot of the Excel processes running before this import starts its own
                    ' instance, used afterwards to decide which processes to kill.
                    Dim xlproc As Object = Process.GetProcessesByName("Excel")

                    xlApp = New Excel.Application
                    ' Sheets(1) is the first sheet by position, whatever its name.
                    xlWBook = xlApp.Workbooks.Open(Trim(txtFileExcel.Text))
                    xlWSht = xlWBook.Sheets(1)

                    x = 1
                    ' Row 2 is the first data row; row 1 is left for headings.
                    y = 2

                    ' Trimming makes an empty or whitespace-only cell in column A end the list, so
                    ' a blank row in the middle stops the import there.
                    Do While Trim(xlWSht.Cells(y, 1).Value) <> ""
                        tmpItemID = ""

                        tmpItemID = Trim(xlWSht.Cells(y, 1).Value)

                        ' Linear search in which only the first dataset row with a matching
                        ' BranchID is checked. IDs that are not found are ignored without a
                        ' message, and a repeated ID only checks the same row again.
                        For r = 0 To dsBranchGrid.Tables(0).Rows.Count - 1
                            If dsBranchGrid.Tables(0).Rows(r).Item("BranchID") = tmpItemID Then
                                dsBranchGrid.Tables(0).Rows(r).Item("Check") = True
                                Exit For
                            End If
                        Next

                        y = y + 1
                    Loop

                    xlWSht = Nothing
                    xlWBook.Close()
                    xlApp.UserControl = True
                    xlApp.Quit()

                    Dim p() As Process
                    p = Process.GetProcessesByName("Excel")

                    ' Kills each Excel process whose Id is not in the earlier snapshot. With a
                    ' snapshot of 100 and 200 and current Ids 100, 200 and 350, only 350 is
                    ' killed, so instances open before the import keep running.
                    If p.Length > 0 Then
                        Dim i As Integer
                        For i = 0 To p.Length - 1
                            Dim foundMatch As Boolean = False
                            Dim t As Integer
                            For t = 0 To xlproc.Length - 1
                                If p(i).Id = xlproc(t).Id Then
                                    foundMatch = True
                                    Exit For
                                End If
                            Next
                            If Not foundMatch Then
                                p(i).Kill()
                            End If
                        Next
                    End If

                    ' Add the record
                    InsertBranchGrid(dsBranchGrid, Trim(txtSearchBranch.Text))
                    ' Calls the cancel handler directly to leave import mode after the grid has
                    ' been refilled.
                    btnCancelImp_Click(btnCancelImp, Nothing)
                End If
            Else
                Dim ans As Boolean = True
                If dg2.RowCount > 0 Then
                    If MsgBox("Selected items will be unselected" & vbCr & "Are you sure to Import Selected Item From Excel?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, stag) = MsgBoxResult.No Then
                        ans = False
                    End If
                End If

                If ans = True Then
                    ' The item path clears selection in the dataset itself, whereas the branch
                    ' path clears grid cells.
                    If dsItemGrid.Tables(0).Rows.Count > 0 Then
                        For r = 0 To dsItemGrid.Tables(0).Rows.Count - 1
                            dsItemGrid.Tables(0).Rows(r).Item("Check") = False
                        Next
                    End If

                    Dim xlproc As Object = Process.GetProcessesByName("Excel")

                    xlApp = New Excel.Application
                    xlWBook = xlApp.Workbooks.Open(Trim(txtFileExcel.Text))
                    xlWSht = xlWBook.Sheets(1)

                    x = 1
                    y = 2

                    Do While Trim(xlWSht.Cells(y, 1).Value) <> ""
                        ' ans is reused for each row as a validity flag and reset here, so one bad
                        ' price does not skip later rows.
                        ans = True
                        tmpItemID = ""
                        Dim tmpSellingPrice As Double = 0

                        tmpItemID = Trim(xlWSht.Cells(y, 1).Value)

                        ' A non-numeric price in column C skips the whole row, so that item stays
                        ' unchecked. For example, A01 with n/a is ignored, while A01 with 12.5 is
                        ' checked and priced at 12.5.
                        If Not IsNumeric(xlWSht.Cells(y, 3).Value) Then
                            ans = False
                        Else
                            tmpSellingPrice = xlWSht.Cells(y, 3).Value
                        End If

                        If ans = True Then
                            For r = 0 To dsItemGrid.Tables(0).Rows.Count - 1
                                If dsItemGrid.Tables(0).Rows(r).Item("ItemID") = tmpItemID Then
                                    dsItemGrid.Tables(0).Rows(r).Item("Check") = True
                                    ' When an ID appears on several valid sheet rows, each match
                                    ' overwrites SellingPrice, so the last row's price is kept.
                                    dsItemGrid.Tables(0).Rows(r).Item("SellingPrice") = tmpSellingPrice
                                    Exit For
                                End If
                            Next
                        End If

                        y = y + 1
                    Loop

                    xlWSht = Nothing
                    xlWBook.Close()
                    xlApp.UserControl = True
                    xlApp.Quit()

                    Dim p() As Process
                    p = Process.GetProcessesByName("Excel")

                    If p.Length > 0 Then
                        Dim i As Integer
                        For i = 0 To p.Length - 1
                            Dim foundMatch As Boolean = False
                            Dim t As Integer
                            For t = 0 To xlproc.Length - 1
                                If p(i).Id = xlproc(t).Id Then
                                    foundMatch = True
                                    Exit For
                                End If
                            Next
                            If Not foundMatch Then
                                p(i).Kill()
                            End If
                        Next
                    End If

                    ' Add the record
                    InsertItemGrid(dsItemGrid, Trim(txtSearchItem.Text), "")
                    btnCancelImp_Click(btnCancelImp, Nothing)
                End If
            End If
        Catch ex As Exception
            ' On failure the workbook and Excel are closed if they were created; the process
            ' snapshot comparison does not run on this path.
            xlWSht = Nothing
            If xlWBook IsNot Nothing Then xlWBook.Close()
            If xlApp IsNot Nothing Then
                xlApp.UserControl = True
                xlApp.Quit()
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub


    ''' <summary>
    ''' Enters item import mode. It sets lblFlag to 1 for btnOKImp, locks the main grid and panels,
    ''' shows the import panel and clears the file path so a previous file is not reused.
    ''' </summary>
    Private Sub btnImportItem_Click(sender As System.Object, e As System.EventArgs) Handles btnImportItem.Click
        Dim oMaster As New clsMaster
        Dim dtMaster As DataSet
        Try

            lblFlag.Text = 1 ' For import item

            dg1.Enabled = False
            pnlHeader.Enabled = False
            pnlData.Enabled = False

            pnlImport.Enabled = True
            pnlImport.Visible = True

            lblModeEdit.Text = "Import Item From Excel"
            txtFileExcel.Text = ""
            txtFileExcel.Focus()

            oMaster = Nothing
            dtMaster = Nothing


        Catch ex As Exception
            oMaster = Nothing
            dtMaster = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Same as the item import button, except lblFlag becomes 0, which sends btnOKImp down the
    ''' branch path.
    ''' </summary>
    Private Sub btnImportBranch_Click(sender As System.Object, e As System.EventArgs) Handles btnImportBranch.Click
        Dim oMaster As New clsMaster
        Dim dtMaster As DataSet
        Try

            lblFlag.Text = 0 ' For import branch

            dg1.Enabled = False
            pnlHeader.Enabled = False
            pnlData.Enabled = False

            pnlImport.Enabled = True
            pnlImport.Visible = True

            lblModeEdit.Text = "Import Branch From Excel"
            txtFileExcel.Text = ""
            txtFileExcel.Focus()

            oMaster = Nothing
            dtMaster = Nothing


        Catch ex As Exception
            oMaster = Nothing
            dtMaster = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

#Region "Copy"
    ''' <summary>
    ''' Opens the copy panel in item mode, with lblCopyFlag set to 1, and fills cboCopyZone with the
    ''' zones returned by GET_ZONE called with four empty arguments. The combo shows ZoneName, and
    ''' its value is ZoneID.
    ''' </summary>
    Private Sub btnCopyItem_Click(sender As System.Object, e As System.EventArgs) Handles btnCopyItem.Click
        Dim oMaster As New clsMaster
        Dim dtMaster As DataSet
        Try

            lblCopyFlag.Text = 1 ' For copy item

            dg1.Enabled = False
            pnlHeader.Enabled = False
            pnlData.Enabled = False


            pnlCopy.Enabled = True
            pnlCopy.Visible = True

            dtMaster = oMaster.GET_ZONE("", "", "", "")
            cboCopyZone.DataSource = dtMaster.Tables(0)
            cboCopyZone.DisplayMember = "ZoneName"
            cboCopyZone.ValueMember = "ZoneID"
            cboCopyZone.Focus()


            oMaster = Nothing
            dtMaster = Nothing


        Catch ex As Exception
            oMaster = Nothing
            dtMaster = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Branch counterpart of the item copy button; only lblCopyFlag differs, set to 0.
    ''' </summary>
    Private Sub btnCopyBranch_Click(sender As System.Object, e As System.EventArgs) Handles btnCopyBranch.Click
        Dim oMaster As New clsMaster
        Dim dtMaster As DataSet
        Try

            lblCopyFlag.Text = 0 ' For copy branch

            dg1.Enabled = False
            pnlHeader.Enabled = False
            pnlData.Enabled = False


            pnlCopy.Enabled = True
            pnlCopy.Visible = True

            dtMaster = oMaster.GET_ZONE("", "", "", "")
            cboCopyZone.DataSource = dtMaster.Tables(0)
            cboCopyZone.DisplayMember = "ZoneName"
            cboCopyZone.ValueMember = "ZoneID"
            cboCopyZone.Focus()


            oMaster = Nothing
            dtMaster = Nothing


        Catch ex As Exception
            oMaster = Nothing
            dtMaster = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Exports the branch grid dg3 to a user-chosen .xlsx file. Row 1 gets the header text of every
    ''' grid column. Each checked grid row r goes to sheet row r + 2, starting at column B, and grid
    ''' column 0, the check box, is not copied as data. For example, grid row 0, column 1 lands in
    ''' B2, and unchecked rows leave their sheet row blank.
    ''' </summary>
    Private Sub btnExport_Click(sender As System.Object, e As System.EventArgs) Handles btnExport.Click
        Dim oRpt As New clsReport
        Dim oMaster As New clsMaster

        Try
            SFD.FileName = ""
            ' Opens the dialog in the user's Documents folder with no preset file name.
            SFD.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            SFD.Filter = "XLSX File (*.xlsx)|*.xlsx"


            If SFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Missing.Value passed to Workbooks.Add asks for a default new workbook.
                Dim misValue As Object = System.Reflection.Missing.Value
                Dim xlApp As Excel.Application
                Dim xlWBook As Excel.Workbook
                Dim xlWSht As Excel.Worksheet
                Dim row, col, i As Integer

                Me.Cursor = Cursors.WaitCursor
                xlApp = New Excel.Application
                xlWBook = xlApp.Workbooks.Add(misValue)
                xlWSht = xlWBook.Sheets("sheet1")

                For row = 0 To dg3.RowCount - 2
                    For col = 1 To dg3.ColumnCount - 1

                        For i = 1 To dg3.Columns.Count
                            xlWSht.Cells(1, i) = dg3.Columns(i - 1).HeaderText
                            ' A row is written only when its column 0 value compares equal to
                            ' True.
                            If dg3.Item(0, row).Value = True Then
                                xlWSht.Cells(row + 2, col + 1) = dg3.Item(col, row).Value.ToString
                            End If
                        Next
                    Next
                Next

                ' Saves to the path chosen in the dialog before the workbook is closed.
                xlWSht.SaveAs(SFD.FileName)

                xlWBook.Close()
                xlApp.Quit()

                ' Each wrapper is released down to zero references so the Excel process is not
                ' held open by this program after Quit.
                ReleaseObject(xlApp)
                ReleaseObject(xlWBook)
                ReleaseObject(xlWSht)

                MsgBox("Export Excel Success", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                Try
                    ' Opens the saved file with its associated program; a failure here only
                    ' restores the cursor, because the export has already succeeded.
                    Process.Start(SFD.FileName)
                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                End Try
            End If

            ' Also reached when the dialog is cancelled, so the cursor is reset on every path that
            ' does not throw.
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Calls ReleaseComObject until the reported reference count drops to zero, and swallows any
    ''' exception, such as one from passing a non-COM object. Because o is passed ByVal, setting it
    ''' to Nothing clears only this parameter, not the caller's variable.
    ''' </summary>
    Private Sub ReleaseObject(ByVal o As Object)
        Try
            While System.Runtime.InteropServices.Marshal.ReleaseComObject(o) > 0

            End While
        Catch

        Finally
            o = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Same export as btnExport_Click, but it reads the item grid dg2.
    ''' </summary>
    Private Sub btnExportItem_Click(sender As System.Object, e As System.EventArgs) Handles btnExportItem.Click
        Dim oRpt As New clsReport
        Dim oMaster As New clsMaster

        Try
            SFD.FileName = ""
            SFD.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            SFD.Filter = "XLSX File (*.xlsx)|*.xlsx"


            If SFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim misValue As Object = System.Reflection.Missing.Value
                Dim xlApp As Excel.Application
                Dim xlWBook As Excel.Workbook
                Dim xlWSht As Excel.Worksheet
                Dim row, col, i As Integer

                Me.Cursor = Cursors.WaitCursor
                xlApp = New Excel.Application
                xlWBook = xlApp.Workbooks.Add(misValue)
                xlWSht = xlWBook.Sheets("sheet1")

                For row = 0 To dg2.RowCount - 2
                    For col = 1 To dg2.ColumnCount - 1

                        For i = 1 To dg2.Columns.Count
                            xlWSht.Cells(1, i) = dg2.Columns(i - 1).HeaderText
                            If dg2.Item(0, row).Value = True Then
                                xlWSht.Cells(row + 2, col + 1) = dg2.Item(col, row).Value.ToString
                            End If
                        Next
                    Next
                Next

                xlWSht.SaveAs(SFD.FileName)

                xlWBook.Close()
                xlApp.Quit()

                ReleaseObject(xlApp)
                ReleaseObject(xlWBook)
                ReleaseObject(xlWSht)

                MsgBox("Export Excel Success", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                Try
                    Process.Start(SFD.FileName)
                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                End Try
            End If

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class

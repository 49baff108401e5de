' Part of the stand-in for Microsoft.Office.Interop.Excel: the window a visible Excel
' application shows. Each worksheet of each open workbook is a tab with a grid of its cells, and
' "Save As..." writes the workbook to an .xlsx file.
Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' Shows the open workbooks as read-only grids, one tab per worksheet, filled only once, when the
''' program first goes idle after the window is created. Unlike Excel, whose visible window lets the
''' user edit cells and shows each change as it is made, cells written after that never appear here.
''' </summary>
Friend Class WorkbookWindow
    Inherits Form

    Private ReadOnly m_app As Application
    Private ReadOnly m_tabs As New TabControl() With {.Dock = DockStyle.Fill}
    Private ReadOnly m_toolbar As New ToolStrip() With {.Dock = DockStyle.Top}
    Private m_pendingFill As Boolean

    Friend Sub New(app As Application)
        m_app = app
        Text = "Workbook"
        Size = New Size(900, 600)
        StartPosition = FormStartPosition.CenterScreen
        Dim save As New ToolStripButton("Save As...")
        AddHandler save.Click, Sub() SaveActive()
        m_toolbar.Items.Add(save)
        Controls.Add(m_tabs)
        Controls.Add(m_toolbar)
        ' The caller usually fills the sheet after making the application visible, so the grids
        ' are filled once the program is idle again.
        m_pendingFill = True
        AddHandler System.Windows.Forms.Application.Idle, AddressOf OnIdle
    End Sub

    Private Sub OnIdle(sender As Object, e As EventArgs)
        If Not m_pendingFill Then Return
        m_pendingFill = False
        RemoveHandler System.Windows.Forms.Application.Idle, AddressOf OnIdle
        If Not IsDisposed Then Fill()
    End Sub

    Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
        RemoveHandler System.Windows.Forms.Application.Idle, AddressOf OnIdle
        MyBase.OnFormClosed(e)
    End Sub

    Private Sub Fill()
        m_tabs.TabPages.Clear()
        For Each wb In m_app.Workbooks.ToList()
            For i = 1 To wb.Sheets.Count
                Dim ws = wb.Sheets(i)
                Dim grid As New DataGridView() With {
                    .Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
                    .AllowUserToDeleteRows = False, .RowHeadersWidth = 60}
                Dim used = ws.Sheet.Dimension
                If used IsNot Nothing Then
                    For c = 1 To used.End.Column
                        Dim col = grid.Columns(grid.Columns.Add("C" & c.ToString(), OfficeOpenXml.ExcelCellAddress.GetColumnLetter(c)))
                        col.Width = Math.Max(60, CInt(ws.Sheet.Column(c).Width * 7))
                    Next
                    For r = 1 To used.End.Row
                        Dim values(used.End.Column - 1) As Object
                        For c = 1 To used.End.Column
                            values(c - 1) = ws.Sheet.Cells(r, c).Text
                        Next
                        Dim idx = grid.Rows.Add(values)
                        grid.Rows(idx).HeaderCell.Value = r.ToString()
                        For c = 1 To used.End.Column
                            If ws.Sheet.Cells(r, c).Style.Font.Bold Then grid.Rows(idx).Cells(c - 1).Style.Font = New System.Drawing.Font(grid.Font, FontStyle.Bold)
                        Next
                    Next
                End If
                Dim page As New TabPage(ws.Name) With {.Tag = wb}
                page.Controls.Add(grid)
                m_tabs.TabPages.Add(page)
            Next
        Next
    End Sub

    Private Sub SaveActive()
        If m_tabs.SelectedTab Is Nothing Then Return
        Dim wb = DirectCast(m_tabs.SelectedTab.Tag, Workbook)
        Using dlg As New SaveFileDialog() With {.Filter = "Excel workbook (*.xlsx)|*.xlsx", .FileName = "Book1.xlsx"}
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
            Try
                wb.SaveAs(dlg.FileName)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Save As", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Using
    End Sub
End Class

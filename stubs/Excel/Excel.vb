' Stands in for Microsoft.Office.Interop.Excel (the Excel COM interop): the application,
' workbooks, worksheets and ranges that the program drives. The .xlsx reading and writing is
' handed to EPPlus; a visible application shows its workbooks in a window of grids.
Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices
Imports OfficeOpenXml

<ComVisible(True), ProgId("Excel.Application")>
Public Class Application
    Private ReadOnly m_workbooks As Workbooks
    Private m_visible As Boolean
    Private m_window As WorkbookWindow

    Public Sub New()
        m_workbooks = New Workbooks(Me)
    End Sub

    Public ReadOnly Property Workbooks As Workbooks
        Get
            Return m_workbooks
        End Get
    End Property

    ''' <summary>The active sheet of the most recently added or opened workbook.</summary>
    Public ReadOnly Property ActiveSheet As Object
        Get
            Dim wb = m_workbooks.Last()
            Return If(wb Is Nothing, Nothing, wb.ActiveSheet)
        End Get
    End Property

    ''' <summary>How many sheets Workbooks.Add puts in a new workbook.</summary>
    Public Property SheetsInNewWorkbook As Integer = 1

    ''' <summary>Kept for the callers; Quit never asks before it closes.</summary>
    Public Property DisplayAlerts As Boolean = True

    ''' <summary>When True the workbooks stay with the user after the program lets go.</summary>
    Public Property UserControl As Boolean

    ''' <summary>Setting True shows the open workbooks in a window.</summary>
    Public Property Visible As Boolean
        Get
            Return m_visible
        End Get
        Set(value As Boolean)
            m_visible = value
            If value Then
                If m_window Is Nothing OrElse m_window.IsDisposed Then m_window = New WorkbookWindow(Me)
                m_window.Show()
            ElseIf m_window IsNot Nothing AndAlso Not m_window.IsDisposed Then
                m_window.Hide()
            End If
        End Set
    End Property

    ''' <summary>Closes every workbook without saving and closes the window.</summary>
    Public Sub Quit()
        If m_window IsNot Nothing AndAlso Not m_window.IsDisposed Then m_window.Close()
        m_window = Nothing
        m_visible = False
        For Each wb In m_workbooks.ToList()
            wb.Close()
        Next
    End Sub
End Class

<ComVisible(True)>
Public Class ApplicationClass
    Inherits Application
End Class

Public Class Workbooks
    Private ReadOnly m_app As Application
    Private ReadOnly m_items As New List(Of Workbook)

    Friend Sub New(app As Application)
        m_app = app
    End Sub

    ''' <summary>A new workbook with Application.SheetsInNewWorkbook empty sheets named Sheet1, Sheet2...</summary>
    Public Function Add(Optional Template As Object = Nothing) As Workbook
        Dim pck As New ExcelPackage()
        For i = 1 To Math.Max(1, m_app.SheetsInNewWorkbook)
            pck.Workbook.Worksheets.Add("Sheet" & i.ToString(CultureInfo.InvariantCulture))
        Next
        Dim wb As New Workbook(Me, pck)
        m_items.Add(wb)
        Return wb
    End Function

    ''' <summary>Opens an .xlsx/.xlsm file (the older binary .xls format is not read).</summary>
    Public Function Open(Filename As String) As Workbook
        Dim info As New FileInfo(Filename)
        If Not info.Exists Then Throw New FileNotFoundException("'" & Filename & "' could not be found.", Filename)
        Dim pck As New ExcelPackage(info)
        If pck.Workbook.Worksheets.Count = 0 Then
            pck.Dispose()
            Throw New InvalidDataException("'" & Filename & "' is not a workbook this program can read (save it as .xlsx).")
        End If
        Dim wb As New Workbook(Me, pck)
        m_items.Add(wb)
        Return wb
    End Function

    Public ReadOnly Property Count As Integer
        Get
            Return m_items.Count
        End Get
    End Property

    Friend Function Last() As Workbook
        Return If(m_items.Count = 0, Nothing, m_items(m_items.Count - 1))
    End Function

    Friend Function ToList() As List(Of Workbook)
        Return New List(Of Workbook)(m_items)
    End Function

    Friend Sub Remove(wb As Workbook)
        m_items.Remove(wb)
    End Sub
End Class

Public Class Workbook
    Private ReadOnly m_owner As Workbooks
    Friend ReadOnly Package As ExcelPackage
    Private ReadOnly m_sheets As Sheets

    Friend Sub New(owner As Workbooks, pck As ExcelPackage)
        m_owner = owner
        Package = pck
        m_sheets = New Sheets(Me)
    End Sub

    Public ReadOnly Property Sheets As Sheets
        Get
            Return m_sheets
        End Get
    End Property

    Public ReadOnly Property ActiveSheet As Worksheet
        Get
            Return m_sheets.ActiveSheet()
        End Get
    End Property

    ''' <summary>Writes the workbook to Filename as .xlsx, replacing a file already there.</summary>
    Public Sub SaveAs(Filename As String)
        Package.SaveAs(New FileInfo(Filename))
    End Sub

    ''' <summary>Closes the workbook without saving.</summary>
    Public Sub Close()
        m_owner.Remove(Me)
        Package.Dispose()
    End Sub
End Class

Public Class Sheets
    Private ReadOnly m_book As Workbook
    Private ReadOnly m_wrappers As New Dictionary(Of ExcelWorksheet, Worksheet)

    Friend Sub New(book As Workbook)
        m_book = book
    End Sub

    ''' <summary>A sheet by its 1-based position or by its name (case-insensitive).</summary>
    Default Public ReadOnly Property Item(Index As Object) As Worksheet
        Get
            Dim ws As ExcelWorksheet = Nothing
            Dim all = m_book.Package.Workbook.Worksheets
            If TypeOf Index Is String Then
                For Each s In all
                    If String.Equals(s.Name, DirectCast(Index, String), StringComparison.OrdinalIgnoreCase) Then ws = s : Exit For
                Next
            Else
                Dim n = Convert.ToInt32(Index, CultureInfo.InvariantCulture)
                If n >= 1 AndAlso n <= all.Count Then ws = all(n)
            End If
            If ws Is Nothing Then Throw New COMException("Invalid index.", &H8002000B)
            Return Wrap(ws)
        End Get
    End Property

    Public ReadOnly Property Count As Integer
        Get
            Return m_book.Package.Workbook.Worksheets.Count
        End Get
    End Property

    Friend Function ActiveSheet() As Worksheet
        Dim all = m_book.Package.Workbook.Worksheets
        Dim tab = Math.Max(0, m_book.Package.Workbook.View.ActiveTab)
        Return Wrap(all(If(tab < all.Count, tab + 1, 1)))
    End Function

    Friend Function Wrap(ws As ExcelWorksheet) As Worksheet
        Dim w As Worksheet = Nothing
        If Not m_wrappers.TryGetValue(ws, w) Then
            w = New Worksheet(m_book, ws)
            m_wrappers(ws) = w
        End If
        Return w
    End Function
End Class

Public Class Worksheet
    Private ReadOnly m_book As Workbook
    Friend ReadOnly Sheet As ExcelWorksheet

    Friend Sub New(book As Workbook, sheet As ExcelWorksheet)
        m_book = book
        Me.Sheet = sheet
    End Sub

    Public Property Name As String
        Get
            Return Sheet.Name
        End Get
        Set(value As String)
            Sheet.Name = value
        End Set
    End Property

    ''' <summary>All cells of the sheet; Cells(row, column) is one cell.</summary>
    Public ReadOnly Property Cells As Range
        Get
            Return New Range(Me, 1, 1, ExcelPackage.MaxRows, ExcelPackage.MaxColumns)
        End Get
    End Property

    ''' <summary>A range from an address ("A2", "A1:C3") or from the corners given as two ranges.</summary>
    Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
        Get
            Dim a = ToRange(Cell1)
            If Cell2 Is Nothing Then Return a
            Dim b = ToRange(Cell2)
            Return New Range(Me, Math.Min(a.Row, b.Row), Math.Min(a.Column, b.Column),
                             Math.Max(a.LastRow, b.LastRow), Math.Max(a.LastColumn, b.LastColumn))
        End Get
    End Property

    Private Function ToRange(cell As Object) As Range
        Dim r = TryCast(cell, Range)
        If r IsNot Nothing Then Return r
        Dim addr As New ExcelAddress(Convert.ToString(cell, CultureInfo.InvariantCulture))
        Return New Range(Me, addr.Start.Row, addr.Start.Column, addr.End.Row, addr.End.Column)
    End Function

    ''' <summary>Saves the workbook that holds this sheet to Filename as .xlsx.</summary>
    Public Sub SaveAs(Filename As String)
        m_book.SaveAs(Filename)
    End Sub
End Class

''' <summary>A rectangle of cells on a sheet (rows and columns 1-based).</summary>
Public Class Range
    Private ReadOnly m_sheet As Worksheet
    Friend ReadOnly Row, Column, LastRow, LastColumn As Integer

    Friend Sub New(sheet As Worksheet, row As Integer, column As Integer, lastRow As Integer, lastColumn As Integer)
        m_sheet = sheet
        Me.Row = row
        Me.Column = column
        Me.LastRow = lastRow
        Me.LastColumn = lastColumn
    End Sub

    Private ReadOnly Property Cells As ExcelRange
        Get
            Return m_sheet.Sheet.Cells(Row, Column, LastRow, LastColumn)
        End Get
    End Property

    ''' <summary>
    ''' The cell at RowIndex, ColumnIndex counted from this range's top-left cell. Assigning to it
    ''' sets that cell's value.
    ''' </summary>
    Default Public Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Object
        Get
            Return CellAt(RowIndex, ColumnIndex)
        End Get
        Set(value As Object)
            CellAt(RowIndex, ColumnIndex).Value = value
        End Set
    End Property

    Private Function CellAt(rowIndex As Object, columnIndex As Object) As Range
        Dim r = Row + Convert.ToInt32(rowIndex, CultureInfo.InvariantCulture) - 1
        Dim c = Column + If(columnIndex Is Nothing, 0, Convert.ToInt32(columnIndex, CultureInfo.InvariantCulture) - 1)
        Return New Range(m_sheet, r, c, r, c)
    End Function

    ''' <summary>
    ''' The value of a single cell (a date-formatted number reads as a Date, an empty cell as
    ''' Nothing), or a 1-based 2-D array for several cells. Assigning sets every cell of the range.
    ''' </summary>
    Public Property Value As Object
        Get
            If Row = LastRow AndAlso Column = LastColumn Then Return ReadCell(Row, Column)
            Dim result = Array.CreateInstance(GetType(Object), New Integer() {LastRow - Row + 1, LastColumn - Column + 1}, New Integer() {1, 1})
            For r = Row To LastRow
                For c = Column To LastColumn
                    result.SetValue(ReadCell(r, c), r - Row + 1, c - Column + 1)
                Next
            Next
            Return result
        End Get
        Set(v As Object)
            If TypeOf v Is Range Then v = DirectCast(v, Range).Value
            If TypeOf v Is DBNull Then v = Nothing
            Cells.Value = v
            If TypeOf v Is Date Then Cells.Style.Numberformat.Format = DateFormat(DirectCast(v, Date))
        End Set
    End Property

    Private Function ReadCell(r As Integer, c As Integer) As Object
        Dim cell = m_sheet.Sheet.Cells(r, c)
        Dim v = cell.Value
        If TypeOf v Is Double AndAlso IsDateFormat(cell.Style.Numberformat) Then
            Dim d = DirectCast(v, Double)
            If d > -657435.0 AndAlso d < 2958466.0 Then Return Date.FromOADate(d)
        End If
        Return v
    End Function

    ''' <summary>A date is stored as a number; the format makes it show and read back as a date.</summary>
    Private Shared Function DateFormat(d As Date) As String
        Return If(d.TimeOfDay = TimeSpan.Zero, "yyyy-mm-dd", "yyyy-mm-dd hh:mm:ss")
    End Function

    Private Shared Function IsDateFormat(fmt As Style.ExcelNumberFormat) As Boolean
        Dim id = fmt.NumFmtID
        If (id >= 14 AndAlso id <= 22) OrElse (id >= 45 AndAlso id <= 47) Then Return True
        Dim f = If(fmt.Format, "")
        ' Drop quoted text and bracketed parts such as colours before looking for date letters.
        f = Text.RegularExpressions.Regex.Replace(f, """[^""]*""|\[[^\]]*\]|\\.", "")
        Return f.IndexOfAny("dmyhsDMYHS".ToCharArray()) >= 0 AndAlso Not f.Equals("General", StringComparison.OrdinalIgnoreCase)
    End Function

    Public ReadOnly Property Font As Font
        Get
            Return New Font(Cells)
        End Get
    End Property

    ''' <summary>The columns of this range (AutoFit works on them).</summary>
    Public ReadOnly Property Columns As Range
        Get
            Return Me
        End Get
    End Property

    ''' <summary>Widens the range's columns to fit their contents.</summary>
    Public Sub AutoFit()
        Dim used = m_sheet.Sheet.Dimension
        Dim lastRowUsed = If(used Is Nothing, Row, used.End.Row)
        m_sheet.Sheet.Cells(1, Column, Math.Max(1, lastRowUsed), LastColumn).AutoFitColumns()
    End Sub

    ''' <summary>
    ''' Writes the record set's rows from its current record to the end into the sheet, starting at
    ''' this range's top-left cell, and returns how many rows were written.
    ''' </summary>
    Public Function CopyFromRecordset(Data As Object, Optional MaxRows As Object = Nothing, Optional MaxColumns As Object = Nothing) As Integer
        Dim rs = DirectCast(Data, ADODB.Recordset)
        Dim limitRows = If(MaxRows Is Nothing, Integer.MaxValue, Convert.ToInt32(MaxRows, CultureInfo.InvariantCulture))
        Dim limitCols = Math.Min(rs.Fields.Count, If(MaxColumns Is Nothing, Integer.MaxValue, Convert.ToInt32(MaxColumns, CultureInfo.InvariantCulture)))
        Dim n = 0
        While Not rs.EOF AndAlso n < limitRows
            For i = 0 To limitCols - 1
                Dim v = rs.Fields(i).Value
                Dim cell = m_sheet.Sheet.Cells(Row + n, Column + i)
                If TypeOf v Is DBNull Then
                    cell.Value = Nothing
                Else
                    cell.Value = v
                    If TypeOf v Is Date Then cell.Style.Numberformat.Format = DateFormat(DirectCast(v, Date))
                End If
            Next
            n += 1
            rs.MoveNext()
        End While
        Return n
    End Function
End Class

Public Class Font
    Private ReadOnly m_cells As ExcelRange

    Friend Sub New(cells As ExcelRange)
        m_cells = cells
    End Sub

    Public Property Bold As Boolean
        Get
            Return m_cells.Style.Font.Bold
        End Get
        Set(value As Boolean)
            m_cells.Style.Font.Bold = value
        End Set
    End Property
End Class

' Stands in for CrystalDecisions.CrystalReports.Engine (Crystal Reports runtime). No report
' designs are rendered: a report document keeps the rows, sub-report rows and parameter values
' it is given, shows them in the viewer, and writes or prints them as text.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports CrystalDecisions.[Shared]

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits Component

        Private ReadOnly m_reportDefinition As New ReportDefinition()
        Private ReadOnly m_dataDefinition As New DataDefinition()
        Private ReadOnly m_subreports As New Subreports()
        Private m_data As DataTable
        Friend m_subreportName As String

        Public ReadOnly Property ReportDefinition As ReportDefinition
            Get
                Return m_reportDefinition
            End Get
        End Property

        Public ReadOnly Property DataDefinition As DataDefinition
            Get
                Return m_dataDefinition
            End Get
        End Property

        ''' <summary>Sub-reports by position; each is a document of its own that takes its own rows.</summary>
        Public ReadOnly Property Subreports As Subreports
            Get
                Return m_subreports
            End Get
        End Property

        ''' <summary>The rows last given through SetDataSource, or Nothing.</summary>
        Public ReadOnly Property DataSource As DataTable
            Get
                Return m_data
            End Get
        End Property

        ''' <summary>Name shown above the rows and used for files written without a name.</summary>
        Public Overridable ReadOnly Property Name As String
            Get
                If m_subreportName IsNot Nothing Then Return m_subreportName
                Return Me.GetType().Name
            End Get
        End Property

        ''' <summary>The sub-report of that name (made on first use, as no design lists them).</summary>
        Public Function OpenSubreport(subreportName As String) As ReportDocument
            ' An unknown name never fails here: it takes over an unnamed sub-report reached by
            ' position, or makes a new one, while Crystal Reports opens only sub-reports present
            ' in the loaded design.
            Return m_subreports.ByName(subreportName)
        End Function

        Public Sub SetDataSource(dataTable As DataTable)
            m_data = dataTable
        End Sub

        ''' <summary>Gives the named parameter this one value, adding the parameter when it is new.</summary>
        Public Sub SetParameterValue(name As String, val As Object)
            ' In Crystal Reports, setting a parameter that the loaded design lacks fails; here an
            ' unknown name just adds a new parameter.
            Dim field = m_dataDefinition.ParameterFields(name)
            If field Is Nothing Then
                field = New ParameterField() With {.ParameterFieldName = name}
                m_dataDefinition.ParameterFields.Add(field)
            End If
            field.CurrentValues.Clear()
            field.CurrentValues.Add(New ParameterDiscreteValue() With {.Value = val})
        End Sub

        ''' <summary>Writes the report out as text: CSV for CharacterSeparatedValues, aligned columns otherwise.</summary>
        Public Sub ExportToDisk(formatType As ExportFormatType, fileName As String)
            ' Every format other than CharacterSeparatedValues, PortableDocFormat included, is
            ' written as aligned plain text, whereas Crystal Reports writes each export format as
            ' its own file type.
            Dim text = If(formatType = ExportFormatType.CharacterSeparatedValues, ReportText.ToCsv(Me), ReportText.ToPlainText(Me))
            File.WriteAllText(fileName, text, Encoding.UTF8)
        End Sub

        ''' <summary>
        ''' Prints the report as text pages on the default printer (pages startPageN..endPageN, 0 for
        ''' all). With no printer installed the text goes to a file in the user's documents folder.
        ''' </summary>
        Public Sub PrintToPrinter(nCopies As Integer, collated As Boolean, startPageN As Integer, endPageN As Integer)
            Dim lines = ReportText.ToPlainText(Me).Replace(vbCr, "").Split(CChar(vbLf))
            ' With no printer installed, this stub saves the text to a timestamped file in the
            ' documents folder instead of printing; Crystal Reports prints the rendered design
            ' rather than text pages.
            If PrinterSettings.InstalledPrinters.Count = 0 Then
                Dim folder = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                Dim path = IO.Path.Combine(folder, Name & "_" & Date.Now.ToString("yyyyMMddHHmmss", CultureInfo.InvariantCulture) & ".txt")
                File.WriteAllLines(path, lines, Encoding.UTF8)
                Return
            End If
            Using doc As New PrintDocument(), font As New Font(FontFamily.GenericMonospace, 8.0F)
                doc.DocumentName = Name
                doc.PrinterSettings.Copies = CShort(Math.Max(1, nCopies))
                doc.PrinterSettings.Collate = collated
                Dim lineIndex = 0
                Dim page = 0
                AddHandler doc.PrintPage,
                    Sub(sender As Object, e As PrintPageEventArgs)
                        Dim lineHeight = font.GetHeight(e.Graphics)
                        Dim perPage = Math.Max(1, CInt(Math.Floor(e.MarginBounds.Height / lineHeight)))
                        Do
                            page += 1
                            Dim wanted = (startPageN <= 0 OrElse page >= startPageN) AndAlso (endPageN <= 0 OrElse page <= endPageN)
                            If wanted Then
                                Dim y As Single = e.MarginBounds.Top
                                For i = lineIndex To Math.Min(lines.Length, lineIndex + perPage) - 1
                                    e.Graphics.DrawString(lines(i), font, Brushes.Black, e.MarginBounds.Left, y)
                                    y += lineHeight
                                Next
                            End If
                            lineIndex += perPage
                            Dim more = lineIndex < lines.Length AndAlso (endPageN <= 0 OrElse page < endPageN)
                            If wanted OrElse Not more Then
                                e.HasMorePages = more
                                Exit Do
                            End If
                        Loop
                    End Sub
                doc.Print()
            End Using
        End Sub

        ''' <summary>Lets go of the rows, sub-reports and parameter values.</summary>
        Public Sub Close()
            m_data = Nothing
            m_subreports.Clear()
            m_dataDefinition.ParameterFields.Clear()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>Base of the generated strongly typed report classes.</summary>
    Public Class ReportClass
        Inherits ReportDocument

        ''' <summary>
        ''' ResourceName only names the report here; no embedded report design is loaded from it.
        ''' </summary>
        Public Overridable Property ResourceName As String
        Public Overridable Property NewGenerator As Boolean
        Public Overridable Property FullResourceName As String

        Public Overrides ReadOnly Property Name As String
            Get
                Dim res = ResourceName
                If String.IsNullOrEmpty(res) Then Return MyBase.Name
                Return IO.Path.GetFileNameWithoutExtension(res)
            End Get
        End Property
    End Class

    Public Class ReportDefinition
        Private ReadOnly m_sections As New Sections()

        Public ReadOnly Property Sections As Sections
            Get
                Return m_sections
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The bands of a report, by position. No design is loaded, so a band is made the first
    ''' time its position is asked for.
    ''' </summary>
    Public Class Sections
        Private ReadOnly m_items As New List(Of Section)

        Default Public ReadOnly Property Item(index As Integer) As Section
            Get
                ' Positions past the end add new sections instead of throwing for an index out of
                ' range.
                If index < 0 Then Throw New ArgumentOutOfRangeException(NameOf(index))
                While m_items.Count <= index
                    m_items.Add(New Section("Section" & (m_items.Count + 1).ToString(CultureInfo.InvariantCulture)))
                End While
                Return m_items(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return m_items.Count
            End Get
        End Property
    End Class

    Public Class Section
        Friend Sub New(name As String)
            Me.Name = name
        End Sub

        Public ReadOnly Property Name As String
        ''' <summary>
        ''' SuppressSection is only stored, and nothing here reads it, so setting it hides nothing
        ''' from the grid, text or print output.
        ''' </summary>
        Public Property SuppressSection As Boolean
    End Class

    Public Class DataDefinition
        Private ReadOnly m_parameterFields As New ParameterFields()

        Public ReadOnly Property ParameterFields As ParameterFields
            Get
                Return m_parameterFields
            End Get
        End Property
    End Class

    ''' <summary>Sub-reports by position; with no design, one is made the first time its position is asked for.</summary>
    Public Class Subreports
        Private ReadOnly m_items As New List(Of ReportDocument)

        Default Public ReadOnly Property Item(index As Integer) As ReportDocument
            Get
                If index < 0 Then Throw New ArgumentOutOfRangeException(NameOf(index))
                ' Positions past the end add empty sub-reports rather than throwing for an index
                ' out of range.
                While m_items.Count <= index
                    m_items.Add(New ReportDocument())
                End While
                Return m_items(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return m_items.Count
            End Get
        End Property

        Friend Function ByName(name As String) As ReportDocument
            For Each d In m_items
                If String.Equals(d.m_subreportName, name, StringComparison.OrdinalIgnoreCase) Then Return d
            Next
            ' A sub-report first reached by position and not yet named takes the name.
            For Each d In m_items
                If d.m_subreportName Is Nothing Then d.m_subreportName = name : Return d
            Next
            Dim doc As New ReportDocument() With {.m_subreportName = name}
            m_items.Add(doc)
            Return doc
        End Function

        Friend Sub Clear()
            m_items.Clear()
        End Sub
    End Class

    ''' <summary>Turns a report document's parameters and rows into text.</summary>
    Friend Module ReportText

        Friend Function ParameterLines(doc As ReportDocument) As List(Of String)
            Dim lines As New List(Of String)
            For Each f As ParameterField In doc.DataDefinition.ParameterFields
                lines.Add(f.ParameterFieldName & ": " & f.ToString())
            Next
            Return lines
        End Function

        Friend Function CellText(value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            If TypeOf value Is Date Then
                Dim d = DirectCast(value, Date)
                If d.TimeOfDay = TimeSpan.Zero Then Return d.ToString("d", CultureInfo.CurrentCulture)
            End If
            Return Convert.ToString(value, CultureInfo.CurrentCulture)
        End Function

        Private Function Tables(doc As ReportDocument) As List(Of KeyValuePair(Of String, DataTable))
            Dim result As New List(Of KeyValuePair(Of String, DataTable))
            If doc.DataSource IsNot Nothing Then result.Add(New KeyValuePair(Of String, DataTable)(doc.Name, doc.DataSource))
            For i = 0 To doc.Subreports.Count - 1
                Dim sr = doc.Subreports(i)
                If sr.DataSource IsNot Nothing Then result.Add(New KeyValuePair(Of String, DataTable)(If(sr.m_subreportName, "Subreport " & (i + 1).ToString(CultureInfo.InvariantCulture)), sr.DataSource))
            Next
            Return result
        End Function

        Private Function CsvField(s As String) As String
            If s.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then Return """" & s.Replace("""", """""") & """"
            Return s
        End Function

        Friend Function ToCsv(doc As ReportDocument) As String
            Dim sb As New StringBuilder()
            For Each line In ParameterLines(doc)
                sb.AppendLine(CsvField(line))
            Next
            For Each t In Tables(doc)
                If sb.Length > 0 Then sb.AppendLine()
                Dim table = t.Value
                Dim header As New List(Of String)
                For Each c As DataColumn In table.Columns
                    header.Add(CsvField(c.ColumnName))
                Next
                sb.AppendLine(String.Join(",", header))
                For Each r As DataRow In table.Rows
                    If r.RowState = DataRowState.Deleted Then Continue For
                    Dim cells As New List(Of String)
                    For Each c As DataColumn In table.Columns
                        cells.Add(CsvField(CellText(r(c))))
                    Next
                    sb.AppendLine(String.Join(",", cells))
                Next
            Next
            Return sb.ToString()
        End Function

        Friend Function ToPlainText(doc As ReportDocument) As String
            Dim sb As New StringBuilder()
            sb.AppendLine(doc.Name)
            For Each line In ParameterLines(doc)
                sb.AppendLine(line)
            Next
            For Each t In Tables(doc)
                Dim table = t.Value
                Dim rows As New List(Of String())
                Dim header(table.Columns.Count - 1) As String
                For i = 0 To table.Columns.Count - 1
                    header(i) = table.Columns(i).ColumnName
                Next
                rows.Add(header)
                For Each r As DataRow In table.Rows
                    If r.RowState = DataRowState.Deleted Then Continue For
                    Dim cells(table.Columns.Count - 1) As String
                    For i = 0 To table.Columns.Count - 1
                        cells(i) = CellText(r(i))
                    Next
                    rows.Add(cells)
                Next
                Dim widths(table.Columns.Count - 1) As Integer
                For Each cells In rows
                    For i = 0 To cells.Length - 1
                        widths(i) = Math.Max(widths(i), cells(i).Length)
                    Next
                Next
                sb.AppendLine()
                If t.Key <> doc.Name Then sb.AppendLine(t.Key)
                For n = 0 To rows.Count - 1
                    Dim cells = rows(n)
                    Dim parts(cells.Length - 1) As String
                    For i = 0 To cells.Length - 1
                        parts(i) = cells(i).PadRight(widths(i))
                    Next
                    sb.AppendLine(String.Join("  ", parts).TrimEnd())
                    If n = 0 Then
                        Dim rules(cells.Length - 1) As String
                        For i = 0 To cells.Length - 1
                            rules(i) = New String("-"c, widths(i))
                        Next
                        sb.AppendLine(String.Join("  ", rules))
                    End If
                Next
                sb.AppendLine((rows.Count - 1).ToString(CultureInfo.InvariantCulture) & " row(s)")
            Next
            Return sb.ToString()
        End Function
    End Module

End Namespace

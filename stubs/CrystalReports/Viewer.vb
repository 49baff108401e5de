' Stands in for CrystalDecisions.Windows.Forms.CrystalReportViewer (Crystal Reports runtime).
' Instead of a rendered page it shows the report's parameter values as a header and its rows
' (and any sub-report rows) in grids, with Print, Export and Refresh buttons.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.[Shared]

Namespace CrystalDecisions.Windows.Forms

    Public Enum ToolPanelViewType
        None = 0
        GroupTree = 1
        ParameterPanel = 2
    End Enum

    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly m_toolbar As New ToolStrip()
        Private ReadOnly m_btnPrint As New ToolStripButton("Print")
        Private ReadOnly m_btnExport As New ToolStripButton("Export")
        Private ReadOnly m_btnRefresh As New ToolStripButton("Refresh")
        Private ReadOnly m_btnZoomIn As New ToolStripButton("Zoom +")
        Private ReadOnly m_btnZoomOut As New ToolStripButton("Zoom -")
        Private ReadOnly m_header As New Label()
        Private ReadOnly m_tabs As New TabControl()
        Private ReadOnly m_status As New StatusStrip()
        Private ReadOnly m_statusText As New ToolStripStatusLabel()
        Private m_reportSource As Object
        Private m_document As ReportDocument
        Private m_zoom As Integer = 100

        Public Sub New()
            m_toolbar.Items.AddRange(New ToolStripItem() {m_btnPrint, m_btnExport, m_btnRefresh, m_btnZoomIn, m_btnZoomOut})
            m_toolbar.Dock = DockStyle.Top
            m_header.Dock = DockStyle.Top
            m_header.AutoSize = False
            m_header.Height = 0
            m_header.Padding = New Padding(4)
            m_tabs.Dock = DockStyle.Fill
            m_status.Items.Add(m_statusText)
            m_status.Dock = DockStyle.Bottom
            Controls.Add(m_tabs)
            Controls.Add(m_header)
            Controls.Add(m_toolbar)
            Controls.Add(m_status)
            AddHandler m_btnPrint.Click, Sub() PrintReport()
            AddHandler m_btnExport.Click, Sub() ExportReport()
            AddHandler m_btnRefresh.Click, Sub() Refresh()
            AddHandler m_btnZoomIn.Click, Sub() Zoom(m_zoom + 25)
            AddHandler m_btnZoomOut.Click, Sub() Zoom(m_zoom - 25)
        End Sub

        ''' <summary>A ReportDocument, or an ICachedReport whose CreateReport gives one.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property ReportSource As Object
            Get
                Return m_reportSource
            End Get
            Set(value As Object)
                ' A string, which Crystal Reports would load as a report file path, gives no
                ' document here, so nothing is shown.
                m_reportSource = value
                If TypeOf value Is ICachedReport Then
                    m_document = DirectCast(value, ICachedReport).CreateReport()
                Else
                    m_document = TryCast(value, ReportDocument)
                End If
                ShowReport()
            End Set
        End Property

        ''' <summary>Parameter values handed to the report when it is shown.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property ParameterFieldInfo As ParameterFields

        ''' <summary>
        ''' These settings are only stored, and nothing here reads them, so selection formulas,
        ''' group tree, tool panel, close button and logo have no effect.
        ''' </summary>
        Public Property ActiveViewIndex As Integer = -1
        Public Property SelectionFormula As String = ""
        Public Property ViewTimeSelectionFormula As String = ""
        Public Property DisplayGroupTree As Boolean
        Public Property ToolPanelView As ToolPanelViewType = ToolPanelViewType.None
        Public Property ShowGroupTreeButton As Boolean
        Public Property ShowCloseButton As Boolean
        Public Property ShowLogo As Boolean

        Public Property DisplayToolbar As Boolean
            Get
                Return m_toolbar.Visible
            End Get
            Set(value As Boolean)
                m_toolbar.Visible = value
            End Set
        End Property

        Public Property DisplayStatusBar As Boolean
            Get
                Return m_status.Visible
            End Get
            Set(value As Boolean)
                m_status.Visible = value
            End Set
        End Property

        Public Property ShowPrintButton As Boolean
            Get
                Return m_btnPrint.Visible
            End Get
            Set(value As Boolean)
                m_btnPrint.Visible = value
            End Set
        End Property

        Public Property ShowExportButton As Boolean
            Get
                Return m_btnExport.Visible
            End Get
            Set(value As Boolean)
                m_btnExport.Visible = value
            End Set
        End Property

        Public Property ShowRefreshButton As Boolean
            Get
                Return m_btnRefresh.Visible
            End Get
            Set(value As Boolean)
                m_btnRefresh.Visible = value
            End Set
        End Property

        Public Property ShowZoomButton As Boolean
            Get
                Return m_btnZoomIn.Visible
            End Get
            Set(value As Boolean)
                m_btnZoomIn.Visible = value
                m_btnZoomOut.Visible = value
            End Set
        End Property

        ''' <summary>Scales the grid text to this percentage (25 to 400).</summary>
        Public Sub Zoom(zoomLevel As Integer)
            ' Crystal Reports takes 1 as page width and 2 as whole page; here they are clamped to
            ' 25 percent like any other low value.
            m_zoom = Math.Max(25, Math.Min(400, zoomLevel))
            Dim size = Font.SizeInPoints * m_zoom / 100.0F
            For Each page As TabPage In m_tabs.TabPages
                For Each c As Control In page.Controls
                    c.Font = New Font(Font.FontFamily, size)
                Next
            Next
            m_statusText.Text = StatusText()
        End Sub

        ''' <summary>Shows the report again from its current rows and parameter values.</summary>
        Public Overrides Sub Refresh()
            ' Nothing is queried again; it only redraws the rows and parameter values already
            ' held.
            ShowReport()
            MyBase.Refresh()
        End Sub

        Private Sub ShowReport()
            m_tabs.TabPages.Clear()
            If m_document Is Nothing Then
                m_header.Text = ""
                m_header.Height = 0
                m_statusText.Text = ""
                Return
            End If
            If ParameterFieldInfo IsNot Nothing Then
                For Each f As ParameterField In ParameterFieldInfo
                    If f.CurrentValues.Count > 0 Then
                        ' Only the first value of each field is passed on.
                        m_document.SetParameterValue(f.ParameterFieldName, DirectCast(f.CurrentValues(0), ParameterDiscreteValue).Value)
                    End If
                Next
            End If
            Dim lines As New List(Of String) From {m_document.Name}
            lines.AddRange(ReportText.ParameterLines(m_document))
            m_header.Text = String.Join(Environment.NewLine, lines)
            m_header.Height = TextRenderer.MeasureText(m_header.Text, m_header.Font).Height + m_header.Padding.Vertical + 4
            AddGrid(m_document.Name, m_document.DataSource)
            For i = 0 To m_document.Subreports.Count - 1
                Dim sr = m_document.Subreports(i)
                AddGrid(If(sr.m_subreportName, "Subreport " & (i + 1).ToString()), sr.DataSource)
            Next
            Zoom(m_zoom)
        End Sub

        Private Sub AddGrid(title As String, table As DataTable)
            If table Is Nothing Then Return
            Dim grid As New DataGridView() With {
                .Dock = DockStyle.Fill,
                .ReadOnly = True,
                .AllowUserToAddRows = False,
                .AllowUserToDeleteRows = False,
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells,
                .DataSource = table}
            Dim page As New TabPage(title)
            page.Controls.Add(grid)
            m_tabs.TabPages.Add(page)
        End Sub

        Private Function StatusText() As String
            If m_document Is Nothing OrElse m_document.DataSource Is Nothing Then Return ""
            Return m_document.DataSource.Rows.Count.ToString() & " row(s)   Zoom " & m_zoom.ToString() & "%"
        End Function

        Private Sub PrintReport()
            If m_document Is Nothing Then Return
            Try
                ' The Print button sends one uncollated copy of all pages straight to the default
                ' printer, with no print dialog.
                m_document.PrintToPrinter(1, False, 0, 0)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Print", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        Private Sub ExportReport()
            If m_document Is Nothing Then Return
            Using dlg As New SaveFileDialog()
                ' Only CSV and plain text are offered, not the real viewer's range of export
                ' formats.
                dlg.Filter = "CSV file (*.csv)|*.csv|Text file (*.txt)|*.txt"
                dlg.FileName = m_document.Name
                If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
                Try
                    Dim fmt = If(dlg.FilterIndex = 1, ExportFormatType.CharacterSeparatedValues, ExportFormatType.Text)
                    m_document.ExportToDisk(fmt, dlg.FileName)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Export", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End Using
        End Sub
    End Class

End Namespace

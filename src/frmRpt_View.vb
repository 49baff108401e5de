''' <summary>
''' The report viewer that every Print button and report opens: the caller sets
''' crvReport.ReportSource (and ParameterFieldInfo) to a report it has filled, then shows it.
''' </summary>
Public Class frmRpt_View
End Class

' Makes rptSls_POSPerItem available to a Crystal Reports cache through ICachedReport: the cache
' reads the hard-coded policy properties and calls CreateReport to get report instances. Because
' every setter drops its value, a subclass override is the only way to alter the policy.
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource

<Global.System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.[Shared].ExportOptions), "report.bmp")>  _
Public Class CachedrptSls_POSPerItem
    Inherits Component
    Implements ICachedReport

#Region " Component Designer Generated Code "

    Public Sub New()
        MyBase.New
    End Sub

    Public Overridable Overloads Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return true
        End Get
        Set(ByVal value As Boolean)
            'Do nothing
        End Set
    End Property

    Public Overridable Overloads Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return false
        End Get
        Set(ByVal value As Boolean)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Uses the same CachedReportConstants timeout as the other cached report wrappers.
    ''' </summary>
    Public Overridable Overloads Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' A new report is made per call, and copying Site places it in this component's container
    ''' context.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rpt As rptSls_POSPerItem = New rptSls_POSPerItem
        rpt.Site = Site
        Return rpt
    End Function

    ''' <summary>
    ''' Returns Nothing for any request, so no request-specific key is supplied.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.[Shared].RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing
        Return key
    End Function

#End Region

End Class

Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports System.ComponentModel
Imports System.Drawing.Design

''' <summary>
''' Supplies the report class rptTrn_Waste to Crystal Reports caching through the ICachedReport
''' interface. Callers read the three properties to decide whether and how long to cache, and call
''' CreateReport whenever a fresh report instance is needed. Each property getter returns a fixed
''' value and each setter discards its argument, so changing the settings means editing or
''' overriding the getters.
''' </summary>
<ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedrptTrn_Waste
    Inherits Component
    Implements ICachedReport

    Public Sub New()
        MyBase.New
    End Sub

    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            ' Always True, because the setter below is empty and assigning False has no effect.
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            ' Database logon info is not shared between cached instances.
            Return False
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            ' The value comes from a shared constant, so every instance reports the same timeout
            ' regardless of assignments.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
        End Set
    End Property

    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rptDoc As rptTrn_Waste

        ' A new report is built on every call, and nothing here keeps or reuses earlier instances.
        rptDoc = New rptTrn_Waste
        ' The new report takes this component's site, so it sees the same container services.
        rptDoc.Site = Site
        CreateReport = rptDoc

    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        ' Returning Nothing supplies no customized cache key.
        Dim key As String = Nothing
        GetCustomizedCacheKey = key
    End Function

End Class

' Wraps the rptDANFEP2 report as a component that can be dropped on a designer, giving a caching
' report source a new report object and fixed caching settings.
Imports System.ComponentModel
Imports System.Drawing

<ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedrptDANFEP2
    Inherits Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        ' Each call constructs a separate rptDANFEP2 rather than reusing an earlier one.
        Dim reportObj as New rptDANFEP2()
        ' Copies this component's Site, which is Nothing outside a container, onto the report so
        ' both share the same design-time site.
        reportObj.Site = Site
        CreateReport = reportObj
    End Function

    <Browsable(False)> _
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            ' Always True, because the setter below ignores whatever is assigned.
            Return True
        End Get
        Set
        End Set
    End Property

    <Browsable(False)> _
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            ' Logon sharing stays off; the empty setter leaves this False after any assignment.
            Return False
        End Get
        Set
        End Set
    End Property

    <Browsable(False)> _
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' Always the library's default timeout, since assigned values are discarded.
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
        End Set
    End Property

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String
        ' Nothing is returned for every request, because the request context is never consulted
        ' when choosing the key.
        key = Nothing

        Return key
    End Function

End Class

' Wraps the rptECF_MapaResumoSUB report as a component that can be dropped on a designer, giving a
' caching report source a new report object together with fixed caching settings.
Imports System.ComponentModel
Imports System.Drawing

<ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedrptECF_MapaResumoSUB
    Inherits Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        ' A fresh rptECF_MapaResumoSUB is created per call, so no instance is handed out twice by
        ' this method.
        Dim reportObj as New rptECF_MapaResumoSUB()
        ' Gives the report this component's Site, which is Nothing when unsited, so it shares the
        ' wrapper's design-time site.
        reportObj.Site = Site
        CreateReport = reportObj
    End Function

    <Browsable(False)> _
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            ' Assignments are dropped by the empty setter, so this is always True.
            Return True
        End Get
        Set
        End Set
    End Property

    <Browsable(False)> _
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            ' Always False, since setting the property has no effect.
            Return False
        End Get
        Set
        End Set
    End Property

    <Browsable(False)> _
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' Hands back the library's default timeout constant regardless of any value assigned.
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
        End Set
    End Property

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String
        ' The key is left as Nothing and the request is not inspected, so all requests get the
        ' same customized key.
        key = Nothing

        Return key
    End Function

End Class

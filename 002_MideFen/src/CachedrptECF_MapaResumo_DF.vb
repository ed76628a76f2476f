' Wraps the rptECF_MapaResumo_DF report as a component that can be dropped on a designer,
' supplying a caching report source with a new report object and fixed caching settings.
Imports System.ComponentModel
Imports System.Drawing

<ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedrptECF_MapaResumo_DF
    Inherits Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        ' Every call produces its own rptECF_MapaResumo_DF instance instead of returning a stored
        ' one.
        Dim reportObj as New rptECF_MapaResumo_DF()
        ' Shares this component's Site with the report; the value is Nothing when the component
        ' has not been sited.
        reportObj.Site = Site
        CreateReport = reportObj
    End Function

    <Browsable(False)> _
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            ' Fixed at True, because the setter below does not store anything.
            Return True
        End Get
        Set
        End Set
    End Property

    <Browsable(False)> _
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            ' Stays False after any assignment, since the setter is empty.
            Return False
        End Get
        Set
        End Set
    End Property

    <Browsable(False)> _
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' Reports the library's default cache timeout; a value set from outside is not kept.
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
        End Set
    End Property

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String
        ' The request context goes unused and Nothing is returned, so the customized key is the
        ' same for every request.
        key = Nothing

        Return key
    End Function

End Class

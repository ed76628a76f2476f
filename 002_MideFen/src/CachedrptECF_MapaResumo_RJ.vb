' Wraps the rptECF_MapaResumo_RJ report as a component that can be dropped on a designer, handing
' a caching report source a new report object along with fixed caching settings.
Imports System.ComponentModel
Imports System.Drawing

<ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedrptECF_MapaResumo_RJ
    Inherits Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        ' Constructs a separate rptECF_MapaResumo_RJ each time, so repeated calls never return the
        ' same object.
        Dim reportObj as New rptECF_MapaResumo_RJ()
        ' Carries over this component's Site, which is Nothing when the component is not sited, so
        ' the report uses the same design-time site.
        reportObj.Site = Site
        CreateReport = reportObj
    End Function

    <Browsable(False)> _
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            ' Always True; the empty setter throws away assigned values.
            Return True
        End Get
        Set
        End Set
    End Property

    <Browsable(False)> _
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            ' The logon-sharing answer is always False because assignments are not stored.
            Return False
        End Get
        Set
        End Set
    End Property

    <Browsable(False)> _
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' Returns the library's default timeout, ignoring anything assigned through the
            ' setter.
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
        End Set
    End Property

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String
        ' No part of the request is read and the key remains Nothing, giving one identical
        ' customized key for all requests.
        key = Nothing

        Return key
    End Function

End Class

' Wraps the rptDANFE2 report as a component that can be dropped on a designer, handing a caching
' report source a new report object plus fixed caching settings.
Imports System.ComponentModel
Imports System.Drawing

<ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedrptDANFE2
    Inherits Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        ' A new rptDANFE2 is built on every call, so each caller gets its own instance.
        Dim reportObj as New rptDANFE2()
        ' Passes on this component's Site, which is Nothing when the component is not sited, so
        ' the report sees the same design-time site as its wrapper.
        reportObj.Site = Site
        CreateReport = reportObj
    End Function

    <Browsable(False)> _
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            ' The empty setter below discards assigned values, so this always answers True.
            Return True
        End Get
        Set
        End Set
    End Property

    <Browsable(False)> _
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            ' Fixed at False; assignments are ignored because the setter does nothing.
            Return False
        End Get
        Set
        End Set
    End Property

    <Browsable(False)> _
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' Returns the library's default cache timeout whatever value is assigned.
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
        End Set
    End Property

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String
        ' The request argument is never read and the key stays Nothing, so every request gets the
        ' same customized key.
        key = Nothing

        Return key
    End Function

End Class

' Lets the Crystal Reports report cache create and keep rptNFe_Entr_Val reports through the
' ICachedReport interface. The cache asks this component whether to cache, for how long and under
' which key, and it calls CreateReport whenever it needs a report instance. Every answer is fixed:
' each property setter discards its value, and the key function always returns Nothing.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.ComponentModel

''' <summary>
''' The toolbox icon is the report.bmp resource, looked up next to the ExportOptions type.
''' </summary>
<ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedrptNFe_Entr_Val
    Inherits Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    Public Overridable Function CreateReport() As ReportDocument _
           Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport

        Dim rptDoc As rptNFe_Entr_Val = New rptNFe_Entr_Val()
        ' The new report gets this component's Site, which stays Nothing unless the component was
        ' placed in a container such as a form.
        rptDoc.Site = Me.Site

        Return rptDoc

    End Function

    <Browsable(False)> _
    <DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Overridable Property IsCacheable() As Boolean _
           Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            ' Always True, so the cache may keep copies; the empty setter makes assignments have
            ' no effect.
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    <Browsable(False)> _
    <DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
  Public Overridable Property ShareDBLogonInfo() As Boolean _
         Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            ' False tells the cache not to share database logon information between cached copies.
            Return False
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    <Browsable(False)> _
    <DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Overridable Property CacheTimeOut() As TimeSpan _
           Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
        End Set
    End Property

    Public Overridable Function GetCustomizedCacheKey(ByVal request As  _
           CrystalDecisions.Shared.RequestContext) As String _
           Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String
        ' The following is the code used by default in SAP BusinessObjects
        ' software. Modify this function if you want to change which reports
        ' share cache instances.
        key = Nothing
        ' Returning Nothing gives no custom key, so the caching layer's own key decides which
        ' requests share a cached copy.
        Return key
    End Function


End Class

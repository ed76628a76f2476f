' Defines the rptNFe_Grupo_Pagamentos report class, backed by an embedded .rpt layout, and a
' component through which the Crystal Reports report cache obtains instances of it. The report
' class returns fixed resource names and maps five named section properties onto positions in the
' loaded layout. The caching component reports fixed cache settings, and each CreateReport call
' creates an independent report object. Nothing is shared between calls or between the two
' classes.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.ComponentModel

Public Class rptNFe_Grupo_Pagamentos
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            ' This is the layout file name without the namespace. Like every overridden property
            ' in this class, its setter drops the value.
            Return "rptNFe_Grupo_Pagamentos.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property


    Public Overrides Property NewGenerator() As Boolean
        Get
            ' Always True; assignments are ignored.
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            ' Has to equal the embedded resource name, MideFen prefix included. A renamed
            ' namespace or .rpt file stops the report from loading.
            Return "MideFen.rptNFe_Grupo_Pagamentos.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property


    ''' <summary>
    ''' These attributes keep the property out of the property grid and out of designer
    ''' serialization.
    ''' </summary>
    <Browsable(False)> _
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As Section
        Get
            ' Properties map to section positions, not to the digit in their names. Section3 is
            ' index 0, Section1 is 1, Section5 is 2, Section4 is 3 and Section2 is 4. A layout
            ' with fewer than five sections, or with sections moved in the .rpt, gives different
            ' results.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

End Class

''' <summary>
''' The toolbox bitmap is the report.bmp resource found alongside the ExportOptions type.
''' </summary>
<ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedrptNFe_Grupo_Pagamentos
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    <Browsable(False)> _
    <DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Overridable Property IsCacheable() As Boolean _
           Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            ' Caching stays enabled whatever is assigned, because the setter is empty.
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
            ' False: cached copies do not share database logon information, and the setter cannot
            ' change that.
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
            ' The library's default cache lifetime is always returned.
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
        End Set
    End Property


    Public Overridable Function CreateReport() As ReportDocument _
           Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport

        Dim rptDoc As rptNFe_Grupo_Pagamentos = New rptNFe_Grupo_Pagamentos()
        ' A fresh report is built per call. It receives this component's Site, which is Nothing
        ' when the component has no container.
        rptDoc.Site = Me.Site

        Return rptDoc

    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As  _
           CrystalDecisions.Shared.RequestContext) As String _
           Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String
        ' The following is the code used by default in SAP BusinessObjects
        ' software. Modify this function if you want to change which reports
        ' share cache instances.
        key = Nothing
        ' Nothing means no custom key is supplied, leaving the grouping of cached copies to the
        ' caching layer.
        Return key
    End Function
End Class

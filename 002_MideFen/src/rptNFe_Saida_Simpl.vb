' Defines the rptNFe_Saida_Simpl report class, whose layout is an embedded .rpt resource, and a
' component that gives the Crystal Reports report cache new instances of it. The report class
' returns fixed resource names and exposes five layout sections by their index. The caching
' component returns constant cache settings and creates an independent report on every
' CreateReport call. No state is kept between calls or shared by the two classes.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel

Public Class rptNFe_Saida_Simpl
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            ' This is the layout file name alone. Its setter, like those of the other overrides in
            ' this class, discards what it is given.
            Return "rptNFe_Saida_Simpl.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property


    Public Overrides Property NewGenerator() As Boolean
        Get
            ' True no matter what is assigned.
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            ' Must match the embedded resource name, MideFen namespace included. Changing the
            ' namespace or the .rpt file name breaks loading.
            Return "MideFen.rptNFe_Saida_Simpl.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property


    ''' <summary>
    ''' These attributes keep the property out of the property grid and out of designer
    ''' serialization.
    ''' </summary>
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    <Browsable(False)> _
    Public ReadOnly Property Section3() As Section
        Get
            ' Names and indices differ. Section3 reads position 0, Section1 reads 1, Section5
            ' reads 2, Section4 reads 3 and Section2 reads 4. The .rpt must therefore contain at
            ' least five sections, and reordering them there changes which section each property
            ' yields.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property


    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    <Browsable(False)> _
    Public ReadOnly Property Section1() As Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property


    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    <Browsable(False)> _
    Public ReadOnly Property Section5() As Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property


    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    <Browsable(False)> _
    Public ReadOnly Property Section4() As Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property


    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    <Browsable(False)> _
    Public ReadOnly Property Section2() As Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

End Class

''' <summary>
''' The toolbox icon is loaded from the report.bmp resource beside the ExportOptions type.
''' </summary>
<ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedrptNFe_Saida_Simpl
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    <Browsable(False)> _
    <DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Overridable Property IsCacheable() As Boolean _
           Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            ' The report is always cacheable; assignments to this property do nothing.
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
            ' Cached copies never share database logon information, since the False cannot be
            ' overwritten.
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
            ' The unqualified CachedReportConstants depends on the Imports of
            ' CrystalDecisions.ReportSource above. The library's default lifetime is returned
            ' whatever TimeSpan is assigned.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
        End Set
    End Property


    Public Overridable Function CreateReport() As ReportDocument _
           Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport

        Dim rptDoc As rptNFe_Saida_Simpl = New rptNFe_Saida_Simpl()
        ' A new report is made per call and given this component's Site, which is Nothing if the
        ' component is not in a container.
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
        ' Returning Nothing leaves the cache key to the caching layer's default.
        Return key
    End Function

End Class

' Defines the rptSAT_MapaResumo report class, backed by an embedded .rpt layout that includes a
' group, and a component through which the Crystal Reports report cache creates instances of it.
' The report class returns fixed resource names and exposes eight layout sections by position,
' including one group header, one group footer and a second report footer. The caching component
' returns constant cache settings and builds a separate report on each CreateReport call, so no
' state is shared.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.ComponentModel

Public Class rptSAT_MapaResumo
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            ' This is the .rpt file name without namespace. The setter here, as in every
            ' overridden property of this class, ignores its value.
            Return "rptSAT_MapaResumo.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property


    Public Overrides Property NewGenerator() As Boolean
        Get
            ' Always True; setting it has no effect.
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            ' Has to equal the embedded resource name, including the MideFen namespace. A renamed
            ' namespace or .rpt file stops loading.
            Return "MideFen.rptSAT_MapaResumo.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property


    ''' <summary>
    ''' These attributes hide the property from the property grid and from designer serialization.
    ''' </summary>
    <Browsable(False)> _
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As Section
        Get
            ' Section3 is position 0 in ReportDefinition.Sections. The digits in these property
            ' names are not positions, so each property depends on the section order in the .rpt.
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


    ''' <summary>
    ''' The group header sits at index 2, so Section5 at index 3 falls between it and the group
    ''' footer at index 4. Adding or removing a group in the layout shifts every later index.
    ''' </summary>
    <Browsable(False)> _
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection1() As Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection1() As Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As Section
        Get
            ' Because of the group sections, Section4 sits at index 5 here, compared with index 3
            ' in this program's reports that have no group.
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property ReportFooterSection2() As Section
        Get
            ' This second report footer at index 6 lies between Section4 and Section2. The layout
            ' must have all eight sections for index 7 below to exist.
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As Section
        Get
            Return Me.ReportDefinition.Sections(7)
        End Get
    End Property

End Class

''' <summary>
''' The toolbox icon comes from the report.bmp resource next to the ExportOptions type.
''' </summary>
<ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedrptSAT_MapaResumo
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    <Browsable(False)> _
    <DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Overridable Property IsCacheable() As Boolean _
           Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            ' The cache may always keep copies; the empty setter blocks any change.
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
            ' Database logon information is not shared across cached copies, and assignments
            ' cannot alter that.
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

        Dim rptDoc As rptSAT_MapaResumo = New rptSAT_MapaResumo()
        ' Each call yields a new report carrying this component's Site, which is Nothing outside a
        ' container.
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
        ' Nothing means no custom key, so the caching layer's own key decides which requests share
        ' a cached report.
        Return key
    End Function
End Class

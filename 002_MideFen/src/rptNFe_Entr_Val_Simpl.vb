Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel

Public Class rptNFe_Entr_Val_Simpl
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            ' This is the bare file name of the layout. The setter ignores assignments, so this
            ' property and the other overridden ones here always return their literals.
            Return "rptNFe_Entr_Val_Simpl.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property


    Public Overrides Property NewGenerator() As Boolean
        Get
            ' Fixed at True; the empty setter means no caller can change it.
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            ' Must match the embedded resource name, including the MideFen namespace. Renaming the
            ' namespace or the .rpt file breaks loading.
            Return "MideFen.rptNFe_Entr_Val_Simpl.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property


    ''' <summary>
    ''' These attributes hide the property from the property grid and keep the designer from
    ''' serializing it.
    ''' </summary>
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    <Browsable(False)> _
    Public ReadOnly Property Section3() As Section
        Get
            ' The number in each section property's name is not its position. Section3 reads index
            ' 0, Section1 reads 1, Section5 reads 2, Section4 reads 3 and Section2 reads 4 of
            ' ReportDefinition.Sections. The layout therefore needs at least five sections, and
            ' reordering sections in the .rpt changes which one each property returns.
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
''' The toolbox icon comes from the report.bmp resource beside the ExportOptions type.
''' </summary>
<ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedrptNFe_Entr_Val_Simpl
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    <Browsable(False)> _
    <DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Overridable Property IsCacheable() As Boolean _
           Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            ' The cache may always keep copies of this report; the setter cannot turn this off.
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
            ' Database logon information is not shared between cached copies, whatever value is
            ' assigned.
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
            ' CachedReportConstants resolves through the Imports of CrystalDecisions.ReportSource
            ' at the top of the file. The library's default lifetime is returned regardless of any
            ' TimeSpan assigned.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
        End Set
    End Property


    Public Overridable Function CreateReport() As ReportDocument _
           Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport

        Dim rptDoc As rptNFe_Entr_Val_Simpl = New rptNFe_Entr_Val_Simpl()
        ' Each call builds a new report and hands it this component's Site, which is Nothing until
        ' the component sits in a container.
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
        ' With Nothing as the key, the caching layer picks its own key for grouping requests.
        Return key
    End Function

End Class

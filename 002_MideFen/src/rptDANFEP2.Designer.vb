Imports System.ComponentModel

Public Class rptDANFEP2
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "rptDANFEP2.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return true
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "MideFen.rptDANFEP2.rpt"
        End Get
        Set(ByVal value As String)
            'Do nothing
        End Set
    End Property

    '''<summary>
    '''Gets a Section object.
    '''</summary>
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
        Browsable(false)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    '''<summary>
    '''Gets a Section object.
    '''</summary>
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
        Browsable(false)> _
    Public ReadOnly Property Section6() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    '''<summary>
    '''Gets a Section object.
    '''</summary>
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
        Browsable(false)> _
    Public ReadOnly Property GroupHeaderSection3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    '''<summary>
    '''Gets a Section object.
    '''</summary>
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
        Browsable(false)> _
    Public ReadOnly Property Section8() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    '''<summary>
    '''Gets a Section object.
    '''</summary>
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
        Browsable(false)> _
    Public ReadOnly Property GroupHeaderSection5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    '''<summary>
    '''Gets a Section object.
    '''</summary>
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
        Browsable(false)> _
    Public ReadOnly Property GroupHeaderSection4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property

    '''<summary>
    '''Gets a Section object.
    '''</summary>
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
        Browsable(false)> _
    Public ReadOnly Property GroupHeaderSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property

    '''<summary>
    '''Gets a Section object.
    '''</summary>
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
        Browsable(false)> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(7)
        End Get
    End Property

    '''<summary>
    '''Gets a Section object.
    '''</summary>
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
        Browsable(false)> _
    Public ReadOnly Property DetailSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(8)
        End Get
    End Property

    '''<summary>
    '''Gets a Section object.
    '''</summary>
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
        Browsable(false)> _
    Public ReadOnly Property DetailSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(9)
        End Get
    End Property

    '''<summary>
    '''Gets a Section object.
    '''</summary>
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
        Browsable(false)> _
    Public ReadOnly Property Section9() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(10)
        End Get
    End Property

    '''<summary>
    '''Gets a Section object.
    '''</summary>
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
        Browsable(false)> _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(11)
        End Get
    End Property

    '''<summary>
    '''Gets a Section object.
    '''</summary>
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
        Browsable(false)> _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(12)
        End Get
    End Property
End Class

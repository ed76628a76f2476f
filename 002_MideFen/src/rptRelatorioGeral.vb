Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Typed wrappers for the embedded layouts of the General REINF, CIAP and IRPJ/CSLL reports.
''' </summary>
Public Class rptRelatorioGeral
    Inherits ReportClass

    ''' <summary>
    ''' Short layout name, fixed because the setter ignores writes.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "rptRelatorioGeral.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Constant True. Assignments leave it unchanged, as in each wrapper in this file.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "MideFen.rptRelatorioGeral.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class

''' <summary>
''' The R4020 layout wrapper. Only its two name strings distinguish it from rptRelatorioGeral.
''' </summary>
Public Class rptRelatorioGeralR4020
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rptRelatorioGeralR4020.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            ' Must match the embedded "rptRelatorioGeralR4020.rpt" under the "MideFen." prefix, or
            ' this report cannot find its layout.
            Return "MideFen.rptRelatorioGeralR4020.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class

''' <summary>
''' Wrapper for the CIAP credits layout, with the same fixed overrides.
''' </summary>
Public Class rpt_CIAP_Creditos_Apropriar
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_CIAP_Creditos_Apropriar.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "MideFen.rpt_CIAP_Creditos_Apropriar.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class

''' <summary>
''' Wrapper for the IRPJ/CSLL layout.
''' </summary>
Public Class rpt_Apuracao_IRPJ_CSLL
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_Apuracao_IRPJ_CSLL.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            ' The string cannot be changed at run time. Pointing this class at another layout
            ' means editing this getter.
            Return "MideFen.rpt_Apuracao_IRPJ_CSLL.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class

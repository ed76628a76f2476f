Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Typed wrappers for the embedded layouts of the NF-e event and referenced NF-e reports.
''' </summary>
Public Class rpt_NFEEventos_Desconhecimento_OperacaoNaoRealizada
    Inherits ReportClass

    ''' <summary>
    ''' Short layout name for this event report. It is fixed because the setter discards writes.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_NFEEventos_Desconhecimento_OperacaoNaoRealizada.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Constant True, unaffected by assignment, as in each wrapper in this file.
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
            Return "MideFen.rpt_NFEEventos_Desconhecimento_OperacaoNaoRealizada.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class

''' <summary>
''' Wrapper for the refusal event layout. Only its name strings differ from the class above.
''' </summary>
Public Class rpt_NFEEventos_Recusa
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_NFEEventos_Recusa.rpt"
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
            ' Must match the embedded "rpt_NFEEventos_Recusa.rpt" under the namespace prefix.
            Return "MideFen.rpt_NFEEventos_Recusa.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class

''' <summary>
''' First of two referenced NF-e layouts, with the same fixed overrides.
''' </summary>
Public Class rpt_NFEReferenciada2
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_NFEReferenciada2.rpt"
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
            Return "MideFen.rpt_NFEReferenciada2.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class

''' <summary>
''' Second referenced NF-e layout. It differs from rpt_NFEReferenciada2 only in its name strings.
''' </summary>
Public Class rpt_NFEReferenciada3
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_NFEReferenciada3.rpt"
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
            ' Lookup name for this layout. A mismatch with the embedded file stops it from
            ' loading.
            Return "MideFen.rpt_NFEReferenciada3.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class

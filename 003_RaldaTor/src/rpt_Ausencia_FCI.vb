Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Typed wrapper for the embedded layout of the FCI absence report shown through rptViewer.
''' </summary>
Public Class rpt_Ausencia_FCI
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_Ausencia_FCI.rpt"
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
            Return "RaldaTor.rpt_Ausencia_FCI.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class

Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Typed wrappers for the embedded layouts of the NF-e analysis reports (own ICMS, entries by value).
''' </summary>
Public Class rptNFe_AnaliseICMSProprio
    Inherits ReportClass

    ''' <summary>
    ''' Short file name of the layout. Writes are discarded, so renaming the .rpt means editing this
    ''' getter.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "rptNFe_AnaliseICMSProprio.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Fixed at True whatever is assigned. Each wrapper in this file overrides it the same way.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' The engine looks up the embedded layout by this name: the short name with the "MideFen."
    ''' prefix, e.g. "rptNFe_AnaliseICMSProprio.rpt" becomes
    ''' "MideFen.rptNFe_AnaliseICMSProprio.rpt". It must match the embedded resource's name.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "MideFen.rptNFe_AnaliseICMSProprio.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class

''' <summary>
''' Same three fixed overrides as the wrapper above. Only the two name strings differ.
''' </summary>
Public Class rptNFe_AnaliseICMSProprio_COM_OBS
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rptNFe_AnaliseICMSProprio_COM_OBS.rpt"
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
            Return "MideFen.rptNFe_AnaliseICMSProprio_COM_OBS.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class

''' <summary>
''' Another own-ICMS layout wrapper. Creating it does not load data, which the caller supplies
''' afterwards.
''' </summary>
Public Class rptNFe_AnaliseICMSProprio_COM_Agrupado_OBS
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rptNFe_AnaliseICMSProprio_COM_Agrupado_OBS.rpt"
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
            ' Renaming the embedded file without changing this string breaks the lookup of this
            ' layout.
            Return "MideFen.rptNFe_AnaliseICMSProprio_COM_Agrupado_OBS.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class

''' <summary>
''' Wrapper for the entries-by-value layout, built the same way as the three above.
''' </summary>
Public Class rptNFe_Entr_Val
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rptNFe_Entr_Val.rpt"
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
            Return "MideFen.rptNFe_Entr_Val.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class

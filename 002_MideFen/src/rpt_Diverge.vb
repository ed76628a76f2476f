Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Typed wrappers for the embedded layouts of the Divergence reports (NCM, CEST, EAN, origin, items) shown through rptViewer.
''' </summary>
Public Class rpt_Diverge_CEST
    Inherits ReportClass

    ''' <summary>
    ''' Short layout name. Writes are ignored, so each wrapper here is tied to one fixed .rpt.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_Diverge_CEST.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' True on every read. Setting it does nothing.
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
            Return "MideFen.rpt_Diverge_CEST.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class

''' <summary>
''' Variant of the CEST layout. Only the two name strings differ from rpt_Diverge_CEST.
''' </summary>
Public Class rpt_Diverge_CEST_NFC
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_Diverge_CEST_NFC.rpt"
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
            ' Prefixed twin of "rpt_Diverge_CEST_NFC.rpt". Renaming the .rpt needs both getters
            ' updated.
            Return "MideFen.rpt_Diverge_CEST_NFC.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class

''' <summary>
''' Per-product variant of the NFC layout, with the same three constant overrides.
''' </summary>
Public Class rpt_Diverge_CEST_NFC_PorProduto
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_Diverge_CEST_NFC_PorProduto.rpt"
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
            ' Lookup name for the per-product layout. A mismatch with the embedded file's name
            ' stops it from loading.
            Return "MideFen.rpt_Diverge_CEST_NFC_PorProduto.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class

''' <summary>
''' SAT counterpart of rpt_Diverge_CEST_NFC, built identically.
''' </summary>
Public Class rpt_Diverge_CEST_SAT
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_Diverge_CEST_SAT.rpt"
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
            Return "MideFen.rpt_Diverge_CEST_SAT.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class

''' <summary>
''' Per-product SAT layout wrapper.
''' </summary>
Public Class rpt_Diverge_CEST_SAT_PorProduto
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_Diverge_CEST_SAT_PorProduto.rpt"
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
            Return "MideFen.rpt_Diverge_CEST_SAT_PorProduto.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class

''' <summary>
''' EAN divergence layout wrapper.
''' </summary>
Public Class rpt_Diverge_EAN
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_Diverge_EAN.rpt"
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
            ' Resource name the engine resolves for the EAN layout. It is fixed, since the setter
            ' discards values.
            Return "MideFen.rpt_Diverge_EAN.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class

''' <summary>
''' Wrapper for the interstate items layout with totals, with the same fixed overrides.
''' </summary>
Public Class rpt_Diverge_ItensNF_InterestaduaisUso345_ComTotais
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_Diverge_ItensNF_InterestaduaisUso345_ComTotais.rpt"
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
            Return "MideFen.rpt_Diverge_ItensNF_InterestaduaisUso345_ComTotais.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class

''' <summary>
''' Items layout for referenced NF-e, with the same pattern.
''' </summary>
Public Class rpt_Diverge_ItensNF_NFEReferenciada
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_Diverge_ItensNF_NFEReferenciada.rpt"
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
            Return "MideFen.rpt_Diverge_ItensNF_NFEReferenciada.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class

''' <summary>
''' NCM divergence layout wrapper.
''' </summary>
Public Class rpt_Diverge_NCM
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_Diverge_NCM.rpt"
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
            ' Lookup name for the NCM layout: short name plus "MideFen.".
            Return "MideFen.rpt_Diverge_NCM.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class

''' <summary>
''' NFC variant of the NCM layout. Only the name strings differ.
''' </summary>
Public Class rpt_Diverge_NCM_NFC
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_Diverge_NCM_NFC.rpt"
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
            Return "MideFen.rpt_Diverge_NCM_NFC.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class

''' <summary>
''' SAT variant of the NCM layout.
''' </summary>
Public Class rpt_Diverge_NCM_SAT
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_Diverge_NCM_SAT.rpt"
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
            ' Namespace-qualified form of "rpt_Diverge_NCM_SAT.rpt".
            Return "MideFen.rpt_Diverge_NCM_SAT.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class

''' <summary>
''' Wrapper for the goods-origin divergence layout.
''' </summary>
Public Class rpt_Diverge_OrigMercadoria
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_Diverge_OrigMercadoria.rpt"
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
            ' Resource lookup name for this layout. Writes are ignored.
            Return "MideFen.rpt_Diverge_OrigMercadoria.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class

''' <summary>
''' Wrapper for the FCP external substitution layout, with the same three overrides.
''' </summary>
Public Class rpt_Diverge_Subst_Externa_FCP
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_Diverge_Subst_Externa_FCP.rpt"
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
            Return "MideFen.rpt_Diverge_Subst_Externa_FCP.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class

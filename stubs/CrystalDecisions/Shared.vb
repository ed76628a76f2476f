' Stand-in for Crystal Reports: CrystalDecisions.Shared (types the report classes name).
Namespace CrystalDecisions.Shared

    Public Class ExportOptions
    End Class

    Public Class RequestContext
    End Class

End Namespace

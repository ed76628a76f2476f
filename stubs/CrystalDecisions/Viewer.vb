' Stand-in for Crystal Reports: CrystalDecisions.Windows.Forms (the report viewer control).
' It shows an empty control: there is no renderer here.
Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.UserControl

        Public Property ActiveViewIndex As Integer
        Public Property SelectionFormula As String
        Public Property ViewTimeSelectionFormula As String
        Public Property ShowRefreshButton As Boolean
        Public Property ShowCloseButton As Boolean
        Public Property ShowGroupTreeButton As Boolean
        Public Property ShowExportButton As Boolean
        Public Property ShowPrintButton As Boolean
        Public Property DisplayGroupTree As Boolean
        Public Property ReportSource As Object
    End Class

End Namespace

' Shows a report in a Crystal Reports viewer. The caller assigns rptDocument before the viewer
' loads, and loading binds it as the report source.
Imports CrystalDecisions.CrystalReports.Engine

Public Class rptViewer
    Public rptDocument As Object

    Private Sub CrystalReportViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CrystalReportViewer.Load
        CrystalReportViewer.ShowRefreshButton = True
        CrystalReportViewer.ShowCloseButton = False
        CrystalReportViewer.ShowGroupTreeButton = False
        CrystalReportViewer.ReportSource = rptDocument
    End Sub
End Class

Public Class frmRaldaTor03Manut

    ''' <summary>
    ''' Maintenance of the audited files whose keys the audit screen lists, separated by "|".
    ''' </summary>
    Public Identificacao As String = ""
    Public ListaArquivosPKAuditoria As String = ""

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub frmRaldaTor03Manut_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblInfo.Text = "Caixa de Entrada: " & Identificacao & vbCrLf & "Arquivos: " & ListaArquivosPKAuditoria
    End Sub

End Class

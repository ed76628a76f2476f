Imports System.Windows.Forms

' frmNFServico as frmMenu opens it: the "Abertura" item of the prefeitura web service menu declares
' the competence through NFServico; Mono has no OleDb, so the program's own error box comes up.
Public Class NFServicoEventosTests

    <Fact>
    Public Sub AberturaWST_MostraOErroNaCaixaDoPrograma()
        Dim frm As New MideFen.frmNFServico
        frm.CaixaEntrada = "12345678000100"
        frm.MySettingsConnectionStringMYGASGER = ""
        frm.MySettingsConnectionStringCENTRALIZADOR = ""
        frm.ConnectionStringSPED = ""
        frm.TSPED = "N"
        frm.MySettingsEstaServidorHistorico = "N"

        Dim mensagens As New List(Of String)
        Dim fecha As New Timer With {.Interval = 200}
        AddHandler fecha.Tick, Sub()
                                   For Each aberto As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       mensagens.Add(aberto.Text)
                                       aberto.Close()
                                   Next
                               End Sub
        fecha.Start()
        frm.btnAberturaWST.PerformClick()
        fecha.Stop()
        Try
            Assert.Equal({"MENSAGEM"}, mensagens)
            Assert.Equal(Cursors.Default, frm.Cursor)
        Finally
            frm.Dispose()
        End Try
    End Sub

End Class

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

        Dim caixas = Mensagens.Durante(frm, AddressOf frm.btnAberturaWST.PerformClick)
        Try
            Assert.Equal({"MENSAGEM"}, caixas)
            Assert.Equal(Cursors.Default, frm.Cursor)
        Finally
            frm.Dispose()
        End Try
    End Sub

End Class

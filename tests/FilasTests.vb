Imports System.Windows.Forms

' The queue screen's "Falta Cadastro Produto (N)" opens frmProdutoGerarCadastro with
' ExecutarPassoGeracaoCadastroDireto: the screen runs its generation step as it opens, without a
' menu click. With no dependent inbox chosen, the step stops at its own message (caption MENSAGEM).
Public Class FilasTests

    <Fact>
    Public Sub GerarCadastroDireto_RodaOPassoAoAbrir()
        Dim frm As New MideFen.frmProdutoGerarCadastro()
        frm.ExecutarPassoGeracaoCadastroDireto = True
        Try
            Assert.Equal({"MENSAGEM"}, Mensagens.Durante(frm, AddressOf frm.Show))
        Finally
            frm.Close()
        End Try
    End Sub

End Class

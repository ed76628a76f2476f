Imports System.Windows.Forms

' The queue screen's "Falta Cadastro Produto (N)" opens frmProdutoGerarCadastro with
' ExecutarPassoGeracaoCadastroDireto: the screen runs its generation step as it opens, without a
' menu click. With no dependent inbox chosen, the step stops at its own message (caption MENSAGEM).
Public Class FilasTests

    <Fact>
    Public Sub GerarCadastroDireto_RodaOPassoAoAbrir()
        Dim frm As New MideFen.frmProdutoGerarCadastro()
        frm.ExecutarPassoGeracaoCadastroDireto = True
        Dim mensagens As New List(Of String)
        Dim fecha As New Timer With {.Interval = 200}
        AddHandler fecha.Tick, Sub()
                                   For Each aberto As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot frm).ToList()
                                       mensagens.Add(aberto.Text)
                                       aberto.Close()
                                   Next
                               End Sub
        fecha.Start()
        Try
            frm.Show()
            Application.DoEvents()
            Assert.Equal({"MENSAGEM"}, mensagens)
        Finally
            fecha.Stop()
            frm.Close()
        End Try
    End Sub

End Class

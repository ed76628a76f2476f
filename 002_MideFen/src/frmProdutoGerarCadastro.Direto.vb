Partial Public Class frmProdutoGerarCadastro

    ''' <summary>
    ''' Set by the queue screen (frmAppFilasTSped2, "Falta Cadastro Produto (N)"): on opening, the
    ''' screen runs its period generation step (Gerar Cadastro (Movimento)) at once.
    ''' </summary>
    Public ExecutarPassoGeracaoCadastroDireto As Boolean

    ''' <summary>
    ''' Read by the queue screen after the dialog closes: True resends the tickets. No step of this
    ''' screen saves products (the generation only lists them), so nothing sets it.
    ''' </summary>
    Public HouveProdutosSalvos As Boolean

    Private Sub frmProdutoGerarCadastro_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If ExecutarPassoGeracaoCadastroDireto = True Then btnGerarCadastroFilha2_Click(btnGerarCadastroFilha2, e)
    End Sub

End Class

Imports MideFen

' Rules of the product register (class Produtos) that the product screen applies on save.
Public Class ProdutosTests

    <Fact>
    Public Sub AberturaSolicitacao_SoSemEANNCMOuItemDeRevenda()
        Dim p As New Produtos("", "", "")
        Dim Abre As Boolean = True
        p.DeterminarComportamentoAberturaSolicitacao("00", "7891000100103", "2202", "1000", Abre)
        Assert.False(Abre)
        p.DeterminarComportamentoAberturaSolicitacao("00", "7891000100103", "----", "1000", Abre)
        Assert.True(Abre)
        Abre = False
        p.DeterminarComportamentoAberturaSolicitacao("04", "7891000100103", "2202", "1000", Abre)
        Assert.True(Abre)
    End Sub

End Class

Imports MideFen

' Rules of the product register (class Produtos) that the product screen applies on save.
Public Class ProdutosTests

    <Fact>
    Public Sub AberturaSolicitacao_SoSemEANNCMOuItemDeRevenda()
        ' Mono's OleDbConnection constructor throws, so Produtos' field initializers can't run here;
        ' the rule reads no field.
        Dim p As Produtos = System.Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(Produtos))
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

Imports MideFen

' REINF event XML built from values set here, with no database.
Public Class ReinfTests

    <Fact>
    Public Sub R2070_EnviaSoORaizDoCNPJEPagamentoAoExterior()
        Dim R As New R2070Funcoes
        R.ID = "R2070TESTE"
        R.nrInsc = "12345678000195"
        R.CodPagtoClass = "Remessa Exterior"
        R.vlrPgtoExt = "100.00"
        Assert.True(R.GeraR2070XML())
        Assert.Contains("<ideContri><tpInsc /><nrInsc>12345678</nrInsc></ideContri>", R.XMLEvt)
        Assert.Contains("<vlrPgto>100.00</vlrPgto>", R.XMLEvt)
        Assert.DoesNotContain("<pgtoResidBR>", R.XMLEvt)
        Assert.False(IO.File.Exists("R2070TESTE.xml"))
    End Sub

End Class

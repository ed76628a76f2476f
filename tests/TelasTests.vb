Imports RaldaTor

' frmRFDMonitorConsultaXMLInutil as frmNF's btnSalvarDataInutilizada uses it: never shown, its
' fields set and AlteraDataEmissaoNFENFC called; the caller reports success only when the call
' returns, and shows the error otherwise.
Public Class TelasTests

    <Fact>
    Public Sub AlteraDataEmissaoNFENFC_SemBancoDevolveOErroAoChamador()
        Dim Form As New frmRFDMonitorConsultaXMLInutil
        Form.Modelo = "55"
        Form.CaixaEntrada = "11111111000111"
        Form.Ano = "2024"
        Form.Mes = "03"
        Form.ConnectionStringSPED = "Provider=SQLOLEDB.1;Data Source=localhost"
        Assert.ThrowsAny(Of Exception)(Sub() Form.AlteraDataEmissaoNFENFC("1", "123", "15/03/2024"))
    End Sub

End Class

Imports System.Xml.Serialization
Imports RalvaNia

' The request of NFServico.PrefeituraTaubateWebServiceCompetenciaProd, written by the serializer
' that the ws_dcl proxy uses for its SOAP body.
Public Class RalvaNiaTests

    <Fact>
    Public Sub InMovimentoDecl_SerializaELeDeVolta()
        Dim input As New NFSPrefTaubateProd.in_movimentodecl
        Dim inLogin As New NFSPrefTaubateProd.in_movimentodeclLogin
        inLogin.CodigoUsuario = "USR"
        inLogin.CodigoContribuinte = "123"
        input.Login = inLogin
        Dim inMovimento As New NFSPrefTaubateProd.in_movimentodeclMovimento
        inMovimento.Ano = "2024"
        inMovimento.Mes = "3"
        inMovimento.CpfResponsavel = "11122233344"
        inMovimento.Operacao = "I"
        inMovimento.PossuiServicosPrestados = "NAO"
        inMovimento.PossuiServicosTomados = "SIM"
        input.Movimento = inMovimento

        ' The serializer is built for the root type, as the proxy builds it, so the element names
        ' here are those sent in the SOAP body; Contains checks that Ano is written as its own
        ' element with its value unchanged.
        Dim ser As New XmlSerializer(GetType(NFSPrefTaubateProd.in_movimentodecl))
        Dim texto As New StringWriter
        ser.Serialize(texto, input)
        Assert.Contains("<Ano>2024</Ano>", texto.ToString)
        ' Reading back through the same serializer is what lets the checks below catch a field
        ' that is written but not read.
        Dim lido As NFSPrefTaubateProd.in_movimentodecl = ser.Deserialize(New StringReader(texto.ToString))

        Assert.Equal("123", lido.Login.CodigoContribuinte)
        ' Mes was given as the text "3" but is compared with the signed byte 3, so the test holds
        ' only if that number is what comes back.
        Assert.Equal(CSByte(3), lido.Movimento.Mes)
        Assert.Equal("11122233344", lido.Movimento.CpfResponsavel)
        Assert.Equal("SIM", lido.Movimento.PossuiServicosTomados)
    End Sub

End Class

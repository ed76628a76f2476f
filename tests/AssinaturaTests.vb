Imports MideFen
Imports System.Security.Cryptography.X509Certificates

' NFE.vb's event sending: the event file is signed in place on the infEvento Id before it goes out,
' and a CT-e consultation's request keeps its tpAmb on the instance's next call.
' NFC.vb's consultation (no web service here) clears what the previous note's query left.
Public Class AssinaturaTests

    ''' <summary>
    ''' The event file is given as both source and target, so the signed XML replaces it; the test
    ''' then looks for the Signature as a direct child of evento and checks it against the
    ''' certificate's key.
    ''' </summary>
    <Fact>
    Public Sub GeraAssinaturaDigitalXML_AssinaOEventoPeloId()
        ' A self-signed test certificate (CN=Teste, RSA 1024) with its key, made for this test.
        Dim Pfx As String = "MIIF+QIBAzCCBb8GCSqGSIb3DQEHAaCCBbAEggWsMIIFqDCCAqcGCSqGSIb3DQEHBqCCApgwggKUAgEAMIICjQYJKoZIhvcN" &
            "AQcBMBwGCiqGSIb3DQEMAQMwDgQIIeAXfehDVVgCAggAgIICYMP838c1OtTtt7m5ZSdVB/MSxRL/FCn/xMGSZubi2TSVFYxp" &
            "YuHVoxTBQJZz1B4rU9KKsKQlaaX+mPptErJvajgHSqvfwi2zWF5dwtXI0UtQORq2ga7/33zQKyQpTFfyBHyRQQzC5PoK/2tn" &
            "Z6lJKMqnFfJVZIl5o9MhjDsrjJuAfZvEhc9Y6ddLvZfTysGdu1S7RO6dgkQYfweWfO48plSRR6vEW2E6XuYZzIXj3YzcK+Tt" &
            "shqNmVnxtuWDjnnky/upqBsSBfHloQpTqc83a/9YkzxH10IKcfsSkHvgfI4RaiEEuBvzQbLf9ie33HQX3mZ2hrMs9MaciDyR" &
            "y+oekAk61R3DJHC5Arp0Sy7f0RiO8wHBQwQHp4rbZFrG7qkoG2trWZXqGF9F5Kxx5OQeNMW5J4I4hxpQz0liCOJxN3P/48I0" &
            "SUF7vU7MDIEwAK4E+iPH0nSbyDExOwA1Imyr4m8aLWLoPcI+F1WXUcB94zepbEXjDVv6F1AM5AErHM3ipjeL+pmhZdVP8ppn" &
            "X5gOKA2vHh20t4zdVLQ+xpsNKfT1ENNCkX6fa39DHHjtL2M5xN2TJTKGAqhmrpM63lWPnMQz1taYgwMazalR8xboqBErQf0l" &
            "oSReYVF/L/36uCeVhPHXB8sskdB4kb6/q9QoKfvPiu3GjnjLb0GkqEZbpo7tg4i1hmAvzshsG8mgxLg1nue6/h8+ikAhpQTm" &
            "2SPX/V4j10v4eVCLpWCcHCt4dmWV3fLObNhrybAlaAvvDxWDDcHtDDddaL1f9AW3J2/eRQTe1YQUv+O9+RJRDG5RuEC7MIIC" &
            "+QYJKoZIhvcNAQcBoIIC6gSCAuYwggLiMIIC3gYLKoZIhvcNAQwKAQKgggKmMIICojAcBgoqhkiG9w0BDAEDMA4ECHZUWoHk" &
            "mwDKAgIIAASCAoAqnmhQG1P0ysZWN7jQ3eI60ui4sJuc23KaXjlP8zZtMNpzfGM5gMhb87BRAnJ7/4CrlBway2Exqw79F7o9" &
            "Udm3u1K6gOuSJDjF6kuLd8VqCdt9dPjA1Yntz0alsAWg1jfUCuq7h936QSdDtaU0rML4emGOMdbRI+45jwXBP7jSwXNgSqkE" &
            "M9AyT5tyQbpgPGcOzY2E7QgJBemc8dO5tYUAP+0SQA3hrk4O3G/aJq3HG+IbfOR4Dt24lamkf6tRB0U3kJoVPedBaeo9NLqA" &
            "tqM3BcHpbvNeRucAW9loyzqzNQTC1ISHIHDqrc+ZRuV+Ar6rzOvq2JvIMr4Pu25UQSelBYmY75VLJ9fSrfTQEvgeRcwxkDbQ" &
            "S3KBc9fhbIrseoVI2Z7X1z22MODzn2InelByDgLKC9RE/Lbr4xmhL2b6ScIEC3yxLyRZIMqb7XDMRt4JquQt0UN0alA7yA5p" &
            "YqZOTpGO8t+nV8dgoL2nad/u3a0fEuijCW8omjP/1rN8Im1FxBJggWVHb1mctDIh75rtSUFVk6vb07cAfz06LTYRZTlfZK1X" &
            "O64pB/bzbJLl+iOisgDekzGSTPibdzpUJf/lBD5UAqMzwQUzLk7LJ7QSj3YETTFKWgNgz1eWdK9cT2MQk2jfksiWjdBK00KQ" &
            "vYyy8x1u+jyNVZ/yd2SLP8NTdbj8IiRRz9ERA9sSTykhbwYF0S7uUE0jS38iMaQtViKEvvebddeF4AO98OGrODEkjHVxo52K" &
            "OlDGv8kH6VzQstmpv6LMu3XbYcW9xkiWoJA0GBOnJeEDaN8ydUN5Lr3jSUaljTwIEppcU8DD7LKRD/1pnbSw5gJARV2PDYeq" &
            "RrOqMSUwIwYJKoZIhvcNAQkVMRYEFBOI3C/M4pnQ28QEOtM32GjTjBaVMDEwITAJBgUrDgMCGgUABBQ1p+eOORHoTZU8grkh" &
            "aUcyhRRYGgQI/CsY/SaugqECAggA"
        Dim Certificado As New X509Certificate2(Convert.FromBase64String(Pfx), "", X509KeyStorageFlags.Exportable)
        ' A GUID in the name keeps separate runs from sharing one file.
        Dim Arquivo As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & "-evento.xml")
        ' The Id follows the NF-e event pattern: ID, the event type 110111, the 44-digit access
        ' key, then the two-digit sequence 01. The reference passed below must name this same Id
        ' after a #.
        File.WriteAllText(Arquivo, "<evento xmlns=""http://www.portalfiscal.inf.br/nfe"" versao=""1.00""><infEvento Id=""ID1101113524011234567800019955001000001234100001234501""><tpEvento>110111</tpEvento></infEvento></evento>")
        Dim Assinante As New NFEAssinaturaDigitalXML("", NFEAssinaturaDigitalXML.CertificadoCriterio.PorNroSerial, True, Certificado)
        Assinante.GeraAssinaturaDigitalXML(Arquivo, Arquivo, "#ID1101113524011234567800019955001000001234100001234501")
        Dim Documento As New System.Xml.XmlDocument
        ' Whitespace is kept on load so the document matches the text that was signed, which the
        ' digest check below reads.
        Documento.PreserveWhitespace = True
        Documento.Load(Arquivo)
        ' The file is deleted as soon as it is loaded, so a failing assert can't leave it behind.
        File.Delete(Arquivo)
        Dim Assinatura As System.Xml.XmlElement = Documento.GetElementsByTagName("Signature")(0)
        Assert.Equal("evento", Assinatura.ParentNode.Name)
        Dim Verificador As New System.Security.Cryptography.Xml.SignedXml(Documento)
        Verificador.LoadXml(Assinatura)
        ' True checks the signature only, so the chain of the self-signed certificate is not
        ' validated.
        Assert.True(Verificador.CheckSignature(Certificado, True))
    End Sub

    <Fact>
    Public Sub ConsultaNFC_OutraNota_NaoGuardaEventosDaAnterior()
        Dim Consulta As New NFC
        Consulta.Ambiente = "1"
        ' The event row and the cancellation flag are set as a previous note's query would leave
        ' them.
        Consulta.TabelaEventos.Rows.Add("110111")
        Consulta.HouveRespostaEventoDeCancelamento = True
        ' No web service answers here, so the call must throw; the two asserts below then show
        ' that the reset runs before the call fails, not only when a reply comes.
        Assert.ThrowsAny(Of Exception)(Sub() Consulta.ExecutaWebServicesConsultaNFC("1", "12345678000100", "35240112345678000199650010000012341000012345", "N", Path.GetTempPath()))
        Assert.Equal(0, Consulta.TabelaEventos.Rows.Count)
        Assert.False(Consulta.HouveRespostaEventoDeCancelamento)
    End Sub

    <Fact>
    Public Sub ConsultaCTe_SegundaChamada_MantemOTpAmb()
        ' With no endpoint in WSCTE.XML the service is not reached; each call still writes its
        ' request.
        Dim Pasta As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Pasta)
        File.WriteAllText(Path.Combine(Pasta, "WSCTE.XML"), "<WS/>")
        Dim Consulta As New NFE
        Consulta.Ambiente = "1"
        Consulta.UF = "SP"
        ' The access key's model digits, the 21st and 22nd, read 57, the CT-e model.
        Consulta.ChaveAcessoNFE = "35240112345678000199570010000012341000012345"
        Consulta.NomeDadosXML = Path.Combine(Pasta, "ConsultaCTe-ped.XML")
        Consulta.NomeRespostaXML = Path.Combine(Pasta, "ConsultaCTe-rec.XML")
        ' Both calls write to the same NomeDadosXML, so the file read below holds only the second
        ' call's request, the one whose tpAmb is being checked.
        For Vez As Integer = 1 To 2
            Consulta.CTEExecutaWebServices(Pasta, NFE.UrlWSDL.ConsultaNF, Pasta, New X509Certificate2())
        Next
        Dim Pedido As New System.Xml.XmlDocument
        Pedido.Load(Consulta.NomeDadosXML)
        ' The folder is removed before the assert, so a failure leaves nothing behind.
        Directory.Delete(Pasta, True)
        ' The second request must still carry the "1" set in Ambiente as its tpAmb.
        Assert.Equal("1", Pedido.GetElementsByTagName("tpAmb")(0).InnerText)
    End Sub

End Class

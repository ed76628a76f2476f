Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Xml

''' <summary>
''' Signs the REINF event file written by the R*Funcoes classes with the certificate of the inbox
''' (Caixa de Entrada) and writes it inside the asynchronous batch envelope (envioLoteEventos).
''' </summary>
Public Class TORROREXReinfPrincipalFuncoes

    ''' <summary>
    ''' Used only to fetch the signing certificate.
    ''' </summary>
    Private Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' These five fields are set only by the constructor and are read by
    ''' GerarXMLEnvioLoteAssincronoAssinado.
    ''' </summary>
    Private GCD As String = ""
    Private Centralizador As String = ""
    Private CaixaEntrada As String = ""
    Private ConnectionStringMYGASGER As String = ""
    Private ConnectionStringCENTRALIZADOR As String = ""

    Public Sub New(ByVal _GCD As String, ByVal _Centralizador As String, ByVal _CaixaEntrada As String, _
                   ByVal _ConnectionStringMYGASGER As String, ByVal _ConnectionStringCENTRALIZADOR As String)
        GCD = _GCD
        Centralizador = _Centralizador
        CaixaEntrada = _CaixaEntrada
        ConnectionStringMYGASGER = _ConnectionStringMYGASGER
        ConnectionStringCENTRALIZADOR = _ConnectionStringCENTRALIZADOR
    End Sub

    ''' <summary>
    ''' ID is the part after the "ID" prefix. For example, ID "123" signs the element whose Id is
    ''' "ID123" and tags the batch evento with the same value.
    ''' </summary>
    Public Sub GerarXMLEnvioLoteAssincronoAssinado(ByVal ArquivoXML As String, ByVal ArquivoXMLAssinado As String, ByVal ID As String)

        Dim Certificado As New X509Certificate2
        ' Only the first eight characters of CaixaEntrada go in the fourth argument, and the full
        ' value goes last.
        Funcoes.RecuperaCertificadoProprioNoServidor(GCD, Certificado, Centralizador, Mid(CaixaEntrada, 1, 8), "", ConnectionStringMYGASGER, CaixaEntrada)

        Dim Evento As New XmlDocument
        ' Whitespace must stay as loaded, or the digest computed here would not match the bytes
        ' written into the batch.
        Evento.PreserveWhitespace = True
        Evento.Load(ArquivoXML)

        'Assinatura do evento (id="ID" & ID)
        Dim Assinatura As New SignedXml(Evento)
        Assinatura.SigningKey = Certificado.GetRSAPrivateKey()
        Assinatura.SignedInfo.SignatureMethod = "http://www.w3.org/2001/04/xmldsig-more#rsa-sha256"
        Dim Referencia As New Reference("#ID" & ID)
        Referencia.DigestMethod = "http://www.w3.org/2001/04/xmlenc#sha256"
        ' The enveloped transform keeps the appended Signature element out of its own digest.
        Referencia.AddTransform(New XmlDsigEnvelopedSignatureTransform)
        Referencia.AddTransform(New XmlDsigC14NTransform)
        Assinatura.AddReference(Referencia)
        Dim Chave As New KeyInfo
        Chave.AddClause(New KeyInfoX509Data(Certificado))
        Assinatura.KeyInfo = Chave
        Assinatura.ComputeSignature()
        ' GetXml returns a node owned by another document, so it must be imported before
        ' appending.
        Evento.DocumentElement.AppendChild(Evento.ImportNode(Assinatura.GetXml, True))

        'Lote assincrono com o evento assinado
        Dim Lote As New XmlTextWriter(ArquivoXMLAssinado, New System.Text.UTF8Encoding(False))
        Lote.WriteStartDocument()
        Lote.WriteStartElement("Reinf", "http://www.reinf.esocial.gov.br/schemas/envioLoteEventosAssincrono/v1_00_00")
        Lote.WriteStartElement("envioLoteEventos")
        Lote.WriteStartElement("ideContribuinte")
        ' Only the first tpInsc and nrInsc in the event are used.
        Lote.WriteElementString("tpInsc", Evento.GetElementsByTagName("tpInsc")(0).InnerText)
        Lote.WriteElementString("nrInsc", Evento.GetElementsByTagName("nrInsc")(0).InnerText)
        Lote.WriteEndElement()
        Lote.WriteStartElement("eventos")
        Lote.WriteStartElement("evento")
        Lote.WriteAttributeString("Id", "ID" & ID)
        ' The signed root is copied unchanged into evento.
        Evento.DocumentElement.WriteTo(Lote)
        ' The four closes end evento, eventos, envioLoteEventos and Reinf, in that order.
        Lote.WriteEndElement()
        Lote.WriteEndElement()
        Lote.WriteEndElement()
        Lote.WriteEndElement()
        Lote.Close()

    End Sub

End Class

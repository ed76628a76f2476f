Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Xml

''' <summary>
''' Assinatura digital (XMLDSig, RSA-SHA1 enveloped, C14N) de arquivos XML da NF-e, CT-e, eventos e NFS
''' com um certificado X.509: o recebido ou o do repositório pessoal do usuário pelo critério dado.
''' </summary>
Public Class NFEAssinaturaDigitalXML

    Public Enum CertificadoCriterio
        PorSubject
        PorNroSerial
    End Enum

    Public oCertificado As X509Certificate2

    Public Sub New(ByVal ValorCriterioLocalizacaoCertificado As String, ByVal CriterioLocalizacaoCertificado As CertificadoCriterio, ByVal InteragirOperador As Boolean, ByVal CertificadoDigital As X509Certificate2)
        If CertificadoDigital Is Nothing Then
            Dim OBJCERT As New Certificado
            If CriterioLocalizacaoCertificado = CertificadoCriterio.PorSubject Then
                CertificadoDigital = OBJCERT.BuscaCertificadoPorSubject(ValorCriterioLocalizacaoCertificado, InteragirOperador)
            Else
                CertificadoDigital = OBJCERT.BuscaCertificadoPorNroSerie(ValorCriterioLocalizacaoCertificado, InteragirOperador)
            End If
        End If
        oCertificado = CertificadoDigital
    End Sub

    ''' <summary>
    ''' Assina o elemento de URI "#Id" (ou o documento todo com URI vazia) de ArquivoXML e grava em
    ''' ArquivoXMLAssinado; a Signature fica ao lado do elemento assinado.
    ''' </summary>
    Public Sub GeraAssinaturaDigitalXML(ByVal ArquivoXML As String, ByVal ArquivoXMLAssinado As String, ByVal URI As String)
        If oCertificado Is Nothing Then Throw New Exception("Certificado Digital não encontrado")
        If Not oCertificado.HasPrivateKey() Then Throw New Exception("Certificado Digital deve possuir chave privada.")

        Dim Documento As New XmlDocument()
        Documento.PreserveWhitespace = True
        Documento.Load(ArquivoXML)

        Dim reference As New Reference(URI)
        reference.DigestMethod = SignedXml.XmlDsigSHA1Url
        reference.AddTransform(New XmlDsigEnvelopedSignatureTransform())
        reference.AddTransform(New XmlDsigC14NTransform())

        Dim Assinador As New SignedXml(Documento)
        Assinador.SigningKey = oCertificado.PrivateKey
        Assinador.SignedInfo.SignatureMethod = SignedXml.XmlDsigRSASHA1Url
        Assinador.AddReference(reference)
        Dim keyInfo As New KeyInfo()
        keyInfo.AddClause(New KeyInfoX509Data(oCertificado))
        Assinador.KeyInfo = keyInfo
        Assinador.ComputeSignature()

        Dim Pai As XmlNode = Documento.DocumentElement
        If URI.StartsWith("#") Then Pai = Documento.SelectSingleNode("//*[@Id='" & URI.Substring(1) & "']").ParentNode
        Pai.AppendChild(Documento.ImportNode(Assinador.GetXml(), True))
        Documento.Save(ArquivoXMLAssinado)
    End Sub

End Class

''' <summary>
''' Localiza um certificado no repositório pessoal do usuário; com valor vazio e InteragirOperador,
''' o operador escolhe na lista.
''' </summary>
Public Class Certificado

    Public Function BuscaCertificadoPorSubject(ByVal Subject As String, ByVal InteragirOperador As Boolean) As X509Certificate2
        Return Busca(X509FindType.FindBySubjectName, Subject, InteragirOperador)
    End Function

    Public Function BuscaCertificadoPorNroSerie(ByVal NroSerie As String, ByVal InteragirOperador As Boolean) As X509Certificate2
        Return Busca(X509FindType.FindBySerialNumber, NroSerie, InteragirOperador)
    End Function

    Private Function Busca(ByVal Tipo As X509FindType, ByVal Valor As String, ByVal InteragirOperador As Boolean) As X509Certificate2
        Dim Store As New X509Store(StoreName.My, StoreLocation.CurrentUser)
        Store.Open(OpenFlags.ReadOnly Or OpenFlags.OpenExistingOnly)
        Try
            Dim Lista As X509Certificate2Collection = Store.Certificates
            If Valor.Trim.Length <> 0 Then
                Lista = Lista.Find(Tipo, Valor.Trim, False)
            ElseIf InteragirOperador Then
                Lista = X509Certificate2UI.SelectFromCollection(Lista, "Certificado Digital", "Selecione o Certificado Digital", X509SelectionFlag.SingleSelection)
            End If
            If Lista.Count = 0 Then Return Nothing
            Return Lista(0)
        Finally
            Store.Close()
        End Try
    End Function

End Class

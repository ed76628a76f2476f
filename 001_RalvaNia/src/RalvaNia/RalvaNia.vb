Imports System.IO
Imports System.Net
Imports System.Security.Cryptography.X509Certificates
Imports System.Text

''' <summary>
''' Sends a request file written by the caller to a fiscal web service and writes the answer to
''' the return file. When the service cannot be reached, the return file holds
''' retTORROREXMonitor with cStat -01 and the error text in xMotivo, which the callers read as a
''' connection failure.
''' </summary>
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="RalvaNiaSoap", [Namespace]:="http://tempuri.org/")>  _
Public Class RalvaNia
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

    ''' <summary>
    ''' The numbers are those of NFE.UrlWSDL, which its callers pass here by value.
    ''' </summary>
    Public Enum UrlWSDL As Integer
        Recepcao = 1
        RetRecepcao = 2
        Cancelamento = 3
        Inutilizacao = 4
        ConsultaNF = 5
        StatusServico = 6
        ConsultaCAD = 7
        RecepcaoEvento = 8
        NFeDistribuicaoDFe = 9
        NFEConsultaDestinada1 = 9
        DownloadNFE = 10
        ConsultaNFEDest = 11
        CTeDistribuicaoDFe = 12
        RecepcaoEventoSVRS = 13
    End Enum

    ''' <summary>
    ''' The query screen sets the ListaNotas_ names and the saving routine tests the Notas names, so
    ''' each pair is one value.
    ''' </summary>
    Public Enum WSServicoNFS As Integer
        NotasEmitidas = 1
        NotasRecebidas = 2
        ListaNotas_Emitidas = 1
        ListaNotas_Recebidas = 2
    End Enum

    Public Sub New()
        MyBase.New
        Me.Url = "http://localhost/RalvaNia.asmx"
    End Sub

    Public Sub ConsomeWebServicesNFE(ByVal Certificado As X509Certificate2, ByVal EnderecoURL As String, ByVal Servico As UrlWSDL, ByVal ArquivoDados As String, ByVal ArquivoRetorno As String, ByVal cUF As String, ByVal VersaoDados As String)
        ConsomeWebServicesSefaz(Certificado, EnderecoURL, "nfe", ArquivoDados, ArquivoRetorno, cUF, VersaoDados)
    End Sub

    Public Sub ConsomeWebServicesCTE(ByVal Certificado As X509Certificate2, ByVal EnderecoURL As String, ByVal Servico As UrlWSDL, ByVal ArquivoDados As String, ByVal ArquivoRetorno As String, ByVal cUF As String, ByVal VersaoDados As String)
        ConsomeWebServicesSefaz(Certificado, EnderecoURL, "cte", ArquivoDados, ArquivoRetorno, cUF, VersaoDados)
    End Sub

    ''' <summary>
    ''' Only the São Paulo service (3550308) is served; it takes the signed request as escaped
    ''' text in MensagemXML.
    ''' </summary>
    Public Sub ConsomeWebServicesNFS(ByVal Certificado As X509Certificate2, ByVal CodigoMunicipio As String, ByVal Servico As WSServicoNFS, ByVal ArquivoDados As String, ByVal ArquivoRetorno As String)
        Try
            If CodigoMunicipio <> "3550308" Then Throw New Exception("Município não atendido: " & CodigoMunicipio)
            Dim Operacao As String = IIf(Servico = WSServicoNFS.NotasRecebidas, "ConsultaNFeRecebidasRequest", "ConsultaNFeEmitidasRequest")
            Dim Corpo As String = "<" & Operacao & " xmlns=""http://www.prefeitura.sp.gov.br/nfe""><VersaoSchema>1</VersaoSchema><MensagemXML>" & _
                                  System.Security.SecurityElement.Escape(File.ReadAllText(ArquivoDados)) & "</MensagemXML></" & Operacao & ">"
            GravaRetorno(Enviar(Certificado, "https://nfe.prefeitura.sp.gov.br/ws/lotenfe.asmx", "", Corpo), ArquivoRetorno)
        Catch ex As Exception
            GravaErro(ex.Message, ArquivoRetorno)
        End Try
    End Sub

    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ConsultarArquivo", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ConsultarArquivo(ByVal Identificacao As String, ByVal Usuario As String, ByVal Senha As String, ByVal CategoriaUsuario As String, ByVal Protocolo As String, ByVal Modelo As String, ByVal UF As String) As String
        Dim results() As Object = Me.Invoke("ConsultarArquivo", New Object() {Identificacao, Usuario, Senha, CategoriaUsuario, Protocolo, Modelo, UF})
        Return CType(results(0),String)
    End Function

    ''' <summary>
    ''' The WSDL namespace is named after the service in the endpoint's file name, as in
    ''' .../NFeAutorizacao4.asmx. The distribution services wrap the message in
    ''' nfeDistDFeInteresse/cteDistDFeInteresse; versions before 4 carry cUF and versaoDados in a
    ''' header.
    ''' </summary>
    Private Sub ConsomeWebServicesSefaz(ByVal Certificado As X509Certificate2, ByVal EnderecoURL As String, ByVal Modelo As String, ByVal ArquivoDados As String, ByVal ArquivoRetorno As String, ByVal cUF As String, ByVal VersaoDados As String)
        Try
            Dim NomeServico As String = Path.GetFileNameWithoutExtension(New Uri(EnderecoURL).AbsolutePath)
            Dim Ns As String = "http://www.portalfiscal.inf.br/" & Modelo & "/wsdl/" & NomeServico
            Dim Dados As New Xml.XmlDocument
            Dados.Load(ArquivoDados)
            Dim Corpo As String = "<" & Modelo & "DadosMsg xmlns=""" & Ns & """>" & Dados.DocumentElement.OuterXml & "</" & Modelo & "DadosMsg>"
            If NomeServico.ToUpper.Contains("DISTRIBUICAODFE") Then
                Corpo = "<" & Modelo & "DistDFeInteresse xmlns=""" & Ns & """>" & Corpo.Replace(" xmlns=""" & Ns & """", "") & "</" & Modelo & "DistDFeInteresse>"
            End If
            Dim Cabecalho As String = ""
            If Val(VersaoDados) < 4 Then
                Cabecalho = "<" & Modelo & "CabecMsg xmlns=""" & Ns & """><cUF>" & cUF & "</cUF><versaoDados>" & VersaoDados & "</versaoDados></" & Modelo & "CabecMsg>"
            End If
            GravaRetorno(Enviar(Certificado, EnderecoURL, Cabecalho, Corpo), ArquivoRetorno)
        Catch ex As Exception
            GravaErro(ex.Message, ArquivoRetorno)
        End Try
    End Sub

    Private Function Enviar(ByVal Certificado As X509Certificate2, ByVal EnderecoURL As String, ByVal Cabecalho As String, ByVal Corpo As String) As Xml.XmlDocument
        Dim Envelope As String = "<?xml version=""1.0"" encoding=""utf-8""?><soap12:Envelope xmlns:soap12=""http://www.w3.org/2003/05/soap-envelope"">" & _
                                 IIf(Cabecalho = "", "", "<soap12:Header>" & Cabecalho & "</soap12:Header>") & "<soap12:Body>" & Corpo & "</soap12:Body></soap12:Envelope>"
        Dim Pedido As HttpWebRequest = CType(WebRequest.Create(EnderecoURL), HttpWebRequest)
        Pedido.Method = "POST"
        Pedido.ContentType = "application/soap+xml; charset=utf-8"
        If Certificado IsNot Nothing Then Pedido.ClientCertificates.Add(Certificado)
        Dim Bytes() As Byte = Encoding.UTF8.GetBytes(Envelope)
        Using Saida As Stream = Pedido.GetRequestStream()
            Saida.Write(Bytes, 0, Bytes.Length)
        End Using
        Dim Resposta As New Xml.XmlDocument
        Using Retorno As WebResponse = Pedido.GetResponse()
            Resposta.Load(Retorno.GetResponseStream())
        End Using
        Return Resposta
    End Function

    ''' <summary>
    ''' Writes the first document in the SOAP body that is not a WSDL wrapper; an answer carried
    ''' as text (MensagemXML/RetornoXML) is written as that text.
    ''' </summary>
    Private Sub GravaRetorno(ByVal Resposta As Xml.XmlDocument, ByVal ArquivoRetorno As String)
        Dim Corpo As Xml.XmlNode = Resposta.GetElementsByTagName("Body", Resposta.DocumentElement.NamespaceURI)(0)
        For Each No As Xml.XmlNode In Corpo.SelectNodes(".//*")
            If Not No.NamespaceURI.Contains("/wsdl/") AndAlso No.NamespaceURI <> "http://www.prefeitura.sp.gov.br/nfe" Then
                File.WriteAllText(ArquivoRetorno, No.OuterXml, Encoding.UTF8)
                Exit Sub
            End If
        Next
        File.WriteAllText(ArquivoRetorno, Corpo.InnerText, Encoding.UTF8)
    End Sub

    Private Sub GravaErro(ByVal Mensagem As String, ByVal ArquivoRetorno As String)
        File.WriteAllText(ArquivoRetorno, "<?xml version=""1.0"" encoding=""utf-8""?><retTORROREXMonitor><cStat>-01</cStat><xMotivo>" & _
                          System.Security.SecurityElement.Escape(Mensagem) & "</xMotivo></retTORROREXMonitor>", Encoding.UTF8)
    End Sub

End Class

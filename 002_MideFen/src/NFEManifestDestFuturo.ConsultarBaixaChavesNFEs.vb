' Queries the national NF-e distribution web service for documents addressed to the inbox in
' CaixaEntrada, one page at a time by NSU, and records each returned invoice summary, full invoice
' or event. Each page writes a distDFeInt request file, sends it through RalvaNia with the chosen
' certificate, loads the response file, and logs the response header through
' GravarNFEConsultaDestLOG. Every docZip entry is then decoded, unpacked into XML and mined for
' fields that go to GravarConsultaDestNFE. Control jumps back to the LacoULtNSURec label while a
' page still returns documents and maxNSU is above the returned ultNSU. The method also uses
' CaixaEntrada, vUF and the XML folder in MySettingsPathNFeXML, and it leaves the last NSU handled
' in UltNSURecRetornoProcessado.
Option Explicit On

Imports System.Xml
Imports System.IO

Imports System.Security.Cryptography.X509Certificates

Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography
Imports System.Text

Partial Public Class NFEManifestDestFuturo

    ''' <summary>
    ''' Pages through the distribution service starting after UltNSURec. When the query starts from
    ''' NSU zero, DataInicioEnvioXML acts as a cut-off date for old invoices. oCertificadoVindoTela
    ''' is ByRef so that a certificate recovered from the server is handed back to the caller, and
    ''' later calls with it then skip the recovery step. Errors from the certificate setup, the web
    ''' service call or the parsing reach the caller as exceptions with a wrapped message.
    ''' </summary>
    Public Sub DESCONTINUADO_PELA_SEFAZ_ConsultarBaixaChavesNFEs(ByVal GCD As String, ByVal UltNSURec As String, _
                                                                 ByVal ArquivoLogOperacao As String, _
                                                                 ByVal OrigemExecucao As String, ByVal DataInicioEnvioXML As String, _
                                                                 ByVal UsuarioProcessamento As String, _
                                                                 ByRef oCertificadoVindoTela As System.Security.Cryptography.X509Certificates.X509Certificate2)

        Dim vCodigoUF As String
        Dim vTipoAmbienteString As String

        ' The request and response files have fixed names, so each page overwrites the files from
        ' the page before. Only the last exchange stays on disk.
        Dim vLogSOAP As String = MySettingsPathNFeXML & "\NfeConsultaDest-ped.XML"
        Dim vXMLRetorno As String = MySettingsPathNFeXML & "\NfeConsultaDest-rec.XML"

        Dim oCertificado As X509Certificate2

        Dim oAssinaturaDigital As NFEAssinaturaDigitalXML

        Dim vFileWithString As String()

        Dim vOrdem As Integer

        ' The same version string goes into the versao attribute of the request and is also passed
        ' to the web service call, so the two always agree.
        Dim vVersao As String = "1.00"

        vTipoAmbienteString = "1"

        ' The numeric UF code from vUF is written into cUFAutor below and is passed again to the
        ' web service call.
        vCodigoUF = Funcoes.CodigoUFCodigo(vUF)

        '---------------------------------------------------------
        'Exclui Preventivamente os Arquivos Temporarios tmp-*.XML
        '---------------------------------------------------------
        vFileWithString = Directory.GetFiles(MySettingsPathNFeXML.Trim, "tmp-*.XML")

        ' The tmp-*.XML pattern also matches the tmp-<NSU>.XML copies saved for emailed
        ' third-party invoices further down. Those files are therefore cleared on every run. A
        ' file that cannot be deleted is only logged, and the query goes on.
        For vIndiceArquivo As Integer = 0 To vFileWithString.Length - 1
            Try
                File.Delete(vFileWithString(vIndiceArquivo))
            Catch ex As Exception
                Funcoes.GravaLogOperacao("", Me.CaixaEntrada, "Erro ao Exclulir Preventivamente os Arquivos tmp-*.XML da pasta MySettingsPathNFeXML - " & ex.Message, ArquivoLogOperacao)
            End Try
        Next

        ' The shared result is cleared before any work starts. If an exception escapes before the
        ' first page finishes, callers see an empty value rather than one left over from an
        ' earlier run.
        UltNSURecRetornoProcessado = ""

        Dim vUrlWS As String

        vUrlWS = ""

        ' The endpoint follows the same tpAmb string that is written into the request body, so the
        ' URL and the declared environment match.
        If vTipoAmbienteString = "1" Then
            vUrlWS = "https://www1.nfe.fazenda.gov.br/NFeDistribuicaoDFe/NFeDistribuicaoDFe.asmx"
        Else
            vUrlWS = "https://hom.nfe.fazenda.gov.br/NFeDistribuicaoDFe/NFeDistribuicaoDFe.asmx"
        End If

        oCertificado = New X509Certificate2

        Dim vCaixaEntrada As String
        Dim vDataHoraAgora As String

        ' Only the first eight characters of CaixaEntrada, which is sent as the CNPJ in the
        ' request, are passed to the server-side certificate recovery. The full value is still
        ' passed as the last argument.
        vCaixaEntrada = Mid(Me.CaixaEntrada, 1, 8)

        Try
            '---------------------------------------------------------
            'Obtem o Certificado Digital para o Consumo do WebServices
            '---------------------------------------------------------
            If Not oCertificadoVindoTela Is Nothing Then

                ' A certificate supplied by the caller takes priority over both recovery paths.
                oCertificado = oCertificadoVindoTela

            ElseIf GCD = "S" Then

                Funcoes.GravaLogOperacao("", Me.CaixaEntrada, "Recuperando Certificado do Servidor GCD = " & GCD, ArquivoLogOperacao)

                Funcoes.RecuperaCertificadoProprioNoServidor(GCD, oCertificado, Centralizador, vCaixaEntrada, "", MySettingsConnectionStringDB2, Me.CaixaEntrada)

                ' The recovered certificate is written back through the ByRef parameter, so the
                ' caller can reuse it without another server lookup.
                oCertificadoVindoTela = oCertificado

            Else

                Funcoes.GravaLogOperacao("", Me.CaixaEntrada, "Recuperando Certificado Localmente da Mquinaa porque GCD = " & GCD, ArquivoLogOperacao)

                ' The certificate is cleared before the signing helper is built and is then read
                ' back from its oCertificado member. The selection therefore happens inside
                ' NFEAssinaturaDigitalXML.
                oCertificado = Nothing

                oAssinaturaDigital = New NFEAssinaturaDigitalXML("", NFEAssinaturaDigitalXML.CertificadoCriterio.PorNroSerial, True, oCertificado)

                oCertificado = oAssinaturaDigital.oCertificado

            End If

        Catch ex As Exception
            ' Any failure while obtaining the certificate stops the whole query before a request
            ' is written, with the inbox named in the message.
            Throw New Exception("Erro na Inicialização do Certificado Digital da Caixa de Entrada: " & Me.CaixaEntrada & " - Erro: " & ex.Message.Trim)
        End Try

        ' A missing certificate is only logged. Execution goes on, and the web service call
        ' receives Nothing.
        If Not oCertificado Is Nothing Then
        Else
            Funcoes.GravaLogOperacao("", Me.CaixaEntrada, "Sem certificado Selecionado", ArquivoLogOperacao)
        End If

        ' These flags are set before the LacoULtNSURec label, so they keep their values across
        ' every page of one run. The skipped-invoice count adds up over all pages.
        Dim ehPrimeiraConsulta As Boolean
        ehPrimeiraConsulta = False
        Dim ContaNotasAnterioresNaoEntraramNotas As Integer
        ContaNotasAnterioresNaoEntraramNotas = 0

        ' Val returns 0 for an empty string or a non-numeric one, so a blank UltNSURec is also
        ' treated as a first query.
        If Val(UltNSURec) = 0 Then
            ehPrimeiraConsulta = True
        End If

LacoULtNSURec:
        vDataHoraAgora = Format(Now, "dd/MM/yyyy HH:mm:ss")
        Dim vultNSUEnv As String
        Dim vultNSUResp As String
        Dim vTpAmbRet As String
        Dim vverAplic As String
        Dim vstCStat As String
        Dim vstxMotivo As String
        Dim vdhResp As String
        Dim maxNSU As String
        Dim vTotalLoteDist As String

        ' vultNSUEnv keeps the NSU that this page asks from. UltNSURec itself is advanced at the
        ' end of the page before jumping back.
        vultNSUEnv = UltNSURec

        Try
            '---------------------------------------------------------
            'Grava o Log da Consulta - Inicial
            '---------------------------------------------------------

            GravarNFEConsultaDestLOG("I", vultNSUEnv, vDataHoraAgora, vTipoAmbienteString, "", "", "", "", "", "", "", "", UsuarioProcessamento)

            '---------------------------------------------------------
            'Grava no Arquivo NfeConsultaDest-ped.XML - Chamada da Consulta de Chaves das NFEs
            '---------------------------------------------------------
            Dim oGravadorXML As System.Text.Encoding = System.Text.Encoding.UTF8
            ' The writer creates or overwrites the request file at vLogSOAP. It must be closed
            ' before the web service call below reads that path.
            Dim oGravarCorpoXML As XmlTextWriter = New XmlTextWriter(vLogSOAP, oGravadorXML)

            '---------------------------------------------------------
            'Iniciar o Arquivo XML - Grava no Arquivo NfeConsultaDest-ped.XML
            '---------------------------------------------------------
            oGravarCorpoXML.WriteStartDocument()
            oGravarCorpoXML.Formatting = Formatting.None

            '---------------------------------------------------------
            'Grava o Abertura do Cabeçalho do Arquivo NfeConsultaDest-ped.XML
            '---------------------------------------------------------
            '<distDFeInt versao="1.00" xmlns="http://www.portalfiscal.inf.br/nfe">
            oGravarCorpoXML.WriteStartElement("distDFeInt")
            ' The namespace declaration is written before versao, so the root element carries
            ' xmlns first and then the version.
            oGravarCorpoXML.WriteAttributeString("xmlns", "http://www.portalfiscal.inf.br/nfe")
            oGravarCorpoXML.WriteAttributeString("versao", vVersao)

            '---------------------------------------------------------
            'Informar o Tipo do Ambiente no Arquivo NfeConsultaDest-ped.XML  1=Ambiente de Producao ; 2=Ambiente de Homologacao
            '---------------------------------------------------------
            ' <tpAmb>1</tpAmb>
            oGravarCorpoXML.WriteElementString("tpAmb", vTipoAmbienteString)

            '---------------------------------------------------------
            'Informa o Codigo da UF Autor no Arquivo NfeConsultaDest-ped.XML
            '---------------------------------------------------------
            ' <cUFAutor>26</cUFAutor>
            oGravarCorpoXML.WriteElementString("cUFAutor", vCodigoUF)

            '---------------------------------------------------------
            'Informa a Tag CNPJ no Arquivo NfeConsultaDest-ped.XML
            '---------------------------------------------------------
            '<CNPJ>00000000000000</CNPJ>
            oGravarCorpoXML.WriteElementString("CNPJ", Me.CaixaEntrada)

            '---------------------------------------------------------
            'Cria o Elemento Mãe (distNSU) no Arquivo NfeConsultaDest-ped.XML
            '---------------------------------------------------------
            ' <distNSU>
            oGravarCorpoXML.WriteStartElement("distNSU")

            '---------------------------------------------------------
            'Cria a Tag SubElemento ultNSU no Arquivo NfeConsultaDest-ped.XML,
            '---------------------------------------------------------
            ' <ultNSU>000000000000000</ultNSU>
            oGravarCorpoXML.WriteElementString("ultNSU", Format(Val(vultNSUEnv), "000000000000000"))

            '---------------------------------------------------------
            'Fecha o Elemento Mãe (distNSU) no Arquivo NfeConsultaDest-ped.XML
            '---------------------------------------------------------
            ' </distNSU>
            oGravarCorpoXML.WriteEndElement()

            ' This closes the distDFeInt root element. The distNSU element was already closed just
            ' above.
            oGravarCorpoXML.WriteEndElement()

            ' Fecha o Arquivo de Chamada da Consulta
            oGravarCorpoXML.Close()

            ' The request file is closed at this point, so its full content is on disk when the
            ' service call reads it from vLogSOAP and writes the reply to vXMLRetorno.
            Try
                Dim oSRFD As New RalvaNia.RalvaNia()

                '---------------------------------------------------------
                'Consome o WebServices de Consulta da NFE
                '---------------------------------------------------------
                oSRFD.ConsomeWebServicesNFE(oCertificado, _
                                            vUrlWS, _
                                            RalvaNia.RalvaNia.UrlWSDL.ConsultaNFeDest, _
                                            vLogSOAP, _
                                            vXMLRetorno, Funcoes.CodigoUFCodigo(vUF), vVersao)

            Catch ex As Exception
                ' The error is logged and rethrown. The outer handler then adds its own prefix, so
                ' the message reaching the caller carries both texts.
                Funcoes.GravaLogOperacao("", Me.CaixaEntrada, "Erro no Consumo do Web Service: " & ex.Message.Trim, ArquivoLogOperacao)
                Throw New Exception("Problemas ao Acessar o WebServices da SEFAZ: " & ex.Message)
            End Try
            '----------------------------------
            'Retorno da Consulta
            '----------------------------------

            vverAplic = ""
            ' These response variables are declared once for the procedure, so they keep their
            ' values when the code jumps back to LacoULtNSURec. Clearing them here stops one
            ' page's values from leaking into the next.
            vTpAmbRet = ""
            vstCStat = ""
            vstxMotivo = ""
            vdhResp = ""
            vultNSUResp = ""
            maxNSU = ""
            vTotalLoteDist = ""

            '----------------------------------
            'Acessar o Arquivo de Retorno Externamente de Onde a Pagina Lê XML (Strings Base 64 GZIP)
            '----------------------------------

            Dim oConsultaNFEDestRet As New XmlDocument()
            Dim xmlAlterarConsultaNFEDestRet As System.Xml.XmlNodeList
            Dim xmlRetDistDFeInt As System.Xml.XmlNodeList
            Dim xmlDocZip As System.Xml.XmlNodeList
            ' The response file that the service call just wrote is loaded whole. All the lookups
            ' below read from this document.
            oConsultaNFEDestRet.Load(vXMLRetorno)

            ''---------------------------------------------------------
            ''Verifica se o Retorno de NFE Soap trouxe a Tag (retRFDMonitor), Erro de Valor 
            ''---------------------------------------------------------

            xmlAlterarConsultaNFEDestRet = oConsultaNFEDestRet.GetElementsByTagName("retRFDMonitor")

            ' When a retRFDMonitor element is present, only its cStat and xMotivo children are
            ' read. Tag names are compared case-insensitively.
            If xmlAlterarConsultaNFEDestRet.Count <> 0 Then

                For vOrdemRetorno As Integer = 0 To xmlAlterarConsultaNFEDestRet(0).ChildNodes.Count - 1

                    If xmlAlterarConsultaNFEDestRet(0).ChildNodes(vOrdemRetorno).Name.ToUpper = "cStat".ToUpper Then
                        vstCStat = xmlAlterarConsultaNFEDestRet(0).ChildNodes(vOrdemRetorno).InnerText.Trim
                    ElseIf xmlAlterarConsultaNFEDestRet(0).ChildNodes(vOrdemRetorno).Name.ToUpper = "xMotivo".ToUpper Then
                        vstxMotivo = xmlAlterarConsultaNFEDestRet(0).ChildNodes(vOrdemRetorno).InnerText.Trim
                    End If

                Next

            End If

            ''---------------------------------------------------------
            ''Verifica se o Retorno de NFE está com Erro de Valor 
            ''---------------------------------------------------------
            If vstCStat = "-01" Then

                ' For the -01 status no retDistDFeInt is parsed, so the response time is taken
                ' from the local clock in the same format as vDataHoraAgora.
                vdhResp = Format(Now, "dd/MM/yyyy HH:mm:ss")

            Else
                ''---------------------------------------------------------
                ''Localiza o Grupo da Tag Retorno de NFE Soap 
                ''---------------------------------------------------------
                xmlRetDistDFeInt = oConsultaNFEDestRet.GetElementsByTagName("retDistDFeInt")
                ' The child count of retDistDFeInt is a first guess for the lot size. It is
                ' replaced below by the number of children of loteDistDFeInt when that element is
                ' present.
                vTotalLoteDist = xmlRetDistDFeInt(0).ChildNodes.Count

                '------------------------------------------------------------------
                ' PRIMEIRA PESQUISA APENAS PARA SABER O MAXIMO NSU PODENDO RECUPERAR NOTAS ANTIGAS
                '-----------------------------------------------------------------

                For vOrdemDist As Integer = 0 To xmlRetDistDFeInt(0).ChildNodes.Count - 1

                    If xmlRetDistDFeInt(0).ChildNodes(vOrdemDist).Name.ToUpper = "tpAmb".ToUpper Then
                        vTpAmbRet = xmlRetDistDFeInt(0).ChildNodes(vOrdemDist).InnerText.Trim
                    ElseIf xmlRetDistDFeInt(0).ChildNodes(vOrdemDist).Name.ToUpper = "verAplic".ToUpper Then
                        vverAplic = xmlRetDistDFeInt(0).ChildNodes(vOrdemDist).InnerText.Trim
                    ElseIf xmlRetDistDFeInt(0).ChildNodes(vOrdemDist).Name.ToUpper = "cStat".ToUpper Then
                        vstCStat = xmlRetDistDFeInt(0).ChildNodes(vOrdemDist).InnerText.Trim
                    ElseIf xmlRetDistDFeInt(0).ChildNodes(vOrdemDist).Name.ToUpper = "xMotivo".ToUpper Then
                        vstxMotivo = xmlRetDistDFeInt(0).ChildNodes(vOrdemDist).InnerText.Trim
                    ElseIf xmlRetDistDFeInt(0).ChildNodes(vOrdemDist).Name.ToUpper = "dhResp".ToUpper Then
                        ' Only the T separator is replaced here, so any timezone suffix stays in
                        ' vdhResp as it came.
                        vdhResp = xmlRetDistDFeInt(0).ChildNodes(vOrdemDist).InnerText.Trim.Replace("T", " ")
                    ElseIf xmlRetDistDFeInt(0).ChildNodes(vOrdemDist).Name.ToUpper = "ultNSU".ToUpper Then
                        vultNSUResp = xmlRetDistDFeInt(0).ChildNodes(vOrdemDist).InnerText.Trim
                    ElseIf xmlRetDistDFeInt(0).ChildNodes(vOrdemDist).Name.ToUpper = "maxNSU".ToUpper Then
                        ' maxNSU and the returned ultNSU drive the paging test after the document
                        ' loop. Both are kept as strings and compared through Val.
                        maxNSU = xmlRetDistDFeInt(0).ChildNodes(vOrdemDist).InnerText.Trim
                    ElseIf xmlRetDistDFeInt(0).ChildNodes(vOrdemDist).Name.ToUpper = "loteDistDFeInt".ToUpper Then
                        vTotalLoteDist = xmlRetDistDFeInt(0).ChildNodes(vOrdemDist).ChildNodes.Count
                    End If

                Next


                ' For status 137 the lot size is logged as 0, whatever count was taken from the
                ' XML.
                If vstCStat = "137" Then
                    vTotalLoteDist = 0
                End If

                Funcoes.GravaLogOperacao("", Me.CaixaEntrada, "Atualizando a RFDNFEConsultaDestLOG - CaixaEntrada: " & Me.CaixaEntrada & " - DataHoraConsulta: " & vDataHoraAgora & " - ultNSUEnv: " & vultNSUEnv & _
                                 " - informando um UltNSURecRetornadoPelaSefaz: " & vultNSUResp, ArquivoLogOperacao)

            End If

            ''---------------------------------------------------------
            ''Grava os Parametros de Retorno de NFE Soap 
            ''---------------------------------------------------------

            GravarNFEConsultaDestLOG("A", vultNSUEnv, vDataHoraAgora, vTipoAmbienteString, vverAplic, vTpAmbRet, vstCStat, vstxMotivo, vdhResp, vultNSUResp, maxNSU, vTotalLoteDist, UsuarioProcessamento)

            ''---------------------------------------------------------
            ''Processa os Documentos Retornados (docZip)
            ''---------------------------------------------------------
            xmlDocZip = oConsultaNFEDestRet.GetElementsByTagName("docZip")

            ' Each docZip carries a schema attribute, an NSU attribute and base64 text. The jumps
            ' to the two labels at the bottom of the loop skip the recording step for that
            ' document only.
            For vOrdem = 0 To xmlDocZip.Count - 1

                Dim vschema As String
                Dim vNSU As String
                Dim vDocXML As String

                vschema = xmlDocZip(vOrdem).Attributes("schema").InnerText
                vNSU = xmlDocZip(vOrdem).Attributes("NSU").InnerText
                vDocXML = xmlDocZip(vOrdem).InnerText

                Dim vNomeArquivoTIPOEVENTOCarga As String
                Dim vNomeArquivosemitCNPJCPF As String
                Dim vNomeArquivodhRecbto As String
                Dim vNomeArquivodestCNPJCPF As String
                Dim vNomeArquivoDHEVENTOCarga As String
                Dim vNomeArquivoFaturaCarga As String
                Dim vNomeArquivoTPNF As String
                Dim vNomeArquivopEVENTO As String
                Dim vNomeArquivoDHEVENTO As String
                Dim VNomeTerceiro As String
                Dim vNomeArquivoNOMEEMIT As String
                Dim vNomeArquivoID As String
                Dim VIDNFE As String

                vNomeArquivodestCNPJCPF = ""
                VIDNFE = ""
                vNomeArquivosemitCNPJCPF = ""
                vNomeArquivoNOMEEMIT = ""
                vNomeArquivoID = ""
                vNomeArquivoDHEVENTOCarga = ""
                vNomeArquivoTPNF = ""
                vNomeArquivoFaturaCarga = ""
                vNomeArquivodhRecbto = ""
                vNomeArquivopEVENTO = ""
                vNomeArquivoTIPOEVENTOCarga = ""
                vNomeArquivoDHEVENTO = ""

                Dim vZipFile As String
                ' The temporary archive is named after the document's NSU. A file left behind from
                ' an earlier run is deleted first so that WriteAllBytes starts from a clean file.
                vZipFile = MySettingsPathNFeXML + "\tmp-" + vNSU + ".ZIP"

                If File.Exists(vZipFile) = True Then
                    File.Delete(vZipFile)
                End If

                Dim bytesBase64 As Byte() = Convert.FromBase64String(vDocXML)

                System.IO.File.WriteAllBytes(vZipFile, bytesBase64)

                Dim xmlPrincipalElementNFE As XmlNode
                Dim vLimpaString As String

                vLimpaString = ""

                ' vLimpaString is parsed as XML right after this call, so the call is expected to
                ' fill it with the unpacked text. The archive is deleted afterwards whether or not
                ' the text parses.
                Call Funcoes.ZipUnzip("D", vZipFile, vLimpaString)

                If File.Exists(vZipFile) = True Then
                    File.Delete(vZipFile)
                End If

                Dim oConsultaNFEDest As New XmlDocument()

                Try
                    ' If vLimpaString is empty or is not well-formed XML, LoadXml throws and the
                    ' catch below takes over.
                    oConsultaNFEDest.LoadXml(vLimpaString)
                Catch ex As Exception
                    ' The document is skipped without being recorded. Paging still moves past its
                    ' NSU, so it is not asked for again; the log keeps its NSU and the error.
                    Funcoes.GravaLogOperacao("", Me.CaixaEntrada, "Erro ao Ler o XML do NSU " & vNSU & " - Documento Não Gravado - Erro: " & ex.Message, ArquivoLogOperacao)
                    GoTo Ignorar_Erro_ao_Ler_XML
                End Try

                Dim vNomeObjetoXML As String

                vNomeObjetoXML = ""

                ' A resNFe summary is preferred. If there is none, the infProt of a full invoice
                ' is used, and if neither exists the invoice fields stay empty.
                xmlPrincipalElementNFE = oConsultaNFEDest.GetElementsByTagName("resNFe")(0)

                If xmlPrincipalElementNFE Is Nothing Then
                    xmlPrincipalElementNFE = oConsultaNFEDest.GetElementsByTagName("infProt")(0)
                End If

                If Not xmlPrincipalElementNFE Is Nothing Then
                    vNomeObjetoXML = xmlPrincipalElementNFE.Name
                    For vOrdemResNFe As Integer = 0 To xmlPrincipalElementNFE.ChildNodes.Count - 1

                        ' CNPJ and CPF both land in the emitter document field. Whichever of them
                        ' appears last among the children wins.
                        If xmlPrincipalElementNFE.ChildNodes(vOrdemResNFe).Name.Trim.ToUpper = "chNFe".ToUpper Then
                            VIDNFE = xmlPrincipalElementNFE.ChildNodes(vOrdemResNFe).InnerText.Trim
                        ElseIf xmlPrincipalElementNFE.ChildNodes(vOrdemResNFe).Name.Trim.ToUpper = "CNPJ".ToUpper Or xmlPrincipalElementNFE.ChildNodes(vOrdemResNFe).Name.Trim.ToUpper = "CPF".ToUpper Then
                            vNomeArquivosemitCNPJCPF = xmlPrincipalElementNFE.ChildNodes(vOrdemResNFe).InnerText.Trim
                        ElseIf xmlPrincipalElementNFE.ChildNodes(vOrdemResNFe).Name.Trim.ToUpper = "xNome".ToUpper Then
                            vNomeArquivoNOMEEMIT = xmlPrincipalElementNFE.ChildNodes(vOrdemResNFe).InnerText.Trim
                        ElseIf xmlPrincipalElementNFE.ChildNodes(vOrdemResNFe).Name.Trim.ToUpper = "IE".ToUpper Then
                            vNomeArquivoID = xmlPrincipalElementNFE.ChildNodes(vOrdemResNFe).InnerText.Trim
                        ElseIf xmlPrincipalElementNFE.ChildNodes(vOrdemResNFe).Name.Trim.ToUpper = "dhEmi".ToUpper Then
                            vNomeArquivoDHEVENTOCarga = xmlPrincipalElementNFE.ChildNodes(vOrdemResNFe).InnerText.Trim.Replace("T", " ")
                            ' Keeps the date and the clock time and drops the offset. For example,
                            ' yyyy-MM-ddTHH:mm:ss-03:00 becomes yyyy-MM-dd, then a space, then
                            ' HH:mm:ss. The text after the space is split at the first hyphen. The
                            ' value needs a T, or Split(" ")(1) has nothing to read.
                            vNomeArquivoDHEVENTOCarga = vNomeArquivoDHEVENTOCarga.Split(" ")(0) + " " + vNomeArquivoDHEVENTOCarga.Split(" ")(1).Split("-")(0)
                        ElseIf xmlPrincipalElementNFE.ChildNodes(vOrdemResNFe).Name.Trim.ToUpper = "tpNF".ToUpper Then
                            vNomeArquivoTPNF = xmlPrincipalElementNFE.ChildNodes(vOrdemResNFe).InnerText.Trim
                        ElseIf xmlPrincipalElementNFE.ChildNodes(vOrdemResNFe).Name.Trim.ToUpper = "vNF".ToUpper Then
                            vNomeArquivoFaturaCarga = xmlPrincipalElementNFE.ChildNodes(vOrdemResNFe).InnerText.Trim
                        ElseIf xmlPrincipalElementNFE.ChildNodes(vOrdemResNFe).Name.Trim.ToUpper = "dhRecbto".ToUpper Then
                            vNomeArquivodhRecbto = xmlPrincipalElementNFE.ChildNodes(vOrdemResNFe).InnerText.Trim.Replace("T", " ")
                            vNomeArquivodhRecbto = vNomeArquivodhRecbto.Split(" ")(0) + " " + vNomeArquivodhRecbto.Split(" ")(1).Split("-")(0)
                        ElseIf xmlPrincipalElementNFE.ChildNodes(vOrdemResNFe).Name.Trim.ToUpper = "cSitNFe".ToUpper Then
                            vNomeArquivopEVENTO = xmlPrincipalElementNFE.ChildNodes(vOrdemResNFe).InnerText.Trim
                        End If

                    Next

                    ' This fallback runs when the summary lacked the type, the emitter document or
                    ' the emission time, as happens when only infProt was found. The destination
                    ' document is read only on this path, so for a complete resNFe it stays empty.
                    If vNomeArquivoTPNF.Trim.Length = 0 Or vNomeArquivosemitCNPJCPF.Trim.Length = 0 Or vNomeArquivoDHEVENTOCarga.Trim.Length = 0 Then

                        If Not oConsultaNFEDest.GetElementsByTagName("dest")(0) Is Nothing Then
                            If Not oConsultaNFEDest.GetElementsByTagName("dest")(0).Item("CNPJ") Is Nothing Then
                                vNomeArquivodestCNPJCPF = oConsultaNFEDest.GetElementsByTagName("dest")(0).Item("CNPJ").InnerXml
                            ElseIf Not oConsultaNFEDest.GetElementsByTagName("dest")(0).Item("CPF") Is Nothing Then
                                vNomeArquivodestCNPJCPF = oConsultaNFEDest.GetElementsByTagName("dest")(0).Item("CPF").InnerXml
                            End If
                        End If

                        xmlPrincipalElementNFE = oConsultaNFEDest.GetElementsByTagName("emit")(0)
                        If Not xmlPrincipalElementNFE Is Nothing Then
                            ' vNomeObjetoXML follows the last element that was parsed, so a full
                            ' invoice is recorded as emit or ide rather than as infProt.
                            vNomeObjetoXML = xmlPrincipalElementNFE.Name
                            For vOrdemEmit As Integer = 0 To xmlPrincipalElementNFE.ChildNodes.Count - 1
                                If xmlPrincipalElementNFE.ChildNodes(vOrdemEmit).Name.Trim.ToUpper = "CNPJ".ToUpper Or xmlPrincipalElementNFE.ChildNodes(vOrdemEmit).Name.Trim.ToUpper = "CPF".ToUpper Then
                                    vNomeArquivosemitCNPJCPF = xmlPrincipalElementNFE.ChildNodes(vOrdemEmit).InnerText.Trim
                                ElseIf xmlPrincipalElementNFE.ChildNodes(vOrdemEmit).Name.Trim.ToUpper = "xNome".ToUpper Then
                                    vNomeArquivoNOMEEMIT = xmlPrincipalElementNFE.ChildNodes(vOrdemEmit).InnerText.Trim
                                ElseIf xmlPrincipalElementNFE.ChildNodes(vOrdemEmit).Name.Trim.ToUpper = "IE".ToUpper Then
                                    vNomeArquivoID = xmlPrincipalElementNFE.ChildNodes(vOrdemEmit).InnerText.Trim
                                End If
                            Next

                            If vNomeArquivoTPNF.Trim.Length = 0 Or vNomeArquivoDHEVENTOCarga.Trim.Length = 0 Then

                                xmlPrincipalElementNFE = oConsultaNFEDest.GetElementsByTagName("ide")(0)
                                If Not xmlPrincipalElementNFE Is Nothing Then
                                    vNomeObjetoXML = xmlPrincipalElementNFE.Name
                                    For vOrdemIde As Integer = 0 To xmlPrincipalElementNFE.ChildNodes.Count - 1
                                        If xmlPrincipalElementNFE.ChildNodes(vOrdemIde).Name.Trim.ToUpper = "dhEmi".ToUpper Then
                                            vNomeArquivoDHEVENTOCarga = xmlPrincipalElementNFE.ChildNodes(vOrdemIde).InnerText.Trim.Replace("T", " ")
                                            vNomeArquivoDHEVENTOCarga = vNomeArquivoDHEVENTOCarga.Split(" ")(0) + " " + vNomeArquivoDHEVENTOCarga.Split(" ")(1).Split("-")(0)
                                        ElseIf xmlPrincipalElementNFE.ChildNodes(vOrdemIde).Name.Trim.ToUpper = "dEmi".ToUpper Then
                                            ' The older dEmi field has no time part, so it is not
                                            ' split like dhEmi. Only the T is replaced.
                                            vNomeArquivoDHEVENTOCarga = xmlPrincipalElementNFE.ChildNodes(vOrdemIde).InnerText.Trim.Replace("T", " ")
                                        ElseIf xmlPrincipalElementNFE.ChildNodes(vOrdemIde).Name.Trim.ToUpper = "tpNF".ToUpper Then
                                            vNomeArquivoTPNF = xmlPrincipalElementNFE.ChildNodes(vOrdemIde).InnerText.Trim
                                        End If
                                    Next
                                End If
                            End If
                        End If

                    End If

                    ' A full invoice in which the inbox is neither the destination nor the emitter
                    ' is checked with UmDosParticipantesSaoCliente. On true, the XML is saved as
                    ' tmp-<NSU>.XML, emailed, and left unrecorded. On false, it falls through and
                    ' is recorded as usual.
                    If vschema.Contains("procNFe") = True Then
                        If Me.CaixaEntrada <> vNomeArquivodestCNPJCPF And Me.CaixaEntrada <> vNomeArquivosemitCNPJCPF Then
                            If UmDosParticipantesSaoCliente(vNomeArquivodestCNPJCPF, vNomeArquivosemitCNPJCPF) = True Then
                                VNomeTerceiro = "Recebido por Referenciamento na Consulta de Chaves pela Caixa de Entrada: " & Me.CaixaEntrada & " do Emitente:  " & vNomeArquivosemitCNPJCPF & " para Destinatario: " & vNomeArquivodestCNPJCPF
                                Try
                                    Dim vNomeArquivoXMLModelo As String

                                    vNomeArquivoXMLModelo = MySettingsPathNFeXML & "\tmp-" & vNSU & ".XML"
                                    oConsultaNFEDest.Save(vNomeArquivoXMLModelo)

                                    Funcoes.EnviaEmail("", 0, "", "", True, vNomeArquivoXMLModelo, "origem@correio.example", "destino@correio.example", "", "", "XML de Terceiro Recebido por Referenciamento", VNomeTerceiro, Me.CaixaEntrada, "", False)
                                Catch ex As Exception
                                    ' An error while saving or emailing is only logged. The
                                    ' document is skipped anyway by the jump that follows.
                                    Funcoes.GravaLogOperacao("", Me.CaixaEntrada, "Erro no : " & VNomeTerceiro & " Erro - " & ex.Message, ArquivoLogOperacao)
                                End Try

                                GoTo Arquivo_Repetido_nao_gravar
                            End If
                        End If
                    End If

                End If

                Dim vrCNPJDest As String
                Dim VAPPDEST As String
                Dim vCStat As String

                Dim xmlProcEventoNFE As XmlNodeList

                ' Documents with procEventoNFe elements are full events. Without them, a resEvento
                ' summary is parsed if one is present. Event fields from earlier documents cannot
                ' carry over because they are all cleared just above.
                xmlProcEventoNFE = oConsultaNFEDest.GetElementsByTagName("procEventoNFe")

                Dim vnSeqEvento As String
                Dim vCNPJEVENTO As String
                Dim vVerEventoVersao As String
                Dim vDetEventodescEvento As String
                Dim vDetEventoxJust As String
                Dim vTipoAmbienteEvento As String
                Dim vxMotivo As String
                Dim vEmailDest As String
                Dim vdhRegEvento As String
                Dim vnProt As String
                Dim vArquivoNumProtOriginal As String
                Dim vArquivoXML As String

                vnSeqEvento = ""
                vCNPJEVENTO = ""
                vVerEventoVersao = ""
                vDetEventodescEvento = ""
                vArquivoNumProtOriginal = ""
                vDetEventoxJust = ""
                vTipoAmbienteEvento = ""
                VAPPDEST = ""
                vCStat = ""
                vrCNPJDest = ""
                vxMotivo = ""
                vEmailDest = ""
                vdhRegEvento = ""
                vnProt = ""
                vArquivoXML = ""

                If xmlProcEventoNFE.Count = 0 Then

                    ''---------------------------------------------------------
                    'Obter os Dados de resEvento
                    ''---------------------------------------------------------

                    xmlPrincipalElementNFE = oConsultaNFEDest.GetElementsByTagName("resEvento")(0)
                    If Not xmlPrincipalElementNFE Is Nothing Then
                        vNomeObjetoXML = xmlPrincipalElementNFE.Name
                        For vOrdemResEvento As Integer = 0 To xmlPrincipalElementNFE.ChildNodes.Count - 1
                            If xmlPrincipalElementNFE.ChildNodes(vOrdemResEvento).Name.Trim.ToUpper = "chNFe".ToUpper Then
                                VIDNFE = xmlPrincipalElementNFE.ChildNodes(vOrdemResEvento).InnerText.Trim
                            ElseIf xmlPrincipalElementNFE.ChildNodes(vOrdemResEvento).Name.ToUpper = "tpEvento".ToUpper Then
                                vNomeArquivoTIPOEVENTOCarga = xmlPrincipalElementNFE.ChildNodes(vOrdemResEvento).InnerText.Trim
                            ElseIf xmlPrincipalElementNFE.ChildNodes(vOrdemResEvento).Name.ToUpper = "nSeqEvento".ToUpper Then
                                vnSeqEvento = xmlPrincipalElementNFE.ChildNodes(vOrdemResEvento).InnerText.Trim
                            ElseIf xmlPrincipalElementNFE.ChildNodes(vOrdemResEvento).Name.Trim.ToUpper = "dhEvento".ToUpper Then
                                vNomeArquivoDHEVENTO = xmlPrincipalElementNFE.ChildNodes(vOrdemResEvento).InnerText.Trim.Replace("T", " ")
                                vNomeArquivoDHEVENTO = vNomeArquivoDHEVENTO.Split(" ")(0) + " " + vNomeArquivoDHEVENTO.Split(" ")(1).Split("-")(0)
                            End If
                        Next
                    End If

                Else

                    ' Every procEventoNFe is parsed into the same variables, so when a document
                    ' holds several, the values of the last one are the ones recorded.
                    For contaOcorrencias = 0 To xmlProcEventoNFE.Count - 1
                        Dim xmlPrincipalElementNFE2 As XmlNode
                        Dim xmlPrincipalRetEvento As XmlNode

                        ''---------------------------------------------------------
                        'Obter os Dados do Manifesto
                        ''---------------------------------------------------------

                        xmlPrincipalElementNFE2 = xmlProcEventoNFE(contaOcorrencias).ChildNodes(0)

                        vNomeObjetoXML = xmlPrincipalElementNFE2.Name
                        For vOrdemEvento As Integer = 0 To xmlPrincipalElementNFE2.ChildNodes.Count - 1

                            If xmlPrincipalElementNFE2.ChildNodes(0).Name.ToUpper = "infEvento".ToUpper Then

                                Dim xmlPrincipalInfEvento As XmlNode

                                xmlPrincipalInfEvento = xmlPrincipalElementNFE2.ChildNodes(0)

                                For contaOcorrenciasInfEvento = 0 To xmlPrincipalInfEvento.ChildNodes.Count - 1

                                    If xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).Name.ToUpper = "chNFe".ToUpper Then
                                        VIDNFE = xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).InnerText.Trim
                                    ElseIf xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).Name.ToUpper = "tpEvento".ToUpper Then
                                        vNomeArquivoTIPOEVENTOCarga = xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).InnerText.Trim
                                    ElseIf xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).Name.ToUpper = "nSeqEvento".ToUpper Then
                                        vnSeqEvento = xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).InnerText.Trim
                                    ElseIf xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).Name.ToUpper = "CNPJ".ToUpper Or xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).Name.ToUpper = "CPF".ToUpper Then
                                        vCNPJEVENTO = xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).InnerText.Trim
                                    ElseIf xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).Name.ToUpper = "verEvento".ToUpper Then
                                        vVerEventoVersao = xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).InnerText.Trim
                                    ElseIf xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).Name.ToUpper = "detEvento".ToUpper Then

                                        ' For event type 110110, detEvento's first two children
                                        ' give the description and the original protocol. Other
                                        ' types read only the first child. Since tpEvento is
                                        ' tested here, it must come before detEvento among
                                        ' infEvento's children, or the general branch is used.
                                        If vNomeArquivoTIPOEVENTOCarga = "110110" Then
                                            vDetEventodescEvento = xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).ChildNodes(0).InnerText
                                            vArquivoNumProtOriginal = xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).ChildNodes(1).InnerText
                                        Else
                                            vDetEventodescEvento = xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).ChildNodes(0).InnerText
                                        End If

                                    ElseIf xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).Name.ToUpper = "xJust".ToUpper Then
                                        vDetEventoxJust = xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).InnerText.Trim
                                    ElseIf xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).Name.ToUpper = "dhEvento".ToUpper Then
                                        vNomeArquivoDHEVENTO = xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).InnerText.Trim.Replace("T", " ")
                                        vNomeArquivoDHEVENTO = vNomeArquivoDHEVENTO.Split(" ")(0) + " " + vNomeArquivoDHEVENTO.Split(" ")(1).Split("-")(0)
                                    ElseIf xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).Name.ToUpper = "tpAmb".ToUpper Then
                                        vTipoAmbienteEvento = xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).InnerText.Trim
                                    End If

                                Next

                            End If

                        Next

                        ''---------------------------------------------------------
                        'Obter os Dados de Retorno do Manifesto
                        ''---------------------------------------------------------

                        xmlPrincipalRetEvento = xmlProcEventoNFE(contaOcorrencias).ChildNodes(1)

                        For vOrdemRetEvento As Integer = 0 To xmlPrincipalRetEvento.ChildNodes.Count - 1

                            ' The reply's first child must be named infEvento. Its children supply
                            ' the status, the reason, the registration time and the protocol
                            ' number that are recorded with the event.
                            If xmlPrincipalRetEvento.ChildNodes(0).Name.ToUpper = "infEvento".ToUpper Then

                                Dim xmlPrincipalInfEvento As XmlNode
                                xmlPrincipalInfEvento = xmlPrincipalRetEvento.ChildNodes(0)

                                For contaOcorrenciasInfEvento = 0 To xmlPrincipalInfEvento.ChildNodes.Count - 1

                                    If xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).Name.ToUpper = "verAplic".ToUpper Then
                                        VAPPDEST = xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).InnerText.Trim
                                    ElseIf xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).Name.ToUpper = "cStat".ToUpper Then
                                        vCStat = xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).InnerText.Trim
                                    ElseIf xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).Name.ToUpper = "CNPJDest".ToUpper Then
                                        vrCNPJDest = xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).InnerText.Trim
                                    ElseIf xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).Name.ToUpper = "xMotivo".ToUpper Then
                                        vxMotivo = xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).InnerText.Trim
                                    ElseIf xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).Name.ToUpper = "emailDest".ToUpper Then
                                        vEmailDest = xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).InnerText.Trim
                                    ElseIf xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).Name.ToUpper = "dhRegEvento".ToUpper Then
                                        vdhRegEvento = xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).InnerText.Trim.Replace("T", " ")
                                    ElseIf xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).Name.ToUpper = "nProt".ToUpper Then
                                        vnProt = xmlPrincipalInfEvento.ChildNodes(contaOcorrenciasInfEvento).InnerText.Trim
                                    End If

                                Next

                            End If

                        Next

                    Next

                End If

                ' The XmlNodeList indexer returns Nothing for a missing index, so documents with
                ' no procEventoNFe leave vArquivoXML empty instead of failing.
                If Not xmlProcEventoNFE(0) Is Nothing Then
                    vArquivoXML = xmlProcEventoNFE(0).InnerXml.Trim
                End If

                ' The cut-off applies only to runs that started from NSU zero. Event summaries
                ' never set the emission time, so IsDate fails for them and they are always
                ' recorded.
                If ehPrimeiraConsulta = True Then

                    If IsDate(vNomeArquivoDHEVENTOCarga) Then

                        If DataInicioEnvioXML.Trim.Length <> 0 Then

                            ' Both dates are formatted as fixed-width yyyyMMdd strings, so the
                            ' string comparison orders them as dates. An invoice dated one day
                            ' before DataInicioEnvioXML is skipped, while one dated the same day
                            ' is kept.
                            If Format(CDate(vNomeArquivoDHEVENTOCarga), "yyyyMMdd") < Format(CDate(DataInicioEnvioXML), "yyyyMMdd") Then

                                ' Only entries with a 44-character key are skipped and counted. A
                                ' document whose key is missing or shorter goes on to be recorded
                                ' even if its date is older.
                                If VIDNFE.Trim.Length = 44 Then
                                    ContaNotasAnterioresNaoEntraramNotas = ContaNotasAnterioresNaoEntraramNotas + 1
                                    GoTo Arquivo_Repetido_nao_gravar
                                End If

                            End If

                        End If

                    End If

                End If


                ' Every extracted field is passed at once. Fields that did not apply to this kind
                ' of document arrive as empty strings, because they were cleared at the start of
                ' the iteration.
                Call GravarConsultaDestNFE(vschema, vNomeObjetoXML, _
                                           VIDNFE, _
                                           vNSU, _
                                           vNomeArquivosemitCNPJCPF, _
                                           vNomeArquivoNOMEEMIT, _
                                           vNomeArquivoID, _
                                           vNomeArquivoDHEVENTOCarga, _
                                           vNomeArquivoTPNF, _
                                           vNomeArquivoFaturaCarga, _
                                           OrigemExecucao, _
                                           vNomeArquivodhRecbto, _
                                           vNomeArquivopEVENTO, vDataHoraAgora, ArquivoLogOperacao, _
                                           vNomeArquivoTIPOEVENTOCarga, _
                                           vNomeArquivoDHEVENTO, _
                                           vnSeqEvento, _
                                           vVerEventoVersao, _
                                           vCNPJEVENTO, _
                                           vDetEventodescEvento, _
                                           vArquivoNumProtOriginal, _
                                           vDetEventoxJust, _
                                           vTipoAmbienteEvento, _
                                           VAPPDEST, vCStat, _
                                           vxMotivo, _
                                           vrCNPJDest, _
                                           vEmailDest, _
                                           vdhRegEvento, _
                                           vnProt, _
                                           vArquivoXML)

' Both labels mark the end of one docZip iteration. Parse failures, emailed third-party invoices
' and skipped old invoices all land here and move on to the next document.
Ignorar_Erro_ao_Ler_XML:
Arquivo_Repetido_nao_gravar:

            Next vOrdem

            ' This is set after the whole page has been handled, including pages whose documents
            ' were all skipped, so callers can resume from the NSU the service returned.
            UltNSURecRetornoProcessado = vultNSUResp

            ' Paging goes on only when the page had at least one document and the service still
            ' reports NSUs beyond the one returned. For example, an ultNSU of 100 with a maxNSU of
            ' 250 sends the next request from 100. An empty page ends the loop even if maxNSU is
            ' larger.
            If xmlDocZip.Count <> 0 And Val(maxNSU) > Val(vultNSUResp) Then

                UltNSURec = vultNSUResp

                GoTo LacoULtNSURec
            Else

                If ehPrimeiraConsulta = True And Val(ContaNotasAnterioresNaoEntraramNotas) <> 0 Then

                    System.Threading.Thread.Sleep(1000)

                    vDataHoraAgora = Format(Now, "dd/MM/yyyy HH:mm:ss")

                    vstxMotivo = "Houveram " & ContaNotasAnterioresNaoEntraramNotas & " Ignoradas com Data Emissão Inferior a Data Contratação XML"

                    ' A summary row in mode T records the skipped-invoice count under the last
                    ' page's sent NSU, with status -01 written by this code rather than by the
                    ' service.
                    GravarNFEConsultaDestLOG("T", vultNSUEnv, vDataHoraAgora, vTipoAmbienteString, vverAplic, vTpAmbRet, "-01", vstxMotivo, vdhResp, vultNSUResp, maxNSU, vTotalLoteDist, UsuarioProcessamento)

                End If

            End If

        Catch ex As Exception
            ' Every failure inside the paging loop, including the already wrapped web service
            ' error, reaches the caller with this prefix. Documents recorded before the failure
            ' are not undone.
            Throw New Exception("Problemas Durante a Consulta: " & ex.Message)
        End Try

    End Sub

End Class

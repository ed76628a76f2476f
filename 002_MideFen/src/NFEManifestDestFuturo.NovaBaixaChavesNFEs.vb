' Downloads the tax documents that the national NF-e distribution web service holds for one inbox
' CNPJ, starting at a given NSU and requesting further batches while the reply reports a maxNSU
' above the returned ultNSU. Each round writes a distDFeInt request file, sends it with the
' selected certificate, reads the reply file and logs the round through GravarNFEConsultaDestLOG:
' "I" before sending and "A" after reading. Each Base64 docZip entry is then decoded. Full NF-e
' XMLs where the inbox is a party are saved and, unless folder-only storage was asked for, passed
' to ProcessarXML; summaries and events are parsed only for their fields. Entries that are not
' skipped are recorded through GravarConsultaDestNFE, and UltNSURecRetornoProcessado carries the
' last NSU of the last fully walked batch back to the caller.
Imports System.Xml
Imports RalvaNia
Imports System.Text

Partial Public Class NFEManifestDestFuturo

    ''' <summary>
    ''' UltNSURec is the NSU to resume from, and a value of zero marks a first download that applies
    ''' the contract-date filter. A label of Nothing means no screen is attached, so errors are
    ''' logged and files preserved instead of shown in dialogs. oCertificadoVindoTela is ByRef
    ''' because a certificate fetched from the server is written back for the caller to reuse.
    ''' GuardarXmlPastaSomente stops after saving each XML to the folder and skips the existing-key
    ''' check and ProcessarXML.
    ''' </summary>
    Public Sub NovaBaixaChavesNFEs(ByVal GCD As String, ByVal UltNSURec As String, ByVal ArquivoLogOperacao As String, ByVal OrigemExecucao As String, ByVal DataInicioEnvioXML As String, ByVal UsuarioProcessamento As String, ByRef lblStatusDownload As System.Windows.Forms.ToolStripStatusLabel, _
                                   ByVal RodandoLocalmenteTelveza As String, ByRef oCertificadoVindoTela As Security.Cryptography.X509Certificates.X509Certificate2, ByVal GuardarXmlPastaSomente As Boolean)

        ' Both paths are fixed names, so each round overwrites the previous request file and the
        ' previous reply file.
        Dim PathArquivo As String = MySettingsPathNFeXML & "\NfeConsultaDest-ped.XML"
        Dim PathRetorno As String
        Dim PathArquivoRet As String = MySettingsPathNFeXML & "\NfeConsultaDest-rec.XML"
        ' Sent both as the versao attribute of distDFeInt and as the schema argument of the
        ' web-service call.
        Dim SchemaPR1 As String = "1.01"
        ' Written as tpAmb in the request and used to pick the endpoint below.
        Dim TagAmbiente As String = "1"
        ' Converts the state held in vUF into the numeric code sent as cUFAutor; the same
        ' conversion is repeated in the web-service call.
        Dim TagCUFAutor As String = Funcoes.CodigoUFCodigo(vUF)
        Dim URL_WEB As String
        Dim Status As String = ""
        Dim motivo As String = ""
        Dim tpAmb As String = ""
        Dim verAplic As String = ""
        Dim dhResp As String = ""
        Dim ultNSU As String = ""
        Dim maxNSU As String = ""
        Dim loteDistDFeInt As String = ""
        Dim DataHoraEnvio As String = ""
        Dim ArquivoXML As String
        Dim oCertificado As Security.Cryptography.X509Certificates.X509Certificate2
        ' Set once before the loop when the starting NSU is zero, and kept for every continuation
        ' batch of the same call.
        Dim novoUltNSU As Boolean
        ' Accumulates across all batches of the call and is reported once, in the "T" log row
        ' written after the last batch.
        Dim numQtdeChavesRegistradasIgnoradas As Integer
        Dim ultNSUEnv As String
        Dim TagCNPJConsulta As String

        Try

            ' Removes leftover tmp-*.XML files, which include the attachments saved for forwarded
            ' third-party XMLs on an earlier run. A failure is only logged, so cleanup never
            ' blocks the download.
            For Each strArquivosExcluir As String In IO.Directory.GetFiles(MySettingsPathNFeXML.Trim, "tmp-*.XML")
                IO.File.Delete(strArquivosExcluir)
            Next
        Catch ex As Exception
            Funcoes.GravaLogOperacao("", Me.CaixaEntrada, "Erro ao Excluir Preventivamente os Arquivos tmp-*.XML da pasta MySettingsPathNFeXML - " & ex.Message, ArquivoLogOperacao)
        End Try

        ' Cleared first so a caller that reads it after an exception, or after an early stop, does
        ' not see a value from a previous call.
        UltNSURecRetornoProcessado = ""
        URL_WEB = ""
        ' A value of "1" selects the first endpoint and any other value selects the second; the
        ' chosen address is passed to the web-service call.
        If TagAmbiente = "1" Then
            URL_WEB = "https://www1.nfe.fazenda.gov.br/NFeDistribuicaoDFe/NFeDistribuicaoDFe.asmx"
        Else
            URL_WEB = "https://hom.nfe.fazenda.gov.br/NFeDistribuicaoDFe/NFeDistribuicaoDFe.asmx"
        End If

        oCertificado = New Security.Cryptography.X509Certificates.X509Certificate2

        ' Keeps the first eight characters of the inbox CNPJ, the root used to find the
        ' server-side certificate. For example, "12345678000199" becomes "12345678".
        TagCNPJConsulta = Mid(Me.CaixaEntrada, 1, 8)

        Try

            ' Priority order: a certificate passed from the screen is used as is; otherwise GCD
            ' "S" fetches it from the server, and any other GCD value opens local selection by
            ' serial number. The Nothing check covers only the last two paths, and any error here
            ' is rethrown with the inbox CNPJ added.
            If oCertificadoVindoTela IsNot Nothing Then
                oCertificado = oCertificadoVindoTela
            Else
                If GCD = "S" Then
                    Funcoes.RecuperaCertificadoProprioNoServidor(GCD, oCertificado, Centralizador, TagCNPJConsulta, "", MySettingsConnectionStringDB2, Me.CaixaEntrada)

                    ' Written back through the ByRef parameter so that later calls from the same
                    ' caller skip the server lookup.
                    oCertificadoVindoTela = oCertificado
                Else
                    Funcoes.GravaLogOperacao("", Me.CaixaEntrada, "Recuperando Certificado Localmente da Mquina porque GCD = " & GCD, ArquivoLogOperacao)
                    oCertificado = Nothing
                    Dim assinaturaDigital As New NFEAssinaturaDigitalXML("", NFEAssinaturaDigitalXML.CertificadoCriterio.PorNroSerial, True, oCertificado)
                    oCertificado = assinaturaDigital.oCertificado
                End If
                If oCertificado Is Nothing Then
                    Throw New Exception("Sem certificado Selecionado")
                End If
            End If
        Catch ex As Exception
            Throw New Exception("Erro na Inicialização do Certificado Digital da Caixa de Entrada: " & Me.CaixaEntrada & " - Erro: " & ex.Message.Trim)
        End Try

        novoUltNSU = False
        numQtdeChavesRegistradasIgnoradas = 0

        ' Val treats "", "0" and "000000000000000" all as zero, so each of them starts a first
        ' download.
        If Val(UltNSURec) = 0 Then
            novoUltNSU = True
        End If

        ' Runs one round per pass. The only way back to the top is the Continue While after a
        ' batch that leaves more NSUs pending; otherwise Exit While at the end finishes after a
        ' single round.
        While True
            ' Waits one second before every request, including continuation requests within the
            ' same call.
            Threading.Thread.Sleep(1000)
            DataHoraEnvio = Format(Now, "dd/MM/yyyy HH:mm:ss")
            ' Day-stamped log file under the application folder (pattern ddMMyyyy followed by
            ' LOG_AdHoc.TXT). It is deleted here so that the log shown or copied on a processing
            ' error holds only output produced during this round.
            PathRetorno = System.AppDomain.CurrentDomain.BaseDirectory & "RascunhoXML\LOG\" & Format(Now, "ddMMyyyy") & "LOG_AdHoc.TXT"
            If System.IO.File.Exists(PathRetorno) = True Then
                Try
                    System.IO.File.Delete(PathRetorno)
                Catch ex As Exception

                End Try
            End If
            ' Snapshot of the NSU sent in this round. UltNSURec is overwritten before a
            ' continuation, but the "I", "A" and "T" log rows must all refer to the value that was
            ' actually sent.
            ultNSUEnv = UltNSURec

            If lblStatusDownload IsNot Nothing Then
                lblStatusDownload.Text = "Mensagem: Consultando Sefaz a partir do NSU: " & ultNSUEnv
                ' Lets the form repaint the label while this loop keeps the calling thread busy.
                System.Windows.Forms.Application.DoEvents()
            End If

            Try

                ' Opens the log row for this request; the "A" call below updates it with the reply
                ' using the same ultNSUEnv and DataHoraEnvio.
                GravarNFEConsultaDestLOG("I", ultNSUEnv, DataHoraEnvio, TagAmbiente, "", "", "", "", "", "", "", "", UsuarioProcessamento)

                Dim Enc As System.Text.Encoding = Encoding.UTF8
                ' Overwrites the request file each round; Close must run before the web-service
                ' call reads the file.
                Dim xmlTW As New XmlTextWriter(PathArquivo, Enc)

                xmlTW.WriteStartDocument()
                xmlTW.Formatting = Formatting.None

                xmlTW.WriteStartElement("distDFeInt") 'Inicio : distDFeInt
                xmlTW.WriteAttributeString("xmlns", "http://www.portalfiscal.inf.br/nfe") 'xmlns
                xmlTW.WriteAttributeString("versao", SchemaPR1) 'versao
                xmlTW.WriteElementString("tpAmb", TagAmbiente)
                xmlTW.WriteElementString("cUFAutor", TagCUFAutor)
                xmlTW.WriteElementString("CNPJ", Me.CaixaEntrada)
                xmlTW.WriteStartElement("distNSU")
                ' Pads the NSU to fifteen digits, for example "1234" becomes "000000000001234".
                ' Val drops non-numeric trailing text.
                xmlTW.WriteElementString("ultNSU", Format(Val(ultNSUEnv), "000000000000000"))
                xmlTW.WriteEndElement()
                xmlTW.WriteEndElement()
                xmlTW.Close()

                Try
                    Dim xWs As New RalvaNia.RalvaNia()

                    ' Sends PathArquivo signed with the certificate and leaves the reply in
                    ' PathArquivoRet, which is loaded right after. A failure is logged and
                    ' rethrown, then wrapped again by the outer handler.
                    xWs.ConsomeWebServicesNFE(oCertificado, URL_WEB, RalvaNia.RalvaNia.UrlWSDL.NFEConsultaDestinada1, PathArquivo, PathArquivoRet, Funcoes.CodigoUFCodigo(vUF), SchemaPR1)

                Catch ex As Exception
                    Funcoes.GravaLogOperacao("", Me.CaixaEntrada, "Erro no Consumo do Web Service: " & ex.Message.Trim, ArquivoLogOperacao)
                    Throw New Exception("Problemas ao Acessar o WebServices da SEFAZ: " & ex.Message)
                End Try

                ' Reset so that no value from a previous batch reaches this batch's "A" log row if
                ' the reply omits that element.
                maxNSU = ""
                ultNSU = ""
                verAplic = ""
                tpAmb = ""
                motivo = ""
                Status = ""
                dhResp = ""
                loteDistDFeInt = ""

                Dim ArquivoProcessadoResumo As New XmlDocument()
                ArquivoProcessadoResumo.Load(PathArquivoRet)

                ' When a retRFDMonitor element is present, its cStat and xMotivo are read first. A
                ' cStat of -01 there replaces reading retDistDFeInt.
                Dim ndsProtocoloNotas As XmlNodeList = ArquivoProcessadoResumo.GetElementsByTagName("retRFDMonitor")

                If ndsProtocoloNotas.Count <> 0 Then
                    For posNode As Integer = 0 To ndsProtocoloNotas(0).ChildNodes.Count - 1
                        If ndsProtocoloNotas(0).ChildNodes(posNode).Name.ToUpper = "cStat".ToUpper Then
                            Status = ndsProtocoloNotas(0).ChildNodes(posNode).InnerText.Trim
                        ElseIf ndsProtocoloNotas(0).ChildNodes(posNode).Name.ToUpper = "xMotivo".ToUpper Then
                            motivo = ndsProtocoloNotas(0).ChildNodes(posNode).InnerText.Trim
                        End If
                    Next
                End If

                If Status = "-01" Then
                    ' With no service timestamp available, the local clock stamps the reply time
                    ' in dd/MM/yyyy HH:mm:ss.
                    dhResp = Format(Now, "dd/MM/yyyy HH:mm:ss")
                Else
                    ' The reply must contain retDistDFeInt; otherwise element (0) is Nothing, the
                    ' member access below raises, and the outer handler rewraps the error.
                    Dim ndsProtocoloNotas2 As XmlNodeList = ArquivoProcessadoResumo.GetElementsByTagName("retDistDFeInt")

                    ' Provisional lot size equal to the number of children of retDistDFeInt. It is
                    ' replaced by the child count of loteDistDFeInt when that element is present.
                    ' The Integer is stored as text.
                    loteDistDFeInt = ndsProtocoloNotas2(0).ChildNodes.Count
                    For LoopNodeProt As Integer = 0 To ndsProtocoloNotas2(0).ChildNodes.Count - 1
                        If ndsProtocoloNotas2(0).ChildNodes(LoopNodeProt).Name.ToUpper = "tpAmb".ToUpper Then
                            tpAmb = ndsProtocoloNotas2(0).ChildNodes(LoopNodeProt).InnerText.Trim
                        ElseIf ndsProtocoloNotas2(0).ChildNodes(LoopNodeProt).Name.ToUpper = "verAplic".ToUpper Then
                            verAplic = ndsProtocoloNotas2(0).ChildNodes(LoopNodeProt).InnerText.Trim
                        ElseIf ndsProtocoloNotas2(0).ChildNodes(LoopNodeProt).Name.ToUpper = "cStat".ToUpper Then
                            Status = ndsProtocoloNotas2(0).ChildNodes(LoopNodeProt).InnerText.Trim
                        ElseIf ndsProtocoloNotas2(0).ChildNodes(LoopNodeProt).Name.ToUpper = "xMotivo".ToUpper Then
                            motivo = ndsProtocoloNotas2(0).ChildNodes(LoopNodeProt).InnerText.Trim
                        ElseIf ndsProtocoloNotas2(0).ChildNodes(LoopNodeProt).Name.ToUpper = "dhResp".ToUpper Then
                            ' Replace turns the ISO "T" separator into a space, for example
                            ' "yyyy-MM-ddThh:mm:ss-03:00" becomes "yyyy-MM-dd hh:mm:ss-03:00".
                            dhResp = ndsProtocoloNotas2(0).ChildNodes(LoopNodeProt).InnerText.Trim.Replace("T", " ")
                        ElseIf ndsProtocoloNotas2(0).ChildNodes(LoopNodeProt).Name.ToUpper = "ultNSU".ToUpper Then
                            ultNSU = ndsProtocoloNotas2(0).ChildNodes(LoopNodeProt).InnerText.Trim
                        ElseIf ndsProtocoloNotas2(0).ChildNodes(LoopNodeProt).Name.ToUpper = "maxNSU".ToUpper Then
                            maxNSU = ndsProtocoloNotas2(0).ChildNodes(LoopNodeProt).InnerText.Trim
                        ElseIf ndsProtocoloNotas2(0).ChildNodes(LoopNodeProt).Name.ToUpper = "loteDistDFeInt".ToUpper Then
                            loteDistDFeInt = ndsProtocoloNotas2(0).ChildNodes(LoopNodeProt).ChildNodes.Count
                        End If
                    Next

                    ' Status 137 records an empty lot in the log regardless of the element counts
                    ' read above.
                    If Status = "137" Then
                        loteDistDFeInt = 0
                    End If
                    ' Status 656 records an empty lot and puts back the NSU that was sent, so the
                    ' log shows no advance for this round.
                    If Status = "656" Then
                        loteDistDFeInt = 0
                        ultNSU = UltNSURec
                    End If

                    Funcoes.GravaLogOperacao("", Me.CaixaEntrada, "Atualizando a RFDNFEConsultaDestLOG - CaixaEntrada: " & Me.CaixaEntrada & " - DataHoraConsulta: " & DataHoraEnvio & " - ultNSUEnv: " & ultNSUEnv & " - Resposta: " & Status & " - informando um UltNSURecRetornadoPelaSefaz: " & ultNSU, ArquivoLogOperacao)

                End If

                ' Completes the log row opened by the "I" call, with the reply fields or their
                ' empty defaults.
                GravarNFEConsultaDestLOG("A", ultNSUEnv, DataHoraEnvio, TagAmbiente, verAplic, tpAmb, Status, motivo, dhResp, ultNSU, maxNSU, loteDistDFeInt, UsuarioProcessamento)

                ' With either status no docZip entry is read. The code after the Else is skipped
                ' too, so UltNSURecRetornoProcessado keeps its earlier value and no continuation
                ' happens.
                If Status = "137" Or Status = "656" Then
                    Funcoes.GravaLogOperacao("", Me.CaixaEntrada, "Escapando para Label FimBaixas " & ultNSU, ArquivoLogOperacao)
                Else
                    Dim ndsDocZip As XmlNodeList = ArquivoProcessadoResumo.GetElementsByTagName("docZip")
                    For LoopNodeProt As Integer = 0 To ndsDocZip.Count - 1

                        ' Each docZip must carry schema and NSU attributes; the schema text picks
                        ' the parsing path below (procNFe, procEventoNFe, or neither).
                        Dim tagProtNFe As String = ndsDocZip(LoopNodeProt).Attributes.Item("schema").InnerText

                        Dim tagNSU As String = ndsDocZip(LoopNodeProt).Attributes.Item("NSU").InnerText
                        Dim tagDocZip As String = ndsDocZip(LoopNodeProt).InnerText

                        Dim BaixandoDoSefazApenasXmlAutorizados As Boolean
                        ' Becomes True only on the full-XML path that reaches ProcessarXML, and
                        ' decides whether GravaLogDownloadXML runs for this entry.
                        BaixandoDoSefazApenasXmlAutorizados = False

                        If lblStatusDownload IsNot Nothing Then
                            lblStatusDownload.Text = "Mensagem: Processando NSU: " & tagNSU
                            System.Windows.Forms.Application.DoEvents()
                        End If

                        ' Per-entry fields reset so that an entry lacking an element records
                        ' blanks rather than the previous entry's values.
                        Dim CnpjDestinatario As String = ""
                        Dim chaveNFe As String = ""
                        Dim CnpjEmitente As String = ""
                        Dim NomeEmitente As String = ""
                        Dim IeEmitente As String = ""
                        Dim DataEmissao As String = ""
                        Dim tpNF As String = ""
                        Dim vNF As String = ""
                        Dim DataRecebimentoNFe As String = ""
                        Dim cSitNFe As String = ""
                        Dim tagtpEvOriginal As String = ""
                        Dim dhEvento As String = ""

                        ' The decoded payload is written to tmp-<NSU>.ZIP; any leftover file with
                        ' that name is removed first.
                        ArquivoXML = Me.MySettingsPathNFeXML & "\tmp-" & tagNSU & ".ZIP"

                        If IO.File.Exists(ArquivoXML) Then
                            IO.File.Delete(ArquivoXML)
                        End If
                        Dim bytes As Byte() = System.Convert.FromBase64String(tagDocZip)
                        System.IO.File.WriteAllBytes(ArquivoXML, bytes)

                        Dim ConteudoXMLUnZip As String
                        ConteudoXMLUnZip = ""

                        ' Mode "D" fills ConteudoXMLUnZip through the ByRef argument with the
                        ' unzipped XML text; the ZIP is deleted right after.
                        Funcoes.ZipUnzip("D", ArquivoXML, ConteudoXMLUnZip)

                        If IO.File.Exists(ArquivoXML) Then
                            IO.File.Delete(ArquivoXML)
                        End If

                        Dim arquivoXMLTemp As XmlDocument
                        arquivoXMLTemp = New XmlDocument()
                        Try
                            arquivoXMLTemp.LoadXml(ConteudoXMLUnZip)
                        Catch ex As Exception
                            ' An entry whose content does not parse is skipped without being
                            ' recorded. Its NSU is still covered by the batch ultNSU, so later
                            ' calls do not request it again.
                            GoTo AvancaPosicaoFinalDoPrimeiro
                        End Try

                        Dim tagNodesInfProt As XmlNode
                        Dim TagNomeEventoLido As String
                        TagNomeEventoLido = ""

                        ' A summary (resNFe) is preferred; the infProt of a full NF-e is the
                        ' fallback source for the same fields.
                        tagNodesInfProt = arquivoXMLTemp.GetElementsByTagName("resNFe")(0)
                        If tagNodesInfProt Is Nothing Then
                            tagNodesInfProt = arquivoXMLTemp.GetElementsByTagName("infProt")(0)
                        End If

                        If tagNodesInfProt IsNot Nothing Then

                            ' The element name read here is passed to GravarConsultaDestNFE and
                            ' may be replaced by the event element name further down.
                            TagNomeEventoLido = tagNodesInfProt.Name
                            Dim chPos As Integer
                            For chPos = 0 To tagNodesInfProt.ChildNodes.Count - 1

                                If tagNodesInfProt.ChildNodes(chPos).Name.Trim.ToUpper = "chNFe".ToUpper Then
                                    chaveNFe = tagNodesInfProt.ChildNodes(chPos).InnerText.Trim
                                ElseIf tagNodesInfProt.ChildNodes(chPos).Name.Trim.ToUpper = "CNPJ".ToUpper Or tagNodesInfProt.ChildNodes(chPos).Name.Trim.ToUpper = "CPF".ToUpper Then
                                    CnpjEmitente = tagNodesInfProt.ChildNodes(chPos).InnerText.Trim
                                ElseIf tagNodesInfProt.ChildNodes(chPos).Name.Trim.ToUpper = "xNome".ToUpper Then
                                    NomeEmitente = tagNodesInfProt.ChildNodes(chPos).InnerText.Trim
                                ElseIf tagNodesInfProt.ChildNodes(chPos).Name.Trim.ToUpper = "IE".ToUpper Then
                                    IeEmitente = tagNodesInfProt.ChildNodes(chPos).InnerText.Trim
                                ElseIf tagNodesInfProt.ChildNodes(chPos).Name.Trim.ToUpper = "dhEmi".ToUpper Then
                                    DataEmissao = tagNodesInfProt.ChildNodes(chPos).InnerText.Trim.Replace("T", " ")
                                    ' Keeps the date and the time and drops the offset: after
                                    ' Replace, Split(" ")(0) is the date and the time is cut at
                                    ' its first hyphen. For example "yyyy-MM-ddThh:mm:ss-03:00"
                                    ' becomes "yyyy-MM-dd hh:mm:ss". The value must contain a time
                                    ' part.
                                    DataEmissao = DataEmissao.Split(" ")(0) & " " & DataEmissao.Split(" ")(1).Split("-")(0)
                                ElseIf tagNodesInfProt.ChildNodes(chPos).Name.Trim.ToUpper = "tpNF".ToUpper Then
                                    tpNF = tagNodesInfProt.ChildNodes(chPos).InnerText.Trim
                                ElseIf tagNodesInfProt.ChildNodes(chPos).Name.Trim.ToUpper = "vNF".ToUpper Then
                                    vNF = tagNodesInfProt.ChildNodes(chPos).InnerText.Trim
                                ElseIf tagNodesInfProt.ChildNodes(chPos).Name.Trim.ToUpper = "dhRecbto".ToUpper Then
                                    DataRecebimentoNFe = tagNodesInfProt.ChildNodes(chPos).InnerText.Trim.Replace("T", " ")
                                    DataRecebimentoNFe = DataRecebimentoNFe.Split(" ")(0) & " " & DataRecebimentoNFe.Split(" ")(1).Split("-")(0)
                                ElseIf tagNodesInfProt.ChildNodes(chPos).Name.Trim.ToUpper = "cSitNFe".ToUpper Then
                                    cSitNFe = tagNodesInfProt.ChildNodes(chPos).InnerText.Trim
                                End If
                            Next

                            ' Only full NF-e entries go down this branch. Summaries skip it and
                            ' reach the recording step with the fields read above.
                            If tagProtNFe.ToUpper.Contains("procNFe".ToUpper) Then

                                Dim ndsProtocoloEvento As XmlNodeList = arquivoXMLTemp.GetElementsByTagName("nfeProc")

                                If ndsProtocoloEvento.Count = 0 Then
                                    Funcoes.GravaLogOperacao("", Me.CaixaEntrada, "Rejeicao: NSU " & tagNSU & " com Schema nfeProc sem o node nfeProc", ArquivoLogOperacao)
                                    ' A procNFe schema without an nfeProc node is logged and
                                    ' skipped, with no record written.
                                    GoTo AvancaPosicaoFinalDoPrimeiro
                                End If

                                If ndsProtocoloEvento(0).Item("protNFe").Item("infProt").Item("chNFe").InnerText IsNot Nothing Then
                                    ' The key inside protNFe/infProt replaces the one read
                                    ' earlier, so the saved file name and the record match the
                                    ' authorized protocol.
                                    chaveNFe = ndsProtocoloEvento(0).Item("protNFe").Item("infProt").Item("chNFe").InnerText
                                Else
                                    Status = "633"
                                    motivo = "Rejeicao: NSU com Schema nfeProc sem o node procNFe"
                                    GoTo AvancaPosicaoFinalDoPrimeiro
                                End If

                                'Verificado que já existe BD e não foi solicitado gravar pasta somente
                                If GuardarXmlPastaSomente = False Then
                                    ' A key already in the database skips saving and processing,
                                    ' but the jump target still records the entry through
                                    ' GravarConsultaDestNFE.
                                    If VerificaExisteChaveNFE(chaveNFe) = True Then
                                        GoTo AvancaPosicao
                                    End If
                                End If

                                ' Values from the full XML's dest, emit and ide blocks override
                                ' the earlier ones. A CNPJ is preferred over a CPF, and dEmi (a
                                ' date without time) is taken when dhEmi is absent.
                                If Not arquivoXMLTemp.GetElementsByTagName("dest")(0) Is Nothing Then
                                    If arquivoXMLTemp.GetElementsByTagName("dest")(0).Item("CNPJ") IsNot Nothing Then
                                        CnpjDestinatario = arquivoXMLTemp.GetElementsByTagName("dest")(0).Item("CNPJ").InnerText
                                    ElseIf arquivoXMLTemp.GetElementsByTagName("dest")(0).Item("CPF") IsNot Nothing Then
                                        CnpjDestinatario = arquivoXMLTemp.GetElementsByTagName("dest")(0).Item("CPF").InnerText
                                    End If
                                End If

                                If Not arquivoXMLTemp.GetElementsByTagName("emit")(0) Is Nothing Then
                                    If arquivoXMLTemp.GetElementsByTagName("emit")(0).Item("CNPJ") IsNot Nothing Then
                                        CnpjEmitente = arquivoXMLTemp.GetElementsByTagName("emit")(0).Item("CNPJ").InnerText
                                    ElseIf arquivoXMLTemp.GetElementsByTagName("emit")(0).Item("CPF") IsNot Nothing Then
                                        CnpjEmitente = arquivoXMLTemp.GetElementsByTagName("emit")(0).Item("CPF").InnerText
                                    End If
                                    If arquivoXMLTemp.GetElementsByTagName("emit")(0).Item("xNome") IsNot Nothing Then
                                        NomeEmitente = arquivoXMLTemp.GetElementsByTagName("emit")(0).Item("xNome").InnerText
                                    End If
                                    If arquivoXMLTemp.GetElementsByTagName("emit")(0).Item("IE") IsNot Nothing Then
                                        IeEmitente = arquivoXMLTemp.GetElementsByTagName("emit")(0).Item("IE").InnerText
                                    End If
                                End If

                                If Not arquivoXMLTemp.GetElementsByTagName("ide")(0) Is Nothing Then
                                    If arquivoXMLTemp.GetElementsByTagName("ide")(0).Item("dhEmi") IsNot Nothing Then
                                        DataEmissao = arquivoXMLTemp.GetElementsByTagName("ide")(0).Item("dhEmi").InnerText.Trim.Replace("T", " ")
                                        DataEmissao = DataEmissao.Split(" ")(0) & " " & DataEmissao.Split(" ")(1).Split("-")(0)
                                    ElseIf arquivoXMLTemp.GetElementsByTagName("ide")(0).Item("dEmi") IsNot Nothing Then
                                        DataEmissao = arquivoXMLTemp.GetElementsByTagName("ide")(0).Item("dEmi").InnerText.Trim.Replace("T", " ")
                                    End If
                                    If arquivoXMLTemp.GetElementsByTagName("ide")(0).Item("tpNF") IsNot Nothing Then
                                        tpNF = arquivoXMLTemp.GetElementsByTagName("ide")(0).Item("tpNF").InnerText.Trim
                                    End If
                                End If

                                ' The inbox is compared with the full 14-character CNPJ of each
                                ' party. When it is neither recipient nor issuer, the XML is never
                                ' saved as its own; at most it is mailed when one of the parties
                                ' is a client, and the entry is not recorded.
                                If Me.CaixaEntrada <> CnpjDestinatario And Me.CaixaEntrada <> CnpjEmitente Then

                                    If Me.UmDosParticipantesSaoCliente(CnpjDestinatario, CnpjEmitente) = True Then
                                        'Envia o XML por e-mail para as caixas de monitoramento
                                        Dim Reporemail As String = "Recebido por Referenciamento na Consulta de Chaves pela Caixa de Entrada: " & Me.CaixaEntrada & " do Emitente:  " & CnpjEmitente & " para Destinatario: " & CnpjDestinatario
                                        Dim PathXMLEnviarTerceiro As String
                                        Try
                                            PathXMLEnviarTerceiro = Me.MySettingsPathNFeXML & "\tmp-" & tagNSU & ".XML"

                                            ' The attachment is saved as tmp-<NSU>.XML; the
                                            ' cleanup at the top of the next call removes it. A
                                            ' failed save or send is only logged.
                                            arquivoXMLTemp.Save(PathXMLEnviarTerceiro)

                                            Funcoes.EnviaEmail("", 0, "", "", True, PathXMLEnviarTerceiro, "caixa1@fornecedor.example", "caixa2@fornecedor.example", "", "", "XML de Terceiro Recebido por Referenciamento", Reporemail, Me.CaixaEntrada, "", False)
                                        Catch ex As Exception
                                            Funcoes.GravaLogOperacao("", Me.CaixaEntrada, "Erro no : " & Reporemail & " Erro - " & ex.Message, ArquivoLogOperacao)
                                        End Try
                                    End If
                                    GoTo AvancaPosicaoFinalDoPrimeiro
                                End If

                                Dim PathXMLGravarConteudoCompletoGDFE As String
                                ' The working copy is named <key>-nfe.XML in the XML folder and is
                                ' the input for ProcessarXML below.
                                PathXMLGravarConteudoCompletoGDFE = Me.MySettingsPathNFeXML & "\" & chaveNFe & "-nfe.XML"
                                arquivoXMLTemp.Save(PathXMLGravarConteudoCompletoGDFE)

                                ' The document is not read again for this entry: the event section
                                ' further down runs only for procEventoNFe schemas.
                                arquivoXMLTemp = Nothing

                                Funcoes.GravaLogOperacao("", Me.CaixaEntrada, "XML da Chave de Acesso " & chaveNFe & " salvo em: " & PathXMLGravarConteudoCompletoGDFE, ArquivoLogOperacao)

                                If GuardarXmlPastaSomente = True Then
                                    Funcoes.GravaLogOperacao("", Me.CaixaEntrada, "Indicado para Guardar o XML somente na Pasta, pula o Processamento do XML na base local. XML salvo em: " & PathXMLGravarConteudoCompletoGDFE, ArquivoLogOperacao)
                                    ' Folder-only mode keeps the file and jumps straight to the
                                    ' recording step; BaixandoDoSefazApenasXmlAutorizados stays
                                    ' False, so no download log is written.
                                    GoTo ProximaBaixaDocumento
                                End If

                                If lblStatusDownload IsNot Nothing Then
                                    lblStatusDownload.Text = "Mensagem: Inserindo XML no GDFE..."
                                    System.Windows.Forms.Application.DoEvents()
                                End If

                                ' Fixed inputs for ProcessaXMLNFe; most of the variables declared
                                ' with it are ByRef outputs that this method does not read
                                ' afterwards.
                                Dim CodigoUF As String = "9999"
                                Dim Msg As String = ""
                                Dim AvisoERRO As String = ""
                                Dim CFOPNatureza As String = ""
                                Dim EstadoNota As String = ""
                                Dim TagAno As String = ""
                                Dim TagMes As String = ""
                                Dim DataNF As String = ""
                                Dim Versao As String = ""
                                Dim chCTe As String = ""
                                Dim DataCTe As String = ""
                                Dim dhCont As String = ""
                                Dim xJust As String = ""
                                Dim Duplicado As String = ""
                                Dim CNPJDestino As String = ""
                                Dim CPFDestino As String = ""
                                Dim UFDestino As String = ""
                                Dim CodNFe As String = ""
                                Dim CNPJ_CTe_Tomador_NFe As String = ""
                                Dim RaizCNPJ_CTe_Tomador_NFe As String = ""
                                Dim RaizCNPJCliente As String = ""
                                ' Processing receives an empty contract-start date. The parameter
                                ' itself is kept for the contract-start test below.
                                Dim DataInicioEnvioXMLProcessar As String = ""
                                Dim dhCancNFe As String = ""
                                Dim tpCanc As String = ""
                                Dim nProt As String = ""
                                Dim xJustCanc As String = ""
                                Dim DuplicadoEventoCancelamento As String = ""
                                Dim Extensao As String = ""
                                Dim TagAmbienteNFe As String = ""
                                Dim EhCTe As Boolean = False
                                Dim EhCTeCancelou As Boolean = False
                                Dim TipoEventoCartaCorrecao As Integer = 0
                                ' Set before the processing call, so GravaLogDownloadXML runs for
                                ' this entry whether processing succeeds or fails.
                                BaixandoDoSefazApenasXmlAutorizados = True
                                Dim IntegridadeXMLOK As Boolean
                                IntegridadeXMLOK = False
                                Try
                                    Dim Processar As ProcessarXML = New ProcessarXML
                                    ' IntegridadeXMLOK is the success flag read after the call,
                                    ' and an exception is treated the same as a False flag.
                                    Processar.ProcessaXMLNFe(PathXMLGravarConteudoCompletoGDFE, "", False, "", "", CodigoUF, RodandoLocalmenteTelveza, Msg, AvisoERRO, CFOPNatureza, EstadoNota, TagAno, TagMes, DataNF, Versao, chCTe, DataCTe, "",
                                                        dhCont, xJust, Duplicado, CNPJDestino, CPFDestino, UFDestino, CodNFe, CNPJ_CTe_Tomador_NFe, RaizCNPJ_CTe_Tomador_NFe, RaizCNPJCliente, vUF, DataInicioEnvioXMLProcessar,
                                                        dhCancNFe, tpCanc, nProt, xJustCanc, DuplicadoEventoCancelamento, Extensao, TagAmbienteNFe, EhCTe, EhCTeCancelou,
                                                        False, TipoEventoCartaCorrecao, "N", False, IntegridadeXMLOK)

                                    If Processar.BaseCentralizadorEmManutencao = True Then
                                        Funcoes.GravaLogOperacao("", Me.CaixaEntrada, "Base Centralizador em Manutenção. Interrompendo Processamento!" & PathXMLGravarConteudoCompletoGDFE, ArquivoLogOperacao)
                                        ' Leaves the whole loop at once. The remaining docZip
                                        ' entries, the ultNSU update and any continuation batch
                                        ' are skipped, so the caller keeps the NSU from before
                                        ' this batch.
                                        Exit While
                                    End If
                                Catch ex As Exception
                                    IntegridadeXMLOK = False
                                End Try

                                If IntegridadeXMLOK = False Then
                                    If lblStatusDownload IsNot Nothing Then
                                        ' With a screen attached, the user is asked whether to
                                        ' open the day log in Notepad; the call waits until
                                        ' Notepad is closed.
                                        Select Case MsgBox("Houve Erro(s) Na Transmissão do XML para o Centralizador e Log Abaixo Produzido pelo Robo pode ser visualizado" & vbCrLf & vbCrLf & PathRetorno & vbCrLf & vbCrLf & "Deseja Visualizar Agora o Conteúdo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM")
                                            Case vbYes
                                                Try
                                                    Shell("notepad " & PathRetorno, AppWinStyle.MaximizedFocus, True)
                                                Catch ex As Exception
                                                    MsgBox("Erro Na Visualização do LOG: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
                                                End Try
                                        End Select
                                    Else
                                        ' Without a screen, the XML and the log are preserved for
                                        ' later analysis and the failure is only written to the
                                        ' operation log.
                                        Funcoes.GravaLogOperacao("", Me.CaixaEntrada, "Houve Erro(s) Na Transmissão do XML da NF-e para o Centralizador. Faça a Consulta do NSU " & tagNSU & " pela Tela para Verificar o Erro", ArquivoLogOperacao)
                                        Dim PathXmlComErro As String = Me.MySettingsPathNFeXML & "\XML_SALVOS"
                                        If IO.Directory.Exists(PathXmlComErro) = False Then
                                            IO.Directory.CreateDirectory(PathXmlComErro)
                                        End If
                                        Funcoes.GravaLogOperacao("", Me.CaixaEntrada, "Preservando o XML da NF-e na pasta: " & PathXmlComErro, ArquivoLogOperacao)
                                        Dim pathDestinoCopia As String = PathXmlComErro & "\" & chaveNFe & "-nfe.XML"
                                        Dim PreservouXML As Boolean
                                        PreservouXML = False
                                        Try
                                            ' File.Copy does not overwrite, so an existing copy
                                            ' for the same key makes this fail. The working file
                                            ' is then left in place rather than deleted.
                                            IO.File.Copy(PathXMLGravarConteudoCompletoGDFE, pathDestinoCopia)
                                            PreservouXML = True
                                        Catch ex As Exception
                                            Funcoes.GravaLogOperacao("", Me.CaixaEntrada, "Erro ao preservar o XML da NF-e para a pasta " & pathDestinoCopia & " - " & ex.Message, ArquivoLogOperacao)
                                            PreservouXML = False
                                        End Try
                                        If PreservouXML Then
                                            Try
                                                If IO.File.Exists(PathXMLGravarConteudoCompletoGDFE) Then
                                                    IO.File.Delete(PathXMLGravarConteudoCompletoGDFE)
                                                End If
                                            Catch ex As Exception

                                            End Try
                                        End If
                                        Try
                                            Funcoes.GravaLogOperacao("", Me.CaixaEntrada, "Preservando o LOG de Erro do Processamento da NF-e " & chaveNFe & " para ser analisado...(TEMPORÁRIO)", ArquivoLogOperacao)
                                            ' The log copy is named by appending "-<key>.TXT" to
                                            ' the log path, giving one copy per failed key.
                                            IO.File.Copy(PathRetorno, PathRetorno & "-" & chaveNFe & ".TXT")
                                        Catch ex As Exception
                                            Funcoes.GravaLogOperacao("", Me.CaixaEntrada, "Erro ao Preservar o LOG do Processamento da NF-e " & chaveNFe & " - " & ex.Message, ArquivoLogOperacao)
                                        End Try
                                    End If

                                    Try
                                        If IO.File.Exists(PathRetorno) = True Then
                                            ' The day log is removed after a failure so that the
                                            ' next failure's log holds only its own output.
                                            IO.File.Delete(PathRetorno)
                                        End If
                                    Catch ex As Exception

                                    End Try
                                Else
                                    Try
                                        ' On success only the working XML is deleted; the
                                        ' processing step is expected to hold the content from
                                        ' then on.
                                        If IO.File.Exists(PathXMLGravarConteudoCompletoGDFE) Then
                                            IO.File.Delete(PathXMLGravarConteudoCompletoGDFE)
                                        End If
                                    Catch ex As Exception

                                    End Try

                                End If

                            End If

ProximaBaixaDocumento:

                        End If
AvancaPosicao:

                        'LOGICA PARA RETORNO DE EVENTOS DE ManifestDest

                        Dim tagnSeqEventoOriginal As String = ""
                        Dim tagCNPJOriginal As String = ""
                        Dim tagverEventoOriginal As String = ""
                        Dim tagdetEventoOriginal As String = ""
                        Dim tagxCorrecaoOriginal As String = ""
                        Dim tagxJustOriginal As String = ""
                        Dim tagtpAmbOriginal As String = ""
                        Dim StringXML As String = ""
                        Dim verAplicOriginal As String = ""
                        Dim cStatEventoOriginal As String = ""
                        Dim CNPJDestOriginal As String = ""
                        Dim xMotivoOriginal As String = ""
                        Dim emailDestOriginal As String = ""
                        Dim dhRegEventoOriginal As String = ""
                        Dim nProtOriginal As String = ""

                        ' Event entries are parsed here. A plain resEvento summary gives key,
                        ' type, sequence and time; full procEventoNFe nodes also give the event
                        ' details and the registration reply. When several procEventoNFe nodes
                        ' exist, the fields of the last one are kept.
                        If tagProtNFe.ToUpper.Contains("procEventoNFe".ToUpper) Then
                            Dim ndsProtocoloEvento As XmlNodeList = arquivoXMLTemp.GetElementsByTagName("procEventoNFe")

                            If ndsProtocoloEvento.Count = 0 Then

                                Dim tagEventoResultado As XmlNode

                                tagEventoResultado = arquivoXMLTemp.GetElementsByTagName("resEvento")(0)
                                If tagEventoResultado IsNot Nothing Then

                                    TagNomeEventoLido = tagEventoResultado.Name
                                    Dim lp As Integer

                                    For lp = 0 To tagEventoResultado.ChildNodes.Count - 1
                                        If tagEventoResultado.ChildNodes(lp).Name.Trim.ToUpper = "chNFe".ToUpper Then
                                            chaveNFe = tagEventoResultado.ChildNodes(lp).InnerText.Trim
                                        ElseIf tagEventoResultado.ChildNodes(lp).Name.ToUpper = "tpEvento".ToUpper Then
                                            tagtpEvOriginal = tagEventoResultado.ChildNodes(lp).InnerText.Trim
                                        ElseIf tagEventoResultado.ChildNodes(lp).Name.ToUpper = "nSeqEvento".ToUpper Then
                                            tagnSeqEventoOriginal = tagEventoResultado.ChildNodes(lp).InnerText.Trim
                                        ElseIf tagEventoResultado.ChildNodes(lp).Name.Trim.ToUpper = "dhEvento".ToUpper Then
                                            dhEvento = tagEventoResultado.ChildNodes(lp).InnerText.Trim.Replace("T", " ")
                                            dhEvento = dhEvento.Split(" ")(0) & " " & dhEvento.Split(" ")(1).Split("-")(0)
                                        End If
                                    Next

                                End If

                            Else

                                For LoopNodeProtNFeProc As Integer = 0 To ndsProtocoloEvento.Count - 1
                                    Dim EventNFe As XmlNode
                                    ' The first child of procEventoNFe is read as the event itself
                                    ' and the second child, further down, as the registration
                                    ' reply.
                                    EventNFe = ndsProtocoloEvento(LoopNodeProtNFeProc).ChildNodes(0)

                                    TagNomeEventoLido = EventNFe.Name
                                    Dim lt As Integer
                                    For lt = 0 To EventNFe.ChildNodes.Count - 1
                                        If EventNFe.ChildNodes(0).Name.ToUpper = "infEvento".ToUpper Then
                                            Dim EventNFeinfEvento As XmlNode
                                            EventNFeinfEvento = EventNFe.ChildNodes(0)
                                            Dim lt2 As Integer

                                            For lt2 = 0 To EventNFeinfEvento.ChildNodes.Count - 1
                                                If EventNFeinfEvento.ChildNodes(lt2).Name.ToUpper = "chNFe".ToUpper Then
                                                    chaveNFe = EventNFeinfEvento.ChildNodes(lt2).InnerText.Trim
                                                ElseIf EventNFeinfEvento.ChildNodes(lt2).Name.ToUpper = "tpEvento".ToUpper Then
                                                    tagtpEvOriginal = EventNFeinfEvento.ChildNodes(lt2).InnerText.Trim
                                                ElseIf EventNFeinfEvento.ChildNodes(lt2).Name.ToUpper = "nSeqEvento".ToUpper Then
                                                    tagnSeqEventoOriginal = EventNFeinfEvento.ChildNodes(lt2).InnerText.Trim
                                                ElseIf EventNFeinfEvento.ChildNodes(lt2).Name.ToUpper = "CNPJ".ToUpper Or EventNFeinfEvento.ChildNodes(lt2).Name.ToUpper = "CPF".ToUpper Then
                                                    tagCNPJOriginal = EventNFeinfEvento.ChildNodes(lt2).InnerText.Trim
                                                ElseIf EventNFeinfEvento.ChildNodes(lt2).Name.ToUpper = "verEvento".ToUpper Then
                                                    tagverEventoOriginal = EventNFeinfEvento.ChildNodes(lt2).InnerText.Trim
                                                ElseIf EventNFeinfEvento.ChildNodes(lt2).Name.ToUpper = "detEvento".ToUpper Then
                                                    ' For event type 110110 the first two children of
                                                    ' detEvento are kept separately; for any other type
                                                    ' only the first child's text is stored.
                                                    If tagtpEvOriginal = "110110" Then
                                                        tagdetEventoOriginal = EventNFeinfEvento.ChildNodes(lt2).ChildNodes(0).InnerText
                                                        tagxCorrecaoOriginal = EventNFeinfEvento.ChildNodes(lt2).ChildNodes(1).InnerText
                                                    Else
                                                        tagdetEventoOriginal = EventNFeinfEvento.ChildNodes(lt2).ChildNodes(0).InnerText
                                                    End If
                                                ElseIf EventNFeinfEvento.ChildNodes(lt2).Name.ToUpper = "xJust".ToUpper Then
                                                    tagxJustOriginal = EventNFeinfEvento.ChildNodes(lt2).InnerText.Trim
                                                ElseIf EventNFeinfEvento.ChildNodes(lt2).Name.ToUpper = "dhEvento".ToUpper Then
                                                    dhEvento = EventNFeinfEvento.ChildNodes(lt2).InnerText.Trim.Replace("T", " ")
                                                    dhEvento = dhEvento.Split(" ")(0) & " " & dhEvento.Split(" ")(1).Split("-")(0)
                                                ElseIf EventNFeinfEvento.ChildNodes(lt2).Name.ToUpper = "tpAmb".ToUpper Then
                                                    tagtpAmbOriginal = EventNFeinfEvento.ChildNodes(lt2).InnerText.Trim
                                                End If
                                            Next
                                        End If
                                    Next

                                    Dim EventNFeretEvento As XmlNode
                                    EventNFeretEvento = ndsProtocoloEvento(LoopNodeProtNFeProc).ChildNodes(1)

                                    For lp2 As Integer = 0 To EventNFeretEvento.ChildNodes.Count - 1
                                        If EventNFeretEvento.ChildNodes(0).Name.ToUpper = "infEvento".ToUpper Then
                                            Dim EventNFeinfEvento As XmlNode
                                            EventNFeinfEvento = EventNFeretEvento.ChildNodes(0)
                                            For inf As Integer = 0 To EventNFeinfEvento.ChildNodes.Count - 1
                                                If EventNFeinfEvento.ChildNodes(inf).Name.ToUpper = "verAplic".ToUpper Then
                                                    verAplicOriginal = EventNFeinfEvento.ChildNodes(inf).InnerText.Trim
                                                ElseIf EventNFeinfEvento.ChildNodes(inf).Name.ToUpper = "cStat".ToUpper Then
                                                    cStatEventoOriginal = EventNFeinfEvento.ChildNodes(inf).InnerText.Trim
                                                ElseIf EventNFeinfEvento.ChildNodes(inf).Name.ToUpper = "CNPJDest".ToUpper Then
                                                    CNPJDestOriginal = EventNFeinfEvento.ChildNodes(inf).InnerText.Trim
                                                ElseIf EventNFeinfEvento.ChildNodes(inf).Name.ToUpper = "xMotivo".ToUpper Then
                                                    xMotivoOriginal = EventNFeinfEvento.ChildNodes(inf).InnerText.Trim
                                                ElseIf EventNFeinfEvento.ChildNodes(inf).Name.ToUpper = "emailDest".ToUpper Then
                                                    emailDestOriginal = EventNFeinfEvento.ChildNodes(inf).InnerText.Trim
                                                ElseIf EventNFeinfEvento.ChildNodes(inf).Name.ToUpper = "dhRegEvento".ToUpper Then
                                                    dhRegEventoOriginal = EventNFeinfEvento.ChildNodes(inf).InnerText.Trim.Replace("T", " ")
                                                ElseIf EventNFeinfEvento.ChildNodes(inf).Name.ToUpper = "nProt".ToUpper Then
                                                    nProtOriginal = EventNFeinfEvento.ChildNodes(inf).InnerText.Trim
                                                End If
                                            Next
                                        End If
                                    Next

                                Next

                            End If

                            ' StringXML stays empty for resEvento summaries, because no
                            ' procEventoNFe node exists there; otherwise it holds the inner XML of
                            ' the first procEventoNFe.
                            If Not ndsProtocoloEvento(0) Is Nothing Then
                                StringXML = ndsProtocoloEvento(0).InnerXml.Trim
                            End If
                        End If

                        ' Applies only on a first download. An entry whose emission date is before
                        ' DataInicioEnvioXML and whose key has 44 characters is counted and not
                        ' recorded. The yyyyMMdd strings compare in date order, for example
                        ' "20200101" < "20200215". Events keep an empty DataEmissao, which IsDate
                        ' rejects, so they are never filtered.
                        If novoUltNSU Then
                            If IsDate(DataEmissao) Then
                                If DataInicioEnvioXML.Trim.Length <> 0 Then
                                    If Format(CDate(DataEmissao), "yyyyMMdd") < Format(CDate(DataInicioEnvioXML), "yyyyMMdd") Then
                                        If chaveNFe.Trim.Length = 44 Then
                                            'Somente para gerar LOG
                                            numQtdeChavesRegistradasIgnoradas += 1
                                            GoTo AvancaPosicaoFinalDoPrimeiro
                                        End If
                                    End If
                                End If
                            End If
                        End If

                        ' Recording needs both an inbox and a key; entries with no key from any
                        ' source are dropped silently.
                        If Not Me.CaixaEntrada.Trim.Length = 0 And Not chaveNFe.Trim.Length = 0 Then

                            GravarConsultaDestNFE(tagProtNFe, TagNomeEventoLido, chaveNFe, tagNSU, CnpjEmitente, NomeEmitente, IeEmitente, DataEmissao, tpNF, vNF, OrigemExecucao, DataRecebimentoNFe, cSitNFe, DataHoraEnvio, ArquivoLogOperacao, tagtpEvOriginal, dhEvento, tagnSeqEventoOriginal, tagverEventoOriginal, tagCNPJOriginal, tagdetEventoOriginal, tagxCorrecaoOriginal, tagxJustOriginal, tagtpAmbOriginal, verAplicOriginal, cStatEventoOriginal, xMotivoOriginal, CNPJDestOriginal, emailDestOriginal, dhRegEventoOriginal, nProtOriginal, StringXML)
                            If BaixandoDoSefazApenasXmlAutorizados = True Then
                                ' Status, motivo and dhResp here are the batch-level reply values,
                                ' not values specific to this document.
                                GravaLogDownloadXML(Status, motivo, dhResp, chaveNFe)
                            End If
                        End If
AvancaPosicaoFinalDoPrimeiro:
                    Next
                    ' The NSU reached by this batch is published for the caller before any
                    ' continuation decision.
                    UltNSURecRetornoProcessado = ultNSU
                    ' Another round follows when the batch had entries and the service holds
                    ' higher NSUs. For example ultNSU "150" with maxNSU "300" sends the next
                    ' request from 150. Equal values, or an empty batch, end the loop.
                    If ndsDocZip.Count <> 0 And Val(maxNSU) > Val(ultNSU) Then
                        UltNSURec = ultNSU
                        Continue While
                    End If
                End If

                ' Reached only in the final round, so one "T" row with status -01 reports all
                ' entries skipped by the contract-date filter across the whole call.
                If novoUltNSU And numQtdeChavesRegistradasIgnoradas <> 0 Then
                    Threading.Thread.Sleep(1000)
                    DataHoraEnvio = Format(Now, "dd/MM/yyyy HH:mm:ss")
                    motivo = "Houveram " & numQtdeChavesRegistradasIgnoradas & " Ignoradas com Data Emissão Inferior a Data Contratação XML"
                    GravarNFEConsultaDestLOG("T", ultNSUEnv, DataHoraEnvio, TagAmbiente, verAplic, tpAmb, "-01", motivo, dhResp, ultNSU, maxNSU, loteDistDFeInt, UsuarioProcessamento)
                End If

            Catch ex As Exception
                ' Every failure in a round is rethrown with this prefix, so inner messages arrive
                ' nested, for example "Problemas Durante a Consulta: Problemas ao Acessar...".
                Throw New Exception("Problemas Durante a Consulta: " & ex.Message)
            End Try
            ' Ends after one round unless the Continue While above started another.
            Exit While
        End While

    End Sub


End Class

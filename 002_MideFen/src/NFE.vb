' Builds and reads the XML exchanged with SEFAZ web services for NF-e and CT-e documents, and
' provides helpers for access keys, barcode text, schema validation and assembling
' processed-document files. Callers fill public fields such as UF, Ambiente, the key, event data
' and file names, then call one of the ...ExecutaWebServices methods. Those methods write a
' request into NomeDadosXML, hand it with a certificate to RalvaNia.RalvaNia, then parse
' NomeRespostaXML back into the same fields and append any events to TabelaEventos. The
' ExecutaWebServicesConsulta* and TransmitirEvento methods instead call other web services that
' return a DataSet, and copy its first rows into those fields. Results live in shared fields and
' TabelaEventos is never cleared here, so an instance holds its latest call's outcome plus every
' event row added since construction.
Option Explicit On
''' <summary>
''' Public fields are both inputs and outputs. A caller sets the request side before a call and
''' reads the response side afterwards, so each call overwrites what the previous call left.
''' </summary>
Public Class NFE

    'Exclusivamente usada Nas Tabelas TabelaEVentos e TabelaEventosCCE
    Public TabelaEventos As DataTable = New DataTable("TabelaEventos")

    ''' <summary>
    ''' Starts False. The NF-e and CT-e parsers set it to True when they find an authorized event of
    ''' type 110111, and the consult methods set it when the service flags 'S'. No code in this
    ''' class sets it back to False, so a reused instance keeps True until the caller resets it.
    ''' </summary>
    Public HouveRespostaEventoDeCancelamento As Boolean = False
    ''' <summary>
    ''' Passed through funcoes.CodigoUFCodigo to get the code used in access keys, cOrgao and the
    ''' service calls. It is also matched as text against WS.XML or WSCTE.XML when an endpoint is
    ''' looked up, and ExecutaWebServicesConsultaCAD overwrites it with the UF of the returned
    ''' record.
    ''' </summary>
    Public UF As String
    ''' <summary>
    ''' Accepted values are '1' to '4'. '1' and '3' map to transmission code '1' and the PRODUCAO
    ''' section; '2' and '4' map to '2' and HOMOLOGACAO. Any other value leaves tpAmb empty, and the
    ''' NF-e consult retry can set it to '1'.
    ''' </summary>
    Public Ambiente As String
    ''' <summary>
    ''' Endpoint handed to the web-service consumer. NFEExecutaWebServices keeps the caller's value
    ''' for ConsultaNF and for events 110110 and 110111, so it must be set before those calls. Other
    ''' events and DownloadNFE overwrite it with fixed endpoints, the CT-e methods fill it from
    ''' WSCTE.XML, and the Consulta* methods reset it to the URL the service reports.
    ''' </summary>
    Public EnderecoURL As String = ""

    ''' <summary>
    ''' VersaoLayOut is written only as the versao of the envEvento wrapper. VersaoDados is the
    ''' versao of every request element and of detEvento, and it selects the ConsultaNF parsing
    ''' branch. The CT-e methods force it to '3.00' or '2.00', and the NF-e consult retry may set it
    ''' to '3.10'.
    ''' </summary>
    Public VersaoLayOut As String
    Public VersaoDados As String

    ''' <summary>
    ''' NomeDadosXML receives the request built here and is rewritten in place when an event is
    ''' signed and wrapped. NomeRespostaXML is loaded after the service call; the Consulta* and
    ''' TransmitirEvento methods write the returned XML into it themselves.
    ''' </summary>
    Public NomeDadosXML As String
    Public NomeRespostaXML As String


    ''' <summary>
    ''' Holds the 44-character access key. The CT-e methods send it as chCTe, so it carries CT-e
    ''' keys too.
    ''' </summary>
    Public ChaveAcessoNFE As String
    ''' <summary>
    ''' Both input and output for register lookups. While an NF-e ConsultaCAD reply is parsed, it
    ''' picks which record's address is captured: the match is by numeric value, or any record when
    ''' it holds '&lt;forcar&gt;'. It must not be Nothing at that point because IE.Trim is read.
    ''' ExecutaWebServicesConsultaCAD clears it and fills it from the result.
    ''' </summary>
    Public IE As String

    'Dados do Destinatário
    Public CNPJDestinatario As String
    Public indCredNFe As String
    Public indCredCTe As String
    Public cSit As String
    Public xRegApur As String
    Public CNAE As String

    Public Ano As String
    Public Serie As String
    ''' <summary>
    ''' Used as idLote when an event is wrapped, where a non-numeric value is turned into '0', and
    ''' echoed in every log summary.
    ''' </summary>
    Public NumeroNFE As String

    Public CNPJEmitente As String
    Public Justificativa As String
    Public CertificadoSerial As String
    Public ProtocoloSefaz As String
    Public VersaoAplicProcesamento As String

    ''' <summary>
    ''' Filled from cStat. The value '-01' comes from the retTORROREXMonitor header of a consult
    ''' reply or from the consult services. It makes the methods skip the rest of the parsing and go
    ''' straight to logging.
    ''' </summary>
    Public CodigoResposta As String
    Public MensagemResposta As String
    Public ReciboSefaz As String
    Public DataHoraRecibo As String
    Public TempoProcessamento As String

    'Dados do Retorno da SEFAZ referente a Autorização da NFE
    Public CodMsgSefaz As String
    Public MsgSefaz As String
    Public ProtVersao As String
    Public digVal As String
    Public ProtId As String
    Public ProtUF As String
    Public ProtdigVal As String
    Public ProtSignature As String

    'Dados do Destinatário
    Public RazaoSocial As String
    Public Endereco As String
    Public Nro As String
    Public Complemento As String
    Public Bairro As String
    Public CodigoCidade As String
    Public Cidade As String
    Public CEP As String

    'Dados do Evento
    Public CNPJCPFAutorEvento As String
    Public DataHoraEnvio As String
    ''' <summary>
    ''' Event type code. In NFEExecutaWebServices it selects the cOrgao override, the detEvento
    ''' content and the endpoint; Nothing leaves the UF's own code in cOrgao.
    ''' </summary>
    Public tpEvento As String
    ''' <summary>
    ''' Formatted to two digits inside the signature Id ('1' becomes '01') but written unformatted
    ''' in the nSeqEvento element.
    ''' </summary>
    Public nSeqEvento As String
    Public descEvento As String
    Public nProtEvento As String
    ''' <summary>
    ''' Free text of the event. It is written as xCorrecao for 110110 and as xJust for 110111 and
    ''' 210240.
    ''' </summary>
    Public TextoEvento As String
    Public EmailDestinatario As String
    Public DataHoraRegistroEvento As String
    Public EventoXML As String

    ''' <summary>
    ''' Used only for event 110192. nTentativa is zero-padded to three digits, and xJustMotivo is
    ''' written only when tpMotivo is '4'.
    ''' </summary>
    Public Insucesso_dhTentativaEntrega As String = ""
    Public Insucesso_nTentativa As String = ""
    Public Insucesso_tpMotivo As String = ""
    Public Insucesso_xJustMotivo As String = ""

    ''' <summary>
    ''' Helper instance that supplies CodigoUFCodigo and MyRight to the key builders and web-service
    ''' methods.
    ''' </summary>
    Private funcoes As New MideFen.TORROREXMonitorFuncoes

    ''' <summary>
    ''' Collects validation messages, each ending in '|'. ValidaSchemaXML resets it at the start of
    ''' each call and ValidationEventHandler appends to it.
    ''' </summary>
    Private ValidaSchemaXMLMensagens As String = ""

    ''' <summary>
    ''' Selects the service for the ExecutaWebServices methods and the child element read from the
    ''' endpoint file. The same value is also passed on to the RalvaNia consumer.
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
        ''' <summary>
        ''' Goes through the same event-building branch as RecepcaoEvento in NFEExecutaWebServices.
        ''' </summary>
        RecepcaoEventoSVRS = 13
        NFeDistribuicaoDFe = 9
        DownloadNFE = 10
        ConsultaNFEDest = 11
        CTeDistribuicaoDFe = 12
    End Enum

    ''' <summary>
    ''' Defines the 19 String columns that the NF-e and CT-e parsers fill by name. Rows added later
    ''' are never removed in this class, so they accumulate across calls on one instance.
    ''' </summary>
    Public Sub New()

        TabelaEventos.Columns.Clear()
        TabelaEventos.Columns.Add("ChaveAcessoDOC")
        TabelaEventos.Columns.Add("tpEvento")
        TabelaEventos.Columns.Add("nSeqEvento")
        TabelaEventos.Columns.Add("CNPJCPFAutorEvento")
        TabelaEventos.Columns.Add("verEvento")
        TabelaEventos.Columns.Add("descEvento")
        TabelaEventos.Columns.Add("xCorrecao")
        TabelaEventos.Columns.Add("xJust")
        TabelaEventos.Columns.Add("DataEvento")
        TabelaEventos.Columns.Add("AmbienteSubmetido")
        TabelaEventos.Columns.Add("DataHoraEnvio")
        TabelaEventos.Columns.Add("VersaoAplicProcesamento")
        TabelaEventos.Columns.Add("CodigoResposta")
        TabelaEventos.Columns.Add("MensagemResposta")
        TabelaEventos.Columns.Add("CNPJCPFDest")
        TabelaEventos.Columns.Add("EmailDest")
        TabelaEventos.Columns.Add("DataHoraRecibo")
        TabelaEventos.Columns.Add("ProtocoloSefaz")
        TabelaEventos.Columns.Add("EventoXML")

    End Sub

    ''' <summary>
    ''' Looks up a service endpoint in WS.XML (TipoXML 'NFE') or WSCTE.XML (any other TipoXML) under
    ''' PathWSDL. It streams the file, finds the first text node equal to UF, then the first
    ''' following element named after the environment, and records the text of each child element by
    ''' name until that element closes. Only the entry matching UrlWSDL is returned; a missing UF,
    ''' environment or entry gives an empty string. The file is reread on every call.
    ''' </summary>
    Private Function EnderecoWSDL_Orig_CTE(UrlWSDL As UrlWSDL, TipoXML As String, PathWSDL As String) As String
        Dim Retorno As String = ""
        Dim EnderecoWS, Recepcao, RetRecepcao, Cancelamento, Inutilizacao, ConsultaNF, StatusServico, ConsultaCads, RecepcaoEvento As String
        Dim DownloadNFE As String
        Dim RDownload As System.Xml.XmlTextReader
        ' Any TipoXML other than exactly 'NFE' reads the CT-e file, so lower-case 'nfe' also
        ' selects WSCTE.XML.
        If TipoXML = "NFE" Then
            RDownload = New System.Xml.XmlTextReader(PathWSDL & "\WS.XML")
        Else
            RDownload = New System.Xml.XmlTextReader(PathWSDL & "\WSCTE.XML")
        End If

        EnderecoWS = ""
        Recepcao = ""
        Cancelamento = ""
        Inutilizacao = ""
        ConsultaNF = ""
        StatusServico = ""
        ConsultaCads = ""
        RecepcaoEvento = ""
        RetRecepcao = ""
        DownloadNFE = ""

        ' The element name to search for is worked out locally, so the instance keeps its Ambiente
        ' for later calls.
        Dim AmbienteElemento As String = Ambiente
        ' Ambiente '3' searches for PRODUCAO and '4' for HOMOLOGACAO. Any other value is used as
        ' the element name unchanged, so an empty Ambiente matches no element.
        If Ambiente = "1" Or Ambiente = "3" Then
            AmbienteElemento = "PRODUCAO"
        ElseIf Ambiente = "2" Or Ambiente = "4" Then
            AmbienteElemento = "HOMOLOGACAO"
        End If

        If EnderecoWS = "RecepcaoEvento" Then
            RecepcaoEvento = RDownload.Value
        ElseIf EnderecoWS = "ConsultaNF" Then
            ConsultaNF = RDownload.Value
        ElseIf EnderecoWS = "ConsultaCAD" Then
            ConsultaCads = RDownload.Value
        End If

        ' Three nested loops share one forward-only reader. The outer loop finds the UF text, the
        ' middle loop finds the next environment element wherever it sits, and the inner loop
        ' collects endpoints. If a UF has no following environment element, the reader runs to the
        ' end of the file.
        Do While RDownload.Read
            If RDownload.NodeType = Xml.XmlNodeType.Text And RDownload.Value = UF Then
                Do While RDownload.Read
                    If RDownload.NodeType = Xml.XmlNodeType.Element And RDownload.Name.ToUpper = AmbienteElemento.ToUpper Then
                        Do While RDownload.Read
                            ' EnderecoWS keeps the name of the last element opened, so the next
                            ' text node is stored under that name. Text of unrecognised elements
                            ' is ignored.
                            If RDownload.NodeType = Xml.XmlNodeType.Element Then EnderecoWS = RDownload.Name
                            If RDownload.NodeType = Xml.XmlNodeType.Text Then
                                If EnderecoWS = "Recepcao" Then
                                    Recepcao = RDownload.Value
                                ElseIf EnderecoWS = "RetRecepcao" Then
                                    RetRecepcao = RDownload.Value
                                ElseIf EnderecoWS = "Cancelamento" Then
                                    Cancelamento = RDownload.Value
                                ElseIf EnderecoWS = "Inutilizacao" Then
                                    Inutilizacao = RDownload.Value
                                ElseIf EnderecoWS = "ConsultaNF" Then
                                    ConsultaNF = RDownload.Value
                                ElseIf EnderecoWS = "StatusServico" Then
                                    StatusServico = RDownload.Value
                                ElseIf EnderecoWS = "ConsultaCAD" Then
                                    ConsultaCads = RDownload.Value
                                ElseIf EnderecoWS = "RecepcaoEvento" Then
                                    RecepcaoEvento = RDownload.Value
                                ElseIf EnderecoWS = "DownloadNFE" Then
                                    DownloadNFE = RDownload.Value
                                End If
                            End If
                            ' Stopping at the environment's end element keeps entries of a later
                            ' UF or environment from overwriting the ones just collected.
                            If RDownload.NodeType = Xml.XmlNodeType.EndElement And RDownload.Name.ToUpper = AmbienteElemento.ToUpper Then GoTo final
                        Loop
                        ' Reached only when the inner loop runs out of input before the end
                        ' element; it also leaves the middle and outer loops.
                        GoTo final
                    End If
                Loop
            End If
        Loop

final:

        ' Closing releases the endpoint file before the selection below, which uses only the local
        ' copies.
        RDownload.Close()
        RDownload = Nothing
        ' Maps the requested service to the collected URL. NFeDistribuicaoDFe, and values without
        ' a branch such as ConsultaNFEDest, CTeDistribuicaoDFe or RecepcaoEventoSVRS, return an
        ' empty string.
        If UrlWSDL = UrlWSDL.Recepcao Then
            Retorno = Recepcao
        ElseIf UrlWSDL = UrlWSDL.RetRecepcao Then
            Retorno = RetRecepcao
        ElseIf UrlWSDL = UrlWSDL.Cancelamento Then
            Retorno = Cancelamento
        ElseIf UrlWSDL = UrlWSDL.Inutilizacao Then
            Retorno = Inutilizacao
        ElseIf UrlWSDL = UrlWSDL.ConsultaNF Then
            Retorno = ConsultaNF
        ElseIf UrlWSDL = UrlWSDL.StatusServico Then
            Retorno = StatusServico
        ElseIf UrlWSDL = UrlWSDL.ConsultaCAD Then
            Retorno = ConsultaCads
        ElseIf UrlWSDL = UrlWSDL.RecepcaoEvento Then
            Retorno = RecepcaoEvento
        ElseIf UrlWSDL = UrlWSDL.NFeDistribuicaoDFe Then

        ElseIf UrlWSDL = UrlWSDL.DownloadNFE Then
            Retorno = DownloadNFE
            Retorno = "https://www.nfe.fazenda.gov.br/NfeDownloadNF/NfeDownloadNF.asmx"
        End If

        Return Retorno
    End Function
    ''' <summary>
    ''' Appends a check value computed over two-digit pairs of Valor. Each pair's value is weighted
    ''' by its 1-based position, 105 is added, and the total is reduced modulo 103. Example: '0102'
    ''' gives 1×1 + 2×2 = 5, plus 105 = 110, and 110 mod 103 = 7, so the result is '010207'. On any
    ''' exception a message box is shown and an empty string is returned.
    ''' </summary>
    Public Function CalcularDigitoCode128(ByVal Valor As String) As String
        Dim Retorno As String = ""
        Dim DVConvertido As String = ""
        Dim QtdeSequencias As Integer
        Dim Sequencial() As String
        Dim DVModulo103 As Integer
        Dim SomatoriaSequencias() As String
        Dim SomatoriaSequenciasTotal As Integer
        Dim Valor103 As Integer = 105
        ' Length/2 is a Double converted to Integer with round-half-to-even. Five characters give
        ' 2 pairs and the last digit is ignored; seven give 4 pairs and the last Substring throws.
        ' One character gives 0 pairs, so the result is Valor followed by '02' (105 mod 103).
        QtdeSequencias = Valor.Length / 2
        ' Index 0 stays unused, so each pair's array index is also its weight.
        ReDim Sequencial(QtdeSequencias)
        Try
            Dim Controle As Integer = 0
            For I As Integer = 1 To QtdeSequencias
                Sequencial(I) = Valor.Substring(Controle, 2)
                Controle += 2
            Next

            SomatoriaSequenciasTotal = 0
            ReDim SomatoriaSequencias(QtdeSequencias)
            For I As Integer = 1 To QtdeSequencias
                ' Val turns a non-numeric pair into 0, so it adds nothing to the sum.
                SomatoriaSequencias(I) = Format(CDbl(Val(Sequencial(I))) * CDbl(I), "###0")
                SomatoriaSequenciasTotal += CDbl(SomatoriaSequencias(I))
            Next
            ' The constant 105 is added once, after the weighted pairs, and before the modulo.
            SomatoriaSequenciasTotal = Valor103 + SomatoriaSequenciasTotal

            ' The remainder lies between 0 and 102. Only values below 10 are padded to two digits,
            ' so 100 to 102 are appended as three characters.
            DVModulo103 = SomatoriaSequenciasTotal Mod 103
            DVConvertido = DVModulo103
            If Val(DVConvertido) < 10 Then
                DVConvertido = "0" & DVConvertido
            End If

            Retorno = Valor & DVConvertido

        Catch Ex As Exception
            ' The message reports the key and pair count so a failing input can be identified. The
            ' function then returns an empty string.
            Dim MsgErro As String = "Problemas No Calculo do Digito do Codigo de Barra"
            MsgErro &= vbCrLf & vbCrLf & "Chave da NFE: " & Valor
            MsgErro &= vbCrLf & vbCrLf & "Qtde de Sequencias (grupo de 2 digitos): " & QtdeSequencias
            MsgErro &= vbCrLf & "Somatoria das Sequencias: " & Valor
            MsgErro &= vbCrLf & "DV Modulo 103 da Somatoria : " & DVConvertido
            MsgErro &= vbCrLf & vbCrLf & "O Código de Barra Pode Apresentar Dificuldades na Leitura Ótica!"
            MsgBox(MsgErro, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
        Return Retorno
    End Function

    ''' <summary>
    ''' Turns each two-digit pair of Valor into one character and wraps the result between Chr(155)
    ''' and Chr(156); no check value is added here. Int floors Length/2, so a trailing odd digit is
    ''' dropped: '12345' encodes only '12' and '34'.
    ''' </summary>
    Public Function GerarCode128(ByVal Valor As String) As String
        Dim Retorno As String = ""
        Dim ValorConvertido As Integer
        Dim QtdeSequencias As Integer
        Dim A104 As String = Chr(155)
        Dim B104 As String = Chr(156)

        Dim Texto As String = ""

        QtdeSequencias = Int(Valor.Length / 2)
        For Seq As Integer = 0 To QtdeSequencias - 1
            ValorConvertido = Val(Valor.Substring(Seq * 2, 2))
            ' Pair mapping: 00 becomes code 128, 01–94 are shifted up by 32 (05 → 37), and 95–99
            ' by 50 (96 → 146). A non-numeric pair counts as 00, because Val returns 0 for it.
            If ValorConvertido = 0 Then
                ValorConvertido = 128
            ElseIf ValorConvertido >= 1 And ValorConvertido <= 94 Then
                ValorConvertido = ValorConvertido + 32
            ElseIf ValorConvertido >= 95 And ValorConvertido <= 99 Then
                ValorConvertido = ValorConvertido + 50
            End If
            Texto = Texto & Chr(ValorConvertido)
        Next
        Retorno = A104 & Texto & B104

        Return Retorno
    End Function
    ''' <summary>
    ''' Recomputes the modulo-11 check digit of a trimmed access key from its first 43 characters
    ''' and compares it with character 44. Weights run 4,3,2,9,8,… down to 2 from the left, and
    ''' results 10 and 11 both become '0'. A key shorter than 44 characters returns False: Mid gives
    ''' an empty string for position 44, and the computed digit is never empty.
    ''' </summary>
    Public Function VerificaDigitoChaveNFE(ByVal ChaveAcessoNFE As String) As Boolean
        Dim Retorno As Boolean = False
        Dim Multiplicador() As Char = "4329876543298765432987654329876543298765432".ToCharArray
        Dim Modulo11, DV11, Texto As String
        Dim SomaResultado() As String
        Dim Som As Integer = 0
        Dim GerarCodigoNFE() As Char

        ' Trimming happens before slicing, so leading spaces do not shift the digit positions.
        Texto = Mid(ChaveAcessoNFE.Trim, 1, 43)

        Som = 0
        GerarCodigoNFE = Texto.ToCharArray()

        ReDim SomaResultado(43)
        For I As Integer = 0 To GerarCodigoNFE.Length - 1
            ' Each digit is multiplied by its weight and kept as a padded string ('9' × '9' gives
            ' '81'), then added back as a number. A non-digit character contributes 0 through Val.
            SomaResultado(I) = Format(Val(GerarCodigoNFE(I)) * Val(Multiplicador(I)), "00")
            Som += SomaResultado(I)
        Next
        ' A sum of 300 leaves remainder 3, so DV11 is 8. A remainder of 0 or 1 gives 11 or 10, and
        ' both become '0' below.
        Modulo11 = Som Mod 11
        DV11 = 11 - Modulo11

        If DV11 = "10" Then
            DV11 = "0"
        ElseIf DV11 = "11" Then
            DV11 = "0"
        End If

        ' The comparison is textual, so a 44th character that is a letter or space never matches.
        If DV11 = Mid(ChaveAcessoNFE.Trim, 44, 1) Then
            Retorno = True
        End If
        Return Retorno
    End Function
    ''' <summary>
    ''' Concatenates the key body and appends its modulo-11 digit with the same weights and 10/11 →
    ''' '0' rule as VerificaDigitoChaveNFE, so keys built here pass that check. With a two-character
    ''' UF code and a one-character TipoEmissao, the body is 2+4+14+2+3+9+1+8 = 43 characters. A
    ''' longer body throws at the weight lookup, and the exception reaches the caller.
    ''' </summary>
    Public Function GerarChaveAcessoNFE(ByVal UF As String, ByVal DataEmissao As String, ByVal CNPJEmitente As String, ByVal Serie As String, ByVal NumeroNFE As String, ByVal CodigoNumerico As String, ByVal TipoEmissao As String) As String
        Dim Retorno As String = ""
        Dim Multiplicador() As Char = "4329876543298765432987654329876543298765432".ToCharArray
        Dim Modulo11, DV11 As String
        Dim SomaResultado() As String
        Dim Som As Integer = 0
        Dim GerarCodigoNFE() As Char

        Retorno &= funcoes.CodigoUFCodigo(UF)
        ' DataEmissao must parse with CDate, and only its year and month appear in the key, as
        ' yyMM.
        Retorno &= Format(CDate(DataEmissao), "yyMM")
        ' The emitter's CNPJ goes through funcoes.MyRight with width 14 after '000' is prefixed.
        Retorno &= funcoes.MyRight("000" & CNPJEmitente, 14)
        ' The model segment is the fixed text '55', so this builder yields NF-e keys only.
        Retorno &= "55"
        ' Val drops non-numeric text before padding. Serie '1' gives '001', NumeroNFE '123' gives
        ' '000000123', and CodigoNumerico is padded to eight digits. Values wider than the mask
        ' are not cut and lengthen the body.
        Retorno &= Format(Val(Serie), "000")
        Retorno &= Format(Val(NumeroNFE), "000000000")
        Retorno &= TipoEmissao
        Retorno &= Format(Val(CodigoNumerico), "00000000")


        Som = 0
        GerarCodigoNFE = Retorno.ToCharArray()

        ReDim SomaResultado(43)
        For I As Integer = 0 To GerarCodigoNFE.Length - 1
            SomaResultado(I) = Format(Val(GerarCodigoNFE(I)) * Val(Multiplicador(I)), "00")
            Som += SomaResultado(I)
        Next
        Modulo11 = Som Mod 11
        DV11 = 11 - Modulo11

        If DV11 = "10" Then
            DV11 = "0"
        ElseIf DV11 = "11" Then
            DV11 = "0"
        End If

        ' The digit is appended as text, giving a 44-character key when the body had 43.
        Retorno &= DV11
        Return Retorno
    End Function

    Public Function ChaveAcessoNFEMascarada(ByVal ChaveAcessoNFE As String) As String
        Dim Retorno As String = ""
        ' Inserts a space after every four characters of a 44-character key, giving eleven groups.
        ' A shorter key throws from Substring, and characters beyond 44 are dropped.
        For I As Integer = 1 To 11
            Retorno &= ChaveAcessoNFE.Substring((I * 4) - 4, 4) & " "
        Next
        Retorno = Retorno.Trim
        Return Retorno
    End Function
    ''' <summary>
    ''' Builds a key body and appends its modulo-11 digit, using weights 4,3,2,9,… over 35 positions
    ''' with 10 and 11 becoming '0'. With a two-character UF code and a one-character TipoEmissao,
    ''' the body is 2+1+14+14+1+1+2 = 35 characters. That gives a 36-character key, which
    ''' ChaveAcessoFSMascarada splits into nine groups.
    ''' </summary>
    Public Function GerarChaveAcessoFS(ByVal UF As String, ByVal TipoEmissao As String, ByVal CNPJDestinatario As String, ByVal Valor As String, ByVal ValorICMS As String, ByVal ValorICMSSubs As String, ByVal DataEmissao As String) As String
        Dim Retorno As String = ""
        Dim Multiplicador() As Char = "43298765432987654329876543298765432".ToCharArray
        Dim Modulo11, DV11 As String
        Dim SomaResultado() As String
        Dim Som As Integer = 0
        Dim GerarCodigoFS() As Char

        Retorno &= funcoes.CodigoUFCodigo(UF)
        Retorno &= TipoEmissao
        Retorno &= funcoes.MyRight("000" & CNPJDestinatario, 14)
        ' Separators are removed but the decimals stay, so '1.234,56' becomes '123456' before
        ' padding to 14 digits.
        Retorno &= funcoes.MyRight("00000000000000" & Valor.Replace(",", "").Replace(".", ""), 14)
        ' Each ICMS flag is '1' for a non-zero amount and '2' for zero. The comma is swapped for a
        ' dot first because Val reads only a dot as decimal separator: '0,50' becomes 0.5 and
        ' counts as non-zero, and '0,00' is zero.
        If Val(ValorICMS.Replace(",", ".")) <> 0 Then
            Retorno &= "1"
        Else
            Retorno &= "2"
        End If
        If Val(ValorICMSSubs.Replace(",", ".")) <> 0 Then
            Retorno &= "1"
        Else
            Retorno &= "2"
        End If
        ' The first two characters of DataEmissao are taken as given, so the caller decides which
        ' date part fills them.
        Retorno &= DataEmissao.Substring(0, 2)

        Som = 0
        GerarCodigoFS = Retorno.ToCharArray()

        ReDim SomaResultado(35)
        ' SomaResultado has 36 slots for 35 weights. A body longer than 35 characters throws at
        ' the weight lookup.
        For I As Integer = 0 To GerarCodigoFS.Length - 1
            SomaResultado(I) = Format(Val(GerarCodigoFS(I)) * Val(Multiplicador(I)), "00")
            Som += SomaResultado(I)
        Next
        Modulo11 = Som Mod 11
        DV11 = 11 - Modulo11

        If DV11 = "10" Then
            DV11 = "0"
        ElseIf DV11 = "11" Then
            DV11 = "0"
        End If

        Retorno &= DV11
        Return Retorno
    End Function


    ''' <summary>
    ''' Splits a 36-character key into nine space-separated groups of four. Shorter input throws
    ''' from Substring.
    ''' </summary>
    Public Function ChaveAcessoFSMascarada(ByVal ChaveAcessoFS As String) As String
        Dim Retorno As String = ""
        For I As Integer = 1 To 9
            Retorno &= ChaveAcessoFS.Substring((I * 4) - 4, 4) & " "
        Next
        Retorno = Retorno.Trim
        Return Retorno
    End Function


    ''' <summary>
    ''' Validates ArquivoXML against ArquivoXSD for the NF-e namespace and returns every problem in
    ''' one string, each message ending in '|'. An empty string means nothing was reported. Reader
    ''' and schema exceptions are added to that string instead of propagating, but the later load
    ''' for the size check can still throw. Documents whose InnerXml is about 500 KB or more add a
    ''' size message.
    ''' </summary>
    Public Function ValidaSchemaXML(ByVal ArquivoXSD As String, ByVal ArquivoXML As String) As String
        Dim Retorno As String = ""
        Dim settings As New System.Xml.XmlReaderSettings

        ' The handler is attached before reading, so every schema error and warning is recorded.
        ' Without it, the first schema error would be thrown and later ones lost.
        AddHandler settings.ValidationEventHandler, AddressOf ValidationEventHandler

        ' The shared accumulator is reset here so messages from an earlier validation on this
        ' instance are not returned again.
        ValidaSchemaXMLMensagens = ""

        Try

            settings.ValidationType = System.Xml.ValidationType.Schema

            Using xsdReader As System.Xml.XmlReader = System.Xml.XmlReader.Create(ArquivoXSD)
                ' The schema is registered under the NF-e target namespace. The XSD reader is
                ' closed by the Using block once the schema set holds it.
                settings.Schemas.Add("http://www.portalfiscal.inf.br/nfe", xsdReader)
            End Using

            Dim validator As Xml.XmlReader = Xml.XmlReader.Create(ArquivoXML, settings)

            ' Reading to the end is what drives validation. The loop body is empty because the
            ' handler collects the messages.
            Using validator
                While validator.Read()
                End While
            End Using

        Catch e As Exception
            ' Missing files, malformed XML and schema load errors land here and join the same '|'
            ' list the caller receives.
            ValidaSchemaXMLMensagens &= e.Message.Trim & "|"
        Finally

        End Try

        Dim MyWorkDoc As System.Xml.XmlDocument = New System.Xml.XmlDocument
        ' This second load is outside the Try, so an unreadable or malformed ArquivoXML throws to
        ' the caller at this point.
        MyWorkDoc.Load(ArquivoXML)
        ' Size is estimated from the character count of InnerXml, not from bytes on disk. CInt
        ' rounds half to even and 1 is added, so 512,000 characters give 500 + 1 = 501 and add the
        ' message, while 510,000 give 498 + 1 = 499 and do not.
        Dim TamanhoArquivo As Integer = CInt(MyWorkDoc.InnerXml.Length / 1024) + 1
        MyWorkDoc = Nothing

        If TamanhoArquivo > 500 Then ValidaSchemaXMLMensagens &= "Arquivo Maior que 500KB|"

        Retorno = ValidaSchemaXMLMensagens
        Return Retorno

    End Function

    ''' <summary>
    ''' Appends every validation event whatever its severity, since the severity is not checked.
    ''' </summary>
    Private Sub ValidationEventHandler(ByVal sender As Object, ByVal args As Xml.Schema.ValidationEventArgs)
        ValidaSchemaXMLMensagens &= args.Message & "|"
    End Sub


    ''' <summary>
    ''' Sends one NF-e request and parses the reply into the public fields. RecepcaoEvento and
    ''' RecepcaoEventoSVRS build and sign an evento and wrap it in envEvento; DownloadNFE and
    ''' ConsultaNF write their own request; any other service expects NomeDadosXML to be prepared
    ''' already. After RalvaNia.RalvaNia consumes the service, a ConsultaNF reply for versions 2.01
    ''' or 3.10 is read as a document tree, and every other reply is scanned element by element.
    ''' Errors are rethrown as a new Exception that carries only the message text.
    ''' </summary>
    Public Sub NFEExecutaWebServices(ByVal ConnectionStringMYGASGER As String, ByVal UrlWSDL As UrlWSDL, ByVal PathNFeXML As String, Optional ByRef oCertificadoPublico As System.Security.Cryptography.X509Certificates.X509Certificate2 = Nothing)
' Retry target. The ConsultaNF fallback at the end jumps back here after changing Ambiente and
' VersaoDados, so the log path, tpAmb and request are recomputed from the new values.
IniciarProcessamento:
        Dim ArquivoLogOperacao As String = PathNFeXML & "\LOG\LogOperacao_" & Format(Now, "yyyyMMdd") & ".txt"
        Dim AmbienteTransmissao As String = ""
        ' Maps the four Ambiente values onto two tpAmb codes: '1' or '3' gives '1', and '2' or '4'
        ' gives '2'. Anything else leaves tpAmb empty, and the log then labels the line
        ' HOMOLOGAÇÃO.
        If Ambiente = "1" Or Ambiente = "3" Then
            AmbienteTransmissao = "1"
        ElseIf Ambiente = "2" Or Ambiente = "4" Then
            AmbienteTransmissao = "2"
        End If
        Try
            Dim CodigoUF As String = funcoes.CodigoUFCodigo(UF)

            ' cOrgao override for events: 110192 and 110193 use '92', and any other non-empty type
            ' except 110110 and 110111 uses '91'. 110110, 110111, an empty value and Nothing keep
            ' the UF's own code. Example: tpEvento '210240' gives '91'.
            If Not tpEvento Is Nothing Then
                'Servidor de RS
                If tpEvento = "110192" Or tpEvento = "110193" Then
                    CodigoUF = "92"
                ElseIf tpEvento.Trim.Length <> 0 And tpEvento <> "110110" And tpEvento <> "110111" Then
                    CodigoUF = "91"
                End If
            End If

            Dim myEncoding As System.Text.Encoding
            Dim oAssinaturaDigital As NFEAssinaturaDigitalXML

            myEncoding = System.Text.Encoding.UTF8
            ' The signer is created from CertificadoSerial with the PorNroSerial criterion for
            ' every service, not only for events. Its oCertificado is what the service call uses
            ' later.
            oAssinaturaDigital = New NFEAssinaturaDigitalXML(CertificadoSerial, NFEAssinaturaDigitalXML.CertificadoCriterio.PorNroSerial, True, oCertificadoPublico)


            ' An event is written twice. First it is written as a standalone evento and signed in
            ' place. Then NomeDadosXML is overwritten with an envEvento wrapper and the signed
            ' evento is imported into it. Signing comes first so the signature covers infEvento as
            ' written, before the wrapper exists.
            If UrlWSDL = UrlWSDL.RecepcaoEvento Or UrlWSDL = UrlWSDL.RecepcaoEventoSVRS Then
                Dim CodigoParaCalculo As String = ""

                Dim IdForAssinatura As String = ""
                IdForAssinatura &= tpEvento
                IdForAssinatura &= ChaveAcessoNFE
                ' Id example: tpEvento '110111', the 44-character key and nSeqEvento '1' give
                ' 'ID110111' + key + '01'. The same string prefixed by '#' is the reference passed
                ' to the signer, so the two must stay in step.
                IdForAssinatura &= Format(Val(nSeqEvento), "00")

                ' descEvento is set from the type, overwriting any caller value for 110110,
                ' 110111, 110192 and 110193; other types keep the caller's descEvento. Only 110110
                ' fills CodigoParaCalculo, which is later written as xCondUso.
                If tpEvento = "110110" Then
                    CodigoParaCalculo = "A Carta de Correcao e disciplinada pelo paragrafo 1o-A do art. 7o do Convenio S/N, de " &
                    "15 de dezembro de 1970 e pode ser utilizada para regularizacao de erro ocorrido na emissao " &
                    "de documento fiscal, desde que o erro nao esteja relacionado com: I - as variaveis que " &
                    "determinam o valor do imposto tais como: base de calculo, aliquota, diferenca de preco, " &
                    "quantidade, valor da operacao ou da prestacao; II - a correcao de dados cadastrais que " &
                    "implique mudanca do remetente ou do destinatario; III - a data de emissao ou de saida."
                    descEvento = "Carta de Correcao"
                ElseIf tpEvento = "110111" Then
                    descEvento = "Cancelamento"
                ElseIf tpEvento = "110192" Then
                    descEvento = "Insucesso na Entrega da NF-e"
                ElseIf tpEvento = "110193" Then
                    descEvento = "Cancelamento Insucesso na Entrega da NF-e"
                End If


                ' Formatting None keeps indentation out of the content that is about to be signed.
                Dim xmlTextWriter1 As Xml.XmlTextWriter = New System.Xml.XmlTextWriter(NomeDadosXML, myEncoding)
                'Montar o Evento
                xmlTextWriter1.WriteStartDocument()
                xmlTextWriter1.Formatting = System.Xml.Formatting.None
                xmlTextWriter1.WriteStartElement("evento")
                xmlTextWriter1.WriteAttributeString("xmlns", "http://www.portalfiscal.inf.br/nfe")
                xmlTextWriter1.WriteAttributeString("versao", VersaoDados)
                xmlTextWriter1.WriteStartElement("infEvento")
                ' Id is an attribute of infEvento, which is the element the signer's '#ID…'
                ' reference points to.
                xmlTextWriter1.WriteAttributeString("Id", "ID" & IdForAssinatura)
                xmlTextWriter1.WriteElementString("cOrgao", CodigoUF)
                xmlTextWriter1.WriteElementString("tpAmb", AmbienteTransmissao)
                ' A trimmed value of exactly 14 characters is written as CNPJ, and anything else
                ' as CPF. CNPJCPFAutorEvento must not be Nothing, since Trim is called on it.
                If CNPJCPFAutorEvento.Trim.Length = 14 Then
                    xmlTextWriter1.WriteElementString("CNPJ", CNPJCPFAutorEvento)
                Else
                    xmlTextWriter1.WriteElementString("CPF", CNPJCPFAutorEvento)
                End If
                xmlTextWriter1.WriteElementString("chNFe", ChaveAcessoNFE)
                xmlTextWriter1.WriteElementString("dhEvento", DataHoraEnvio)
                xmlTextWriter1.WriteElementString("tpEvento", tpEvento)
                xmlTextWriter1.WriteElementString("nSeqEvento", nSeqEvento)
                xmlTextWriter1.WriteElementString("verEvento", VersaoDados)

                xmlTextWriter1.WriteStartElement("detEvento")
                xmlTextWriter1.WriteAttributeString("versao", VersaoDados)

                xmlTextWriter1.WriteElementString("descEvento", descEvento)
                ' detEvento content depends on the type. 110110 writes the correction and
                ' condition texts, 110111 the protocol number and justification, and 110192 and
                ' 110193 the delivery-failure fields. Other types get only descEvento, plus xJust
                ' for 210240.
                If tpEvento = "110110" Then
                    xmlTextWriter1.WriteElementString("xCorrecao", TextoEvento)
                    xmlTextWriter1.WriteElementString("xCondUso", CodigoParaCalculo)
                ElseIf tpEvento = "110111" Then
                    xmlTextWriter1.WriteElementString("nProt", nProtEvento)
                    xmlTextWriter1.WriteElementString("xJust", TextoEvento)

                ElseIf tpEvento = "110192" Then
                    ' cOrgaoAutor is the first two characters of the key, the same prefix
                    ' GerarChaveAcessoNFE builds from the UF.
                    xmlTextWriter1.WriteElementString("cOrgaoAutor", Left(ChaveAcessoNFE, 2))
                    xmlTextWriter1.WriteElementString("verAplic", VersaoDados)
                    xmlTextWriter1.WriteElementString("dhTentativaEntrega", Insucesso_dhTentativaEntrega)
                    ' Val then three-digit padding, so '2' becomes '002' and an empty value
                    ' becomes '000'.
                    xmlTextWriter1.WriteElementString("nTentativa", Format(Val(Insucesso_nTentativa), "000"))
                    xmlTextWriter1.WriteElementString("tpMotivo", Insucesso_tpMotivo)

                    ' xJustMotivo is emitted only for tpMotivo '4'; other motives omit the element
                    ' entirely.
                    If Insucesso_tpMotivo = "4" Then
                        xmlTextWriter1.WriteElementString("xJustMotivo", Insucesso_xJustMotivo)
                    End If
                    xmlTextWriter1.WriteElementString("hashTentativaEntrega", "XohMz2S0TAstFKFZL3poycBSoaI=")
                    xmlTextWriter1.WriteElementString("dhHashTentativaEntrega", DataHoraEnvio)

                    ' 110192 and 110193 pick their endpoint from tpAmb. Only '1' selects
                    ' production, so an empty tpAmb selects homologation.
                    If AmbienteTransmissao = "1" Then
                        EnderecoURL = "https://nfe.svrs.rs.gov.br/ws/recepcaoevento/recepcaoevento4.asmx"
                    Else
                        EnderecoURL = "https://nfe-homologacao.svrs.rs.gov.br/ws/recepcaoevento/recepcaoevento4.asmx"
                    End If

                ElseIf tpEvento = "110193" Then
                    xmlTextWriter1.WriteElementString("cOrgaoAutor", Left(ChaveAcessoNFE, 2))
                    xmlTextWriter1.WriteElementString("verAplic", VersaoDados)
                    xmlTextWriter1.WriteElementString("nProtEvento", nProtEvento)
                    If AmbienteTransmissao = "1" Then
                        EnderecoURL = "https://nfe.svrs.rs.gov.br/ws/recepcaoevento/recepcaoevento4.asmx"
                    Else
                        EnderecoURL = "https://nfe-homologacao.svrs.rs.gov.br/ws/recepcaoevento/recepcaoevento4.asmx"
                    End If

                Else
                    ' Every event type not handled above goes to the national event endpoint,
                    ' replacing any caller value.
                    EnderecoURL = "https://www.nfe.fazenda.gov.br/NFeRecepcaoEvento4/NFeRecepcaoEvento4.asmx"


                    If tpEvento = "210240" Then
                        xmlTextWriter1.WriteElementString("xJust", TextoEvento)
                    End If
                End If


                ' The three end calls close detEvento, infEvento and evento in that order. Close
                ' flushes the file so the signer reads a complete document.
                xmlTextWriter1.WriteEndElement()
                xmlTextWriter1.WriteEndElement()
                xmlTextWriter1.WriteEndElement()
                xmlTextWriter1.Close()

                'Criar a Assinatura Digital do XML
                oAssinaturaDigital.GeraAssinaturaDigitalXML(NomeDadosXML, NomeDadosXML, "#ID" & IdForAssinatura)

                ' The signed evento is read back before NomeDadosXML is overwritten. ImportNode
                ' later copies it, signature included, into the new document.
                Dim MyDocEventoNFE As System.Xml.XmlDocument = New System.Xml.XmlDocument
                MyDocEventoNFE.Load(NomeDadosXML)
                Dim MyNodeEventoNFE As System.Xml.XmlNodeList = MyDocEventoNFE.GetElementsByTagName("evento")
                ' The file is reopened for writing, which truncates it, so the wrapper replaces
                ' the standalone evento on disk.
                xmlTextWriter1 = New System.Xml.XmlTextWriter(NomeDadosXML, myEncoding)
                xmlTextWriter1.WriteStartDocument()
                xmlTextWriter1.Formatting = System.Xml.Formatting.Indented

                ' idLote reuses the document number. A missing or non-numeric NumeroNFE becomes
                ' '0' and stays '0' in the field for later log lines.
                If Val(NumeroNFE) = 0 Then NumeroNFE = "0"

                xmlTextWriter1.WriteStartElement("envEvento")
                xmlTextWriter1.WriteAttributeString("xmlns", "http://www.portalfiscal.inf.br/nfe")
                xmlTextWriter1.WriteAttributeString("versao", VersaoLayOut)
                xmlTextWriter1.WriteElementString("idLote", NumeroNFE)
                xmlTextWriter1.WriteEndElement()
                xmlTextWriter1.Close()

                Dim MyDocEvento As System.Xml.XmlDocument = New System.Xml.XmlDocument
                MyDocEvento.Load(NomeDadosXML)
                ' Only the first evento element is imported, as the last child of envEvento after
                ' idLote, and the result is saved back to NomeDadosXML.
                MyDocEvento.DocumentElement.AppendChild(MyDocEvento.ImportNode(MyNodeEventoNFE.Item(0), True))
                MyDocEvento.Save(NomeDadosXML)
                MyDocEvento = Nothing
                MyDocEventoNFE = Nothing

                ' EnderecoURL is logged as it stands, so for 110110 and 110111 this line shows the
                ' endpoint the caller supplied.
                GravaLogOperacao(ArquivoLogOperacao, AmbienteTransmissao, "Transmitindo Evento para a NF-e: " & ChaveAcessoNFE.Trim & " - Com SecurityProtocol: " & Net.ServicePointManager.SecurityProtocol.ToString.Trim & " no WebService: " & EnderecoURL)

            ElseIf UrlWSDL = UrlWSDL.DownloadNFE Then
                'Montar o XML Base!
                Dim xmlTextWriter1 As Xml.XmlTextWriter = New System.Xml.XmlTextWriter(NomeDadosXML, myEncoding)

                ' The download request carries tpAmb, the fixed xServ text, CNPJDestinatario and
                ' the key. CNPJDestinatario must be set before the call, because it is cleared
                ' after the service returns.
                xmlTextWriter1.WriteStartDocument()
                xmlTextWriter1.Formatting = System.Xml.Formatting.None
                xmlTextWriter1.WriteStartElement("downloadNFe")
                xmlTextWriter1.WriteAttributeString("xmlns", "http://www.portalfiscal.inf.br/nfe")
                xmlTextWriter1.WriteAttributeString("versao", VersaoDados)

                xmlTextWriter1.WriteElementString("tpAmb", AmbienteTransmissao)
                xmlTextWriter1.WriteElementString("xServ", "DOWNLOAD NFE")
                xmlTextWriter1.WriteElementString("CNPJ", CNPJDestinatario)
                xmlTextWriter1.WriteElementString("chNFe", ChaveAcessoNFE)

                xmlTextWriter1.WriteEndElement()
                xmlTextWriter1.Close()

                ' DownloadNFE always replaces EnderecoURL with the national download endpoint.
                EnderecoURL = "https://www.nfe.fazenda.gov.br/NfeDownloadNF/NfeDownloadNF.asmx"
                GravaLogOperacao(ArquivoLogOperacao, AmbienteTransmissao, "Efetuando Download da NFE: " & ChaveAcessoNFE.Trim & " - Com SecurityProtocol: " & Net.ServicePointManager.SecurityProtocol.ToString.Trim)

            ElseIf UrlWSDL = UrlWSDL.ConsultaNF Then
                ' The consult is logged before its request is written. EnderecoURL is not changed
                ' in this branch, so the caller's endpoint is used.
                GravaLogOperacao(ArquivoLogOperacao, AmbienteTransmissao, "Consultando Protocolo da NFE: " & ChaveAcessoNFE.Trim & " no WebService: " & EnderecoURL)
                Dim xmlTextWriter1 As Xml.XmlTextWriter = New System.Xml.XmlTextWriter(NomeDadosXML, myEncoding)

                xmlTextWriter1.WriteStartDocument()
                xmlTextWriter1.Formatting = System.Xml.Formatting.None
                xmlTextWriter1.WriteStartElement("consSitNFe")
                xmlTextWriter1.WriteAttributeString("xmlns", "http://www.portalfiscal.inf.br/nfe")
                xmlTextWriter1.WriteAttributeString("versao", VersaoDados)

                xmlTextWriter1.WriteElementString("tpAmb", AmbienteTransmissao)
                xmlTextWriter1.WriteElementString("xServ", "CONSULTAR")
                xmlTextWriter1.WriteElementString("chNFe", ChaveAcessoNFE)

                xmlTextWriter1.WriteEndElement()
                xmlTextWriter1.Close()

                GravaLogOperacao(ArquivoLogOperacao, AmbienteTransmissao, "Consultando a NF-e: " & ChaveAcessoNFE.Trim & " - Com SecurityProtocol: " & Net.ServicePointManager.SecurityProtocol.ToString.Trim)

            End If

            Dim MonitorWebServices As New RalvaNia.RalvaNia
            ' The consumer receives the request file, response file, UF code and VersaoDados. The
            ' parsing below loads NomeRespostaXML right after, so that file must exist when this
            ' call returns.
            MonitorWebServices.ConsomeWebServicesNFE(oAssinaturaDigital.oCertificado, EnderecoURL, UrlWSDL, NomeDadosXML, NomeRespostaXML, funcoes.CodigoUFCodigo(UF), VersaoDados)

            ' Response fields are cleared before parsing, so values from an earlier call do not
            ' survive when the new reply lacks an element. IE and CNAE are not cleared, because IE
            ' is still needed below to select a register record.
            VersaoAplicProcesamento = ""
            CodigoResposta = ""
            MensagemResposta = ""
            ReciboSefaz = ""
            DataHoraRecibo = ""
            ProtocoloSefaz = ""
            TempoProcessamento = ""
            CodMsgSefaz = ""
            MsgSefaz = ""
            digVal = ""
            ProtVersao = ""
            ProtId = ""
            ProtUF = ""
            ProtdigVal = ""
            ProtSignature = ""

            CNPJDestinatario = ""
            RazaoSocial = ""
            Endereco = ""
            Nro = ""
            Complemento = ""
            Bairro = ""
            CodigoCidade = ""
            Cidade = ""
            CEP = ""
            indCredNFe = ""
            indCredCTe = ""
            cSit = ""
            xRegApur = ""

            EmailDestinatario = ""
            DataHoraRegistroEvento = ""

            ' Tree parsing is used only for consults with VersaoDados '2.01' or '3.10'. Other
            ' versions and every other service fall through to the element-by-element scan after
            ' Else.
            If UrlWSDL = UrlWSDL.ConsultaNF And (VersaoDados = "2.01" Or VersaoDados = "3.10") Then
                Dim RConsultarProtocoloNFe As New System.Xml.XmlDocument
                ' With XmlResolver set to Nothing, external DTDs and entities referenced by the
                ' reply are not fetched.
                RConsultarProtocoloNFe.XmlResolver = Nothing
                RConsultarProtocoloNFe.Load(NomeRespostaXML)

                ' Only the direct cStat and xMotivo children of the first retTORROREXMonitor
                ' element are read.
                Dim RCabMsg As Xml.XmlNodeList = RConsultarProtocoloNFe.GetElementsByTagName("retTORROREXMonitor")
                If RCabMsg.Count <> 0 Then
                    For X As Integer = 0 To RCabMsg.Item(0).ChildNodes.Count - 1
                        If RCabMsg.Item(0).ChildNodes(X).Name.ToUpper = "cStat".ToUpper Then
                            CodigoResposta = RCabMsg.Item(0).ChildNodes.Item(X).InnerText.Trim
                        ElseIf RCabMsg.Item(0).ChildNodes(X).Name.ToUpper = "xMotivo".ToUpper Then
                            MensagemResposta = RCabMsg.Item(0).ChildNodes.Item(X).InnerText.Trim
                        End If
                    Next
                End If

                ' "-01" in the retTORROREXMonitor header skips all protocol and event parsing; the
                ' same code is tested again at the end to decide the retry.
                If CodigoResposta = "-01" Then
                    GoTo FimTransmissao
                End If

                ' infCanc is preferred over infProt, so a reply holding both reports the
                ' cancellation. Only the first matching element is read, and each recognised child
                ' overwrites the field of the same meaning.
                Dim RProtocolo As Xml.XmlNodeList = RConsultarProtocoloNFe.GetElementsByTagName("infCanc")

                If RProtocolo.Count = 0 Then
                    RProtocolo = RConsultarProtocoloNFe.GetElementsByTagName("infProt")
                End If

                ' Empty Then branch: when no protocol element exists, nothing is copied and the
                ' fields stay cleared.
                If RProtocolo.Count = 0 Or RProtocolo.Item(0) Is Nothing Then
                Else
                    For X As Integer = 0 To RProtocolo.Item(0).ChildNodes.Count - 1
                        If RProtocolo.Item(0).ChildNodes(X).Name.ToUpper = "versao".ToUpper Then
                            ProtVersao = RProtocolo.Item(0).ChildNodes.Item(X).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(X).Name.ToUpper = "verAplic".ToUpper Then
                            VersaoAplicProcesamento = RProtocolo.Item(0).ChildNodes.Item(X).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(X).Name.ToUpper = "cStat".ToUpper Then
                            CodigoResposta = RProtocolo.Item(0).ChildNodes.Item(X).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(X).Name.ToUpper = "xMotivo".ToUpper Then
                            MensagemResposta = RProtocolo.Item(0).ChildNodes.Item(X).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(X).Name.ToUpper = "nRec".ToUpper Then
                            ReciboSefaz = RProtocolo.Item(0).ChildNodes.Item(X).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(X).Name.ToUpper = "dhRecbto".ToUpper Then
                            DataHoraRecibo = RProtocolo.Item(0).ChildNodes.Item(X).InnerText.Trim.Replace("T", " ")
                        ElseIf RProtocolo.Item(0).ChildNodes(X).Name.ToUpper = "nProt".ToUpper Then
                            ProtocoloSefaz = RProtocolo.Item(0).ChildNodes.Item(X).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(X).Name.ToUpper = "cMsg".ToUpper Then
                            CodMsgSefaz = RProtocolo.Item(0).ChildNodes.Item(X).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(X).Name.ToUpper = "xMsg".ToUpper Then
                            MsgSefaz = RProtocolo.Item(0).ChildNodes.Item(X).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(X).Name.ToUpper = "digVal".ToUpper Then
                            digVal = RProtocolo.Item(0).ChildNodes.Item(X).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(X).Name.ToUpper = "tMed".ToUpper Then
                            TempoProcessamento = RProtocolo.Item(0).ChildNodes.Item(X).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(X).Name.ToUpper = "Id".ToUpper Then
                            ProtId = RProtocolo.Item(0).ChildNodes.Item(X).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(X).Name.ToUpper = "cUF".ToUpper Then
                            ProtUF = RProtocolo.Item(0).ChildNodes.Item(X).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(X).Name.ToUpper = "digVal".ToUpper Then
                            ProtdigVal = RProtocolo.Item(0).ChildNodes.Item(X).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(X).Name.ToUpper = "Signature".ToUpper Then
                            ProtSignature = RProtocolo.Item(0).ChildNodes.Item(X).InnerText.Trim
                        End If
                    Next
                End If

                ' A reply with neither events nor a protocol jumps into the Else block's flat
                ' scan, so loose elements such as a bare cStat are still captured. If only one of
                ' the two is present, tree parsing continues.
                Dim RProtocoloEvento As Xml.XmlNodeList = RConsultarProtocoloNFe.GetElementsByTagName("procEventoNFe")

                If RProtocoloEvento.Count = 0 Or RProtocoloEvento.Item(0) Is Nothing Then
                    If RProtocolo.Count = 0 Or RProtocolo.Item(0) Is Nothing Then
                        GoTo ProcessarRetornoSefaz
                    End If
                End If

                ' Each procEventoNFe must hold the sent evento as its first child and the
                ' retEvento as its second, each starting with infEvento. The positions are used
                ' directly, so another order or a missing child throws and surfaces through the
                ' outer catch.
                For y As Integer = 0 To RProtocoloEvento.Count - 1

                    Dim tpEventoAutorizado As String = ""
                    Dim nSeqEventoAutorizado As String = ""
                    Dim CNPJCPFAutorEvento As String = ""
                    Dim VersaoEventoAutorizado As String = ""
                    Dim DescEventoAutorizado As String = ""
                    Dim ChaveAcessoDOC As String = ""
                    Dim xCorrecao As String = ""
                    Dim xJust As String = ""
                    Dim DataEventoHoraEnvio As String = ""
                    Dim tpAmb As String = ""
                    Dim verAplic As String = ""
                    Dim cStat As String = ""
                    Dim CNPJDest As String = ""
                    Dim xMotivo As String = ""
                    Dim emailDest As String = ""
                    Dim dhRegEvento As String = ""
                    Dim nProt As String = ""

                    ' Reads the request side: type, sequence, author, version, description,
                    ' justification, date and key. Every pass of this loop reads the same first
                    ' child, so repeated passes assign the same values.
                    For X As Integer = 0 To RProtocoloEvento.Item(y).ChildNodes(0).ChildNodes.Count - 1
                        If RProtocoloEvento.Item(y).ChildNodes(0).ChildNodes(0).Name.ToUpper = "infEvento".ToUpper Then

                            Dim RProtocoloEventoAux As Xml.XmlNode = RProtocoloEvento.Item(y).ChildNodes(0).ChildNodes(0)

                            For xAux As Integer = 0 To RProtocoloEventoAux.ChildNodes.Count - 1
                                If RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "tpEvento".ToUpper Then
                                    tpEventoAutorizado = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "nSeqEvento".ToUpper Then
                                    nSeqEventoAutorizado = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "CNPJ".ToUpper Or RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "CPF".ToUpper Then
                                    CNPJCPFAutorEvento = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "verEvento".ToUpper Then
                                    VersaoEventoAutorizado = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "detEvento".ToUpper Then
                                    ' For 110110 the first two children of detEvento are taken by
                                    ' position as descEvento and xCorrecao. For other types only
                                    ' the first child is read, as the description.
                                    If tpEventoAutorizado = "110110" Then
                                        DescEventoAutorizado = RProtocoloEventoAux.ChildNodes(xAux).ChildNodes(0).InnerText
                                        xCorrecao = RProtocoloEventoAux.ChildNodes(xAux).ChildNodes(1).InnerText
                                    Else
                                        DescEventoAutorizado = RProtocoloEventoAux.ChildNodes(xAux).ChildNodes(0).InnerText
                                    End If
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "xJust".ToUpper Then
                                    xJust = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "dhEvento".ToUpper Then
                                    DataEventoHoraEnvio = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim.Replace("T", " ")
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "tpAmb".ToUpper Then
                                    tpAmb = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "chNFe".ToUpper Then
                                    ChaveAcessoDOC = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                End If
                            Next




                        End If
                    Next

                    ' Reads the reply side from retEvento's infEvento: application version,
                    ' status, recipient, reason, email, registration time and protocol.
                    For X As Integer = 0 To RProtocoloEvento.Item(y).ChildNodes(1).ChildNodes.Count - 1
                        If RProtocoloEvento.Item(y).ChildNodes(1).ChildNodes(0).Name.ToUpper = "infEvento".ToUpper Then
                            Dim RProtocoloEventoAux As Xml.XmlNode = RProtocoloEvento.Item(y).ChildNodes(1).ChildNodes(0)

                            For xAux As Integer = 0 To RProtocoloEventoAux.ChildNodes.Count - 1
                                If RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "verAplic".ToUpper Then
                                    verAplic = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "cStat".ToUpper Then
                                    cStat = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "CNPJDest".ToUpper Then
                                    CNPJDest = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "xMotivo".ToUpper Then
                                    xMotivo = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "emailDest".ToUpper Then
                                    emailDest = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "dhRegEvento".ToUpper Then
                                    dhRegEvento = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim.Replace("T", " ")
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "nProt".ToUpper Then
                                    nProt = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                End If
                            Next

                        End If
                    Next

                    ' Only events whose type was found are stored, so an entry without tpEvento
                    ' adds no row.
                    If tpEventoAutorizado.Trim.Length <> 0 Then
                        Dim MyRowEvento As DataRow = TabelaEventos.NewRow

                        MyRowEvento.Item("ChaveAcessoDOC") = ChaveAcessoDOC

                        MyRowEvento.Item("tpEvento") = tpEventoAutorizado
                        MyRowEvento.Item("nSeqEvento") = nSeqEventoAutorizado
                        MyRowEvento.Item("CNPJCPFAutorEvento") = CNPJCPFAutorEvento

                        MyRowEvento.Item("verEvento") = VersaoEventoAutorizado
                        MyRowEvento.Item("descEvento") = DescEventoAutorizado
                        MyRowEvento.Item("xCorrecao") = xCorrecao
                        MyRowEvento.Item("xJust") = xJust
                        ' DataEvento is reformatted as 'yyyy/MM/dd HH:mm', while DataHoraEnvio
                        ' keeps the received text with T replaced by a space. If CDate cannot
                        ' parse that text it throws, which aborts the whole call.
                        MyRowEvento.Item("DataEvento") = Format(CDate(DataEventoHoraEnvio), "yyyy/MM/dd HH:mm")
                        MyRowEvento.Item("AmbienteSubmetido") = tpAmb
                        MyRowEvento.Item("DataHoraEnvio") = DataEventoHoraEnvio

                        MyRowEvento.Item("VersaoAplicProcesamento") = verAplic
                        MyRowEvento.Item("CodigoResposta") = cStat
                        ' Status and reason are joined with a hyphen, so cStat '999' and xMotivo
                        ' 'ABC' give '999-ABC'.
                        MyRowEvento.Item("MensagemResposta") = cStat & "-" & xMotivo

                        MyRowEvento.Item("CNPJCPFDest") = CNPJDest
                        MyRowEvento.Item("EmailDest") = emailDest
                        MyRowEvento.Item("DataHoraRecibo") = dhRegEvento
                        MyRowEvento.Item("ProtocoloSefaz") = nProt

                        ' EventoXML is rebuilt as a standalone procEventoNFe: an XML declaration,
                        ' then a new root with versao from verEvento and the NF-e namespace around
                        ' the received element's inner XML. Any other attributes of the received
                        ' root are not carried over.
                        Dim EventoXMLOK As String = ""
                        EventoXMLOK &= "<?xml version=""1.0"" encoding=""UTF-8""?>"
                        EventoXMLOK &= "<procEventoNFe versao=""" & VersaoEventoAutorizado & """ xmlns=""http://www.portalfiscal.inf.br/nfe"">"
                        EventoXMLOK &= RProtocoloEvento(y).InnerXml
                        EventoXMLOK &= "</procEventoNFe>"
                        MyRowEvento.Item("EventoXML") = EventoXMLOK

                        TabelaEventos.Rows.Add(MyRowEvento)
                        ' Only type 110111 raises the cancellation flag.
                        If tpEventoAutorizado.Trim = "110111" Then
                            HouveRespostaEventoDeCancelamento = True
                        End If
                    End If
                Next

            Else
' Flat scan: every element is read in document order and each text node goes to the field named by
' its element, so for most fields the last occurrence wins. It is reached through the Else path or
' the jump above.
ProcessarRetornoSefaz:
                Dim ProcessarMontagemRetorno As Boolean = True

                ' For ConsultaCAD, address fields stay blocked until an IE element matches the
                ' instance IE; every other service captures them from the start.
                If UrlWSDL = UrlWSDL.ConsultaCAD Then ProcessarMontagemRetorno = False

                ' XmlResolver Nothing stops external DTDs and entities from being fetched during
                ' the scan.
                Dim RConfirmacaoMDFE As New System.Xml.XmlTextReader(NomeRespostaXML)
                RConfirmacaoMDFE.XmlResolver = Nothing
                Dim ElementoAtual As String = ""
                Do While RConfirmacaoMDFE.Read
                    If RConfirmacaoMDFE.NodeType = Xml.XmlNodeType.Element Then
                        ElementoAtual = RConfirmacaoMDFE.Name.Trim
                        If ElementoAtual = "retConsSitNFe" Then
                            ' The version comes from the versao attribute of retConsSitNFe; other
                            ' roots leave ProtVersao as cleared above.
                            If RConfirmacaoMDFE.HasAttributes Then
                                ProtVersao = RConfirmacaoMDFE.GetAttribute("versao")
                            End If
                        End If
                    ElseIf RConfirmacaoMDFE.NodeType = Xml.XmlNodeType.Text Then
                        If ElementoAtual.ToUpper = "verAplic".ToUpper Then
                            VersaoAplicProcesamento = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "cStat".ToUpper Then
                            CodigoResposta = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "xMotivo".ToUpper Then
                            MensagemResposta = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "nRec".ToUpper Then
                            ReciboSefaz = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "dhRecbto".ToUpper Then
                            DataHoraRecibo = RConfirmacaoMDFE.Value.Trim.Replace("T", " ")
                        ElseIf ElementoAtual.ToUpper = "nProt".ToUpper Then
                            ProtocoloSefaz = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "cMsg".ToUpper Then
                            CodMsgSefaz = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "xMsg".ToUpper Then
                            MsgSefaz = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "digVal".ToUpper Then
                            digVal = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "tMed".ToUpper Then
                            TempoProcessamento = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "Id".ToUpper Then
                            ProtId = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "cUF".ToUpper Then
                            ProtUF = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "digVal".ToUpper Then
                            ProtdigVal = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "Signature".ToUpper Then
                            ProtSignature = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "emailDest".ToUpper Then
                            EmailDestinatario = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "dhRegEvento".ToUpper Then
                            DataHoraRegistroEvento = RConfirmacaoMDFE.Value.Trim.Replace("T", " ")

                        ElseIf ElementoAtual.ToUpper = "CNPJDest".ToUpper Then
                            CNPJDestinatario = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "xNome".ToUpper Then
                            ' The address fields are filled only while still empty, so unlike the
                            ' other fields the first value after unlocking is kept and later
                            ' records cannot overwrite it.
                            If ProcessarMontagemRetorno And RazaoSocial.Trim.Length = 0 Then RazaoSocial = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "xLgr".ToUpper Then
                            If ProcessarMontagemRetorno And Endereco.Trim.Length = 0 Then Endereco = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "nro".ToUpper Then
                            If ProcessarMontagemRetorno And Nro.Trim.Length = 0 Then Nro = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "xCpl".ToUpper Then
                            If ProcessarMontagemRetorno And Complemento.Trim.Length = 0 Then Complemento = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "xBairro".ToUpper Then
                            If ProcessarMontagemRetorno And Bairro.Trim.Length = 0 Then Bairro = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "cMun".ToUpper Then
                            If ProcessarMontagemRetorno And CodigoCidade.Trim.Length = 0 Then CodigoCidade = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "xMun".ToUpper Then
                            If ProcessarMontagemRetorno And Cidade.Trim.Length = 0 Then Cidade = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "CEP".ToUpper Then
                            If ProcessarMontagemRetorno And CEP.Trim.Length = 0 Then CEP = RConfirmacaoMDFE.Value.Trim

                        ElseIf ElementoAtual.ToUpper = "CNPJ".ToUpper Then
                            ' CNPJ and CNPJDest are not guarded, so the last one in the reply is
                            ' what remains in CNPJDestinatario.
                            CNPJDestinatario = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "IE".ToUpper Then
                            ' Unlock rule for ConsultaCAD: a record whose IE equals the instance
                            ' IE by numeric value ('0012345' matches '12345') turns capture on.
                            ' Any record does so when the instance holds '<forcar>'. The reply's
                            ' IE is then copied into the field, and capture stays on for the rest
                            ' of the scan. For other services this branch changes nothing.
                            If Not ProcessarMontagemRetorno And (Val(IE.Trim) = Val(RConfirmacaoMDFE.Value.Trim) Or IE.Trim = "<forcar>") Then
                                IE = RConfirmacaoMDFE.Value.Trim
                                ProcessarMontagemRetorno = True
                            End If
                        ElseIf ElementoAtual.ToUpper = "indCredNFe".ToUpper Then
                            If ProcessarMontagemRetorno And indCredNFe.Trim.Length = 0 Then indCredNFe = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "indCredCTe".ToUpper Then
                            If ProcessarMontagemRetorno And indCredCTe.Trim.Length = 0 Then indCredCTe = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "cSit".ToUpper Then
                            If ProcessarMontagemRetorno And cSit.Trim.Length = 0 Then cSit = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "xRegApur".ToUpper Then
                            If ProcessarMontagemRetorno And xRegApur.Trim.Length = 0 Then xRegApur = RConfirmacaoMDFE.Value.Trim
                        End If
                    End If
                Loop

                RConfirmacaoMDFE.Close()
                RConfirmacaoMDFE = Nothing
            End If

' Reached by falling through from either parser or by the '-01' jump, so logging and the retry
' check run on every path that does not throw.
FimTransmissao:

            Dim MensagemProcessamento As String = "Retorno da SEFAZ = NumeroNFE: " & NumeroNFE & "cStat: " & CodigoResposta & " - xMotivo: " & MensagemResposta & " - nRec: " & ReciboSefaz & " - dhRecbto: " & DataHoraRecibo & " - nProt: " & ProtocoloSefaz
            ' For RetRecepcao the whole reply XML is appended to the log summary after a line
            ' break.
            If UrlWSDL = UrlWSDL.RetRecepcao Then
                Dim RetornoNFESefaz As New System.Xml.XmlDocument
                RetornoNFESefaz.XmlResolver = Nothing
                RetornoNFESefaz.Load(NomeRespostaXML)
                MensagemProcessamento &= vbCrLf & RetornoNFESefaz.InnerXml
            End If

            GravaLogOperacao(ArquivoLogOperacao, AmbienteTransmissao, MensagemProcessamento)

            ' For UF codes '29', '35' and '41', a '-01' consult with a version other than '3.10'
            ' restarts from the top with Ambiente '1' and VersaoDados '3.10'. The restart happens
            ' at most once, because VersaoDados is '3.10' afterwards, and both fields keep the new
            ' values after the method returns.
            If CodigoResposta = "-01" And UrlWSDL = UrlWSDL.ConsultaNF Then

                If funcoes.CodigoUFCodigo(UF) = "29" And VersaoDados <> "3.10" Then
                    Ambiente = "1"
                    VersaoDados = "3.10"
                    GoTo IniciarProcessamento
                End If

                If funcoes.CodigoUFCodigo(UF) = "35" And VersaoDados <> "3.10" Then
                    Ambiente = "1"
                    VersaoDados = "3.10"
                    GoTo IniciarProcessamento
                End If

                If funcoes.CodigoUFCodigo(UF) = "41" And VersaoDados <> "3.10" Then
                    Ambiente = "1"
                    VersaoDados = "3.10"
                    GoTo IniciarProcessamento
                End If

            End If
        Catch Ex As Exception
            ' Any failure, including file and parse errors from above, reaches the caller as a new
            ' Exception with a prefixed message; the original exception is not attached.
            Throw New Exception("Problemas ao Acessar o WebServices da SEFAZ: " & Ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' CT-e counterpart of NFEExecutaWebServices. It forces VersaoDados to '3.00', builds only the
    ''' ConsultaNF request (consSitCTe in the CT-e namespace), looks the endpoint up in WSCTE.XML
    ''' under MySettingsPathNFeWSDL, and calls the CT-e consumer. Consult replies are parsed as a
    ''' tree, with CT-e events added to TabelaEventos. Other replies use a flat scan that, unlike
    ''' the NF-e one, has no register-record filter.
    ''' </summary>
    Public Sub CTEExecutaWebServices(ByVal MySettingsPathNFeWSDL As String, ByVal UrlWSDL As UrlWSDL, ByVal PathCTeXML As String, Optional ByRef oCertificadoPublico As System.Security.Cryptography.X509Certificates.X509Certificate2 = Nothing)
        ' Set on every call, so any caller value is replaced and the field stays '3.00'
        ' afterwards.
        VersaoDados = "3.00"

        Dim ArquivoLogOperacao As String = PathCTeXML & "\LOG\LogOperacao_" & Format(Now, "yyyyMMdd") & ".txt"
        Dim AmbienteTransmissao As String = ""
        If Ambiente = "1" Or Ambiente = "3" Then
            AmbienteTransmissao = "1"
        ElseIf Ambiente = "2" Or Ambiente = "4" Then
            AmbienteTransmissao = "2"
        End If

        Try
            Dim myEncoding As System.Text.Encoding
            Dim oAssinaturaDigital As NFEAssinaturaDigitalXML
            Dim xmlTextWriter1 As System.Xml.XmlTextWriter

            oAssinaturaDigital = New NFEAssinaturaDigitalXML(CertificadoSerial, NFEAssinaturaDigitalXML.CertificadoCriterio.PorNroSerial, True, oCertificadoPublico)
            myEncoding = System.Text.Encoding.UTF8

            'Montar o XML Base para pedir com as Tags Opcionais da SEFAZ
            If UrlWSDL = UrlWSDL.Recepcao Then
            ElseIf UrlWSDL = UrlWSDL.RetRecepcao Then
            ElseIf UrlWSDL = UrlWSDL.Cancelamento Then
            ElseIf UrlWSDL = UrlWSDL.Inutilizacao Then
            ElseIf UrlWSDL = UrlWSDL.ConsultaNF Then
                ' Only ConsultaNF writes a request here; for the other services NomeDadosXML must
                ' already hold one. The key in ChaveAcessoNFE is sent as chCTe.
                xmlTextWriter1 = New System.Xml.XmlTextWriter(NomeDadosXML, myEncoding)
                'Montar o Protocolo de Consulta com o WebService na SEFAZ
                xmlTextWriter1.WriteStartDocument()
                xmlTextWriter1.Formatting = System.Xml.Formatting.None
                xmlTextWriter1.WriteStartElement("consSitCTe")
                xmlTextWriter1.WriteAttributeString("xmlns", "http://www.portalfiscal.inf.br/cte")
                xmlTextWriter1.WriteAttributeString("versao", VersaoDados)
                xmlTextWriter1.WriteElementString("tpAmb", AmbienteTransmissao)
                xmlTextWriter1.WriteElementString("xServ", "CONSULTAR")
                xmlTextWriter1.WriteElementString("chCTe", ChaveAcessoNFE)
                xmlTextWriter1.WriteEndElement()
                xmlTextWriter1.Close()
                GravaLogOperacao(ArquivoLogOperacao, AmbienteTransmissao, "Consultando a NF-e: " & ChaveAcessoNFE.Trim)

            ElseIf UrlWSDL = UrlWSDL.StatusServico Then

            ElseIf UrlWSDL = UrlWSDL.ConsultaCAD Then

            End If

            ' EnderecoURL is replaced by the WSCTE.XML lookup for the requested service, so a
            ' caller-set value is not kept.
            EnderecoURL = EnderecoWSDL_Orig_CTE(UrlWSDL, "CTE", MySettingsPathNFeWSDL)
            Dim MonitorWebServices As New RalvaNia.RalvaNia
            MonitorWebServices.ConsomeWebServicesCTE(oAssinaturaDigital.oCertificado, EnderecoURL, UrlWSDL, NomeDadosXML, NomeRespostaXML, funcoes.CodigoUFCodigo(UF), VersaoDados)

            ' Same clearing as the NF-e method, except that xRegApur, EmailDestinatario and
            ' DataHoraRegistroEvento keep their earlier values.
            VersaoAplicProcesamento = ""
            CodigoResposta = ""
            MensagemResposta = ""
            ReciboSefaz = ""
            DataHoraRecibo = ""
            ProtocoloSefaz = ""
            TempoProcessamento = ""
            CodMsgSefaz = ""
            MsgSefaz = ""
            digVal = ""
            ProtVersao = ""
            ProtId = ""
            ProtUF = ""
            ProtdigVal = ""
            ProtSignature = ""

            CNPJDestinatario = ""
            RazaoSocial = ""
            Endereco = ""
            Nro = ""
            Complemento = ""
            Bairro = ""
            CodigoCidade = ""
            Cidade = ""
            CEP = ""
            indCredNFe = ""
            indCredCTe = ""

            cSit = ""

            ' Tree parsing applies to consults whose VersaoDados is '1.04', '2.00' or '3.00' at
            ' this point.
            If UrlWSDL = UrlWSDL.ConsultaNF And (VersaoDados = "1.04" Or VersaoDados = "2.00" Or VersaoDados = "3.00") Then
                Dim RConsultarProtocoloCTe As New System.Xml.XmlDocument
                RConsultarProtocoloCTe.XmlResolver = Nothing
                RConsultarProtocoloCTe.Load(NomeRespostaXML)

                Dim RCabMsg As Xml.XmlNodeList = RConsultarProtocoloCTe.GetElementsByTagName("retTORROREXMonitor")
                If RCabMsg.Count <> 0 Then
                    For x As Integer = 0 To RCabMsg.Item(0).ChildNodes.Count - 1
                        If RCabMsg.Item(0).ChildNodes(x).Name.ToUpper = "cStat".ToUpper Then
                            CodigoResposta = RCabMsg.Item(0).ChildNodes.Item(x).InnerText.Trim
                        ElseIf RCabMsg.Item(0).ChildNodes(x).Name.ToUpper = "xMotivo".ToUpper Then
                            MensagemResposta = RCabMsg.Item(0).ChildNodes.Item(x).InnerText.Trim
                        End If
                    Next
                End If

                If CodigoResposta = "-01" Then
                    GoTo FimTransmissao
                End If

                ' Same precedence as for NF-e: infCanc first, then infProt, each read from the
                ' first match only.
                Dim RProtocolo As Xml.XmlNodeList = RConsultarProtocoloCTe.GetElementsByTagName("infCanc")

                If RProtocolo.Count = 0 Then
                    RProtocolo = RConsultarProtocoloCTe.GetElementsByTagName("infProt")
                End If

                ' A third fallback reads the retConsSitCTe root itself, so its direct cStat and
                ' xMotivo fill the fields when neither infCanc nor infProt exists.
                If RProtocolo.Count = 0 Then
                    RProtocolo = RConsultarProtocoloCTe.GetElementsByTagName("retConsSitCTe")
                End If


                ' Only version '1.04' falls back to the flat scan when no protocol element exists.
                ' Other versions continue to the event loop with the fields left cleared.
                If (RProtocolo.Count = 0 Or RProtocolo.Item(0) Is Nothing) And VersaoDados = "1.04" Then
                    GoTo ProcessarRetornoSefaz
                End If

                If RProtocolo.Count = 0 Or RProtocolo.Item(0) Is Nothing Then
                Else
                    For x As Integer = 0 To RProtocolo.Item(0).ChildNodes.Count - 1
                        If RProtocolo.Item(0).ChildNodes(x).Name.ToUpper = "versao".ToUpper Then
                            ProtVersao = RProtocolo.Item(0).ChildNodes.Item(x).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(x).Name.ToUpper = "verAplic".ToUpper Then
                            VersaoAplicProcesamento = RProtocolo.Item(0).ChildNodes.Item(x).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(x).Name.ToUpper = "cStat".ToUpper Then
                            CodigoResposta = RProtocolo.Item(0).ChildNodes.Item(x).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(x).Name.ToUpper = "xMotivo".ToUpper Then
                            MensagemResposta = RProtocolo.Item(0).ChildNodes.Item(x).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(x).Name.ToUpper = "nRec".ToUpper Then
                            ReciboSefaz = RProtocolo.Item(0).ChildNodes.Item(x).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(x).Name.ToUpper = "dhRecbto".ToUpper Then
                            DataHoraRecibo = RProtocolo.Item(0).ChildNodes.Item(x).InnerText.Trim.Replace("T", " ")
                        ElseIf RProtocolo.Item(0).ChildNodes(x).Name.ToUpper = "nProt".ToUpper Then
                            ProtocoloSefaz = RProtocolo.Item(0).ChildNodes.Item(x).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(x).Name.ToUpper = "cMsg".ToUpper Then
                            CodMsgSefaz = RProtocolo.Item(0).ChildNodes.Item(x).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(x).Name.ToUpper = "xMsg".ToUpper Then
                            MsgSefaz = RProtocolo.Item(0).ChildNodes.Item(x).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(x).Name.ToUpper = "digVal".ToUpper Then
                            digVal = RProtocolo.Item(0).ChildNodes.Item(x).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(x).Name.ToUpper = "tMed".ToUpper Then
                            TempoProcessamento = RProtocolo.Item(0).ChildNodes.Item(x).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(x).Name.ToUpper = "Id".ToUpper Then
                            ProtId = RProtocolo.Item(0).ChildNodes.Item(x).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(x).Name.ToUpper = "cUF".ToUpper Then
                            ProtUF = RProtocolo.Item(0).ChildNodes.Item(x).InnerText.Trim

                        ElseIf RProtocolo.Item(0).ChildNodes(x).Name.ToUpper = "digVal".ToUpper Then
                            ProtdigVal = RProtocolo.Item(0).ChildNodes.Item(x).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(x).Name.ToUpper = "Signature".ToUpper Then
                            ProtSignature = RProtocolo.Item(0).ChildNodes.Item(x).InnerText.Trim
                        End If
                    Next
                End If

                ' Unlike the NF-e parser, a row is added for every procEventoCTe, even one whose
                ' tpEvento was not found.
                Dim RProtocoloEvento As Xml.XmlNodeList = RConsultarProtocoloCTe.GetElementsByTagName("procEventoCTe")

                For y As Integer = 0 To RProtocoloEvento.Count - 1

                    Dim tpEventoAutorizado As String = ""
                    Dim nSeqEventoAutorizado As String = ""
                    Dim CNPJCPFAutorEvento As String = ""
                    Dim VersaoEventoAutorizado As String = ""
                    Dim DescEventoAutorizado As String = ""
                    Dim ChaveAcessoDOC As String = ""
                    Dim xCorrecao As String = ""
                    Dim xJust As String = ""
                    Dim DataEventoHoraEnvio As String = ""
                    Dim tpAmb As String = ""
                    Dim verAplic As String = ""
                    Dim cStat As String = ""
                    Dim CNPJDest As String = ""
                    Dim xMotivo As String = ""
                    Dim emailDest As String = ""
                    Dim dhRegEvento As String = ""
                    Dim nProt As String = ""

                    For x As Integer = 0 To RProtocoloEvento.Item(y).ChildNodes(0).ChildNodes.Count - 1
                        If RProtocoloEvento.Item(y).ChildNodes(0).ChildNodes(0).Name.ToUpper = "infEvento".ToUpper Then

                            Dim RProtocoloEventoAux As Xml.XmlNode = RProtocoloEvento.Item(y).ChildNodes(0).ChildNodes(0)

                            For xAux As Integer = 0 To RProtocoloEventoAux.ChildNodes.Count - 1
                                If RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "tpEvento".ToUpper Then
                                    tpEventoAutorizado = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "nSeqEvento".ToUpper Then
                                    nSeqEventoAutorizado = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "CNPJ".ToUpper Or RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "CPF".ToUpper Then
                                    CNPJCPFAutorEvento = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "verEvento".ToUpper Then
                                    VersaoEventoAutorizado = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "detEvento".ToUpper Then
                                    ' Correction events (110110) accept two detEvento shapes. If
                                    ' the first child of detEvento has no child nodes, its text
                                    ' and the second child's text are read by position. Otherwise
                                    ' the first grandchild supplies the description. When that
                                    ' grandchild has content of its own, every infCorrecao among
                                    ' the first child's children is appended from its first three
                                    ' children.
                                    If tpEventoAutorizado = "110110" Then
                                        If Not RProtocoloEventoAux.ChildNodes(xAux).ChildNodes(0).HasChildNodes Then
                                            DescEventoAutorizado = RProtocoloEventoAux.ChildNodes(xAux).ChildNodes(0).InnerText
                                            If Not (RProtocoloEventoAux.ChildNodes(xAux).ChildNodes(1) Is Nothing) Then
                                                xCorrecao = RProtocoloEventoAux.ChildNodes(xAux).ChildNodes(1).InnerText
                                            End If
                                        Else
                                            DescEventoAutorizado = RProtocoloEventoAux.ChildNodes(xAux).ChildNodes(0).ChildNodes(0).InnerText

                                            If RProtocoloEventoAux.ChildNodes(xAux).ChildNodes(0).ChildNodes(0).HasChildNodes Then
                                                Dim myNoChildInfCorrecao As Xml.XmlNodeList = RProtocoloEventoAux.ChildNodes(xAux).ChildNodes(0).ChildNodes
                                                For xAuxCCE As Integer = 0 To myNoChildInfCorrecao.Count - 1
                                                    If myNoChildInfCorrecao(xAuxCCE).Name.Trim.ToUpper = "descEvento".ToUpper Then
                                                        DescEventoAutorizado = myNoChildInfCorrecao(xAuxCCE).InnerText
                                                    ElseIf myNoChildInfCorrecao(xAuxCCE).Name.Trim.ToUpper = "infCorrecao".ToUpper Then
                                                        ' Each infCorrecao contributes
                                                        ' 'first->second->third|', read by position, so each
                                                        ' needs at least three children or the lookup
                                                        ' throws.
                                                        xCorrecao &= myNoChildInfCorrecao(xAuxCCE).ChildNodes(0).InnerText
                                                        xCorrecao &= "->" & myNoChildInfCorrecao(xAuxCCE).ChildNodes(1).InnerText
                                                        xCorrecao &= "->" & myNoChildInfCorrecao(xAuxCCE).ChildNodes(2).InnerText
                                                        xCorrecao &= "|"
                                                    End If
                                                Next


                                                ' The last character is dropped to remove the
                                                ' trailing '|'. Groups (A,B,C) and (D,E,F) give
                                                ' 'A->B->C|D->E->F|', which becomes
                                                ' 'A->B->C|D->E->F'.
                                                If xCorrecao.Trim.Length <> 0 Then
                                                    xCorrecao = Mid(xCorrecao, 1, xCorrecao.Trim.Length - 1)
                                                End If

                                            End If
                                        End If
                                    Else
                                        ' Other types read the description from the first child,
                                        ' or from its first grandchild when the first child has
                                        ' children.
                                        If Not RProtocoloEventoAux.ChildNodes(xAux).ChildNodes(0).HasChildNodes Then
                                            DescEventoAutorizado = RProtocoloEventoAux.ChildNodes(xAux).ChildNodes(0).InnerText
                                        Else
                                            DescEventoAutorizado = RProtocoloEventoAux.ChildNodes(xAux).ChildNodes(0).ChildNodes(0).InnerText

                                        End If
                                    End If
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "xJust".ToUpper Then
                                    xJust = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "dhEvento".ToUpper Then
                                    DataEventoHoraEnvio = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim.Replace("T", " ")
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "tpAmb".ToUpper Then
                                    tpAmb = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "chCTe".ToUpper Then
                                    ChaveAcessoDOC = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                End If
                            Next
                        End If
                    Next

                    For x As Integer = 0 To RProtocoloEvento.Item(y).ChildNodes(1).ChildNodes.Count - 1
                        If RProtocoloEvento.Item(y).ChildNodes(1).ChildNodes(0).Name.ToUpper = "infEvento".ToUpper Then
                            Dim RProtocoloEventoAux As Xml.XmlNode = RProtocoloEvento.Item(y).ChildNodes(1).ChildNodes(0)

                            For xAux As Integer = 0 To RProtocoloEventoAux.ChildNodes.Count - 1
                                If RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "verAplic".ToUpper Then
                                    verAplic = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "cStat".ToUpper Then
                                    cStat = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "CNPJDest".ToUpper Then
                                    CNPJDest = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "xMotivo".ToUpper Then
                                    xMotivo = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "emailDest".ToUpper Then
                                    emailDest = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "dhRegEvento".ToUpper Then
                                    dhRegEvento = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim.Replace("T", " ")
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "nProt".ToUpper Then
                                    nProt = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                End If
                            Next

                        End If
                    Next

                    Dim MyRowEvento As DataRow = TabelaEventos.NewRow

                    MyRowEvento.Item("ChaveAcessoDOC") = ChaveAcessoDOC

                    MyRowEvento.Item("tpEvento") = tpEventoAutorizado
                    MyRowEvento.Item("nSeqEvento") = nSeqEventoAutorizado
                    MyRowEvento.Item("CNPJCPFAutorEvento") = CNPJCPFAutorEvento

                    MyRowEvento.Item("verEvento") = VersaoEventoAutorizado
                    MyRowEvento.Item("descEvento") = DescEventoAutorizado
                    MyRowEvento.Item("xCorrecao") = xCorrecao
                    MyRowEvento.Item("xJust") = xJust
                    ' CT-e events keep only the date in DataEvento ('yyyy/MM/dd'), while NF-e
                    ' events also keep hour and minute.
                    MyRowEvento.Item("DataEvento") = Format(CDate(DataEventoHoraEnvio), "yyyy/MM/dd")
                    MyRowEvento.Item("AmbienteSubmetido") = tpAmb
                    MyRowEvento.Item("DataHoraEnvio") = DataEventoHoraEnvio

                    MyRowEvento.Item("VersaoAplicProcesamento") = verAplic
                    MyRowEvento.Item("CodigoResposta") = cStat
                    MyRowEvento.Item("MensagemResposta") = cStat & "-" & xMotivo

                    MyRowEvento.Item("CNPJCPFDest") = CNPJDest
                    MyRowEvento.Item("EmailDest") = emailDest
                    MyRowEvento.Item("DataHoraRecibo") = dhRegEvento
                    MyRowEvento.Item("ProtocoloSefaz") = nProt

                    Dim EventoXMLOK As String = ""
                    EventoXMLOK &= "<?xml version=""1.0"" encoding=""UTF-8""?>"
                    ' EventoXML is rebuilt with a procEventoCTe root in the CT-e namespace, versao
                    ' from verEvento, around the inner XML of the received element.
                    EventoXMLOK &= "<procEventoCTe versao=""" & VersaoEventoAutorizado & """ xmlns=""http://www.portalfiscal.inf.br/cte"">"
                    EventoXMLOK &= RProtocoloEvento(y).InnerXml
                    EventoXMLOK &= "</procEventoCTe>"
                    MyRowEvento.Item("EventoXML") = EventoXMLOK

                    TabelaEventos.Rows.Add(MyRowEvento)
                    If tpEventoAutorizado.Trim = "110111" Then
                        HouveRespostaEventoDeCancelamento = True
                    End If
                Next
            Else
ProcessarRetornoSefaz:
                ' CT-e flat scan: each recognised element's text overwrites its field, last
                ' occurrence winning. This includes the address fields that the NF-e scan fills
                ' only once.
                Dim RConfirmacaoMDFE As New System.Xml.XmlTextReader(NomeRespostaXML)
                RConfirmacaoMDFE.XmlResolver = Nothing
                Dim ElementoAtual As String = ""
                Do While RConfirmacaoMDFE.Read
                    If RConfirmacaoMDFE.NodeType = Xml.XmlNodeType.Element Then
                        ElementoAtual = RConfirmacaoMDFE.Name.Trim
                        If ElementoAtual = "retConsSitCTe" Then
                            If RConfirmacaoMDFE.HasAttributes Then
                                ProtVersao = RConfirmacaoMDFE.GetAttribute("versao")
                            End If
                        End If
                    ElseIf RConfirmacaoMDFE.NodeType = Xml.XmlNodeType.Text Then
                        If ElementoAtual.ToUpper = "verAplic".ToUpper Then
                            VersaoAplicProcesamento = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "cStat".ToUpper Then
                            CodigoResposta = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "xMotivo".ToUpper Then
                            MensagemResposta = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "nRec".ToUpper Then
                            ReciboSefaz = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "dhRecbto".ToUpper Then
                            DataHoraRecibo = RConfirmacaoMDFE.Value.Trim.Replace("T", " ")
                        ElseIf ElementoAtual.ToUpper = "nProt".ToUpper Then
                            ProtocoloSefaz = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "cMsg".ToUpper Then
                            CodMsgSefaz = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "xMsg".ToUpper Then
                            MsgSefaz = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "digVal".ToUpper Then
                            digVal = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "tMed".ToUpper Then
                            TempoProcessamento = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "Id".ToUpper Then
                            ProtId = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "cUF".ToUpper Then
                            ProtUF = RConfirmacaoMDFE.Value.Trim

                        ElseIf ElementoAtual.ToUpper = "digVal".ToUpper Then
                            ProtdigVal = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "Signature".ToUpper Then
                            ProtSignature = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "xNome".ToUpper Then
                            ' No IE filter exists here, so in a reply with several records the
                            ' address fields end up holding the last record's values.
                            RazaoSocial = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "xLgr".ToUpper Then
                            Endereco = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "nro".ToUpper Then
                            Nro = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "xCpl".ToUpper Then
                            Complemento = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "xBairro".ToUpper Then
                            Bairro = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "cMun".ToUpper Then
                            CodigoCidade = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "xMun".ToUpper Then
                            Cidade = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "CEP".ToUpper Then
                            CEP = RConfirmacaoMDFE.Value.Trim

                        ElseIf ElementoAtual.ToUpper = "CNPJ".ToUpper Then
                            CNPJDestinatario = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "indCredNFe".ToUpper Then
                            indCredNFe = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "indCredCTe".ToUpper Then
                            indCredCTe = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "cSit".ToUpper Then
                            cSit = RConfirmacaoMDFE.Value.Trim
                        End If
                    End If
                Loop

                RConfirmacaoMDFE.Close()
                RConfirmacaoMDFE = Nothing

            End If


FimTransmissao:

            ' The summary labels the number NumeroCTE but reads it from NumeroNFE, the field that
            ' carries it for both document types.
            Dim MensagemProcessamento As String = "Retorno da SEFAZ = NumeroCTE: " & NumeroNFE & "cStat: " & CodigoResposta & " - xMotivo: " & MensagemResposta & " - nRec: " & ReciboSefaz & " - dhRecbto: " & DataHoraRecibo & " - nProt: " & ProtocoloSefaz
            GravaLogOperacao(ArquivoLogOperacao, AmbienteTransmissao, MensagemProcessamento)

        Catch Ex As Exception
            ' As in the NF-e method, callers receive only the prefixed message text.
            Throw New Exception("Problemas ao Acessar o WebServices da SEFAZ: " & Ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as CTEExecutaWebServices, but VersaoDados is forced to '2.00', tree parsing covers
    ''' versions '1.04' and '2.00', and there is no retConsSitCTe fallback. Every path that does not
    ''' throw returns an empty string.
    ''' </summary>
    Public Function CTEOSExecutaWebServices(ByVal MySettingsPathNFeWSDL As String, ByVal UrlWSDL As UrlWSDL, ByVal PathCTeXML As String, Optional ByRef oCertificadoPublico As System.Security.Cryptography.X509Certificates.X509Certificate2 = Nothing) As String
        Dim Retorno As String = ""
        ' Overwritten on every call and left as '2.00' for later calls on the instance.
        VersaoDados = "2.00"

        Dim ArquivoLogOperacao As String = PathCTeXML & "\LOG\LogOperacao_" & Format(Now, "yyyyMMdd") & ".txt"
        Dim AmbienteTransmissao As String = ""
        If Ambiente = "1" Or Ambiente = "3" Then
            AmbienteTransmissao = "1"
        ElseIf Ambiente = "2" Or Ambiente = "4" Then
            AmbienteTransmissao = "2"
        End If

        Try
            Dim myEncoding As System.Text.Encoding
            Dim oAssinaturaDigital As NFEAssinaturaDigitalXML
            Dim xmlTextWriter1 As System.Xml.XmlTextWriter

            oAssinaturaDigital = New NFEAssinaturaDigitalXML(CertificadoSerial, NFEAssinaturaDigitalXML.CertificadoCriterio.PorNroSerial, True, oCertificadoPublico)
            myEncoding = System.Text.Encoding.UTF8

            'Montar o XML Base para pedir com as Tags Opcionais da SEFAZ
            If UrlWSDL = UrlWSDL.Recepcao Then
            ElseIf UrlWSDL = UrlWSDL.RetRecepcao Then
            ElseIf UrlWSDL = UrlWSDL.Cancelamento Then
            ElseIf UrlWSDL = UrlWSDL.Inutilizacao Then
            ElseIf UrlWSDL = UrlWSDL.ConsultaNF Then
                xmlTextWriter1 = New System.Xml.XmlTextWriter(NomeDadosXML, myEncoding)

                'Montar o Protocolo de Consulta com o WebService na SEFAZ
                xmlTextWriter1.WriteStartDocument()
                xmlTextWriter1.Formatting = System.Xml.Formatting.None
                xmlTextWriter1.WriteStartElement("consSitCTe")
                xmlTextWriter1.WriteAttributeString("xmlns", "http://www.portalfiscal.inf.br/cte")
                xmlTextWriter1.WriteAttributeString("versao", VersaoDados)
                xmlTextWriter1.WriteElementString("tpAmb", AmbienteTransmissao)
                xmlTextWriter1.WriteElementString("xServ", "CONSULTAR")
                xmlTextWriter1.WriteElementString("chCTe", ChaveAcessoNFE)
                xmlTextWriter1.WriteEndElement()
                xmlTextWriter1.Close()

                GravaLogOperacao(ArquivoLogOperacao, AmbienteTransmissao, "Consultando a NF-e: " & ChaveAcessoNFE.Trim)
            ElseIf UrlWSDL = UrlWSDL.StatusServico Then

            ElseIf UrlWSDL = UrlWSDL.ConsultaCAD Then

            End If

            ' The endpoint comes from WSCTE.XML for the requested service, replacing any caller
            ' value.
            EnderecoURL = EnderecoWSDL_Orig_CTE(UrlWSDL, "CTE", MySettingsPathNFeWSDL)
            Dim MonitorWebServices As New RalvaNia.RalvaNia
            MonitorWebServices.ConsomeWebServicesCTE(oAssinaturaDigital.oCertificado, EnderecoURL, UrlWSDL, NomeDadosXML, NomeRespostaXML, funcoes.CodigoUFCodigo(UF), VersaoDados)

            VersaoAplicProcesamento = ""
            CodigoResposta = ""
            MensagemResposta = ""
            ReciboSefaz = ""
            DataHoraRecibo = ""
            ProtocoloSefaz = ""
            TempoProcessamento = ""
            CodMsgSefaz = ""
            MsgSefaz = ""
            digVal = ""
            ProtVersao = ""
            ProtId = ""
            ProtUF = ""
            ProtdigVal = ""
            ProtSignature = ""

            CNPJDestinatario = ""
            RazaoSocial = ""
            Endereco = ""
            Nro = ""
            Complemento = ""
            Bairro = ""
            CodigoCidade = ""
            Cidade = ""
            CEP = ""
            indCredNFe = ""
            indCredCTe = ""

            cSit = ""

            ' With VersaoDados just set to '2.00', a ConsultaNF reply takes the tree branch unless
            ' the value changed in between.
            If UrlWSDL = UrlWSDL.ConsultaNF And (VersaoDados = "1.04" Or VersaoDados = "2.00") Then
                Dim RConsultarProtocoloCTe As New System.Xml.XmlDocument
                RConsultarProtocoloCTe.XmlResolver = Nothing
                RConsultarProtocoloCTe.Load(NomeRespostaXML)

                Dim RCabMsg As Xml.XmlNodeList = RConsultarProtocoloCTe.GetElementsByTagName("retTORROREXMonitor")
                If RCabMsg.Count <> 0 Then
                    For x As Integer = 0 To RCabMsg.Item(0).ChildNodes.Count - 1
                        If RCabMsg.Item(0).ChildNodes(x).Name.ToUpper = "cStat".ToUpper Then
                            CodigoResposta = RCabMsg.Item(0).ChildNodes.Item(x).InnerText.Trim
                        ElseIf RCabMsg.Item(0).ChildNodes(x).Name.ToUpper = "xMotivo".ToUpper Then
                            MensagemResposta = RCabMsg.Item(0).ChildNodes.Item(x).InnerText.Trim
                        End If
                    Next
                End If

                If CodigoResposta = "-01" Then
                    GoTo FimTransmissao
                End If

                Dim RProtocolo As Xml.XmlNodeList = RConsultarProtocoloCTe.GetElementsByTagName("infCanc")

                If RProtocolo.Count = 0 Then
                    RProtocolo = RConsultarProtocoloCTe.GetElementsByTagName("infProt")
                End If

                ' Without infCanc or infProt, only version '1.04' switches to the flat scan.
                ' Version '2.00' goes on to read events with the protocol fields left cleared.
                If (RProtocolo.Count = 0 Or RProtocolo.Item(0) Is Nothing) And VersaoDados = "1.04" Then
                    GoTo ProcessarRetornoSefaz
                End If

                If RProtocolo.Count = 0 Or RProtocolo.Item(0) Is Nothing Then
                Else
                    For x As Integer = 0 To RProtocolo.Item(0).ChildNodes.Count - 1
                        If RProtocolo.Item(0).ChildNodes(x).Name.ToUpper = "versao".ToUpper Then
                            ProtVersao = RProtocolo.Item(0).ChildNodes.Item(x).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(x).Name.ToUpper = "verAplic".ToUpper Then
                            VersaoAplicProcesamento = RProtocolo.Item(0).ChildNodes.Item(x).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(x).Name.ToUpper = "cStat".ToUpper Then
                            CodigoResposta = RProtocolo.Item(0).ChildNodes.Item(x).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(x).Name.ToUpper = "xMotivo".ToUpper Then
                            MensagemResposta = RProtocolo.Item(0).ChildNodes.Item(x).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(x).Name.ToUpper = "nRec".ToUpper Then
                            ReciboSefaz = RProtocolo.Item(0).ChildNodes.Item(x).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(x).Name.ToUpper = "dhRecbto".ToUpper Then
                            DataHoraRecibo = RProtocolo.Item(0).ChildNodes.Item(x).InnerText.Trim.Replace("T", " ")
                        ElseIf RProtocolo.Item(0).ChildNodes(x).Name.ToUpper = "nProt".ToUpper Then
                            ProtocoloSefaz = RProtocolo.Item(0).ChildNodes.Item(x).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(x).Name.ToUpper = "cMsg".ToUpper Then
                            CodMsgSefaz = RProtocolo.Item(0).ChildNodes.Item(x).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(x).Name.ToUpper = "xMsg".ToUpper Then
                            MsgSefaz = RProtocolo.Item(0).ChildNodes.Item(x).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(x).Name.ToUpper = "digVal".ToUpper Then
                            digVal = RProtocolo.Item(0).ChildNodes.Item(x).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(x).Name.ToUpper = "tMed".ToUpper Then
                            TempoProcessamento = RProtocolo.Item(0).ChildNodes.Item(x).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(x).Name.ToUpper = "Id".ToUpper Then
                            ProtId = RProtocolo.Item(0).ChildNodes.Item(x).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(x).Name.ToUpper = "cUF".ToUpper Then
                            ProtUF = RProtocolo.Item(0).ChildNodes.Item(x).InnerText.Trim

                        ElseIf RProtocolo.Item(0).ChildNodes(x).Name.ToUpper = "digVal".ToUpper Then
                            ProtdigVal = RProtocolo.Item(0).ChildNodes.Item(x).InnerText.Trim
                        ElseIf RProtocolo.Item(0).ChildNodes(x).Name.ToUpper = "Signature".ToUpper Then
                            ProtSignature = RProtocolo.Item(0).ChildNodes.Item(x).InnerText.Trim
                        End If
                    Next
                End If

                Dim RProtocoloEvento As Xml.XmlNodeList = RConsultarProtocoloCTe.GetElementsByTagName("procEventoCTe")

                For y As Integer = 0 To RProtocoloEvento.Count - 1

                    Dim tpEventoAutorizado As String = ""
                    Dim nSeqEventoAutorizado As String = ""
                    Dim CNPJCPFAutorEvento As String = ""
                    Dim VersaoEventoAutorizado As String = ""
                    Dim DescEventoAutorizado As String = ""
                    Dim ChaveAcessoDOC As String = ""
                    Dim xCorrecao As String = ""
                    Dim xJust As String = ""
                    Dim DataEventoHoraEnvio As String = ""
                    Dim tpAmb As String = ""
                    Dim verAplic As String = ""
                    Dim cStat As String = ""
                    Dim CNPJDest As String = ""
                    Dim xMotivo As String = ""
                    Dim emailDest As String = ""
                    Dim dhRegEvento As String = ""
                    Dim nProt As String = ""

                    For x As Integer = 0 To RProtocoloEvento.Item(y).ChildNodes(0).ChildNodes.Count - 1
                        If RProtocoloEvento.Item(y).ChildNodes(0).ChildNodes(0).Name.ToUpper = "infEvento".ToUpper Then

                            Dim RProtocoloEventoAux As Xml.XmlNode = RProtocoloEvento.Item(y).ChildNodes(0).ChildNodes(0)

                            For xAux As Integer = 0 To RProtocoloEventoAux.ChildNodes.Count - 1
                                If RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "tpEvento".ToUpper Then
                                    tpEventoAutorizado = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "nSeqEvento".ToUpper Then
                                    nSeqEventoAutorizado = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "CNPJ".ToUpper Or RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "CPF".ToUpper Then
                                    CNPJCPFAutorEvento = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "verEvento".ToUpper Then
                                    VersaoEventoAutorizado = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "detEvento".ToUpper Then
                                    If tpEventoAutorizado = "110110" Then
                                        If Not RProtocoloEventoAux.ChildNodes(xAux).ChildNodes(0).HasChildNodes Then
                                            DescEventoAutorizado = RProtocoloEventoAux.ChildNodes(xAux).ChildNodes(0).InnerText
                                            If Not (RProtocoloEventoAux.ChildNodes(xAux).ChildNodes(1) Is Nothing) Then
                                                xCorrecao = RProtocoloEventoAux.ChildNodes(xAux).ChildNodes(1).InnerText
                                            End If
                                        Else
                                            DescEventoAutorizado = RProtocoloEventoAux.ChildNodes(xAux).ChildNodes(0).ChildNodes(0).InnerText

                                            If RProtocoloEventoAux.ChildNodes(xAux).ChildNodes(0).ChildNodes(0).HasChildNodes Then
                                                Dim myNoChildInfCorrecao As Xml.XmlNodeList = RProtocoloEventoAux.ChildNodes(xAux).ChildNodes(0).ChildNodes
                                                For xAuxCCE As Integer = 0 To myNoChildInfCorrecao.Count - 1
                                                    If myNoChildInfCorrecao(xAuxCCE).Name.Trim.ToUpper = "descEvento".ToUpper Then
                                                        DescEventoAutorizado = myNoChildInfCorrecao(xAuxCCE).InnerText
                                                    ElseIf myNoChildInfCorrecao(xAuxCCE).Name.Trim.ToUpper = "infCorrecao".ToUpper Then
                                                        xCorrecao &= myNoChildInfCorrecao(xAuxCCE).ChildNodes(0).InnerText
                                                        xCorrecao &= "->" & myNoChildInfCorrecao(xAuxCCE).ChildNodes(1).InnerText
                                                        xCorrecao &= "->" & myNoChildInfCorrecao(xAuxCCE).ChildNodes(2).InnerText
                                                        xCorrecao &= "|"
                                                    End If
                                                Next


                                                If xCorrecao.Trim.Length <> 0 Then
                                                    xCorrecao = Mid(xCorrecao, 1, xCorrecao.Trim.Length - 1)
                                                End If

                                            End If
                                        End If
                                    Else
                                        If Not RProtocoloEventoAux.ChildNodes(xAux).ChildNodes(0).HasChildNodes Then
                                            DescEventoAutorizado = RProtocoloEventoAux.ChildNodes(xAux).ChildNodes(0).InnerText
                                        Else
                                            DescEventoAutorizado = RProtocoloEventoAux.ChildNodes(xAux).ChildNodes(0).ChildNodes(0).InnerText

                                        End If
                                    End If
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "xJust".ToUpper Then
                                    xJust = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "dhEvento".ToUpper Then
                                    DataEventoHoraEnvio = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim.Replace("T", " ")
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "tpAmb".ToUpper Then
                                    tpAmb = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "chCTe".ToUpper Then
                                    ChaveAcessoDOC = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                End If
                            Next
                        End If
                    Next

                    For x As Integer = 0 To RProtocoloEvento.Item(y).ChildNodes(1).ChildNodes.Count - 1
                        If RProtocoloEvento.Item(y).ChildNodes(1).ChildNodes(0).Name.ToUpper = "infEvento".ToUpper Then
                            Dim RProtocoloEventoAux As Xml.XmlNode = RProtocoloEvento.Item(y).ChildNodes(1).ChildNodes(0)

                            For xAux As Integer = 0 To RProtocoloEventoAux.ChildNodes.Count - 1
                                If RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "verAplic".ToUpper Then
                                    verAplic = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "cStat".ToUpper Then
                                    cStat = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "CNPJDest".ToUpper Then
                                    CNPJDest = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "xMotivo".ToUpper Then
                                    xMotivo = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "emailDest".ToUpper Then
                                    emailDest = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "dhRegEvento".ToUpper Then
                                    dhRegEvento = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim.Replace("T", " ")
                                ElseIf RProtocoloEventoAux.ChildNodes(xAux).Name.ToUpper = "nProt".ToUpper Then
                                    nProt = RProtocoloEventoAux.ChildNodes.Item(xAux).InnerText.Trim
                                End If
                            Next

                        End If
                    Next

                    ' As above, a row is added for each procEventoCTe whether or not its type was
                    ' found.
                    Dim MyRowEvento As DataRow = TabelaEventos.NewRow

                    MyRowEvento.Item("ChaveAcessoDOC") = ChaveAcessoDOC

                    MyRowEvento.Item("tpEvento") = tpEventoAutorizado
                    MyRowEvento.Item("nSeqEvento") = nSeqEventoAutorizado
                    MyRowEvento.Item("CNPJCPFAutorEvento") = CNPJCPFAutorEvento

                    MyRowEvento.Item("verEvento") = VersaoEventoAutorizado
                    MyRowEvento.Item("descEvento") = DescEventoAutorizado
                    MyRowEvento.Item("xCorrecao") = xCorrecao
                    MyRowEvento.Item("xJust") = xJust
                    ' Date only, matching CTEExecutaWebServices and differing from the NF-e
                    ' parser.
                    MyRowEvento.Item("DataEvento") = Format(CDate(DataEventoHoraEnvio), "yyyy/MM/dd")
                    MyRowEvento.Item("AmbienteSubmetido") = tpAmb
                    MyRowEvento.Item("DataHoraEnvio") = DataEventoHoraEnvio

                    MyRowEvento.Item("VersaoAplicProcesamento") = verAplic
                    MyRowEvento.Item("CodigoResposta") = cStat
                    MyRowEvento.Item("MensagemResposta") = cStat & "-" & xMotivo

                    MyRowEvento.Item("CNPJCPFDest") = CNPJDest
                    MyRowEvento.Item("EmailDest") = emailDest
                    MyRowEvento.Item("DataHoraRecibo") = dhRegEvento
                    MyRowEvento.Item("ProtocoloSefaz") = nProt

                    Dim EventoXMLOK As String = ""
                    EventoXMLOK &= "<?xml version=""1.0"" encoding=""UTF-8""?>"
                    EventoXMLOK &= "<procEventoCTe versao=""" & VersaoEventoAutorizado & """ xmlns=""http://www.portalfiscal.inf.br/cte"">"
                    EventoXMLOK &= RProtocoloEvento(y).InnerXml
                    EventoXMLOK &= "</procEventoCTe>"
                    MyRowEvento.Item("EventoXML") = EventoXMLOK

                    TabelaEventos.Rows.Add(MyRowEvento)
                    If tpEventoAutorizado.Trim = "110111" Then
                        HouveRespostaEventoDeCancelamento = True
                    End If
                Next
            Else
ProcessarRetornoSefaz:
                Dim RConfirmacaoMDFE As New System.Xml.XmlTextReader(NomeRespostaXML)
                RConfirmacaoMDFE.XmlResolver = Nothing
                Dim ElementoAtual As String = ""
                Do While RConfirmacaoMDFE.Read
                    If RConfirmacaoMDFE.NodeType = Xml.XmlNodeType.Element Then
                        ElementoAtual = RConfirmacaoMDFE.Name.Trim
                        If ElementoAtual = "retConsSitCTe" Then
                            If RConfirmacaoMDFE.HasAttributes Then
                                ProtVersao = RConfirmacaoMDFE.GetAttribute("versao")
                            End If
                        End If
                    ElseIf RConfirmacaoMDFE.NodeType = Xml.XmlNodeType.Text Then
                        If ElementoAtual.ToUpper = "verAplic".ToUpper Then
                            VersaoAplicProcesamento = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "cStat".ToUpper Then
                            CodigoResposta = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "xMotivo".ToUpper Then
                            MensagemResposta = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "nRec".ToUpper Then
                            ReciboSefaz = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "dhRecbto".ToUpper Then
                            DataHoraRecibo = RConfirmacaoMDFE.Value.Trim.Replace("T", " ")
                        ElseIf ElementoAtual.ToUpper = "nProt".ToUpper Then
                            ProtocoloSefaz = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "cMsg".ToUpper Then
                            CodMsgSefaz = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "xMsg".ToUpper Then
                            MsgSefaz = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "digVal".ToUpper Then
                            digVal = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "tMed".ToUpper Then
                            TempoProcessamento = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "Id".ToUpper Then
                            ProtId = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "cUF".ToUpper Then
                            ProtUF = RConfirmacaoMDFE.Value.Trim

                        ElseIf ElementoAtual.ToUpper = "digVal".ToUpper Then
                            ProtdigVal = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "Signature".ToUpper Then
                            ProtSignature = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "xNome".ToUpper Then
                            RazaoSocial = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "xLgr".ToUpper Then
                            Endereco = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "nro".ToUpper Then
                            Nro = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "xCpl".ToUpper Then
                            Complemento = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "xBairro".ToUpper Then
                            Bairro = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "cMun".ToUpper Then
                            CodigoCidade = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "xMun".ToUpper Then
                            Cidade = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "CEP".ToUpper Then
                            CEP = RConfirmacaoMDFE.Value.Trim

                        ElseIf ElementoAtual.ToUpper = "CNPJ".ToUpper Then
                            CNPJDestinatario = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "indCredNFe".ToUpper Then
                            indCredNFe = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "indCredCTe".ToUpper Then
                            indCredCTe = RConfirmacaoMDFE.Value.Trim
                        ElseIf ElementoAtual.ToUpper = "cSit".ToUpper Then
                            cSit = RConfirmacaoMDFE.Value.Trim
                        End If
                    End If
                Loop

                RConfirmacaoMDFE.Close()
                RConfirmacaoMDFE = Nothing

            End If


FimTransmissao:

            Dim MensagemProcessamento As String = "Retorno da SEFAZ = NumeroCTE: " & NumeroNFE & "cStat: " & CodigoResposta & " - xMotivo: " & MensagemResposta & " - nRec: " & ReciboSefaz & " - dhRecbto: " & DataHoraRecibo & " - nProt: " & ProtocoloSefaz
            GravaLogOperacao(ArquivoLogOperacao, AmbienteTransmissao, MensagemProcessamento)

        Catch Ex As Exception
            Throw New Exception("Problemas ao Acessar o WebServices da SEFAZ: " & Ex.Message)
        End Try
        Return Retorno
    End Function

    ''' <summary>
    ''' Appends a timestamped line to ArquivoLogOperacao only when that file already exists, so a
    ''' missing daily file is not created and nothing is logged. The Ambiente parameter shadows the
    ''' field: '1' is labelled PRODUÇAO and any other value HOMOLOGAÇÃO.
    ''' </summary>
    Public Sub GravaLogOperacao(ByVal ArquivoLogOperacao As String, ByVal Ambiente As String, ByVal Mensagem As String)
        If System.IO.File.Exists(ArquivoLogOperacao) Then
            Dim LogTexto As String
            ' The timestamp uses the local clock in 'dd/MM/yyyy HH:mm:ss', and each entry ends
            ' with CRLF.
            LogTexto = Format(Now, "dd/MM/yyyy HH:mm:ss") & " no Ambiente: " & IIf(Ambiente = "1", "PRODUÇAO", "HOMOLOGAÇÃO")
            LogTexto &= " -> " & Mensagem & vbCrLf
            System.IO.File.AppendAllText(ArquivoLogOperacao, LogTexto)
            ' A dashed separator follows every message containing 'Retorno da SEFAZ', so each
            ' call's summary closes its block in the log.
            If Mensagem.IndexOf("Retorno da SEFAZ") >= 0 Then
                System.IO.File.AppendAllText(ArquivoLogOperacao, "--------------------------------------------------" & vbCrLf)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds an nfeProc file at ArquivoSaidaXML from the signed NF-e in ConteudoXML. When given,
    ''' it adds the authorization reply (protNFe) or a cancellation pair (cancNFe request and
    ''' retCancNFe reply). The root is written by XmlTextWriter, reloaded as a document, filled with
    ''' imported nodes, saved, and then written once more through a new XmlTextWriter. The function
    ''' returns True or throws.
    ''' </summary>
    Public Function MontarXMLCompleto_ExclusivoEmissorNFEV2_0(ByVal ArquivoSaidaXML As String, ByVal ConteudoXML As String, ByVal ProtocoloXML As String, ByVal ProtocoloXMLCancel As String, ByVal PedidoXMLCancel As String, ByVal MySettingsprocNFe As String, ByVal MySettingsprocCancNFe As String) As Boolean
        Dim Retorno As Boolean = False
        ' The first 'versao' in ConteudoXML, at zero-based index i, is read by Mid from one-based
        ' position i+9: four characters after 'versao=' and its quote. So 'versao="4.00"' yields
        ' '4.00', while any other spacing or version length shifts the characters read.
        If ConteudoXML.IndexOf("versao") >= 0 Then MySettingsprocNFe = Mid(ConteudoXML, ConteudoXML.IndexOf("versao") + 9, 4)
        Dim myEncoding As System.Text.Encoding = System.Text.Encoding.UTF8
        Try
            Dim MyDocRetornoNFE As New Xml.XmlDocument
            Dim MyDocNFeCompleta As New Xml.XmlDocument
            MyDocNFeCompleta.LoadXml(ConteudoXML)

            Dim xmlTextWriter1 As System.Xml.XmlTextWriter
            ' Writing the root through XmlTextWriter fixes its namespace and versao before the
            ' file is reloaded for node imports.
            xmlTextWriter1 = New System.Xml.XmlTextWriter(ArquivoSaidaXML, myEncoding)
            'Criar o Arquivo XML Completo com uma função somente
            xmlTextWriter1.WriteStartDocument()
            xmlTextWriter1.Formatting = System.Xml.Formatting.None
            xmlTextWriter1.WriteStartElement("nfeProc", "http://www.portalfiscal.inf.br/nfe")
            xmlTextWriter1.WriteAttributeString("versao", MySettingsprocNFe)
            xmlTextWriter1.WriteEndElement()
            xmlTextWriter1.Close()

            ' The freshly written root is loaded so nodes from the other documents can be imported
            ' into it.
            MyDocRetornoNFE.Load(ArquivoSaidaXML)
            Dim MyNodePedidoNFE As Xml.XmlNodeList = MyDocNFeCompleta.GetElementsByTagName("NFe")
            ' Only the first NFe element is copied. ConteudoXML without one makes the import fail,
            ' and the call throws.
            MyDocRetornoNFE.DocumentElement.AppendChild(MyDocRetornoNFE.ImportNode(MyNodePedidoNFE.Item(0), True))

            Dim MyProtocoloNFE As Xml.XmlDocument = New System.Xml.XmlDocument
            Dim MyDocEventoNFE As Xml.XmlDocument = New System.Xml.XmlDocument

            'Autorização da NFE
            If ProtocoloXML.Trim.Length <> 0 Then
                ' A ProtocoloXML that is really a cancellation reply (it contains '</retCancNFe>'
                ' after position 0) becomes the cancellation source when none was given. The jump
                ' then skips the protNFe import.
                If ProtocoloXML.IndexOf("</retCancNFe>") > 0 Then
                    If ProtocoloXMLCancel.Trim.Length = 0 Then
                        ProtocoloXMLCancel = ProtocoloXML
                    End If
                    ' The jump lands inside the cancellation block, bypassing its emptiness test,
                    ' so that block runs even when ProtocoloXMLCancel was empty on entry.
                    GoTo CapturarRetornoCancelamento
                Else
                    MyProtocoloNFE.LoadXml(ProtocoloXML)
                    Dim MyNodeProtoNFE As Xml.XmlNodeList = MyProtocoloNFE.GetElementsByTagName("protNFe")
                    MyDocRetornoNFE.DocumentElement.AppendChild(MyDocRetornoNFE.ImportNode(MyNodeProtoNFE.Item(0), True))
                End If
            End If

            'Cancelamento 
            If ProtocoloXMLCancel.Trim.Length <> 0 Then
CapturarRetornoCancelamento:

                MyProtocoloNFE.LoadXml(ProtocoloXMLCancel)
                Dim MyNodeProtoNFE As Xml.XmlNodeList = MyProtocoloNFE.GetElementsByTagName("retCancNFe")
                ' The cancNFe request is optional and, when present, is appended before
                ' retCancNFe.
                If PedidoXMLCancel.Trim.Length <> 0 Then
                    MyDocEventoNFE.LoadXml(PedidoXMLCancel)
                    Dim MyNodeEventoNFE As Xml.XmlNodeList = MyDocEventoNFE.GetElementsByTagName("cancNFe")
                    MyDocRetornoNFE.DocumentElement.AppendChild(MyDocRetornoNFE.ImportNode(MyNodeEventoNFE.Item(0), True))
                End If
                ' The first retCancNFe must exist or the import throws.
                MyDocRetornoNFE.DocumentElement.AppendChild(MyDocRetornoNFE.ImportNode(MyNodeProtoNFE.Item(0), True))
            End If

            ' Save writes the assembled document, and the lines that follow write the same content
            ' again through an XmlTextWriter with UTF-8.
            MyDocRetornoNFE.Save(ArquivoSaidaXML)

            xmlTextWriter1 = New System.Xml.XmlTextWriter(ArquivoSaidaXML, myEncoding)
            MyDocRetornoNFE.WriteContentTo(xmlTextWriter1)
            xmlTextWriter1.Formatting = System.Xml.Formatting.None
            xmlTextWriter1.Close()
            xmlTextWriter1 = Nothing

            MyDocRetornoNFE = Nothing

            ' Reached only when every step succeeded; any failure throws with the prefixed message
            ' instead of returning False.
            Retorno = True
        Catch Ex As Exception
            Throw New Exception("Problemas na Geração do XML Completo ( NFe + Protocolo ): " & Ex.Message)
        End Try
        Return Retorno
    End Function

    ''' <summary>
    ''' Builds an nfeProc file from ConteudoXML, which must hold the NFe and may hold its protNFe.
    ''' With VisaoXMLGerado 'CS', the cancellation pair goes into a separate procCancNFe file named
    ''' with '-CANCEL.XML'. Otherwise cancNFe and retCancNFe are appended to the same nfeProc. When
    ''' PathNomeArquivoXMLBackup is given, the produced file is copied there, overwriting any
    ''' existing copy.
    ''' </summary>
    Public Function MontarXMLCompleto(ByVal ArquivoSaidaXML As String, ByVal ConteudoXML As String, ByVal ProtocoloXMLCancel As String, ByVal MySettingsprocNFe As String, ByVal MySettingsprocCancNFe As String, ByVal VisaoXMLGerado As String, ByVal PathNomeArquivoXMLBackup As String) As Boolean
        ' The whole path is upper-cased before the replace, so 'nota.xml' becomes
        ' 'NOTA-CANCEL.XML'.
        Dim ArquivoSaidaXMLCancel As String = ArquivoSaidaXML.ToUpper.Replace(".XML", "-CANCEL.XML")
        Dim Retorno As Boolean = False
        ' The cancellation version defaults to the NF-e version, and both are then taken from the
        ' first 'versao' in ConteudoXML by the same four-character rule as the method above.
        If MySettingsprocCancNFe.Trim.Length = 0 Then MySettingsprocCancNFe = MySettingsprocNFe

        If ConteudoXML.IndexOf("versao") >= 0 Then
            MySettingsprocNFe = Mid(ConteudoXML, ConteudoXML.IndexOf("versao") + 9, 4)
            MySettingsprocCancNFe = MySettingsprocNFe
        End If

        Dim MyProtocoloNFE As New Xml.XmlDocument
        Dim MyProtocoloNFECancel As New Xml.XmlDocument
        Dim MyDocRetornoNFE As New Xml.XmlDocument

        Dim myEncoding As System.Text.Encoding = System.Text.Encoding.UTF8
        Dim MyDocRetornoNFECancel As New Xml.XmlDocument

        Try
            Dim MyDocPedidoNFE As New Xml.XmlDocument
            MyDocPedidoNFE.LoadXml(ConteudoXML)

            Dim MyNodePedidoNFE As Xml.XmlNodeList = MyDocPedidoNFE.GetElementsByTagName("NFe")

            ' GetElementsByTagName("") returns empty lists, so until a branch replaces them Count
            ' is 0 and Item(0) is Nothing. The checks further down rely on that.
            Dim MyNodeProtoNFE As Xml.XmlNodeList = MyDocPedidoNFE.GetElementsByTagName("")
            Dim MyNodeEventoNFE As Xml.XmlNodeList = MyDocPedidoNFE.GetElementsByTagName("")
            Dim MyNodeProtoNFECancel As Xml.XmlNodeList = MyDocPedidoNFE.GetElementsByTagName("")

            ' 'CS' jumps straight into the cancellation block and skips the protNFe search, so the
            ' nfeProc written in that view holds only the NFe.
            If VisaoXMLGerado = "CS" Then
                GoTo CapturarRetornoCancelamento
            End If

            If ConteudoXML.Trim.Length <> 0 Then
                'Capturar o Cancelamento antes da Autorizacao                    
                If ConteudoXML.IndexOf("</retCancNFe>") > 0 Then
                    ' If ConteudoXML itself holds a cancellation reply, it becomes the
                    ' cancellation source when ProtocoloXMLCancel is empty, and no protNFe is
                    ' searched for.
                    If ProtocoloXMLCancel.Trim.Length = 0 Then
                        ProtocoloXMLCancel = ConteudoXML
                    End If
                    GoTo CapturarRetornoCancelamento
                Else
                    ' protNFe is looked for in ConteudoXML, the same text that supplied the NFe.
                    MyProtocoloNFE.LoadXml(ConteudoXML)
                    MyNodeProtoNFE = MyProtocoloNFE.GetElementsByTagName("protNFe")
                End If
            End If

            If ProtocoloXMLCancel.Trim.Length <> 0 Then
' ProtocoloXMLCancel must be well-formed XML here, including when the 'CS' jump arrives with it
' empty, or LoadXml throws.
CapturarRetornoCancelamento:
                MyProtocoloNFECancel.LoadXml(ProtocoloXMLCancel)
                MyNodeProtoNFECancel = MyProtocoloNFECancel.GetElementsByTagName("retCancNFe")
                MyNodeEventoNFE = MyProtocoloNFECancel.GetElementsByTagName("cancNFe")
            End If

            Dim xmlTextWriter1 As System.Xml.XmlTextWriter
            xmlTextWriter1 = New System.Xml.XmlTextWriter(ArquivoSaidaXML, myEncoding)
            'Criar o Arquivo XML Completo com uma função somente
            xmlTextWriter1.WriteStartDocument()
            xmlTextWriter1.Formatting = System.Xml.Formatting.None
            xmlTextWriter1.WriteStartElement("nfeProc", "http://www.portalfiscal.inf.br/nfe")
            xmlTextWriter1.WriteAttributeString("versao", MySettingsprocNFe)
            xmlTextWriter1.WriteEndElement()
            xmlTextWriter1.Close()

            MyDocRetornoNFE.Load(ArquivoSaidaXML)
            MyDocRetornoNFE.DocumentElement.AppendChild(MyDocRetornoNFE.ImportNode(MyNodePedidoNFE.Item(0), True))
            ' protNFe is appended only when found, so an NF-e without a protocol still gives an
            ' nfeProc holding just the NFe.
            If Val(MyNodeProtoNFE.Count) <> 0 Then
                MyDocRetornoNFE.DocumentElement.AppendChild(MyDocRetornoNFE.ImportNode(MyNodeProtoNFE.Item(0), True))
            End If

            ' The main nfeProc file is written in every view. 'CS' additionally creates the
            ' separate cancellation file.
            If VisaoXMLGerado = "CS" Then

                'Criar o Arquivo XML Completo com uma função somente
                Dim xmlTextWriter2 As System.Xml.XmlTextWriter
                ' Cancel view: a procCancNFe root carrying the NF-e version is written, then
                ' reloaded so nodes can be imported into it.
                xmlTextWriter2 = New System.Xml.XmlTextWriter(ArquivoSaidaXMLCancel, myEncoding)
                xmlTextWriter2.WriteStartDocument()
                xmlTextWriter2.Formatting = System.Xml.Formatting.None
                xmlTextWriter2.WriteStartElement("procCancNFe", "http://www.portalfiscal.inf.br/nfe")
                xmlTextWriter2.WriteAttributeString("versao", MySettingsprocNFe)
                xmlTextWriter2.WriteEndElement()
                xmlTextWriter2.Close()

                MyDocRetornoNFECancel.Load(ArquivoSaidaXMLCancel)
                ' cancNFe is optional; if present it precedes retCancNFe in the cancellation file.
                If Not (MyNodeEventoNFE.Item(0) Is Nothing) Then
                    MyDocRetornoNFECancel.DocumentElement.AppendChild(MyDocRetornoNFECancel.ImportNode(MyNodeEventoNFE.Item(0), True))
                End If

                ' The first retCancNFe must exist or the import throws.
                MyDocRetornoNFECancel.DocumentElement.AppendChild(MyDocRetornoNFECancel.ImportNode(MyNodeProtoNFECancel.Item(0), True))
                xmlTextWriter2 = New System.Xml.XmlTextWriter(ArquivoSaidaXMLCancel, myEncoding)
                MyDocRetornoNFECancel.WriteContentTo(xmlTextWriter2)
                xmlTextWriter2.Formatting = System.Xml.Formatting.None
                xmlTextWriter2.Close()
                xmlTextWriter2 = Nothing

                MyDocRetornoNFECancel = Nothing
            Else
                ' Non-CS view with a cancellation: cancNFe, if present, and retCancNFe are
                ' appended after NFe and protNFe in the same nfeProc.
                If ProtocoloXMLCancel.Trim.Length <> 0 Then
                    If Not (MyNodeEventoNFE.Item(0) Is Nothing) Then
                        MyDocRetornoNFE.DocumentElement.AppendChild(MyDocRetornoNFE.ImportNode(MyNodeEventoNFE.Item(0), True))
                    End If
                    MyDocRetornoNFE.DocumentElement.AppendChild(MyDocRetornoNFE.ImportNode(MyNodeProtoNFECancel.Item(0), True))
                End If

            End If

            ' The document is saved and then written again through a new XmlTextWriter, as in the
            ' method above.
            MyDocRetornoNFE.Save(ArquivoSaidaXML)

            xmlTextWriter1 = New System.Xml.XmlTextWriter(ArquivoSaidaXML, myEncoding)
            MyDocRetornoNFE.WriteContentTo(xmlTextWriter1)
            xmlTextWriter1.Formatting = System.Xml.Formatting.None
            xmlTextWriter1.Close()
            xmlTextWriter1 = Nothing

            MyDocRetornoNFE = Nothing

            ' Backup naming: for 'CS', both source and target switch to the -CANCEL name, so the
            ' cancellation file is what gets copied. For other views, a cancellation renames only
            ' the target, so the combined nfeProc is copied under the -CANCEL name.
            If PathNomeArquivoXMLBackup.Trim.Length <> 0 Then
                If VisaoXMLGerado = "CS" Then
                    ArquivoSaidaXML = ArquivoSaidaXML.ToUpper.Replace(".XML", "-CANCEL.XML")
                    PathNomeArquivoXMLBackup = PathNomeArquivoXMLBackup.ToUpper.Replace(".XML", "-CANCEL.XML")
                Else
                    If ProtocoloXMLCancel.Trim.Length <> 0 Then
                        PathNomeArquivoXMLBackup = PathNomeArquivoXMLBackup.ToUpper.Replace(".XML", "-CANCEL.XML")
                    End If
                End If
                ' The third argument True overwrites an existing backup file.
                System.IO.File.Copy(ArquivoSaidaXML, PathNomeArquivoXMLBackup, True)
            End If

            Retorno = True
        Catch Ex As Exception
            Throw New Exception("Problemas na Geração do XML Completo ( NFe + Protocolo ): " & Ex.Message)
        End Try
        Return Retorno
    End Function
    ''' <summary>
    ''' Sends an event through the ServicosEnviarEvento web service instead of building XML here.
    ''' Fields are cleared, the service is called with tpAmb passed straight through, and the first
    ''' returned row fills the response fields. Non-empty error text, or a missing or empty
    ''' TabelaEventos table, raises an exception.
    ''' </summary>
    Public Sub ExecutaWebServicesTransmitirEvento(ByVal tpAmb As String, ByVal Centralizador As String, ByVal CaixaEntrada As String, ByVal ChaveAcessoNFE As String, ByVal tpEvento As String, ByVal JustificativaEvento As String, ByVal OpcaoCertificadoPublico As String, ByVal MySettingsPathNFeXML As String)

        Dim ArquivoLogOperacao As String = MySettingsPathNFeXML & "\LOG\LogOperacao_" & Format(Now, "yyyyMMdd") & ".txt"

        Dim WSProtocolo As New RalvaNia.ServicosEnviarEvento.ServicosEnviarEvento
        WSProtocolo.Url = "https://app1.servicosfiscais.example/Servicos/ITWS/ServicosInternos/ServicosEnviarEvento.asmx"
        Try

            ' Only the fields this method fills are cleared; ReciboSefaz and the protocol fields
            ' keep earlier values.
            EnderecoURL = ""
            VersaoAplicProcesamento = ""
            DataHoraEnvio = ""
            CodigoResposta = ""
            MensagemResposta = ""
            DataHoraRecibo = ""
            ProtocoloSefaz = ""
            EventoXML = ""

            Dim MensagemRetornoEvento As String = ""
            Dim DSProtocolos As New DataSet

            ' MensagemRetornoEvento and DSProtocolos are read after the call; this is how the
            ' service's error text and results come back.
            WSProtocolo.EnviarEventos("a1b2c3d4e5f6g7", Centralizador, CaixaEntrada, tpAmb, ChaveAcessoNFE, tpEvento, JustificativaEvento, MensagemRetornoEvento, DSProtocolos)

            ' Any text in the error slot becomes the exception message, which the catch below
            ' wraps with the method's prefix.
            If MensagemRetornoEvento.Trim.Length <> 0 Then
                Throw New Exception(MensagemRetornoEvento)
            End If

            ' The table must exist and hold at least one row; only its first row is read.
            If Not DSProtocolos.Tables.Contains("TabelaEventos") Then
                Throw New Exception("Erro na Estrutura da TabelaProtocolo e TabelaEventos")
            End If

            If DSProtocolos.Tables("TabelaEventos").Rows.Count = 0 Then
                Throw New Exception("Nenhum Registro Retornado na Estrutura da TabelaEventos")
            End If

            If DSProtocolos.Tables.Contains("TabelaEventos") Then
                If DSProtocolos.Tables("TabelaEventos").Rows.Count <> 0 Then
                    VersaoAplicProcesamento = DSProtocolos.Tables("TabelaEventos").Rows(0).Item("VersaoAplicProcesamento").ToString.Trim
                    DataHoraEnvio = DSProtocolos.Tables("TabelaEventos").Rows(0).Item("DataHoraEnvio").ToString.Trim
                    CodigoResposta = DSProtocolos.Tables("TabelaEventos").Rows(0).Item("CodigoResposta").ToString.Trim
                    MensagemResposta = DSProtocolos.Tables("TabelaEventos").Rows(0).Item("MensagemResposta").ToString.Trim
                    DataHoraRegistroEvento = DSProtocolos.Tables("TabelaEventos").Rows(0).Item("DataHoraRegistroEvento").ToString.Trim
                    ProtocoloSefaz = DSProtocolos.Tables("TabelaEventos").Rows(0).Item("ProtocoloSefaz").ToString.Trim
                    EventoXML = DSProtocolos.Tables("TabelaEventos").Rows(0).Item("EventoXML").ToString.Trim
                    descEvento = DSProtocolos.Tables("TabelaEventos").Rows(0).Item("descEvento").ToString.Trim
                    ' The returned event XML is written trimmed and without an added XML
                    ' declaration, unlike the consult methods, which prepend one.
                    System.IO.File.WriteAllText(NomeRespostaXML, EventoXML.Trim)
                End If
            End If


            Dim MensagemProcessamento As String = "Retorno da SEFAZ = NumeroNFE: " & NumeroNFE & "cStat: " & CodigoResposta & " - xMotivo: " & MensagemResposta & " - nRec: " & ReciboSefaz & " - dhRecbto: " & DataHoraRecibo & " - nProt: " & ProtocoloSefaz
            GravaLogOperacao(ArquivoLogOperacao, tpAmb, MensagemProcessamento)

        Catch Ex As Exception
            Throw New Exception("Problemas ao Acessar o WebServices da SEFAZ: " & Ex.Message)
        Finally
            WSProtocolo = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Consults an NF-e through the ServicosNFE web service and maps its DataSet into the fields.
    ''' The first TabelaProtocolo row fills the protocol fields, and its ConteudoXML is saved to
    ''' NomeRespostaXML with an XML declaration prepended. Every TabelaEventos row is imported into
    ''' the instance table. Both tables must exist and at least one must have rows, or an exception
    ''' is raised.
    ''' </summary>
    Public Sub ExecutaWebServicesConsultaNFE(ByVal Centralizador As String, ByVal CaixaEntrada As String, ByVal ChaveAcessoNFE As String, ByVal OpcaoCertificadoPublico As String, ByVal MySettingsPathNFeXML As String)

        Dim ArquivoLogOperacao As String = MySettingsPathNFeXML & "\LOG\LogOperacao_" & Format(Now, "yyyyMMdd") & ".txt"

        Dim AmbienteTransmissao As String = ""
        If Ambiente = "1" Or Ambiente = "3" Then
            AmbienteTransmissao = "1"
        ElseIf Ambiente = "2" Or Ambiente = "4" Then
            AmbienteTransmissao = "2"
        End If

        Dim WSProtocolo As New RalvaNia.ConsultarNFE.ServicosNFE
        WSProtocolo.Url = "https://app1.servicosfiscais.example/Servicos/ITWS/ServicosInternos/ServicosNFE.asmx"
        Try

            EnderecoURL = ""
            VersaoAplicProcesamento = ""
            CodigoResposta = ""
            MensagemResposta = ""
            ReciboSefaz = ""
            DataHoraRecibo = ""
            ProtocoloSefaz = ""

            TempoProcessamento = ""
            CodMsgSefaz = ""
            MsgSefaz = ""
            digVal = ""

            'TabelaProtocolo
            ProtVersao = ""
            ProtId = ""
            ProtUF = ""
            ProtdigVal = ""
            ProtSignature = ""

            Dim MensagemRetornoEvento As String = ""
            Dim DSProtocolos As New DataSet
            ' tpAmb is derived from Ambiente as in the other methods, and OpcaoCertificadoPublico
            ' is passed to the service as given.
            WSProtocolo.ConsultarNFE("a1b2c3d4e5f6g7", Centralizador, CaixaEntrada, AmbienteTransmissao, ChaveAcessoNFE, OpcaoCertificadoPublico, MensagemRetornoEvento, DSProtocolos)

            If MensagemRetornoEvento.Trim.Length <> 0 Then
                Throw New Exception(MensagemRetornoEvento)
            End If

            ' Both tables are required even when one of them will be empty.
            If Not DSProtocolos.Tables.Contains("TabelaProtocolo") Or Not DSProtocolos.Tables.Contains("TabelaEventos") Then
                Throw New Exception("Erro na Estrutura da TabelaProtocolo e TabelaEventos")
            End If

            ' Throws only when both tables are empty; a protocol with no events, or events with no
            ' protocol, is accepted.
            If DSProtocolos.Tables("TabelaProtocolo").Rows.Count = 0 And DSProtocolos.Tables("TabelaEventos").Rows.Count = 0 Then
                Throw New Exception("Nenhum Registro Retornado na Estrutura da TabelaProtocolo e TabelaEventos")
            End If

            If DSProtocolos.Tables.Contains("TabelaProtocolo") Then
                If DSProtocolos.Tables("TabelaProtocolo").Rows.Count <> 0 Then
                    VersaoAplicProcesamento = DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("VersaoAplicProcesamento").ToString.Trim
                    EnderecoURL = DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("URL").ToString.Trim
                    CodigoResposta = DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("CodigoResposta").ToString.Trim
                    MensagemResposta = DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("MensagemResposta").ToString.Trim
                    ReciboSefaz = DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("ReciboSefaz").ToString.Trim
                    DataHoraRecibo = DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("DataHoraRecibo").ToString.Trim
                    ProtocoloSefaz = DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("ProtocoloSefaz").ToString.Trim

                    TempoProcessamento = DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("TempoProcessamento").ToString.Trim
                    CodMsgSefaz = DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("CodMsgSefaz").ToString.Trim
                    MsgSefaz = DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("MsgSefaz").ToString.Trim
                    digVal = DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("digVal").ToString.Trim

                    'TabelaProtocolo
                    ProtVersao = DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("ProtVersao").ToString.Trim
                    ProtId = DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("ProtId").ToString.Trim
                    ProtUF = DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("ProtUF").ToString.Trim
                    ProtdigVal = DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("ProtdigVal").ToString.Trim
                    ProtSignature = DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("ProtSignature").ToString.Trim

                    ' The XML declaration is prepended to the returned text before it is written
                    ' to NomeRespostaXML.
                    System.IO.File.WriteAllText(NomeRespostaXML, "<?xml version=""1.0"" encoding=""UTF-8""?>" & DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("ConteudoXML").ToString.Trim)
                End If
            End If

            ' '-01' from the protocol row skips event import, but the call is still logged.
            If CodigoResposta = "-01" Then
                GoTo FimTransmissao
            End If

            If DSProtocolos.Tables.Contains("TabelaEventos") Then
                If DSProtocolos.Tables("TabelaEventos").Rows.Count <> 0 Then
                    For I As Integer = 0 To DSProtocolos.Tables("TabelaEventos").Rows.Count - 1
                        ' ImportRow appends copies to the instance table. Rows from earlier calls
                        ' are kept, so repeated consults on one instance accumulate rows.
                        TabelaEventos.ImportRow(DSProtocolos.Tables("TabelaEventos").Rows(I))
                    Next
                    ' Only the first event row's HouveRespostaEventoDeCancelamento column is
                    ' checked, against 'S'.
                    If DSProtocolos.Tables("TabelaEventos").Rows(0).Item("HouveRespostaEventoDeCancelamento").ToString.Trim = "S" Then
                        HouveRespostaEventoDeCancelamento = True
                    End If
                End If
            End If
FimTransmissao:

            Dim MensagemProcessamento As String = "Retorno da SEFAZ = NumeroNFE: " & NumeroNFE & "cStat: " & CodigoResposta & " - xMotivo: " & MensagemResposta & " - nRec: " & ReciboSefaz & " - dhRecbto: " & DataHoraRecibo & " - nProt: " & ProtocoloSefaz
            GravaLogOperacao(ArquivoLogOperacao, AmbienteTransmissao, MensagemProcessamento)

        Catch Ex As Exception
            Throw New Exception("Problemas ao Acessar o WebServices da SEFAZ: " & Ex.Message)
        Finally
            WSProtocolo = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' CT-e counterpart of ExecutaWebServicesConsultaNFE using ServicosCTE. Here an empty
    ''' TabelaProtocolo is an error on its own, and a cStat of '656' raises an exception with status
    ''' and reason.
    ''' </summary>
    Public Sub ExecutaWebServicesConsultaCTE(ByVal Centralizador As String, ByVal CaixaEntrada As String, ByVal ChaveAcessoNFE As String, ByVal OpcaoCertificadoPublico As String, ByVal MySettingsPathNFeXML As String)
        Dim ArquivoLogOperacao As String = MySettingsPathNFeXML & "\LOG\LogOperacao_" & Format(Now, "yyyyMMdd") & ".txt"

        Dim AmbienteTransmissao As String = ""
        If Ambiente = "1" Or Ambiente = "3" Then
            AmbienteTransmissao = "1"
        ElseIf Ambiente = "2" Or Ambiente = "4" Then
            AmbienteTransmissao = "2"
        End If

        Dim WSProtocolo As New RalvaNia.ConsultaCTE.ServicosCTE
        WSProtocolo.Url = "https://app1.servicosfiscais.example/Servicos/ITWS/ServicosInternos/ServicosCTE.asmx"
        Try

            EnderecoURL = ""
            VersaoAplicProcesamento = ""
            CodigoResposta = ""
            MensagemResposta = ""
            ReciboSefaz = ""
            DataHoraRecibo = ""
            ProtocoloSefaz = ""

            TempoProcessamento = ""
            CodMsgSefaz = ""
            MsgSefaz = ""
            digVal = ""

            'TabelaProtocolo
            ProtVersao = ""
            ProtId = ""
            ProtUF = ""
            ProtdigVal = ""
            ProtSignature = ""

            Dim MensagemRetornoEvento As String = ""
            Dim DSProtocolos As New DataSet
            WSProtocolo.ConsultarCTE("a1b2c3d4e5f6g7", Centralizador, CaixaEntrada, AmbienteTransmissao, ChaveAcessoNFE, OpcaoCertificadoPublico, MensagemRetornoEvento, DSProtocolos)

            If MensagemRetornoEvento.Trim.Length <> 0 Then
                Throw New Exception(MensagemRetornoEvento)
            End If

            ' Both tables must exist even though only TabelaProtocolo needs rows.
            If Not DSProtocolos.Tables.Contains("TabelaProtocolo") Or Not DSProtocolos.Tables.Contains("TabelaEventos") Then
                Throw New Exception("Erro na Estrutura da TabelaProtocolo e TabelaEventos")
            End If

            ' The first protocol row fills the fields, and its ConteudoXML is saved with a
            ' prepended XML declaration.
            If DSProtocolos.Tables.Contains("TabelaProtocolo") Then
                If DSProtocolos.Tables("TabelaProtocolo").Rows.Count = 0 Then
                    Throw New Exception("Nenhum Registro Retornado na Estrutura da TabelaProtocolo")
                Else
                    VersaoAplicProcesamento = DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("VersaoAplicProcesamento").ToString.Trim
                    EnderecoURL = DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("URL").ToString.Trim
                    CodigoResposta = DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("CodigoResposta").ToString.Trim
                    MensagemResposta = DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("MensagemResposta").ToString.Trim
                    ReciboSefaz = DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("ReciboSefaz").ToString.Trim
                    DataHoraRecibo = DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("DataHoraRecibo").ToString.Trim
                    ProtocoloSefaz = DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("ProtocoloSefaz").ToString.Trim

                    TempoProcessamento = DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("TempoProcessamento").ToString.Trim
                    CodMsgSefaz = DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("CodMsgSefaz").ToString.Trim
                    MsgSefaz = DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("MsgSefaz").ToString.Trim
                    digVal = DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("digVal").ToString.Trim

                    'TabelaProtocolo
                    ProtVersao = DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("ProtVersao").ToString.Trim
                    ProtId = DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("ProtId").ToString.Trim
                    ProtUF = DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("ProtUF").ToString.Trim
                    ProtdigVal = DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("ProtdigVal").ToString.Trim
                    ProtSignature = DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("ProtSignature").ToString.Trim

                    System.IO.File.WriteAllText(NomeRespostaXML, "<?xml version=""1.0"" encoding=""UTF-8""?>" & DSProtocolos.Tables("TabelaProtocolo").Rows(0).Item("ConteudoXML").ToString.Trim)
                End If
            End If

            ' '-01' skips events and '656' stops with an exception; any other status goes on to
            ' event import.
            If CodigoResposta = "-01" Then
                GoTo FimTransmissao
            ElseIf CodigoResposta = "656" Then
                Throw New Exception("Mensagem da Sefaz: " & CodigoResposta & " - " & MensagemResposta)
            End If


            If DSProtocolos.Tables.Contains("TabelaEventos") Then
                If DSProtocolos.Tables("TabelaEventos").Rows.Count <> 0 Then
                    For I As Integer = 0 To DSProtocolos.Tables("TabelaEventos").Rows.Count - 1
                        TabelaEventos.ImportRow(DSProtocolos.Tables("TabelaEventos").Rows(I))
                    Next
                    If DSProtocolos.Tables("TabelaEventos").Rows(0).Item("HouveRespostaEventoDeCancelamento").ToString.Trim = "S" Then
                        HouveRespostaEventoDeCancelamento = True
                    End If
                End If
            End If

FimTransmissao:
            Dim MensagemProcessamento As String = "Retorno da SEFAZ = NumeroNFE: " & NumeroNFE & "cStat: " & CodigoResposta & " - xMotivo: " & MensagemResposta & " - nRec: " & ReciboSefaz & " - dhRecbto: " & DataHoraRecibo & " - nProt: " & ProtocoloSefaz
            GravaLogOperacao(ArquivoLogOperacao, AmbienteTransmissao, MensagemProcessamento)

        Catch Ex As Exception
            Throw New Exception("Problemas ao Acessar o WebServices da SEFAZ: " & Ex.Message)
        Finally
            WSProtocolo = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Looks up a taxpayer register record through ServicosCAD. It clears the register fields (IE
    ''' and CNAE included), calls the service, and raises an exception when no record comes back.
    ''' Otherwise it copies the first row into the fields, UF included, and saves the raw reply to
    ''' NomeRespostaXML with an XML declaration.
    ''' </summary>
    Public Sub ExecutaWebServicesConsultaCAD(ByVal Centralizador As String, ByVal CaixaEntrada As String, ByVal CNPJCPFEmitente As String, ByVal InscrEstadual As String, ByVal SiglaUF As String, ByVal OpcaoCertificadoPublico As String, ByVal MySettingsPathNFeXML As String)
        Dim ArquivoLogOperacao As String = MySettingsPathNFeXML & "\LOG\LogOperacao_" & Format(Now, "yyyyMMdd") & ".txt"

        Dim AmbienteTransmissao As String = ""
        If Ambiente = "1" Or Ambiente = "3" Then
            AmbienteTransmissao = "1"
        ElseIf Ambiente = "2" Or Ambiente = "4" Then
            AmbienteTransmissao = "2"
        End If

        ' For these seven states the IE goes through Val, which drops leading zeros and everything
        ' from the first non-digit: '000123' becomes '123' and '12A3' becomes '12'. Other states
        ' send it unchanged.
        If SiglaUF = "AL" Or SiglaUF = "GO" Or SiglaUF = "MA" Or SiglaUF = "MS" Or SiglaUF = "PA" Or SiglaUF = "RN" Or SiglaUF = "RR" Then
            InscrEstadual = Val(InscrEstadual)
        Else
            InscrEstadual = InscrEstadual
        End If

        Dim WSProtocolo As New RalvaNia.ConsultaCAD.ServicosCAD
        WSProtocolo.Url = "https://app1.servicosfiscais.example/Servicos/ITWS/ServicosInternos/ServicosCAD.asmx"
        Try
            ' IE is cleared here, so the value the caller passed in InscrEstadual is the one sent,
            ' not the field.
            EnderecoURL = ""
            CodigoResposta = ""
            MensagemResposta = ""
            CNPJDestinatario = ""
            RazaoSocial = ""
            Endereco = ""
            Nro = ""
            Complemento = ""
            Bairro = ""
            CodigoCidade = ""
            Cidade = ""
            CEP = ""
            indCredNFe = ""
            indCredCTe = ""
            cSit = ""
            xRegApur = ""
            CNAE = ""
            IE = ""


            Dim MensagemRetornoEvento As String = ""
            Dim DSProtocolos As New DataSet

            WSProtocolo.ConsultarCADSefaz("a1b2c3d4e5f6g7", Centralizador, CaixaEntrada, AmbienteTransmissao, CNPJCPFEmitente, InscrEstadual, SiglaUF, OpcaoCertificadoPublico, MensagemRetornoEvento, DSProtocolos)

            If MensagemRetornoEvento.Trim.Length <> 0 Then
                Throw New Exception(MensagemRetornoEvento)
            End If

            ' A missing table and an empty table raise different messages; the empty case names
            ' the CNPJ, IE and UF that were sent.
            If Not DSProtocolos.Tables.Contains("TabelaCadastro") Then
                Throw New Exception("Erro na Estrutura da TabelaCadastro")
            End If

            If DSProtocolos.Tables.Contains("TabelaCadastro") Then
                If DSProtocolos.Tables("TabelaCadastro").Rows.Count = 0 Then
                    Throw New Exception("Dados do Fornecedor não localizados na SEFAZ. CNPJ: " & CNPJCPFEmitente & " - IE: " & InscrEstadual & " - UF: " & SiglaUF)
                Else
                    EnderecoURL = DSProtocolos.Tables("TabelaCadastro").Rows(0).Item("URL").ToString.Trim
                    CodigoResposta = DSProtocolos.Tables("TabelaCadastro").Rows(0).Item("CodigoResposta").ToString.Trim
                    MensagemResposta = DSProtocolos.Tables("TabelaCadastro").Rows(0).Item("MensagemResposta").ToString.Trim
                    RazaoSocial = DSProtocolos.Tables("TabelaCadastro").Rows(0).Item("RazaoSocial").ToString.Trim

                    Endereco = DSProtocolos.Tables("TabelaCadastro").Rows(0).Item("Endereco").ToString.Trim
                    Nro = DSProtocolos.Tables("TabelaCadastro").Rows(0).Item("Nro").ToString.Trim
                    Complemento = DSProtocolos.Tables("TabelaCadastro").Rows(0).Item("Complemento").ToString.Trim
                    Bairro = DSProtocolos.Tables("TabelaCadastro").Rows(0).Item("Bairro").ToString.Trim
                    CodigoCidade = DSProtocolos.Tables("TabelaCadastro").Rows(0).Item("CodigoCidade").ToString.Trim
                    Cidade = DSProtocolos.Tables("TabelaCadastro").Rows(0).Item("Cidade").ToString.Trim
                    CEP = DSProtocolos.Tables("TabelaCadastro").Rows(0).Item("CEP").ToString.Trim

                    CNPJDestinatario = DSProtocolos.Tables("TabelaCadastro").Rows(0).Item("CNPJDestinatario").ToString.Trim
                    indCredNFe = DSProtocolos.Tables("TabelaCadastro").Rows(0).Item("indCredNFe").ToString.Trim
                    indCredCTe = DSProtocolos.Tables("TabelaCadastro").Rows(0).Item("indCredCTe").ToString.Trim
                    cSit = DSProtocolos.Tables("TabelaCadastro").Rows(0).Item("cSit").ToString.Trim

                    IE = DSProtocolos.Tables("TabelaCadastro").Rows(0).Item("IE").ToString.Trim
                    CNAE = DSProtocolos.Tables("TabelaCadastro").Rows(0).Item("CNAE").ToString.Trim
                    ' UF is overwritten from the returned record, which changes the state used by
                    ' later calls on this instance.
                    UF = DSProtocolos.Tables("TabelaCadastro").Rows(0).Item("UF").ToString.Trim
                    xRegApur = DSProtocolos.Tables("TabelaCadastro").Rows(0).Item("xRegApur").ToString.Trim

                    ' ConsultaCadEmitXML is saved with an XML declaration prepended, replacing any
                    ' earlier NomeRespostaXML.
                    System.IO.File.WriteAllText(NomeRespostaXML, "<?xml version=""1.0"" encoding=""UTF-8""?>" & DSProtocolos.Tables("TabelaCadastro").Rows(0).Item("ConsultaCadEmitXML").ToString.Trim)
                End If
            End If


            ' '656' raises an exception with status and reason; '-01' and every other status go on
            ' to the log.
            If CodigoResposta = "-01" Then
                GoTo FimTransmissao
            ElseIf CodigoResposta = "656" Then
                Throw New Exception("Mensagem da Sefaz: " & CodigoResposta & " - " & MensagemResposta)
            End If

FimTransmissao:
            Dim MensagemProcessamento As String = "Retorno da SEFAZ = NumeroNFE: " & NumeroNFE & "cStat: " & CodigoResposta & " - xMotivo: " & MensagemResposta & " - nRec: " & ReciboSefaz & " - dhRecbto: " & DataHoraRecibo & " - nProt: " & ProtocoloSefaz
            GravaLogOperacao(ArquivoLogOperacao, AmbienteTransmissao, MensagemProcessamento)

        Catch Ex As Exception
            Throw New Exception("Problemas ao Acessar o WebServices da SEFAZ: " & Ex.Message)
        Finally
            WSProtocolo = Nothing
        End Try
    End Sub
End Class

' Queries an electronic invoice by access key through a web service proxy. It copies the returned
' protocol fields into the public fields of NFC and imports any returned event rows into
' TabelaEventos. ExecutaWebServicesConsultaNFC clears the previous result, calls the service,
' writes the returned XML to a file whose path it stores in NomeRespostaXML, and appends a summary
' line through GravaLogOperacao. ValidaSchemaXML separately checks an XML file against an XSD;
' ValidationEventHandler gathers the problems in a shared field. Ambiente and NumeroNFE should be
' set before querying, because the query reads them.
Imports System.Xml
Imports System.Xml.Schema
Imports System.Text
Imports System.IO
Imports Microsoft.Office.Interop
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports RestSharp

Public Class NFC

    ''' <summary>
    ''' The constructor fixes the columns, all of type String, and the query refills the rows from
    ''' the service reply.
    ''' </summary>
    Public TabelaEventos As New DataTable("TabelaEventos")
    ''' <summary>
    ''' This is set only when the first imported event row carries "S" in its
    ''' HouveRespostaEventoDeCancelamento column.
    ''' </summary>
    Public HouveRespostaEventoDeCancelamento As Boolean = False

    Public UF As String
    Public Ambiente As String

    Public EnderecoURL As String = ""

    Public VersaoLayOut As String
    Public VersaoDados As String
    Public NomeDadosXML As String
    Public NomeRespostaXML As String
    Public ChaveAcessoNFE As String
    Public CertificadoSerial As String
    Public IE As String
    Public CNPJDestinatario As String
    Public indCredNFe As String
    Public indCredCTe As String
    Public cSit As String

    Public Ano As String
    Public Serie As String
    Public NumeroNFE As String

    Public CNPJEmitente As String
    Public Justificativa As String

    Public ProtocoloSefaz As String
    Public VersaoAplicProcesamento As String
    Public CodigoResposta As String
    Public MensagemResposta As String
    Public ReciboSefaz As String
    Public DataHoraRecibo As String
    Public TempoProcessamento As String

    Public CodMsgSefaz As String
    Public MsgSefaz As String

    Public ProtVersao As String
    Public digVal As String
    Public ProtId As String
    Public ProtUF As String
    Public ProtdigVal As String
    Public ProtSignature As String

    Public RazaoSocial As String
    Public Endereco As String
    Public Nro As String
    Public Complemento As String
    Public Bairro As String
    Public CodigoCidade As String
    Public Cidade As String
    Public CEP As String

    Public CNPJCPFAutorEvento As String

    Public DataHoraEnvio As String

    Public tpEvento As String
    Public nSeqEvento As String
    Public descEvento As String

    Public nProtEvento As String
    Public TextoEvento As String

    Public EmailDestinatario As String
    Public DataHoraRegistroEvento As String

    Dim funcoes As New TORROREXMonitorFuncoes()
    ''' <summary>
    ''' This accumulates validation messages, each ending with a pipe. It is shared by the handler
    ''' and ValidaSchemaXML, which resets it at the start of each call.
    ''' </summary>
    Private ValidaSchemaXMLMensagens As String = ""

    ' Display ValidationEventHandler event indicating validation errors.
    Private Sub ValidationEventHandler(ByVal sender As Object, ByVal args As ValidationEventArgs)
        ' The handler is called once for every schema error or warning found while reading, so one
        ' file can add several messages.
        ValidaSchemaXMLMensagens = ValidaSchemaXMLMensagens & args.Message & "|"
    End Sub

    Public Enum UrlWSDL
        Autorizacao = 1
        ConsultaRecibo = 2
        ConsultaChave = 3
        Inutilização = 4
        ConsultaStatus = 5
        RegistroEventos = 6
    End Enum

    ''' <summary>
    ''' The result joins every validation message, any exception text and a size warning, in that
    ''' order, each ending with "|".
    ''' </summary>
    Function ValidaSchemaXML(ByVal ArquivoXSD As String, ByVal ArquivoXML As String) As String

        Dim ArquivoXMLOBJ As New XmlDocument
        Dim retorno As String = ""

        Dim settings As New XmlReaderSettings()
        AddHandler settings.ValidationEventHandler, AddressOf ValidationEventHandler
        ' The reset is needed because the field survives between calls; without it, messages from
        ' an earlier file would appear in this result.
        ValidaSchemaXMLMensagens = ""
        Try
            settings.ValidationType = ValidationType.Schema
            Using xsdReader As XmlReader = XmlReader.Create(ArquivoXSD)
                ' The schema is registered under the NF-e target namespace, so only elements in
                ' that namespace are validated against it.
                settings.Schemas.Add("http://www.portalfiscal.inf.br/nfe", xsdReader)
            End Using

            Using validXml As XmlReader = XmlReader.Create(ArquivoXML, settings)
                ' The loop body is empty because reading every node to the end is what raises the
                ' validation events.
                While validXml.Read()
                End While
            End Using
        Catch e As Exception
            ' A failure while loading the schema or reading the file is reported as one more
            ' message instead of being thrown.
            ValidaSchemaXMLMensagens = ValidaSchemaXMLMensagens & e.Message.Trim & "|"
        End Try

        ArquivoXMLOBJ.XmlResolver = Nothing
        ' This load is outside the Try, so a file that cannot be read or parsed makes the method
        ' throw instead of returning messages.
        ArquivoXMLOBJ.Load(ArquivoXML)
        Dim TamanhoEmKB As Integer
        ' The size counts characters of InnerXml, and CInt rounds halves to even. For 1,536
        ' characters, 1.5 rounds to 2, plus 1 gives 3. For 512,000 characters, 500 plus 1 gives
        ' 501, which already exceeds the limit.
        TamanhoEmKB = CInt(ArquivoXMLOBJ.InnerXml.Length / 1024) + 1
        ArquivoXMLOBJ = Nothing
        If TamanhoEmKB > 500 Then
            ValidaSchemaXMLMensagens = ValidaSchemaXMLMensagens & "Arquivo Maior que 500KB|"
        End If
        retorno = ValidaSchemaXMLMensagens
        Return retorno
    End Function

    Public Sub GravaLogOperacao(ByVal ArquivoLogOperacao As String, ByVal Ambiente As String, ByVal Mensagem As String)

        ' Only "1" is labelled as production. Any other value, including an empty string, is
        ' logged as homologation.
        Dim Texto As String = Format(Now, "dd/MM/yyyy HH:mm:ss") & " no Ambiente: " & IIf(Ambiente = "1", "PRODUÇAO", "HOMOLOGAÇÃO")
        Texto = Texto & " -> " & Mensagem & vbCrLf
        File.AppendAllText(ArquivoLogOperacao, Texto)
        ' A separator line follows each tax authority response entry, so that the entries for
        ' separate queries stand apart in the daily log.
        If Mensagem.IndexOf("Retorno da SEFAZ") >= 0 Then
            File.AppendAllText(ArquivoLogOperacao, "--------------------------------------------------" & vbCrLf)
        End If

    End Sub

    Public Sub New()

        TabelaEventos.Columns.Clear()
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
    ''' Results come back through the public fields and TabelaEventos rather than a return value.
    ''' Any failure is raised as an exception.
    ''' </summary>
    Public Sub ExecutaWebServicesConsultaNFC(ByVal Centralizador As String, ByVal CaixaEntrada As String, ByVal ChaveAcessoNFC As String, ByVal OpcaoCertificadoPublico As String, ByVal MySettingsPathNFeXML As String)

        ' Each day gets its own log file, named from the yyyyMMdd date, under the LOG folder,
        ' which must already exist.
        Dim ArquivoLogOperacao As String = MySettingsPathNFeXML & "\LOG\LogOperacao_" & Format(Now, "yyyyMMdd") & ".txt"

        Dim Texto As String
        Dim AmbienteSobmetido As String = ""

        ' Ambiente values 1 and 3 map to "1", and values 2 and 4 map to "2". Any other value sends
        ' an empty string to the service and to the log.
        If Ambiente = "1" Or Ambiente = "3" Then
            AmbienteSobmetido = "1"
        ElseIf Ambiente = "2" Or Ambiente = "4" Then
            AmbienteSobmetido = "2"
        End If

        Dim ws As New RalvaNia.ConsultarNFE.ServicosNFE
        ws.Url = "https://servicos.example/Servicos/ITWS/ServicosInternos/ServicosNFE.asmx"
        Try

            ' Earlier results, events and the cancellation flag included, are cleared so neither an
            ' error nor another note's query leaves values from a previous query.
            TabelaEventos.Clear()
            HouveRespostaEventoDeCancelamento = False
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
            ProtVersao = ""
            ProtId = ""
            ProtUF = ""
            ProtdigVal = ""
            ProtSignature = ""

            Dim Msgm As String = ""
            Dim result2Ds As New DataSet
            ' A non-blank Msgm after the call is treated as a service error. The returned tables
            ' are read only when Msgm is blank.
            ws.ConsultarNFC("a1b2c3d4e5f6g7", Centralizador, CaixaEntrada, AmbienteSobmetido, ChaveAcessoNFC, OpcaoCertificadoPublico, Msgm, result2Ds)

            If Msgm.Trim.Length <> 0 Then
                Throw New Exception(Msgm)
            End If

            If result2Ds.Tables.Contains("TabelaProtocolo") = False And result2Ds.Tables.Contains("TabelaEventos") Then
                Throw New Exception("Erro na Estrutura da TabelaProtocolo e TabelaEventos")
            End If

            ' If TabelaProtocolo is absent, the protocol fields stay empty as cleared above, but
            ' event rows are still examined below.
            If result2Ds.Tables.Contains("TabelaProtocolo") Then

                If result2Ds.Tables("TabelaProtocolo").Rows.Count = 0 Then
                    Throw New Exception("Erro na Estrutura da TabelaProtocolo Faltando Colunas")
                Else

                    VersaoAplicProcesamento = result2Ds.Tables("TabelaProtocolo").Rows(0)("VersaoAplicProcesamento").ToString.Trim
                    EnderecoURL = result2Ds.Tables("TabelaProtocolo").Rows(0)("URL").ToString.Trim
                    CodigoResposta = result2Ds.Tables("TabelaProtocolo").Rows(0)("CodigoResposta").ToString.Trim
                    MensagemResposta = result2Ds.Tables("TabelaProtocolo").Rows(0)("MensagemResposta").ToString.Trim

                    ReciboSefaz = result2Ds.Tables("TabelaProtocolo").Rows(0)("ReciboSefaz").ToString.Trim
                    DataHoraRecibo = result2Ds.Tables("TabelaProtocolo").Rows(0)("DataHoraRecibo").ToString.Trim

                    ProtocoloSefaz = result2Ds.Tables("TabelaProtocolo").Rows(0)("ProtocoloSefaz").ToString.Trim
                    TempoProcessamento = result2Ds.Tables("TabelaProtocolo").Rows(0)("TempoProcessamento").ToString.Trim

                    CodMsgSefaz = result2Ds.Tables("TabelaProtocolo").Rows(0)("CodMsgSefaz").ToString.Trim
                    MsgSefaz = result2Ds.Tables("TabelaProtocolo").Rows(0)("MsgSefaz").ToString.Trim

                    digVal = result2Ds.Tables("TabelaProtocolo").Rows(0)("digVal").ToString.Trim
                    ProtVersao = result2Ds.Tables("TabelaProtocolo").Rows(0)("ProtVersao").ToString.Trim
                    ProtId = result2Ds.Tables("TabelaProtocolo").Rows(0)("ProtId").ToString.Trim
                    ProtUF = result2Ds.Tables("TabelaProtocolo").Rows(0)("ProtUF").ToString.Trim
                    ProtdigVal = result2Ds.Tables("TabelaProtocolo").Rows(0)("ProtdigVal").ToString.Trim
                    ProtSignature = result2Ds.Tables("TabelaProtocolo").Rows(0)("ProtSignature").ToString.Trim

                    Dim NomeArquivoEventoXML As String = ""
                    NomeArquivoEventoXML = MySettingsPathNFeXML & "\" & "ConsultaNFe" & "-rec" & ".XML"
                    ' The file name is fixed, so each query overwrites the previous response. The
                    ' XML declaration is prepended to the returned content.
                    File.WriteAllText(NomeArquivoEventoXML, "<?xml version=""1.0"" encoding=""UTF-8""?>" & result2Ds.Tables("TabelaProtocolo").Rows(0)("ConteudoXML").ToString.Trim)
                    NomeRespostaXML = NomeArquivoEventoXML

                End If
            End If

            ' When the response code is -01, no event rows are imported: TabelaEventos stays empty
            ' and the cancellation flag stays False.
            If CodigoResposta = "-01" Then
                'nada
            Else
                ' Eventos 
                If result2Ds.Tables.Contains("TabelaEventos") Then
                    If result2Ds.Tables("TabelaEventos").Rows.Count <> 0 Then
                        For i As Integer = 0 To result2Ds.Tables("TabelaEventos").Rows.Count - 1
                            ' ImportRow adds each row to the local table, which has the column set
                            ' built in the constructor.
                            TabelaEventos.ImportRow(result2Ds.Tables("TabelaEventos").Rows(i))
                        Next

                        If result2Ds.Tables("TabelaEventos").Rows(0)("HouveRespostaEventoDeCancelamento").ToString.Trim = "S" Then
                            HouveRespostaEventoDeCancelamento = True
                        End If
                    End If
                End If
            End If

            ' NumeroNFE is logged as it was set before the call. The query never assigns it.
            Texto = "Retorno da SEFAZ = " & "NumeroNFE: " & NumeroNFE & "cStat: " & CodigoResposta & " - xMotivo: " & MensagemResposta & " - nRec: " & ReciboSefaz & " - dhRecbto: " & DataHoraRecibo & " - nProt: " & ProtocoloSefaz
            GravaLogOperacao(ArquivoLogOperacao, AmbienteSobmetido, Texto)

        Catch ex As Exception
            ' Errors raised above, such as Msgm or structure errors, are rethrown here with this
            ' prefix. Only the message text of the first error is kept.
            Throw New Exception("Problemas ao Acessar o WebServices da SEFAZ: " & ex.Message)
        Finally
            ws = Nothing
        End Try

    End Sub

End Class

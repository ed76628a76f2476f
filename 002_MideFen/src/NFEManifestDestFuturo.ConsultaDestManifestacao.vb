' Records what a recipient-side NF-e distribution query returned for one access key, and sends
' recipient manifestation events in batch for the notes selected in a grid. GravarConsultaDestNFE
' first reads the existing RFDNFEConsultaDest row, joined with RFDNFE, into local variables. It
' inserts a status-1 row if the key is new, then updates that row so that only empty fields are
' filled and the event's status is applied. It logs the NSU in RFDNFEConsultaDestNSU and, for
' event documents, hands a row to NFEEVE. TransmitirEventoManifestacaoEmLote resolves the web
' service settings and the certificate once, then calls NFEEVE.TransmitirEvento for each selected
' key. Both methods use the class's DB, cmd, SQL and RS members and key everything by
' Me.CaixaEntrada.
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.OleDb
Imports System.Security
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Xml
Imports System.Text
Imports System.Windows.Forms
Imports System.Net.Security
Imports MideFen.TORROREXMonitorFuncoes

Partial Public Class NFEManifestDestFuturo

    '
    '   GRAVA DADOS CONSULTA DEST
    '
    Private Sub GravarConsultaDestNFE(ByVal LocalSchema As String,
                                      ByVal TipoConteudo As String,
                                      ByVal ChaveAcessoNFE As String,
                                      ByVal LocalNSU As String,
                                      ByVal CNPJCPFEmitente As String,
                                      ByVal RazaoSocialEmitente As String,
                                      ByVal IEEmitente As String,
                                      ByVal DataEmissao As String,
                                      ByVal tpNF As String,
                                      ByVal ValorTotal As String,
                                      ByVal OrigemExecucao As String,
                                      ByVal dhRecbto As String,
                                      ByVal cSitNFe As String,
                                      ByVal DataHoraConsulta As String,
                                      ByVal ArquivoLogOperacao As String,
                                      ByVal tpEvento As String,
                                      ByVal dhEvento As String,
                                      ByVal nSeqEvento As String,
                                      ByVal verEvento As String,
                                      ByVal CNPJCPFAutorEvento As String,
                                      ByVal descEvento As String,
                                      ByVal xCorrecao As String,
                                      ByVal xJust As String,
                                      ByVal AmbienteSubmetido As String,
                                      ByVal VersaoAplicProcessamento As String,
                                      ByVal CodigoResposta As String,
                                      ByVal MensagemResposta As String,
                                      ByVal CNPJCPFDest As String,
                                      ByVal EmailDest As String,
                                      ByVal DataHoraRecibo As String,
                                      ByVal ProtocoloSefaz As String,
                                      ByVal procEventoNFeConteudoXML As String)

        Try

            ' The connection is opened here only when closed, and the Finally block closes it
            ' whenever it is open, so a caller's already open connection is also left closed
            ' afterwards.
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            ' NFeJaProcessada becomes True whenever a RFDNFEConsultaDest row exists for this key,
            ' even if the joined RFDNFE side is all nulls; it chooses between inserting a new row
            ' or only updating.
            Dim NFeJaProcessada As Boolean = False
            Dim StatusXMLGDFE As String = ""
            Dim DataHoraGravacaoXMLGDFE As String = ""
            Dim numerodanota As String = ""
            Dim serie As String = ""

            '   verificar se a nota já esta na base
            SQL = "select d.NSU, e.CNPJCPFEmitente, e.Serie, e.Numero, e.Status, e.DataEmissao, e.DataHoraGravacao,"
            SQL = SQL + " e.RazaoSocialEmitente, e.IEEmitente, e.ValorTotal"
            SQL = SQL + " from RFDNFEConsultaDest d with (nolock)"
            SQL = SQL + " LEFT JOIN RFDNFE e with (NOLOCK)"
            SQL = SQL + " ON (	e.CaixaEntrada		= d.CaixaEntrada"
            SQL = SQL + " and	e.ChaveAcessoNFE	= d.ChaveAcessoNFE )"
            SQL = SQL + " where d.CaixaEntrada = " & Funcoes.aspas(Me.CaixaEntrada)
            SQL = SQL + " and   d.ChaveAcessoNFE = " & Funcoes.aspas(ChaveAcessoNFE)
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            ' If no RFDNFE row matches, the left join returns nulls. Null fields keep the
            ' values that were passed in.
            If RS.Read Then
                '
                '   atualizar dados da NFE
                '
                If Not IsDBNull(RS("CNPJCPFEmitente")) Then CNPJCPFEmitente = RS("CNPJCPFEmitente").ToString.Trim
                ' Status, Serie and Numero are read without null checks; ToString on DBNull gives
                ' an empty string, so for a key absent from RFDNFE these stay empty and
                ' StatusXMLGDFE is later left out of the update.
                StatusXMLGDFE = RS("Status").ToString.Trim
                serie = RS("Serie").ToString.Trim
                numerodanota = RS("Numero").ToString.Trim
                If Not IsDBNull(RS("ValorTotal")) Then ValorTotal = RS("ValorTotal").ToString.Trim
                If Not IsDBNull(RS("RazaoSocialEmitente")) Then RazaoSocialEmitente = RS("RazaoSocialEmitente").ToString.Trim
                If Not IsDBNull(RS("IEEmitente")) Then IEEmitente = RS("IEEmitente").ToString.Trim

                ' Dates read from RFDNFE are normalized to the text formats yyyy/MM/dd HH:mm:ss
                ' and yyyy/MM/dd; an empty column leaves the passed-in DataEmissao untouched.
                If RS("DataHoraGravacao").ToString.Trim.Length <> 0 Then
                    DataHoraGravacaoXMLGDFE = Format(CDate(RS("DataHoraGravacao").ToString.Trim), "yyyy/MM/dd HH:mm:ss")
                End If
                If RS("DataEmissao").ToString.Trim.Length <> 0 Then
                    DataEmissao = Format(CDate(RS("DataEmissao").ToString.Trim), "yyyy/MM/dd")
                End If
                NFeJaProcessada = True
            End If
            ' The reader must be closed before cmd runs the insert and update below, because they
            ' share the same command and connection.
            RS.Close()

            If Not NFeJaProcessada Then
                ' A first sighting of the key creates the row with Status '1' and OrigemExecucao
                ' stored in digVal; the update that follows fills in all other columns.
                SQL = "insert RFDNFEConsultaDest ("
                SQL = SQL + "CaixaEntrada,"
                SQL = SQL + "ChaveAcessoNFE,"
                SQL = SQL + "NSU,"
                SQL = SQL + "digVal,"
                SQL = SQL + "Status"
                SQL = SQL + ") values ("

                SQL = SQL & Funcoes.aspas(Me.CaixaEntrada) & ","
                SQL = SQL & Funcoes.aspas(ChaveAcessoNFE) & ","
                ' Val turns the NSU text into a number, e.g. "000000000012345" becomes 12345; text
                ' that does not start with digits yields 0.
                SQL = SQL & Val(LocalNSU) & ","
                SQL = SQL & Funcoes.aspas(OrigemExecucao) & ","
                SQL = SQL & Funcoes.aspas("1") & ")"

                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            End If
            '
            '   atualiza conteudo TORROREX Consulta Dest
            '
            SQL = "update RFDNFEConsultaDest set "
            ' Each CASE keeps a non-blank stored value and uses the incoming one only when the
            ' column is null or blank, so repeated queries for the same key never overwrite data
            ' already recorded.
            SQL = SQL + "CNPJCPFEmitente        = case when isnull(rtrim(CNPJCPFEmitente),'') <> '' then CNPJCPFEmitente else " & Funcoes.aspas(CNPJCPFEmitente) & " end,"
            SQL = SQL + "RazaoSocialEmitente    = case when isnull(rtrim(RazaoSocialEmitente),'') <> '' then RazaoSocialEmitente else " & Funcoes.aspas(RazaoSocialEmitente) & " end,"
            SQL = SQL + "IEEmitente             = case when isnull(rtrim(IEEmitente),'') <> '' then IEEmitente else " & Funcoes.aspas(IEEmitente) & " end,"
            ' Date columns are only added to the SET list when the input parses as a date;
            ' otherwise the stored value is not touched at all.
            If IsDate(DataEmissao) Then
                SQL = SQL + "DataEmissao        = case when DataEmissao is not null then DataEmissao else " & Funcoes.aspas(Format(CDate(DataEmissao), "yyyy/MM/dd HH:mm:ss")) & " end,"
            End If
            SQL = SQL + "tpNF                   = case when isnull(tpNF,'') <> '' then tpNF else " & Funcoes.aspas(tpNF) & " end,"
            ' ValorTotal treats 0 as empty, so a stored total of zero is replaced by the incoming
            ' value converted by Funcoes.SQLDecimal.
            SQL = SQL + "ValorTotal             = case when isnull(ValorTotal,0) <> 0 then ValorTotal else " & Funcoes.SQLDecimal(ValorTotal) & " end,"
            If IsDate(dhRecbto) Then
                SQL = SQL + "dhRecbto           = case when dhRecbto is not null then dhRecbto else " & Funcoes.aspas(Format(CDate(dhRecbto), "yyyy/MM/dd HH:mm:ss")) & " end,"
            End If
            SQL = SQL + "cSitNFe                = case when isnull(cSitNFe,'') <> '' then cSitNFe else " & Funcoes.aspas(cSitNFe) & " end,"
            ' In a SQL UPDATE the right-hand side sees the row's old values, so StatusAnt receives
            ' the status from before any event assignment made later in this same statement.
            SQL = SQL + "StatusAnt              = Status ,"
            If StatusXMLGDFE.Trim.Length <> 0 Then
                SQL = SQL + "StatusXMLGDFE          = " & Funcoes.aspas(StatusXMLGDFE) & ","
            End If
            If IsDate(DataHoraGravacaoXMLGDFE) Then
                SQL = SQL + "DataHoraGravacaoXMLGDFE = " & Funcoes.aspas(DataHoraGravacaoXMLGDFE) & ","
            End If

            ' Each manifestation code sets its own NSU, status and timestamp columns; the matching
            ' user column gets '<manifestacao_externa>' only when no user is recorded yet, so an
            ' existing user is kept.
            If tpEvento = "210200" Then         '    Confirmação da Operação
                SQL = SQL + "ConfirmacaoNSU = " & Val(LocalNSU) & ","
                SQL = SQL + "Status = '5',"
                SQL = SQL + "DataHoraConfirmacao = " + Funcoes.SQLDate(dhEvento.Trim, "S", "DATETIME") + ","
                SQL = SQL + "UsuarioConfirmacao = case when isnull(UsuarioConfirmacao,'') = '' then '<manifestacao_externa>' else UsuarioConfirmacao end,"
            ElseIf tpEvento = "210210" Then     '    Ciência da Operação
                SQL = SQL + "CienciaNSU = " & Val(LocalNSU) & ","
                SQL = SQL + "Status = '2',"
                SQL = SQL + "DataHoraCiencia = " + Funcoes.SQLDate(dhEvento.Trim, "S", "DATETIME") + ","
                SQL = SQL + "UsuarioCiencia = case when isnull(UsuarioCiencia,'') = '' then '<manifestacao_externa>' else UsuarioCiencia end,"
            ElseIf tpEvento = "210220" Then     '    Desconhecimento da Operação
                SQL = SQL + "DesconhecimentoNSU = " & Val(LocalNSU) & ","
                SQL = SQL + "Status = '3',"
                SQL = SQL + "DataHoraDesconhecimento = " + Funcoes.SQLDate(dhEvento.Trim, "S", "DATETIME") + ","
                SQL = SQL + "UsuarioDesconhecimento = case when isnull(UsuarioDesconhecimento,'') = '' then '<manifestacao_externa>' else UsuarioDesconhecimento end,"
            ElseIf tpEvento = "210240" Then     '    Operação não Realizada
                SQL = SQL + "NaoRealizadaNSU = " & Val(LocalNSU) & ","
                SQL = SQL + "Status = '4',"
                SQL = SQL + "DataHoraNaoRealizada = " + Funcoes.SQLDate(dhEvento.Trim, "S", "DATETIME") + ","
                SQL = SQL + "UsuarioNaoRealizada = case when isnull(UsuarioNaoRealizada,'') = '' then '<manifestacao_externa>' else UsuarioNaoRealizada end,"
            ElseIf tpEvento = "110111" Then     '    Cancelamento(Usuario do sefaz)
                SQL = SQL + "CancelamentoNSU = " & Val(LocalNSU) & ","
            End If

            ' DataHoraConsulta comes last with no trailing comma, and every earlier fragment ends
            ' with a comma, so new optional columns must be appended before it. CDate throws on a
            ' non-date value, which ends the method in the Catch.
            SQL = SQL + "DataHoraConsulta = " & Funcoes.aspas(Format(CDate(DataHoraConsulta), "yyyy/MM/dd HH:mm:ss"))
            SQL = SQL + " where CaixaEntrada = " & Funcoes.aspas(Me.CaixaEntrada)
            SQL = SQL + " and ChaveAcessoNFE = " & Funcoes.aspas(ChaveAcessoNFE)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            '
            '   insert RFDNFEConsultaDest NSU
            '
            SQL = "insert RFDNFEConsultaDestNSU ("
            SQL = SQL + "CaixaEntrada,"
            SQL = SQL + "ChaveAcessoNFE,"
            SQL = SQL + "DataHoraConsulta,"
            SQL = SQL + "LocalNSU,"
            SQL = SQL + "LocalSchema,"
            SQL = SQL + "TipoConteudo"
            SQL = SQL + ") values ("

            SQL = SQL & Funcoes.aspas(Me.CaixaEntrada) & ","
            SQL = SQL & Funcoes.aspas(ChaveAcessoNFE) & ","
            SQL = SQL & Funcoes.aspas(Format(CDate(DataHoraConsulta), "yyyy/MM/dd HH:mm:ss")) & ","
            SQL = SQL & Val(LocalNSU) & ","
            SQL = SQL & Funcoes.aspas(LocalSchema) & ","
            SQL = SQL & Funcoes.aspas(TipoConteudo) & ")"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' Only documents carrying an event code go on to event logging; a summary with an
            ' empty tpEvento ends here.
            If tpEvento.Trim.Length <> 0 Then
                '
                '   grava log dos xmls de eventos via NSU
                '
                Dim _NFEEVE As New NFEEVE(Me.MySettingsConnectionStringDB2, Me.MySettingsConnectionStringDB, "S", Me.CaixaEntrada)

                Dim dr2 As DataRow = _NFEEVE.WServ.TabelaEventos.NewRow() ' Get a new row from base table

                dr2("ChaveAcessoDOC") = ChaveAcessoNFE
                dr2("tpEvento") = tpEvento
                dr2("nSeqEvento") = nSeqEvento
                dr2("CNPJCPFAutorEvento") = CNPJCPFAutorEvento
                dr2("verEvento") = verEvento
                dr2("descEvento") = descEvento
                dr2("xCorrecao") = xCorrecao
                dr2("xJust") = xJust
                ' DataEvento keeps only the date part of dhEvento; a non-date dhEvento makes CDate
                ' throw here, after the statements above have already run.
                dr2("DataEvento") = Format(CDate(dhEvento), "yyyy/MM/dd")
                dr2("AmbienteSubmetido") = AmbienteSubmetido
                dr2("DataHoraEnvio") = dhEvento
                dr2("VersaoAplicProcesamento") = VersaoAplicProcessamento
                dr2("CodigoResposta") = CodigoResposta
                ' The stored message combines both parts as "<code>-<message>".
                dr2("MensagemResposta") = CodigoResposta & "-" & MensagemResposta
                dr2("CNPJCPFDest") = CNPJCPFDest
                dr2("EmailDest") = EmailDest
                dr2("DataHoraRecibo") = DataHoraRecibo
                dr2("ProtocoloSefaz") = ProtocoloSefaz

                ' The event content passed in is wrapped in a procEventoNFe root that carries the
                ' event version as versao and the portalfiscal NF-e namespace, forming a complete
                ' XML document.
                Dim _EventoXML As String = "<?xml version=""1.0"" encoding=""UTF-8""?>"
                _EventoXML = _EventoXML + "<procEventoNFe versao=""" & verEvento & """ xmlns=""http://www.portalfiscal.inf.br/nfe"">"
                _EventoXML += procEventoNFeConteudoXML
                _EventoXML += "</procEventoNFe>"

                dr2("EventoXML") = _EventoXML

                _NFEEVE.WServ.TabelaEventos.Rows.Add(dr2)

                ' The cancellation flag is set before processing so that NFEEVE can tell that this
                ' row is a cancellation response.
                If tpEvento.Trim = "110111" Then
                    _NFEEVE.WServ.HouveRespostaEventoDeCancelamento = True
                End If
                ' Serie, number and status come from RFDNFE as read above; they are empty strings
                ' when the key is not present there.
                _NFEEVE.NovaConsultarEventosXML(Nothing, "N", CNPJCPFEmitente, serie, numerodanota, ChaveAcessoNFE, StatusXMLGDFE, "", "", "", Me.MySettingsConnectionStringDB2, Me.Centralizador, Me.TSPED)

            End If


        Catch ex As Exception
            ' Only the message of the original exception is kept, under the database prefix; it is
            ' not attached as InnerException.
            Throw New Exception("Aviso do Banco de Dados: " + ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub
    '
    '   Transmitir Eventos em Lote (210200 Confirmacao da Operação)
    '
    Public Sub TransmitirEventoManifestacaoEmLote(ByVal GCD As String,
                                                  ByRef DataGridView1 As DataGridView,
                                                  ByVal tpEvento As String,
                                                  ByVal descEvento As String,
                                                  ByVal TextoEvento As String)

        ' Version, URL, WSDL and schema values come back through ByRef arguments and are reused
        ' for every selected row.
        Dim _NFEEVE As New NFEEVE(Me.MySettingsConnectionStringDB2, Me.MySettingsConnectionStringDB, "S", Me.CaixaEntrada)
        Dim x_versao_autori As String = ""
        Dim x_URL_WebServ As String = ""
        Dim x_Versao_wsdl As String = ""
        Dim x_Versao_Schema As String = ""
        _NFEEVE.DefineParametrosVersaoWebServiceManifestacao(x_versao_autori, x_URL_WebServ, x_Versao_wsdl, x_Versao_Schema)

        Dim x509 As New X509Certificate2
        ' The first eight characters of CaixaEntrada are taken, e.g. "12345678000199" gives
        ' "12345678", and used to look up the certificate.
        Dim AuxCNPJ As String = Mid(Me.CaixaEntrada, 1, 8)

        Try
            ' The certificate is loaded into x509 once for the whole batch; if that fails, nothing
            ' is transmitted.
            Funcoes.RecuperaCertificadoProprioNoServidor(GCD, x509, Me.Centralizador, AuxCNPJ, "", Me.MySettingsConnectionStringDB2, Me.CaixaEntrada)
        Catch ex As Exception
            Throw New Exception("Erro Certificado Digital: " & ex.Message)
        End Try

        Dim ChaveACessoDOC As String = ""
        Dim NSU As String = ""
        Dim LocalSchema As String = ""

        Try
            ' Rows are handled in SelectedRows order, each sending one event with sequence number
            ' "1" and the same description and text.
            For Indice As Integer = 0 To DataGridView1.SelectedRows.Count - 1
                ChaveACessoDOC = DataGridView1.SelectedRows(Indice).Cells("ChaveAcessoNFE").Value.ToString.Trim

                ' Mid is 1-based, so this takes characters 26 to 34 of the key; in the standard
                ' 44-digit NF-e access key that span holds the nine-digit note number.
                LocalSchema = Mid(DataGridView1.SelectedRows(Indice).Cells("ChaveAcessoNFE").Value.ToString.Trim, 26, 9)
                ' A cell whose Value is Nothing makes ToString throw, which the Catch reports as a
                ' transmission problem.
                NSU = DataGridView1.SelectedRows(Indice).Cells("NSU").Value.ToString.Trim

                ' Rows with a blank key are skipped without error.
                If ChaveACessoDOC.Trim.Length <> 0 Then
                    _NFEEVE.TransmitirEvento(Me.CaixaEntrada, "", x_versao_autori, Me.vUF, LocalSchema, ChaveACessoDOC, 0, "", 0, "", tpEvento, "1", descEvento, TextoEvento, Me.MySettingsPathNFeWSDL, Me.MySettingsPathNFeXML, x_Versao_wsdl, x_URL_WebServ, x_Versao_Schema, "", "", "", "", "", "", "", "", x509, Me.MySettingsUsuarioLogin, "ValidacaoLote", "", "", "GDFE", "", "", "", "")
                End If
            Next
        Catch ex As Exception
            ' The first failing row stops the loop; events already sent for earlier rows are not
            ' undone.
            Throw New Exception("Problemas Durante a Transmissão do Evento: " & ex.Message)
        End Try
    End Sub
End Class

' Holds the invoice screen's handlers for the tax bookkeeping integration. One handler queues
' import or validation tickets for the grid's selected notes by running a stored procedure once
' per accepted row, and lists the rejected rows afterwards. Two mutually exclusive checkboxes
' switch between the manifest-sheet panel and the per-responsibility panel. The per-responsibility
' panel sends a single note's operation confirmation as an XML request to a web service. The last
' two handlers pass the selected period to a dialog that imports unused note numbers or changes
' their date. Most handlers first refuse to run against the historical database
' (`EstaServidorHistorico = "S"`) and ask for confirmation before touching the database or the
' service.
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Xml
Imports System.Web

Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MideFen.Funcoes
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports System.Web.Mail.SmtpMail
Imports System.Web.Mail.EmailEncoding
Imports System.Web.UI.Page
Imports System.Web.UI.Control


Partial Public Class frmNF
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Checks each selected row in order against the date, import, duplicate-ticket, flag and
    ''' status rules, executes one procedure call per accepted row, and counts accepted and skipped
    ''' rows. Text explaining each skip is collected in ResultadoTicket.
    ''' </summary>
    Private Sub btnGerarTicketTSPED_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGerarTicketTSPED.Click
        Dim hCabecalho As String
        Dim hTicketAberto As String
        Dim ResultadoTicket As String
        Dim ConnectionSQLServer As OleDbConnection
        Dim CommandSQLServer As OleDbCommand
        Dim hComando As String
        Dim OK As Boolean
        Dim hTicketsGerados As Integer
        Dim hTicketsIgnorados As Integer
        Dim hSerie As String
        Dim hNumeroNFE As String
        Dim hDATA_EMISSAO As String
        Dim hChaveAcessoNFE As String
        Dim hCNPJCPFEmitente As String
        Dim hStatus As String
        Dim hDataHoraGravacao As String
        Dim hDataHoraImpSPED As String
        Dim hTudoCertoParaSPED As String
        Dim x As Integer
        Dim hValor As String
        Dim hValorContaSomaMaisOUMenosSeFor() As String
        Dim hDataEntradaSaidaApuracao As String
        Try
            'Varre o Array chamando a Sub Rotina de Seguranca
            Dim objfrm As New MideFen.Seguranca(My.Settings.UsuarioLogin)
            ' The check receives the clicked control (sender) and the user's profile. If the check
            ' itself throws, the handler also stops, so nothing runs without a successful
            ' authorization.
            If objfrm.TelaAutorizada(My.Settings.ConnectionStringDB2, sender, My.Settings.PerfilUsuario) = False Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try

        If My.Settings.EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If


        If DataGridView1.SelectedRows.Count = 0 Then
            MsgBox("Nenhuma Nota Selecionada para Gerar Ticket de Importação no TurboSped", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        Dim vDocumentosEntrada As Boolean = False
        Dim vDocumentosSaida As Boolean = False

        ' Only the first character of the movement combo counts, so "Entrada" gives entries and
        ' "Saída" gives exits. Any other text, including empty, stops the handler.
        If Mid(cmbTipoMovimento.Text, 1, 1) = "E" Then
            vDocumentosEntrada = True
        ElseIf Mid(cmbTipoMovimento.Text, 1, 1) = "S" Then
            vDocumentosSaida = True
        End If
        If vDocumentosEntrada = False And vDocumentosSaida = False Then
            MsgBox("Selecione Apenas Nota de Entrada ou Saída na Grid Para a Geração!", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        Dim objTSPED As New MideFen.TSPED

        Dim hStatusRoboSubidaDocumentos As String = ""
        Dim hDataAtivacaoRoboSubidaDocumentos As String = ""
        Dim hDataAtivacaoRoboSubidaDocumentosDebug As String = ""

        ' The status and activation dates come back through ByRef arguments. Ticket generation is
        ' allowed only when the returned status is exactly "A".
        objTSPED.StatusTicketTSPEDAberturaTicket(My.Settings.ConnectionStringDB2, My.Settings.IDCentralizador, Identificacao, hStatusRoboSubidaDocumentos, hDataAtivacaoRoboSubidaDocumentos, hDataAtivacaoRoboSubidaDocumentosDebug)

        If hStatusRoboSubidaDocumentos <> "A" Then
            MsgBox("Opção de Geração de Tickets para Importação de Documentos/Arquivos do TurboSped Não Ativada!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        Dim vTipoRobo As String = ""
        Dim hDataAtivacao As String = ""
        Dim hStatus1 As String = ""
        Dim hDataCorte1 As String = ""
        Dim hDataAtivacao1 As String = ""

        ' For entry notes an enabled entry queue ("A") makes the tickets of type "R"
        ' (validation/relationship); otherwise they are "A" (import). For exit notes vTipoRobo
        ' stays "" and hStatus1 stays "".
        If vDocumentosEntrada = True Then
            objTSPED.StatusTicketTSPEDFilaNFEntradaHabilitado(My.Settings.ConnectionStringDB2, My.Settings.IDCentralizador, Identificacao, hStatus1, hDataCorte1, hDataAtivacao1)

            If hStatus1 = "A" Then
                vTipoRobo = "R"
            Else
                vTipoRobo = "A"
            End If
        End If

        ' With type "R" the queue's cutoff date is the limit; in every other case, exits included,
        ' the limit is the upload robot's activation date.
        If vTipoRobo = "R" Then
            hDataAtivacao = hDataCorte1
        Else
            hDataAtivacao = hDataAtivacaoRoboSubidaDocumentos
        End If

        ' Because vTipoRobo is "" for exits, IIf titles the message as import, and neither branch
        ' below adds rule (a) for exits.
        hCabecalho = "Geração de Ticket do Tipo: " & IIf(vTipoRobo = "R", "VALIDAÇÃO/RELACIONAMENTO", "IMPORTAÇÃO")
        hCabecalho = hCabecalho & vbNewLine & vbNewLine & "REGRA DO PROCESSAMENTO:" & vbNewLine

        If vTipoRobo = "R" Then
            hCabecalho = hCabecalho & vbNewLine & "a) Data de Subida for Inferior a Data de Ativação do Robo de Validação/Relacionamento que é " & hDataAtivacao & vbNewLine
        ElseIf vTipoRobo = "A" Then
            hCabecalho = hCabecalho & vbNewLine & "a) Data de Subida for Inferior a Data de Ativação do Robo de Importação que é " & hDataAtivacao & vbNewLine
        End If
        hCabecalho = hCabecalho & vbNewLine & "b) Estar com a Data de Importação para o SPED em Branco;" & vbNewLine
        hCabecalho = hCabecalho & vbNewLine & "c) Não existir um Ticket Ja Aberto para o Documento (redundância)."
        If vDocumentosEntrada = True And vTipoRobo = "A" Then
            hCabecalho = hCabecalho & vbNewLine & vbNewLine & "Observação: Se o Documento não Estiver com o campo TudoCertoSPED = 'S', possivelmente a Importação produzirá intervenções."
        End If

        If MsgBox(hCabecalho & vbNewLine & vbNewLine & "Confirma no TurboSped para as Notas Fiscais Selecionadas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        ' A single connection serves every selected row. It is closed in the Finally block whether
        ' the loop ends normally or through a Catch.
        ConnectionSQLServer = New OleDbConnection
        CommandSQLServer = New OleDbCommand
        hComando = ""
        ConnectionSQLServer.ConnectionString = My.Settings.ConnectionStringDB2
        CommandSQLServer.Connection = ConnectionSQLServer
        Try
            If ConnectionSQLServer.State = ConnectionState.Closed Then
                ConnectionSQLServer.Open()
            End If

            ' The bar's maximum equals the selection count and Value is set to x + 1, so it
            ' reaches the maximum on the last row. DoEvents lets the bar repaint inside this long
            ' loop.
            lblStatusProgressBar.Maximum = DataGridView1.SelectedRows.Count
            lblStatusProgressBar.Visible = True

            hTicketsGerados = 0
            hTicketsIgnorados = 0
            ResultadoTicket = ""

            For x = 0 To DataGridView1.SelectedRows.Count - 1

                lblStatusProgressBar.Value = (x + 1)
                System.Windows.Forms.Application.DoEvents()

                ' Grid values are read through ToString.Trim, so a database null in a cell arrives
                ' as an empty string.
                hSerie = DataGridView1.SelectedRows(x).Cells("Serie").Value.ToString.Trim
                hNumeroNFE = DataGridView1.SelectedRows(x).Cells("NumeroNFE").Value.ToString.Trim
                hDATA_EMISSAO = DataGridView1.SelectedRows(x).Cells("DataEmissao").Value.ToString.Trim
                hDataEntradaSaidaApuracao = DataGridView1.SelectedRows(x).Cells("DataEntradaSaidaApuracao").Value.ToString.Trim
                hChaveAcessoNFE = DataGridView1.SelectedRows(x).Cells("ChaveAcessoNFE").Value.ToString.Trim
                hCNPJCPFEmitente = DataGridView1.SelectedRows(x).Cells("CNPJCPFEmitente").Value.ToString.Trim
                hDataHoraGravacao = DataGridView1.SelectedRows(x).Cells("DataHoraGravacao").Value.ToString.Trim
                hDataHoraImpSPED = DataGridView1.SelectedRows(x).Cells("DataHoraImpSPED").Value.ToString.Trim
                hTudoCertoParaSPED = DataGridView1.SelectedRows(x).Cells("TudoCertoParaSPED").Value.ToString.Trim
                hStatus = DataGridView1.SelectedRows(x).Cells("Status").Value.ToString.Trim

                OK = False
                ' The dates are compared as strings. This works because the "yyyy/MM/dd HH:mm:ss"
                ' format puts the largest unit first and pads every field, so text order matches
                ' time order. A month 05 sorts before 11, for example. An empty or unparsable date
                ' makes CDate throw, which ends the whole loop through the generic Catch.
                If Format(CDate(hDataHoraGravacao), "yyyy/MM/dd HH:mm:ss") < Format(CDate(hDataAtivacao), "yyyy/MM/dd HH:mm:ss") And hDataHoraImpSPED.Trim.Length = 0 Then
                    OK = True

                    Dim resultado As String = ""

                    ' The first "|"-separated field of the returned text is read with Val. Empty
                    ' or non-numeric text gives 0, which means no open ticket. A reply such as
                    ' "123|..." gives 123, so the row is rejected as a duplicate.
                    hTicketAberto = objTSPED.RetornaNumeroTicketGerado(My.Settings.ConnectionStringDB2, Identificacao, hChaveAcessoNFE, resultado)

                    hValor = hTicketAberto.Trim
                    hValorContaSomaMaisOUMenosSeFor = hValor.Split("|")
                    If Val(hValorContaSomaMaisOUMenosSeFor(0)) = 0 Then
                        OK = True
                    Else
                        OK = False
                        ResultadoTicket = ResultadoTicket & "NFE: " & hNumeroNFE & "  - Ja Possui Ticket Aberto com numero: " & hTicketAberto.Replace("-", "").Trim & vbNewLine

                    End If
                Else
                    ' With an empty import date the row failed only the date limit. Otherwise it
                    ' was already imported, and the log shows when.
                    If hDataHoraImpSPED.Trim.Length = 0 Then
                        ResultadoTicket = ResultadoTicket & "NFE: " & hNumeroNFE & "  - Data Hora Gravacao Inferior a Data do Robo de " & hDataAtivacao & vbNewLine
                    Else
                        ResultadoTicket = ResultadoTicket & "NFE: " & hNumeroNFE & "  - Ja Importado para o SPED em " & hDataHoraImpSPED & vbNewLine
                    End If
                End If

                ' For entries from another emitter with the entry queue not enabled,
                ' TudoCertoParaSPED must be "S". For notes this mailbox emitted itself, setting
                ' TicketCompetenciaFechada = "S" forces acceptance and overrides the date, import
                ' and duplicate checks above.
                If vDocumentosEntrada = True Then
                    'Entrada
                    If Identificacao <> hCNPJCPFEmitente Then
                        If hStatus1 <> "A" Then
                            If hTudoCertoParaSPED <> "S" Then
                                OK = False
                                ResultadoTicket = ResultadoTicket & "NFE: " & hNumeroNFE & "  - Flag TudoCertoParaSPED <> de 'S'" & vbNewLine
                            End If
                        End If
                    Else
                        If My.Settings.TicketCompetenciaFechada = "S" Then
                            OK = True
                        End If
                    End If

                Else

                    'Saida
                    Dim resultado As String = ""
                    ' For exits the open-ticket lookup runs whether or not the date check passed,
                    ' and a nonzero ticket number always rejects the row.
                    Dim valor As String = objTSPED.RetornaNumeroTicketGerado(My.Settings.ConnectionStringDB2, Identificacao, hChaveAcessoNFE, resultado)

                    Dim hValor1 As String = valor.Trim
                    Dim hValorContaSomaMaisOUMenosSeFor1() As String = hValor1.Split("|")
                    If Val(hValorContaSomaMaisOUMenosSeFor1(0)) = 0 Then
                        ' OK keeps the result of the date and import checks above.
                    Else
                        OK = False
                        ResultadoTicket = ResultadoTicket & "NFE: " & hNumeroNFE & "  - Ja Possui Ticket Aberto com numero: " & valor.Replace("-", "").Trim & vbNewLine

                    End If

                End If

                ' This is the last rule, so it wins. Rows with status "E" are accepted only when
                ' this mailbox is the emitter and rejected otherwise, whatever was decided before.
                If hStatus = "E" Then
                    If Identificacao = hCNPJCPFEmitente Then
                        OK = True
                    Else
                        OK = False
                    End If
                End If

                ' The command text uses "?" placeholders. OleDb binds parameters by position, not
                ' by name, so the AddWithValue calls must stay in the same order as the "?" marks:
                ' Centralizador, CaixaEntrada, CNPJCPFEmitente, Serie, Numero, ChaveAcessoDOC.
                If OK = True Then
                    'InsereAtualizaTicketTSPEDFilaProcessamento

                    CommandSQLServer.Parameters.Clear()
                    hComando = "EXEC PrRFDTurboSpedTicket "
                    ' Exit notes and self-emitted entries always use function 'A', with IND_OPER
                    ' "1" for exits and "0" for entries. Entries from other emitters use the
                    ' ticket type chosen earlier ("R" or "A") with IND_OPER "0".
                    If vDocumentosSaida = True Or hCNPJCPFEmitente = Identificacao Then
                        hComando = hComando & " @Funcao = 'A',"
                        If vDocumentosSaida = True Then
                            hComando = hComando & " @IND_OPER = " & Funcoes.aspas("1") & ","
                        ElseIf vDocumentosEntrada = True Then
                            hComando = hComando & " @IND_OPER = " & Funcoes.aspas("0") & ","
                        End If
                    Else
                        hComando = hComando & " @Funcao = " & Funcoes.aspas(vTipoRobo) & ","
                        hComando = hComando & " @IND_OPER = " & Funcoes.aspas("0") & ","
                    End If

                    hComando = hComando & " @TipoArquivo = " & Funcoes.aspas("NFE") & ","
                    hComando = hComando & " @COD_MOD = " & Funcoes.aspas("55") & ","
                    hComando = hComando & " @Centralizador = ?,"
                    CommandSQLServer.Parameters.AddWithValue("@Centralizador", My.Settings.IDCentralizador)
                    hComando = hComando & " @CaixaEntrada = ?,"
                    CommandSQLServer.Parameters.AddWithValue("@CaixaEntrada", Identificacao)

                    ' Entries with an apportionment date use it as the movement date. All other
                    ' rows fall back to the emission date. Both are sent as yyyy/MM/dd.
                    If vDocumentosEntrada = True And hDataEntradaSaidaApuracao <> "" Then
                        hComando = hComando & " @DataMovimento = " & Funcoes.aspas(Format(CDate(hDataEntradaSaidaApuracao), "yyyy/MM/dd")) & ","
                    Else
                        hComando = hComando & " @DataMovimento = " & Funcoes.aspas(Format(CDate(hDATA_EMISSAO), "yyyy/MM/dd")) & ","
                    End If

                    hComando = hComando & " @NroFabricacao = NULL,"
                    hComando = hComando & " @SeqRecepcao = NULL,"
                    hComando = hComando & " @CNPJCPFEmitente = ?,"
                    CommandSQLServer.Parameters.AddWithValue("@CNPJCPFEmitente", hCNPJCPFEmitente)
                    hComando = hComando & " @Serie = ?,"
                    CommandSQLServer.Parameters.AddWithValue("@Serie", hSerie.Trim)
                    hComando = hComando & " @Numero = ?,"
                    CommandSQLServer.Parameters.AddWithValue("@Numero", hNumeroNFE)
                    hComando = hComando & " @ChaveAcessoDOC = ?"
                    CommandSQLServer.Parameters.AddWithValue("@ChaveAcessoDOC", hChaveAcessoNFE)

                    ' This argument starts with its own comma because it follows @ChaveAcessoDOC,
                    ' the last placeholder, which has none.
                    hComando = hComando & ", @ImportarNotasBarradasProxDia = " & Funcoes.aspas(ImportarNotasBarradasProxDiaUtil)
                    CommandSQLServer.CommandText = hComando
                    ' Each row executes on its own and is not wrapped in a transaction. If a later
                    ' row throws, tickets already queued for earlier rows remain, and the summary
                    ' below is never shown.
                    CommandSQLServer.ExecuteNonQuery()

                    hTicketsGerados = hTicketsGerados + 1
                Else
                    hTicketsIgnorados = hTicketsIgnorados + 1
                End If
            Next

            ' When the loop completes, generated plus ignored equals the number of selected rows.
            hCabecalho = "Processado Concluido Com Sucesso: " & vbNewLine
            hCabecalho = hCabecalho & vbNewLine & " -> Registros Gerados: " & hTicketsGerados
            hCabecalho = hCabecalho & vbNewLine & " -> Registros Ignorados: " & hTicketsIgnorados
            MsgBox(hCabecalho, MsgBoxStyle.Information, "MENSAGEM")

            ' ResultadoTicket can hold more than one line for the same note, because several rules
            ' may log it. The ignored count is per row.
            If hTicketsIgnorados <> 0 Then
                If MsgBox("Deseja Visualizar o Historico dos Ignorados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.Yes Then
                    Dim frmMsg As New MideFen.frmMsg
                    frmMsg.TituloTela = "HISTORICO DAS NOTAS IGNORADAS"
                    frmMsg.Texto = ResultadoTicket
                    frmMsg.ShowDialog()
                End If
            End If

        Catch ex As OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub

        Finally
            ' Finally also runs after the Exit Sub inside each Catch, so the connection is closed
            ' and the progress bar hidden on every path.
            If ConnectionSQLServer.State = ConnectionState.Open Then
                ConnectionSQLServer.Close()
            End If
            lblStatusProgressBar.Visible = False
        End Try

    End Sub

    ''' <summary>
    ''' Setting the other box to False fires its handler, which hides both groups and clears the
    ''' manifest grid. Only after that does this handler show its own group, so the order of these
    ''' lines matters. If the other box was already unchecked, no event fires.
    ''' </summary>
    Private Sub chkManifestacaoPrilaVo_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkManifestacaoPrilaVo.CheckedChanged
        If chkManifestacaoPrilaVo.Checked = True Then
            ChkPorResponsabilidade.Checked = False
            grpManifPrilaVo.Visible = True
            grpPorResponsabilidade.Visible = False
            TooBarManifestacao.Visible = True
            ' The sheet's validate, filter and save buttons start disabled every time the panel
            ' opens.
            btnPlanilhaManifestValidar.Enabled = False
            btnPlanilhaManifestAplicarFiltro.Enabled = False
            btnPlanilhaManifestSalvar.Enabled = False

        Else
            ' Unchecking hides both panels and empties the typed protocol, justification and
            ' manifest grid, including its columns, so a reopened panel starts blank.
            grpManifPrilaVo.Visible = False
            grpPorResponsabilidade.Visible = False
            txtProtocoloSefaz.Text = ""
            txtJustificativaManual.Text = ""
            DataGridRelatarManifest.Columns.Clear()
            DataGridRelatarManifest.DataSource = Nothing

        End If
    End Sub

    ''' <summary>
    ''' This is wired to CheckStateChanged. Unchecking the other box first lets its handler clear
    ''' the panels, and then this handler shows its own group.
    ''' </summary>
    Private Sub chkPorResponsabilidade_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkPorResponsabilidade.CheckStateChanged
        If ChkPorResponsabilidade.Checked = True Then
            chkManifestacaoPrilaVo.Checked = False
            grpManifPrilaVo.Visible = False
            grpPorResponsabilidade.Visible = True

        Else
            grpManifPrilaVo.Visible = False
            grpPorResponsabilidade.Visible = False
            txtProtocoloSefaz.Text = ""
            txtJustificativaManual.Text = ""
            DataGridRelatarManifest.Columns.Clear()
            DataGridRelatarManifest.DataSource = Nothing

        End If
    End Sub

    Private Sub btnCancelamentoPorResponsabilidade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelamentoPorResponsabilidade.Click
        ' Unchecking runs chkPorResponsabilidade_CheckedChanged, which hides the group and clears it.
        ChkPorResponsabilidade.Checked = False
    End Sub

    ''' <summary>
    ''' Reports, under the user's responsibility, the confirmation of the operation (event 210200)
    ''' of the selected note with the protocol and justification typed, through the service that
    ''' the manifest sheet uses.
    ''' </summary>
    Private Sub btnConfirmarOperacaoPorResponsabilidade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfirmarOperacaoPorResponsabilidade.Click
        ' The request carries one access key, so exactly one selected row is required.
        If DataGridView1.SelectedRows.Count <> 1 Then
            MsgBox("Selecione Uma Única Nota Fiscal", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        ' The request is built by string concatenation. Only the two typed fields go through
        ' SecurityElement.Escape, which turns characters such as <, > and & into XML entities.
        Dim ComandoEntrada As String = "<?xml version=""1.0"" encoding=""utf-8""?><RFDWS><Servico><Versao>001</Versao><Metodo>RelatarManifestacao</Metodo></Servico>"
        ComandoEntrada &= "<Credencial><Centralizador>" & My.Settings.IDCentralizador.Trim & "</Centralizador><CaixaEntrada>" & Identificacao & "</CaixaEntrada><CodigoAcesso>" & CodigoAcesso & "</CodigoAcesso></Credencial>"
        ComandoEntrada &= "<ParametroEntrada><ChaveAcessoXML>" & DataGridView1.SelectedRows(0).Cells("ChaveAcessoNFE").Value.ToString.Trim & "</ChaveAcessoXML><CodigoEvento>210200</CodigoEvento><VersaoEvento>1.00</VersaoEvento>"
        ' DataEvento and DataHoraEnvio both get the current date only, in yyyy-MM-dd form.
        ComandoEntrada &= "<Justificativa>" & System.Security.SecurityElement.Escape(txtJustificativaManual.Text.Trim) & "</Justificativa><DataEvento>" & Format(Now, "yyyy-MM-dd") & "</DataEvento><DataHoraEnvio>" & Format(Now, "yyyy-MM-dd") & "</DataHoraEnvio>"
        ComandoEntrada &= "<Protocolo>" & System.Security.SecurityElement.Escape(txtProtocoloSefaz.Text.Trim) & "</Protocolo></ParametroEntrada></RFDWS>"
        Dim ValorSaidaXML As String = "", ValorSaidaTXT As String = ""
        Try
            Dim WSRFD As New RalvaNia.RFDWS.RFDWS
            ' The service fills the XML and text outputs through ByRef arguments, and only the XML
            ' output is examined.
            WSRFD.Executar(ComandoEntrada, "", ValorSaidaXML, ValorSaidaTXT)
            Dim DadosXML As New XmlDocument
            DadosXML.LoadXml(ValorSaidaXML)
            ' A reply without a mensagemErro element is treated as malformed. An element that is
            ' present but empty means success, and non-empty text becomes the exception message
            ' shown by the Catch. An empty or non-XML reply makes LoadXml throw and lands in the
            ' same Catch.
            If DadosXML.GetElementsByTagName("mensagemErro")(0) Is Nothing Then
                Throw New Exception("Erro de Retorno no Parametro ValorSaidaXML do RFDWS")
            End If
            If DadosXML.GetElementsByTagName("mensagemErro")(0).InnerText.Trim.Length <> 0 Then
                Throw New Exception(DadosXML.GetElementsByTagName("mensagemErro")(0).InnerText.Trim)
            End If
            MsgBox("Processamento Concluído Com Sucesso!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
            ' On success, unchecking the box closes and clears the panel through its handler. On
            ' failure the typed protocol and justification stay on screen.
            ChkPorResponsabilidade.Checked = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the dialog that reads unused NF-e numbers from the tax portal for the period of the
    ''' start date.
    ''' </summary>
    Private Sub btnNFEInutilizadasPortalSefaz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNFEInutilizadasPortalSefaz.Click


        If My.Settings.EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' This compares the whole combo text with "Saída", while the ticket handler looks only at
        ' the first character.
        If Not cmbTipoMovimento.Text = "Saída" Then

            MsgBox("Para Buscar Números Inutilizados Voce Deve Estar com o Tipo de Movimento Igual a Saída!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' The period comes from the start date picker. Format pads it, so month 3 becomes "03" and
        ' the year keeps four digits.
        Dim hAno As String = Format(txtDe.Value.Year, "0000")
        Dim hMes As String = Format(txtDe.Value.Month, "00")

        Dim hMensagem As String = ""
        ' When TSPED is "S", the first dialog's Yes/No answer is not read, and only the following
        ' prompt can cancel. Otherwise a short question refers only to the year.
        If TSPED = "S" Then
            hMensagem = "ATENÇÃO:" & vbNewLine
            hMensagem = hMensagem & vbNewLine & "As informações que serão lidas da Pagina do Portal pode apresentar divergência decorrente de mudança do layout interno da pagina feito pela própria SEFAZ sem aviso prévio!"
            MsgBox(hMensagem, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM")

            hMensagem = "ATENÇÃO:" & vbNewLine
            hMensagem = hMensagem & vbNewLine & "Os número inutilizados constantes no portal da NFE não possuem competência a que pertencem." & vbNewLine
            hMensagem = hMensagem & vbNewLine & "Somente os números cuja data de Inutilização seja da Competencia " & hMes & "/" & hAno & " é que serão consideradas." & vbNewLine
            hMensagem = hMensagem & vbNewLine & "As mesmas entrarão na Base de Dados na competência selecionada: " & hMes & "/" & hAno & vbNewLine
            hMensagem = hMensagem & vbNewLine & "Se desejar colocar os números em competências diferentes, na tela de Gestão de Documentos Importados, utilize a opção no Menu 'Manutenção / Digitação NFEs Denegadas / Números Inutilizados', para move-las entre competências." & vbNewLine
            hMensagem = hMensagem & vbNewLine & vbNewLine & "Deseja Prosseguir com a Importação?"
        Else
            hMensagem = "Deseja Importar do Portal da Sefaz as NFEs Inutilizadas do ANO DE " & hAno & " ?"
        End If

        If MsgBox(hMensagem, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        ' The dialog receives model "55", the state, the mailbox, the period and the connection
        ' string, and runs modally.
        Dim Form As New frmRFDMonitorConsultaXMLInutil
        Form.Modelo = "55"
        Form.UF = vUF
        Form.CaixaEntrada = Identificacao
        Form.MySettingsNomeCentralizador = NomeIdentificacao
        Form.Ano = hAno
        Form.Mes = hMes
        Form.ConnectionStringSPED = ConnectionStringSPED
        Form.TSPED = TSPED
        Form.OrigemAlterandoData = True
        Form.ShowDialog()

    End Sub

    ''' <summary>
    ''' Changes the emission date of one unused number, which also changes the period it is booked
    ''' in.
    ''' </summary>
    Private Sub btnSalvarDataInutilizada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvarDataInutilizada.Click

        If My.Settings.EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If


        ' The status combo must match this exact text.
        If cmbStatus.Text <> "I-Números Inutilizados" Then
            MsgBox("Status 'I-Números Inutilizados' Não Selecionado", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' The booking period is taken from the new emission date, so a picker in month 7 gives Mes
        ' "07".
        Dim hAno As String = Format(txtDataEmissao.Value.Year, "0000")
        Dim hMes As String = Format(txtDataEmissao.Value.Month, "00")


        Dim hMensagem As String = ""

        hMensagem = "Alterar a Data do Número Inutilizado para:" & vbNewLine
        hMensagem = hMensagem & vbNewLine & " -> Serie: " & txtSerie.Text
        hMensagem = hMensagem & vbNewLine & " -> Número: " & txtNumero.Text
        hMensagem = hMensagem & vbNewLine & " -> Data: " & txtDataEmissao.Text & vbNewLine
        hMensagem = hMensagem & vbNewLine & "Na Escrituração do PVA para Competência:" & vbNewLine
        hMensagem = hMensagem & vbNewLine & " -> Ano : " & hAno
        hMensagem = hMensagem & vbNewLine & " -> Mes: " & hMes
        hMensagem = hMensagem & vbNewLine & " -> DT_DOC: " & txtDataEmissao.Text & vbNewLine
        hMensagem = hMensagem & vbNewLine & "CONFIRMA ?"

        If MsgBox(hMensagem, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Here the dialog is created but never shown. It is configured only so that its
        ' AlteraDataEmissaoNFENFC method can be called. Its centralizer name comes from
        ' My.Settings, while the import handler passes NomeIdentificacao.
        Dim Form As New frmRFDMonitorConsultaXMLInutil
        Form.Modelo = "55"
        Form.UF = vUF
        Form.CaixaEntrada = Identificacao
        Form.MySettingsNomeCentralizador = My.Settings.NomeCentralizador
        Form.Ano = hAno
        Form.Mes = hMes
        Form.ConnectionStringSPED = ConnectionStringSPED
        Form.TSPED = TSPED
        Form.OrigemAlterandoData = True

        Try
            ' Series, number and date are passed as raw text box text. Any exception from the
            ' change is shown in an error box, and the success message appears only if the call
            ' returns normally.
            Form.AlteraDataEmissaoNFENFC(txtSerie.Text, txtNumero.Text, txtDataEmissao.Text)
            MsgBox("Data Alterada Com Sucesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        End Try

    End Sub

End Class

Imports System.IO
Imports System.Data.OleDb

Imports MideFen.Diversos

Partial Public Class frmRFDMonitorValidacaoNova
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the save button for the received NF-e or CT-e on the form: it checks permissions and
    ''' screen data, then records events, runs the competence, GNRE and referenced-note checks,
    ''' sends the recipient manifestation, updates the document, items and product relations, and
    ''' opens the integration ticket. Database work shares one Try over up to three transactions,
    ''' each committed in turn. The Finally block always writes the operation log, and it clears the
    ''' screen only on full success or after a caught error.
    ''' </summary>
    Private Sub btnSalvaClassificacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvaClassificacao.Click
        ' VARIÁVEIS GERAIS
        Dim DataEscrituracaoSublimiteDeCompetFechadaParaExecucaoPeriodoEncerrado As DateTime
        ' conn serves the central database (documents, events, participants). conn2 serves either
        ' the physical SPED base or a second connection to the central database. conn3 serves DB2,
        ' where the integration ticket is opened. Each command is bound to its own connection so
        ' that each connection can carry its own transaction.
        Dim conn As OleDbConnection
        Dim comm As OleDbCommand
        Dim conn2 As OleDbConnection
        Dim comm2 As OleDbCommand
        Dim conn3 As OleDbConnection
        Dim comm3 As OleDbCommand
        Dim dr As OleDbDataReader
        Dim SQL As String
        ' Set to True only when every item has an effective product code and a nonzero
        ' UsoNFEntrada. It is written as TudoCertoParaSPED and also gates opening, committing,
        ' rolling back and closing the ticket transaction. It stays False when VirarStatusC is set
        ' or when integration is off.
        Dim flagSalvamento As Boolean = False
        ' Becomes True as soon as any of the model, UF, number or revenue-code fields of the
        ' collection document is filled. It then drives the six mandatory-field checks and the
        ' per-item GNRE analysis.
        Dim flagGeraLancamentoGNRE As Boolean = False
        ' Raised for an item that already has DataHoraImpSPED when RespeitaDataLimite is "N" and
        ' Dormenia is on. Before the ticket opens, it triggers a check of the blocked ticket queue
        ' and switches the ticket function to "H".
        Dim flagEhPrimeiraExecucaoCalculoGNRE As Boolean = False

        ' EVENTOS DA NOTA
        Dim flagHouveRespostaEventoDeCancelamento As Boolean = False
        Dim DataHoraEnvioEventoDeCancelamento As String = ""
        Dim flagHouveRespostaEventoDeManifestacaoConfirmacao As Boolean = False
        Dim DataHoraEnvioEventoDeManifestacaoConfirmacao As String = ""
        Dim flagHouveRespostaEventoDeManifestacaoCiencia As Boolean = False
        Dim DataHoraEnvioEventoDeManifestacaoCiencia As String = ""
        Dim flagHouveRespostaEventoDeManifestacaoNaoRealizada As Boolean = False
        Dim DataHoraEnvioEventoDeManifestacaoNaoRealizada As String = ""
        Dim flagHouveRespostaEventoDeManifestacaoDesconhecimento As Boolean = False
        Dim DataHoraEnvioEventoDeManifestacaoDesconhecimento As String = ""
        ' ManifestadaAnteriormente is set while scanning the event grid by tpEvento. 210200 sets
        ' only it, while 210220 or 210240 set it together with
        ' ManifestadaDesconhecimentoAnteriormente.
        Dim ManifestadaAnteriormente As Boolean = False
        Dim ManifestadaDesconhecimentoAnteriormente As Boolean = False
        ' "C" sends event 210210 (ciência) and "M" sends 210200 (confirmação). It stays empty when
        ' no manifestation is sent, and it is always written to the operation log.
        Dim ManifestacaoQueSeraFeita As String = ""
        ' Starts as True so that checks relying on it pass when no manifestation is attempted. It
        ' is set to False right before transmission and becomes True again only on a protocol or
        ' response 573.
        Dim Manifestou As Boolean = True
        Dim HouveJustificativa As Boolean = False

        ' CONTROLE DE TICKET E DE TRANSAÇÕES
        Dim flagAbriuTicket As Boolean = False
        Dim NumeroTicket As String = ""
        ' Filled only inside the Catch blocks, with the exception message plus a note for each
        ' rollback performed. In Finally, a non-empty value causes the failing SQL to be logged
        ' and the screen to be cleared.
        Dim ErroGravouHistorico As String = ""
        ' Each flag is set right after its Commit so that the Catch blocks skip the Rollback of a
        ' transaction already committed. For example, if objTran commits and objTran2.Commit
        ' throws, only objTran2 and objTran3 are rolled back.
        Dim flagHouveCommitDB As Boolean = False
        Dim flagHouveCommitDB2 As Boolean = False
        Dim flagHouveCommitDB3 As Boolean = False
        ' Holds the name of the last step reached, overwritten before each stage. Finally logs it
        ' as UltimaEtapa and clears the screen when it equals "Fim da Validacao", which is set
        ' only after every step succeeded.
        Dim LogGNRE As String = ""
        Dim DataHoraCriacaoTicketNoTicket As String = ""
        Dim COD_MODNoTicket As String = ""
        Dim CentralizadorNoTicket As String = ""
        Dim CaixaEntradaNoTicket As String = ""
        Dim ChaveAcessoDOCNoTicket As String = ""
        Dim StatusNoTicket As String = ""
        ' The default "N" means the user may validate by responsibility whenever the permission
        ' query fails or returns no row.
        Dim NaoValidarPorResponsabilidade As String = "N"

        ' NOTAS REFERENCIADAS
        Dim ChaveReferenciada As String = ""
        ' Both flags are "S"/"N" strings that only feed the log. The pair N/S marks a key typed by
        ' the user, and S/N marks a reference already stored on the note.
        Dim flagJaTinhaNotaReferenciada As String = "N"
        Dim flagVeioNotaReferenciadaPreenchidaManuamente As String = "S"

        ' Created before any branching because the Finally block reads its WServ.ProtocoloSefaz
        ' for the log, even when no manifestation was sent.
        Dim oNfeEveManifestacao As New MideFen.NFEEVE(My.Settings.ConnectionStringDB2, ConnectionStringDBCentralizador, "S", Identificacao)

        ' VALIDAR PERMISSÃO DO USUÁRIO PARA VALIDAÇÃO POR RESPONSABILIDADE
        '*********************************************************************
        If cmbModalidade.Text = "Responsabilidade" Then
            ' Only the "Responsabilidade" modality needs this per-user check, which is read from
            ' the admin-user table by the logged-in user's CPF.
            Dim connResponsabilidade As New OleDbConnection
            Try
                Dim SQLResponsabilidade As String = ""
                Dim commResponsabilidade As New OleDbCommand
                connResponsabilidade.ConnectionString = ConnectionStringDBCentralizador
                commResponsabilidade.Connection = connResponsabilidade
                If connResponsabilidade.State = ConnectionState.Closed Then
                    connResponsabilidade.Open()
                End If
                ' The user login is quoted by Funcoes.aspas and compared with the CPF column.
                SQLResponsabilidade = "select NaoValidarPorResponsabilidade from [BRANCO].MYGASGER.dbo.RFDUsuariosAdmin with (NOLOCK) where CPF = " & Funcoes.aspas(My.Settings.UsuarioLogin)
                commResponsabilidade.CommandText = SQLResponsabilidade
                Dim drResponsabilidade As OleDbDataReader = commResponsabilidade.ExecuteReader
                ' When no row matches, the default "N" is kept, so the user is allowed.
                If drResponsabilidade.Read Then
                    NaoValidarPorResponsabilidade = drResponsabilidade("NaoValidarPorResponsabilidade").ToString
                End If
                ' The reader is closed before the connection; the Finally block closes the
                ' connection again if the query threw.
                drResponsabilidade.Close()
                If connResponsabilidade.State = ConnectionState.Open Then
                    connResponsabilidade.Close()
                End If
            Catch ex As Exception
                ' Em caso de falha na consulta, mantém a permissão padrão
            Finally
                If connResponsabilidade.State <> ConnectionState.Closed Then
                    connResponsabilidade.Close()
                End If
            End Try

            ' Only a trimmed "S" blocks the user, and it ends the method before any database
            ' change.
            If NaoValidarPorResponsabilidade.ToString.Trim = "S" Then
                MsgBox("Usuário Não Possui Permissão de Validar por Responsabilidade.", MsgBoxStyle.Exclamation, "MENSAGEM")
                Return
            End If
        End If

        ' When VirarStatusC is set, every screen validation below is skipped, and the document
        ' later goes straight to status C without item updates.
        If VirarStatusC = True Then

        Else

            ' VALIDAR BLOQUEIOS DE EXECUÇÃO DA VALIDAÇÃO DA NOTA
            '******************************************************

            ' VERIFICAR SE A DATA DE ENTRADA ESTÁ PREENCHIDA
            If Not IsDate(txtDataEntradaSaida.Text) Then
                ' Every later CDate on this text relies on this IsDate check; without it, CDate
                ' would throw outside any Try.
                MsgBox("Data de Entrada Efetiva Inválida!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Return
            End If

            ' VERIFICAR SE A DATA DE APURAÇÃO INFORMADA É VÁLIDA
            If Not IsDate(txtDataEntradaSaidaApuracao.Text) Then
                ' The apuração date must also parse, because its year and month select the
                ' competence, malote and ticket period later on.
                MsgBox("Data da ApuraçãoInválida!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Return
            End If

            ' VERIFICAR SE A DATA INFORMADA É SUPERIOR AO ATUAL
            '----------------------------------------------------------
            If CDate(txtDataEntradaSaidaApuracao.Text) > Now.Date Then
                ' The check compares against Now.Date, so today's date is accepted and only
                ' tomorrow or later is rejected.
                MsgBox("Data de Entrada Apuração não Deve Ser Superior ao Atual!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Return
            End If

            If My.Settings.ManifestacaoCiencia <> "S" Then
                ' Both manifestation permissions are required to validate at all, even when this
                ' note will not be manifested.
                MsgBox("Usuário Não Possui Permissão de Manifestação de Ciência.", MsgBoxStyle.Exclamation, "MENSAGEM")
                Return
            End If

            If My.Settings.ManifestacaoConfirmacao <> "S" Then
                MsgBox("Usuário Não Possui Permissão de Manifestação de Confirmação.", MsgBoxStyle.Exclamation, "MENSAGEM")
                Return
            End If

            ' VALIDAR CONSISTÊNCIA DE DATAS
            '*********************************************
            If CDate(txtDataEntradaSaida.Text) > CDate(txtDataEntradaSaidaApuracao.Text) Then
                ' The entry date must not be later than the apuração date. For example, an entry
                ' on 10/05 with apuração on 09/05 is rejected.
                MsgBox("Data de Entrada Efetiva Não Pode Ser Menor Que a Data de Entrada da Mercadoria!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Return
            End If

            If CDate(txtDataEntradaSaida.Text) < CDate(DataEmissaoNFE) Then

                ' DataEmissaoNFE is the emission date loaded with the document. An entry date
                ' earlier than the emission date stops the save.
                MsgBox("Data de Entrada da Mercadoria Não Pode Ser Menor Que a Data de Emissão!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Return

            End If

            If Not IsDate(txtDataEntradaSaidaApuracao.Text) Then

                ' The masked text box can hold the blank mask instead of an empty string, so the
                ' next check compares against that pattern too.
                MsgBox("Data de Entrada Efetiva Inválida ou não Informada!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Return
            End If

            If txtDataEntradaSaidaApuracao.Text.ToUpper = "  /  /".ToUpper Then
                ' "  /  /" is the text of the date mask with nothing typed; ToUpper on both sides
                ' has no effect on it.
                MsgBox("Data de Entrada Efetiva Inválida ou não Informada!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Return
            End If

            If CDate(txtDataEntradaSaida.Text) > Now.Date Then
                ' Repeats the future-date rule for the entry date using Now.Date, so today is
                ' still accepted.
                MsgBox("Data de Entrada Efetiva não Deve Ser Superior ao Atual!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Return
            End If

            If Not IsDate(txtDataEntradaSaida.Text) Then

                ' The entry date goes through the same pair of invalid and blank-mask checks as
                ' the apuração date.
                MsgBox("Data de Entrada Mercadoria Inválida ou não Informada!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Return
            End If

            If txtDataEntradaSaida.Text.ToUpper = "  /  /".ToUpper Then
                MsgBox("Data de Entrada Mercadoria Inválida ou não Informada!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Return
            End If

            If CDate(txtDataEntradaSaida.Text) > Now.Date Then
                ' The entry date passes through the same future-date limit once more before the
                ' integration checks.
                MsgBox("Data de Entrada Mercadoria não Deve Ser Superior ao Atual!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Return
            End If

            If MySettingsINTE = "S" And (TipoXML = "NFE" Or TipoXML = "CTE") Then
                ' With integration on, an NF-e must have at least one item row. A CT-e may have
                ' none, since it carries no items.
                If DataGridItens.Rows.Count = 0 And TipoXML <> "CTE" Then
                    MsgBox("Nota Fiscal Não Localizada no Database do Centralizador ou Chave de Acesso Não é de uma NFE de Entrada.", MsgBoxStyle.Information, "MENSAGEM")
                    Return
                End If

                ' VALIDAR SE A DATA DE ENTRADA INFORMADA É MENOR QUE A ORIGINAL, OU SEJA, A DATA DE EMISSÃO
                If Format(CDate(txtDataEntradaSaidaApuracao.Text), "yyyy/MM/dd") < Format(CDate(DataEntradaSaidaOriginal), "yyyy/MM/dd") Then
                    ' Both dates are formatted as yyyy/MM/dd strings, so text order matches date
                    ' order. For example, "2024/03/05" < "2024/03/10" rejects an apuração date of
                    ' 5 March for a note whose original date is 10 March.
                    MsgBox("Data de Entrada Não Pode Ser Inferior a Data de Emissão da NF-e (" & Format(CDate(DataEntradaSaidaOriginal), "dd/MM/yyyy") & ")", MsgBoxStyle.Information, "MENSAGEM")
                    Return
                End If

                ' VERIFICAR SE HÁ PREENCHIMENTO CORRETO DOS DADOS DE ARRECADAÇÃO
                '------------------------------------------------------------------
                If (Not cmbC112_COD_DA.Text.Trim.Length = 0) Or (Not cmbC112_UF.Text.Trim.Length = 0) Or (Not txtC112_NUM_DA.Text.Trim.Length = 0) Or (Not txtC112_COD_REC.Text.Trim.Length = 0) Then
                    ' Registro de Controle de Tratamento Sobre Dados da Arrecadação
                    flagGeraLancamentoGNRE = True

                    ' VALIDAR PREENCHIMENTO DO CAMPO MODELO DO DOCUMENTO DE ARRECADAÇÃO
                    If cmbC112_COD_DA.Text.Trim.Length = 0 Then
                        ' Filling any one of model, UF, number or revenue code commits the user to
                        ' a full collection document. All six fields (model, UF, value,
                        ' authentication code, number, revenue code) must then be present.
                        MsgBox("Modelo do Documento de Arrecadação Inválido.", MsgBoxStyle.Information, "MENSAGEM")
                        Return
                    End If

                    ' VALIDAR PREENCHIMENTO DO CAMPO DE UF BENEFICIÁRIO
                    If cmbC112_UF.Text.Trim.Length = 0 Then
                        MsgBox("UF Beneficiária da Arrecadação Inválida.", MsgBoxStyle.Information, "MENSAGEM")
                        Return
                    End If

                    ' VALIDAR PREENCHIMENTO DO CAMPO DE VALOR DO DOCUMENTO DE ARRECADAÇÃO
                    If Val(txtC112_VL_DA.Text.Replace(",", ".")) = 0 Then
                        ' A decimal comma is turned into a dot before Val, so "12,50" reads as
                        ' 12.5. Only a blank or zero value fails this check.
                        MsgBox("Valor do Documento de Arrecadação Inválido.", MsgBoxStyle.Information, "MENSAGEM")
                        Return
                    End If

                    ' VALIDAR PREENCHIMENTO DO CAMPO DE CÓDIGO DA AUTENTICAÇÃO
                    If txtC112_COD_AUT.Text.Trim.Length = 0 Then
                        MsgBox("Código da Autenticação Inválida.", MsgBoxStyle.Information, "MENSAGEM")
                        Return
                    End If

                    ' VALIDAR PREENCHIMENTO DO CAMPO NÚMERO DO DOCUMENTO DE ARRECADAÇÃO
                    If txtC112_NUM_DA.Text.Trim.Length = 0 Then
                        MsgBox("Número Documento Arrecadação Inválida.", MsgBoxStyle.Information, "MENSAGEM")
                        Return
                    End If

                    ' VALIDAR PREENCHIMENTO DO CAMPO DE CÓDIGO DA RECEITA
                    If txtC112_COD_REC.Text.Trim.Length = 0 Then
                        MsgBox("Código da Receita Inválida.", MsgBoxStyle.Information, "MENSAGEM")
                        Return
                    End If
                End If

                ' VALIDAR CONSISTENCIAS DOS DADOS DE DUPLICATAS
                '---------------------------------------------------------------------------------------
                Dim ErroDuplicata As String = ""
                ' Only invoice rows with a non-empty Numero are checked. Errors from all rows are
                ' collected with 1-based row numbers, so row index 2 is reported as "linha 3".
                For Linha As Integer = 0 To DataGridFaturas.Rows.Count - 1
                    If DataGridFaturas.Rows(Linha).Cells("Numero").Value.ToString <> "" Then
                        If Not IsDate(DataGridFaturas.Rows(Linha).Cells("Vencimento").Value) Then
                            ErroDuplicata &= "Data da fatura inválida na linha " & (Linha + 1).ToString & ";" & vbCrLf
                        End If
                        ' A value that is not numeric or that contains ".." is reported, since
                        ' both indicate malformed text imported from the XML.
                        If Not IsNumeric(DataGridFaturas.Rows(Linha).Cells("Valor").Value) Or InStr(DataGridFaturas.Rows(Linha).Cells("Valor").Value.ToString, "..") > 0 Then
                            ErroDuplicata &= "Valor da Fatura inválido na linha " & (Linha + 1).ToString & ";" & vbCrLf
                        End If
                    End If
                Next
                ' All invoice errors are shown in one message and the save stops; the user must
                ' fix the XML and import it again.
                If ErroDuplicata <> "" Then
                    MsgBox("XML com caracteres inválidos na aba 'Duplicatas': " & vbCrLf & ErroDuplicata & vbCrLf & "Corrija o XML e importe novamente no sistema.", MsgBoxStyle.Exclamation, "ERRO")
                    Return
                End If

                '--------------------------------------------------------------------------------------------
                ' Validar o Código de Produto Efetivado e o Uso na Entrada, Ajustando o Fator de Conversão
                Dim flagArmazenarMensagem1 As String = ""
                Dim flagArmazenarMensagem2 As String = ""
                Dim MensagemUso As String = ""
                ' The loop collects product codes lacking an effective code into the first list
                ' and, in the second list, the UsoNFEntrada values that evaluate to zero. A
                ' missing or non-positive conversion factor is written back to the grid as
                ' "1.000000", so the item and ProdutoEmitente updates later store 1.
                For Linha As Integer = 0 To DataGridItens.Rows.Count - 1

                    If DataGridItens.Rows(Linha).Cells("CodigoProdutoEfetivado").Value.ToString.Trim.Length = 0 Then
                        flagArmazenarMensagem1 = flagArmazenarMensagem1 & DataGridItens.Rows(Linha).Cells("CodigoProduto").Value.ToString.Trim & ","
                    End If

                    If Val(DataGridItens.Rows(Linha).Cells("UsoNFEntrada").Value.ToString.Trim) = 0 Then
                        flagArmazenarMensagem2 = flagArmazenarMensagem2 & DataGridItens.Rows(Linha).Cells("UsoNFEntrada").Value.ToString.Trim & ","
                    End If

                    ' Validar 1 como Fator de Conversão quando não informado
                    If Val(DataGridItens.Rows(Linha).Cells("FatorConvEstoque").Value.ToString.Trim.Replace(",", ".")) <= 0 Then
                        DataGridItens.Rows(Linha).Cells("FatorConvEstoque").Value = "1.000000"
                    End If
                Next

                ' This is the only place where flagSalvamento becomes True, which happens when
                ' both lists are empty.
                If flagArmazenarMensagem1.Trim.Length = 0 And flagArmazenarMensagem2.Trim.Length = 0 Then
                    flagSalvamento = True
                Else
                    MensagemUso = ""
                    ' An invalid UsoNFEntrada always aborts, whatever ObrigatorioProdutoValidacao
                    ' says; only missing effective codes can be accepted by the user.
                    If Not flagArmazenarMensagem2.Trim.Length = 0 Then
                        MensagemUso = "Inconsistências dos Itens:"
                        ' The trailing comma is removed before display. For example, "A,B,"
                        ' becomes "A,B".
                        flagArmazenarMensagem2 = flagArmazenarMensagem2.Trim.Substring(0, flagArmazenarMensagem2.Trim.Length - 1)
                        MensagemUso &= vbCrLf & vbCrLf & "UsoNFEntrada do(s) produto(s) a ser(em) efetivado(s) inválido(s) para o(s) produto(s): " & flagArmazenarMensagem2
                        MsgBox(MensagemUso, MsgBoxStyle.Exclamation, "MENSAGEM")
                        MsgBox("Impossível Salvar!", MsgBoxStyle.Exclamation, "MENSAGEM")
                        Return
                    End If

                    If Not flagArmazenarMensagem1.Trim.Length = 0 Then
                        MensagemUso = "Inconsistências dos Itens:"
                        flagArmazenarMensagem1 = flagArmazenarMensagem1.Trim.Substring(0, flagArmazenarMensagem1.Trim.Length - 1)
                        MensagemUso &= vbCrLf & vbCrLf & "Código(s) do(s) produto(s) a ser(em) efetivado(s) inválido(s) para o(s) produto(s): " & flagArmazenarMensagem1
                    End If

                    ' When ObrigatorioProdutoValidacao is set, missing effective codes block the
                    ' save. Otherwise the user is asked, and the second button (No) is the
                    ' default.
                    If ObrigatorioProdutoValidacao Then
                        MensagemUso &= vbCrLf & vbCrLf & "Impossível Salvar!"
                        MsgBox(MensagemUso, MsgBoxStyle.Exclamation, "MENSAGEM")
                        Return
                    Else
                        ' The wording depends on integration: with INTE "S" the fiscal integration
                        ' falls back to the XML product code, and otherwise the note is kept
                        ' pending for SPED.
                        If MySettingsINTE = "S" Then
                            MensagemUso &= vbCrLf & vbCrLf & "Salvar assim mesmo?" & vbCrLf & "(Na integração fiscal será utilizado o Codigo do Produto do XML e a Uso/Aplicação Padrão do Cadastro)"
                        Else
                            MensagemUso &= vbCrLf & vbCrLf & "Salvar como válido porém pendente para o SPED?"
                        End If
                        If MsgBox(MensagemUso, MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "MENSAGEM") = MsgBoxResult.No Then
                            Return
                        Else
                            ' Accepting saves the note with TudoCertoParaSPED = 'N'. Because
                            ' flagSalvamento is False, no integration ticket is opened.
                            flagSalvamento = False
                        End If
                    End If
                End If
            End If
        End If

        LogGNRE = "Iniciar Salvar"
        ' With the ticket module on, the default ticket function is "A". It becomes "W" when the
        ' ticket queue for the apuração month is blocked and MySettingsTicketCompetenciaFechada
        ' allows tickets for closed competences.
        If MySettingsTSPED = "S" Then
            LogGNRE = "Executando FilaTicketTSPEDCompetenciaBloqueada()"
            Dim pTSPED As New MideFen.TSPED
            FuncaoTicket = "A"
            ' AndAlso protects the CDate calls when the date text is invalid, which can happen on
            ' the VirarStatusC path, because that path skips the screen checks.
            If IsDate(txtDataEntradaSaidaApuracao.Text) AndAlso pTSPED.FilaTicketTSPEDCompetenciaBloqueada(ConnectionStringDB2, Identificacao, CDate(txtDataEntradaSaidaApuracao.Text).Year, CDate(txtDataEntradaSaidaApuracao.Text).Month) = True Then
                If MySettingsTicketCompetenciaFechada = "S" Then
                    FuncaoTicket = "W"
                End If
            End If
        Else
            ' Verificar se a nota já está incluída em um malote encerrado
            Dim pTSPED As New MideFen.TSPED
            ' Without the ticket module, the check depends on DataFechamentoNFE. When it returns
            ' True, the malote is checked for the month of the date passed to it; otherwise it is
            ' checked for the apuração month. A closed malote stops the save.
            If pTSPED.DataFechamentoNFE(ConnectionStringDBCentralizador, Identificacao, txtCNPJCPFEmitente.Text, txtSerie.Text, txtNumero.Text, DataEscrituracaoSublimiteDeCompetFechadaParaExecucaoPeriodoEncerrado, TipoDOCOperacao) = True Then
                ' SE a nota já estiver em um malote encerrado, a validação não poderá mais ser feita.
                If pTSPED.VerificaFechamentoMaloteNFEE(ConnectionStringDB2, Identificacao, DataEscrituracaoSublimiteDeCompetFechadaParaExecucaoPeriodoEncerrado.Year, DataEscrituracaoSublimiteDeCompetFechadaParaExecucaoPeriodoEncerrado.Month) Then
                    MsgBox("Impossível validar esta nota. Nota já validada no Malote do Período " & DataEscrituracaoSublimiteDeCompetFechadaParaExecucaoPeriodoEncerrado.Month & "/" & DataEscrituracaoSublimiteDeCompetFechadaParaExecucaoPeriodoEncerrado.Year & ". Para validar esta nota é necessário reabrir o Malote.", MsgBoxStyle.Critical, "MENSAGEM")
                    Return
                End If
            Else
                ' The period shown to the user is the apuração month/year, such as "3/2024", and
                ' the malote must be reopened before validating.
                If IsDate(txtDataEntradaSaidaApuracao.Text) AndAlso pTSPED.VerificaFechamentoMaloteNFEE(ConnectionStringDB2, Identificacao, CDate(txtDataEntradaSaidaApuracao.Text).Year, CDate(txtDataEntradaSaidaApuracao.Text).Month) Then
                    MsgBox("Impossível validar esta nota. Malote do Período " & CDate(txtDataEntradaSaidaApuracao.Text).Month & "/" & CDate(txtDataEntradaSaidaApuracao.Text).Year & " se encontra fechado. Para validar esta nota é necessário reabrir o Malote.", MsgBoxStyle.Critical, "MENSAGEM")
                    Return
                End If
            End If
        End If

        '--------------------------------------------------------------
        ' SALVAR COPIA DO XML VALIDADO
        '--------------------------------------------------------------

        If Not chkSalvarXML.Checked = False Then
            ' An empty folder label stops the save before any database work is done.
            If lblPathSalvarXML.Text.Trim.Length = 0 Then
                MsgBox("Atenção! Pasta para Salvar o XML Validado Não Informado!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Return
            End If
            ' The path is plain concatenation, so the label must already end with a folder
            ' separator; for example "C:\XML\" + key + ".XML". The file is written before the
            ' transactions start, so it stays even if the save later fails.
            File.WriteAllText(lblPathSalvarXML.Text & txtChaveAcessoNFE.Text.Trim & ".XML", ConteudoXML)
        End If

        ' SQL is reset so that the log's "last SQL" shows only statements from the transactional
        ' part.
        SQL = ""
        ' Defino a conexao que vai me retornar as informaçoes dos itens da nota fiscal
        conn = New OleDbConnection
        comm = New OleDbCommand
        conn.ConnectionString = ConnectionStringDBCentralizador
        comm.Connection = conn
        ' All three commands use a 60-second timeout, which covers the linked-server and
        ' stored-procedure calls made below.
        comm.CommandTimeout = 60

        ' Defino a conexao que vai me retornar as informaçoes dos itens do SPED (se a base for fisica)
        conn2 = New OleDbConnection
        comm2 = New OleDbCommand
        ' conn2 targets the physical SPED base only for NF-e/CT-e with UsarBaseFisicaSPED.
        ' Otherwise it reuses the central connection string, but it is still a separate connection
        ' with its own transaction.
        If UsarBaseFisicaSPED And (TipoXML = "NFE" Or TipoXML = "CTE") Then
            conn2.ConnectionString = MySettingsConnectionStringSPED
        Else
            conn2.ConnectionString = conn.ConnectionString
        End If
        comm2.Connection = conn2
        comm2.CommandTimeout = 60

        ' Defino a conexao do DB2 (ticket de integração)
        conn3 = New OleDbConnection
        comm3 = New OleDbCommand
        ' DB2 is where the integration ticket procedure and the ticket table live.
        conn3.ConnectionString = ConnectionStringDB2
        comm3.Connection = conn3
        comm3.CommandTimeout = 60

        ' Every Return inside this Try still runs the Finally block, which closes the connections
        ' and writes the operation log. Only a full success or a caught exception clears the
        ' screen, though.
        Try

            LogGNRE = "Abrindo Conexao DB"
            If conn.State = ConnectionState.Closed Then
                conn.Open()
            End If
            LogGNRE = "Abrindo Transacao DB"
            ' objTran is a form-level field. Every command run on comm from here on, including
            ' readers, must carry this transaction, or the provider rejects it.
            objTran = conn.BeginTransaction
            comm.Transaction = objTran

            ' The DB2-side transaction on conn2 is opened under the same condition used for its
            ' commit. Product checks and ProdutoEmitente writes on comm2 depend on it.
            If MySettingsINTE = "S" And (TipoXML = "NFE" Or TipoXML = "CTE") Then
                LogGNRE = "Abrindo Conexao DB2"
                If conn2.State = ConnectionState.Closed Then
                    conn2.Open()
                End If
                LogGNRE = "Abrindo Transacao DB2"
                objTran2 = conn2.BeginTransaction
                comm2.Transaction = objTran2
            End If

            ' Events are recorded first so that the cancellation and manifestation flags they
            ' return can steer the status, the manifestation and the final messages.
            If TipoXML = "NFE" Then
                '-----------------------------------
                ' GRAVACAO GERAL DE EVENTOS PARA NFE
                '-----------------------------------
                If DataGridEventos.Rows.Count > 0 Then
                    ' The grid's DataSource is cast to a DataSet and its first table is passed on,
                    ' so the events grid must be bound to a DataSet.
                    LogGNRE = "Executando GravarEventosGeralNFE() para NFE"

                    Dim datasource As New DataSet
                    Dim datatable As DataTable
                    datasource = DataGridEventos.DataSource
                    datatable = datasource.Tables(0)

                    ' The recorder writes through comm, so its inserts belong to objTran and are
                    ' undone with it.
                    Dim NfeEveGravacao As New MideFen.NFEEVE(My.Settings.ConnectionStringDB2, ConnectionStringDBCentralizador, MySettingsNotaFiscalSQL, Identificacao)
                    NfeEveGravacao.GravarEventosGeralNFE(comm, datatable)

                    ' Each flag is copied only when true, together with its send timestamp; the
                    ' timestamps are compared later to find the latest manifestation.
                    If NfeEveGravacao.HouveRespostaEventoDeCancelamento Then
                        flagHouveRespostaEventoDeCancelamento = True
                        DataHoraEnvioEventoDeCancelamento = NfeEveGravacao.DataHoraEnvioEventoDeCancelamento
                    End If

                    If NfeEveGravacao.HouveRespostaEventoDeManifestacaoConfirmacao Then
                        flagHouveRespostaEventoDeManifestacaoConfirmacao = True
                        DataHoraEnvioEventoDeManifestacaoConfirmacao = NfeEveGravacao.DataHoraEnvioEventoDeManifestacaoConfirmacao
                    End If

                    If NfeEveGravacao.HouveRespostaEventoDeManifestacaoCiencia Then
                        flagHouveRespostaEventoDeManifestacaoCiencia = True
                        DataHoraEnvioEventoDeManifestacaoCiencia = NfeEveGravacao.DataHoraEnvioEventoDeManifestacaoCiencia
                    End If

                    If NfeEveGravacao.HouveRespostaEventoDeManifestacaoNaoRealizada Then
                        flagHouveRespostaEventoDeManifestacaoNaoRealizada = True
                        DataHoraEnvioEventoDeManifestacaoNaoRealizada = NfeEveGravacao.DataHoraEnvioEventoDeManifestacaoNaoRealizada
                    End If

                    If NfeEveGravacao.HouveRespostaEventoDeManifestacaoDesconhecimento Then
                        flagHouveRespostaEventoDeManifestacaoDesconhecimento = True
                        DataHoraEnvioEventoDeManifestacaoDesconhecimento = NfeEveGravacao.DataHoraEnvioEventoDeManifestacaoDesconhecimento
                    End If

                End If

            ElseIf TipoXML = "CTE" Then

                '------------------------------------
                ' GRAVACAO GERAL DE EVENTOS PARA CTE
                '------------------------------------
                If DataGridEventos.Rows.Count > 0 Then

                    ' For a CT-e only the cancellation flag is taken from the recorder; no
                    ' manifestation applies to CT-e.
                    LogGNRE = "Executando GravarEventosGeralNFE() para CTE"

                    Dim datasetCTE As New DataSet
                    Dim datatableCTE As DataTable
                    datasetCTE = DataGridEventos.DataSource
                    datatableCTE = datasetCTE.Tables(0)
                    ' The CT-e recorder is built from the central connection string and writes
                    ' through the same comm and transaction.
                    Dim CteEveGravacao As New MideFen.CTEEVE(ConnectionStringDBCentralizador, MySettingsNotaFiscalSQL, Identificacao)
                    CteEveGravacao.GravarEventosGeralCTE(comm, datatableCTE)

                    If CteEveGravacao.HouveRespostaEventoDeCancelamento Then
                        flagHouveRespostaEventoDeCancelamento = True
                    End If
                End If

            End If

            ' Every check below needs integration on and an NF-e or CT-e, since they read the SPED
            ' data and the product registry.
            If MySettingsINTE = "S" And (TipoXML = "NFE" Or TipoXML = "CTE") Then

                ' VERIFICAR SE A COMPETÊNCIA DE ESCRITURAÇÃO ESTÁ FECHADA
                '------------------------------------------------------------
                Dim StatusCompetenciaSefaz As String = ""
                Dim StatusCompetenciaFederal As String = ""
                ' With the ticket module on, a competence marked "F" for either the federal or the
                ' SEFAZ side throws, so the Catch rolls back the events already recorded. For
                ' example, SEFAZ "F" with federal "" is enough.
                If MySettingsTSPED = "S" Then
                    LogGNRE = "Executando RetornarStatusCompetencia()"
                    Dim pCompetencia As New MideFen.TSPEDCompetencia(ConnectionStringDBCentralizador)
                    pCompetencia.RetornarStatusCompetencia(Identificacao, CDate(txtDataEntradaSaidaApuracao.Text).Year, CDate(txtDataEntradaSaidaApuracao.Text).Month, StatusCompetenciaFederal, StatusCompetenciaSefaz, "", "")
                    If (Not StatusCompetenciaSefaz.Trim.Length = 0 Or Not StatusCompetenciaFederal.Trim.Length = 0) And (StatusCompetenciaSefaz.Trim = "F" Or StatusCompetenciaFederal = "F") Then
                        Throw New Exception("Data Escolhida para Escrituração Pertence a Competência Ja Fechada (Federal e/ou Sefaz)!")
                    End If
                End If

                ' DADOS DA ARRECADACAO X ICMS ST CALCULADO
                '---------------------------------------------------------------------------
                Dim ValorICMSSTCalculado As String = ""
                ' The ICMS ST comparison runs only on a physical SPED base. The calculated value
                ' is produced only when PRD is "S", so otherwise it stays "" and reads as zero.
                If UsarBaseFisicaSPED Then
                    Dim CodigoNegativa As String = ""
                    If MySettingsPRD = "S" Then
                        ValorICMSSTCalculado = Funcoes.CalculaValorICMSSTComparaGNRE(MySettingsConnectionStringSPED, IndAtiv, txtDataEntradaSaida.Text, UFCaixaEntrada, txtCNPJCPFEmitente.Text.Trim, txtUFEmitente.Text.Trim, DataGridItens, CodigoNegativa, False)
                    End If

                    ' The GNRE-versus-calculation checks apply only when the collection document
                    ' is fully filled.
                    If Val(txtC112_VL_DA.Text.Replace(",", ".")) <> 0 And Not cmbC112_COD_DA.Text.Trim.Length = 0 And Not cmbC112_UF.Text.Trim.Length = 0 And Not txtC112_NUM_DA.Text.Trim.Length = 0 And Not txtC112_COD_REC.Text.Trim.Length = 0 Then
                        ' A calculated value that is zero or missing throws, which rolls
                        ' everything back.
                        If Val(ValorICMSSTCalculado.Replace(",", ".")) <= 0 Then
                            Throw New Exception("ATENÇÃO: O Valor do ICMS ST Calculado, Não foi efetuado para ser comparado com os Dados da GNRE Informada." & vbCrLf & vbCrLf & "Tente novamente ou verifique as informações do Cadastro de Produtos utilizados para Este Calculo!")
                        End If
                        If Not CodigoNegativa.Trim.Length = 0 Then
                            ' The last character, a separator appended by the calculation, is
                            ' dropped before the product codes are listed in the error.
                            CodigoNegativa = Mid(CodigoNegativa, 1, CodigoNegativa.Trim.Length - 1)
                            Throw New Exception("ATENÇÃO: A Nota Fiscal não pode ser Validada, pois não foi possível consultar os impostos SEFAZ para realizar o calculo da GNRE." & vbCrLf & "Verificar os códigos de Produtos abaixo:" & vbCrLf & vbCrLf & CodigoNegativa)
                        End If
                        ' A difference between the calculated ST and the informed value only warns
                        ' the user; the save continues.
                        If Val(ValorICMSSTCalculado.Replace(",", ".")) <> Val(txtC112_VL_DA.Text.Replace(",", ".")) Then
                            MsgBox("ATENÇÃO: Valores do ICMS ST Calculados pelo IVA Ajustados DIVERGEM do Valor do Documento de Arrecadação (D.A.) Informada na Tela, conforme abaixo:" & vbCrLf & vbCrLf & " -> ICMS ST Calculado: " & ValorICMSSTCalculado & vbCrLf & " -> Valor DA Informado: " & txtC112_VL_DA.Text, MsgBoxStyle.Exclamation, "MENSAGEM")
                        End If
                        MsgBox("O Processo de salvamento continuará normalmente!", MsgBoxStyle.Exclamation, "MENSAGEM")
                    End If
                End If

                ' VERIFICAR A EXISTÊNCIA DOS PRODUTOS INFORMADOS NO CADASTRO
                '---------------------------------------------------------------------------
                If IIf(RelacionarProdutosNaoCadastrados = "", False, RelacionarProdutosNaoCadastrados) = False Then
                    If MySettingsPRD = "S" Then
                        LogGNRE = "Verificando Existencia de Produtos"
                        ' Caso o produto não exista no cadastro de produtos, deve ser exibido mensagem de alerta e abortado o processo de
                        ' salvar, pois não é possível classificar a nota com o código inexistente
                        Dim ProdutoNaoCadastrado As String = ""
                        For Linha As Integer = 0 To DataGridItens.Rows.Count - 1
                            If Not DataGridItens.Rows(Linha).Cells("CodigoProdutoEfetivado").Value.ToString.Trim.Length = 0 Then
                                ' Counts active products (Desativado null or 'N') through comm2,
                                ' so it reads the SPED base when one is used. Single quotes in the
                                ' code are doubled.
                                SQL = "SELECT COUNT(*) FROM Produtos with (nolock) WHERE Produto = '" & DataGridItens.Rows(Linha).Cells("CodigoProdutoEfetivado").Value.ToString.Trim.Replace("'", "''") & "' and isnull(Desativado, 'N') = 'N'"
                                comm2.CommandText = SQL
                                ' A zero count marks the effective code as missing; all missing
                                ' codes are listed before the method returns.
                                If Val(comm2.ExecuteScalar) = 0 Then
                                    ProdutoNaoCadastrado = ProdutoNaoCadastrado & "- " & DataGridItens.Rows(Linha).Cells("CodigoProdutoEfetivado").Value.ToString.Trim & vbCrLf
                                End If
                            End If
                        Next
                        If Not ProdutoNaoCadastrado.Trim = "" Then
                            MsgBox("Produto(s) Informado(s) na Validação não Existe(m) no Cadastro!" & vbCrLf & ProdutoNaoCadastrado, MsgBoxStyle.Exclamation, "ERRO")
                            ' The Return inside the Try leaves the transactions uncommitted. The
                            ' screen stays filled because neither the end marker nor an error was
                            ' recorded.
                            Return
                        End If
                    End If
                End If

                ' VERIFICAR NECESSIDADE DE GNRE POR ITEM
                '---------------------------------------------------------------------------
                Dim CalculoPadronizadoLinhaPorLinha As Boolean = False
                ' The per-item GNRE analysis runs only when the referenced-document tab is on the
                ' form and PRD is "S".
                If TabControl1.TabPages.Contains(tabDocReferenciado) Then
                    If MySettingsPRD = "S" Then
                        LogGNRE = "Verificando Calculo da GNFE"
                        For Linha As Integer = 0 To DataGridItens.Rows.Count - 1
                            ' Finding CFOP 6411 or 6551 ends the scan with
                            ' CalculoPadronizadoLinhaPorLinha False.
                            If DataGridItens.Rows(Linha).Cells("CFOPItem").Value = "6411" Or DataGridItens.Rows(Linha).Cells("CFOPItem").Value = "6551" Then
                                CalculoPadronizadoLinhaPorLinha = False
                                Exit For
                            End If

                            ' With a GNRE entered, an interstate item with CST 60 and no ST value
                            ' sets CalculoPadronizadoLinhaPorLinha to True and stops the scan. An
                            ' item that already carries ST keeps it False.
                            If flagGeraLancamentoGNRE And DataGridItens.Rows(Linha).Cells("CSTUsadoCalculo").Value = "60" And Not UF = UFCaixaEntrada Then
                                If Val(DataGridItens.Rows(Linha).Cells("ValorICMSSubs").Value) > 0 Then
                                    CalculoPadronizadoLinhaPorLinha = False
                                Else
                                    CalculoPadronizadoLinhaPorLinha = True
                                    Exit For
                                End If
                            ElseIf Not BloqueiaSemGNRE And Not flagGeraLancamentoGNRE And DataGridItens.Rows(Linha).Cells("CSTUsadoCalculo").Value = "60" And Not UF = UFCaixaEntrada And Val(DataGridItens.Rows(Linha).Cells("ValorICMSSubs").Value.ToString.Replace(",", ".")) = 0 Then
                                If DataGridItens.Rows(Linha).Cells("CFOPItem").Value.ToString().Trim <> "6923" Then
                                    MsgBox("Falta o lançamento da GNRE.", MsgBoxStyle.Exclamation, "ERRO")
                                    Exit For
                                End If
                            ElseIf BloqueiaSemGNRE And Not flagGeraLancamentoGNRE And (DataGridItens.Rows(Linha).Cells("CSTUsadoCalculo").Value = "10" Or DataGridItens.Rows(Linha).Cells("CSTUsadoCalculo").Value = "60" Or DataGridItens.Rows(Linha).Cells("CSTUsadoCalculo").Value = "70") And DataGridItens.Rows(Linha).Cells("UsoNFEntrada").Value.ToString.Trim = "1" And Not UF = UFCaixaEntrada And Val(DataGridItens.Rows(Linha).Cells("ValorICMSSubs").Value.ToString.Replace(",", ".")) = 0 _
                                    And (Not UF = "AM" And DataGridItens.Rows(Linha).Cells("CFOPItem").Value <> "6105") And Not Mid(DataGridItens.Rows(Linha).Cells("CFOPItem").Value.ToString.Trim, 1, 2) = "69" And Not DataGridItens.Rows(Linha).Cells("CFOPItem").Value.ToString.Trim = "6202" Then
                                Dim flagNacionalizado As String = ""
                                Dim flagTermoDeAcordo As String = ""
                                ' Reads the emitter's activity code and term-of-agreement flag
                                ' through comm, inside objTran.
                                SQL = "select Ativ39ICMS = isnull(Ativ39ICMS, ''),"
                                SQL &= " TermoDeAcordo = isnull(TermoDeAcordo, 'N') "
                                SQL &= " from Participante (NOLOCK)"
                                SQL &= " where cnpjcpf=" & Funcoes.aspas(txtCNPJCPFEmitente.Text.Trim)
                                comm.CommandText = SQL

                                dr = comm.ExecuteReader
                                If dr.Read Then
                                    flagNacionalizado = dr("Ativ39ICMS").ToString.Trim
                                    flagTermoDeAcordo = dr("TermoDeAcordo").ToString.Trim
                                End If
                                dr.Close()

                                ' An empty activity means the participant is missing or has no
                                ' activity. Answering Yes skips the protocol checks for every
                                ' remaining item.
                                If flagNacionalizado = "" Then
                                    If MsgBox("Participante não Cadastrado ou sem Atividade Informada." & vbCrLf & "Não é Possível Validar a Necessidade de GNRE!" & vbCrLf & vbCrLf & "Deseja Validar assim Mesmo?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "MENSAGEM") = MsgBoxResult.No Then
                                        Return
                                    End If
                                    Exit For
                                End If

                                ' Only activities A, I, V and P go on to the protocol lookup; any
                                ' other value skips this item.
                                If Not flagNacionalizado = "A" And Not flagNacionalizado = "I" And Not flagNacionalizado = "V" And Not flagNacionalizado = "P" Then
                                    Continue For
                                End If

                                ' Buscar o Convênio/Protocolo do Produto
                                '--------------------------------------------------------------------------------------------
                                LogGNRE = "Buscando Protocolo do Produto"
                                SQL = "select ConvenioProtocolo = case when pp.Protocolo is null then 'N' else 'S' end "
                                SQL &= " from Produtos pr (NOLOCK), BRANCO.MYGASGER.dbo.EFDMatrizProtocolosProdutosUF ppu with (NOLOCK)"
                                SQL &= " left join BRANCO.MYGASGER.dbo.EFDMatrizProtocolos p with (NOLOCK) ON "
                                SQL &= " (  ppu.Protocolo = p.Protocolo"
                                SQL &= " and ppu.VigenciaInicio = p.VigenciaInicio"
                                SQL &= " )"
                                SQL &= " left join BRANCO.MYGASGER.dbo.EFDMatrizProtocolosProdutos pp with (NOLOCK) ON "
                                SQL &= " (  ppu.Protocolo = pp.Protocolo"
                                SQL &= " and ppu.VigenciaInicio = pp.VigenciaInicio"
                                SQL &= " and ppu.Produto = pp.Produto"
                                SQL &= " and ppu.VigenciaInicioProduto = pp.VigenciaInicioProduto"
                                SQL &= " )"
                                SQL &= " left join BRANCO.MYGASGER.dbo.EFDMatrizProtocolosUF pu with (NOLOCK) ON "
                                SQL &= " (  ppu.Protocolo = pu.Protocolo"
                                SQL &= " and ppu.VigenciaInicio = pu.VigenciaInicio"
                                SQL &= " and ppu.UFOrigem = pu.UFOrigem "
                                SQL &= " and ppu.UFDestino = pu.UFDestino "
                                SQL &= " and ppu.VigenciaInicioUF = pu.VigenciaInicioUF"
                                SQL &= " )"
                                SQL &= " where ppu.Produto = pr.ProdutoReferencialSPED"
                                SQL &= " and ppu.UFDestino = " & Funcoes.aspas(UFCaixaEntrada)
                                SQL &= " and ppu.UFOrigem = " & Funcoes.aspas(txtUFEmitente.Text.Trim)
                                ' The emission date is formatted as yyyy-MM-dd so the BETWEEN
                                ' comparison works on the vigência columns.
                                SQL &= " and " & Funcoes.aspas(Format(CDate(DataEmissaoNFE.Trim), "yyyy-MM-dd")) & " BETWEEN p.VigenciaInicio AND p.VigenciaFinal"
                                SQL &= " and " & Funcoes.aspas(Format(CDate(DataEmissaoNFE.Trim), "yyyy-MM-dd")) & " BETWEEN pu.VigenciaInicioUF AND pu.VigenciaFinalUF "
                                If flagNacionalizado = "I" Then
                                    SQL &= " and pu.Ind = 'S'"
                                ElseIf flagNacionalizado = "V" Or flagNacionalizado = "P" Then
                                    SQL &= " and pu.Var = 'S'"
                                ElseIf flagNacionalizado = "A" Then
                                    SQL &= " and pu.Atc ='S'"
                                End If
                                SQL &= " and pr.Produto = " & Funcoes.aspas(DataGridItens.Rows(Linha).Cells("CodigoProdutoEfetivado").Value.ToString.Trim)
                                comm.CommandText = SQL
                                dr = comm.ExecuteReader

                                ' With a term of agreement ('S'), the protocol result is ignored.
                                ' Otherwise a missing row or 'N' stops the save, and the reader is
                                ' closed before each Return so comm can be reused.
                                If Not flagTermoDeAcordo = "S" Then
                                    If dr.Read Then
                                        If dr("ConvenioProtocolo").ToString.Trim = "N" Then
                                            ' A caixa de entrada bloqueia notas sem GNRE
                                            MsgBox("Essa Caixa de Entrada está Configurada para Bloquear notas sem Lançamento de GNRE.", MsgBoxStyle.Exclamation, "ERRO")
                                            dr.Close()
                                            Return
                                        End If
                                    Else
                                        ' A caixa de entrada bloqueia notas sem GNRE
                                        MsgBox("Essa Caixa de Entrada está Configurada para Bloquear notas sem Lançamento de GNRE.", MsgBoxStyle.Exclamation, "ERRO")
                                        dr.Close()
                                        Return
                                    End If
                                    dr.Close()
                                Else
                                    dr.Close()
                                End If
                            End If
                        Next

                        ' A GNRE was entered but no item needed it, so the four key fields are
                        ' cleared. The document update then sees them empty and writes NULL to
                        ' every C112 column.
                        If flagGeraLancamentoGNRE And Not CalculoPadronizadoLinhaPorLinha Then
                            MsgBox("Este XML já possui ICMS-ST , GNRE não deve ser lançada.", MsgBoxStyle.Exclamation, "ERRO")
                            cmbC112_COD_DA.Text = ""
                            cmbC112_UF.Text = ""
                            txtC112_NUM_DA.Text = ""
                            txtC112_COD_REC.Text = ""
                        End If
                    End If
                End If

                ' CONSISTÊNCIA DAS NOTAS REFERENCIADAS CONFORME A REGRA DE CFOPs
                '---------------------------------------------------------------------------
                Dim CFOPCriterio As String = ""
                Dim CFOPChecado As String = ""
                Dim flagReferenciaValida As Boolean = True
                Dim flagPrimeiraExecucao As Boolean = True
                Dim flagNaoExisteNotaReferenciada As Boolean = False
                Dim flagPularRestanteListaNotaReferenciada As Boolean = False
                Dim NotasReferenciadas As String = ""
                Dim flagExecutarPrimeiraVez As Boolean = True
                ChaveReferenciada = ""
                ' The referenced-note rules apply only when BloqueiaSemReferenciada is configured
                ' for this inbox.
                If BloqueiaSemReferenciada Then

                    LogGNRE = "Consistência das Notas que possuem Notas Referênciadas"
                    ' Reads the references already stored on this note; if several rows match, the
                    ' last one read wins.
                    SQL = " SELECT NFeReferenciadas "
                    SQL &= " from" & vbTab & "RFDNota1 n with (nolock) "
                    SQL &= " where n.CaixaEntrada = " & Funcoes.aspas(Identificacao)
                    SQL &= " and n.Numero = " & Funcoes.aspas(txtNumero.Text)
                    SQL &= " and n.Serie = " & Funcoes.aspas(txtSerie.Text)
                    SQL &= " and n.CNPJCPFEmitente = " & Funcoes.aspas(txtCNPJCPFEmitente.Text)
                    SQL &= " and n.ChaveAcessoNFE = " & Funcoes.aspas(txtChaveAcessoNFE.Text.Trim)
                    comm.CommandText = SQL

                    dr = comm.ExecuteReader
                    While dr.Read
                        NotasReferenciadas = dr("NFeReferenciadas").ToString
                    End While
                    dr.Close()

                    For Linha As Integer = 0 To DataGridItens.Rows.Count - 1
                        ' Nota que já possui referenciada gravada
                        If NotasReferenciadas.Trim.Length > 0 Then
                            ChaveReferenciada = NotasReferenciadas
                            flagJaTinhaNotaReferenciada = "S"
                            flagVeioNotaReferenciadaPreenchidaManuamente = "N"
                            If flagPularRestanteListaNotaReferenciada Then
                                Exit For
                            End If
                        End If

                        ' SETAR VARIAVEIS DE CONTROLE
                        flagExecutarPrimeiraVez = True
                        flagPrimeiraExecucao = True

                        CFOPCriterio = DataGridItens.Rows(Linha).Cells("CFOPItem").Value.ToString.Trim
                        CFOPChecado = ""

                        ' CFOPs 5916/6916 are treated as needing a reference at once, so the CFOP
                        ' query is skipped and the user is prompted directly.
                        If CFOPCriterio = "5916" Or CFOPCriterio = "6916" Then
                            flagReferenciaValida = False
                            flagExecutarPrimeiraVez = False
                        End If

                        ' This loop runs at most twice per item. After a successful link, Continue
                        ' Do runs the CFOP rule again to see whether the new link satisfies it.
                        Do
                            If flagExecutarPrimeiraVez Then

                                ' PEGAR OS CFOPS DAS NOTAS QUE JÁ REFERENCIAM ESTA CHAVE
                                SQL = " select CaixaEntrada, CNPJCPFEmitente, Serie, Numero" & vbCrLf
                                SQL &= " into #nf" & vbCrLf
                                SQL &= " from" & vbTab & "RFDNota1 n with (nolock)" & vbCrLf
                                SQL &= " where  n.TipoEntrada = 'X' " & vbCrLf
                                SQL &= " and n.CaixaEntrada = " & Funcoes.aspas(Identificacao) & vbCrLf
                                SQL &= " and n.NFEReferenciadas like '%" & txtChaveAcessoNFE.Text.Trim.Replace("'", "''") & "%'" & vbCrLf & vbCrLf
                                SQL &= " SELECT distinct CFOPItem from RFDNota1Item i with (nolock) " & vbCrLf
                                SQL &= " where exists (" & vbTab & "select 1 from #nf n " & vbCrLf
                                SQL &= " " & vbTab & vbTab & vbTab & vbTab & " where" & vbTab & "n.CaixaEntrada = i.CaixaEntrada " & vbCrLf
                                SQL &= " " & vbTab & vbTab & vbTab & vbTab & " and n.CNPJCPFEmitente = i.CNPJCPFEmitente " & vbCrLf
                                SQL &= " " & vbTab & vbTab & vbTab & vbTab & "and n.Numero  = i.Numero " & vbCrLf
                                SQL &= " " & vbTab & vbTab & vbTab & vbTab & "and n.Serie = i.Serie )" & vbCrLf
                                comm.CommandText = SQL
                                dr = comm.ExecuteReader
                                While dr.Read
                                    CFOPChecado &= dr("CFOPItem") & ","
                                End While
                                dr.Close()

                                ' #nf is dropped on the same connection so that the next item or
                                ' retry can create it again without a name clash.
                                SQL = "Drop table #nf "
                                comm.CommandText = SQL
                                comm.ExecuteNonQuery()

                                ' ENTRADA EM DEMONSTRACAO 5120/6120 TEM QUE TER NOTA 5923/6923 TAMBÉM
                                If (CFOPCriterio = "5120" Or CFOPCriterio = "6120") And (CFOPChecado.IndexOf("5923") < 0 And CFOPChecado.IndexOf("6923") < 0) Then
                                    flagReferenciaValida = False

                                    ' DEVOLUCAO DE MERCADORIAS (ESTOQUE EM CONTA ALHEIA) 5116/6116/5117/6117
                                ElseIf (CFOPCriterio = "5116" Or CFOPCriterio = "6116" Or CFOPCriterio = "5117" Or CFOPCriterio = "6117") And (CFOPChecado.IndexOf("5922") < 0 And CFOPChecado.IndexOf("6922") < 0 And CFOPChecado.IndexOf("5116") < 0 And CFOPChecado.IndexOf("5117") < 0) Then
                                    flagReferenciaValida = False

                                    ' TRANSFERENCIA DE CONSIGNAÇÃO
                                ElseIf CFOPCriterio = "5925" And (CFOPChecado.IndexOf("5124") < 0 And CFOPChecado.IndexOf("5125") < 0 And CFOPChecado.IndexOf("5122") < 0 And CFOPChecado.IndexOf("6122") < 0 _
                                        And CFOPChecado.IndexOf("5123") < 0 And CFOPChecado.IndexOf("6123") < 0) Then
                                    flagReferenciaValida = False

                                    ' SIMPLES REMESSA POR CONTA E ORDEM
                                ElseIf (CFOPCriterio = "5923" Or CFOPCriterio = "6923") And (CFOPChecado.IndexOf("5101") < 0 And CFOPChecado.IndexOf("5102") < 0 And CFOPChecado.IndexOf("5401") < 0 And CFOPChecado.IndexOf("5405") < 0 And CFOPChecado.IndexOf("6101") < 0 And CFOPChecado.IndexOf("6102") < 0 _
                                        And CFOPChecado.IndexOf("6401") < 0 And CFOPChecado.IndexOf("6403") < 0 And CFOPChecado.IndexOf("5120") < 0 And CFOPChecado.IndexOf("6120") < 0 And CFOPChecado.Trim.Length = 0) Then
                                    flagReferenciaValida = False
                                Else
                                    ' todos os critérios foram verificados
                                    Exit Do
                                End If
                            End If

                            ' Answering No ends the method without saving. Answering Yes goes on
                            ' to obtain a key and link it.
                            If (Not flagReferenciaValida And flagPrimeiraExecucao) Or (flagNaoExisteNotaReferenciada And Not flagReferenciaValida) Then
                                If MsgBox("Não Existe Nota Referenciada de Acordo com a Regra de CFOPs!" & vbCrLf & vbCrLf & "Deseja Relacionar Agora?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + IIf(flagNaoExisteNotaReferenciada, MsgBoxStyle.DefaultButton2, MsgBoxStyle.OkOnly), "ERRO") = MsgBoxResult.No Then
                                    If My.Settings.RespeitaDataLimite = "S" Then
                                        If flagNaoExisteNotaReferenciada And Not flagReferenciaValida Then
                                            If MsgBox("Deseja Salvar Assim Mesmo?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.Critical, "MENSAGEM") = MsgBoxResult.Yes Then
                                                Exit For
                                            End If
                                            Return
                                        End If
                                        Return
                                    Else
                                        If flagNaoExisteNotaReferenciada And Not flagReferenciaValida Then
                                            If MsgBox("Deseja Salvar Assim Mesmo?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.Critical, "MENSAGEM") = MsgBoxResult.Yes Then
                                                Exit For
                                            End If
                                            Return
                                        End If
                                        Return
                                    End If
                                End If

                                If flagJaTinhaNotaReferenciada = "N" Then
                                    ' A key is typed only when no reference is stored; several
                                    ' keys can be entered separated by commas.
                                    ChaveReferenciada = InputBox("Entre Com a Chave Referenciada para Pesquisar:", "Filtrar Chave de Acesso")
                                    flagJaTinhaNotaReferenciada = "N"
                                    flagVeioNotaReferenciadaPreenchidaManuamente = "S"
                                End If
                                flagPularRestanteListaNotaReferenciada = True

                                ' An empty key or the note's own key stops the method with nothing
                                ' saved.
                                If ChaveReferenciada.ToString.Trim = "" Then
                                    ChaveReferenciada = ""
                                    MsgBox("Chave Não Informada", MsgBoxStyle.Information, "MENSAGEM")
                                    Return
                                End If

                                If ChaveReferenciada.ToString.Trim = txtChaveAcessoNFE.Text.Trim Then
                                    ChaveReferenciada = ""
                                    MsgBox("Chave Informada é Igual à Chave da Nota Validada.", MsgBoxStyle.Information, "MENSAGEM")
                                    Return
                                End If

                                Dim ArrChavesReferenciadasManual As String()
                                Dim ChavesManual As String = ""
                                Dim NroDocReferenciado As String

                                ' Splits the typed text on commas; for example, "K1,K2" gives two
                                ' keys.
                                ArrChavesReferenciadasManual = ChaveReferenciada.Trim.Split(","c)
                                SQL = " SELECT Numero, Data = ISNULL(DataEntradaSaidaApuracao,DataEmissao) ,DataHoraImpSPED ,Serie, CnpjCPFEmitente,ChaveAcessoNFE "
                                SQL &= " FROM RFDNOTA1 with (nolock) "

                                ' A single key is matched by equality. With several keys, only
                                ' parts whose Val is nonzero go into the IN list.
                                If ArrChavesReferenciadasManual.Count = 1 Then
                                    SQL &= " WHERE ChaveAcessoNFE = " & Funcoes.aspas(ChaveReferenciada)
                                Else
                                    For IdxChave As Integer = 0 To ArrChavesReferenciadasManual.Count - 1
                                        If Val(ArrChavesReferenciadasManual(IdxChave).Trim) <> 0 Then
                                            ChavesManual &= Funcoes.aspas(ArrChavesReferenciadasManual(IdxChave).Trim) & ","
                                        End If
                                    Next

                                    If Not ChavesManual.Trim.Length = 0 Then
                                        ChavesManual = Mid(ChavesManual, 1, Len(ChavesManual) - 1)
                                        SQL &= " WHERE isnull(ChaveAcessoNFE, '') IN (" & ChavesManual & ")"
                                    End If
                                End If
                                comm.CommandText = SQL
                                dr = comm.ExecuteReader

                                ' When the key is not found and was typed, the method stops. A
                                ' stored key that is not found just leaves this item without the
                                ' valid mark.
                                If Not dr.Read Then
                                    dr.Close()
                                    If flagVeioNotaReferenciadaPreenchidaManuamente = "S" Then
                                        ChaveReferenciada = ""
                                        MsgBox("Chave Inexistente no GDFE ou Nota Referenciada Já Importada!", MsgBoxStyle.Information, "MENSAGEM")
                                        Return
                                    End If
                                Else
                                    dr.Close()
                                    ' With a single key, this note's key is appended to the
                                    ' referenced note's list with "|" as separator, and nothing is
                                    ' added if it is already there. For example, "" becomes "KEY"
                                    ' and "A" becomes "A|KEY". This note then stores the
                                    ' referenced key.
                                    If ArrChavesReferenciadasManual.Count = 1 Then
                                        ' ADICIONA NA NOTA REFERENCIADA A CHAVE DA NOTA VALIDADA
                                        SQL = "UPDATE RFDNOTA1 SET "
                                        SQL &= " NFEReferenciadas =  isnull(NFEReferenciadas,'') + "
                                        SQL &= "                    (case   when isnull(NFEReferenciadas,'') = '' "
                                        SQL &= "                                then " & Funcoes.aspas(txtChaveAcessoNFE.Text.Trim)
                                        SQL &= "                            when isnull(NFEReferenciadas,'') like " & Funcoes.aspas("%" & txtChaveAcessoNFE.Text.Trim & "%")
                                        SQL &= "                                then '' "
                                        SQL &= "                            else " & Funcoes.aspas("|" & txtChaveAcessoNFE.Text.Trim)
                                        SQL &= "                        end)"
                                        SQL &= " WHERE  ChaveAcessoNFE = " & Funcoes.aspas(ChaveReferenciada)
                                        comm.CommandText = SQL
                                        comm.ExecuteNonQuery()
                                        SQL = "UPDATE RFDNOTA1 SET NFEReferenciadas = " & Funcoes.aspas(ChaveReferenciada)
                                        SQL &= " WHERE  ChaveAcessoNFE = " & Funcoes.aspas(txtChaveAcessoNFE.Text.Trim)
                                        comm.CommandText = SQL
                                        comm.ExecuteNonQuery()
                                    Else
                                        ' With several keys, this note stores them joined by "|".
                                        ' Each referenced note receives that same list with its
                                        ' own key replaced by this note's key. For example, for K0
                                        ' with "K1,K2", K1 gets "K0|K2" appended.
                                        SQL = "UPDATE RFDNOTA1 SET NFEReferenciadas = " & Funcoes.aspas(ChaveReferenciada.Replace(",", "|"))
                                        SQL &= " WHERE ChaveAcessoNFE = " & Funcoes.aspas(txtChaveAcessoNFE.Text)
                                        comm.CommandText = SQL
                                        comm.ExecuteNonQuery()
                                        NroDocReferenciado = ""
                                        For IdxDocs As Integer = 0 To ArrChavesReferenciadasManual.Count - 1
                                            NroDocReferenciado = ChaveReferenciada.Replace(",", "|")
                                            SQL = "UPDATE RFDNOTA1 SET NFEReferenciadas = isnull(NFEReferenciadas,'') + Replace(" & Funcoes.aspas(NroDocReferenciado) & "," & Funcoes.aspas(ArrChavesReferenciadasManual(IdxDocs)) & "," & Funcoes.aspas(txtChaveAcessoNFE.Text) & ")"
                                            SQL &= " WHERE ChaveAcessoNFE = " & Funcoes.aspas(ArrChavesReferenciadasManual(IdxDocs))
                                            comm.CommandText = SQL
                                            comm.ExecuteNonQuery()
                                        Next
                                    End If

                                    ' After linking, normal items retry the CFOP rule. For items
                                    ' that skipped it (5916/6916), the whole item loop ends.
                                    flagReferenciaValida = True
                                    If flagExecutarPrimeiraVez Then
                                        Continue Do
                                    End If
                                    Exit For
                                End If
                            End If
                            Exit Do
                        Loop
                    Next

                End If

ConsistenciaReferenciadaConcluida:
                '-------------------------------------
                ' MANIFESTAÇÃO DO DESTINATÁRIO
                '-------------------------------------
                Dim ComplementoMensagem As String = ""
                ' The recipient manifestation applies only to NF-e, with SPK or Manifestacao "S"
                ' and manifestation tied to validation ("S" or "M").
                HouveJustificativa = False
                LogGNRE = "Manisfestação do Destinatario"
                If TipoXML = "NFE" And (SPK = "S" Or Manifestacao = "S") And (VinculaManifestacaoValidacao = "S" Or VinculaManifestacaoValidacao = "M") Then
                    For Linha As Integer = 0 To DataGridEventos.Rows.Count - 1
                        ' Scans the events grid for earlier manifestations: 210200 marks a
                        ' previous manifestation, while 210220 or 210240 also mark the
                        ' unknown/not-realized kind.
                        If DataGridEventos.Rows(Linha).Cells("tpEvento").Value = "210200" Then
                            ManifestadaAnteriormente = True
                        ElseIf DataGridEventos.Rows(Linha).Cells("tpEvento").Value = "210220" Or DataGridEventos.Rows(Linha).Cells("tpEvento").Value = "210240" Then
                            ManifestadaAnteriormente = True
                            ManifestadaDesconhecimentoAnteriormente = True
                        End If
                    Next

                    ' VERIFICAR O LIMITE DE DIAS PARA MANIFESTAÇÃO (OPERAÇÃO ESTADUAL E INTERESTADUAL)
                    '-------------------------------------------------------------------------------------------------
                    If My.Settings.RespeitaDataLimite = "N" And ValidacaoNegativaPrevia = False And Not (flagHouveRespostaEventoDeManifestacaoConfirmacao And My.Settings.ManifestacaoDestinatario = "S") And Not (flagHouveRespostaEventoDeManifestacaoCiencia And My.Settings.ManifestacaoDestinatario = "C") Then
                        ' When the date limit is not respected and no matching manifestation
                        ' exists yet, reaching the day limit blocks the validation. Confirmation
                        ' with setting "S" or ciência with setting "C" skips this check.
                        If (Val(LimiteDiasManifestValidEstadual) <> 0) Or (Val(LimiteDiasManifestValidInterEstadual) <> 0) Then
                            ' A negative day count means the emission date is later than the
                            ' machine clock, so the user is told to check the computer's date.
                            If DateDiff(DateInterval.Day, CDate(DataEmissaoNFE), Now) < 0 Then
                                MsgBox("Atenção existe um erro de configuração de datas em seu computador. Entre em contato com o suporte." & vbCrLf & "Data Calculada: " & CDate(DataEmissaoNFE).ToString, MsgBoxStyle.Exclamation, "MENSAGEM")
                                Return
                            End If
                            If txtUFEmitente.Text = UFCaixaEntrada Then
                                If (Val(LimiteDiasManifestValidEstadual) <> 0) Then
                                    ' Days since emission are compared with the limit minus one.
                                    ' For example, with a limit of 30, a note emitted 29 days ago
                                    ' is already blocked.
                                    If DateDiff(DateInterval.Day, CDate(DataEmissaoNFE), Now) >= Val(LimiteDiasManifestValidEstadual - 1) Then
                                        MsgBox("Validação Configurada pra Manifestação Conjunta, porém o Limite de Dias para a Manifestação da Operação Estadual foi atingido." & vbCrLf & vbCrLf & "Validação Não Será Efetivada!", MsgBoxStyle.Exclamation, "MENSAGEM")
                                        Return
                                    End If
                                End If
                            Else
                                If (Val(LimiteDiasManifestValidInterEstadual) <> 0) Then
                                    If DateDiff(DateInterval.Day, CDate(DataEmissaoNFE), Now) >= Val(LimiteDiasManifestValidInterEstadual - 1) Then
                                        MsgBox("Validação Configurada pra Manifestação Conjunta, porém o Limite de Dias para a Manifestação da Operação Interestadual foi atingido." & vbCrLf & vbCrLf & "Validação Não Será Efetivada!", MsgBoxStyle.Exclamation, "MENSAGEM")
                                        Return
                                    End If
                                End If
                            End If
                        End If
                    Else
                        ' When the limit is respected, exceeding it does not block; instead
                        ' ComplementoMensagem is set to "S" to ask for a justification later.
                        If My.Settings.RespeitaDataLimite = "S" Then
                            If (Val(LimiteDiasManifestValidEstadual) <> 0) Or (Val(LimiteDiasManifestValidInterEstadual) <> 0) Then
                                If DateDiff(DateInterval.Day, CDate(DataEmissaoNFE), Now) < 0 Then
                                    MsgBox("Atenção existe um erro de configuração de datas em seu computador. Entre em contato com o suporte." & vbCrLf & "Data Calculada: " & CDate(DataEmissaoNFE).ToString, MsgBoxStyle.Exclamation, "MENSAGEM")
                                    Return
                                End If

                                If txtUFEmitente.Text = UFCaixaEntrada Then
                                    If (Val(LimiteDiasManifestValidEstadual) <> 0) Then
                                        If DateDiff(DateInterval.Day, CDate(DataEmissaoNFE), Now) >= Val(LimiteDiasManifestValidEstadual - 1) Then
                                            ComplementoMensagem = "S"
                                        End If
                                    End If
                                Else
                                    If (Val(LimiteDiasManifestValidInterEstadual) <> 0) Then
                                        If DateDiff(DateInterval.Day, CDate(DataEmissaoNFE), Now) >= Val(LimiteDiasManifestValidInterEstadual - 1) Then
                                            ComplementoMensagem = "S"
                                        End If
                                    End If
                                End If
                            End If

                            ' The over-limit mark only matters when the note already had a 210220
                            ' or 210240 event; otherwise it is cleared.
                            If ManifestadaDesconhecimentoAnteriormente = False Then
                                ComplementoMensagem = ""
                            Else
                                If ComplementoMensagem = "S" Then
                                    If Manifestou = False Then
                                        ComplementoMensagem = ""
                                    Else
                                        If flagHouveRespostaEventoDeManifestacaoNaoRealizada Or flagHouveRespostaEventoDeManifestacaoDesconhecimento Then
                                            If flagHouveRespostaEventoDeManifestacaoConfirmacao Then
                                                MsgBox("Já Existe uma Evento de Manifestação", MsgBoxStyle.Critical, "MENSAGEM")
                                            Else
                                                ' The justification typed here becomes the text sent
                                                ' with the event. Empty text or a plain "S" is
                                                ' rejected, as is anything over 250 characters.
                                                ComplementoMensagem = InputBox("Nota com manifestação de operação não realizada." & vbCrLf & vbCrLf & "Para realizar a confirmação da opareção entre com a justificativa (max. 250 caracteres)", "ATENÇÃO")
                                                If ComplementoMensagem.Trim.Length = 0 Or ComplementoMensagem = "S" Then
                                                    MsgBox("É obrigatório justificar o atraso na manifestação. Reinicie o processo de Validação.", MsgBoxStyle.Exclamation, "MENSAGEM")
                                                    Return
                                                Else
                                                    If ComplementoMensagem.Trim.Length > 250 Then
                                                        MsgBox("Justificativa tem " & ComplementoMensagem.Trim.Length & " e não pode ultrapassar a 250 caracteres", MsgBoxStyle.Exclamation, "MENSAGEM")
                                                        Return
                                                    End If
                                                    HouveJustificativa = True
                                                    ' The justification is written to its own daily
                                                    ' file, named with the yyyyMMdd date, together with
                                                    ' the key and the user.
                                                    Dim nomeArquivoLogJust As String = "LogOperacao_Justificativa_" & Format(Now, "yyyyMMdd") & ".txt"
                                                    Dim mensagemLogJust As String = "Justificativa = " & ComplementoMensagem.Trim & " | "
                                                    mensagemLogJust &= "ChaveAcessoNFE = " & txtChaveAcessoNFE.Text.Trim & " | "
                                                    mensagemLogJust &= "Usuario = " & MySettingsUsuarioLogin & " | "
                                                    mensagemLogJust &= "Data Alteração = " & Format(DateTime.Now, "") & " | "
                                                    Funcoes.GravaLogOperacao("", Identificacao, mensagemLogJust, nomeArquivoLogJust)
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' VALIDAR A ORDEM DAS MANIFESTAÇÕES JÁ REALIZADAS (A ÚLTIMA É A QUE VALE)
                    If flagHouveRespostaEventoDeManifestacaoNaoRealizada Or flagHouveRespostaEventoDeManifestacaoDesconhecimento Then
                        ' The latest manifestation counts. A not-realized event blocks unless a
                        ' later confirmation exists, and the timestamps are compared as
                        ' yyyyMMddHHmmss text. With RespeitaDataLimite "S" and Dormenia on, it
                        ' only sets ValidacaoNegativaPrevia.
                        If flagHouveRespostaEventoDeManifestacaoNaoRealizada Then
                            If flagHouveRespostaEventoDeManifestacaoConfirmacao = False Then
                                If My.Settings.RespeitaDataLimite = "N" Or Dormenia = False Then
                                    MsgBox("Ja Houve Manifestação de Operação Não Realizada. Impossível Efetuar a Validação.", MsgBoxStyle.Exclamation, "MENSAGEM")
                                    Return
                                End If
                                ValidacaoNegativaPrevia = True
                            Else
                                If Format(CDate(DataHoraEnvioEventoDeManifestacaoConfirmacao), "yyyyMMddHHmmss") < Format(CDate(DataHoraEnvioEventoDeManifestacaoNaoRealizada), "yyyyMMddHHmmss") Then
                                    If My.Settings.RespeitaDataLimite = "N" Or Dormenia = False Then
                                        MsgBox("Ja Houve Manifestação de Operação Não Realizada. Impossível Efetuar a Validação.", MsgBoxStyle.Exclamation, "MENSAGEM")
                                        Return
                                    End If
                                    ValidacaoNegativaPrevia = True
                                End If
                            End If
                        End If
                        ' An unknown-operation event always blocks unless a confirmation was sent
                        ' after it.
                        If flagHouveRespostaEventoDeManifestacaoDesconhecimento Then
                            If flagHouveRespostaEventoDeManifestacaoConfirmacao = False Then
                                MsgBox("Ja Houve Manifestação de Desconhecimento da Operação. Impossível Efetuar a Validação.", MsgBoxStyle.Exclamation, "MENSAGEM")
                                Return
                            End If
                            If Format(CDate(DataHoraEnvioEventoDeManifestacaoConfirmacao), "yyyyMMddHHmmss") < Format(CDate(DataHoraEnvioEventoDeManifestacaoDesconhecimento), "yyyyMMddHHmmss") Then
                                MsgBox("Ja Houve Manifestação de Desconhecimento da Operação. Impossível Efetuar a Validação.", MsgBoxStyle.Exclamation, "MENSAGEM")
                                Return
                            End If
                        End If
                    End If

                    ' A new manifestation is chosen only when there is no confirmation and no
                    ' cancellation. Without ciência, setting "C" sends ciência and any other value
                    ' sends confirmation. With ciência already sent, only setting "S" sends
                    ' confirmation.
                    If Not (flagHouveRespostaEventoDeManifestacaoConfirmacao Or flagHouveRespostaEventoDeCancelamento) Then
                        If flagHouveRespostaEventoDeManifestacaoCiencia = False Then
                            If My.Settings.ManifestacaoDestinatario = "C" Then
                                ManifestacaoQueSeraFeita = "C"
                            Else
                                ManifestacaoQueSeraFeita = "M"
                            End If
                        Else
                            If My.Settings.ManifestacaoDestinatario = "S" Then
                                ManifestacaoQueSeraFeita = "M"
                            End If
                        End If

                        ' When nothing is to be sent, mode "M" stops the save; the other mode
                        ' continues without manifesting.
                        If ManifestacaoQueSeraFeita.Trim.Length = 0 Then
                            If VinculaManifestacaoValidacao = "M" Then
                                MsgBox("Não foi possível Manifestar a Nota por instabilidade na SEFAZ. Por favor, tente novamente.", MsgBoxStyle.Exclamation, "MENSAGEM")
                                Return
                            End If
                        Else
                            Manifestou = False
                            Dim tpEvento As String = ""
                            Dim descEvento As String = ""

                            If ManifestacaoQueSeraFeita = "C" Then
                                tpEvento = "210210"
                                descEvento = "Ciencia da Operacao"
                            ElseIf ManifestacaoQueSeraFeita = "M" Then
                                tpEvento = "210200"
                                descEvento = "Confirmacao da Operacao"
                            End If

                            ' A note with an earlier unknown or not-realized event and no
                            ' confirmation can be manifested only with the justification typed
                            ' above.
                            If ManifestadaDesconhecimentoAnteriormente Then
                                If flagHouveRespostaEventoDeManifestacaoNaoRealizada Or flagHouveRespostaEventoDeManifestacaoDesconhecimento Then
                                    If flagHouveRespostaEventoDeManifestacaoConfirmacao = False Then
                                        If ComplementoMensagem.Trim.Length = 0 Then
                                            MsgBox("Não Foi Possivel Realizar a Manifestação, Favor Realizar o Processo Novamente.", MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
                                            Return
                                        End If
                                    End If
                                End If
                            End If
                            LogGNRE = "Executando TransmitirEvento()"

                            Try
                                Dim versao As String = ""
                                Dim cOrgao As String = ""
                                Dim tpAMB As String = ""
                                Dim versaoEvento As String = ""
                                ' The four empty strings are handed to
                                ' DefineParametrosVersaoWebServiceManifestacao and then passed on
                                ' to TransmitirEvento as the version, body, environment and event
                                ' version.
                                oNfeEveManifestacao.DefineParametrosVersaoWebServiceManifestacao(versao, cOrgao, tpAMB, versaoEvento)

                                ' The event goes to SEFAZ while the database transactions are
                                ' still open. A later rollback undoes the database changes but not
                                ' the transmitted event.
                                oNfeEveManifestacao.TransmitirEvento(Identificacao, "", versao, UFCaixaEntrada, txtNumero.Text.Trim, txtChaveAcessoNFE.Text.Trim, 0, "", 0, "", tpEvento, "1", descEvento, "", My.Settings.PathNFeWSDL, My.Settings.PathNFeXML, tpAMB, cOrgao, versaoEvento _
                                , "", "", "", "", "", "", "", MySettingsCertificadoSerial, oCertificadoManifestacao, My.Settings.UsuarioLogin, "", ComplementoMensagem, "", "GDFE-Validacao")

                                MsgBox("Mensagem da Sefaz: " & vbCrLf & vbCrLf & oNfeEveManifestacao.WServ.CodigoResposta.Trim & "-" & oNfeEveManifestacao.WServ.MensagemResposta.Trim, MsgBoxStyle.Exclamation, "MENSAGEM")
                                ' The manifestation counts as done when SEFAZ returns a protocol
                                ' or, without one, response 573.
                                If Not oNfeEveManifestacao.WServ.ProtocoloSefaz Is Nothing Then
                                    If Not oNfeEveManifestacao.WServ.ProtocoloSefaz.Trim.Length = 0 Then
                                        Manifestou = True
                                    Else
                                        If oNfeEveManifestacao.WServ.CodigoResposta = "573" Then
                                            Manifestou = True
                                        End If
                                    End If
                                End If
                                ' A missing or empty protocol with any response other than 573
                                ' stops the save. With 573, the message about an existing
                                ' confirmation is shown and the save continues.
                                If oNfeEveManifestacao.WServ.ProtocoloSefaz = "" Or ManifestacaoQueSeraFeita = "" Then
                                    If oNfeEveManifestacao.WServ.CodigoResposta <> "573" Then
                                        MsgBox("Não foi Possível Realizar a Manifestar de Confirmação, Tente Novamente.", MsgBoxStyle.Critical, "MENSAGEM DE ERRO.")
                                        Return
                                    End If
                                    MsgBox("Não foi Possível Realizar a Manifestar de Confirmação, Pois Já existe um Evento de Confirmação Vinculado a Essa Nota.", MsgBoxStyle.Critical, "MENSAGEM DE ERRO.")
                                End If

                            Catch ex As Exception
                                ' Any failure while transmitting counts as not manifested; the
                                ' decision is left to the checks below.
                                Manifestou = False
                            End Try

                            ' In mode "M", the validation cannot finish without a successful
                            ' manifestation.
                            If VinculaManifestacaoValidacao = "M" And Not Manifestou Then
                                Me.Cursor = Cursors.Default
                                MsgBox("Não é possível concluir o processo de validação da DANFE Recebida!", MsgBoxStyle.Information, "MENSAGEM")
                                Return
                            End If
                            If VinculaManifestacaoValidacao = "M" And Not Manifestou And oNfeEveManifestacao.WServ.ProtocoloSefaz = "" Then
                                Me.Cursor = Cursors.Default
                                MsgBox("Não é possível concluir o processo de validação da DANFE Recebida!", MsgBoxStyle.Information, "MENSAGEM")
                                Return
                            End If
                        End If
                    End If
                End If

                '-------------------------------------
                ' ATUALIZAÇÃO DOS DADOS DO DOCUMENTO
                '-------------------------------------
                If TipoXML = "CTE" Then
                    ' For a CT-e, a response starting with 101 or 151, or a cancellation event,
                    ' stamps today's date with user 'CANCELADA'. Otherwise the import marks are
                    ' cleared and the apuração date is saved. Only reception sequence 1 is
                    ' updated.
                    LogGNRE = "Atualizando Dados RFDCTE"
                    SQL = "update RFDCTE set "
                    If Mid(txtMensagemResposta.Text.Trim, 1, 3) = "101" Or Mid(txtMensagemResposta.Text.Trim, 1, 3) = "151" Or flagHouveRespostaEventoDeCancelamento Then
                        SQL &= "DataHoraImpSPED = " & Funcoes.aspas(Format(Now, "yyyy/MM/dd")) & ","
                        SQL &= "UsuarioImpSPED = 'CANCELADA'"
                    Else
                        SQL &= "DataHoraImpSPED = NULL,"
                        SQL &= "UsuarioImpSPED = NULL,"
                        SQL &= "DataEntradaSaidaApuracao = " & Funcoes.aspas(Format(CDate(txtDataEntradaSaidaApuracao.Text), "yyyy/MM/dd"))
                    End If
                    SQL &= " where ChaveAcessoCTE = " & Funcoes.aspas(txtChaveAcessoNFE.Text)
                    SQL &= " and CaixaEntrada = " & Funcoes.aspas(Identificacao)
                    SQL &= " and SeqRecepcao = 1"
                Else
                    ' When duplicate validation is mandatory, either the invoice text or the "no
                    ' duplicates" checkbox is required.
                    If ObrigatorioValidarDuplicata Then
                        If txtFaturas.Text.Trim.Length = 0 And Not chkNaoPossuiDuplicatas.Checked Then
                            MsgBox("É necessário haver a validação das duplicatas.", MsgBoxStyle.Information, "ERRO")
                            Return
                        End If
                    End If
                    LogGNRE = "Atualizando Dados RFDNota1"
                    SQL = "update RFDNota1 set "
                    ' The collection-document columns are stored only when all four key fields are
                    ' filled; otherwise every C112 column is set to NULL.
                    If Not cmbC112_COD_DA.Text.Trim.Length = 0 And Not cmbC112_UF.Text.Trim.Length = 0 And Not txtC112_NUM_DA.Text.Trim.Length = 0 And Not txtC112_COD_REC.Text.Trim.Length = 0 Then
                        ' The combos save SelectedValue rather than the displayed text.
                        SQL &= "C112_COD_DA = " & Funcoes.aspas(cmbC112_COD_DA.SelectedValue) & ","
                        SQL &= "C112_UF = " & Funcoes.aspas(cmbC112_UF.SelectedValue) & ","
                        SQL &= "C112_NUM_DA  = " & Funcoes.aspas(txtC112_NUM_DA.Text.Trim) & ","
                        SQL &= "C112_COD_REC  = " & Funcoes.aspas(txtC112_COD_REC.Text.Trim) & ","
                        SQL &= "C112_DT_VCTO = " & Funcoes.aspas(Format(txtC112_DT_VCTO.Value, "yyyy/MM/dd")) & ","
                        SQL &= "C112_DT_PGTO = " & Funcoes.aspas(Format(txtC112_DT_PGTO.Value, "yyyy/MM/dd")) & ","
                        ' Monetary values go through Funcoes.SQLDecimal, and dates are written as
                        ' yyyy/MM/dd strings.
                        SQL &= "C112_VL_DA = " & Funcoes.SQLDecimal(txtC112_VL_DA.Text.Trim) & ","
                        SQL &= "C112_COD_AUT = " & Funcoes.aspas(txtC112_COD_AUT.Text.Trim) & ","
                        SQL &= "C112_VL_TOT_DA = " & Funcoes.SQLDecimal(txtC112_VL_TOT_DA.Text.Trim) & ","
                        SQL &= "C112_VL_JUROS_DA = " & Funcoes.SQLDecimal(txtC112_VL_JUROS_DA.Text.Trim) & ","
                        SQL &= "C112_VL_MULTA_DA = " & Funcoes.SQLDecimal(txtC112_VL_MULTA_DA.Text.Trim) & ","
                    Else
                        SQL &= "C112_COD_DA = NULL,"
                        SQL &= "C112_UF = NULL,"
                        SQL &= "C112_NUM_DA  = NULL,"
                        SQL &= "C112_COD_REC = NULL,"
                        SQL &= "C112_DT_VCTO = NULL,"
                        SQL &= "C112_DT_PGTO = NULL,"
                        SQL &= "C112_VL_DA = NULL,"
                        SQL &= "C112_COD_AUT = NULL,"
                        SQL &= "C112_VL_TOT_DA = NULL,"
                        SQL &= "C112_VL_JUROS_DA = NULL,"
                        SQL &= "C112_VL_MULTA_DA = NULL,"
                    End If
                    SQL &= "DuplicataValidada = 'S',"
                    SQL &= "EmitenteSNac = " & Funcoes.aspas(IIf(chkEmitenteSNac.Checked, "S", "N")) & ","
                    SQL &= "Faturas = " & Funcoes.aspas(txtFaturas.Text.Trim) & ","
                    SQL &= "ComputadorValidacao = " & Funcoes.aspas(WorkStation) & ","
                    ' For an NF-e, response prefixes 101, 151 and 155 are handled as cancelled and
                    ' get the 'CANCELADA' stamp, so the dates and TudoCertoParaSPED are left
                    ' untouched.
                    If Mid(txtMensagemResposta.Text.Trim, 1, 3) = "101" Or Mid(txtMensagemResposta.Text.Trim, 1, 3) = "151" Or Mid(txtMensagemResposta.Text.Trim, 1, 3) = "155" Then
                        SQL &= "DataHoraImpSPED = " & Funcoes.aspas(Format(Now, "yyyy/MM/dd")) & ","
                        SQL &= "UsuarioImpSPED = 'CANCELADA'"
                    Else
                        SQL &= "DataHoraImpSPED = NULL,"
                        SQL &= "UsuarioImpSPED = NULL,"
                        SQL &= "DataEntradaSaidaApuracao = " & Funcoes.aspas(Format(CDate(txtDataEntradaSaidaApuracao.Text), "yyyy/MM/dd")) & ","
                        SQL &= "DataEntradaSaida = " & Funcoes.aspas(Format(CDate(txtDataEntradaSaida.Text), "yyyy/MM/dd")) & ","
                        ' Stores 'S' only when every item had an effective code and a valid Uso.
                        SQL &= "TudoCertoParaSPED = " & Funcoes.aspas(IIf(flagSalvamento, "S", "N"))
                    End If
                    SQL &= " where CaixaEntrada = " & Funcoes.aspas(Identificacao)
                    SQL &= " and CNPJCPFEmitente = " & Funcoes.aspas(txtCNPJCPFEmitente.Text)
                    ' The number is compared numerically through Val, so "000123" matches 123.
                    SQL &= " and Numero  = " & Val(txtNumero.Text)
                    SQL &= " and Serie = " & Funcoes.aspas(txtSerie.Text)
                End If
                comm.CommandText = SQL
                comm.ExecuteNonQuery()

                ' A status-C change touches neither the items nor the product relations.
                If VirarStatusC And (TipoXML = "NFE" Or TipoXML = "CTE") Then
                Else
                    ' ATUALIZAÇÃO DOS ITENS E DO RELACIONAMENTO PRODUTO EMITENTE x PRODUTO
                    For Linha As Integer = 0 To DataGridItens.Rows.Count - 1
                        ' Each item is found by inbox, emitter, number, series, CFOP, product code
                        ' and Sequencial. The effective code is cut to 25 characters.
                        SQL = "update RFDNota1Item set "
                        SQL &= "CodigoProdutoEfetivado = " & Funcoes.aspas(Mid(DataGridItens.Rows(Linha).Cells("CodigoProdutoEfetivado").Value.ToString.Trim, 1, 25)) & ","
                        SQL &= "UsoNFEntrada = " & Funcoes.aspas(DataGridItens.Rows(Linha).Cells("UsoNFEntrada").Value.ToString.Trim) & ","
                        SQL &= "FatorConvEstoque = " & Funcoes.SQLDecimal(DataGridItens.Rows(Linha).Cells("FatorConvEstoque").Value.ToString.Trim) & ","
                        SQL &= "AuxCli1 = " & Funcoes.aspas(DataGridItens.Rows(Linha).Cells("AuxCli1").Value.ToString.Trim)
                        ' The calculated tax values are saved only when the PRD calculation is
                        ' enabled.
                        If MySettingsPRD = "S" Then
                            SQL &= ", ValorBaseICMSCalculado = " & Funcoes.SQLDecimal(DataGridItens.Rows(Linha).Cells("ValorBaseICMSCalculado").Value.ToString.Trim)
                            SQL &= ", ValorICMSCalculado = " & Funcoes.SQLDecimal(DataGridItens.Rows(Linha).Cells("ValorICMSCalculado").Value.ToString.Trim)
                            SQL &= ", ValorBaseICMSSubsCalculado = " & Funcoes.SQLDecimal(DataGridItens.Rows(Linha).Cells("ValorBaseICMSSubsCalculado").Value.ToString.Trim)
                            SQL &= ", ValorICMSSubsCalculado = " & Funcoes.SQLDecimal(DataGridItens.Rows(Linha).Cells("ValorICMSSubsCalculado").Value.ToString.Trim)
                            SQL &= ", ICMSReducOpeIntUsadoCalculo = " & Funcoes.SQLDecimal(DataGridItens.Rows(Linha).Cells("ICMSReducOpeIntUsadoCalculo").Value.ToString.Trim)
                            SQL &= ", ICMSAliqOpeIntUsadoCalculo = " & Funcoes.SQLDecimal(DataGridItens.Rows(Linha).Cells("ICMSAliqOpeIntUsadoCalculo").Value.ToString.Trim)
                            SQL &= ", ICMSAliqFinalOpeIntUsadoCalculo = " & Funcoes.SQLDecimal(DataGridItens.Rows(Linha).Cells("ICMSAliqFinalOpeIntUsadoCalculo").Value.ToString.Trim)
                            SQL &= ", IVAAjustadoUsadoCalculo = " & Funcoes.SQLDecimal(DataGridItens.Rows(Linha).Cells("IVAAjustadoUsadoCalculo").Value.ToString.Trim)
                            SQL &= ", IVAOpeIntUsadoCalculo = " & Funcoes.SQLDecimal(DataGridItens.Rows(Linha).Cells("IVAOpeIntUsadoCalculo").Value.ToString.Trim)
                            SQL &= ", CSTUsadoCalculo = " & Funcoes.SQLDecimal(DataGridItens.Rows(Linha).Cells("CSTUsadoCalculo").Value.ToString.Trim)
                            SQL &= ", ICMSValorPautaOpeIntUsadoCalculo = " & Funcoes.SQLDecimal(DataGridItens.Rows(Linha).Cells("ICMSValorPautaOpeIntUsadoCalculo").Value.ToString.Trim)
                        End If

                        SQL &= " where CaixaEntrada = " & Funcoes.aspas(Identificacao)
                        SQL &= " and CNPJCPFEmitente = " & Funcoes.aspas(txtCNPJCPFEmitente.Text)
                        SQL &= " and Numero  = " & Val(txtNumero.Text)
                        SQL &= " and Serie = " & Funcoes.aspas(txtSerie.Text)
                        SQL &= " and CFOPItem = " & Funcoes.aspas(DataGridItens.Rows(Linha).Cells("CFOPItem").Value.ToString.Trim)
                        SQL &= " and CodigoProduto = " & Funcoes.aspas(DataGridItens.Rows(Linha).Cells("CodigoProduto").Value.ToString.Trim)
                        SQL &= " and Sequencial = " & Val(DataGridItens.Rows(Linha).Cells("Sequencial").Value.ToString.Trim)
                        comm.CommandText = SQL
                        comm.ExecuteNonQuery()

                        ' Operação Com XML/Validação Normal
                        If Not VeioCFOP Then
                            ' GRAVAR A RELAÇÃO DE CÓDIGO DO PRODUTO EFETIVADO x CODIGO DO PRODUTO DO EMITENTE (ProdutoEmitente)
                            '------------------------------------------------------------------------------------------------------------------------------------------
                            LogGNRE = "Verificando se o Produto Existe na ProdutoEmitente"
                            ' The emitter-product to effective-product relation is looked up in
                            ' ProdutoEmitente through comm2 and then updated, or inserted when
                            ' missing.
                            Dim ProdutoEmitenteOrigem As String = ""
                            Dim FatorConvEstoqueOrigem As String = ""
                            Dim UsoNFEntradaOrigem As String = ""
                            Dim flagChaveExiste As Boolean = False

                            ' EXECUTADO SOMENTE SE O ITEM ESTIVER PREENCHIDO
                            If Not txtCNPJCPFEmitente.Text.Trim.Length = 0 And Not DataGridItens.Rows(Linha).Cells("CodigoProduto").Value.ToString.Trim.Length = 0 And Not DataGridItens.Rows(Linha).Cells("Unidade").Value.ToString.Trim.Length = 0 And Not DataGridItens.Rows(Linha).Cells("CodigoProdutoEfetivado").Value.ToString.Trim.Length = 0 Then
                                ' Runs only when emitter, product code, unit and effective code
                                ' are all filled. The fixed mandatory CNPJ value is the same in
                                ' the select, update and insert, so the rows match.
                                SQL = "select Produto, FatorConvEstoque = isnull(FatorConvEstoque,0), UsoNFEntrada"
                                SQL &= " from ProdutoEmitente with (NOLOCK)"
                                SQL &= " where cnpjcpfMandatorio = '99999999999999'"
                                SQL &= " and cnpjcpf = " & Funcoes.aspas(txtCNPJCPFEmitente.Text)
                                SQL &= " and ProdutoEmitente = " & Funcoes.aspas(DataGridItens.Rows(Linha).Cells("CodigoProduto").Value.ToString.Trim)

                                ' Off the physical SPED base, the relation is kept per inbox:
                                ' MinhaCaixaEntradaBaseRelacionaProduto when set, otherwise this
                                ' inbox. The same rule is used in the update and the insert.
                                If UsarBaseFisicaSPED = False Then
                                    If MinhaCaixaEntradaBaseRelacionaProduto.Trim.Length = 0 Then
                                        SQL &= " and CaixaEntrada = " & Funcoes.aspas(Identificacao)
                                    Else
                                        SQL &= " and CaixaEntrada = " & Funcoes.aspas(MinhaCaixaEntradaBaseRelacionaProduto)
                                    End If
                                End If

                                comm2.CommandText = SQL
                                dr = comm2.ExecuteReader
                                If dr.Read Then
                                    flagChaveExiste = True
                                    ProdutoEmitenteOrigem = dr("Produto").ToString.Trim
                                    FatorConvEstoqueOrigem = dr("FatorConvEstoque").ToString.Trim
                                    UsoNFEntradaOrigem = dr("UsoNFEntrada").ToString.Trim
                                End If
                                dr.Close()

                                If flagChaveExiste Then
                                    LogGNRE = "Atualizando a ProdutoEmitente"
                                    Dim flagExisteDiferenteNaBase As Boolean = False

                                    ' Marks a change when the product, factor or Uso differs from
                                    ' the stored relation. Only then is UsuarioAlteracao written.
                                    If Not ProdutoEmitenteOrigem.Trim.ToUpper = Mid(DataGridItens.Rows(Linha).Cells("CodigoProdutoEfetivado").Value.ToString.Trim, 1, 25).ToUpper.Trim Or Not Funcoes.SQLDecimal(FatorConvEstoqueOrigem) = Funcoes.SQLDecimal(DataGridItens.Rows(Linha).Cells("FatorConvEstoque").Value.ToString.Trim) Or Not UsoNFEntradaOrigem = DataGridItens.Rows(Linha).Cells("UsoNFEntrada").Value.ToString.Trim Then
                                        flagExisteDiferenteNaBase = True
                                    End If

                                    SQL = "update ProdutoEmitente set "
                                    SQL &= "Produto = " & Funcoes.aspas(Mid(DataGridItens.Rows(Linha).Cells("CodigoProdutoEfetivado").Value.ToString.Trim, 1, 25)) & ","
                                    SQL &= "DataHoraRelacionamento = GetDate(),"
                                    SQL &= "Usuario = " & Funcoes.aspas(MySettingsUsuarioLogin) & ","
                                    SQL &= "UnidadeCompra = " & Funcoes.aspas(DataGridItens.Rows(Linha).Cells("Unidade").Value.ToString.Trim) & ","
                                    SQL &= "FatorConvEstoque = " & Funcoes.SQLDecimal(DataGridItens.Rows(Linha).Cells("FatorConvEstoque").Value.ToString.Trim) & ","
                                    SQL &= "UsoNFEntrada = " & Funcoes.aspas(DataGridItens.Rows(Linha).Cells("UsoNFEntrada").Value.ToString.Trim) & ","
                                    SQL &= "UltimoNFE = " & Val(txtNumero.Text) & ","
                                    SQL &= "Microcomputador = " & Funcoes.aspas(WorkStation)
                                    If flagExisteDiferenteNaBase Then
                                        SQL &= ", UsuarioAlteracao = " & Funcoes.aspas(MySettingsUsuarioLogin)
                                    End If
                                    SQL &= " where cnpjcpfMandatorio = '99999999999999'"
                                    SQL &= " and cnpjcpf = " & Funcoes.aspas(txtCNPJCPFEmitente.Text)
                                    SQL &= " and ProdutoEmitente = " & Funcoes.aspas(DataGridItens.Rows(Linha).Cells("CodigoProduto").Value.ToString.Trim)

                                    If UsarBaseFisicaSPED = False Then
                                        If MinhaCaixaEntradaBaseRelacionaProduto.Trim.Length = 0 Then
                                            SQL &= " and CaixaEntrada = " & Funcoes.aspas(Identificacao)
                                        Else
                                            SQL &= " and CaixaEntrada = " & Funcoes.aspas(MinhaCaixaEntradaBaseRelacionaProduto)
                                        End If
                                    End If

                                Else
                                    LogGNRE = "Inserindo o Produto na ProdutoEmitente"
                                    ' New relations get the current user in both user columns,
                                    ' along with the purchase unit, factor, Uso and the note
                                    ' number as UltimoNFE.
                                    SQL = "insert into ProdutoEmitente ("
                                    SQL &= "cnpjcpf,"
                                    SQL &= "ProdutoEmitente,"
                                    SQL &= "cnpjcpfMandatorio,"
                                    SQL &= "Produto,"
                                    SQL &= "DataHoraRelacionamento,"
                                    SQL &= "Usuario,"
                                    SQL &= "UsuarioAlteracao,"
                                    SQL &= "UnidadeCompra,"
                                    SQL &= "FatorConvEstoque,"
                                    SQL &= "UsoNFEntrada,"
                                    SQL &= "UltimoNFE,"
                                    SQL &= "Microcomputador,"
                                    SQL &= "Desativado"
                                    If UsarBaseFisicaSPED = False Then
                                        SQL &= ",CaixaEntrada"
                                    End If
                                    SQL &= ") values ("
                                    SQL &= Funcoes.aspas(txtCNPJCPFEmitente.Text) & ","
                                    SQL &= Funcoes.aspas(DataGridItens.Rows(Linha).Cells("CodigoProduto").Value.ToString.Trim) & ","
                                    SQL &= "'99999999999999',"
                                    SQL &= Funcoes.aspas(Mid(DataGridItens.Rows(Linha).Cells("CodigoProdutoEfetivado").Value.ToString.Trim, 1, 25)) & ","
                                    SQL &= "GetDate(),"
                                    SQL &= Funcoes.aspas(MySettingsUsuarioLogin) & ","
                                    SQL &= Funcoes.aspas(MySettingsUsuarioLogin) & ","
                                    SQL &= Funcoes.aspas(DataGridItens.Rows(Linha).Cells("Unidade").Value.ToString.Trim) & ","
                                    SQL &= Funcoes.SQLDecimal(DataGridItens.Rows(Linha).Cells("FatorConvEstoque").Value.ToString.Trim) & ","
                                    SQL &= Funcoes.aspas(DataGridItens.Rows(Linha).Cells("UsoNFEntrada").Value.ToString.Trim) & ","
                                    SQL &= Val(txtNumero.Text) & ","
                                    SQL &= Funcoes.aspas(WorkStation) & ","
                                    SQL &= Funcoes.aspas("N")
                                    If UsarBaseFisicaSPED = False Then
                                        If MinhaCaixaEntradaBaseRelacionaProduto.Trim.Length = 0 Then
                                            SQL &= "," & Funcoes.aspas(Identificacao)
                                        Else
                                            SQL &= "," & Funcoes.aspas(MinhaCaixaEntradaBaseRelacionaProduto)
                                        End If
                                    End If
                                    SQL &= ")"
                                End If

                                System.Threading.Thread.Sleep(10)
                                ' Runs through comm2, so the relation change belongs to the
                                ' DB2-side transaction and is committed or rolled back with it.
                                comm2.CommandText = SQL
                                comm2.ExecuteNonQuery()

                            End If
                        End If

                        ' Item já importado no SPED
                        If DataGridItens.Rows(Linha).Cells("DataHoraImpSPED").Value.ToString.Trim.Length > 0 And My.Settings.RespeitaDataLimite = "N" And Dormenia Then
                            ' An item already imported into SPED, with the limit not respected and
                            ' Dormenia on, marks this as a re-validation for the ticket step.
                            flagEhPrimeiraExecucaoCalculoGNRE = True
                        End If
                    Next
                End If
            End If

            '------------------------------------------------------------------------------------
            ' ATUALIZAR STATUS DO XML (RFDNFE / RFDCTE)
            '------------------------------------------------------------------------------------
            SQL = ""
            If TipoXML = "NFE" Then
                ' The RFDNFE update is built in pieces, and every branch ends in a comma because
                ' StatusConsultaNFe is always appended next.
                LogGNRE = "Atualizando a RFDNFE"
                SQL = "update RFDNFE set "
                ' The modality is saved as 'R' for responsibility and as null otherwise.
                If cmbModalidade.Text = "Responsabilidade" Then
                    SQL &= "TipoValidacao = 'R', "
                Else
                    SQL &= "TipoValidacao = null,"
                End If
                ' The status becomes C for VirarStatusC and E for a cancellation event. Status X
                ' becomes 4 when CodigoResposta is '100' and 7 otherwise, with a note in LogObs.
                ' Any other status is left unchanged.
                If VirarStatusC Then
                    SQL &= "Status = 'C',"
                Else
                    If flagHouveRespostaEventoDeCancelamento Then
                        SQL &= "Status = 'E',"
                    Else
                        If txtStatus.Text = "X" Then
                            SQL &= "Status = case WHEN CodigoResposta = '100' then '4' else '7' end, "
                            SQL &= "LogObs = " & Funcoes.aspas("Movido do Status [X] - " & My.Settings.UsuarioLogin.Trim & " - " & Format(Now, "dd/MM/yyyy HH:mm") & " (Revalidação)") & ","
                        End If
                    End If
                End If

            ElseIf TipoXML = "CTE" Then
                ' For a CT-e, CodigoResposta holds the status letter: C or E, or unchanged when
                ' neither applies.
                LogGNRE = "Atualizando a RFDCTE"
                SQL = "update RFDCTE set "
                If VirarStatusC Then
                    SQL &= "CodigoResposta = 'C',"
                Else
                    If flagHouveRespostaEventoDeCancelamento Then
                        SQL &= "CodigoResposta = 'E',"
                    End If
                End If
            End If

            SQL &= "StatusConsultaNFe = " & Funcoes.aspas(StatusConsultaNFe) & ","

            If TipoXML = "NFE" Then
                ' The SEFAZ code and message are kept only when the consultation status is 'I',
                ' and are cleared otherwise.
                If StatusConsultaNFe = "I" Then
                    SQL &= "CodMsgSefaz = " & Funcoes.aspas(CodMsgSefaz) & ","
                    SQL &= "MsgSefaz = " & Funcoes.aspas(MsgSefaz) & ","
                Else
                    SQL &= "CodMsgSefaz = '',"
                    SQL &= "MsgSefaz = '',"
                End If
            End If
            SQL &= "UsuarioConsultaNFe = " & Funcoes.aspas(MySettingsUsuarioLogin) & ","
            SQL &= "DataHoraConsultaNFe = Getdate(),"
            ' The consultation XML, the user and the server date are written along with the
            ' status, for reception sequence 1 in this inbox.
            SQL &= "ConsultaXML = " & Funcoes.aspas(NfeXMLInnerXml.Trim)
            If TipoXML = "NFE" Then
                SQL &= " where ChaveAcessoNFE = " & Funcoes.aspas(txtChaveAcessoNFE.Text)
            ElseIf TipoXML = "CTE" Then
                SQL &= " where ChaveAcessoCTE = " & Funcoes.aspas(txtChaveAcessoNFE.Text)
            End If
            SQL &= " and CaixaEntrada = " & Funcoes.aspas(Identificacao)
            SQL &= " and SeqRecepcao = 1"

            comm.CommandText = SQL
            comm.ExecuteNonQuery()

            '-------------------------
            ' ABERTURA DE TICKET DE INTEGRAÇÃO NO TURBOSPED
            '-------------------------
            If MySettingsTSPED = "S" And flagSalvamento Then
                ' The ticket is opened only with the ticket module on and a fully classified note,
                ' using its own DB2 transaction.
                Try
                    LogGNRE = "Abrindo conexão  DB3"
                    If conn3.State = ConnectionState.Closed Then
                        conn3.Open()
                    End If
                    LogGNRE = "Abrindo Transacao DB3"
                    objTran3 = conn3.BeginTransaction
                    comm3.Transaction = objTran3

                    ' For a re-validation, a blocked ticket queue for the apuração month stops the
                    ' save; otherwise the ticket function becomes "H".
                    If flagEhPrimeiraExecucaoCalculoGNRE Then
                        Dim pTSPED As New MideFen.TSPED
                        If pTSPED.FilaTicketTSPEDCompetenciaBloqueada(ConnectionStringDB2, Identificacao, CDate(txtDataEntradaSaidaApuracao.Text).Year, CDate(txtDataEntradaSaidaApuracao.Text).Month) Then
                            MsgBox("Esta Chave de Acesso Se Encontra Escriturada no SPED em Competência que a fila de Tickes de Importação está Bloqueada. Impossível Re-validar!", MsgBoxStyle.Critical, "MENSAGEM")
                            Return
                        End If
                        FuncaoTicket = "H"
                    End If

                    LogGNRE = "Abertura do Ticket"
                    SQL = "EXEC PrRFDTurboSpedTicket "
                    SQL &= " @Funcao = " & Funcoes.aspas(FuncaoTicket) & ","
                    SQL &= " @TipoArquivo = " & Funcoes.aspas(TipoXML) & ","
                    ' Characters 21–22 of the access key are the document model in NF-e and CT-e
                    ' keys and are sent as @COD_MOD.
                    SQL &= " @COD_MOD = " & Funcoes.aspas(Mid(txtChaveAcessoNFE.Text, 21, 2)) & ","
                    SQL &= " @IND_OPER = " & Funcoes.aspas("0") & ","
                    SQL &= " @Centralizador = " & Funcoes.aspas(My.Settings.IDCentralizador) & ","
                    SQL &= " @CaixaEntrada = " & Funcoes.aspas(Identificacao) & ","
                    SQL &= " @DataMovimento = " & Funcoes.aspas(Format(CDate(txtDataEntradaSaidaApuracao.Text), "yyyy/MM/dd")) & ","
                    SQL &= " @NroFabricacao = NULL,"
                    SQL &= " @SeqRecepcao = NULL,"
                    SQL &= " @CNPJCPFEmitente = " & Funcoes.aspas(txtCNPJCPFEmitente.Text) & ","
                    SQL &= " @Serie = " & Funcoes.aspas(txtSerie.Text) & ","
                    SQL &= " @Numero = " & Val(txtNumero.Text) & ","
                    SQL &= " @ChaveAcessoDOC = " & Funcoes.aspas(txtChaveAcessoNFE.Text)
                    comm3.CommandText = SQL
                    comm3.CommandTimeout = 60
                    ' The ticket procedure runs inside objTran3, so the ticket is committed only
                    ' after the central and SPED transactions.
                    comm3.ExecuteNonQuery()
                    flagAbriuTicket = True
                Catch ex As Exception
                    ' Any ticket failure is rethrown with a clearer message so the outer Catch
                    ' rolls back all three transactions.
                    Throw New Exception("Não Foi Possivel Abrir o Ticket de Integração Automatica do TurboSped. Erro: " & ex.Message)
                End Try
            End If

            ' efetivar o salvamento
            LogGNRE = "Comitando Transacao DB"
            ' The commits run in order DB, DB2, DB3. If a later commit fails, the earlier ones
            ' stay in place because their flags skip the rollback.
            objTran.Commit()
            flagHouveCommitDB = True

            ' Comita Transacao no SPED somente se houver Tx ativa
            If MySettingsINTE = "S" And (TipoXML = "NFE" Or TipoXML = "CTE") Then
                LogGNRE = "Comitando Transacao DB2"
                ' objTran2 is committed under the same condition that opened it.
                objTran2.Commit()
                flagHouveCommitDB2 = True
            End If

            If MySettingsTSPED = "S" And flagSalvamento Then

                LogGNRE = "Comitando Transacao DB3"
                objTran3.Commit()
                flagHouveCommitDB3 = True

                ' The ticket row is read back after the commit only to fill the log fields;
                ' nothing else uses these values.
                If flagAbriuTicket Then
                    LogGNRE = "Recuperando o Numero do Ticket para Gravar no LOG"
                    SQL = "select Ticket, DataHoraCriacaoTicket, COD_MOD, Centralizador, CaixaEntrada, ChaveAcessoDOC, Status"
                    SQL &= " from RFDTurboSpedTicket with (NOLOCK)"
                    SQL &= " where CaixaEntrada = " & Funcoes.aspas(Identificacao)
                    SQL &= " and ChaveAcessoDOC = " & Funcoes.aspas(txtChaveAcessoNFE.Text)
                    comm3.CommandText = SQL
                    dr = comm3.ExecuteReader
                    If dr.Read Then
                        NumeroTicket = dr("Ticket").ToString.Trim
                        DataHoraCriacaoTicketNoTicket = dr("DataHoraCriacaoTicket").ToString.Trim
                        COD_MODNoTicket = dr("COD_MOD").ToString.Trim
                        CentralizadorNoTicket = dr("Centralizador").ToString.Trim
                        CaixaEntradaNoTicket = dr("CaixaEntrada").ToString.Trim
                        ChaveAcessoDOCNoTicket = dr("ChaveAcessoDOC").ToString.Trim
                        StatusNoTicket = dr("Status").ToString.Trim
                    End If
                    dr.Close()
                End If
            End If

            ' DEFINIR MSG DE RETORNO PARA O USUÁRIO.
            '----------------------------------------------------------------------------------
            If flagHouveRespostaEventoDeCancelamento Then
                ' The cancellation notice is shown in addition to the status message that follows.
                MsgBox("XML Foi Cancelado via Evento e se encontra agora no Status 'E-Canceladas via Evento'", MsgBoxStyle.Information, "MENSAGEM")
            End If
            If VirarStatusC Then
                MsgBox("Status Atualizado Como C-Canceladas Ainda Sem XML", MsgBoxStyle.Information, "MENSAGEM")
            Else
                ' The message shows INVÁLIDA when the consultation status is 'I' and VÁLIDA
                ' otherwise.
                MsgBox("Status Atualizado Como " & IIf(StatusConsultaNFe = "I", "INVÁLIDA", "VÁLIDA"), MsgBoxStyle.Information, "MENSAGEM")
            End If

            If TipoXML = "NFE" Then
                ' When no confirmation was recorded, the events are queried again after the
                ' commits. A failure here cannot roll anything back; answering No only turns it
                ' into an error message.
                If Not flagHouveRespostaEventoDeManifestacaoConfirmacao Then

                    LogGNRE = "Executando NovaConsultarEventosXML()"

                    Try
                        Dim NfeEveConsulta As New MideFen.NFEEVE(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB, My.Settings.NotaFiscalSQL, Identificacao)
                        Dim Retorno As Integer = NfeEveConsulta.NovaConsultarEventosXML(oCertificadoConsulta, OpcaoCertificadoPublico, txtCNPJCPFEmitente.Text, txtSerie.Text, txtNumero.Text, txtChaveAcessoNFE.Text, txtStatus.Text, My.Settings.PathNFeWSDL, My.Settings.CertificadoSerial, My.Settings.PathNFeXML, My.Settings.ConnectionStringDB2, My.Settings.IDCentralizador, MySettingsTSPED)
                    Catch ex As Exception
                        If MsgBox(ex.Message.Trim & vbCrLf & vbCrLf & "Deseja Continuar/Prosseguir ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.No Then
                            Throw New Exception("Processo Interrompido ao Efetuar a Consulta de Eventos Para Confirmar o Evento de Manifestacao")
                        End If
                    End Try
                End If
            End If
            ' Reaching this marker is what tells the Finally block that the save completed.
            LogGNRE = "Fim da Validacao"
        Catch ex As System.Data.OleDb.OleDbException
            ' Database errors roll back every transaction not yet committed and add a note for
            ' each to the logged error text.
            Dim MensagemErroTecnica As String = ex.Message
            ErroGravouHistorico = MensagemErroTecnica
            If Not objTran Is Nothing AndAlso Not flagHouveCommitDB Then
                objTran.Rollback()
                ErroGravouHistorico &= " - objTran.Rollback Efetuado"
            End If
            If MySettingsINTE = "S" Then
                If Not objTran2 Is Nothing AndAlso Not flagHouveCommitDB2 Then
                    objTran2.Rollback()
                    ErroGravouHistorico &= " - objTran2.Rollback Efetuado"
                End If
            End If
            ' The ticket transaction is rolled back only under the same condition that created it.
            If MySettingsTSPED = "S" And flagSalvamento Then
                If Not objTran3 Is Nothing AndAlso Not flagHouveCommitDB3 Then
                    objTran3.Rollback()
                    ErroGravouHistorico &= " - objTran3.Rollback Efetuado"
                End If
            End If
            MsgBox("Mensagem do Banco de Dados: " & MensagemErroTecnica, MsgBoxStyle.Critical, "MENSAGEM")
            ' Exit Sub still runs Finally, but it skips closing the form at the end of the method.
            Exit Sub
        Catch ex As Exception
            ' Other exceptions, including those thrown on purpose by the competence, GNRE and
            ' ticket checks, get the same rollback handling.
            Dim MensagemErroTecnica As String = ex.Message
            ErroGravouHistorico = MensagemErroTecnica
            If Not objTran Is Nothing AndAlso Not flagHouveCommitDB Then
                objTran.Rollback()
                ErroGravouHistorico &= " - objTran.Rollback Efetuado"
            End If
            If MySettingsINTE = "S" Then
                If Not objTran2 Is Nothing AndAlso Not flagHouveCommitDB2 Then
                    objTran2.Rollback()
                    ErroGravouHistorico &= " - objTran2.Rollback Efetuado"
                End If
            End If
            If MySettingsTSPED = "S" And flagSalvamento Then
                If Not objTran3 Is Nothing AndAlso Not flagHouveCommitDB3 Then
                    objTran3.Rollback()
                    ErroGravouHistorico &= " - objTran3.Rollback Efetuado"
                End If
            End If
            MsgBox(MensagemErroTecnica, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Finally
            ' Connections are closed under the same settings that opened them, and on every exit
            ' path, including early Returns.
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If

            If MySettingsINTE = "S" Then
                If conn2.State = ConnectionState.Open Then
                    conn2.Close()
                End If
            End If

            If MySettingsTSPED = "S" And flagSalvamento Then
                If conn3.State = ConnectionState.Open Then
                    conn3.Close()
                End If
            End If

            ' GRAVAÇÃO DO LOG DE OPERAÇÃO DA VALIDAÇÃO
            '---------------------------------------------------------------------

            Dim NomeArquivoLog As String = "LogOperacao_Validacao_" & Format(Now, "yyyyMMdd") & ".txt"

            ' One line per validation attempt goes into a daily log file. It holds the settings,
            ' the manifestation flags, the ticket data, the commit flags, the last step, any error
            ' with its SQL, and each item's classification.
            Dim MensagemLog As String = "Validacao de XML do TipoXML = " & TipoXML.Trim & " | "
            MensagemLog &= "ChaveAcessoNFE = " & txtChaveAcessoNFE.Text.Trim & " | "
            MensagemLog &= "VinculaManifestacaoValidacao = " & VinculaManifestacaoValidacao.ToString.Trim & " | "
            MensagemLog &= "My.Settings.ManifestacaoDestinatario = " & My.Settings.ManifestacaoDestinatario.Trim & " | "
            MensagemLog &= "My.Settings.RespeitaDataLimite = " & My.Settings.RespeitaDataLimite.Trim & " | "
            MensagemLog &= "LimiteDiasManifestValidEstadual = " & LimiteDiasManifestValidEstadual.ToString.Trim & " | "
            MensagemLog &= "LimiteDiasManifestValidInterEstadual = " & LimiteDiasManifestValidInterEstadual.ToString.Trim & " | "
            MensagemLog &= "ManifestadaAnteriormente = " & ManifestadaAnteriormente.ToString.Trim & " | "
            MensagemLog &= "flagHouveRespostaEventoDeManifestacaoConfirmacao = " & flagHouveRespostaEventoDeManifestacaoConfirmacao.ToString.Trim & " | "
            MensagemLog &= "flagHouveRespostaEventoDeManifestacaoCiencia = " & flagHouveRespostaEventoDeManifestacaoCiencia.ToString.Trim & " | "
            MensagemLog &= "flagHouveRespostaEventoDeManifestacaoNaoRealizada = " & flagHouveRespostaEventoDeManifestacaoNaoRealizada.ToString.Trim & " | "
            MensagemLog &= "flagHouveRespostaEventoDeManifestacaoDesconhecimento = " & flagHouveRespostaEventoDeManifestacaoDesconhecimento.ToString.Trim & " | "
            MensagemLog &= "ManifestacaoQueSeraFeita = " & ManifestacaoQueSeraFeita.ToString.Trim & " | "
            MensagemLog &= "Manifestou = " & Manifestou.ToString.Trim & " | "
            MensagemLog &= "HouveJustificativa = " & HouveJustificativa.ToString.Trim & " | "
            MensagemLog &= "ObrigatorioValidarDuplicata = " & ObrigatorioValidarDuplicata.ToString.Trim & " | "
            ' This read of the manifestation object is why the object is created before any
            ' branching.
            MensagemLog &= "ProtocoloSefaz = " & oNfeEveManifestacao.WServ.ProtocoloSefaz & " | "
            MensagemLog &= "AbriuTicket = " & flagAbriuTicket.ToString.Trim & " | "
            MensagemLog &= "NroTicketAberto = " & NumeroTicket.Trim & " | "
            MensagemLog &= "DataHoraCriacaoTicketNoTicket = " & DataHoraCriacaoTicketNoTicket.Trim & " | "
            MensagemLog &= "COD_MODNoTicket = " & COD_MODNoTicket.Trim & " | "
            MensagemLog &= "CentralizadorNoTicket = " & CentralizadorNoTicket.Trim & " | "
            MensagemLog &= "CaixaEntradaNoTicket = " & CaixaEntradaNoTicket.Trim & " | "
            MensagemLog &= "ChaveAcessoDOCNoTicket = " & ChaveAcessoDOCNoTicket.Trim & " | "
            MensagemLog &= "StatusNoTicket = " & StatusNoTicket.Trim & " | "
            MensagemLog &= "MySettingsTicketCompetenciaFechada = " & MySettingsTicketCompetenciaFechada.ToString.Trim & " | "
            MensagemLog &= "HouveCommitDB = " & flagHouveCommitDB.ToString.Trim & " | "
            MensagemLog &= "HouveCommitDB2 = " & flagHouveCommitDB2.ToString.Trim & " | "
            MensagemLog &= "HouveCommitDB3 = " & flagHouveCommitDB3.ToString.Trim & " | "
            MensagemLog &= "UltimaEtapa = " & LogGNRE.Trim & " | "
            ' On error, the last SQL text built is logged beside the message, showing which
            ' statement was running.
            MensagemLog &= "MensagemErroParaLog = " & IIf(ErroGravouHistorico.Trim.Length = 0, "<sem erro>", ErroGravouHistorico.Trim & " - SQL: " & SQL)

            MensagemLog &= "VersaoSistema: " & VersaoExecutavel() & "  -  Ultimo Setup: " & Funcoes.DataHoraUltimoPacoteSetupAtualizacao()

            ' Each item is added on its own line with its code, effective code, Uso, factor and
            ' VeioSalvo flag.
            For Linha As Integer = 0 To DataGridItens.Rows.Count - 1
                MensagemLog &= vbCrLf & "CodigoProduto : " & DataGridItens.Rows(Linha).Cells("CodigoProduto").Value.ToString.Trim & " | "
                MensagemLog &= "CodigoProdutoEfetivado : " & DataGridItens.Rows(Linha).Cells("CodigoProdutoEfetivado").Value.ToString.Trim & " | "
                MensagemLog &= "UsoNFEntrada : " & DataGridItens.Rows(Linha).Cells("UsoNFEntrada").Value.ToString.Trim & " | "
                MensagemLog &= "FatorConvEstoque : " & DataGridItens.Rows(Linha).Cells("FatorConvEstoque").Value.ToString.Trim & " | "
                MensagemLog &= "VeioSalvo : " & DataGridItens.Rows(Linha).Cells("VeioSalvo").Value.ToString.Trim & " | "
            Next

            MensagemLog &= "DataApuracao = " & txtDataEntradaSaidaApuracao.Text.ToString.Trim & " | "
            MensagemLog &= "DataEntradaMercadoria = " & txtDataEntradaSaida.Text.ToString.Trim & " | "
            MensagemLog &= "DataHoraEstacao = " & Format(Now, "dd/MM/yyyy HH:mm:ss") & " | "
            MensagemLog &= "NomeIPEstacao = " & NomeComputador.ToString.Trim & " | "
            MensagemLog &= "NomeDoUsuario = " & My.Settings.UsuarioNome

            ' The reference flags are logged only when a referenced key was used.
            If Not ChaveReferenciada = "" Then
                MensagemLog &= " | JaTinhaNotaReferenciada = " & flagJaTinhaNotaReferenciada.ToString.Trim
                MensagemLog &= " | NotaReferenciadaPreenchidaManuamente = " & flagVeioNotaReferenciadaPreenchidaManuamente.ToString.Trim
            End If

            Funcoes.GravaLogOperacao("", Identificacao, MensagemLog, NomeArquivoLog)

            ' LIMPAR TELA PARA NOVO SALVAMENTO
            If LogGNRE = "Fim da Validacao" Or ErroGravouHistorico.Trim.Length > 0 Then
                ' The screen is cleared only after success or a caught error. An early Return
                ' leaves the data on screen so the user can correct it and save again.
                LimparTela()
                txtChaveAcessoNFE.Text = ""
                TipoXML = ""
                cmbModalidade.SelectedIndex = 0
            End If
        End Try

        ' When the form was opened from another screen, it closes after a normal end; early
        ' Returns and Exit Sub skip this.
        If OrigemChamada = "VisualizacaoNF" Or OrigemChamada = "Valida-CTE" Then
            Me.Close()
            Me.Dispose()
        End If

    End Sub

End Class

' Drives the participant form's lookups and Sefaz queries. Two buttons open frmProdutoReferencial
' to pick a municipality or country into the code and name boxes, and a third copies the selected
' grid row into the Prompt...Retorno values and closes the form. Two batch handlers walk the
' selected grid rows, skip invalid documents and query the cadastro web service through one reused
' NFE object. One of them updates only the Simples Nacional flag; the other reloads the form
' controls from the answer and saves the whole participant. Failures on each row are appended to
' one text that is shown at the end, and the grid stays disabled while the loop runs.
Imports rfdcripto.TORROREXCripto
Imports System.Xml.XPath
Imports System.Xml
Imports System.Security.Cryptography.X509Certificates
Imports System.IO.File
Imports System.Reflection.Assembly
Imports System.Security.Permissions
Imports System.Data.OleDb
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web
Imports System.IO.Ports
Imports System.Threading.Thread


Partial Public Class frmTORROREXParticipante
    Inherits System.Windows.Forms.Form

    'ID Servidor de Banco de Dados Responsável pela Gestão de Estoque do CNPJ


    'ID Servidor de Conferencia COM PERMISSÃO para BAIXAR LIVROS 

    Private Sub cmdMunicipio_Click(sender As System.Object, e As System.EventArgs) Handles cmdMunicipio.Click
        ' The municipality search is filtered by state, so a UF must be chosen first; an empty or
        ' blank combo text stops here.
        If cmbUF.Text.Trim.Length = 0 Then
            MsgBox("Selecione Primeiro o Estado", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If

        Dim frmPesquisa As New frmProdutoReferencial
        frmPesquisa.UF = cmbUF.Text
        ' Municipalities are read through the MYGASGER connection, while countries below use the
        ' CENTRALIZADOR connection.
        frmPesquisa.Tabela = "TORROREXMatrizMunicipio"
        frmPesquisa.ConnectionStringDB = MySettingsConnectionStringMYGASGER
        ' The current city text, trimmed and upper-cased, is passed as the dialog's default
        ' description.
        frmPesquisa.DescricaoDefault = txtCidade.Text.Trim.ToUpper()
        frmPesquisa.ShowDialog()
        ' After the modal dialog closes, a non-empty SelecionadoCodigo counts as a choice;
        ' otherwise both boxes keep their current text.
        If frmPesquisa.SelecionadoCodigo.Length <> 0 Then
            txtCodigoCidade.Text = frmPesquisa.SelecionadoCodigo.Trim
            txtCidade.Text = frmPesquisa.SelecionadoDescricao.Trim
        End If

    End Sub 'cmdMunicipio_Click

    ''' <summary>
    ''' Same lookup as for the municipality, but with no UF filter and no state precondition.
    ''' </summary>
    Private Sub cmdPais_Click(sender As System.Object, e As System.EventArgs) Handles cmdPais.Click
        Dim frmPesquisa As New frmProdutoReferencial
        frmPesquisa.Tabela = "TORROREXPaises"
        frmPesquisa.ConnectionStringDB = MySettingsConnectionStringCENTRALIZADOR
        frmPesquisa.DescricaoDefault = txtPais.Text.Trim.ToUpper()
        frmPesquisa.ShowDialog()
        If frmPesquisa.SelecionadoCodigo.Length <> 0 Then
            txtCodigoPais.Text = frmPesquisa.SelecionadoCodigo.Trim
            txtPais.Text = frmPesquisa.SelecionadoDescricao.Trim
        End If

    End Sub 'cmdPais_Click

    Private Sub btnRetornoPrompt_Click(sender As System.Object, e As System.EventArgs) Handles btnRetornoPrompt.Click
        ' Every return value is cleared first, so when no row is selected the caller reads blanks
        ' rather than an earlier pick.
        PromptCodigoRetorno = ""
        PromptRAZAOSOCIALRetorno = ""
        PromptPARTENDERECORetorno = ""
        PromptPARTNUMRetorno = ""
        PromptPARTBAIRRORetorno = ""
        PromptPARTCODMUNRetorno = ""
        PromptPARTCODPAISRetorno = ""
        PromptPARTIERetorno = ""
        PromptPARTSUFRAMARetorno = ""
        PromptPARTCOMPLRetorno = ""
        PromptPARTUFRetorno = ""

        If dtgDados.SelectedRows.Count() = 0 Then
            MsgBox("Nenhuma Linha Selecionada", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If
        ' Only the first selected row is returned, even when several are selected; each value is
        ' the trimmed cell text.
        PromptCodigoRetorno = dtgDados.SelectedRows(0).Cells("CnpjCpf").Value.ToString.Trim
        PromptRAZAOSOCIALRetorno = dtgDados.SelectedRows(0).Cells("RazaoSocial").Value.ToString.Trim
        PromptPARTENDERECORetorno = dtgDados.SelectedRows(0).Cells("Endereco").Value.ToString.Trim
        PromptPARTNUMRetorno = dtgDados.SelectedRows(0).Cells("Nro").Value.ToString.Trim
        PromptPARTBAIRRORetorno = dtgDados.SelectedRows(0).Cells("Bairro").Value.ToString.Trim
        PromptPARTCODMUNRetorno = dtgDados.SelectedRows(0).Cells("CodigoCidade").Value.ToString.Trim
        PromptPARTCODPAISRetorno = dtgDados.SelectedRows(0).Cells("CodigoPais").Value.ToString.Trim
        PromptPARTIERetorno = dtgDados.SelectedRows(0).Cells("IE").Value.ToString.Trim
        PromptPARTSUFRAMARetorno = dtgDados.SelectedRows(0).Cells("Suframa").Value.ToString.Trim
        ' The complement is always returned blank; it is not read from the grid.
        PromptPARTCOMPLRetorno = ""
        PromptPARTUFRetorno = dtgDados.SelectedRows(0).Cells("UF").Value.ToString.Trim

        ' The form closes and disposes itself, so the caller gets the result only through the
        ' Prompt...Retorno values.
        Me.Close()
        Me.Dispose()
    End Sub 'btnRetornoPrompt_Click

    ''' <summary>
    ''' Queries Sefaz for each selected row and stores only the Simples Nacional indicator through
    ''' AtualizaFlagRegimeTributario; it changes no other field of the participant.
    ''' </summary>
    Private Sub btnConsultaCadEmitente_Click(sender As System.Object, e As System.EventArgs) Handles btnConsultaCadEmitente.Click

        'tratativa para o DB Histórico
        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If

        ' Maintenance is blocked outside the reference inbox, the same guard the full Sefaz update
        ' uses.
        If ManutencaoProibida = True Then
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" & CaixaEntradaBaseRelacionaProduto & ") Usada para Referenciar Todas as Demais." & vbCrLf & "Operações de Manutenção do Cadastro estão Desabilitadas nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If

        If dtgDados.SelectedRows.Count = 0 Then
            MsgBox("Nenhum Registro Selecionado na GRID", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If

        Dim ExcecaoAcumulada As String
        ExcecaoAcumulada = ""

        ' This first message is only a notice; the Yes/No question that follows is the actual
        ' confirmation.
        MsgBox("ATENÇÃO: " & "Esta funcionalidade Consulta/Altera apenas o Indicador de Regime Simples Nacional para as " & dtgDados.SelectedRows.Count & " Linhas Selecionadas na Grid.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
        Dim callPromptResult As MsgBoxResult = MsgBox("Deseja Buscar os Indicador de Simples nacional para os CNPJs Selecionados que Possuem Inscrição Estadual na SEFAZ via Web Services para as UFs que disponibilizam esta informação?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "MENSAGEM")
        If callPromptResult = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim X509Cert As X509Certificate2
        X509Cert = New X509Certificate2

        'RECUPERACAO DO CERTIFICADO PÚBLICO
        Dim ServidorDeBancoDeDados As String
        ServidorDeBancoDeDados = ""
        ' The certificate lookup gets a server name only when the upper-cased MYGASGER connection
        ' string contains PRETO; otherwise it receives an empty name.
        If MySettingsConnectionStringMYGASGER.ToUpper.IndexOf("PRETO") >= 0 Then ServidorDeBancoDeDados = "sql.servidor2.example"
        Funcoes.RecuperaCertificadoPublicoTelveza(X509Cert, ServidorDeBancoDeDados, "")


        Dim objNFe As New NFE()
        objNFe.Ambiente = "1"
        objNFe.CertificadoSerial = ""
        Dim VersaoDados As String
        VersaoDados = ""
        'passando a string vazio, porque sempre será usada a Última Versão
        Funcoes.VersoesCorrentesWSSefaz("", VersaoDados)
        ' The version filled by the call above is set on the NFE object once and reused for every
        ' row.
        objNFe.VersaoDados = VersaoDados
        ' Every row's query uses these same two request and response file names.
        objNFe.NomeDadosXML = MySettingsPathNFeXML & "\ConsultaCAD-ped.XML"
        objNFe.NomeRespostaXML = MySettingsPathNFeXML & "\ConsultaCAD-rec.XML"

        'Iniciando Reconsulta de Sefaz **************************************************************************************** 27/12/2016 incidente 77437
        Dim objParticipante As New Participante(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)

        ' The grid is disabled for the whole loop and re-enabled in the Finally, so it is
        ' re-enabled even when an exception escapes the loop.
        dtgDados.Enabled = False
        Try
        For iRegistroAtual As Integer = 0 To dtgDados.SelectedRows.Count - 1
            dtgDados.FirstDisplayedScrollingRowIndex = iRegistroAtual
            ' Lets the grid repaint between the sequential web calls. The grid is disabled
            ' meanwhile, so a click cannot change the selected rows.
            Application.DoEvents()

            ' Three filters skip a row without adding anything to the error text: a document that
            ' fails validation, one that is not 14 characters long once dots and dashes are
            ' removed (so CPFs never reach the service), and an IE that is not numeric.
            If Funcoes.ValidaCNPJ_CPF(dtgDados.SelectedRows(iRegistroAtual).Cells("CnpjCpf").Value.ToString.Trim) = False Then
                Continue For
            End If

            If dtgDados.SelectedRows(iRegistroAtual).Cells("CnpjCpf").Value.ToString.Trim.Replace(".", "").Replace("-", "").Length <> 14 Then
                Continue For
            End If

            If Not (IsNumeric(dtgDados.SelectedRows(iRegistroAtual).Cells("IE").Value.ToString.Trim)) Then
                Continue For
            End If

            ' Each row's query runs in its own Try, so a failure, including the thrown no-service
            ' case, is logged and the loop moves on to the next row.
            Try
                objNFe.UF = dtgDados.SelectedRows(iRegistroAtual).Cells("UF").Value.ToString.Trim
                objNFe.CNPJDestinatario = dtgDados.SelectedRows(iRegistroAtual).Cells("CnpjCpf").Value.ToString.Trim
                ' The IE sent is the literal "<forcar>", not the row's IE.
                objNFe.IE = "<forcar>"
                objNFe.ExecutaWebServicesConsultaCAD(MySettingsIDCentralizador, CaixaEntrada, dtgDados.SelectedRows(iRegistroAtual).Cells("CnpjCpf").Value.ToString.Trim, "", dtgDados.SelectedRows(iRegistroAtual).Cells("UF").Value.ToString.Trim, "S", MySettingsPathNFeXML)

                ' An empty service URL after the call means the UF offers no service; it is raised
                ' as an exception so the Catch below records it for this row.
                If objNFe.EnderecoURL.Trim.Length = 0 Then
                    Throw New System.Exception("ATENÇÃO: A UF " & objNFe.UF & " do Participante " & objNFe.CNPJDestinatario & " Ainda Não Disponibiliza Consulta Via Web Services.")
                End If

                ' Any answer code other than 111 or 112 is logged with the service's message and
                ' the row is skipped; either of those two codes leads to the update.
                If objNFe.CodigoResposta <> "111" And objNFe.CodigoResposta <> "112" Then
                    ExcecaoAcumulada = ExcecaoAcumulada & "CNPJ: " & objNFe.CNPJDestinatario & "-" & dtgDados.SelectedRows(iRegistroAtual).Cells("RazaoSocial").Value.ToString.Trim & " - Resposta Sefaz: " & objNFe.CodigoResposta & "-" & objNFe.MensagemResposta & vbCrLf
                    Continue For
                Else
                    Dim RegimeTributario As String
                    RegimeTributario = "N"
                    ' Only an exact match stores "S"; a regime text that differs in case or
                    ' spacing stores "N".
                    If objNFe.xRegApur = "SIMPLES NACIONAL" Then RegimeTributario = "S"
                    ' A database failure is logged here with the Erro prefix and the loop
                    ' continues, so it never reaches the outer Catch.
                    Try
                        objParticipante.AtualizaFlagRegimeTributario(objNFe.CNPJDestinatario, RegimeTributario)

                    Catch ex As Exception
                        ExcecaoAcumulada = ExcecaoAcumulada & "CNPJ: " & objNFe.CNPJDestinatario & "-" & dtgDados.SelectedRows(iRegistroAtual).Cells("RazaoSocial").Value.ToString.Trim & " - Erro: " & ex.Message.Trim & vbCrLf
                    End Try
                End If

            Catch ex As System.Exception
                ExcecaoAcumulada = ExcecaoAcumulada & "CNPJ: " & objNFe.CNPJDestinatario & "-" & dtgDados.SelectedRows(iRegistroAtual).Cells("RazaoSocial").Value.ToString.Trim & " - Erro: " & ex.Message & vbCrLf
            Finally

            End Try
        Next
        Finally
            dtgDados.Enabled = True
        End Try


        ' Empty text means every row was either skipped by the filters or updated; otherwise the
        ' whole list is shown at once in frmMsg.
        If ExcecaoAcumulada.Trim.Length = 0 Then
            MsgBox("Processamento Concluído!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
        Else
            Dim frmMensagem As New frmMsg
            frmMensagem.Texto = ExcecaoAcumulada
            frmMensagem.ShowDialog()
        End If
    End Sub 'btnConsultaCadEmitente_Click

    Private Sub gp_Enter(sender As System.Object, e As System.EventArgs)

    End Sub 'gp_Enter

    ''' <summary>
    ''' After confirmation, Participante decides whether any participant lacks the Atividade field,
    ''' and its ComandoSQl is the query that gets exported.
    ''' </summary>
    Private Sub btnExpExcelParticipantesSemAtiv39ICMS_Click(sender As System.Object, e As System.EventArgs) Handles btnExpExcelParticipantesSemAtiv39ICMS.Click
        Dim callPromptResult As MsgBoxResult = MsgBox("Deseja Exportar a planilha dos Participantes sem o campo Atividade preenchida ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "MENSAGEM")
        If callPromptResult = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim ConsistenciaRetorno As String
        ConsistenciaRetorno = ""


        Dim objParticipante As New Participante(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)

        Try
            If objParticipante.SelectParticipantesSemAtiv39ICMS Then
                ' ConsistenciaRetorno is filled by the export and then shown in the success
                ' message as the place the sheet was written.
                Funcoes.ExportSQL2XLS(Nothing, ConnectionStringSPED, ConsistenciaRetorno, objParticipante.ComandoSQl, False)
                MsgBox("Planilha Exportada em (" & ConsistenciaRetorno & ") Com Sucesso!", MsgBoxStyle.Information, "MENSAGEM")
            Else
                MsgBox("Não há Paritipantes sem o Campo Atividade Preenchidos!", MsgBoxStyle.Information, "MENSAGEM")

            End If
        Catch ex As Exception
            ' Any error from the selection or the export ends as one critical message, and nothing
            ' else is done.
            MsgBox(ex.Message.Trim, MsgBoxStyle.Critical, "MENSAGEM")
        End Try

    End Sub 'btnExpExcelParticipantesSemAtiv39ICMS_Click

    ''' <summary>
    ''' Unlike the flag-only routine, this one accepts 11-character CPFs as well, does not require a
    ''' numeric IE and does not check the service URL, and it saves the full participant record
    ''' after overwriting the address fields from the answer.
    ''' </summary>
    Private Sub btnConsultarSefaz_Click(sender As System.Object, e As System.EventArgs) Handles btnConsultarSefaz.Click
        'tratativa para o DB Histórico
        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If

        If ManutencaoProibida = True Then
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" & CaixaEntradaBaseRelacionaProduto & ") Usada para Referenciar Todas as Demais." & vbCrLf & "Operações de Manutenção do Cadastro estão Desabilitadas nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If

        If dtgDados.SelectedRows.Count = 0 Then
            MsgBox("Nenhum Registro Selecionado na GRID", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If

        Dim ExcecaoAcumulada As String
        ExcecaoAcumulada = ""
        Dim X509Cert As X509Certificate2
        X509Cert = New X509Certificate2

        'RECUPERACAO DO CERTIFICADO PÚBLICO
        Dim ServidorDeBancoDeDados As String
        ServidorDeBancoDeDados = ""
        If MySettingsConnectionStringMYGASGER.ToUpper.IndexOf("PRETO") >= 0 Then ServidorDeBancoDeDados = "sql.servidor2.example"
        Funcoes.RecuperaCertificadoPublicoTelveza(X509Cert, ServidorDeBancoDeDados, "")

        Dim objNFe As New NFE()
        objNFe.Ambiente = "1"
        objNFe.CertificadoSerial = ""
        Dim VersaoDados As String
        VersaoDados = ""
        'passando a string vazio, porque sempre será usada a Última Versão
        Funcoes.VersoesCorrentesWSSefaz("", VersaoDados)
        objNFe.VersaoDados = VersaoDados
        objNFe.NomeDadosXML = MySettingsPathNFeXML & "\ConsultaCAD-ped.XML"
        objNFe.NomeRespostaXML = MySettingsPathNFeXML & "\ConsultaCAD-rec.XML"

        'Iniciando Reconsulta de Sefaz **************************************************************************************** 27/12/2016 incidente 77437
        dtgDados.Enabled = False
        ' The Finally re-enables the grid even when an exception escapes the per-row handling.
        Try
        For iRegistroAtual As Integer = 0 To dtgDados.SelectedRows.Count - 1

            ' Runs at the top of every row, before any Continue For: the row's stored values go to
            ' the form, because the save below takes its values from the form controls.
            dtgDados_RowEnter(Nothing, New DataGridViewCellEventArgs(0, dtgDados.SelectedRows(iRegistroAtual).Index))

            ' Everything after the row load sits inside this Try, and its Finally also runs on
            ' each Continue For, so every row ends with the same reset.
            Try

                dtgDados.FirstDisplayedScrollingRowIndex = iRegistroAtual
                Application.DoEvents()

                If Funcoes.ValidaCNPJ_CPF(dtgDados.SelectedRows(iRegistroAtual).Cells("CnpjCpf").Value.ToString.Trim) = False Then
                    Continue For
                End If

                ' A document is accepted when it has 14 or 11 characters once dots and dashes are
                ' removed; for example, "123.456.789-01" becomes 11 characters and passes, while
                ' any other length is skipped without a message.
                If dtgDados.SelectedRows(iRegistroAtual).Cells("CnpjCpf").Value.ToString.Trim.Replace(".", "").Replace("-", "").Length <> 14 And dtgDados.SelectedRows(iRegistroAtual).Cells("CnpjCpf").Value.ToString.Trim.Replace(".", "").Replace("-", "").Length <> 11 Then
                    Continue For
                End If

                objNFe.UF = dtgDados.SelectedRows(iRegistroAtual).Cells("UF").Value.ToString.Trim
                objNFe.CNPJDestinatario = dtgDados.SelectedRows(iRegistroAtual).Cells("CnpjCpf").Value.ToString.Trim
                objNFe.IE = "<forcar>"
                objNFe.ExecutaWebServicesConsultaCAD(MySettingsIDCentralizador, CaixaEntrada, dtgDados.SelectedRows(iRegistroAtual).Cells("CnpjCpf").Value.ToString.Trim, "", dtgDados.SelectedRows(iRegistroAtual).Cells("UF").Value.ToString.Trim, "S", MySettingsPathNFeXML)

                ' Answers without code 111 or 112 are logged and skip the save, so the form keeps
                ' that row's stored values until the next row loads.
                If objNFe.CodigoResposta <> "111" And objNFe.CodigoResposta <> "112" Then
                    ExcecaoAcumulada = ExcecaoAcumulada & "CNPJ: " & objNFe.CNPJDestinatario & "-" & dtgDados.SelectedRows(iRegistroAtual).Cells("RazaoSocial").Value.ToString.Trim & " - Resposta Sefaz: " & objNFe.CodigoResposta & "-" & objNFe.MensagemResposta & vbCrLf
                    Continue For
                Else
                    ' Only these address fields, the IE and the UF come from the answer; every
                    ' other control keeps what the row load put there.
                    txtRazaoSocial.Text = objNFe.RazaoSocial
                    txtEndereco.Text = objNFe.Endereco
                    txtNro.Text = objNFe.Nro
                    txtBairro.Text = objNFe.Bairro
                    txtCidade.Text = objNFe.Cidade
                    txtCodigoCidade.Text = objNFe.CodigoCidade
                    txtCep.Text = objNFe.CEP
                    txtIE.Text = objNFe.IE
                    ' FindString matches items that start with the answer's UF and returns -1 when
                    ' none does, and -1 leaves no item selected.
                    cmbUF.SelectedIndex = cmbUF.FindString(objNFe.UF)

                    Dim RegimeTributario As String
                    RegimeTributario = "N"

                    ' The regime comes from the Sefaz answer: only "SIMPLES NACIONAL" checks the box.
                    chkRegimeTributario.Checked = (objNFe.xRegApur = "SIMPLES NACIONAL")

                    ' The save passes each check box as "S" or "N", the activity and PIS/COFINS
                    ' regime as the first character of their combo text, and the deduction option
                    ' as its SelectedValue converted to text, which is blank when it is Nothing.
                    Dim objParticipante As New Participante(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
                    ' Fields that the service does not return are saved as the row holds them,
                    ' loaded on the form above, as the Salvar button saves them. One Participante
                    ' is created per saved row.
                    objParticipante.SalvarParticipante("TELA_PARTICIPANTE", "Consulta_Sefaz", objNFe.CNPJDestinatario, txtRazaoSocial.Text.Trim, txtEndereco.Text.Trim, txtNro.Text.Trim, txtComplemento.Text.Trim(), txtBairro.Text.Trim, txtCodigoCidade.Text.Trim, txtCidade.Text.Trim, txtCodigoPais.Text.Trim, txtPais.Text.Trim, txtCep.Text.Trim, cmbUF.Text.Trim, txtTelefone.Text.Trim, txtemail.Text.Trim, txtIE.Text.Trim, txtInscricaoMunicipal.Text.Trim, txtSuframa.Text.Trim, Mid(cmbAtiv39ICMS.Text, 1, 1), Mid(cmbRegimePISCOFINS.Text, 1, 1), IIf(chkConsiderarDesconto.Checked, "S", "N"), IIf(chkConsiderarFreteSegDespesas.Checked, "S", "N"), IIf(chkRegimeTributario.Checked, "S", "N"), IIf(chkPossuiBenef.Checked, "S", "N"), IIf(chkPossuiBenef44989.Checked, "S", "N"), IIf(chkPossuiBenef38398.Checked, "S", "N"), IIf(chkIgnorarConvenio34.Checked, "S", "N"), IIf(chkNaoPossuiReduc.Checked, "S", "N"), IIf(chkNaoPossuiReducST.Checked, "S", "N"), IIf(chkCaixaEntradaNaoPossuiReduc.Checked, "S", "N"), IIf(chkListaBranca.Checked, "S", "N"), IIf(chkSIMEI.Checked, "S", "N"), txtALIQ_SN.Text.Trim, txtContaContabil.Text.Trim, txtCodigoServico.Text.Trim, txtCodigoServicoSP.Text.Trim, txttpServicoREINF.Text.Trim, txtCPFProdutorRural.Text, "Tela do Cadastro", IIf(chkOptanteSimplesSublimiteReceitaBruta.Checked, "S", "N"), IIf(chkTermoDeAcordo.Checked, "S", "N"), IIf(chkProdutorRuralRecolhimentoFunrural.Checked, "S", "N"), Convert.ToString(cmbDeduzirICMSdePisConfinsParticipante.SelectedValue), IIf(ckbCPRB.Checked, "S", "N"), txtDataInicioCPRB.Text.Trim, txtDataFIMCPRB.Text.Trim, IIf(chkPossuiBenef36453_04.Checked, "S", "N"), IIf(chkPossuiBenef47437_20.Checked, "S", "N"), IIf(chkPossuiBenef35418_04.Checked, "S", "N"))


                End If


            Catch ex As System.Exception
                ExcecaoAcumulada = ExcecaoAcumulada & "CNPJ: " & objNFe.CNPJDestinatario & "-" & dtgDados.SelectedRows(iRegistroAtual).Cells("RazaoSocial").Value.ToString.Trim & " - Erro: " & ex.Message & vbCrLf
            Finally
                ' ModoSilencioso is reset to False after every row, including rows that were
                ' skipped or failed.
                ModoSilencioso = False
            End Try

        Next
        Finally
            dtgDados.Enabled = True
        End Try

        ' The refresh handler runs once after the loop, before the summary, and gets no sender or
        ' arguments.
        btnRefresh_Click(Nothing, Nothing)

        If ExcecaoAcumulada.Trim.Length = 0 Then
            MsgBox("Processamento Concluído!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
        Else
            ' Here a notice comes before the error list, unlike in the flag-only routine.
            MsgBox("Processamento Concluído Com Erros!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
            Dim frmMensagem As New frmMsg
            frmMensagem.Texto = ExcecaoAcumulada
            frmMensagem.ShowDialog()
        End If

    End Sub 'btnConsultarSefaz_Click

    Private Sub btnConsultarNaturezaJuridica_Click(sender As System.Object, e As System.EventArgs) Handles btnConsultarNaturezaJuridica.Click

        ' Exactly one selected row is required, but the CNPJ length is checked on the txtCnpjCpf
        ' box rather than on the grid cell; a length of 14 is taken as a CNPJ.
        If dtgDados.SelectedRows.Count <> 1 Then
            MsgBox("Selecione um Único CNPJ!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If

        If txtCnpjCpf.Text.Trim.Length <> 14 Then
            MsgBox("Funcionalidade Válida Apenas para CNPJ." & vbCrLf & "Selecione um CNPJ para Consultar!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If

        ' The three results are cleared before navigation starts, so values from an earlier lookup
        ' do not remain.
        NaturezaJuridica = ""
        CNAE = ""
        CNAESegundario = ""

        ' Script errors from the page are suppressed so that no error dialogs appear, and the
        ' browser panel is made visible before the load begins.
        WebBrowser1.ScriptErrorsSuppressed = True
        WebBrowser1.ScrollBarsEnabled = True
        grpWebBrowser.Visible = True

        Try
            ' Navigate starts the load and returns at once; this handler does nothing further with
            ' the page.
            Me.WebBrowser1.Navigate("https://www.receita.fazenda.gov.br/pessoajuridica/cnpj/cnpjreva/cnpjreva_solicitacao2.asp")
        Catch ex As Exception
            MsgBox("MENSAGEM: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            ' If navigation cannot start, the whole form closes after the message.
            Me.Close()
        End Try

    End Sub 'btnConsultarNaturezaJuridica_Click


End Class 'frmTORROREXParticipante

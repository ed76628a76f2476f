' Saves the fiscal note typed on this form. btnSalvar_Click runs a chain of checks, and each
' failing check shows a message box and returns before anything is written. When all checks pass,
' it copies the controls into an NF1Entrada object and calls SalvarNotaGeral inside a Try. After a
' successful save it may call GerarTicketTSPED, which reads the form-level FuncaoTicket set
' earlier in the click handler, so the ticket can only be raised after that handler has set it.
' The handler also reads the form state Acao ("I" for insertion) and modoBackground (which skips
' the prompts), and clears PerguntarSalvar on success.
Partial Public Class frmNF1Entrada
    Inherits System.Windows.Forms.Form

    Private Sub btnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvar.Click
        ' The history-database connection blocks saving before any other check, including the
        ' edit-mode test.
        If MySettingsEstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' Returns silently while a cell of the items grid is still being edited, so the save never
        ' runs while that cell's value is still pending in the grid.
        If DataGridItens.IsCurrentCellInEditMode Then
            Exit Sub
        End If

        ' The later SelectedValue.ToString calls on this combo rely on this check that a model is
        ' selected.
        If cmbModeloDocumento.SelectedIndex = -1 Then
            MsgBox("Selecione um modelo de documento!", MsgBoxStyle.Critical, "ATENÇÃO")
            Exit Sub
        Else
            If (txtTotalServicos.Text.Length > 0) Or (txtTotalProduto.Text.Length > 0) Then
                ' The manual total must equal services + (products − discount). For example,
                ' services 100, products 500 and discount 50 give 550, and any other typed total
                ' is rejected. The check is skipped when both total boxes are empty.
                If Funcoes.MyVal(txtVlrTotalManual.Text) <> Funcoes.MyVal(Funcoes.MyVal(txtTotalServicos.Text) + (Funcoes.MyVal(txtTotalProduto.Text) - Funcoes.MyVal(txtDesconto.Text))) Then
                    MsgBox("Valor total da nota difere do somatório dos itens/serviços!", MsgBoxStyle.Critical, "ATENÇÃO")
                    Exit Sub
                End If
            End If

            ' The invoices text is required only when the model is "01" and "À Prazo" is checked.
            If (txtFaturas.Text.Trim.Length = 0) And optPrazo.Checked And cmbModeloDocumento.SelectedValue.ToString.Trim = "01" Then
                MsgBox("Com a opção 'À Prazo' selecionada, é obrigatório o preenchimento das faturas.", MsgBoxStyle.Critical, "ATENÇÃO")
                Exit Sub
            Else
                If (txtFaturas.Text.Trim.Length <> 0) And optPrazo.Checked And cmbModeloDocumento.SelectedValue.ToString.Trim = "01" Then

                    Dim iLin As Integer
                    ' Each invoice row must be either fully blank or fully filled. For example, a
                    ' row with Numero and Valor but no Vencimento aborts the save, while an
                    ' all-empty row is skipped.
                    For iLin = 0 To DataGridFaturas.Rows.Count - 1
                        If (DataGridFaturas.Rows(iLin).Cells("Numero").Value.ToString.Trim.Length = 0) And (DataGridFaturas.Rows(iLin).Cells("IND_TIT").Value.ToString.Trim.Length = 0) And (DataGridFaturas.Rows(iLin).Cells("Descricao").Value.ToString.Trim.Length = 0) And (DataGridFaturas.Rows(iLin).Cells("Vencimento").Value.ToString.Trim.Length = 0) And (DataGridFaturas.Rows(iLin).Cells("Valor").Value.ToString.Trim.Length = 0) Then
                            'Linha em Branco
                        Else
                            If (DataGridFaturas.Rows(iLin).Cells("Numero").Value.ToString.Trim.Length <> 0) And (DataGridFaturas.Rows(iLin).Cells("IND_TIT").Value.ToString.Trim.Length <> 0) And (DataGridFaturas.Rows(iLin).Cells("Descricao").Value.ToString.Trim.Length <> 0) And (DataGridFaturas.Rows(iLin).Cells("Vencimento").Value.ToString.Trim.Length <> 0) And (DataGridFaturas.Rows(iLin).Cells("Valor").Value.ToString.Trim.Length <> 0) Then
                            Else
                                MsgBox("As faturas não estão com todas as informações preenchidas. Ajuste antes de continuar.", MsgBoxStyle.Critical, "ATENÇÃO")
                                Exit Sub
                            End If
                        End If
                    Next

                End If
            End If

            ' Models 07 and 08 are refused when the emission date is on or after the cutoff
            ' written in the condition.
            If (cmbModeloDocumento.SelectedValue.ToString.Trim = "07" Or cmbModeloDocumento.SelectedValue.ToString.Trim = "08") And (Format(CDate(txtDataEmissao.Text), "yyyy/MM/dd") >= CDate("2019/01/01")) Then
                MsgBox("Versão 004 do PVA não aceita digitação de notas modelos 07, 08 a partir de 01/01/2019!", MsgBoxStyle.Critical, "ATENÇÃO")
                Exit Sub
            End If

            Dim TS As New TSPED
            ' "A" is the default ticket function. It is stored at form level because
            ' GerarTicketTSPED reads it after the save.
            FuncaoTicket = "A"

            'Início - Testando se Existe Ticket para o Arquivo SPED desta Empresa Relacionado - Vai Bloquear Alterações na Nota
            If TS.FilaTicketTSPEDCompetenciaBloqueada(MySettingsConnectionStringDB2, Identificacao, CDate(txtDataEntradaSaida.Text).Year, CDate(txtDataEntradaSaida.Text).Month) Then
                ' When an SPED ticket blocks the competence, saving continues only if
                ' TicketCompetenciaFechada is "S", and the ticket function then becomes "W".
                ' Otherwise the save stops.
                If TicketCompetenciaFechada = "S" Then
                    FuncaoTicket = "W"
                Else
                    MsgBox("Competência Fechada!" + vbNewLine + "Não é possível Salvar o Documento.", MsgBoxStyle.Exclamation, "ERRO")
                    Exit Sub
                End If
            End If
            'Fim - Testando se Existe Ticket para o Arquivo SPED desta Empresa Relacionado - Vai Bloquear Alterações na Nota

            CalculaTotalBrutoNota()

            ' Series, number and emitter CNPJ are assigned before the duplicate lookup, and the
            ' remaining fields only after it passes.
            Dim NF As New NF1Entrada(MySettingsConnectionStringDB, Identificacao, MySettingsUsuarioLogin)
            NF.BuscaNomeCidade(txtCodigoCidade.Text, txtCidade.Text)
            NF.CaixaEntrada = Identificacao
            NF.Serie = txtSerie.Text
            NF.Numero = txtNumero.Text
            NF.CNPJCPFEmitente = txtCNPJCPFEmitente.Text

            'Verificando se a inclusão já foi duplicada... 
            If Acao = "I" Then

                Dim DataEmis As String = ""
                ' DataEmis is handed to PesquisaNota and read back afterwards. A non-blank value
                ' is treated as an existing note with the same number, series and CNPJ. This check
                ' runs only on insertion, not on alteration.
                NF.PesquisaNota(DataEmis)
                If DataEmis.Trim.Length <> 0 Then
                    Dim Mensagem2 As String = ""
                    Mensagem2 += "Já existe uma nota lançada em " & Format(CDate(DataEmis), "dd/MM/yyy") & " de número " & NF.Numero
                    Mensagem2 += ", Série " & NF.Serie
                    Mensagem2 += " e CNPJ " & NF.CNPJCPFEmitente & ". Inclusão não permitida!"
                    MsgBox(Mensagem2, MsgBoxStyle.Information, "MENSAGEM")
                    Exit Sub
                End If
            End If


            NF.Bairro = txtBairro.Text.Trim
            NF.Complemento = txtComplemento.Text.Trim
            NF.Telefone = txtTelefone.Text.Trim
            NF.CodigoCidade = txtCodigoCidade.Text.Trim
            NF.CodigoPais = txtCodigoPais.Text.Trim
            NF.Pais = txtPais.Text.Trim
            NF.CEP = txtCep.Text.Trim
            ' SelectedValue is read only when the combo shows text. Otherwise NF.CFOP keeps
            ' whatever value the object already had.
            If cmbCFOP.Text.Trim.Length <> 0 Then
                NF.CFOP = cmbCFOP.SelectedValue.ToString.Trim
            End If
            NF.CGCTransp = txtCGCTransp.Text.Trim
            NF.Cidade = txtCidade.Text.Trim
            NF.CidadeTransp = txtCidadeTransp.Text.Trim
            NF.CnpjCpf = txtCnpjCpf.Text.Trim
            ' Each radio button maps to a one-letter command. If none is checked, ComandoNFP is
            ' left untouched.
            If optI.Checked Then
                NF.ComandoNFP = "I"
            ElseIf optR.Checked Then
                NF.ComandoNFP = "R"
            ElseIf optN.Checked Then
                NF.ComandoNFP = "N"
            ElseIf optC.Checked Then
                NF.ComandoNFP = "C"
            End If
            NF.CondicaoPagto = txtCondicaoPagto.Text.Trim
            ' The payment indicator is "0" for À Vista, "1" for À Prazo and "2" for Outros. The À
            ' Prazo case is the same one that made invoices mandatory above.
            If optAvista.Checked Then
                NF.IndicadorPagto = "0"
            ElseIf optPrazo.Checked Then
                NF.IndicadorPagto = "1"
            ElseIf optOutros.Checked Then
                NF.IndicadorPagto = "2"
            End If
            NF.DataEmissao = txtDataEmissao.Value.ToString
            NF.DataEntradaSaida = txtDataEntradaSaida.Text
            NF.DataEntradaSaidaApuracao = txtDataEntradaSaidaApuracao.Text
            If cmbIND_FRT.Text.Trim.Length <> 0 Then
                NF.EmitenteTransp = cmbIND_FRT.SelectedValue.ToString.Trim
            End If
            NF.Endereco = txtEndereco.Text.Trim
            NF.EnderecoTransp = txtEnderecoTransp.Text.Trim
            NF.EspecieVolume = txtEspecieVolume.Text.Trim
            NF.Suframa = txtSuframa.Text.Trim
            NF.IE = txtIE.Text.Trim
            NF.IESubst = txtIESubst.Text.Trim
            NF.IETransp = txtIETransp.Text.Trim
            NF.ISS = ""
            NF.MarcaVolume = txtMarcaVolume.Text.Trim
            NF.MotivoCancelamento = txtMotivoCancelamento.Text.Trim
            NF.NaturezaOperacao = cmbNaturezaOperacao.Text
            If cmbModeloDocumento.Text.Trim.Length <> 0 Then
                NF.ModeloDocumento = cmbModeloDocumento.SelectedValue.ToString.Trim
            End If
            ' The stored code is the first two characters of the combo text, not its
            ' SelectedValue. C113_COD_MOD below works the same way.
            NF.C500_COD_CONS = Mid(cmbCOD_CONS.Text, 1, 2)
            NF.Nro = txtNro.Text.Trim
            NF.NumeroVolume = txtNumeroVolume.Text.Trim
            NF.ObsContribuinte = txtObsContribuinte.Text.Trim
            NF.ObsFisco = txtObsFisco.Text.Trim
            NF.CodObsFisco = txtCodObsFisco.Text.Trim
            NF.PesoBruto = txtPesoBruto.Text.Trim
            NF.PesoLiquido = txtPesoLiquido.Text.Trim
            NF.PlacaTransp = txtPlacaTransp.Text.Trim
            NF.ANTTPlaca = txtANTTPlaca.Text.Trim
            NF.QtdeVolume = txtQtdeVolume.Text.Trim
            NF.RazaoSocial = txtRazaoSocial.Text.Trim
            ' Entry and exit are stored as two separate booleans taken from the two radio buttons.
            NF.TipoEntrada = optE.Checked
            NF.TipoSaida = optS.Checked
            NF.Transportador = txtTransportador.Text.Trim
            ' Unlike CFOP and model, the UF combo's SelectedValue is read without first checking
            ' its text.
            NF.UF = cmbUF.SelectedValue.ToString.Trim
            NF.UFPlaca = txtUFPlaca.Text.Trim
            NF.UFTransp = txtUFTransp.Text.Trim
            NF.Desconto = txtDesconto.Text.Trim
            NF.ValorFrete = txtValorFrete.Text.Trim
            NF.ValorSeguro = txtValorSeguro.Text.Trim
            NF.ValorOutras = txtValorOutras.Text.Trim
            NF.BaseIRRF = txtBaseIRRF.Text.Trim
            NF.ValorRetidoIRRF = txtValorRetidoIRRF.Text.Trim
            NF.ValorRetidoPIS = txtValorRetidoPIS.Text.Trim
            NF.ValorRetidoCOFINS = txtValorRetidoCOFINS.Text.Trim
            NF.ValorRetidoCSLL = txtValorRetidoCSLL.Text.Trim
            NF.BaseRetidoPrev = txtBaseRetidoPrev.Text.Trim
            NF.ValorRetidoPrev = txtValorRetidoPrev.Text.Trim
            NF.BaseICMS = txtBaseICMS.Text.Trim
            NF.BaseICMSSubs = txtBaseICMSSubs.Text.Trim
            NF.ValorICMS = txtValorICMS.Text.Trim
            NF.ValorICMSSubs = txtValorICMSSubs.Text.Trim
            NF.TotalProduto = txtTotalProduto.Text.Trim
            NF.TotalIPI = txtTotalIPI.Text.Trim
            NF.TotalPIS = txtTotalPIS.Text.Trim
            NF.TotalCOFINS = txtTotalCOFINS.Text.Trim
            NF.TotalServicos = txtTotalServicos.Text.Trim
            NF.ValorISS = txtValorISS.Text.Trim
            NF.TotalPISServicos = txtTotalPISServicos.Text.Trim
            NF.TotalCOFINSServicos = txtTotalCOFINSServicos.Text.Trim
            NF.ValorTotal = txtValorTotal.Text.Trim
            NF.ValorTotalManual = txtVlrTotalManual.Text.Trim
            ' The C113 operation and emitter indicators become "0" or "1" from their radio pairs.
            If optC113_IND_OPER_E.Checked Then
                NF.C113_IND_OPER = "0"
            ElseIf optC113_IND_OPER_S.Checked Then
                NF.C113_IND_OPER = "1"
            End If
            If optC113_IND_EMIT_P.Checked Then
                NF.C113_IND_EMIT = "0"
            ElseIf optC113_IND_EMIT_T.Checked Then
                NF.C113_IND_EMIT = "1"
            End If
            NF.C113_COD_MOD = Mid(cmbC113_COD_MOD.Text, 1, 2)
            NF.C113_COD_PART = txtC113_COD_PART.Text.Trim
            NF.C113_SER = txtC113_SER.Text.Trim
            NF.C113_SUB = txtC113_SUB.Text.Trim
            NF.C113_NUM_DOC = txtC113_NUM_DOC.Text.Trim
            ' The referenced document date is assigned only when it parses as a date, so a blank
            ' or malformed box leaves the property unset.
            If IsDate(txtC113_DT_DOC.Text) Then
                NF.C113_DT_DOC = txtC113_DT_DOC.Text
            End If
            NF.Faturas = txtFaturas.Text.Trim
            ' Without a referenced document number, both C113 indicators are blanked so they are
            ' not saved on their own.
            If NF.C113_NUM_DOC.Trim.Length = 0 Then
                NF.C113_IND_OPER = ""
                NF.C113_IND_EMIT = ""
            End If
            NF.MySettingsConnectionStringDB2 = MySettingsConnectionStringDB2
            ' Year and month come from the competence picker. The same picker is checked against
            ' the apuração date below.
            NF.Ano = txtCompetencia.Value.Year
            NF.Mes = txtCompetencia.Value.Month

            ' A CFOP starting with "5" must match the inbox UF, and one starting with "6" must
            ' differ from it. For example, CFOP 5102 with an emitter UF other than CaixaEntradaUF
            ' is refused, unless the model is "08", in which case the user may confirm and keep
            ' it.
            If Mid(NF.CFOP, 1, 1) = "5" And NF.UF <> CaixaEntradaUF Then
                If cmbModeloDocumento.SelectedValue.ToString.Trim <> "08" Then
                    MsgBox("CFOP Incoerente Com o UF do Emitente", MsgBoxStyle.Information, "MENSAGEM")
                    Exit Sub
                Else
                    If MsgBox("CFOP Incoerente Com o UF do Emitente" & vbNewLine & vbNewLine & "Deseja Informar Esta CFOP Mesmo?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If
            ElseIf (Mid(NF.CFOP, 1, 1) = "6" And NF.UF = CaixaEntradaUF) Then
                If cmbModeloDocumento.SelectedValue.ToString.Trim <> "08" Then
                    MsgBox("CFOP Incoerente Com o UF do Emitente", MsgBoxStyle.Information, "MENSAGEM")
                    Exit Sub
                Else
                    If MsgBox("CFOP Incoerente Com o UF do Emitente" & vbNewLine & vbNewLine & "Deseja Informar Esta CFOP Mesmo?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If
            End If

            ' In background mode the header/item consistency checks and the competence check are
            ' both skipped.
            If Not modoBackground Then
                Dim MsgItens As String = ""
                MsgItens += NF.ConsistenciasHeaderGeral(cmbUF)
                MsgItens += NF.ConsistenciasItensGeral(DataGridItens, CaixaEntradaUF, "0")
                If MsgItens.Trim.Length <> 0 Then
                    ' The checks return messages that each end with "|". Dropping the last
                    ' character removes the trailing separator before splitting. For example,
                    ' "A|B|" becomes "A|B", which shows as two lines.
                    MsgItens = MsgItens.Substring(0, MsgItens.Length - 1)
                    Dim Mensagem3 As String = ""
                    Dim Msg() As String = MsgItens.Split("|"c)
                    For j As Integer = 0 To UBound(Msg)
                        Mensagem3 += Msg(j) & vbNewLine
                    Next
                    MsgBox(Mensagem3, MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Sub
                End If

                ' The comparison uses yyyyMM strings, so only year and month must match the
                ' competence, and the day is ignored.
                If Format(CDate(txtDataEntradaSaidaApuracao.Text), "yyyyMM") <> Format(txtCompetencia.Value, "yyyyMM") Then
                    MsgBox("Data de Entrada/Apuração do Documento Deve Estar Dentro da Competência", MsgBoxStyle.Information, "MENSAGEM")
                    Exit Sub
                End If
            End If


            If Not modoBackground Then
                ' Answering No here leaves the form unchanged, with nothing written.
                If MsgBox("Deseja Salvar o Registro?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            Me.Cursor = Cursors.WaitCursor

            Try

                Dim Mensagem As String = ""
                ' The success text is chosen before saving because Acao decides both the message
                ' and the save mode.
                If Acao = "I" Then
                    Mensagem = "Inclusão Efetuada Com Sucesso"
                Else
                    Mensagem = "Alteração Efetuada Com Sucesso"
                End If

                ' The previous series, number and CNPJ are passed only when the emitter CNPJ box
                ' is read-only.
                If txtCNPJCPFEmitente.ReadOnly Then
                    NF.SerieAnterior = SerieAnterior
                    NF.NumeroAnterior = NumeroAnterior
                    NF.CNPJCPFEmitenteAnterior = CNPJCPFEmitenteAnterior
                End If
                ' Any exception from here on jumps to the Catch. In that case no ticket is
                ' generated, PerguntarSalvar stays unchanged and no refresh happens.
                NF.SalvarNotaGeral(Acao, DataGridItens, False, "0", "", txtCompetencia.Value)

                ' A ticket is raised only when TSPED is "S" and the note is marked as an entry. It
                ' uses the FuncaoTicket chosen during validation.
                If TSPED = "S" And optE.Checked Then
                    GerarTicketTSPED()
                End If

                Me.Cursor = Cursors.Default

                MsgBox(Mensagem, MsgBoxStyle.Exclamation, "MENSAGEM")

                ' Clearing PerguntarSalvar happens only after a successful save. The refresh that
                ' follows is skipped in background mode.
                PerguntarSalvar = False
                If Not modoBackground Then
                    btnRefresh_Click(sender, e)
                End If
            Catch ex As Exception
                ' The cursor is restored on failure as well as success, because the wait cursor
                ' was set before the Try.
                Me.Cursor = Cursors.Default
                MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Abre o ticket de importação no TurboSped da nota modelo 1 de entrada que acabou de ser salva
    ''' (TipoArquivo NF1, sem chave de acesso), com a Funcao definida no salvamento.
    ''' </summary>
    Private Sub GerarTicketTSPED()
        ' The procedure runs on its own connection built from the DB2 connection string. Errors
        ' are not caught here, so they reach btnSalvar_Click's Catch after Finally closes the
        ' connection.
        Dim cn As New OleDb.OleDbConnection(MySettingsConnectionStringDB2)
        Dim cm As New OleDb.OleDbCommand
        Dim hComando As String
        Try
            cn.Open()
            cm.Connection = cn
            ' OleDb binds "?" placeholders by position, not by name. Parameters must therefore be
            ' added in the same order in which their "?" appears in the text, while literal and
            ' NULL arguments take no parameter.
            hComando = "EXEC PrTORROREXTurboSpedTicket "
            hComando &= " @Funcao = ?,"
            cm.Parameters.AddWithValue("@Funcao", FuncaoTicket)
            hComando &= " @IND_OPER = '0',"
            hComando &= " @TipoArquivo = 'NF1',"
            hComando &= " @COD_MOD = ?,"
            cm.Parameters.AddWithValue("@COD_MOD", cmbModeloDocumento.SelectedValue.ToString.Trim)
            hComando &= " @Centralizador = ?,"
            cm.Parameters.AddWithValue("@Centralizador", MySettingsIDCentralizador)
            hComando &= " @CaixaEntrada = ?,"
            cm.Parameters.AddWithValue("@CaixaEntrada", Identificacao)
            hComando &= " @DataMovimento = ?,"
            ' The movement date is the apuração date passed as a yyyy/MM/dd string, not as a Date
            ' value.
            cm.Parameters.AddWithValue("@DataMovimento", Format(CDate(txtDataEntradaSaidaApuracao.Text), "yyyy/MM/dd"))
            hComando &= " @NroFabricacao = NULL,"
            hComando &= " @SeqRecepcao = NULL,"
            hComando &= " @CNPJCPFEmitente = ?,"
            cm.Parameters.AddWithValue("@CNPJCPFEmitente", txtCNPJCPFEmitente.Text.Trim)
            hComando &= " @Serie = ?,"
            cm.Parameters.AddWithValue("@Serie", txtSerie.Text.Trim)
            hComando &= " @Numero = ?,"
            cm.Parameters.AddWithValue("@Numero", txtNumero.Text.Trim)
            hComando &= " @ChaveAcessoDOC = NULL,"
            hComando &= " @ImportarNotasBarradasProxDia = ?"
            cm.Parameters.AddWithValue("@ImportarNotasBarradasProxDia", MySettingsImportarNotasBarradasProxDiaUtil)
            cm.CommandText = hComando
            cm.ExecuteNonQuery()
        Finally
            ' The state check avoids calling Close on a connection whose Open failed.
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Sub

End Class

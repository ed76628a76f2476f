' Saves the record edited on this form when the user clicks the save button, either inserting a
' new one or altering an existing one. The mode comes from whether txtIdentificacao is still
' editable, and a series of checks can stop the save: grid edit state, the options button,
' Consistencias, a Yes/No prompt and one late field check. After that it copies the form's
' controls into a CaixaEntrada object, runs the change-log builders and calls IncluirRegistro or
' AlterarRegistro. A successful save appends to the form-level confirmation lists, and every save
' that reaches the database call writes a daily operation log and refreshes the form.
Imports System.Data.SqlClient
Imports MideFen

Partial Public Class frm02
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every early Exit Sub in this handler runs before the database call, so an aborted click
    ''' leaves the stored record untouched and writes no operation log.
    ''' </summary>
    Private Sub btnSalvar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSalvar.Click

        ' A cell still being typed in DataGridView2 may not yet hold its new value, and
        ' AlterarRegistro later receives this grid, so saving is refused until the user finishes
        ' the edit.
        If DataGridView2.IsCurrentCellInEditMode = True Then
            MsgBox("Conclua a Digitação das Inscrições Estaduais Substituto Tributário.", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        ' Operacao is "I" for insertion or "A" for alteration; it selects the validation rules in
        ' Consistencias and the database call at the end.
        Dim Operacao As String = ""
        Dim bOK As Boolean

        ' An enabled identification box means the record has no stored key yet, so this is a new
        ' record; once a record is loaded the box is disabled and the save becomes an alteration.
        If txtIdentificacao.Enabled = True Then
            Operacao = "I"
        Else
            Operacao = "A"
            ' In alteration mode the save is blocked while btnAtualizarOpcoes is enabled, so the
            ' ECF, NF1, NFVC, NFE, GDFE and SPED indicator options must be applied before anything
            ' is saved.
            If btnAtualizarOpcoes.Enabled = True Then
                MsgBox("Clique Primeiro no Botão 'Atualizar Opções' Para os Indicadores ECF, NF1, NFVC, NFE, GDFE e SPED", MsgBoxStyle.Critical, "MENSAGEM")
                Exit Sub
            End If
        End If

        ' Consistencias receives the operation code so its checks can differ between insertion and
        ' alteration; a False result ends the handler with nothing written.
        bOK = Consistencias(Operacao)

        If bOK = False Then

            Exit Sub
        End If

        ' The confirmation prompt comes only after validation passes, so the user is never asked
        ' to save a record that would be rejected anyway.
        If MsgBox("Deseja Salvar o Registro?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then

            Exit Sub
        End If

        ' The object gets two connection strings, ConnectionStringDB2 first and ConnectionStringDB
        ' second, both read from the application settings.
        Dim oCAIXAENTRADA As CaixaEntrada = New CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)

        ' From here each property is filled from its control; text fields are passed as typed
        ' unless Trim or another transform is shown on the same line.
        oCAIXAENTRADA.Identificacao = txtIdentificacao.Text
        oCAIXAENTRADA.CodigoAcesso = txtCodigoAcesso.Text
        oCAIXAENTRADA.Nome = txtNome.Text
        oCAIXAENTRADA.Endereco = txtEndereco.Text
        oCAIXAENTRADA.Bairro = txtBairro.Text
        oCAIXAENTRADA.Nro = txtNro.Text
        oCAIXAENTRADA.Complemento = txtComplemento.Text
        oCAIXAENTRADA.IE = txtIE.Text
        oCAIXAENTRADA.CNAE = txtCNAE.Text
        ' txtDataBaixaCNPJ holds an optional date. Removing the slashes and trimming shows whether
        ' any digit was entered: an empty mask "  /  /" becomes "" with length 0, so an empty
        ' string is stored instead of the bare mask.
        oCAIXAENTRADA.DataAberturaCNPJ = txtDataAberturaCNPJ.Text
        oCAIXAENTRADA.DataBaixaCNPJ = IIf(txtDataBaixaCNPJ.Text.Replace("/", "").Trim.Length > 0, txtDataBaixaCNPJ.Text, "")
        oCAIXAENTRADA.Dt_vencimento = txtDt_Vencimento.Text.Trim
        oCAIXAENTRADA.Cod_Receita = txtCod_Receita.Text.Trim
        ' Each adjustment-code combo follows the same rule: a blank combo text stores "",
        ' otherwise the combo's SelectedValue is stored. Testing Text rather than SelectedValue
        ' means a cleared combo is saved as "" even if a value is still selected behind it.
        If cmbCodAjuste_11.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_11 = cmbCodAjuste_11.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_11 = ""
        End If
        If cmbCodAjuste_12.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_12 = cmbCodAjuste_12.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_12 = ""
        End If
        If cmbCodAjuste_13.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_13 = cmbCodAjuste_13.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_13 = ""
        End If
        If cmbCodAjuste_15.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_15 = cmbCodAjuste_15.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_15 = ""
        End If
        If cmbCodAjuste_16.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_16 = cmbCodAjuste_16.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_16 = ""
        End If
        If cmbCodAjuste_17.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_17 = cmbCodAjuste_17.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_17 = ""
        End If
        If cmbCodAjuste_18.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_18 = cmbCodAjuste_18.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_18 = ""
        End If
        If cmbCodAjuste_19.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_19 = cmbCodAjuste_19.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_19 = ""
        End If
        If cmbCodAjuste_20.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_20 = cmbCodAjuste_20.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_20 = ""
        End If
        If cmbCodAjuste_21.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_21 = cmbCodAjuste_21.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_21 = ""
        End If
        If cmbCodAjuste_22.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_22 = cmbCodAjuste_22.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_22 = ""
        End If
        If cmbCodAjuste_23.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_23 = cmbCodAjuste_23.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_23 = ""
        End If
        If cmbCodAjuste_24.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_24 = cmbCodAjuste_24.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_24 = ""
        End If
        If cmbCodAjuste_25.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_25 = cmbCodAjuste_25.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_25 = ""
        End If
        If cmbCodAjuste_26.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_26 = cmbCodAjuste_26.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_26 = ""
        End If
        If cmbCodAjuste_27.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_27 = cmbCodAjuste_27.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_27 = ""
        End If
        If cmbCodAjuste_28.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_28 = cmbCodAjuste_28.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_28 = ""
        End If
        If cmbCodAjuste_29.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_29 = cmbCodAjuste_29.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_29 = ""
        End If
        If cmbCodAjuste_30.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_30 = cmbCodAjuste_30.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_30 = ""
        End If
        If cmbCodAjuste_31.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_31 = cmbCodAjuste_31.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_31 = ""
        End If
        If cmbCodAjuste_32.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_32 = cmbCodAjuste_32.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_32 = ""
        End If
        If cmbCodAjuste_33.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_33 = cmbCodAjuste_33.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_33 = ""
        End If
        If cmbCodAjuste_34.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_34 = cmbCodAjuste_34.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_34 = ""
        End If
        If cmbCodAjuste_35.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_35 = cmbCodAjuste_35.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_35 = ""
        End If
        If cmbCodAjuste_36.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_36 = cmbCodAjuste_36.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_36 = ""
        End If
        If cmbCodAjuste_37.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_37 = cmbCodAjuste_37.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_37 = ""
        End If
        If cmbCodAjuste_38.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_38 = cmbCodAjuste_38.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_38 = ""
        End If
        If cmbCodAjuste_39.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_39 = cmbCodAjuste_39.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_39 = ""
        End If
        If cmbCodAjuste_40.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_40 = cmbCodAjuste_40.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_40 = ""
        End If
        If cmbCodAjuste_41.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_41 = cmbCodAjuste_41.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_41 = ""
        End If
        If cmbCodAjuste_42.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_42 = cmbCodAjuste_42.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_42 = ""
        End If
        If cmbCodAjuste_43.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_43 = cmbCodAjuste_43.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_43 = ""
        End If
        If cmbCodAjuste_44.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_44 = cmbCodAjuste_44.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_44 = ""
        End If
        If cmbCodAjuste_45.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_45 = cmbCodAjuste_45.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_45 = ""
        End If
        If cmbCodAjuste_46.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_46 = cmbCodAjuste_46.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_46 = ""
        End If
        If cmbCodAjuste_47.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_47 = cmbCodAjuste_47.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_47 = ""
        End If
        If cmbCodAjuste_48.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_48 = cmbCodAjuste_48.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_48 = ""
        End If
        If cmbCodAjuste_49.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_49 = cmbCodAjuste_49.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_49 = ""
        End If
        If cmbCodAjuste_50.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_50 = cmbCodAjuste_50.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_50 = ""
        End If
        ' Many option checkboxes are stored as the strings "S" or "N" through IIf, while others
        ' further down are passed as the Boolean Checked value, so each property's expected type
        ' has to be kept when adding a new flag.
        oCAIXAENTRADA.VL_PADRAO_DIVERGENCIA = txtVL_PADRAO_DIVERGENCIA.Text.Trim
        oCAIXAENTRADA.IncluirSTLivroFiscal = IIf(ChkIncluirSTLivroFiscal.Checked = True, "S", "N")
        oCAIXAENTRADA.LimparCod_CTA = IIf(chkLimparCOD_CTA.Checked = True, "S", "N")
        oCAIXAENTRADA.LimparCod_CTA = IIf(chkLimparCOD_CTA.Checked = True, "S", "N")
        oCAIXAENTRADA.ConsiderarComoMatrizFederal = IIf(chkConsiderarComoMatrizFederal.Checked = True, "S", "N")
        oCAIXAENTRADA.GerarCadastroTipoItemDefault = IIf(chkGerarCadastroTipoItemDefault.Checked = True, "S", "N")
        oCAIXAENTRADA.SATComVisaoXML = IIf(chkSATComVisaoXML.Checked = True, "S", "N")
        oCAIXAENTRADA.DesconsideraRateio = IIf(chkDesconsideraRateio.Checked = True, "S", "N")
        oCAIXAENTRADA.ConsideraBaseComoReceita = IIf(chkConsideraBaseComoReceita.Checked = True, "S", "N")
        oCAIXAENTRADA.GerarEstornoDevulucaoVendas = IIf(chkGerarEstornoDevulucaoVendas.Checked = True, "S", "N")
        oCAIXAENTRADA.IgnoraRegraImportacao = IIf(chkIgnoraRegraImportacao.Checked = True, "S", "N")
        oCAIXAENTRADA.BasePisCofinsXML = IIf(chkBasePisCofinsXML.Checked = True, "S", "N")
        oCAIXAENTRADA.COD_CTA = txtCOD_CTA.Text.ToString.Trim
        ' CpfResponsavel, NomeResponsavel and EMailResponsavel are set from the same controls that
        ' hold the main contact data; EMailResponsavel and Email below both come from txtEmail.
        oCAIXAENTRADA.CpfResponsavel = txtCpfResponsavel.Text
        oCAIXAENTRADA.NomeResponsavel = txtNomeResponsavel.Text
        oCAIXAENTRADA.EMailResponsavel = txtEmail.Text
        oCAIXAENTRADA.CodigoUsuario = txtCodigoUsuario.Text
        oCAIXAENTRADA.CodigoContribuinte = txtCodigoContribuinte.Text
        oCAIXAENTRADA.CodRecM205_08 = txtCodRecM205_08.Text.Trim
        oCAIXAENTRADA.CodRecM205_12 = txtCodRecM205_12.Text.Trim
        oCAIXAENTRADA.CodRecM605_08 = txtCodRecM605_08.Text.Trim
        oCAIXAENTRADA.CodRecM605_12 = txtCodRecM605_12.Text.Trim
        oCAIXAENTRADA.Cidade = txtCidade.Text
        oCAIXAENTRADA.CodigoCidade = txtCodigoCidade.Text
        oCAIXAENTRADA.UF = cmbUF.Text
        oCAIXAENTRADA.CEP = txtCEP.Text
        oCAIXAENTRADA.Telefone = txtTelefone.Text
        oCAIXAENTRADA.Contato = txtContato.Text
        ' The three conversion-rule names are stored by their displayed text, trimmed, not by
        ' SelectedValue.
        oCAIXAENTRADA.NomeRegraConversaoICMS = cmbNomeRegraConversaoICMS.Text.Trim
        ' The IPI rule is only taken while its combo is enabled; a disabled combo stores "" even
        ' when it still shows text.
        If cmbNomeRegraConversaoIPI.Enabled = True Then
            oCAIXAENTRADA.NomeRegraConversaoIPI = cmbNomeRegraConversaoIPI.Text.Trim
        Else
            oCAIXAENTRADA.NomeRegraConversaoIPI = ""
        End If
        oCAIXAENTRADA.NomeRegraConversaoPISCOFINS = cmbNomeRegraConversaoPISCOFINS.Text.Trim
        ' The two product-conversion rules use SelectedValue, so what is saved is the combo's
        ' value member, not what the user sees.
        oCAIXAENTRADA.RegraConversaoCadProdutos = cmbRegraConversaoCadProdutos.SelectedValue
        oCAIXAENTRADA.RegraConversaoCadProdutosSaida = cmbRegraConversaoCadProdutosSaida.SelectedValue
        oCAIXAENTRADA.AssumirZerosPLU = IIf(chkAssumirZerosPLU.Checked = True, "S", "N")
        ' From FlagCod9999 onward several flags are passed as the Boolean Checked value instead of
        ' "S"/"N".
        oCAIXAENTRADA.FlagCod9999 = chkFlagCod9999.Checked
        oCAIXAENTRADA.ObrigatorioProdutoValidacao = chkObrigatorioProdutoValidacao.Checked
        oCAIXAENTRADA.ImportarAutomaticoNoErroValidacao = chkImportarAutomaticoNoErroValidacao.Checked
        oCAIXAENTRADA.Manifestacao = chkManifestacao.Checked
        oCAIXAENTRADA.RelacionarProdutosNaoCadastrados = IIf(ckbRelacionarProdutosNaoCadastrados.Checked = True, "S", "N")
        oCAIXAENTRADA.ImportarNotasBarradasProxDiaUtil = IIf(ckbImportarNotasBarradasProxDiaUtil.Checked = True, "S", "N")
        oCAIXAENTRADA.RegimeBenefEspICMS = chkRegimeBenefEspICMS.Checked
        oCAIXAENTRADA.IntervencaoCSTProduto = chkIntervencaoCSTProduto.Checked
        oCAIXAENTRADA.RegraCestaBasicaRJ = ChkRegraCestaBasicaRJ.Checked
        oCAIXAENTRADA.GeraCreditoCombustivel = chkGeraCreditoCombustivel.Checked
        oCAIXAENTRADA.CentralizaValores = chkCentralizaValores.Checked
        oCAIXAENTRADA.ApuracaoCentralizada = chkApuracaoCentralizada.Checked
        oCAIXAENTRADA.ProdutoInsumoConsumoCreditoICMS = IIf(chkProdInsConsICMS.Checked = True, "S", "N")
        oCAIXAENTRADA.ObrigatorioDigitarDataApuracao = chkObrigatorioDigitarDataApuracao.Checked
        ' Mid(..., 1, 1) keeps only the first character of the combo text, so the saved value is
        ' the leading code letter or digit of the chosen option; an empty combo yields "".
        oCAIXAENTRADA.VinculaManifestacaoValidacao = Mid(cmbValidacaoManifestacao.Text, 1, 1)
        oCAIXAENTRADA.ObrigatorioValidarDuplicata = chkObrigatorioValidarDuplicata.Checked
        oCAIXAENTRADA.BloqueiaSemReferenciada = chkBloqueiaSemReferenciada.Checked
        oCAIXAENTRADA.BloqueiaSemGNRE = chkBloqueiaSemGNRE.Checked
        oCAIXAENTRADA.BloqueiaProdutorRural = chkBloqueiaProdutorRural.Checked
        oCAIXAENTRADA.AliqPISDefault = txtAliqPISDefault.Text.Trim
        oCAIXAENTRADA.AliqCOFINSDefault = txtAliqCOFINSDefault.Text.Trim
        oCAIXAENTRADA.UsuarioSefaz = txtUsuarioSefaz.Text
        ' The SEFAZ user and password are passed exactly as typed, with no trimming.
        oCAIXAENTRADA.SenhaSefaz = txtSenhaSefaz.Text
        ' A SelectedIndex of -1 means nothing is chosen, and "" is stored in that case rather than
        ' SelectedValue.
        If cmbCategoriaUsuarioSefaz.SelectedIndex = -1 Then
            oCAIXAENTRADA.CategoriaUsuarioSefaz = ""
        Else
            oCAIXAENTRADA.CategoriaUsuarioSefaz = cmbCategoriaUsuarioSefaz.SelectedValue
        End If
        oCAIXAENTRADA.Obs = txtObs.Text
        oCAIXAENTRADA.Email = txtEmail.Text
        oCAIXAENTRADA.TipoArmazenagemECF = cmbTipoArmazenagemECF.SelectedValue
        oCAIXAENTRADA.BlocoP = chkBlocoP.Checked
        oCAIXAENTRADA.COD_ATIV_ECON = txtCOD_ATIV_ECON.Text.Trim
        oCAIXAENTRADA.CodigoGenericoNFServico = txtCodigoGenericoNFServico.Text.Trim
        oCAIXAENTRADA.CodigoGenericoNFServicoContratado = txtCodigoGenericoNFServicoContratado.Text.Trim
        oCAIXAENTRADA.CodigoGenericoCTEOS = txtCodigoGenericoCTEOS.Text.Trim
        oCAIXAENTRADA.IgnorarSPEDSefaz = chkIgnorarSPEDSefaz.Checked
        oCAIXAENTRADA.IgnoraLMC = chkIgnoraLmc.Checked
        oCAIXAENTRADA.ConsiderarIPInoPISCOFINS = chkConsiderarIPInoPISCOFINS.Checked
        oCAIXAENTRADA.LiminarEnergia = chkLiminarEnergia.Checked
        oCAIXAENTRADA.IntervencaoFatorConversaoXML = chkIntervencaoFatorConversaoXML.Checked
        oCAIXAENTRADA.IntervencaoCFOPTipoItem = chkIntervencaoCFOPTipoItem.Checked
        oCAIXAENTRADA.IntervencaoValorContabilDiferente = chkIntervencaoValorContabilDiferente.Checked
        oCAIXAENTRADA.IntervencaoAtividadeEmBranco = ckbIntervencaoAtividadeEmBranco.Checked
        oCAIXAENTRADA.IntervencaoIEParticipanteDivergeIEXML = ckbIntervencaoIEParticipanteDivergeIEXML.Checked
        oCAIXAENTRADA.Assumir70_PisCofins_ProdutorRural = chkAssumir70_PisCofins_ProdutorRural.Checked
        oCAIXAENTRADA.AssumirCNPJPLU = chkAssumirCNPJPLU.Checked
        oCAIXAENTRADA.NaoAplicarMateriaPrima0002 = chkNaoAplicarMateriaPrima0002.Checked
        oCAIXAENTRADA.RelacionarProdutoPeloEAN = chkRelacionarProdutoPeloEAN.Checked
        oCAIXAENTRADA.IntervensaoEmissaoPropriaICMS = chkIntervensaoEmissaoPropriaICMS.Checked
        oCAIXAENTRADA.IntervensaoEmissaoPropriaPISCOFINS = chkIntervensaoEmissaoPropriaPISCOFINS.Checked
        oCAIXAENTRADA.RegimeEspecialICMS = chkRegimeEspecialICMS.Checked
        oCAIXAENTRADA.RegimeEspecialICMSDePara = chkRegimeEspecialICMSDePara.Checked
        oCAIXAENTRADA.RegimeEspecialICMS2 = chkRegimeEspecialICMS2.Checked
        oCAIXAENTRADA.DataRegimeEspecialICMS2 = txtDataRegimeEspecialICMS2.Text
        oCAIXAENTRADA.CreditoOutorgado = chkCreditoOutorgado.Checked
        ' "  /  /" is what the empty date mask shows. When the initial validity date is blank,
        ' both the initial and the final dates are stored as "", even if a final date was typed;
        ' otherwise both are copied as typed.
        If txtVigenciaInicialCreditoOutorgado.Text = "  /  /" Then
            oCAIXAENTRADA.VigenciaInicialCreditoOutorgado = ""
            oCAIXAENTRADA.VigenciaFinalCreditoOutorgado = ""
        Else
            oCAIXAENTRADA.VigenciaInicialCreditoOutorgado = txtVigenciaInicialCreditoOutorgado.Text
            oCAIXAENTRADA.VigenciaFinalCreditoOutorgado = txtVigenciaFinalCreditoOutorgado.Text
        End If
        oCAIXAENTRADA.LimiteCredito = chkLimiteCredito.Checked
        ' Unlike the credit validity dates above, the credit-limit dates are copied as typed, so
        ' an empty mask reaches the object unchanged.
        oCAIXAENTRADA.VigenciaInicialLimiteCredito = txtVigenciaInicialLimiteCredito.Text
        oCAIXAENTRADA.VigenciaFinalLimiteCredito = txtVigenciaFinalLimiteCredito.Text
        oCAIXAENTRADA.Ativo = chkAtivo.Checked
        ' The indicator checkboxes ECF, NFVC, NF1, NFE and the rest are read here; in alteration
        ' mode they only reach this point after the options button has been applied.
        oCAIXAENTRADA.ECF = chkECF.Checked
        oCAIXAENTRADA.NFVC = chkNFVC.Checked
        oCAIXAENTRADA.NF1 = chkNF1.Checked
        oCAIXAENTRADA.NFE = chkNFE.Checked
        oCAIXAENTRADA.BAK = chkBAK.Checked
        oCAIXAENTRADA.TORROREXWeb = chkRFDWeb.Checked
        oCAIXAENTRADA.Notificacao = chkNotificacao.Checked
        oCAIXAENTRADA.CodigoServicoISS = txtCodigoServicoISS.Text.Trim
        oCAIXAENTRADA.InscricaoMunicipal = txtInscricaoMunicipal.Text.Trim
        oCAIXAENTRADA.SerieRPS = txtSerieRPS.Text.Trim
        oCAIXAENTRADA.CFOPIsentasTrib = txtCFOPIsentasTrib.Text
        oCAIXAENTRADA.CFOPSubs = txtCFOPSubs.Text
        oCAIXAENTRADA.LimiteDiasManifestValidEstadual = txtLimiteDiasManifestValidEstadual.Text
        oCAIXAENTRADA.LimiteDiasManifestValidInterEstadual = txtLimiteDiasManifestValidInterEstadual.Text
        oCAIXAENTRADA.DiasManifestNRealizadaEstadual = txtDiasManifestNRealizadaEstadual.Text
        oCAIXAENTRADA.DiasManifestNRealizadaInterEstadual = txtDiasManifestNRealizadaInterEstadual.Text
        oCAIXAENTRADA.GrupoEconomico = txtGrupoEconomico.Text
        oCAIXAENTRADA.CaixaEntradaBaseRelacionaProduto = txtCaixaEntradaBaseRelacionaProduto.Text
        ' The certificate subject is trimmed and all its commas removed, so "CN=X, O=Y" is stored
        ' as "CN=X O=Y".
        oCAIXAENTRADA.CertificadoSubject = txtCertificadoSubject.Text.Trim.Replace(",", "")
        oCAIXAENTRADA.CertificadoSerial = txtCertificadoSerial.Text.Trim
        oCAIXAENTRADA.Suframa = txtSuframa.Text.Trim
        ' Perfil, IndAtiv, CLAS_ESTAB_IND and IndAtivSPEDFederal store the combos' SelectedValue,
        ' while the presumption rates just after store the displayed text.
        oCAIXAENTRADA.Perfil = cmbPerfil.SelectedValue
        oCAIXAENTRADA.IndAtiv = cmbIndAtiv.SelectedValue
        oCAIXAENTRADA.CLAS_ESTAB_IND = cmbCLAS_ESTAB_IND.SelectedValue
        oCAIXAENTRADA.IndAtivSPEDFederal = cmbIndAtivSPEDFederal.SelectedValue
        oCAIXAENTRADA.PresuncaoIRPJComercio = cmbPresuncaoIRPJComercio.Text
        oCAIXAENTRADA.PresuncaoIRPJServico = cmbPresuncaoIRPJServico.Text
        oCAIXAENTRADA.PresuncaoCSLL = cmbPresuncaoCSLL.Text
        ' The annex combo shows Roman numerals, which are stored as digits: "III" gives "3" and
        ' "VI" gives "6". Any other text, including an empty combo, leaves IndAtivAnexo unchanged.
        If cmbAnexo.Text = "III" Then
            oCAIXAENTRADA.IndAtivAnexo = "3"
        ElseIf cmbAnexo.Text = "IV" Then
            oCAIXAENTRADA.IndAtivAnexo = "4"
        ElseIf cmbAnexo.Text = "V" Then
            oCAIXAENTRADA.IndAtivAnexo = "5"
        ElseIf cmbAnexo.Text = "VI" Then
            oCAIXAENTRADA.IndAtivAnexo = "6"
        End If
        oCAIXAENTRADA.SeparaDAS = ckbSeparaDAS.Checked
        oCAIXAENTRADA.FatorR = ckbFatorR.Checked
        oCAIXAENTRADA.CPFResponsavelSimplesNacional = txtCPFResponsavelSimplesNacional.Text.Trim
        oCAIXAENTRADA.CodigoAcessoSimplesNacional = txtCodigoAcessoSimplesNacional.Text.Trim
        oCAIXAENTRADA.CodIncTrib = cmbCodIncTrib.SelectedValue
        oCAIXAENTRADA.IndAproCred = cmbIndAproCred.SelectedValue
        oCAIXAENTRADA.CodTipoCont = cmbCodTipoCont.SelectedValue
        ' Only the first two characters of the contribution combo text are kept; a text starting
        ' "12" stores "12", and a one-character text stores just that character.
        oCAIXAENTRADA.CodContribuicao = Mid(cmbCodContribuicao.Text, 1, 2)
        oCAIXAENTRADA.DefaulUsoNFEntrada = cmbDefaulUsoNFEntrada.SelectedValue
        ' This check runs after most properties are filled. When the conversion-rule group is
        ' visible, a blank default-use combo stops the save with a message, and the object built
        ' so far is discarded without being written.
        If grtpNomeRegraConversao.Visible = True Then
            If cmbDefaulUsoNFEntrada.Text.Trim.Length = 0 Then
                MsgBox("Obrigatório Informar a Aplicação Default dos Produtos na Entrada", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If
        End If
        oCAIXAENTRADA.OptanteSimplesNacional = cmbOptanteSimplesNacional.SelectedValue
        oCAIXAENTRADA.RegimeTributario = cmbRegimeTributario.SelectedValue
        oCAIXAENTRADA.CNPJInterventor = txtCNPJInterventor.Text
        oCAIXAENTRADA.NomeInterventor = txtNomeInterventor.Text
        oCAIXAENTRADA.IEInterventor = txtIEInterventor.Text
        oCAIXAENTRADA.IMInterventor = txtIMInterventor.Text
        oCAIXAENTRADA.EnderecoInterventor = txtEnderecoInterventor.Text
        oCAIXAENTRADA.UFInterventor = txtUFInterventor.Text
        oCAIXAENTRADA.ChaveConsultaSATSefaz = txtChaveConsultaSATSefaz.Text
        ' As with the other Mid(..., 1, 1) lines, only the first character of the
        ' inventory-adjustment and inventory-calculation combos is saved.
        oCAIXAENTRADA.FlagAjustePerdaMesPosterior = Mid(cmbCacularAjusteInventario.Text, 1, 1)
        oCAIXAENTRADA.PermiteCalculoInventario = Mid(cmbPermiteCalculoInventario.Text, 1, 1)
        oCAIXAENTRADA.CContabilInventario = txtCContabilInventario.Text.Trim
        ' CreditoOutorgado, LimiteCredito and its two dates are set a second time here from the
        ' same controls, so they end up with the same values as the first assignments.
        oCAIXAENTRADA.CreditoOutorgado = chkCreditoOutorgado.Checked
        oCAIXAENTRADA.LimiteCredito = chkLimiteCredito.Checked
        oCAIXAENTRADA.VigenciaInicialLimiteCredito = txtVigenciaInicialLimiteCredito.Text
        oCAIXAENTRADA.VigenciaFinalLimiteCredito = txtVigenciaFinalLimiteCredito.Text
        oCAIXAENTRADA.IncluirIPISTLivroFiscalRJ = IIf(chkIncluirIPISTLivroFiscalRJ.Checked = True, "S", "N")
        oCAIXAENTRADA.AjusteUnidC220 = IIf(chkAjusteUnidC220.Checked = True, "S", "N")
        oCAIXAENTRADA.RevalidarNotasJaImportadasTSPED = IIf(chkRevalidarNotasJaImportadasTSPED.Checked = True, "S", "N")
        oCAIXAENTRADA.IgnorarZerosEsquerdaCodigoProduto = IIf(chkIgnorarZerosEsquerdaCodigoProduto.Checked = True, "S", "N")
        oCAIXAENTRADA.CIAPCentroCusto = txtCIAPCentroCusto.Text
        oCAIXAENTRADA.CIAPDescricaoCusto = txtCIAPDescricaoCusto.Text
        oCAIXAENTRADA.LaudoGas55_CodigoProduto = txtLaudoGas55_CodigoProduto.Text
        oCAIXAENTRADA.LaudoGas55_ReducaoICMS = txtLaudoGas55_ReducaoICMS.Text
        oCAIXAENTRADA.LaudoGas66_CodigoProduto = txtLaudoGas66_CodigoProduto.Text
        oCAIXAENTRADA.LaudoGas66_ReducaoICMS = txtLaudoGas66_ReducaoICMS.Text
        ' Adjustment codes 51 to 54 follow the same blank-to-"" rule as the earlier adjustment
        ' combos.
        If cmbCodAjuste_51.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_51 = cmbCodAjuste_51.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_51 = ""
        End If
        If cmbCodAjuste_52.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_52 = cmbCodAjuste_52.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_52 = ""
        End If
        If cmbCodAjuste_53.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_53 = cmbCodAjuste_53.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_53 = ""
        End If
        If cmbCodAjuste_54.Text.Trim.Length <> 0 Then
            oCAIXAENTRADA.COD_AJ_APUR_54 = cmbCodAjuste_54.SelectedValue
        Else
            oCAIXAENTRADA.COD_AJ_APUR_54 = ""
        End If
        ' Only when the combo shows text is the first two characters of the selected item's string
        ' stored; an empty combo leaves R1050_IND_AJ_BC or R1050_IND_APROP unchanged on the
        ' object.
        If cmbR1050_Ind_Nat_Ajuste_BC.Text.Length > 0 Then oCAIXAENTRADA.R1050_IND_AJ_BC = Mid(cmbR1050_Ind_Nat_Ajuste_BC.SelectedItem.ToString, 1, 2)
        If cmbR1050_Ind_Aprop_Ajuste.Text.Length > 0 Then oCAIXAENTRADA.R1050_IND_APROP = Mid(cmbR1050_Ind_Aprop_Ajuste.SelectedItem.ToString, 1, 2)
        oCAIXAENTRADA.R1050_NUM_REC = txtR1050_Num_Recibo.Text
        oCAIXAENTRADA.R1050_INFO_COMPL = txtR1050_Info_Complementar.Text
        ' The K010 layout type keeps the first character of the combo text, and the R4080 default
        ' income nature takes the combo's SelectedValue.
        oCAIXAENTRADA.TipoLeiauteK010 = Mid(cmbTipoLeiauteK010.Text, 1, 1)
        oCAIXAENTRADA.NatRendPadraoR4080 = cmbNatRendPadraoR4080.SelectedValue

        ' The change-log builders run in this fixed order after the object is filled and before
        ' the insert or alteration call, for both operations.
        MontaCamposLogAlteracaoDadosCadastrais()

        MontaCamposLogAlteracaoDadosIntegracao()

        MontaCamposLogAlteracaoDadosInscSubstTributario()

        MontaCamposLogAlteracaoDadosComplementares()

        MontaCamposLogAlteracaoDadosSPEDFederal()

        MontaCamposLogAlteracaoDadosSPEDSefaz()

        MontaCamposLogAlteracaoDadosSPEDSefaz2()

        MontaCamposLogAlteracaoDadosCodAjuste1()
        MontaCamposLogAlteracaoDadosCodAjuste2()
        MontaCamposLogAlteracaoDadosCodAjuste3()
        MontaCamposLogAlteracaoDadosCodAjuste4()
        MontaCamposLogAlteracaoDadosCodAjuste5()
        ' Insertion passes the centralizer ID and origin from the settings; alteration also passes
        ' DataGridView2 and the logged-in user's login and name. Both calls return False when the
        ' save does not take effect.
        If Operacao = "I" Then

            If oCAIXAENTRADA.IncluirRegistro(My.Settings.IDCentralizador, My.Settings.OrigemClienteCentralizador) = False Then
                MsgBox("Inclusão Não Efetuada!", MsgBoxStyle.Information, "MENSAGEM")
            Else
                MsgBox("Inclusão Efetuada Com Sucesso!", MsgBoxStyle.Information, "MENSAGEM")
                ' After a successful insertion, an HTML line with "<BR>" separators is added to
                ' ListaDesbloqueioInsercao, and three pipe-delimited lists get one entry each. For
                ' a name "ACME " with ID "123" the lists receive "ACME (123)|", "123|" and the
                ' trimmed email followed by "|".
                ListaDesbloqueioInsercao = ListaDesbloqueioInsercao & "Identificacao: " & txtIdentificacao.Text & " - " & Trim(txtNome.Text) & "<BR>"
                ListaDesbloqueioInsercao = ListaDesbloqueioInsercao & "Enviado Email de Confirmação para: " & txtEmail.Text & "<BR><BR>"
                ListaConfirmacao = ListaConfirmacao & Trim(txtNome.Text) & " (" & txtIdentificacao.Text & ")|"
                ListaIDConfirmacao = ListaIDConfirmacao & txtIdentificacao.Text & "|"
                ListaEmailConfirmacao = ListaEmailConfirmacao & Trim(txtEmail.Text) & "|"
            End If

        Else
            If oCAIXAENTRADA.AlterarRegistro(DataGridView2, My.Settings.IDCentralizador, My.Settings.UsuarioLogin, My.Settings.UsuarioNome) = False Then
                MsgBox("Alteração Não Efetuada!", MsgBoxStyle.Information, "MENSAGEM")
            Else
                MsgBox("Alteração Efetuada com Sucesso!", MsgBoxStyle.Information, "MENSAGEM")
                If EmailAnterior.Trim.ToUpper <> txtEmail.Text.Trim.ToUpper Then
                    ' This entry has no space before the parenthesis, so a name "ACME" with ID
                    ' "123" is stored as "ACME(123)|".
                    ListaConfirmacao = ListaConfirmacao & Trim(txtNome.Text) & "(" & txtIdentificacao.Text & ")|"
                    ListaIDConfirmacao = ListaIDConfirmacao & txtIdentificacao.Text & "|"
                    ListaEmailConfirmacao = ListaEmailConfirmacao & Trim(txtEmail.Text) & "|"
                End If
            End If

        End If

        ' The log file name uses Format(Now, "yyyyMMdd"), so every save on the same calendar day
        ' uses the same file name.
        Dim Log_Path As String = "LogOperacao_CaixaEntrada_" & Format(Now, "yyyyMMdd") & ".txt"
        Dim Log_Conteudo As String = ""

        ' The log text is built after the insert or alteration call, and it is written whether
        ' that call succeeded or failed.
        Log_Conteudo = MontaStringLogCaixaEntrada()

        ' The record's identification is passed as the key of the log entry, and the first
        ' argument is an empty string.
        Funcoes.GravaLogOperacao("", txtIdentificacao.Text, Log_Conteudo, Log_Path)

        ' Reusing the button's sender and event arguments, the refresh reloads the form from the
        ' data just saved or rejected, so it runs on both success and failure.
        btnRefresh_Click(sender, e)

    End Sub

End Class

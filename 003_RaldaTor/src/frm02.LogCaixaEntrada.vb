' Flattens the current state of this form's fields into one text record of "Key = value | " pairs,
' reading text boxes, combo boxes, check boxes and radio buttons directly and finishing with the
' login from application settings and the current time. The function only reads controls and
' changes nothing on the form, so what it returns reflects the controls at the moment of the call.
' Values pass through with little processing: some are trimmed, a few are cut to their first
' characters, one is masked and one is derived from a radio group.
Option Explicit On

Imports MideFen
Imports HtmlAgilityPack
Imports MideFen.ConsultaCNPJBase
Imports System.Data.SqlClient
Imports RaldaTor.frmRelacionarProdutosSAT

Partial Public Class frm02
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the record by appending to the function's own name, which Visual Basic treats as the
    ''' return variable, starting from an empty string; there is no early exit, so every call yields
    ''' every key in the same fixed order. Each pair, including the last, ends with " | ", so the
    ''' result always ends with that separator and a field left blank shows as "Key =  | " rather
    ''' than being left out.
    ''' </summary>
    Private Function MontaStringLogCaixaEntrada() As String
        MontaStringLogCaixaEntrada = ""

        ' Log keys do not always repeat the control name: this key is filled from txtCodigoAcesso,
        ' and further down CodigoGenericoOS comes from txtCodigoGenericoCTEOS, IndAtivAnexo from
        ' cmbAnexo, LiminarEnergiaEletrica from chkLiminarEnergia and FlagAjustePerdaMesPosterior
        ' from cmbCacularAjusteInventario, so search by both names when tracing a value.
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "ChaveAcessoNFE = " & txtCodigoAcesso.Text & " | "
        ' Name and address fields use Text as typed, without Trim, so a name entered with a
        ' trailing space is logged with that space just before the separator.
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "Nome = " & txtNome.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "Endereco = " & txtEndereco.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "Bairro = " & txtBairro.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "Nro = " & txtNro.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "Complemento = " & txtComplemento.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "IE = " & txtIE.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "CNAE = " & txtCNAE.Text & " | "
        ' From here the date and code boxes are trimmed first, so a value typed as " 123 " is
        ' logged as "123"; trimmed and untrimmed lines alternate through the rest of the function,
        ' so check each line before assuming either.
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "DataAberturaCNPJ = " & txtDataAberturaCNPJ.Text.Trim & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "DataBaixaCNPJ = " & txtDataBaixaCNPJ.Text.Trim & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "Dt_vencimento = " & txtDt_Vencimento.Text.Trim & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "Cod_Receita = " & txtCod_Receita.Text.Trim & " | "
        ' The adjustment-code combos are logged by SelectedValue, the bound value rather than the
        ' text shown; the series runs from 11 to 50 without 14 and 16, each key number matching
        ' its combo's suffix, so a new combo of this series appears in the record only once its
        ' own line is added here.
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_11 = " & cmbCodAjuste_11.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_12 = " & cmbCodAjuste_12.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_13 = " & cmbCodAjuste_13.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_15 = " & cmbCodAjuste_15.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_17 = " & cmbCodAjuste_17.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_18 = " & cmbCodAjuste_18.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_19 = " & cmbCodAjuste_19.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_20 = " & cmbCodAjuste_20.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_21 = " & cmbCodAjuste_21.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_22 = " & cmbCodAjuste_22.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_23 = " & cmbCodAjuste_23.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_24 = " & cmbCodAjuste_24.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_25 = " & cmbCodAjuste_25.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_26 = " & cmbCodAjuste_26.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_27 = " & cmbCodAjuste_27.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_28 = " & cmbCodAjuste_28.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_29 = " & cmbCodAjuste_29.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_30 = " & cmbCodAjuste_30.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_31 = " & cmbCodAjuste_31.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_32 = " & cmbCodAjuste_32.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_33 = " & cmbCodAjuste_33.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_34 = " & cmbCodAjuste_34.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_35 = " & cmbCodAjuste_35.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_36 = " & cmbCodAjuste_36.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_37 = " & cmbCodAjuste_37.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_38 = " & cmbCodAjuste_38.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_39 = " & cmbCodAjuste_39.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_40 = " & cmbCodAjuste_40.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_41 = " & cmbCodAjuste_41.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_42 = " & cmbCodAjuste_42.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_43 = " & cmbCodAjuste_43.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_44 = " & cmbCodAjuste_44.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_45 = " & cmbCodAjuste_45.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_46 = " & cmbCodAjuste_46.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_47 = " & cmbCodAjuste_47.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_48 = " & cmbCodAjuste_48.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_49 = " & cmbCodAjuste_49.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_AJ_APUR_50 = " & cmbCodAjuste_50.SelectedValue & " | "
        ' Some check boxes are written through IIf as "S" or "N"; others further down append
        ' Checked directly, which Visual Basic converts to "True" or "False", so anything reading
        ' these records must accept both spellings depending on the key.
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "SATComVisaoXML = " & IIf(chkSATComVisaoXML.Checked, "S", "N") & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "VL_PADRAO_DIVERGENCIA = " & txtVL_PADRAO_DIVERGENCIA.Text.Trim & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "IncluirSTLivroFiscal = " & IIf(ChkIncluirSTLivroFiscal.Checked, "S", "N") & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "LimparCod_CTA = " & IIf(chkLimparCOD_CTA.Checked, "S", "N") & " | "
        ' These four deduction settings record the combo's value member, which can differ from the
        ' text the user sees when the combo is bound with separate display and value members.
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "DeduzirICMSdePisConfinsNFESaidas = " & cmbDeduzirICMSdePisConfinsNFESaidas.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "DeduzirICMSdePisConfinsSATNFC = " & cmbDeduzirICMSdePisConfinsSATNFC.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "DeduzirICMSdePisConfinsECF = " & cmbDeduzirICMSdePisConfinsECF.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "DeduzirICMSdePisConfinsNFEEntradas = " & cmbDeduzirICMSdePisConfinsNFEEntradas.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "ConsiderarComoMatrizFederal = " & IIf(chkConsiderarComoMatrizFederal.Checked, "S", "N") & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "GerarCadastroTipoItemDefault = " & IIf(chkGerarCadastroTipoItemDefault.Checked, "S", "N") & " | "

        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "CodRecM205_08 = " & txtCodRecM205_08.Text.Trim & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "CodRecM205_12 = " & txtCodRecM205_12.Text.Trim & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "CodRecM605_08 = " & txtCodRecM605_08.Text.Trim & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "CodRecM605_12 = " & txtCodRecM605_12.Text.Trim & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "Cidade = " & txtCidade.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "CodigoCidade = " & txtCodigoCidade.Text & " | "
        ' The state is logged from cmbUF.Text, the text shown in the box, not from SelectedValue;
        ' the three rule-name combos below likewise use Text, trimmed, so the record holds the
        ' visible wording rather than any bound key.
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "UF = " & cmbUF.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "CEP = " & txtCEP.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "Telefone = " & txtTelefone.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "Contato = " & txtContato.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "NomeRegraConversaoICMS = " & cmbNomeRegraConversaoICMS.Text.Trim & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "NomeRegraConversaoIPI = " & cmbNomeRegraConversaoIPI.Text.Trim & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "NomeRegraConversaoPISCOFINS = " & cmbNomeRegraConversaoPISCOFINS.Text.Trim & " | "
        ' These two product-rule combos switch back to SelectedValue, so unlike the three rule
        ' names just above they record the bound value.
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "RegraConversaoCadProdutos = " & cmbRegraConversaoCadProdutos.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "RegraConversaoCadProdutosSaida = " & cmbRegraConversaoCadProdutosSaida.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "AssumirZerosPLU = " & IIf(chkAssumirZerosPLU.Checked, "S", "N") & " | "
        ' From this key on, most flags are appended as raw Boolean, so a checked box gives
        ' "FlagCod9999 = True | " and a cleared one "FlagCod9999 = False | "; the S/N lines mixed
        ' in between keep the IIf form.
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "FlagCod9999 = " & chkFlagCod9999.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "ObrigatorioProdutoValidacao = " & chkObrigatorioProdutoValidacao.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "ImportarAutomaticoNoErroValidacao = " & chkImportarAutomaticoNoErroValidacao.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "Manifestacao = " & chkManifestacao.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "RegimeBenefEspICMS = " & IIf(chkRegimeBenefEspICMS.Checked, "S", "N") & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "IntervencaoCSTProduto = " & IIf(chkIntervencaoCSTProduto.Checked, "S", "N") & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "RegraCestaBasicaRJ = " & IIf(ChkRegraCestaBasicaRJ.Checked, "S", "N") & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "ObrigatorioDigitarDataApuracao = " & chkObrigatorioDigitarDataApuracao.Checked & " | "
        ' Mid(text, 1, 1) keeps only the first character of the combo's visible text, so a text
        ' starting with "S" logs "S"; on an empty text Mid returns an empty string, giving
        ' "VinculaManifestacaoValidacao =  | ".
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "VinculaManifestacaoValidacao = " & Mid(cmbValidacaoManifestacao.Text, 1, 1) & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "ObrigatorioValidarDuplicata = " & chkObrigatorioValidarDuplicata.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "BloqueiaSemGNRE = " & chkBloqueiaSemGNRE.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "BloqueiaSemReferenciada = " & chkBloqueiaSemReferenciada.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "BloqueiaProdutorRural = " & chkBloqueiaProdutorRural.Checked & " | "
        ' The default PIS and COFINS rates are logged as typed, trimmed but not parsed, so a rate
        ' entered with a comma or a percent sign appears exactly that way.
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "AliqPISDefault = " & txtAliqPISDefault.Text.Trim & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "AliqCOFINSDefault = " & txtAliqCOFINSDefault.Text.Trim & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "UsuarioSefaz = " & txtUsuarioSefaz.Text & " | "
        ' The password is not written as entered: any non-empty text becomes eight asterisks
        ' whatever its length, and an empty box stays empty, so the record shows only whether a
        ' password was set. If evaluates only the branch it picks, unlike the IIf calls used for
        ' the S/N flags.
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "SenhaSefaz = " & If(txtSenhaSefaz.Text <> "", "********", "") & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "CategoriaUsuarioSefaz = " & cmbCategoriaUsuarioSefaz.SelectedValue & " | "
        ' Free-text fields such as Obs and Email are appended untouched, so a " | " typed into
        ' them ends up inside the record and looks like an extra separator to a reader that splits
        ' on it.
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "Obs = " & txtObs.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "Email = " & txtEmail.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "TipoArmazenagemECF = " & cmbTipoArmazenagemECF.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "BlocoP = " & chkBlocoP.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_ATIV_ECON = " & txtCOD_ATIV_ECON.Text.Trim & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "CodigoGenericoNFServico = " & txtCodigoGenericoNFServico.Text.Trim & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "CodigoGenericoNFServicoCotratado = " & txtCodigoGenericoNFServicoContratado.Text.Trim & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "CodigoGenericoOS = " & txtCodigoGenericoCTEOS.Text.Trim & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "IgnorarSPEDSefaz = " & chkIgnorarSPEDSefaz.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "IgnoraLMC = " & chkIgnoraLmc.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "ConsiderarIPInoPISCOFINS = " & chkConsiderarIPInoPISCOFINS.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "IntervensaoEmissaoPropriaICMS = " & chkIntervensaoEmissaoPropriaICMS.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "IntervensaoEmissaoPropriaPISCOFINS = " & chkIntervensaoEmissaoPropriaPISCOFINS.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "RegimeEspecialICMS = " & chkRegimeEspecialICMS.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "RegimeEspecialICMS2 = " & chkRegimeEspecialICMS2.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "DataRegimeEspecialICMS2 = " & txtDataRegimeEspecialICMS2.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "Ativo = " & chkAtivo.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "ECF = " & chkECF.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "NFVC = " & chkNFVC.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "NF1 = " & chkNF1.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "NFE = " & chkNFE.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "BAK = " & chkBAK.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "RFDWeb = " & chkRFDWeb.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "Notificacao = " & chkNotificacao.Checked & " | "
        ' The municipal service code, municipal registration and RPS series are trimmed, while the
        ' CFOP lists and day limits that follow use Text as typed; the day-limit boxes are not
        ' converted to numbers, so a blank limit logs as an empty value rather than zero.
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "CodigoServicoISS = " & txtCodigoServicoISS.Text.Trim & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "InscricaoMunicipal = " & txtInscricaoMunicipal.Text.Trim & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "SerieRPS = " & txtSerieRPS.Text.Trim & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "CFOPIsentasTrib = " & txtCFOPIsentasTrib.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "CFOPSubs = " & txtCFOPSubs.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "LimiteDiasManifestValidEstadual = " & txtLimiteDiasManifestValidEstadual.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "LimiteDiasManifestValidInterEstadual = " & txtLimiteDiasManifestValidInterEstadual.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "DiasManifestNRealizadaEstadual = " & txtDiasManifestNRealizadaEstadual.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "DiasManifestNRealizadaInterEstadual = " & txtDiasManifestNRealizadaInterEstadual.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "GrupoEconomico = " & txtGrupoEconomico.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "CaixaEntradaBaseRelacionaProduto = " & txtCaixaEntradaBaseRelacionaProduto.Text & " | "
        ' The certificate subject is trimmed and then every comma is removed, so a subject such as
        ' "CN=A, O=B" is logged as "CN=A O=B"; the serial on the next line is only trimmed.
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "CertificadoSubject = " & txtCertificadoSubject.Text.Trim.Replace(",", "") & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "CertificadoSerial = " & txtCertificadoSerial.Text.Trim & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "Suframa = " & txtSuframa.Text.Trim & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "Perfil = " & cmbPerfil.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "IndAtiv = " & cmbIndAtiv.SelectedValue & " | "
        ' Only the first two characters of this combo's SelectedValue are kept, so a value
        ' beginning "01" is logged as "01" whatever follows; this is the only Mid call here
        ' applied to SelectedValue rather than Text.
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "CLAS_ESTAB_IND = " & Mid(cmbCLAS_ESTAB_IND.SelectedValue, 1, 2) & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "IndAtivSPEDFederal = " & cmbIndAtivSPEDFederal.SelectedValue & " | "
        ' The presumption percentages and the annex are logged from the visible combo text, not a
        ' bound value, so the record shows the wording the user picked.
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "PresuncaoIRPJComercio = " & cmbPresuncaoIRPJComercio.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "PresuncaoIRPJServico = " & cmbPresuncaoIRPJServico.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "PresuncaoCSLL = " & cmbPresuncaoCSLL.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "IndAtivAnexo = " & cmbAnexo.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "SeparaDAS = " & ckbSeparaDAS.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "FatorR = " & ckbFatorR.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "CPFResponsavelSimplesNacional = " & txtCPFResponsavelSimplesNacional.Text.Trim & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "CodigoAcessoSimplesNacional = " & txtCodigoAcessoSimplesNacional.Text.Trim & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "CodIncTrib = " & cmbCodIncTrib.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "IndAproCred = " & cmbIndAproCred.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "CodTipoCont = " & cmbCodTipoCont.SelectedValue & " | "
        ' CodContribuicao keeps the first two characters of the combo text, so a text starting
        ' with a two-character code followed by a description records only the code, and a
        ' one-character text is kept whole.
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "CodContribuicao = " & Mid(cmbCodContribuicao.Text, 1, 2) & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "DefaulUsoNFEntrada = " & cmbDefaulUsoNFEntrada.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "OptanteSimplesNacional = " & cmbOptanteSimplesNacional.SelectedValue & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "RegimeTributario = " & cmbRegimeTributario.SelectedValue & " | "
        ' The intervenor fields are all taken from Text without Trim, so spaces typed around a
        ' CNPJ or state code stay in the logged value.
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "CNPJInterventor = " & txtCNPJInterventor.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "NomeInterventor = " & txtNomeInterventor.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "IEInterventor = " & txtIEInterventor.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "IMInterventor = " & txtIMInterventor.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "EnderecoInterventor = " & txtEnderecoInterventor.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "UFInterventor = " & txtUFInterventor.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "ChaveConsultaSATSefaz = " & txtChaveConsultaSATSefaz.Text & " | "

        ' The Bloco G criterion comes from a radio group that has no single value property, so the
        ' checked button is mapped to one letter before being appended.
        Dim CriterioPeriodoCalculoBlocoG As String = ""
        ' The tests run in order and the first match wins: rdbBlocoGNaoCalcula gives "N",
        ' rdbBlocoGPeriodoAnterior gives "A", and every other state falls through to "P",
        ' including the case where neither of those two is checked.
        If rdbBlocoGNaoCalcula.Checked Then
            CriterioPeriodoCalculoBlocoG = "N"
        ElseIf rdbBlocoGPeriodoAnterior.Checked Then
            CriterioPeriodoCalculoBlocoG = "A"
        Else
            ' "P" is a fallback, not a test of a third button, so a newly added option in this
            ' group is logged as "P" until it gets its own branch.
            CriterioPeriodoCalculoBlocoG = "P"
        End If
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "CriterioPeriodoCalculoBlocoG = " & CriterioPeriodoCalculoBlocoG & " | "
        ' As with the other single-character Mid calls, only the first character of the combo text
        ' is stored, and an empty combo text yields an empty value.
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "FlagAjustePerdaMesPosterior = " & Mid(cmbCacularAjusteInventario.Text, 1, 1) & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "COD_CTA = " & txtCOD_CTA.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "CpfResponsavel = " & txtCpfResponsavel.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "NomeResponsavel = " & txtNomeResponsavel.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "EMailResponsavel = " & txtEMailResponsavel.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "CodigoUsuario = " & txtCodigoUsuario.Text & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "CodigoContribuinte = " & txtCodigoContribuinte.Text & " | "
        ' Flags in this block again append Checked directly and so log "True" or "False"; the key
        ' IntervencaCFOPTipoItem is written as it stands while its control is
        ' chkIntervencaoCFOPTipoItem, so search stored records by the key exactly.
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "RelacionarProdutosNaoCadastrados = " & ckbRelacionarProdutosNaoCadastrados.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "ImportarNotasBarradasProxDiaUtil = " & ckbImportarNotasBarradasProxDiaUtil.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "LiminarEnergiaEletrica = " & chkLiminarEnergia.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "IntervencaoFatorConversaoXML = " & chkIntervencaoFatorConversaoXML.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "IntervencaCFOPTipoItem = " & chkIntervencaoCFOPTipoItem.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "IntervencaoValorContabilDiferente = " & chkIntervencaoValorContabilDiferente.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "IntervencaoAtividadeEmBranco = " & ckbIntervencaoAtividadeEmBranco.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "IntervencaoIEParticipanteDivergeIEXML = " & ckbIntervencaoIEParticipanteDivergeIEXML.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "Assumir70_PisCofins_ProdutorRural = " & chkAssumir70_PisCofins_ProdutorRural.Checked & " | "

        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "AssumirCNPJPLU = " & chkAssumirCNPJPLU.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "NaoAplicarMateriaPrima0002 = " & chkNaoAplicarMateriaPrima0002.Checked & " | "
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "RelacionarProdutoPeloEAN = " & chkRelacionarProdutoPeloEAN.Checked & " | "
        ' Like the other SelectedValue entries, cmbNatRendPadraoR4080 is joined with &,
        ' which turns Nothing into an empty value.
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "NatRendPadraoR4080 = " & cmbNatRendPadraoR4080.SelectedValue & " | "

        ' The user comes from My.Settings.UsuarioLogin, not from any control on this form, so it
        ' reflects whatever login is held in settings at the moment the record is built.
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "UsuarioAlteracao = " & My.Settings.UsuarioLogin & " | "
        ' Now is local time formatted on a 24-hour clock, so 3 PM is written as 15; the "/" and
        ' ":" in the pattern are .NET culture separators, so the separators written follow the
        ' current culture. This last pair still ends with " | ".
        MontaStringLogCaixaEntrada = MontaStringLogCaixaEntrada & "DataHoraAlteracao = " & Format(Now, "dd/MM/yyyy HH:mm:ss") & " | "
    End Function

End Class

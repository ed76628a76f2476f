' Part of the form class that returns every input on the form to a blank or default state, and
' keeps one panel in step with the active check box. LimpaTela clears text boxes, deselects combo
' boxes and unticks check boxes. It also resets several form-level flags and a stored e-mail
' value, and fixes a few controls at set defaults. It then calls chkAtivo_CheckedChanged directly
' so panArquivo matches chkAtivo, refills cmbCodContribuicao through Funcoes.CriaTabela_435,
' reloads a grid, and finally disables the delete, associate and update-options buttons.
' btnExcluir_Click only shows a notice.
Partial Public Class frm02
    Inherits System.Windows.Forms.Form

#Region " Funçoes "

    ''' <summary>
    ''' Uses the event-handler signature so it can be attached to or called like an event; sender is
    ''' ignored and e is only forwarded to chkAtivo_CheckedChanged.
    ''' </summary>
    Private Sub LimpaTela(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Text fields are cleared by assigning an empty string, which also drops any partly typed
        ' input.
        txtIdentificacao.Text = ""
        txtCodigoAcesso.Text = ""
        txtNome.Text = ""
        txtEndereco.Text = ""
        txtBairro.Text = ""
        txtNro.Text = ""
        txtComplemento.Text = ""
        txtIE.Text = ""
        txtCNAE.Text = ""
        lblCNAEDescricao.Text = ""
        txtDataAberturaCNPJ.Text = ""
        txtDataBaixaCNPJ.Text = ""
        txtDt_Vencimento.Text = ""
        txtCod_Receita.Text = ""
        ' SelectedIndex -1 leaves each adjustment combo with no item selected. The items stay
        ' loaded, so any of them can be chosen again after the reset.
        cmbCodAjuste_11.SelectedIndex = -1
        cmbCodAjuste_12.SelectedIndex = -1
        cmbCodAjuste_13.SelectedIndex = -1
        cmbCodAjuste_15.SelectedIndex = -1
        cmbCodAjuste_16.SelectedIndex = -1
        cmbCodAjuste_17.SelectedIndex = -1
        cmbCodAjuste_18.SelectedIndex = -1
        cmbCodAjuste_19.SelectedIndex = -1
        cmbCodAjuste_20.SelectedIndex = -1
        cmbCodAjuste_21.SelectedIndex = -1
        cmbCodAjuste_22.SelectedIndex = -1
        cmbCodAjuste_23.SelectedIndex = -1
        cmbCodAjuste_24.SelectedIndex = -1
        cmbCodAjuste_25.SelectedIndex = -1
        cmbCodAjuste_26.SelectedIndex = -1
        cmbCodAjuste_27.SelectedIndex = -1
        cmbCodAjuste_28.SelectedIndex = -1
        cmbCodAjuste_29.SelectedIndex = -1
        cmbCodAjuste_30.SelectedIndex = -1
        cmbCodAjuste_31.SelectedIndex = -1
        cmbCodAjuste_32.SelectedIndex = -1
        cmbCodAjuste_33.SelectedIndex = -1
        cmbCodAjuste_34.SelectedIndex = -1
        cmbCodAjuste_35.SelectedIndex = -1
        cmbCodAjuste_36.SelectedIndex = -1
        cmbCodAjuste_37.SelectedIndex = -1
        cmbCodAjuste_38.SelectedIndex = -1
        cmbCodAjuste_39.SelectedIndex = -1
        cmbCodAjuste_40.SelectedIndex = -1
        cmbCodAjuste_41.SelectedIndex = -1
        cmbCodAjuste_42.SelectedIndex = -1
        cmbCodAjuste_43.SelectedIndex = -1
        cmbCodAjuste_44.SelectedIndex = -1
        cmbCodAjuste_45.SelectedIndex = -1
        cmbCodAjuste_46.SelectedIndex = -1
        cmbCodAjuste_47.SelectedIndex = -1
        cmbCodAjuste_48.SelectedIndex = -1
        cmbCodAjuste_49.SelectedIndex = -1
        cmbCodAjuste_50.SelectedIndex = -1
        cmbCodAjuste_51.SelectedIndex = -1
        cmbCodAjuste_52.SelectedIndex = -1
        cmbCodAjuste_53.SelectedIndex = -1
        cmbCodAjuste_54.SelectedIndex = -1
        txtVL_PADRAO_DIVERGENCIA.Text = ""
        ' Check boxes are unticked by default; only chkAjusteUnidC220 and chkAtivo are set to True
        ' further down.
        ChkIncluirSTLivroFiscal.Checked = False
        txtDeduzirICMSdePisConfins_VigenciaInicialSaidas.Text = ""
        txtDeduzirICMSdePisConfins_VigenciaFinalSaidas.Text = ""
        cmbDeduzirICMSdePisConfinsNFESaidas.SelectedIndex = -1
        cmbDeduzirICMSdePisConfinsSATNFC.SelectedIndex = -1
        cmbDeduzirICMSdePisConfinsECF.SelectedIndex = -1
        cmbDeduzirICMSdePisConfinsCTESaidas.SelectedIndex = -1
        cmbDeduzirICMSdePisConfinsDevolucoesSaidas.SelectedIndex = -1
        txtDeduzirICMSdePisConfins_VigenciaInicialEntradas.Text = ""
        txtDeduzirICMSdePisConfins_VigenciaFinalEntradas.Text = ""
        ' Both radio buttons of this pair are unchecked, so neither option is chosen after the
        ' reset, unlike rdbBlocoGNaoCalcula below, which is forced on.
        RDDeduzirICMSdePisConfinsNFEEntradasEscriturado.Checked = False
        RDDeduzirICMSdePisConfinsNFEEntradasXML.Checked = False
        cmbDeduzirICMSdePisConfinsNFEEntradas.SelectedIndex = -1
        cmbDeduzirICMSdePisConfinsDevolucoesEntradas.SelectedIndex = -1
        txtNUM_PROC.Text = ""
        txtID_SEC_JUD.Text = ""
        txtID_VARA.Text = ""
        cmbR1010NatAcaoJudicial.SelectedIndex = -1
        txtDESC_DEC_JUD.Text = ""
        txtR1010VigenciaInicial.Text = ""
        txtR1010VigenciaFinal.Text = ""
        ChkDetalharR1011.Checked = False
        cmbR1050_Ind_Nat_Ajuste_BC.SelectedIndex = -1
        cmbR1050_Ind_Aprop_Ajuste.SelectedIndex = -1
        txtR1050_Num_Recibo.Text = ""
        txtR1050_Info_Complementar.Text = ""
        chkLimparCOD_CTA.Checked = False
        chkConsiderarComoMatrizFederal.Checked = False
        chkGerarCadastroTipoItemDefault.Checked = False
        chkSATComVisaoXML.Checked = False
        chkDesconsideraRateio.Checked = False
        chkConsideraBaseComoReceita.Checked = False
        chkGerarEstornoDevulucaoVendas.Checked = False
        chkBasePisCofinsXML.Checked = False
        chkBasePisCofinsXMLSaidas.Checked = False
        chkIgnoraRegraImportacao.Checked = False
        txtCOD_CTA.Text = ""
        txtCpfResponsavel.Text = ""
        txtNomeResponsavel.Text = ""
        txtEMailResponsavel.Text = ""
        txtCodigoUsuario.Text = ""
        txtCodigoContribuinte.Text = ""
        txtCodigoCidade.Text = ""
        txtCidade.Text = ""
        ' The state combo is not blanked but set to the item whose text exactly equals
        ' My.Settings.UFCentralizador. FindStringExact returns -1 when no item matches, which
        ' leaves nothing selected. For example, a setting that matches the item at index 3 selects
        ' index 3.
        cmbUF.SelectedIndex = cmbUF.FindStringExact(My.Settings.UFCentralizador)
        txtCEP.Text = ""
        txtTelefone.Text = ""
        txtContato.Text = ""
        cmbNomeRegraConversaoICMS.SelectedIndex = -1
        cmbNomeRegraConversaoIPI.SelectedIndex = -1
        cmbNomeRegraConversaoPISCOFINS.SelectedIndex = -1
        cmbRegraConversaoCadProdutos.SelectedIndex = -1
        cmbRegraConversaoCadProdutosSaida.SelectedIndex = -1
        chkAssumirZerosPLU.Checked = False
        chkObrigatorioDigitarDataApuracao.Checked = False
        cmbValidacaoManifestacao.SelectedIndex = -1
        chkObrigatorioValidarDuplicata.Checked = False
        chkBloqueiaSemGNRE.Checked = False
        chkBloqueiaSemReferenciada.Checked = False
        chkBloqueiaProdutorRural.Checked = False
        chkObrigatorioProdutoValidacao.Checked = False
        chkImportarAutomaticoNoErroValidacao.Checked = False
        chkManifestacao.Checked = False
        chkRegimeBenefEspICMS.Checked = False
        chkIntervencaoCSTProduto.Checked = False
        ChkRegraCestaBasicaRJ.Checked = False
        chkGeraCreditoCombustivel.Checked = False
        chkCentralizaValores.Checked = False
        chkApuracaoCentralizada.Checked = False
        chkProdInsConsICMS.Checked = False
        ckbRelacionarProdutosNaoCadastrados.Checked = False
        ckbImportarNotasBarradasProxDiaUtil.Checked = False
        txtAliqPISDefault.Text = ""
        txtAliqCOFINSDefault.Text = ""
        txtUsuarioSefaz.Text = ""
        txtSenhaSefaz.Text = ""
        ' Re-applies the asterisk mask so the cleared password box hides whatever is typed next.
        txtSenhaSefaz.PasswordChar = Chr(42)
        cmbCategoriaUsuarioSefaz.SelectedIndex = -1
        cmbRegimeTributario.SelectedIndex = -1
        ' Defaults to the third item instead of clearing; the combo must hold at least three items
        ' or the assignment throws ArgumentOutOfRangeException.
        cmbOptanteSimplesNacional.SelectedIndex = 2
        txtObs.Text = ""
        txtEmail.Text = ""
        ' The form-level copy of the e-mail is emptied together with txtEmail, so the field and
        ' its stored previous value agree after the reset.
        EmailAnterior = ""
        chkBlocoP.Checked = False
        txtCOD_ATIV_ECON.Text = ""
        txtCodigoGenericoNFServico.Text = ""
        txtCodigoGenericoNFServicoContratado.Text = ""
        txtCodigoGenericoCTEOS.Text = ""
        chkIgnorarSPEDSefaz.Checked = False
        chkIgnoraLmc.Checked = False
        chkConsiderarIPInoPISCOFINS.Checked = False
        chkLiminarEnergia.Checked = False
        chkIntervencaoFatorConversaoXML.Checked = False
        chkIntervencaoCFOPTipoItem.Checked = False
        chkIntervencaoValorContabilDiferente.Checked = False
        ckbIntervencaoAtividadeEmBranco.Checked = False
        ckbIntervencaoIEParticipanteDivergeIEXML.Checked = False
        chkAssumir70_PisCofins_ProdutorRural.Checked = False
        chkAssumirCNPJPLU.Checked = False
        chkNaoAplicarMateriaPrima0002.Checked = False
        chkRelacionarProdutoPeloEAN.Checked = False
        chkIntervensaoEmissaoPropriaICMS.Checked = False
        chkIntervensaoEmissaoPropriaPISCOFINS.Checked = False
        chkRegimeEspecialICMS.Checked = False
        chkRegimeEspecialICMSDePara.Checked = False
        chkRegimeEspecialICMS2.Checked = False
        txtDataRegimeEspecialICMS2.Text = ""
        chkCreditoOutorgado.Checked = False
        txtVigenciaInicialCreditoOutorgado.Text = ""
        txtVigenciaFinalCreditoOutorgado.Text = ""
        chkLimiteCredito.Checked = False
        txtVigenciaInicialLimiteCredito.Text = ""
        txtVigenciaFinalLimiteCredito.Text = ""
        chkIncluirIPISTLivroFiscalRJ.Checked = False
        ' One of only two check boxes that default to ticked here.
        chkAjusteUnidC220.Checked = True
        chkRevalidarNotasJaImportadasTSPED.Checked = False
        chkIgnorarZerosEsquerdaCodigoProduto.Checked = False
        chkAtivo.Checked = True
        chkECF.Checked = False
        chkNFVC.Checked = False
        chkNF1.Checked = False
        chkNFE.Checked = False
        chkBAK.Checked = False
        ' Form-level Boolean flags, reset next to the check boxes chkECF through chkBAK.
        INTE = False
        GCD = False
        TSPED = False
        SPK = False
        chkNotificacao.Checked = False
        ' Setting Checked to a value it already holds raises no CheckedChanged event. This direct
        ' call therefore guarantees that panArquivo is enabled to match the True set on chkAtivo
        ' above. It must stay after that assignment.
        chkAtivo_CheckedChanged(chkAtivo, e)
        ' Fixed to the first item and locked, so the combo needs at least one item.
        cmbTipoArmazenagemECF.SelectedIndex = 0
        cmbTipoArmazenagemECF.Enabled = False
        txtCodigoServicoISS.Text = ""
        txtInscricaoMunicipal.Text = ""
        txtSerieRPS.Text = ""
        txtCFOPIsentasTrib.Text = ""
        txtCFOPSubs.Text = ""
        txtLimiteDiasManifestValidEstadual.Text = ""
        txtLimiteDiasManifestValidInterEstadual.Text = ""
        txtDiasManifestNRealizadaEstadual.Text = ""
        txtDiasManifestNRealizadaInterEstadual.Text = ""
        txtGrupoEconomico.Text = ""
        txtCaixaEntradaBaseRelacionaProduto.Text = ""
        txtCaixaEntradaBaseRelacionaProdutoOld.Text = ""
        txtCertificadoSubject.Text = ""
        txtCertificadoSerial.Text = ""
        txtSuframa.Text = ""
        ' cmbPerfil, cmbCLAS_ESTAB_IND, cmbIndAproCred and cmbNatRendPadraoR4080 default to index
        ' 0 rather than to no selection, so each must be non-empty.
        cmbPerfil.SelectedIndex = 0
        cmbIndAtiv.SelectedIndex = -1
        cmbCLAS_ESTAB_IND.SelectedIndex = 0
        cmbIndAtivSPEDFederal.SelectedIndex = -1
        cmbPresuncaoIRPJComercio.SelectedIndex = -1
        cmbPresuncaoIRPJServico.SelectedIndex = -1
        cmbPresuncaoCSLL.SelectedIndex = -1
        cmbAnexo.SelectedIndex = -1
        ckbSeparaDAS.Checked = False
        ' The Simples Nacional split option and CNPJ box start disabled in the blank state.
        ckbSeparaDAS.Enabled = False
        ckbFatorR.Checked = False
        txtCNPJSimplesNacional.Enabled = False
        txtCNPJSimplesNacional.Text = ""
        txtCPFResponsavelSimplesNacional.Text = ""
        txtCodigoAcessoSimplesNacional.Text = ""
        cmbCodIncTrib.SelectedIndex = -1
        cmbIndAproCred.SelectedIndex = 0
        cmbCodTipoCont.SelectedIndex = -1
        ' Runs after cmbRegimeTributario was deselected above and passes the first character of
        ' that combo's current text. For example, a text of "1 - X" gives "1". Mid returns an
        ' empty string instead of failing when the text is empty.
        Funcoes.CriaTabela_435(cmbCodContribuicao, False, Mid(cmbRegimeTributario.Text, 1, 1))
        cmbNatRendPadraoR4080.SelectedIndex = 0
        cmbDefaulUsoNFEntrada.SelectedIndex = -1
        txtCNPJInterventor.Text = ""
        txtNomeInterventor.Text = ""
        txtIEInterventor.Text = ""
        txtIMInterventor.Text = ""
        txtEnderecoInterventor.Text = ""
        txtUFInterventor.Text = ""
        txtChaveConsultaSATSefaz.Text = ""
        txtCodRecM205_08.Text = ""
        txtCodRecM205_12.Text = ""
        txtCodRecM605_08.Text = ""
        txtCodRecM605_12.Text = ""
        txtCIAPCentroCusto.Text = ""
        txtCIAPDescricaoCusto.Text = ""
        txtLaudoGas55_CodigoProduto.Text = ""
        txtLaudoGas55_ReducaoICMS.Text = ""
        txtLaudoGas66_CodigoProduto.Text = ""
        txtLaudoGas66_ReducaoICMS.Text = ""
        ' Setting this radio button to True makes it the chosen option of its group.
        rdbBlocoGNaoCalcula.Checked = True
        txtVigenciaCIAPDe.Text = ""
        txtVigenciaCIAPAte.Text = ""
        ' Cleared only after cmbRegimeTributario has been reset and read above, so the routine
        ' always ends with this flag False.
        RegimeTributarioAlterado = False
        ' Reloads the grid after every field is cleared, so it reflects the blank form.
        CarregaGridIESubs()
        ' The delete, associate and update-options buttons remain disabled after a reset until
        ' other code enables them.
        btnExcluir.Enabled = False
        btnAssociar.Enabled = False
        btnAtualizarOpcoes.Enabled = False

    End Sub

    ''' <summary>
    ''' Performs no deletion; it only shows an information message box.
    ''' </summary>
    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click

        MsgBox("Função Não Disponível", MsgBoxStyle.Information, "MENSAGEM")

    End Sub

    ''' <summary>
    ''' Copies chkAtivo's state onto panArquivo, enabling or disabling the whole panel and its child
    ''' controls. It ignores sender and e, so LimpaTela can call it directly.
    ''' </summary>
    Private Sub chkAtivo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAtivo.CheckedChanged
        If chkAtivo.Checked Then
            panArquivo.Enabled = True
        Else
            panArquivo.Enabled = False
        End If
    End Sub

#End Region

End Class

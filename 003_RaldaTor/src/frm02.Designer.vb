Partial Class frm02
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnNovo = New System.Windows.Forms.ToolStripButton()
        Me.btnSalvar = New System.Windows.Forms.ToolStripButton()
        Me.btnExcluir = New System.Windows.Forms.ToolStripButton()
        Me.btnSair = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnAssociar = New System.Windows.Forms.ToolStripButton()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.panArquivo = New System.Windows.Forms.Panel()
        Me.chkNFVC = New System.Windows.Forms.CheckBox()
        Me.chkNF1 = New System.Windows.Forms.CheckBox()
        Me.chkECF = New System.Windows.Forms.CheckBox()
        Me.chkAtivo = New System.Windows.Forms.CheckBox()
        Me.cmbTipoArmazenagemECF = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.chkNotificacao = New System.Windows.Forms.CheckBox()
        Me.txtCodigoAcesso = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtObs = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTelefone = New System.Windows.Forms.TextBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.txtContato = New System.Windows.Forms.TextBox()
        Me.txtCEP = New System.Windows.Forms.TextBox()
        Me.txtCidade = New System.Windows.Forms.TextBox()
        Me.txtBairro = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtEndereco = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.txtIdentificacao = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbCategoriaUsuarioSefaz = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtSenhaSefaz = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtUsuarioSefaz = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtCodigoServicoISS = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtInscricaoMunicipal = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtSerieRPS = New System.Windows.Forms.TextBox()
        Me.txtCodigoCidade = New System.Windows.Forms.TextBox()
        Me.cmbUF = New System.Windows.Forms.ComboBox()
        Me.btnMunicipio = New System.Windows.Forms.Button()
        Me.txtNro = New System.Windows.Forms.TextBox()
        Me.txtComplemento = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtIE = New System.Windows.Forms.TextBox()
        Me.chkNFE = New System.Windows.Forms.CheckBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtIMInterventor = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtIEInterventor = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtEnderecoInterventor = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtNomeInterventor = New System.Windows.Forms.TextBox()
        Me.txtCNPJInterventor = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtUFInterventor = New System.Windows.Forms.TextBox()
        Me.chkRFDWeb = New System.Windows.Forms.CheckBox()
        Me.chkBAK = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtCFOPSubs = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.txtCFOPIsentasTrib = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.AbaSPED = New System.Windows.Forms.TabPage()
        Me.cmbOptanteSimplesNacional = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cmbPerfil = New System.Windows.Forms.ComboBox()
        Me.cmbIndAtiv = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.btnPesqNome = New System.Windows.Forms.ToolStripButton()
        Me.txtPesqNome = New System.Windows.Forms.ToolStripTextBox()
        Me.txtCaixaEntradaBaseRelacionaProduto = New System.Windows.Forms.TextBox()
        Me.btnAtualizarOpcoes = New System.Windows.Forms.Button()
        Me.grtpNomeRegraConversao = New System.Windows.Forms.GroupBox()
        Me.cmbNomeRegraConversaoPISCOFINS = New System.Windows.Forms.ComboBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.cmbNomeRegraConversaoIPI = New System.Windows.Forms.ComboBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.cmbNomeRegraConversaoICMS = New System.Windows.Forms.ComboBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.cmbDefaulUsoNFEntrada = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtGrupoEconomico = New System.Windows.Forms.TextBox()
        Me.cmbRegraConversaoCadProdutos = New System.Windows.Forms.ComboBox()
        Me.lblRegraConversaoCadProdutos = New System.Windows.Forms.Label()
        Me.txtAliqCOFINSDefault = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txtAliqPISDefault = New System.Windows.Forms.TextBox()
        Me.chkIgnorarSPEDSefaz = New System.Windows.Forms.CheckBox()
        Me.chkAssumirZerosPLU = New System.Windows.Forms.CheckBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtCaixaEntradaBaseRelacionaProdutoOld = New System.Windows.Forms.TextBox()
        Me.chkObrigatorioDigitarDataApuracao = New System.Windows.Forms.CheckBox()
        Me.chkObrigatorioProdutoValidacao = New System.Windows.Forms.CheckBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.chkFlagCod9999 = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnCertificados = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtCertificadoSubject = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtCertificadoSerial = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.chkRegimeEspecialICMS = New System.Windows.Forms.CheckBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.txtCodigoGenericoNFServico = New System.Windows.Forms.TextBox()
        Me.chkIgnoraLmc = New System.Windows.Forms.CheckBox()
        Me.chkObrigatorioValidarDuplicata = New System.Windows.Forms.CheckBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.txtCod_Receita = New System.Windows.Forms.TextBox()
        Me.txtDt_Vencimento = New System.Windows.Forms.TextBox()
        Me.AbaSefaz = New System.Windows.Forms.TabPage()
        Me.btnVerSenha = New System.Windows.Forms.Button()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.txtLimiteDiasManifestValidEstadual = New System.Windows.Forms.TextBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.txtLimiteDiasManifestValidInterEstadual = New System.Windows.Forms.TextBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.txtVL_PADRAO_DIVERGENCIA = New System.Windows.Forms.TextBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.cmbValidacaoManifestacao = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cmdCNAE = New System.Windows.Forms.Button()
        Me.txtCNAE = New System.Windows.Forms.TextBox()
        Me.lblCNAEDescricao = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.cmbCodAjuste_13 = New System.Windows.Forms.ComboBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.cmbCodAjuste_12 = New System.Windows.Forms.ComboBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.cmbCodAjuste_11 = New System.Windows.Forms.ComboBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.cmbCodAjuste_16 = New System.Windows.Forms.ComboBox()
        Me.cmbCodAjuste_15 = New System.Windows.Forms.ComboBox()
        Me.txtDescricaoCompleta = New System.Windows.Forms.TextBox()
        Me.cmbCodAjuste_17 = New System.Windows.Forms.ComboBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.cmbCodAjuste_26 = New System.Windows.Forms.ComboBox()
        Me.cmbCodAjuste_25 = New System.Windows.Forms.ComboBox()
        Me.cmbCodAjuste_24 = New System.Windows.Forms.ComboBox()
        Me.cmbCodAjuste_23 = New System.Windows.Forms.ComboBox()
        Me.cmbCodAjuste_22 = New System.Windows.Forms.ComboBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.cmbCodAjuste_21 = New System.Windows.Forms.ComboBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.cmbCodAjuste_19 = New System.Windows.Forms.ComboBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.cmbCodAjuste_18 = New System.Windows.Forms.ComboBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.lblManifestacao = New System.Windows.Forms.Label()
        Me.txtDescricaoCompleta_2 = New System.Windows.Forms.TextBox()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnAssocciaSAT = New System.Windows.Forms.ToolStripButton()
        Me.cmbCacularAjusteInventario = New System.Windows.Forms.ComboBox()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.cmbCacularAjusteInventario2 = New System.Windows.Forms.ComboBox()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.cmbCodAjuste_20 = New System.Windows.Forms.ComboBox()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.cmbCodAjuste_28 = New System.Windows.Forms.ComboBox()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.cmbCodAjuste_27 = New System.Windows.Forms.ComboBox()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.cmbCodAjuste_29 = New System.Windows.Forms.ComboBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.ChkIncluirSTLivroFiscal = New System.Windows.Forms.CheckBox()
        Me.LblIncluirSTLivroFiscal = New System.Windows.Forms.Label()
        Me.btnCopiaRegraDePara = New System.Windows.Forms.Button()
        Me.chkRegimeBenefEspICMS = New System.Windows.Forms.CheckBox()
        Me.chkManifestacao = New System.Windows.Forms.CheckBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.txtDiasManifestNRealizadaInterEstadual = New System.Windows.Forms.TextBox()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.txtDiasManifestNRealizadaEstadual = New System.Windows.Forms.TextBox()
        Me.chkBloqueiaSemGNRE = New System.Windows.Forms.CheckBox()
        Me.chkBloqueiaProdutorRural = New System.Windows.Forms.CheckBox()
        Me.txtChaveConsultaSATSefaz = New System.Windows.Forms.TextBox()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.cmbRegraConversaoCadProdutosSaida = New System.Windows.Forms.ComboBox()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.cmbCodAjuste_30 = New System.Windows.Forms.ComboBox()
        Me.chkImportarAutomaticoNoErroValidacao = New System.Windows.Forms.CheckBox()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.cmbCodAjuste_31 = New System.Windows.Forms.ComboBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.cmbCodAjuste_35 = New System.Windows.Forms.ComboBox()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.cmbCodAjuste_34 = New System.Windows.Forms.ComboBox()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.cmbCodAjuste_33 = New System.Windows.Forms.ComboBox()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.cmbCodAjuste_32 = New System.Windows.Forms.ComboBox()
        Me.chkRegimeEspecialICMS2 = New System.Windows.Forms.CheckBox()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.cmbCodAjuste_36 = New System.Windows.Forms.ComboBox()
        Me.txtDescricaoCompleta_3 = New System.Windows.Forms.TextBox()
        Me.chkBloqueiaSemReferenciada = New System.Windows.Forms.CheckBox()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.txtDataRegimeEspecialICMS2 = New System.Windows.Forms.MaskedTextBox()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.txtCodigoGenericoCTEOS = New System.Windows.Forms.TextBox()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.txtCodigoGenericoNFServicoContratado = New System.Windows.Forms.TextBox()
        Me.cmbCodAjuste_37 = New System.Windows.Forms.ComboBox()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.chkIntervencaoCSTProduto = New System.Windows.Forms.CheckBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.cmbPermiteCalculoInventario = New System.Windows.Forms.ComboBox()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.txtCContabilInventario = New System.Windows.Forms.TextBox()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.ChkRegraCestaBasicaRJ = New System.Windows.Forms.CheckBox()
        Me.btnBuscaCEP = New System.Windows.Forms.Button()
        Me.cmbCodAjuste_39 = New System.Windows.Forms.ComboBox()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.cmbCodAjuste_38 = New System.Windows.Forms.ComboBox()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.chkIgnoraRegraImportacao = New System.Windows.Forms.CheckBox()
        Me.chkGeraCreditoCombustivel = New System.Windows.Forms.CheckBox()
        Me.cmbBuscaCX = New System.Windows.Forms.ToolStripComboBox()
        Me.chkCentralizaValores = New System.Windows.Forms.CheckBox()
        Me.ckbRelacionarProdutosNaoCadastrados = New System.Windows.Forms.CheckBox()
        Me.ckbImportarNotasBarradasProxDiaUtil = New System.Windows.Forms.CheckBox()
        Me.pnlManifAutomatica = New System.Windows.Forms.GroupBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtVigenciaFinalCreditoOutorgado = New System.Windows.Forms.MaskedTextBox()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.chkCreditoOutorgado = New System.Windows.Forms.CheckBox()
        Me.txtVigenciaInicialCreditoOutorgado = New System.Windows.Forms.MaskedTextBox()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.txtVigenciaInicialLimiteCredito = New System.Windows.Forms.MaskedTextBox()
        Me.txtVigenciaFinalLimiteCredito = New System.Windows.Forms.MaskedTextBox()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.chkLimiteCredito = New System.Windows.Forms.CheckBox()
        Me.chkIncluirIPISTLivroFiscalRJ = New System.Windows.Forms.CheckBox()
        Me.chkAjusteUnidC220 = New System.Windows.Forms.CheckBox()
        Me.chkRevalidarNotasJaImportadasTSPED = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtCodigoContribuinte = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtCodigoUsuario = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtEMailResponsavel = New System.Windows.Forms.TextBox()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.txtNomeResponsavel = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtCpfResponsavel = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.chkLiminarEnergia = New System.Windows.Forms.CheckBox()
        Me.chkIgnorarZerosEsquerdaCodigoProduto = New System.Windows.Forms.CheckBox()
        Me.gpCIAP = New System.Windows.Forms.GroupBox()
        Me.txtCIAPDescricaoCusto = New System.Windows.Forms.TextBox()
        Me.txtCIAPCentroCusto = New System.Windows.Forms.TextBox()
        Me.Label135 = New System.Windows.Forms.Label()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.txtSuframa = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label136 = New System.Windows.Forms.Label()
        Me.cmbCLAS_ESTAB_IND = New System.Windows.Forms.ComboBox()
        Me.chkProdInsConsICMS = New System.Windows.Forms.CheckBox()
        Me.gpRegimeEspecialICMS = New System.Windows.Forms.GroupBox()
        Me.chkRegimeEspecialICMSDePara = New System.Windows.Forms.CheckBox()
        Me.btnHELP_RegimeEspecialICMS = New System.Windows.Forms.Button()
        Me.chkIntervencaoFatorConversaoXML = New System.Windows.Forms.CheckBox()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.chkIntervencaoCFOPTipoItem = New System.Windows.Forms.CheckBox()
        Me.AbaSefaz2 = New System.Windows.Forms.TabPage()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.Label146 = New System.Windows.Forms.Label()
        Me.txtLaudoGas66_ReducaoICMS = New System.Windows.Forms.TextBox()
        Me.Label149 = New System.Windows.Forms.Label()
        Me.txtLaudoGas55_ReducaoICMS = New System.Windows.Forms.TextBox()
        Me.Label150 = New System.Windows.Forms.Label()
        Me.txtLaudoGas66_CodigoProduto = New System.Windows.Forms.TextBox()
        Me.txtLaudoGas55_CodigoProduto = New System.Windows.Forms.TextBox()
        Me.Label151 = New System.Windows.Forms.Label()
        Me.Label148 = New System.Windows.Forms.Label()
        Me.Label147 = New System.Windows.Forms.Label()
        Me.chkApuracaoCentralizada = New System.Windows.Forms.CheckBox()
        Me.chkIntervencaoValorContabilDiferente = New System.Windows.Forms.CheckBox()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.cmbCodAjuste_46 = New System.Windows.Forms.ComboBox()
        Me.Label153 = New System.Windows.Forms.Label()
        Me.cmbCodAjuste_45 = New System.Windows.Forms.ComboBox()
        Me.Label154 = New System.Windows.Forms.Label()
        Me.Label155 = New System.Windows.Forms.Label()
        Me.cmbCodAjuste_44 = New System.Windows.Forms.ComboBox()
        Me.Label156 = New System.Windows.Forms.Label()
        Me.cmbCodAjuste_43 = New System.Windows.Forms.ComboBox()
        Me.Label157 = New System.Windows.Forms.Label()
        Me.cmbCodAjuste_42 = New System.Windows.Forms.ComboBox()
        Me.Label158 = New System.Windows.Forms.Label()
        Me.cmbCodAjuste_41 = New System.Windows.Forms.ComboBox()
        Me.Label159 = New System.Windows.Forms.Label()
        Me.cmbCodAjuste_40 = New System.Windows.Forms.ComboBox()
        Me.cmbCodAjuste_47 = New System.Windows.Forms.ComboBox()
        Me.Label152 = New System.Windows.Forms.Label()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.chkAssumirCNPJPLU = New System.Windows.Forms.CheckBox()
        Me.chkRelacionarProdutoPeloEAN = New System.Windows.Forms.CheckBox()
        Me.btn_HELP_chkAssumirCNPJPLU = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ckbIntervencaoAtividadeEmBranco = New System.Windows.Forms.CheckBox()
        Me.cmbCodAjuste_48 = New System.Windows.Forms.ComboBox()
        Me.Label164 = New System.Windows.Forms.Label()
        Me.cmbCodAjuste_49 = New System.Windows.Forms.ComboBox()
        Me.Label165 = New System.Windows.Forms.Label()
        Me.cmbCodAjuste_50 = New System.Windows.Forms.ComboBox()
        Me.Label168 = New System.Windows.Forms.Label()
        Me.btnExportarLog = New System.Windows.Forms.Button()
        Me.GroupBox27 = New System.Windows.Forms.GroupBox()
        Me.chkNaoAplicarMateriaPrima0002 = New System.Windows.Forms.CheckBox()
        Me.AbaFederal = New System.Windows.Forms.TabPage()
        Me.btnDeduzirICMSdePisConfins = New System.Windows.Forms.Button()
        Me.pnlDeduzirICMSdePISCOFINS = New System.Windows.Forms.Panel()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.Label163 = New System.Windows.Forms.Label()
        Me.txtR1050_Info_Complementar = New System.Windows.Forms.TextBox()
        Me.Label162 = New System.Windows.Forms.Label()
        Me.txtR1050_Num_Recibo = New System.Windows.Forms.TextBox()
        Me.cmbR1050_Ind_Aprop_Ajuste = New System.Windows.Forms.ComboBox()
        Me.Label142 = New System.Windows.Forms.Label()
        Me.cmbR1050_Ind_Nat_Ajuste_BC = New System.Windows.Forms.ComboBox()
        Me.Label161 = New System.Windows.Forms.Label()
        Me.btnVoltarDeduzirICMSdePisConfins = New System.Windows.Forms.Button()
        Me.gpR1010 = New System.Windows.Forms.GroupBox()
        Me.Label137 = New System.Windows.Forms.Label()
        Me.ChkDetalharR1011 = New System.Windows.Forms.CheckBox()
        Me.txtNUM_PROC = New System.Windows.Forms.TextBox()
        Me.txtR1010VigenciaInicial = New System.Windows.Forms.MaskedTextBox()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.txtR1010VigenciaFinal = New System.Windows.Forms.MaskedTextBox()
        Me.txtID_SEC_JUD = New System.Windows.Forms.TextBox()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.Label143 = New System.Windows.Forms.Label()
        Me.txtID_VARA = New System.Windows.Forms.TextBox()
        Me.txtDESC_DEC_JUD = New System.Windows.Forms.TextBox()
        Me.cmbR1010NatAcaoJudicial = New System.Windows.Forms.ComboBox()
        Me.Label141 = New System.Windows.Forms.Label()
        Me.Label140 = New System.Windows.Forms.Label()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.Label175 = New System.Windows.Forms.Label()
        Me.cmbDeduzirICMSdePisConfinsDevolucoesEntradas = New System.Windows.Forms.ComboBox()
        Me.Label174 = New System.Windows.Forms.Label()
        Me.cmbDeduzirICMSdePisConfinsCTESaidas = New System.Windows.Forms.ComboBox()
        Me.Label173 = New System.Windows.Forms.Label()
        Me.cmbDeduzirICMSdePisConfinsECF = New System.Windows.Forms.ComboBox()
        Me.Label172 = New System.Windows.Forms.Label()
        Me.cmbDeduzirICMSdePisConfinsSATNFC = New System.Windows.Forms.ComboBox()
        Me.Label171 = New System.Windows.Forms.Label()
        Me.btnDeduzirICMSdePisConfinsCFOPSaidas = New System.Windows.Forms.Button()
        Me.cmbDeduzirICMSdePisConfinsDevolucoesSaidas = New System.Windows.Forms.ComboBox()
        Me.cmbDeduzirICMSdePisConfinsNFESaidas = New System.Windows.Forms.ComboBox()
        Me.Label170 = New System.Windows.Forms.Label()
        Me.btnDeduzirICMSdePisConfinsCFOP = New System.Windows.Forms.Button()
        Me.Label169 = New System.Windows.Forms.Label()
        Me.cmbDeduzirICMSdePisConfinsNFEEntradas = New System.Windows.Forms.ComboBox()
        Me.txtDeduzirICMSdePisConfins_VigenciaInicialSaidas = New System.Windows.Forms.MaskedTextBox()
        Me.txtDeduzirICMSdePisConfins_VigenciaFinalSaidas = New System.Windows.Forms.MaskedTextBox()
        Me.Label167 = New System.Windows.Forms.Label()
        Me.Label166 = New System.Windows.Forms.Label()
        Me.btnOKDeduzirICMSdePisConfins = New System.Windows.Forms.Button()
        Me.chkAssumir70_PisCofins_ProdutorRural_Help = New System.Windows.Forms.Button()
        Me.chkAssumir70_PisCofins_ProdutorRural = New System.Windows.Forms.CheckBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.txtCodigoAcessoSimplesNacional = New System.Windows.Forms.TextBox()
        Me.Label145 = New System.Windows.Forms.Label()
        Me.txtCPFResponsavelSimplesNacional = New System.Windows.Forms.TextBox()
        Me.Label144 = New System.Windows.Forms.Label()
        Me.txtCNPJSimplesNacional = New System.Windows.Forms.TextBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.ckbFatorR = New System.Windows.Forms.CheckBox()
        Me.ckbSeparaDAS = New System.Windows.Forms.CheckBox()
        Me.cmbAnexo = New System.Windows.Forms.ComboBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.chkConsideraBaseComoReceita = New System.Windows.Forms.CheckBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.cmbPresuncaoCSLL = New System.Windows.Forms.ComboBox()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.cmbPresuncaoIRPJServico = New System.Windows.Forms.ComboBox()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.cmbPresuncaoIRPJComercio = New System.Windows.Forms.ComboBox()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.chkBasePisCofinsXML = New System.Windows.Forms.CheckBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.chkGerarEstornoDevulucaoVendas = New System.Windows.Forms.CheckBox()
        Me.cmbRegimeTributario = New System.Windows.Forms.ComboBox()
        Me.chkDesconsideraRateio = New System.Windows.Forms.CheckBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.chkSATComVisaoXML = New System.Windows.Forms.CheckBox()
        Me.cmbCodIncTrib = New System.Windows.Forms.ComboBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.txtCOD_CTA = New System.Windows.Forms.TextBox()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.lblIndAproCred = New System.Windows.Forms.Label()
        Me.chkGerarCadastroTipoItemDefault = New System.Windows.Forms.CheckBox()
        Me.cmbIndAproCred = New System.Windows.Forms.ComboBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.cmbCodTipoCont = New System.Windows.Forms.ComboBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.chkConsiderarComoMatrizFederal = New System.Windows.Forms.CheckBox()
        Me.cmbCodContribuicao = New System.Windows.Forms.ComboBox()
        Me.chkLimparCOD_CTA = New System.Windows.Forms.CheckBox()
        Me.cmbIndAtivSPEDFederal = New System.Windows.Forms.ComboBox()
        Me.chkBlocoP = New System.Windows.Forms.CheckBox()
        Me.chkIntervensaoEmissaoPropriaPISCOFINS = New System.Windows.Forms.CheckBox()
        Me.chkConsiderarIPInoPISCOFINS = New System.Windows.Forms.CheckBox()
        Me.chkIntervensaoEmissaoPropriaICMS = New System.Windows.Forms.CheckBox()
        Me.txtCOD_ATIV_ECON = New System.Windows.Forms.TextBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.txtCodRecM605_08 = New System.Windows.Forms.TextBox()
        Me.txtCodRecM605_12 = New System.Windows.Forms.TextBox()
        Me.txtCodRecM205_08 = New System.Windows.Forms.TextBox()
        Me.txtCodRecM205_12 = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.TcLog = New System.Windows.Forms.TabControl()
        Me.tabDadosCadastrais = New System.Windows.Forms.TabPage()
        Me.tabDadosIntegracao = New System.Windows.Forms.TabPage()
        Me.dtgLogDadosCadastrais = New System.Windows.Forms.DataGridView()
        Me.tabDadosComplementares = New System.Windows.Forms.TabPage()
        Me.tabSPEDFederal = New System.Windows.Forms.TabPage()
        Me.tabSPEDSefaz = New System.Windows.Forms.TabPage()
        Me.tabCodAjuste1 = New System.Windows.Forms.TabPage()
        Me.tabCodAjuste2 = New System.Windows.Forms.TabPage()
        Me.tabCodAjuste3 = New System.Windows.Forms.TabPage()
        Me.dtgLogDadosIntegracao = New System.Windows.Forms.DataGridView()
        Me.dtgLogDadosComplementares = New System.Windows.Forms.DataGridView()
        Me.dtgLogSPEDFederal = New System.Windows.Forms.DataGridView()
        Me.dtgLogSPEDSefaz = New System.Windows.Forms.DataGridView()
        Me.tabSPEDSefaz2 = New System.Windows.Forms.TabPage()
        Me.dtgLogSPEDSefaz2 = New System.Windows.Forms.DataGridView()
        Me.dtgLogCodAjuste1 = New System.Windows.Forms.DataGridView()
        Me.dtgLogCodAjuste2 = New System.Windows.Forms.DataGridView()
        Me.dtgLogCodAjuste3 = New System.Windows.Forms.DataGridView()
        Me.tabCodAjuste4 = New System.Windows.Forms.TabPage()
        Me.dtgLogCodAjuste4 = New System.Windows.Forms.DataGridView()
        Me.tabInscSubstTributario = New System.Windows.Forms.TabPage()
        Me.dtgLogInscSubstTributario = New System.Windows.Forms.DataGridView()
        Me.lblUsuarioAlteracao = New System.Windows.Forms.Label()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.lblUltimaAlteracao = New System.Windows.Forms.Label()
        Me.Label176 = New System.Windows.Forms.Label()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.rdbBlocoGPeriodoAnterior = New System.Windows.Forms.RadioButton()
        Me.rdbBlocoGPeriodoAtual = New System.Windows.Forms.RadioButton()
        Me.rdbBlocoGNaoCalcula = New System.Windows.Forms.RadioButton()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.btnAjudaBlocoG = New System.Windows.Forms.Button()
        Me.txtVigenciaCIAPAte = New System.Windows.Forms.TextBox()
        Me.Label160 = New System.Windows.Forms.Label()
        Me.txtVigenciaCIAPDe = New System.Windows.Forms.TextBox()
        Me.pnlAjudaBlocoG = New System.Windows.Forms.Panel()
        Me.Label177 = New System.Windows.Forms.Label()
        Me.Label179 = New System.Windows.Forms.Label()
        Me.Label178 = New System.Windows.Forms.Label()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label180 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label181 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label182 = New System.Windows.Forms.Label()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Label183 = New System.Windows.Forms.Label()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.Label184 = New System.Windows.Forms.Label()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.Label185 = New System.Windows.Forms.Label()
        Me.Label186 = New System.Windows.Forms.Label()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.Label187 = New System.Windows.Forms.Label()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.Label188 = New System.Windows.Forms.Label()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
        Me.Label189 = New System.Windows.Forms.Label()
        Me.ComboBox10 = New System.Windows.Forms.ComboBox()
        Me.Label190 = New System.Windows.Forms.Label()
        Me.ComboBox11 = New System.Windows.Forms.ComboBox()
        Me.cmbCodAjuste_54 = New System.Windows.Forms.ComboBox()
        Me.Label193 = New System.Windows.Forms.Label()
        Me.cmbCodAjuste_53 = New System.Windows.Forms.ComboBox()
        Me.Label194 = New System.Windows.Forms.Label()
        Me.cmbCodAjuste_52 = New System.Windows.Forms.ComboBox()
        Me.Label192 = New System.Windows.Forms.Label()
        Me.cmbCodAjuste_51 = New System.Windows.Forms.ComboBox()
        Me.Label191 = New System.Windows.Forms.Label()
        Me.tabCodAjuste5 = New System.Windows.Forms.TabPage()
        Me.dtgLogCodAjuste5 = New System.Windows.Forms.DataGridView()
        Me.ckbIntervencaoIEParticipanteDivergeIEXML = New System.Windows.Forms.CheckBox()
        Me.chkBasePisCofinsXMLSaidas = New System.Windows.Forms.CheckBox()
        Me.txtDataAberturaCNPJ = New System.Windows.Forms.MaskedTextBox()
        Me.Label195 = New System.Windows.Forms.Label()
        Me.gpBlocoK = New System.Windows.Forms.GroupBox()
        Me.cmbTipoLeiauteK010 = New System.Windows.Forms.ComboBox()
        Me.Label197 = New System.Windows.Forms.Label()
        Me.txtDataBaixaCNPJ = New System.Windows.Forms.MaskedTextBox()
        Me.Label196 = New System.Windows.Forms.Label()
        Me.txtDeduzirICMSdePisConfins_VigenciaInicialEntradas = New System.Windows.Forms.MaskedTextBox()
        Me.txtDeduzirICMSdePisConfins_VigenciaFinalEntradas = New System.Windows.Forms.MaskedTextBox()
        Me.Label198 = New System.Windows.Forms.Label()
        Me.btnAjudaVigenciaExclusaoICMSBasePisCofinsEntradas = New System.Windows.Forms.Button()
        Me.pnlAjudaVigenciaExclusaoICMSBasePisCofinsEntradas = New System.Windows.Forms.Panel()
        Me.Label200 = New System.Windows.Forms.Label()
        Me.btnAssocciaNFC = New System.Windows.Forms.ToolStripButton()
        Me.RDDeduzirICMSdePisConfinsNFEEntradasXML = New System.Windows.Forms.RadioButton()
        Me.RDDeduzirICMSdePisConfinsNFEEntradasEscriturado = New System.Windows.Forms.RadioButton()
        Me.Label199 = New System.Windows.Forms.Label()
        Me.Label201 = New System.Windows.Forms.Label()
        Me.cmbNatRendPadraoR4080 = New System.Windows.Forms.ComboBox()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.panArquivo.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.AbaSPED.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.grtpNomeRegraConversao.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.AbaSefaz.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.pnlManifAutomatica.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.gpCIAP.SuspendLayout()
        Me.gpRegimeEspecialICMS.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.AbaSefaz2.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.AbaFederal.SuspendLayout()
        Me.pnlDeduzirICMSdePISCOFINS.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.gpR1010.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TcLog.SuspendLayout()
        Me.tabDadosCadastrais.SuspendLayout()
        Me.tabDadosIntegracao.SuspendLayout()
        Me.tabDadosComplementares.SuspendLayout()
        Me.tabSPEDFederal.SuspendLayout()
        Me.tabSPEDSefaz.SuspendLayout()
        Me.tabCodAjuste1.SuspendLayout()
        Me.tabCodAjuste2.SuspendLayout()
        Me.tabCodAjuste3.SuspendLayout()
        Me.tabSPEDSefaz2.SuspendLayout()
        Me.tabCodAjuste4.SuspendLayout()
        Me.tabInscSubstTributario.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.pnlAjudaBlocoG.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.tabCodAjuste5.SuspendLayout()
        Me.gpBlocoK.SuspendLayout()
        Me.pnlAjudaVigenciaExclusaoICMSBasePisCofinsEntradas.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgLogDadosCadastrais, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgLogDadosIntegracao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgLogDadosComplementares, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgLogSPEDFederal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgLogSPEDSefaz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgLogSPEDSefaz2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgLogCodAjuste1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgLogCodAjuste2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgLogCodAjuste3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgLogCodAjuste4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgLogInscSubstTributario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgLogCodAjuste5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(3, 28)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(330, 700)
        Me.DataGridView1.TabIndex = 1
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNovo, Me.btnSalvar, Me.btnExcluir, Me.ToolStripSeparator1, Me.btnRefresh, Me.ToolStripSeparator5, Me.btnSair, Me.ToolStripSeparator4, Me.ToolStripLabel1, Me.txtPesqNome, Me.btnPesqNome, Me.cmbBuscaCX, Me.ToolStripSeparator2, Me.btnAssociar, Me.ToolStripSeparator3, Me.btnAssocciaSAT, Me.btnAssocciaNFC})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1264, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnNovo
        '
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Text = "Novo"
        '
        'btnSalvar
        '
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Text = "Salvar"
        '
        'btnExcluir
        '
        Me.btnExcluir.Name = "btnExcluir"
        Me.btnExcluir.Text = "Excluir"
        '
        'btnSair
        '
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Text = "Sair"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnRefresh
        '
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Text = "Refresh"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'btnAssociar
        '
        Me.btnAssociar.Name = "btnAssociar"
        Me.btnAssociar.Text = "Associar"
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Controls.Add(Me.TabPage2)
        Me.TabControl.Controls.Add(Me.TabPage3)
        Me.TabControl.Controls.Add(Me.TabPage4)
        Me.TabControl.Controls.Add(Me.AbaFederal)
        Me.TabControl.Controls.Add(Me.AbaSPED)
        Me.TabControl.Location = New System.Drawing.Point(336, 28)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(920, 560)
        Me.TabControl.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.panArquivo)
        Me.TabPage1.Controls.Add(Me.chkAtivo)
        Me.TabPage1.Controls.Add(Me.btnBuscaCEP)
        Me.TabPage1.Controls.Add(Me.txtSuframa)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(912, 534)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dados Cadastrais"
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabPage1.AutoScroll = True
        '
        'panArquivo
        '
        Me.panArquivo.Controls.Add(Me.chkNFVC)
        Me.panArquivo.Controls.Add(Me.chkNF1)
        Me.panArquivo.Controls.Add(Me.chkECF)
        Me.panArquivo.Controls.Add(Me.cmbTipoArmazenagemECF)
        Me.panArquivo.Controls.Add(Me.Label16)
        Me.panArquivo.Controls.Add(Me.chkNotificacao)
        Me.panArquivo.Controls.Add(Me.txtCodigoAcesso)
        Me.panArquivo.Controls.Add(Me.Label15)
        Me.panArquivo.Controls.Add(Me.Label14)
        Me.panArquivo.Controls.Add(Me.txtObs)
        Me.panArquivo.Controls.Add(Me.Label10)
        Me.panArquivo.Controls.Add(Me.Label9)
        Me.panArquivo.Controls.Add(Me.Label8)
        Me.panArquivo.Controls.Add(Me.Label7)
        Me.panArquivo.Controls.Add(Me.Label6)
        Me.panArquivo.Controls.Add(Me.Label5)
        Me.panArquivo.Controls.Add(Me.Label4)
        Me.panArquivo.Controls.Add(Me.txtTelefone)
        Me.panArquivo.Controls.Add(Me.txtEmail)
        Me.panArquivo.Controls.Add(Me.txtContato)
        Me.panArquivo.Controls.Add(Me.txtCEP)
        Me.panArquivo.Controls.Add(Me.txtCidade)
        Me.panArquivo.Controls.Add(Me.txtBairro)
        Me.panArquivo.Controls.Add(Me.Label3)
        Me.panArquivo.Controls.Add(Me.txtEndereco)
        Me.panArquivo.Controls.Add(Me.Label1)
        Me.panArquivo.Controls.Add(Me.txtNome)
        Me.panArquivo.Controls.Add(Me.txtIdentificacao)
        Me.panArquivo.Controls.Add(Me.Label2)
        Me.panArquivo.Controls.Add(Me.chkNFE)
        Me.panArquivo.Controls.Add(Me.chkRFDWeb)
        Me.panArquivo.Controls.Add(Me.chkBAK)
        Me.panArquivo.Location = New System.Drawing.Point(6, 6)
        Me.panArquivo.Name = "panArquivo"
        Me.panArquivo.Size = New System.Drawing.Size(900, 115)
        Me.panArquivo.TabIndex = 0
        '
        'chkNFVC
        '
        Me.chkNFVC.AutoSize = True
        Me.chkNFVC.Location = New System.Drawing.Point(6, 6)
        Me.chkNFVC.Name = "chkNFVC"
        Me.chkNFVC.Size = New System.Drawing.Size(50, 17)
        Me.chkNFVC.TabIndex = 0
        Me.chkNFVC.Text = "NFVC"
        Me.chkNFVC.UseVisualStyleBackColor = True
        '
        'chkNF1
        '
        Me.chkNF1.AutoSize = True
        Me.chkNF1.Location = New System.Drawing.Point(64, 6)
        Me.chkNF1.Name = "chkNF1"
        Me.chkNF1.Size = New System.Drawing.Size(44, 17)
        Me.chkNF1.TabIndex = 1
        Me.chkNF1.Text = "NF1"
        Me.chkNF1.UseVisualStyleBackColor = True
        '
        'chkECF
        '
        Me.chkECF.AutoSize = True
        Me.chkECF.Location = New System.Drawing.Point(116, 6)
        Me.chkECF.Name = "chkECF"
        Me.chkECF.Size = New System.Drawing.Size(44, 17)
        Me.chkECF.TabIndex = 2
        Me.chkECF.Text = "ECF"
        Me.chkECF.UseVisualStyleBackColor = True
        '
        'chkAtivo
        '
        Me.chkAtivo.AutoSize = True
        Me.chkAtivo.Location = New System.Drawing.Point(6, 127)
        Me.chkAtivo.Name = "chkAtivo"
        Me.chkAtivo.Size = New System.Drawing.Size(152, 17)
        Me.chkAtivo.TabIndex = 1
        Me.chkAtivo.Text = "Ativa para Movimentar"
        Me.chkAtivo.UseVisualStyleBackColor = True
        '
        'cmbTipoArmazenagemECF
        '
        Me.cmbTipoArmazenagemECF.Location = New System.Drawing.Point(168, 6)
        Me.cmbTipoArmazenagemECF.Name = "cmbTipoArmazenagemECF"
        Me.cmbTipoArmazenagemECF.Size = New System.Drawing.Size(200, 21)
        Me.cmbTipoArmazenagemECF.TabIndex = 3
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(376, 6)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(50, 13)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Label16"
        '
        'chkNotificacao
        '
        Me.chkNotificacao.AutoSize = True
        Me.chkNotificacao.Location = New System.Drawing.Point(434, 6)
        Me.chkNotificacao.Name = "chkNotificacao"
        Me.chkNotificacao.Size = New System.Drawing.Size(92, 17)
        Me.chkNotificacao.TabIndex = 5
        Me.chkNotificacao.Text = "Notificacao"
        Me.chkNotificacao.UseVisualStyleBackColor = True
        '
        'txtCodigoAcesso
        '
        Me.txtCodigoAcesso.Location = New System.Drawing.Point(534, 6)
        Me.txtCodigoAcesso.Name = "txtCodigoAcesso"
        Me.txtCodigoAcesso.Size = New System.Drawing.Size(150, 20)
        Me.txtCodigoAcesso.TabIndex = 6
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(692, 6)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(110, 13)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "Código de Acesso:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(810, 6)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(50, 13)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "Label14"
        '
        'txtObs
        '
        Me.txtObs.Location = New System.Drawing.Point(6, 33)
        Me.txtObs.Name = "txtObs"
        Me.txtObs.Size = New System.Drawing.Size(150, 20)
        Me.txtObs.TabIndex = 9
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(164, 33)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Email:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(216, 33)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Contato:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(280, 33)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(182, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Telefone (somente DD+Numero):"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(470, 33)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(26, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "UF:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(504, 33)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "CEP:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(544, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Cidade:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(602, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Bairro:"
        '
        'txtTelefone
        '
        Me.txtTelefone.Location = New System.Drawing.Point(660, 33)
        Me.txtTelefone.Name = "txtTelefone"
        Me.txtTelefone.Size = New System.Drawing.Size(150, 20)
        Me.txtTelefone.TabIndex = 17
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(6, 59)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(150, 20)
        Me.txtEmail.TabIndex = 18
        '
        'txtContato
        '
        Me.txtContato.Location = New System.Drawing.Point(164, 59)
        Me.txtContato.Name = "txtContato"
        Me.txtContato.Size = New System.Drawing.Size(150, 20)
        Me.txtContato.TabIndex = 19
        '
        'txtCEP
        '
        Me.txtCEP.Location = New System.Drawing.Point(322, 59)
        Me.txtCEP.Name = "txtCEP"
        Me.txtCEP.Size = New System.Drawing.Size(150, 20)
        Me.txtCEP.TabIndex = 20
        '
        'txtCidade
        '
        Me.txtCidade.Location = New System.Drawing.Point(480, 59)
        Me.txtCidade.Name = "txtCidade"
        Me.txtCidade.Size = New System.Drawing.Size(150, 20)
        Me.txtCidade.TabIndex = 21
        '
        'txtBairro
        '
        Me.txtBairro.Location = New System.Drawing.Point(638, 59)
        Me.txtBairro.Name = "txtBairro"
        Me.txtBairro.Size = New System.Drawing.Size(150, 20)
        Me.txtBairro.TabIndex = 22
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(796, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Endereço:"
        '
        'txtEndereco
        '
        Me.txtEndereco.Location = New System.Drawing.Point(6, 85)
        Me.txtEndereco.Name = "txtEndereco"
        Me.txtEndereco.Size = New System.Drawing.Size(150, 20)
        Me.txtEndereco.TabIndex = 24
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(164, 85)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "CNPJ/CPF:"
        '
        'txtNome
        '
        Me.txtNome.Location = New System.Drawing.Point(234, 85)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(150, 20)
        Me.txtNome.TabIndex = 26
        '
        'txtIdentificacao
        '
        Me.txtIdentificacao.Location = New System.Drawing.Point(392, 85)
        Me.txtIdentificacao.Name = "txtIdentificacao"
        Me.txtIdentificacao.Size = New System.Drawing.Size(150, 20)
        Me.txtIdentificacao.TabIndex = 27
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(550, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Razão Social:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(912, 534)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Dados Integração"
        Me.TabPage2.UseVisualStyleBackColor = True
        Me.TabPage2.AutoScroll = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbCategoriaUsuarioSefaz)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtSenhaSefaz)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtUsuarioSefaz)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(440, 96)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'cmbCategoriaUsuarioSefaz
        '
        Me.cmbCategoriaUsuarioSefaz.Location = New System.Drawing.Point(6, 20)
        Me.cmbCategoriaUsuarioSefaz.Name = "cmbCategoriaUsuarioSefaz"
        Me.cmbCategoriaUsuarioSefaz.Size = New System.Drawing.Size(200, 21)
        Me.cmbCategoriaUsuarioSefaz.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(214, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(206, 13)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Caixas de Entrada já cadastradas:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 47)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(272, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Caixas de Entrada disponíveis para cadastro:"
        '
        'txtSenhaSefaz
        '
        Me.txtSenhaSefaz.Location = New System.Drawing.Point(6, 66)
        Me.txtSenhaSefaz.Name = "txtSenhaSefaz"
        Me.txtSenhaSefaz.Size = New System.Drawing.Size(150, 20)
        Me.txtSenhaSefaz.TabIndex = 3
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(164, 66)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(50, 13)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "Label13"
        '
        'txtUsuarioSefaz
        '
        Me.txtUsuarioSefaz.Location = New System.Drawing.Point(222, 66)
        Me.txtUsuarioSefaz.Name = "txtUsuarioSefaz"
        Me.txtUsuarioSefaz.Size = New System.Drawing.Size(150, 20)
        Me.txtUsuarioSefaz.TabIndex = 5
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.txtCodigoServicoISS)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.txtInscricaoMunicipal)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.txtSerieRPS)
        Me.GroupBox2.Controls.Add(Me.txtCodigoCidade)
        Me.GroupBox2.Controls.Add(Me.cmbUF)
        Me.GroupBox2.Controls.Add(Me.btnMunicipio)
        Me.GroupBox2.Controls.Add(Me.txtNro)
        Me.GroupBox2.Controls.Add(Me.txtComplemento)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.txtIE)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 108)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(900, 105)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "GroupBox2"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(50, 13)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Label19"
        '
        'txtCodigoServicoISS
        '
        Me.txtCodigoServicoISS.Location = New System.Drawing.Point(64, 20)
        Me.txtCodigoServicoISS.Name = "txtCodigoServicoISS"
        Me.txtCodigoServicoISS.Size = New System.Drawing.Size(150, 20)
        Me.txtCodigoServicoISS.TabIndex = 1
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(222, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(128, 13)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Inscrição Municipal:"
        '
        'txtInscricaoMunicipal
        '
        Me.txtInscricaoMunicipal.Location = New System.Drawing.Point(358, 20)
        Me.txtInscricaoMunicipal.Name = "txtInscricaoMunicipal"
        Me.txtInscricaoMunicipal.Size = New System.Drawing.Size(150, 20)
        Me.txtInscricaoMunicipal.TabIndex = 3
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(516, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(50, 13)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "Label21"
        '
        'txtSerieRPS
        '
        Me.txtSerieRPS.Location = New System.Drawing.Point(574, 20)
        Me.txtSerieRPS.Name = "txtSerieRPS"
        Me.txtSerieRPS.Size = New System.Drawing.Size(150, 20)
        Me.txtSerieRPS.TabIndex = 5
        '
        'txtCodigoCidade
        '
        Me.txtCodigoCidade.Location = New System.Drawing.Point(732, 20)
        Me.txtCodigoCidade.Name = "txtCodigoCidade"
        Me.txtCodigoCidade.Size = New System.Drawing.Size(150, 20)
        Me.txtCodigoCidade.TabIndex = 6
        '
        'cmbUF
        '
        Me.cmbUF.Location = New System.Drawing.Point(6, 46)
        Me.cmbUF.Name = "cmbUF"
        Me.cmbUF.Size = New System.Drawing.Size(200, 21)
        Me.cmbUF.TabIndex = 7
        '
        'btnMunicipio
        '
        Me.btnMunicipio.Location = New System.Drawing.Point(214, 46)
        Me.btnMunicipio.Name = "btnMunicipio"
        Me.btnMunicipio.Size = New System.Drawing.Size(90, 23)
        Me.btnMunicipio.TabIndex = 8
        Me.btnMunicipio.Text = "Municipio"
        Me.btnMunicipio.UseVisualStyleBackColor = True
        '
        'txtNro
        '
        Me.txtNro.Location = New System.Drawing.Point(312, 46)
        Me.txtNro.Name = "txtNro"
        Me.txtNro.Size = New System.Drawing.Size(150, 20)
        Me.txtNro.TabIndex = 9
        '
        'txtComplemento
        '
        Me.txtComplemento.Location = New System.Drawing.Point(470, 46)
        Me.txtComplemento.Name = "txtComplemento"
        Me.txtComplemento.Size = New System.Drawing.Size(150, 20)
        Me.txtComplemento.TabIndex = 10
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(628, 46)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(80, 13)
        Me.Label22.TabIndex = 11
        Me.Label22.Text = "Complemento:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(716, 46)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(32, 13)
        Me.Label23.TabIndex = 12
        Me.Label23.Text = "Nr.:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(756, 46)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(104, 13)
        Me.Label24.TabIndex = 13
        Me.Label24.Text = "Inscr. Estadual:"
        '
        'txtIE
        '
        Me.txtIE.Location = New System.Drawing.Point(6, 75)
        Me.txtIE.Name = "txtIE"
        Me.txtIE.Size = New System.Drawing.Size(150, 20)
        Me.txtIE.TabIndex = 14
        '
        'chkNFE
        '
        Me.chkNFE.AutoSize = True
        Me.chkNFE.Location = New System.Drawing.Point(644, 85)
        Me.chkNFE.Name = "chkNFE"
        Me.chkNFE.Size = New System.Drawing.Size(44, 17)
        Me.chkNFE.TabIndex = 29
        Me.chkNFE.Text = "NFE"
        Me.chkNFE.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.DataGridView2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(912, 534)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Insc. Subst. Tributário"
        Me.TabPage3.UseVisualStyleBackColor = True
        Me.TabPage3.AutoScroll = True
        '
        'DataGridView2
        '
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(6, 6)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.Size = New System.Drawing.Size(900, 220)
        Me.DataGridView2.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label34)
        Me.TabPage4.Controls.Add(Me.txtIMInterventor)
        Me.TabPage4.Controls.Add(Me.Label30)
        Me.TabPage4.Controls.Add(Me.txtIEInterventor)
        Me.TabPage4.Controls.Add(Me.Label31)
        Me.TabPage4.Controls.Add(Me.txtEnderecoInterventor)
        Me.TabPage4.Controls.Add(Me.Label32)
        Me.TabPage4.Controls.Add(Me.txtNomeInterventor)
        Me.TabPage4.Controls.Add(Me.txtCNPJInterventor)
        Me.TabPage4.Controls.Add(Me.Label33)
        Me.TabPage4.Controls.Add(Me.Label35)
        Me.TabPage4.Controls.Add(Me.Label36)
        Me.TabPage4.Controls.Add(Me.txtUFInterventor)
        Me.TabPage4.Controls.Add(Me.GroupBox5)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(912, 534)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Dados Complementares"
        Me.TabPage4.UseVisualStyleBackColor = True
        Me.TabPage4.AutoScroll = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(6, 6)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(50, 13)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "Label34"
        '
        'txtIMInterventor
        '
        Me.txtIMInterventor.Location = New System.Drawing.Point(64, 6)
        Me.txtIMInterventor.Name = "txtIMInterventor"
        Me.txtIMInterventor.Size = New System.Drawing.Size(150, 20)
        Me.txtIMInterventor.TabIndex = 1
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(222, 6)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(50, 13)
        Me.Label30.TabIndex = 2
        Me.Label30.Text = "Label30"
        '
        'txtIEInterventor
        '
        Me.txtIEInterventor.Location = New System.Drawing.Point(280, 6)
        Me.txtIEInterventor.Name = "txtIEInterventor"
        Me.txtIEInterventor.Size = New System.Drawing.Size(150, 20)
        Me.txtIEInterventor.TabIndex = 3
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(438, 6)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(50, 13)
        Me.Label31.TabIndex = 4
        Me.Label31.Text = "Label31"
        '
        'txtEnderecoInterventor
        '
        Me.txtEnderecoInterventor.Location = New System.Drawing.Point(496, 6)
        Me.txtEnderecoInterventor.Name = "txtEnderecoInterventor"
        Me.txtEnderecoInterventor.Size = New System.Drawing.Size(150, 20)
        Me.txtEnderecoInterventor.TabIndex = 5
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(654, 6)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(50, 13)
        Me.Label32.TabIndex = 6
        Me.Label32.Text = "Label32"
        '
        'txtNomeInterventor
        '
        Me.txtNomeInterventor.Location = New System.Drawing.Point(712, 6)
        Me.txtNomeInterventor.Name = "txtNomeInterventor"
        Me.txtNomeInterventor.Size = New System.Drawing.Size(150, 20)
        Me.txtNomeInterventor.TabIndex = 7
        '
        'txtCNPJInterventor
        '
        Me.txtCNPJInterventor.Location = New System.Drawing.Point(6, 32)
        Me.txtCNPJInterventor.Name = "txtCNPJInterventor"
        Me.txtCNPJInterventor.Size = New System.Drawing.Size(150, 20)
        Me.txtCNPJInterventor.TabIndex = 8
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(164, 32)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(50, 13)
        Me.Label33.TabIndex = 9
        Me.Label33.Text = "Label33"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(222, 32)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(50, 13)
        Me.Label35.TabIndex = 10
        Me.Label35.Text = "Label35"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(280, 32)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(50, 13)
        Me.Label36.TabIndex = 11
        Me.Label36.Text = "Label36"
        '
        'txtUFInterventor
        '
        Me.txtUFInterventor.Location = New System.Drawing.Point(338, 32)
        Me.txtUFInterventor.Name = "txtUFInterventor"
        Me.txtUFInterventor.Size = New System.Drawing.Size(150, 20)
        Me.txtUFInterventor.TabIndex = 12
        '
        'chkRFDWeb
        '
        Me.chkRFDWeb.AutoSize = True
        Me.chkRFDWeb.Location = New System.Drawing.Point(696, 85)
        Me.chkRFDWeb.Name = "chkRFDWeb"
        Me.chkRFDWeb.Size = New System.Drawing.Size(62, 17)
        Me.chkRFDWeb.TabIndex = 30
        Me.chkRFDWeb.Text = "RFDWeb"
        Me.chkRFDWeb.UseVisualStyleBackColor = True
        '
        'chkBAK
        '
        Me.chkBAK.AutoSize = True
        Me.chkBAK.Location = New System.Drawing.Point(766, 85)
        Me.chkBAK.Name = "chkBAK"
        Me.chkBAK.Size = New System.Drawing.Size(44, 17)
        Me.chkBAK.TabIndex = 31
        Me.chkBAK.Text = "BAK"
        Me.chkBAK.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtCFOPSubs)
        Me.GroupBox5.Controls.Add(Me.Label73)
        Me.GroupBox5.Controls.Add(Me.txtCFOPIsentasTrib)
        Me.GroupBox5.Controls.Add(Me.Label72)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 58)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(440, 50)
        Me.GroupBox5.TabIndex = 13
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "GroupBox5"
        '
        'txtCFOPSubs
        '
        Me.txtCFOPSubs.Location = New System.Drawing.Point(6, 20)
        Me.txtCFOPSubs.Name = "txtCFOPSubs"
        Me.txtCFOPSubs.Size = New System.Drawing.Size(150, 20)
        Me.txtCFOPSubs.TabIndex = 0
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(164, 20)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(50, 13)
        Me.Label73.TabIndex = 1
        Me.Label73.Text = "Label73"
        '
        'txtCFOPIsentasTrib
        '
        Me.txtCFOPIsentasTrib.Location = New System.Drawing.Point(222, 20)
        Me.txtCFOPIsentasTrib.Name = "txtCFOPIsentasTrib"
        Me.txtCFOPIsentasTrib.Size = New System.Drawing.Size(150, 20)
        Me.txtCFOPIsentasTrib.TabIndex = 2
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(380, 20)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(50, 13)
        Me.Label72.TabIndex = 3
        Me.Label72.Text = "Label72"
        '
        'AbaSPED
        '
        Me.AbaSPED.Controls.Add(Me.cmbOptanteSimplesNacional)
        Me.AbaSPED.Controls.Add(Me.Label37)
        Me.AbaSPED.Controls.Add(Me.Label27)
        Me.AbaSPED.Controls.Add(Me.cmbPerfil)
        Me.AbaSPED.Controls.Add(Me.cmbIndAtiv)
        Me.AbaSPED.Controls.Add(Me.Label28)
        Me.AbaSPED.Controls.Add(Me.GroupBox6)
        Me.AbaSPED.Controls.Add(Me.grtpNomeRegraConversao)
        Me.AbaSPED.Controls.Add(Me.GroupBox3)
        Me.AbaSPED.Controls.Add(Me.TabControl1)
        Me.AbaSPED.Location = New System.Drawing.Point(4, 22)
        Me.AbaSPED.Name = "AbaSPED"
        Me.AbaSPED.Padding = New System.Windows.Forms.Padding(3)
        Me.AbaSPED.Size = New System.Drawing.Size(912, 534)
        Me.AbaSPED.TabIndex = 5
        Me.AbaSPED.Text = "SPED Sefaz"
        Me.AbaSPED.UseVisualStyleBackColor = True
        Me.AbaSPED.AutoScroll = True
        '
        'cmbOptanteSimplesNacional
        '
        Me.cmbOptanteSimplesNacional.Location = New System.Drawing.Point(6, 6)
        Me.cmbOptanteSimplesNacional.Name = "cmbOptanteSimplesNacional"
        Me.cmbOptanteSimplesNacional.Size = New System.Drawing.Size(200, 21)
        Me.cmbOptanteSimplesNacional.TabIndex = 0
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(214, 6)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(158, 13)
        Me.Label37.TabIndex = 1
        Me.Label37.Text = "Regime Tributário SEFAZ :"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(380, 6)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(50, 13)
        Me.Label27.TabIndex = 2
        Me.Label27.Text = "Label27"
        '
        'cmbPerfil
        '
        Me.cmbPerfil.Location = New System.Drawing.Point(438, 6)
        Me.cmbPerfil.Name = "cmbPerfil"
        Me.cmbPerfil.Size = New System.Drawing.Size(200, 21)
        Me.cmbPerfil.TabIndex = 3
        '
        'cmbIndAtiv
        '
        Me.cmbIndAtiv.Location = New System.Drawing.Point(646, 6)
        Me.cmbIndAtiv.Name = "cmbIndAtiv"
        Me.cmbIndAtiv.Size = New System.Drawing.Size(200, 21)
        Me.cmbIndAtiv.TabIndex = 4
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(6, 33)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(194, 13)
        Me.Label28.TabIndex = 5
        Me.Label28.Text = "Indicador de Atividade (SEFAZ):"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtCaixaEntradaBaseRelacionaProduto)
        Me.GroupBox6.Controls.Add(Me.btnAtualizarOpcoes)
        Me.GroupBox6.Location = New System.Drawing.Point(208, 33)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(440, 53)
        Me.GroupBox6.TabIndex = 6
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "GroupBox6"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "Localizar Nome (parte do nome):"
        '
        'btnPesqNome
        '
        Me.btnPesqNome.Name = "btnPesqNome"
        Me.btnPesqNome.Text = "Pesq Nome"
        '
        'txtPesqNome
        '
        Me.txtPesqNome.Name = "txtPesqNome"
        Me.txtPesqNome.Size = New System.Drawing.Size(150, 25)
        '
        'txtCaixaEntradaBaseRelacionaProduto
        '
        Me.txtCaixaEntradaBaseRelacionaProduto.Location = New System.Drawing.Point(6, 20)
        Me.txtCaixaEntradaBaseRelacionaProduto.Name = "txtCaixaEntradaBaseRelacionaProduto"
        Me.txtCaixaEntradaBaseRelacionaProduto.Size = New System.Drawing.Size(150, 20)
        Me.txtCaixaEntradaBaseRelacionaProduto.TabIndex = 0
        '
        'btnAtualizarOpcoes
        '
        Me.btnAtualizarOpcoes.Location = New System.Drawing.Point(164, 20)
        Me.btnAtualizarOpcoes.Name = "btnAtualizarOpcoes"
        Me.btnAtualizarOpcoes.Size = New System.Drawing.Size(90, 23)
        Me.btnAtualizarOpcoes.TabIndex = 1
        Me.btnAtualizarOpcoes.Text = "Atualizar Opcoes"
        Me.btnAtualizarOpcoes.UseVisualStyleBackColor = True
        '
        'grtpNomeRegraConversao
        '
        Me.grtpNomeRegraConversao.Controls.Add(Me.cmbNomeRegraConversaoPISCOFINS)
        Me.grtpNomeRegraConversao.Controls.Add(Me.Label54)
        Me.grtpNomeRegraConversao.Controls.Add(Me.cmbNomeRegraConversaoIPI)
        Me.grtpNomeRegraConversao.Controls.Add(Me.Label53)
        Me.grtpNomeRegraConversao.Controls.Add(Me.cmbNomeRegraConversaoICMS)
        Me.grtpNomeRegraConversao.Controls.Add(Me.Label52)
        Me.grtpNomeRegraConversao.Controls.Add(Me.cmbDefaulUsoNFEntrada)
        Me.grtpNomeRegraConversao.Controls.Add(Me.Label38)
        Me.grtpNomeRegraConversao.Controls.Add(Me.Label45)
        Me.grtpNomeRegraConversao.Controls.Add(Me.txtGrupoEconomico)
        Me.grtpNomeRegraConversao.Controls.Add(Me.cmbRegraConversaoCadProdutos)
        Me.grtpNomeRegraConversao.Controls.Add(Me.lblRegraConversaoCadProdutos)
        Me.grtpNomeRegraConversao.Controls.Add(Me.txtAliqCOFINSDefault)
        Me.grtpNomeRegraConversao.Controls.Add(Me.Label57)
        Me.grtpNomeRegraConversao.Controls.Add(Me.Label56)
        Me.grtpNomeRegraConversao.Controls.Add(Me.txtAliqPISDefault)
        Me.grtpNomeRegraConversao.Controls.Add(Me.chkIgnorarSPEDSefaz)
        Me.grtpNomeRegraConversao.Controls.Add(Me.chkAssumirZerosPLU)
        Me.grtpNomeRegraConversao.Controls.Add(Me.Label58)
        Me.grtpNomeRegraConversao.Controls.Add(Me.txtCaixaEntradaBaseRelacionaProdutoOld)
        Me.grtpNomeRegraConversao.Controls.Add(Me.chkObrigatorioDigitarDataApuracao)
        Me.grtpNomeRegraConversao.Controls.Add(Me.chkObrigatorioProdutoValidacao)
        Me.grtpNomeRegraConversao.Controls.Add(Me.Label63)
        Me.grtpNomeRegraConversao.Controls.Add(Me.Label64)
        Me.grtpNomeRegraConversao.Controls.Add(Me.chkFlagCod9999)
        Me.grtpNomeRegraConversao.Location = New System.Drawing.Point(6, 92)
        Me.grtpNomeRegraConversao.Name = "grtpNomeRegraConversao"
        Me.grtpNomeRegraConversao.Size = New System.Drawing.Size(900, 130)
        Me.grtpNomeRegraConversao.TabIndex = 7
        Me.grtpNomeRegraConversao.TabStop = False
        Me.grtpNomeRegraConversao.Text = "Nome Regra Conversao"
        '
        'cmbNomeRegraConversaoPISCOFINS
        '
        Me.cmbNomeRegraConversaoPISCOFINS.Location = New System.Drawing.Point(6, 20)
        Me.cmbNomeRegraConversaoPISCOFINS.Name = "cmbNomeRegraConversaoPISCOFINS"
        Me.cmbNomeRegraConversaoPISCOFINS.Size = New System.Drawing.Size(200, 21)
        Me.cmbNomeRegraConversaoPISCOFINS.TabIndex = 0
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(214, 20)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(50, 13)
        Me.Label54.TabIndex = 1
        Me.Label54.Text = "Label54"
        '
        'cmbNomeRegraConversaoIPI
        '
        Me.cmbNomeRegraConversaoIPI.Location = New System.Drawing.Point(272, 20)
        Me.cmbNomeRegraConversaoIPI.Name = "cmbNomeRegraConversaoIPI"
        Me.cmbNomeRegraConversaoIPI.Size = New System.Drawing.Size(200, 21)
        Me.cmbNomeRegraConversaoIPI.TabIndex = 2
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(480, 20)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(50, 13)
        Me.Label53.TabIndex = 3
        Me.Label53.Text = "Label53"
        '
        'cmbNomeRegraConversaoICMS
        '
        Me.cmbNomeRegraConversaoICMS.Location = New System.Drawing.Point(538, 20)
        Me.cmbNomeRegraConversaoICMS.Name = "cmbNomeRegraConversaoICMS"
        Me.cmbNomeRegraConversaoICMS.Size = New System.Drawing.Size(200, 21)
        Me.cmbNomeRegraConversaoICMS.TabIndex = 4
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(746, 20)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(50, 13)
        Me.Label52.TabIndex = 5
        Me.Label52.Text = "Label52"
        '
        'cmbDefaulUsoNFEntrada
        '
        Me.cmbDefaulUsoNFEntrada.Location = New System.Drawing.Point(6, 47)
        Me.cmbDefaulUsoNFEntrada.Name = "cmbDefaulUsoNFEntrada"
        Me.cmbDefaulUsoNFEntrada.Size = New System.Drawing.Size(200, 21)
        Me.cmbDefaulUsoNFEntrada.TabIndex = 6
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(214, 47)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(50, 13)
        Me.Label38.TabIndex = 7
        Me.Label38.Text = "Label38"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(272, 47)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(50, 13)
        Me.Label45.TabIndex = 8
        Me.Label45.Text = "Label45"
        '
        'txtGrupoEconomico
        '
        Me.txtGrupoEconomico.Location = New System.Drawing.Point(330, 47)
        Me.txtGrupoEconomico.Name = "txtGrupoEconomico"
        Me.txtGrupoEconomico.Size = New System.Drawing.Size(150, 20)
        Me.txtGrupoEconomico.TabIndex = 9
        '
        'cmbRegraConversaoCadProdutos
        '
        Me.cmbRegraConversaoCadProdutos.Location = New System.Drawing.Point(488, 47)
        Me.cmbRegraConversaoCadProdutos.Name = "cmbRegraConversaoCadProdutos"
        Me.cmbRegraConversaoCadProdutos.Size = New System.Drawing.Size(200, 21)
        Me.cmbRegraConversaoCadProdutos.TabIndex = 10
        '
        'lblRegraConversaoCadProdutos
        '
        Me.lblRegraConversaoCadProdutos.AutoSize = True
        Me.lblRegraConversaoCadProdutos.Location = New System.Drawing.Point(696, 47)
        Me.lblRegraConversaoCadProdutos.Name = "lblRegraConversaoCadProdutos"
        Me.lblRegraConversaoCadProdutos.Size = New System.Drawing.Size(176, 13)
        Me.lblRegraConversaoCadProdutos.TabIndex = 11
        Me.lblRegraConversaoCadProdutos.Text = "Regra Conversao Cad Produtos"
        '
        'txtAliqCOFINSDefault
        '
        Me.txtAliqCOFINSDefault.Location = New System.Drawing.Point(6, 74)
        Me.txtAliqCOFINSDefault.Name = "txtAliqCOFINSDefault"
        Me.txtAliqCOFINSDefault.Size = New System.Drawing.Size(150, 20)
        Me.txtAliqCOFINSDefault.TabIndex = 12
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(164, 74)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(50, 13)
        Me.Label57.TabIndex = 13
        Me.Label57.Text = "Label57"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(222, 74)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(50, 13)
        Me.Label56.TabIndex = 14
        Me.Label56.Text = "Label56"
        '
        'txtAliqPISDefault
        '
        Me.txtAliqPISDefault.Location = New System.Drawing.Point(280, 74)
        Me.txtAliqPISDefault.Name = "txtAliqPISDefault"
        Me.txtAliqPISDefault.Size = New System.Drawing.Size(150, 20)
        Me.txtAliqPISDefault.TabIndex = 15
        '
        'chkIgnorarSPEDSefaz
        '
        Me.chkIgnorarSPEDSefaz.AutoSize = True
        Me.chkIgnorarSPEDSefaz.Location = New System.Drawing.Point(438, 74)
        Me.chkIgnorarSPEDSefaz.Name = "chkIgnorarSPEDSefaz"
        Me.chkIgnorarSPEDSefaz.Size = New System.Drawing.Size(128, 17)
        Me.chkIgnorarSPEDSefaz.TabIndex = 16
        Me.chkIgnorarSPEDSefaz.Text = "Ignorar SPEDSefaz"
        Me.chkIgnorarSPEDSefaz.UseVisualStyleBackColor = True
        '
        'chkAssumirZerosPLU
        '
        Me.chkAssumirZerosPLU.AutoSize = True
        Me.chkAssumirZerosPLU.Location = New System.Drawing.Point(574, 74)
        Me.chkAssumirZerosPLU.Name = "chkAssumirZerosPLU"
        Me.chkAssumirZerosPLU.Size = New System.Drawing.Size(128, 17)
        Me.chkAssumirZerosPLU.TabIndex = 17
        Me.chkAssumirZerosPLU.Text = "Assumir Zeros PLU"
        Me.chkAssumirZerosPLU.UseVisualStyleBackColor = True
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(710, 74)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(50, 13)
        Me.Label58.TabIndex = 18
        Me.Label58.Text = "Label58"
        '
        'txtCaixaEntradaBaseRelacionaProdutoOld
        '
        Me.txtCaixaEntradaBaseRelacionaProdutoOld.Location = New System.Drawing.Point(6, 100)
        Me.txtCaixaEntradaBaseRelacionaProdutoOld.Name = "txtCaixaEntradaBaseRelacionaProdutoOld"
        Me.txtCaixaEntradaBaseRelacionaProdutoOld.Size = New System.Drawing.Size(150, 20)
        Me.txtCaixaEntradaBaseRelacionaProdutoOld.TabIndex = 19
        '
        'chkObrigatorioDigitarDataApuracao
        '
        Me.chkObrigatorioDigitarDataApuracao.AutoSize = True
        Me.chkObrigatorioDigitarDataApuracao.Location = New System.Drawing.Point(164, 100)
        Me.chkObrigatorioDigitarDataApuracao.Name = "chkObrigatorioDigitarDataApuracao"
        Me.chkObrigatorioDigitarDataApuracao.Size = New System.Drawing.Size(224, 17)
        Me.chkObrigatorioDigitarDataApuracao.TabIndex = 20
        Me.chkObrigatorioDigitarDataApuracao.Text = "Obrigatorio Digitar Data Apuracao"
        Me.chkObrigatorioDigitarDataApuracao.UseVisualStyleBackColor = True
        '
        'chkObrigatorioProdutoValidacao
        '
        Me.chkObrigatorioProdutoValidacao.AutoSize = True
        Me.chkObrigatorioProdutoValidacao.Location = New System.Drawing.Point(396, 100)
        Me.chkObrigatorioProdutoValidacao.Name = "chkObrigatorioProdutoValidacao"
        Me.chkObrigatorioProdutoValidacao.Size = New System.Drawing.Size(200, 17)
        Me.chkObrigatorioProdutoValidacao.TabIndex = 21
        Me.chkObrigatorioProdutoValidacao.Text = "Obrigatorio Produto Validacao"
        Me.chkObrigatorioProdutoValidacao.UseVisualStyleBackColor = True
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(604, 100)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(50, 13)
        Me.Label63.TabIndex = 22
        Me.Label63.Text = "Label63"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(662, 100)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(50, 13)
        Me.Label64.TabIndex = 23
        Me.Label64.Text = "Label64"
        '
        'chkFlagCod9999
        '
        Me.chkFlagCod9999.AutoSize = True
        Me.chkFlagCod9999.Location = New System.Drawing.Point(720, 100)
        Me.chkFlagCod9999.Name = "chkFlagCod9999"
        Me.chkFlagCod9999.Size = New System.Drawing.Size(98, 17)
        Me.chkFlagCod9999.TabIndex = 24
        Me.chkFlagCod9999.Text = "Flag Cod9999"
        Me.chkFlagCod9999.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnCertificados)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.txtCertificadoSubject)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.txtCertificadoSerial)
        Me.GroupBox3.Controls.Add(Me.Label65)
        Me.GroupBox3.Controls.Add(Me.chkRegimeEspecialICMS)
        Me.GroupBox3.Controls.Add(Me.Label66)
        Me.GroupBox3.Controls.Add(Me.txtCodigoGenericoNFServico)
        Me.GroupBox3.Controls.Add(Me.chkIgnoraLmc)
        Me.GroupBox3.Controls.Add(Me.chkObrigatorioValidarDuplicata)
        Me.GroupBox3.Controls.Add(Me.Label67)
        Me.GroupBox3.Controls.Add(Me.Label68)
        Me.GroupBox3.Controls.Add(Me.Label69)
        Me.GroupBox3.Controls.Add(Me.txtCod_Receita)
        Me.GroupBox3.Controls.Add(Me.txtDt_Vencimento)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 228)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(900, 105)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "GroupBox3"
        '
        'btnCertificados
        '
        Me.btnCertificados.Location = New System.Drawing.Point(6, 20)
        Me.btnCertificados.Name = "btnCertificados"
        Me.btnCertificados.Size = New System.Drawing.Size(90, 23)
        Me.btnCertificados.TabIndex = 0
        Me.btnCertificados.Text = "Certificados"
        Me.btnCertificados.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(104, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(50, 13)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "Label18"
        '
        'txtCertificadoSubject
        '
        Me.txtCertificadoSubject.Location = New System.Drawing.Point(162, 20)
        Me.txtCertificadoSubject.Name = "txtCertificadoSubject"
        Me.txtCertificadoSubject.Size = New System.Drawing.Size(150, 20)
        Me.txtCertificadoSubject.TabIndex = 2
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(320, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(50, 13)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "Label17"
        '
        'txtCertificadoSerial
        '
        Me.txtCertificadoSerial.Location = New System.Drawing.Point(378, 20)
        Me.txtCertificadoSerial.Name = "txtCertificadoSerial"
        Me.txtCertificadoSerial.Size = New System.Drawing.Size(150, 20)
        Me.txtCertificadoSerial.TabIndex = 4
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(536, 20)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(50, 13)
        Me.Label65.TabIndex = 5
        Me.Label65.Text = "Label65"
        '
        'chkRegimeEspecialICMS
        '
        Me.chkRegimeEspecialICMS.AutoSize = True
        Me.chkRegimeEspecialICMS.Location = New System.Drawing.Point(594, 20)
        Me.chkRegimeEspecialICMS.Name = "chkRegimeEspecialICMS"
        Me.chkRegimeEspecialICMS.Size = New System.Drawing.Size(146, 17)
        Me.chkRegimeEspecialICMS.TabIndex = 6
        Me.chkRegimeEspecialICMS.Text = "Regime Especial ICMS"
        Me.chkRegimeEspecialICMS.UseVisualStyleBackColor = True
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(748, 20)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(50, 13)
        Me.Label66.TabIndex = 7
        Me.Label66.Text = "Label66"
        '
        'txtCodigoGenericoNFServico
        '
        Me.txtCodigoGenericoNFServico.Location = New System.Drawing.Point(6, 49)
        Me.txtCodigoGenericoNFServico.Name = "txtCodigoGenericoNFServico"
        Me.txtCodigoGenericoNFServico.Size = New System.Drawing.Size(150, 20)
        Me.txtCodigoGenericoNFServico.TabIndex = 8
        '
        'chkIgnoraLmc
        '
        Me.chkIgnoraLmc.AutoSize = True
        Me.chkIgnoraLmc.Location = New System.Drawing.Point(164, 49)
        Me.chkIgnoraLmc.Name = "chkIgnoraLmc"
        Me.chkIgnoraLmc.Size = New System.Drawing.Size(86, 17)
        Me.chkIgnoraLmc.TabIndex = 9
        Me.chkIgnoraLmc.Text = "Ignora Lmc"
        Me.chkIgnoraLmc.UseVisualStyleBackColor = True
        '
        'chkObrigatorioValidarDuplicata
        '
        Me.chkObrigatorioValidarDuplicata.AutoSize = True
        Me.chkObrigatorioValidarDuplicata.Location = New System.Drawing.Point(258, 49)
        Me.chkObrigatorioValidarDuplicata.Name = "chkObrigatorioValidarDuplicata"
        Me.chkObrigatorioValidarDuplicata.Size = New System.Drawing.Size(200, 17)
        Me.chkObrigatorioValidarDuplicata.TabIndex = 10
        Me.chkObrigatorioValidarDuplicata.Text = "Obrigatorio Validar Duplicata"
        Me.chkObrigatorioValidarDuplicata.UseVisualStyleBackColor = True
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(466, 49)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(50, 13)
        Me.Label67.TabIndex = 11
        Me.Label67.Text = "Label67"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(524, 49)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(50, 13)
        Me.Label68.TabIndex = 12
        Me.Label68.Text = "Label68"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(582, 49)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(50, 13)
        Me.Label69.TabIndex = 13
        Me.Label69.Text = "Label69"
        '
        'txtCod_Receita
        '
        Me.txtCod_Receita.Location = New System.Drawing.Point(640, 49)
        Me.txtCod_Receita.Name = "txtCod_Receita"
        Me.txtCod_Receita.Size = New System.Drawing.Size(150, 20)
        Me.txtCod_Receita.TabIndex = 14
        '
        'txtDt_Vencimento
        '
        Me.txtDt_Vencimento.Location = New System.Drawing.Point(6, 75)
        Me.txtDt_Vencimento.Name = "txtDt_Vencimento"
        Me.txtDt_Vencimento.Size = New System.Drawing.Size(150, 20)
        Me.txtDt_Vencimento.TabIndex = 15
        '
        'AbaSefaz
        '
        Me.AbaSefaz.Controls.Add(Me.btnVerSenha)
        Me.AbaSefaz.Controls.Add(Me.Label77)
        Me.AbaSefaz.Controls.Add(Me.txtLimiteDiasManifestValidEstadual)
        Me.AbaSefaz.Controls.Add(Me.Label78)
        Me.AbaSefaz.Controls.Add(Me.txtLimiteDiasManifestValidInterEstadual)
        Me.AbaSefaz.Controls.Add(Me.GroupBox8)
        Me.AbaSefaz.Controls.Add(Me.pnlManifAutomatica)
        Me.AbaSefaz.Location = New System.Drawing.Point(4, 22)
        Me.AbaSefaz.Name = "AbaSefaz"
        Me.AbaSefaz.Padding = New System.Windows.Forms.Padding(3)
        Me.AbaSefaz.Size = New System.Drawing.Size(892, 394)
        Me.AbaSefaz.TabIndex = 0
        Me.AbaSefaz.Text = "Sefaz"
        Me.AbaSefaz.UseVisualStyleBackColor = True
        Me.AbaSefaz.AutoScroll = True
        '
        'btnVerSenha
        '
        Me.btnVerSenha.Location = New System.Drawing.Point(6, 6)
        Me.btnVerSenha.Name = "btnVerSenha"
        Me.btnVerSenha.Size = New System.Drawing.Size(90, 23)
        Me.btnVerSenha.TabIndex = 0
        Me.btnVerSenha.Text = "Ver Senha"
        Me.btnVerSenha.UseVisualStyleBackColor = True
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(104, 6)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(50, 13)
        Me.Label77.TabIndex = 1
        Me.Label77.Text = "Label77"
        '
        'txtLimiteDiasManifestValidEstadual
        '
        Me.txtLimiteDiasManifestValidEstadual.Location = New System.Drawing.Point(162, 6)
        Me.txtLimiteDiasManifestValidEstadual.Name = "txtLimiteDiasManifestValidEstadual"
        Me.txtLimiteDiasManifestValidEstadual.Size = New System.Drawing.Size(150, 20)
        Me.txtLimiteDiasManifestValidEstadual.TabIndex = 2
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(320, 6)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(50, 13)
        Me.Label78.TabIndex = 3
        Me.Label78.Text = "Label78"
        '
        'txtLimiteDiasManifestValidInterEstadual
        '
        Me.txtLimiteDiasManifestValidInterEstadual.Location = New System.Drawing.Point(378, 6)
        Me.txtLimiteDiasManifestValidInterEstadual.Name = "txtLimiteDiasManifestValidInterEstadual"
        Me.txtLimiteDiasManifestValidInterEstadual.Size = New System.Drawing.Size(150, 20)
        Me.txtLimiteDiasManifestValidInterEstadual.TabIndex = 4
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.txtVL_PADRAO_DIVERGENCIA)
        Me.GroupBox8.Controls.Add(Me.Label80)
        Me.GroupBox8.Controls.Add(Me.Label81)
        Me.GroupBox8.Controls.Add(Me.cmbValidacaoManifestacao)
        Me.GroupBox8.Controls.Add(Me.Label25)
        Me.GroupBox8.Controls.Add(Me.cmdCNAE)
        Me.GroupBox8.Controls.Add(Me.txtCNAE)
        Me.GroupBox8.Controls.Add(Me.lblCNAEDescricao)
        Me.GroupBox8.Controls.Add(Me.Label82)
        Me.GroupBox8.Location = New System.Drawing.Point(6, 35)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(880, 72)
        Me.GroupBox8.TabIndex = 5
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "GroupBox8"
        '
        'txtVL_PADRAO_DIVERGENCIA
        '
        Me.txtVL_PADRAO_DIVERGENCIA.Location = New System.Drawing.Point(6, 20)
        Me.txtVL_PADRAO_DIVERGENCIA.Name = "txtVL_PADRAO_DIVERGENCIA"
        Me.txtVL_PADRAO_DIVERGENCIA.Size = New System.Drawing.Size(150, 20)
        Me.txtVL_PADRAO_DIVERGENCIA.TabIndex = 0
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(164, 20)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(50, 13)
        Me.Label80.TabIndex = 1
        Me.Label80.Text = "Label80"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(222, 20)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(50, 13)
        Me.Label81.TabIndex = 2
        Me.Label81.Text = "Label81"
        '
        'cmbValidacaoManifestacao
        '
        Me.cmbValidacaoManifestacao.Location = New System.Drawing.Point(280, 20)
        Me.cmbValidacaoManifestacao.Name = "cmbValidacaoManifestacao"
        Me.cmbValidacaoManifestacao.Size = New System.Drawing.Size(200, 21)
        Me.cmbValidacaoManifestacao.TabIndex = 3
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(488, 20)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(50, 13)
        Me.Label25.TabIndex = 4
        Me.Label25.Text = "Label25"
        '
        'cmdCNAE
        '
        Me.cmdCNAE.Location = New System.Drawing.Point(546, 20)
        Me.cmdCNAE.Name = "cmdCNAE"
        Me.cmdCNAE.Size = New System.Drawing.Size(90, 23)
        Me.cmdCNAE.TabIndex = 5
        Me.cmdCNAE.Text = "CNAE"
        Me.cmdCNAE.UseVisualStyleBackColor = True
        '
        'txtCNAE
        '
        Me.txtCNAE.Location = New System.Drawing.Point(644, 20)
        Me.txtCNAE.Name = "txtCNAE"
        Me.txtCNAE.Size = New System.Drawing.Size(150, 20)
        Me.txtCNAE.TabIndex = 6
        '
        'lblCNAEDescricao
        '
        Me.lblCNAEDescricao.AutoSize = True
        Me.lblCNAEDescricao.Location = New System.Drawing.Point(6, 49)
        Me.lblCNAEDescricao.Name = "lblCNAEDescricao"
        Me.lblCNAEDescricao.Size = New System.Drawing.Size(86, 13)
        Me.lblCNAEDescricao.TabIndex = 7
        Me.lblCNAEDescricao.Text = "CNAEDescricao"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(100, 49)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(50, 13)
        Me.Label82.TabIndex = 8
        Me.Label82.Text = "Label82"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.cmbCodAjuste_13)
        Me.TabPage5.Controls.Add(Me.Label79)
        Me.TabPage5.Controls.Add(Me.cmbCodAjuste_12)
        Me.TabPage5.Controls.Add(Me.Label48)
        Me.TabPage5.Controls.Add(Me.cmbCodAjuste_11)
        Me.TabPage5.Controls.Add(Me.Label70)
        Me.TabPage5.Controls.Add(Me.Label84)
        Me.TabPage5.Controls.Add(Me.Label83)
        Me.TabPage5.Controls.Add(Me.cmbCodAjuste_16)
        Me.TabPage5.Controls.Add(Me.cmbCodAjuste_15)
        Me.TabPage5.Controls.Add(Me.txtDescricaoCompleta)
        Me.TabPage5.Controls.Add(Me.cmbCodAjuste_17)
        Me.TabPage5.Controls.Add(Me.Label85)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(892, 394)
        Me.TabPage5.TabIndex = 2
        Me.TabPage5.Text = "Cód. Ajuste 1"
        Me.TabPage5.UseVisualStyleBackColor = True
        Me.TabPage5.AutoScroll = True
        '
        'cmbCodAjuste_13
        '
        Me.cmbCodAjuste_13.Location = New System.Drawing.Point(6, 6)
        Me.cmbCodAjuste_13.Name = "cmbCodAjuste_13"
        Me.cmbCodAjuste_13.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_13.TabIndex = 0
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(214, 6)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(50, 13)
        Me.Label79.TabIndex = 1
        Me.Label79.Text = "Label79"
        '
        'cmbCodAjuste_12
        '
        Me.cmbCodAjuste_12.Location = New System.Drawing.Point(272, 6)
        Me.cmbCodAjuste_12.Name = "cmbCodAjuste_12"
        Me.cmbCodAjuste_12.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_12.TabIndex = 2
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(480, 6)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(50, 13)
        Me.Label48.TabIndex = 3
        Me.Label48.Text = "Label48"
        '
        'cmbCodAjuste_11
        '
        Me.cmbCodAjuste_11.Location = New System.Drawing.Point(538, 6)
        Me.cmbCodAjuste_11.Name = "cmbCodAjuste_11"
        Me.cmbCodAjuste_11.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_11.TabIndex = 4
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(746, 6)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(50, 13)
        Me.Label70.TabIndex = 5
        Me.Label70.Text = "Label70"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(804, 6)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(50, 13)
        Me.Label84.TabIndex = 6
        Me.Label84.Text = "Label84"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(6, 33)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(50, 13)
        Me.Label83.TabIndex = 7
        Me.Label83.Text = "Label83"
        '
        'cmbCodAjuste_16
        '
        Me.cmbCodAjuste_16.Location = New System.Drawing.Point(64, 33)
        Me.cmbCodAjuste_16.Name = "cmbCodAjuste_16"
        Me.cmbCodAjuste_16.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_16.TabIndex = 8
        '
        'cmbCodAjuste_15
        '
        Me.cmbCodAjuste_15.Location = New System.Drawing.Point(272, 33)
        Me.cmbCodAjuste_15.Name = "cmbCodAjuste_15"
        Me.cmbCodAjuste_15.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_15.TabIndex = 9
        '
        'txtDescricaoCompleta
        '
        Me.txtDescricaoCompleta.Location = New System.Drawing.Point(480, 33)
        Me.txtDescricaoCompleta.Name = "txtDescricaoCompleta"
        Me.txtDescricaoCompleta.Size = New System.Drawing.Size(150, 20)
        Me.txtDescricaoCompleta.TabIndex = 10
        '
        'cmbCodAjuste_17
        '
        Me.cmbCodAjuste_17.Location = New System.Drawing.Point(638, 33)
        Me.cmbCodAjuste_17.Name = "cmbCodAjuste_17"
        Me.cmbCodAjuste_17.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_17.TabIndex = 11
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(6, 60)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(50, 13)
        Me.Label85.TabIndex = 12
        Me.Label85.Text = "Label85"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Label89)
        Me.TabPage6.Controls.Add(Me.Label88)
        Me.TabPage6.Controls.Add(Me.Label87)
        Me.TabPage6.Controls.Add(Me.Label86)
        Me.TabPage6.Controls.Add(Me.cmbCodAjuste_26)
        Me.TabPage6.Controls.Add(Me.cmbCodAjuste_25)
        Me.TabPage6.Controls.Add(Me.cmbCodAjuste_24)
        Me.TabPage6.Controls.Add(Me.cmbCodAjuste_23)
        Me.TabPage6.Controls.Add(Me.cmbCodAjuste_22)
        Me.TabPage6.Controls.Add(Me.Label60)
        Me.TabPage6.Controls.Add(Me.cmbCodAjuste_21)
        Me.TabPage6.Controls.Add(Me.Label61)
        Me.TabPage6.Controls.Add(Me.cmbCodAjuste_19)
        Me.TabPage6.Controls.Add(Me.Label92)
        Me.TabPage6.Controls.Add(Me.cmbCodAjuste_18)
        Me.TabPage6.Controls.Add(Me.Label91)
        Me.TabPage6.Controls.Add(Me.txtDescricaoCompleta_2)
        Me.TabPage6.Controls.Add(Me.cmbCacularAjusteInventario)
        Me.TabPage6.Controls.Add(Me.Label112)
        Me.TabPage6.Controls.Add(Me.cmbCacularAjusteInventario2)
        Me.TabPage6.Controls.Add(Me.Label113)
        Me.TabPage6.Controls.Add(Me.cmbCodAjuste_20)
        Me.TabPage6.Controls.Add(Me.Label114)
        Me.TabPage6.Controls.Add(Me.GroupBox13)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(892, 394)
        Me.TabPage6.TabIndex = 3
        Me.TabPage6.Text = "Cód. Ajuste 2"
        Me.TabPage6.UseVisualStyleBackColor = True
        Me.TabPage6.AutoScroll = True
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(6, 6)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(50, 13)
        Me.Label89.TabIndex = 0
        Me.Label89.Text = "Label89"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(64, 6)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(50, 13)
        Me.Label88.TabIndex = 1
        Me.Label88.Text = "Label88"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(122, 6)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(50, 13)
        Me.Label87.TabIndex = 2
        Me.Label87.Text = "Label87"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(180, 6)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(50, 13)
        Me.Label86.TabIndex = 3
        Me.Label86.Text = "Label86"
        '
        'cmbCodAjuste_26
        '
        Me.cmbCodAjuste_26.Location = New System.Drawing.Point(238, 6)
        Me.cmbCodAjuste_26.Name = "cmbCodAjuste_26"
        Me.cmbCodAjuste_26.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_26.TabIndex = 4
        '
        'cmbCodAjuste_25
        '
        Me.cmbCodAjuste_25.Location = New System.Drawing.Point(446, 6)
        Me.cmbCodAjuste_25.Name = "cmbCodAjuste_25"
        Me.cmbCodAjuste_25.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_25.TabIndex = 5
        '
        'cmbCodAjuste_24
        '
        Me.cmbCodAjuste_24.Location = New System.Drawing.Point(654, 6)
        Me.cmbCodAjuste_24.Name = "cmbCodAjuste_24"
        Me.cmbCodAjuste_24.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_24.TabIndex = 6
        '
        'cmbCodAjuste_23
        '
        Me.cmbCodAjuste_23.Location = New System.Drawing.Point(6, 33)
        Me.cmbCodAjuste_23.Name = "cmbCodAjuste_23"
        Me.cmbCodAjuste_23.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_23.TabIndex = 7
        '
        'cmbCodAjuste_22
        '
        Me.cmbCodAjuste_22.Location = New System.Drawing.Point(214, 33)
        Me.cmbCodAjuste_22.Name = "cmbCodAjuste_22"
        Me.cmbCodAjuste_22.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_22.TabIndex = 8
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(422, 33)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(50, 13)
        Me.Label60.TabIndex = 9
        Me.Label60.Text = "Label60"
        '
        'cmbCodAjuste_21
        '
        Me.cmbCodAjuste_21.Location = New System.Drawing.Point(480, 33)
        Me.cmbCodAjuste_21.Name = "cmbCodAjuste_21"
        Me.cmbCodAjuste_21.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_21.TabIndex = 10
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(688, 33)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(50, 13)
        Me.Label61.TabIndex = 11
        Me.Label61.Text = "Label61"
        '
        'cmbCodAjuste_19
        '
        Me.cmbCodAjuste_19.Location = New System.Drawing.Point(6, 60)
        Me.cmbCodAjuste_19.Name = "cmbCodAjuste_19"
        Me.cmbCodAjuste_19.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_19.TabIndex = 12
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(214, 60)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(50, 13)
        Me.Label92.TabIndex = 13
        Me.Label92.Text = "Label92"
        '
        'cmbCodAjuste_18
        '
        Me.cmbCodAjuste_18.Location = New System.Drawing.Point(272, 60)
        Me.cmbCodAjuste_18.Name = "cmbCodAjuste_18"
        Me.cmbCodAjuste_18.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_18.TabIndex = 14
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(480, 60)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(50, 13)
        Me.Label91.TabIndex = 15
        Me.Label91.Text = "Label91"
        '
        'lblManifestacao
        '
        Me.lblManifestacao.AutoSize = True
        Me.lblManifestacao.Location = New System.Drawing.Point(6, 20)
        Me.lblManifestacao.Name = "lblManifestacao"
        Me.lblManifestacao.Size = New System.Drawing.Size(80, 13)
        Me.lblManifestacao.TabIndex = 0
        Me.lblManifestacao.Text = "Manifestacao"
        '
        'txtDescricaoCompleta_2
        '
        Me.txtDescricaoCompleta_2.Location = New System.Drawing.Point(538, 60)
        Me.txtDescricaoCompleta_2.Name = "txtDescricaoCompleta_2"
        Me.txtDescricaoCompleta_2.Size = New System.Drawing.Size(150, 20)
        Me.txtDescricaoCompleta_2.TabIndex = 16
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'btnAssocciaSAT
        '
        Me.btnAssocciaSAT.Name = "btnAssocciaSAT"
        Me.btnAssocciaSAT.Text = "Assoccia SAT"
        '
        'cmbCacularAjusteInventario
        '
        Me.cmbCacularAjusteInventario.Location = New System.Drawing.Point(6, 87)
        Me.cmbCacularAjusteInventario.Name = "cmbCacularAjusteInventario"
        Me.cmbCacularAjusteInventario.Size = New System.Drawing.Size(200, 21)
        Me.cmbCacularAjusteInventario.TabIndex = 17
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Location = New System.Drawing.Point(214, 87)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(56, 13)
        Me.Label112.TabIndex = 18
        Me.Label112.Text = "Label112"
        '
        'cmbCacularAjusteInventario2
        '
        Me.cmbCacularAjusteInventario2.Location = New System.Drawing.Point(278, 87)
        Me.cmbCacularAjusteInventario2.Name = "cmbCacularAjusteInventario2"
        Me.cmbCacularAjusteInventario2.Size = New System.Drawing.Size(200, 21)
        Me.cmbCacularAjusteInventario2.TabIndex = 19
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Location = New System.Drawing.Point(486, 87)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(56, 13)
        Me.Label113.TabIndex = 20
        Me.Label113.Text = "Label113"
        '
        'cmbCodAjuste_20
        '
        Me.cmbCodAjuste_20.Location = New System.Drawing.Point(550, 87)
        Me.cmbCodAjuste_20.Name = "cmbCodAjuste_20"
        Me.cmbCodAjuste_20.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_20.TabIndex = 21
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(758, 87)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(56, 13)
        Me.Label114.TabIndex = 22
        Me.Label114.Text = "Label114"
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Location = New System.Drawing.Point(6, 6)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(56, 13)
        Me.Label116.TabIndex = 0
        Me.Label116.Text = "Label116"
        '
        'cmbCodAjuste_28
        '
        Me.cmbCodAjuste_28.Location = New System.Drawing.Point(70, 6)
        Me.cmbCodAjuste_28.Name = "cmbCodAjuste_28"
        Me.cmbCodAjuste_28.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_28.TabIndex = 1
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Location = New System.Drawing.Point(278, 6)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(56, 13)
        Me.Label115.TabIndex = 2
        Me.Label115.Text = "Label115"
        '
        'cmbCodAjuste_27
        '
        Me.cmbCodAjuste_27.Location = New System.Drawing.Point(342, 6)
        Me.cmbCodAjuste_27.Name = "cmbCodAjuste_27"
        Me.cmbCodAjuste_27.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_27.TabIndex = 3
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Location = New System.Drawing.Point(550, 6)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(56, 13)
        Me.Label117.TabIndex = 4
        Me.Label117.Text = "Label117"
        '
        'cmbCodAjuste_29
        '
        Me.cmbCodAjuste_29.Location = New System.Drawing.Point(614, 6)
        Me.cmbCodAjuste_29.Name = "cmbCodAjuste_29"
        Me.cmbCodAjuste_29.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_29.TabIndex = 5
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.ChkIncluirSTLivroFiscal)
        Me.GroupBox13.Controls.Add(Me.LblIncluirSTLivroFiscal)
        Me.GroupBox13.Controls.Add(Me.btnCopiaRegraDePara)
        Me.GroupBox13.Controls.Add(Me.chkRegimeBenefEspICMS)
        Me.GroupBox13.Controls.Add(Me.Label96)
        Me.GroupBox13.Controls.Add(Me.Label97)
        Me.GroupBox13.Controls.Add(Me.txtDiasManifestNRealizadaInterEstadual)
        Me.GroupBox13.Controls.Add(Me.Label98)
        Me.GroupBox13.Controls.Add(Me.txtDiasManifestNRealizadaEstadual)
        Me.GroupBox13.Controls.Add(Me.chkBloqueiaSemGNRE)
        Me.GroupBox13.Controls.Add(Me.chkBloqueiaProdutorRural)
        Me.GroupBox13.Controls.Add(Me.txtChaveConsultaSATSefaz)
        Me.GroupBox13.Controls.Add(Me.Label100)
        Me.GroupBox13.Controls.Add(Me.cmbRegraConversaoCadProdutosSaida)
        Me.GroupBox13.Controls.Add(Me.Label102)
        Me.GroupBox13.Location = New System.Drawing.Point(6, 114)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(880, 106)
        Me.GroupBox13.TabIndex = 23
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "GroupBox13"
        '
        'ChkIncluirSTLivroFiscal
        '
        Me.ChkIncluirSTLivroFiscal.AutoSize = True
        Me.ChkIncluirSTLivroFiscal.Location = New System.Drawing.Point(6, 20)
        Me.ChkIncluirSTLivroFiscal.Name = "ChkIncluirSTLivroFiscal"
        Me.ChkIncluirSTLivroFiscal.Size = New System.Drawing.Size(158, 17)
        Me.ChkIncluirSTLivroFiscal.TabIndex = 0
        Me.ChkIncluirSTLivroFiscal.Text = "Incluir STLivro Fiscal"
        Me.ChkIncluirSTLivroFiscal.UseVisualStyleBackColor = True
        '
        'LblIncluirSTLivroFiscal
        '
        Me.LblIncluirSTLivroFiscal.AutoSize = True
        Me.LblIncluirSTLivroFiscal.Location = New System.Drawing.Point(172, 20)
        Me.LblIncluirSTLivroFiscal.Name = "LblIncluirSTLivroFiscal"
        Me.LblIncluirSTLivroFiscal.Size = New System.Drawing.Size(140, 13)
        Me.LblIncluirSTLivroFiscal.TabIndex = 1
        Me.LblIncluirSTLivroFiscal.Text = "Incluir STLivro Fiscal"
        '
        'btnCopiaRegraDePara
        '
        Me.btnCopiaRegraDePara.Location = New System.Drawing.Point(320, 20)
        Me.btnCopiaRegraDePara.Name = "btnCopiaRegraDePara"
        Me.btnCopiaRegraDePara.Size = New System.Drawing.Size(90, 23)
        Me.btnCopiaRegraDePara.TabIndex = 2
        Me.btnCopiaRegraDePara.Text = "Copia Regra De Para"
        Me.btnCopiaRegraDePara.UseVisualStyleBackColor = True
        '
        'chkRegimeBenefEspICMS
        '
        Me.chkRegimeBenefEspICMS.AutoSize = True
        Me.chkRegimeBenefEspICMS.Location = New System.Drawing.Point(418, 20)
        Me.chkRegimeBenefEspICMS.Name = "chkRegimeBenefEspICMS"
        Me.chkRegimeBenefEspICMS.Size = New System.Drawing.Size(152, 17)
        Me.chkRegimeBenefEspICMS.TabIndex = 3
        Me.chkRegimeBenefEspICMS.Text = "Regime Benef Esp ICMS"
        Me.chkRegimeBenefEspICMS.UseVisualStyleBackColor = True
        '
        'chkManifestacao
        '
        Me.chkManifestacao.AutoSize = True
        Me.chkManifestacao.Location = New System.Drawing.Point(6, 39)
        Me.chkManifestacao.Name = "chkManifestacao"
        Me.chkManifestacao.Size = New System.Drawing.Size(512, 17)
        Me.chkManifestacao.TabIndex = 1
        Me.chkManifestacao.Text = "Permitir efetuar Manifestação do Destinatário para obter os seguintes benefícios:"
        Me.chkManifestacao.UseVisualStyleBackColor = True
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(6, 62)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(50, 13)
        Me.Label59.TabIndex = 2
        Me.Label59.Text = "Label59"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(64, 62)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(50, 13)
        Me.Label95.TabIndex = 3
        Me.Label95.Text = "Label95"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(122, 62)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(50, 13)
        Me.Label94.TabIndex = 4
        Me.Label94.Text = "Label94"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(180, 62)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(50, 13)
        Me.Label90.TabIndex = 5
        Me.Label90.Text = "Label90"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(578, 20)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(50, 13)
        Me.Label96.TabIndex = 4
        Me.Label96.Text = "Label96"
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(636, 20)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(50, 13)
        Me.Label97.TabIndex = 5
        Me.Label97.Text = "Label97"
        '
        'txtDiasManifestNRealizadaInterEstadual
        '
        Me.txtDiasManifestNRealizadaInterEstadual.Location = New System.Drawing.Point(694, 20)
        Me.txtDiasManifestNRealizadaInterEstadual.Name = "txtDiasManifestNRealizadaInterEstadual"
        Me.txtDiasManifestNRealizadaInterEstadual.Size = New System.Drawing.Size(150, 20)
        Me.txtDiasManifestNRealizadaInterEstadual.TabIndex = 6
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(6, 49)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(50, 13)
        Me.Label98.TabIndex = 7
        Me.Label98.Text = "Label98"
        '
        'txtDiasManifestNRealizadaEstadual
        '
        Me.txtDiasManifestNRealizadaEstadual.Location = New System.Drawing.Point(64, 49)
        Me.txtDiasManifestNRealizadaEstadual.Name = "txtDiasManifestNRealizadaEstadual"
        Me.txtDiasManifestNRealizadaEstadual.Size = New System.Drawing.Size(150, 20)
        Me.txtDiasManifestNRealizadaEstadual.TabIndex = 8
        '
        'chkBloqueiaSemGNRE
        '
        Me.chkBloqueiaSemGNRE.AutoSize = True
        Me.chkBloqueiaSemGNRE.Location = New System.Drawing.Point(222, 49)
        Me.chkBloqueiaSemGNRE.Name = "chkBloqueiaSemGNRE"
        Me.chkBloqueiaSemGNRE.Size = New System.Drawing.Size(128, 17)
        Me.chkBloqueiaSemGNRE.TabIndex = 9
        Me.chkBloqueiaSemGNRE.Text = "Bloqueia Sem GNRE"
        Me.chkBloqueiaSemGNRE.UseVisualStyleBackColor = True
        '
        'chkBloqueiaProdutorRural
        '
        Me.chkBloqueiaProdutorRural.AutoSize = True
        Me.chkBloqueiaProdutorRural.Location = New System.Drawing.Point(358, 49)
        Me.chkBloqueiaProdutorRural.Name = "chkBloqueiaProdutorRural"
        Me.chkBloqueiaProdutorRural.Size = New System.Drawing.Size(164, 17)
        Me.chkBloqueiaProdutorRural.TabIndex = 10
        Me.chkBloqueiaProdutorRural.Text = "Bloqueia Produtor Rural"
        Me.chkBloqueiaProdutorRural.UseVisualStyleBackColor = True
        '
        'txtChaveConsultaSATSefaz
        '
        Me.txtChaveConsultaSATSefaz.Location = New System.Drawing.Point(530, 49)
        Me.txtChaveConsultaSATSefaz.Name = "txtChaveConsultaSATSefaz"
        Me.txtChaveConsultaSATSefaz.Size = New System.Drawing.Size(150, 20)
        Me.txtChaveConsultaSATSefaz.TabIndex = 11
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(6, 75)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(356, 13)
        Me.Label100.TabIndex = 12
        Me.Label100.Text = "Chave de Segurança da SEFAZ para Download de Chaves do SAT"
        '
        'cmbRegraConversaoCadProdutosSaida
        '
        Me.cmbRegraConversaoCadProdutosSaida.Location = New System.Drawing.Point(370, 75)
        Me.cmbRegraConversaoCadProdutosSaida.Name = "cmbRegraConversaoCadProdutosSaida"
        Me.cmbRegraConversaoCadProdutosSaida.Size = New System.Drawing.Size(200, 21)
        Me.cmbRegraConversaoCadProdutosSaida.TabIndex = 13
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(578, 75)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(56, 13)
        Me.Label102.TabIndex = 14
        Me.Label102.Text = "Label102"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Label116)
        Me.TabPage7.Controls.Add(Me.cmbCodAjuste_28)
        Me.TabPage7.Controls.Add(Me.Label115)
        Me.TabPage7.Controls.Add(Me.cmbCodAjuste_27)
        Me.TabPage7.Controls.Add(Me.Label117)
        Me.TabPage7.Controls.Add(Me.cmbCodAjuste_29)
        Me.TabPage7.Controls.Add(Me.Label103)
        Me.TabPage7.Controls.Add(Me.cmbCodAjuste_30)
        Me.TabPage7.Controls.Add(Me.chkImportarAutomaticoNoErroValidacao)
        Me.TabPage7.Controls.Add(Me.Label104)
        Me.TabPage7.Controls.Add(Me.cmbCodAjuste_31)
        Me.TabPage7.Controls.Add(Me.Label108)
        Me.TabPage7.Controls.Add(Me.cmbCodAjuste_35)
        Me.TabPage7.Controls.Add(Me.Label107)
        Me.TabPage7.Controls.Add(Me.cmbCodAjuste_34)
        Me.TabPage7.Controls.Add(Me.Label106)
        Me.TabPage7.Controls.Add(Me.cmbCodAjuste_33)
        Me.TabPage7.Controls.Add(Me.Label105)
        Me.TabPage7.Controls.Add(Me.cmbCodAjuste_32)
        Me.TabPage7.Controls.Add(Me.chkRegimeEspecialICMS2)
        Me.TabPage7.Controls.Add(Me.Label118)
        Me.TabPage7.Controls.Add(Me.cmbCodAjuste_36)
        Me.TabPage7.Controls.Add(Me.txtDescricaoCompleta_3)
        Me.TabPage7.Controls.Add(Me.chkBloqueiaSemReferenciada)
        Me.TabPage7.Controls.Add(Me.Label119)
        Me.TabPage7.Controls.Add(Me.txtDataRegimeEspecialICMS2)
        Me.TabPage7.Controls.Add(Me.Label122)
        Me.TabPage7.Controls.Add(Me.txtCodigoGenericoCTEOS)
        Me.TabPage7.Controls.Add(Me.Label121)
        Me.TabPage7.Controls.Add(Me.GroupBox10)
        Me.TabPage7.Controls.Add(Me.cmbCodAjuste_37)
        Me.TabPage7.Controls.Add(Me.Label124)
        Me.TabPage7.Controls.Add(Me.GroupBox11)
        Me.TabPage7.Controls.Add(Me.GroupBox12)
        Me.TabPage7.Controls.Add(Me.cmbCodAjuste_39)
        Me.TabPage7.Controls.Add(Me.Label128)
        Me.TabPage7.Controls.Add(Me.cmbCodAjuste_38)
        Me.TabPage7.Controls.Add(Me.Label127)
        Me.TabPage7.Controls.Add(Me.GroupBox15)
        Me.TabPage7.Controls.Add(Me.GroupBox4)
        Me.TabPage7.Controls.Add(Me.gpCIAP)
        Me.TabPage7.Controls.Add(Me.gpRegimeEspecialICMS)
        Me.TabPage7.Controls.Add(Me.GroupBox17)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(892, 394)
        Me.TabPage7.TabIndex = 4
        Me.TabPage7.Text = "Cód. Ajuste 3"
        Me.TabPage7.UseVisualStyleBackColor = True
        Me.TabPage7.AutoScroll = True
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(822, 6)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(56, 13)
        Me.Label103.TabIndex = 6
        Me.Label103.Text = "Label103"
        '
        'cmbCodAjuste_30
        '
        Me.cmbCodAjuste_30.Location = New System.Drawing.Point(6, 33)
        Me.cmbCodAjuste_30.Name = "cmbCodAjuste_30"
        Me.cmbCodAjuste_30.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_30.TabIndex = 7
        '
        'chkImportarAutomaticoNoErroValidacao
        '
        Me.chkImportarAutomaticoNoErroValidacao.AutoSize = True
        Me.chkImportarAutomaticoNoErroValidacao.Location = New System.Drawing.Point(214, 33)
        Me.chkImportarAutomaticoNoErroValidacao.Name = "chkImportarAutomaticoNoErroValidacao"
        Me.chkImportarAutomaticoNoErroValidacao.Size = New System.Drawing.Size(248, 17)
        Me.chkImportarAutomaticoNoErroValidacao.TabIndex = 8
        Me.chkImportarAutomaticoNoErroValidacao.Text = "Importar Automatico No Erro Validacao"
        Me.chkImportarAutomaticoNoErroValidacao.UseVisualStyleBackColor = True
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(470, 33)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(56, 13)
        Me.Label104.TabIndex = 9
        Me.Label104.Text = "Label104"
        '
        'cmbCodAjuste_31
        '
        Me.cmbCodAjuste_31.Location = New System.Drawing.Point(534, 33)
        Me.cmbCodAjuste_31.Name = "cmbCodAjuste_31"
        Me.cmbCodAjuste_31.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_31.TabIndex = 10
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.AbaSefaz)
        Me.TabControl1.Controls.Add(Me.AbaSefaz2)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Location = New System.Drawing.Point(6, 339)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(900, 420)
        Me.TabControl1.TabIndex = 9
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(742, 33)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(56, 13)
        Me.Label108.TabIndex = 11
        Me.Label108.Text = "Label108"
        '
        'cmbCodAjuste_35
        '
        Me.cmbCodAjuste_35.Location = New System.Drawing.Point(6, 60)
        Me.cmbCodAjuste_35.Name = "cmbCodAjuste_35"
        Me.cmbCodAjuste_35.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_35.TabIndex = 12
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(214, 60)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(56, 13)
        Me.Label107.TabIndex = 13
        Me.Label107.Text = "Label107"
        '
        'cmbCodAjuste_34
        '
        Me.cmbCodAjuste_34.Location = New System.Drawing.Point(278, 60)
        Me.cmbCodAjuste_34.Name = "cmbCodAjuste_34"
        Me.cmbCodAjuste_34.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_34.TabIndex = 14
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(486, 60)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(56, 13)
        Me.Label106.TabIndex = 15
        Me.Label106.Text = "Label106"
        '
        'cmbCodAjuste_33
        '
        Me.cmbCodAjuste_33.Location = New System.Drawing.Point(550, 60)
        Me.cmbCodAjuste_33.Name = "cmbCodAjuste_33"
        Me.cmbCodAjuste_33.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_33.TabIndex = 16
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(758, 60)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(56, 13)
        Me.Label105.TabIndex = 17
        Me.Label105.Text = "Label105"
        '
        'cmbCodAjuste_32
        '
        Me.cmbCodAjuste_32.Location = New System.Drawing.Point(6, 87)
        Me.cmbCodAjuste_32.Name = "cmbCodAjuste_32"
        Me.cmbCodAjuste_32.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_32.TabIndex = 18
        '
        'chkRegimeEspecialICMS2
        '
        Me.chkRegimeEspecialICMS2.AutoSize = True
        Me.chkRegimeEspecialICMS2.Location = New System.Drawing.Point(214, 87)
        Me.chkRegimeEspecialICMS2.Name = "chkRegimeEspecialICMS2"
        Me.chkRegimeEspecialICMS2.Size = New System.Drawing.Size(152, 17)
        Me.chkRegimeEspecialICMS2.TabIndex = 19
        Me.chkRegimeEspecialICMS2.Text = "Regime Especial ICMS2"
        Me.chkRegimeEspecialICMS2.UseVisualStyleBackColor = True
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Location = New System.Drawing.Point(374, 87)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(56, 13)
        Me.Label118.TabIndex = 20
        Me.Label118.Text = "Label118"
        '
        'cmbCodAjuste_36
        '
        Me.cmbCodAjuste_36.Location = New System.Drawing.Point(438, 87)
        Me.cmbCodAjuste_36.Name = "cmbCodAjuste_36"
        Me.cmbCodAjuste_36.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_36.TabIndex = 21
        '
        'txtDescricaoCompleta_3
        '
        Me.txtDescricaoCompleta_3.Location = New System.Drawing.Point(646, 87)
        Me.txtDescricaoCompleta_3.Name = "txtDescricaoCompleta_3"
        Me.txtDescricaoCompleta_3.Size = New System.Drawing.Size(150, 20)
        Me.txtDescricaoCompleta_3.TabIndex = 22
        '
        'chkBloqueiaSemReferenciada
        '
        Me.chkBloqueiaSemReferenciada.AutoSize = True
        Me.chkBloqueiaSemReferenciada.Location = New System.Drawing.Point(6, 114)
        Me.chkBloqueiaSemReferenciada.Name = "chkBloqueiaSemReferenciada"
        Me.chkBloqueiaSemReferenciada.Size = New System.Drawing.Size(176, 17)
        Me.chkBloqueiaSemReferenciada.TabIndex = 23
        Me.chkBloqueiaSemReferenciada.Text = "Bloqueia Sem Referenciada"
        Me.chkBloqueiaSemReferenciada.UseVisualStyleBackColor = True
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Location = New System.Drawing.Point(190, 114)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(56, 13)
        Me.Label119.TabIndex = 24
        Me.Label119.Text = "Label119"
        '
        'txtDataRegimeEspecialICMS2
        '
        Me.txtDataRegimeEspecialICMS2.Location = New System.Drawing.Point(254, 114)
        Me.txtDataRegimeEspecialICMS2.Name = "txtDataRegimeEspecialICMS2"
        Me.txtDataRegimeEspecialICMS2.Size = New System.Drawing.Size(80, 20)
        Me.txtDataRegimeEspecialICMS2.TabIndex = 25
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Location = New System.Drawing.Point(342, 114)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(56, 13)
        Me.Label122.TabIndex = 26
        Me.Label122.Text = "Label122"
        '
        'txtCodigoGenericoCTEOS
        '
        Me.txtCodigoGenericoCTEOS.Location = New System.Drawing.Point(406, 114)
        Me.txtCodigoGenericoCTEOS.Name = "txtCodigoGenericoCTEOS"
        Me.txtCodigoGenericoCTEOS.Size = New System.Drawing.Size(150, 20)
        Me.txtCodigoGenericoCTEOS.TabIndex = 27
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Location = New System.Drawing.Point(564, 114)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(56, 13)
        Me.Label121.TabIndex = 28
        Me.Label121.Text = "Label121"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label123)
        Me.GroupBox10.Controls.Add(Me.txtCodigoGenericoNFServicoContratado)
        Me.GroupBox10.Controls.Add(Me.chkIntervencaoCSTProduto)
        Me.GroupBox10.Location = New System.Drawing.Point(6, 140)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(440, 50)
        Me.GroupBox10.TabIndex = 29
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "GroupBox10"
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Location = New System.Drawing.Point(6, 20)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(56, 13)
        Me.Label123.TabIndex = 0
        Me.Label123.Text = "Label123"
        '
        'txtCodigoGenericoNFServicoContratado
        '
        Me.txtCodigoGenericoNFServicoContratado.Location = New System.Drawing.Point(70, 20)
        Me.txtCodigoGenericoNFServicoContratado.Name = "txtCodigoGenericoNFServicoContratado"
        Me.txtCodigoGenericoNFServicoContratado.Size = New System.Drawing.Size(150, 20)
        Me.txtCodigoGenericoNFServicoContratado.TabIndex = 1
        '
        'cmbCodAjuste_37
        '
        Me.cmbCodAjuste_37.Location = New System.Drawing.Point(454, 140)
        Me.cmbCodAjuste_37.Name = "cmbCodAjuste_37"
        Me.cmbCodAjuste_37.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_37.TabIndex = 30
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(662, 140)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(56, 13)
        Me.Label124.TabIndex = 31
        Me.Label124.Text = "Label124"
        '
        'chkIntervencaoCSTProduto
        '
        Me.chkIntervencaoCSTProduto.AutoSize = True
        Me.chkIntervencaoCSTProduto.Location = New System.Drawing.Point(228, 20)
        Me.chkIntervencaoCSTProduto.Name = "chkIntervencaoCSTProduto"
        Me.chkIntervencaoCSTProduto.Size = New System.Drawing.Size(158, 17)
        Me.chkIntervencaoCSTProduto.TabIndex = 2
        Me.chkIntervencaoCSTProduto.Text = "Intervencao CSTProduto"
        Me.chkIntervencaoCSTProduto.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.cmbPermiteCalculoInventario)
        Me.GroupBox11.Controls.Add(Me.Label125)
        Me.GroupBox11.Location = New System.Drawing.Point(6, 196)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(440, 51)
        Me.GroupBox11.TabIndex = 32
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "GroupBox11"
        '
        'cmbPermiteCalculoInventario
        '
        Me.cmbPermiteCalculoInventario.Location = New System.Drawing.Point(6, 20)
        Me.cmbPermiteCalculoInventario.Name = "cmbPermiteCalculoInventario"
        Me.cmbPermiteCalculoInventario.Size = New System.Drawing.Size(200, 21)
        Me.cmbPermiteCalculoInventario.TabIndex = 0
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Location = New System.Drawing.Point(214, 20)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(56, 13)
        Me.Label125.TabIndex = 1
        Me.Label125.Text = "Label125"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.txtCContabilInventario)
        Me.GroupBox12.Controls.Add(Me.Label126)
        Me.GroupBox12.Controls.Add(Me.ChkRegraCestaBasicaRJ)
        Me.GroupBox12.Controls.Add(Me.chkIgnoraRegraImportacao)
        Me.GroupBox12.Controls.Add(Me.chkGeraCreditoCombustivel)
        Me.GroupBox12.Controls.Add(Me.chkCentralizaValores)
        Me.GroupBox12.Controls.Add(Me.ckbRelacionarProdutosNaoCadastrados)
        Me.GroupBox12.Controls.Add(Me.ckbImportarNotasBarradasProxDiaUtil)
        Me.GroupBox12.Location = New System.Drawing.Point(6, 253)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(440, 119)
        Me.GroupBox12.TabIndex = 33
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "GroupBox12"
        '
        'txtCContabilInventario
        '
        Me.txtCContabilInventario.Location = New System.Drawing.Point(6, 20)
        Me.txtCContabilInventario.Name = "txtCContabilInventario"
        Me.txtCContabilInventario.Size = New System.Drawing.Size(150, 20)
        Me.txtCContabilInventario.TabIndex = 0
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Location = New System.Drawing.Point(164, 20)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(56, 13)
        Me.Label126.TabIndex = 1
        Me.Label126.Text = "Label126"
        '
        'ChkRegraCestaBasicaRJ
        '
        Me.ChkRegraCestaBasicaRJ.AutoSize = True
        Me.ChkRegraCestaBasicaRJ.Location = New System.Drawing.Point(228, 20)
        Me.ChkRegraCestaBasicaRJ.Name = "ChkRegraCestaBasicaRJ"
        Me.ChkRegraCestaBasicaRJ.Size = New System.Drawing.Size(152, 17)
        Me.ChkRegraCestaBasicaRJ.TabIndex = 2
        Me.ChkRegraCestaBasicaRJ.Text = "Regra Cesta Basica RJ"
        Me.ChkRegraCestaBasicaRJ.UseVisualStyleBackColor = True
        '
        'btnBuscaCEP
        '
        Me.btnBuscaCEP.Location = New System.Drawing.Point(166, 127)
        Me.btnBuscaCEP.Name = "btnBuscaCEP"
        Me.btnBuscaCEP.Size = New System.Drawing.Size(90, 23)
        Me.btnBuscaCEP.TabIndex = 2
        Me.btnBuscaCEP.Text = "Busca CEP"
        Me.btnBuscaCEP.UseVisualStyleBackColor = True
        '
        'cmbCodAjuste_39
        '
        Me.cmbCodAjuste_39.Location = New System.Drawing.Point(454, 253)
        Me.cmbCodAjuste_39.Name = "cmbCodAjuste_39"
        Me.cmbCodAjuste_39.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_39.TabIndex = 34
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Location = New System.Drawing.Point(662, 253)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(56, 13)
        Me.Label128.TabIndex = 35
        Me.Label128.Text = "Label128"
        '
        'cmbCodAjuste_38
        '
        Me.cmbCodAjuste_38.Location = New System.Drawing.Point(6, 378)
        Me.cmbCodAjuste_38.Name = "cmbCodAjuste_38"
        Me.cmbCodAjuste_38.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_38.TabIndex = 36
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Location = New System.Drawing.Point(214, 378)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(56, 13)
        Me.Label127.TabIndex = 37
        Me.Label127.Text = "Label127"
        '
        'chkIgnoraRegraImportacao
        '
        Me.chkIgnoraRegraImportacao.AutoSize = True
        Me.chkIgnoraRegraImportacao.Location = New System.Drawing.Point(6, 46)
        Me.chkIgnoraRegraImportacao.Name = "chkIgnoraRegraImportacao"
        Me.chkIgnoraRegraImportacao.Size = New System.Drawing.Size(164, 17)
        Me.chkIgnoraRegraImportacao.TabIndex = 3
        Me.chkIgnoraRegraImportacao.Text = "Ignora Regra Importacao"
        Me.chkIgnoraRegraImportacao.UseVisualStyleBackColor = True
        '
        'chkGeraCreditoCombustivel
        '
        Me.chkGeraCreditoCombustivel.AutoSize = True
        Me.chkGeraCreditoCombustivel.Location = New System.Drawing.Point(178, 46)
        Me.chkGeraCreditoCombustivel.Name = "chkGeraCreditoCombustivel"
        Me.chkGeraCreditoCombustivel.Size = New System.Drawing.Size(170, 17)
        Me.chkGeraCreditoCombustivel.TabIndex = 4
        Me.chkGeraCreditoCombustivel.Text = "Gera Credito Combustivel"
        Me.chkGeraCreditoCombustivel.UseVisualStyleBackColor = True
        '
        'cmbBuscaCX
        '
        Me.cmbBuscaCX.Name = "cmbBuscaCX"
        Me.cmbBuscaCX.Size = New System.Drawing.Size(200, 25)
        '
        'chkCentralizaValores
        '
        Me.chkCentralizaValores.AutoSize = True
        Me.chkCentralizaValores.Location = New System.Drawing.Point(6, 69)
        Me.chkCentralizaValores.Name = "chkCentralizaValores"
        Me.chkCentralizaValores.Size = New System.Drawing.Size(134, 17)
        Me.chkCentralizaValores.TabIndex = 5
        Me.chkCentralizaValores.Text = "Centraliza Valores"
        Me.chkCentralizaValores.UseVisualStyleBackColor = True
        '
        'ckbRelacionarProdutosNaoCadastrados
        '
        Me.ckbRelacionarProdutosNaoCadastrados.AutoSize = True
        Me.ckbRelacionarProdutosNaoCadastrados.Location = New System.Drawing.Point(148, 69)
        Me.ckbRelacionarProdutosNaoCadastrados.Name = "ckbRelacionarProdutosNaoCadastrados"
        Me.ckbRelacionarProdutosNaoCadastrados.Size = New System.Drawing.Size(236, 17)
        Me.ckbRelacionarProdutosNaoCadastrados.TabIndex = 6
        Me.ckbRelacionarProdutosNaoCadastrados.Text = "Relacionar Produtos Nao Cadastrados"
        Me.ckbRelacionarProdutosNaoCadastrados.UseVisualStyleBackColor = True
        '
        'ckbImportarNotasBarradasProxDiaUtil
        '
        Me.ckbImportarNotasBarradasProxDiaUtil.AutoSize = True
        Me.ckbImportarNotasBarradasProxDiaUtil.Location = New System.Drawing.Point(6, 92)
        Me.ckbImportarNotasBarradasProxDiaUtil.Name = "ckbImportarNotasBarradasProxDiaUtil"
        Me.ckbImportarNotasBarradasProxDiaUtil.Size = New System.Drawing.Size(248, 17)
        Me.ckbImportarNotasBarradasProxDiaUtil.TabIndex = 7
        Me.ckbImportarNotasBarradasProxDiaUtil.Text = "Importar Notas Barradas Prox Dia Util"
        Me.ckbImportarNotasBarradasProxDiaUtil.UseVisualStyleBackColor = True
        '
        'pnlManifAutomatica
        '
        Me.pnlManifAutomatica.Controls.Add(Me.lblManifestacao)
        Me.pnlManifAutomatica.Controls.Add(Me.chkManifestacao)
        Me.pnlManifAutomatica.Controls.Add(Me.Label59)
        Me.pnlManifAutomatica.Controls.Add(Me.Label95)
        Me.pnlManifAutomatica.Controls.Add(Me.Label94)
        Me.pnlManifAutomatica.Controls.Add(Me.Label90)
        Me.pnlManifAutomatica.Location = New System.Drawing.Point(6, 113)
        Me.pnlManifAutomatica.Name = "pnlManifAutomatica"
        Me.pnlManifAutomatica.Size = New System.Drawing.Size(440, 85)
        Me.pnlManifAutomatica.TabIndex = 6
        Me.pnlManifAutomatica.TabStop = False
        Me.pnlManifAutomatica.Text = "Manif Automatica"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label43)
        Me.GroupBox15.Controls.Add(Me.Label29)
        Me.GroupBox15.Controls.Add(Me.Label55)
        Me.GroupBox15.Controls.Add(Me.txtVigenciaFinalCreditoOutorgado)
        Me.GroupBox15.Controls.Add(Me.Label99)
        Me.GroupBox15.Controls.Add(Me.chkCreditoOutorgado)
        Me.GroupBox15.Controls.Add(Me.txtVigenciaInicialCreditoOutorgado)
        Me.GroupBox15.Controls.Add(Me.Label130)
        Me.GroupBox15.Controls.Add(Me.txtVigenciaInicialLimiteCredito)
        Me.GroupBox15.Controls.Add(Me.txtVigenciaFinalLimiteCredito)
        Me.GroupBox15.Controls.Add(Me.Label131)
        Me.GroupBox15.Controls.Add(Me.Label132)
        Me.GroupBox15.Controls.Add(Me.chkLimiteCredito)
        Me.GroupBox15.Controls.Add(Me.chkIncluirIPISTLivroFiscalRJ)
        Me.GroupBox15.Controls.Add(Me.chkAjusteUnidC220)
        Me.GroupBox15.Controls.Add(Me.chkRevalidarNotasJaImportadasTSPED)
        Me.GroupBox15.Location = New System.Drawing.Point(6, 405)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(880, 73)
        Me.GroupBox15.TabIndex = 38
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "GroupBox15"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(6, 20)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(50, 13)
        Me.Label43.TabIndex = 0
        Me.Label43.Text = "Label43"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(64, 20)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(50, 13)
        Me.Label29.TabIndex = 1
        Me.Label29.Text = "Label29"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(122, 20)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(50, 13)
        Me.Label55.TabIndex = 2
        Me.Label55.Text = "Label55"
        '
        'txtVigenciaFinalCreditoOutorgado
        '
        Me.txtVigenciaFinalCreditoOutorgado.Location = New System.Drawing.Point(180, 20)
        Me.txtVigenciaFinalCreditoOutorgado.Name = "txtVigenciaFinalCreditoOutorgado"
        Me.txtVigenciaFinalCreditoOutorgado.Size = New System.Drawing.Size(80, 20)
        Me.txtVigenciaFinalCreditoOutorgado.TabIndex = 3
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(268, 20)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(50, 13)
        Me.Label99.TabIndex = 4
        Me.Label99.Text = "Label99"
        '
        'chkCreditoOutorgado
        '
        Me.chkCreditoOutorgado.AutoSize = True
        Me.chkCreditoOutorgado.Location = New System.Drawing.Point(326, 20)
        Me.chkCreditoOutorgado.Name = "chkCreditoOutorgado"
        Me.chkCreditoOutorgado.Size = New System.Drawing.Size(128, 17)
        Me.chkCreditoOutorgado.TabIndex = 5
        Me.chkCreditoOutorgado.Text = "Credito Outorgado"
        Me.chkCreditoOutorgado.UseVisualStyleBackColor = True
        '
        'txtVigenciaInicialCreditoOutorgado
        '
        Me.txtVigenciaInicialCreditoOutorgado.Location = New System.Drawing.Point(462, 20)
        Me.txtVigenciaInicialCreditoOutorgado.Name = "txtVigenciaInicialCreditoOutorgado"
        Me.txtVigenciaInicialCreditoOutorgado.Size = New System.Drawing.Size(80, 20)
        Me.txtVigenciaInicialCreditoOutorgado.TabIndex = 6
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Location = New System.Drawing.Point(550, 20)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(56, 13)
        Me.Label130.TabIndex = 7
        Me.Label130.Text = "Label130"
        '
        'txtVigenciaInicialLimiteCredito
        '
        Me.txtVigenciaInicialLimiteCredito.Location = New System.Drawing.Point(614, 20)
        Me.txtVigenciaInicialLimiteCredito.Name = "txtVigenciaInicialLimiteCredito"
        Me.txtVigenciaInicialLimiteCredito.Size = New System.Drawing.Size(80, 20)
        Me.txtVigenciaInicialLimiteCredito.TabIndex = 8
        '
        'txtVigenciaFinalLimiteCredito
        '
        Me.txtVigenciaFinalLimiteCredito.Location = New System.Drawing.Point(702, 20)
        Me.txtVigenciaFinalLimiteCredito.Name = "txtVigenciaFinalLimiteCredito"
        Me.txtVigenciaFinalLimiteCredito.Size = New System.Drawing.Size(80, 20)
        Me.txtVigenciaFinalLimiteCredito.TabIndex = 9
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Location = New System.Drawing.Point(790, 20)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(56, 13)
        Me.Label131.TabIndex = 10
        Me.Label131.Text = "Label131"
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Location = New System.Drawing.Point(6, 46)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(56, 13)
        Me.Label132.TabIndex = 11
        Me.Label132.Text = "Label132"
        '
        'chkLimiteCredito
        '
        Me.chkLimiteCredito.AutoSize = True
        Me.chkLimiteCredito.Location = New System.Drawing.Point(70, 46)
        Me.chkLimiteCredito.Name = "chkLimiteCredito"
        Me.chkLimiteCredito.Size = New System.Drawing.Size(110, 17)
        Me.chkLimiteCredito.TabIndex = 12
        Me.chkLimiteCredito.Text = "Limite Credito"
        Me.chkLimiteCredito.UseVisualStyleBackColor = True
        '
        'chkIncluirIPISTLivroFiscalRJ
        '
        Me.chkIncluirIPISTLivroFiscalRJ.AutoSize = True
        Me.chkIncluirIPISTLivroFiscalRJ.Location = New System.Drawing.Point(188, 46)
        Me.chkIncluirIPISTLivroFiscalRJ.Name = "chkIncluirIPISTLivroFiscalRJ"
        Me.chkIncluirIPISTLivroFiscalRJ.Size = New System.Drawing.Size(194, 17)
        Me.chkIncluirIPISTLivroFiscalRJ.TabIndex = 13
        Me.chkIncluirIPISTLivroFiscalRJ.Text = "Incluir IPISTLivro Fiscal RJ"
        Me.chkIncluirIPISTLivroFiscalRJ.UseVisualStyleBackColor = True
        '
        'chkAjusteUnidC220
        '
        Me.chkAjusteUnidC220.AutoSize = True
        Me.chkAjusteUnidC220.Location = New System.Drawing.Point(390, 46)
        Me.chkAjusteUnidC220.Name = "chkAjusteUnidC220"
        Me.chkAjusteUnidC220.Size = New System.Drawing.Size(122, 17)
        Me.chkAjusteUnidC220.TabIndex = 14
        Me.chkAjusteUnidC220.Text = "Ajuste Unid C220"
        Me.chkAjusteUnidC220.UseVisualStyleBackColor = True
        '
        'chkRevalidarNotasJaImportadasTSPED
        '
        Me.chkRevalidarNotasJaImportadasTSPED.AutoSize = True
        Me.chkRevalidarNotasJaImportadasTSPED.Location = New System.Drawing.Point(520, 46)
        Me.chkRevalidarNotasJaImportadasTSPED.Name = "chkRevalidarNotasJaImportadasTSPED"
        Me.chkRevalidarNotasJaImportadasTSPED.Size = New System.Drawing.Size(236, 17)
        Me.chkRevalidarNotasJaImportadasTSPED.TabIndex = 15
        Me.chkRevalidarNotasJaImportadasTSPED.Text = "Revalidar Notas Ja Importadas TSPED"
        Me.chkRevalidarNotasJaImportadasTSPED.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtCodigoContribuinte)
        Me.GroupBox4.Controls.Add(Me.Label41)
        Me.GroupBox4.Controls.Add(Me.txtCodigoUsuario)
        Me.GroupBox4.Controls.Add(Me.Label40)
        Me.GroupBox4.Controls.Add(Me.txtEMailResponsavel)
        Me.GroupBox4.Controls.Add(Me.Label133)
        Me.GroupBox4.Controls.Add(Me.txtNomeResponsavel)
        Me.GroupBox4.Controls.Add(Me.Label42)
        Me.GroupBox4.Controls.Add(Me.txtCpfResponsavel)
        Me.GroupBox4.Controls.Add(Me.Label44)
        Me.GroupBox4.Controls.Add(Me.chkLiminarEnergia)
        Me.GroupBox4.Controls.Add(Me.chkIgnorarZerosEsquerdaCodigoProduto)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 484)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(880, 76)
        Me.GroupBox4.TabIndex = 39
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "GroupBox4"
        '
        'txtCodigoContribuinte
        '
        Me.txtCodigoContribuinte.Location = New System.Drawing.Point(6, 20)
        Me.txtCodigoContribuinte.Name = "txtCodigoContribuinte"
        Me.txtCodigoContribuinte.Size = New System.Drawing.Size(150, 20)
        Me.txtCodigoContribuinte.TabIndex = 0
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(164, 20)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(50, 13)
        Me.Label41.TabIndex = 1
        Me.Label41.Text = "Label41"
        '
        'txtCodigoUsuario
        '
        Me.txtCodigoUsuario.Location = New System.Drawing.Point(222, 20)
        Me.txtCodigoUsuario.Name = "txtCodigoUsuario"
        Me.txtCodigoUsuario.Size = New System.Drawing.Size(150, 20)
        Me.txtCodigoUsuario.TabIndex = 2
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(380, 20)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(50, 13)
        Me.Label40.TabIndex = 3
        Me.Label40.Text = "Label40"
        '
        'txtEMailResponsavel
        '
        Me.txtEMailResponsavel.Location = New System.Drawing.Point(438, 20)
        Me.txtEMailResponsavel.Name = "txtEMailResponsavel"
        Me.txtEMailResponsavel.Size = New System.Drawing.Size(150, 20)
        Me.txtEMailResponsavel.TabIndex = 4
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.Location = New System.Drawing.Point(596, 20)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(56, 13)
        Me.Label133.TabIndex = 5
        Me.Label133.Text = "Label133"
        '
        'txtNomeResponsavel
        '
        Me.txtNomeResponsavel.Location = New System.Drawing.Point(660, 20)
        Me.txtNomeResponsavel.Name = "txtNomeResponsavel"
        Me.txtNomeResponsavel.Size = New System.Drawing.Size(150, 20)
        Me.txtNomeResponsavel.TabIndex = 6
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(818, 20)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(50, 13)
        Me.Label42.TabIndex = 7
        Me.Label42.Text = "Label42"
        '
        'txtCpfResponsavel
        '
        Me.txtCpfResponsavel.Location = New System.Drawing.Point(6, 46)
        Me.txtCpfResponsavel.Name = "txtCpfResponsavel"
        Me.txtCpfResponsavel.Size = New System.Drawing.Size(150, 20)
        Me.txtCpfResponsavel.TabIndex = 8
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(164, 46)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(50, 13)
        Me.Label44.TabIndex = 9
        Me.Label44.Text = "Label44"
        '
        'chkLiminarEnergia
        '
        Me.chkLiminarEnergia.AutoSize = True
        Me.chkLiminarEnergia.Location = New System.Drawing.Point(222, 46)
        Me.chkLiminarEnergia.Name = "chkLiminarEnergia"
        Me.chkLiminarEnergia.Size = New System.Drawing.Size(116, 17)
        Me.chkLiminarEnergia.TabIndex = 10
        Me.chkLiminarEnergia.Text = "Liminar Energia"
        Me.chkLiminarEnergia.UseVisualStyleBackColor = True
        '
        'chkIgnorarZerosEsquerdaCodigoProduto
        '
        Me.chkIgnorarZerosEsquerdaCodigoProduto.AutoSize = True
        Me.chkIgnorarZerosEsquerdaCodigoProduto.Location = New System.Drawing.Point(346, 46)
        Me.chkIgnorarZerosEsquerdaCodigoProduto.Name = "chkIgnorarZerosEsquerdaCodigoProduto"
        Me.chkIgnorarZerosEsquerdaCodigoProduto.Size = New System.Drawing.Size(248, 17)
        Me.chkIgnorarZerosEsquerdaCodigoProduto.TabIndex = 11
        Me.chkIgnorarZerosEsquerdaCodigoProduto.Text = "Ignorar Zeros Esquerda Codigo Produto"
        Me.chkIgnorarZerosEsquerdaCodigoProduto.UseVisualStyleBackColor = True
        '
        'gpCIAP
        '
        Me.gpCIAP.Controls.Add(Me.txtCIAPDescricaoCusto)
        Me.gpCIAP.Controls.Add(Me.txtCIAPCentroCusto)
        Me.gpCIAP.Controls.Add(Me.Label135)
        Me.gpCIAP.Controls.Add(Me.Label134)
        Me.gpCIAP.Controls.Add(Me.Label136)
        Me.gpCIAP.Controls.Add(Me.cmbCLAS_ESTAB_IND)
        Me.gpCIAP.Controls.Add(Me.chkProdInsConsICMS)
        Me.gpCIAP.Location = New System.Drawing.Point(6, 566)
        Me.gpCIAP.Name = "gpCIAP"
        Me.gpCIAP.Size = New System.Drawing.Size(440, 100)
        Me.gpCIAP.TabIndex = 40
        Me.gpCIAP.TabStop = False
        Me.gpCIAP.Text = "CIAP"
        '
        'txtCIAPDescricaoCusto
        '
        Me.txtCIAPDescricaoCusto.Location = New System.Drawing.Point(6, 20)
        Me.txtCIAPDescricaoCusto.Name = "txtCIAPDescricaoCusto"
        Me.txtCIAPDescricaoCusto.Size = New System.Drawing.Size(150, 20)
        Me.txtCIAPDescricaoCusto.TabIndex = 0
        '
        'txtCIAPCentroCusto
        '
        Me.txtCIAPCentroCusto.Location = New System.Drawing.Point(164, 20)
        Me.txtCIAPCentroCusto.Name = "txtCIAPCentroCusto"
        Me.txtCIAPCentroCusto.Size = New System.Drawing.Size(150, 20)
        Me.txtCIAPCentroCusto.TabIndex = 1
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.Location = New System.Drawing.Point(322, 20)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(56, 13)
        Me.Label135.TabIndex = 2
        Me.Label135.Text = "Label135"
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Location = New System.Drawing.Point(6, 46)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(56, 13)
        Me.Label134.TabIndex = 3
        Me.Label134.Text = "Label134"
        '
        'txtSuframa
        '
        Me.txtSuframa.Location = New System.Drawing.Point(264, 127)
        Me.txtSuframa.Name = "txtSuframa"
        Me.txtSuframa.Size = New System.Drawing.Size(150, 20)
        Me.txtSuframa.TabIndex = 3
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(422, 127)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(56, 13)
        Me.Label26.TabIndex = 4
        Me.Label26.Text = "Suframa:"
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.Location = New System.Drawing.Point(70, 46)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(56, 13)
        Me.Label136.TabIndex = 4
        Me.Label136.Text = "Label136"
        '
        'cmbCLAS_ESTAB_IND
        '
        Me.cmbCLAS_ESTAB_IND.Location = New System.Drawing.Point(134, 46)
        Me.cmbCLAS_ESTAB_IND.Name = "cmbCLAS_ESTAB_IND"
        Me.cmbCLAS_ESTAB_IND.Size = New System.Drawing.Size(200, 21)
        Me.cmbCLAS_ESTAB_IND.TabIndex = 5
        '
        'chkProdInsConsICMS
        '
        Me.chkProdInsConsICMS.AutoSize = True
        Me.chkProdInsConsICMS.Location = New System.Drawing.Point(6, 73)
        Me.chkProdInsConsICMS.Name = "chkProdInsConsICMS"
        Me.chkProdInsConsICMS.Size = New System.Drawing.Size(134, 17)
        Me.chkProdInsConsICMS.TabIndex = 6
        Me.chkProdInsConsICMS.Text = "Prod Ins Cons ICMS"
        Me.chkProdInsConsICMS.UseVisualStyleBackColor = True
        '
        'gpRegimeEspecialICMS
        '
        Me.gpRegimeEspecialICMS.Controls.Add(Me.chkRegimeEspecialICMSDePara)
        Me.gpRegimeEspecialICMS.Controls.Add(Me.btnHELP_RegimeEspecialICMS)
        Me.gpRegimeEspecialICMS.Controls.Add(Me.chkIntervencaoFatorConversaoXML)
        Me.gpRegimeEspecialICMS.Location = New System.Drawing.Point(6, 672)
        Me.gpRegimeEspecialICMS.Name = "gpRegimeEspecialICMS"
        Me.gpRegimeEspecialICMS.Size = New System.Drawing.Size(440, 76)
        Me.gpRegimeEspecialICMS.TabIndex = 41
        Me.gpRegimeEspecialICMS.TabStop = False
        Me.gpRegimeEspecialICMS.Text = "Regime Especial ICMS"
        '
        'chkRegimeEspecialICMSDePara
        '
        Me.chkRegimeEspecialICMSDePara.AutoSize = True
        Me.chkRegimeEspecialICMSDePara.Location = New System.Drawing.Point(6, 20)
        Me.chkRegimeEspecialICMSDePara.Name = "chkRegimeEspecialICMSDePara"
        Me.chkRegimeEspecialICMSDePara.Size = New System.Drawing.Size(188, 17)
        Me.chkRegimeEspecialICMSDePara.TabIndex = 0
        Me.chkRegimeEspecialICMSDePara.Text = "Regime Especial ICMSDe Para"
        Me.chkRegimeEspecialICMSDePara.UseVisualStyleBackColor = True
        '
        'btnHELP_RegimeEspecialICMS
        '
        Me.btnHELP_RegimeEspecialICMS.Location = New System.Drawing.Point(202, 20)
        Me.btnHELP_RegimeEspecialICMS.Name = "btnHELP_RegimeEspecialICMS"
        Me.btnHELP_RegimeEspecialICMS.Size = New System.Drawing.Size(23, 23)
        Me.btnHELP_RegimeEspecialICMS.TabIndex = 1
        Me.btnHELP_RegimeEspecialICMS.Text = "?"
        Me.btnHELP_RegimeEspecialICMS.UseVisualStyleBackColor = True
        '
        'chkIntervencaoFatorConversaoXML
        '
        Me.chkIntervencaoFatorConversaoXML.AutoSize = True
        Me.chkIntervencaoFatorConversaoXML.Location = New System.Drawing.Point(6, 49)
        Me.chkIntervencaoFatorConversaoXML.Name = "chkIntervencaoFatorConversaoXML"
        Me.chkIntervencaoFatorConversaoXML.Size = New System.Drawing.Size(212, 17)
        Me.chkIntervencaoFatorConversaoXML.TabIndex = 2
        Me.chkIntervencaoFatorConversaoXML.Text = "Intervencao Fator Conversao XML"
        Me.chkIntervencaoFatorConversaoXML.UseVisualStyleBackColor = True
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.chkIntervencaoCFOPTipoItem)
        Me.GroupBox17.Location = New System.Drawing.Point(6, 754)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(440, 47)
        Me.GroupBox17.TabIndex = 42
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "GroupBox17"
        '
        'chkIntervencaoCFOPTipoItem
        '
        Me.chkIntervencaoCFOPTipoItem.AutoSize = True
        Me.chkIntervencaoCFOPTipoItem.Location = New System.Drawing.Point(6, 20)
        Me.chkIntervencaoCFOPTipoItem.Name = "chkIntervencaoCFOPTipoItem"
        Me.chkIntervencaoCFOPTipoItem.Size = New System.Drawing.Size(176, 17)
        Me.chkIntervencaoCFOPTipoItem.TabIndex = 0
        Me.chkIntervencaoCFOPTipoItem.Text = "Intervencao CFOPTipo Item"
        Me.chkIntervencaoCFOPTipoItem.UseVisualStyleBackColor = True
        '
        'AbaSefaz2
        '
        Me.AbaSefaz2.Controls.Add(Me.GroupBox18)
        Me.AbaSefaz2.Controls.Add(Me.GroupBox20)
        Me.AbaSefaz2.Controls.Add(Me.gpBlocoK)
        Me.AbaSefaz2.Location = New System.Drawing.Point(4, 22)
        Me.AbaSefaz2.Name = "AbaSefaz2"
        Me.AbaSefaz2.Padding = New System.Windows.Forms.Padding(3)
        Me.AbaSefaz2.Size = New System.Drawing.Size(892, 394)
        Me.AbaSefaz2.TabIndex = 1
        Me.AbaSefaz2.Text = "Sefaz 2"
        Me.AbaSefaz2.UseVisualStyleBackColor = True
        Me.AbaSefaz2.AutoScroll = True
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.Label146)
        Me.GroupBox18.Controls.Add(Me.txtLaudoGas66_ReducaoICMS)
        Me.GroupBox18.Controls.Add(Me.Label149)
        Me.GroupBox18.Controls.Add(Me.txtLaudoGas55_ReducaoICMS)
        Me.GroupBox18.Controls.Add(Me.Label150)
        Me.GroupBox18.Controls.Add(Me.txtLaudoGas66_CodigoProduto)
        Me.GroupBox18.Controls.Add(Me.txtLaudoGas55_CodigoProduto)
        Me.GroupBox18.Controls.Add(Me.Label151)
        Me.GroupBox18.Controls.Add(Me.Label148)
        Me.GroupBox18.Controls.Add(Me.Label147)
        Me.GroupBox18.Controls.Add(Me.chkApuracaoCentralizada)
        Me.GroupBox18.Controls.Add(Me.chkIntervencaoValorContabilDiferente)
        Me.GroupBox18.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(880, 73)
        Me.GroupBox18.TabIndex = 0
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "GroupBox18"
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.Location = New System.Drawing.Point(6, 20)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(56, 13)
        Me.Label146.TabIndex = 0
        Me.Label146.Text = "Label146"
        '
        'txtLaudoGas66_ReducaoICMS
        '
        Me.txtLaudoGas66_ReducaoICMS.Location = New System.Drawing.Point(70, 20)
        Me.txtLaudoGas66_ReducaoICMS.Name = "txtLaudoGas66_ReducaoICMS"
        Me.txtLaudoGas66_ReducaoICMS.Size = New System.Drawing.Size(150, 20)
        Me.txtLaudoGas66_ReducaoICMS.TabIndex = 1
        '
        'Label149
        '
        Me.Label149.AutoSize = True
        Me.Label149.Location = New System.Drawing.Point(228, 20)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(56, 13)
        Me.Label149.TabIndex = 2
        Me.Label149.Text = "Label149"
        '
        'txtLaudoGas55_ReducaoICMS
        '
        Me.txtLaudoGas55_ReducaoICMS.Location = New System.Drawing.Point(292, 20)
        Me.txtLaudoGas55_ReducaoICMS.Name = "txtLaudoGas55_ReducaoICMS"
        Me.txtLaudoGas55_ReducaoICMS.Size = New System.Drawing.Size(150, 20)
        Me.txtLaudoGas55_ReducaoICMS.TabIndex = 3
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.Location = New System.Drawing.Point(450, 20)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(56, 13)
        Me.Label150.TabIndex = 4
        Me.Label150.Text = "Label150"
        '
        'txtLaudoGas66_CodigoProduto
        '
        Me.txtLaudoGas66_CodigoProduto.Location = New System.Drawing.Point(514, 20)
        Me.txtLaudoGas66_CodigoProduto.Name = "txtLaudoGas66_CodigoProduto"
        Me.txtLaudoGas66_CodigoProduto.Size = New System.Drawing.Size(150, 20)
        Me.txtLaudoGas66_CodigoProduto.TabIndex = 5
        '
        'txtLaudoGas55_CodigoProduto
        '
        Me.txtLaudoGas55_CodigoProduto.Location = New System.Drawing.Point(672, 20)
        Me.txtLaudoGas55_CodigoProduto.Name = "txtLaudoGas55_CodigoProduto"
        Me.txtLaudoGas55_CodigoProduto.Size = New System.Drawing.Size(150, 20)
        Me.txtLaudoGas55_CodigoProduto.TabIndex = 6
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.Location = New System.Drawing.Point(6, 46)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(56, 13)
        Me.Label151.TabIndex = 7
        Me.Label151.Text = "Label151"
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Location = New System.Drawing.Point(70, 46)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(56, 13)
        Me.Label148.TabIndex = 8
        Me.Label148.Text = "Label148"
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.Location = New System.Drawing.Point(134, 46)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(56, 13)
        Me.Label147.TabIndex = 9
        Me.Label147.Text = "Label147"
        '
        'chkApuracaoCentralizada
        '
        Me.chkApuracaoCentralizada.AutoSize = True
        Me.chkApuracaoCentralizada.Location = New System.Drawing.Point(198, 46)
        Me.chkApuracaoCentralizada.Name = "chkApuracaoCentralizada"
        Me.chkApuracaoCentralizada.Size = New System.Drawing.Size(152, 17)
        Me.chkApuracaoCentralizada.TabIndex = 10
        Me.chkApuracaoCentralizada.Text = "Apuracao Centralizada"
        Me.chkApuracaoCentralizada.UseVisualStyleBackColor = True
        '
        'chkIntervencaoValorContabilDiferente
        '
        Me.chkIntervencaoValorContabilDiferente.AutoSize = True
        Me.chkIntervencaoValorContabilDiferente.Location = New System.Drawing.Point(358, 46)
        Me.chkIntervencaoValorContabilDiferente.Name = "chkIntervencaoValorContabilDiferente"
        Me.chkIntervencaoValorContabilDiferente.Size = New System.Drawing.Size(242, 17)
        Me.chkIntervencaoValorContabilDiferente.TabIndex = 11
        Me.chkIntervencaoValorContabilDiferente.Text = "Intervencao Valor Contabil Diferente"
        Me.chkIntervencaoValorContabilDiferente.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.cmbCodAjuste_46)
        Me.TabPage8.Controls.Add(Me.Label153)
        Me.TabPage8.Controls.Add(Me.cmbCodAjuste_45)
        Me.TabPage8.Controls.Add(Me.Label154)
        Me.TabPage8.Controls.Add(Me.Label155)
        Me.TabPage8.Controls.Add(Me.cmbCodAjuste_44)
        Me.TabPage8.Controls.Add(Me.Label156)
        Me.TabPage8.Controls.Add(Me.cmbCodAjuste_43)
        Me.TabPage8.Controls.Add(Me.Label157)
        Me.TabPage8.Controls.Add(Me.cmbCodAjuste_42)
        Me.TabPage8.Controls.Add(Me.Label158)
        Me.TabPage8.Controls.Add(Me.cmbCodAjuste_41)
        Me.TabPage8.Controls.Add(Me.Label159)
        Me.TabPage8.Controls.Add(Me.cmbCodAjuste_40)
        Me.TabPage8.Controls.Add(Me.cmbCodAjuste_47)
        Me.TabPage8.Controls.Add(Me.Label152)
        Me.TabPage8.Controls.Add(Me.GroupBox19)
        Me.TabPage8.Controls.Add(Me.cmbCodAjuste_48)
        Me.TabPage8.Controls.Add(Me.Label164)
        Me.TabPage8.Controls.Add(Me.cmbCodAjuste_49)
        Me.TabPage8.Controls.Add(Me.Label165)
        Me.TabPage8.Controls.Add(Me.cmbCodAjuste_50)
        Me.TabPage8.Controls.Add(Me.GroupBox27)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(892, 394)
        Me.TabPage8.TabIndex = 5
        Me.TabPage8.Text = "Cód. Ajuste 4"
        Me.TabPage8.UseVisualStyleBackColor = True
        Me.TabPage8.AutoScroll = True
        '
        'cmbCodAjuste_46
        '
        Me.cmbCodAjuste_46.Location = New System.Drawing.Point(6, 6)
        Me.cmbCodAjuste_46.Name = "cmbCodAjuste_46"
        Me.cmbCodAjuste_46.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_46.TabIndex = 0
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.Location = New System.Drawing.Point(214, 6)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(56, 13)
        Me.Label153.TabIndex = 1
        Me.Label153.Text = "Label153"
        '
        'cmbCodAjuste_45
        '
        Me.cmbCodAjuste_45.Location = New System.Drawing.Point(278, 6)
        Me.cmbCodAjuste_45.Name = "cmbCodAjuste_45"
        Me.cmbCodAjuste_45.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_45.TabIndex = 2
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Location = New System.Drawing.Point(486, 6)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(56, 13)
        Me.Label154.TabIndex = 3
        Me.Label154.Text = "Label154"
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.Location = New System.Drawing.Point(550, 6)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(56, 13)
        Me.Label155.TabIndex = 4
        Me.Label155.Text = "Label155"
        '
        'cmbCodAjuste_44
        '
        Me.cmbCodAjuste_44.Location = New System.Drawing.Point(614, 6)
        Me.cmbCodAjuste_44.Name = "cmbCodAjuste_44"
        Me.cmbCodAjuste_44.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_44.TabIndex = 5
        '
        'Label156
        '
        Me.Label156.AutoSize = True
        Me.Label156.Location = New System.Drawing.Point(822, 6)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(56, 13)
        Me.Label156.TabIndex = 6
        Me.Label156.Text = "Label156"
        '
        'cmbCodAjuste_43
        '
        Me.cmbCodAjuste_43.Location = New System.Drawing.Point(6, 33)
        Me.cmbCodAjuste_43.Name = "cmbCodAjuste_43"
        Me.cmbCodAjuste_43.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_43.TabIndex = 7
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.Location = New System.Drawing.Point(214, 33)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(56, 13)
        Me.Label157.TabIndex = 8
        Me.Label157.Text = "Label157"
        '
        'cmbCodAjuste_42
        '
        Me.cmbCodAjuste_42.Location = New System.Drawing.Point(278, 33)
        Me.cmbCodAjuste_42.Name = "cmbCodAjuste_42"
        Me.cmbCodAjuste_42.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_42.TabIndex = 9
        '
        'Label158
        '
        Me.Label158.AutoSize = True
        Me.Label158.Location = New System.Drawing.Point(486, 33)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(56, 13)
        Me.Label158.TabIndex = 10
        Me.Label158.Text = "Label158"
        '
        'cmbCodAjuste_41
        '
        Me.cmbCodAjuste_41.Location = New System.Drawing.Point(550, 33)
        Me.cmbCodAjuste_41.Name = "cmbCodAjuste_41"
        Me.cmbCodAjuste_41.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_41.TabIndex = 11
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.Location = New System.Drawing.Point(758, 33)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(56, 13)
        Me.Label159.TabIndex = 12
        Me.Label159.Text = "Label159"
        '
        'cmbCodAjuste_40
        '
        Me.cmbCodAjuste_40.Location = New System.Drawing.Point(6, 60)
        Me.cmbCodAjuste_40.Name = "cmbCodAjuste_40"
        Me.cmbCodAjuste_40.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_40.TabIndex = 13
        '
        'cmbCodAjuste_47
        '
        Me.cmbCodAjuste_47.Location = New System.Drawing.Point(214, 60)
        Me.cmbCodAjuste_47.Name = "cmbCodAjuste_47"
        Me.cmbCodAjuste_47.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_47.TabIndex = 14
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.Location = New System.Drawing.Point(422, 60)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(56, 13)
        Me.Label152.TabIndex = 15
        Me.Label152.Text = "Label152"
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.chkAssumirCNPJPLU)
        Me.GroupBox19.Controls.Add(Me.chkRelacionarProdutoPeloEAN)
        Me.GroupBox19.Controls.Add(Me.btn_HELP_chkAssumirCNPJPLU)
        Me.GroupBox19.Controls.Add(Me.ckbIntervencaoAtividadeEmBranco)
        Me.GroupBox19.Location = New System.Drawing.Point(6, 87)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(440, 76)
        Me.GroupBox19.TabIndex = 16
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "GroupBox19"
        '
        'chkAssumirCNPJPLU
        '
        Me.chkAssumirCNPJPLU.AutoSize = True
        Me.chkAssumirCNPJPLU.Location = New System.Drawing.Point(6, 20)
        Me.chkAssumirCNPJPLU.Name = "chkAssumirCNPJPLU"
        Me.chkAssumirCNPJPLU.Size = New System.Drawing.Size(116, 17)
        Me.chkAssumirCNPJPLU.TabIndex = 0
        Me.chkAssumirCNPJPLU.Text = "Assumir CNPJPLU"
        Me.chkAssumirCNPJPLU.UseVisualStyleBackColor = True
        '
        'chkRelacionarProdutoPeloEAN
        '
        Me.chkRelacionarProdutoPeloEAN.AutoSize = True
        Me.chkRelacionarProdutoPeloEAN.Location = New System.Drawing.Point(130, 20)
        Me.chkRelacionarProdutoPeloEAN.Name = "chkRelacionarProdutoPeloEAN"
        Me.chkRelacionarProdutoPeloEAN.Size = New System.Drawing.Size(188, 17)
        Me.chkRelacionarProdutoPeloEAN.TabIndex = 1
        Me.chkRelacionarProdutoPeloEAN.Text = "Relacionar Produto Pelo EAN"
        Me.chkRelacionarProdutoPeloEAN.UseVisualStyleBackColor = True
        '
        'btn_HELP_chkAssumirCNPJPLU
        '
        Me.btn_HELP_chkAssumirCNPJPLU.Location = New System.Drawing.Point(326, 20)
        Me.btn_HELP_chkAssumirCNPJPLU.Name = "btn_HELP_chkAssumirCNPJPLU"
        Me.btn_HELP_chkAssumirCNPJPLU.Size = New System.Drawing.Size(23, 23)
        Me.btn_HELP_chkAssumirCNPJPLU.TabIndex = 2
        Me.btn_HELP_chkAssumirCNPJPLU.Text = "?"
        Me.btn_HELP_chkAssumirCNPJPLU.UseVisualStyleBackColor = True
        '
        'ckbIntervencaoAtividadeEmBranco
        '
        Me.ckbIntervencaoAtividadeEmBranco.AutoSize = True
        Me.ckbIntervencaoAtividadeEmBranco.Location = New System.Drawing.Point(6, 49)
        Me.ckbIntervencaoAtividadeEmBranco.Name = "ckbIntervencaoAtividadeEmBranco"
        Me.ckbIntervencaoAtividadeEmBranco.Size = New System.Drawing.Size(212, 17)
        Me.ckbIntervencaoAtividadeEmBranco.TabIndex = 3
        Me.ckbIntervencaoAtividadeEmBranco.Text = "Intervencao Atividade Em Branco"
        Me.ckbIntervencaoAtividadeEmBranco.UseVisualStyleBackColor = True
        '
        'cmbCodAjuste_48
        '
        Me.cmbCodAjuste_48.Location = New System.Drawing.Point(454, 87)
        Me.cmbCodAjuste_48.Name = "cmbCodAjuste_48"
        Me.cmbCodAjuste_48.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_48.TabIndex = 17
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.Location = New System.Drawing.Point(662, 87)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(56, 13)
        Me.Label164.TabIndex = 18
        Me.Label164.Text = "Label164"
        '
        'cmbCodAjuste_49
        '
        Me.cmbCodAjuste_49.Location = New System.Drawing.Point(6, 169)
        Me.cmbCodAjuste_49.Name = "cmbCodAjuste_49"
        Me.cmbCodAjuste_49.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_49.TabIndex = 19
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.Location = New System.Drawing.Point(214, 169)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(56, 13)
        Me.Label165.TabIndex = 20
        Me.Label165.Text = "Label165"
        '
        'cmbCodAjuste_50
        '
        Me.cmbCodAjuste_50.Location = New System.Drawing.Point(278, 169)
        Me.cmbCodAjuste_50.Name = "cmbCodAjuste_50"
        Me.cmbCodAjuste_50.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_50.TabIndex = 21
        '
        'Label168
        '
        Me.Label168.AutoSize = True
        Me.Label168.Location = New System.Drawing.Point(6, 20)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(56, 13)
        Me.Label168.TabIndex = 0
        Me.Label168.Text = "Label168"
        '
        'btnExportarLog
        '
        Me.btnExportarLog.Location = New System.Drawing.Point(336, 744)
        Me.btnExportarLog.Name = "btnExportarLog"
        Me.btnExportarLog.Size = New System.Drawing.Size(120, 23)
        Me.btnExportarLog.TabIndex = 4
        Me.btnExportarLog.Text = "Exportar Log"
        Me.btnExportarLog.UseVisualStyleBackColor = True
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.chkNaoAplicarMateriaPrima0002)
        Me.GroupBox27.Location = New System.Drawing.Point(6, 196)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(440, 47)
        Me.GroupBox27.TabIndex = 22
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "GroupBox27"
        '
        'chkNaoAplicarMateriaPrima0002
        '
        Me.chkNaoAplicarMateriaPrima0002.AutoSize = True
        Me.chkNaoAplicarMateriaPrima0002.Location = New System.Drawing.Point(6, 20)
        Me.chkNaoAplicarMateriaPrima0002.Name = "chkNaoAplicarMateriaPrima0002"
        Me.chkNaoAplicarMateriaPrima0002.Size = New System.Drawing.Size(200, 17)
        Me.chkNaoAplicarMateriaPrima0002.TabIndex = 0
        Me.chkNaoAplicarMateriaPrima0002.Text = "Nao Aplicar Materia Prima0002"
        Me.chkNaoAplicarMateriaPrima0002.UseVisualStyleBackColor = True
        '
        'AbaFederal
        '
        Me.AbaFederal.Controls.Add(Me.pnlDeduzirICMSdePISCOFINS)
        Me.AbaFederal.Controls.Add(Me.pnlAjudaBlocoG)
        Me.AbaFederal.Controls.Add(Me.btnDeduzirICMSdePisConfins)
        Me.AbaFederal.Controls.Add(Me.GroupBox21)
        Me.AbaFederal.Controls.Add(Me.gpR1010)
        Me.AbaFederal.Controls.Add(Me.chkAssumir70_PisCofins_ProdutorRural_Help)
        Me.AbaFederal.Controls.Add(Me.chkAssumir70_PisCofins_ProdutorRural)
        Me.AbaFederal.Controls.Add(Me.GroupBox16)
        Me.AbaFederal.Controls.Add(Me.GroupBox14)
        Me.AbaFederal.Controls.Add(Me.GroupBox9)
        Me.AbaFederal.Controls.Add(Me.GroupBox7)
        Me.AbaFederal.Location = New System.Drawing.Point(4, 22)
        Me.AbaFederal.Name = "AbaFederal"
        Me.AbaFederal.Padding = New System.Windows.Forms.Padding(3)
        Me.AbaFederal.Size = New System.Drawing.Size(912, 534)
        Me.AbaFederal.TabIndex = 4
        Me.AbaFederal.Text = "SPED Federal"
        Me.AbaFederal.UseVisualStyleBackColor = True
        Me.AbaFederal.AutoScroll = True
        '
        'btnDeduzirICMSdePisConfins
        '
        Me.btnDeduzirICMSdePisConfins.Location = New System.Drawing.Point(6, 6)
        Me.btnDeduzirICMSdePisConfins.Name = "btnDeduzirICMSdePisConfins"
        Me.btnDeduzirICMSdePisConfins.Size = New System.Drawing.Size(90, 23)
        Me.btnDeduzirICMSdePisConfins.TabIndex = 0
        Me.btnDeduzirICMSdePisConfins.Text = "Deduzir ICMSde Pis Confins"
        Me.btnDeduzirICMSdePisConfins.UseVisualStyleBackColor = True
        '
        'pnlDeduzirICMSdePISCOFINS
        '
        Me.pnlDeduzirICMSdePISCOFINS.Controls.Add(Me.pnlAjudaVigenciaExclusaoICMSBasePisCofinsEntradas)
        Me.pnlDeduzirICMSdePISCOFINS.Controls.Add(Me.btnVoltarDeduzirICMSdePisConfins)
        Me.pnlDeduzirICMSdePISCOFINS.Controls.Add(Me.GroupBox26)
        Me.pnlDeduzirICMSdePISCOFINS.Controls.Add(Me.btnOKDeduzirICMSdePisConfins)
        Me.pnlDeduzirICMSdePISCOFINS.Location = New System.Drawing.Point(6, 6)
        Me.pnlDeduzirICMSdePISCOFINS.Name = "pnlDeduzirICMSdePISCOFINS"
        Me.pnlDeduzirICMSdePISCOFINS.Size = New System.Drawing.Size(420, 388)
        Me.pnlDeduzirICMSdePISCOFINS.TabIndex = 1
        Me.pnlDeduzirICMSdePISCOFINS.Visible = False
        Me.pnlDeduzirICMSdePISCOFINS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.Label163)
        Me.GroupBox21.Controls.Add(Me.txtR1050_Info_Complementar)
        Me.GroupBox21.Controls.Add(Me.Label162)
        Me.GroupBox21.Controls.Add(Me.txtR1050_Num_Recibo)
        Me.GroupBox21.Controls.Add(Me.cmbR1050_Ind_Aprop_Ajuste)
        Me.GroupBox21.Controls.Add(Me.Label142)
        Me.GroupBox21.Controls.Add(Me.cmbR1050_Ind_Nat_Ajuste_BC)
        Me.GroupBox21.Controls.Add(Me.Label161)
        Me.GroupBox21.Location = New System.Drawing.Point(104, 6)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(440, 104)
        Me.GroupBox21.TabIndex = 2
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "GroupBox21"
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.Location = New System.Drawing.Point(6, 20)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(56, 13)
        Me.Label163.TabIndex = 0
        Me.Label163.Text = "Label163"
        '
        'txtR1050_Info_Complementar
        '
        Me.txtR1050_Info_Complementar.Location = New System.Drawing.Point(70, 20)
        Me.txtR1050_Info_Complementar.Name = "txtR1050_Info_Complementar"
        Me.txtR1050_Info_Complementar.Size = New System.Drawing.Size(150, 20)
        Me.txtR1050_Info_Complementar.TabIndex = 1
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.Location = New System.Drawing.Point(228, 20)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(56, 13)
        Me.Label162.TabIndex = 2
        Me.Label162.Text = "Label162"
        '
        'txtR1050_Num_Recibo
        '
        Me.txtR1050_Num_Recibo.Location = New System.Drawing.Point(6, 46)
        Me.txtR1050_Num_Recibo.Name = "txtR1050_Num_Recibo"
        Me.txtR1050_Num_Recibo.Size = New System.Drawing.Size(150, 20)
        Me.txtR1050_Num_Recibo.TabIndex = 3
        '
        'cmbR1050_Ind_Aprop_Ajuste
        '
        Me.cmbR1050_Ind_Aprop_Ajuste.Location = New System.Drawing.Point(164, 46)
        Me.cmbR1050_Ind_Aprop_Ajuste.Name = "cmbR1050_Ind_Aprop_Ajuste"
        Me.cmbR1050_Ind_Aprop_Ajuste.Size = New System.Drawing.Size(200, 21)
        Me.cmbR1050_Ind_Aprop_Ajuste.TabIndex = 4
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.Location = New System.Drawing.Point(372, 46)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(56, 13)
        Me.Label142.TabIndex = 5
        Me.Label142.Text = "Label142"
        '
        'cmbR1050_Ind_Nat_Ajuste_BC
        '
        Me.cmbR1050_Ind_Nat_Ajuste_BC.Location = New System.Drawing.Point(6, 73)
        Me.cmbR1050_Ind_Nat_Ajuste_BC.Name = "cmbR1050_Ind_Nat_Ajuste_BC"
        Me.cmbR1050_Ind_Nat_Ajuste_BC.Size = New System.Drawing.Size(200, 21)
        Me.cmbR1050_Ind_Nat_Ajuste_BC.TabIndex = 6
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.Location = New System.Drawing.Point(214, 73)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(56, 13)
        Me.Label161.TabIndex = 7
        Me.Label161.Text = "Label161"
        '
        'btnVoltarDeduzirICMSdePisConfins
        '
        Me.btnVoltarDeduzirICMSdePisConfins.Location = New System.Drawing.Point(6, 6)
        Me.btnVoltarDeduzirICMSdePisConfins.Name = "btnVoltarDeduzirICMSdePisConfins"
        Me.btnVoltarDeduzirICMSdePisConfins.Size = New System.Drawing.Size(90, 23)
        Me.btnVoltarDeduzirICMSdePisConfins.TabIndex = 0
        Me.btnVoltarDeduzirICMSdePisConfins.Text = "Voltar Deduzir ICMSde Pis Confins"
        Me.btnVoltarDeduzirICMSdePisConfins.UseVisualStyleBackColor = True
        '
        'gpR1010
        '
        Me.gpR1010.Controls.Add(Me.Label137)
        Me.gpR1010.Controls.Add(Me.ChkDetalharR1011)
        Me.gpR1010.Controls.Add(Me.txtNUM_PROC)
        Me.gpR1010.Controls.Add(Me.txtR1010VigenciaInicial)
        Me.gpR1010.Controls.Add(Me.Label138)
        Me.gpR1010.Controls.Add(Me.txtR1010VigenciaFinal)
        Me.gpR1010.Controls.Add(Me.txtID_SEC_JUD)
        Me.gpR1010.Controls.Add(Me.Label139)
        Me.gpR1010.Controls.Add(Me.Label143)
        Me.gpR1010.Controls.Add(Me.txtID_VARA)
        Me.gpR1010.Controls.Add(Me.txtDESC_DEC_JUD)
        Me.gpR1010.Controls.Add(Me.cmbR1010NatAcaoJudicial)
        Me.gpR1010.Controls.Add(Me.Label141)
        Me.gpR1010.Controls.Add(Me.Label140)
        Me.gpR1010.Location = New System.Drawing.Point(6, 116)
        Me.gpR1010.Name = "gpR1010"
        Me.gpR1010.Size = New System.Drawing.Size(900, 77)
        Me.gpR1010.TabIndex = 3
        Me.gpR1010.TabStop = False
        Me.gpR1010.Text = "R1010"
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.Location = New System.Drawing.Point(6, 20)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(56, 13)
        Me.Label137.TabIndex = 0
        Me.Label137.Text = "Label137"
        '
        'ChkDetalharR1011
        '
        Me.ChkDetalharR1011.AutoSize = True
        Me.ChkDetalharR1011.Location = New System.Drawing.Point(70, 20)
        Me.ChkDetalharR1011.Name = "ChkDetalharR1011"
        Me.ChkDetalharR1011.Size = New System.Drawing.Size(110, 17)
        Me.ChkDetalharR1011.TabIndex = 1
        Me.ChkDetalharR1011.Text = "Detalhar R1011"
        Me.ChkDetalharR1011.UseVisualStyleBackColor = True
        '
        'txtNUM_PROC
        '
        Me.txtNUM_PROC.Location = New System.Drawing.Point(188, 20)
        Me.txtNUM_PROC.Name = "txtNUM_PROC"
        Me.txtNUM_PROC.Size = New System.Drawing.Size(150, 20)
        Me.txtNUM_PROC.TabIndex = 2
        '
        'txtR1010VigenciaInicial
        '
        Me.txtR1010VigenciaInicial.Location = New System.Drawing.Point(346, 20)
        Me.txtR1010VigenciaInicial.Name = "txtR1010VigenciaInicial"
        Me.txtR1010VigenciaInicial.Size = New System.Drawing.Size(80, 20)
        Me.txtR1010VigenciaInicial.TabIndex = 3
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.Location = New System.Drawing.Point(434, 20)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(56, 13)
        Me.Label138.TabIndex = 4
        Me.Label138.Text = "Label138"
        '
        'txtR1010VigenciaFinal
        '
        Me.txtR1010VigenciaFinal.Location = New System.Drawing.Point(498, 20)
        Me.txtR1010VigenciaFinal.Name = "txtR1010VigenciaFinal"
        Me.txtR1010VigenciaFinal.Size = New System.Drawing.Size(80, 20)
        Me.txtR1010VigenciaFinal.TabIndex = 5
        '
        'txtID_SEC_JUD
        '
        Me.txtID_SEC_JUD.Location = New System.Drawing.Point(586, 20)
        Me.txtID_SEC_JUD.Name = "txtID_SEC_JUD"
        Me.txtID_SEC_JUD.Size = New System.Drawing.Size(150, 20)
        Me.txtID_SEC_JUD.TabIndex = 6
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.Location = New System.Drawing.Point(744, 20)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(56, 13)
        Me.Label139.TabIndex = 7
        Me.Label139.Text = "Label139"
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.Location = New System.Drawing.Point(808, 20)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(56, 13)
        Me.Label143.TabIndex = 8
        Me.Label143.Text = "Label143"
        '
        'txtID_VARA
        '
        Me.txtID_VARA.Location = New System.Drawing.Point(6, 46)
        Me.txtID_VARA.Name = "txtID_VARA"
        Me.txtID_VARA.Size = New System.Drawing.Size(150, 20)
        Me.txtID_VARA.TabIndex = 9
        '
        'txtDESC_DEC_JUD
        '
        Me.txtDESC_DEC_JUD.Location = New System.Drawing.Point(164, 46)
        Me.txtDESC_DEC_JUD.Name = "txtDESC_DEC_JUD"
        Me.txtDESC_DEC_JUD.Size = New System.Drawing.Size(150, 20)
        Me.txtDESC_DEC_JUD.TabIndex = 10
        '
        'cmbR1010NatAcaoJudicial
        '
        Me.cmbR1010NatAcaoJudicial.Location = New System.Drawing.Point(322, 46)
        Me.cmbR1010NatAcaoJudicial.Name = "cmbR1010NatAcaoJudicial"
        Me.cmbR1010NatAcaoJudicial.Size = New System.Drawing.Size(200, 21)
        Me.cmbR1010NatAcaoJudicial.TabIndex = 11
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.Location = New System.Drawing.Point(530, 46)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(56, 13)
        Me.Label141.TabIndex = 12
        Me.Label141.Text = "Label141"
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.Location = New System.Drawing.Point(594, 46)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(56, 13)
        Me.Label140.TabIndex = 13
        Me.Label140.Text = "Label140"
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.Label168)
        Me.GroupBox26.Controls.Add(Me.Label175)
        Me.GroupBox26.Controls.Add(Me.cmbDeduzirICMSdePisConfinsDevolucoesEntradas)
        Me.GroupBox26.Controls.Add(Me.Label174)
        Me.GroupBox26.Controls.Add(Me.cmbDeduzirICMSdePisConfinsCTESaidas)
        Me.GroupBox26.Controls.Add(Me.Label173)
        Me.GroupBox26.Controls.Add(Me.cmbDeduzirICMSdePisConfinsECF)
        Me.GroupBox26.Controls.Add(Me.Label172)
        Me.GroupBox26.Controls.Add(Me.cmbDeduzirICMSdePisConfinsSATNFC)
        Me.GroupBox26.Controls.Add(Me.Label171)
        Me.GroupBox26.Controls.Add(Me.btnDeduzirICMSdePisConfinsCFOPSaidas)
        Me.GroupBox26.Controls.Add(Me.cmbDeduzirICMSdePisConfinsDevolucoesSaidas)
        Me.GroupBox26.Controls.Add(Me.cmbDeduzirICMSdePisConfinsNFESaidas)
        Me.GroupBox26.Controls.Add(Me.Label170)
        Me.GroupBox26.Controls.Add(Me.btnDeduzirICMSdePisConfinsCFOP)
        Me.GroupBox26.Controls.Add(Me.Label169)
        Me.GroupBox26.Controls.Add(Me.cmbDeduzirICMSdePisConfinsNFEEntradas)
        Me.GroupBox26.Controls.Add(Me.txtDeduzirICMSdePisConfins_VigenciaInicialSaidas)
        Me.GroupBox26.Controls.Add(Me.txtDeduzirICMSdePisConfins_VigenciaFinalSaidas)
        Me.GroupBox26.Controls.Add(Me.Label167)
        Me.GroupBox26.Controls.Add(Me.Label166)
        Me.GroupBox26.Controls.Add(Me.txtDeduzirICMSdePisConfins_VigenciaInicialEntradas)
        Me.GroupBox26.Controls.Add(Me.txtDeduzirICMSdePisConfins_VigenciaFinalEntradas)
        Me.GroupBox26.Controls.Add(Me.Label198)
        Me.GroupBox26.Controls.Add(Me.btnAjudaVigenciaExclusaoICMSBasePisCofinsEntradas)
        Me.GroupBox26.Controls.Add(Me.RDDeduzirICMSdePisConfinsNFEEntradasXML)
        Me.GroupBox26.Controls.Add(Me.RDDeduzirICMSdePisConfinsNFEEntradasEscriturado)
        Me.GroupBox26.Controls.Add(Me.Label199)
        Me.GroupBox26.Controls.Add(Me.Label201)
        Me.GroupBox26.Location = New System.Drawing.Point(6, 35)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(408, 314)
        Me.GroupBox26.TabIndex = 1
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "GroupBox26"
        '
        'Label175
        '
        Me.Label175.AutoSize = True
        Me.Label175.Location = New System.Drawing.Point(70, 20)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(56, 13)
        Me.Label175.TabIndex = 1
        Me.Label175.Text = "Label175"
        '
        'cmbDeduzirICMSdePisConfinsDevolucoesEntradas
        '
        Me.cmbDeduzirICMSdePisConfinsDevolucoesEntradas.Location = New System.Drawing.Point(134, 20)
        Me.cmbDeduzirICMSdePisConfinsDevolucoesEntradas.Name = "cmbDeduzirICMSdePisConfinsDevolucoesEntradas"
        Me.cmbDeduzirICMSdePisConfinsDevolucoesEntradas.Size = New System.Drawing.Size(200, 21)
        Me.cmbDeduzirICMSdePisConfinsDevolucoesEntradas.TabIndex = 2
        '
        'Label174
        '
        Me.Label174.AutoSize = True
        Me.Label174.Location = New System.Drawing.Point(342, 20)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(56, 13)
        Me.Label174.TabIndex = 3
        Me.Label174.Text = "Label174"
        '
        'cmbDeduzirICMSdePisConfinsCTESaidas
        '
        Me.cmbDeduzirICMSdePisConfinsCTESaidas.Location = New System.Drawing.Point(6, 47)
        Me.cmbDeduzirICMSdePisConfinsCTESaidas.Name = "cmbDeduzirICMSdePisConfinsCTESaidas"
        Me.cmbDeduzirICMSdePisConfinsCTESaidas.Size = New System.Drawing.Size(200, 21)
        Me.cmbDeduzirICMSdePisConfinsCTESaidas.TabIndex = 4
        '
        'Label173
        '
        Me.Label173.AutoSize = True
        Me.Label173.Location = New System.Drawing.Point(214, 47)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(56, 13)
        Me.Label173.TabIndex = 5
        Me.Label173.Text = "Label173"
        '
        'cmbDeduzirICMSdePisConfinsECF
        '
        Me.cmbDeduzirICMSdePisConfinsECF.Location = New System.Drawing.Point(6, 74)
        Me.cmbDeduzirICMSdePisConfinsECF.Name = "cmbDeduzirICMSdePisConfinsECF"
        Me.cmbDeduzirICMSdePisConfinsECF.Size = New System.Drawing.Size(200, 21)
        Me.cmbDeduzirICMSdePisConfinsECF.TabIndex = 6
        '
        'Label172
        '
        Me.Label172.AutoSize = True
        Me.Label172.Location = New System.Drawing.Point(214, 74)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(56, 13)
        Me.Label172.TabIndex = 7
        Me.Label172.Text = "Label172"
        '
        'cmbDeduzirICMSdePisConfinsSATNFC
        '
        Me.cmbDeduzirICMSdePisConfinsSATNFC.Location = New System.Drawing.Point(6, 101)
        Me.cmbDeduzirICMSdePisConfinsSATNFC.Name = "cmbDeduzirICMSdePisConfinsSATNFC"
        Me.cmbDeduzirICMSdePisConfinsSATNFC.Size = New System.Drawing.Size(200, 21)
        Me.cmbDeduzirICMSdePisConfinsSATNFC.TabIndex = 8
        '
        'Label171
        '
        Me.Label171.AutoSize = True
        Me.Label171.Location = New System.Drawing.Point(214, 101)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(56, 13)
        Me.Label171.TabIndex = 9
        Me.Label171.Text = "Label171"
        '
        'btnDeduzirICMSdePisConfinsCFOPSaidas
        '
        Me.btnDeduzirICMSdePisConfinsCFOPSaidas.Location = New System.Drawing.Point(278, 101)
        Me.btnDeduzirICMSdePisConfinsCFOPSaidas.Name = "btnDeduzirICMSdePisConfinsCFOPSaidas"
        Me.btnDeduzirICMSdePisConfinsCFOPSaidas.Size = New System.Drawing.Size(90, 23)
        Me.btnDeduzirICMSdePisConfinsCFOPSaidas.TabIndex = 10
        Me.btnDeduzirICMSdePisConfinsCFOPSaidas.Text = "Deduzir ICMSde Pis Confins CFOPSaidas"
        Me.btnDeduzirICMSdePisConfinsCFOPSaidas.UseVisualStyleBackColor = True
        '
        'cmbDeduzirICMSdePisConfinsDevolucoesSaidas
        '
        Me.cmbDeduzirICMSdePisConfinsDevolucoesSaidas.Location = New System.Drawing.Point(6, 130)
        Me.cmbDeduzirICMSdePisConfinsDevolucoesSaidas.Name = "cmbDeduzirICMSdePisConfinsDevolucoesSaidas"
        Me.cmbDeduzirICMSdePisConfinsDevolucoesSaidas.Size = New System.Drawing.Size(200, 21)
        Me.cmbDeduzirICMSdePisConfinsDevolucoesSaidas.TabIndex = 11
        '
        'cmbDeduzirICMSdePisConfinsNFESaidas
        '
        Me.cmbDeduzirICMSdePisConfinsNFESaidas.Location = New System.Drawing.Point(6, 157)
        Me.cmbDeduzirICMSdePisConfinsNFESaidas.Name = "cmbDeduzirICMSdePisConfinsNFESaidas"
        Me.cmbDeduzirICMSdePisConfinsNFESaidas.Size = New System.Drawing.Size(200, 21)
        Me.cmbDeduzirICMSdePisConfinsNFESaidas.TabIndex = 12
        '
        'Label170
        '
        Me.Label170.AutoSize = True
        Me.Label170.Location = New System.Drawing.Point(214, 157)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(56, 13)
        Me.Label170.TabIndex = 13
        Me.Label170.Text = "Label170"
        '
        'btnDeduzirICMSdePisConfinsCFOP
        '
        Me.btnDeduzirICMSdePisConfinsCFOP.Location = New System.Drawing.Point(278, 157)
        Me.btnDeduzirICMSdePisConfinsCFOP.Name = "btnDeduzirICMSdePisConfinsCFOP"
        Me.btnDeduzirICMSdePisConfinsCFOP.Size = New System.Drawing.Size(90, 23)
        Me.btnDeduzirICMSdePisConfinsCFOP.TabIndex = 14
        Me.btnDeduzirICMSdePisConfinsCFOP.Text = "Deduzir ICMSde Pis Confins CFOP"
        Me.btnDeduzirICMSdePisConfinsCFOP.UseVisualStyleBackColor = True
        '
        'Label169
        '
        Me.Label169.AutoSize = True
        Me.Label169.Location = New System.Drawing.Point(6, 186)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(56, 13)
        Me.Label169.TabIndex = 15
        Me.Label169.Text = "Label169"
        '
        'cmbDeduzirICMSdePisConfinsNFEEntradas
        '
        Me.cmbDeduzirICMSdePisConfinsNFEEntradas.Location = New System.Drawing.Point(70, 186)
        Me.cmbDeduzirICMSdePisConfinsNFEEntradas.Name = "cmbDeduzirICMSdePisConfinsNFEEntradas"
        Me.cmbDeduzirICMSdePisConfinsNFEEntradas.Size = New System.Drawing.Size(200, 21)
        Me.cmbDeduzirICMSdePisConfinsNFEEntradas.TabIndex = 16
        '
        'txtDeduzirICMSdePisConfins_VigenciaInicialSaidas
        '
        Me.txtDeduzirICMSdePisConfins_VigenciaInicialSaidas.Location = New System.Drawing.Point(278, 186)
        Me.txtDeduzirICMSdePisConfins_VigenciaInicialSaidas.Name = "txtDeduzirICMSdePisConfins_VigenciaInicialSaidas"
        Me.txtDeduzirICMSdePisConfins_VigenciaInicialSaidas.Size = New System.Drawing.Size(80, 20)
        Me.txtDeduzirICMSdePisConfins_VigenciaInicialSaidas.TabIndex = 17
        '
        'txtDeduzirICMSdePisConfins_VigenciaFinalSaidas
        '
        Me.txtDeduzirICMSdePisConfins_VigenciaFinalSaidas.Location = New System.Drawing.Point(6, 213)
        Me.txtDeduzirICMSdePisConfins_VigenciaFinalSaidas.Name = "txtDeduzirICMSdePisConfins_VigenciaFinalSaidas"
        Me.txtDeduzirICMSdePisConfins_VigenciaFinalSaidas.Size = New System.Drawing.Size(80, 20)
        Me.txtDeduzirICMSdePisConfins_VigenciaFinalSaidas.TabIndex = 18
        '
        'Label167
        '
        Me.Label167.AutoSize = True
        Me.Label167.Location = New System.Drawing.Point(94, 213)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(56, 13)
        Me.Label167.TabIndex = 19
        Me.Label167.Text = "Label167"
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.Location = New System.Drawing.Point(158, 213)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(56, 13)
        Me.Label166.TabIndex = 20
        Me.Label166.Text = "Label166"
        '
        'btnOKDeduzirICMSdePisConfins
        '
        Me.btnOKDeduzirICMSdePisConfins.Location = New System.Drawing.Point(6, 355)
        Me.btnOKDeduzirICMSdePisConfins.Name = "btnOKDeduzirICMSdePisConfins"
        Me.btnOKDeduzirICMSdePisConfins.Size = New System.Drawing.Size(90, 23)
        Me.btnOKDeduzirICMSdePisConfins.TabIndex = 2
        Me.btnOKDeduzirICMSdePisConfins.Text = "OKDeduzir ICMSde Pis Confins"
        Me.btnOKDeduzirICMSdePisConfins.UseVisualStyleBackColor = True
        '
        'chkAssumir70_PisCofins_ProdutorRural_Help
        '
        Me.chkAssumir70_PisCofins_ProdutorRural_Help.Location = New System.Drawing.Point(6, 199)
        Me.chkAssumir70_PisCofins_ProdutorRural_Help.Name = "chkAssumir70_PisCofins_ProdutorRural_Help"
        Me.chkAssumir70_PisCofins_ProdutorRural_Help.Size = New System.Drawing.Size(23, 23)
        Me.chkAssumir70_PisCofins_ProdutorRural_Help.TabIndex = 4
        Me.chkAssumir70_PisCofins_ProdutorRural_Help.Text = "?"
        Me.chkAssumir70_PisCofins_ProdutorRural_Help.UseVisualStyleBackColor = True
        '
        'chkAssumir70_PisCofins_ProdutorRural
        '
        Me.chkAssumir70_PisCofins_ProdutorRural.AutoSize = True
        Me.chkAssumir70_PisCofins_ProdutorRural.Location = New System.Drawing.Point(37, 199)
        Me.chkAssumir70_PisCofins_ProdutorRural.Name = "chkAssumir70_PisCofins_ProdutorRural"
        Me.chkAssumir70_PisCofins_ProdutorRural.Size = New System.Drawing.Size(236, 17)
        Me.chkAssumir70_PisCofins_ProdutorRural.TabIndex = 5
        Me.chkAssumir70_PisCofins_ProdutorRural.Text = "Assumir70 Pis Cofins Produtor Rural"
        Me.chkAssumir70_PisCofins_ProdutorRural.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.txtCodigoAcessoSimplesNacional)
        Me.GroupBox16.Controls.Add(Me.Label145)
        Me.GroupBox16.Controls.Add(Me.txtCPFResponsavelSimplesNacional)
        Me.GroupBox16.Controls.Add(Me.Label144)
        Me.GroupBox16.Controls.Add(Me.txtCNPJSimplesNacional)
        Me.GroupBox16.Controls.Add(Me.Label93)
        Me.GroupBox16.Controls.Add(Me.ckbFatorR)
        Me.GroupBox16.Controls.Add(Me.ckbSeparaDAS)
        Me.GroupBox16.Controls.Add(Me.cmbAnexo)
        Me.GroupBox16.Controls.Add(Me.Label101)
        Me.GroupBox16.Controls.Add(Me.Label51)
        Me.GroupBox16.Controls.Add(Me.chkConsideraBaseComoReceita)
        Me.GroupBox16.Location = New System.Drawing.Point(6, 228)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(900, 77)
        Me.GroupBox16.TabIndex = 6
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "GroupBox16"
        '
        'txtCodigoAcessoSimplesNacional
        '
        Me.txtCodigoAcessoSimplesNacional.Location = New System.Drawing.Point(6, 20)
        Me.txtCodigoAcessoSimplesNacional.Name = "txtCodigoAcessoSimplesNacional"
        Me.txtCodigoAcessoSimplesNacional.Size = New System.Drawing.Size(150, 20)
        Me.txtCodigoAcessoSimplesNacional.TabIndex = 0
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.Location = New System.Drawing.Point(164, 20)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(56, 13)
        Me.Label145.TabIndex = 1
        Me.Label145.Text = "Label145"
        '
        'txtCPFResponsavelSimplesNacional
        '
        Me.txtCPFResponsavelSimplesNacional.Location = New System.Drawing.Point(228, 20)
        Me.txtCPFResponsavelSimplesNacional.Name = "txtCPFResponsavelSimplesNacional"
        Me.txtCPFResponsavelSimplesNacional.Size = New System.Drawing.Size(150, 20)
        Me.txtCPFResponsavelSimplesNacional.TabIndex = 2
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Location = New System.Drawing.Point(386, 20)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(56, 13)
        Me.Label144.TabIndex = 3
        Me.Label144.Text = "Label144"
        '
        'txtCNPJSimplesNacional
        '
        Me.txtCNPJSimplesNacional.Location = New System.Drawing.Point(450, 20)
        Me.txtCNPJSimplesNacional.Name = "txtCNPJSimplesNacional"
        Me.txtCNPJSimplesNacional.Size = New System.Drawing.Size(150, 20)
        Me.txtCNPJSimplesNacional.TabIndex = 4
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(608, 20)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(50, 13)
        Me.Label93.TabIndex = 5
        Me.Label93.Text = "Label93"
        '
        'ckbFatorR
        '
        Me.ckbFatorR.AutoSize = True
        Me.ckbFatorR.Location = New System.Drawing.Point(666, 20)
        Me.ckbFatorR.Name = "ckbFatorR"
        Me.ckbFatorR.Size = New System.Drawing.Size(68, 17)
        Me.ckbFatorR.TabIndex = 6
        Me.ckbFatorR.Text = "Fator R"
        Me.ckbFatorR.UseVisualStyleBackColor = True
        '
        'ckbSeparaDAS
        '
        Me.ckbSeparaDAS.AutoSize = True
        Me.ckbSeparaDAS.Location = New System.Drawing.Point(742, 20)
        Me.ckbSeparaDAS.Name = "ckbSeparaDAS"
        Me.ckbSeparaDAS.Size = New System.Drawing.Size(86, 17)
        Me.ckbSeparaDAS.TabIndex = 7
        Me.ckbSeparaDAS.Text = "Separa DAS"
        Me.ckbSeparaDAS.UseVisualStyleBackColor = True
        '
        'cmbAnexo
        '
        Me.cmbAnexo.Items.AddRange(New Object() {"III", "IV", "V", "VI"})
        Me.cmbAnexo.Location = New System.Drawing.Point(6, 46)
        Me.cmbAnexo.Name = "cmbAnexo"
        Me.cmbAnexo.Size = New System.Drawing.Size(200, 21)
        Me.cmbAnexo.TabIndex = 8
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(214, 46)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(56, 13)
        Me.Label101.TabIndex = 9
        Me.Label101.Text = "Label101"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(278, 46)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(50, 13)
        Me.Label51.TabIndex = 10
        Me.Label51.Text = "Label51"
        '
        'chkConsideraBaseComoReceita
        '
        Me.chkConsideraBaseComoReceita.AutoSize = True
        Me.chkConsideraBaseComoReceita.Location = New System.Drawing.Point(336, 46)
        Me.chkConsideraBaseComoReceita.Name = "chkConsideraBaseComoReceita"
        Me.chkConsideraBaseComoReceita.Size = New System.Drawing.Size(188, 17)
        Me.chkConsideraBaseComoReceita.TabIndex = 11
        Me.chkConsideraBaseComoReceita.Text = "Considera Base Como Receita"
        Me.chkConsideraBaseComoReceita.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.cmbPresuncaoCSLL)
        Me.GroupBox14.Controls.Add(Me.Label110)
        Me.GroupBox14.Controls.Add(Me.cmbPresuncaoIRPJServico)
        Me.GroupBox14.Controls.Add(Me.Label111)
        Me.GroupBox14.Controls.Add(Me.cmbPresuncaoIRPJComercio)
        Me.GroupBox14.Controls.Add(Me.Label109)
        Me.GroupBox14.Controls.Add(Me.chkBasePisCofinsXML)
        Me.GroupBox14.Controls.Add(Me.Label39)
        Me.GroupBox14.Controls.Add(Me.chkGerarEstornoDevulucaoVendas)
        Me.GroupBox14.Controls.Add(Me.cmbRegimeTributario)
        Me.GroupBox14.Controls.Add(Me.chkDesconsideraRateio)
        Me.GroupBox14.Controls.Add(Me.Label47)
        Me.GroupBox14.Controls.Add(Me.chkSATComVisaoXML)
        Me.GroupBox14.Controls.Add(Me.cmbCodIncTrib)
        Me.GroupBox14.Location = New System.Drawing.Point(6, 311)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(900, 105)
        Me.GroupBox14.TabIndex = 7
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "GroupBox14"
        '
        'cmbPresuncaoCSLL
        '
        Me.cmbPresuncaoCSLL.Location = New System.Drawing.Point(6, 20)
        Me.cmbPresuncaoCSLL.Name = "cmbPresuncaoCSLL"
        Me.cmbPresuncaoCSLL.Size = New System.Drawing.Size(200, 21)
        Me.cmbPresuncaoCSLL.TabIndex = 0
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(214, 20)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(56, 13)
        Me.Label110.TabIndex = 1
        Me.Label110.Text = "Label110"
        '
        'cmbPresuncaoIRPJServico
        '
        Me.cmbPresuncaoIRPJServico.Location = New System.Drawing.Point(278, 20)
        Me.cmbPresuncaoIRPJServico.Name = "cmbPresuncaoIRPJServico"
        Me.cmbPresuncaoIRPJServico.Size = New System.Drawing.Size(200, 21)
        Me.cmbPresuncaoIRPJServico.TabIndex = 2
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Location = New System.Drawing.Point(486, 20)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(56, 13)
        Me.Label111.TabIndex = 3
        Me.Label111.Text = "Label111"
        '
        'cmbPresuncaoIRPJComercio
        '
        Me.cmbPresuncaoIRPJComercio.Location = New System.Drawing.Point(550, 20)
        Me.cmbPresuncaoIRPJComercio.Name = "cmbPresuncaoIRPJComercio"
        Me.cmbPresuncaoIRPJComercio.Size = New System.Drawing.Size(200, 21)
        Me.cmbPresuncaoIRPJComercio.TabIndex = 4
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(758, 20)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(56, 13)
        Me.Label109.TabIndex = 5
        Me.Label109.Text = "Label109"
        '
        'chkBasePisCofinsXML
        '
        Me.chkBasePisCofinsXML.AutoSize = True
        Me.chkBasePisCofinsXML.Location = New System.Drawing.Point(6, 47)
        Me.chkBasePisCofinsXML.Name = "chkBasePisCofinsXML"
        Me.chkBasePisCofinsXML.Size = New System.Drawing.Size(140, 17)
        Me.chkBasePisCofinsXML.TabIndex = 6
        Me.chkBasePisCofinsXML.Text = "Base Pis Cofins XML"
        Me.chkBasePisCofinsXML.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(154, 47)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(164, 13)
        Me.Label39.TabIndex = 7
        Me.Label39.Text = "Regime Tributário FEDERAL:"
        '
        'chkGerarEstornoDevulucaoVendas
        '
        Me.chkGerarEstornoDevulucaoVendas.AutoSize = True
        Me.chkGerarEstornoDevulucaoVendas.Location = New System.Drawing.Point(326, 47)
        Me.chkGerarEstornoDevulucaoVendas.Name = "chkGerarEstornoDevulucaoVendas"
        Me.chkGerarEstornoDevulucaoVendas.Size = New System.Drawing.Size(206, 17)
        Me.chkGerarEstornoDevulucaoVendas.TabIndex = 8
        Me.chkGerarEstornoDevulucaoVendas.Text = "Gerar Estorno Devulucao Vendas"
        Me.chkGerarEstornoDevulucaoVendas.UseVisualStyleBackColor = True
        '
        'cmbRegimeTributario
        '
        Me.cmbRegimeTributario.Location = New System.Drawing.Point(540, 47)
        Me.cmbRegimeTributario.Name = "cmbRegimeTributario"
        Me.cmbRegimeTributario.Size = New System.Drawing.Size(200, 21)
        Me.cmbRegimeTributario.TabIndex = 9
        '
        'chkDesconsideraRateio
        '
        Me.chkDesconsideraRateio.AutoSize = True
        Me.chkDesconsideraRateio.Location = New System.Drawing.Point(748, 47)
        Me.chkDesconsideraRateio.Name = "chkDesconsideraRateio"
        Me.chkDesconsideraRateio.Size = New System.Drawing.Size(140, 17)
        Me.chkDesconsideraRateio.TabIndex = 10
        Me.chkDesconsideraRateio.Text = "Desconsidera Rateio"
        Me.chkDesconsideraRateio.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(6, 74)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(50, 13)
        Me.Label47.TabIndex = 11
        Me.Label47.Text = "Label47"
        '
        'chkSATComVisaoXML
        '
        Me.chkSATComVisaoXML.AutoSize = True
        Me.chkSATComVisaoXML.Location = New System.Drawing.Point(64, 74)
        Me.chkSATComVisaoXML.Name = "chkSATComVisaoXML"
        Me.chkSATComVisaoXML.Size = New System.Drawing.Size(122, 17)
        Me.chkSATComVisaoXML.TabIndex = 12
        Me.chkSATComVisaoXML.Text = "SATCom Visao XML"
        Me.chkSATComVisaoXML.UseVisualStyleBackColor = True
        '
        'cmbCodIncTrib
        '
        Me.cmbCodIncTrib.Location = New System.Drawing.Point(194, 74)
        Me.cmbCodIncTrib.Name = "cmbCodIncTrib"
        Me.cmbCodIncTrib.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodIncTrib.TabIndex = 13
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.txtCOD_CTA)
        Me.GroupBox9.Controls.Add(Me.Label120)
        Me.GroupBox9.Controls.Add(Me.lblIndAproCred)
        Me.GroupBox9.Controls.Add(Me.chkGerarCadastroTipoItemDefault)
        Me.GroupBox9.Controls.Add(Me.cmbIndAproCred)
        Me.GroupBox9.Controls.Add(Me.Label49)
        Me.GroupBox9.Controls.Add(Me.cmbCodTipoCont)
        Me.GroupBox9.Controls.Add(Me.Label50)
        Me.GroupBox9.Controls.Add(Me.chkConsiderarComoMatrizFederal)
        Me.GroupBox9.Controls.Add(Me.cmbCodContribuicao)
        Me.GroupBox9.Controls.Add(Me.chkLimparCOD_CTA)
        Me.GroupBox9.Controls.Add(Me.cmbIndAtivSPEDFederal)
        Me.GroupBox9.Controls.Add(Me.chkBlocoP)
        Me.GroupBox9.Controls.Add(Me.chkIntervensaoEmissaoPropriaPISCOFINS)
        Me.GroupBox9.Controls.Add(Me.chkConsiderarIPInoPISCOFINS)
        Me.GroupBox9.Controls.Add(Me.chkIntervensaoEmissaoPropriaICMS)
        Me.GroupBox9.Controls.Add(Me.txtCOD_ATIV_ECON)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 422)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(900, 131)
        Me.GroupBox9.TabIndex = 8
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Editar Dados"
        '
        'txtCOD_CTA
        '
        Me.txtCOD_CTA.Location = New System.Drawing.Point(6, 20)
        Me.txtCOD_CTA.Name = "txtCOD_CTA"
        Me.txtCOD_CTA.Size = New System.Drawing.Size(150, 20)
        Me.txtCOD_CTA.TabIndex = 0
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Location = New System.Drawing.Point(164, 20)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(56, 13)
        Me.Label120.TabIndex = 1
        Me.Label120.Text = "Label120"
        '
        'lblIndAproCred
        '
        Me.lblIndAproCred.AutoSize = True
        Me.lblIndAproCred.Location = New System.Drawing.Point(228, 20)
        Me.lblIndAproCred.Name = "lblIndAproCred"
        Me.lblIndAproCred.Size = New System.Drawing.Size(86, 13)
        Me.lblIndAproCred.TabIndex = 2
        Me.lblIndAproCred.Text = "Ind Apro Cred"
        '
        'chkGerarCadastroTipoItemDefault
        '
        Me.chkGerarCadastroTipoItemDefault.AutoSize = True
        Me.chkGerarCadastroTipoItemDefault.Location = New System.Drawing.Point(322, 20)
        Me.chkGerarCadastroTipoItemDefault.Name = "chkGerarCadastroTipoItemDefault"
        Me.chkGerarCadastroTipoItemDefault.Size = New System.Drawing.Size(218, 17)
        Me.chkGerarCadastroTipoItemDefault.TabIndex = 3
        Me.chkGerarCadastroTipoItemDefault.Text = "Gerar Cadastro Tipo Item Default"
        Me.chkGerarCadastroTipoItemDefault.UseVisualStyleBackColor = True
        '
        'cmbIndAproCred
        '
        Me.cmbIndAproCred.Location = New System.Drawing.Point(548, 20)
        Me.cmbIndAproCred.Name = "cmbIndAproCred"
        Me.cmbIndAproCred.Size = New System.Drawing.Size(200, 21)
        Me.cmbIndAproCred.TabIndex = 4
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(756, 20)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(50, 13)
        Me.Label49.TabIndex = 5
        Me.Label49.Text = "Label49"
        '
        'cmbCodTipoCont
        '
        Me.cmbCodTipoCont.Location = New System.Drawing.Point(6, 47)
        Me.cmbCodTipoCont.Name = "cmbCodTipoCont"
        Me.cmbCodTipoCont.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodTipoCont.TabIndex = 6
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(214, 47)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(50, 13)
        Me.Label50.TabIndex = 7
        Me.Label50.Text = "Label50"
        '
        'chkConsiderarComoMatrizFederal
        '
        Me.chkConsiderarComoMatrizFederal.AutoSize = True
        Me.chkConsiderarComoMatrizFederal.Location = New System.Drawing.Point(272, 47)
        Me.chkConsiderarComoMatrizFederal.Name = "chkConsiderarComoMatrizFederal"
        Me.chkConsiderarComoMatrizFederal.Size = New System.Drawing.Size(206, 17)
        Me.chkConsiderarComoMatrizFederal.TabIndex = 8
        Me.chkConsiderarComoMatrizFederal.Text = "Considerar Como Matriz Federal"
        Me.chkConsiderarComoMatrizFederal.UseVisualStyleBackColor = True
        '
        'cmbCodContribuicao
        '
        Me.cmbCodContribuicao.Location = New System.Drawing.Point(486, 47)
        Me.cmbCodContribuicao.Name = "cmbCodContribuicao"
        Me.cmbCodContribuicao.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodContribuicao.TabIndex = 9
        '
        'chkLimparCOD_CTA
        '
        Me.chkLimparCOD_CTA.AutoSize = True
        Me.chkLimparCOD_CTA.Location = New System.Drawing.Point(694, 47)
        Me.chkLimparCOD_CTA.Name = "chkLimparCOD_CTA"
        Me.chkLimparCOD_CTA.Size = New System.Drawing.Size(110, 17)
        Me.chkLimparCOD_CTA.TabIndex = 10
        Me.chkLimparCOD_CTA.Text = "Limpar COD CTA"
        Me.chkLimparCOD_CTA.UseVisualStyleBackColor = True
        '
        'cmbIndAtivSPEDFederal
        '
        Me.cmbIndAtivSPEDFederal.Location = New System.Drawing.Point(6, 74)
        Me.cmbIndAtivSPEDFederal.Name = "cmbIndAtivSPEDFederal"
        Me.cmbIndAtivSPEDFederal.Size = New System.Drawing.Size(200, 21)
        Me.cmbIndAtivSPEDFederal.TabIndex = 11
        '
        'chkBlocoP
        '
        Me.chkBlocoP.AutoSize = True
        Me.chkBlocoP.Location = New System.Drawing.Point(214, 74)
        Me.chkBlocoP.Name = "chkBlocoP"
        Me.chkBlocoP.Size = New System.Drawing.Size(68, 17)
        Me.chkBlocoP.TabIndex = 12
        Me.chkBlocoP.Text = "Bloco P"
        Me.chkBlocoP.UseVisualStyleBackColor = True
        '
        'chkIntervensaoEmissaoPropriaPISCOFINS
        '
        Me.chkIntervensaoEmissaoPropriaPISCOFINS.AutoSize = True
        Me.chkIntervensaoEmissaoPropriaPISCOFINS.Location = New System.Drawing.Point(290, 74)
        Me.chkIntervensaoEmissaoPropriaPISCOFINS.Name = "chkIntervensaoEmissaoPropriaPISCOFINS"
        Me.chkIntervensaoEmissaoPropriaPISCOFINS.Size = New System.Drawing.Size(248, 17)
        Me.chkIntervensaoEmissaoPropriaPISCOFINS.TabIndex = 13
        Me.chkIntervensaoEmissaoPropriaPISCOFINS.Text = "Intervensao Emissao Propria PISCOFINS"
        Me.chkIntervensaoEmissaoPropriaPISCOFINS.UseVisualStyleBackColor = True
        '
        'chkConsiderarIPInoPISCOFINS
        '
        Me.chkConsiderarIPInoPISCOFINS.AutoSize = True
        Me.chkConsiderarIPInoPISCOFINS.Location = New System.Drawing.Point(546, 74)
        Me.chkConsiderarIPInoPISCOFINS.Name = "chkConsiderarIPInoPISCOFINS"
        Me.chkConsiderarIPInoPISCOFINS.Size = New System.Drawing.Size(182, 17)
        Me.chkConsiderarIPInoPISCOFINS.TabIndex = 14
        Me.chkConsiderarIPInoPISCOFINS.Text = "Considerar IPIno PISCOFINS"
        Me.chkConsiderarIPInoPISCOFINS.UseVisualStyleBackColor = True
        '
        'chkIntervensaoEmissaoPropriaICMS
        '
        Me.chkIntervensaoEmissaoPropriaICMS.AutoSize = True
        Me.chkIntervensaoEmissaoPropriaICMS.Location = New System.Drawing.Point(6, 101)
        Me.chkIntervensaoEmissaoPropriaICMS.Name = "chkIntervensaoEmissaoPropriaICMS"
        Me.chkIntervensaoEmissaoPropriaICMS.Size = New System.Drawing.Size(218, 17)
        Me.chkIntervensaoEmissaoPropriaICMS.TabIndex = 15
        Me.chkIntervensaoEmissaoPropriaICMS.Text = "Intervensao Emissao Propria ICMS"
        Me.chkIntervensaoEmissaoPropriaICMS.UseVisualStyleBackColor = True
        '
        'txtCOD_ATIV_ECON
        '
        Me.txtCOD_ATIV_ECON.Location = New System.Drawing.Point(232, 101)
        Me.txtCOD_ATIV_ECON.Name = "txtCOD_ATIV_ECON"
        Me.txtCOD_ATIV_ECON.Size = New System.Drawing.Size(150, 20)
        Me.txtCOD_ATIV_ECON.TabIndex = 16
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.txtCodRecM605_08)
        Me.GroupBox7.Controls.Add(Me.txtCodRecM605_12)
        Me.GroupBox7.Controls.Add(Me.txtCodRecM205_08)
        Me.GroupBox7.Controls.Add(Me.txtCodRecM205_12)
        Me.GroupBox7.Controls.Add(Me.Label76)
        Me.GroupBox7.Controls.Add(Me.Label75)
        Me.GroupBox7.Controls.Add(Me.Label74)
        Me.GroupBox7.Controls.Add(Me.Label71)
        Me.GroupBox7.Controls.Add(Me.Label46)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 559)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(900, 69)
        Me.GroupBox7.TabIndex = 9
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "GroupBox7"
        '
        'txtCodRecM605_08
        '
        Me.txtCodRecM605_08.Location = New System.Drawing.Point(6, 20)
        Me.txtCodRecM605_08.Name = "txtCodRecM605_08"
        Me.txtCodRecM605_08.Size = New System.Drawing.Size(150, 20)
        Me.txtCodRecM605_08.TabIndex = 0
        '
        'txtCodRecM605_12
        '
        Me.txtCodRecM605_12.Location = New System.Drawing.Point(164, 20)
        Me.txtCodRecM605_12.Name = "txtCodRecM605_12"
        Me.txtCodRecM605_12.Size = New System.Drawing.Size(150, 20)
        Me.txtCodRecM605_12.TabIndex = 1
        '
        'txtCodRecM205_08
        '
        Me.txtCodRecM205_08.Location = New System.Drawing.Point(322, 20)
        Me.txtCodRecM205_08.Name = "txtCodRecM205_08"
        Me.txtCodRecM205_08.Size = New System.Drawing.Size(150, 20)
        Me.txtCodRecM205_08.TabIndex = 2
        '
        'txtCodRecM205_12
        '
        Me.txtCodRecM205_12.Location = New System.Drawing.Point(480, 20)
        Me.txtCodRecM205_12.Name = "txtCodRecM205_12"
        Me.txtCodRecM205_12.Size = New System.Drawing.Size(150, 20)
        Me.txtCodRecM205_12.TabIndex = 3
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(638, 20)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(50, 13)
        Me.Label76.TabIndex = 4
        Me.Label76.Text = "Label76"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(696, 20)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(50, 13)
        Me.Label75.TabIndex = 5
        Me.Label75.Text = "Label75"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(754, 20)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(50, 13)
        Me.Label74.TabIndex = 6
        Me.Label74.Text = "Label74"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(812, 20)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(50, 13)
        Me.Label71.TabIndex = 7
        Me.Label71.Text = "Label71"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(6, 46)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(50, 13)
        Me.Label46.TabIndex = 8
        Me.Label46.Text = "Label46"
        '
        'TcLog
        '
        Me.TcLog.Controls.Add(Me.tabDadosCadastrais)
        Me.TcLog.Controls.Add(Me.tabDadosIntegracao)
        Me.TcLog.Controls.Add(Me.tabInscSubstTributario)
        Me.TcLog.Controls.Add(Me.tabDadosComplementares)
        Me.TcLog.Controls.Add(Me.tabSPEDFederal)
        Me.TcLog.Controls.Add(Me.tabSPEDSefaz)
        Me.TcLog.Controls.Add(Me.tabSPEDSefaz2)
        Me.TcLog.Controls.Add(Me.tabCodAjuste1)
        Me.TcLog.Controls.Add(Me.tabCodAjuste2)
        Me.TcLog.Controls.Add(Me.tabCodAjuste3)
        Me.TcLog.Controls.Add(Me.tabCodAjuste4)
        Me.TcLog.Controls.Add(Me.tabCodAjuste5)
        Me.TcLog.Location = New System.Drawing.Point(336, 592)
        Me.TcLog.Name = "TcLog"
        Me.TcLog.SelectedIndex = 0
        Me.TcLog.Size = New System.Drawing.Size(920, 150)
        Me.TcLog.TabIndex = 3
        '
        'tabDadosCadastrais
        '
        Me.tabDadosCadastrais.Controls.Add(Me.dtgLogDadosCadastrais)
        Me.tabDadosCadastrais.Location = New System.Drawing.Point(4, 22)
        Me.tabDadosCadastrais.Name = "tabDadosCadastrais"
        Me.tabDadosCadastrais.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDadosCadastrais.Size = New System.Drawing.Size(912, 124)
        Me.tabDadosCadastrais.TabIndex = 0
        Me.tabDadosCadastrais.Text = "Dados Cadastrais"
        Me.tabDadosCadastrais.UseVisualStyleBackColor = True
        Me.tabDadosCadastrais.AutoScroll = True
        '
        'tabDadosIntegracao
        '
        Me.tabDadosIntegracao.Controls.Add(Me.dtgLogDadosIntegracao)
        Me.tabDadosIntegracao.Location = New System.Drawing.Point(4, 22)
        Me.tabDadosIntegracao.Name = "tabDadosIntegracao"
        Me.tabDadosIntegracao.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDadosIntegracao.Size = New System.Drawing.Size(912, 124)
        Me.tabDadosIntegracao.TabIndex = 1
        Me.tabDadosIntegracao.Text = "Dados Integração"
        Me.tabDadosIntegracao.UseVisualStyleBackColor = True
        Me.tabDadosIntegracao.AutoScroll = True
        '
        'dtgLogDadosCadastrais
        '
        Me.dtgLogDadosCadastrais.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgLogDadosCadastrais.Location = New System.Drawing.Point(6, 6)
        Me.dtgLogDadosCadastrais.Name = "dtgLogDadosCadastrais"
        Me.dtgLogDadosCadastrais.Size = New System.Drawing.Size(900, 220)
        Me.dtgLogDadosCadastrais.TabIndex = 0
        '
        'tabDadosComplementares
        '
        Me.tabDadosComplementares.Controls.Add(Me.dtgLogDadosComplementares)
        Me.tabDadosComplementares.Location = New System.Drawing.Point(4, 22)
        Me.tabDadosComplementares.Name = "tabDadosComplementares"
        Me.tabDadosComplementares.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDadosComplementares.Size = New System.Drawing.Size(912, 124)
        Me.tabDadosComplementares.TabIndex = 3
        Me.tabDadosComplementares.Text = "Dados Complementares"
        Me.tabDadosComplementares.UseVisualStyleBackColor = True
        Me.tabDadosComplementares.AutoScroll = True
        '
        'tabSPEDFederal
        '
        Me.tabSPEDFederal.Controls.Add(Me.dtgLogSPEDFederal)
        Me.tabSPEDFederal.Location = New System.Drawing.Point(4, 22)
        Me.tabSPEDFederal.Name = "tabSPEDFederal"
        Me.tabSPEDFederal.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSPEDFederal.Size = New System.Drawing.Size(912, 124)
        Me.tabSPEDFederal.TabIndex = 4
        Me.tabSPEDFederal.Text = "SPED Federal"
        Me.tabSPEDFederal.UseVisualStyleBackColor = True
        Me.tabSPEDFederal.AutoScroll = True
        '
        'tabSPEDSefaz
        '
        Me.tabSPEDSefaz.Controls.Add(Me.dtgLogSPEDSefaz)
        Me.tabSPEDSefaz.Location = New System.Drawing.Point(4, 22)
        Me.tabSPEDSefaz.Name = "tabSPEDSefaz"
        Me.tabSPEDSefaz.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSPEDSefaz.Size = New System.Drawing.Size(912, 124)
        Me.tabSPEDSefaz.TabIndex = 5
        Me.tabSPEDSefaz.Text = "Sefaz"
        Me.tabSPEDSefaz.UseVisualStyleBackColor = True
        Me.tabSPEDSefaz.AutoScroll = True
        '
        'tabCodAjuste1
        '
        Me.tabCodAjuste1.Controls.Add(Me.dtgLogCodAjuste1)
        Me.tabCodAjuste1.Location = New System.Drawing.Point(4, 22)
        Me.tabCodAjuste1.Name = "tabCodAjuste1"
        Me.tabCodAjuste1.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCodAjuste1.Size = New System.Drawing.Size(912, 124)
        Me.tabCodAjuste1.TabIndex = 7
        Me.tabCodAjuste1.Text = "Cód. Ajuste 1"
        Me.tabCodAjuste1.UseVisualStyleBackColor = True
        Me.tabCodAjuste1.AutoScroll = True
        '
        'tabCodAjuste2
        '
        Me.tabCodAjuste2.Controls.Add(Me.dtgLogCodAjuste2)
        Me.tabCodAjuste2.Location = New System.Drawing.Point(4, 22)
        Me.tabCodAjuste2.Name = "tabCodAjuste2"
        Me.tabCodAjuste2.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCodAjuste2.Size = New System.Drawing.Size(912, 124)
        Me.tabCodAjuste2.TabIndex = 8
        Me.tabCodAjuste2.Text = "Cód. Ajuste 2"
        Me.tabCodAjuste2.UseVisualStyleBackColor = True
        Me.tabCodAjuste2.AutoScroll = True
        '
        'tabCodAjuste3
        '
        Me.tabCodAjuste3.Controls.Add(Me.dtgLogCodAjuste3)
        Me.tabCodAjuste3.Location = New System.Drawing.Point(4, 22)
        Me.tabCodAjuste3.Name = "tabCodAjuste3"
        Me.tabCodAjuste3.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCodAjuste3.Size = New System.Drawing.Size(912, 124)
        Me.tabCodAjuste3.TabIndex = 9
        Me.tabCodAjuste3.Text = "Cód. Ajuste 3"
        Me.tabCodAjuste3.UseVisualStyleBackColor = True
        Me.tabCodAjuste3.AutoScroll = True
        '
        'dtgLogDadosIntegracao
        '
        Me.dtgLogDadosIntegracao.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgLogDadosIntegracao.Location = New System.Drawing.Point(6, 6)
        Me.dtgLogDadosIntegracao.Name = "dtgLogDadosIntegracao"
        Me.dtgLogDadosIntegracao.Size = New System.Drawing.Size(900, 220)
        Me.dtgLogDadosIntegracao.TabIndex = 0
        '
        'dtgLogDadosComplementares
        '
        Me.dtgLogDadosComplementares.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgLogDadosComplementares.Location = New System.Drawing.Point(6, 6)
        Me.dtgLogDadosComplementares.Name = "dtgLogDadosComplementares"
        Me.dtgLogDadosComplementares.Size = New System.Drawing.Size(900, 220)
        Me.dtgLogDadosComplementares.TabIndex = 0
        '
        'dtgLogSPEDFederal
        '
        Me.dtgLogSPEDFederal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgLogSPEDFederal.Location = New System.Drawing.Point(6, 6)
        Me.dtgLogSPEDFederal.Name = "dtgLogSPEDFederal"
        Me.dtgLogSPEDFederal.Size = New System.Drawing.Size(900, 220)
        Me.dtgLogSPEDFederal.TabIndex = 0
        '
        'dtgLogSPEDSefaz
        '
        Me.dtgLogSPEDSefaz.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgLogSPEDSefaz.Location = New System.Drawing.Point(6, 6)
        Me.dtgLogSPEDSefaz.Name = "dtgLogSPEDSefaz"
        Me.dtgLogSPEDSefaz.Size = New System.Drawing.Size(900, 220)
        Me.dtgLogSPEDSefaz.TabIndex = 0
        '
        'tabSPEDSefaz2
        '
        Me.tabSPEDSefaz2.Controls.Add(Me.dtgLogSPEDSefaz2)
        Me.tabSPEDSefaz2.Location = New System.Drawing.Point(4, 22)
        Me.tabSPEDSefaz2.Name = "tabSPEDSefaz2"
        Me.tabSPEDSefaz2.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSPEDSefaz2.Size = New System.Drawing.Size(912, 124)
        Me.tabSPEDSefaz2.TabIndex = 6
        Me.tabSPEDSefaz2.Text = "Sefaz 2"
        Me.tabSPEDSefaz2.UseVisualStyleBackColor = True
        Me.tabSPEDSefaz2.AutoScroll = True
        '
        'dtgLogSPEDSefaz2
        '
        Me.dtgLogSPEDSefaz2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgLogSPEDSefaz2.Location = New System.Drawing.Point(6, 6)
        Me.dtgLogSPEDSefaz2.Name = "dtgLogSPEDSefaz2"
        Me.dtgLogSPEDSefaz2.Size = New System.Drawing.Size(900, 220)
        Me.dtgLogSPEDSefaz2.TabIndex = 0
        '
        'dtgLogCodAjuste1
        '
        Me.dtgLogCodAjuste1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgLogCodAjuste1.Location = New System.Drawing.Point(6, 6)
        Me.dtgLogCodAjuste1.Name = "dtgLogCodAjuste1"
        Me.dtgLogCodAjuste1.Size = New System.Drawing.Size(900, 220)
        Me.dtgLogCodAjuste1.TabIndex = 0
        '
        'dtgLogCodAjuste2
        '
        Me.dtgLogCodAjuste2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgLogCodAjuste2.Location = New System.Drawing.Point(6, 6)
        Me.dtgLogCodAjuste2.Name = "dtgLogCodAjuste2"
        Me.dtgLogCodAjuste2.Size = New System.Drawing.Size(900, 220)
        Me.dtgLogCodAjuste2.TabIndex = 0
        '
        'dtgLogCodAjuste3
        '
        Me.dtgLogCodAjuste3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgLogCodAjuste3.Location = New System.Drawing.Point(6, 6)
        Me.dtgLogCodAjuste3.Name = "dtgLogCodAjuste3"
        Me.dtgLogCodAjuste3.Size = New System.Drawing.Size(900, 220)
        Me.dtgLogCodAjuste3.TabIndex = 0
        '
        'tabCodAjuste4
        '
        Me.tabCodAjuste4.Controls.Add(Me.dtgLogCodAjuste4)
        Me.tabCodAjuste4.Location = New System.Drawing.Point(4, 22)
        Me.tabCodAjuste4.Name = "tabCodAjuste4"
        Me.tabCodAjuste4.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCodAjuste4.Size = New System.Drawing.Size(912, 124)
        Me.tabCodAjuste4.TabIndex = 10
        Me.tabCodAjuste4.Text = "Cód. Ajuste 4"
        Me.tabCodAjuste4.UseVisualStyleBackColor = True
        Me.tabCodAjuste4.AutoScroll = True
        '
        'dtgLogCodAjuste4
        '
        Me.dtgLogCodAjuste4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgLogCodAjuste4.Location = New System.Drawing.Point(6, 6)
        Me.dtgLogCodAjuste4.Name = "dtgLogCodAjuste4"
        Me.dtgLogCodAjuste4.Size = New System.Drawing.Size(900, 220)
        Me.dtgLogCodAjuste4.TabIndex = 0
        '
        'tabInscSubstTributario
        '
        Me.tabInscSubstTributario.Controls.Add(Me.dtgLogInscSubstTributario)
        Me.tabInscSubstTributario.Location = New System.Drawing.Point(4, 22)
        Me.tabInscSubstTributario.Name = "tabInscSubstTributario"
        Me.tabInscSubstTributario.Padding = New System.Windows.Forms.Padding(3)
        Me.tabInscSubstTributario.Size = New System.Drawing.Size(912, 124)
        Me.tabInscSubstTributario.TabIndex = 2
        Me.tabInscSubstTributario.Text = "Insc. Subst. Tributário"
        Me.tabInscSubstTributario.UseVisualStyleBackColor = True
        Me.tabInscSubstTributario.AutoScroll = True
        '
        'dtgLogInscSubstTributario
        '
        Me.dtgLogInscSubstTributario.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgLogInscSubstTributario.Location = New System.Drawing.Point(6, 6)
        Me.dtgLogInscSubstTributario.Name = "dtgLogInscSubstTributario"
        Me.dtgLogInscSubstTributario.Size = New System.Drawing.Size(900, 220)
        Me.dtgLogInscSubstTributario.TabIndex = 0
        '
        'lblUsuarioAlteracao
        '
        Me.lblUsuarioAlteracao.AutoSize = True
        Me.lblUsuarioAlteracao.Location = New System.Drawing.Point(528, 748)
        Me.lblUsuarioAlteracao.Name = "lblUsuarioAlteracao"
        Me.lblUsuarioAlteracao.Size = New System.Drawing.Size(110, 13)
        Me.lblUsuarioAlteracao.TabIndex = 6
        Me.lblUsuarioAlteracao.Text = "Usuario Alteracao"
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Location = New System.Drawing.Point(464, 748)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(56, 13)
        Me.Label129.TabIndex = 5
        Me.Label129.Text = "Label129"
        '
        'lblUltimaAlteracao
        '
        Me.lblUltimaAlteracao.AutoSize = True
        Me.lblUltimaAlteracao.Location = New System.Drawing.Point(710, 748)
        Me.lblUltimaAlteracao.Name = "lblUltimaAlteracao"
        Me.lblUltimaAlteracao.Size = New System.Drawing.Size(104, 13)
        Me.lblUltimaAlteracao.TabIndex = 8
        Me.lblUltimaAlteracao.Text = "Ultima Alteracao"
        '
        'Label176
        '
        Me.Label176.AutoSize = True
        Me.Label176.Location = New System.Drawing.Point(646, 748)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(56, 13)
        Me.Label176.TabIndex = 7
        Me.Label176.Text = "Label176"
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.rdbBlocoGPeriodoAnterior)
        Me.GroupBox20.Controls.Add(Me.rdbBlocoGPeriodoAtual)
        Me.GroupBox20.Controls.Add(Me.rdbBlocoGNaoCalcula)
        Me.GroupBox20.Controls.Add(Me.Label62)
        Me.GroupBox20.Controls.Add(Me.btnAjudaBlocoG)
        Me.GroupBox20.Controls.Add(Me.txtVigenciaCIAPAte)
        Me.GroupBox20.Controls.Add(Me.Label160)
        Me.GroupBox20.Controls.Add(Me.txtVigenciaCIAPDe)
        Me.GroupBox20.Location = New System.Drawing.Point(6, 85)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(440, 102)
        Me.GroupBox20.TabIndex = 1
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "GroupBox20"
        '
        'rdbBlocoGPeriodoAnterior
        '
        Me.rdbBlocoGPeriodoAnterior.AutoSize = True
        Me.rdbBlocoGPeriodoAnterior.Location = New System.Drawing.Point(6, 20)
        Me.rdbBlocoGPeriodoAnterior.Name = "rdbBlocoGPeriodoAnterior"
        Me.rdbBlocoGPeriodoAnterior.Size = New System.Drawing.Size(164, 17)
        Me.rdbBlocoGPeriodoAnterior.TabIndex = 0
        Me.rdbBlocoGPeriodoAnterior.Text = "Bloco GPeriodo Anterior"
        Me.rdbBlocoGPeriodoAnterior.UseVisualStyleBackColor = True
        '
        'rdbBlocoGPeriodoAtual
        '
        Me.rdbBlocoGPeriodoAtual.AutoSize = True
        Me.rdbBlocoGPeriodoAtual.Location = New System.Drawing.Point(178, 20)
        Me.rdbBlocoGPeriodoAtual.Name = "rdbBlocoGPeriodoAtual"
        Me.rdbBlocoGPeriodoAtual.Size = New System.Drawing.Size(146, 17)
        Me.rdbBlocoGPeriodoAtual.TabIndex = 1
        Me.rdbBlocoGPeriodoAtual.Text = "Bloco GPeriodo Atual"
        Me.rdbBlocoGPeriodoAtual.UseVisualStyleBackColor = True
        '
        'rdbBlocoGNaoCalcula
        '
        Me.rdbBlocoGNaoCalcula.AutoSize = True
        Me.rdbBlocoGNaoCalcula.Location = New System.Drawing.Point(6, 43)
        Me.rdbBlocoGNaoCalcula.Name = "rdbBlocoGNaoCalcula"
        Me.rdbBlocoGNaoCalcula.Size = New System.Drawing.Size(134, 17)
        Me.rdbBlocoGNaoCalcula.TabIndex = 2
        Me.rdbBlocoGNaoCalcula.Text = "Bloco GNao Calcula"
        Me.rdbBlocoGNaoCalcula.UseVisualStyleBackColor = True
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(148, 43)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(50, 13)
        Me.Label62.TabIndex = 3
        Me.Label62.Text = "Label62"
        '
        'btnAjudaBlocoG
        '
        Me.btnAjudaBlocoG.Location = New System.Drawing.Point(206, 43)
        Me.btnAjudaBlocoG.Name = "btnAjudaBlocoG"
        Me.btnAjudaBlocoG.Size = New System.Drawing.Size(23, 23)
        Me.btnAjudaBlocoG.TabIndex = 4
        Me.btnAjudaBlocoG.Text = "?"
        Me.btnAjudaBlocoG.UseVisualStyleBackColor = True
        '
        'txtVigenciaCIAPAte
        '
        Me.txtVigenciaCIAPAte.Location = New System.Drawing.Point(237, 43)
        Me.txtVigenciaCIAPAte.Name = "txtVigenciaCIAPAte"
        Me.txtVigenciaCIAPAte.Size = New System.Drawing.Size(150, 20)
        Me.txtVigenciaCIAPAte.TabIndex = 5
        '
        'Label160
        '
        Me.Label160.AutoSize = True
        Me.Label160.Location = New System.Drawing.Point(6, 72)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(56, 13)
        Me.Label160.TabIndex = 6
        Me.Label160.Text = "Label160"
        '
        'txtVigenciaCIAPDe
        '
        Me.txtVigenciaCIAPDe.Location = New System.Drawing.Point(70, 72)
        Me.txtVigenciaCIAPDe.Name = "txtVigenciaCIAPDe"
        Me.txtVigenciaCIAPDe.Size = New System.Drawing.Size(150, 20)
        Me.txtVigenciaCIAPDe.TabIndex = 7
        '
        'pnlAjudaBlocoG
        '
        Me.pnlAjudaBlocoG.Controls.Add(Me.Label177)
        Me.pnlAjudaBlocoG.Controls.Add(Me.Label179)
        Me.pnlAjudaBlocoG.Controls.Add(Me.Label178)
        Me.pnlAjudaBlocoG.Location = New System.Drawing.Point(6, 6)
        Me.pnlAjudaBlocoG.Name = "pnlAjudaBlocoG"
        Me.pnlAjudaBlocoG.Size = New System.Drawing.Size(420, 29)
        Me.pnlAjudaBlocoG.TabIndex = 10
        Me.pnlAjudaBlocoG.Visible = False
        Me.pnlAjudaBlocoG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'Label177
        '
        Me.Label177.AutoSize = True
        Me.Label177.Location = New System.Drawing.Point(6, 6)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(56, 13)
        Me.Label177.TabIndex = 0
        Me.Label177.Text = "Label177"
        '
        'Label179
        '
        Me.Label179.AutoSize = True
        Me.Label179.Location = New System.Drawing.Point(70, 6)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(56, 13)
        Me.Label179.TabIndex = 1
        Me.Label179.Text = "Label179"
        '
        'Label178
        '
        Me.Label178.AutoSize = True
        Me.Label178.Location = New System.Drawing.Point(134, 6)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(56, 13)
        Me.Label178.TabIndex = 2
        Me.Label178.Text = "Label178"
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.ComboBox1)
        Me.TabPage9.Controls.Add(Me.Label180)
        Me.TabPage9.Controls.Add(Me.ComboBox2)
        Me.TabPage9.Controls.Add(Me.Label181)
        Me.TabPage9.Controls.Add(Me.ComboBox3)
        Me.TabPage9.Controls.Add(Me.Label182)
        Me.TabPage9.Controls.Add(Me.ComboBox4)
        Me.TabPage9.Controls.Add(Me.Label183)
        Me.TabPage9.Controls.Add(Me.ComboBox5)
        Me.TabPage9.Controls.Add(Me.Label184)
        Me.TabPage9.Controls.Add(Me.ComboBox6)
        Me.TabPage9.Controls.Add(Me.Label185)
        Me.TabPage9.Controls.Add(Me.Label186)
        Me.TabPage9.Controls.Add(Me.ComboBox7)
        Me.TabPage9.Controls.Add(Me.Label187)
        Me.TabPage9.Controls.Add(Me.ComboBox8)
        Me.TabPage9.Controls.Add(Me.Label188)
        Me.TabPage9.Controls.Add(Me.ComboBox9)
        Me.TabPage9.Controls.Add(Me.Label189)
        Me.TabPage9.Controls.Add(Me.ComboBox10)
        Me.TabPage9.Controls.Add(Me.Label190)
        Me.TabPage9.Controls.Add(Me.ComboBox11)
        Me.TabPage9.Controls.Add(Me.cmbCodAjuste_54)
        Me.TabPage9.Controls.Add(Me.Label193)
        Me.TabPage9.Controls.Add(Me.cmbCodAjuste_53)
        Me.TabPage9.Controls.Add(Me.Label194)
        Me.TabPage9.Controls.Add(Me.cmbCodAjuste_52)
        Me.TabPage9.Controls.Add(Me.Label192)
        Me.TabPage9.Controls.Add(Me.cmbCodAjuste_51)
        Me.TabPage9.Controls.Add(Me.Label191)
        Me.TabPage9.Controls.Add(Me.ckbIntervencaoIEParticipanteDivergeIEXML)
        Me.TabPage9.Controls.Add(Me.chkBasePisCofinsXMLSaidas)
        Me.TabPage9.Controls.Add(Me.txtDataAberturaCNPJ)
        Me.TabPage9.Controls.Add(Me.Label195)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(892, 394)
        Me.TabPage9.TabIndex = 6
        Me.TabPage9.Text = "Cód. Ajuste 5"
        Me.TabPage9.UseVisualStyleBackColor = True
        Me.TabPage9.AutoScroll = True
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(6, 6)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox1.TabIndex = 0
        '
        'Label180
        '
        Me.Label180.AutoSize = True
        Me.Label180.Location = New System.Drawing.Point(214, 6)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(56, 13)
        Me.Label180.TabIndex = 1
        Me.Label180.Text = "Label180"
        '
        'ComboBox2
        '
        Me.ComboBox2.Location = New System.Drawing.Point(278, 6)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox2.TabIndex = 2
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.Location = New System.Drawing.Point(486, 6)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(56, 13)
        Me.Label181.TabIndex = 3
        Me.Label181.Text = "Label181"
        '
        'ComboBox3
        '
        Me.ComboBox3.Location = New System.Drawing.Point(550, 6)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox3.TabIndex = 4
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.Location = New System.Drawing.Point(758, 6)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(56, 13)
        Me.Label182.TabIndex = 5
        Me.Label182.Text = "Label182"
        '
        'ComboBox4
        '
        Me.ComboBox4.Location = New System.Drawing.Point(6, 33)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox4.TabIndex = 6
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.Location = New System.Drawing.Point(214, 33)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(56, 13)
        Me.Label183.TabIndex = 7
        Me.Label183.Text = "Label183"
        '
        'ComboBox5
        '
        Me.ComboBox5.Location = New System.Drawing.Point(278, 33)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox5.TabIndex = 8
        '
        'Label184
        '
        Me.Label184.AutoSize = True
        Me.Label184.Location = New System.Drawing.Point(486, 33)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(56, 13)
        Me.Label184.TabIndex = 9
        Me.Label184.Text = "Label184"
        '
        'ComboBox6
        '
        Me.ComboBox6.Location = New System.Drawing.Point(550, 33)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox6.TabIndex = 10
        '
        'Label185
        '
        Me.Label185.AutoSize = True
        Me.Label185.Location = New System.Drawing.Point(758, 33)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(56, 13)
        Me.Label185.TabIndex = 11
        Me.Label185.Text = "Label185"
        '
        'Label186
        '
        Me.Label186.AutoSize = True
        Me.Label186.Location = New System.Drawing.Point(822, 33)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(56, 13)
        Me.Label186.TabIndex = 12
        Me.Label186.Text = "Label186"
        '
        'ComboBox7
        '
        Me.ComboBox7.Location = New System.Drawing.Point(6, 60)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox7.TabIndex = 13
        '
        'Label187
        '
        Me.Label187.AutoSize = True
        Me.Label187.Location = New System.Drawing.Point(214, 60)
        Me.Label187.Name = "Label187"
        Me.Label187.Size = New System.Drawing.Size(56, 13)
        Me.Label187.TabIndex = 14
        Me.Label187.Text = "Label187"
        '
        'ComboBox8
        '
        Me.ComboBox8.Location = New System.Drawing.Point(278, 60)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox8.TabIndex = 15
        '
        'Label188
        '
        Me.Label188.AutoSize = True
        Me.Label188.Location = New System.Drawing.Point(486, 60)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(56, 13)
        Me.Label188.TabIndex = 16
        Me.Label188.Text = "Label188"
        '
        'ComboBox9
        '
        Me.ComboBox9.Location = New System.Drawing.Point(550, 60)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox9.TabIndex = 17
        '
        'Label189
        '
        Me.Label189.AutoSize = True
        Me.Label189.Location = New System.Drawing.Point(758, 60)
        Me.Label189.Name = "Label189"
        Me.Label189.Size = New System.Drawing.Size(56, 13)
        Me.Label189.TabIndex = 18
        Me.Label189.Text = "Label189"
        '
        'ComboBox10
        '
        Me.ComboBox10.Location = New System.Drawing.Point(6, 87)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox10.TabIndex = 19
        '
        'Label190
        '
        Me.Label190.AutoSize = True
        Me.Label190.Location = New System.Drawing.Point(214, 87)
        Me.Label190.Name = "Label190"
        Me.Label190.Size = New System.Drawing.Size(56, 13)
        Me.Label190.TabIndex = 20
        Me.Label190.Text = "Label190"
        '
        'ComboBox11
        '
        Me.ComboBox11.Location = New System.Drawing.Point(278, 87)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox11.TabIndex = 21
        '
        'cmbCodAjuste_54
        '
        Me.cmbCodAjuste_54.Location = New System.Drawing.Point(486, 87)
        Me.cmbCodAjuste_54.Name = "cmbCodAjuste_54"
        Me.cmbCodAjuste_54.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_54.TabIndex = 22
        '
        'Label193
        '
        Me.Label193.AutoSize = True
        Me.Label193.Location = New System.Drawing.Point(694, 87)
        Me.Label193.Name = "Label193"
        Me.Label193.Size = New System.Drawing.Size(56, 13)
        Me.Label193.TabIndex = 23
        Me.Label193.Text = "Label193"
        '
        'cmbCodAjuste_53
        '
        Me.cmbCodAjuste_53.Location = New System.Drawing.Point(6, 114)
        Me.cmbCodAjuste_53.Name = "cmbCodAjuste_53"
        Me.cmbCodAjuste_53.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_53.TabIndex = 24
        '
        'Label194
        '
        Me.Label194.AutoSize = True
        Me.Label194.Location = New System.Drawing.Point(214, 114)
        Me.Label194.Name = "Label194"
        Me.Label194.Size = New System.Drawing.Size(56, 13)
        Me.Label194.TabIndex = 25
        Me.Label194.Text = "Label194"
        '
        'cmbCodAjuste_52
        '
        Me.cmbCodAjuste_52.Location = New System.Drawing.Point(278, 114)
        Me.cmbCodAjuste_52.Name = "cmbCodAjuste_52"
        Me.cmbCodAjuste_52.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_52.TabIndex = 26
        '
        'Label192
        '
        Me.Label192.AutoSize = True
        Me.Label192.Location = New System.Drawing.Point(486, 114)
        Me.Label192.Name = "Label192"
        Me.Label192.Size = New System.Drawing.Size(56, 13)
        Me.Label192.TabIndex = 27
        Me.Label192.Text = "Label192"
        '
        'cmbCodAjuste_51
        '
        Me.cmbCodAjuste_51.Location = New System.Drawing.Point(550, 114)
        Me.cmbCodAjuste_51.Name = "cmbCodAjuste_51"
        Me.cmbCodAjuste_51.Size = New System.Drawing.Size(200, 21)
        Me.cmbCodAjuste_51.TabIndex = 28
        '
        'Label191
        '
        Me.Label191.AutoSize = True
        Me.Label191.Location = New System.Drawing.Point(758, 114)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(56, 13)
        Me.Label191.TabIndex = 29
        Me.Label191.Text = "Label191"
        '
        'tabCodAjuste5
        '
        Me.tabCodAjuste5.Controls.Add(Me.dtgLogCodAjuste5)
        Me.tabCodAjuste5.Location = New System.Drawing.Point(4, 22)
        Me.tabCodAjuste5.Name = "tabCodAjuste5"
        Me.tabCodAjuste5.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCodAjuste5.Size = New System.Drawing.Size(912, 124)
        Me.tabCodAjuste5.TabIndex = 11
        Me.tabCodAjuste5.Text = "Cód. Ajuste 5"
        Me.tabCodAjuste5.UseVisualStyleBackColor = True
        Me.tabCodAjuste5.AutoScroll = True
        '
        'dtgLogCodAjuste5
        '
        Me.dtgLogCodAjuste5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgLogCodAjuste5.Location = New System.Drawing.Point(6, 6)
        Me.dtgLogCodAjuste5.Name = "dtgLogCodAjuste5"
        Me.dtgLogCodAjuste5.Size = New System.Drawing.Size(900, 220)
        Me.dtgLogCodAjuste5.TabIndex = 0
        '
        'ckbIntervencaoIEParticipanteDivergeIEXML
        '
        Me.ckbIntervencaoIEParticipanteDivergeIEXML.AutoSize = True
        Me.ckbIntervencaoIEParticipanteDivergeIEXML.Location = New System.Drawing.Point(6, 141)
        Me.ckbIntervencaoIEParticipanteDivergeIEXML.Name = "ckbIntervencaoIEParticipanteDivergeIEXML"
        Me.ckbIntervencaoIEParticipanteDivergeIEXML.Size = New System.Drawing.Size(266, 17)
        Me.ckbIntervencaoIEParticipanteDivergeIEXML.TabIndex = 30
        Me.ckbIntervencaoIEParticipanteDivergeIEXML.Text = "Intervencao IEParticipante Diverge IEXML"
        Me.ckbIntervencaoIEParticipanteDivergeIEXML.UseVisualStyleBackColor = True
        '
        'chkBasePisCofinsXMLSaidas
        '
        Me.chkBasePisCofinsXMLSaidas.AutoSize = True
        Me.chkBasePisCofinsXMLSaidas.Location = New System.Drawing.Point(280, 141)
        Me.chkBasePisCofinsXMLSaidas.Name = "chkBasePisCofinsXMLSaidas"
        Me.chkBasePisCofinsXMLSaidas.Size = New System.Drawing.Size(176, 17)
        Me.chkBasePisCofinsXMLSaidas.TabIndex = 31
        Me.chkBasePisCofinsXMLSaidas.Text = "Base Pis Cofins XMLSaidas"
        Me.chkBasePisCofinsXMLSaidas.UseVisualStyleBackColor = True
        '
        'txtDataAberturaCNPJ
        '
        Me.txtDataAberturaCNPJ.Location = New System.Drawing.Point(464, 141)
        Me.txtDataAberturaCNPJ.Name = "txtDataAberturaCNPJ"
        Me.txtDataAberturaCNPJ.Size = New System.Drawing.Size(80, 20)
        Me.txtDataAberturaCNPJ.TabIndex = 32
        '
        'Label195
        '
        Me.Label195.AutoSize = True
        Me.Label195.Location = New System.Drawing.Point(552, 141)
        Me.Label195.Name = "Label195"
        Me.Label195.Size = New System.Drawing.Size(56, 13)
        Me.Label195.TabIndex = 33
        Me.Label195.Text = "Label195"
        '
        'gpBlocoK
        '
        Me.gpBlocoK.Controls.Add(Me.cmbTipoLeiauteK010)
        Me.gpBlocoK.Controls.Add(Me.Label197)
        Me.gpBlocoK.Controls.Add(Me.txtDataBaixaCNPJ)
        Me.gpBlocoK.Controls.Add(Me.Label196)
        Me.gpBlocoK.Controls.Add(Me.cmbNatRendPadraoR4080)
        Me.gpBlocoK.Location = New System.Drawing.Point(6, 193)
        Me.gpBlocoK.Name = "gpBlocoK"
        Me.gpBlocoK.Size = New System.Drawing.Size(440, 78)
        Me.gpBlocoK.TabIndex = 2
        Me.gpBlocoK.TabStop = False
        Me.gpBlocoK.Text = "Bloco K"
        '
        'cmbTipoLeiauteK010
        '
        Me.cmbTipoLeiauteK010.Location = New System.Drawing.Point(6, 20)
        Me.cmbTipoLeiauteK010.Name = "cmbTipoLeiauteK010"
        Me.cmbTipoLeiauteK010.Size = New System.Drawing.Size(200, 21)
        Me.cmbTipoLeiauteK010.TabIndex = 0
        '
        'Label197
        '
        Me.Label197.AutoSize = True
        Me.Label197.Location = New System.Drawing.Point(214, 20)
        Me.Label197.Name = "Label197"
        Me.Label197.Size = New System.Drawing.Size(56, 13)
        Me.Label197.TabIndex = 1
        Me.Label197.Text = "Label197"
        '
        'txtDataBaixaCNPJ
        '
        Me.txtDataBaixaCNPJ.Location = New System.Drawing.Point(278, 20)
        Me.txtDataBaixaCNPJ.Name = "txtDataBaixaCNPJ"
        Me.txtDataBaixaCNPJ.Size = New System.Drawing.Size(80, 20)
        Me.txtDataBaixaCNPJ.TabIndex = 2
        '
        'Label196
        '
        Me.Label196.AutoSize = True
        Me.Label196.Location = New System.Drawing.Point(366, 20)
        Me.Label196.Name = "Label196"
        Me.Label196.Size = New System.Drawing.Size(56, 13)
        Me.Label196.TabIndex = 3
        Me.Label196.Text = "Label196"
        '
        'txtDeduzirICMSdePisConfins_VigenciaInicialEntradas
        '
        Me.txtDeduzirICMSdePisConfins_VigenciaInicialEntradas.Location = New System.Drawing.Point(222, 213)
        Me.txtDeduzirICMSdePisConfins_VigenciaInicialEntradas.Name = "txtDeduzirICMSdePisConfins_VigenciaInicialEntradas"
        Me.txtDeduzirICMSdePisConfins_VigenciaInicialEntradas.Size = New System.Drawing.Size(80, 20)
        Me.txtDeduzirICMSdePisConfins_VigenciaInicialEntradas.TabIndex = 21
        '
        'txtDeduzirICMSdePisConfins_VigenciaFinalEntradas
        '
        Me.txtDeduzirICMSdePisConfins_VigenciaFinalEntradas.Location = New System.Drawing.Point(310, 213)
        Me.txtDeduzirICMSdePisConfins_VigenciaFinalEntradas.Name = "txtDeduzirICMSdePisConfins_VigenciaFinalEntradas"
        Me.txtDeduzirICMSdePisConfins_VigenciaFinalEntradas.Size = New System.Drawing.Size(80, 20)
        Me.txtDeduzirICMSdePisConfins_VigenciaFinalEntradas.TabIndex = 22
        '
        'Label198
        '
        Me.Label198.AutoSize = True
        Me.Label198.Location = New System.Drawing.Point(6, 239)
        Me.Label198.Name = "Label198"
        Me.Label198.Size = New System.Drawing.Size(56, 13)
        Me.Label198.TabIndex = 23
        Me.Label198.Text = "Label198"
        '
        'btnAjudaVigenciaExclusaoICMSBasePisCofinsEntradas
        '
        Me.btnAjudaVigenciaExclusaoICMSBasePisCofinsEntradas.Location = New System.Drawing.Point(70, 239)
        Me.btnAjudaVigenciaExclusaoICMSBasePisCofinsEntradas.Name = "btnAjudaVigenciaExclusaoICMSBasePisCofinsEntradas"
        Me.btnAjudaVigenciaExclusaoICMSBasePisCofinsEntradas.Size = New System.Drawing.Size(23, 23)
        Me.btnAjudaVigenciaExclusaoICMSBasePisCofinsEntradas.TabIndex = 24
        Me.btnAjudaVigenciaExclusaoICMSBasePisCofinsEntradas.Text = "?"
        Me.btnAjudaVigenciaExclusaoICMSBasePisCofinsEntradas.UseVisualStyleBackColor = True
        '
        'pnlAjudaVigenciaExclusaoICMSBasePisCofinsEntradas
        '
        Me.pnlAjudaVigenciaExclusaoICMSBasePisCofinsEntradas.Controls.Add(Me.Label200)
        Me.pnlAjudaVigenciaExclusaoICMSBasePisCofinsEntradas.Location = New System.Drawing.Point(6, 6)
        Me.pnlAjudaVigenciaExclusaoICMSBasePisCofinsEntradas.Name = "pnlAjudaVigenciaExclusaoICMSBasePisCofinsEntradas"
        Me.pnlAjudaVigenciaExclusaoICMSBasePisCofinsEntradas.Size = New System.Drawing.Size(420, 29)
        Me.pnlAjudaVigenciaExclusaoICMSBasePisCofinsEntradas.TabIndex = 3
        Me.pnlAjudaVigenciaExclusaoICMSBasePisCofinsEntradas.Visible = False
        Me.pnlAjudaVigenciaExclusaoICMSBasePisCofinsEntradas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'Label200
        '
        Me.Label200.AutoSize = True
        Me.Label200.Location = New System.Drawing.Point(6, 6)
        Me.Label200.Name = "Label200"
        Me.Label200.Size = New System.Drawing.Size(56, 13)
        Me.Label200.TabIndex = 0
        Me.Label200.Text = "Label200"
        '
        'btnAssocciaNFC
        '
        Me.btnAssocciaNFC.Name = "btnAssocciaNFC"
        Me.btnAssocciaNFC.Text = "Assoccia NFC"
        '
        'RDDeduzirICMSdePisConfinsNFEEntradasXML
        '
        Me.RDDeduzirICMSdePisConfinsNFEEntradasXML.AutoSize = True
        Me.RDDeduzirICMSdePisConfinsNFEEntradasXML.Location = New System.Drawing.Point(101, 239)
        Me.RDDeduzirICMSdePisConfinsNFEEntradasXML.Name = "RDDeduzirICMSdePisConfinsNFEEntradasXML"
        Me.RDDeduzirICMSdePisConfinsNFEEntradasXML.Size = New System.Drawing.Size(278, 17)
        Me.RDDeduzirICMSdePisConfinsNFEEntradasXML.TabIndex = 25
        Me.RDDeduzirICMSdePisConfinsNFEEntradasXML.Text = "Deduzir ICMSde Pis Confins NFEEntradas XML"
        Me.RDDeduzirICMSdePisConfinsNFEEntradasXML.UseVisualStyleBackColor = True
        '
        'RDDeduzirICMSdePisConfinsNFEEntradasEscriturado
        '
        Me.RDDeduzirICMSdePisConfinsNFEEntradasEscriturado.AutoSize = True
        Me.RDDeduzirICMSdePisConfinsNFEEntradasEscriturado.Location = New System.Drawing.Point(6, 268)
        Me.RDDeduzirICMSdePisConfinsNFEEntradasEscriturado.Name = "RDDeduzirICMSdePisConfinsNFEEntradasEscriturado"
        Me.RDDeduzirICMSdePisConfinsNFEEntradasEscriturado.Size = New System.Drawing.Size(326, 17)
        Me.RDDeduzirICMSdePisConfinsNFEEntradasEscriturado.TabIndex = 26
        Me.RDDeduzirICMSdePisConfinsNFEEntradasEscriturado.Text = "Deduzir ICMSde Pis Confins NFEEntradas Escriturado"
        Me.RDDeduzirICMSdePisConfinsNFEEntradasEscriturado.UseVisualStyleBackColor = True
        '
        'Label199
        '
        Me.Label199.AutoSize = True
        Me.Label199.Location = New System.Drawing.Point(340, 268)
        Me.Label199.Name = "Label199"
        Me.Label199.Size = New System.Drawing.Size(56, 13)
        Me.Label199.TabIndex = 27
        Me.Label199.Text = "Label199"
        '
        'Label201
        '
        Me.Label201.AutoSize = True
        Me.Label201.Location = New System.Drawing.Point(6, 291)
        Me.Label201.Name = "Label201"
        Me.Label201.Size = New System.Drawing.Size(56, 13)
        Me.Label201.TabIndex = 28
        Me.Label201.Text = "Label201"
        '
        'cmbNatRendPadraoR4080
        '
        Me.cmbNatRendPadraoR4080.Location = New System.Drawing.Point(6, 47)
        Me.cmbNatRendPadraoR4080.Name = "cmbNatRendPadraoR4080"
        Me.cmbNatRendPadraoR4080.Size = New System.Drawing.Size(200, 21)
        Me.cmbNatRendPadraoR4080.TabIndex = 4
        '
        'frm02
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 772)
        Me.Controls.Add(Me.lblUltimaAlteracao)
        Me.Controls.Add(Me.Label176)
        Me.Controls.Add(Me.lblUsuarioAlteracao)
        Me.Controls.Add(Me.Label129)
        Me.Controls.Add(Me.btnExportarLog)
        Me.Controls.Add(Me.TcLog)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frm02"
        Me.Text = "Caixas de Entrada"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgLogDadosCadastrais, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgLogDadosIntegracao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgLogDadosComplementares, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgLogSPEDFederal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgLogSPEDSefaz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgLogSPEDSefaz2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgLogCodAjuste1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgLogCodAjuste2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgLogCodAjuste3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgLogCodAjuste4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgLogInscSubstTributario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgLogCodAjuste5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAjudaVigenciaExclusaoICMSBasePisCofinsEntradas.ResumeLayout(False)
        Me.pnlAjudaVigenciaExclusaoICMSBasePisCofinsEntradas.PerformLayout()
        Me.gpBlocoK.ResumeLayout(False)
        Me.gpBlocoK.PerformLayout()
        Me.tabCodAjuste5.ResumeLayout(False)
        Me.tabCodAjuste5.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        Me.pnlAjudaBlocoG.ResumeLayout(False)
        Me.pnlAjudaBlocoG.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.tabInscSubstTributario.ResumeLayout(False)
        Me.tabInscSubstTributario.PerformLayout()
        Me.tabCodAjuste4.ResumeLayout(False)
        Me.tabCodAjuste4.PerformLayout()
        Me.tabSPEDSefaz2.ResumeLayout(False)
        Me.tabSPEDSefaz2.PerformLayout()
        Me.tabCodAjuste3.ResumeLayout(False)
        Me.tabCodAjuste3.PerformLayout()
        Me.tabCodAjuste2.ResumeLayout(False)
        Me.tabCodAjuste2.PerformLayout()
        Me.tabCodAjuste1.ResumeLayout(False)
        Me.tabCodAjuste1.PerformLayout()
        Me.tabSPEDSefaz.ResumeLayout(False)
        Me.tabSPEDSefaz.PerformLayout()
        Me.tabSPEDFederal.ResumeLayout(False)
        Me.tabSPEDFederal.PerformLayout()
        Me.tabDadosComplementares.ResumeLayout(False)
        Me.tabDadosComplementares.PerformLayout()
        Me.tabDadosIntegracao.ResumeLayout(False)
        Me.tabDadosIntegracao.PerformLayout()
        Me.tabDadosCadastrais.ResumeLayout(False)
        Me.tabDadosCadastrais.PerformLayout()
        Me.TcLog.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.gpR1010.ResumeLayout(False)
        Me.gpR1010.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.pnlDeduzirICMSdePISCOFINS.ResumeLayout(False)
        Me.pnlDeduzirICMSdePISCOFINS.PerformLayout()
        Me.AbaFederal.ResumeLayout(False)
        Me.AbaFederal.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.AbaSefaz2.ResumeLayout(False)
        Me.AbaSefaz2.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.gpRegimeEspecialICMS.ResumeLayout(False)
        Me.gpRegimeEspecialICMS.PerformLayout()
        Me.gpCIAP.ResumeLayout(False)
        Me.gpCIAP.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.pnlManifAutomatica.ResumeLayout(False)
        Me.pnlManifAutomatica.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.AbaSefaz.ResumeLayout(False)
        Me.AbaSefaz.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.grtpNomeRegraConversao.ResumeLayout(False)
        Me.grtpNomeRegraConversao.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.AbaSPED.ResumeLayout(False)
        Me.AbaSPED.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.panArquivo.ResumeLayout(False)
        Me.panArquivo.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents cmbCacularAjusteInventario2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents cmbCodAjuste_20 As System.Windows.Forms.ComboBox
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents cmbCodAjuste_28 As System.Windows.Forms.ComboBox
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents cmbCodAjuste_27 As System.Windows.Forms.ComboBox
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents cmbCodAjuste_29 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkIncluirSTLivroFiscal As System.Windows.Forms.CheckBox
    Friend WithEvents LblIncluirSTLivroFiscal As System.Windows.Forms.Label
    Friend WithEvents btnCopiaRegraDePara As System.Windows.Forms.Button
    Friend WithEvents chkRegimeBenefEspICMS As System.Windows.Forms.CheckBox
    Friend WithEvents chkManifestacao As System.Windows.Forms.CheckBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents txtDiasManifestNRealizadaInterEstadual As System.Windows.Forms.TextBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents txtDiasManifestNRealizadaEstadual As System.Windows.Forms.TextBox
    Friend WithEvents chkBloqueiaSemGNRE As System.Windows.Forms.CheckBox
    Friend WithEvents chkBloqueiaProdutorRural As System.Windows.Forms.CheckBox
    Friend WithEvents txtChaveConsultaSATSefaz As System.Windows.Forms.TextBox
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents cmbRegraConversaoCadProdutosSaida As System.Windows.Forms.ComboBox
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents cmbCodAjuste_30 As System.Windows.Forms.ComboBox
    Friend WithEvents chkImportarAutomaticoNoErroValidacao As System.Windows.Forms.CheckBox
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents cmbCodAjuste_31 As System.Windows.Forms.ComboBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents cmbCodAjuste_35 As System.Windows.Forms.ComboBox
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents cmbCodAjuste_34 As System.Windows.Forms.ComboBox
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents cmbCodAjuste_33 As System.Windows.Forms.ComboBox
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents cmbCodAjuste_32 As System.Windows.Forms.ComboBox
    Friend WithEvents chkRegimeEspecialICMS2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents cmbCodAjuste_36 As System.Windows.Forms.ComboBox
    Friend WithEvents txtDescricaoCompleta_3 As System.Windows.Forms.TextBox
    Friend WithEvents chkBloqueiaSemReferenciada As System.Windows.Forms.CheckBox
    Friend WithEvents Label119 As System.Windows.Forms.Label
    Friend WithEvents txtDataRegimeEspecialICMS2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoGenericoCTEOS As System.Windows.Forms.TextBox
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label123 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoGenericoNFServicoContratado As System.Windows.Forms.TextBox
    Friend WithEvents cmbCodAjuste_37 As System.Windows.Forms.ComboBox
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents chkIntervencaoCSTProduto As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
End Class

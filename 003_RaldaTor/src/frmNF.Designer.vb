Partial Class frmNF
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Toolbar = New System.Windows.Forms.ToolStrip
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton
        Me.btnSair = New System.Windows.Forms.ToolStripButton
        Me.btnExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.btnExportarXML = New System.Windows.Forms.ToolStripMenuItem
        Me.btnGerarTicketTSPED = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAusenciaFCI = New System.Windows.Forms.ToolStripMenuItem
        Me.btnNFEInutilizadasPortalSefaz = New System.Windows.Forms.ToolStripMenuItem
        Me.btnSalvarDataInutilizada = New System.Windows.Forms.ToolStripMenuItem
        Me.btnPlanilhaManifestImportar = New System.Windows.Forms.ToolStripButton
        Me.btnNumero = New System.Windows.Forms.ToolStripButton
        Me.btnFiltroRazao = New System.Windows.Forms.ToolStripButton
        Me.btnChaveAcesso = New System.Windows.Forms.ToolStripButton
        Me.btnProdEfetivado = New System.Windows.Forms.ToolStripButton
        Me.cmbTipoMovimento = New System.Windows.Forms.ToolStripComboBox
        Me.cmbStatus = New System.Windows.Forms.ToolStripComboBox
        Me.cmbFiltroValidacoes = New System.Windows.Forms.ToolStripComboBox
        Me.SeparatorbtnOpcoes = New System.Windows.Forms.ToolStripSeparator
        Me.opcGDFE = New System.Windows.Forms.ToolStripDropDownButton
        Me.btnVisualizarXMLNFE = New System.Windows.Forms.ToolStripMenuItem
        Me.btnNumeroNFInexistentes = New System.Windows.Forms.ToolStripMenuItem
        Me.btnRelatorioGrid = New System.Windows.Forms.ToolStripMenuItem
        Me.btnValidarAutenticar = New System.Windows.Forms.ToolStripMenuItem
        Me.sepOpcoesParaSped = New System.Windows.Forms.ToolStripSeparator
        Me.btnStatusX = New System.Windows.Forms.ToolStripMenuItem
        Me.btnAplicarProdutoEmitentePendente = New System.Windows.Forms.ToolStripMenuItem
        Me.sepBuscarEventosSefaz = New System.Windows.Forms.ToolStripSeparator
        Me.btnBuscarEventosSefaz = New System.Windows.Forms.ToolStripMenuItem
        Me.btnDANFE2 = New System.Windows.Forms.ToolStripMenuItem
        Me.btnSalvarComoMod1 = New System.Windows.Forms.ToolStripMenuItem
        Me.btnMarcarReimportarSPED = New System.Windows.Forms.ToolStripMenuItem
        Me.btnVisualizarXMLCadEmit = New System.Windows.Forms.ToolStripMenuItem
        Me.sepSalvarComoMod1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuNumerosInutilizados = New System.Windows.Forms.ToolStripMenuItem
        Me.btnCalcularGNRE = New System.Windows.Forms.ToolStripMenuItem
        Me.btnConsultaEmitente = New System.Windows.Forms.ToolStripMenuItem
        Me.opcGDFELight = New System.Windows.Forms.ToolStripDropDownButton
        Me.btnVisualizarXMLNFE2 = New System.Windows.Forms.ToolStripMenuItem
        Me.btnNumeroNFInexistentes2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNumerosInutilizados2 = New System.Windows.Forms.ToolStripMenuItem
        Me.sepBuscarEventosSefazGDFELight = New System.Windows.Forms.ToolStripSeparator
        Me.btnBuscarEventosSefazGDFELight = New System.Windows.Forms.ToolStripMenuItem
        Me.btbInformacoes = New System.Windows.Forms.ToolStripButton
        Me.txtDe = New System.Windows.Forms.DateTimePicker
        Me.txtAte = New System.Windows.Forms.DateTimePicker
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.tabDadosNF = New System.Windows.Forms.TabControl
        Me.tabIdentificacao = New System.Windows.Forms.TabPage
        Me.txtCondicaoPagto = New System.Windows.Forms.TextBox
        Me.txtNumero = New System.Windows.Forms.TextBox
        Me.txtSerie = New System.Windows.Forms.TextBox
        Me.lblDataEntradaSaida = New System.Windows.Forms.Label
        Me.txtDataEmissao = New System.Windows.Forms.DateTimePicker
        Me.txtRazaoSocial = New System.Windows.Forms.TextBox
        Me.txtBairro = New System.Windows.Forms.TextBox
        Me.txtNro = New System.Windows.Forms.TextBox
        Me.txtEndereco = New System.Windows.Forms.TextBox
        Me.txtCidade = New System.Windows.Forms.TextBox
        Me.cmbUF = New System.Windows.Forms.ComboBox
        Me.txtCep = New System.Windows.Forms.TextBox
        Me.txtCnpjCpf = New System.Windows.Forms.TextBox
        Me.txtIE = New System.Windows.Forms.TextBox
        Me.txtIESubst = New System.Windows.Forms.TextBox
        Me.cmbCFOP = New System.Windows.Forms.ComboBox
        Me.cmbFinalidadeNFE = New System.Windows.Forms.ComboBox
        Me.txtCodigoCidade = New System.Windows.Forms.TextBox
        Me.txtComplemento = New System.Windows.Forms.TextBox
        Me.txtPais = New System.Windows.Forms.TextBox
        Me.txtCodigoPais = New System.Windows.Forms.TextBox
        Me.txtMotivoCancelamento = New System.Windows.Forms.TextBox
        Me.txtNumeroNFE = New System.Windows.Forms.TextBox
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.txtTelefone = New System.Windows.Forms.TextBox
        Me.txtChaveAcessoNFE = New System.Windows.Forms.TextBox
        Me.txtNaturezaOperacao = New System.Windows.Forms.TextBox
        Me.txtDataEntradaSaida = New System.Windows.Forms.MaskedTextBox
        Me.txtDataEntradaSaidaApuracao = New System.Windows.Forms.TextBox
        Me.txtDataHoraImpSPED = New System.Windows.Forms.TextBox
        Me.txtTudoCertoParaSPED = New System.Windows.Forms.TextBox
        Me.txtUsuarioImpSPED = New System.Windows.Forms.TextBox
        Me.btnSalvarDataEntradaApuracao = New System.Windows.Forms.Button
        Me.txtFoiDevolConsumidor = New System.Windows.Forms.TextBox
        Me.cmbIndPres = New System.Windows.Forms.ComboBox
        Me.cmbIndFinal = New System.Windows.Forms.ComboBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.optE = New System.Windows.Forms.RadioButton
        Me.optS = New System.Windows.Forms.RadioButton
        Me.GroupBox25 = New System.Windows.Forms.GroupBox
        Me.optI = New System.Windows.Forms.RadioButton
        Me.optR = New System.Windows.Forms.RadioButton
        Me.optC = New System.Windows.Forms.RadioButton
        Me.optN = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.optAvista = New System.Windows.Forms.RadioButton
        Me.optPrazo = New System.Windows.Forms.RadioButton
        Me.optOutros = New System.Windows.Forms.RadioButton
        Me.grpDadosValidacao = New System.Windows.Forms.GroupBox
        Me.txtDataHoraConsultaNFe = New System.Windows.Forms.TextBox
        Me.txtUsuarioConsultaNFe = New System.Windows.Forms.TextBox
        Me.txtStatusConsultaNFe = New System.Windows.Forms.TextBox
        Me.txtIdentificacaoUsuarioConsultaNFe = New System.Windows.Forms.TextBox
        Me.txtTipoValidacao = New System.Windows.Forms.TextBox
        Me.tabItens = New System.Windows.Forms.TabPage
        Me.DataGridItens = New System.Windows.Forms.DataGridView
        Me.tabTransporte = New System.Windows.Forms.TabPage
        Me.txtPlacaTransp = New System.Windows.Forms.TextBox
        Me.txtUFPlaca = New System.Windows.Forms.TextBox
        Me.txtPesoBruto = New System.Windows.Forms.TextBox
        Me.txtPesoLiquido = New System.Windows.Forms.TextBox
        Me.txtNumeroVolume = New System.Windows.Forms.TextBox
        Me.txtMarcaVolume = New System.Windows.Forms.TextBox
        Me.txtEspecieVolume = New System.Windows.Forms.TextBox
        Me.txtQtdeVolume = New System.Windows.Forms.TextBox
        Me.txtANTTPlaca = New System.Windows.Forms.TextBox
        Me.txtUFTransp = New System.Windows.Forms.TextBox
        Me.txtIETransp = New System.Windows.Forms.TextBox
        Me.txtCGCTransp = New System.Windows.Forms.TextBox
        Me.txtCidadeTransp = New System.Windows.Forms.TextBox
        Me.txtEnderecoTransp = New System.Windows.Forms.TextBox
        Me.txtTransportador = New System.Windows.Forms.TextBox
        Me.cmbIND_FRT = New System.Windows.Forms.ComboBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.optEmitente = New System.Windows.Forms.RadioButton
        Me.optDestinatario = New System.Windows.Forms.RadioButton
        Me.optTerceiros = New System.Windows.Forms.RadioButton
        Me.optSemFrete = New System.Windows.Forms.RadioButton
        Me.tabEnderecos = New System.Windows.Forms.TabPage
        Me.txtRetiradaComplemento = New System.Windows.Forms.TextBox
        Me.txtRetiradaCodigoCidade = New System.Windows.Forms.TextBox
        Me.txtRetiradaCNPJ = New System.Windows.Forms.TextBox
        Me.txtRetiradaCidade = New System.Windows.Forms.TextBox
        Me.cmbRetiradaUF = New System.Windows.Forms.ComboBox
        Me.txtRetiradaBairro = New System.Windows.Forms.TextBox
        Me.txtRetiradaNro = New System.Windows.Forms.TextBox
        Me.txtRetiradaEndereco = New System.Windows.Forms.TextBox
        Me.txtEntregaComplemento = New System.Windows.Forms.TextBox
        Me.txtEntregaCodigoCidade = New System.Windows.Forms.TextBox
        Me.txtEntregaCNPJ = New System.Windows.Forms.TextBox
        Me.txtEntregaCidade = New System.Windows.Forms.TextBox
        Me.cmbEntregaUF = New System.Windows.Forms.ComboBox
        Me.txtEntregaBairro = New System.Windows.Forms.TextBox
        Me.txtEntregaNro = New System.Windows.Forms.TextBox
        Me.txtEntregaEndereco = New System.Windows.Forms.TextBox
        Me.txtExportaLocal = New System.Windows.Forms.TextBox
        Me.cmbExportaUF = New System.Windows.Forms.ComboBox
        Me.tabTotais = New System.Windows.Forms.TabPage
        Me.chkIPInoICMS = New System.Windows.Forms.CheckBox
        Me.txtFaturas = New System.Windows.Forms.TextBox
        Me.txtValorRetidoPrev = New System.Windows.Forms.TextBox
        Me.txtBaseRetidoPrev = New System.Windows.Forms.TextBox
        Me.txtValorRetidoIRRF = New System.Windows.Forms.TextBox
        Me.txtBaseIRRF = New System.Windows.Forms.TextBox
        Me.txtValorRetidoCSLL = New System.Windows.Forms.TextBox
        Me.txtValorRetidoCOFINS = New System.Windows.Forms.TextBox
        Me.txtValorRetidoPIS = New System.Windows.Forms.TextBox
        Me.txtTotalServicos = New System.Windows.Forms.TextBox
        Me.txtValorISS = New System.Windows.Forms.TextBox
        Me.txtTotalPISServicos = New System.Windows.Forms.TextBox
        Me.txtTotalCOFINSServicos = New System.Windows.Forms.TextBox
        Me.txtValorOutras = New System.Windows.Forms.TextBox
        Me.txtDesconto = New System.Windows.Forms.TextBox
        Me.txtValorSeguro = New System.Windows.Forms.TextBox
        Me.txtValorFrete = New System.Windows.Forms.TextBox
        Me.txtTotalPIS = New System.Windows.Forms.TextBox
        Me.txtTotalCOFINS = New System.Windows.Forms.TextBox
        Me.txtTotalIPI = New System.Windows.Forms.TextBox
        Me.txtTotalProduto = New System.Windows.Forms.TextBox
        Me.txtBaseICMSSubs = New System.Windows.Forms.TextBox
        Me.txtBaseICMS = New System.Windows.Forms.TextBox
        Me.txtValorICMSSubs = New System.Windows.Forms.TextBox
        Me.txtValorICMS = New System.Windows.Forms.TextBox
        Me.txtTotalValorDespAdu = New System.Windows.Forms.TextBox
        Me.txtTotalValorBaseII = New System.Windows.Forms.TextBox
        Me.txtTotalValorIOFII = New System.Windows.Forms.TextBox
        Me.txtTotalValorII = New System.Windows.Forms.TextBox
        Me.txtValorTotal = New System.Windows.Forms.TextBox
        Me.DataGridFaturas = New System.Windows.Forms.DataGridView
        Me.txtvTotTrib = New System.Windows.Forms.TextBox
        Me.txtvICMSDeson = New System.Windows.Forms.TextBox
        Me.txtBaseICMSFCP = New System.Windows.Forms.TextBox
        Me.txtValorICMSFCP = New System.Windows.Forms.TextBox
        Me.txtBaseICMSSubsFCP = New System.Windows.Forms.TextBox
        Me.txtValorICMSSubsFCP = New System.Windows.Forms.TextBox
        Me.frmSuframa = New System.Windows.Forms.GroupBox
        Me.txtSuframa = New System.Windows.Forms.TextBox
        Me.txtSuframaAliqDescPISCofins = New System.Windows.Forms.TextBox
        Me.txtSuframaAliqDescSefaz = New System.Windows.Forms.TextBox
        Me.txtSuframaAliqBonif = New System.Windows.Forms.TextBox
        Me.chkSuframaIPI = New System.Windows.Forms.CheckBox
        Me.chkSuframaICMS = New System.Windows.Forms.CheckBox
        Me.txtSuframaValDescPISCofins = New System.Windows.Forms.TextBox
        Me.txtSuframaValDescSefaz = New System.Windows.Forms.TextBox
        Me.txtSuframaValBonif = New System.Windows.Forms.TextBox
        Me.tabInfReferenciadas = New System.Windows.Forms.TabPage
        Me.txtObsContribuinte = New System.Windows.Forms.TextBox
        Me.txtObsFisco = New System.Windows.Forms.TextBox
        Me.txtCodObsFisco = New System.Windows.Forms.TextBox
        Me.txtECFCupons = New System.Windows.Forms.TextBox
        Me.txtNFEReferenciadas = New System.Windows.Forms.TextBox
        Me.txtConteudoXML = New System.Windows.Forms.TextBox
        Me.tabEmissor = New System.Windows.Forms.TabPage
        Me.txtConsultaCadEmitXML = New System.Windows.Forms.TextBox
        Me.txtSituacaoContribuinteNaSefaz = New System.Windows.Forms.TextBox
        Me.txtIndicadorCredenciamentoNFE = New System.Windows.Forms.TextBox
        Me.grpEmissor = New System.Windows.Forms.GroupBox
        Me.txtUFEmitente = New System.Windows.Forms.TextBox
        Me.txtComplementoEmitente = New System.Windows.Forms.TextBox
        Me.txtCodigoCidadeEmitente = New System.Windows.Forms.TextBox
        Me.txtIEEmitente = New System.Windows.Forms.TextBox
        Me.txtCNPJCPFEmitente = New System.Windows.Forms.TextBox
        Me.txtCidadeEmitente = New System.Windows.Forms.TextBox
        Me.txtCEPEmitente = New System.Windows.Forms.TextBox
        Me.txtBairroEmitente = New System.Windows.Forms.TextBox
        Me.txtNroEmitente = New System.Windows.Forms.TextBox
        Me.txtEnderecoEmitente = New System.Windows.Forms.TextBox
        Me.txtRazaoSocialEmitente = New System.Windows.Forms.TextBox
        Me.tabDocReferenciado = New System.Windows.Forms.TabPage
        Me.grpDocReferenciado = New System.Windows.Forms.GroupBox
        Me.txtC112_NUM_DA = New System.Windows.Forms.TextBox
        Me.txtC112_DT_PGTO = New System.Windows.Forms.DateTimePicker
        Me.txtC112_DT_VCTO = New System.Windows.Forms.DateTimePicker
        Me.txtC112_COD_AUT = New System.Windows.Forms.TextBox
        Me.txtC112_VL_DA = New System.Windows.Forms.TextBox
        Me.cmbC112_COD_DA = New System.Windows.Forms.ComboBox
        Me.cmbC112_UF = New System.Windows.Forms.ComboBox
        Me.btnSalvaDocReferenciado = New System.Windows.Forms.Button
        Me.txtC112_COD_REC = New System.Windows.Forms.TextBox
        Me.txtC112_VL_JUROS_DA = New System.Windows.Forms.TextBox
        Me.txtC112_VL_MULTA_DA = New System.Windows.Forms.TextBox
        Me.txtC112_VL_TOT_DA = New System.Windows.Forms.TextBox
        Me.tabEventos = New System.Windows.Forms.TabPage
        Me.DataGridEventos = New System.Windows.Forms.DataGridView
        Me.grpManifestacao = New System.Windows.Forms.GroupBox
        Me.btnNaoRealizada = New System.Windows.Forms.Button
        Me.btnDesconhecimento = New System.Windows.Forms.Button
        Me.btnConfirmar = New System.Windows.Forms.Button
        Me.btnCiencia = New System.Windows.Forms.Button
        Me.chkManifestacaoPrilaVo = New System.Windows.Forms.CheckBox
        Me.txtJustificativaManual = New System.Windows.Forms.TextBox
        Me.ChkPorResponsabilidade = New System.Windows.Forms.CheckBox
        Me.grpManifPrilaVo = New System.Windows.Forms.GroupBox
        Me.TooBarManifestacao = New System.Windows.Forms.ToolStrip
        Me.btnPlanilhaManifestGerar = New System.Windows.Forms.ToolStripButton
        Me.btnPlanilhaManifestGerarGrid = New System.Windows.Forms.ToolStripButton
        Me.btnPlanilhaManifestValidar = New System.Windows.Forms.ToolStripButton
        Me.btnPlanilhaManifestAplicarFiltro = New System.Windows.Forms.ToolStripButton
        Me.btnPlanilhaManifestSalvar = New System.Windows.Forms.ToolStripButton
        Me.lblSeparador = New System.Windows.Forms.ToolStripLabel
        Me.txtProtocoloSefaz = New System.Windows.Forms.ToolStripTextBox
        Me.DataGridRelatarManifest = New System.Windows.Forms.DataGridView
        Me.grpPorResponsabilidade = New System.Windows.Forms.GroupBox
        Me.btnCancelamentoPorResponsabilidade = New System.Windows.Forms.Button
        Me.btnConfirmarOperacaoPorResponsabilidade = New System.Windows.Forms.Button
        Me.tabTimeLine = New System.Windows.Forms.TabPage
        Me.DataGridTimeLine = New System.Windows.Forms.DataGridView
        Me.BarraStatus = New System.Windows.Forms.StatusStrip
        Me.lblStatusProgressBar = New System.Windows.Forms.ToolStripProgressBar
        Me.Toolbar.SuspendLayout()
        Me.TooBarManifestacao.SuspendLayout()
        Me.BarraStatus.SuspendLayout()
        Me.tabDadosNF.SuspendLayout()
        Me.tabIdentificacao.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.grpDadosValidacao.SuspendLayout()
        Me.tabItens.SuspendLayout()
        Me.tabTransporte.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tabEnderecos.SuspendLayout()
        Me.tabTotais.SuspendLayout()
        Me.frmSuframa.SuspendLayout()
        Me.tabInfReferenciadas.SuspendLayout()
        Me.tabEmissor.SuspendLayout()
        Me.grpEmissor.SuspendLayout()
        Me.tabDocReferenciado.SuspendLayout()
        Me.grpDocReferenciado.SuspendLayout()
        Me.tabEventos.SuspendLayout()
        Me.grpManifestacao.SuspendLayout()
        Me.grpManifPrilaVo.SuspendLayout()
        Me.grpPorResponsabilidade.SuspendLayout()
        Me.tabTimeLine.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridItens, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridFaturas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridEventos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridRelatarManifest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridTimeLine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Toolbar
        '
        Me.Toolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnRefresh, Me.btnNumero, Me.btnFiltroRazao, Me.btnChaveAcesso, Me.btnProdEfetivado, Me.cmbTipoMovimento, Me.cmbStatus, Me.cmbFiltroValidacoes, Me.SeparatorbtnOpcoes, Me.opcGDFE, Me.opcGDFELight, Me.btbInformacoes, Me.btnSair})
        Me.Toolbar.Name = "Toolbar"
        '
        'btnRefresh
        '
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.Text = "Refresh"
        '
        'btnSair
        '
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Text = "Sair"
        '
        'btnExcel
        '
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Text = "Excel"
        '
        'btnExportarXML
        '
        Me.btnExportarXML.Name = "btnExportarXML"
        Me.btnExportarXML.Text = "Exportar XML"
        '
        'btnGerarTicketTSPED
        '
        Me.btnGerarTicketTSPED.Name = "btnGerarTicketTSPED"
        Me.btnGerarTicketTSPED.Text = "Gerar Ticket TSPED"
        '
        'mnuAusenciaFCI
        '
        Me.mnuAusenciaFCI.Name = "mnuAusenciaFCI"
        Me.mnuAusenciaFCI.Text = "Ausência FCI"
        '
        'btnNFEInutilizadasPortalSefaz
        '
        Me.btnNFEInutilizadasPortalSefaz.Name = "btnNFEInutilizadasPortalSefaz"
        Me.btnNFEInutilizadasPortalSefaz.Text = "Inutilizadas Portal SEFAZ"
        '
        'btnSalvarDataInutilizada
        '
        Me.btnSalvarDataInutilizada.Name = "btnSalvarDataInutilizada"
        Me.btnSalvarDataInutilizada.Text = "Salvar Data Inutilizada"
        '
        'btnPlanilhaManifestImportar
        '
        Me.btnPlanilhaManifestImportar.Name = "btnPlanilhaManifestImportar"
        Me.btnPlanilhaManifestImportar.Text = "Importar"
        '
        'btnNumero
        '
        Me.btnNumero.Name = "btnNumero"
        Me.btnNumero.Text = "Número"
        '
        'btnFiltroRazao
        '
        Me.btnFiltroRazao.Name = "btnFiltroRazao"
        Me.btnFiltroRazao.Text = "Razão Social"
        '
        'btnChaveAcesso
        '
        Me.btnChaveAcesso.Name = "btnChaveAcesso"
        Me.btnChaveAcesso.Text = "Chave de Acesso"
        '
        'btnProdEfetivado
        '
        Me.btnProdEfetivado.Name = "btnProdEfetivado"
        Me.btnProdEfetivado.Text = "Produto Efetivado"
        '
        'cmbTipoMovimento
        '
        Me.cmbTipoMovimento.Name = "cmbTipoMovimento"
        '
        'cmbStatus
        '
        Me.cmbStatus.Name = "cmbStatus"
        '
        'cmbFiltroValidacoes
        '
        Me.cmbFiltroValidacoes.Name = "cmbFiltroValidacoes"
        '
        'SeparatorbtnOpcoes
        '
        Me.SeparatorbtnOpcoes.Name = "SeparatorbtnOpcoes"
        '
        'opcGDFE
        '
        Me.opcGDFE.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnVisualizarXMLNFE, Me.btnNumeroNFInexistentes, Me.btnRelatorioGrid, Me.btnValidarAutenticar, Me.sepOpcoesParaSped, Me.btnStatusX, Me.btnAplicarProdutoEmitentePendente, Me.sepBuscarEventosSefaz, Me.btnBuscarEventosSefaz, Me.btnDANFE2, Me.btnSalvarComoMod1, Me.btnMarcarReimportarSPED, Me.btnVisualizarXMLCadEmit, Me.sepSalvarComoMod1, Me.mnuNumerosInutilizados, Me.btnCalcularGNRE, Me.btnConsultaEmitente, Me.btnExcel, Me.btnExportarXML, Me.btnGerarTicketTSPED, Me.mnuAusenciaFCI, Me.btnNFEInutilizadasPortalSefaz, Me.btnSalvarDataInutilizada})
        Me.opcGDFE.Name = "opcGDFE"
        Me.opcGDFE.Text = "Opções"
        '
        'btnVisualizarXMLNFE
        '
        Me.btnVisualizarXMLNFE.Name = "btnVisualizarXMLNFE"
        Me.btnVisualizarXMLNFE.Text = "Visualizar XMLNFE"
        '
        'btnNumeroNFInexistentes
        '
        Me.btnNumeroNFInexistentes.Name = "btnNumeroNFInexistentes"
        Me.btnNumeroNFInexistentes.Text = "Numero NFInexistentes"
        '
        'btnRelatorioGrid
        '
        Me.btnRelatorioGrid.Name = "btnRelatorioGrid"
        Me.btnRelatorioGrid.Text = "Relatorio Grid"
        '
        'btnValidarAutenticar
        '
        Me.btnValidarAutenticar.Name = "btnValidarAutenticar"
        Me.btnValidarAutenticar.Text = "Validar Autenticar"
        '
        'sepOpcoesParaSped
        '
        Me.sepOpcoesParaSped.Name = "sepOpcoesParaSped"
        '
        'btnStatusX
        '
        Me.btnStatusX.Name = "btnStatusX"
        Me.btnStatusX.Text = "Status X"
        '
        'btnAplicarProdutoEmitentePendente
        '
        Me.btnAplicarProdutoEmitentePendente.Name = "btnAplicarProdutoEmitentePendente"
        Me.btnAplicarProdutoEmitentePendente.Text = "Aplicar Produto Emitente Pendente"
        '
        'sepBuscarEventosSefaz
        '
        Me.sepBuscarEventosSefaz.Name = "sepBuscarEventosSefaz"
        '
        'btnBuscarEventosSefaz
        '
        Me.btnBuscarEventosSefaz.Name = "btnBuscarEventosSefaz"
        Me.btnBuscarEventosSefaz.Text = "Buscar Eventos Sefaz"
        '
        'btnDANFE2
        '
        Me.btnDANFE2.Name = "btnDANFE2"
        Me.btnDANFE2.Text = "DANFE2"
        '
        'btnSalvarComoMod1
        '
        Me.btnSalvarComoMod1.Name = "btnSalvarComoMod1"
        Me.btnSalvarComoMod1.Text = "Salvar Como Mod1"
        '
        'btnMarcarReimportarSPED
        '
        Me.btnMarcarReimportarSPED.Name = "btnMarcarReimportarSPED"
        Me.btnMarcarReimportarSPED.Text = "Marcar Reimportar SPED"
        '
        'btnVisualizarXMLCadEmit
        '
        Me.btnVisualizarXMLCadEmit.Name = "btnVisualizarXMLCadEmit"
        Me.btnVisualizarXMLCadEmit.Text = "Visualizar XMLCad Emit"
        '
        'sepSalvarComoMod1
        '
        Me.sepSalvarComoMod1.Name = "sepSalvarComoMod1"
        '
        'mnuNumerosInutilizados
        '
        Me.mnuNumerosInutilizados.Name = "mnuNumerosInutilizados"
        Me.mnuNumerosInutilizados.Text = "Numeros Inutilizados"
        '
        'btnCalcularGNRE
        '
        Me.btnCalcularGNRE.Name = "btnCalcularGNRE"
        Me.btnCalcularGNRE.Text = "Calcular GNRE"
        '
        'btnConsultaEmitente
        '
        Me.btnConsultaEmitente.Name = "btnConsultaEmitente"
        Me.btnConsultaEmitente.Text = "Consulta Emitente"
        '
        'opcGDFELight
        '
        Me.opcGDFELight.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnVisualizarXMLNFE2, Me.btnNumeroNFInexistentes2, Me.mnuNumerosInutilizados2, Me.sepBuscarEventosSefazGDFELight, Me.btnBuscarEventosSefazGDFELight})
        Me.opcGDFELight.Name = "opcGDFELight"
        Me.opcGDFELight.Text = "Opções"
        '
        'btnVisualizarXMLNFE2
        '
        Me.btnVisualizarXMLNFE2.Name = "btnVisualizarXMLNFE2"
        Me.btnVisualizarXMLNFE2.Text = "Visualizar XMLNFE2"
        '
        'btnNumeroNFInexistentes2
        '
        Me.btnNumeroNFInexistentes2.Name = "btnNumeroNFInexistentes2"
        Me.btnNumeroNFInexistentes2.Text = "Numero NFInexistentes2"
        '
        'mnuNumerosInutilizados2
        '
        Me.mnuNumerosInutilizados2.Name = "mnuNumerosInutilizados2"
        Me.mnuNumerosInutilizados2.Text = "Numeros Inutilizados2"
        '
        'sepBuscarEventosSefazGDFELight
        '
        Me.sepBuscarEventosSefazGDFELight.Name = "sepBuscarEventosSefazGDFELight"
        '
        'btnBuscarEventosSefazGDFELight
        '
        Me.btnBuscarEventosSefazGDFELight.Name = "btnBuscarEventosSefazGDFELight"
        Me.btnBuscarEventosSefazGDFELight.Text = "Buscar Eventos Sefaz GDFELight"
        '
        'btbInformacoes
        '
        Me.btbInformacoes.Name = "btbInformacoes"
        Me.btbInformacoes.Text = "Informações"
        Me.btbInformacoes.Text = "Informações"
        '
        'txtDe
        '
        Me.txtDe.Location = New System.Drawing.Point(6, 28)
        Me.txtDe.Name = "txtDe"
        Me.txtDe.Size = New System.Drawing.Size(120, 20)
        Me.txtDe.TabIndex = 0
        '
        'txtAte
        '
        Me.txtAte.Location = New System.Drawing.Point(136, 28)
        Me.txtAte.Name = "txtAte"
        Me.txtAte.Size = New System.Drawing.Size(120, 20)
        Me.txtAte.TabIndex = 1
        '
        'DataGridView1
        '
        Me.DataGridView1.Location = New System.Drawing.Point(6, 54)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(988, 150)
        Me.DataGridView1.TabIndex = 2
        '
        'tabDadosNF
        '
        Me.tabDadosNF.Controls.Add(Me.tabIdentificacao)
        Me.tabDadosNF.Controls.Add(Me.tabItens)
        Me.tabDadosNF.Controls.Add(Me.tabTransporte)
        Me.tabDadosNF.Controls.Add(Me.tabEnderecos)
        Me.tabDadosNF.Controls.Add(Me.tabTotais)
        Me.tabDadosNF.Controls.Add(Me.tabInfReferenciadas)
        Me.tabDadosNF.Controls.Add(Me.tabEmissor)
        Me.tabDadosNF.Controls.Add(Me.tabDocReferenciado)
        Me.tabDadosNF.Controls.Add(Me.tabEventos)
        Me.tabDadosNF.Controls.Add(Me.tabTimeLine)
        Me.tabDadosNF.Location = New System.Drawing.Point(6, 210)
        Me.tabDadosNF.Name = "tabDadosNF"
        Me.tabDadosNF.Size = New System.Drawing.Size(988, 330)
        Me.tabDadosNF.TabIndex = 3
        '
        'tabIdentificacao
        '
        Me.tabIdentificacao.Controls.Add(Me.txtCondicaoPagto)
        Me.tabIdentificacao.Controls.Add(Me.txtNumero)
        Me.tabIdentificacao.Controls.Add(Me.txtSerie)
        Me.tabIdentificacao.Controls.Add(Me.lblDataEntradaSaida)
        Me.tabIdentificacao.Controls.Add(Me.txtDataEmissao)
        Me.tabIdentificacao.Controls.Add(Me.txtRazaoSocial)
        Me.tabIdentificacao.Controls.Add(Me.txtBairro)
        Me.tabIdentificacao.Controls.Add(Me.txtNro)
        Me.tabIdentificacao.Controls.Add(Me.txtEndereco)
        Me.tabIdentificacao.Controls.Add(Me.txtCidade)
        Me.tabIdentificacao.Controls.Add(Me.cmbUF)
        Me.tabIdentificacao.Controls.Add(Me.txtCep)
        Me.tabIdentificacao.Controls.Add(Me.txtCnpjCpf)
        Me.tabIdentificacao.Controls.Add(Me.txtIE)
        Me.tabIdentificacao.Controls.Add(Me.txtIESubst)
        Me.tabIdentificacao.Controls.Add(Me.cmbCFOP)
        Me.tabIdentificacao.Controls.Add(Me.cmbFinalidadeNFE)
        Me.tabIdentificacao.Controls.Add(Me.txtCodigoCidade)
        Me.tabIdentificacao.Controls.Add(Me.txtComplemento)
        Me.tabIdentificacao.Controls.Add(Me.txtPais)
        Me.tabIdentificacao.Controls.Add(Me.txtCodigoPais)
        Me.tabIdentificacao.Controls.Add(Me.txtMotivoCancelamento)
        Me.tabIdentificacao.Controls.Add(Me.txtNumeroNFE)
        Me.tabIdentificacao.Controls.Add(Me.txtEmail)
        Me.tabIdentificacao.Controls.Add(Me.txtTelefone)
        Me.tabIdentificacao.Controls.Add(Me.txtChaveAcessoNFE)
        Me.tabIdentificacao.Controls.Add(Me.txtNaturezaOperacao)
        Me.tabIdentificacao.Controls.Add(Me.txtDataEntradaSaida)
        Me.tabIdentificacao.Controls.Add(Me.txtDataEntradaSaidaApuracao)
        Me.tabIdentificacao.Controls.Add(Me.txtDataHoraImpSPED)
        Me.tabIdentificacao.Controls.Add(Me.txtTudoCertoParaSPED)
        Me.tabIdentificacao.Controls.Add(Me.txtUsuarioImpSPED)
        Me.tabIdentificacao.Controls.Add(Me.btnSalvarDataEntradaApuracao)
        Me.tabIdentificacao.Controls.Add(Me.txtFoiDevolConsumidor)
        Me.tabIdentificacao.Controls.Add(Me.cmbIndPres)
        Me.tabIdentificacao.Controls.Add(Me.cmbIndFinal)
        Me.tabIdentificacao.Controls.Add(Me.GroupBox4)
        Me.tabIdentificacao.Controls.Add(Me.GroupBox25)
        Me.tabIdentificacao.Controls.Add(Me.GroupBox3)
        Me.tabIdentificacao.Controls.Add(Me.grpDadosValidacao)
        Me.tabIdentificacao.Name = "tabIdentificacao"
        Me.tabIdentificacao.AutoScroll = True
        Me.tabIdentificacao.Text = "Identificacao"
        '
        'txtCondicaoPagto
        '
        Me.txtCondicaoPagto.Location = New System.Drawing.Point(6, 6)
        Me.txtCondicaoPagto.Name = "txtCondicaoPagto"
        Me.txtCondicaoPagto.TabIndex = 4
        '
        'txtNumero
        '
        Me.txtNumero.Location = New System.Drawing.Point(136, 6)
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.TabIndex = 5
        '
        'txtSerie
        '
        Me.txtSerie.Location = New System.Drawing.Point(266, 6)
        Me.txtSerie.Name = "txtSerie"
        Me.txtSerie.TabIndex = 6
        '
        'lblDataEntradaSaida
        '
        Me.lblDataEntradaSaida.Location = New System.Drawing.Point(396, 6)
        Me.lblDataEntradaSaida.Name = "lblDataEntradaSaida"
        Me.lblDataEntradaSaida.Size = New System.Drawing.Size(120, 20)
        Me.lblDataEntradaSaida.TabIndex = 7
        '
        'txtDataEmissao
        '
        Me.txtDataEmissao.Location = New System.Drawing.Point(526, 6)
        Me.txtDataEmissao.Name = "txtDataEmissao"
        Me.txtDataEmissao.Size = New System.Drawing.Size(120, 20)
        Me.txtDataEmissao.TabIndex = 8
        '
        'txtRazaoSocial
        '
        Me.txtRazaoSocial.Location = New System.Drawing.Point(656, 6)
        Me.txtRazaoSocial.Name = "txtRazaoSocial"
        Me.txtRazaoSocial.TabIndex = 9
        '
        'txtBairro
        '
        Me.txtBairro.Location = New System.Drawing.Point(786, 6)
        Me.txtBairro.Name = "txtBairro"
        Me.txtBairro.TabIndex = 10
        '
        'txtNro
        '
        Me.txtNro.Location = New System.Drawing.Point(6, 32)
        Me.txtNro.Name = "txtNro"
        Me.txtNro.TabIndex = 11
        '
        'txtEndereco
        '
        Me.txtEndereco.Location = New System.Drawing.Point(136, 32)
        Me.txtEndereco.Name = "txtEndereco"
        Me.txtEndereco.TabIndex = 12
        '
        'txtCidade
        '
        Me.txtCidade.Location = New System.Drawing.Point(266, 32)
        Me.txtCidade.Name = "txtCidade"
        Me.txtCidade.TabIndex = 13
        '
        'cmbUF
        '
        Me.cmbUF.Location = New System.Drawing.Point(396, 32)
        Me.cmbUF.Name = "cmbUF"
        Me.cmbUF.TabIndex = 14
        '
        'txtCep
        '
        Me.txtCep.Location = New System.Drawing.Point(526, 32)
        Me.txtCep.Name = "txtCep"
        Me.txtCep.TabIndex = 15
        '
        'txtCnpjCpf
        '
        Me.txtCnpjCpf.Location = New System.Drawing.Point(656, 32)
        Me.txtCnpjCpf.Name = "txtCnpjCpf"
        Me.txtCnpjCpf.TabIndex = 16
        '
        'txtIE
        '
        Me.txtIE.Location = New System.Drawing.Point(786, 32)
        Me.txtIE.Name = "txtIE"
        Me.txtIE.TabIndex = 17
        '
        'txtIESubst
        '
        Me.txtIESubst.Location = New System.Drawing.Point(6, 59)
        Me.txtIESubst.Name = "txtIESubst"
        Me.txtIESubst.TabIndex = 18
        '
        'cmbCFOP
        '
        Me.cmbCFOP.Location = New System.Drawing.Point(136, 59)
        Me.cmbCFOP.Name = "cmbCFOP"
        Me.cmbCFOP.TabIndex = 19
        '
        'cmbFinalidadeNFE
        '
        Me.cmbFinalidadeNFE.Location = New System.Drawing.Point(266, 59)
        Me.cmbFinalidadeNFE.Name = "cmbFinalidadeNFE"
        Me.cmbFinalidadeNFE.TabIndex = 20
        '
        'txtCodigoCidade
        '
        Me.txtCodigoCidade.Location = New System.Drawing.Point(396, 59)
        Me.txtCodigoCidade.Name = "txtCodigoCidade"
        Me.txtCodigoCidade.TabIndex = 21
        '
        'txtComplemento
        '
        Me.txtComplemento.Location = New System.Drawing.Point(526, 59)
        Me.txtComplemento.Name = "txtComplemento"
        Me.txtComplemento.TabIndex = 22
        '
        'txtPais
        '
        Me.txtPais.Location = New System.Drawing.Point(656, 59)
        Me.txtPais.Name = "txtPais"
        Me.txtPais.TabIndex = 23
        '
        'txtCodigoPais
        '
        Me.txtCodigoPais.Location = New System.Drawing.Point(786, 59)
        Me.txtCodigoPais.Name = "txtCodigoPais"
        Me.txtCodigoPais.TabIndex = 24
        '
        'txtMotivoCancelamento
        '
        Me.txtMotivoCancelamento.Location = New System.Drawing.Point(6, 86)
        Me.txtMotivoCancelamento.Name = "txtMotivoCancelamento"
        Me.txtMotivoCancelamento.TabIndex = 25
        '
        'txtNumeroNFE
        '
        Me.txtNumeroNFE.Location = New System.Drawing.Point(136, 86)
        Me.txtNumeroNFE.Name = "txtNumeroNFE"
        Me.txtNumeroNFE.TabIndex = 26
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(266, 86)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.TabIndex = 27
        '
        'txtTelefone
        '
        Me.txtTelefone.Location = New System.Drawing.Point(396, 86)
        Me.txtTelefone.Name = "txtTelefone"
        Me.txtTelefone.TabIndex = 28
        '
        'txtChaveAcessoNFE
        '
        Me.txtChaveAcessoNFE.Location = New System.Drawing.Point(526, 86)
        Me.txtChaveAcessoNFE.Name = "txtChaveAcessoNFE"
        Me.txtChaveAcessoNFE.TabIndex = 29
        '
        'txtNaturezaOperacao
        '
        Me.txtNaturezaOperacao.Location = New System.Drawing.Point(656, 86)
        Me.txtNaturezaOperacao.Name = "txtNaturezaOperacao"
        Me.txtNaturezaOperacao.TabIndex = 30
        '
        'txtDataEntradaSaida
        '
        Me.txtDataEntradaSaida.Location = New System.Drawing.Point(786, 86)
        Me.txtDataEntradaSaida.Name = "txtDataEntradaSaida"
        Me.txtDataEntradaSaida.TabIndex = 31
        '
        'txtDataEntradaSaidaApuracao
        '
        Me.txtDataEntradaSaidaApuracao.Location = New System.Drawing.Point(6, 112)
        Me.txtDataEntradaSaidaApuracao.Name = "txtDataEntradaSaidaApuracao"
        Me.txtDataEntradaSaidaApuracao.TabIndex = 32
        '
        'txtDataHoraImpSPED
        '
        Me.txtDataHoraImpSPED.Location = New System.Drawing.Point(136, 112)
        Me.txtDataHoraImpSPED.Name = "txtDataHoraImpSPED"
        Me.txtDataHoraImpSPED.TabIndex = 33
        '
        'txtTudoCertoParaSPED
        '
        Me.txtTudoCertoParaSPED.Location = New System.Drawing.Point(266, 112)
        Me.txtTudoCertoParaSPED.Name = "txtTudoCertoParaSPED"
        Me.txtTudoCertoParaSPED.TabIndex = 34
        '
        'txtUsuarioImpSPED
        '
        Me.txtUsuarioImpSPED.Location = New System.Drawing.Point(396, 112)
        Me.txtUsuarioImpSPED.Name = "txtUsuarioImpSPED"
        Me.txtUsuarioImpSPED.TabIndex = 35
        '
        'btnSalvarDataEntradaApuracao
        '
        Me.btnSalvarDataEntradaApuracao.Location = New System.Drawing.Point(526, 112)
        Me.btnSalvarDataEntradaApuracao.Name = "btnSalvarDataEntradaApuracao"
        Me.btnSalvarDataEntradaApuracao.TabIndex = 36
        Me.btnSalvarDataEntradaApuracao.Text = "Salvar Data Entrada Apuracao"
        '
        'txtFoiDevolConsumidor
        '
        Me.txtFoiDevolConsumidor.Location = New System.Drawing.Point(656, 112)
        Me.txtFoiDevolConsumidor.Name = "txtFoiDevolConsumidor"
        Me.txtFoiDevolConsumidor.TabIndex = 37
        '
        'cmbIndPres
        '
        Me.cmbIndPres.Location = New System.Drawing.Point(786, 112)
        Me.cmbIndPres.Name = "cmbIndPres"
        Me.cmbIndPres.TabIndex = 38
        '
        'cmbIndFinal
        '
        Me.cmbIndFinal.Location = New System.Drawing.Point(6, 141)
        Me.cmbIndFinal.Name = "cmbIndFinal"
        Me.cmbIndFinal.TabIndex = 39
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.optE)
        Me.GroupBox4.Controls.Add(Me.optS)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 168)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(968, 55)
        Me.GroupBox4.TabIndex = 40
        Me.GroupBox4.Text = "Group Box4"
        '
        'optE
        '
        Me.optE.Location = New System.Drawing.Point(6, 19)
        Me.optE.Name = "optE"
        Me.optE.TabIndex = 41
        Me.optE.Text = "Entrada"
        '
        'optS
        '
        Me.optS.Location = New System.Drawing.Point(136, 19)
        Me.optS.Name = "optS"
        Me.optS.TabIndex = 42
        Me.optS.Text = "Saída"
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.optI)
        Me.GroupBox25.Controls.Add(Me.optR)
        Me.GroupBox25.Controls.Add(Me.optC)
        Me.GroupBox25.Controls.Add(Me.optN)
        Me.GroupBox25.Location = New System.Drawing.Point(6, 229)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(968, 55)
        Me.GroupBox25.TabIndex = 43
        Me.GroupBox25.Text = "Group Box25"
        '
        'optI
        '
        Me.optI.Location = New System.Drawing.Point(6, 19)
        Me.optI.Name = "optI"
        Me.optI.TabIndex = 44
        Me.optI.Text = "I"
        '
        'optR
        '
        Me.optR.Location = New System.Drawing.Point(136, 19)
        Me.optR.Name = "optR"
        Me.optR.TabIndex = 45
        Me.optR.Text = "R"
        '
        'optC
        '
        Me.optC.Location = New System.Drawing.Point(266, 19)
        Me.optC.Name = "optC"
        Me.optC.TabIndex = 46
        Me.optC.Text = "C"
        '
        'optN
        '
        Me.optN.Location = New System.Drawing.Point(396, 19)
        Me.optN.Name = "optN"
        Me.optN.TabIndex = 47
        Me.optN.Text = "N"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.optAvista)
        Me.GroupBox3.Controls.Add(Me.optPrazo)
        Me.GroupBox3.Controls.Add(Me.optOutros)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 290)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(968, 55)
        Me.GroupBox3.TabIndex = 48
        Me.GroupBox3.Text = "Group Box3"
        '
        'optAvista
        '
        Me.optAvista.Location = New System.Drawing.Point(6, 19)
        Me.optAvista.Name = "optAvista"
        Me.optAvista.TabIndex = 49
        Me.optAvista.Text = "À Vista"
        '
        'optPrazo
        '
        Me.optPrazo.Location = New System.Drawing.Point(136, 19)
        Me.optPrazo.Name = "optPrazo"
        Me.optPrazo.TabIndex = 50
        Me.optPrazo.Text = "A Prazo"
        '
        'optOutros
        '
        Me.optOutros.Location = New System.Drawing.Point(266, 19)
        Me.optOutros.Name = "optOutros"
        Me.optOutros.TabIndex = 51
        Me.optOutros.Text = "Outros"
        '
        'grpDadosValidacao
        '
        Me.grpDadosValidacao.Controls.Add(Me.txtDataHoraConsultaNFe)
        Me.grpDadosValidacao.Controls.Add(Me.txtUsuarioConsultaNFe)
        Me.grpDadosValidacao.Controls.Add(Me.txtStatusConsultaNFe)
        Me.grpDadosValidacao.Controls.Add(Me.txtIdentificacaoUsuarioConsultaNFe)
        Me.grpDadosValidacao.Controls.Add(Me.txtTipoValidacao)
        Me.grpDadosValidacao.Location = New System.Drawing.Point(6, 351)
        Me.grpDadosValidacao.Name = "grpDadosValidacao"
        Me.grpDadosValidacao.Size = New System.Drawing.Size(968, 51)
        Me.grpDadosValidacao.TabIndex = 52
        Me.grpDadosValidacao.Text = "Dados Validacao"
        '
        'txtDataHoraConsultaNFe
        '
        Me.txtDataHoraConsultaNFe.Location = New System.Drawing.Point(6, 19)
        Me.txtDataHoraConsultaNFe.Name = "txtDataHoraConsultaNFe"
        Me.txtDataHoraConsultaNFe.TabIndex = 53
        '
        'txtUsuarioConsultaNFe
        '
        Me.txtUsuarioConsultaNFe.Location = New System.Drawing.Point(136, 19)
        Me.txtUsuarioConsultaNFe.Name = "txtUsuarioConsultaNFe"
        Me.txtUsuarioConsultaNFe.TabIndex = 54
        '
        'txtStatusConsultaNFe
        '
        Me.txtStatusConsultaNFe.Location = New System.Drawing.Point(266, 19)
        Me.txtStatusConsultaNFe.Name = "txtStatusConsultaNFe"
        Me.txtStatusConsultaNFe.TabIndex = 55
        '
        'txtIdentificacaoUsuarioConsultaNFe
        '
        Me.txtIdentificacaoUsuarioConsultaNFe.Location = New System.Drawing.Point(396, 19)
        Me.txtIdentificacaoUsuarioConsultaNFe.Name = "txtIdentificacaoUsuarioConsultaNFe"
        Me.txtIdentificacaoUsuarioConsultaNFe.TabIndex = 56
        '
        'txtTipoValidacao
        '
        Me.txtTipoValidacao.Location = New System.Drawing.Point(526, 19)
        Me.txtTipoValidacao.Name = "txtTipoValidacao"
        Me.txtTipoValidacao.TabIndex = 57
        '
        'tabItens
        '
        Me.tabItens.Controls.Add(Me.DataGridItens)
        Me.tabItens.Name = "tabItens"
        Me.tabItens.AutoScroll = True
        Me.tabItens.Text = "Itens"
        '
        'DataGridItens
        '
        Me.DataGridItens.Location = New System.Drawing.Point(6, 6)
        Me.DataGridItens.Name = "DataGridItens"
        Me.DataGridItens.Size = New System.Drawing.Size(968, 150)
        Me.DataGridItens.TabIndex = 58
        '
        'tabTransporte
        '
        Me.tabTransporte.Controls.Add(Me.txtPlacaTransp)
        Me.tabTransporte.Controls.Add(Me.txtUFPlaca)
        Me.tabTransporte.Controls.Add(Me.txtPesoBruto)
        Me.tabTransporte.Controls.Add(Me.txtPesoLiquido)
        Me.tabTransporte.Controls.Add(Me.txtNumeroVolume)
        Me.tabTransporte.Controls.Add(Me.txtMarcaVolume)
        Me.tabTransporte.Controls.Add(Me.txtEspecieVolume)
        Me.tabTransporte.Controls.Add(Me.txtQtdeVolume)
        Me.tabTransporte.Controls.Add(Me.txtANTTPlaca)
        Me.tabTransporte.Controls.Add(Me.txtUFTransp)
        Me.tabTransporte.Controls.Add(Me.txtIETransp)
        Me.tabTransporte.Controls.Add(Me.txtCGCTransp)
        Me.tabTransporte.Controls.Add(Me.txtCidadeTransp)
        Me.tabTransporte.Controls.Add(Me.txtEnderecoTransp)
        Me.tabTransporte.Controls.Add(Me.txtTransportador)
        Me.tabTransporte.Controls.Add(Me.cmbIND_FRT)
        Me.tabTransporte.Controls.Add(Me.GroupBox2)
        Me.tabTransporte.Name = "tabTransporte"
        Me.tabTransporte.AutoScroll = True
        Me.tabTransporte.Text = "Transporte"
        '
        'txtPlacaTransp
        '
        Me.txtPlacaTransp.Location = New System.Drawing.Point(6, 6)
        Me.txtPlacaTransp.Name = "txtPlacaTransp"
        Me.txtPlacaTransp.TabIndex = 59
        '
        'txtUFPlaca
        '
        Me.txtUFPlaca.Location = New System.Drawing.Point(136, 6)
        Me.txtUFPlaca.Name = "txtUFPlaca"
        Me.txtUFPlaca.TabIndex = 60
        '
        'txtPesoBruto
        '
        Me.txtPesoBruto.Location = New System.Drawing.Point(266, 6)
        Me.txtPesoBruto.Name = "txtPesoBruto"
        Me.txtPesoBruto.TabIndex = 61
        '
        'txtPesoLiquido
        '
        Me.txtPesoLiquido.Location = New System.Drawing.Point(396, 6)
        Me.txtPesoLiquido.Name = "txtPesoLiquido"
        Me.txtPesoLiquido.TabIndex = 62
        '
        'txtNumeroVolume
        '
        Me.txtNumeroVolume.Location = New System.Drawing.Point(526, 6)
        Me.txtNumeroVolume.Name = "txtNumeroVolume"
        Me.txtNumeroVolume.TabIndex = 63
        '
        'txtMarcaVolume
        '
        Me.txtMarcaVolume.Location = New System.Drawing.Point(656, 6)
        Me.txtMarcaVolume.Name = "txtMarcaVolume"
        Me.txtMarcaVolume.TabIndex = 64
        '
        'txtEspecieVolume
        '
        Me.txtEspecieVolume.Location = New System.Drawing.Point(786, 6)
        Me.txtEspecieVolume.Name = "txtEspecieVolume"
        Me.txtEspecieVolume.TabIndex = 65
        '
        'txtQtdeVolume
        '
        Me.txtQtdeVolume.Location = New System.Drawing.Point(6, 32)
        Me.txtQtdeVolume.Name = "txtQtdeVolume"
        Me.txtQtdeVolume.TabIndex = 66
        '
        'txtANTTPlaca
        '
        Me.txtANTTPlaca.Location = New System.Drawing.Point(136, 32)
        Me.txtANTTPlaca.Name = "txtANTTPlaca"
        Me.txtANTTPlaca.TabIndex = 67
        '
        'txtUFTransp
        '
        Me.txtUFTransp.Location = New System.Drawing.Point(266, 32)
        Me.txtUFTransp.Name = "txtUFTransp"
        Me.txtUFTransp.TabIndex = 68
        '
        'txtIETransp
        '
        Me.txtIETransp.Location = New System.Drawing.Point(396, 32)
        Me.txtIETransp.Name = "txtIETransp"
        Me.txtIETransp.TabIndex = 69
        '
        'txtCGCTransp
        '
        Me.txtCGCTransp.Location = New System.Drawing.Point(526, 32)
        Me.txtCGCTransp.Name = "txtCGCTransp"
        Me.txtCGCTransp.TabIndex = 70
        '
        'txtCidadeTransp
        '
        Me.txtCidadeTransp.Location = New System.Drawing.Point(656, 32)
        Me.txtCidadeTransp.Name = "txtCidadeTransp"
        Me.txtCidadeTransp.TabIndex = 71
        '
        'txtEnderecoTransp
        '
        Me.txtEnderecoTransp.Location = New System.Drawing.Point(786, 32)
        Me.txtEnderecoTransp.Name = "txtEnderecoTransp"
        Me.txtEnderecoTransp.TabIndex = 72
        '
        'txtTransportador
        '
        Me.txtTransportador.Location = New System.Drawing.Point(6, 58)
        Me.txtTransportador.Name = "txtTransportador"
        Me.txtTransportador.TabIndex = 73
        '
        'cmbIND_FRT
        '
        Me.cmbIND_FRT.Location = New System.Drawing.Point(136, 58)
        Me.cmbIND_FRT.Name = "cmbIND_FRT"
        Me.cmbIND_FRT.TabIndex = 74
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optEmitente)
        Me.GroupBox2.Controls.Add(Me.optDestinatario)
        Me.GroupBox2.Controls.Add(Me.optTerceiros)
        Me.GroupBox2.Controls.Add(Me.optSemFrete)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 85)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(968, 55)
        Me.GroupBox2.TabIndex = 75
        Me.GroupBox2.Text = "Group Box2"
        '
        'optEmitente
        '
        Me.optEmitente.Location = New System.Drawing.Point(6, 19)
        Me.optEmitente.Name = "optEmitente"
        Me.optEmitente.TabIndex = 76
        Me.optEmitente.Text = "Emitente"
        '
        'optDestinatario
        '
        Me.optDestinatario.Location = New System.Drawing.Point(136, 19)
        Me.optDestinatario.Name = "optDestinatario"
        Me.optDestinatario.TabIndex = 77
        Me.optDestinatario.Text = "Destinatario"
        '
        'optTerceiros
        '
        Me.optTerceiros.Location = New System.Drawing.Point(266, 19)
        Me.optTerceiros.Name = "optTerceiros"
        Me.optTerceiros.TabIndex = 78
        Me.optTerceiros.Text = "Terceiros"
        '
        'optSemFrete
        '
        Me.optSemFrete.Location = New System.Drawing.Point(396, 19)
        Me.optSemFrete.Name = "optSemFrete"
        Me.optSemFrete.TabIndex = 79
        Me.optSemFrete.Text = "Sem Frete"
        '
        'tabEnderecos
        '
        Me.tabEnderecos.Controls.Add(Me.txtRetiradaComplemento)
        Me.tabEnderecos.Controls.Add(Me.txtRetiradaCodigoCidade)
        Me.tabEnderecos.Controls.Add(Me.txtRetiradaCNPJ)
        Me.tabEnderecos.Controls.Add(Me.txtRetiradaCidade)
        Me.tabEnderecos.Controls.Add(Me.cmbRetiradaUF)
        Me.tabEnderecos.Controls.Add(Me.txtRetiradaBairro)
        Me.tabEnderecos.Controls.Add(Me.txtRetiradaNro)
        Me.tabEnderecos.Controls.Add(Me.txtRetiradaEndereco)
        Me.tabEnderecos.Controls.Add(Me.txtEntregaComplemento)
        Me.tabEnderecos.Controls.Add(Me.txtEntregaCodigoCidade)
        Me.tabEnderecos.Controls.Add(Me.txtEntregaCNPJ)
        Me.tabEnderecos.Controls.Add(Me.txtEntregaCidade)
        Me.tabEnderecos.Controls.Add(Me.cmbEntregaUF)
        Me.tabEnderecos.Controls.Add(Me.txtEntregaBairro)
        Me.tabEnderecos.Controls.Add(Me.txtEntregaNro)
        Me.tabEnderecos.Controls.Add(Me.txtEntregaEndereco)
        Me.tabEnderecos.Controls.Add(Me.txtExportaLocal)
        Me.tabEnderecos.Controls.Add(Me.cmbExportaUF)
        Me.tabEnderecos.Name = "tabEnderecos"
        Me.tabEnderecos.AutoScroll = True
        Me.tabEnderecos.Text = "Enderecos"
        '
        'txtRetiradaComplemento
        '
        Me.txtRetiradaComplemento.Location = New System.Drawing.Point(6, 6)
        Me.txtRetiradaComplemento.Name = "txtRetiradaComplemento"
        Me.txtRetiradaComplemento.TabIndex = 80
        '
        'txtRetiradaCodigoCidade
        '
        Me.txtRetiradaCodigoCidade.Location = New System.Drawing.Point(136, 6)
        Me.txtRetiradaCodigoCidade.Name = "txtRetiradaCodigoCidade"
        Me.txtRetiradaCodigoCidade.TabIndex = 81
        '
        'txtRetiradaCNPJ
        '
        Me.txtRetiradaCNPJ.Location = New System.Drawing.Point(266, 6)
        Me.txtRetiradaCNPJ.Name = "txtRetiradaCNPJ"
        Me.txtRetiradaCNPJ.TabIndex = 82
        '
        'txtRetiradaCidade
        '
        Me.txtRetiradaCidade.Location = New System.Drawing.Point(396, 6)
        Me.txtRetiradaCidade.Name = "txtRetiradaCidade"
        Me.txtRetiradaCidade.TabIndex = 83
        '
        'cmbRetiradaUF
        '
        Me.cmbRetiradaUF.Location = New System.Drawing.Point(526, 6)
        Me.cmbRetiradaUF.Name = "cmbRetiradaUF"
        Me.cmbRetiradaUF.TabIndex = 84
        '
        'txtRetiradaBairro
        '
        Me.txtRetiradaBairro.Location = New System.Drawing.Point(656, 6)
        Me.txtRetiradaBairro.Name = "txtRetiradaBairro"
        Me.txtRetiradaBairro.TabIndex = 85
        '
        'txtRetiradaNro
        '
        Me.txtRetiradaNro.Location = New System.Drawing.Point(786, 6)
        Me.txtRetiradaNro.Name = "txtRetiradaNro"
        Me.txtRetiradaNro.TabIndex = 86
        '
        'txtRetiradaEndereco
        '
        Me.txtRetiradaEndereco.Location = New System.Drawing.Point(6, 33)
        Me.txtRetiradaEndereco.Name = "txtRetiradaEndereco"
        Me.txtRetiradaEndereco.TabIndex = 87
        '
        'txtEntregaComplemento
        '
        Me.txtEntregaComplemento.Location = New System.Drawing.Point(136, 33)
        Me.txtEntregaComplemento.Name = "txtEntregaComplemento"
        Me.txtEntregaComplemento.TabIndex = 88
        '
        'txtEntregaCodigoCidade
        '
        Me.txtEntregaCodigoCidade.Location = New System.Drawing.Point(266, 33)
        Me.txtEntregaCodigoCidade.Name = "txtEntregaCodigoCidade"
        Me.txtEntregaCodigoCidade.TabIndex = 89
        '
        'txtEntregaCNPJ
        '
        Me.txtEntregaCNPJ.Location = New System.Drawing.Point(396, 33)
        Me.txtEntregaCNPJ.Name = "txtEntregaCNPJ"
        Me.txtEntregaCNPJ.TabIndex = 90
        '
        'txtEntregaCidade
        '
        Me.txtEntregaCidade.Location = New System.Drawing.Point(526, 33)
        Me.txtEntregaCidade.Name = "txtEntregaCidade"
        Me.txtEntregaCidade.TabIndex = 91
        '
        'cmbEntregaUF
        '
        Me.cmbEntregaUF.Location = New System.Drawing.Point(656, 33)
        Me.cmbEntregaUF.Name = "cmbEntregaUF"
        Me.cmbEntregaUF.TabIndex = 92
        '
        'txtEntregaBairro
        '
        Me.txtEntregaBairro.Location = New System.Drawing.Point(786, 33)
        Me.txtEntregaBairro.Name = "txtEntregaBairro"
        Me.txtEntregaBairro.TabIndex = 93
        '
        'txtEntregaNro
        '
        Me.txtEntregaNro.Location = New System.Drawing.Point(6, 60)
        Me.txtEntregaNro.Name = "txtEntregaNro"
        Me.txtEntregaNro.TabIndex = 94
        '
        'txtEntregaEndereco
        '
        Me.txtEntregaEndereco.Location = New System.Drawing.Point(136, 60)
        Me.txtEntregaEndereco.Name = "txtEntregaEndereco"
        Me.txtEntregaEndereco.TabIndex = 95
        '
        'txtExportaLocal
        '
        Me.txtExportaLocal.Location = New System.Drawing.Point(266, 60)
        Me.txtExportaLocal.Name = "txtExportaLocal"
        Me.txtExportaLocal.TabIndex = 96
        '
        'cmbExportaUF
        '
        Me.cmbExportaUF.Location = New System.Drawing.Point(396, 60)
        Me.cmbExportaUF.Name = "cmbExportaUF"
        Me.cmbExportaUF.TabIndex = 97
        '
        'tabTotais
        '
        Me.tabTotais.Controls.Add(Me.chkIPInoICMS)
        Me.tabTotais.Controls.Add(Me.txtFaturas)
        Me.tabTotais.Controls.Add(Me.txtValorRetidoPrev)
        Me.tabTotais.Controls.Add(Me.txtBaseRetidoPrev)
        Me.tabTotais.Controls.Add(Me.txtValorRetidoIRRF)
        Me.tabTotais.Controls.Add(Me.txtBaseIRRF)
        Me.tabTotais.Controls.Add(Me.txtValorRetidoCSLL)
        Me.tabTotais.Controls.Add(Me.txtValorRetidoCOFINS)
        Me.tabTotais.Controls.Add(Me.txtValorRetidoPIS)
        Me.tabTotais.Controls.Add(Me.txtTotalServicos)
        Me.tabTotais.Controls.Add(Me.txtValorISS)
        Me.tabTotais.Controls.Add(Me.txtTotalPISServicos)
        Me.tabTotais.Controls.Add(Me.txtTotalCOFINSServicos)
        Me.tabTotais.Controls.Add(Me.txtValorOutras)
        Me.tabTotais.Controls.Add(Me.txtDesconto)
        Me.tabTotais.Controls.Add(Me.txtValorSeguro)
        Me.tabTotais.Controls.Add(Me.txtValorFrete)
        Me.tabTotais.Controls.Add(Me.txtTotalPIS)
        Me.tabTotais.Controls.Add(Me.txtTotalCOFINS)
        Me.tabTotais.Controls.Add(Me.txtTotalIPI)
        Me.tabTotais.Controls.Add(Me.txtTotalProduto)
        Me.tabTotais.Controls.Add(Me.txtBaseICMSSubs)
        Me.tabTotais.Controls.Add(Me.txtBaseICMS)
        Me.tabTotais.Controls.Add(Me.txtValorICMSSubs)
        Me.tabTotais.Controls.Add(Me.txtValorICMS)
        Me.tabTotais.Controls.Add(Me.txtTotalValorDespAdu)
        Me.tabTotais.Controls.Add(Me.txtTotalValorBaseII)
        Me.tabTotais.Controls.Add(Me.txtTotalValorIOFII)
        Me.tabTotais.Controls.Add(Me.txtTotalValorII)
        Me.tabTotais.Controls.Add(Me.txtValorTotal)
        Me.tabTotais.Controls.Add(Me.DataGridFaturas)
        Me.tabTotais.Controls.Add(Me.txtvTotTrib)
        Me.tabTotais.Controls.Add(Me.txtvICMSDeson)
        Me.tabTotais.Controls.Add(Me.txtBaseICMSFCP)
        Me.tabTotais.Controls.Add(Me.txtValorICMSFCP)
        Me.tabTotais.Controls.Add(Me.txtBaseICMSSubsFCP)
        Me.tabTotais.Controls.Add(Me.txtValorICMSSubsFCP)
        Me.tabTotais.Controls.Add(Me.frmSuframa)
        Me.tabTotais.Name = "tabTotais"
        Me.tabTotais.AutoScroll = True
        Me.tabTotais.Text = "Totais"
        '
        'chkIPInoICMS
        '
        Me.chkIPInoICMS.Location = New System.Drawing.Point(6, 6)
        Me.chkIPInoICMS.Name = "chkIPInoICMS"
        Me.chkIPInoICMS.TabIndex = 98
        Me.chkIPInoICMS.Text = "IPIno ICMS"
        '
        'txtFaturas
        '
        Me.txtFaturas.Location = New System.Drawing.Point(136, 6)
        Me.txtFaturas.Name = "txtFaturas"
        Me.txtFaturas.TabIndex = 99
        '
        'txtValorRetidoPrev
        '
        Me.txtValorRetidoPrev.Location = New System.Drawing.Point(266, 6)
        Me.txtValorRetidoPrev.Name = "txtValorRetidoPrev"
        Me.txtValorRetidoPrev.TabIndex = 100
        '
        'txtBaseRetidoPrev
        '
        Me.txtBaseRetidoPrev.Location = New System.Drawing.Point(396, 6)
        Me.txtBaseRetidoPrev.Name = "txtBaseRetidoPrev"
        Me.txtBaseRetidoPrev.TabIndex = 101
        '
        'txtValorRetidoIRRF
        '
        Me.txtValorRetidoIRRF.Location = New System.Drawing.Point(526, 6)
        Me.txtValorRetidoIRRF.Name = "txtValorRetidoIRRF"
        Me.txtValorRetidoIRRF.TabIndex = 102
        '
        'txtBaseIRRF
        '
        Me.txtBaseIRRF.Location = New System.Drawing.Point(656, 6)
        Me.txtBaseIRRF.Name = "txtBaseIRRF"
        Me.txtBaseIRRF.TabIndex = 103
        '
        'txtValorRetidoCSLL
        '
        Me.txtValorRetidoCSLL.Location = New System.Drawing.Point(786, 6)
        Me.txtValorRetidoCSLL.Name = "txtValorRetidoCSLL"
        Me.txtValorRetidoCSLL.TabIndex = 104
        '
        'txtValorRetidoCOFINS
        '
        Me.txtValorRetidoCOFINS.Location = New System.Drawing.Point(6, 36)
        Me.txtValorRetidoCOFINS.Name = "txtValorRetidoCOFINS"
        Me.txtValorRetidoCOFINS.TabIndex = 105
        '
        'txtValorRetidoPIS
        '
        Me.txtValorRetidoPIS.Location = New System.Drawing.Point(136, 36)
        Me.txtValorRetidoPIS.Name = "txtValorRetidoPIS"
        Me.txtValorRetidoPIS.TabIndex = 106
        '
        'txtTotalServicos
        '
        Me.txtTotalServicos.Location = New System.Drawing.Point(266, 36)
        Me.txtTotalServicos.Name = "txtTotalServicos"
        Me.txtTotalServicos.TabIndex = 107
        '
        'txtValorISS
        '
        Me.txtValorISS.Location = New System.Drawing.Point(396, 36)
        Me.txtValorISS.Name = "txtValorISS"
        Me.txtValorISS.TabIndex = 108
        '
        'txtTotalPISServicos
        '
        Me.txtTotalPISServicos.Location = New System.Drawing.Point(526, 36)
        Me.txtTotalPISServicos.Name = "txtTotalPISServicos"
        Me.txtTotalPISServicos.TabIndex = 109
        '
        'txtTotalCOFINSServicos
        '
        Me.txtTotalCOFINSServicos.Location = New System.Drawing.Point(656, 36)
        Me.txtTotalCOFINSServicos.Name = "txtTotalCOFINSServicos"
        Me.txtTotalCOFINSServicos.TabIndex = 110
        '
        'txtValorOutras
        '
        Me.txtValorOutras.Location = New System.Drawing.Point(786, 36)
        Me.txtValorOutras.Name = "txtValorOutras"
        Me.txtValorOutras.TabIndex = 111
        '
        'txtDesconto
        '
        Me.txtDesconto.Location = New System.Drawing.Point(6, 62)
        Me.txtDesconto.Name = "txtDesconto"
        Me.txtDesconto.TabIndex = 112
        '
        'txtValorSeguro
        '
        Me.txtValorSeguro.Location = New System.Drawing.Point(136, 62)
        Me.txtValorSeguro.Name = "txtValorSeguro"
        Me.txtValorSeguro.TabIndex = 113
        '
        'txtValorFrete
        '
        Me.txtValorFrete.Location = New System.Drawing.Point(266, 62)
        Me.txtValorFrete.Name = "txtValorFrete"
        Me.txtValorFrete.TabIndex = 114
        '
        'txtTotalPIS
        '
        Me.txtTotalPIS.Location = New System.Drawing.Point(396, 62)
        Me.txtTotalPIS.Name = "txtTotalPIS"
        Me.txtTotalPIS.TabIndex = 115
        '
        'txtTotalCOFINS
        '
        Me.txtTotalCOFINS.Location = New System.Drawing.Point(526, 62)
        Me.txtTotalCOFINS.Name = "txtTotalCOFINS"
        Me.txtTotalCOFINS.TabIndex = 116
        '
        'txtTotalIPI
        '
        Me.txtTotalIPI.Location = New System.Drawing.Point(656, 62)
        Me.txtTotalIPI.Name = "txtTotalIPI"
        Me.txtTotalIPI.TabIndex = 117
        '
        'txtTotalProduto
        '
        Me.txtTotalProduto.Location = New System.Drawing.Point(786, 62)
        Me.txtTotalProduto.Name = "txtTotalProduto"
        Me.txtTotalProduto.TabIndex = 118
        '
        'txtBaseICMSSubs
        '
        Me.txtBaseICMSSubs.Location = New System.Drawing.Point(6, 88)
        Me.txtBaseICMSSubs.Name = "txtBaseICMSSubs"
        Me.txtBaseICMSSubs.TabIndex = 119
        '
        'txtBaseICMS
        '
        Me.txtBaseICMS.Location = New System.Drawing.Point(136, 88)
        Me.txtBaseICMS.Name = "txtBaseICMS"
        Me.txtBaseICMS.TabIndex = 120
        '
        'txtValorICMSSubs
        '
        Me.txtValorICMSSubs.Location = New System.Drawing.Point(266, 88)
        Me.txtValorICMSSubs.Name = "txtValorICMSSubs"
        Me.txtValorICMSSubs.TabIndex = 121
        '
        'txtValorICMS
        '
        Me.txtValorICMS.Location = New System.Drawing.Point(396, 88)
        Me.txtValorICMS.Name = "txtValorICMS"
        Me.txtValorICMS.TabIndex = 122
        '
        'txtTotalValorDespAdu
        '
        Me.txtTotalValorDespAdu.Location = New System.Drawing.Point(526, 88)
        Me.txtTotalValorDespAdu.Name = "txtTotalValorDespAdu"
        Me.txtTotalValorDespAdu.TabIndex = 123
        '
        'txtTotalValorBaseII
        '
        Me.txtTotalValorBaseII.Location = New System.Drawing.Point(656, 88)
        Me.txtTotalValorBaseII.Name = "txtTotalValorBaseII"
        Me.txtTotalValorBaseII.TabIndex = 124
        '
        'txtTotalValorIOFII
        '
        Me.txtTotalValorIOFII.Location = New System.Drawing.Point(786, 88)
        Me.txtTotalValorIOFII.Name = "txtTotalValorIOFII"
        Me.txtTotalValorIOFII.TabIndex = 125
        '
        'txtTotalValorII
        '
        Me.txtTotalValorII.Location = New System.Drawing.Point(6, 114)
        Me.txtTotalValorII.Name = "txtTotalValorII"
        Me.txtTotalValorII.TabIndex = 126
        '
        'txtValorTotal
        '
        Me.txtValorTotal.Location = New System.Drawing.Point(136, 114)
        Me.txtValorTotal.Name = "txtValorTotal"
        Me.txtValorTotal.TabIndex = 127
        '
        'DataGridFaturas
        '
        Me.DataGridFaturas.Location = New System.Drawing.Point(6, 140)
        Me.DataGridFaturas.Name = "DataGridFaturas"
        Me.DataGridFaturas.Size = New System.Drawing.Size(968, 150)
        Me.DataGridFaturas.TabIndex = 128
        '
        'txtvTotTrib
        '
        Me.txtvTotTrib.Location = New System.Drawing.Point(6, 296)
        Me.txtvTotTrib.Name = "txtvTotTrib"
        Me.txtvTotTrib.TabIndex = 129
        '
        'txtvICMSDeson
        '
        Me.txtvICMSDeson.Location = New System.Drawing.Point(136, 296)
        Me.txtvICMSDeson.Name = "txtvICMSDeson"
        Me.txtvICMSDeson.TabIndex = 130
        '
        'txtBaseICMSFCP
        '
        Me.txtBaseICMSFCP.Location = New System.Drawing.Point(266, 296)
        Me.txtBaseICMSFCP.Name = "txtBaseICMSFCP"
        Me.txtBaseICMSFCP.TabIndex = 131
        '
        'txtValorICMSFCP
        '
        Me.txtValorICMSFCP.Location = New System.Drawing.Point(396, 296)
        Me.txtValorICMSFCP.Name = "txtValorICMSFCP"
        Me.txtValorICMSFCP.TabIndex = 132
        '
        'txtBaseICMSSubsFCP
        '
        Me.txtBaseICMSSubsFCP.Location = New System.Drawing.Point(526, 296)
        Me.txtBaseICMSSubsFCP.Name = "txtBaseICMSSubsFCP"
        Me.txtBaseICMSSubsFCP.TabIndex = 133
        '
        'txtValorICMSSubsFCP
        '
        Me.txtValorICMSSubsFCP.Location = New System.Drawing.Point(656, 296)
        Me.txtValorICMSSubsFCP.Name = "txtValorICMSSubsFCP"
        Me.txtValorICMSSubsFCP.TabIndex = 134
        '
        'frmSuframa
        '
        Me.frmSuframa.Controls.Add(Me.txtSuframa)
        Me.frmSuframa.Controls.Add(Me.txtSuframaAliqDescPISCofins)
        Me.frmSuframa.Controls.Add(Me.txtSuframaAliqDescSefaz)
        Me.frmSuframa.Controls.Add(Me.txtSuframaAliqBonif)
        Me.frmSuframa.Controls.Add(Me.chkSuframaIPI)
        Me.frmSuframa.Controls.Add(Me.chkSuframaICMS)
        Me.frmSuframa.Controls.Add(Me.txtSuframaValDescPISCofins)
        Me.frmSuframa.Controls.Add(Me.txtSuframaValDescSefaz)
        Me.frmSuframa.Controls.Add(Me.txtSuframaValBonif)
        Me.frmSuframa.Location = New System.Drawing.Point(6, 322)
        Me.frmSuframa.Name = "frmSuframa"
        Me.frmSuframa.Size = New System.Drawing.Size(968, 81)
        Me.frmSuframa.TabIndex = 135
        Me.frmSuframa.Text = "Suframa"
        '
        'txtSuframa
        '
        Me.txtSuframa.Location = New System.Drawing.Point(6, 19)
        Me.txtSuframa.Name = "txtSuframa"
        Me.txtSuframa.TabIndex = 136
        '
        'txtSuframaAliqDescPISCofins
        '
        Me.txtSuframaAliqDescPISCofins.Location = New System.Drawing.Point(136, 19)
        Me.txtSuframaAliqDescPISCofins.Name = "txtSuframaAliqDescPISCofins"
        Me.txtSuframaAliqDescPISCofins.TabIndex = 137
        '
        'txtSuframaAliqDescSefaz
        '
        Me.txtSuframaAliqDescSefaz.Location = New System.Drawing.Point(266, 19)
        Me.txtSuframaAliqDescSefaz.Name = "txtSuframaAliqDescSefaz"
        Me.txtSuframaAliqDescSefaz.TabIndex = 138
        '
        'txtSuframaAliqBonif
        '
        Me.txtSuframaAliqBonif.Location = New System.Drawing.Point(396, 19)
        Me.txtSuframaAliqBonif.Name = "txtSuframaAliqBonif"
        Me.txtSuframaAliqBonif.TabIndex = 139
        '
        'chkSuframaIPI
        '
        Me.chkSuframaIPI.Location = New System.Drawing.Point(526, 19)
        Me.chkSuframaIPI.Name = "chkSuframaIPI"
        Me.chkSuframaIPI.TabIndex = 140
        Me.chkSuframaIPI.Text = "Suframa IPI"
        '
        'chkSuframaICMS
        '
        Me.chkSuframaICMS.Location = New System.Drawing.Point(656, 19)
        Me.chkSuframaICMS.Name = "chkSuframaICMS"
        Me.chkSuframaICMS.TabIndex = 141
        Me.chkSuframaICMS.Text = "Suframa ICMS"
        '
        'txtSuframaValDescPISCofins
        '
        Me.txtSuframaValDescPISCofins.Location = New System.Drawing.Point(786, 19)
        Me.txtSuframaValDescPISCofins.Name = "txtSuframaValDescPISCofins"
        Me.txtSuframaValDescPISCofins.TabIndex = 142
        '
        'txtSuframaValDescSefaz
        '
        Me.txtSuframaValDescSefaz.Location = New System.Drawing.Point(6, 49)
        Me.txtSuframaValDescSefaz.Name = "txtSuframaValDescSefaz"
        Me.txtSuframaValDescSefaz.TabIndex = 143
        '
        'txtSuframaValBonif
        '
        Me.txtSuframaValBonif.Location = New System.Drawing.Point(136, 49)
        Me.txtSuframaValBonif.Name = "txtSuframaValBonif"
        Me.txtSuframaValBonif.TabIndex = 144
        '
        'tabInfReferenciadas
        '
        Me.tabInfReferenciadas.Controls.Add(Me.txtObsContribuinte)
        Me.tabInfReferenciadas.Controls.Add(Me.txtObsFisco)
        Me.tabInfReferenciadas.Controls.Add(Me.txtCodObsFisco)
        Me.tabInfReferenciadas.Controls.Add(Me.txtECFCupons)
        Me.tabInfReferenciadas.Controls.Add(Me.txtNFEReferenciadas)
        Me.tabInfReferenciadas.Controls.Add(Me.txtConteudoXML)
        Me.tabInfReferenciadas.Name = "tabInfReferenciadas"
        Me.tabInfReferenciadas.AutoScroll = True
        Me.tabInfReferenciadas.Text = "Inf Referenciadas"
        '
        'txtObsContribuinte
        '
        Me.txtObsContribuinte.Location = New System.Drawing.Point(6, 6)
        Me.txtObsContribuinte.Name = "txtObsContribuinte"
        Me.txtObsContribuinte.TabIndex = 145
        '
        'txtObsFisco
        '
        Me.txtObsFisco.Location = New System.Drawing.Point(136, 6)
        Me.txtObsFisco.Name = "txtObsFisco"
        Me.txtObsFisco.TabIndex = 146
        '
        'txtCodObsFisco
        '
        Me.txtCodObsFisco.Location = New System.Drawing.Point(266, 6)
        Me.txtCodObsFisco.Name = "txtCodObsFisco"
        Me.txtCodObsFisco.TabIndex = 147
        '
        'txtECFCupons
        '
        Me.txtECFCupons.Location = New System.Drawing.Point(396, 6)
        Me.txtECFCupons.Name = "txtECFCupons"
        Me.txtECFCupons.TabIndex = 148
        '
        'txtNFEReferenciadas
        '
        Me.txtNFEReferenciadas.Location = New System.Drawing.Point(526, 6)
        Me.txtNFEReferenciadas.Name = "txtNFEReferenciadas"
        Me.txtNFEReferenciadas.TabIndex = 149
        '
        'txtConteudoXML
        '
        Me.txtConteudoXML.Location = New System.Drawing.Point(656, 6)
        Me.txtConteudoXML.Name = "txtConteudoXML"
        Me.txtConteudoXML.TabIndex = 150
        '
        'tabEmissor
        '
        Me.tabEmissor.Controls.Add(Me.txtConsultaCadEmitXML)
        Me.tabEmissor.Controls.Add(Me.txtSituacaoContribuinteNaSefaz)
        Me.tabEmissor.Controls.Add(Me.txtIndicadorCredenciamentoNFE)
        Me.tabEmissor.Controls.Add(Me.grpEmissor)
        Me.tabEmissor.Name = "tabEmissor"
        Me.tabEmissor.AutoScroll = True
        Me.tabEmissor.Text = "Emissor"
        '
        'txtConsultaCadEmitXML
        '
        Me.txtConsultaCadEmitXML.Location = New System.Drawing.Point(6, 6)
        Me.txtConsultaCadEmitXML.Name = "txtConsultaCadEmitXML"
        Me.txtConsultaCadEmitXML.TabIndex = 151
        '
        'txtSituacaoContribuinteNaSefaz
        '
        Me.txtSituacaoContribuinteNaSefaz.Location = New System.Drawing.Point(136, 6)
        Me.txtSituacaoContribuinteNaSefaz.Name = "txtSituacaoContribuinteNaSefaz"
        Me.txtSituacaoContribuinteNaSefaz.TabIndex = 152
        '
        'txtIndicadorCredenciamentoNFE
        '
        Me.txtIndicadorCredenciamentoNFE.Location = New System.Drawing.Point(266, 6)
        Me.txtIndicadorCredenciamentoNFE.Name = "txtIndicadorCredenciamentoNFE"
        Me.txtIndicadorCredenciamentoNFE.TabIndex = 153
        '
        'grpEmissor
        '
        Me.grpEmissor.Controls.Add(Me.txtUFEmitente)
        Me.grpEmissor.Controls.Add(Me.txtComplementoEmitente)
        Me.grpEmissor.Controls.Add(Me.txtCodigoCidadeEmitente)
        Me.grpEmissor.Controls.Add(Me.txtIEEmitente)
        Me.grpEmissor.Controls.Add(Me.txtCNPJCPFEmitente)
        Me.grpEmissor.Controls.Add(Me.txtCidadeEmitente)
        Me.grpEmissor.Controls.Add(Me.txtCEPEmitente)
        Me.grpEmissor.Controls.Add(Me.txtBairroEmitente)
        Me.grpEmissor.Controls.Add(Me.txtNroEmitente)
        Me.grpEmissor.Controls.Add(Me.txtEnderecoEmitente)
        Me.grpEmissor.Controls.Add(Me.txtRazaoSocialEmitente)
        Me.grpEmissor.Location = New System.Drawing.Point(6, 32)
        Me.grpEmissor.Name = "grpEmissor"
        Me.grpEmissor.Size = New System.Drawing.Size(968, 77)
        Me.grpEmissor.TabIndex = 154
        Me.grpEmissor.Text = "Emissor"
        '
        'txtUFEmitente
        '
        Me.txtUFEmitente.Location = New System.Drawing.Point(6, 19)
        Me.txtUFEmitente.Name = "txtUFEmitente"
        Me.txtUFEmitente.TabIndex = 155
        '
        'txtComplementoEmitente
        '
        Me.txtComplementoEmitente.Location = New System.Drawing.Point(136, 19)
        Me.txtComplementoEmitente.Name = "txtComplementoEmitente"
        Me.txtComplementoEmitente.TabIndex = 156
        '
        'txtCodigoCidadeEmitente
        '
        Me.txtCodigoCidadeEmitente.Location = New System.Drawing.Point(266, 19)
        Me.txtCodigoCidadeEmitente.Name = "txtCodigoCidadeEmitente"
        Me.txtCodigoCidadeEmitente.TabIndex = 157
        '
        'txtIEEmitente
        '
        Me.txtIEEmitente.Location = New System.Drawing.Point(396, 19)
        Me.txtIEEmitente.Name = "txtIEEmitente"
        Me.txtIEEmitente.TabIndex = 158
        '
        'txtCNPJCPFEmitente
        '
        Me.txtCNPJCPFEmitente.Location = New System.Drawing.Point(526, 19)
        Me.txtCNPJCPFEmitente.Name = "txtCNPJCPFEmitente"
        Me.txtCNPJCPFEmitente.TabIndex = 159
        '
        'txtCidadeEmitente
        '
        Me.txtCidadeEmitente.Location = New System.Drawing.Point(656, 19)
        Me.txtCidadeEmitente.Name = "txtCidadeEmitente"
        Me.txtCidadeEmitente.TabIndex = 160
        '
        'txtCEPEmitente
        '
        Me.txtCEPEmitente.Location = New System.Drawing.Point(786, 19)
        Me.txtCEPEmitente.Name = "txtCEPEmitente"
        Me.txtCEPEmitente.TabIndex = 161
        '
        'txtBairroEmitente
        '
        Me.txtBairroEmitente.Location = New System.Drawing.Point(6, 45)
        Me.txtBairroEmitente.Name = "txtBairroEmitente"
        Me.txtBairroEmitente.TabIndex = 162
        '
        'txtNroEmitente
        '
        Me.txtNroEmitente.Location = New System.Drawing.Point(136, 45)
        Me.txtNroEmitente.Name = "txtNroEmitente"
        Me.txtNroEmitente.TabIndex = 163
        '
        'txtEnderecoEmitente
        '
        Me.txtEnderecoEmitente.Location = New System.Drawing.Point(266, 45)
        Me.txtEnderecoEmitente.Name = "txtEnderecoEmitente"
        Me.txtEnderecoEmitente.TabIndex = 164
        '
        'txtRazaoSocialEmitente
        '
        Me.txtRazaoSocialEmitente.Location = New System.Drawing.Point(396, 45)
        Me.txtRazaoSocialEmitente.Name = "txtRazaoSocialEmitente"
        Me.txtRazaoSocialEmitente.TabIndex = 165
        '
        'tabDocReferenciado
        '
        Me.tabDocReferenciado.Controls.Add(Me.grpDocReferenciado)
        Me.tabDocReferenciado.Name = "tabDocReferenciado"
        Me.tabDocReferenciado.AutoScroll = True
        Me.tabDocReferenciado.Text = "Doc Referenciado"
        '
        'grpDocReferenciado
        '
        Me.grpDocReferenciado.Controls.Add(Me.txtC112_NUM_DA)
        Me.grpDocReferenciado.Controls.Add(Me.txtC112_DT_PGTO)
        Me.grpDocReferenciado.Controls.Add(Me.txtC112_DT_VCTO)
        Me.grpDocReferenciado.Controls.Add(Me.txtC112_COD_AUT)
        Me.grpDocReferenciado.Controls.Add(Me.txtC112_VL_DA)
        Me.grpDocReferenciado.Controls.Add(Me.cmbC112_COD_DA)
        Me.grpDocReferenciado.Controls.Add(Me.cmbC112_UF)
        Me.grpDocReferenciado.Controls.Add(Me.btnSalvaDocReferenciado)
        Me.grpDocReferenciado.Controls.Add(Me.txtC112_COD_REC)
        Me.grpDocReferenciado.Controls.Add(Me.txtC112_VL_JUROS_DA)
        Me.grpDocReferenciado.Controls.Add(Me.txtC112_VL_MULTA_DA)
        Me.grpDocReferenciado.Controls.Add(Me.txtC112_VL_TOT_DA)
        Me.grpDocReferenciado.Location = New System.Drawing.Point(6, 6)
        Me.grpDocReferenciado.Name = "grpDocReferenciado"
        Me.grpDocReferenciado.Size = New System.Drawing.Size(968, 81)
        Me.grpDocReferenciado.TabIndex = 166
        Me.grpDocReferenciado.Text = "Doc Referenciado"
        '
        'txtC112_NUM_DA
        '
        Me.txtC112_NUM_DA.Location = New System.Drawing.Point(6, 19)
        Me.txtC112_NUM_DA.Name = "txtC112_NUM_DA"
        Me.txtC112_NUM_DA.TabIndex = 167
        '
        'txtC112_DT_PGTO
        '
        Me.txtC112_DT_PGTO.Location = New System.Drawing.Point(136, 19)
        Me.txtC112_DT_PGTO.Name = "txtC112_DT_PGTO"
        Me.txtC112_DT_PGTO.Size = New System.Drawing.Size(120, 20)
        Me.txtC112_DT_PGTO.TabIndex = 168
        '
        'txtC112_DT_VCTO
        '
        Me.txtC112_DT_VCTO.Location = New System.Drawing.Point(266, 19)
        Me.txtC112_DT_VCTO.Name = "txtC112_DT_VCTO"
        Me.txtC112_DT_VCTO.Size = New System.Drawing.Size(120, 20)
        Me.txtC112_DT_VCTO.TabIndex = 169
        '
        'txtC112_COD_AUT
        '
        Me.txtC112_COD_AUT.Location = New System.Drawing.Point(396, 19)
        Me.txtC112_COD_AUT.Name = "txtC112_COD_AUT"
        Me.txtC112_COD_AUT.TabIndex = 170
        '
        'txtC112_VL_DA
        '
        Me.txtC112_VL_DA.Location = New System.Drawing.Point(526, 19)
        Me.txtC112_VL_DA.Name = "txtC112_VL_DA"
        Me.txtC112_VL_DA.TabIndex = 171
        '
        'cmbC112_COD_DA
        '
        Me.cmbC112_COD_DA.Location = New System.Drawing.Point(656, 19)
        Me.cmbC112_COD_DA.Name = "cmbC112_COD_DA"
        Me.cmbC112_COD_DA.TabIndex = 172
        '
        'cmbC112_UF
        '
        Me.cmbC112_UF.Location = New System.Drawing.Point(786, 19)
        Me.cmbC112_UF.Name = "cmbC112_UF"
        Me.cmbC112_UF.TabIndex = 173
        '
        'btnSalvaDocReferenciado
        '
        Me.btnSalvaDocReferenciado.Location = New System.Drawing.Point(6, 46)
        Me.btnSalvaDocReferenciado.Name = "btnSalvaDocReferenciado"
        Me.btnSalvaDocReferenciado.TabIndex = 174
        Me.btnSalvaDocReferenciado.Text = "Salva Doc Referenciado"
        '
        'txtC112_COD_REC
        '
        Me.txtC112_COD_REC.Location = New System.Drawing.Point(136, 46)
        Me.txtC112_COD_REC.Name = "txtC112_COD_REC"
        Me.txtC112_COD_REC.TabIndex = 175
        '
        'txtC112_VL_JUROS_DA
        '
        Me.txtC112_VL_JUROS_DA.Location = New System.Drawing.Point(266, 46)
        Me.txtC112_VL_JUROS_DA.Name = "txtC112_VL_JUROS_DA"
        Me.txtC112_VL_JUROS_DA.TabIndex = 176
        '
        'txtC112_VL_MULTA_DA
        '
        Me.txtC112_VL_MULTA_DA.Location = New System.Drawing.Point(396, 46)
        Me.txtC112_VL_MULTA_DA.Name = "txtC112_VL_MULTA_DA"
        Me.txtC112_VL_MULTA_DA.TabIndex = 177
        '
        'txtC112_VL_TOT_DA
        '
        Me.txtC112_VL_TOT_DA.Location = New System.Drawing.Point(526, 46)
        Me.txtC112_VL_TOT_DA.Name = "txtC112_VL_TOT_DA"
        Me.txtC112_VL_TOT_DA.TabIndex = 178
        '
        'tabEventos
        '
        Me.tabEventos.Controls.Add(Me.DataGridEventos)
        Me.tabEventos.Controls.Add(Me.grpManifestacao)
        Me.tabEventos.Controls.Add(Me.grpManifPrilaVo)
        Me.tabEventos.Controls.Add(Me.grpPorResponsabilidade)
        Me.tabEventos.Name = "tabEventos"
        Me.tabEventos.AutoScroll = True
        Me.tabEventos.Text = "Eventos"
        '
        'DataGridEventos
        '
        Me.DataGridEventos.Location = New System.Drawing.Point(6, 6)
        Me.DataGridEventos.Name = "DataGridEventos"
        Me.DataGridEventos.Size = New System.Drawing.Size(968, 150)
        Me.DataGridEventos.TabIndex = 179
        '
        'grpManifestacao
        '
        Me.grpManifestacao.Controls.Add(Me.btnNaoRealizada)
        Me.grpManifestacao.Controls.Add(Me.btnDesconhecimento)
        Me.grpManifestacao.Controls.Add(Me.btnConfirmar)
        Me.grpManifestacao.Controls.Add(Me.btnCiencia)
        Me.grpManifestacao.Controls.Add(Me.chkManifestacaoPrilaVo)
        Me.grpManifestacao.Controls.Add(Me.txtJustificativaManual)
        Me.grpManifestacao.Controls.Add(Me.ChkPorResponsabilidade)
        Me.grpManifestacao.Location = New System.Drawing.Point(6, 162)
        Me.grpManifestacao.Name = "grpManifestacao"
        Me.grpManifestacao.Size = New System.Drawing.Size(968, 55)
        Me.grpManifestacao.TabIndex = 180
        Me.grpManifestacao.Text = "Manifestacao"
        '
        'btnNaoRealizada
        '
        Me.btnNaoRealizada.Location = New System.Drawing.Point(6, 19)
        Me.btnNaoRealizada.Name = "btnNaoRealizada"
        Me.btnNaoRealizada.TabIndex = 181
        Me.btnNaoRealizada.Text = "Nao Realizada"
        '
        'btnDesconhecimento
        '
        Me.btnDesconhecimento.Location = New System.Drawing.Point(136, 19)
        Me.btnDesconhecimento.Name = "btnDesconhecimento"
        Me.btnDesconhecimento.TabIndex = 182
        Me.btnDesconhecimento.Text = "Desconhecimento"
        '
        'btnConfirmar
        '
        Me.btnConfirmar.Location = New System.Drawing.Point(266, 19)
        Me.btnConfirmar.Name = "btnConfirmar"
        Me.btnConfirmar.TabIndex = 183
        Me.btnConfirmar.Text = "Confirmar"
        '
        'btnCiencia
        '
        Me.btnCiencia.Location = New System.Drawing.Point(396, 19)
        Me.btnCiencia.Name = "btnCiencia"
        Me.btnCiencia.TabIndex = 184
        Me.btnCiencia.Text = "Ciencia"
        '
        'chkManifestacaoPrilaVo
        '
        Me.chkManifestacaoPrilaVo.Location = New System.Drawing.Point(526, 19)
        Me.chkManifestacaoPrilaVo.Name = "chkManifestacaoPrilaVo"
        Me.chkManifestacaoPrilaVo.TabIndex = 185
        Me.chkManifestacaoPrilaVo.Text = "Manifestacao Prila Vo"
        '
        'txtJustificativaManual
        '
        Me.txtJustificativaManual.Location = New System.Drawing.Point(656, 19)
        Me.txtJustificativaManual.Name = "txtJustificativaManual"
        Me.txtJustificativaManual.TabIndex = 186
        '
        'ChkPorResponsabilidade
        '
        Me.ChkPorResponsabilidade.Location = New System.Drawing.Point(786, 19)
        Me.ChkPorResponsabilidade.Name = "ChkPorResponsabilidade"
        Me.ChkPorResponsabilidade.TabIndex = 187
        Me.ChkPorResponsabilidade.Text = "Por Responsabilidade"
        '
        'grpManifPrilaVo
        '
        Me.grpManifPrilaVo.Controls.Add(Me.TooBarManifestacao)
        Me.grpManifPrilaVo.Controls.Add(Me.DataGridRelatarManifest)
        Me.grpManifPrilaVo.Location = New System.Drawing.Point(6, 223)
        Me.grpManifPrilaVo.Name = "grpManifPrilaVo"
        Me.grpManifPrilaVo.Size = New System.Drawing.Size(968, 181)
        Me.grpManifPrilaVo.TabIndex = 188
        Me.grpManifPrilaVo.Text = "Manif Prila Vo"
        '
        'TooBarManifestacao
        '
        Me.TooBarManifestacao.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnPlanilhaManifestGerar, Me.btnPlanilhaManifestGerarGrid, Me.btnPlanilhaManifestImportar, Me.btnPlanilhaManifestValidar, Me.btnPlanilhaManifestAplicarFiltro, Me.btnPlanilhaManifestSalvar, Me.lblSeparador, Me.txtProtocoloSefaz})
        Me.TooBarManifestacao.Name = "TooBarManifestacao"
        '
        'btnPlanilhaManifestGerar
        '
        Me.btnPlanilhaManifestGerar.Name = "btnPlanilhaManifestGerar"
        Me.btnPlanilhaManifestGerar.Text = "Planilha Manifest Gerar"
        Me.btnPlanilhaManifestGerar.Text = "Planilha Manifest Gerar"
        '
        'btnPlanilhaManifestGerarGrid
        '
        Me.btnPlanilhaManifestGerarGrid.Name = "btnPlanilhaManifestGerarGrid"
        Me.btnPlanilhaManifestGerarGrid.Text = "Planilha Manifest Gerar Grid"
        Me.btnPlanilhaManifestGerarGrid.Text = "Planilha Manifest Gerar Grid"
        '
        'btnPlanilhaManifestValidar
        '
        Me.btnPlanilhaManifestValidar.Name = "btnPlanilhaManifestValidar"
        Me.btnPlanilhaManifestValidar.Text = "Planilha Manifest Validar"
        Me.btnPlanilhaManifestValidar.Text = "Planilha Manifest Validar"
        '
        'btnPlanilhaManifestAplicarFiltro
        '
        Me.btnPlanilhaManifestAplicarFiltro.Name = "btnPlanilhaManifestAplicarFiltro"
        Me.btnPlanilhaManifestAplicarFiltro.Text = "Planilha Manifest Aplicar Filtro"
        Me.btnPlanilhaManifestAplicarFiltro.Text = "Planilha Manifest Aplicar Filtro"
        '
        'btnPlanilhaManifestSalvar
        '
        Me.btnPlanilhaManifestSalvar.Name = "btnPlanilhaManifestSalvar"
        Me.btnPlanilhaManifestSalvar.Text = "Planilha Manifest Salvar"
        Me.btnPlanilhaManifestSalvar.Text = "Planilha Manifest Salvar"
        '
        'lblSeparador
        '
        Me.lblSeparador.Name = "lblSeparador"
        Me.lblSeparador.Text = "Separador"
        '
        'txtProtocoloSefaz
        '
        Me.txtProtocoloSefaz.Name = "txtProtocoloSefaz"
        '
        'DataGridRelatarManifest
        '
        Me.DataGridRelatarManifest.Location = New System.Drawing.Point(6, 19)
        Me.DataGridRelatarManifest.Name = "DataGridRelatarManifest"
        Me.DataGridRelatarManifest.Size = New System.Drawing.Size(956, 150)
        Me.DataGridRelatarManifest.TabIndex = 189
        '
        'grpPorResponsabilidade
        '
        Me.grpPorResponsabilidade.Controls.Add(Me.btnCancelamentoPorResponsabilidade)
        Me.grpPorResponsabilidade.Controls.Add(Me.btnConfirmarOperacaoPorResponsabilidade)
        Me.grpPorResponsabilidade.Location = New System.Drawing.Point(6, 410)
        Me.grpPorResponsabilidade.Name = "grpPorResponsabilidade"
        Me.grpPorResponsabilidade.Size = New System.Drawing.Size(968, 54)
        Me.grpPorResponsabilidade.TabIndex = 190
        Me.grpPorResponsabilidade.Text = "Por Responsabilidade"
        '
        'btnCancelamentoPorResponsabilidade
        '
        Me.btnCancelamentoPorResponsabilidade.Location = New System.Drawing.Point(6, 19)
        Me.btnCancelamentoPorResponsabilidade.Name = "btnCancelamentoPorResponsabilidade"
        Me.btnCancelamentoPorResponsabilidade.TabIndex = 191
        Me.btnCancelamentoPorResponsabilidade.Text = "Cancelar"
        '
        'btnConfirmarOperacaoPorResponsabilidade
        '
        Me.btnConfirmarOperacaoPorResponsabilidade.Location = New System.Drawing.Point(136, 19)
        Me.btnConfirmarOperacaoPorResponsabilidade.Name = "btnConfirmarOperacaoPorResponsabilidade"
        Me.btnConfirmarOperacaoPorResponsabilidade.TabIndex = 192
        Me.btnConfirmarOperacaoPorResponsabilidade.Text = "Confirmar"
        '
        'tabTimeLine
        '
        Me.tabTimeLine.Controls.Add(Me.DataGridTimeLine)
        Me.tabTimeLine.Name = "tabTimeLine"
        Me.tabTimeLine.AutoScroll = True
        Me.tabTimeLine.Text = "Time Line"
        '
        'DataGridTimeLine
        '
        Me.DataGridTimeLine.Location = New System.Drawing.Point(6, 6)
        Me.DataGridTimeLine.Name = "DataGridTimeLine"
        Me.DataGridTimeLine.Size = New System.Drawing.Size(968, 150)
        Me.DataGridTimeLine.TabIndex = 193
        '
        'BarraStatus
        '
        Me.BarraStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatusProgressBar})
        Me.BarraStatus.Name = "BarraStatus"
        Me.BarraStatus.TabIndex = 194
        '
        'lblStatusProgressBar
        '
        Me.lblStatusProgressBar.Name = "lblStatusProgressBar"
        '
        'frmNF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 568)
        Me.Controls.Add(Me.BarraStatus)
        Me.Controls.Add(Me.tabDadosNF)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.txtAte)
        Me.Controls.Add(Me.txtDe)
        Me.Controls.Add(Me.Toolbar)
        Me.Name = "frmNF"
        Me.Text = "frmNF"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridItens, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridFaturas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridEventos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridRelatarManifest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridTimeLine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabTimeLine.ResumeLayout(False)
        Me.tabTimeLine.PerformLayout()
        Me.grpPorResponsabilidade.ResumeLayout(False)
        Me.grpPorResponsabilidade.PerformLayout()
        Me.grpManifPrilaVo.ResumeLayout(False)
        Me.grpManifPrilaVo.PerformLayout()
        Me.grpManifestacao.ResumeLayout(False)
        Me.grpManifestacao.PerformLayout()
        Me.tabEventos.ResumeLayout(False)
        Me.tabEventos.PerformLayout()
        Me.grpDocReferenciado.ResumeLayout(False)
        Me.grpDocReferenciado.PerformLayout()
        Me.tabDocReferenciado.ResumeLayout(False)
        Me.tabDocReferenciado.PerformLayout()
        Me.grpEmissor.ResumeLayout(False)
        Me.grpEmissor.PerformLayout()
        Me.tabEmissor.ResumeLayout(False)
        Me.tabEmissor.PerformLayout()
        Me.tabInfReferenciadas.ResumeLayout(False)
        Me.tabInfReferenciadas.PerformLayout()
        Me.frmSuframa.ResumeLayout(False)
        Me.frmSuframa.PerformLayout()
        Me.tabTotais.ResumeLayout(False)
        Me.tabTotais.PerformLayout()
        Me.tabEnderecos.ResumeLayout(False)
        Me.tabEnderecos.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tabTransporte.ResumeLayout(False)
        Me.tabTransporte.PerformLayout()
        Me.tabItens.ResumeLayout(False)
        Me.tabItens.PerformLayout()
        Me.grpDadosValidacao.ResumeLayout(False)
        Me.grpDadosValidacao.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.tabIdentificacao.ResumeLayout(False)
        Me.tabIdentificacao.PerformLayout()
        Me.tabDadosNF.ResumeLayout(False)
        Me.BarraStatus.ResumeLayout(False)
        Me.BarraStatus.PerformLayout()
        Me.TooBarManifestacao.ResumeLayout(False)
        Me.TooBarManifestacao.PerformLayout()
        Me.Toolbar.ResumeLayout(False)
        Me.Toolbar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

Partial Class frmTORROREXParticipante
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento que se segue é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTORROREXParticipante))
        Me.ts = New System.Windows.Forms.ToolStrip
        Me.btnNovo = New System.Windows.Forms.ToolStripButton
        Me.btnSalvar = New System.Windows.Forms.ToolStripButton
        Me.btnExcluir = New System.Windows.Forms.ToolStripButton
        Me.btnSair = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnRetornoPrompt = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.lblRazaoSocialFiltro = New System.Windows.Forms.ToolStripLabel
        Me.txtRazaoSocialFiltro = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnConsultaCadEmitente = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuOpcoes = New System.Windows.Forms.ToolStripSplitButton
        Me.btnExpExcelParticipantesSemAtiv39ICMS = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuImportaCPOM = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.btnCentralLog = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnExportarCadastroCompleto = New System.Windows.Forms.ToolStripMenuItem
        Me.dtgDados = New System.Windows.Forms.DataGridView
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtCodigoServicoSP = New System.Windows.Forms.TextBox
        Me.btnConsultarSefaz = New System.Windows.Forms.Button
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtCodigoServico = New System.Windows.Forms.TextBox
        Me.cmbRegimePISCOFINS = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.chkPossuiBenef = New System.Windows.Forms.CheckBox
        Me.chkNaoPossuiReduc = New System.Windows.Forms.CheckBox
        Me.txtALIQ_SN = New System.Windows.Forms.TextBox
        Me.chkConsiderarFreteSegDespesas = New System.Windows.Forms.CheckBox
        Me.chkRegimeTributario = New System.Windows.Forms.CheckBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtContaContabil = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbAtiv39ICMS = New System.Windows.Forms.ComboBox
        Me.txtDataInclusao = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkConsiderarDesconto = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdPais = New System.Windows.Forms.Button
        Me.cmdMunicipio = New System.Windows.Forms.Button
        Me.txtTelefone = New System.Windows.Forms.TextBox
        Me.Label77 = New System.Windows.Forms.Label
        Me.txtSuframa = New System.Windows.Forms.TextBox
        Me.txtPais = New System.Windows.Forms.TextBox
        Me.txtCodigoPais = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.txtComplemento = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCodigoCidade = New System.Windows.Forms.TextBox
        Me.txtIE = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtCnpjCpf = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtCidade = New System.Windows.Forms.TextBox
        Me.cmbUF = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtCep = New System.Windows.Forms.TextBox
        Me.txtBairro = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtNro = New System.Windows.Forms.TextBox
        Me.txtEndereco = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtRazaoSocial = New System.Windows.Forms.TextBox
        Me.txtDe = New System.Windows.Forms.MaskedTextBox
        Me.lblDataEntradaSaida = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtAte = New System.Windows.Forms.MaskedTextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.txtInscricaoMunicipal = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtemail = New System.Windows.Forms.TextBox
        Me.btnConsultarPMSP = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.txttpServicoREINF = New System.Windows.Forms.TextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.pnlAjudaDecretosRio = New System.Windows.Forms.Panel
        Me.chkPossuiBenef35418_04 = New System.Windows.Forms.CheckBox
        Me.chkPossuiBenef47437_20 = New System.Windows.Forms.CheckBox
        Me.chkPossuiBenef36453_04 = New System.Windows.Forms.CheckBox
        Me.chkCaixaEntradaNaoPossuiReduc = New System.Windows.Forms.CheckBox
        Me.btnAjudaDecretosRio = New System.Windows.Forms.Button
        Me.chkProdutorRuralRecolhimentoFunrural = New System.Windows.Forms.CheckBox
        Me.cmbDeduzirICMSdePisConfinsParticipante = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.chkTermoDeAcordo = New System.Windows.Forms.CheckBox
        Me.btnConsultarNaturezaJuridica = New System.Windows.Forms.Button
        Me.chkOptanteSimplesSublimiteReceitaBruta = New System.Windows.Forms.CheckBox
        Me.txtDataFIMCPRB = New System.Windows.Forms.TextBox
        Me.txtDataInicioCPRB = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.ckbCPRB = New System.Windows.Forms.CheckBox
        Me.txtDataHoraCPOM = New System.Windows.Forms.TextBox
        Me.ckbCPOM = New System.Windows.Forms.CheckBox
        Me.chkSIMEI = New System.Windows.Forms.CheckBox
        Me.chkPossuiBenef38398 = New System.Windows.Forms.CheckBox
        Me.chkIgnorarConvenio34 = New System.Windows.Forms.CheckBox
        Me.chkPossuiBenef44989 = New System.Windows.Forms.CheckBox
        Me.lblCPFProdutorRural = New System.Windows.Forms.Label
        Me.txtCPFProdutorRural = New System.Windows.Forms.TextBox
        Me.chkListaBranca = New System.Windows.Forms.CheckBox
        Me.grpWebBrowser = New System.Windows.Forms.GroupBox
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.chkNaoPossuiReducST = New System.Windows.Forms.CheckBox
        Me.btnProdutosFlagNaoPossuiReduc = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTipProdutoFlagNaoPossuiReduc = New System.Windows.Forms.ToolTip(Me.components)
        Me.ts.SuspendLayout()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.pnlAjudaDecretosRio.SuspendLayout()
        Me.grpWebBrowser.SuspendLayout()
        Me.SuspendLayout()
        '
        'ts
        '
        Me.ts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNovo, Me.btnSalvar, Me.btnExcluir, Me.btnSair, Me.ToolStripSeparator1, Me.btnRetornoPrompt, Me.ToolStripSeparator4, Me.lblRazaoSocialFiltro, Me.txtRazaoSocialFiltro, Me.ToolStripSeparator5, Me.btnRefresh, Me.ToolStripSeparator2, Me.btnConsultaCadEmitente, Me.ToolStripSeparator3, Me.mnuOpcoes})
        Me.ts.Location = New System.Drawing.Point(0, 0)
        Me.ts.Name = "ts"
        Me.ts.Size = New System.Drawing.Size(1018, 25)
        Me.ts.TabIndex = 102
        Me.ts.Text = "ToolStrip1"
        '
        'btnNovo
        '
        Me.btnNovo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNovo.Image = My.Resources.Resources.NewDocumentHS
        Me.btnNovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Size = New System.Drawing.Size(23, 22)
        Me.btnNovo.Text = "ToolStripButton1"
        Me.btnNovo.ToolTipText = "Entrar com Novo Registro"
        '
        'btnSalvar
        '
        Me.btnSalvar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSalvar.Image = My.Resources.Resources.saveHS
        Me.btnSalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(23, 22)
        Me.btnSalvar.Text = "ToolStripButton2"
        Me.btnSalvar.ToolTipText = "Salvar o Registro"
        '
        'btnExcluir
        '
        Me.btnExcluir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnExcluir.Image = My.Resources.Resources.DeleteHS
        Me.btnExcluir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnExcluir.Name = "btnExcluir"
        Me.btnExcluir.Size = New System.Drawing.Size(23, 22)
        Me.btnExcluir.Text = "ToolStripButton3"
        Me.btnExcluir.ToolTipText = "Excluir o Registro Selecionado"
        '
        'btnSair
        '
        Me.btnSair.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSair.Image = My.Resources.Resources.sair
        Me.btnSair.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(23, 22)
        Me.btnSair.Text = "ToolStripButton4"
        Me.btnSair.ToolTipText = "Sair Fechando a Tela"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnRetornoPrompt
        '
        Me.btnRetornoPrompt.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRetornoPrompt.Image = My.Resources.Resources.Edit_UndoHS
        Me.btnRetornoPrompt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRetornoPrompt.Name = "btnRetornoPrompt"
        Me.btnRetornoPrompt.Size = New System.Drawing.Size(23, 22)
        Me.btnRetornoPrompt.ToolTipText = "Retornar o Codigo da Linha Selecionada"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'lblRazaoSocialFiltro
        '
        Me.lblRazaoSocialFiltro.Name = "lblRazaoSocialFiltro"
        Me.lblRazaoSocialFiltro.Size = New System.Drawing.Size(143, 22)
        Me.lblRazaoSocialFiltro.Text = "Filtrar (parte)Razao Social:"
        '
        'txtRazaoSocialFiltro
        '
        Me.txtRazaoSocialFiltro.Name = "txtRazaoSocialFiltro"
        Me.txtRazaoSocialFiltro.Size = New System.Drawing.Size(200, 25)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'btnRefresh
        '
        Me.btnRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRefresh.Image = My.Resources.Resources.RefreshDocViewHS
        Me.btnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(23, 22)
        Me.btnRefresh.Text = "ToolStripButton1"
        Me.btnRefresh.ToolTipText = "Atualizar Grid dos Registros"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'btnConsultaCadEmitente
        '
        Me.btnConsultaCadEmitente.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnConsultaCadEmitente.Image = My.Resources.Resources.FindHS
        Me.btnConsultaCadEmitente.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnConsultaCadEmitente.Name = "btnConsultaCadEmitente"
        Me.btnConsultaCadEmitente.Size = New System.Drawing.Size(23, 22)
        Me.btnConsultaCadEmitente.Text = "Consultar na Sefaz Indicador de Regime Tributario ""SIMPLES NACIONAL"""
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'mnuOpcoes
        '
        Me.mnuOpcoes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuOpcoes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnExpExcelParticipantesSemAtiv39ICMS, Me.mnuImportaCPOM, Me.ToolStripSeparator6, Me.btnCentralLog, Me.ToolStripMenuItem1, Me.btnExportarCadastroCompleto})
        Me.mnuOpcoes.Image = My.Resources.Resources.OptionsHS
        Me.mnuOpcoes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuOpcoes.Name = "mnuOpcoes"
        Me.mnuOpcoes.Size = New System.Drawing.Size(32, 22)
        Me.mnuOpcoes.Text = "Opçoes"
        '
        'btnExpExcelParticipantesSemAtiv39ICMS
        '
        Me.btnExpExcelParticipantesSemAtiv39ICMS.Image = My.Resources.Resources.excel
        Me.btnExpExcelParticipantesSemAtiv39ICMS.Name = "btnExpExcelParticipantesSemAtiv39ICMS"
        Me.btnExpExcelParticipantesSemAtiv39ICMS.Size = New System.Drawing.Size(330, 22)
        Me.btnExpExcelParticipantesSemAtiv39ICMS.Text = "Exportar Participantes Sem Atividade Preenchida"
        '
        'mnuImportaCPOM
        '
        Me.mnuImportaCPOM.Image = My.Resources.Resources.CheckGrammarHS
        Me.mnuImportaCPOM.Name = "mnuImportaCPOM"
        Me.mnuImportaCPOM.Size = New System.Drawing.Size(330, 22)
        Me.mnuImportaCPOM.Text = "Importação CPOM (arquivo texto)"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(327, 6)
        '
        'btnCentralLog
        '
        Me.btnCentralLog.Name = "btnCentralLog"
        Me.btnCentralLog.Size = New System.Drawing.Size(330, 22)
        Me.btnCentralLog.Text = "(L001) - Central de LOG - Participante"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(327, 6)
        '
        'btnExportarCadastroCompleto
        '
        Me.btnExportarCadastroCompleto.Image = My.Resources.Resources.excel
        Me.btnExportarCadastroCompleto.Name = "btnExportarCadastroCompleto"
        Me.btnExportarCadastroCompleto.Size = New System.Drawing.Size(330, 22)
        Me.btnExportarCadastroCompleto.Text = "Exportar Cadastro Completo de Participantes"
        '
        'dtgDados
        '
        Me.dtgDados.AllowUserToAddRows = False
        Me.dtgDados.AllowUserToDeleteRows = False
        Me.dtgDados.AllowUserToOrderColumns = True
        Me.dtgDados.AllowUserToResizeColumns = False
        Me.dtgDados.AllowUserToResizeRows = False
        Me.dtgDados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgDados.Location = New System.Drawing.Point(0, 31)
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.Size = New System.Drawing.Size(1010, 274)
        Me.dtgDados.TabIndex = 101
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(590, 129)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(189, 13)
        Me.Label20.TabIndex = 120
        Me.Label20.Text = "Cod. Serviço (Prefeitura de SP):"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCodigoServicoSP
        '
        Me.txtCodigoServicoSP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoServicoSP.Location = New System.Drawing.Point(785, 126)
        Me.txtCodigoServicoSP.MaxLength = 20
        Me.txtCodigoServicoSP.Name = "txtCodigoServicoSP"
        Me.txtCodigoServicoSP.Size = New System.Drawing.Size(39, 20)
        Me.txtCodigoServicoSP.TabIndex = 119
        Me.txtCodigoServicoSP.Text = "99999"
        '
        'btnConsultarSefaz
        '
        Me.btnConsultarSefaz.Image = My.Resources.Resources.FindHS
        Me.btnConsultarSefaz.Location = New System.Drawing.Point(898, 10)
        Me.btnConsultarSefaz.Name = "btnConsultarSefaz"
        Me.btnConsultarSefaz.Size = New System.Drawing.Size(24, 20)
        Me.btnConsultarSefaz.TabIndex = 118
        Me.btnConsultarSefaz.TabStop = False
        Me.btnConsultarSefaz.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(577, 105)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(202, 13)
        Me.Label19.TabIndex = 117
        Me.Label19.Text = "Cod. Serviço Lei Compl.116/2003:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCodigoServico
        '
        Me.txtCodigoServico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoServico.Location = New System.Drawing.Point(785, 102)
        Me.txtCodigoServico.MaxLength = 20
        Me.txtCodigoServico.Name = "txtCodigoServico"
        Me.txtCodigoServico.Size = New System.Drawing.Size(35, 20)
        Me.txtCodigoServico.TabIndex = 116
        Me.txtCodigoServico.Text = "9999"
        '
        'cmbRegimePISCOFINS
        '
        Me.cmbRegimePISCOFINS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRegimePISCOFINS.FormattingEnabled = True
        Me.cmbRegimePISCOFINS.Location = New System.Drawing.Point(298, 30)
        Me.cmbRegimePISCOFINS.Name = "cmbRegimePISCOFINS"
        Me.cmbRegimePISCOFINS.Size = New System.Drawing.Size(134, 21)
        Me.cmbRegimePISCOFINS.TabIndex = 110
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(167, 33)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(125, 13)
        Me.Label15.TabIndex = 111
        Me.Label15.Text = "Tributação PIS/COFINS:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkPossuiBenef
        '
        Me.chkPossuiBenef.AutoSize = True
        Me.chkPossuiBenef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPossuiBenef.Location = New System.Drawing.Point(13, 137)
        Me.chkPossuiBenef.Name = "chkPossuiBenef"
        Me.chkPossuiBenef.Size = New System.Drawing.Size(140, 17)
        Me.chkPossuiBenef.TabIndex = 114
        Me.chkPossuiBenef.Text = "Decretos Rio de Janeiro"
        Me.chkPossuiBenef.UseVisualStyleBackColor = True
        '
        'chkNaoPossuiReduc
        '
        Me.chkNaoPossuiReduc.AutoSize = True
        Me.chkNaoPossuiReduc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNaoPossuiReduc.Location = New System.Drawing.Point(13, 178)
        Me.chkNaoPossuiReduc.Name = "chkNaoPossuiReduc"
        Me.chkNaoPossuiReduc.Size = New System.Drawing.Size(361, 17)
        Me.chkNaoPossuiReduc.TabIndex = 110
        Me.chkNaoPossuiReduc.Text = "Não Possui redução na Base de Cálculo ICMS próprio (Exceto artigo 3)"
        Me.chkNaoPossuiReduc.UseVisualStyleBackColor = True
        '
        'txtALIQ_SN
        '
        Me.txtALIQ_SN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtALIQ_SN.Location = New System.Drawing.Point(278, 53)
        Me.txtALIQ_SN.MaxLength = 6
        Me.txtALIQ_SN.Name = "txtALIQ_SN"
        Me.txtALIQ_SN.Size = New System.Drawing.Size(46, 20)
        Me.txtALIQ_SN.TabIndex = 109
        Me.txtALIQ_SN.Text = "99,99"
        Me.txtALIQ_SN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkConsiderarFreteSegDespesas
        '
        Me.chkConsiderarFreteSegDespesas.AutoSize = True
        Me.chkConsiderarFreteSegDespesas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkConsiderarFreteSegDespesas.Location = New System.Drawing.Point(13, 116)
        Me.chkConsiderarFreteSegDespesas.Name = "chkConsiderarFreteSegDespesas"
        Me.chkConsiderarFreteSegDespesas.Size = New System.Drawing.Size(352, 17)
        Me.chkConsiderarFreteSegDespesas.TabIndex = 113
        Me.chkConsiderarFreteSegDespesas.Text = "Considerar frete, seguros e outras despesas na Base de Cálculo IPI.  "
        Me.chkConsiderarFreteSegDespesas.UseVisualStyleBackColor = True
        '
        'chkRegimeTributario
        '
        Me.chkRegimeTributario.AutoSize = True
        Me.chkRegimeTributario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRegimeTributario.Location = New System.Drawing.Point(13, 54)
        Me.chkRegimeTributario.Name = "chkRegimeTributario"
        Me.chkRegimeTributario.Size = New System.Drawing.Size(259, 17)
        Me.chkRegimeTributario.TabIndex = 107
        Me.chkRegimeTributario.Text = "Optante Simples Nacional com Alíquota Atual de:"
        Me.chkRegimeTributario.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(638, 82)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(141, 13)
        Me.Label18.TabIndex = 112
        Me.Label18.Text = "Código/Conta Contabíl:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtContaContabil
        '
        Me.txtContaContabil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaContabil.Location = New System.Drawing.Point(784, 78)
        Me.txtContaContabil.MaxLength = 20
        Me.txtContaContabil.Name = "txtContaContabil"
        Me.txtContaContabil.Size = New System.Drawing.Size(134, 20)
        Me.txtContaContabil.TabIndex = 111
        Me.txtContaContabil.Text = "99999999"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(237, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 101
        Me.Label3.Text = "Atividade:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbAtiv39ICMS
        '
        Me.cmbAtiv39ICMS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAtiv39ICMS.FormattingEnabled = True
        Me.cmbAtiv39ICMS.Location = New System.Drawing.Point(297, 5)
        Me.cmbAtiv39ICMS.Name = "cmbAtiv39ICMS"
        Me.cmbAtiv39ICMS.Size = New System.Drawing.Size(135, 21)
        Me.cmbAtiv39ICMS.TabIndex = 100
        '
        'txtDataInclusao
        '
        Me.txtDataInclusao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataInclusao.Location = New System.Drawing.Point(784, 177)
        Me.txtDataInclusao.MaxLength = 9
        Me.txtDataInclusao.Name = "txtDataInclusao"
        Me.txtDataInclusao.ReadOnly = True
        Me.txtDataInclusao.Size = New System.Drawing.Size(99, 20)
        Me.txtDataInclusao.TabIndex = 106
        Me.txtDataInclusao.Text = "99/99/9999 99:99"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(674, 180)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 13)
        Me.Label4.TabIndex = 105
        Me.Label4.Text = "Data/Hora Inclusão:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkConsiderarDesconto
        '
        Me.chkConsiderarDesconto.AutoSize = True
        Me.chkConsiderarDesconto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkConsiderarDesconto.Location = New System.Drawing.Point(13, 95)
        Me.chkConsiderarDesconto.Name = "chkConsiderarDesconto"
        Me.chkConsiderarDesconto.Size = New System.Drawing.Size(379, 17)
        Me.chkConsiderarDesconto.TabIndex = 103
        Me.chkConsiderarDesconto.Text = "Considerar compulsoriamente o desconto na Base de Cálculo PIS/COFINS"
        Me.chkConsiderarDesconto.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(36, 204)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 99
        Me.Label1.Text = "SUFRAMA:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdPais
        '
        Me.cmdPais.Image = My.Resources.Resources.FindHS
        Me.cmdPais.Location = New System.Drawing.Point(178, 129)
        Me.cmdPais.Name = "cmdPais"
        Me.cmdPais.Size = New System.Drawing.Size(24, 20)
        Me.cmdPais.TabIndex = 98
        Me.cmdPais.TabStop = False
        Me.cmdPais.UseVisualStyleBackColor = True
        '
        'cmdMunicipio
        '
        Me.cmdMunicipio.Image = My.Resources.Resources.FindHS
        Me.cmdMunicipio.Location = New System.Drawing.Point(178, 105)
        Me.cmdMunicipio.Name = "cmdMunicipio"
        Me.cmdMunicipio.Size = New System.Drawing.Size(24, 20)
        Me.cmdMunicipio.TabIndex = 97
        Me.cmdMunicipio.TabStop = False
        Me.cmdMunicipio.UseVisualStyleBackColor = True
        '
        'txtTelefone
        '
        Me.txtTelefone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTelefone.Location = New System.Drawing.Point(344, 154)
        Me.txtTelefone.MaxLength = 14
        Me.txtTelefone.Name = "txtTelefone"
        Me.txtTelefone.Size = New System.Drawing.Size(123, 20)
        Me.txtTelefone.TabIndex = 95
        Me.txtTelefone.Text = "99999999999990"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.Location = New System.Drawing.Point(175, 157)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(163, 13)
        Me.Label77.TabIndex = 94
        Me.Label77.Text = "DDD + Telefone ( até 14 digitos):"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSuframa
        '
        Me.txtSuframa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSuframa.Location = New System.Drawing.Point(112, 201)
        Me.txtSuframa.MaxLength = 9
        Me.txtSuframa.Name = "txtSuframa"
        Me.txtSuframa.Size = New System.Drawing.Size(69, 20)
        Me.txtSuframa.TabIndex = 90
        Me.txtSuframa.Text = "999999999"
        '
        'txtPais
        '
        Me.txtPais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPais.Location = New System.Drawing.Point(208, 130)
        Me.txtPais.MaxLength = 50
        Me.txtPais.Name = "txtPais"
        Me.txtPais.Size = New System.Drawing.Size(211, 20)
        Me.txtPais.TabIndex = 89
        Me.txtPais.Text = "AAAAAAAAABBBBBBBBBBCCCCCCCCCX"
        '
        'txtCodigoPais
        '
        Me.txtCodigoPais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoPais.Location = New System.Drawing.Point(112, 130)
        Me.txtCodigoPais.MaxLength = 4
        Me.txtCodigoPais.Name = "txtCodigoPais"
        Me.txtCodigoPais.Size = New System.Drawing.Size(55, 20)
        Me.txtCodigoPais.TabIndex = 87
        Me.txtCodigoPais.Text = "9999"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(76, 133)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(30, 13)
        Me.Label44.TabIndex = 86
        Me.Label44.Text = "Pais:"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtComplemento
        '
        Me.txtComplemento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComplemento.Location = New System.Drawing.Point(270, 58)
        Me.txtComplemento.MaxLength = 30
        Me.txtComplemento.Name = "txtComplemento"
        Me.txtComplemento.Size = New System.Drawing.Size(212, 20)
        Me.txtComplemento.TabIndex = 85
        Me.txtComplemento.Text = "AAAAAAAAABBBBBBBBBBCCCCCCCCCX"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(194, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 84
        Me.Label2.Text = "Complemento:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCodigoCidade
        '
        Me.txtCodigoCidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoCidade.Location = New System.Drawing.Point(112, 106)
        Me.txtCodigoCidade.MaxLength = 7
        Me.txtCodigoCidade.Name = "txtCodigoCidade"
        Me.txtCodigoCidade.Size = New System.Drawing.Size(55, 20)
        Me.txtCodigoCidade.TabIndex = 82
        Me.txtCodigoCidade.Text = "9999999"
        '
        'txtIE
        '
        Me.txtIE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIE.Location = New System.Drawing.Point(785, 34)
        Me.txtIE.MaxLength = 14
        Me.txtIE.Name = "txtIE"
        Me.txtIE.Size = New System.Drawing.Size(107, 20)
        Me.txtIE.TabIndex = 79
        Me.txtIE.Text = "99999999999999"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(687, 37)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(92, 13)
        Me.Label14.TabIndex = 78
        Me.Label14.Text = "Insc. Estadual:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(678, 13)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(100, 13)
        Me.Label13.TabIndex = 77
        Me.Label13.Text = "CNPJ/CPF/Código:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCnpjCpf
        '
        Me.txtCnpjCpf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCnpjCpf.Location = New System.Drawing.Point(785, 10)
        Me.txtCnpjCpf.MaxLength = 14
        Me.txtCnpjCpf.Name = "txtCnpjCpf"
        Me.txtCnpjCpf.Size = New System.Drawing.Size(107, 20)
        Me.txtCnpjCpf.TabIndex = 76
        Me.txtCnpjCpf.Text = "99999999999999"
        Me.ToolTip1.SetToolTip(Me.txtCnpjCpf, "CNPJ/CPF no caso de Participante Nacional." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Código do Estrangeiro, no caso " & _
                "de Participante do Exterior.")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(59, 62)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(47, 13)
        Me.Label12.TabIndex = 75
        Me.Label12.Text = "Número:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCidade
        '
        Me.txtCidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCidade.Location = New System.Drawing.Point(208, 106)
        Me.txtCidade.MaxLength = 30
        Me.txtCidade.Name = "txtCidade"
        Me.txtCidade.Size = New System.Drawing.Size(211, 20)
        Me.txtCidade.TabIndex = 74
        Me.txtCidade.Text = "AAAAAAAAABBBBBBBBBBCCCCCCCCCX"
        '
        'cmbUF
        '
        Me.cmbUF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUF.FormattingEnabled = True
        Me.cmbUF.Location = New System.Drawing.Point(436, 81)
        Me.cmbUF.Name = "cmbUF"
        Me.cmbUF.Size = New System.Drawing.Size(46, 21)
        Me.cmbUF.TabIndex = 73
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(406, 85)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(24, 13)
        Me.Label11.TabIndex = 70
        Me.Label11.Text = "UF:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(63, 109)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(43, 13)
        Me.Label10.TabIndex = 69
        Me.Label10.Text = "Cidade:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(71, 157)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 13)
        Me.Label9.TabIndex = 68
        Me.Label9.Text = "CEP:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCep
        '
        Me.txtCep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCep.Location = New System.Drawing.Point(112, 154)
        Me.txtCep.MaxLength = 8
        Me.txtCep.Name = "txtCep"
        Me.txtCep.Size = New System.Drawing.Size(55, 20)
        Me.txtCep.TabIndex = 67
        Me.txtCep.Text = "99999999"
        '
        'txtBairro
        '
        Me.txtBairro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBairro.Location = New System.Drawing.Point(112, 82)
        Me.txtBairro.MaxLength = 30
        Me.txtBairro.Name = "txtBairro"
        Me.txtBairro.Size = New System.Drawing.Size(212, 20)
        Me.txtBairro.TabIndex = 66
        Me.txtBairro.Text = "AAAAAAAAABBBBBBBBBBCCCCCCCCCX"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(69, 85)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 13)
        Me.Label8.TabIndex = 65
        Me.Label8.Text = "Bairro:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNro
        '
        Me.txtNro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNro.Location = New System.Drawing.Point(112, 58)
        Me.txtNro.MaxLength = 10
        Me.txtNro.Name = "txtNro"
        Me.txtNro.Size = New System.Drawing.Size(59, 20)
        Me.txtNro.TabIndex = 64
        Me.txtNro.Text = "AAAAAAAAAX"
        '
        'txtEndereco
        '
        Me.txtEndereco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEndereco.Location = New System.Drawing.Point(112, 34)
        Me.txtEndereco.MaxLength = 50
        Me.txtEndereco.Name = "txtEndereco"
        Me.txtEndereco.Size = New System.Drawing.Size(370, 20)
        Me.txtEndereco.TabIndex = 63
        Me.txtEndereco.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCCDDDDDDDDDDEEEEEEEEEX"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(50, 37)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 13)
        Me.Label6.TabIndex = 61
        Me.Label6.Text = "Endereço:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(33, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 13)
        Me.Label5.TabIndex = 60
        Me.Label5.Text = "Razão Social:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRazaoSocial
        '
        Me.txtRazaoSocial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRazaoSocial.Location = New System.Drawing.Point(112, 10)
        Me.txtRazaoSocial.MaxLength = 60
        Me.txtRazaoSocial.Name = "txtRazaoSocial"
        Me.txtRazaoSocial.Size = New System.Drawing.Size(370, 20)
        Me.txtRazaoSocial.TabIndex = 59
        Me.txtRazaoSocial.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCCDDDDDDDDDDEEEEEEEEEX"
        '
        'txtDe
        '
        Me.txtDe.Location = New System.Drawing.Point(114, 0)
        Me.txtDe.Mask = "00/00/0000"
        Me.txtDe.Name = "txtDe"
        Me.txtDe.Size = New System.Drawing.Size(79, 20)
        Me.txtDe.TabIndex = 105
        Me.txtDe.ValidatingType = GetType(Date)
        '
        'lblDataEntradaSaida
        '
        Me.lblDataEntradaSaida.AutoSize = True
        Me.lblDataEntradaSaida.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataEntradaSaida.Location = New System.Drawing.Point(3, 3)
        Me.lblDataEntradaSaida.Name = "lblDataEntradaSaida"
        Me.lblDataEntradaSaida.Size = New System.Drawing.Size(104, 13)
        Me.lblDataEntradaSaida.TabIndex = 104
        Me.lblDataEntradaSaida.Text = "Filtrar Data Inclusão:"
        Me.lblDataEntradaSaida.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(196, 3)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(23, 13)
        Me.Label16.TabIndex = 106
        Me.Label16.Text = "Até"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAte
        '
        Me.txtAte.Location = New System.Drawing.Point(223, 0)
        Me.txtAte.Mask = "00/00/0000"
        Me.txtAte.Name = "txtAte"
        Me.txtAte.Size = New System.Drawing.Size(79, 20)
        Me.txtAte.TabIndex = 107
        Me.txtAte.ValidatingType = GetType(Date)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblDataEntradaSaida)
        Me.Panel1.Controls.Add(Me.txtAte)
        Me.Panel1.Controls.Add(Me.txtDe)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Location = New System.Drawing.Point(703, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(307, 22)
        Me.Panel1.TabIndex = 108
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(0, 311)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1018, 386)
        Me.TabControl1.TabIndex = 109
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtInscricaoMunicipal)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.txtemail)
        Me.TabPage1.Controls.Add(Me.btnConsultarPMSP)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.txttpServicoREINF)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.txtRazaoSocial)
        Me.TabPage1.Controls.Add(Me.txtCodigoServicoSP)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.btnConsultarSefaz)
        Me.TabPage1.Controls.Add(Me.txtCodigoServico)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.txtEndereco)
        Me.TabPage1.Controls.Add(Me.txtNro)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.txtBairro)
        Me.TabPage1.Controls.Add(Me.txtCep)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.txtDataInclusao)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.txtCidade)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.txtContaContabil)
        Me.TabPage1.Controls.Add(Me.txtCodigoCidade)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.txtComplemento)
        Me.TabPage1.Controls.Add(Me.Label44)
        Me.TabPage1.Controls.Add(Me.txtCodigoPais)
        Me.TabPage1.Controls.Add(Me.txtPais)
        Me.TabPage1.Controls.Add(Me.txtIE)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.txtSuframa)
        Me.TabPage1.Controls.Add(Me.Label77)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.txtTelefone)
        Me.TabPage1.Controls.Add(Me.txtCnpjCpf)
        Me.TabPage1.Controls.Add(Me.cmdPais)
        Me.TabPage1.Controls.Add(Me.cmdMunicipio)
        Me.TabPage1.Controls.Add(Me.cmbUF)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1010, 360)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dados do Participante"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txtInscricaoMunicipal
        '
        Me.txtInscricaoMunicipal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInscricaoMunicipal.Location = New System.Drawing.Point(784, 55)
        Me.txtInscricaoMunicipal.MaxLength = 14
        Me.txtInscricaoMunicipal.Name = "txtInscricaoMunicipal"
        Me.txtInscricaoMunicipal.Size = New System.Drawing.Size(107, 20)
        Me.txtInscricaoMunicipal.TabIndex = 127
        Me.txtInscricaoMunicipal.Text = "99999999999999"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(686, 58)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(97, 13)
        Me.Label21.TabIndex = 126
        Me.Label21.Text = "Insc. Municipal:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(68, 181)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(38, 13)
        Me.Label17.TabIndex = 124
        Me.Label17.Text = "e-Mail:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtemail
        '
        Me.txtemail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtemail.Location = New System.Drawing.Point(112, 178)
        Me.txtemail.MaxLength = 60
        Me.txtemail.Name = "txtemail"
        Me.txtemail.Size = New System.Drawing.Size(235, 20)
        Me.txtemail.TabIndex = 125
        Me.txtemail.Text = "9999999"
        '
        'btnConsultarPMSP
        '
        Me.btnConsultarPMSP.Image = My.Resources.Resources.FindHS
        Me.btnConsultarPMSP.Location = New System.Drawing.Point(928, 10)
        Me.btnConsultarPMSP.Name = "btnConsultarPMSP"
        Me.btnConsultarPMSP.Size = New System.Drawing.Size(24, 20)
        Me.btnConsultarPMSP.TabIndex = 123
        Me.btnConsultarPMSP.TabStop = False
        Me.btnConsultarPMSP.UseVisualStyleBackColor = True
        Me.btnConsultarPMSP.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(532, 153)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(247, 13)
        Me.Label7.TabIndex = 122
        Me.Label7.Text = "Classificação de Tipo de Serviço (REINF):"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txttpServicoREINF
        '
        Me.txttpServicoREINF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttpServicoREINF.Location = New System.Drawing.Point(785, 150)
        Me.txttpServicoREINF.MaxLength = 9
        Me.txttpServicoREINF.Name = "txttpServicoREINF"
        Me.txttpServicoREINF.Size = New System.Drawing.Size(71, 20)
        Me.txttpServicoREINF.TabIndex = 121
        Me.txttpServicoREINF.Text = "999999999"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.pnlAjudaDecretosRio)
        Me.TabPage2.Controls.Add(Me.chkCaixaEntradaNaoPossuiReduc)
        Me.TabPage2.Controls.Add(Me.btnAjudaDecretosRio)
        Me.TabPage2.Controls.Add(Me.chkProdutorRuralRecolhimentoFunrural)
        Me.TabPage2.Controls.Add(Me.cmbDeduzirICMSdePisConfinsParticipante)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.chkTermoDeAcordo)
        Me.TabPage2.Controls.Add(Me.btnConsultarNaturezaJuridica)
        Me.TabPage2.Controls.Add(Me.chkOptanteSimplesSublimiteReceitaBruta)
        Me.TabPage2.Controls.Add(Me.txtDataFIMCPRB)
        Me.TabPage2.Controls.Add(Me.txtDataInicioCPRB)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.ckbCPRB)
        Me.TabPage2.Controls.Add(Me.txtDataHoraCPOM)
        Me.TabPage2.Controls.Add(Me.ckbCPOM)
        Me.TabPage2.Controls.Add(Me.chkSIMEI)
        Me.TabPage2.Controls.Add(Me.chkPossuiBenef38398)
        Me.TabPage2.Controls.Add(Me.chkIgnorarConvenio34)
        Me.TabPage2.Controls.Add(Me.chkPossuiBenef44989)
        Me.TabPage2.Controls.Add(Me.lblCPFProdutorRural)
        Me.TabPage2.Controls.Add(Me.txtCPFProdutorRural)
        Me.TabPage2.Controls.Add(Me.chkListaBranca)
        Me.TabPage2.Controls.Add(Me.grpWebBrowser)
        Me.TabPage2.Controls.Add(Me.cmbAtiv39ICMS)
        Me.TabPage2.Controls.Add(Me.cmbRegimePISCOFINS)
        Me.TabPage2.Controls.Add(Me.chkConsiderarDesconto)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.chkPossuiBenef)
        Me.TabPage2.Controls.Add(Me.chkRegimeTributario)
        Me.TabPage2.Controls.Add(Me.chkNaoPossuiReduc)
        Me.TabPage2.Controls.Add(Me.chkConsiderarFreteSegDespesas)
        Me.TabPage2.Controls.Add(Me.txtALIQ_SN)
        Me.TabPage2.Controls.Add(Me.chkNaoPossuiReducST)
        Me.TabPage2.Controls.Add(Me.btnProdutosFlagNaoPossuiReduc)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1010, 360)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Parâmetros para Cálculos e Análises"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'pnlAjudaDecretosRio
        '
        Me.pnlAjudaDecretosRio.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.pnlAjudaDecretosRio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAjudaDecretosRio.Controls.Add(Me.chkPossuiBenef35418_04)
        Me.pnlAjudaDecretosRio.Controls.Add(Me.chkPossuiBenef47437_20)
        Me.pnlAjudaDecretosRio.Controls.Add(Me.chkPossuiBenef36453_04)
        Me.pnlAjudaDecretosRio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlAjudaDecretosRio.Location = New System.Drawing.Point(214, 139)
        Me.pnlAjudaDecretosRio.Name = "pnlAjudaDecretosRio"
        Me.pnlAjudaDecretosRio.Size = New System.Drawing.Size(331, 87)
        Me.pnlAjudaDecretosRio.TabIndex = 167
        Me.pnlAjudaDecretosRio.Visible = False
        '
        'chkPossuiBenef35418_04
        '
        Me.chkPossuiBenef35418_04.AutoSize = True
        Me.chkPossuiBenef35418_04.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPossuiBenef35418_04.Location = New System.Drawing.Point(14, 59)
        Me.chkPossuiBenef35418_04.Name = "chkPossuiBenef35418_04"
        Me.chkPossuiBenef35418_04.Size = New System.Drawing.Size(305, 17)
        Me.chkPossuiBenef35418_04.TabIndex = 117
        Me.chkPossuiBenef35418_04.Text = "Tributação Especial p/ Comesméticos - Decreto 35.418/04"
        Me.chkPossuiBenef35418_04.UseVisualStyleBackColor = True
        '
        'chkPossuiBenef47437_20
        '
        Me.chkPossuiBenef47437_20.AutoSize = True
        Me.chkPossuiBenef47437_20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPossuiBenef47437_20.Location = New System.Drawing.Point(14, 36)
        Me.chkPossuiBenef47437_20.Name = "chkPossuiBenef47437_20"
        Me.chkPossuiBenef47437_20.Size = New System.Drawing.Size(216, 17)
        Me.chkPossuiBenef47437_20.TabIndex = 116
        Me.chkPossuiBenef47437_20.Text = "Rio Log Atacadista - Decreto 47.437/20"
        Me.chkPossuiBenef47437_20.UseVisualStyleBackColor = True
        '
        'chkPossuiBenef36453_04
        '
        Me.chkPossuiBenef36453_04.AutoSize = True
        Me.chkPossuiBenef36453_04.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPossuiBenef36453_04.Location = New System.Drawing.Point(14, 15)
        Me.chkPossuiBenef36453_04.Name = "chkPossuiBenef36453_04"
        Me.chkPossuiBenef36453_04.Size = New System.Drawing.Size(216, 17)
        Me.chkPossuiBenef36453_04.TabIndex = 115
        Me.chkPossuiBenef36453_04.Text = "Rio Log Fabricante - Decreto 36.453/04"
        Me.chkPossuiBenef36453_04.UseVisualStyleBackColor = True
        '
        'chkCaixaEntradaNaoPossuiReduc
        '
        Me.chkCaixaEntradaNaoPossuiReduc.AutoSize = True
        Me.chkCaixaEntradaNaoPossuiReduc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCaixaEntradaNaoPossuiReduc.Location = New System.Drawing.Point(373, 178)
        Me.chkCaixaEntradaNaoPossuiReduc.Name = "chkCaixaEntradaNaoPossuiReduc"
        Me.chkCaixaEntradaNaoPossuiReduc.Size = New System.Drawing.Size(347, 17)
        Me.chkCaixaEntradaNaoPossuiReduc.TabIndex = 168
        Me.chkCaixaEntradaNaoPossuiReduc.Text = "Caixa de Entrada Não Possui redução na base de Cálculo de ICMS."
        Me.chkCaixaEntradaNaoPossuiReduc.UseVisualStyleBackColor = True
        '
        'btnAjudaDecretosRio
        '
        Me.btnAjudaDecretosRio.BackgroundImage = My.Resources.Resources.Help
        Me.btnAjudaDecretosRio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAjudaDecretosRio.Location = New System.Drawing.Point(182, 132)
        Me.btnAjudaDecretosRio.Name = "btnAjudaDecretosRio"
        Me.btnAjudaDecretosRio.Size = New System.Drawing.Size(26, 24)
        Me.btnAjudaDecretosRio.TabIndex = 115
        Me.btnAjudaDecretosRio.UseVisualStyleBackColor = True
        '
        'chkProdutorRuralRecolhimentoFunrural
        '
        Me.chkProdutorRuralRecolhimentoFunrural.AutoSize = True
        Me.chkProdutorRuralRecolhimentoFunrural.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkProdutorRuralRecolhimentoFunrural.Location = New System.Drawing.Point(498, 48)
        Me.chkProdutorRuralRecolhimentoFunrural.Name = "chkProdutorRuralRecolhimentoFunrural"
        Me.chkProdutorRuralRecolhimentoFunrural.Size = New System.Drawing.Size(481, 17)
        Me.chkProdutorRuralRecolhimentoFunrural.TabIndex = 144
        Me.chkProdutorRuralRecolhimentoFunrural.Text = "Produtor Rural - Recolhimento por Responsabilidade Funrural ( Conforme Lei 13606/2" & _
            "018 Art 14)"
        Me.chkProdutorRuralRecolhimentoFunrural.UseVisualStyleBackColor = True
        '
        'cmbDeduzirICMSdePisConfinsParticipante
        '
        Me.cmbDeduzirICMSdePisConfinsParticipante.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDeduzirICMSdePisConfinsParticipante.FormattingEnabled = True
        Me.cmbDeduzirICMSdePisConfinsParticipante.Location = New System.Drawing.Point(264, 337)
        Me.cmbDeduzirICMSdePisConfinsParticipante.Name = "cmbDeduzirICMSdePisConfinsParticipante"
        Me.cmbDeduzirICMSdePisConfinsParticipante.Size = New System.Drawing.Size(60, 21)
        Me.cmbDeduzirICMSdePisConfinsParticipante.TabIndex = 142
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(11, 342)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(253, 13)
        Me.Label23.TabIndex = 143
        Me.Label23.Text = "Excluir o ICMS da Base de Cálculo do PIS/COFINS:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkTermoDeAcordo
        '
        Me.chkTermoDeAcordo.AutoSize = True
        Me.chkTermoDeAcordo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTermoDeAcordo.Location = New System.Drawing.Point(13, 323)
        Me.chkTermoDeAcordo.Name = "chkTermoDeAcordo"
        Me.chkTermoDeAcordo.Size = New System.Drawing.Size(364, 17)
        Me.chkTermoDeAcordo.TabIndex = 141
        Me.chkTermoDeAcordo.Text = "Termo de Acordo de Substituição Tributária(RJ) e Regime Especial (SP)"
        Me.chkTermoDeAcordo.UseVisualStyleBackColor = True
        '
        'btnConsultarNaturezaJuridica
        '
        Me.btnConsultarNaturezaJuridica.Location = New System.Drawing.Point(498, 6)
        Me.btnConsultarNaturezaJuridica.Name = "btnConsultarNaturezaJuridica"
        Me.btnConsultarNaturezaJuridica.Size = New System.Drawing.Size(147, 36)
        Me.btnConsultarNaturezaJuridica.TabIndex = 116
        Me.btnConsultarNaturezaJuridica.Text = "Consultar Natureza Juridica e CNAE na WEB"
        Me.btnConsultarNaturezaJuridica.UseVisualStyleBackColor = True
        '
        'chkOptanteSimplesSublimiteReceitaBruta
        '
        Me.chkOptanteSimplesSublimiteReceitaBruta.AutoSize = True
        Me.chkOptanteSimplesSublimiteReceitaBruta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOptanteSimplesSublimiteReceitaBruta.Location = New System.Drawing.Point(13, 74)
        Me.chkOptanteSimplesSublimiteReceitaBruta.Name = "chkOptanteSimplesSublimiteReceitaBruta"
        Me.chkOptanteSimplesSublimiteReceitaBruta.Size = New System.Drawing.Size(328, 17)
        Me.chkOptanteSimplesSublimiteReceitaBruta.TabIndex = 140
        Me.chkOptanteSimplesSublimiteReceitaBruta.Text = "Optante Simples Nacional – Ultrapassou Sublimite Receita Bruta"
        Me.chkOptanteSimplesSublimiteReceitaBruta.UseVisualStyleBackColor = True
        '
        'txtDataFIMCPRB
        '
        Me.txtDataFIMCPRB.Location = New System.Drawing.Point(189, 301)
        Me.txtDataFIMCPRB.Name = "txtDataFIMCPRB"
        Me.txtDataFIMCPRB.Size = New System.Drawing.Size(83, 20)
        Me.txtDataFIMCPRB.TabIndex = 139
        '
        'txtDataInicioCPRB
        '
        Me.txtDataInicioCPRB.Location = New System.Drawing.Point(72, 301)
        Me.txtDataInicioCPRB.Name = "txtDataInicioCPRB"
        Me.txtDataInicioCPRB.Size = New System.Drawing.Size(83, 20)
        Me.txtDataInicioCPRB.TabIndex = 138
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(162, 307)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(22, 13)
        Me.Label22.TabIndex = 137
        Me.Label22.Text = "até"
        '
        'ckbCPRB
        '
        Me.ckbCPRB.AutoSize = True
        Me.ckbCPRB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckbCPRB.Location = New System.Drawing.Point(13, 303)
        Me.ckbCPRB.Name = "ckbCPRB"
        Me.ckbCPRB.Size = New System.Drawing.Size(55, 17)
        Me.ckbCPRB.TabIndex = 136
        Me.ckbCPRB.Text = "CPRB"
        Me.ckbCPRB.UseVisualStyleBackColor = True
        '
        'txtDataHoraCPOM
        '
        Me.txtDataHoraCPOM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataHoraCPOM.Location = New System.Drawing.Point(119, 277)
        Me.txtDataHoraCPOM.MaxLength = 9
        Me.txtDataHoraCPOM.Name = "txtDataHoraCPOM"
        Me.txtDataHoraCPOM.ReadOnly = True
        Me.txtDataHoraCPOM.Size = New System.Drawing.Size(99, 20)
        Me.txtDataHoraCPOM.TabIndex = 129
        Me.txtDataHoraCPOM.Text = "99/99/9999 99:99"
        '
        'ckbCPOM
        '
        Me.ckbCPOM.AutoSize = True
        Me.ckbCPOM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckbCPOM.Location = New System.Drawing.Point(13, 280)
        Me.ckbCPOM.Name = "ckbCPOM"
        Me.ckbCPOM.Size = New System.Drawing.Size(102, 17)
        Me.ckbCPOM.TabIndex = 128
        Me.ckbCPOM.Text = "Cadastro CPOM"
        Me.ckbCPOM.UseVisualStyleBackColor = True
        '
        'chkSIMEI
        '
        Me.chkSIMEI.AutoSize = True
        Me.chkSIMEI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSIMEI.Location = New System.Drawing.Point(13, 258)
        Me.chkSIMEI.Name = "chkSIMEI"
        Me.chkSIMEI.Size = New System.Drawing.Size(96, 17)
        Me.chkSIMEI.TabIndex = 127
        Me.chkSIMEI.Text = "Optante SIMEI"
        Me.chkSIMEI.UseVisualStyleBackColor = True
        '
        'chkPossuiBenef38398
        '
        Me.chkPossuiBenef38398.AutoSize = True
        Me.chkPossuiBenef38398.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPossuiBenef38398.Location = New System.Drawing.Point(220, 158)
        Me.chkPossuiBenef38398.Name = "chkPossuiBenef38398"
        Me.chkPossuiBenef38398.Size = New System.Drawing.Size(212, 17)
        Me.chkPossuiBenef38398.TabIndex = 126
        Me.chkPossuiBenef38398.Text = "Beneficio Especial RJ - Decreto 38.398"
        Me.chkPossuiBenef38398.UseVisualStyleBackColor = True
        '
        'chkIgnorarConvenio34
        '
        Me.chkIgnorarConvenio34.AutoSize = True
        Me.chkIgnorarConvenio34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIgnorarConvenio34.Location = New System.Drawing.Point(13, 236)
        Me.chkIgnorarConvenio34.Name = "chkIgnorarConvenio34"
        Me.chkIgnorarConvenio34.Size = New System.Drawing.Size(206, 17)
        Me.chkIgnorarConvenio34.TabIndex = 125
        Me.chkIgnorarConvenio34.Text = "Ignorar Regras do Convênio 34/2006 "
        Me.chkIgnorarConvenio34.UseVisualStyleBackColor = True
        '
        'chkPossuiBenef44989
        '
        Me.chkPossuiBenef44989.AutoSize = True
        Me.chkPossuiBenef44989.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPossuiBenef44989.Location = New System.Drawing.Point(13, 158)
        Me.chkPossuiBenef44989.Name = "chkPossuiBenef44989"
        Me.chkPossuiBenef44989.Size = New System.Drawing.Size(203, 17)
        Me.chkPossuiBenef44989.TabIndex = 124
        Me.chkPossuiBenef44989.Text = "Possui Beneficio Decreto 44.498 (RJ)"
        Me.chkPossuiBenef44989.UseVisualStyleBackColor = True
        '
        'lblCPFProdutorRural
        '
        Me.lblCPFProdutorRural.AutoSize = True
        Me.lblCPFProdutorRural.Location = New System.Drawing.Point(3, 8)
        Me.lblCPFProdutorRural.Name = "lblCPFProdutorRural"
        Me.lblCPFProdutorRural.Size = New System.Drawing.Size(101, 13)
        Me.lblCPFProdutorRural.TabIndex = 120
        Me.lblCPFProdutorRural.Text = "CPF Produtor Rural:"
        Me.lblCPFProdutorRural.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCPFProdutorRural
        '
        Me.txtCPFProdutorRural.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCPFProdutorRural.Location = New System.Drawing.Point(110, 5)
        Me.txtCPFProdutorRural.MaxLength = 11
        Me.txtCPFProdutorRural.Name = "txtCPFProdutorRural"
        Me.txtCPFProdutorRural.Size = New System.Drawing.Size(107, 20)
        Me.txtCPFProdutorRural.TabIndex = 119
        Me.txtCPFProdutorRural.Text = "99999999999"
        '
        'chkListaBranca
        '
        Me.chkListaBranca.AutoSize = True
        Me.chkListaBranca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkListaBranca.Location = New System.Drawing.Point(13, 217)
        Me.chkListaBranca.Name = "chkListaBranca"
        Me.chkListaBranca.Size = New System.Drawing.Size(395, 17)
        Me.chkListaBranca.TabIndex = 118
        Me.chkListaBranca.Text = "Dispensar Validação para NFE (Gerar Ticket de Importação Automaticamente)"
        Me.chkListaBranca.UseVisualStyleBackColor = True
        '
        'grpWebBrowser
        '
        Me.grpWebBrowser.Controls.Add(Me.WebBrowser1)
        Me.grpWebBrowser.Location = New System.Drawing.Point(498, 82)
        Me.grpWebBrowser.Name = "grpWebBrowser"
        Me.grpWebBrowser.Size = New System.Drawing.Size(504, 270)
        Me.grpWebBrowser.TabIndex = 117
        Me.grpWebBrowser.TabStop = False
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(3, 4)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(495, 260)
        Me.WebBrowser1.TabIndex = 115
        '
        'chkNaoPossuiReducST
        '
        Me.chkNaoPossuiReducST.AutoSize = True
        Me.chkNaoPossuiReducST.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNaoPossuiReducST.Location = New System.Drawing.Point(13, 197)
        Me.chkNaoPossuiReducST.Name = "chkNaoPossuiReducST"
        Me.chkNaoPossuiReducST.Size = New System.Drawing.Size(358, 17)
        Me.chkNaoPossuiReducST.TabIndex = 169
        Me.chkNaoPossuiReducST.Text = "Não Possui redução na Base de Cálculo do ICMS ST (Exceto artigo 3)"
        Me.chkNaoPossuiReducST.UseVisualStyleBackColor = True
        '
        'btnProdutosFlagNaoPossuiReduc
        '
        Me.btnProdutosFlagNaoPossuiReduc.BackgroundImage = My.Resources.Resources.FillUpHS
        Me.btnProdutosFlagNaoPossuiReduc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnProdutosFlagNaoPossuiReduc.Location = New System.Drawing.Point(367, 194)
        Me.btnProdutosFlagNaoPossuiReduc.Name = "btnProdutosFlagNaoPossuiReduc"
        Me.btnProdutosFlagNaoPossuiReduc.Size = New System.Drawing.Size(25, 25)
        Me.btnProdutosFlagNaoPossuiReduc.TabIndex = 170
        Me.ToolTipProdutoFlagNaoPossuiReduc.SetToolTip(Me.btnProdutosFlagNaoPossuiReduc, resources.GetString("btnProdutosFlagNaoPossuiReduc.ToolTip"))
        Me.btnProdutosFlagNaoPossuiReduc.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 50000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 100
        '
        'ToolTipProdutoFlagNaoPossuiReduc
        '
        Me.ToolTipProdutoFlagNaoPossuiReduc.AutoPopDelay = 50000
        Me.ToolTipProdutoFlagNaoPossuiReduc.InitialDelay = 500
        Me.ToolTipProdutoFlagNaoPossuiReduc.ReshowDelay = 100
        Me.ToolTipProdutoFlagNaoPossuiReduc.ToolTipTitle = "Informar Produtos para Exceção"
        '
        'frmTORROREXParticipante
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1018, 700)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ts)
        Me.Controls.Add(Me.dtgDados)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTORROREXParticipante"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cadastro de Participantes"
        Me.ts.ResumeLayout(False)
        Me.ts.PerformLayout()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.pnlAjudaDecretosRio.ResumeLayout(False)
        Me.pnlAjudaDecretosRio.PerformLayout()
        Me.grpWebBrowser.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

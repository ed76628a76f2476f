Partial Class frmNFServico
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNFServico))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.tabDadosNF = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.pnl_DT_PGTO = New System.Windows.Forms.Panel
        Me.Label59 = New System.Windows.Forms.Label
        Me.txtDT_PGTO = New System.Windows.Forms.DateTimePicker
        Me.btnBuscaServico = New System.Windows.Forms.Button
        Me.lblProdutoServico = New System.Windows.Forms.Label
        Me.txtCod_Servico = New System.Windows.Forms.TextBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.txtISS_RET = New System.Windows.Forms.TextBox
        Me.txtVL_INSS_RET = New System.Windows.Forms.TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.txtVL_IRRF_RET = New System.Windows.Forms.TextBox
        Me.grpRetencoes = New System.Windows.Forms.GroupBox
        Me.chkRetencoesManuais = New System.Windows.Forms.CheckBox
        Me.chkCalculaRetencao = New System.Windows.Forms.CheckBox
        Me.txtTotalPCC = New System.Windows.Forms.TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.txtVL_CSLL_RET = New System.Windows.Forms.TextBox
        Me.txtVL_PIS_RET = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtVL_COFINS_RET = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.cmbCOD_ATIV_ECON = New System.Windows.Forms.ComboBox
        Me.lnkCadParticipante = New System.Windows.Forms.LinkLabel
        Me.Label37 = New System.Windows.Forms.Label
        Me.cmbCodCred = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.cmbCodContribuicao = New System.Windows.Forms.ComboBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtNatRecPIS = New System.Windows.Forms.TextBox
        Me.txtVL_BC_PIS = New System.Windows.Forms.TextBox
        Me.txtVL_PIS = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtAliq_Iss = New System.Windows.Forms.TextBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtVL_DESC = New System.Windows.Forms.TextBox
        Me.txtVL_ISS = New System.Windows.Forms.TextBox
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtNatRecCOFINS = New System.Windows.Forms.TextBox
        Me.txtVL_BC_COFINS = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.txtVL_COFINS = New System.Windows.Forms.TextBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.cmbIND_EMIT = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.txtVL_DOC = New System.Windows.Forms.TextBox
        Me.cmbIND_PGTO = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtDT_EXE_SERV = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtDT_DOC = New System.Windows.Forms.DateTimePicker
        Me.txtCHV_NFSE = New System.Windows.Forms.TextBox
        Me.cmbCOD_SIT = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtNUM_DOC = New System.Windows.Forms.TextBox
        Me.txtSUB = New System.Windows.Forms.TextBox
        Me.lblCOD_PART = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbIND_OPER = New System.Windows.Forms.ComboBox
        Me.txtCOD_PART = New System.Windows.Forms.TextBox
        Me.txtSER = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.lblDiscriminacao = New System.Windows.Forms.Label
        Me.txtDiscriminacao = New System.Windows.Forms.TextBox
        Me.btnExcluirItem = New System.Windows.Forms.Button
        Me.btnNovoItem = New System.Windows.Forms.Button
        Me.DataGridItens = New System.Windows.Forms.DataGridView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnNovo = New System.Windows.Forms.ToolStripButton
        Me.btnSalvar = New System.Windows.Forms.ToolStripButton
        Me.btnExcluir = New System.Windows.Forms.ToolStripButton
        Me.sepSair = New System.Windows.Forms.ToolStripSeparator
        Me.btnSair = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.btnNumero = New System.Windows.Forms.ToolStripButton
        Me.btnProcurar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.cmbTipoOperacao = New System.Windows.Forms.ToolStripComboBox
        Me.sepOrigemInformacao = New System.Windows.Forms.ToolStripSeparator
        Me.lblOrigemInformacao = New System.Windows.Forms.ToolStripLabel
        Me.cmbOrigemInformacao = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.btnOpcoes = New System.Windows.Forms.ToolStripDropDownButton
        Me.btnNFSe = New System.Windows.Forms.ToolStripMenuItem
        Me.btnNFTS = New System.Windows.Forms.ToolStripMenuItem
        Me.btnNFSeCONTMATIC = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuImportarConsinco = New System.Windows.Forms.ToolStripMenuItem
        Me.btnImportaViewConsinco = New System.Windows.Forms.ToolStripMenuItem
        Me.sepGISS = New System.Windows.Forms.ToolStripSeparator
        Me.btnPrestados = New System.Windows.Forms.ToolStripMenuItem
        Me.btnTomados = New System.Windows.Forms.ToolStripMenuItem
        Me.sepWSSaoPaulo = New System.Windows.Forms.ToolStripSeparator
        Me.btnWSSaoPaulo = New System.Windows.Forms.ToolStripMenuItem
        Me.btnWSSaoPauloEmitidas = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnWSSaoPauloRecebidas = New System.Windows.Forms.ToolStripMenuItem
        Me.btnPrefeituraNFSWebService = New System.Windows.Forms.ToolStripMenuItem
        Me.btnAberturaWST = New System.Windows.Forms.ToolStripMenuItem
        Me.btnFechamentoWST = New System.Windows.Forms.ToolStripMenuItem
        Me.btnRetificacaoWST = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.btnEnviarWST = New System.Windows.Forms.ToolStripMenuItem
        Me.sepGinfesWebService = New System.Windows.Forms.ToolStripSeparator
        Me.mnuGinfesWebService = New System.Windows.Forms.ToolStripMenuItem
        Me.btnWSGinfesEmitidas = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.btnWSGinfesRecebidas = New System.Windows.Forms.ToolStripMenuItem
        Me.btnImportarArquivosXML = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnExportarServTomados = New System.Windows.Forms.ToolStripMenuItem
        Me.btnExportarServTomados_Novo = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.tspExportarArquivoNFSe = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportarArquivoNFSTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.btnExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.btnExcelSimp = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCompetencia = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAbrirCompetencia = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFecharCompetencia = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.btnControleRecebimentosRetencoesServicos = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuREINF = New System.Windows.Forms.ToolStripMenuItem
        Me.btnEnviarNotasR2010Reinf = New System.Windows.Forms.ToolStripMenuItem
        Me.btnEnviarNotasR4020Reinf = New System.Windows.Forms.ToolStripMenuItem
        Me.btnEnviarNotasR4080Reinf = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.btnConversaoCodigoServicoCodigoRendimento = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.btnFiltros = New System.Windows.Forms.ToolStripDropDownButton
        Me.chkFiltroSomentePessoaFisica = New System.Windows.Forms.ToolStripMenuItem
        Me.chkFiltroComRetencaoNaoInformada = New System.Windows.Forms.ToolStripMenuItem
        Me.chkFiltroSomenteComINSS = New System.Windows.Forms.ToolStripMenuItem
        Me.chkFiltroSomenteComIRRF = New System.Windows.Forms.ToolStripMenuItem
        Me.chkFiltroSomenteComPCC = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox
        Me.lblStatusCompetencia = New System.Windows.Forms.ToolStripLabel
        Me.txtCompetencia = New System.Windows.Forms.DateTimePicker
        Me.ofd = New System.Windows.Forms.OpenFileDialog
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ProgressBar1 = New System.Windows.Forms.ToolStripProgressBar
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label21 = New System.Windows.Forms.Label
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.TextBox10 = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.ComboBox4 = New System.Windows.Forms.ComboBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.TextBox11 = New System.Windows.Forms.TextBox
        Me.ComboBox5 = New System.Windows.Forms.ComboBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.TextBox12 = New System.Windows.Forms.TextBox
        Me.ComboBox6 = New System.Windows.Forms.ComboBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.TextBox13 = New System.Windows.Forms.TextBox
        Me.TextBox14 = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.ComboBox7 = New System.Windows.Forms.ComboBox
        Me.TextBox15 = New System.Windows.Forms.TextBox
        Me.TextBox16 = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.fbd = New System.Windows.Forms.FolderBrowserDialog
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDadosNF.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.pnl_DT_PGTO.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.grpRetencoes.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.DataGridItens, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(1, 30)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(1035, 224)
        Me.DataGridView1.TabIndex = 0
        '
        'tabDadosNF
        '
        Me.tabDadosNF.Controls.Add(Me.TabPage1)
        Me.tabDadosNF.Controls.Add(Me.TabPage2)
        Me.tabDadosNF.Location = New System.Drawing.Point(2, 260)
        Me.tabDadosNF.Name = "tabDadosNF"
        Me.tabDadosNF.SelectedIndex = 0
        Me.tabDadosNF.Size = New System.Drawing.Size(1039, 424)
        Me.tabDadosNF.TabIndex = 57
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.pnl_DT_PGTO)
        Me.TabPage1.Controls.Add(Me.btnBuscaServico)
        Me.TabPage1.Controls.Add(Me.lblProdutoServico)
        Me.TabPage1.Controls.Add(Me.txtCod_Servico)
        Me.TabPage1.Controls.Add(Me.Label56)
        Me.TabPage1.Controls.Add(Me.GroupBox7)
        Me.TabPage1.Controls.Add(Me.grpRetencoes)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.cmbCOD_ATIV_ECON)
        Me.TabPage1.Controls.Add(Me.lnkCadParticipante)
        Me.TabPage1.Controls.Add(Me.Label37)
        Me.TabPage1.Controls.Add(Me.cmbCodCred)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.cmbCodContribuicao)
        Me.TabPage1.Controls.Add(Me.GroupBox13)
        Me.TabPage1.Controls.Add(Me.Label50)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox14)
        Me.TabPage1.Controls.Add(Me.cmbIND_EMIT)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label74)
        Me.TabPage1.Controls.Add(Me.txtVL_DOC)
        Me.TabPage1.Controls.Add(Me.cmbIND_PGTO)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.txtDT_EXE_SERV)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.txtDT_DOC)
        Me.TabPage1.Controls.Add(Me.txtCHV_NFSE)
        Me.TabPage1.Controls.Add(Me.cmbCOD_SIT)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.txtNUM_DOC)
        Me.TabPage1.Controls.Add(Me.txtSUB)
        Me.TabPage1.Controls.Add(Me.lblCOD_PART)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.cmbIND_OPER)
        Me.TabPage1.Controls.Add(Me.txtCOD_PART)
        Me.TabPage1.Controls.Add(Me.txtSER)
        Me.TabPage1.Controls.Add(Me.Label27)
        Me.TabPage1.Controls.Add(Me.Label28)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1031, 398)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Identificação da NF"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'pnl_DT_PGTO
        '
        Me.pnl_DT_PGTO.Controls.Add(Me.Label59)
        Me.pnl_DT_PGTO.Controls.Add(Me.txtDT_PGTO)
        Me.pnl_DT_PGTO.Location = New System.Drawing.Point(790, 96)
        Me.pnl_DT_PGTO.Name = "pnl_DT_PGTO"
        Me.pnl_DT_PGTO.Size = New System.Drawing.Size(96, 46)
        Me.pnl_DT_PGTO.TabIndex = 178
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(3, 6)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(90, 13)
        Me.Label59.TabIndex = 176
        Me.Label59.Text = "Data Pagamento:"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDT_PGTO
        '
        Me.txtDT_PGTO.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDT_PGTO.Location = New System.Drawing.Point(3, 21)
        Me.txtDT_PGTO.Name = "txtDT_PGTO"
        Me.txtDT_PGTO.Size = New System.Drawing.Size(80, 20)
        Me.txtDT_PGTO.TabIndex = 175
        Me.txtDT_PGTO.Value = New Date(2008, 7, 15, 0, 0, 0, 0)
        '
        'btnBuscaServico
        '
        Me.btnBuscaServico.Image = My.Resources.Resources.FindHS
        Me.btnBuscaServico.Location = New System.Drawing.Point(407, 238)
        Me.btnBuscaServico.Name = "btnBuscaServico"
        Me.btnBuscaServico.Size = New System.Drawing.Size(23, 23)
        Me.btnBuscaServico.TabIndex = 177
        Me.btnBuscaServico.UseVisualStyleBackColor = True
        '
        'lblProdutoServico
        '
        Me.lblProdutoServico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProdutoServico.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.lblProdutoServico.Location = New System.Drawing.Point(440, 243)
        Me.lblProdutoServico.Name = "lblProdutoServico"
        Me.lblProdutoServico.Size = New System.Drawing.Size(430, 20)
        Me.lblProdutoServico.TabIndex = 174
        '
        'txtCod_Servico
        '
        Me.txtCod_Servico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCod_Servico.Location = New System.Drawing.Point(321, 240)
        Me.txtCod_Servico.MaxLength = 5
        Me.txtCod_Servico.Name = "txtCod_Servico"
        Me.txtCod_Servico.Size = New System.Drawing.Size(83, 20)
        Me.txtCod_Servico.TabIndex = 15
        Me.txtCod_Servico.Text = "00.00"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(215, 243)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(100, 13)
        Me.Label56.TabIndex = 172
        Me.Label56.Text = "Código de Serviço: "
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label58)
        Me.GroupBox7.Controls.Add(Me.Label53)
        Me.GroupBox7.Controls.Add(Me.txtISS_RET)
        Me.GroupBox7.Controls.Add(Me.txtVL_INSS_RET)
        Me.GroupBox7.Controls.Add(Me.Label51)
        Me.GroupBox7.Controls.Add(Me.txtVL_IRRF_RET)
        Me.GroupBox7.Location = New System.Drawing.Point(369, 332)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(218, 60)
        Me.GroupBox7.TabIndex = 19
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Retenções"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(141, 19)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(24, 13)
        Me.Label58.TabIndex = 174
        Me.Label58.Text = "ISS"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(68, 19)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(32, 13)
        Me.Label53.TabIndex = 174
        Me.Label53.Text = "INSS"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtISS_RET
        '
        Me.txtISS_RET.BackColor = System.Drawing.SystemColors.Window
        Me.txtISS_RET.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtISS_RET.ForeColor = System.Drawing.Color.Blue
        Me.txtISS_RET.Location = New System.Drawing.Point(144, 34)
        Me.txtISS_RET.MaxLength = 15
        Me.txtISS_RET.Name = "txtISS_RET"
        Me.txtISS_RET.Size = New System.Drawing.Size(63, 20)
        Me.txtISS_RET.TabIndex = 2
        Me.txtISS_RET.Text = "999999999999999"
        Me.txtISS_RET.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVL_INSS_RET
        '
        Me.txtVL_INSS_RET.BackColor = System.Drawing.SystemColors.Window
        Me.txtVL_INSS_RET.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVL_INSS_RET.ForeColor = System.Drawing.Color.Blue
        Me.txtVL_INSS_RET.Location = New System.Drawing.Point(71, 34)
        Me.txtVL_INSS_RET.MaxLength = 15
        Me.txtVL_INSS_RET.Name = "txtVL_INSS_RET"
        Me.txtVL_INSS_RET.Size = New System.Drawing.Size(63, 20)
        Me.txtVL_INSS_RET.TabIndex = 1
        Me.txtVL_INSS_RET.Text = "999999999999999"
        Me.txtVL_INSS_RET.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(3, 19)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(32, 13)
        Me.Label51.TabIndex = 172
        Me.Label51.Text = "IRRF"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVL_IRRF_RET
        '
        Me.txtVL_IRRF_RET.BackColor = System.Drawing.SystemColors.Window
        Me.txtVL_IRRF_RET.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVL_IRRF_RET.ForeColor = System.Drawing.Color.Blue
        Me.txtVL_IRRF_RET.Location = New System.Drawing.Point(6, 34)
        Me.txtVL_IRRF_RET.MaxLength = 15
        Me.txtVL_IRRF_RET.Name = "txtVL_IRRF_RET"
        Me.txtVL_IRRF_RET.Size = New System.Drawing.Size(61, 20)
        Me.txtVL_IRRF_RET.TabIndex = 0
        Me.txtVL_IRRF_RET.Text = "999999999999999"
        Me.txtVL_IRRF_RET.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grpRetencoes
        '
        Me.grpRetencoes.Controls.Add(Me.chkRetencoesManuais)
        Me.grpRetencoes.Controls.Add(Me.chkCalculaRetencao)
        Me.grpRetencoes.Controls.Add(Me.txtTotalPCC)
        Me.grpRetencoes.Controls.Add(Me.Label55)
        Me.grpRetencoes.Controls.Add(Me.Label54)
        Me.grpRetencoes.Controls.Add(Me.txtVL_CSLL_RET)
        Me.grpRetencoes.Controls.Add(Me.txtVL_PIS_RET)
        Me.grpRetencoes.Controls.Add(Me.Label8)
        Me.grpRetencoes.Controls.Add(Me.Label11)
        Me.grpRetencoes.Controls.Add(Me.txtVL_COFINS_RET)
        Me.grpRetencoes.Location = New System.Drawing.Point(13, 332)
        Me.grpRetencoes.Name = "grpRetencoes"
        Me.grpRetencoes.Size = New System.Drawing.Size(350, 60)
        Me.grpRetencoes.TabIndex = 18
        Me.grpRetencoes.TabStop = False
        Me.grpRetencoes.Text = "                       "
        '
        'chkRetencoesManuais
        '
        Me.chkRetencoesManuais.AutoSize = True
        Me.chkRetencoesManuais.Location = New System.Drawing.Point(215, 0)
        Me.chkRetencoesManuais.Name = "chkRetencoesManuais"
        Me.chkRetencoesManuais.Size = New System.Drawing.Size(127, 17)
        Me.chkRetencoesManuais.TabIndex = 139
        Me.chkRetencoesManuais.Text = "Retenções (Manuais)"
        Me.chkRetencoesManuais.UseVisualStyleBackColor = True
        '
        'chkCalculaRetencao
        '
        Me.chkCalculaRetencao.AutoSize = True
        Me.chkCalculaRetencao.Location = New System.Drawing.Point(4, 0)
        Me.chkCalculaRetencao.Name = "chkCalculaRetencao"
        Me.chkCalculaRetencao.Size = New System.Drawing.Size(78, 17)
        Me.chkCalculaRetencao.TabIndex = 0
        Me.chkCalculaRetencao.Text = "Retenções"
        Me.chkCalculaRetencao.UseVisualStyleBackColor = True
        '
        'txtTotalPCC
        '
        Me.txtTotalPCC.Enabled = False
        Me.txtTotalPCC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalPCC.ForeColor = System.Drawing.Color.Blue
        Me.txtTotalPCC.Location = New System.Drawing.Point(262, 34)
        Me.txtTotalPCC.MaxLength = 15
        Me.txtTotalPCC.Name = "txtTotalPCC"
        Me.txtTotalPCC.ReadOnly = True
        Me.txtTotalPCC.Size = New System.Drawing.Size(80, 20)
        Me.txtTotalPCC.TabIndex = 4
        Me.txtTotalPCC.Text = "99999.99"
        Me.txtTotalPCC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(259, 18)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(64, 13)
        Me.Label55.TabIndex = 138
        Me.Label55.Text = "Total PCC"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(173, 20)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(33, 13)
        Me.Label54.TabIndex = 136
        Me.Label54.Text = "CSLL"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVL_CSLL_RET
        '
        Me.txtVL_CSLL_RET.BackColor = System.Drawing.SystemColors.Window
        Me.txtVL_CSLL_RET.Enabled = False
        Me.txtVL_CSLL_RET.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVL_CSLL_RET.ForeColor = System.Drawing.Color.Blue
        Me.txtVL_CSLL_RET.Location = New System.Drawing.Point(176, 34)
        Me.txtVL_CSLL_RET.MaxLength = 15
        Me.txtVL_CSLL_RET.Name = "txtVL_CSLL_RET"
        Me.txtVL_CSLL_RET.Size = New System.Drawing.Size(80, 20)
        Me.txtVL_CSLL_RET.TabIndex = 3
        Me.txtVL_CSLL_RET.Text = "99999.99"
        Me.txtVL_CSLL_RET.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVL_PIS_RET
        '
        Me.txtVL_PIS_RET.BackColor = System.Drawing.SystemColors.Window
        Me.txtVL_PIS_RET.Enabled = False
        Me.txtVL_PIS_RET.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVL_PIS_RET.ForeColor = System.Drawing.Color.Blue
        Me.txtVL_PIS_RET.Location = New System.Drawing.Point(4, 34)
        Me.txtVL_PIS_RET.MaxLength = 15
        Me.txtVL_PIS_RET.Name = "txtVL_PIS_RET"
        Me.txtVL_PIS_RET.Size = New System.Drawing.Size(80, 20)
        Me.txtVL_PIS_RET.TabIndex = 1
        Me.txtVL_PIS_RET.Text = "99999.99"
        Me.txtVL_PIS_RET.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(4, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(24, 13)
        Me.Label8.TabIndex = 131
        Me.Label8.Text = "PIS"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(87, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 13)
        Me.Label11.TabIndex = 132
        Me.Label11.Text = "COFINS"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVL_COFINS_RET
        '
        Me.txtVL_COFINS_RET.BackColor = System.Drawing.SystemColors.Window
        Me.txtVL_COFINS_RET.Enabled = False
        Me.txtVL_COFINS_RET.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVL_COFINS_RET.ForeColor = System.Drawing.Color.Blue
        Me.txtVL_COFINS_RET.Location = New System.Drawing.Point(90, 34)
        Me.txtVL_COFINS_RET.MaxLength = 15
        Me.txtVL_COFINS_RET.Name = "txtVL_COFINS_RET"
        Me.txtVL_COFINS_RET.Size = New System.Drawing.Size(80, 20)
        Me.txtVL_COFINS_RET.TabIndex = 2
        Me.txtVL_COFINS_RET.Text = "99999.99"
        Me.txtVL_COFINS_RET.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(51, 216)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(267, 13)
        Me.Label17.TabIndex = 165
        Me.Label17.Text = "Código da Atividade Econômica para o Bloco P (5.1.1):"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbCOD_ATIV_ECON
        '
        Me.cmbCOD_ATIV_ECON.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCOD_ATIV_ECON.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCOD_ATIV_ECON.FormattingEnabled = True
        Me.cmbCOD_ATIV_ECON.Location = New System.Drawing.Point(321, 213)
        Me.cmbCOD_ATIV_ECON.Name = "cmbCOD_ATIV_ECON"
        Me.cmbCOD_ATIV_ECON.Size = New System.Drawing.Size(549, 21)
        Me.cmbCOD_ATIV_ECON.TabIndex = 14
        '
        'lnkCadParticipante
        '
        Me.lnkCadParticipante.AutoSize = True
        Me.lnkCadParticipante.BackColor = System.Drawing.Color.Transparent
        Me.lnkCadParticipante.Location = New System.Drawing.Point(281, 63)
        Me.lnkCadParticipante.Name = "lnkCadParticipante"
        Me.lnkCadParticipante.Size = New System.Drawing.Size(43, 13)
        Me.lnkCadParticipante.TabIndex = 6
        Me.lnkCadParticipante.TabStop = True
        Me.lnkCadParticipante.Text = "(Atalho)"
        Me.lnkCadParticipante.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label37
        '
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(520, 293)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(345, 31)
        Me.Label37.TabIndex = 162
        Me.Label37.Text = "(*) Código da Nat. Receitas Isentas, Não Alcançadas pela Incidência (aliq. zero)" & _
            " : (Vide Tabela no Campo 2 (Nat_Rec) do Registro M410/M810 do EFD PIS/COFINS)"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbCodCred
        '
        Me.cmbCodCred.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCodCred.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCodCred.FormattingEnabled = True
        Me.cmbCodCred.Location = New System.Drawing.Point(321, 187)
        Me.cmbCodCred.Name = "cmbCodCred"
        Me.cmbCodCred.Size = New System.Drawing.Size(549, 21)
        Me.cmbCodCred.TabIndex = 13
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(92, 190)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(226, 13)
        Me.Label12.TabIndex = 160
        Me.Label12.Text = "Código de Crédito Vinculado à Receita (4.3.6):"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbCodContribuicao
        '
        Me.cmbCodContribuicao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCodContribuicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCodContribuicao.FormattingEnabled = True
        Me.cmbCodContribuicao.Location = New System.Drawing.Point(321, 160)
        Me.cmbCodContribuicao.Name = "cmbCodContribuicao"
        Me.cmbCodContribuicao.Size = New System.Drawing.Size(549, 21)
        Me.cmbCodContribuicao.TabIndex = 12
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label15)
        Me.GroupBox13.Controls.Add(Me.txtNatRecPIS)
        Me.GroupBox13.Controls.Add(Me.txtVL_BC_PIS)
        Me.GroupBox13.Controls.Add(Me.txtVL_PIS)
        Me.GroupBox13.Controls.Add(Me.Label33)
        Me.GroupBox13.Controls.Add(Me.Label64)
        Me.GroupBox13.Location = New System.Drawing.Point(13, 266)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(239, 60)
        Me.GroupBox13.TabIndex = 16
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "PIS"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(185, 19)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 13)
        Me.Label15.TabIndex = 161
        Me.Label15.Text = "C. Nat. (*)"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNatRecPIS
        '
        Me.txtNatRecPIS.BackColor = System.Drawing.SystemColors.Window
        Me.txtNatRecPIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNatRecPIS.ForeColor = System.Drawing.Color.Blue
        Me.txtNatRecPIS.Location = New System.Drawing.Point(185, 33)
        Me.txtNatRecPIS.MaxLength = 3
        Me.txtNatRecPIS.Name = "txtNatRecPIS"
        Me.txtNatRecPIS.Size = New System.Drawing.Size(48, 20)
        Me.txtNatRecPIS.TabIndex = 2
        Me.txtNatRecPIS.Text = "999"
        Me.txtNatRecPIS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVL_BC_PIS
        '
        Me.txtVL_BC_PIS.BackColor = System.Drawing.SystemColors.Control
        Me.txtVL_BC_PIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVL_BC_PIS.ForeColor = System.Drawing.Color.Blue
        Me.txtVL_BC_PIS.Location = New System.Drawing.Point(10, 33)
        Me.txtVL_BC_PIS.MaxLength = 15
        Me.txtVL_BC_PIS.Name = "txtVL_BC_PIS"
        Me.txtVL_BC_PIS.ReadOnly = True
        Me.txtVL_BC_PIS.Size = New System.Drawing.Size(80, 20)
        Me.txtVL_BC_PIS.TabIndex = 0
        Me.txtVL_BC_PIS.Text = "999999999999999"
        Me.txtVL_BC_PIS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVL_PIS
        '
        Me.txtVL_PIS.BackColor = System.Drawing.SystemColors.Control
        Me.txtVL_PIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVL_PIS.ForeColor = System.Drawing.Color.Blue
        Me.txtVL_PIS.Location = New System.Drawing.Point(97, 33)
        Me.txtVL_PIS.MaxLength = 15
        Me.txtVL_PIS.Name = "txtVL_PIS"
        Me.txtVL_PIS.ReadOnly = True
        Me.txtVL_PIS.Size = New System.Drawing.Size(80, 20)
        Me.txtVL_PIS.TabIndex = 1
        Me.txtVL_PIS.Text = "999999999999999"
        Me.txtVL_PIS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(5, 19)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(84, 13)
        Me.Label33.TabIndex = 71
        Me.Label33.Text = "Base de Cálculo"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(97, 19)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(51, 13)
        Me.Label64.TabIndex = 128
        Me.Label64.Text = "Valor PIS"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(7, 163)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(311, 13)
        Me.Label50.TabIndex = 158
        Me.Label50.Text = "Contribuição (PIS/COFINS) Default para Saídas/Débitos (4.3.5):"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtAliq_Iss)
        Me.GroupBox1.Controls.Add(Me.Label57)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtVL_DESC)
        Me.GroupBox1.Controls.Add(Me.txtVL_ISS)
        Me.GroupBox1.Location = New System.Drawing.Point(593, 332)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(245, 60)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Valor Total do ISS"
        '
        'txtAliq_Iss
        '
        Me.txtAliq_Iss.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAliq_Iss.ForeColor = System.Drawing.Color.Blue
        Me.txtAliq_Iss.Location = New System.Drawing.Point(6, 34)
        Me.txtAliq_Iss.MaxLength = 10
        Me.txtAliq_Iss.Name = "txtAliq_Iss"
        Me.txtAliq_Iss.Size = New System.Drawing.Size(70, 20)
        Me.txtAliq_Iss.TabIndex = 0
        Me.txtAliq_Iss.Text = "99999.99"
        Me.txtAliq_Iss.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(6, 19)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(47, 13)
        Me.Label57.TabIndex = 166
        Me.Label57.Text = "Alíquota"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(178, 19)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(61, 13)
        Me.Label16.TabIndex = 164
        Me.Label16.Text = "Descontos:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(87, 19)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(33, 13)
        Me.Label14.TabIndex = 163
        Me.Label14.Text = "I.S.S."
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVL_DESC
        '
        Me.txtVL_DESC.BackColor = System.Drawing.SystemColors.Control
        Me.txtVL_DESC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVL_DESC.ForeColor = System.Drawing.Color.Blue
        Me.txtVL_DESC.Location = New System.Drawing.Point(168, 34)
        Me.txtVL_DESC.MaxLength = 15
        Me.txtVL_DESC.Name = "txtVL_DESC"
        Me.txtVL_DESC.ReadOnly = True
        Me.txtVL_DESC.Size = New System.Drawing.Size(71, 20)
        Me.txtVL_DESC.TabIndex = 2
        Me.txtVL_DESC.Text = "999999999999999"
        Me.txtVL_DESC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVL_ISS
        '
        Me.txtVL_ISS.BackColor = System.Drawing.Color.White
        Me.txtVL_ISS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVL_ISS.ForeColor = System.Drawing.Color.Blue
        Me.txtVL_ISS.Location = New System.Drawing.Point(82, 34)
        Me.txtVL_ISS.MaxLength = 15
        Me.txtVL_ISS.Name = "txtVL_ISS"
        Me.txtVL_ISS.Size = New System.Drawing.Size(78, 20)
        Me.txtVL_ISS.TabIndex = 1
        Me.txtVL_ISS.Text = "999999999999999"
        Me.txtVL_ISS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label13)
        Me.GroupBox14.Controls.Add(Me.txtNatRecCOFINS)
        Me.GroupBox14.Controls.Add(Me.txtVL_BC_COFINS)
        Me.GroupBox14.Controls.Add(Me.Label34)
        Me.GroupBox14.Controls.Add(Me.txtVL_COFINS)
        Me.GroupBox14.Controls.Add(Me.Label52)
        Me.GroupBox14.Location = New System.Drawing.Point(258, 266)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(256, 60)
        Me.GroupBox14.TabIndex = 17
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "COFINS"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(196, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 13)
        Me.Label13.TabIndex = 162
        Me.Label13.Text = "C. Nat. (*)"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNatRecCOFINS
        '
        Me.txtNatRecCOFINS.BackColor = System.Drawing.SystemColors.Window
        Me.txtNatRecCOFINS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNatRecCOFINS.ForeColor = System.Drawing.Color.Blue
        Me.txtNatRecCOFINS.Location = New System.Drawing.Point(196, 33)
        Me.txtNatRecCOFINS.MaxLength = 3
        Me.txtNatRecCOFINS.Name = "txtNatRecCOFINS"
        Me.txtNatRecCOFINS.Size = New System.Drawing.Size(53, 20)
        Me.txtNatRecCOFINS.TabIndex = 2
        Me.txtNatRecCOFINS.Text = "999"
        Me.txtNatRecCOFINS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVL_BC_COFINS
        '
        Me.txtVL_BC_COFINS.BackColor = System.Drawing.SystemColors.Control
        Me.txtVL_BC_COFINS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVL_BC_COFINS.ForeColor = System.Drawing.Color.Blue
        Me.txtVL_BC_COFINS.Location = New System.Drawing.Point(10, 33)
        Me.txtVL_BC_COFINS.MaxLength = 15
        Me.txtVL_BC_COFINS.Name = "txtVL_BC_COFINS"
        Me.txtVL_BC_COFINS.ReadOnly = True
        Me.txtVL_BC_COFINS.Size = New System.Drawing.Size(80, 20)
        Me.txtVL_BC_COFINS.TabIndex = 0
        Me.txtVL_BC_COFINS.Text = "999999999999999"
        Me.txtVL_BC_COFINS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(10, 19)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(84, 13)
        Me.Label34.TabIndex = 113
        Me.Label34.Text = "Base de Cálculo"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVL_COFINS
        '
        Me.txtVL_COFINS.BackColor = System.Drawing.SystemColors.Control
        Me.txtVL_COFINS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVL_COFINS.ForeColor = System.Drawing.Color.Blue
        Me.txtVL_COFINS.Location = New System.Drawing.Point(105, 33)
        Me.txtVL_COFINS.MaxLength = 15
        Me.txtVL_COFINS.Name = "txtVL_COFINS"
        Me.txtVL_COFINS.ReadOnly = True
        Me.txtVL_COFINS.Size = New System.Drawing.Size(80, 20)
        Me.txtVL_COFINS.TabIndex = 1
        Me.txtVL_COFINS.Text = "999999999999999"
        Me.txtVL_COFINS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(105, 19)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(73, 13)
        Me.Label52.TabIndex = 129
        Me.Label52.Text = "Valor COFINS"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbIND_EMIT
        '
        Me.cmbIND_EMIT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIND_EMIT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbIND_EMIT.FormattingEnabled = True
        Me.cmbIND_EMIT.Location = New System.Drawing.Point(120, 35)
        Me.cmbIND_EMIT.Name = "cmbIND_EMIT"
        Me.cmbIND_EMIT.Size = New System.Drawing.Size(160, 21)
        Me.cmbIND_EMIT.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(14, 35)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(101, 13)
        Me.Label9.TabIndex = 150
        Me.Label9.Text = "Indicador Emitente :"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(834, 363)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(49, 20)
        Me.Label74.TabIndex = 148
        Me.Label74.Text = "Total"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVL_DOC
        '
        Me.txtVL_DOC.BackColor = System.Drawing.SystemColors.Control
        Me.txtVL_DOC.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVL_DOC.ForeColor = System.Drawing.Color.Blue
        Me.txtVL_DOC.Location = New System.Drawing.Point(886, 360)
        Me.txtVL_DOC.MaxLength = 15
        Me.txtVL_DOC.Name = "txtVL_DOC"
        Me.txtVL_DOC.ReadOnly = True
        Me.txtVL_DOC.Size = New System.Drawing.Size(135, 26)
        Me.txtVL_DOC.TabIndex = 21
        Me.txtVL_DOC.Text = "99999999.99"
        Me.txtVL_DOC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbIND_PGTO
        '
        Me.cmbIND_PGTO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIND_PGTO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbIND_PGTO.FormattingEnabled = True
        Me.cmbIND_PGTO.Location = New System.Drawing.Point(585, 111)
        Me.cmbIND_PGTO.Name = "cmbIND_PGTO"
        Me.cmbIND_PGTO.Size = New System.Drawing.Size(160, 21)
        Me.cmbIND_PGTO.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(510, 111)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 13)
        Me.Label7.TabIndex = 122
        Me.Label7.Text = "Pagamento :"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(790, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 13)
        Me.Label6.TabIndex = 120
        Me.Label6.Text = "Data Execução:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDT_EXE_SERV
        '
        Me.txtDT_EXE_SERV.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDT_EXE_SERV.Location = New System.Drawing.Point(790, 70)
        Me.txtDT_EXE_SERV.Name = "txtDT_EXE_SERV"
        Me.txtDT_EXE_SERV.Size = New System.Drawing.Size(80, 20)
        Me.txtDT_EXE_SERV.TabIndex = 4
        Me.txtDT_EXE_SERV.Value = New Date(2008, 7, 15, 0, 0, 0, 0)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(790, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 13)
        Me.Label4.TabIndex = 55
        Me.Label4.Text = "Data Emissão:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(15, 135)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 13)
        Me.Label5.TabIndex = 118
        Me.Label5.Text = "Chave Verific NFS: "
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDT_DOC
        '
        Me.txtDT_DOC.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDT_DOC.Location = New System.Drawing.Point(790, 25)
        Me.txtDT_DOC.Name = "txtDT_DOC"
        Me.txtDT_DOC.Size = New System.Drawing.Size(80, 20)
        Me.txtDT_DOC.TabIndex = 3
        Me.txtDT_DOC.Value = New Date(2008, 7, 15, 0, 0, 0, 0)
        '
        'txtCHV_NFSE
        '
        Me.txtCHV_NFSE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCHV_NFSE.Location = New System.Drawing.Point(120, 136)
        Me.txtCHV_NFSE.MaxLength = 60
        Me.txtCHV_NFSE.Name = "txtCHV_NFSE"
        Me.txtCHV_NFSE.Size = New System.Drawing.Size(625, 20)
        Me.txtCHV_NFSE.TabIndex = 11
        Me.txtCHV_NFSE.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCCDDDDDDDDDDEEEEEEEEEEFFFFFFFFFF"
        '
        'cmbCOD_SIT
        '
        Me.cmbCOD_SIT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCOD_SIT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCOD_SIT.FormattingEnabled = True
        Me.cmbCOD_SIT.Location = New System.Drawing.Point(585, 35)
        Me.cmbCOD_SIT.Name = "cmbCOD_SIT"
        Me.cmbCOD_SIT.Size = New System.Drawing.Size(160, 21)
        Me.cmbCOD_SIT.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(522, 35)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(55, 13)
        Me.Label10.TabIndex = 116
        Me.Label10.Text = "Situação :"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(20, 110)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 13)
        Me.Label3.TabIndex = 53
        Me.Label3.Text = "Documento Fiscal:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(521, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 110
        Me.Label2.Text = "SubSérie :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNUM_DOC
        '
        Me.txtNUM_DOC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNUM_DOC.Location = New System.Drawing.Point(120, 110)
        Me.txtNUM_DOC.MaxLength = 18
        Me.txtNUM_DOC.Name = "txtNUM_DOC"
        Me.txtNUM_DOC.Size = New System.Drawing.Size(276, 20)
        Me.txtNUM_DOC.TabIndex = 9
        Me.txtNUM_DOC.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCCDDDDDDDDDDEEEEEEEEEEFFFFFFFFFF"
        '
        'txtSUB
        '
        Me.txtSUB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSUB.Location = New System.Drawing.Point(585, 85)
        Me.txtSUB.MaxLength = 20
        Me.txtSUB.Name = "txtSUB"
        Me.txtSUB.Size = New System.Drawing.Size(160, 20)
        Me.txtSUB.TabIndex = 8
        Me.txtSUB.Text = "AAAAAAAAAAAAAAAAAAAA"
        '
        'lblCOD_PART
        '
        Me.lblCOD_PART.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOD_PART.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.lblCOD_PART.Location = New System.Drawing.Point(325, 63)
        Me.lblCOD_PART.Name = "lblCOD_PART"
        Me.lblCOD_PART.Size = New System.Drawing.Size(260, 13)
        Me.lblCOD_PART.TabIndex = 107
        Me.lblCOD_PART.Text = "lblCOD_PART"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(78, 85)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 52
        Me.Label1.Text = "Série :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbIND_OPER
        '
        Me.cmbIND_OPER.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIND_OPER.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbIND_OPER.FormattingEnabled = True
        Me.cmbIND_OPER.Location = New System.Drawing.Point(120, 10)
        Me.cmbIND_OPER.Name = "cmbIND_OPER"
        Me.cmbIND_OPER.Size = New System.Drawing.Size(625, 21)
        Me.cmbIND_OPER.TabIndex = 0
        '
        'txtCOD_PART
        '
        Me.txtCOD_PART.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCOD_PART.Location = New System.Drawing.Point(120, 60)
        Me.txtCOD_PART.MaxLength = 14
        Me.txtCOD_PART.Name = "txtCOD_PART"
        Me.txtCOD_PART.Size = New System.Drawing.Size(160, 20)
        Me.txtCOD_PART.TabIndex = 5
        '
        'txtSER
        '
        Me.txtSER.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSER.Location = New System.Drawing.Point(120, 85)
        Me.txtSER.MaxLength = 20
        Me.txtSER.Name = "txtSER"
        Me.txtSER.Size = New System.Drawing.Size(160, 20)
        Me.txtSER.TabIndex = 7
        Me.txtSER.Text = "AAAAAAAAAAAAAAAAAAAA"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(31, 10)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(84, 13)
        Me.Label27.TabIndex = 104
        Me.Label27.Text = "Tipo Operação :"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(10, 60)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(105, 13)
        Me.Label28.TabIndex = 105
        Me.Label28.Text = "Código Participante :"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.lblDiscriminacao)
        Me.TabPage2.Controls.Add(Me.txtDiscriminacao)
        Me.TabPage2.Controls.Add(Me.btnExcluirItem)
        Me.TabPage2.Controls.Add(Me.btnNovoItem)
        Me.TabPage2.Controls.Add(Me.DataGridItens)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1031, 398)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Itens da Nota Fiscal"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'lblDiscriminacao
        '
        Me.lblDiscriminacao.AutoSize = True
        Me.lblDiscriminacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiscriminacao.Location = New System.Drawing.Point(12, 252)
        Me.lblDiscriminacao.Name = "lblDiscriminacao"
        Me.lblDiscriminacao.Size = New System.Drawing.Size(90, 13)
        Me.lblDiscriminacao.TabIndex = 129
        Me.lblDiscriminacao.Text = "Discriminação:"
        Me.lblDiscriminacao.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDiscriminacao
        '
        Me.txtDiscriminacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiscriminacao.Location = New System.Drawing.Point(15, 268)
        Me.txtDiscriminacao.MaxLength = 0
        Me.txtDiscriminacao.Multiline = True
        Me.txtDiscriminacao.Name = "txtDiscriminacao"
        Me.txtDiscriminacao.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDiscriminacao.Size = New System.Drawing.Size(1008, 96)
        Me.txtDiscriminacao.TabIndex = 128
        Me.txtDiscriminacao.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCCDDDDDDDDDDEEEEEEEEEEFFFFFFFFFF"
        '
        'btnExcluirItem
        '
        Me.btnExcluirItem.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnExcluirItem.Image = My.Resources.Resources.DeleteHS
        Me.btnExcluirItem.Location = New System.Drawing.Point(42, 3)
        Me.btnExcluirItem.Name = "btnExcluirItem"
        Me.btnExcluirItem.Size = New System.Drawing.Size(27, 27)
        Me.btnExcluirItem.TabIndex = 127
        Me.btnExcluirItem.UseVisualStyleBackColor = True
        '
        'btnNovoItem
        '
        Me.btnNovoItem.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnNovoItem.Image = My.Resources.Resources.NewDocumentHS
        Me.btnNovoItem.Location = New System.Drawing.Point(9, 3)
        Me.btnNovoItem.Name = "btnNovoItem"
        Me.btnNovoItem.Size = New System.Drawing.Size(27, 27)
        Me.btnNovoItem.TabIndex = 126
        Me.btnNovoItem.UseVisualStyleBackColor = True
        '
        'DataGridItens
        '
        Me.DataGridItens.AllowUserToAddRows = False
        Me.DataGridItens.AllowUserToDeleteRows = False
        Me.DataGridItens.AllowUserToOrderColumns = True
        Me.DataGridItens.AllowUserToResizeColumns = False
        Me.DataGridItens.AllowUserToResizeRows = False
        Me.DataGridItens.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridItens.Location = New System.Drawing.Point(0, 36)
        Me.DataGridItens.Name = "DataGridItens"
        Me.DataGridItens.Size = New System.Drawing.Size(1023, 200)
        Me.DataGridItens.TabIndex = 1
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "eps_closedHS.png")
        Me.ImageList1.Images.SetKeyName(1, "spacer.gif")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNovo, Me.btnSalvar, Me.btnExcluir, Me.sepSair, Me.btnSair, Me.ToolStripSeparator1, Me.btnRefresh, Me.ToolStripSeparator9, Me.btnNumero, Me.btnProcurar, Me.ToolStripSeparator2, Me.ToolStripLabel2, Me.cmbTipoOperacao, Me.sepOrigemInformacao, Me.lblOrigemInformacao, Me.cmbOrigemInformacao, Me.ToolStripSeparator6, Me.btnOpcoes, Me.ToolStripSeparator8, Me.btnFiltros, Me.ToolStripLabel1, Me.ToolStripTextBox1, Me.lblStatusCompetencia})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1041, 25)
        Me.ToolStrip1.TabIndex = 58
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnNovo
        '
        Me.btnNovo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNovo.Image = My.Resources.Resources.NewDocumentHS
        Me.btnNovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Size = New System.Drawing.Size(23, 22)
        Me.btnNovo.Text = "Novo"
        Me.btnNovo.ToolTipText = "Entrar com Novo Registro"
        '
        'btnSalvar
        '
        Me.btnSalvar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSalvar.Image = My.Resources.Resources.saveHS
        Me.btnSalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(23, 22)
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.ToolTipText = "Salvar o Registro"
        '
        'btnExcluir
        '
        Me.btnExcluir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnExcluir.Image = My.Resources.Resources.DeleteHS
        Me.btnExcluir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnExcluir.Name = "btnExcluir"
        Me.btnExcluir.Size = New System.Drawing.Size(23, 22)
        Me.btnExcluir.Text = "Excluir"
        Me.btnExcluir.ToolTipText = "Excluir o Registro Selecionado"
        '
        'sepSair
        '
        Me.sepSair.Name = "sepSair"
        Me.sepSair.Size = New System.Drawing.Size(6, 25)
        '
        'btnSair
        '
        Me.btnSair.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSair.Image = My.Resources.Resources.sair
        Me.btnSair.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(23, 22)
        Me.btnSair.Text = "Sair"
        Me.btnSair.ToolTipText = "Sair Fechando a Tela"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnRefresh
        '
        Me.btnRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRefresh.Image = My.Resources.Resources.RefreshDocViewHS
        Me.btnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(23, 22)
        Me.btnRefresh.Text = "Atualizar"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'btnNumero
        '
        Me.btnNumero.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNumero.Image = My.Resources.Resources.compareversionsHS
        Me.btnNumero.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNumero.Name = "btnNumero"
        Me.btnNumero.Size = New System.Drawing.Size(23, 22)
        Me.btnNumero.Text = "Pesquisar por número de nota"
        Me.btnNumero.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNumero.ToolTipText = "Procurar um Número de NF Específico"
        '
        'btnProcurar
        '
        Me.btnProcurar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnProcurar.Image = My.Resources.Resources.FindHS
        Me.btnProcurar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnProcurar.Name = "btnProcurar"
        Me.btnProcurar.Size = New System.Drawing.Size(23, 22)
        Me.btnProcurar.Text = "Pesquisar por número de nota nos resultados"
        Me.btnProcurar.ToolTipText = "Pesquisar na Grid a Informação Digitada"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(61, 22)
        Me.ToolStripLabel2.Text = "Operação:"
        '
        'cmbTipoOperacao
        '
        Me.cmbTipoOperacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoOperacao.Name = "cmbTipoOperacao"
        Me.cmbTipoOperacao.Size = New System.Drawing.Size(150, 25)
        '
        'sepOrigemInformacao
        '
        Me.sepOrigemInformacao.Name = "sepOrigemInformacao"
        Me.sepOrigemInformacao.Size = New System.Drawing.Size(6, 25)
        '
        'lblOrigemInformacao
        '
        Me.lblOrigemInformacao.Name = "lblOrigemInformacao"
        Me.lblOrigemInformacao.Size = New System.Drawing.Size(70, 22)
        Me.lblOrigemInformacao.Text = "Origem Inf.:"
        '
        'cmbOrigemInformacao
        '
        Me.cmbOrigemInformacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOrigemInformacao.Name = "cmbOrigemInformacao"
        Me.cmbOrigemInformacao.Size = New System.Drawing.Size(150, 25)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'btnOpcoes
        '
        Me.btnOpcoes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnOpcoes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNFSe, Me.btnNFTS, Me.btnNFSeCONTMATIC, Me.mnuImportarConsinco, Me.btnImportaViewConsinco, Me.sepGISS, Me.btnPrestados, Me.btnTomados, Me.sepWSSaoPaulo, Me.btnWSSaoPaulo, Me.btnPrefeituraNFSWebService, Me.sepGinfesWebService, Me.mnuGinfesWebService, Me.btnImportarArquivosXML, Me.ToolStripMenuItem1, Me.btnExportarServTomados, Me.btnExportarServTomados_Novo, Me.ToolStripMenuItem3, Me.tspExportarArquivoNFSe, Me.ExportarArquivoNFSTToolStripMenuItem, Me.ToolStripSeparator4, Me.btnExcel, Me.btnExcelSimp, Me.ToolStripSeparator3, Me.mnuCompetencia, Me.ToolStripSeparator5, Me.mnuREINF, Me.ToolStripSeparator7, Me.btnControleRecebimentosRetencoesServicos})
        Me.btnOpcoes.Image = My.Resources.Resources.OptionsHS
        Me.btnOpcoes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOpcoes.Name = "btnOpcoes"
        Me.btnOpcoes.Size = New System.Drawing.Size(29, 22)
        Me.btnOpcoes.Text = "Opções"
        '
        'btnNFSe
        '
        Me.btnNFSe.Image = My.Resources.Resources.AddTableHS
        Me.btnNFSe.Name = "btnNFSe"
        Me.btnNFSe.Size = New System.Drawing.Size(375, 22)
        Me.btnNFSe.Text = "Importar NFSe da Prefeitura São Paulo"
        '
        'btnNFTS
        '
        Me.btnNFTS.Image = My.Resources.Resources.AddTableHS
        Me.btnNFTS.Name = "btnNFTS"
        Me.btnNFTS.Size = New System.Drawing.Size(375, 22)
        Me.btnNFTS.Text = "Importar NFTS da Prefeitura São Paulo"
        '
        'btnNFSeCONTMATIC
        '
        Me.btnNFSeCONTMATIC.Image = My.Resources.Resources.AddTableHS
        Me.btnNFSeCONTMATIC.Name = "btnNFSeCONTMATIC"
        Me.btnNFSeCONTMATIC.Size = New System.Drawing.Size(375, 22)
        Me.btnNFSeCONTMATIC.Text = "Importar NFSe Layout CONTMATIC"
        '
        'mnuImportarConsinco
        '
        Me.mnuImportarConsinco.Image = My.Resources.Resources.AddTableHS
        Me.mnuImportarConsinco.Name = "mnuImportarConsinco"
        Me.mnuImportarConsinco.Size = New System.Drawing.Size(375, 22)
        Me.mnuImportarConsinco.Text = "Importar Excel Layout Consinco"
        Me.mnuImportarConsinco.Visible = False
        '
        'btnImportaViewConsinco
        '
        Me.btnImportaViewConsinco.Name = "btnImportaViewConsinco"
        Me.btnImportaViewConsinco.Size = New System.Drawing.Size(375, 22)
        Me.btnImportaViewConsinco.Text = "Importar via Consinco"
        Me.btnImportaViewConsinco.Visible = False
        '
        'sepGISS
        '
        Me.sepGISS.Name = "sepGISS"
        Me.sepGISS.Size = New System.Drawing.Size(372, 6)
        '
        'btnPrestados
        '
        Me.btnPrestados.Image = My.Resources.Resources.AddTableHS
        Me.btnPrestados.Name = "btnPrestados"
        Me.btnPrestados.Size = New System.Drawing.Size(375, 22)
        Me.btnPrestados.Text = "Importar GISS - Serviços Prestados"
        '
        'btnTomados
        '
        Me.btnTomados.Image = My.Resources.Resources.AddTableHS
        Me.btnTomados.Name = "btnTomados"
        Me.btnTomados.Size = New System.Drawing.Size(375, 22)
        Me.btnTomados.Text = "Importar GISS - Serviços Contratados/Tomados"
        '
        'sepWSSaoPaulo
        '
        Me.sepWSSaoPaulo.Name = "sepWSSaoPaulo"
        Me.sepWSSaoPaulo.Size = New System.Drawing.Size(372, 6)
        '
        'btnWSSaoPaulo
        '
        Me.btnWSSaoPaulo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnWSSaoPauloEmitidas, Me.ToolStripMenuItem2, Me.btnWSSaoPauloRecebidas})
        Me.btnWSSaoPaulo.Name = "btnWSSaoPaulo"
        Me.btnWSSaoPaulo.Size = New System.Drawing.Size(375, 22)
        Me.btnWSSaoPaulo.Text = "WebService - São Paulo"
        '
        'btnWSSaoPauloEmitidas
        '
        Me.btnWSSaoPauloEmitidas.Name = "btnWSSaoPauloEmitidas"
        Me.btnWSSaoPauloEmitidas.Size = New System.Drawing.Size(162, 22)
        Me.btnWSSaoPauloEmitidas.Text = "NFS-e Emitidas"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(159, 6)
        '
        'btnWSSaoPauloRecebidas
        '
        Me.btnWSSaoPauloRecebidas.Name = "btnWSSaoPauloRecebidas"
        Me.btnWSSaoPauloRecebidas.Size = New System.Drawing.Size(162, 22)
        Me.btnWSSaoPauloRecebidas.Text = "NFS-e Recebidas"
        '
        'btnPrefeituraNFSWebService
        '
        Me.btnPrefeituraNFSWebService.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAberturaWST, Me.btnFechamentoWST, Me.btnRetificacaoWST, Me.ToolStripSeparator11, Me.btnEnviarWST})
        Me.btnPrefeituraNFSWebService.Name = "btnPrefeituraNFSWebService"
        Me.btnPrefeituraNFSWebService.Size = New System.Drawing.Size(375, 22)
        Me.btnPrefeituraNFSWebService.Text = "WebService - Taubaté"
        '
        'btnAberturaWST
        '
        Me.btnAberturaWST.Name = "btnAberturaWST"
        Me.btnAberturaWST.Size = New System.Drawing.Size(208, 22)
        Me.btnAberturaWST.Text = "Abertura"
        '
        'btnFechamentoWST
        '
        Me.btnFechamentoWST.Name = "btnFechamentoWST"
        Me.btnFechamentoWST.Size = New System.Drawing.Size(208, 22)
        Me.btnFechamentoWST.Text = "Fechamento"
        '
        'btnRetificacaoWST
        '
        Me.btnRetificacaoWST.Name = "btnRetificacaoWST"
        Me.btnRetificacaoWST.Size = New System.Drawing.Size(208, 22)
        Me.btnRetificacaoWST.Text = "Retificação"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(205, 6)
        '
        'btnEnviarWST
        '
        Me.btnEnviarWST.Name = "btnEnviarWST"
        Me.btnEnviarWST.Size = New System.Drawing.Size(208, 22)
        Me.btnEnviarWST.Text = "Enviar notas selecionadas"
        '
        'sepGinfesWebService
        '
        Me.sepGinfesWebService.Name = "sepGinfesWebService"
        Me.sepGinfesWebService.Size = New System.Drawing.Size(372, 6)
        '
        'mnuGinfesWebService
        '
        Me.mnuGinfesWebService.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnWSGinfesEmitidas, Me.ToolStripSeparator10, Me.btnWSGinfesRecebidas})
        Me.mnuGinfesWebService.Name = "mnuGinfesWebService"
        Me.mnuGinfesWebService.Size = New System.Drawing.Size(375, 22)
        Me.mnuGinfesWebService.Text = "WebService - GINFES"
        Me.mnuGinfesWebService.Visible = False
        '
        'btnWSGinfesEmitidas
        '
        Me.btnWSGinfesEmitidas.Name = "btnWSGinfesEmitidas"
        Me.btnWSGinfesEmitidas.Size = New System.Drawing.Size(162, 22)
        Me.btnWSGinfesEmitidas.Text = "NFS-e Emitidas"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(159, 6)
        '
        'btnWSGinfesRecebidas
        '
        Me.btnWSGinfesRecebidas.Name = "btnWSGinfesRecebidas"
        Me.btnWSGinfesRecebidas.Size = New System.Drawing.Size(162, 22)
        Me.btnWSGinfesRecebidas.Text = "NFS-e Recebidas"
        '
        'btnImportarArquivosXML
        '
        Me.btnImportarArquivosXML.Image = My.Resources.Resources.AddTableHS
        Me.btnImportarArquivosXML.Name = "btnImportarArquivosXML"
        Me.btnImportarArquivosXML.Size = New System.Drawing.Size(375, 22)
        Me.btnImportarArquivosXML.Text = "Importar Arquivos XML - GINFES"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(372, 6)
        '
        'btnExportarServTomados
        '
        Me.btnExportarServTomados.Name = "btnExportarServTomados"
        Me.btnExportarServTomados.Size = New System.Drawing.Size(375, 22)
        Me.btnExportarServTomados.Text = "Exportar da Grid (Serviços Contratados)"
        '
        'btnExportarServTomados_Novo
        '
        Me.btnExportarServTomados_Novo.Name = "btnExportarServTomados_Novo"
        Me.btnExportarServTomados_Novo.Size = New System.Drawing.Size(375, 22)
        Me.btnExportarServTomados_Novo.Text = "Exportar da Grid (Serviços Contratados) - A partir 09/2021"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(372, 6)
        '
        'tspExportarArquivoNFSe
        '
        Me.tspExportarArquivoNFSe.Image = My.Resources.Resources.AddTableHS
        Me.tspExportarArquivoNFSe.Name = "tspExportarArquivoNFSe"
        Me.tspExportarArquivoNFSe.Size = New System.Drawing.Size(375, 22)
        Me.tspExportarArquivoNFSe.Text = "Exportar Arquivo NFSe"
        '
        'ExportarArquivoNFSTToolStripMenuItem
        '
        Me.ExportarArquivoNFSTToolStripMenuItem.Image = My.Resources.Resources.AddTableHS
        Me.ExportarArquivoNFSTToolStripMenuItem.Name = "ExportarArquivoNFSTToolStripMenuItem"
        Me.ExportarArquivoNFSTToolStripMenuItem.Size = New System.Drawing.Size(375, 22)
        Me.ExportarArquivoNFSTToolStripMenuItem.Text = "Exportar Arquivo NFTS"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(372, 6)
        '
        'btnExcel
        '
        Me.btnExcel.Image = My.Resources.Resources.excel
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(375, 22)
        Me.btnExcel.Text = "Exportar para Excel (Completo)"
        '
        'btnExcelSimp
        '
        Me.btnExcelSimp.Image = My.Resources.Resources.excel
        Me.btnExcelSimp.Name = "btnExcelSimp"
        Me.btnExcelSimp.Size = New System.Drawing.Size(375, 22)
        Me.btnExcelSimp.Text = "Exportar para Excel (Simplificado)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(372, 6)
        '
        'mnuCompetencia
        '
        Me.mnuCompetencia.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAbrirCompetencia, Me.mnuFecharCompetencia})
        Me.mnuCompetencia.Name = "mnuCompetencia"
        Me.mnuCompetencia.Size = New System.Drawing.Size(375, 22)
        Me.mnuCompetencia.Text = "Competência"
        '
        'mnuAbrirCompetencia
        '
        Me.mnuAbrirCompetencia.Image = My.Resources.Resources.EditInformationHS
        Me.mnuAbrirCompetencia.Name = "mnuAbrirCompetencia"
        Me.mnuAbrirCompetencia.Size = New System.Drawing.Size(215, 22)
        Me.mnuAbrirCompetencia.Text = "Abrir Competência atual"
        '
        'mnuFecharCompetencia
        '
        Me.mnuFecharCompetencia.Image = My.Resources.Resources.ProtectFormHS
        Me.mnuFecharCompetencia.Name = "mnuFecharCompetencia"
        Me.mnuFecharCompetencia.Size = New System.Drawing.Size(215, 22)
        Me.mnuFecharCompetencia.Text = "Fechar Competêncial atual"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(372, 6)
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(372, 6)
        '
        'btnControleRecebimentosRetencoesServicos
        '
        Me.btnControleRecebimentosRetencoesServicos.Name = "btnControleRecebimentosRetencoesServicos"
        Me.btnControleRecebimentosRetencoesServicos.Size = New System.Drawing.Size(375, 22)
        Me.btnControleRecebimentosRetencoesServicos.Text = "Controle de Recebimentos de Retenções de Serviços"
        '
        'mnuREINF
        '
        Me.mnuREINF.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnEnviarNotasR2010Reinf, Me.btnEnviarNotasR4020Reinf, Me.btnEnviarNotasR4080Reinf, Me.ToolStripSeparator13, Me.btnConversaoCodigoServicoCodigoRendimento})
        Me.mnuREINF.Name = "mnuREINF"
        Me.mnuREINF.Size = New System.Drawing.Size(375, 22)
        Me.mnuREINF.Text = "REINF"
        '
        'btnEnviarNotasR2010Reinf
        '
        Me.btnEnviarNotasR2010Reinf.Name = "btnEnviarNotasR2010Reinf"
        Me.btnEnviarNotasR2010Reinf.Size = New System.Drawing.Size(486, 22)
        Me.btnEnviarNotasR2010Reinf.Text = "Enviar notas para o registro R2010 do REINF"
        '
        'btnEnviarNotasR4020Reinf
        '
        Me.btnEnviarNotasR4020Reinf.Name = "btnEnviarNotasR4020Reinf"
        Me.btnEnviarNotasR4020Reinf.Size = New System.Drawing.Size(486, 22)
        Me.btnEnviarNotasR4020Reinf.Text = "Enviar notas para o registro R4020 do REINF"
        '
        'btnEnviarNotasR4080Reinf
        '
        Me.btnEnviarNotasR4080Reinf.Name = "btnEnviarNotasR4080Reinf"
        Me.btnEnviarNotasR4080Reinf.Size = New System.Drawing.Size(486, 22)
        Me.btnEnviarNotasR4080Reinf.Text = "Enviar notas para o registro R4080 do REINF"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(483, 6)
        '
        'btnConversaoCodigoServicoCodigoRendimento
        '
        Me.btnConversaoCodigoServicoCodigoRendimento.Name = "btnConversaoCodigoServicoCodigoRendimento"
        Me.btnConversaoCodigoServicoCodigoRendimento.Size = New System.Drawing.Size(486, 22)
        Me.btnConversaoCodigoServicoCodigoRendimento.Text = "Regras de Conversão de Códigos de Servico e Códigos de Rendimento (REINF)"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'btnFiltros
        '
        Me.btnFiltros.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFiltros.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.chkFiltroSomentePessoaFisica, Me.chkFiltroComRetencaoNaoInformada, Me.chkFiltroSomenteComINSS, Me.chkFiltroSomenteComIRRF, Me.chkFiltroSomenteComPCC})
        Me.btnFiltros.Image = My.Resources.Resources.CheckGrammarHS
        Me.btnFiltros.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFiltros.Name = "btnFiltros"
        Me.btnFiltros.Size = New System.Drawing.Size(29, 22)
        Me.btnFiltros.Text = "Filtros"
        '
        'chkFiltroSomentePessoaFisica
        '
        Me.chkFiltroSomentePessoaFisica.CheckOnClick = True
        Me.chkFiltroSomentePessoaFisica.Name = "chkFiltroSomentePessoaFisica"
        Me.chkFiltroSomentePessoaFisica.Size = New System.Drawing.Size(235, 22)
        Me.chkFiltroSomentePessoaFisica.Text = "Somente Pessoa Física"
        '
        'chkFiltroComRetencaoNaoInformada
        '
        Me.chkFiltroComRetencaoNaoInformada.CheckOnClick = True
        Me.chkFiltroComRetencaoNaoInformada.Name = "chkFiltroComRetencaoNaoInformada"
        Me.chkFiltroComRetencaoNaoInformada.Size = New System.Drawing.Size(235, 22)
        Me.chkFiltroComRetencaoNaoInformada.Text = "Com Retenção Não Informada"
        '
        'chkFiltroSomenteComINSS
        '
        Me.chkFiltroSomenteComINSS.CheckOnClick = True
        Me.chkFiltroSomenteComINSS.Name = "chkFiltroSomenteComINSS"
        Me.chkFiltroSomenteComINSS.Size = New System.Drawing.Size(235, 22)
        Me.chkFiltroSomenteComINSS.Text = "Somente com INSS"
        '
        'chkFiltroSomenteComIRRF
        '
        Me.chkFiltroSomenteComIRRF.CheckOnClick = True
        Me.chkFiltroSomenteComIRRF.Name = "chkFiltroSomenteComIRRF"
        Me.chkFiltroSomenteComIRRF.Size = New System.Drawing.Size(235, 22)
        Me.chkFiltroSomenteComIRRF.Text = "Somente com IRRF"
        '
        'chkFiltroSomenteComPCC
        '
        Me.chkFiltroSomenteComPCC.CheckOnClick = True
        Me.chkFiltroSomenteComPCC.Name = "chkFiltroSomenteComPCC"
        Me.chkFiltroSomenteComPCC.Size = New System.Drawing.Size(235, 22)
        Me.chkFiltroSomenteComPCC.Text = "Somente com PCC"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(81, 22)
        Me.ToolStripLabel1.Text = "Competência:"
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(66, 25)
        '
        'lblStatusCompetencia
        '
        Me.lblStatusCompetencia.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatusCompetencia.ForeColor = System.Drawing.Color.ForestGreen
        Me.lblStatusCompetencia.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblStatusCompetencia.Name = "lblStatusCompetencia"
        Me.lblStatusCompetencia.Size = New System.Drawing.Size(121, 22)
        Me.lblStatusCompetencia.Text = "Competência Aberta"
        '
        'txtCompetencia
        '
        Me.txtCompetencia.CustomFormat = "MM/yyyy"
        Me.txtCompetencia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtCompetencia.Location = New System.Drawing.Point(787, 3)
        Me.txtCompetencia.Name = "txtCompetencia"
        Me.txtCompetencia.ShowUpDown = True
        Me.txtCompetencia.Size = New System.Drawing.Size(66, 20)
        Me.txtCompetencia.TabIndex = 59
        Me.txtCompetencia.Value = New Date(2011, 1, 4, 0, 0, 0, 0)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProgressBar1, Me.lblStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 686)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1041, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 151
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(250, 16)
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(0, 17)
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TextBox1)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.TextBox2)
        Me.GroupBox3.Location = New System.Drawing.Point(13, 302)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(383, 60)
        Me.GroupBox3.TabIndex = 166
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Retenções"
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.Blue
        Me.TextBox1.Location = New System.Drawing.Point(4, 34)
        Me.TextBox1.MaxLength = 15
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(80, 20)
        Me.TextBox1.TabIndex = 112
        Me.TextBox1.Text = "99999.99"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(4, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 13)
        Me.Label18.TabIndex = 131
        Me.Label18.Text = "Retido na fonte"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(87, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(80, 13)
        Me.Label19.TabIndex = 132
        Me.Label19.Text = "Retido na fonte"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.Blue
        Me.TextBox2.Location = New System.Drawing.Point(90, 34)
        Me.TextBox2.MaxLength = 15
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(80, 20)
        Me.TextBox2.TabIndex = 114
        Me.TextBox2.Text = "999999999999999"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(51, 216)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(267, 13)
        Me.Label20.TabIndex = 165
        Me.Label20.Text = "Código da Atividade Econômica para o Bloco P (5.1.1):"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(321, 213)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(549, 21)
        Me.ComboBox1.TabIndex = 164
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Location = New System.Drawing.Point(281, 63)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(43, 13)
        Me.LinkLabel1.TabIndex = 163
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "(Atalho)"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(7, 363)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(398, 31)
        Me.Label21.TabIndex = 162
        Me.Label21.Text = "(*) Código da Nat. Receitas Isentas, Não Alcançadas pela Incidência (aliq. zero)" & _
            " : (Vide Tabela no Campo 2 (Nat_Rec) do Registro M410/M810 do EFD PIS/COFINS)"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(321, 187)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(549, 21)
        Me.ComboBox2.TabIndex = 161
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(92, 190)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(226, 13)
        Me.Label22.TabIndex = 160
        Me.Label22.Text = "Código de Crédito Vinculado à Receita (4.3.6):"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(321, 160)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(549, 21)
        Me.ComboBox3.TabIndex = 159
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.TextBox3)
        Me.GroupBox4.Controls.Add(Me.TextBox4)
        Me.GroupBox4.Controls.Add(Me.TextBox5)
        Me.GroupBox4.Controls.Add(Me.Label24)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Location = New System.Drawing.Point(10, 236)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(337, 60)
        Me.GroupBox4.TabIndex = 142
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "PIS"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(277, 19)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(53, 13)
        Me.Label23.TabIndex = 161
        Me.Label23.Text = "C. Nat. (*)"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.ForeColor = System.Drawing.Color.Blue
        Me.TextBox3.Location = New System.Drawing.Point(277, 33)
        Me.TextBox3.MaxLength = 3
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(48, 20)
        Me.TextBox3.TabIndex = 160
        Me.TextBox3.Text = "999"
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.ForeColor = System.Drawing.Color.Blue
        Me.TextBox4.Location = New System.Drawing.Point(10, 33)
        Me.TextBox4.MaxLength = 15
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(80, 20)
        Me.TextBox4.TabIndex = 130
        Me.TextBox4.Text = "999999999999999"
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.ForeColor = System.Drawing.Color.Blue
        Me.TextBox5.Location = New System.Drawing.Point(105, 33)
        Me.TextBox5.MaxLength = 15
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(80, 20)
        Me.TextBox5.TabIndex = 126
        Me.TextBox5.Text = "999999999999999"
        Me.TextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(5, 19)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(84, 13)
        Me.Label24.TabIndex = 71
        Me.Label24.Text = "Base de Cálculo"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(105, 19)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(51, 13)
        Me.Label25.TabIndex = 128
        Me.Label25.Text = "Valor PIS"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(7, 163)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(311, 13)
        Me.Label26.TabIndex = 158
        Me.Label26.Text = "Contribuição (PIS/COFINS) Default para Saídas/Débitos (4.3.5):"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label29)
        Me.GroupBox5.Controls.Add(Me.Label30)
        Me.GroupBox5.Controls.Add(Me.TextBox6)
        Me.GroupBox5.Controls.Add(Me.TextBox7)
        Me.GroupBox5.Location = New System.Drawing.Point(698, 236)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(172, 60)
        Me.GroupBox5.TabIndex = 151
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Valor Total do ISS"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(105, 19)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(61, 13)
        Me.Label29.TabIndex = 164
        Me.Label29.Text = "Descontos:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(14, 19)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(33, 13)
        Me.Label30.TabIndex = 163
        Me.Label30.Text = "I.S.S."
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox6.ForeColor = System.Drawing.Color.Blue
        Me.TextBox6.Location = New System.Drawing.Point(95, 33)
        Me.TextBox6.MaxLength = 15
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Size = New System.Drawing.Size(71, 20)
        Me.TextBox6.TabIndex = 116
        Me.TextBox6.Text = "999999999999999"
        Me.TextBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.Color.White
        Me.TextBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox7.ForeColor = System.Drawing.Color.Blue
        Me.TextBox7.Location = New System.Drawing.Point(9, 33)
        Me.TextBox7.MaxLength = 15
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(78, 20)
        Me.TextBox7.TabIndex = 130
        Me.TextBox7.Text = "999999999999999"
        Me.TextBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label31)
        Me.GroupBox6.Controls.Add(Me.TextBox8)
        Me.GroupBox6.Controls.Add(Me.TextBox9)
        Me.GroupBox6.Controls.Add(Me.Label32)
        Me.GroupBox6.Controls.Add(Me.TextBox10)
        Me.GroupBox6.Controls.Add(Me.Label35)
        Me.GroupBox6.Location = New System.Drawing.Point(353, 236)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(339, 60)
        Me.GroupBox6.TabIndex = 143
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "COFINS"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(277, 19)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(53, 13)
        Me.Label31.TabIndex = 162
        Me.Label31.Text = "C. Nat. (*)"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox8.ForeColor = System.Drawing.Color.Blue
        Me.TextBox8.Location = New System.Drawing.Point(277, 33)
        Me.TextBox8.MaxLength = 3
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(53, 20)
        Me.TextBox8.TabIndex = 159
        Me.TextBox8.Text = "999"
        Me.TextBox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox9
        '
        Me.TextBox9.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox9.ForeColor = System.Drawing.Color.Blue
        Me.TextBox9.Location = New System.Drawing.Point(10, 33)
        Me.TextBox9.MaxLength = 15
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.ReadOnly = True
        Me.TextBox9.Size = New System.Drawing.Size(80, 20)
        Me.TextBox9.TabIndex = 131
        Me.TextBox9.Text = "999999999999999"
        Me.TextBox9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(10, 19)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(84, 13)
        Me.Label32.TabIndex = 113
        Me.Label32.Text = "Base de Cálculo"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox10
        '
        Me.TextBox10.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox10.ForeColor = System.Drawing.Color.Blue
        Me.TextBox10.Location = New System.Drawing.Point(105, 33)
        Me.TextBox10.MaxLength = 15
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.ReadOnly = True
        Me.TextBox10.Size = New System.Drawing.Size(80, 20)
        Me.TextBox10.TabIndex = 127
        Me.TextBox10.Text = "999999999999999"
        Me.TextBox10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(105, 19)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(73, 13)
        Me.Label35.TabIndex = 129
        Me.Label35.Text = "Valor COFINS"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(120, 35)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(160, 21)
        Me.ComboBox4.TabIndex = 149
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(14, 35)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(101, 13)
        Me.Label36.TabIndex = 150
        Me.Label36.Text = "Indicador Emitente :"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(674, 303)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(49, 20)
        Me.Label38.TabIndex = 148
        Me.Label38.Text = "Total"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox11
        '
        Me.TextBox11.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox11.ForeColor = System.Drawing.Color.Blue
        Me.TextBox11.Location = New System.Drawing.Point(729, 300)
        Me.TextBox11.MaxLength = 15
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.ReadOnly = True
        Me.TextBox11.Size = New System.Drawing.Size(135, 26)
        Me.TextBox11.TabIndex = 147
        Me.TextBox11.Text = "99999999.99"
        Me.TextBox11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ComboBox5
        '
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(585, 111)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(160, 21)
        Me.ComboBox5.TabIndex = 121
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(510, 111)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(67, 13)
        Me.Label39.TabIndex = 122
        Me.Label39.Text = "Pagamento :"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(790, 60)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(87, 13)
        Me.Label40.TabIndex = 120
        Me.Label40.Text = "Data Execução :"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(790, 75)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(80, 20)
        Me.DateTimePicker1.TabIndex = 119
        Me.DateTimePicker1.Value = New Date(2008, 7, 15, 0, 0, 0, 0)
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(790, 10)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(75, 13)
        Me.Label41.TabIndex = 55
        Me.Label41.Text = "Data Emissão:"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(15, 135)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(100, 13)
        Me.Label42.TabIndex = 118
        Me.Label42.Text = "Chave Verific NFS: "
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker2.Location = New System.Drawing.Point(790, 25)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(80, 20)
        Me.DateTimePicker2.TabIndex = 54
        Me.DateTimePicker2.Value = New Date(2008, 7, 15, 0, 0, 0, 0)
        '
        'TextBox12
        '
        Me.TextBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox12.Location = New System.Drawing.Point(120, 136)
        Me.TextBox12.MaxLength = 60
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(625, 20)
        Me.TextBox12.TabIndex = 117
        Me.TextBox12.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCCDDDDDDDDDDEEEEEEEEEEFFFFFFFFFF"
        '
        'ComboBox6
        '
        Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Location = New System.Drawing.Point(585, 35)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(160, 21)
        Me.ComboBox6.TabIndex = 115
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(522, 35)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(55, 13)
        Me.Label43.TabIndex = 116
        Me.Label43.Text = "Situação :"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(20, 110)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(95, 13)
        Me.Label44.TabIndex = 53
        Me.Label44.Text = "Documento Fiscal:"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(521, 86)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(56, 13)
        Me.Label45.TabIndex = 110
        Me.Label45.Text = "SubSérie :"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox13
        '
        Me.TextBox13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox13.Location = New System.Drawing.Point(120, 110)
        Me.TextBox13.MaxLength = 60
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(276, 20)
        Me.TextBox13.TabIndex = 51
        Me.TextBox13.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCCDDDDDDDDDDEEEEEEEEEEFFFFFFFFFF"
        '
        'TextBox14
        '
        Me.TextBox14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox14.Location = New System.Drawing.Point(585, 85)
        Me.TextBox14.MaxLength = 20
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(160, 20)
        Me.TextBox14.TabIndex = 109
        Me.TextBox14.Text = "AAAAAAAAAAAAAAAAAAAA"
        '
        'Label46
        '
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.Label46.Location = New System.Drawing.Point(325, 63)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(260, 13)
        Me.Label46.TabIndex = 107
        Me.Label46.Text = "lblCOD_PART"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(78, 85)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(37, 13)
        Me.Label47.TabIndex = 52
        Me.Label47.Text = "Série :"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox7
        '
        Me.ComboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Location = New System.Drawing.Point(120, 10)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(625, 21)
        Me.ComboBox7.TabIndex = 101
        '
        'TextBox15
        '
        Me.TextBox15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox15.Location = New System.Drawing.Point(120, 60)
        Me.TextBox15.MaxLength = 14
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(160, 20)
        Me.TextBox15.TabIndex = 102
        '
        'TextBox16
        '
        Me.TextBox16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox16.Location = New System.Drawing.Point(120, 85)
        Me.TextBox16.MaxLength = 20
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(160, 20)
        Me.TextBox16.TabIndex = 50
        Me.TextBox16.Text = "AAAAAAAAAAAAAAAAAAAA"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(31, 10)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(84, 13)
        Me.Label48.TabIndex = 104
        Me.Label48.Text = "Tipo Operação :"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(10, 60)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(105, 13)
        Me.Label49.TabIndex = 105
        Me.Label49.Text = "Código Participante :"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmNFServico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1041, 708)
        Me.ControlBox = False
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.txtCompetencia)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.tabDadosNF)
        Me.Controls.Add(Me.DataGridView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNFServico"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "(SPED) - Lançamento de Nota Fiscal de Serviço ( Série - A )"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDadosNF.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.pnl_DT_PGTO.ResumeLayout(False)
        Me.pnl_DT_PGTO.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.grpRetencoes.ResumeLayout(False)
        Me.grpRetencoes.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.DataGridItens, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

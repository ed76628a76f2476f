Partial Class frmAppFilasTSped2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ts = New System.Windows.Forms.ToolStrip
        Me.btnSair = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.cmbStatus = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.cmbCentralizador = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel
        Me.btnFiltrarCx = New System.Windows.Forms.ToolStripButton
        Me.cmbCaixaEntrada = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.brnOpcoes = New System.Windows.Forms.ToolStripDropDownButton
        Me.btnReenviarStatusPendente = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnExcluirTickets = New System.Windows.Forms.ToolStripMenuItem
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtMinutos = New System.Windows.Forms.TextBox
        Me.grpLOG = New System.Windows.Forms.GroupBox
        Me.btnFecharLog = New System.Windows.Forms.Button
        Me.txtLOG = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabDashboard = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.pbxVermelho = New System.Windows.Forms.PictureBox
        Me.pbxVerde = New System.Windows.Forms.PictureBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.txtDataHoraUltimaDesativacaoTicketTSPEDFilaNFEntrada = New System.Windows.Forms.TextBox
        Me.txtDataHoraUltimaAtivacaoTicketTSPEDFilaNFEntrada = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.pbxStatus = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblQT1Cad = New System.Windows.Forms.Label
        Me.lblQT2Cad = New System.Windows.Forms.Label
        Me.lblQT3Cad = New System.Windows.Forms.Label
        Me.lblQT4Cad = New System.Windows.Forms.Label
        Me.lblQT5Cad = New System.Windows.Forms.Label
        Me.lblQT6Cad = New System.Windows.Forms.Label
        Me.lblQT7Cad = New System.Windows.Forms.Label
        Me.lblQT8Cad = New System.Windows.Forms.Label
        Me.lblQT9Cad = New System.Windows.Forms.Label
        Me.txtQT1Cad = New System.Windows.Forms.Label
        Me.txtQT2Cad = New System.Windows.Forms.Label
        Me.txtQT3Cad = New System.Windows.Forms.Label
        Me.txtQT4Cad = New System.Windows.Forms.Label
        Me.barQT1Cad = New System.Windows.Forms.ProgressBar
        Me.barQT2Cad = New System.Windows.Forms.ProgressBar
        Me.barQT3Cad = New System.Windows.Forms.ProgressBar
        Me.barQT4Cad = New System.Windows.Forms.ProgressBar
        Me.txtQT5Cad = New System.Windows.Forms.Label
        Me.barQT5Cad = New System.Windows.Forms.ProgressBar
        Me.txtQT6Cad = New System.Windows.Forms.Label
        Me.txtQT7Cad = New System.Windows.Forms.Label
        Me.txtQT8Cad = New System.Windows.Forms.Label
        Me.txtQT9Cad = New System.Windows.Forms.Label
        Me.barQT6Cad = New System.Windows.Forms.ProgressBar
        Me.barQT7Cad = New System.Windows.Forms.ProgressBar
        Me.barQT8Cad = New System.Windows.Forms.ProgressBar
        Me.barQT9Cad = New System.Windows.Forms.ProgressBar
        Me.txtQT10Cad = New System.Windows.Forms.Label
        Me.lblQT10Cad = New System.Windows.Forms.Label
        Me.barQT10Cad = New System.Windows.Forms.ProgressBar
        Me.Label17 = New System.Windows.Forms.Label
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.txtCompetenciaDe = New System.Windows.Forms.DateTimePicker
        Me.lblQT1 = New System.Windows.Forms.Label
        Me.lblQT2 = New System.Windows.Forms.Label
        Me.lblQT3 = New System.Windows.Forms.Label
        Me.lblQT4 = New System.Windows.Forms.Label
        Me.lblQT5 = New System.Windows.Forms.Label
        Me.lblQT6 = New System.Windows.Forms.Label
        Me.lblQT7 = New System.Windows.Forms.Label
        Me.lblQT8 = New System.Windows.Forms.Label
        Me.lblQT9 = New System.Windows.Forms.Label
        Me.txtQT1 = New System.Windows.Forms.Label
        Me.txtQT2 = New System.Windows.Forms.Label
        Me.txtQT3 = New System.Windows.Forms.Label
        Me.txtQT4 = New System.Windows.Forms.Label
        Me.barQT1 = New System.Windows.Forms.ProgressBar
        Me.barQT2 = New System.Windows.Forms.ProgressBar
        Me.barQT3 = New System.Windows.Forms.ProgressBar
        Me.barQT4 = New System.Windows.Forms.ProgressBar
        Me.txtQT5 = New System.Windows.Forms.Label
        Me.barQT5 = New System.Windows.Forms.ProgressBar
        Me.txtQT6 = New System.Windows.Forms.Label
        Me.txtQT7 = New System.Windows.Forms.Label
        Me.txtQT8 = New System.Windows.Forms.Label
        Me.txtQT9 = New System.Windows.Forms.Label
        Me.barQT6 = New System.Windows.Forms.ProgressBar
        Me.barQT7 = New System.Windows.Forms.ProgressBar
        Me.barQT8 = New System.Windows.Forms.ProgressBar
        Me.barQT9 = New System.Windows.Forms.ProgressBar
        Me.txtQT10 = New System.Windows.Forms.Label
        Me.lblQT10 = New System.Windows.Forms.Label
        Me.barQT10 = New System.Windows.Forms.ProgressBar
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblProximaExecucao = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblMsgStatus = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtMinutosAutoRefreshDashTicketTSPED = New System.Windows.Forms.MaskedTextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.btnRefreshDashboard = New System.Windows.Forms.Button
        Me.chkHabilitarAutoRefreshDashTicketTSPED = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtStatusN = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.barStatusN = New System.Windows.Forms.ProgressBar
        Me.txtStatusX = New System.Windows.Forms.Label
        Me.txtStatusR = New System.Windows.Forms.Label
        Me.txtStatusE = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.barStatusX = New System.Windows.Forms.ProgressBar
        Me.Label10 = New System.Windows.Forms.Label
        Me.barStatusR = New System.Windows.Forms.ProgressBar
        Me.Label7 = New System.Windows.Forms.Label
        Me.barStatusE = New System.Windows.Forms.ProgressBar
        Me.tabGRID = New System.Windows.Forms.TabPage
        Me.btnExpSemEAN = New System.Windows.Forms.Button
        Me.btnLimparAplicacao = New System.Windows.Forms.Button
        Me.btnAplicacao = New System.Windows.Forms.Button
        Me.pnlAplicacao = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.lblHelpConsultarCadastro = New System.Windows.Forms.Label
        Me.btnVisualizarItensNF = New System.Windows.Forms.Button
        Me.btnSalvarRelacionamento = New System.Windows.Forms.Button
        Me.btnAtalho = New System.Windows.Forms.Button
        Me.TimerDashboard = New System.Windows.Forms.Timer(Me.components)
        Me.txtAte = New System.Windows.Forms.MaskedTextBox
        Me.txtDe = New System.Windows.Forms.MaskedTextBox
        Me.txtTicket = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.ts.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLOG.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabDashboard.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.pbxVermelho, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxVerde, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        CType(Me.pbxStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tabGRID.SuspendLayout()
        Me.pnlAplicacao.SuspendLayout()
        Me.SuspendLayout()
        '
        'ts
        '
        Me.ts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSair, Me.ToolStripSeparator2, Me.ToolStripLabel1, Me.ToolStripSeparator5, Me.cmbStatus, Me.ToolStripSeparator7, Me.ToolStripLabel2, Me.cmbCentralizador, Me.ToolStripSeparator4, Me.ToolStripLabel3, Me.btnFiltrarCx, Me.cmbCaixaEntrada, Me.ToolStripSeparator6, Me.btnRefresh, Me.ToolStripSeparator1, Me.brnOpcoes})
        Me.ts.Location = New System.Drawing.Point(0, 0)
        Me.ts.Name = "ts"
        Me.ts.Size = New System.Drawing.Size(1354, 25)
        Me.ts.TabIndex = 102
        Me.ts.Text = "ToolStrip1"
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
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(42, 22)
        Me.ToolStripLabel1.Text = "Status:"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'cmbStatus
        '
        Me.cmbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStatus.Name = "cmbStatus"
        Me.cmbStatus.Size = New System.Drawing.Size(165, 25)
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(80, 22)
        Me.ToolStripLabel2.Text = "Centralizador:"
        '
        'cmbCentralizador
        '
        Me.cmbCentralizador.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbCentralizador.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCentralizador.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.cmbCentralizador.MaxDropDownItems = 12
        Me.cmbCentralizador.Name = "cmbCentralizador"
        Me.cmbCentralizador.Size = New System.Drawing.Size(370, 25)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(78, 22)
        Me.ToolStripLabel3.Text = "CaixaEntrada:"
        '
        'btnFiltrarCx
        '
        Me.btnFiltrarCx.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFiltrarCx.Image = My.Resources.Resources.FindHS
        Me.btnFiltrarCx.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFiltrarCx.Name = "btnFiltrarCx"
        Me.btnFiltrarCx.Size = New System.Drawing.Size(23, 22)
        Me.btnFiltrarCx.Text = "Fitrar Caixas de Entrada"
        '
        'cmbCaixaEntrada
        '
        Me.cmbCaixaEntrada.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbCaixaEntrada.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCaixaEntrada.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.cmbCaixaEntrada.MaxDropDownItems = 12
        Me.cmbCaixaEntrada.Name = "cmbCaixaEntrada"
        Me.cmbCaixaEntrada.Size = New System.Drawing.Size(370, 25)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'brnOpcoes
        '
        Me.brnOpcoes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.brnOpcoes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnReenviarStatusPendente, Me.ToolStripMenuItem1, Me.btnExcluirTickets})
        Me.brnOpcoes.Image = My.Resources.Resources.OptionsHS
        Me.brnOpcoes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.brnOpcoes.Name = "brnOpcoes"
        Me.brnOpcoes.Size = New System.Drawing.Size(29, 22)
        Me.brnOpcoes.Text = "ToolStripDropDownButton1"
        Me.brnOpcoes.ToolTipText = "Opções..."
        '
        'btnReenviarStatusPendente
        '
        Me.btnReenviarStatusPendente.Name = "btnReenviarStatusPendente"
        Me.btnReenviarStatusPendente.Size = New System.Drawing.Size(354, 22)
        Me.btnReenviarStatusPendente.Text = "Enviar Ticket(s) Selecionado(s) para Status 'Pendente'"
        Me.btnReenviarStatusPendente.ToolTipText = "Enviar Ticket(s) Selecionado(s) para Status 'Pendente'"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(351, 6)
        '
        'btnExcluirTickets
        '
        Me.btnExcluirTickets.Name = "btnExcluirTickets"
        Me.btnExcluirTickets.Size = New System.Drawing.Size(354, 22)
        Me.btnExcluirTickets.Text = "Excluir Ticket(s) Selecionado(s)"
        Me.btnExcluirTickets.ToolTipText = "Excluir Ticket(s) Selecionado(s)"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(6, 6)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(1330, 479)
        Me.DataGridView1.TabIndex = 101
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(364, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 13)
        Me.Label4.TabIndex = 112
        Me.Label4.Text = "Ultimos Minutos:"
        '
        'txtMinutos
        '
        Me.txtMinutos.Location = New System.Drawing.Point(447, 31)
        Me.txtMinutos.Name = "txtMinutos"
        Me.txtMinutos.Size = New System.Drawing.Size(32, 20)
        Me.txtMinutos.TabIndex = 113
        '
        'grpLOG
        '
        Me.grpLOG.Controls.Add(Me.btnFecharLog)
        Me.grpLOG.Controls.Add(Me.txtLOG)
        Me.grpLOG.Location = New System.Drawing.Point(337, 57)
        Me.grpLOG.Name = "grpLOG"
        Me.grpLOG.Size = New System.Drawing.Size(765, 336)
        Me.grpLOG.TabIndex = 114
        Me.grpLOG.TabStop = False
        Me.grpLOG.Text = "DETALHE DO LOG"
        '
        'btnFecharLog
        '
        Me.btnFecharLog.Location = New System.Drawing.Point(368, 297)
        Me.btnFecharLog.Name = "btnFecharLog"
        Me.btnFecharLog.Size = New System.Drawing.Size(75, 23)
        Me.btnFecharLog.TabIndex = 1
        Me.btnFecharLog.Text = "Fechar"
        Me.btnFecharLog.UseVisualStyleBackColor = True
        '
        'txtLOG
        '
        Me.txtLOG.Location = New System.Drawing.Point(12, 19)
        Me.txtLOG.Multiline = True
        Me.txtLOG.Name = "txtLOG"
        Me.txtLOG.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtLOG.Size = New System.Drawing.Size(742, 272)
        Me.txtLOG.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(482, 34)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 13)
        Me.Label5.TabIndex = 115
        Me.Label5.Text = "Data Movimento:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(646, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(26, 13)
        Me.Label6.TabIndex = 118
        Me.Label6.Text = "Até:"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabDashboard)
        Me.TabControl1.Controls.Add(Me.tabGRID)
        Me.TabControl1.Location = New System.Drawing.Point(0, 57)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1344, 566)
        Me.TabControl1.TabIndex = 126
        '
        'tabDashboard
        '
        Me.tabDashboard.Controls.Add(Me.GroupBox4)
        Me.tabDashboard.Controls.Add(Me.GroupBox9)
        Me.tabDashboard.Controls.Add(Me.GroupBox1)
        Me.tabDashboard.Controls.Add(Me.Label17)
        Me.tabDashboard.Controls.Add(Me.GroupBox10)
        Me.tabDashboard.Controls.Add(Me.GroupBox3)
        Me.tabDashboard.Controls.Add(Me.GroupBox2)
        Me.tabDashboard.Location = New System.Drawing.Point(4, 22)
        Me.tabDashboard.Name = "tabDashboard"
        Me.tabDashboard.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDashboard.Size = New System.Drawing.Size(1336, 540)
        Me.tabDashboard.TabIndex = 0
        Me.tabDashboard.Text = "DASHBOARD"
        Me.tabDashboard.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.pbxVermelho)
        Me.GroupBox4.Controls.Add(Me.pbxVerde)
        Me.GroupBox4.Location = New System.Drawing.Point(1099, 181)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(76, 43)
        Me.GroupBox4.TabIndex = 123
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Invisiveis"
        Me.GroupBox4.Visible = False
        '
        'pbxVermelho
        '
        Me.pbxVermelho.Image = My.Resources.Resources.ico_ball_red
        Me.pbxVermelho.Location = New System.Drawing.Point(23, 19)
        Me.pbxVermelho.Name = "pbxVermelho"
        Me.pbxVermelho.Size = New System.Drawing.Size(16, 14)
        Me.pbxVermelho.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxVermelho.TabIndex = 120
        Me.pbxVermelho.TabStop = False
        '
        'pbxVerde
        '
        Me.pbxVerde.Image = My.Resources.Resources.ico_ball_green
        Me.pbxVerde.Location = New System.Drawing.Point(45, 19)
        Me.pbxVerde.Name = "pbxVerde"
        Me.pbxVerde.Size = New System.Drawing.Size(16, 14)
        Me.pbxVerde.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxVerde.TabIndex = 121
        Me.pbxVerde.TabStop = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.txtDataHoraUltimaDesativacaoTicketTSPEDFilaNFEntrada)
        Me.GroupBox9.Controls.Add(Me.txtDataHoraUltimaAtivacaoTicketTSPEDFilaNFEntrada)
        Me.GroupBox9.Controls.Add(Me.Label15)
        Me.GroupBox9.Controls.Add(Me.Label8)
        Me.GroupBox9.Controls.Add(Me.Label19)
        Me.GroupBox9.Controls.Add(Me.pbxStatus)
        Me.GroupBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(730, 357)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(571, 141)
        Me.GroupBox9.TabIndex = 122
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Informações da Caixa de Entrada Selecionada"
        '
        'txtDataHoraUltimaDesativacaoTicketTSPEDFilaNFEntrada
        '
        Me.txtDataHoraUltimaDesativacaoTicketTSPEDFilaNFEntrada.Location = New System.Drawing.Point(263, 86)
        Me.txtDataHoraUltimaDesativacaoTicketTSPEDFilaNFEntrada.Name = "txtDataHoraUltimaDesativacaoTicketTSPEDFilaNFEntrada"
        Me.txtDataHoraUltimaDesativacaoTicketTSPEDFilaNFEntrada.ReadOnly = True
        Me.txtDataHoraUltimaDesativacaoTicketTSPEDFilaNFEntrada.Size = New System.Drawing.Size(141, 20)
        Me.txtDataHoraUltimaDesativacaoTicketTSPEDFilaNFEntrada.TabIndex = 128
        '
        'txtDataHoraUltimaAtivacaoTicketTSPEDFilaNFEntrada
        '
        Me.txtDataHoraUltimaAtivacaoTicketTSPEDFilaNFEntrada.Location = New System.Drawing.Point(263, 60)
        Me.txtDataHoraUltimaAtivacaoTicketTSPEDFilaNFEntrada.Name = "txtDataHoraUltimaAtivacaoTicketTSPEDFilaNFEntrada"
        Me.txtDataHoraUltimaAtivacaoTicketTSPEDFilaNFEntrada.ReadOnly = True
        Me.txtDataHoraUltimaAtivacaoTicketTSPEDFilaNFEntrada.Size = New System.Drawing.Size(141, 20)
        Me.txtDataHoraUltimaAtivacaoTicketTSPEDFilaNFEntrada.TabIndex = 127
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(61, 86)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(198, 17)
        Me.Label15.TabIndex = 126
        Me.Label15.Text = "Data/Hora Última Desativação"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(85, 63)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(174, 17)
        Me.Label8.TabIndex = 125
        Me.Label8.Text = "Data/Hora Última Ativação"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(61, 23)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(312, 17)
        Me.Label19.TabIndex = 124
        Me.Label19.Text = "Status Geração de Ticket NFE Entrada no Robô"
        '
        'pbxStatus
        '
        Me.pbxStatus.Image = My.Resources.Resources.ico_ball_green
        Me.pbxStatus.Location = New System.Drawing.Point(379, 19)
        Me.pbxStatus.Name = "pbxStatus"
        Me.pbxStatus.Size = New System.Drawing.Size(26, 27)
        Me.pbxStatus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxStatus.TabIndex = 119
        Me.pbxStatus.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblQT1Cad)
        Me.GroupBox1.Controls.Add(Me.lblQT2Cad)
        Me.GroupBox1.Controls.Add(Me.lblQT3Cad)
        Me.GroupBox1.Controls.Add(Me.lblQT4Cad)
        Me.GroupBox1.Controls.Add(Me.lblQT5Cad)
        Me.GroupBox1.Controls.Add(Me.lblQT6Cad)
        Me.GroupBox1.Controls.Add(Me.lblQT7Cad)
        Me.GroupBox1.Controls.Add(Me.lblQT8Cad)
        Me.GroupBox1.Controls.Add(Me.lblQT9Cad)
        Me.GroupBox1.Controls.Add(Me.txtQT1Cad)
        Me.GroupBox1.Controls.Add(Me.txtQT2Cad)
        Me.GroupBox1.Controls.Add(Me.txtQT3Cad)
        Me.GroupBox1.Controls.Add(Me.txtQT4Cad)
        Me.GroupBox1.Controls.Add(Me.barQT1Cad)
        Me.GroupBox1.Controls.Add(Me.barQT2Cad)
        Me.GroupBox1.Controls.Add(Me.barQT3Cad)
        Me.GroupBox1.Controls.Add(Me.barQT4Cad)
        Me.GroupBox1.Controls.Add(Me.txtQT5Cad)
        Me.GroupBox1.Controls.Add(Me.barQT5Cad)
        Me.GroupBox1.Controls.Add(Me.txtQT6Cad)
        Me.GroupBox1.Controls.Add(Me.txtQT7Cad)
        Me.GroupBox1.Controls.Add(Me.txtQT8Cad)
        Me.GroupBox1.Controls.Add(Me.txtQT9Cad)
        Me.GroupBox1.Controls.Add(Me.barQT6Cad)
        Me.GroupBox1.Controls.Add(Me.barQT7Cad)
        Me.GroupBox1.Controls.Add(Me.barQT8Cad)
        Me.GroupBox1.Controls.Add(Me.barQT9Cad)
        Me.GroupBox1.Controls.Add(Me.txtQT10Cad)
        Me.GroupBox1.Controls.Add(Me.lblQT10Cad)
        Me.GroupBox1.Controls.Add(Me.barQT10Cad)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(9, 270)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(687, 242)
        Me.GroupBox1.TabIndex = 121
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "TOP 10 - CAIXAS DE ENTRADAS - FALTA CADASTRO DE PRODUTOS"
        '
        'lblQT1Cad
        '
        Me.lblQT1Cad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQT1Cad.Location = New System.Drawing.Point(5, 215)
        Me.lblQT1Cad.Name = "lblQT1Cad"
        Me.lblQT1Cad.Size = New System.Drawing.Size(465, 13)
        Me.lblQT1Cad.TabIndex = 45
        Me.lblQT1Cad.Text = "00000000000000 EMPRESA FICTICIA S.A."
        Me.lblQT1Cad.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblQT2Cad
        '
        Me.lblQT2Cad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQT2Cad.Location = New System.Drawing.Point(6, 193)
        Me.lblQT2Cad.Name = "lblQT2Cad"
        Me.lblQT2Cad.Size = New System.Drawing.Size(465, 13)
        Me.lblQT2Cad.TabIndex = 44
        Me.lblQT2Cad.Text = "00000000000000 EMPRESA FICTICIA S.A."
        Me.lblQT2Cad.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblQT3Cad
        '
        Me.lblQT3Cad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQT3Cad.Location = New System.Drawing.Point(5, 171)
        Me.lblQT3Cad.Name = "lblQT3Cad"
        Me.lblQT3Cad.Size = New System.Drawing.Size(465, 13)
        Me.lblQT3Cad.TabIndex = 43
        Me.lblQT3Cad.Text = "00000000000000 EMPRESA FICTICIA S.A."
        Me.lblQT3Cad.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblQT4Cad
        '
        Me.lblQT4Cad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQT4Cad.Location = New System.Drawing.Point(5, 151)
        Me.lblQT4Cad.Name = "lblQT4Cad"
        Me.lblQT4Cad.Size = New System.Drawing.Size(465, 13)
        Me.lblQT4Cad.TabIndex = 42
        Me.lblQT4Cad.Text = "00000000000000 EMPRESA FICTICIA S.A."
        Me.lblQT4Cad.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblQT5Cad
        '
        Me.lblQT5Cad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQT5Cad.Location = New System.Drawing.Point(5, 130)
        Me.lblQT5Cad.Name = "lblQT5Cad"
        Me.lblQT5Cad.Size = New System.Drawing.Size(465, 13)
        Me.lblQT5Cad.TabIndex = 41
        Me.lblQT5Cad.Text = "00000000000000 EMPRESA FICTICIA S.A."
        Me.lblQT5Cad.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblQT6Cad
        '
        Me.lblQT6Cad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQT6Cad.Location = New System.Drawing.Point(5, 108)
        Me.lblQT6Cad.Name = "lblQT6Cad"
        Me.lblQT6Cad.Size = New System.Drawing.Size(465, 13)
        Me.lblQT6Cad.TabIndex = 40
        Me.lblQT6Cad.Text = "00000000000000 EMPRESA FICTICIA S.A."
        Me.lblQT6Cad.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblQT7Cad
        '
        Me.lblQT7Cad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQT7Cad.Location = New System.Drawing.Point(5, 87)
        Me.lblQT7Cad.Name = "lblQT7Cad"
        Me.lblQT7Cad.Size = New System.Drawing.Size(465, 13)
        Me.lblQT7Cad.TabIndex = 39
        Me.lblQT7Cad.Text = "00000000000000 EMPRESA FICTICIA S.A."
        Me.lblQT7Cad.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblQT8Cad
        '
        Me.lblQT8Cad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQT8Cad.Location = New System.Drawing.Point(5, 64)
        Me.lblQT8Cad.Name = "lblQT8Cad"
        Me.lblQT8Cad.Size = New System.Drawing.Size(465, 13)
        Me.lblQT8Cad.TabIndex = 38
        Me.lblQT8Cad.Text = "00000000000000 EMPRESA FICTICIA S.A."
        Me.lblQT8Cad.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblQT9Cad
        '
        Me.lblQT9Cad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQT9Cad.Location = New System.Drawing.Point(5, 43)
        Me.lblQT9Cad.Name = "lblQT9Cad"
        Me.lblQT9Cad.Size = New System.Drawing.Size(465, 13)
        Me.lblQT9Cad.TabIndex = 37
        Me.lblQT9Cad.Text = "00000000000000 EMPRESA FICTICIA S.A."
        Me.lblQT9Cad.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtQT1Cad
        '
        Me.txtQT1Cad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQT1Cad.Location = New System.Drawing.Point(636, 215)
        Me.txtQT1Cad.Name = "txtQT1Cad"
        Me.txtQT1Cad.Size = New System.Drawing.Size(52, 17)
        Me.txtQT1Cad.TabIndex = 36
        Me.txtQT1Cad.Text = "(999999)"
        '
        'txtQT2Cad
        '
        Me.txtQT2Cad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQT2Cad.Location = New System.Drawing.Point(636, 194)
        Me.txtQT2Cad.Name = "txtQT2Cad"
        Me.txtQT2Cad.Size = New System.Drawing.Size(52, 17)
        Me.txtQT2Cad.TabIndex = 35
        Me.txtQT2Cad.Text = "(999999)"
        '
        'txtQT3Cad
        '
        Me.txtQT3Cad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQT3Cad.Location = New System.Drawing.Point(636, 171)
        Me.txtQT3Cad.Name = "txtQT3Cad"
        Me.txtQT3Cad.Size = New System.Drawing.Size(52, 17)
        Me.txtQT3Cad.TabIndex = 34
        Me.txtQT3Cad.Text = "(999999)"
        '
        'txtQT4Cad
        '
        Me.txtQT4Cad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQT4Cad.Location = New System.Drawing.Point(636, 151)
        Me.txtQT4Cad.Name = "txtQT4Cad"
        Me.txtQT4Cad.Size = New System.Drawing.Size(52, 17)
        Me.txtQT4Cad.TabIndex = 33
        Me.txtQT4Cad.Text = "(999999)"
        '
        'barQT1Cad
        '
        Me.barQT1Cad.Location = New System.Drawing.Point(476, 215)
        Me.barQT1Cad.Name = "barQT1Cad"
        Me.barQT1Cad.Size = New System.Drawing.Size(158, 17)
        Me.barQT1Cad.TabIndex = 32
        '
        'barQT2Cad
        '
        Me.barQT2Cad.Location = New System.Drawing.Point(476, 194)
        Me.barQT2Cad.Name = "barQT2Cad"
        Me.barQT2Cad.Size = New System.Drawing.Size(158, 17)
        Me.barQT2Cad.TabIndex = 31
        '
        'barQT3Cad
        '
        Me.barQT3Cad.Location = New System.Drawing.Point(476, 172)
        Me.barQT3Cad.Name = "barQT3Cad"
        Me.barQT3Cad.Size = New System.Drawing.Size(158, 17)
        Me.barQT3Cad.TabIndex = 30
        '
        'barQT4Cad
        '
        Me.barQT4Cad.Location = New System.Drawing.Point(476, 151)
        Me.barQT4Cad.Name = "barQT4Cad"
        Me.barQT4Cad.Size = New System.Drawing.Size(158, 17)
        Me.barQT4Cad.TabIndex = 29
        '
        'txtQT5Cad
        '
        Me.txtQT5Cad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQT5Cad.Location = New System.Drawing.Point(636, 130)
        Me.txtQT5Cad.Name = "txtQT5Cad"
        Me.txtQT5Cad.Size = New System.Drawing.Size(52, 17)
        Me.txtQT5Cad.TabIndex = 28
        Me.txtQT5Cad.Text = "(999999)"
        '
        'barQT5Cad
        '
        Me.barQT5Cad.Location = New System.Drawing.Point(476, 130)
        Me.barQT5Cad.Name = "barQT5Cad"
        Me.barQT5Cad.Size = New System.Drawing.Size(158, 17)
        Me.barQT5Cad.TabIndex = 27
        '
        'txtQT6Cad
        '
        Me.txtQT6Cad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQT6Cad.Location = New System.Drawing.Point(636, 108)
        Me.txtQT6Cad.Name = "txtQT6Cad"
        Me.txtQT6Cad.Size = New System.Drawing.Size(52, 17)
        Me.txtQT6Cad.TabIndex = 26
        Me.txtQT6Cad.Text = "(999999)"
        '
        'txtQT7Cad
        '
        Me.txtQT7Cad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQT7Cad.Location = New System.Drawing.Point(636, 87)
        Me.txtQT7Cad.Name = "txtQT7Cad"
        Me.txtQT7Cad.Size = New System.Drawing.Size(52, 17)
        Me.txtQT7Cad.TabIndex = 25
        Me.txtQT7Cad.Text = "(999999)"
        '
        'txtQT8Cad
        '
        Me.txtQT8Cad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQT8Cad.Location = New System.Drawing.Point(636, 64)
        Me.txtQT8Cad.Name = "txtQT8Cad"
        Me.txtQT8Cad.Size = New System.Drawing.Size(52, 17)
        Me.txtQT8Cad.TabIndex = 24
        Me.txtQT8Cad.Text = "(999999)"
        '
        'txtQT9Cad
        '
        Me.txtQT9Cad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQT9Cad.Location = New System.Drawing.Point(636, 44)
        Me.txtQT9Cad.Name = "txtQT9Cad"
        Me.txtQT9Cad.Size = New System.Drawing.Size(52, 17)
        Me.txtQT9Cad.TabIndex = 23
        Me.txtQT9Cad.Text = "(999999)"
        '
        'barQT6Cad
        '
        Me.barQT6Cad.Location = New System.Drawing.Point(476, 108)
        Me.barQT6Cad.Name = "barQT6Cad"
        Me.barQT6Cad.Size = New System.Drawing.Size(158, 17)
        Me.barQT6Cad.TabIndex = 21
        '
        'barQT7Cad
        '
        Me.barQT7Cad.Location = New System.Drawing.Point(476, 87)
        Me.barQT7Cad.Name = "barQT7Cad"
        Me.barQT7Cad.Size = New System.Drawing.Size(158, 17)
        Me.barQT7Cad.TabIndex = 19
        '
        'barQT8Cad
        '
        Me.barQT8Cad.Location = New System.Drawing.Point(476, 65)
        Me.barQT8Cad.Name = "barQT8Cad"
        Me.barQT8Cad.Size = New System.Drawing.Size(158, 17)
        Me.barQT8Cad.TabIndex = 17
        '
        'barQT9Cad
        '
        Me.barQT9Cad.Location = New System.Drawing.Point(476, 44)
        Me.barQT9Cad.Name = "barQT9Cad"
        Me.barQT9Cad.Size = New System.Drawing.Size(158, 17)
        Me.barQT9Cad.TabIndex = 15
        '
        'txtQT10Cad
        '
        Me.txtQT10Cad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQT10Cad.Location = New System.Drawing.Point(636, 23)
        Me.txtQT10Cad.Name = "txtQT10Cad"
        Me.txtQT10Cad.Size = New System.Drawing.Size(52, 17)
        Me.txtQT10Cad.TabIndex = 10
        Me.txtQT10Cad.Text = "(999999)"
        '
        'lblQT10Cad
        '
        Me.lblQT10Cad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQT10Cad.Location = New System.Drawing.Point(6, 23)
        Me.lblQT10Cad.Name = "lblQT10Cad"
        Me.lblQT10Cad.Size = New System.Drawing.Size(465, 14)
        Me.lblQT10Cad.TabIndex = 1
        Me.lblQT10Cad.Text = "00000000000000 EMPRESA FICTICIA S.A.XZ     (99999999999999)"
        Me.lblQT10Cad.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'barQT10Cad
        '
        Me.barQT10Cad.Location = New System.Drawing.Point(476, 23)
        Me.barQT10Cad.Name = "barQT10Cad"
        Me.barQT10Cad.Size = New System.Drawing.Size(158, 17)
        Me.barQT10Cad.TabIndex = 0
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Green
        Me.Label17.Location = New System.Drawing.Point(834, 515)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(484, 17)
        Me.Label17.TabIndex = 120
        Me.Label17.Text = "Duplo Click na Barra, Traz os Respectivos Registros para a GRID"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.txtCompetenciaDe)
        Me.GroupBox10.Controls.Add(Me.lblQT1)
        Me.GroupBox10.Controls.Add(Me.lblQT2)
        Me.GroupBox10.Controls.Add(Me.lblQT3)
        Me.GroupBox10.Controls.Add(Me.lblQT4)
        Me.GroupBox10.Controls.Add(Me.lblQT5)
        Me.GroupBox10.Controls.Add(Me.lblQT6)
        Me.GroupBox10.Controls.Add(Me.lblQT7)
        Me.GroupBox10.Controls.Add(Me.lblQT8)
        Me.GroupBox10.Controls.Add(Me.lblQT9)
        Me.GroupBox10.Controls.Add(Me.txtQT1)
        Me.GroupBox10.Controls.Add(Me.txtQT2)
        Me.GroupBox10.Controls.Add(Me.txtQT3)
        Me.GroupBox10.Controls.Add(Me.txtQT4)
        Me.GroupBox10.Controls.Add(Me.barQT1)
        Me.GroupBox10.Controls.Add(Me.barQT2)
        Me.GroupBox10.Controls.Add(Me.barQT3)
        Me.GroupBox10.Controls.Add(Me.barQT4)
        Me.GroupBox10.Controls.Add(Me.txtQT5)
        Me.GroupBox10.Controls.Add(Me.barQT5)
        Me.GroupBox10.Controls.Add(Me.txtQT6)
        Me.GroupBox10.Controls.Add(Me.txtQT7)
        Me.GroupBox10.Controls.Add(Me.txtQT8)
        Me.GroupBox10.Controls.Add(Me.txtQT9)
        Me.GroupBox10.Controls.Add(Me.barQT6)
        Me.GroupBox10.Controls.Add(Me.barQT7)
        Me.GroupBox10.Controls.Add(Me.barQT8)
        Me.GroupBox10.Controls.Add(Me.barQT9)
        Me.GroupBox10.Controls.Add(Me.txtQT10)
        Me.GroupBox10.Controls.Add(Me.lblQT10)
        Me.GroupBox10.Controls.Add(Me.barQT10)
        Me.GroupBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.Location = New System.Drawing.Point(8, 11)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(687, 242)
        Me.GroupBox10.TabIndex = 8
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "TOP 10 - CAIXAS DE ENTRADAS - FALTA RELACIONAMENTO"
        '
        'txtCompetenciaDe
        '
        Me.txtCompetenciaDe.CustomFormat = "MM/yyyy"
        Me.txtCompetenciaDe.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtCompetenciaDe.Location = New System.Drawing.Point(561, -39)
        Me.txtCompetenciaDe.MaxDate = New Date(2050, 1, 1, 0, 0, 0, 0)
        Me.txtCompetenciaDe.MinDate = New Date(2010, 1, 1, 0, 0, 0, 0)
        Me.txtCompetenciaDe.Name = "txtCompetenciaDe"
        Me.txtCompetenciaDe.Size = New System.Drawing.Size(90, 20)
        Me.txtCompetenciaDe.TabIndex = 127
        '
        'lblQT1
        '
        Me.lblQT1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQT1.Location = New System.Drawing.Point(5, 215)
        Me.lblQT1.Name = "lblQT1"
        Me.lblQT1.Size = New System.Drawing.Size(465, 13)
        Me.lblQT1.TabIndex = 45
        Me.lblQT1.Text = "00000000000000 EMPRESA FICTICIA S.A."
        Me.lblQT1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblQT2
        '
        Me.lblQT2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQT2.Location = New System.Drawing.Point(6, 193)
        Me.lblQT2.Name = "lblQT2"
        Me.lblQT2.Size = New System.Drawing.Size(465, 13)
        Me.lblQT2.TabIndex = 44
        Me.lblQT2.Text = "00000000000000 EMPRESA FICTICIA S.A."
        Me.lblQT2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblQT3
        '
        Me.lblQT3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQT3.Location = New System.Drawing.Point(5, 171)
        Me.lblQT3.Name = "lblQT3"
        Me.lblQT3.Size = New System.Drawing.Size(465, 13)
        Me.lblQT3.TabIndex = 43
        Me.lblQT3.Text = "00000000000000 EMPRESA FICTICIA S.A."
        Me.lblQT3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblQT4
        '
        Me.lblQT4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQT4.Location = New System.Drawing.Point(5, 151)
        Me.lblQT4.Name = "lblQT4"
        Me.lblQT4.Size = New System.Drawing.Size(465, 13)
        Me.lblQT4.TabIndex = 42
        Me.lblQT4.Text = "00000000000000 EMPRESA FICTICIA S.A."
        Me.lblQT4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblQT5
        '
        Me.lblQT5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQT5.Location = New System.Drawing.Point(5, 130)
        Me.lblQT5.Name = "lblQT5"
        Me.lblQT5.Size = New System.Drawing.Size(465, 13)
        Me.lblQT5.TabIndex = 41
        Me.lblQT5.Text = "00000000000000 EMPRESA FICTICIA S.A."
        Me.lblQT5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblQT6
        '
        Me.lblQT6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQT6.Location = New System.Drawing.Point(5, 108)
        Me.lblQT6.Name = "lblQT6"
        Me.lblQT6.Size = New System.Drawing.Size(465, 13)
        Me.lblQT6.TabIndex = 40
        Me.lblQT6.Text = "00000000000000 EMPRESA FICTICIA S.A."
        Me.lblQT6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblQT7
        '
        Me.lblQT7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQT7.Location = New System.Drawing.Point(5, 87)
        Me.lblQT7.Name = "lblQT7"
        Me.lblQT7.Size = New System.Drawing.Size(465, 13)
        Me.lblQT7.TabIndex = 39
        Me.lblQT7.Text = "00000000000000 EMPRESA FICTICIA S.A."
        Me.lblQT7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblQT8
        '
        Me.lblQT8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQT8.Location = New System.Drawing.Point(5, 64)
        Me.lblQT8.Name = "lblQT8"
        Me.lblQT8.Size = New System.Drawing.Size(465, 13)
        Me.lblQT8.TabIndex = 38
        Me.lblQT8.Text = "00000000000000 EMPRESA FICTICIA S.A."
        Me.lblQT8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblQT9
        '
        Me.lblQT9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQT9.Location = New System.Drawing.Point(5, 43)
        Me.lblQT9.Name = "lblQT9"
        Me.lblQT9.Size = New System.Drawing.Size(465, 13)
        Me.lblQT9.TabIndex = 37
        Me.lblQT9.Text = "00000000000000 EMPRESA FICTICIA S.A."
        Me.lblQT9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtQT1
        '
        Me.txtQT1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQT1.Location = New System.Drawing.Point(636, 215)
        Me.txtQT1.Name = "txtQT1"
        Me.txtQT1.Size = New System.Drawing.Size(52, 17)
        Me.txtQT1.TabIndex = 36
        Me.txtQT1.Text = "(999999)"
        '
        'txtQT2
        '
        Me.txtQT2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQT2.Location = New System.Drawing.Point(636, 194)
        Me.txtQT2.Name = "txtQT2"
        Me.txtQT2.Size = New System.Drawing.Size(52, 17)
        Me.txtQT2.TabIndex = 35
        Me.txtQT2.Text = "(999999)"
        '
        'txtQT3
        '
        Me.txtQT3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQT3.Location = New System.Drawing.Point(636, 171)
        Me.txtQT3.Name = "txtQT3"
        Me.txtQT3.Size = New System.Drawing.Size(52, 17)
        Me.txtQT3.TabIndex = 34
        Me.txtQT3.Text = "(999999)"
        '
        'txtQT4
        '
        Me.txtQT4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQT4.Location = New System.Drawing.Point(636, 151)
        Me.txtQT4.Name = "txtQT4"
        Me.txtQT4.Size = New System.Drawing.Size(52, 17)
        Me.txtQT4.TabIndex = 33
        Me.txtQT4.Text = "(999999)"
        '
        'barQT1
        '
        Me.barQT1.Location = New System.Drawing.Point(476, 215)
        Me.barQT1.Name = "barQT1"
        Me.barQT1.Size = New System.Drawing.Size(158, 17)
        Me.barQT1.TabIndex = 32
        '
        'barQT2
        '
        Me.barQT2.Location = New System.Drawing.Point(476, 194)
        Me.barQT2.Name = "barQT2"
        Me.barQT2.Size = New System.Drawing.Size(158, 17)
        Me.barQT2.TabIndex = 31
        '
        'barQT3
        '
        Me.barQT3.Location = New System.Drawing.Point(476, 172)
        Me.barQT3.Name = "barQT3"
        Me.barQT3.Size = New System.Drawing.Size(158, 17)
        Me.barQT3.TabIndex = 30
        '
        'barQT4
        '
        Me.barQT4.Location = New System.Drawing.Point(476, 151)
        Me.barQT4.Name = "barQT4"
        Me.barQT4.Size = New System.Drawing.Size(158, 17)
        Me.barQT4.TabIndex = 29
        '
        'txtQT5
        '
        Me.txtQT5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQT5.Location = New System.Drawing.Point(636, 130)
        Me.txtQT5.Name = "txtQT5"
        Me.txtQT5.Size = New System.Drawing.Size(52, 17)
        Me.txtQT5.TabIndex = 28
        Me.txtQT5.Text = "(999999)"
        '
        'barQT5
        '
        Me.barQT5.Location = New System.Drawing.Point(476, 130)
        Me.barQT5.Name = "barQT5"
        Me.barQT5.Size = New System.Drawing.Size(158, 17)
        Me.barQT5.TabIndex = 27
        '
        'txtQT6
        '
        Me.txtQT6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQT6.Location = New System.Drawing.Point(636, 108)
        Me.txtQT6.Name = "txtQT6"
        Me.txtQT6.Size = New System.Drawing.Size(52, 17)
        Me.txtQT6.TabIndex = 26
        Me.txtQT6.Text = "(999999)"
        '
        'txtQT7
        '
        Me.txtQT7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQT7.Location = New System.Drawing.Point(636, 87)
        Me.txtQT7.Name = "txtQT7"
        Me.txtQT7.Size = New System.Drawing.Size(52, 17)
        Me.txtQT7.TabIndex = 25
        Me.txtQT7.Text = "(999999)"
        '
        'txtQT8
        '
        Me.txtQT8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQT8.Location = New System.Drawing.Point(636, 64)
        Me.txtQT8.Name = "txtQT8"
        Me.txtQT8.Size = New System.Drawing.Size(52, 17)
        Me.txtQT8.TabIndex = 24
        Me.txtQT8.Text = "(999999)"
        '
        'txtQT9
        '
        Me.txtQT9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQT9.Location = New System.Drawing.Point(636, 44)
        Me.txtQT9.Name = "txtQT9"
        Me.txtQT9.Size = New System.Drawing.Size(52, 17)
        Me.txtQT9.TabIndex = 23
        Me.txtQT9.Text = "(999999)"
        '
        'barQT6
        '
        Me.barQT6.Location = New System.Drawing.Point(476, 108)
        Me.barQT6.Name = "barQT6"
        Me.barQT6.Size = New System.Drawing.Size(158, 17)
        Me.barQT6.TabIndex = 21
        '
        'barQT7
        '
        Me.barQT7.Location = New System.Drawing.Point(476, 87)
        Me.barQT7.Name = "barQT7"
        Me.barQT7.Size = New System.Drawing.Size(158, 17)
        Me.barQT7.TabIndex = 19
        '
        'barQT8
        '
        Me.barQT8.Location = New System.Drawing.Point(476, 65)
        Me.barQT8.Name = "barQT8"
        Me.barQT8.Size = New System.Drawing.Size(158, 17)
        Me.barQT8.TabIndex = 17
        '
        'barQT9
        '
        Me.barQT9.Location = New System.Drawing.Point(476, 44)
        Me.barQT9.Name = "barQT9"
        Me.barQT9.Size = New System.Drawing.Size(158, 17)
        Me.barQT9.TabIndex = 15
        '
        'txtQT10
        '
        Me.txtQT10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQT10.Location = New System.Drawing.Point(636, 23)
        Me.txtQT10.Name = "txtQT10"
        Me.txtQT10.Size = New System.Drawing.Size(52, 17)
        Me.txtQT10.TabIndex = 10
        Me.txtQT10.Text = "(999999)"
        '
        'lblQT10
        '
        Me.lblQT10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQT10.Location = New System.Drawing.Point(6, 23)
        Me.lblQT10.Name = "lblQT10"
        Me.lblQT10.Size = New System.Drawing.Size(465, 14)
        Me.lblQT10.TabIndex = 1
        Me.lblQT10.Text = "00000000000000 EMPRESA FICTICIA S.A.XZ     (99999999999999)"
        Me.lblQT10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'barQT10
        '
        Me.barQT10.Location = New System.Drawing.Point(476, 23)
        Me.barQT10.Name = "barQT10"
        Me.barQT10.Size = New System.Drawing.Size(158, 17)
        Me.barQT10.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblProximaExecucao)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.lblMsgStatus)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.txtMinutosAutoRefreshDashTicketTSPED)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.btnRefreshDashboard)
        Me.GroupBox3.Controls.Add(Me.chkHabilitarAutoRefreshDashTicketTSPED)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(730, 226)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(571, 83)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Refresh do Dashboard"
        '
        'lblProximaExecucao
        '
        Me.lblProximaExecucao.AutoSize = True
        Me.lblProximaExecucao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProximaExecucao.ForeColor = System.Drawing.Color.Red
        Me.lblProximaExecucao.Location = New System.Drawing.Point(497, 57)
        Me.lblProximaExecucao.Name = "lblProximaExecucao"
        Me.lblProximaExecucao.Size = New System.Drawing.Size(57, 13)
        Me.lblProximaExecucao.TabIndex = 121
        Me.lblProximaExecucao.Text = "99:99:99"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(400, 57)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(98, 13)
        Me.Label14.TabIndex = 120
        Me.Label14.Text = "Próxima Execução:"
        '
        'lblMsgStatus
        '
        Me.lblMsgStatus.AutoSize = True
        Me.lblMsgStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsgStatus.ForeColor = System.Drawing.Color.Blue
        Me.lblMsgStatus.Location = New System.Drawing.Point(104, 57)
        Me.lblMsgStatus.Name = "lblMsgStatus"
        Me.lblMsgStatus.Size = New System.Drawing.Size(92, 13)
        Me.lblMsgStatus.TabIndex = 119
        Me.lblMsgStatus.Text = "Refesh Manual"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(31, 57)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(67, 13)
        Me.Label13.TabIndex = 118
        Me.Label13.Text = "Status Atual:"
        '
        'txtMinutosAutoRefreshDashTicketTSPED
        '
        Me.txtMinutosAutoRefreshDashTicketTSPED.Location = New System.Drawing.Point(209, 26)
        Me.txtMinutosAutoRefreshDashTicketTSPED.Mask = "0"
        Me.txtMinutosAutoRefreshDashTicketTSPED.Name = "txtMinutosAutoRefreshDashTicketTSPED"
        Me.txtMinutosAutoRefreshDashTicketTSPED.Size = New System.Drawing.Size(21, 20)
        Me.txtMinutosAutoRefreshDashTicketTSPED.TabIndex = 117
        Me.txtMinutosAutoRefreshDashTicketTSPED.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMinutosAutoRefreshDashTicketTSPED.ValidatingType = GetType(Date)
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(234, 28)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(167, 13)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "minutos.  ( mín. de 2 e máx. de 9 )"
        '
        'btnRefreshDashboard
        '
        Me.btnRefreshDashboard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRefreshDashboard.Image = My.Resources.Resources.RefreshDocViewHS
        Me.btnRefreshDashboard.Location = New System.Drawing.Point(408, 22)
        Me.btnRefreshDashboard.Name = "btnRefreshDashboard"
        Me.btnRefreshDashboard.Size = New System.Drawing.Size(147, 26)
        Me.btnRefreshDashboard.TabIndex = 0
        Me.btnRefreshDashboard.Text = "Refresh Agora"
        Me.btnRefreshDashboard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnRefreshDashboard.UseVisualStyleBackColor = True
        '
        'chkHabilitarAutoRefreshDashTicketTSPED
        '
        Me.chkHabilitarAutoRefreshDashTicketTSPED.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHabilitarAutoRefreshDashTicketTSPED.Location = New System.Drawing.Point(14, 27)
        Me.chkHabilitarAutoRefreshDashTicketTSPED.Name = "chkHabilitarAutoRefreshDashTicketTSPED"
        Me.chkHabilitarAutoRefreshDashTicketTSPED.Size = New System.Drawing.Size(196, 17)
        Me.chkHabilitarAutoRefreshDashTicketTSPED.TabIndex = 1
        Me.chkHabilitarAutoRefreshDashTicketTSPED.Text = "Habilitar Refresh Automático a cada"
        Me.chkHabilitarAutoRefreshDashTicketTSPED.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtStatusN)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.barStatusN)
        Me.GroupBox2.Controls.Add(Me.txtStatusX)
        Me.GroupBox2.Controls.Add(Me.txtStatusR)
        Me.GroupBox2.Controls.Add(Me.txtStatusE)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.barStatusX)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.barStatusR)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.barStatusE)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(730, 15)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(599, 164)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "STATUS GERAL TICKETS"
        '
        'txtStatusN
        '
        Me.txtStatusN.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatusN.Location = New System.Drawing.Point(523, 114)
        Me.txtStatusN.Name = "txtStatusN"
        Me.txtStatusN.Size = New System.Drawing.Size(73, 17)
        Me.txtStatusN.TabIndex = 17
        Me.txtStatusN.Text = "(999999)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(56, 114)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(181, 17)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Falta Cadastro Produto:"
        '
        'barStatusN
        '
        Me.barStatusN.Location = New System.Drawing.Point(247, 113)
        Me.barStatusN.Name = "barStatusN"
        Me.barStatusN.Size = New System.Drawing.Size(274, 23)
        Me.barStatusN.TabIndex = 15
        '
        'txtStatusX
        '
        Me.txtStatusX.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatusX.Location = New System.Drawing.Point(523, 85)
        Me.txtStatusX.Name = "txtStatusX"
        Me.txtStatusX.Size = New System.Drawing.Size(73, 17)
        Me.txtStatusX.TabIndex = 14
        Me.txtStatusX.Text = "(999999)"
        '
        'txtStatusR
        '
        Me.txtStatusR.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatusR.Location = New System.Drawing.Point(523, 55)
        Me.txtStatusR.Name = "txtStatusR"
        Me.txtStatusR.Size = New System.Drawing.Size(73, 17)
        Me.txtStatusR.TabIndex = 13
        Me.txtStatusR.Text = "(999999)"
        '
        'txtStatusE
        '
        Me.txtStatusE.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatusE.Location = New System.Drawing.Point(523, 26)
        Me.txtStatusE.Name = "txtStatusE"
        Me.txtStatusE.Size = New System.Drawing.Size(73, 17)
        Me.txtStatusE.TabIndex = 10
        Me.txtStatusE.Text = "(999999)"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(-1, 85)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(238, 17)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Falta Relacionamento/Uso Item:"
        '
        'barStatusX
        '
        Me.barStatusX.Location = New System.Drawing.Point(247, 84)
        Me.barStatusX.Name = "barStatusX"
        Me.barStatusX.Size = New System.Drawing.Size(274, 23)
        Me.barStatusX.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(78, 60)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(160, 17)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Erro Processamento:"
        '
        'barStatusR
        '
        Me.barStatusR.Location = New System.Drawing.Point(247, 55)
        Me.barStatusR.Name = "barStatusR"
        Me.barStatusR.Size = New System.Drawing.Size(274, 23)
        Me.barStatusR.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(155, 26)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 17)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Pendente:"
        '
        'barStatusE
        '
        Me.barStatusE.Location = New System.Drawing.Point(247, 25)
        Me.barStatusE.Name = "barStatusE"
        Me.barStatusE.Size = New System.Drawing.Size(274, 23)
        Me.barStatusE.TabIndex = 0
        '
        'tabGRID
        '
        Me.tabGRID.Controls.Add(Me.btnExpSemEAN)
        Me.tabGRID.Controls.Add(Me.btnLimparAplicacao)
        Me.tabGRID.Controls.Add(Me.btnAplicacao)
        Me.tabGRID.Controls.Add(Me.pnlAplicacao)
        Me.tabGRID.Controls.Add(Me.lblHelpConsultarCadastro)
        Me.tabGRID.Controls.Add(Me.btnVisualizarItensNF)
        Me.tabGRID.Controls.Add(Me.btnSalvarRelacionamento)
        Me.tabGRID.Controls.Add(Me.btnAtalho)
        Me.tabGRID.Controls.Add(Me.grpLOG)
        Me.tabGRID.Controls.Add(Me.DataGridView1)
        Me.tabGRID.Location = New System.Drawing.Point(4, 22)
        Me.tabGRID.Name = "tabGRID"
        Me.tabGRID.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGRID.Size = New System.Drawing.Size(1336, 540)
        Me.tabGRID.TabIndex = 1
        Me.tabGRID.Text = "GRID"
        Me.tabGRID.UseVisualStyleBackColor = True
        '
        'btnExpSemEAN
        '
        Me.btnExpSemEAN.Location = New System.Drawing.Point(1140, 513)
        Me.btnExpSemEAN.Name = "btnExpSemEAN"
        Me.btnExpSemEAN.Size = New System.Drawing.Size(190, 23)
        Me.btnExpSemEAN.TabIndex = 181
        Me.btnExpSemEAN.Text = "Exp. Prod. ""Sem EAN Cadastrado"""
        Me.btnExpSemEAN.UseVisualStyleBackColor = True
        Me.btnExpSemEAN.Visible = False
        '
        'btnLimparAplicacao
        '
        Me.btnLimparAplicacao.Location = New System.Drawing.Point(705, 517)
        Me.btnLimparAplicacao.Name = "btnLimparAplicacao"
        Me.btnLimparAplicacao.Size = New System.Drawing.Size(269, 23)
        Me.btnLimparAplicacao.TabIndex = 180
        Me.btnLimparAplicacao.Text = "Limpar o Uso Item dos Itens Selecionados "
        Me.btnLimparAplicacao.UseVisualStyleBackColor = True
        '
        'btnAplicacao
        '
        Me.btnAplicacao.Location = New System.Drawing.Point(705, 492)
        Me.btnAplicacao.Name = "btnAplicacao"
        Me.btnAplicacao.Size = New System.Drawing.Size(269, 23)
        Me.btnAplicacao.TabIndex = 168
        Me.btnAplicacao.Text = "Informar Uso Item em lote para os Itens Selecionados "
        Me.btnAplicacao.UseVisualStyleBackColor = True
        '
        'pnlAplicacao
        '
        Me.pnlAplicacao.Controls.Add(Me.Label1)
        Me.pnlAplicacao.Controls.Add(Me.Label22)
        Me.pnlAplicacao.Controls.Add(Me.Label2)
        Me.pnlAplicacao.Controls.Add(Me.Label3)
        Me.pnlAplicacao.Controls.Add(Me.Label16)
        Me.pnlAplicacao.Controls.Add(Me.Label18)
        Me.pnlAplicacao.Controls.Add(Me.Label34)
        Me.pnlAplicacao.Controls.Add(Me.Label35)
        Me.pnlAplicacao.Location = New System.Drawing.Point(363, 488)
        Me.pnlAplicacao.Name = "pnlAplicacao"
        Me.pnlAplicacao.Size = New System.Drawing.Size(336, 56)
        Me.pnlAplicacao.TabIndex = 179
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(63, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(233, 13)
        Me.Label1.TabIndex = 167
        Me.Label1.Text = "7-Uso e Consumo Sem Cred. PIS/Cofins"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(222, 20)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(107, 13)
        Me.Label22.TabIndex = 166
        Me.Label22.Text = "6-Formulação Dir."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 165
        Me.Label2.Text = "Uso Item:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(63, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 156
        Me.Label3.Text = "1-Revenda"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(138, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(55, 13)
        Me.Label16.TabIndex = 164
        Me.Label16.Text = "5-Outros"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(138, 4)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(107, 13)
        Me.Label18.TabIndex = 160
        Me.Label18.Text = "2-Industrialização"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(65, 20)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(47, 13)
        Me.Label34.TabIndex = 163
        Me.Label34.Text = "4-Ativo"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(242, 4)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(87, 13)
        Me.Label35.TabIndex = 162
        Me.Label35.Text = "3-Uso e Cons."
        '
        'lblHelpConsultarCadastro
        '
        Me.lblHelpConsultarCadastro.AutoSize = True
        Me.lblHelpConsultarCadastro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelpConsultarCadastro.ForeColor = System.Drawing.Color.Blue
        Me.lblHelpConsultarCadastro.Location = New System.Drawing.Point(8, 524)
        Me.lblHelpConsultarCadastro.Name = "lblHelpConsultarCadastro"
        Me.lblHelpConsultarCadastro.Size = New System.Drawing.Size(354, 13)
        Me.lblHelpConsultarCadastro.TabIndex = 118
        Me.lblHelpConsultarCadastro.Text = "Double-Click na Coluna [Produto] para Consultar no Cadastro"
        '
        'btnVisualizarItensNF
        '
        Me.btnVisualizarItensNF.Image = My.Resources.Resources.PrintPreviewHS
        Me.btnVisualizarItensNF.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVisualizarItensNF.Location = New System.Drawing.Point(8, 492)
        Me.btnVisualizarItensNF.Name = "btnVisualizarItensNF"
        Me.btnVisualizarItensNF.Size = New System.Drawing.Size(204, 23)
        Me.btnVisualizarItensNF.TabIndex = 117
        Me.btnVisualizarItensNF.Text = "Visualizar Itens Nota Selecionada"
        Me.btnVisualizarItensNF.UseVisualStyleBackColor = True
        '
        'btnSalvarRelacionamento
        '
        Me.btnSalvarRelacionamento.Image = My.Resources.Resources.saveHS
        Me.btnSalvarRelacionamento.Location = New System.Drawing.Point(980, 501)
        Me.btnSalvarRelacionamento.Name = "btnSalvarRelacionamento"
        Me.btnSalvarRelacionamento.Size = New System.Drawing.Size(154, 23)
        Me.btnSalvarRelacionamento.TabIndex = 116
        Me.btnSalvarRelacionamento.Text = "Salvar Relacionamento"
        Me.btnSalvarRelacionamento.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvarRelacionamento.UseVisualStyleBackColor = True
        '
        'btnAtalho
        '
        Me.btnAtalho.Location = New System.Drawing.Point(1140, 487)
        Me.btnAtalho.Name = "btnAtalho"
        Me.btnAtalho.Size = New System.Drawing.Size(190, 23)
        Me.btnAtalho.TabIndex = 115
        Me.btnAtalho.Text = "Gerar Cad. Prod. pelo Doc. Saída"
        Me.btnAtalho.UseVisualStyleBackColor = True
        '
        'txtAte
        '
        Me.txtAte.Location = New System.Drawing.Point(677, 31)
        Me.txtAte.Mask = "00/00/0000"
        Me.txtAte.Name = "txtAte"
        Me.txtAte.Size = New System.Drawing.Size(72, 20)
        Me.txtAte.TabIndex = 128
        Me.txtAte.ValidatingType = GetType(Date)
        '
        'txtDe
        '
        Me.txtDe.Location = New System.Drawing.Point(569, 31)
        Me.txtDe.Mask = "00/00/0000"
        Me.txtDe.Name = "txtDe"
        Me.txtDe.Size = New System.Drawing.Size(72, 20)
        Me.txtDe.TabIndex = 127
        Me.txtDe.ValidatingType = GetType(Date)
        '
        'txtTicket
        '
        Me.txtTicket.Location = New System.Drawing.Point(934, 31)
        Me.txtTicket.Name = "txtTicket"
        Me.txtTicket.Size = New System.Drawing.Size(91, 20)
        Me.txtTicket.TabIndex = 113
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(838, 34)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(94, 13)
        Me.Label20.TabIndex = 129
        Me.Label20.Text = "Ticket Específico:"
        '
        'frmAppFilasTSped2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1354, 627)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.txtAte)
        Me.Controls.Add(Me.txtDe)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtTicket)
        Me.Controls.Add(Me.txtMinutos)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ts)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmAppFilasTSped2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Monitoramento Ticket TurboSped - Validação/Relacionamento Automático"
        Me.ts.ResumeLayout(False)
        Me.ts.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLOG.ResumeLayout(False)
        Me.grpLOG.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tabDashboard.ResumeLayout(False)
        Me.tabDashboard.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.pbxVermelho, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxVerde, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.pbxStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tabGRID.ResumeLayout(False)
        Me.tabGRID.PerformLayout()
        Me.pnlAplicacao.ResumeLayout(False)
        Me.pnlAplicacao.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

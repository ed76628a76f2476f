Partial Class frmImpExp
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnSair = New System.Windows.Forms.ToolStripButton()
        Me.SeparadorLblPlanilha = New System.Windows.Forms.ToolStripSeparator()
        Me.cmbImpExp = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmbCadastro = New System.Windows.Forms.ToolStripComboBox()
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.SeparadorPathPlanilha = New System.Windows.Forms.ToolStripSeparator()
        Me.lblPlanilha = New System.Windows.Forms.ToolStripLabel()
        Me.txtPathPlanilha = New System.Windows.Forms.ToolStripTextBox()
        Me.btnBrowse = New System.Windows.Forms.ToolStripButton()
        Me.SeparadorBtnValidar = New System.Windows.Forms.ToolStripSeparator()
        Me.btnOpcoes = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnValidar = New System.Windows.Forms.ToolStripButton()
        Me.SeparadorbtnImportar = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSalvarInconsitencia = New System.Windows.Forms.ToolStripButton()
        Me.btnImportar = New System.Windows.Forms.ToolStripButton()
        Me.btnValidarEfetivar = New System.Windows.Forms.ToolStripButton()
        Me.btnExportarCSV = New System.Windows.Forms.ToolStripButton()
        Me.btnExportar = New System.Windows.Forms.ToolStripButton()
        Me.btnMapearColunas = New System.Windows.Forms.ToolStripButton()
        Me.SeparadorIntegracao = New System.Windows.Forms.ToolStripSeparator()
        Me.btnIntegracao = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnLayoutUnitec = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnLayOutTotvs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnGLANDATA = New System.Windows.Forms.ToolStripMenuItem()
        Me.ofd = New System.Windows.Forms.OpenFileDialog()
        Me.grpNCM = New System.Windows.Forms.GroupBox()
        Me.cmbNCMItem = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbNCMCapitulo = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.sfd = New System.Windows.Forms.SaveFileDialog()
        Me.grpLetras = New System.Windows.Forms.GroupBox()
        Me.txtLikeFinal = New System.Windows.Forms.TextBox()
        Me.txtLikeInicio = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.lblUltimoRegistro = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.cmbCFOPDeFiltro = New System.Windows.Forms.ComboBox()
        Me.grpImpostos = New System.Windows.Forms.GroupBox()
        Me.chkFiltroImpostosSem = New System.Windows.Forms.CheckBox()
        Me.chkFiltroImpostosCom = New System.Windows.Forms.CheckBox()
        Me.lblContador = New System.Windows.Forms.Label()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.grpNCM.SuspendLayout()
        Me.grpLetras.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpImpostos.SuspendLayout()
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
        Me.DataGridView1.Location = New System.Drawing.Point(0, 105)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(1090, 500)
        Me.DataGridView1.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSair, Me.SeparadorLblPlanilha, Me.cmbImpExp, Me.ToolStripSeparator1, Me.cmbCadastro, Me.btnRefresh, Me.SeparadorPathPlanilha, Me.lblPlanilha, Me.txtPathPlanilha, Me.btnBrowse, Me.SeparadorBtnValidar, Me.btnOpcoes})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1092, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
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
        'SeparadorLblPlanilha
        '
        Me.SeparadorLblPlanilha.Name = "SeparadorLblPlanilha"
        Me.SeparadorLblPlanilha.Size = New System.Drawing.Size(6, 25)
        '
        'cmbImpExp
        '
        Me.cmbImpExp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbImpExp.Name = "cmbImpExp"
        Me.cmbImpExp.Size = New System.Drawing.Size(121, 25)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'cmbCadastro
        '
        Me.cmbCadastro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCadastro.Name = "cmbCadastro"
        Me.cmbCadastro.Size = New System.Drawing.Size(250, 25)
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
        'SeparadorPathPlanilha
        '
        Me.SeparadorPathPlanilha.Name = "SeparadorPathPlanilha"
        Me.SeparadorPathPlanilha.Size = New System.Drawing.Size(6, 25)
        '
        'lblPlanilha
        '
        Me.lblPlanilha.Name = "lblPlanilha"
        Me.lblPlanilha.Size = New System.Drawing.Size(169, 22)
        Me.lblPlanilha.Text = "Selecionar Planilha para Carga:"
        '
        'txtPathPlanilha
        '
        Me.txtPathPlanilha.Enabled = False
        Me.txtPathPlanilha.Name = "txtPathPlanilha"
        Me.txtPathPlanilha.Size = New System.Drawing.Size(350, 25)
        '
        'btnBrowse
        '
        Me.btnBrowse.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnBrowse.Image = My.Resources.Resources.openHS
        Me.btnBrowse.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(23, 22)
        Me.btnBrowse.Text = "ToolStripButton1"
        Me.btnBrowse.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnBrowse.ToolTipText = "Buscar Planilha Excel"
        '
        'SeparadorBtnValidar
        '
        Me.SeparadorBtnValidar.Name = "SeparadorBtnValidar"
        Me.SeparadorBtnValidar.Size = New System.Drawing.Size(6, 25)
        '
        'btnOpcoes
        '
        Me.btnOpcoes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnOpcoes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnValidar, Me.SeparadorbtnImportar, Me.btnSalvarInconsitencia, Me.btnImportar, Me.btnValidarEfetivar, Me.btnExportarCSV, Me.btnExportar, Me.btnMapearColunas, Me.SeparadorIntegracao, Me.btnIntegracao})
        Me.btnOpcoes.Image = My.Resources.Resources.OptionsHS
        Me.btnOpcoes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOpcoes.Name = "btnOpcoes"
        Me.btnOpcoes.Size = New System.Drawing.Size(29, 22)
        Me.btnOpcoes.Text = "Opções"
        '
        'btnValidar
        '
        Me.btnValidar.Image = My.Resources.Resources.CheckSpellingHS
        Me.btnValidar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnValidar.Name = "btnValidar"
        Me.btnValidar.Size = New System.Drawing.Size(132, 20)
        Me.btnValidar.Text = "Validar Informações"
        '
        'SeparadorbtnImportar
        '
        Me.SeparadorbtnImportar.Name = "SeparadorbtnImportar"
        Me.SeparadorbtnImportar.Size = New System.Drawing.Size(372, 6)
        '
        'btnSalvarInconsitencia
        '
        Me.btnSalvarInconsitencia.Image = My.Resources.Resources.WarningHS
        Me.btnSalvarInconsitencia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSalvarInconsitencia.Name = "btnSalvarInconsitencia"
        Me.btnSalvarInconsitencia.Size = New System.Drawing.Size(246, 20)
        Me.btnSalvarInconsitencia.Text = "Salvar GRID com Coluna de Consistências"
        '
        'btnImportar
        '
        Me.btnImportar.Image = My.Resources.Resources.ImportXMLHS
        Me.btnImportar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnImportar.Name = "btnImportar"
        Me.btnImportar.Size = New System.Drawing.Size(196, 20)
        Me.btnImportar.Text = "Importar Dados para o Database"
        '
        'btnValidarEfetivar
        '
        Me.btnValidarEfetivar.Image = My.Resources.Resources.ImportXMLHS
        Me.btnValidarEfetivar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnValidarEfetivar.Name = "btnValidarEfetivar"
        Me.btnValidarEfetivar.Size = New System.Drawing.Size(229, 20)
        Me.btnValidarEfetivar.Text = "Consistir e Efetivar no Banco de Dados"
        '
        'btnExportarCSV
        '
        Me.btnExportarCSV.Image = My.Resources.Resources.csv
        Me.btnExportarCSV.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnExportarCSV.Name = "btnExportarCSV"
        Me.btnExportarCSV.Size = New System.Drawing.Size(217, 20)
        Me.btnExportarCSV.Text = "Exportar Conteúdo da Grid para CSV"
        '
        'btnExportar
        '
        Me.btnExportar.Image = My.Resources.Resources.excel
        Me.btnExportar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnExportar.Name = "btnExportar"
        Me.btnExportar.Size = New System.Drawing.Size(315, 20)
        Me.btnExportar.Text = "Exportar Conteúdo da Grid para a Planilha Específicada"
        '
        'btnMapearColunas
        '
        Me.btnMapearColunas.Image = My.Resources.Resources.EditInformationHS
        Me.btnMapearColunas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnMapearColunas.Name = "btnMapearColunas"
        Me.btnMapearColunas.Size = New System.Drawing.Size(232, 20)
        Me.btnMapearColunas.Text = "Mapear as Colunas Visiveis para a GRID"
        '
        'SeparadorIntegracao
        '
        Me.SeparadorIntegracao.Name = "SeparadorIntegracao"
        Me.SeparadorIntegracao.Size = New System.Drawing.Size(372, 6)
        '
        'btnIntegracao
        '
        Me.btnIntegracao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnLayoutUnitec, Me.ToolStripMenuItem1, Me.btnLayOutTotvs, Me.ToolStripSeparator2, Me.btnGLANDATA})
        Me.btnIntegracao.Name = "btnIntegracao"
        Me.btnIntegracao.Size = New System.Drawing.Size(375, 22)
        Me.btnIntegracao.Text = "Exportação Sistemas Específicos"
        '
        'btnLayoutUnitec
        '
        Me.btnLayoutUnitec.Image = My.Resources.Resources.TextboxHS
        Me.btnLayoutUnitec.Name = "btnLayoutUnitec"
        Me.btnLayoutUnitec.Size = New System.Drawing.Size(259, 22)
        Me.btnLayoutUnitec.Text = "Layout Unitec"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(256, 6)
        '
        'btnLayOutTotvs
        '
        Me.btnLayOutTotvs.Image = My.Resources.Resources.excel
        Me.btnLayOutTotvs.Name = "btnLayOutTotvs"
        Me.btnLayOutTotvs.Size = New System.Drawing.Size(259, 22)
        Me.btnLayOutTotvs.Text = "TOTVS (SB1-Cadastro de Produtos)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(256, 6)
        '
        'btnGLANDATA
        '
        Me.btnGLANDATA.Image = My.Resources.Resources.TextboxHS
        Me.btnGLANDATA.Name = "btnGLANDATA"
        Me.btnGLANDATA.Size = New System.Drawing.Size(259, 22)
        Me.btnGLANDATA.Text = "GLANDATA"
        '
        'ofd
        '
        Me.ofd.FileName = "OpenFileDialog1"
        '
        'grpNCM
        '
        Me.grpNCM.Controls.Add(Me.cmbNCMItem)
        Me.grpNCM.Controls.Add(Me.Label3)
        Me.grpNCM.Controls.Add(Me.cmbNCMCapitulo)
        Me.grpNCM.Controls.Add(Me.Label7)
        Me.grpNCM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpNCM.Location = New System.Drawing.Point(0, 33)
        Me.grpNCM.Name = "grpNCM"
        Me.grpNCM.Size = New System.Drawing.Size(606, 66)
        Me.grpNCM.TabIndex = 85
        Me.grpNCM.TabStop = False
        Me.grpNCM.Text = "Filtrar por NCM"
        '
        'cmbNCMItem
        '
        Me.cmbNCMItem.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbNCMItem.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbNCMItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNCMItem.FormattingEnabled = True
        Me.cmbNCMItem.Location = New System.Drawing.Point(59, 39)
        Me.cmbNCMItem.Name = "cmbNCMItem"
        Me.cmbNCMItem.Size = New System.Drawing.Size(536, 21)
        Me.cmbNCMItem.TabIndex = 76
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(26, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 75
        Me.Label3.Text = "Item:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbNCMCapitulo
        '
        Me.cmbNCMCapitulo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbNCMCapitulo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbNCMCapitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNCMCapitulo.FormattingEnabled = True
        Me.cmbNCMCapitulo.Location = New System.Drawing.Point(59, 17)
        Me.cmbNCMCapitulo.Name = "cmbNCMCapitulo"
        Me.cmbNCMCapitulo.Size = New System.Drawing.Size(536, 21)
        Me.cmbNCMCapitulo.TabIndex = 74
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 13)
        Me.Label7.TabIndex = 59
        Me.Label7.Text = "Capítulo:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpLetras
        '
        Me.grpLetras.Controls.Add(Me.txtLikeFinal)
        Me.grpLetras.Controls.Add(Me.txtLikeInicio)
        Me.grpLetras.Controls.Add(Me.Label1)
        Me.grpLetras.Controls.Add(Me.Label2)
        Me.grpLetras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpLetras.Location = New System.Drawing.Point(612, 33)
        Me.grpLetras.Name = "grpLetras"
        Me.grpLetras.Size = New System.Drawing.Size(313, 66)
        Me.grpLetras.TabIndex = 86
        Me.grpLetras.TabStop = False
        Me.grpLetras.Text = "Filtrar por Parte/Letra Nome"
        '
        'txtLikeFinal
        '
        Me.txtLikeFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLikeFinal.Location = New System.Drawing.Point(133, 39)
        Me.txtLikeFinal.MaxLength = 30
        Me.txtLikeFinal.Name = "txtLikeFinal"
        Me.txtLikeFinal.Size = New System.Drawing.Size(175, 20)
        Me.txtLikeFinal.TabIndex = 77
        '
        'txtLikeInicio
        '
        Me.txtLikeInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLikeInicio.Location = New System.Drawing.Point(132, 17)
        Me.txtLikeInicio.MaxLength = 30
        Me.txtLikeInicio.Name = "txtLikeInicio"
        Me.txtLikeInicio.Size = New System.Drawing.Size(176, 20)
        Me.txtLikeInicio.TabIndex = 76
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 13)
        Me.Label1.TabIndex = 75
        Me.Label1.Text = "Parte Nome/Letra - Final:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(129, 13)
        Me.Label2.TabIndex = 59
        Me.Label2.Text = "Parte Nome/Letra - Inicio:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProgressBar1, Me.lblUltimoRegistro})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 611)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1092, 22)
        Me.StatusStrip1.TabIndex = 87
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(250, 16)
        '
        'lblUltimoRegistro
        '
        Me.lblUltimoRegistro.Name = "lblUltimoRegistro"
        Me.lblUltimoRegistro.Size = New System.Drawing.Size(99, 17)
        Me.lblUltimoRegistro.Text = "lblUltimoRegistro"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DataGridView2)
        Me.GroupBox1.Controls.Add(Me.cmbCFOPDeFiltro)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(204, 283)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(292, 85)
        Me.GroupBox1.TabIndex = 88
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Invisiveis"
        Me.GroupBox1.Visible = False
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToOrderColumns = True
        Me.DataGridView2.AllowUserToResizeColumns = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(72, 19)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.Size = New System.Drawing.Size(205, 52)
        Me.DataGridView2.TabIndex = 89
        '
        'cmbCFOPDeFiltro
        '
        Me.cmbCFOPDeFiltro.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbCFOPDeFiltro.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCFOPDeFiltro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCFOPDeFiltro.FormattingEnabled = True
        Me.cmbCFOPDeFiltro.Location = New System.Drawing.Point(16, 19)
        Me.cmbCFOPDeFiltro.Name = "cmbCFOPDeFiltro"
        Me.cmbCFOPDeFiltro.Size = New System.Drawing.Size(38, 21)
        Me.cmbCFOPDeFiltro.TabIndex = 74
        '
        'grpImpostos
        '
        Me.grpImpostos.Controls.Add(Me.chkFiltroImpostosSem)
        Me.grpImpostos.Controls.Add(Me.chkFiltroImpostosCom)
        Me.grpImpostos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpImpostos.Location = New System.Drawing.Point(931, 33)
        Me.grpImpostos.Name = "grpImpostos"
        Me.grpImpostos.Size = New System.Drawing.Size(154, 66)
        Me.grpImpostos.TabIndex = 89
        Me.grpImpostos.TabStop = False
        Me.grpImpostos.Text = "Filtro Impostos Produto"
        '
        'chkFiltroImpostosSem
        '
        Me.chkFiltroImpostosSem.AutoSize = True
        Me.chkFiltroImpostosSem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFiltroImpostosSem.Location = New System.Drawing.Point(7, 41)
        Me.chkFiltroImpostosSem.Name = "chkFiltroImpostosSem"
        Me.chkFiltroImpostosSem.Size = New System.Drawing.Size(137, 17)
        Me.chkFiltroImpostosSem.TabIndex = 1
        Me.chkFiltroImpostosSem.Text = "Produtos Sem Impostos"
        Me.chkFiltroImpostosSem.UseVisualStyleBackColor = True
        '
        'chkFiltroImpostosCom
        '
        Me.chkFiltroImpostosCom.AutoSize = True
        Me.chkFiltroImpostosCom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFiltroImpostosCom.Location = New System.Drawing.Point(7, 19)
        Me.chkFiltroImpostosCom.Name = "chkFiltroImpostosCom"
        Me.chkFiltroImpostosCom.Size = New System.Drawing.Size(137, 17)
        Me.chkFiltroImpostosCom.TabIndex = 0
        Me.chkFiltroImpostosCom.Text = "Produtos Com Impostos"
        Me.chkFiltroImpostosCom.UseVisualStyleBackColor = True
        '
        'lblContador
        '
        Me.lblContador.AutoSize = True
        Me.lblContador.Location = New System.Drawing.Point(986, 616)
        Me.lblContador.Name = "lblContador"
        Me.lblContador.Size = New System.Drawing.Size(89, 13)
        Me.lblContador.TabIndex = 90
        Me.lblContador.Text = "XXXXXXX linhas."
        Me.lblContador.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmImpExp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1092, 633)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblContador)
        Me.Controls.Add(Me.grpImpostos)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.grpLetras)
        Me.Controls.Add(Me.grpNCM)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.DataGridView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImpExp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "(SPED) - Importação / Expotação de Cadastros"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.grpNCM.ResumeLayout(False)
        Me.grpNCM.PerformLayout()
        Me.grpLetras.ResumeLayout(False)
        Me.grpLetras.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpImpostos.ResumeLayout(False)
        Me.grpImpostos.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

Partial Class frmSincro
    Inherits System.Windows.Forms.Form

    'NOTA: A procedure a seguir é exigida pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnSair = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnExecutar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.lblProgressBar = New System.Windows.Forms.ToolStripLabel()
        Me.grpPublicas = New System.Windows.Forms.GroupBox()
        Me.CkSincPlanilha = New System.Windows.Forms.CheckBox()
        Me.CkSemImpostos = New System.Windows.Forms.CheckBox()
        Me.optFeriados = New System.Windows.Forms.RadioButton()
        Me.optImpostos = New System.Windows.Forms.RadioButton()
        Me.chkFLVDel = New System.Windows.Forms.CheckBox()
        Me.optFLV = New System.Windows.Forms.RadioButton()
        Me.optPlanoContasReferencial = New System.Windows.Forms.RadioButton()
        Me.optObservacoes = New System.Windows.Forms.RadioButton()
        Me.optRegrasDePara = New System.Windows.Forms.RadioButton()
        Me.grpTORROREXSpedSinc = New System.Windows.Forms.GroupBox()
        Me.lblflagTORROREXSpedSincUltimoUsuario = New System.Windows.Forms.Label()
        Me.lblflagTORROREXSpedSincUltimaDataHora = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnDesativar = New System.Windows.Forms.Button()
        Me.btnAtivar = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pbxStatus = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pbxVerde = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pbxVermelho = New System.Windows.Forms.PictureBox()
        Me.pbxAmarelo = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtProduto = New System.Windows.Forms.TextBox()
        Me.optParticipantes = New System.Windows.Forms.RadioButton()
        Me.txtCaixaEntradaBaseRelaciona = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkSefaz = New System.Windows.Forms.CheckBox()
        Me.optProduto = New System.Windows.Forms.RadioButton()
        Me.chkFederal = New System.Windows.Forms.CheckBox()
        Me.optProdutoEmitente = New System.Windows.Forms.RadioButton()
        Me.optNCM = New System.Windows.Forms.RadioButton()
        Me.optCFOP = New System.Windows.Forms.RadioButton()
        Me.optGeneroItens = New System.Windows.Forms.RadioButton()
        Me.fbd = New System.Windows.Forms.FolderBrowserDialog()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.grpPublicas.SuspendLayout()
        Me.grpTORROREXSpedSinc.SuspendLayout()
        CType(Me.pbxStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxVerde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxVermelho, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxAmarelo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'ToolStrip1
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSair, Me.ToolStripSeparator3, Me.btnExecutar, Me.ToolStripSeparator1, Me.ProgressBar, Me.lblProgressBar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(716, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        'btnSair
        Me.btnSair.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSair.Image = Global.MideFen.My.Resources.Resources.sair
        Me.btnSair.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(23, 22)
        Me.btnSair.Text = "ToolStripButton4"
        Me.btnSair.ToolTipText = "Sair Fechando a Tela"
        'ToolStripSeparator3
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        'btnExecutar
        Me.btnExecutar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnExecutar.Image = Global.MideFen.My.Resources.Resources.DoubleRightArrowHS
        Me.btnExecutar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnExecutar.Name = "btnExecutar"
        Me.btnExecutar.Size = New System.Drawing.Size(23, 22)
        Me.btnExecutar.Text = "ToolStripButton1"
        Me.btnExecutar.ToolTipText = "Executar a Opção Selecionada"
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        'ProgressBar
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(260, 22)
        'lblProgressBar
        Me.lblProgressBar.Name = "lblProgressBar"
        Me.lblProgressBar.Size = New System.Drawing.Size(96, 22)
        Me.lblProgressBar.Text = "9999999/9999999"
        'grpPublicas
        Me.grpPublicas.Controls.Add(Me.CkSincPlanilha)
        Me.grpPublicas.Controls.Add(Me.CkSemImpostos)
        Me.grpPublicas.Controls.Add(Me.optFeriados)
        Me.grpPublicas.Controls.Add(Me.optImpostos)
        Me.grpPublicas.Controls.Add(Me.chkFLVDel)
        Me.grpPublicas.Controls.Add(Me.optFLV)
        Me.grpPublicas.Controls.Add(Me.optPlanoContasReferencial)
        Me.grpPublicas.Controls.Add(Me.optObservacoes)
        Me.grpPublicas.Controls.Add(Me.optRegrasDePara)
        Me.grpPublicas.Controls.Add(Me.grpTORROREXSpedSinc)
        Me.grpPublicas.Controls.Add(Me.Label3)
        Me.grpPublicas.Controls.Add(Me.txtProduto)
        Me.grpPublicas.Controls.Add(Me.optParticipantes)
        Me.grpPublicas.Controls.Add(Me.txtCaixaEntradaBaseRelaciona)
        Me.grpPublicas.Controls.Add(Me.Label1)
        Me.grpPublicas.Controls.Add(Me.chkSefaz)
        Me.grpPublicas.Controls.Add(Me.optProduto)
        Me.grpPublicas.Controls.Add(Me.chkFederal)
        Me.grpPublicas.Controls.Add(Me.optProdutoEmitente)
        Me.grpPublicas.Controls.Add(Me.optNCM)
        Me.grpPublicas.Controls.Add(Me.optCFOP)
        Me.grpPublicas.Controls.Add(Me.optGeneroItens)
        Me.grpPublicas.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPublicas.Location = New System.Drawing.Point(12, 40)
        Me.grpPublicas.Name = "grpPublicas"
        Me.grpPublicas.Size = New System.Drawing.Size(693, 380)
        Me.grpPublicas.TabIndex = 2
        Me.grpPublicas.TabStop = False
        Me.grpPublicas.Text = "Somente na Base SPED Selecionada"
        'CkSincPlanilha
        Me.CkSincPlanilha.AutoSize = True
        Me.CkSincPlanilha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkSincPlanilha.Location = New System.Drawing.Point(566, 132)
        Me.CkSincPlanilha.Name = "CkSincPlanilha"
        Me.CkSincPlanilha.Size = New System.Drawing.Size(118, 17)
        Me.CkSincPlanilha.TabIndex = 125
        Me.CkSincPlanilha.Text = "Sinc. Prod. Planilha"
        Me.CkSincPlanilha.UseVisualStyleBackColor = True
        'CkSemImpostos
        Me.CkSemImpostos.AutoSize = True
        Me.CkSemImpostos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkSemImpostos.Location = New System.Drawing.Point(566, 152)
        Me.CkSemImpostos.Name = "CkSemImpostos"
        Me.CkSemImpostos.Size = New System.Drawing.Size(120, 17)
        Me.CkSemImpostos.TabIndex = 124
        Me.CkSemImpostos.Text = "Prod. Sem Impostos"
        Me.CkSemImpostos.UseVisualStyleBackColor = True
        'optFeriados
        Me.optFeriados.AutoSize = True
        Me.optFeriados.Location = New System.Drawing.Point(20, 293)
        Me.optFeriados.Name = "optFeriados"
        Me.optFeriados.Size = New System.Drawing.Size(181, 21)
        Me.optFeriados.TabIndex = 123
        Me.optFeriados.Text = "Cadastro de Feriados (*)"
        Me.optFeriados.UseVisualStyleBackColor = True
        'optImpostos
        Me.optImpostos.AutoSize = True
        Me.optImpostos.Location = New System.Drawing.Point(20, 85)
        Me.optImpostos.Name = "optImpostos"
        Me.optImpostos.Size = New System.Drawing.Size(666, 21)
        Me.optImpostos.TabIndex = 108
        Me.optImpostos.Text = "Tributação dos Produtos pelo Código Referencial de Impostos ( Matriz Impostos -> C" & _
            "aixa de Entrada )"
        Me.optImpostos.UseVisualStyleBackColor = True
        'chkFLVDel
        Me.chkFLVDel.AutoSize = True
        Me.chkFLVDel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFLVDel.Location = New System.Drawing.Point(149, 277)
        Me.chkFLVDel.Name = "chkFLVDel"
        Me.chkFLVDel.Size = New System.Drawing.Size(167, 17)
        Me.chkFLVDel.TabIndex = 122
        Me.chkFLVDel.Text = "Excluir Todos Exclusivamente"
        Me.chkFLVDel.UseVisualStyleBackColor = True
        'optFLV
        Me.optFLV.AutoSize = True
        Me.optFLV.Location = New System.Drawing.Point(20, 273)
        Me.optFLV.Name = "optFLV"
        Me.optFLV.Size = New System.Drawing.Size(123, 21)
        Me.optFLV.TabIndex = 121
        Me.optFLV.Text = "CBs IT WORKS"
        Me.optFLV.UseVisualStyleBackColor = True
        'optPlanoContasReferencial
        Me.optPlanoContasReferencial.AutoSize = True
        Me.optPlanoContasReferencial.Location = New System.Drawing.Point(20, 253)
        Me.optPlanoContasReferencial.Name = "optPlanoContasReferencial"
        Me.optPlanoContasReferencial.Size = New System.Drawing.Size(306, 21)
        Me.optPlanoContasReferencial.TabIndex = 120
        Me.optPlanoContasReferencial.Text = "Cadastro de Plano de Contas Referencial (*)"
        Me.optPlanoContasReferencial.UseVisualStyleBackColor = True
        'optObservacoes
        Me.optObservacoes.AutoSize = True
        Me.optObservacoes.Location = New System.Drawing.Point(20, 233)
        Me.optObservacoes.Name = "optObservacoes"
        Me.optObservacoes.Size = New System.Drawing.Size(244, 21)
        Me.optObservacoes.TabIndex = 119
        Me.optObservacoes.Text = "Observações para o registro C195"
        Me.optObservacoes.UseVisualStyleBackColor = True
        'optRegrasDePara
        Me.optRegrasDePara.AutoSize = True
        Me.optRegrasDePara.Location = New System.Drawing.Point(20, 213)
        Me.optRegrasDePara.Name = "optRegrasDePara"
        Me.optRegrasDePara.Size = New System.Drawing.Size(340, 21)
        Me.optRegrasDePara.TabIndex = 118
        Me.optRegrasDePara.Text = "Regras Fiscais De-Para (PIS/COFINS, IPI, SEFAZ)"
        Me.optRegrasDePara.UseVisualStyleBackColor = True
        'grpTORROREXSpedSinc
        Me.grpTORROREXSpedSinc.Controls.Add(Me.lblflagTORROREXSpedSincUltimoUsuario)
        Me.grpTORROREXSpedSinc.Controls.Add(Me.lblflagTORROREXSpedSincUltimaDataHora)
        Me.grpTORROREXSpedSinc.Controls.Add(Me.Label8)
        Me.grpTORROREXSpedSinc.Controls.Add(Me.Label2)
        Me.grpTORROREXSpedSinc.Controls.Add(Me.btnRefresh)
        Me.grpTORROREXSpedSinc.Controls.Add(Me.btnDesativar)
        Me.grpTORROREXSpedSinc.Controls.Add(Me.btnAtivar)
        Me.grpTORROREXSpedSinc.Controls.Add(Me.Label7)
        Me.grpTORROREXSpedSinc.Controls.Add(Me.pbxStatus)
        Me.grpTORROREXSpedSinc.Controls.Add(Me.Label6)
        Me.grpTORROREXSpedSinc.Controls.Add(Me.pbxVerde)
        Me.grpTORROREXSpedSinc.Controls.Add(Me.Label5)
        Me.grpTORROREXSpedSinc.Controls.Add(Me.Label4)
        Me.grpTORROREXSpedSinc.Controls.Add(Me.pbxVermelho)
        Me.grpTORROREXSpedSinc.Controls.Add(Me.pbxAmarelo)
        Me.grpTORROREXSpedSinc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTORROREXSpedSinc.Location = New System.Drawing.Point(376, 178)
        Me.grpTORROREXSpedSinc.Name = "grpTORROREXSpedSinc"
        Me.grpTORROREXSpedSinc.Size = New System.Drawing.Size(298, 167)
        Me.grpTORROREXSpedSinc.TabIndex = 117
        Me.grpTORROREXSpedSinc.TabStop = False
        Me.grpTORROREXSpedSinc.Text = "Comando TORROREXSpedSinc"
        'lblflagTORROREXSpedSincUltimoUsuario
        Me.lblflagTORROREXSpedSincUltimoUsuario.AutoSize = True
        Me.lblflagTORROREXSpedSincUltimoUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblflagTORROREXSpedSincUltimoUsuario.Location = New System.Drawing.Point(120, 139)
        Me.lblflagTORROREXSpedSincUltimoUsuario.Name = "lblflagTORROREXSpedSincUltimoUsuario"
        Me.lblflagTORROREXSpedSincUltimoUsuario.Size = New System.Drawing.Size(167, 13)
        Me.lblflagTORROREXSpedSincUltimoUsuario.TabIndex = 126
        Me.lblflagTORROREXSpedSincUltimoUsuario.Text = "lblflagTORROREXSpedSincUltimoUsuario"
        'lblflagTORROREXSpedSincUltimaDataHora
        Me.lblflagTORROREXSpedSincUltimaDataHora.AutoSize = True
        Me.lblflagTORROREXSpedSincUltimaDataHora.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblflagTORROREXSpedSincUltimaDataHora.Location = New System.Drawing.Point(120, 124)
        Me.lblflagTORROREXSpedSincUltimaDataHora.Name = "lblflagTORROREXSpedSincUltimaDataHora"
        Me.lblflagTORROREXSpedSincUltimaDataHora.Size = New System.Drawing.Size(177, 13)
        Me.lblflagTORROREXSpedSincUltimaDataHora.TabIndex = 125
        Me.lblflagTORROREXSpedSincUltimaDataHora.Text = "lblflagTORROREXSpedSincUltimaDataHora"
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(10, 139)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(104, 13)
        Me.Label8.TabIndex = 124
        Me.Label8.Text = "Usuário Útima Ação:"
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 124)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 123
        Me.Label2.Text = "Última Ação:"
        'btnRefresh
        Me.btnRefresh.Location = New System.Drawing.Point(12, 89)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(70, 23)
        Me.btnRefresh.TabIndex = 122
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.UseVisualStyleBackColor = True
        'btnDesativar
        Me.btnDesativar.Location = New System.Drawing.Point(210, 89)
        Me.btnDesativar.Name = "btnDesativar"
        Me.btnDesativar.Size = New System.Drawing.Size(70, 23)
        Me.btnDesativar.TabIndex = 121
        Me.btnDesativar.Text = "Desativar"
        Me.btnDesativar.UseVisualStyleBackColor = True
        'btnAtivar
        Me.btnAtivar.Location = New System.Drawing.Point(112, 89)
        Me.btnAtivar.Name = "btnAtivar"
        Me.btnAtivar.Size = New System.Drawing.Size(70, 23)
        Me.btnAtivar.TabIndex = 120
        Me.btnAtivar.Text = "Ativar"
        Me.btnAtivar.UseVisualStyleBackColor = True
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(23, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 13)
        Me.Label7.TabIndex = 119
        Me.Label7.Text = "Status Atual"
        'pbxStatus
        Me.pbxStatus.Image = Global.MideFen.My.Resources.Resources.ico_ball_green
        Me.pbxStatus.Location = New System.Drawing.Point(40, 41)
        Me.pbxStatus.Name = "pbxStatus"
        Me.pbxStatus.Size = New System.Drawing.Size(37, 31)
        Me.pbxStatus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxStatus.TabIndex = 118
        Me.pbxStatus.TabStop = False
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(130, 59)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 13)
        Me.Label6.TabIndex = 117
        Me.Label6.Text = "Ativo e habilitado"
        'pbxVerde
        Me.pbxVerde.Image = Global.MideFen.My.Resources.Resources.ico_ball_green
        Me.pbxVerde.Location = New System.Drawing.Point(108, 58)
        Me.pbxVerde.Name = "pbxVerde"
        Me.pbxVerde.Size = New System.Drawing.Size(16, 14)
        Me.pbxVerde.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxVerde.TabIndex = 116
        Me.pbxVerde.TabStop = False
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(130, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 13)
        Me.Label5.TabIndex = 115
        Me.Label5.Text = "Parada Confirmada"
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(130, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 13)
        Me.Label4.TabIndex = 114
        Me.Label4.Text = "Aguardando resposta"
        'pbxVermelho
        Me.pbxVermelho.Image = Global.MideFen.My.Resources.Resources.ico_ball_red
        Me.pbxVermelho.Location = New System.Drawing.Point(108, 25)
        Me.pbxVermelho.Name = "pbxVermelho"
        Me.pbxVermelho.Size = New System.Drawing.Size(16, 14)
        Me.pbxVermelho.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxVermelho.TabIndex = 25
        Me.pbxVermelho.TabStop = False
        'pbxAmarelo
        Me.pbxAmarelo.Image = Global.MideFen.My.Resources.Resources.ico_ball_yel
        Me.pbxAmarelo.Location = New System.Drawing.Point(108, 41)
        Me.pbxAmarelo.Name = "pbxAmarelo"
        Me.pbxAmarelo.Size = New System.Drawing.Size(16, 14)
        Me.pbxAmarelo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxAmarelo.TabIndex = 24
        Me.pbxAmarelo.TabStop = False
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(149, 110)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(494, 13)
        Me.Label3.TabIndex = 116
        Me.Label3.Text = "Apenas Produto Específico, ou Uma lista separados por virgula) ou Uma data especi" & _
            "fica (dd/mm/aaaa)"
        'txtProduto
        Me.txtProduto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProduto.Location = New System.Drawing.Point(149, 130)
        Me.txtProduto.MaxLength = 0
        Me.txtProduto.Name = "txtProduto"
        Me.txtProduto.Size = New System.Drawing.Size(409, 20)
        Me.txtProduto.TabIndex = 115
        Me.txtProduto.TabStop = False
        'optParticipantes
        Me.optParticipantes.AutoSize = True
        Me.optParticipantes.Location = New System.Drawing.Point(20, 153)
        Me.optParticipantes.Name = "optParticipantes"
        Me.optParticipantes.Size = New System.Drawing.Size(208, 21)
        Me.optParticipantes.TabIndex = 114
        Me.optParticipantes.Text = "Cadastro de Participantes (*)"
        Me.optParticipantes.UseVisualStyleBackColor = True
        'txtCaixaEntradaBaseRelaciona
        Me.txtCaixaEntradaBaseRelaciona.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCaixaEntradaBaseRelaciona.Location = New System.Drawing.Point(158, 354)
        Me.txtCaixaEntradaBaseRelaciona.MaxLength = 14
        Me.txtCaixaEntradaBaseRelaciona.Name = "txtCaixaEntradaBaseRelaciona"
        Me.txtCaixaEntradaBaseRelaciona.Size = New System.Drawing.Size(96, 20)
        Me.txtCaixaEntradaBaseRelaciona.TabIndex = 112
        Me.txtCaixaEntradaBaseRelaciona.TabStop = False
        Me.txtCaixaEntradaBaseRelaciona.Text = "99999999999999"
        'Label1
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(17, 326)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(353, 39)
        Me.Label1.TabIndex = 112
        Me.Label1.Text = "(*) Quando opção disponível, será executada primeiramente para a base SPED Selecio" & _
            "nada e depois, automaticamente para toda as Caixas de Entradas Referenciadas com:"
        'chkSefaz
        Me.chkSefaz.AutoSize = True
        Me.chkSefaz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSefaz.Location = New System.Drawing.Point(36, 130)
        Me.chkSefaz.Name = "chkSefaz"
        Me.chkSefaz.Size = New System.Drawing.Size(101, 17)
        Me.chkSefaz.TabIndex = 110
        Me.chkSefaz.Text = "Tributos SEFAZ"
        Me.chkSefaz.UseVisualStyleBackColor = True
        'optProduto
        Me.optProduto.AutoSize = True
        Me.optProduto.Location = New System.Drawing.Point(20, 193)
        Me.optProduto.Name = "optProduto"
        Me.optProduto.Size = New System.Drawing.Size(183, 21)
        Me.optProduto.TabIndex = 111
        Me.optProduto.Text = "Cadastro de Produtos (*)"
        Me.optProduto.UseVisualStyleBackColor = True
        'chkFederal
        Me.chkFederal.AutoSize = True
        Me.chkFederal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFederal.Location = New System.Drawing.Point(36, 110)
        Me.chkFederal.Name = "chkFederal"
        Me.chkFederal.Size = New System.Drawing.Size(107, 17)
        Me.chkFederal.TabIndex = 109
        Me.chkFederal.Text = "Tributos Federais"
        Me.chkFederal.UseVisualStyleBackColor = True
        'optProdutoEmitente
        Me.optProdutoEmitente.AutoSize = True
        Me.optProdutoEmitente.Location = New System.Drawing.Point(20, 173)
        Me.optProdutoEmitente.Name = "optProdutoEmitente"
        Me.optProdutoEmitente.Size = New System.Drawing.Size(284, 21)
        Me.optProdutoEmitente.TabIndex = 10
        Me.optProdutoEmitente.Text = "Relacionamento Produtos x Emitentes (*)"
        Me.optProdutoEmitente.UseVisualStyleBackColor = True
        'optNCM
        Me.optNCM.AutoSize = True
        Me.optNCM.Location = New System.Drawing.Point(20, 20)
        Me.optNCM.Name = "optNCM"
        Me.optNCM.Size = New System.Drawing.Size(191, 21)
        Me.optNCM.TabIndex = 6
        Me.optNCM.Text = "Capítulos/Itens do NCM (*)"
        Me.optNCM.UseVisualStyleBackColor = True
        'optCFOP
        Me.optCFOP.AutoSize = True
        Me.optCFOP.Location = New System.Drawing.Point(20, 60)
        Me.optCFOP.Name = "optCFOP"
        Me.optCFOP.Size = New System.Drawing.Size(198, 21)
        Me.optCFOP.TabIndex = 9
        Me.optCFOP.Text = "Regras CST (Emissor NFE)"
        Me.optCFOP.UseVisualStyleBackColor = True
        'optGeneroItens
        Me.optGeneroItens.AutoSize = True
        Me.optGeneroItens.Location = New System.Drawing.Point(20, 40)
        Me.optGeneroItens.Name = "optGeneroItens"
        Me.optGeneroItens.Size = New System.Drawing.Size(128, 21)
        Me.optGeneroItens.TabIndex = 1
        Me.optGeneroItens.Text = "Gênero de Itens"
        Me.optGeneroItens.UseVisualStyleBackColor = True
        'lblStatus
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(12, 423)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(100, 13)
        Me.lblStatus.TabIndex = 4
        Me.lblStatus.Text = "Status: lblStatus"
        'frmSincro
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(716, 445)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.grpPublicas)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSincro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Sincronização de Tabelas"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.grpPublicas.ResumeLayout(False)
        Me.grpPublicas.PerformLayout()
        Me.grpTORROREXSpedSinc.ResumeLayout(False)
        Me.grpTORROREXSpedSinc.PerformLayout()
        CType(Me.pbxStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxVerde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxVermelho, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxAmarelo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

Partial Class frmRFDMonitorValidacaoNova
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnExecutar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents optCaptcha As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents WebBrowser2 As System.Windows.Forms.WebBrowser
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabClassificacao As System.Windows.Forms.TabPage
    Friend WithEvents txtDataEntradaSaidaApuracao As System.Windows.Forms.MaskedTextBox
    Friend WithEvents dtPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents cmbEfetivado As System.Windows.Forms.ComboBox
    Friend WithEvents pnlStatusDownload As System.Windows.Forms.Panel
    Friend WithEvents lblStatusDownload As System.Windows.Forms.Label
    Friend WithEvents lblDataHoraConsultaNFe As System.Windows.Forms.Label
    Friend WithEvents lblVermelho2 As System.Windows.Forms.Label
    Friend WithEvents lblVermelho As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents btnAssumirPLUEfetivado As System.Windows.Forms.Button
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents btnVisualizarLOGRelacionamento As System.Windows.Forms.Button
    Friend WithEvents chkEmitenteSNac As System.Windows.Forms.CheckBox
    Friend WithEvents grpFiltroProduto As System.Windows.Forms.GroupBox
    Friend WithEvents chkFiltroDesc As System.Windows.Forms.CheckBox
    Friend WithEvents chkFiltroNCM As System.Windows.Forms.CheckBox
    Friend WithEvents chkFiltroEAN As System.Windows.Forms.CheckBox
    Friend WithEvents btnPesqProduto As System.Windows.Forms.Button
    Friend WithEvents txtFiltroDesc As System.Windows.Forms.TextBox
    Friend WithEvents txtUltimoSequencial As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtNumero As System.Windows.Forms.TextBox
    Friend WithEvents txtSerie As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnSalvaClassificacao As System.Windows.Forms.Button
    Friend WithEvents DataGridItens As System.Windows.Forms.DataGridView
    Friend WithEvents tabDocReferenciado As System.Windows.Forms.TabPage
    Friend WithEvents btnCalcularGNRE As System.Windows.Forms.Button

    Friend WithEvents txtCNPJCPFEmitente As System.Windows.Forms.TextBox
    Friend WithEvents txtDataEntradaSaida As System.Windows.Forms.MaskedTextBox
    Friend WithEvents fbd As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents chkSalvarXML As System.Windows.Forms.CheckBox
    Friend WithEvents lblPathSalvarXML As System.Windows.Forms.Label
    Friend WithEvents chkFiltroEANTrib As System.Windows.Forms.CheckBox
    Friend WithEvents txtChaveAcessoNFE As System.Windows.Forms.TextBox
    Friend WithEvents cmbModalidade As System.Windows.Forms.ComboBox
    Friend WithEvents lblValorTotal As System.Windows.Forms.Label
    Friend WithEvents txtValorTotal As System.Windows.Forms.TextBox
    Friend WithEvents lblVermelho3 As System.Windows.Forms.Label
    Friend WithEvents lblDataApuracao As System.Windows.Forms.Label
    Friend WithEvents txtMensagemResposta As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtChaveAcessoNFE = New System.Windows.Forms.TextBox
        Me.cmbModalidade = New System.Windows.Forms.ComboBox
        Me.btnSalvaClassificacao = New System.Windows.Forms.Button
        Me.btnCalcularGNRE = New System.Windows.Forms.Button
        Me.chkSalvarXML = New System.Windows.Forms.CheckBox
        Me.lblPathSalvarXML = New System.Windows.Forms.Label
        Me.txtSerie = New System.Windows.Forms.TextBox
        Me.txtNumero = New System.Windows.Forms.TextBox
        Me.txtCNPJCPFEmitente = New System.Windows.Forms.TextBox
        Me.txtRazaoSocialEmitente = New System.Windows.Forms.TextBox
        Me.txtUFEmitente = New System.Windows.Forms.TextBox
        Me.lblValorTotal = New System.Windows.Forms.Label
        Me.txtValorTotal = New System.Windows.Forms.TextBox
        Me.chkEmitenteSNac = New System.Windows.Forms.CheckBox
        Me.txtDataEntradaSaidaApuracao = New System.Windows.Forms.MaskedTextBox
        Me.txtDataEntradaSaida = New System.Windows.Forms.MaskedTextBox
        Me.lblVermelho3 = New System.Windows.Forms.Label
        Me.lblDataApuracao = New System.Windows.Forms.Label
        Me.lblVermelho = New System.Windows.Forms.Label
        Me.lblVermelho2 = New System.Windows.Forms.Label
        Me.lblDataHoraConsultaNFe = New System.Windows.Forms.Label
        Me.txtStatus = New System.Windows.Forms.TextBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabClassificacao = New System.Windows.Forms.TabPage
        Me.grpFiltroProduto = New System.Windows.Forms.GroupBox
        Me.chkFiltroEAN = New System.Windows.Forms.CheckBox
        Me.chkFiltroEANTrib = New System.Windows.Forms.CheckBox
        Me.chkFiltroNCM = New System.Windows.Forms.CheckBox
        Me.chkFiltroDesc = New System.Windows.Forms.CheckBox
        Me.txtFiltroDesc = New System.Windows.Forms.TextBox
        Me.DataGridItens = New System.Windows.Forms.DataGridView
        Me.tabFaturas = New System.Windows.Forms.TabPage
        Me.txtFaturas = New System.Windows.Forms.TextBox
        Me.chkNaoPossuiDuplicatas = New System.Windows.Forms.CheckBox
        Me.btnLimparGridFaturas = New System.Windows.Forms.Button
        Me.btnExcluirFatura = New System.Windows.Forms.Button
        Me.DataGridFaturas = New System.Windows.Forms.DataGridView
        Me.tabDocReferenciado = New System.Windows.Forms.TabPage
        Me.cmbC112_COD_DA = New System.Windows.Forms.ComboBox
        Me.cmbC112_UF = New System.Windows.Forms.ComboBox
        Me.txtC112_NUM_DA = New System.Windows.Forms.TextBox
        Me.txtC112_COD_REC = New System.Windows.Forms.TextBox
        Me.txtC112_DT_VCTO = New System.Windows.Forms.DateTimePicker
        Me.txtC112_DT_PGTO = New System.Windows.Forms.DateTimePicker
        Me.txtC112_VL_DA = New System.Windows.Forms.TextBox
        Me.txtC112_VL_JUROS_DA = New System.Windows.Forms.TextBox
        Me.txtC112_VL_MULTA_DA = New System.Windows.Forms.TextBox
        Me.txtC112_VL_TOT_DA = New System.Windows.Forms.TextBox
        Me.txtC112_COD_AUT = New System.Windows.Forms.TextBox
        Me.tabEventos = New System.Windows.Forms.TabPage
        Me.txtMensagemResposta = New System.Windows.Forms.TextBox
        Me.DataGridEventos = New System.Windows.Forms.DataGridView
        Me.fbd = New System.Windows.Forms.FolderBrowserDialog
        Me.TabControl1.SuspendLayout()
        Me.tabClassificacao.SuspendLayout()
        Me.grpFiltroProduto.SuspendLayout()
        Me.tabFaturas.SuspendLayout()
        Me.tabDocReferenciado.SuspendLayout()
        Me.tabEventos.SuspendLayout()
        CType(Me.DataGridItens, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridFaturas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridEventos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.txtChaveAcessoNFE.Location = New System.Drawing.Point(8, 8)
        Me.txtChaveAcessoNFE.Name = "txtChaveAcessoNFE"
        Me.txtChaveAcessoNFE.Size = New System.Drawing.Size(330, 20)
        Me.txtChaveAcessoNFE.TabIndex = 0
        Me.txtChaveAcessoNFE.MaxLength = 44
        Me.cmbModalidade.Location = New System.Drawing.Point(344, 8)
        Me.cmbModalidade.Name = "cmbModalidade"
        Me.cmbModalidade.Size = New System.Drawing.Size(130, 21)
        Me.cmbModalidade.TabIndex = 1
        Me.cmbModalidade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModalidade.Items.AddRange(New Object() {"Regular", "Responsabilidade"})
        Me.btnSalvaClassificacao.Location = New System.Drawing.Point(480, 6)
        Me.btnSalvaClassificacao.Name = "btnSalvaClassificacao"
        Me.btnSalvaClassificacao.Size = New System.Drawing.Size(110, 24)
        Me.btnSalvaClassificacao.TabIndex = 2
        Me.btnSalvaClassificacao.Text = "Validar"
        Me.btnCalcularGNRE.Location = New System.Drawing.Point(596, 6)
        Me.btnCalcularGNRE.Name = "btnCalcularGNRE"
        Me.btnCalcularGNRE.Size = New System.Drawing.Size(110, 24)
        Me.btnCalcularGNRE.TabIndex = 3
        Me.btnCalcularGNRE.Text = "Calcular GNRE"
        Me.chkSalvarXML.Location = New System.Drawing.Point(712, 10)
        Me.chkSalvarXML.Name = "chkSalvarXML"
        Me.chkSalvarXML.Size = New System.Drawing.Size(90, 17)
        Me.chkSalvarXML.TabIndex = 4
        Me.chkSalvarXML.Text = "Salvar XML"
        Me.lblPathSalvarXML.Location = New System.Drawing.Point(808, 11)
        Me.lblPathSalvarXML.Name = "lblPathSalvarXML"
        Me.lblPathSalvarXML.Size = New System.Drawing.Size(180, 13)
        Me.lblPathSalvarXML.TabIndex = 5
        Me.txtSerie.Location = New System.Drawing.Point(8, 36)
        Me.txtSerie.Name = "txtSerie"
        Me.txtSerie.Size = New System.Drawing.Size(40, 20)
        Me.txtSerie.TabIndex = 6
        Me.txtSerie.ReadOnly = True
        Me.txtNumero.Location = New System.Drawing.Point(54, 36)
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(80, 20)
        Me.txtNumero.TabIndex = 7
        Me.txtNumero.ReadOnly = True
        Me.txtCNPJCPFEmitente.Location = New System.Drawing.Point(140, 36)
        Me.txtCNPJCPFEmitente.Name = "txtCNPJCPFEmitente"
        Me.txtCNPJCPFEmitente.Size = New System.Drawing.Size(110, 20)
        Me.txtCNPJCPFEmitente.TabIndex = 8
        Me.txtCNPJCPFEmitente.ReadOnly = True
        Me.txtRazaoSocialEmitente.Location = New System.Drawing.Point(256, 36)
        Me.txtRazaoSocialEmitente.Name = "txtRazaoSocialEmitente"
        Me.txtRazaoSocialEmitente.Size = New System.Drawing.Size(300, 20)
        Me.txtRazaoSocialEmitente.TabIndex = 9
        Me.txtRazaoSocialEmitente.ReadOnly = True
        Me.txtUFEmitente.Location = New System.Drawing.Point(562, 36)
        Me.txtUFEmitente.Name = "txtUFEmitente"
        Me.txtUFEmitente.Size = New System.Drawing.Size(30, 20)
        Me.txtUFEmitente.TabIndex = 10
        Me.txtUFEmitente.ReadOnly = True
        Me.lblValorTotal.Location = New System.Drawing.Point(598, 39)
        Me.lblValorTotal.Name = "lblValorTotal"
        Me.lblValorTotal.Size = New System.Drawing.Size(66, 13)
        Me.lblValorTotal.TabIndex = 11
        Me.lblValorTotal.Text = "Valor Total:"
        Me.txtValorTotal.Location = New System.Drawing.Point(670, 36)
        Me.txtValorTotal.Name = "txtValorTotal"
        Me.txtValorTotal.Size = New System.Drawing.Size(90, 20)
        Me.txtValorTotal.TabIndex = 12
        Me.txtValorTotal.ReadOnly = True
        Me.chkEmitenteSNac.Location = New System.Drawing.Point(770, 38)
        Me.chkEmitenteSNac.Name = "chkEmitenteSNac"
        Me.chkEmitenteSNac.Size = New System.Drawing.Size(160, 17)
        Me.chkEmitenteSNac.TabIndex = 13
        Me.chkEmitenteSNac.Text = "Emitente Simples Nacional"
        Me.txtDataEntradaSaidaApuracao.Location = New System.Drawing.Point(8, 64)
        Me.txtDataEntradaSaidaApuracao.Name = "txtDataEntradaSaidaApuracao"
        Me.txtDataEntradaSaidaApuracao.Size = New System.Drawing.Size(80, 20)
        Me.txtDataEntradaSaidaApuracao.TabIndex = 14
        Me.txtDataEntradaSaidaApuracao.Mask = "00/00/0000"
        Me.txtDataEntradaSaida.Location = New System.Drawing.Point(94, 64)
        Me.txtDataEntradaSaida.Name = "txtDataEntradaSaida"
        Me.txtDataEntradaSaida.Size = New System.Drawing.Size(80, 20)
        Me.txtDataEntradaSaida.TabIndex = 15
        Me.txtDataEntradaSaida.Mask = "00/00/0000"
        Me.lblVermelho3.Location = New System.Drawing.Point(180, 67)
        Me.lblVermelho3.Name = "lblVermelho3"
        Me.lblVermelho3.Size = New System.Drawing.Size(60, 13)
        Me.lblVermelho3.TabIndex = 16
        Me.lblVermelho3.ForeColor = System.Drawing.Color.Red
        Me.lblVermelho3.Text = "Apuração:"
        Me.lblDataApuracao.Location = New System.Drawing.Point(244, 67)
        Me.lblDataApuracao.Name = "lblDataApuracao"
        Me.lblDataApuracao.Size = New System.Drawing.Size(70, 13)
        Me.lblDataApuracao.TabIndex = 17
        Me.lblDataApuracao.ForeColor = System.Drawing.Color.Red
        Me.lblVermelho.Location = New System.Drawing.Point(320, 67)
        Me.lblVermelho.Name = "lblVermelho"
        Me.lblVermelho.Size = New System.Drawing.Size(180, 13)
        Me.lblVermelho.TabIndex = 18
        Me.lblVermelho.ForeColor = System.Drawing.Color.Red
        Me.lblVermelho.Text = "Nota Já Se Encontra no SPED"
        Me.lblVermelho2.Location = New System.Drawing.Point(506, 67)
        Me.lblVermelho2.Name = "lblVermelho2"
        Me.lblVermelho2.Size = New System.Drawing.Size(60, 13)
        Me.lblVermelho2.TabIndex = 19
        Me.lblVermelho2.ForeColor = System.Drawing.Color.Red
        Me.lblVermelho2.Text = "Consulta:"
        Me.lblDataHoraConsultaNFe.Location = New System.Drawing.Point(570, 67)
        Me.lblDataHoraConsultaNFe.Name = "lblDataHoraConsultaNFe"
        Me.lblDataHoraConsultaNFe.Size = New System.Drawing.Size(120, 13)
        Me.lblDataHoraConsultaNFe.TabIndex = 20
        Me.lblDataHoraConsultaNFe.ForeColor = System.Drawing.Color.Red
        Me.txtStatus.Location = New System.Drawing.Point(700, 64)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Size = New System.Drawing.Size(30, 20)
        Me.txtStatus.TabIndex = 21
        Me.txtStatus.ReadOnly = True
        Me.TabControl1.Location = New System.Drawing.Point(8, 92)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(984, 520)
        Me.TabControl1.TabIndex = 22
        Me.TabControl1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.TabControl1.Controls.Add(Me.tabClassificacao)
        Me.TabControl1.Controls.Add(Me.tabFaturas)
        Me.TabControl1.Controls.Add(Me.tabDocReferenciado)
        Me.TabControl1.Controls.Add(Me.tabEventos)
        Me.tabClassificacao.Name = "tabClassificacao"
        Me.tabClassificacao.Size = New System.Drawing.Size(976, 494)
        Me.tabClassificacao.TabIndex = 23
        Me.tabClassificacao.Text = "Classificação"
        Me.tabClassificacao.Controls.Add(Me.grpFiltroProduto)
        Me.tabClassificacao.Controls.Add(Me.DataGridItens)
        Me.grpFiltroProduto.Location = New System.Drawing.Point(6, 6)
        Me.grpFiltroProduto.Name = "grpFiltroProduto"
        Me.grpFiltroProduto.Size = New System.Drawing.Size(964, 46)
        Me.grpFiltroProduto.TabIndex = 24
        Me.grpFiltroProduto.Text = "Filtro Produto"
        Me.grpFiltroProduto.Controls.Add(Me.chkFiltroEAN)
        Me.grpFiltroProduto.Controls.Add(Me.chkFiltroEANTrib)
        Me.grpFiltroProduto.Controls.Add(Me.chkFiltroNCM)
        Me.grpFiltroProduto.Controls.Add(Me.chkFiltroDesc)
        Me.grpFiltroProduto.Controls.Add(Me.txtFiltroDesc)
        Me.chkFiltroEAN.Location = New System.Drawing.Point(10, 19)
        Me.chkFiltroEAN.Name = "chkFiltroEAN"
        Me.chkFiltroEAN.Size = New System.Drawing.Size(55, 17)
        Me.chkFiltroEAN.TabIndex = 25
        Me.chkFiltroEAN.Text = "EAN"
        Me.chkFiltroEANTrib.Location = New System.Drawing.Point(70, 19)
        Me.chkFiltroEANTrib.Name = "chkFiltroEANTrib"
        Me.chkFiltroEANTrib.Size = New System.Drawing.Size(85, 17)
        Me.chkFiltroEANTrib.TabIndex = 26
        Me.chkFiltroEANTrib.Text = "EAN Trib."
        Me.chkFiltroNCM.Location = New System.Drawing.Point(160, 19)
        Me.chkFiltroNCM.Name = "chkFiltroNCM"
        Me.chkFiltroNCM.Size = New System.Drawing.Size(55, 17)
        Me.chkFiltroNCM.TabIndex = 27
        Me.chkFiltroNCM.Text = "NCM"
        Me.chkFiltroDesc.Location = New System.Drawing.Point(220, 19)
        Me.chkFiltroDesc.Name = "chkFiltroDesc"
        Me.chkFiltroDesc.Size = New System.Drawing.Size(85, 17)
        Me.chkFiltroDesc.TabIndex = 28
        Me.chkFiltroDesc.Text = "Descrição"
        Me.txtFiltroDesc.Location = New System.Drawing.Point(310, 17)
        Me.txtFiltroDesc.Name = "txtFiltroDesc"
        Me.txtFiltroDesc.Size = New System.Drawing.Size(400, 20)
        Me.txtFiltroDesc.TabIndex = 29
        Me.txtFiltroDesc.Enabled = False
        Me.DataGridItens.Location = New System.Drawing.Point(6, 58)
        Me.DataGridItens.Name = "DataGridItens"
        Me.DataGridItens.Size = New System.Drawing.Size(964, 430)
        Me.DataGridItens.TabIndex = 30
        Me.DataGridItens.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.tabFaturas.Name = "tabFaturas"
        Me.tabFaturas.Size = New System.Drawing.Size(976, 494)
        Me.tabFaturas.TabIndex = 31
        Me.tabFaturas.Text = "Faturas"
        Me.tabFaturas.Controls.Add(Me.txtFaturas)
        Me.tabFaturas.Controls.Add(Me.chkNaoPossuiDuplicatas)
        Me.tabFaturas.Controls.Add(Me.btnLimparGridFaturas)
        Me.tabFaturas.Controls.Add(Me.btnExcluirFatura)
        Me.tabFaturas.Controls.Add(Me.DataGridFaturas)
        Me.txtFaturas.Location = New System.Drawing.Point(6, 6)
        Me.txtFaturas.Name = "txtFaturas"
        Me.txtFaturas.Size = New System.Drawing.Size(700, 20)
        Me.txtFaturas.TabIndex = 32
        Me.txtFaturas.ReadOnly = True
        Me.chkNaoPossuiDuplicatas.Location = New System.Drawing.Point(712, 8)
        Me.chkNaoPossuiDuplicatas.Name = "chkNaoPossuiDuplicatas"
        Me.chkNaoPossuiDuplicatas.Size = New System.Drawing.Size(160, 17)
        Me.chkNaoPossuiDuplicatas.TabIndex = 33
        Me.chkNaoPossuiDuplicatas.Text = "Não Possui Duplicatas"
        Me.btnLimparGridFaturas.Location = New System.Drawing.Point(6, 32)
        Me.btnLimparGridFaturas.Name = "btnLimparGridFaturas"
        Me.btnLimparGridFaturas.Size = New System.Drawing.Size(110, 24)
        Me.btnLimparGridFaturas.TabIndex = 34
        Me.btnLimparGridFaturas.Text = "Limpar"
        Me.btnExcluirFatura.Location = New System.Drawing.Point(122, 32)
        Me.btnExcluirFatura.Name = "btnExcluirFatura"
        Me.btnExcluirFatura.Size = New System.Drawing.Size(110, 24)
        Me.btnExcluirFatura.TabIndex = 35
        Me.btnExcluirFatura.Text = "Excluir Fatura"
        Me.DataGridFaturas.Location = New System.Drawing.Point(6, 62)
        Me.DataGridFaturas.Name = "DataGridFaturas"
        Me.DataGridFaturas.Size = New System.Drawing.Size(964, 426)
        Me.DataGridFaturas.TabIndex = 36
        Me.DataGridFaturas.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.tabDocReferenciado.Name = "tabDocReferenciado"
        Me.tabDocReferenciado.Size = New System.Drawing.Size(976, 494)
        Me.tabDocReferenciado.TabIndex = 37
        Me.tabDocReferenciado.Text = "Doc. Arrecadação"
        Me.tabDocReferenciado.Controls.Add(Me.cmbC112_COD_DA)
        Me.tabDocReferenciado.Controls.Add(Me.cmbC112_UF)
        Me.tabDocReferenciado.Controls.Add(Me.txtC112_NUM_DA)
        Me.tabDocReferenciado.Controls.Add(Me.txtC112_COD_REC)
        Me.tabDocReferenciado.Controls.Add(Me.txtC112_DT_VCTO)
        Me.tabDocReferenciado.Controls.Add(Me.txtC112_DT_PGTO)
        Me.tabDocReferenciado.Controls.Add(Me.txtC112_VL_DA)
        Me.tabDocReferenciado.Controls.Add(Me.txtC112_VL_JUROS_DA)
        Me.tabDocReferenciado.Controls.Add(Me.txtC112_VL_MULTA_DA)
        Me.tabDocReferenciado.Controls.Add(Me.txtC112_VL_TOT_DA)
        Me.tabDocReferenciado.Controls.Add(Me.txtC112_COD_AUT)
        Me.cmbC112_COD_DA.Location = New System.Drawing.Point(6, 6)
        Me.cmbC112_COD_DA.Name = "cmbC112_COD_DA"
        Me.cmbC112_COD_DA.Size = New System.Drawing.Size(220, 21)
        Me.cmbC112_COD_DA.TabIndex = 38
        Me.cmbC112_COD_DA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbC112_UF.Location = New System.Drawing.Point(232, 6)
        Me.cmbC112_UF.Name = "cmbC112_UF"
        Me.cmbC112_UF.Size = New System.Drawing.Size(60, 21)
        Me.cmbC112_UF.TabIndex = 39
        Me.cmbC112_UF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtC112_NUM_DA.Location = New System.Drawing.Point(298, 6)
        Me.txtC112_NUM_DA.Name = "txtC112_NUM_DA"
        Me.txtC112_NUM_DA.Size = New System.Drawing.Size(150, 20)
        Me.txtC112_NUM_DA.TabIndex = 40
        Me.txtC112_COD_REC.Location = New System.Drawing.Point(454, 6)
        Me.txtC112_COD_REC.Name = "txtC112_COD_REC"
        Me.txtC112_COD_REC.Size = New System.Drawing.Size(100, 20)
        Me.txtC112_COD_REC.TabIndex = 41
        Me.txtC112_DT_VCTO.Location = New System.Drawing.Point(6, 34)
        Me.txtC112_DT_VCTO.Name = "txtC112_DT_VCTO"
        Me.txtC112_DT_VCTO.Size = New System.Drawing.Size(100, 20)
        Me.txtC112_DT_VCTO.TabIndex = 42
        Me.txtC112_DT_VCTO.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.txtC112_DT_PGTO.Location = New System.Drawing.Point(112, 34)
        Me.txtC112_DT_PGTO.Name = "txtC112_DT_PGTO"
        Me.txtC112_DT_PGTO.Size = New System.Drawing.Size(100, 20)
        Me.txtC112_DT_PGTO.TabIndex = 43
        Me.txtC112_DT_PGTO.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.txtC112_VL_DA.Location = New System.Drawing.Point(218, 34)
        Me.txtC112_VL_DA.Name = "txtC112_VL_DA"
        Me.txtC112_VL_DA.Size = New System.Drawing.Size(90, 20)
        Me.txtC112_VL_DA.TabIndex = 44
        Me.txtC112_VL_JUROS_DA.Location = New System.Drawing.Point(314, 34)
        Me.txtC112_VL_JUROS_DA.Name = "txtC112_VL_JUROS_DA"
        Me.txtC112_VL_JUROS_DA.Size = New System.Drawing.Size(90, 20)
        Me.txtC112_VL_JUROS_DA.TabIndex = 45
        Me.txtC112_VL_MULTA_DA.Location = New System.Drawing.Point(410, 34)
        Me.txtC112_VL_MULTA_DA.Name = "txtC112_VL_MULTA_DA"
        Me.txtC112_VL_MULTA_DA.Size = New System.Drawing.Size(90, 20)
        Me.txtC112_VL_MULTA_DA.TabIndex = 46
        Me.txtC112_VL_TOT_DA.Location = New System.Drawing.Point(506, 34)
        Me.txtC112_VL_TOT_DA.Name = "txtC112_VL_TOT_DA"
        Me.txtC112_VL_TOT_DA.Size = New System.Drawing.Size(90, 20)
        Me.txtC112_VL_TOT_DA.TabIndex = 47
        Me.txtC112_COD_AUT.Location = New System.Drawing.Point(602, 34)
        Me.txtC112_COD_AUT.Name = "txtC112_COD_AUT"
        Me.txtC112_COD_AUT.Size = New System.Drawing.Size(150, 20)
        Me.txtC112_COD_AUT.TabIndex = 48
        Me.tabEventos.Name = "tabEventos"
        Me.tabEventos.Size = New System.Drawing.Size(976, 494)
        Me.tabEventos.TabIndex = 49
        Me.tabEventos.Text = "Eventos"
        Me.tabEventos.Controls.Add(Me.txtMensagemResposta)
        Me.tabEventos.Controls.Add(Me.DataGridEventos)
        Me.txtMensagemResposta.Location = New System.Drawing.Point(6, 6)
        Me.txtMensagemResposta.Name = "txtMensagemResposta"
        Me.txtMensagemResposta.Size = New System.Drawing.Size(964, 20)
        Me.txtMensagemResposta.TabIndex = 50
        Me.txtMensagemResposta.ReadOnly = True
        Me.DataGridEventos.Location = New System.Drawing.Point(6, 32)
        Me.DataGridEventos.Name = "DataGridEventos"
        Me.DataGridEventos.Size = New System.Drawing.Size(964, 456)
        Me.DataGridEventos.TabIndex = 51
        Me.DataGridEventos.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 620)
        Me.Controls.Add(Me.txtChaveAcessoNFE)
        Me.Controls.Add(Me.cmbModalidade)
        Me.Controls.Add(Me.btnSalvaClassificacao)
        Me.Controls.Add(Me.btnCalcularGNRE)
        Me.Controls.Add(Me.chkSalvarXML)
        Me.Controls.Add(Me.lblPathSalvarXML)
        Me.Controls.Add(Me.txtSerie)
        Me.Controls.Add(Me.txtNumero)
        Me.Controls.Add(Me.txtCNPJCPFEmitente)
        Me.Controls.Add(Me.txtRazaoSocialEmitente)
        Me.Controls.Add(Me.txtUFEmitente)
        Me.Controls.Add(Me.lblValorTotal)
        Me.Controls.Add(Me.txtValorTotal)
        Me.Controls.Add(Me.chkEmitenteSNac)
        Me.Controls.Add(Me.txtDataEntradaSaidaApuracao)
        Me.Controls.Add(Me.txtDataEntradaSaida)
        Me.Controls.Add(Me.lblVermelho3)
        Me.Controls.Add(Me.lblDataApuracao)
        Me.Controls.Add(Me.lblVermelho)
        Me.Controls.Add(Me.lblVermelho2)
        Me.Controls.Add(Me.lblDataHoraConsultaNFe)
        Me.Controls.Add(Me.txtStatus)
        Me.Controls.Add(Me.TabControl1)
        Me.KeyPreview = True
        Me.Name = "frmRFDMonitorValidacaoNova"
        Me.Text = "Validação de Notas"
        CType(Me.DataGridItens, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridFaturas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridEventos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabEventos.ResumeLayout(False)
        Me.tabDocReferenciado.ResumeLayout(False)
        Me.tabFaturas.ResumeLayout(False)
        Me.grpFiltroProduto.ResumeLayout(False)
        Me.tabClassificacao.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class

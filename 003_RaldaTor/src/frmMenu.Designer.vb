<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenu
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.mnuDocumentos = New System.Windows.Forms.ToolStripMenuItem
        Me.btnListagemNFE = New System.Windows.Forms.ToolStripMenuItem
        Me.btnListagemExtrato = New System.Windows.Forms.ToolStripMenuItem
        Me.sepNFServicos = New System.Windows.Forms.ToolStripSeparator
        Me.btnNFServicos = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNFServico = New System.Windows.Forms.ToolStripMenuItem
        Me.sepParticipante = New System.Windows.Forms.ToolStripSeparator
        Me.mnuParticipante = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuECF = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAudit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuValidarECF = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFerramentas = New System.Windows.Forms.ToolStripMenuItem
        Me.btnCertificadosGestao = New System.Windows.Forms.ToolStripMenuItem
        Me.btnConversaoSintegra = New System.Windows.Forms.ToolStripMenuItem
        Me.btnConfrontarPlanilha = New System.Windows.Forms.ToolStripMenuItem
        Me.sepMonitorShadow = New System.Windows.Forms.ToolStripSeparator
        Me.btnMonitorShadow = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEnviarXMLAdHoc = New System.Windows.Forms.ToolStripMenuItem
        Me.btnEnviarXMLAdHoc55 = New System.Windows.Forms.ToolStripMenuItem
        Me.btnEnviarXMLAdHoc65 = New System.Windows.Forms.ToolStripMenuItem
        Me.btnEnviarXMLAdHoc59 = New System.Windows.Forms.ToolStripMenuItem
        Me.btnEnviarXMLAdHoc57 = New System.Windows.Forms.ToolStripMenuItem
        Me.btnEnviarXMLAdHoc66 = New System.Windows.Forms.ToolStripMenuItem
        Me.btnEnviarXMLAdHoc62 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEnviaMultiplosXML = New System.Windows.Forms.ToolStripMenuItem
        Me.btnEnviaMultiplosXML55 = New System.Windows.Forms.ToolStripMenuItem
        Me.btnEnviaMultiplosXML65 = New System.Windows.Forms.ToolStripMenuItem
        Me.btnEnviaMultiplosXML59 = New System.Windows.Forms.ToolStripMenuItem
        Me.btnEnviaMultiplosXML57 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnEnviaMultiplosXML55_BaseARC = New System.Windows.Forms.ToolStripMenuItem
        Me.btnEnviaMultiplosXML65_BaseARC = New System.Windows.Forms.ToolStripMenuItem
        Me.btnEnviaMultiplosXML59_BaseARC = New System.Windows.Forms.ToolStripMenuItem
        Me.btnEnviaMultiplosXML57_BaseARC = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.cmbGrupoEconomico = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.cmbCaixaEntrada = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.btnNotificacoes = New System.Windows.Forms.ToolStripButton
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.lblCentralizador = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblWorkstation = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblMensagemCaixaBloqueada = New System.Windows.Forms.Label
        Me.pnlAlertaCertificados = New System.Windows.Forms.Panel
        Me.lblAlertaCertificados = New System.Windows.Forms.Label
        Me.btnAtalhoAlertaCertificados = New System.Windows.Forms.Button
        Me.ofd = New System.Windows.Forms.OpenFileDialog
        Me.TimerVerificaBaseParada = New System.Windows.Forms.Timer(Me.components)
        Me.tmrPiscarBotao = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.pnlAlertaCertificados.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDocumentos, Me.mnuECF, Me.mnuFerramentas})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1008, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuDocumentos
        '
        Me.mnuDocumentos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnListagemNFE, Me.btnListagemExtrato, Me.sepNFServicos, Me.btnNFServicos, Me.mnuNFServico, Me.sepParticipante, Me.mnuParticipante})
        Me.mnuDocumentos.Name = "mnuDocumentos"
        Me.mnuDocumentos.Size = New System.Drawing.Size(120, 20)
        Me.mnuDocumentos.Text = "Documentos Fiscais"
        '
        'btnListagemNFE
        '
        Me.btnListagemNFE.Name = "btnListagemNFE"
        Me.btnListagemNFE.Size = New System.Drawing.Size(280, 22)
        Me.btnListagemNFE.Text = "Listagem de NFes Recebidas"
        '
        'btnListagemExtrato
        '
        Me.btnListagemExtrato.Name = "btnListagemExtrato"
        Me.btnListagemExtrato.Size = New System.Drawing.Size(280, 22)
        Me.btnListagemExtrato.Text = "Listagem Extrato das Notas Existentes no Database"
        '
        'sepNFServicos
        '
        Me.sepNFServicos.Name = "sepNFServicos"
        Me.sepNFServicos.Size = New System.Drawing.Size(277, 6)
        Me.sepNFServicos.Visible = False
        '
        'btnNFServicos
        '
        Me.btnNFServicos.Name = "btnNFServicos"
        Me.btnNFServicos.Size = New System.Drawing.Size(280, 22)
        Me.btnNFServicos.Text = "Notas Fiscais de Serviços"
        Me.btnNFServicos.Visible = False
        '
        'mnuNFServico
        '
        Me.mnuNFServico.Name = "mnuNFServico"
        Me.mnuNFServico.Size = New System.Drawing.Size(280, 22)
        Me.mnuNFServico.Text = "Notas Fiscais de Serviços (Turbo SPED)"
        Me.mnuNFServico.Visible = False
        '
        'sepParticipante
        '
        Me.sepParticipante.Name = "sepParticipante"
        Me.sepParticipante.Size = New System.Drawing.Size(277, 6)
        Me.sepParticipante.Visible = False
        '
        'mnuParticipante
        '
        Me.mnuParticipante.Name = "mnuParticipante"
        Me.mnuParticipante.Size = New System.Drawing.Size(280, 22)
        Me.mnuParticipante.Text = "Participantes"
        Me.mnuParticipante.Visible = False
        '
        'mnuECF
        '
        Me.mnuECF.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAudit, Me.mnuValidarECF})
        Me.mnuECF.Name = "mnuECF"
        Me.mnuECF.Size = New System.Drawing.Size(120, 20)
        Me.mnuECF.Text = "ECF"
        '
        'mnuAudit
        '
        Me.mnuAudit.Name = "mnuAudit"
        Me.mnuAudit.Size = New System.Drawing.Size(280, 22)
        Me.mnuAudit.Text = "Auditoria dos Arquivos das ECFs"
        '
        'mnuValidarECF
        '
        Me.mnuValidarECF.Name = "mnuValidarECF"
        Me.mnuValidarECF.Size = New System.Drawing.Size(280, 22)
        Me.mnuValidarECF.Text = "Validação de Arquivos da ECF"
        '
        'mnuFerramentas
        '
        Me.mnuFerramentas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnCertificadosGestao, Me.btnConversaoSintegra, Me.btnConfrontarPlanilha, Me.sepMonitorShadow, Me.btnMonitorShadow, Me.ToolStripSeparator1, Me.mnuEnviarXMLAdHoc, Me.mnuEnviaMultiplosXML})
        Me.mnuFerramentas.Name = "mnuFerramentas"
        Me.mnuFerramentas.Size = New System.Drawing.Size(120, 20)
        Me.mnuFerramentas.Text = "Ferramentas"
        '
        'btnCertificadosGestao
        '
        Me.btnCertificadosGestao.Name = "btnCertificadosGestao"
        Me.btnCertificadosGestao.Size = New System.Drawing.Size(280, 22)
        Me.btnCertificadosGestao.Text = "Certificados Digitais - Gestão"
        '
        'btnConversaoSintegra
        '
        Me.btnConversaoSintegra.Name = "btnConversaoSintegra"
        Me.btnConversaoSintegra.Size = New System.Drawing.Size(280, 22)
        Me.btnConversaoSintegra.Text = "Conversão Sintegra"
        '
        'btnConfrontarPlanilha
        '
        Me.btnConfrontarPlanilha.Name = "btnConfrontarPlanilha"
        Me.btnConfrontarPlanilha.Size = New System.Drawing.Size(280, 22)
        Me.btnConfrontarPlanilha.Text = "Confrontar Planilha"
        Me.btnConfrontarPlanilha.Visible = False
        '
        'sepMonitorShadow
        '
        Me.sepMonitorShadow.Name = "sepMonitorShadow"
        Me.sepMonitorShadow.Size = New System.Drawing.Size(277, 6)
        Me.sepMonitorShadow.Visible = False
        '
        'btnMonitorShadow
        '
        Me.btnMonitorShadow.Name = "btnMonitorShadow"
        Me.btnMonitorShadow.Size = New System.Drawing.Size(280, 22)
        Me.btnMonitorShadow.Text = "Monitor Shadow"
        Me.btnMonitorShadow.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(277, 6)
        '
        'mnuEnviarXMLAdHoc
        '
        Me.mnuEnviarXMLAdHoc.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnEnviarXMLAdHoc55, Me.btnEnviarXMLAdHoc65, Me.btnEnviarXMLAdHoc59, Me.btnEnviarXMLAdHoc57, Me.btnEnviarXMLAdHoc66, Me.btnEnviarXMLAdHoc62})
        Me.mnuEnviarXMLAdHoc.Name = "mnuEnviarXMLAdHoc"
        Me.mnuEnviarXMLAdHoc.Size = New System.Drawing.Size(280, 22)
        Me.mnuEnviarXMLAdHoc.Text = "Enviar XML Ad Hoc"
        '
        'btnEnviarXMLAdHoc55
        '
        Me.btnEnviarXMLAdHoc55.Name = "btnEnviarXMLAdHoc55"
        Me.btnEnviarXMLAdHoc55.Size = New System.Drawing.Size(280, 22)
        Me.btnEnviarXMLAdHoc55.Text = "NFe - Modelo 55"
        '
        'btnEnviarXMLAdHoc65
        '
        Me.btnEnviarXMLAdHoc65.Name = "btnEnviarXMLAdHoc65"
        Me.btnEnviarXMLAdHoc65.Size = New System.Drawing.Size(280, 22)
        Me.btnEnviarXMLAdHoc65.Text = "NFC-e - Modelo 65"
        '
        'btnEnviarXMLAdHoc59
        '
        Me.btnEnviarXMLAdHoc59.Name = "btnEnviarXMLAdHoc59"
        Me.btnEnviarXMLAdHoc59.Size = New System.Drawing.Size(280, 22)
        Me.btnEnviarXMLAdHoc59.Text = "SAT CF-e - Modelo 59"
        '
        'btnEnviarXMLAdHoc57
        '
        Me.btnEnviarXMLAdHoc57.Name = "btnEnviarXMLAdHoc57"
        Me.btnEnviarXMLAdHoc57.Size = New System.Drawing.Size(280, 22)
        Me.btnEnviarXMLAdHoc57.Text = "CT-e - Modelo 57"
        '
        'btnEnviarXMLAdHoc66
        '
        Me.btnEnviarXMLAdHoc66.Name = "btnEnviarXMLAdHoc66"
        Me.btnEnviarXMLAdHoc66.Size = New System.Drawing.Size(280, 22)
        Me.btnEnviarXMLAdHoc66.Text = "NF3e - Modelo 66"
        '
        'btnEnviarXMLAdHoc62
        '
        Me.btnEnviarXMLAdHoc62.Name = "btnEnviarXMLAdHoc62"
        Me.btnEnviarXMLAdHoc62.Size = New System.Drawing.Size(280, 22)
        Me.btnEnviarXMLAdHoc62.Text = "NFCom - Modelo 62"
        '
        'mnuEnviaMultiplosXML
        '
        Me.mnuEnviaMultiplosXML.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnEnviaMultiplosXML55, Me.btnEnviaMultiplosXML65, Me.btnEnviaMultiplosXML59, Me.btnEnviaMultiplosXML57, Me.ToolStripSeparator2, Me.btnEnviaMultiplosXML55_BaseARC, Me.btnEnviaMultiplosXML65_BaseARC, Me.btnEnviaMultiplosXML59_BaseARC, Me.btnEnviaMultiplosXML57_BaseARC})
        Me.mnuEnviaMultiplosXML.Name = "mnuEnviaMultiplosXML"
        Me.mnuEnviaMultiplosXML.Size = New System.Drawing.Size(280, 22)
        Me.mnuEnviaMultiplosXML.Text = "Enviar Múltiplos XML"
        '
        'btnEnviaMultiplosXML55
        '
        Me.btnEnviaMultiplosXML55.Name = "btnEnviaMultiplosXML55"
        Me.btnEnviaMultiplosXML55.Size = New System.Drawing.Size(280, 22)
        Me.btnEnviaMultiplosXML55.Text = "NFe - Modelo 55"
        '
        'btnEnviaMultiplosXML65
        '
        Me.btnEnviaMultiplosXML65.Name = "btnEnviaMultiplosXML65"
        Me.btnEnviaMultiplosXML65.Size = New System.Drawing.Size(280, 22)
        Me.btnEnviaMultiplosXML65.Text = "NFC-e - Modelo 65"
        '
        'btnEnviaMultiplosXML59
        '
        Me.btnEnviaMultiplosXML59.Name = "btnEnviaMultiplosXML59"
        Me.btnEnviaMultiplosXML59.Size = New System.Drawing.Size(280, 22)
        Me.btnEnviaMultiplosXML59.Text = "SAT CF-e - Modelo 59"
        '
        'btnEnviaMultiplosXML57
        '
        Me.btnEnviaMultiplosXML57.Name = "btnEnviaMultiplosXML57"
        Me.btnEnviaMultiplosXML57.Size = New System.Drawing.Size(280, 22)
        Me.btnEnviaMultiplosXML57.Text = "CT-e - Modelo 57"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(277, 6)
        '
        'btnEnviaMultiplosXML55_BaseARC
        '
        Me.btnEnviaMultiplosXML55_BaseARC.Name = "btnEnviaMultiplosXML55_BaseARC"
        Me.btnEnviaMultiplosXML55_BaseARC.Size = New System.Drawing.Size(280, 22)
        Me.btnEnviaMultiplosXML55_BaseARC.Text = "NFe - Modelo 55 (BaseARC)"
        '
        'btnEnviaMultiplosXML65_BaseARC
        '
        Me.btnEnviaMultiplosXML65_BaseARC.Name = "btnEnviaMultiplosXML65_BaseARC"
        Me.btnEnviaMultiplosXML65_BaseARC.Size = New System.Drawing.Size(280, 22)
        Me.btnEnviaMultiplosXML65_BaseARC.Text = "NFC-e - Modelo 65 (BaseARC)"
        '
        'btnEnviaMultiplosXML59_BaseARC
        '
        Me.btnEnviaMultiplosXML59_BaseARC.Name = "btnEnviaMultiplosXML59_BaseARC"
        Me.btnEnviaMultiplosXML59_BaseARC.Size = New System.Drawing.Size(280, 22)
        Me.btnEnviaMultiplosXML59_BaseARC.Text = "SAT CF-e - Modelo 59 (BaseARC)"
        '
        'btnEnviaMultiplosXML57_BaseARC
        '
        Me.btnEnviaMultiplosXML57_BaseARC.Name = "btnEnviaMultiplosXML57_BaseARC"
        Me.btnEnviaMultiplosXML57_BaseARC.Size = New System.Drawing.Size(280, 22)
        Me.btnEnviaMultiplosXML57_BaseARC.Text = "CT-e - Modelo 57 (BaseARC)"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.cmbGrupoEconomico, Me.ToolStripLabel2, Me.cmbCaixaEntrada, Me.ToolStripSeparator3, Me.btnNotificacoes})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1008, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(99, 22)
        Me.ToolStripLabel1.Text = "Grupo Econômico:"
        '
        'cmbGrupoEconomico
        '
        Me.cmbGrupoEconomico.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGrupoEconomico.Name = "cmbGrupoEconomico"
        Me.cmbGrupoEconomico.Size = New System.Drawing.Size(200, 25)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(98, 22)
        Me.ToolStripLabel2.Text = "Caixa de Entrada:"
        '
        'cmbCaixaEntrada
        '
        Me.cmbCaixaEntrada.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCaixaEntrada.Name = "cmbCaixaEntrada"
        Me.cmbCaixaEntrada.Size = New System.Drawing.Size(350, 25)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'btnNotificacoes
        '
        Me.btnNotificacoes.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnNotificacoes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnNotificacoes.Name = "btnNotificacoes"
        Me.btnNotificacoes.Size = New System.Drawing.Size(76, 22)
        Me.btnNotificacoes.Text = "Notificações"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblCentralizador, Me.lblWorkstation})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 640)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1008, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblCentralizador
        '
        Me.lblCentralizador.Name = "lblCentralizador"
        Me.lblCentralizador.Size = New System.Drawing.Size(82, 17)
        Me.lblCentralizador.Text = "Centralizador: "
        '
        'lblWorkstation
        '
        Me.lblWorkstation.Name = "lblWorkstation"
        Me.lblWorkstation.Size = New System.Drawing.Size(51, 17)
        Me.lblWorkstation.Text = "Estação: "
        '
        'lblMensagemCaixaBloqueada
        '
        Me.lblMensagemCaixaBloqueada.AutoSize = True
        Me.lblMensagemCaixaBloqueada.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblMensagemCaixaBloqueada.ForeColor = System.Drawing.Color.Red
        Me.lblMensagemCaixaBloqueada.Location = New System.Drawing.Point(12, 60)
        Me.lblMensagemCaixaBloqueada.Name = "lblMensagemCaixaBloqueada"
        Me.lblMensagemCaixaBloqueada.Size = New System.Drawing.Size(226, 20)
        Me.lblMensagemCaixaBloqueada.TabIndex = 3
        Me.lblMensagemCaixaBloqueada.Text = "Caixa de Entrada Bloqueada"
        Me.lblMensagemCaixaBloqueada.Visible = False
        '
        'pnlAlertaCertificados
        '
        Me.pnlAlertaCertificados.AutoSize = True
        Me.pnlAlertaCertificados.BackColor = System.Drawing.Color.LightYellow
        Me.pnlAlertaCertificados.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAlertaCertificados.Controls.Add(Me.lblAlertaCertificados)
        Me.pnlAlertaCertificados.Controls.Add(Me.btnAtalhoAlertaCertificados)
        Me.pnlAlertaCertificados.Location = New System.Drawing.Point(600, 50)
        Me.pnlAlertaCertificados.Name = "pnlAlertaCertificados"
        Me.pnlAlertaCertificados.Size = New System.Drawing.Size(400, 60)
        Me.pnlAlertaCertificados.TabIndex = 4
        Me.pnlAlertaCertificados.Visible = False
        '
        'lblAlertaCertificados
        '
        Me.lblAlertaCertificados.AutoSize = True
        Me.lblAlertaCertificados.ForeColor = System.Drawing.Color.Red
        Me.lblAlertaCertificados.Location = New System.Drawing.Point(3, 6)
        Me.lblAlertaCertificados.Name = "lblAlertaCertificados"
        Me.lblAlertaCertificados.Size = New System.Drawing.Size(60, 13)
        Me.lblAlertaCertificados.TabIndex = 0
        Me.lblAlertaCertificados.Text = "ATENÇÃO:"
        '
        'btnAtalhoAlertaCertificados
        '
        Me.btnAtalhoAlertaCertificados.Location = New System.Drawing.Point(3, 28)
        Me.btnAtalhoAlertaCertificados.Name = "btnAtalhoAlertaCertificados"
        Me.btnAtalhoAlertaCertificados.Size = New System.Drawing.Size(180, 23)
        Me.btnAtalhoAlertaCertificados.TabIndex = 1
        Me.btnAtalhoAlertaCertificados.Text = "Certificados Digitais - Gestão"
        Me.btnAtalhoAlertaCertificados.UseVisualStyleBackColor = True
        '
        'ofd
        '
        Me.ofd.FileName = "OpenFileDialog1"
        '
        'TimerVerificaBaseParada
        '
        Me.TimerVerificaBaseParada.Enabled = True
        Me.TimerVerificaBaseParada.Interval = 60000
        '
        'tmrPiscarBotao
        '
        Me.tmrPiscarBotao.Interval = 500
        '
        'frmMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 662)
        Me.Controls.Add(Me.pnlAlertaCertificados)
        Me.Controls.Add(Me.lblMensagemCaixaBloqueada)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMenu"
        Me.Text = "RaldaTor"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.pnlAlertaCertificados.ResumeLayout(False)
        Me.pnlAlertaCertificados.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuDocumentos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnListagemNFE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnListagemExtrato As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepNFServicos As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnNFServicos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNFServico As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepParticipante As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuParticipante As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuECF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAudit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuValidarECF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFerramentas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnCertificadosGestao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnConversaoSintegra As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnConfrontarPlanilha As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepMonitorShadow As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnMonitorShadow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEnviarXMLAdHoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnEnviarXMLAdHoc55 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnEnviarXMLAdHoc65 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnEnviarXMLAdHoc59 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnEnviarXMLAdHoc57 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnEnviarXMLAdHoc66 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnEnviarXMLAdHoc62 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEnviaMultiplosXML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnEnviaMultiplosXML55 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnEnviaMultiplosXML65 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnEnviaMultiplosXML59 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnEnviaMultiplosXML57 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnEnviaMultiplosXML55_BaseARC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnEnviaMultiplosXML65_BaseARC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnEnviaMultiplosXML59_BaseARC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnEnviaMultiplosXML57_BaseARC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbGrupoEconomico As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbCaixaEntrada As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnNotificacoes As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblCentralizador As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblWorkstation As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblMensagemCaixaBloqueada As System.Windows.Forms.Label
    Friend WithEvents pnlAlertaCertificados As System.Windows.Forms.Panel
    Friend WithEvents lblAlertaCertificados As System.Windows.Forms.Label
    Friend WithEvents btnAtalhoAlertaCertificados As System.Windows.Forms.Button
    Friend WithEvents ofd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TimerVerificaBaseParada As System.Windows.Forms.Timer
    Friend WithEvents tmrPiscarBotao As System.Windows.Forms.Timer
End Class

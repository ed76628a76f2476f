<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCaixaEntrada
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCaixaEntrada))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnNovo = New System.Windows.Forms.ToolStripButton()
        Me.btnSalvar = New System.Windows.Forms.ToolStripButton()
        Me.btnExcluir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSair = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.txtPesqNome = New System.Windows.Forms.ToolStripTextBox()
        Me.btnPesqNome = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.cmbStatus = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPlanilha = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnPlanilhaTemplate = New System.Windows.Forms.ToolStripButton()
        Me.btnPlanilhaTemplateLote = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPlanilhaImportar = New System.Windows.Forms.ToolStripButton()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtIE = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtNro = New System.Windows.Forms.TextBox()
        Me.txtComplemento = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.btnMunicipio = New System.Windows.Forms.Button()
        Me.txtCodigoCidade = New System.Windows.Forms.TextBox()
        Me.cmbUF = New System.Windows.Forms.ComboBox()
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
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtInscricaoMunicipal = New System.Windows.Forms.TextBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.chkManifestacao = New System.Windows.Forms.CheckBox()
        Me.cmbRegimeTributario = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cmbIndAtiv = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtSuframa = New System.Windows.Forms.TextBox()
        Me.cmbOptanteSimplesNacional = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.btnBuscaCEP = New System.Windows.Forms.Button()
        Me.chkAtivo = New System.Windows.Forms.CheckBox()
        Me.txtChaveConsultaSATSefaz = New System.Windows.Forms.TextBox()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.btnConsultaCadEmitente = New System.Windows.Forms.Button()
        Me.grpManifestacao = New System.Windows.Forms.GroupBox()
        Me.lbltotCad = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblTotDispCad = New System.Windows.Forms.Label()
        Me.txtCodigoAcesso = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.grpManifestacao.SuspendLayout()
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
        Me.DataGridView1.Location = New System.Drawing.Point(12, 30)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(1039, 187)
        Me.DataGridView1.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNovo, Me.btnSalvar, Me.btnExcluir, Me.ToolStripSeparator1, Me.btnRefresh, Me.ToolStripSeparator5, Me.btnSair, Me.ToolStripSeparator4, Me.ToolStripLabel1, Me.txtPesqNome, Me.btnPesqNome, Me.ToolStripSeparator2, Me.ToolStripLabel2, Me.cmbStatus, Me.ToolStripSeparator3, Me.btnPlanilha})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1064, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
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
        Me.btnRefresh.Text = "ToolStripButton1"
        Me.btnRefresh.ToolTipText = "Atualizar Conteúdo"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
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
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(181, 22)
        Me.ToolStripLabel1.Text = "Localizar Nome (parte do nome):"
        '
        'txtPesqNome
        '
        Me.txtPesqNome.Name = "txtPesqNome"
        Me.txtPesqNome.Size = New System.Drawing.Size(200, 25)
        '
        'btnPesqNome
        '
        Me.btnPesqNome.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPesqNome.Image = My.Resources.Resources.FindHS
        Me.btnPesqNome.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPesqNome.Name = "btnPesqNome"
        Me.btnPesqNome.Size = New System.Drawing.Size(23, 22)
        Me.btnPesqNome.Text = "ToolStripButton1"
        Me.btnPesqNome.ToolTipText = "Visualizar Detalhamento por Documentos"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(39, 22)
        Me.ToolStripLabel2.Text = "Status"
        '
        'cmbStatus
        '
        Me.cmbStatus.Name = "cmbStatus"
        Me.cmbStatus.Size = New System.Drawing.Size(121, 25)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'btnPlanilha
        '
        Me.btnPlanilha.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPlanilha.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnPlanilhaTemplate, Me.btnPlanilhaTemplateLote, Me.ToolStripMenuItem6, Me.btnPlanilhaImportar})
        Me.btnPlanilha.Image = My.Resources.Resources.OptionsHS
        Me.btnPlanilha.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPlanilha.Name = "btnPlanilha"
        Me.btnPlanilha.Size = New System.Drawing.Size(29, 22)
        Me.btnPlanilha.Text = "ToolStripDropDownButton1"
        '
        'btnPlanilhaTemplate
        '
        Me.btnPlanilhaTemplate.Image = My.Resources.Resources.excel
        Me.btnPlanilhaTemplate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPlanilhaTemplate.Name = "btnPlanilhaTemplate"
        Me.btnPlanilhaTemplate.Size = New System.Drawing.Size(183, 20)
        Me.btnPlanilhaTemplate.Text = "Gerar Template para Importar"
        '
        'btnPlanilhaTemplateLote
        '
        Me.btnPlanilhaTemplateLote.Image = My.Resources.Resources.excel
        Me.btnPlanilhaTemplateLote.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPlanilhaTemplateLote.Name = "btnPlanilhaTemplateLote"
        Me.btnPlanilhaTemplateLote.Size = New System.Drawing.Size(295, 20)
        Me.btnPlanilhaTemplateLote.Text = "Exportar Cadastro das Empresas constantes na Grid"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(352, 6)
        '
        'btnPlanilhaImportar
        '
        Me.btnPlanilhaImportar.Image = My.Resources.Resources.openHS
        Me.btnPlanilhaImportar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPlanilhaImportar.Name = "btnPlanilhaImportar"
        Me.btnPlanilhaImportar.Size = New System.Drawing.Size(158, 20)
        Me.btnPlanilhaImportar.Text = "Importar Planilha Gerada"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(257, 28)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(80, 13)
        Me.Label24.TabIndex = 82
        Me.Label24.Text = "Inscr. Estadual:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIE
        '
        Me.txtIE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIE.Location = New System.Drawing.Point(352, 27)
        Me.txtIE.MaxLength = 14
        Me.txtIE.Name = "txtIE"
        Me.txtIE.Size = New System.Drawing.Size(121, 20)
        Me.txtIE.TabIndex = 1
        Me.txtIE.Text = "99999999999999"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(405, 80)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(28, 13)
        Me.Label23.TabIndex = 80
        Me.Label23.Text = "Nr.:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNro
        '
        Me.txtNro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNro.Location = New System.Drawing.Point(431, 77)
        Me.txtNro.MaxLength = 10
        Me.txtNro.Name = "txtNro"
        Me.txtNro.Size = New System.Drawing.Size(42, 20)
        Me.txtNro.TabIndex = 5
        Me.txtNro.Text = "AAAA"
        '
        'txtComplemento
        '
        Me.txtComplemento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComplemento.Location = New System.Drawing.Point(90, 103)
        Me.txtComplemento.MaxLength = 30
        Me.txtComplemento.Name = "txtComplemento"
        Me.txtComplemento.Size = New System.Drawing.Size(272, 20)
        Me.txtComplemento.TabIndex = 7
        Me.txtComplemento.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCX"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(7, 106)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(74, 13)
        Me.Label22.TabIndex = 77
        Me.Label22.Text = "Complemento:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnMunicipio
        '
        Me.btnMunicipio.Image = My.Resources.Resources.FindHS
        Me.btnMunicipio.Location = New System.Drawing.Point(147, 152)
        Me.btnMunicipio.Name = "btnMunicipio"
        Me.btnMunicipio.Size = New System.Drawing.Size(27, 23)
        Me.btnMunicipio.TabIndex = 76
        Me.btnMunicipio.UseVisualStyleBackColor = True
        '
        'txtCodigoCidade
        '
        Me.txtCodigoCidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoCidade.Location = New System.Drawing.Point(90, 154)
        Me.txtCodigoCidade.MaxLength = 7
        Me.txtCodigoCidade.Name = "txtCodigoCidade"
        Me.txtCodigoCidade.Size = New System.Drawing.Size(55, 20)
        Me.txtCodigoCidade.TabIndex = 9
        Me.txtCodigoCidade.Text = "9999999"
        '
        'cmbUF
        '
        Me.cmbUF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUF.FormattingEnabled = True
        Me.cmbUF.Location = New System.Drawing.Point(90, 181)
        Me.cmbUF.Name = "cmbUF"
        Me.cmbUF.Size = New System.Drawing.Size(42, 21)
        Me.cmbUF.TabIndex = 74
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(39, 239)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(35, 13)
        Me.Label10.TabIndex = 62
        Me.Label10.Text = "Email:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(11, 213)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(47, 13)
        Me.Label9.TabIndex = 61
        Me.Label9.Text = "Contato:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(205, 185)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(163, 13)
        Me.Label8.TabIndex = 60
        Me.Label8.Text = "Telefone (somente DD+Numero):"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(57, 184)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 13)
        Me.Label7.TabIndex = 59
        Me.Label7.Text = "UF:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(371, 131)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 13)
        Me.Label6.TabIndex = 58
        Me.Label6.Text = "CEP:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(38, 157)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 57
        Me.Label5.Text = "Cidade:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(44, 131)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 56
        Me.Label4.Text = "Bairro:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTelefone
        '
        Me.txtTelefone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTelefone.Location = New System.Drawing.Point(372, 182)
        Me.txtTelefone.MaxLength = 11
        Me.txtTelefone.Name = "txtTelefone"
        Me.txtTelefone.Size = New System.Drawing.Size(101, 20)
        Me.txtTelefone.TabIndex = 11
        Me.txtTelefone.Text = "11995551234"
        '
        'txtEmail
        '
        Me.txtEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(90, 236)
        Me.txtEmail.MaxLength = 60
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(365, 20)
        Me.txtEmail.TabIndex = 13
        Me.txtEmail.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCCDDDDDDDDDXAAAAAAAAAAJJJJJJJJJZ"
        '
        'txtContato
        '
        Me.txtContato.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContato.Location = New System.Drawing.Point(90, 210)
        Me.txtContato.MaxLength = 30
        Me.txtContato.Name = "txtContato"
        Me.txtContato.Size = New System.Drawing.Size(253, 20)
        Me.txtContato.TabIndex = 12
        Me.txtContato.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCX"
        '
        'txtCEP
        '
        Me.txtCEP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCEP.Location = New System.Drawing.Point(408, 128)
        Me.txtCEP.MaxLength = 8
        Me.txtCEP.Name = "txtCEP"
        Me.txtCEP.Size = New System.Drawing.Size(65, 20)
        Me.txtCEP.TabIndex = 8
        Me.txtCEP.Text = "99999999"
        '
        'txtCidade
        '
        Me.txtCidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCidade.Location = New System.Drawing.Point(180, 154)
        Me.txtCidade.MaxLength = 30
        Me.txtCidade.Name = "txtCidade"
        Me.txtCidade.ReadOnly = True
        Me.txtCidade.Size = New System.Drawing.Size(293, 20)
        Me.txtCidade.TabIndex = 10
        Me.txtCidade.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCX"
        '
        'txtBairro
        '
        Me.txtBairro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBairro.Location = New System.Drawing.Point(90, 128)
        Me.txtBairro.MaxLength = 30
        Me.txtBairro.Name = "txtBairro"
        Me.txtBairro.Size = New System.Drawing.Size(253, 20)
        Me.txtBairro.TabIndex = 6
        Me.txtBairro.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCX"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(25, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 55
        Me.Label3.Text = "Endereço:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEndereco
        '
        Me.txtEndereco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEndereco.Location = New System.Drawing.Point(90, 77)
        Me.txtEndereco.MaxLength = 40
        Me.txtEndereco.Name = "txtEndereco"
        Me.txtEndereco.Size = New System.Drawing.Size(304, 20)
        Me.txtEndereco.TabIndex = 4
        Me.txtEndereco.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCCDDDDDDDDDX"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(22, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "CNPJ/CPF:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNome
        '
        Me.txtNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNome.Location = New System.Drawing.Point(90, 51)
        Me.txtNome.MaxLength = 50
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(383, 20)
        Me.txtNome.TabIndex = 2
        Me.txtNome.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCCDDDDDDDDDX"
        '
        'txtIdentificacao
        '
        Me.txtIdentificacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdentificacao.Location = New System.Drawing.Point(90, 27)
        Me.txtIdentificacao.MaxLength = 14
        Me.txtIdentificacao.Name = "txtIdentificacao"
        Me.txtIdentificacao.Size = New System.Drawing.Size(119, 20)
        Me.txtIdentificacao.TabIndex = 0
        Me.txtIdentificacao.Text = "99999999999999"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 13)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "Razão Social:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(177, 267)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(101, 13)
        Me.Label20.TabIndex = 36
        Me.Label20.Text = "Inscrição Municipal:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtInscricaoMunicipal
        '
        Me.txtInscricaoMunicipal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInscricaoMunicipal.Location = New System.Drawing.Point(284, 264)
        Me.txtInscricaoMunicipal.MaxLength = 8
        Me.txtInscricaoMunicipal.Name = "txtInscricaoMunicipal"
        Me.txtInscricaoMunicipal.Size = New System.Drawing.Size(84, 20)
        Me.txtInscricaoMunicipal.TabIndex = 35
        Me.txtInscricaoMunicipal.Text = "9999999X"
        '
        'Label95
        '
        Me.Label95.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.Location = New System.Drawing.Point(28, 134)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(470, 43)
        Me.Label95.TabIndex = 113
        Me.Label95.Text = resources.GetString("Label95.Text")
        '
        'Label94
        '
        Me.Label94.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.Location = New System.Drawing.Point(28, 101)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(470, 30)
        Me.Label94.TabIndex = 112
        Me.Label94.Text = "3. Para obter segurança jurídica no uso do crédito fiscal correspondente, pois um" & _
            "a nota confirmada não poderá ser cancelada pelo seu emitente."
        '
        'Label90
        '
        Me.Label90.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.Location = New System.Drawing.Point(28, 84)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(470, 25)
        Me.Label90.TabIndex = 111
        Me.Label90.Text = "2. Para poder obter o XML das NF-e, que não tenham sido transmitidas pelo respect" & _
            "ivo emitente."
        '
        'Label59
        '
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(28, 40)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(470, 45)
        Me.Label59.TabIndex = 110
        Me.Label59.Text = resources.GetString("Label59.Text")
        '
        'chkManifestacao
        '
        Me.chkManifestacao.AutoSize = True
        Me.chkManifestacao.Location = New System.Drawing.Point(9, 19)
        Me.chkManifestacao.Name = "chkManifestacao"
        Me.chkManifestacao.Size = New System.Drawing.Size(487, 17)
        Me.chkManifestacao.TabIndex = 109
        Me.chkManifestacao.Text = "Permitir efetuar Manifestação do Destinatário para obter os seguintes benefícios:"
        Me.chkManifestacao.UseVisualStyleBackColor = True
        '
        'cmbRegimeTributario
        '
        Me.cmbRegimeTributario.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRegimeTributario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRegimeTributario.FormattingEnabled = True
        Me.cmbRegimeTributario.Location = New System.Drawing.Point(661, 25)
        Me.cmbRegimeTributario.Name = "cmbRegimeTributario"
        Me.cmbRegimeTributario.Size = New System.Drawing.Size(307, 21)
        Me.cmbRegimeTributario.TabIndex = 108
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(510, 28)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(145, 13)
        Me.Label39.TabIndex = 107
        Me.Label39.Text = "Regime Tributário FEDERAL:"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbIndAtiv
        '
        Me.cmbIndAtiv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIndAtiv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbIndAtiv.FormattingEnabled = True
        Me.cmbIndAtiv.Location = New System.Drawing.Point(661, 82)
        Me.cmbIndAtiv.Name = "cmbIndAtiv"
        Me.cmbIndAtiv.Size = New System.Drawing.Size(307, 21)
        Me.cmbIndAtiv.TabIndex = 78
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(496, 85)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(159, 13)
        Me.Label28.TabIndex = 79
        Me.Label28.Text = "Indicador de Atividade (SEFAZ):"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSuframa
        '
        Me.txtSuframa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSuframa.Location = New System.Drawing.Point(90, 264)
        Me.txtSuframa.MaxLength = 9
        Me.txtSuframa.Name = "txtSuframa"
        Me.txtSuframa.Size = New System.Drawing.Size(73, 20)
        Me.txtSuframa.TabIndex = 75
        Me.txtSuframa.Text = "999999999"
        '
        'cmbOptanteSimplesNacional
        '
        Me.cmbOptanteSimplesNacional.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOptanteSimplesNacional.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbOptanteSimplesNacional.FormattingEnabled = True
        Me.cmbOptanteSimplesNacional.Location = New System.Drawing.Point(661, 53)
        Me.cmbOptanteSimplesNacional.Name = "cmbOptanteSimplesNacional"
        Me.cmbOptanteSimplesNacional.Size = New System.Drawing.Size(307, 21)
        Me.cmbOptanteSimplesNacional.TabIndex = 105
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(35, 264)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(49, 13)
        Me.Label26.TabIndex = 74
        Me.Label26.Text = "Suframa:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(522, 56)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(133, 13)
        Me.Label37.TabIndex = 106
        Me.Label37.Text = "Regime Tributário SEFAZ :"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox9
        '
        Me.GroupBox9.AutoSize = True
        Me.GroupBox9.Controls.Add(Me.txtCodigoAcesso)
        Me.GroupBox9.Controls.Add(Me.Label15)
        Me.GroupBox9.Controls.Add(Me.btnBuscaCEP)
        Me.GroupBox9.Controls.Add(Me.chkAtivo)
        Me.GroupBox9.Controls.Add(Me.txtChaveConsultaSATSefaz)
        Me.GroupBox9.Controls.Add(Me.Label100)
        Me.GroupBox9.Controls.Add(Me.btnConsultaCadEmitente)
        Me.GroupBox9.Controls.Add(Me.grpManifestacao)
        Me.GroupBox9.Controls.Add(Me.Label1)
        Me.GroupBox9.Controls.Add(Me.Label2)
        Me.GroupBox9.Controls.Add(Me.cmbIndAtiv)
        Me.GroupBox9.Controls.Add(Me.Label20)
        Me.GroupBox9.Controls.Add(Me.txtInscricaoMunicipal)
        Me.GroupBox9.Controls.Add(Me.Label28)
        Me.GroupBox9.Controls.Add(Me.cmbOptanteSimplesNacional)
        Me.GroupBox9.Controls.Add(Me.txtIdentificacao)
        Me.GroupBox9.Controls.Add(Me.txtNome)
        Me.GroupBox9.Controls.Add(Me.Label37)
        Me.GroupBox9.Controls.Add(Me.Label39)
        Me.GroupBox9.Controls.Add(Me.txtEndereco)
        Me.GroupBox9.Controls.Add(Me.cmbRegimeTributario)
        Me.GroupBox9.Controls.Add(Me.Label3)
        Me.GroupBox9.Controls.Add(Me.txtBairro)
        Me.GroupBox9.Controls.Add(Me.txtSuframa)
        Me.GroupBox9.Controls.Add(Me.txtCidade)
        Me.GroupBox9.Controls.Add(Me.Label26)
        Me.GroupBox9.Controls.Add(Me.Label24)
        Me.GroupBox9.Controls.Add(Me.txtCEP)
        Me.GroupBox9.Controls.Add(Me.txtIE)
        Me.GroupBox9.Controls.Add(Me.txtContato)
        Me.GroupBox9.Controls.Add(Me.Label23)
        Me.GroupBox9.Controls.Add(Me.txtEmail)
        Me.GroupBox9.Controls.Add(Me.txtNro)
        Me.GroupBox9.Controls.Add(Me.txtTelefone)
        Me.GroupBox9.Controls.Add(Me.txtComplemento)
        Me.GroupBox9.Controls.Add(Me.Label4)
        Me.GroupBox9.Controls.Add(Me.Label22)
        Me.GroupBox9.Controls.Add(Me.Label5)
        Me.GroupBox9.Controls.Add(Me.btnMunicipio)
        Me.GroupBox9.Controls.Add(Me.Label6)
        Me.GroupBox9.Controls.Add(Me.txtCodigoCidade)
        Me.GroupBox9.Controls.Add(Me.Label7)
        Me.GroupBox9.Controls.Add(Me.cmbUF)
        Me.GroupBox9.Controls.Add(Me.Label8)
        Me.GroupBox9.Controls.Add(Me.Label9)
        Me.GroupBox9.Controls.Add(Me.Label10)
        Me.GroupBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(12, 251)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(1041, 366)
        Me.GroupBox9.TabIndex = 46
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Editar Dados"
        '
        'btnBuscaCEP
        '
        Me.btnBuscaCEP.Image = My.Resources.Resources.FindHS
        Me.btnBuscaCEP.Location = New System.Drawing.Point(479, 128)
        Me.btnBuscaCEP.Name = "btnBuscaCEP"
        Me.btnBuscaCEP.Size = New System.Drawing.Size(27, 23)
        Me.btnBuscaCEP.TabIndex = 119
        Me.btnBuscaCEP.UseVisualStyleBackColor = True
        '
        'chkAtivo
        '
        Me.chkAtivo.AutoSize = True
        Me.chkAtivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAtivo.Location = New System.Drawing.Point(90, 329)
        Me.chkAtivo.Name = "chkAtivo"
        Me.chkAtivo.Size = New System.Drawing.Size(132, 17)
        Me.chkAtivo.TabIndex = 118
        Me.chkAtivo.Text = "Ativa para Movimentar"
        Me.chkAtivo.UseVisualStyleBackColor = True
        '
        'txtChaveConsultaSATSefaz
        '
        Me.txtChaveConsultaSATSefaz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChaveConsultaSATSefaz.Location = New System.Drawing.Point(541, 327)
        Me.txtChaveConsultaSATSefaz.MaxLength = 40
        Me.txtChaveConsultaSATSefaz.Name = "txtChaveConsultaSATSefaz"
        Me.txtChaveConsultaSATSefaz.Size = New System.Drawing.Size(479, 20)
        Me.txtChaveConsultaSATSefaz.TabIndex = 117
        '
        'Label100
        '
        Me.Label100.BackColor = System.Drawing.Color.Gray
        Me.Label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label100.Location = New System.Drawing.Point(541, 304)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(479, 20)
        Me.Label100.TabIndex = 116
        Me.Label100.Text = "Chave de Segurança da SEFAZ para Download de Chaves do SAT"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnConsultaCadEmitente
        '
        Me.btnConsultaCadEmitente.Image = My.Resources.Resources.FindHS
        Me.btnConsultaCadEmitente.Location = New System.Drawing.Point(215, 26)
        Me.btnConsultaCadEmitente.Name = "btnConsultaCadEmitente"
        Me.btnConsultaCadEmitente.Size = New System.Drawing.Size(27, 23)
        Me.btnConsultaCadEmitente.TabIndex = 109
        Me.btnConsultaCadEmitente.UseVisualStyleBackColor = True
        '
        'grpManifestacao
        '
        Me.grpManifestacao.Controls.Add(Me.Label95)
        Me.grpManifestacao.Controls.Add(Me.chkManifestacao)
        Me.grpManifestacao.Controls.Add(Me.Label94)
        Me.grpManifestacao.Controls.Add(Me.Label59)
        Me.grpManifestacao.Controls.Add(Me.Label90)
        Me.grpManifestacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpManifestacao.Location = New System.Drawing.Point(522, 120)
        Me.grpManifestacao.Name = "grpManifestacao"
        Me.grpManifestacao.Size = New System.Drawing.Size(502, 179)
        Me.grpManifestacao.TabIndex = 47
        Me.grpManifestacao.TabStop = False
        Me.grpManifestacao.Text = "MANIFESTAÇÃO DO DESTINATÁRIO"
        '
        'lbltotCad
        '
        Me.lbltotCad.AutoSize = True
        Me.lbltotCad.Location = New System.Drawing.Point(1015, 220)
        Me.lbltotCad.Name = "lbltotCad"
        Me.lbltotCad.Size = New System.Drawing.Size(25, 13)
        Me.lbltotCad.TabIndex = 47
        Me.lbltotCad.Text = "000"
        Me.lbltotCad.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(841, 220)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(168, 13)
        Me.Label11.TabIndex = 48
        Me.Label11.Text = "Caixas de Entrada já cadastradas:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(788, 233)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(221, 13)
        Me.Label12.TabIndex = 50
        Me.Label12.Text = "Caixas de Entrada disponíveis para cadastro:"
        '
        'lblTotDispCad
        '
        Me.lblTotDispCad.AutoSize = True
        Me.lblTotDispCad.Location = New System.Drawing.Point(1015, 233)
        Me.lblTotDispCad.Name = "lblTotDispCad"
        Me.lblTotDispCad.Size = New System.Drawing.Size(25, 13)
        Me.lblTotDispCad.TabIndex = 49
        Me.lblTotDispCad.Text = "000"
        Me.lblTotDispCad.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtCodigoAcesso
        '
        Me.txtCodigoAcesso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoAcesso.Location = New System.Drawing.Point(284, 291)
        Me.txtCodigoAcesso.MaxLength = 4
        Me.txtCodigoAcesso.Name = "txtCodigoAcesso"
        Me.txtCodigoAcesso.Size = New System.Drawing.Size(94, 20)
        Me.txtCodigoAcesso.TabIndex = 120
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(182, 294)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(96, 13)
        Me.Label15.TabIndex = 121
        Me.Label15.Text = "Código de Acesso:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmCaixaEntrada
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1064, 626)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.lblTotDispCad)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lbltotCad)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.DataGridView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCaixaEntrada"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "(e-Malote) - Cadastro de Empresas (Caixas de Entrada)"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.grpManifestacao.ResumeLayout(False)
        Me.grpManifestacao.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnNovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnExcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSair As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTelefone As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtContato As System.Windows.Forms.TextBox
    Friend WithEvents txtCEP As System.Windows.Forms.TextBox
    Friend WithEvents txtCidade As System.Windows.Forms.TextBox
    Friend WithEvents txtBairro As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtEndereco As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents txtIdentificacao As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtInscricaoMunicipal As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigoCidade As System.Windows.Forms.TextBox
    Friend WithEvents cmbUF As System.Windows.Forms.ComboBox
    Friend WithEvents btnMunicipio As System.Windows.Forms.Button
    Friend WithEvents txtNro As System.Windows.Forms.TextBox
    Friend WithEvents txtComplemento As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtIE As System.Windows.Forms.TextBox
    Friend WithEvents cmbOptanteSimplesNacional As System.Windows.Forms.ComboBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents cmbRegimeTributario As System.Windows.Forms.ComboBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents cmbIndAtiv As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtSuframa As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnPesqNome As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents chkManifestacao As System.Windows.Forms.CheckBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents grpManifestacao As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnConsultaCadEmitente As System.Windows.Forms.Button
    Friend WithEvents btnPlanilha As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnPlanilhaTemplate As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnPlanilhaImportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPlanilhaTemplateLote As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lbltotCad As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblTotDispCad As System.Windows.Forms.Label
    Friend WithEvents txtChaveConsultaSATSefaz As System.Windows.Forms.TextBox
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents chkAtivo As System.Windows.Forms.CheckBox
    Friend WithEvents btnBuscaCEP As System.Windows.Forms.Button
    Friend WithEvents txtPesqNome As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbStatus As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents txtCodigoAcesso As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTORROREXRegistro0500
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
        Me.ofd = New System.Windows.Forms.OpenFileDialog()
        Me.sfd = New System.Windows.Forms.SaveFileDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.lblUltimoRegistro = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnSair = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnNova = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnTemplate = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnImportar = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnValidar = New System.Windows.Forms.ToolStripButton()
        Me.btnSalvar = New System.Windows.Forms.ToolStripButton()
        Me.btnExportarExcel = New System.Windows.Forms.ToolStripButton()
        Me.btnExcluirLinha = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtPesq_InicioVigencia = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem115 = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtPesq_Codigo_Natureza = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtPesq_IndicadorTpConta = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtPesq_NivelConta = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem41 = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtPesq_CodigoConta = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtPesq_NomeConta = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtPesq_CodContaRef = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtPesq_CNPJEstab = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnLimparFiltros = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNivelConta = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCodigoConta = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNomeConta = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.cmbCodigoNaturezaGrupo = New System.Windows.Forms.ComboBox()
        Me.cmbIndicadorTipoConta = New System.Windows.Forms.ComboBox()
        Me.gpbxEdicao = New System.Windows.Forms.GroupBox()
        Me.txtFinal = New System.Windows.Forms.MaskedTextBox()
        Me.txtInicial = New System.Windows.Forms.MaskedTextBox()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.mskDT_ALT = New System.Windows.Forms.MaskedTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCNPJEstab = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtCodCtaRef = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbxEdicao.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ofd
        '
        Me.ofd.FileName = "OpenFileDialog1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProgressBar1, Me.lblUltimoRegistro})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 556)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(856, 22)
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
        Me.lblUltimoRegistro.Size = New System.Drawing.Size(142, 17)
        Me.lblUltimoRegistro.Text = "Último Código da Conta: "
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSair, Me.ToolStripSeparator1, Me.btnNova, Me.ToolStripDropDownButton1, Me.btnValidar, Me.btnSalvar, Me.btnExportarExcel, Me.btnExcluirLinha, Me.ToolStripSeparator2, Me.ToolStripDropDownButton2, Me.ToolStripSeparator3, Me.btnRefresh})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(856, 25)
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnNova
        '
        Me.btnNova.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNova.Image = My.Resources.Resources.NewDocumentHS
        Me.btnNova.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNova.Name = "btnNova"
        Me.btnNova.Size = New System.Drawing.Size(23, 22)
        Me.btnNova.Text = "Novo Registro"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnTemplate, Me.btnImportar})
        Me.ToolStripDropDownButton1.Image = My.Resources.Resources.OptionsHS
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripDropDownButton1.Text = "Opções"
        '
        'btnTemplate
        '
        Me.btnTemplate.Image = My.Resources.Resources.excel
        Me.btnTemplate.Name = "btnTemplate"
        Me.btnTemplate.Size = New System.Drawing.Size(155, 22)
        Me.btnTemplate.Text = "Gerar Template"
        '
        'btnImportar
        '
        Me.btnImportar.Image = My.Resources.Resources.openHS
        Me.btnImportar.Name = "btnImportar"
        Me.btnImportar.Size = New System.Drawing.Size(155, 22)
        Me.btnImportar.Text = "Importar"
        '
        'btnValidar
        '
        Me.btnValidar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnValidar.Enabled = False
        Me.btnValidar.Image = My.Resources.Resources.CheckSpellingHS
        Me.btnValidar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnValidar.Name = "btnValidar"
        Me.btnValidar.Size = New System.Drawing.Size(23, 22)
        Me.btnValidar.Text = "Validar Informações"
        '
        'btnSalvar
        '
        Me.btnSalvar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSalvar.Enabled = False
        Me.btnSalvar.Image = My.Resources.Resources.saveHS
        Me.btnSalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(23, 22)
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.ToolTipText = "Salvar o Registro"
        '
        'btnExportarExcel
        '
        Me.btnExportarExcel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnExportarExcel.Image = My.Resources.Resources.excel
        Me.btnExportarExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnExportarExcel.Name = "btnExportarExcel"
        Me.btnExportarExcel.Size = New System.Drawing.Size(23, 22)
        Me.btnExportarExcel.Text = "Exportar para Excel"
        '
        'btnExcluirLinha
        '
        Me.btnExcluirLinha.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnExcluirLinha.Image = My.Resources.Resources.DeleteHS
        Me.btnExcluirLinha.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnExcluirLinha.Name = "btnExcluirLinha"
        Me.btnExcluirLinha.Size = New System.Drawing.Size(23, 22)
        Me.btnExcluirLinha.Text = "Excluir Linha"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem15, Me.ToolStripSeparator4, Me.ToolStripMenuItem115, Me.ToolStripSeparator20, Me.ToolStripMenuItem21, Me.ToolStripSeparator14, Me.ToolStripMenuItem12, Me.ToolStripSeparator23, Me.ToolStripMenuItem41, Me.ToolStripSeparator24, Me.ToolStripMenuItem1, Me.ToolStripSeparator5, Me.ToolStripMenuItem13, Me.ToolStripSeparator27, Me.ToolStripMenuItem22, Me.ToolStripMenuItem14, Me.btnLimparFiltros})
        Me.ToolStripDropDownButton2.Image = My.Resources.Resources.Filter2HS
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripDropDownButton2.Text = "ToolStripDropDownButton1"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtPesq_InicioVigencia})
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem15.Text = "Data Início Vigência"
        '
        'txtPesq_InicioVigencia
        '
        Me.txtPesq_InicioVigencia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPesq_InicioVigencia.MaxLength = 10
        Me.txtPesq_InicioVigencia.Name = "txtPesq_InicioVigencia"
        Me.txtPesq_InicioVigencia.Size = New System.Drawing.Size(100, 23)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(228, 6)
        '
        'ToolStripMenuItem115
        '
        Me.ToolStripMenuItem115.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtPesq_Codigo_Natureza})
        Me.ToolStripMenuItem115.Name = "ToolStripMenuItem115"
        Me.ToolStripMenuItem115.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem115.Text = "Código Natureza do Grupo"
        '
        'txtPesq_Codigo_Natureza
        '
        Me.txtPesq_Codigo_Natureza.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPesq_Codigo_Natureza.MaxLength = 2
        Me.txtPesq_Codigo_Natureza.Name = "txtPesq_Codigo_Natureza"
        Me.txtPesq_Codigo_Natureza.Size = New System.Drawing.Size(30, 23)
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(228, 6)
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtPesq_IndicadorTpConta})
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem21.Text = "Indicador do Tipo de Conta"
        '
        'txtPesq_IndicadorTpConta
        '
        Me.txtPesq_IndicadorTpConta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPesq_IndicadorTpConta.MaxLength = 1
        Me.txtPesq_IndicadorTpConta.Name = "txtPesq_IndicadorTpConta"
        Me.txtPesq_IndicadorTpConta.Size = New System.Drawing.Size(30, 23)
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(228, 6)
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtPesq_NivelConta})
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem12.Text = "Nível da Conta"
        '
        'txtPesq_NivelConta
        '
        Me.txtPesq_NivelConta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPesq_NivelConta.MaxLength = 20
        Me.txtPesq_NivelConta.Name = "txtPesq_NivelConta"
        Me.txtPesq_NivelConta.Size = New System.Drawing.Size(140, 23)
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(228, 6)
        '
        'ToolStripMenuItem41
        '
        Me.ToolStripMenuItem41.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtPesq_CodigoConta})
        Me.ToolStripMenuItem41.Name = "ToolStripMenuItem41"
        Me.ToolStripMenuItem41.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem41.Text = "Código da Conta"
        '
        'txtPesq_CodigoConta
        '
        Me.txtPesq_CodigoConta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPesq_CodigoConta.MaxLength = 0
        Me.txtPesq_CodigoConta.Name = "txtPesq_CodigoConta"
        Me.txtPesq_CodigoConta.Size = New System.Drawing.Size(200, 23)
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(228, 6)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtPesq_NomeConta})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem1.Text = "Nome da Conta"
        '
        'txtPesq_NomeConta
        '
        Me.txtPesq_NomeConta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPesq_NomeConta.MaxLength = 20
        Me.txtPesq_NomeConta.Name = "txtPesq_NomeConta"
        Me.txtPesq_NomeConta.Size = New System.Drawing.Size(200, 23)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(228, 6)
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtPesq_CodContaRef})
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem13.Text = "Código da Conta Relacionada"
        '
        'txtPesq_CodContaRef
        '
        Me.txtPesq_CodContaRef.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPesq_CodContaRef.MaxLength = 20
        Me.txtPesq_CodContaRef.Name = "txtPesq_CodContaRef"
        Me.txtPesq_CodContaRef.Size = New System.Drawing.Size(200, 23)
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(228, 6)
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtPesq_CNPJEstab})
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem22.Text = "CNPJ do Estabelecimento"
        '
        'txtPesq_CNPJEstab
        '
        Me.txtPesq_CNPJEstab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPesq_CNPJEstab.MaxLength = 14
        Me.txtPesq_CNPJEstab.Name = "txtPesq_CNPJEstab"
        Me.txtPesq_CNPJEstab.Size = New System.Drawing.Size(150, 23)
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(228, 6)
        '
        'btnLimparFiltros
        '
        Me.btnLimparFiltros.Name = "btnLimparFiltros"
        Me.btnLimparFiltros.Size = New System.Drawing.Size(231, 22)
        Me.btnLimparFiltros.Text = "Limpar Filtros"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(148, 13)
        Me.Label1.TabIndex = 88
        Me.Label1.Text = "Código de Natureza do Grupo"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(257, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 13)
        Me.Label2.TabIndex = 90
        Me.Label2.Text = "Indicador do Tipo de Conta"
        '
        'txtNivelConta
        '
        Me.txtNivelConta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNivelConta.Location = New System.Drawing.Point(490, 82)
        Me.txtNivelConta.MaxLength = 5
        Me.txtNivelConta.Name = "txtNivelConta"
        Me.txtNivelConta.Size = New System.Drawing.Size(78, 20)
        Me.txtNivelConta.TabIndex = 93
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(487, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 13)
        Me.Label3.TabIndex = 92
        Me.Label3.Text = "Nível de Conta"
        '
        'txtCodigoConta
        '
        Me.txtCodigoConta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoConta.Location = New System.Drawing.Point(6, 135)
        Me.txtCodigoConta.MaxLength = 255
        Me.txtCodigoConta.Name = "txtCodigoConta"
        Me.txtCodigoConta.Size = New System.Drawing.Size(211, 20)
        Me.txtCodigoConta.TabIndex = 95
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 119)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 13)
        Me.Label4.TabIndex = 94
        Me.Label4.Text = "Código da Conta"
        '
        'txtNomeConta
        '
        Me.txtNomeConta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomeConta.Location = New System.Drawing.Point(260, 135)
        Me.txtNomeConta.MaxLength = 60
        Me.txtNomeConta.Name = "txtNomeConta"
        Me.txtNomeConta.Size = New System.Drawing.Size(211, 20)
        Me.txtNomeConta.TabIndex = 97
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(257, 119)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(81, 13)
        Me.Label5.TabIndex = 96
        Me.Label5.Text = "Nome da Conta"
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(0, 28)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(852, 296)
        Me.DataGridView1.TabIndex = 99
        '
        'cmbCodigoNaturezaGrupo
        '
        Me.cmbCodigoNaturezaGrupo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCodigoNaturezaGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCodigoNaturezaGrupo.FormattingEnabled = True
        Me.cmbCodigoNaturezaGrupo.Location = New System.Drawing.Point(6, 82)
        Me.cmbCodigoNaturezaGrupo.Name = "cmbCodigoNaturezaGrupo"
        Me.cmbCodigoNaturezaGrupo.Size = New System.Drawing.Size(211, 21)
        Me.cmbCodigoNaturezaGrupo.TabIndex = 100
        '
        'cmbIndicadorTipoConta
        '
        Me.cmbIndicadorTipoConta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIndicadorTipoConta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbIndicadorTipoConta.FormattingEnabled = True
        Me.cmbIndicadorTipoConta.Location = New System.Drawing.Point(260, 82)
        Me.cmbIndicadorTipoConta.Name = "cmbIndicadorTipoConta"
        Me.cmbIndicadorTipoConta.Size = New System.Drawing.Size(183, 21)
        Me.cmbIndicadorTipoConta.TabIndex = 101
        '
        'gpbxEdicao
        '
        Me.gpbxEdicao.Controls.Add(Me.txtFinal)
        Me.gpbxEdicao.Controls.Add(Me.txtInicial)
        Me.gpbxEdicao.Controls.Add(Me.DataGridView2)
        Me.gpbxEdicao.Controls.Add(Me.Label11)
        Me.gpbxEdicao.Controls.Add(Me.Label10)
        Me.gpbxEdicao.Controls.Add(Me.mskDT_ALT)
        Me.gpbxEdicao.Controls.Add(Me.Label9)
        Me.gpbxEdicao.Controls.Add(Me.Label8)
        Me.gpbxEdicao.Controls.Add(Me.txtCNPJEstab)
        Me.gpbxEdicao.Controls.Add(Me.Label7)
        Me.gpbxEdicao.Controls.Add(Me.txtCodCtaRef)
        Me.gpbxEdicao.Controls.Add(Me.Label6)
        Me.gpbxEdicao.Controls.Add(Me.txtNivelConta)
        Me.gpbxEdicao.Controls.Add(Me.cmbIndicadorTipoConta)
        Me.gpbxEdicao.Controls.Add(Me.Label1)
        Me.gpbxEdicao.Controls.Add(Me.cmbCodigoNaturezaGrupo)
        Me.gpbxEdicao.Controls.Add(Me.Label2)
        Me.gpbxEdicao.Controls.Add(Me.Label3)
        Me.gpbxEdicao.Controls.Add(Me.txtNomeConta)
        Me.gpbxEdicao.Controls.Add(Me.Label4)
        Me.gpbxEdicao.Controls.Add(Me.Label5)
        Me.gpbxEdicao.Controls.Add(Me.txtCodigoConta)
        Me.gpbxEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpbxEdicao.Location = New System.Drawing.Point(12, 328)
        Me.gpbxEdicao.Name = "gpbxEdicao"
        Me.gpbxEdicao.Size = New System.Drawing.Size(828, 217)
        Me.gpbxEdicao.TabIndex = 102
        Me.gpbxEdicao.TabStop = False
        Me.gpbxEdicao.Text = "Campos para Edição:"
        '
        'txtFinal
        '
        Me.txtFinal.Location = New System.Drawing.Point(260, 43)
        Me.txtFinal.Mask = "00/00/0000"
        Me.txtFinal.Name = "txtFinal"
        Me.txtFinal.Size = New System.Drawing.Size(98, 20)
        Me.txtFinal.TabIndex = 117
        Me.txtFinal.ValidatingType = GetType(Date)
        '
        'txtInicial
        '
        Me.txtInicial.Location = New System.Drawing.Point(6, 43)
        Me.txtInicial.Mask = "00/00/0000"
        Me.txtInicial.Name = "txtInicial"
        Me.txtInicial.Size = New System.Drawing.Size(98, 20)
        Me.txtInicial.TabIndex = 116
        Me.txtInicial.ValidatingType = GetType(Date)
        '
        'DataGridView2
        '
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(774, 15)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.Size = New System.Drawing.Size(48, 48)
        Me.DataGridView2.TabIndex = 115
        Me.DataGridView2.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(257, 27)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(99, 13)
        Me.Label11.TabIndex = 112
        Me.Label11.Text = "Data Vigência Final"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(3, 27)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 13)
        Me.Label10.TabIndex = 110
        Me.Label10.Text = "Data Vigência Inicial"
        '
        'mskDT_ALT
        '
        Me.mskDT_ALT.Location = New System.Drawing.Point(617, 83)
        Me.mskDT_ALT.Mask = "00/00/0000"
        Me.mskDT_ALT.Name = "mskDT_ALT"
        Me.mskDT_ALT.Size = New System.Drawing.Size(98, 20)
        Me.mskDT_ALT.TabIndex = 109
        Me.mskDT_ALT.ValidatingType = GetType(Date)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(614, 67)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(138, 13)
        Me.Label9.TabIndex = 108
        Me.Label9.Text = "Data de Alteração/Inclusão"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(177, 183)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(474, 13)
        Me.Label8.TabIndex = 107
        Me.Label8.Text = "(No caso da conta informada no campo ""Código da Conta"" ser específica de um estab" & _
            "elecimento.)"
        '
        'txtCNPJEstab
        '
        Me.txtCNPJEstab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCNPJEstab.Location = New System.Drawing.Point(6, 180)
        Me.txtCNPJEstab.MaxLength = 14
        Me.txtCNPJEstab.Name = "txtCNPJEstab"
        Me.txtCNPJEstab.Size = New System.Drawing.Size(165, 20)
        Me.txtCNPJEstab.TabIndex = 106
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 164)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(132, 13)
        Me.Label7.TabIndex = 105
        Me.Label7.Text = "CNPJ do estabelecimento " & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtCodCtaRef
        '
        Me.txtCodCtaRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodCtaRef.Location = New System.Drawing.Point(490, 135)
        Me.txtCodCtaRef.MaxLength = 60
        Me.txtCodCtaRef.Name = "txtCodCtaRef"
        Me.txtCodCtaRef.Size = New System.Drawing.Size(183, 20)
        Me.txtCodCtaRef.TabIndex = 104
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(487, 119)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(257, 13)
        Me.Label6.TabIndex = 103
        Me.Label6.Text = "Código da conta correlacionada no Plano de Contas " & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'frmTORROREXRegistro0500
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(856, 578)
        Me.ControlBox = False
        Me.Controls.Add(Me.gpbxEdicao)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTORROREXRegistro0500"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "(T107) - Plano de Contas Contábeis (0500)"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbxEdicao.ResumeLayout(False)
        Me.gpbxEdicao.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ofd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents sfd As System.Windows.Forms.SaveFileDialog
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSair As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNivelConta As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoConta As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtNomeConta As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnNova As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnExcluirLinha As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblUltimoRegistro As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnImportar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnValidar As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbCodigoNaturezaGrupo As System.Windows.Forms.ComboBox
    Friend WithEvents cmbIndicadorTipoConta As System.Windows.Forms.ComboBox
    Friend WithEvents gpbxEdicao As System.Windows.Forms.GroupBox
    Friend WithEvents btnExportarExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtCNPJEstab As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtCodCtaRef As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents mskDT_ALT As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripDropDownButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem115 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtPesq_Codigo_Natureza As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtPesq_IndicadorTpConta As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtPesq_NivelConta As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem41 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtPesq_CodigoConta As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtPesq_CodContaRef As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem22 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtPesq_CNPJEstab As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnLimparFiltros As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtPesq_InicioVigencia As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtPesq_NomeConta As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents txtFinal As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtInicial As System.Windows.Forms.MaskedTextBox

End Class

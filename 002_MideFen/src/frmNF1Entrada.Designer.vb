Partial Class frmNF1Entrada
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.tabDadosNF = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.optS = New System.Windows.Forms.RadioButton
        Me.optE = New System.Windows.Forms.RadioButton
        Me.GroupBox52 = New System.Windows.Forms.GroupBox
        Me.cmbCOD_CONS = New System.Windows.Forms.ComboBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.txtVlrTotalManual = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmbModeloDocumento = New System.Windows.Forms.ComboBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.cmbNaturezaOperacao = New System.Windows.Forms.ComboBox
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.lnkCadParticipante = New System.Windows.Forms.LinkLabel
        Me.cmdPais = New System.Windows.Forms.Button
        Me.cmdMunicipio = New System.Windows.Forms.Button
        Me.cmdConsultaParticipante = New System.Windows.Forms.Button
        Me.txtTelefone = New System.Windows.Forms.TextBox
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.txtSuframa = New System.Windows.Forms.TextBox
        Me.txtPais = New System.Windows.Forms.TextBox
        Me.txtCodigoPais = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.txtComplemento = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCodigoCidade = New System.Windows.Forms.TextBox
        Me.txtIESubst = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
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
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtRazaoSocial = New System.Windows.Forms.TextBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Label76 = New System.Windows.Forms.Label
        Me.txtCNPJCPFEmitente = New System.Windows.Forms.TextBox
        Me.Label75 = New System.Windows.Forms.Label
        Me.optC = New System.Windows.Forms.RadioButton
        Me.optN = New System.Windows.Forms.RadioButton
        Me.optR = New System.Windows.Forms.RadioButton
        Me.optI = New System.Windows.Forms.RadioButton
        Me.txtMotivoCancelamento = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtDataEmissao = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtNumero = New System.Windows.Forms.TextBox
        Me.txtSerie = New System.Windows.Forms.TextBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.optOutros = New System.Windows.Forms.RadioButton
        Me.optPrazo = New System.Windows.Forms.RadioButton
        Me.optAvista = New System.Windows.Forms.RadioButton
        Me.txtCondicaoPagto = New System.Windows.Forms.TextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.cmbCFOP = New System.Windows.Forms.ComboBox
        Me.grpTpNF = New System.Windows.Forms.GroupBox
        Me.txtDataEntradaSaidaApuracao = New System.Windows.Forms.MaskedTextBox
        Me.txtDataEntradaSaida = New System.Windows.Forms.MaskedTextBox
        Me.Label133 = New System.Windows.Forms.Label
        Me.lblDataEntradaSaida = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label126 = New System.Windows.Forms.Label
        Me.Label129 = New System.Windows.Forms.Label
        Me.grpFiltroProduto = New System.Windows.Forms.GroupBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.btnPesqProduto = New System.Windows.Forms.Button
        Me.txtFiltroDesc = New System.Windows.Forms.TextBox
        Me.btnExcluirItem = New System.Windows.Forms.Button
        Me.btnNovoItem = New System.Windows.Forms.Button
        Me.DataGridItens = New System.Windows.Forms.DataGridView
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.btnSumarizaNota = New System.Windows.Forms.Button
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.Label74 = New System.Windows.Forms.Label
        Me.txtValorRetidoPrev = New System.Windows.Forms.TextBox
        Me.txtBaseRetidoPrev = New System.Windows.Forms.TextBox
        Me.txtValorTotal = New System.Windows.Forms.TextBox
        Me.txtValorRetidoIRRF = New System.Windows.Forms.TextBox
        Me.Label73 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.txtBaseIRRF = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.txtValorRetidoCSLL = New System.Windows.Forms.TextBox
        Me.Label63 = New System.Windows.Forms.Label
        Me.txtValorRetidoCOFINS = New System.Windows.Forms.TextBox
        Me.txtValorRetidoPIS = New System.Windows.Forms.TextBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.txtTotalPISServicos = New System.Windows.Forms.TextBox
        Me.txtTotalCOFINSServicos = New System.Windows.Forms.TextBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.txtTotalServicos = New System.Windows.Forms.TextBox
        Me.txtValorISS = New System.Windows.Forms.TextBox
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.txtValorOutras = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtDesconto = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.txtValorSeguro = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtValorFrete = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.txtTotalPIS = New System.Windows.Forms.TextBox
        Me.txtTotalCOFINS = New System.Windows.Forms.TextBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.txtTotalIPI = New System.Windows.Forms.TextBox
        Me.txtTotalProduto = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.txtBaseICMSSubs = New System.Windows.Forms.TextBox
        Me.txtBaseICMS = New System.Windows.Forms.TextBox
        Me.txtValorICMSSubs = New System.Windows.Forms.TextBox
        Me.txtValorICMS = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.txtCodObsFisco = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtObsContribuinte = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtObsFisco = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cmbIND_FRT = New System.Windows.Forms.ComboBox
        Me.optSemFrete = New System.Windows.Forms.RadioButton
        Me.optTerceiros = New System.Windows.Forms.RadioButton
        Me.optDestinatario = New System.Windows.Forms.RadioButton
        Me.optEmitente = New System.Windows.Forms.RadioButton
        Me.txtUFTransp = New System.Windows.Forms.TextBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Label80 = New System.Windows.Forms.Label
        Me.txtANTTPlaca = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtUFPlaca = New System.Windows.Forms.TextBox
        Me.txtPlacaTransp = New System.Windows.Forms.TextBox
        Me.txtIETransp = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtCGCTransp = New System.Windows.Forms.TextBox
        Me.txtCidadeTransp = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtEnderecoTransp = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtTransportador = New System.Windows.Forms.TextBox
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.txtPesoBruto = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtPesoLiquido = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtNumeroVolume = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtMarcaVolume = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtEspecieVolume = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtQtdeVolume = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.TabDocRefer = New System.Windows.Forms.TabPage
        Me.grpDocReferenciado = New System.Windows.Forms.GroupBox
        Me.btnSalvaDocReferenciado = New System.Windows.Forms.Button
        Me.txtC112_NUM_DA = New System.Windows.Forms.TextBox
        Me.Label107 = New System.Windows.Forms.Label
        Me.Label108 = New System.Windows.Forms.Label
        Me.txtC112_DT_PGTO = New System.Windows.Forms.DateTimePicker
        Me.Label109 = New System.Windows.Forms.Label
        Me.txtC112_DT_VCTO = New System.Windows.Forms.DateTimePicker
        Me.txtC112_COD_AUT = New System.Windows.Forms.TextBox
        Me.Label110 = New System.Windows.Forms.Label
        Me.txtC112_VL_DA = New System.Windows.Forms.TextBox
        Me.Label112 = New System.Windows.Forms.Label
        Me.cmbC112_COD_DA = New System.Windows.Forms.ComboBox
        Me.Label113 = New System.Windows.Forms.Label
        Me.cmbC112_UF = New System.Windows.Forms.ComboBox
        Me.Label114 = New System.Windows.Forms.Label
        Me.tabNotaFiscalReferenciada = New System.Windows.Forms.TabPage
        Me.GroupBox47 = New System.Windows.Forms.GroupBox
        Me.txtC113_DT_DOC = New System.Windows.Forms.MaskedTextBox
        Me.txtC113_SER = New System.Windows.Forms.TextBox
        Me.Label121 = New System.Windows.Forms.Label
        Me.Label122 = New System.Windows.Forms.Label
        Me.txtC113_SUB = New System.Windows.Forms.TextBox
        Me.Label124 = New System.Windows.Forms.Label
        Me.Label125 = New System.Windows.Forms.Label
        Me.txtC113_NUM_DOC = New System.Windows.Forms.TextBox
        Me.GroupBox48 = New System.Windows.Forms.GroupBox
        Me.lblC113_COD_PART = New System.Windows.Forms.Label
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel
        Me.txtC113_COD_PART = New System.Windows.Forms.TextBox
        Me.GroupBox49 = New System.Windows.Forms.GroupBox
        Me.cmbC113_COD_MOD = New System.Windows.Forms.ComboBox
        Me.GroupBox50 = New System.Windows.Forms.GroupBox
        Me.optC113_IND_EMIT_T = New System.Windows.Forms.RadioButton
        Me.optC113_IND_EMIT_P = New System.Windows.Forms.RadioButton
        Me.Label127 = New System.Windows.Forms.Label
        Me.GroupBox51 = New System.Windows.Forms.GroupBox
        Me.optC113_IND_OPER_S = New System.Windows.Forms.RadioButton
        Me.optC113_IND_OPER_E = New System.Windows.Forms.RadioButton
        Me.Label128 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.PnlFaturas = New System.Windows.Forms.Panel
        Me.txtFaturas = New System.Windows.Forms.TextBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label131 = New System.Windows.Forms.Label
        Me.Label130 = New System.Windows.Forms.Label
        Me.Label132 = New System.Windows.Forms.Label
        Me.Label134 = New System.Windows.Forms.Label
        Me.Label135 = New System.Windows.Forms.Label
        Me.Label136 = New System.Windows.Forms.Label
        Me.DataGridFaturas = New System.Windows.Forms.DataGridView
        Me.btnExcluirFatura = New System.Windows.Forms.Button
        Me.tabLogAlteracao = New System.Windows.Forms.TabPage
        Me.txtLogCompleto = New System.Windows.Forms.TextBox
        Me.dtgLogs = New System.Windows.Forms.DataGridView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Toolbar = New System.Windows.Forms.ToolStrip
        Me.btnNovo = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.btnSalvar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.btnExcluir = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.btnSair = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.cmbModeloDocumentoFiltro = New System.Windows.Forms.ToolStripComboBox
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton
        Me.btnNumero = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnExcel = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.btnOpcoes = New System.Windows.Forms.ToolStripDropDownButton
        Me.btnPLUxClasse = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.btnImportar = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.btnImpMod01 = New System.Windows.Forms.ToolStripMenuItem
        Me.btnImpECF = New System.Windows.Forms.ToolStripMenuItem
        Me.btnImpECFSExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.txtCompetencia = New System.Windows.Forms.DateTimePicker
        Me.pnlMod01 = New System.Windows.Forms.Panel
        Me.btnBuscarDadosParticipante = New System.Windows.Forms.Button
        Me.Label123 = New System.Windows.Forms.Label
        Me.btnSalvarMod01 = New System.Windows.Forms.Button
        Me.btnFechar = New System.Windows.Forms.Button
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.ofd = New System.Windows.Forms.OpenFileDialog
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.txtC113_DT_DOC2 = New System.Windows.Forms.MaskedTextBox
        Me.txtC113_SER2 = New System.Windows.Forms.TextBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.txtC113_SUB2 = New System.Windows.Forms.TextBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.txtC113_NUM_DOC2 = New System.Windows.Forms.TextBox
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.lblC113_COD_PART2 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.txtC113_COD_PART2 = New System.Windows.Forms.TextBox
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.cmbC113_COD_MOD2 = New System.Windows.Forms.ComboBox
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.optC113_IND_EMIT_T2 = New System.Windows.Forms.RadioButton
        Me.optC113_IND_EMIT_P2 = New System.Windows.Forms.RadioButton
        Me.Label54 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.optC113_IND_OPER_S2 = New System.Windows.Forms.RadioButton
        Me.optC113_IND_OPER_E2 = New System.Windows.Forms.RadioButton
        Me.Label61 = New System.Windows.Forms.Label
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.GroupBox23 = New System.Windows.Forms.GroupBox
        Me.Label79 = New System.Windows.Forms.Label
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.GroupBox24 = New System.Windows.Forms.GroupBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.GroupBox25 = New System.Windows.Forms.GroupBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.Label81 = New System.Windows.Forms.Label
        Me.GroupBox26 = New System.Windows.Forms.GroupBox
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.Label82 = New System.Windows.Forms.Label
        Me.GroupBox27 = New System.Windows.Forms.GroupBox
        Me.MaskedTextBox2 = New System.Windows.Forms.MaskedTextBox
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label84 = New System.Windows.Forms.Label
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.Label85 = New System.Windows.Forms.Label
        Me.Label86 = New System.Windows.Forms.Label
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.GroupBox28 = New System.Windows.Forms.GroupBox
        Me.Label87 = New System.Windows.Forms.Label
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.GroupBox29 = New System.Windows.Forms.GroupBox
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.GroupBox30 = New System.Windows.Forms.GroupBox
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.Label88 = New System.Windows.Forms.Label
        Me.GroupBox31 = New System.Windows.Forms.GroupBox
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.RadioButton8 = New System.Windows.Forms.RadioButton
        Me.Label89 = New System.Windows.Forms.Label
        Me.chkNaoPossuiDuplicatas2 = New System.Windows.Forms.CheckBox
        Me.Label90 = New System.Windows.Forms.Label
        Me.btnLimparGridFaturas2 = New System.Windows.Forms.Button
        Me.txtFaturas2 = New System.Windows.Forms.TextBox
        Me.DataGridFaturas2 = New System.Windows.Forms.DataGridView
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label91 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.DataGridView3 = New System.Windows.Forms.DataGridView
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.Label92 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.TextBox10 = New System.Windows.Forms.TextBox
        Me.DataGridView4 = New System.Windows.Forms.DataGridView
        Me.GroupBox32 = New System.Windows.Forms.GroupBox
        Me.MaskedTextBox3 = New System.Windows.Forms.MaskedTextBox
        Me.TextBox11 = New System.Windows.Forms.TextBox
        Me.Label93 = New System.Windows.Forms.Label
        Me.Label94 = New System.Windows.Forms.Label
        Me.TextBox12 = New System.Windows.Forms.TextBox
        Me.Label95 = New System.Windows.Forms.Label
        Me.Label96 = New System.Windows.Forms.Label
        Me.TextBox13 = New System.Windows.Forms.TextBox
        Me.GroupBox33 = New System.Windows.Forms.GroupBox
        Me.Label97 = New System.Windows.Forms.Label
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
        Me.TextBox14 = New System.Windows.Forms.TextBox
        Me.GroupBox34 = New System.Windows.Forms.GroupBox
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.GroupBox35 = New System.Windows.Forms.GroupBox
        Me.RadioButton9 = New System.Windows.Forms.RadioButton
        Me.RadioButton10 = New System.Windows.Forms.RadioButton
        Me.Label98 = New System.Windows.Forms.Label
        Me.GroupBox36 = New System.Windows.Forms.GroupBox
        Me.RadioButton11 = New System.Windows.Forms.RadioButton
        Me.RadioButton12 = New System.Windows.Forms.RadioButton
        Me.Label99 = New System.Windows.Forms.Label
        Me.GroupBox37 = New System.Windows.Forms.GroupBox
        Me.MaskedTextBox4 = New System.Windows.Forms.MaskedTextBox
        Me.TextBox15 = New System.Windows.Forms.TextBox
        Me.Label100 = New System.Windows.Forms.Label
        Me.Label101 = New System.Windows.Forms.Label
        Me.TextBox16 = New System.Windows.Forms.TextBox
        Me.Label102 = New System.Windows.Forms.Label
        Me.Label103 = New System.Windows.Forms.Label
        Me.TextBox17 = New System.Windows.Forms.TextBox
        Me.GroupBox38 = New System.Windows.Forms.GroupBox
        Me.Label104 = New System.Windows.Forms.Label
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel
        Me.TextBox18 = New System.Windows.Forms.TextBox
        Me.GroupBox39 = New System.Windows.Forms.GroupBox
        Me.ComboBox4 = New System.Windows.Forms.ComboBox
        Me.GroupBox40 = New System.Windows.Forms.GroupBox
        Me.RadioButton13 = New System.Windows.Forms.RadioButton
        Me.RadioButton14 = New System.Windows.Forms.RadioButton
        Me.Label105 = New System.Windows.Forms.Label
        Me.GroupBox41 = New System.Windows.Forms.GroupBox
        Me.RadioButton15 = New System.Windows.Forms.RadioButton
        Me.RadioButton16 = New System.Windows.Forms.RadioButton
        Me.Label106 = New System.Windows.Forms.Label
        Me.GroupBox42 = New System.Windows.Forms.GroupBox
        Me.MaskedTextBox5 = New System.Windows.Forms.MaskedTextBox
        Me.TextBox19 = New System.Windows.Forms.TextBox
        Me.Label111 = New System.Windows.Forms.Label
        Me.Label115 = New System.Windows.Forms.Label
        Me.TextBox20 = New System.Windows.Forms.TextBox
        Me.Label116 = New System.Windows.Forms.Label
        Me.Label117 = New System.Windows.Forms.Label
        Me.TextBox21 = New System.Windows.Forms.TextBox
        Me.GroupBox43 = New System.Windows.Forms.GroupBox
        Me.Label118 = New System.Windows.Forms.Label
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel
        Me.TextBox22 = New System.Windows.Forms.TextBox
        Me.GroupBox44 = New System.Windows.Forms.GroupBox
        Me.ComboBox5 = New System.Windows.Forms.ComboBox
        Me.GroupBox45 = New System.Windows.Forms.GroupBox
        Me.RadioButton17 = New System.Windows.Forms.RadioButton
        Me.RadioButton18 = New System.Windows.Forms.RadioButton
        Me.Label119 = New System.Windows.Forms.Label
        Me.GroupBox46 = New System.Windows.Forms.GroupBox
        Me.RadioButton19 = New System.Windows.Forms.RadioButton
        Me.RadioButton20 = New System.Windows.Forms.RadioButton
        Me.Label120 = New System.Windows.Forms.Label
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ProgressBar1 = New System.Windows.Forms.ToolStripProgressBar
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDadosNF.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox52.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.grpTpNF.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grpFiltroProduto.SuspendLayout()
        CType(Me.DataGridItens, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.TabDocRefer.SuspendLayout()
        Me.grpDocReferenciado.SuspendLayout()
        Me.tabNotaFiscalReferenciada.SuspendLayout()
        Me.GroupBox47.SuspendLayout()
        Me.GroupBox48.SuspendLayout()
        Me.GroupBox49.SuspendLayout()
        Me.GroupBox50.SuspendLayout()
        Me.GroupBox51.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.PnlFaturas.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DataGridFaturas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLogAlteracao.SuspendLayout()
        CType(Me.dtgLogs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Toolbar.SuspendLayout()
        Me.pnlMod01.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        Me.GroupBox30.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        CType(Me.DataGridFaturas2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox32.SuspendLayout()
        Me.GroupBox33.SuspendLayout()
        Me.GroupBox34.SuspendLayout()
        Me.GroupBox35.SuspendLayout()
        Me.GroupBox36.SuspendLayout()
        Me.GroupBox37.SuspendLayout()
        Me.GroupBox38.SuspendLayout()
        Me.GroupBox39.SuspendLayout()
        Me.GroupBox40.SuspendLayout()
        Me.GroupBox41.SuspendLayout()
        Me.GroupBox42.SuspendLayout()
        Me.GroupBox43.SuspendLayout()
        Me.GroupBox44.SuspendLayout()
        Me.GroupBox45.SuspendLayout()
        Me.GroupBox46.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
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
        Me.DataGridView1.Location = New System.Drawing.Point(4, 28)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(894, 228)
        Me.DataGridView1.TabIndex = 0
        '
        'tabDadosNF
        '
        Me.tabDadosNF.Controls.Add(Me.TabPage1)
        Me.tabDadosNF.Controls.Add(Me.TabPage2)
        Me.tabDadosNF.Controls.Add(Me.TabPage5)
        Me.tabDadosNF.Controls.Add(Me.TabPage3)
        Me.tabDadosNF.Controls.Add(Me.TabDocRefer)
        Me.tabDadosNF.Controls.Add(Me.tabNotaFiscalReferenciada)
        Me.tabDadosNF.Controls.Add(Me.TabPage4)
        Me.tabDadosNF.Controls.Add(Me.tabLogAlteracao)
        Me.tabDadosNF.Location = New System.Drawing.Point(0, 262)
        Me.tabDadosNF.Name = "tabDadosNF"
        Me.tabDadosNF.SelectedIndex = 0
        Me.tabDadosNF.Size = New System.Drawing.Size(894, 359)
        Me.tabDadosNF.TabIndex = 57
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox52)
        Me.TabPage1.Controls.Add(Me.Label48)
        Me.TabPage1.Controls.Add(Me.txtVlrTotalManual)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        Me.TabPage1.Controls.Add(Me.GroupBox18)
        Me.TabPage1.Controls.Add(Me.GroupBox9)
        Me.TabPage1.Controls.Add(Me.GroupBox7)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.grpTpNF)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(886, 333)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Identificação da NF"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.optS)
        Me.GroupBox4.Controls.Add(Me.optE)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(9, 121)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(177, 40)
        Me.GroupBox4.TabIndex = 137
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Tipo da Nota Fiscal"
        '
        'optS
        '
        Me.optS.AutoSize = True
        Me.optS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optS.Location = New System.Drawing.Point(84, 14)
        Me.optS.Name = "optS"
        Me.optS.Size = New System.Drawing.Size(54, 17)
        Me.optS.TabIndex = 11
        Me.optS.TabStop = True
        Me.optS.Text = "Saída"
        Me.optS.UseVisualStyleBackColor = True
        '
        'optE
        '
        Me.optE.AutoSize = True
        Me.optE.Checked = True
        Me.optE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optE.Location = New System.Drawing.Point(9, 16)
        Me.optE.Name = "optE"
        Me.optE.Size = New System.Drawing.Size(62, 17)
        Me.optE.TabIndex = 10
        Me.optE.TabStop = True
        Me.optE.Text = "Entrada"
        Me.optE.UseVisualStyleBackColor = True
        '
        'GroupBox52
        '
        Me.GroupBox52.Controls.Add(Me.cmbCOD_CONS)
        Me.GroupBox52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox52.Location = New System.Drawing.Point(237, 286)
        Me.GroupBox52.Name = "GroupBox52"
        Me.GroupBox52.Size = New System.Drawing.Size(225, 41)
        Me.GroupBox52.TabIndex = 22
        Me.GroupBox52.TabStop = False
        Me.GroupBox52.Text = "Classe de Consumo de Energia"
        '
        'cmbCOD_CONS
        '
        Me.cmbCOD_CONS.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbCOD_CONS.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCOD_CONS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCOD_CONS.FormattingEnabled = True
        Me.cmbCOD_CONS.Location = New System.Drawing.Point(6, 14)
        Me.cmbCOD_CONS.Name = "cmbCOD_CONS"
        Me.cmbCOD_CONS.Size = New System.Drawing.Size(212, 21)
        Me.cmbCOD_CONS.TabIndex = 21
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(616, 310)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(156, 13)
        Me.Label48.TabIndex = 136
        Me.Label48.Text = "TOTAL DA NOTA FISCAL:"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVlrTotalManual
        '
        Me.txtVlrTotalManual.BackColor = System.Drawing.Color.White
        Me.txtVlrTotalManual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVlrTotalManual.ForeColor = System.Drawing.Color.Blue
        Me.txtVlrTotalManual.Location = New System.Drawing.Point(778, 307)
        Me.txtVlrTotalManual.MaxLength = 15
        Me.txtVlrTotalManual.Name = "txtVlrTotalManual"
        Me.txtVlrTotalManual.Size = New System.Drawing.Size(93, 20)
        Me.txtVlrTotalManual.TabIndex = 135
        Me.txtVlrTotalManual.Text = "09999999.99"
        Me.txtVlrTotalManual.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbModeloDocumento)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(191, 198)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(190, 41)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Modelo Documento"
        '
        'cmbModeloDocumento
        '
        Me.cmbModeloDocumento.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbModeloDocumento.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbModeloDocumento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModeloDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbModeloDocumento.FormattingEnabled = True
        Me.cmbModeloDocumento.Location = New System.Drawing.Point(6, 14)
        Me.cmbModeloDocumento.Name = "cmbModeloDocumento"
        Me.cmbModeloDocumento.Size = New System.Drawing.Size(177, 21)
        Me.cmbModeloDocumento.TabIndex = 23
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.cmbNaturezaOperacao)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(3, 286)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(225, 41)
        Me.GroupBox6.TabIndex = 20
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Natureza da Operação"
        '
        'cmbNaturezaOperacao
        '
        Me.cmbNaturezaOperacao.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbNaturezaOperacao.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbNaturezaOperacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNaturezaOperacao.FormattingEnabled = True
        Me.cmbNaturezaOperacao.Location = New System.Drawing.Point(6, 14)
        Me.cmbNaturezaOperacao.Name = "cmbNaturezaOperacao"
        Me.cmbNaturezaOperacao.Size = New System.Drawing.Size(212, 21)
        Me.cmbNaturezaOperacao.TabIndex = 21
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.lnkCadParticipante)
        Me.GroupBox18.Controls.Add(Me.cmdPais)
        Me.GroupBox18.Controls.Add(Me.cmdMunicipio)
        Me.GroupBox18.Controls.Add(Me.cmdConsultaParticipante)
        Me.GroupBox18.Controls.Add(Me.txtTelefone)
        Me.GroupBox18.Controls.Add(Me.Label77)
        Me.GroupBox18.Controls.Add(Me.Label45)
        Me.GroupBox18.Controls.Add(Me.txtSuframa)
        Me.GroupBox18.Controls.Add(Me.txtPais)
        Me.GroupBox18.Controls.Add(Me.txtCodigoPais)
        Me.GroupBox18.Controls.Add(Me.Label44)
        Me.GroupBox18.Controls.Add(Me.txtComplemento)
        Me.GroupBox18.Controls.Add(Me.Label2)
        Me.GroupBox18.Controls.Add(Me.txtCodigoCidade)
        Me.GroupBox18.Controls.Add(Me.txtIESubst)
        Me.GroupBox18.Controls.Add(Me.Label15)
        Me.GroupBox18.Controls.Add(Me.txtIE)
        Me.GroupBox18.Controls.Add(Me.Label14)
        Me.GroupBox18.Controls.Add(Me.Label13)
        Me.GroupBox18.Controls.Add(Me.txtCnpjCpf)
        Me.GroupBox18.Controls.Add(Me.Label12)
        Me.GroupBox18.Controls.Add(Me.txtCidade)
        Me.GroupBox18.Controls.Add(Me.cmbUF)
        Me.GroupBox18.Controls.Add(Me.Label11)
        Me.GroupBox18.Controls.Add(Me.Label10)
        Me.GroupBox18.Controls.Add(Me.Label9)
        Me.GroupBox18.Controls.Add(Me.txtCep)
        Me.GroupBox18.Controls.Add(Me.txtBairro)
        Me.GroupBox18.Controls.Add(Me.Label8)
        Me.GroupBox18.Controls.Add(Me.txtNro)
        Me.GroupBox18.Controls.Add(Me.txtEndereco)
        Me.GroupBox18.Controls.Add(Me.Label7)
        Me.GroupBox18.Controls.Add(Me.Label6)
        Me.GroupBox18.Controls.Add(Me.Label5)
        Me.GroupBox18.Controls.Add(Me.txtRazaoSocial)
        Me.GroupBox18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox18.Location = New System.Drawing.Point(433, 10)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(447, 270)
        Me.GroupBox18.TabIndex = 24
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Dados do Emitente"
        '
        'lnkCadParticipante
        '
        Me.lnkCadParticipante.AutoSize = True
        Me.lnkCadParticipante.BackColor = System.Drawing.Color.Transparent
        Me.lnkCadParticipante.Location = New System.Drawing.Point(383, 61)
        Me.lnkCadParticipante.Name = "lnkCadParticipante"
        Me.lnkCadParticipante.Size = New System.Drawing.Size(47, 13)
        Me.lnkCadParticipante.TabIndex = 165
        Me.lnkCadParticipante.TabStop = True
        Me.lnkCadParticipante.Text = "(Pesq.)"
        Me.lnkCadParticipante.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdPais
        '
        Me.cmdPais.Image = My.Resources.Resources.FindHS
        Me.cmdPais.Location = New System.Drawing.Point(120, 213)
        Me.cmdPais.Name = "cmdPais"
        Me.cmdPais.Size = New System.Drawing.Size(24, 20)
        Me.cmdPais.TabIndex = 98
        Me.cmdPais.TabStop = False
        Me.cmdPais.UseVisualStyleBackColor = True
        '
        'cmdMunicipio
        '
        Me.cmdMunicipio.Image = My.Resources.Resources.FindHS
        Me.cmdMunicipio.Location = New System.Drawing.Point(120, 185)
        Me.cmdMunicipio.Name = "cmdMunicipio"
        Me.cmdMunicipio.Size = New System.Drawing.Size(24, 20)
        Me.cmdMunicipio.TabIndex = 97
        Me.cmdMunicipio.TabStop = False
        Me.cmdMunicipio.UseVisualStyleBackColor = True
        '
        'cmdConsultaParticipante
        '
        Me.cmdConsultaParticipante.Image = My.Resources.Resources.FindHS
        Me.cmdConsultaParticipante.Location = New System.Drawing.Point(414, 30)
        Me.cmdConsultaParticipante.Name = "cmdConsultaParticipante"
        Me.cmdConsultaParticipante.Size = New System.Drawing.Size(24, 20)
        Me.cmdConsultaParticipante.TabIndex = 96
        Me.cmdConsultaParticipante.TabStop = False
        Me.cmdConsultaParticipante.UseVisualStyleBackColor = True
        '
        'txtTelefone
        '
        Me.txtTelefone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTelefone.Location = New System.Drawing.Point(152, 161)
        Me.txtTelefone.MaxLength = 10
        Me.txtTelefone.Name = "txtTelefone"
        Me.txtTelefone.Size = New System.Drawing.Size(77, 20)
        Me.txtTelefone.TabIndex = 32
        Me.txtTelefone.Text = "9999999999"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.Location = New System.Drawing.Point(7, 164)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(142, 13)
        Me.Label77.TabIndex = 94
        Me.Label77.Text = "DDD + Telefone (10 digitos):"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(7, 242)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(75, 13)
        Me.Label45.TabIndex = 91
        Me.Label45.Text = "Insc. Suframa:"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSuframa
        '
        Me.txtSuframa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSuframa.Location = New System.Drawing.Point(82, 239)
        Me.txtSuframa.MaxLength = 9
        Me.txtSuframa.Name = "txtSuframa"
        Me.txtSuframa.Size = New System.Drawing.Size(64, 20)
        Me.txtSuframa.TabIndex = 36
        Me.txtSuframa.Text = "999999999"
        '
        'txtPais
        '
        Me.txtPais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPais.Location = New System.Drawing.Point(152, 211)
        Me.txtPais.MaxLength = 50
        Me.txtPais.Name = "txtPais"
        Me.txtPais.Size = New System.Drawing.Size(211, 20)
        Me.txtPais.TabIndex = 89
        Me.txtPais.Text = "AAAAAAAAABBBBBBBBBBCCCCCCCCCX"
        '
        'txtCodigoPais
        '
        Me.txtCodigoPais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoPais.Location = New System.Drawing.Point(61, 213)
        Me.txtCodigoPais.MaxLength = 4
        Me.txtCodigoPais.Name = "txtCodigoPais"
        Me.txtCodigoPais.Size = New System.Drawing.Size(55, 20)
        Me.txtCodigoPais.TabIndex = 34
        Me.txtCodigoPais.Text = "9999"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(22, 216)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(35, 13)
        Me.Label44.TabIndex = 86
        Me.Label44.Text = "Pais:"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtComplemento
        '
        Me.txtComplemento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComplemento.Location = New System.Drawing.Point(9, 135)
        Me.txtComplemento.MaxLength = 30
        Me.txtComplemento.Name = "txtComplemento"
        Me.txtComplemento.Size = New System.Drawing.Size(212, 20)
        Me.txtComplemento.TabIndex = 30
        Me.txtComplemento.Text = "AAAAAAAAABBBBBBBBBBCCCCCCCCCX"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 119)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 84
        Me.Label2.Text = "Complemento:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCodigoCidade
        '
        Me.txtCodigoCidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoCidade.Location = New System.Drawing.Point(61, 185)
        Me.txtCodigoCidade.MaxLength = 7
        Me.txtCodigoCidade.Name = "txtCodigoCidade"
        Me.txtCodigoCidade.Size = New System.Drawing.Size(55, 20)
        Me.txtCodigoCidade.TabIndex = 33
        Me.txtCodigoCidade.Text = "9999999"
        '
        'txtIESubst
        '
        Me.txtIESubst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIESubst.Location = New System.Drawing.Point(345, 239)
        Me.txtIESubst.MaxLength = 14
        Me.txtIESubst.Name = "txtIESubst"
        Me.txtIESubst.Size = New System.Drawing.Size(93, 20)
        Me.txtIESubst.TabIndex = 37
        Me.txtIESubst.Text = "99999999999999"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(152, 242)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(191, 13)
        Me.Label15.TabIndex = 80
        Me.Label15.Text = "Inscr. Estad. Subst. Tribut. UF Destino:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIE
        '
        Me.txtIE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIE.Location = New System.Drawing.Point(155, 32)
        Me.txtIE.MaxLength = 14
        Me.txtIE.Name = "txtIE"
        Me.txtIE.Size = New System.Drawing.Size(107, 20)
        Me.txtIE.TabIndex = 26
        Me.txtIE.Text = "99999999999999"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(152, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(92, 13)
        Me.Label14.TabIndex = 78
        Me.Label14.Text = "Insc. Estadual:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(298, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(71, 13)
        Me.Label13.TabIndex = 77
        Me.Label13.Text = "CNPJ/CPF:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCnpjCpf
        '
        Me.txtCnpjCpf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCnpjCpf.Location = New System.Drawing.Point(301, 32)
        Me.txtCnpjCpf.MaxLength = 14
        Me.txtCnpjCpf.Name = "txtCnpjCpf"
        Me.txtCnpjCpf.Size = New System.Drawing.Size(107, 20)
        Me.txtCnpjCpf.TabIndex = 25
        Me.txtCnpjCpf.Text = "99999999999999"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(376, 82)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(54, 13)
        Me.Label12.TabIndex = 75
        Me.Label12.Text = "Número:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCidade
        '
        Me.txtCidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCidade.Location = New System.Drawing.Point(152, 185)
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
        Me.cmbUF.Location = New System.Drawing.Point(98, 30)
        Me.cmbUF.Name = "cmbUF"
        Me.cmbUF.Size = New System.Drawing.Size(46, 21)
        Me.cmbUF.TabIndex = 73
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(97, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(27, 13)
        Me.Label11.TabIndex = 70
        Me.Label11.Text = "UF:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(7, 187)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(50, 13)
        Me.Label10.TabIndex = 69
        Me.Label10.Text = "Cidade:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(377, 192)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 13)
        Me.Label9.TabIndex = 68
        Me.Label9.Text = "CEP:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCep
        '
        Me.txtCep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCep.Location = New System.Drawing.Point(377, 211)
        Me.txtCep.MaxLength = 8
        Me.txtCep.Name = "txtCep"
        Me.txtCep.Size = New System.Drawing.Size(61, 20)
        Me.txtCep.TabIndex = 35
        Me.txtCep.Text = "99999999"
        '
        'txtBairro
        '
        Me.txtBairro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBairro.Location = New System.Drawing.Point(227, 135)
        Me.txtBairro.MaxLength = 30
        Me.txtBairro.Name = "txtBairro"
        Me.txtBairro.Size = New System.Drawing.Size(212, 20)
        Me.txtBairro.TabIndex = 31
        Me.txtBairro.Text = "AAAAAAAAABBBBBBBBBBCCCCCCCCCX"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(224, 123)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 13)
        Me.Label8.TabIndex = 65
        Me.Label8.Text = "Bairro:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNro
        '
        Me.txtNro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNro.Location = New System.Drawing.Point(379, 96)
        Me.txtNro.MaxLength = 10
        Me.txtNro.Name = "txtNro"
        Me.txtNro.Size = New System.Drawing.Size(59, 20)
        Me.txtNro.TabIndex = 29
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub

End Class

Partial Class frmProdutoReferencial
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.tooltrip = New System.Windows.Forms.ToolStrip
        Me.btnRetornar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnSair = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.lblProcurar = New System.Windows.Forms.ToolStripLabel
        Me.txtProcurar = New System.Windows.Forms.ToolStripTextBox
        Me.btnProcurar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TabReg = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.btnExcluirItemFederal = New System.Windows.Forms.Button
        Me.cmbVigenciaInicio = New System.Windows.Forms.ComboBox
        Me.txtVigenciaFinal = New System.Windows.Forms.MaskedTextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.txtUnidPISCofins = New System.Windows.Forms.TextBox
        Me.GpPautaFederal = New System.Windows.Forms.GroupBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtValorICMSPauta = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.txtICMSPauta = New System.Windows.Forms.TextBox
        Me.txtLeiICMSPauta = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtNatRecCofinsInd = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.cmbSITCOFINSSaida = New System.Windows.Forms.ComboBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.txtNatRecCOFINS = New System.Windows.Forms.TextBox
        Me.cmbSITCOFINS = New System.Windows.Forms.ComboBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.GpCofinsPres1 = New System.Windows.Forms.GroupBox
        Me.lblCSTCOFINSSaidasLP = New System.Windows.Forms.Label
        Me.lblCSTCOFINSLP = New System.Windows.Forms.Label
        Me.txtCSTCofinsSaidasLP = New System.Windows.Forms.TextBox
        Me.txtCSTCofinsLP = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtLPresCOFINSMonofasico = New System.Windows.Forms.TextBox
        Me.txtLPresCOFINSAliq = New System.Windows.Forms.TextBox
        Me.txtLPresCOFINSValor = New System.Windows.Forms.TextBox
        Me.txtLeiCOFINS = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.txtLRealCOFINSAliqSaida = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.txtLRealCOFINSMonofasico = New System.Windows.Forms.TextBox
        Me.txtLRealCOFINSAliq = New System.Windows.Forms.TextBox
        Me.txtLRealCOFINSValor = New System.Windows.Forms.TextBox
        Me.GroupBox23 = New System.Windows.Forms.GroupBox
        Me.btnVerImpostos = New System.Windows.Forms.Button
        Me.txtDataBaseConsulta = New System.Windows.Forms.MaskedTextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.txtcEnq = New System.Windows.Forms.TextBox
        Me.Label75 = New System.Windows.Forms.Label
        Me.txtValorIPIPauta = New System.Windows.Forms.TextBox
        Me.cmbIndicadorApuracaoIPI = New System.Windows.Forms.ComboBox
        Me.txtLeiIPI = New System.Windows.Forms.TextBox
        Me.cmbSITIPI = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.txtIPI = New System.Windows.Forms.TextBox
        Me.txtEX_IPI = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txtNatRecPisInd = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.cmbSITPISSaida = New System.Windows.Forms.ComboBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.txtNatRecPIS = New System.Windows.Forms.TextBox
        Me.cmbSITPIS = New System.Windows.Forms.ComboBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.GpPisPres1 = New System.Windows.Forms.GroupBox
        Me.lblCSTPisSaidasLP = New System.Windows.Forms.Label
        Me.lblCSTPisLP = New System.Windows.Forms.Label
        Me.txtCSTPisSaidasLP = New System.Windows.Forms.TextBox
        Me.txtCSTPisLP = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtLPresPISMonofasico = New System.Windows.Forms.TextBox
        Me.txtLPresPISAliq = New System.Windows.Forms.TextBox
        Me.txtLPresPISValor = New System.Windows.Forms.TextBox
        Me.txtLeiPIS = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.txtLRealPISAliqSaida = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtLRealPISMonofasico = New System.Windows.Forms.TextBox
        Me.txtLRealPISAliq = New System.Windows.Forms.TextBox
        Me.txtLRealPISValor = New System.Windows.Forms.TextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox71 = New System.Windows.Forms.GroupBox
        Me.Label230 = New System.Windows.Forms.Label
        Me.txtValorICMSPauta_1 = New System.Windows.Forms.TextBox
        Me.Label231 = New System.Windows.Forms.Label
        Me.txtICMSPauta_1 = New System.Windows.Forms.TextBox
        Me.txtLeiICMSPauta_1 = New System.Windows.Forms.TextBox
        Me.Label232 = New System.Windows.Forms.Label
        Me.GroupBox65 = New System.Windows.Forms.GroupBox
        Me.txtNatRecCOFINSInd_1 = New System.Windows.Forms.TextBox
        Me.Label209 = New System.Windows.Forms.Label
        Me.cmbSITCOFINSSaida_1 = New System.Windows.Forms.ComboBox
        Me.Label210 = New System.Windows.Forms.Label
        Me.Label211 = New System.Windows.Forms.Label
        Me.txtNatRecCOFINS_1 = New System.Windows.Forms.TextBox
        Me.cmbSITCOFINS_1 = New System.Windows.Forms.ComboBox
        Me.Label212 = New System.Windows.Forms.Label
        Me.GpCOFINSPres2 = New System.Windows.Forms.GroupBox
        Me.lblCSTCofinsSaidasLP1 = New System.Windows.Forms.Label
        Me.lblCSTCofinsLP1 = New System.Windows.Forms.Label
        Me.txtCSTCOFINSSaidasLP1 = New System.Windows.Forms.TextBox
        Me.txtCSTCofinsLP1 = New System.Windows.Forms.TextBox
        Me.Label213 = New System.Windows.Forms.Label
        Me.Label214 = New System.Windows.Forms.Label
        Me.Label215 = New System.Windows.Forms.Label
        Me.txtLPresCOFINSMonofasico_1 = New System.Windows.Forms.TextBox
        Me.txtLPresCOFINSAliq_1 = New System.Windows.Forms.TextBox
        Me.txtLPresCOFINSValor_1 = New System.Windows.Forms.TextBox
        Me.txtLeiCOFINS_1 = New System.Windows.Forms.TextBox
        Me.Label216 = New System.Windows.Forms.Label
        Me.GroupBox69 = New System.Windows.Forms.GroupBox
        Me.Label217 = New System.Windows.Forms.Label
        Me.Label218 = New System.Windows.Forms.Label
        Me.txtLRealCOFINSAliqSaida_1 = New System.Windows.Forms.TextBox
        Me.Label219 = New System.Windows.Forms.Label
        Me.Label220 = New System.Windows.Forms.Label
        Me.txtLRealCOFINSMonofasico_1 = New System.Windows.Forms.TextBox
        Me.txtLRealCOFINSAliq_1 = New System.Windows.Forms.TextBox
        Me.txtLRealCOFINSValor_1 = New System.Windows.Forms.TextBox
        Me.GroupBox58 = New System.Windows.Forms.GroupBox
        Me.txtNatRecPISInd_1 = New System.Windows.Forms.TextBox
        Me.Label185 = New System.Windows.Forms.Label
        Me.cmbSITPISSaida_1 = New System.Windows.Forms.ComboBox
        Me.Label186 = New System.Windows.Forms.Label
        Me.txtNatRecPIS_1 = New System.Windows.Forms.TextBox
        Me.cmbSITPIS_1 = New System.Windows.Forms.ComboBox
        Me.Label187 = New System.Windows.Forms.Label
        Me.GpPisPres2 = New System.Windows.Forms.GroupBox
        Me.lblCSTPISSaidasLP1 = New System.Windows.Forms.Label
        Me.lblCSTPISLP1 = New System.Windows.Forms.Label
        Me.txtCSTPISSaidasLP1 = New System.Windows.Forms.TextBox
        Me.txtCSTPISLP1 = New System.Windows.Forms.TextBox
        Me.Label188 = New System.Windows.Forms.Label
        Me.Label189 = New System.Windows.Forms.Label
        Me.Label190 = New System.Windows.Forms.Label
        Me.txtLPresPISMonofasico_1 = New System.Windows.Forms.TextBox
        Me.txtLPresPISAliq_1 = New System.Windows.Forms.TextBox
        Me.txtLPresPISValor_1 = New System.Windows.Forms.TextBox
        Me.txtLeiPIS_1 = New System.Windows.Forms.TextBox
        Me.Label191 = New System.Windows.Forms.Label
        Me.Label192 = New System.Windows.Forms.Label
        Me.GroupBox64 = New System.Windows.Forms.GroupBox
        Me.Label193 = New System.Windows.Forms.Label
        Me.txtLRealPISAliqSaida_1 = New System.Windows.Forms.TextBox
        Me.Label194 = New System.Windows.Forms.Label
        Me.Label195 = New System.Windows.Forms.Label
        Me.Label196 = New System.Windows.Forms.Label
        Me.txtLRealPISMonofasico_1 = New System.Windows.Forms.TextBox
        Me.txtLRealPISAliq_1 = New System.Windows.Forms.TextBox
        Me.txtLRealPISValor_1 = New System.Windows.Forms.TextBox
        Me.GroupBox57 = New System.Windows.Forms.GroupBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.txtDataBaseConsulta_1 = New System.Windows.Forms.MaskedTextBox
        Me.Label160 = New System.Windows.Forms.Label
        Me.GroupBox55 = New System.Windows.Forms.GroupBox
        Me.txtcEnq_1 = New System.Windows.Forms.TextBox
        Me.Label153 = New System.Windows.Forms.Label
        Me.txtValorIPIPauta_1 = New System.Windows.Forms.TextBox
        Me.cmbIndicadorApuracaoIPI_1 = New System.Windows.Forms.ComboBox
        Me.txtLeiIPI_1 = New System.Windows.Forms.TextBox
        Me.cmbSITIPI_1 = New System.Windows.Forms.ComboBox
        Me.Label154 = New System.Windows.Forms.Label
        Me.GroupBox56 = New System.Windows.Forms.GroupBox
        Me.Label155 = New System.Windows.Forms.Label
        Me.Label156 = New System.Windows.Forms.Label
        Me.txtIPI_1 = New System.Windows.Forms.TextBox
        Me.txtEX_IPI_1 = New System.Windows.Forms.TextBox
        Me.Label157 = New System.Windows.Forms.Label
        Me.Label158 = New System.Windows.Forms.Label
        Me.Label159 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.GroupBox73 = New System.Windows.Forms.GroupBox
        Me.Label236 = New System.Windows.Forms.Label
        Me.txtValorICMSPauta_2 = New System.Windows.Forms.TextBox
        Me.Label237 = New System.Windows.Forms.Label
        Me.txtICMSPauta_2 = New System.Windows.Forms.TextBox
        Me.txtLeiICMSPauta_2 = New System.Windows.Forms.TextBox
        Me.Label238 = New System.Windows.Forms.Label
        Me.GroupBox74 = New System.Windows.Forms.GroupBox
        Me.txtNatRecCOFINSInd_2 = New System.Windows.Forms.TextBox
        Me.Label240 = New System.Windows.Forms.Label
        Me.cmbSITCOFINSSaida_2 = New System.Windows.Forms.ComboBox
        Me.Label241 = New System.Windows.Forms.Label
        Me.Label242 = New System.Windows.Forms.Label
        Me.txtNatRecCOFINS_2 = New System.Windows.Forms.TextBox
        Me.cmbSITCOFINS_2 = New System.Windows.Forms.ComboBox
        Me.Label243 = New System.Windows.Forms.Label
        Me.GpCOFINSPres3 = New System.Windows.Forms.GroupBox
        Me.lblCSTCOFINSSaidasLP2 = New System.Windows.Forms.Label
        Me.Label244 = New System.Windows.Forms.Label
        Me.lblCSTCOFINSLP2 = New System.Windows.Forms.Label
        Me.Label245 = New System.Windows.Forms.Label
        Me.txtCSTCOFINSSaidasLP2 = New System.Windows.Forms.TextBox
        Me.txtCSTCofinsLP2 = New System.Windows.Forms.TextBox
        Me.Label246 = New System.Windows.Forms.Label
        Me.txtLPresCOFINSMonofasico_2 = New System.Windows.Forms.TextBox
        Me.txtLPresCOFINSAliq_2 = New System.Windows.Forms.TextBox
        Me.txtLPresCOFINSValor_2 = New System.Windows.Forms.TextBox
        Me.txtLeiCofins_2 = New System.Windows.Forms.TextBox
        Me.Label247 = New System.Windows.Forms.Label
        Me.GroupBox76 = New System.Windows.Forms.GroupBox
        Me.Label248 = New System.Windows.Forms.Label
        Me.Label249 = New System.Windows.Forms.Label
        Me.txtLRealCOFINSAliqSaida_2 = New System.Windows.Forms.TextBox
        Me.Label250 = New System.Windows.Forms.Label
        Me.Label251 = New System.Windows.Forms.Label
        Me.txtLRealCOFINSMonofasico_2 = New System.Windows.Forms.TextBox
        Me.txtLRealCOFINSAliq_2 = New System.Windows.Forms.TextBox
        Me.txtLRealCOFINSValor_2 = New System.Windows.Forms.TextBox
        Me.GroupBox77 = New System.Windows.Forms.GroupBox
        Me.txtNatRecPisInd_2 = New System.Windows.Forms.TextBox
        Me.Label252 = New System.Windows.Forms.Label
        Me.cmbSITPISSaida_2 = New System.Windows.Forms.ComboBox
        Me.Label253 = New System.Windows.Forms.Label
        Me.txtNatRecPIS_2 = New System.Windows.Forms.TextBox
        Me.cmbSITPIS_2 = New System.Windows.Forms.ComboBox
        Me.Label254 = New System.Windows.Forms.Label
        Me.GpPisPres3 = New System.Windows.Forms.GroupBox
        Me.lblCSTPisSaidasLP2 = New System.Windows.Forms.Label
        Me.lblCSTPisLP2 = New System.Windows.Forms.Label
        Me.txtCSTPisSaidasLP2 = New System.Windows.Forms.TextBox
        Me.Label255 = New System.Windows.Forms.Label
        Me.txtCSTPisLP2 = New System.Windows.Forms.TextBox
        Me.Label256 = New System.Windows.Forms.Label
        Me.Label257 = New System.Windows.Forms.Label
        Me.txtLPresPISMonofasico_2 = New System.Windows.Forms.TextBox
        Me.txtLPresPISAliq_2 = New System.Windows.Forms.TextBox
        Me.txtLPresPISValor_2 = New System.Windows.Forms.TextBox
        Me.txtLeiPIS_2 = New System.Windows.Forms.TextBox
        Me.Label258 = New System.Windows.Forms.Label
        Me.Label259 = New System.Windows.Forms.Label
        Me.GroupBox79 = New System.Windows.Forms.GroupBox
        Me.Label260 = New System.Windows.Forms.Label
        Me.txtLRealPISAliqSaida_2 = New System.Windows.Forms.TextBox
        Me.Label261 = New System.Windows.Forms.Label
        Me.Label262 = New System.Windows.Forms.Label
        Me.Label263 = New System.Windows.Forms.Label
        Me.txtLRealPISMonofasico_2 = New System.Windows.Forms.TextBox
        Me.txtLRealPISAliq_2 = New System.Windows.Forms.TextBox
        Me.txtLRealPISValor_2 = New System.Windows.Forms.TextBox
        Me.GroupBox80 = New System.Windows.Forms.GroupBox
        Me.Button9 = New System.Windows.Forms.Button
        Me.txtDataBaseConsulta_2 = New System.Windows.Forms.MaskedTextBox
        Me.Label239 = New System.Windows.Forms.Label
        Me.GroupBox81 = New System.Windows.Forms.GroupBox
        Me.txtcEnq_2 = New System.Windows.Forms.TextBox
        Me.Label264 = New System.Windows.Forms.Label
        Me.txtValorIPIPauta_2 = New System.Windows.Forms.TextBox
        Me.cmbIndicadorApuracaoIPI_2 = New System.Windows.Forms.ComboBox
        Me.txtLeiIPI_2 = New System.Windows.Forms.TextBox
        Me.cmbSITIPI_2 = New System.Windows.Forms.ComboBox
        Me.Label265 = New System.Windows.Forms.Label
        Me.GroupBox82 = New System.Windows.Forms.GroupBox
        Me.Label266 = New System.Windows.Forms.Label
        Me.Label267 = New System.Windows.Forms.Label
        Me.txtIPI_2 = New System.Windows.Forms.TextBox
        Me.txtEX_IPI_2 = New System.Windows.Forms.TextBox
        Me.Label268 = New System.Windows.Forms.Label
        Me.Label269 = New System.Windows.Forms.Label
        Me.Label270 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.Label67 = New System.Windows.Forms.Label
        Me.cmbUFImp = New System.Windows.Forms.ComboBox
        Me.Label229 = New System.Windows.Forms.Label
        Me.txtQtdeUnitICMSValorPauta = New System.Windows.Forms.TextBox
        Me.ckbECF = New System.Windows.Forms.RadioButton
        Me.ckbNFCe = New System.Windows.Forms.RadioButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ckbSAT = New System.Windows.Forms.RadioButton
        Me.chkTodasEntradas = New System.Windows.Forms.RadioButton
        Me.ckbXML = New System.Windows.Forms.RadioButton
        Me.chkVarejo = New System.Windows.Forms.RadioButton
        Me.chkSaidas = New System.Windows.Forms.RadioButton
        Me.chkAtacado = New System.Windows.Forms.RadioButton
        Me.chkIndustria = New System.Windows.Forms.RadioButton
        Me.chkInter = New System.Windows.Forms.RadioButton
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.chkIndustria1 = New System.Windows.Forms.CheckBox
        Me.chkSaidas1 = New System.Windows.Forms.CheckBox
        Me.chkAtacado1 = New System.Windows.Forms.CheckBox
        Me.chkVarejo1 = New System.Windows.Forms.CheckBox
        Me.ckbECF1 = New System.Windows.Forms.CheckBox
        Me.chkInter1 = New System.Windows.Forms.CheckBox
        Me.ckbXML1 = New System.Windows.Forms.CheckBox
        Me.ckbSAT1 = New System.Windows.Forms.CheckBox
        Me.ckbNFCe1 = New System.Windows.Forms.CheckBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.dtgIEstadual = New System.Windows.Forms.DataGridView
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.cmbUF = New System.Windows.Forms.ComboBox
        Me.Label69 = New System.Windows.Forms.Label
        Me.dtgAliquotas = New System.Windows.Forms.DataGridView
        Me.Label103 = New System.Windows.Forms.Label
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.DataGridView3 = New System.Windows.Forms.DataGridView
        Me.Label68 = New System.Windows.Forms.Label
        Me.DataGridView4 = New System.Windows.Forms.DataGridView
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Label272 = New System.Windows.Forms.Label
        Me.Label271 = New System.Windows.Forms.Label
        Me.cmbFiltroUFDestino = New System.Windows.Forms.ComboBox
        Me.cmbFiltroUFOrigem = New System.Windows.Forms.ComboBox
        Me.ChkVigenciaConcluidaProtocolo = New System.Windows.Forms.CheckBox
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tooltrip.SuspendLayout()
        Me.TabReg.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GpPautaFederal.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GpCofinsPres1.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GpPisPres1.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox71.SuspendLayout()
        Me.GroupBox65.SuspendLayout()
        Me.GpCOFINSPres2.SuspendLayout()
        Me.GroupBox69.SuspendLayout()
        Me.GroupBox58.SuspendLayout()
        Me.GpPisPres2.SuspendLayout()
        Me.GroupBox64.SuspendLayout()
        Me.GroupBox57.SuspendLayout()
        Me.GroupBox55.SuspendLayout()
        Me.GroupBox56.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox73.SuspendLayout()
        Me.GroupBox74.SuspendLayout()
        Me.GpCOFINSPres3.SuspendLayout()
        Me.GroupBox76.SuspendLayout()
        Me.GroupBox77.SuspendLayout()
        Me.GpPisPres3.SuspendLayout()
        Me.GroupBox79.SuspendLayout()
        Me.GroupBox80.SuspendLayout()
        Me.GroupBox81.SuspendLayout()
        Me.GroupBox82.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.dtgIEstadual, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        CType(Me.dtgAliquotas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.DataGridView1.Location = New System.Drawing.Point(0, 28)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(488, 576)
        Me.DataGridView1.TabIndex = 0
        '
        'tooltrip
        '
        Me.tooltrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnRetornar, Me.ToolStripSeparator2, Me.btnSair, Me.ToolStripSeparator3, Me.lblProcurar, Me.txtProcurar, Me.btnProcurar, Me.ToolStripSeparator1})
        Me.tooltrip.Location = New System.Drawing.Point(0, 0)
        Me.tooltrip.Name = "tooltrip"
        Me.tooltrip.Size = New System.Drawing.Size(1222, 25)
        Me.tooltrip.TabIndex = 1
        Me.tooltrip.Text = "ToolStrip1"
        '
        'btnRetornar
        '
        Me.btnRetornar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRetornar.Image = My.Resources.Resources.Edit_UndoHS
        Me.btnRetornar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRetornar.Name = "btnRetornar"
        Me.btnRetornar.Size = New System.Drawing.Size(23, 22)
        Me.btnRetornar.Text = "ToolStripButton2"
        Me.btnRetornar.ToolTipText = "Retornar Com Dados da Linha Selecionada"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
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
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'lblProcurar
        '
        Me.lblProcurar.Name = "lblProcurar"
        Me.lblProcurar.Size = New System.Drawing.Size(122, 22)
        Me.lblProcurar.Text = "Pesquisar nas Células:"
        '
        'txtProcurar
        '
        Me.txtProcurar.Name = "txtProcurar"
        Me.txtProcurar.Size = New System.Drawing.Size(150, 25)
        '
        'btnProcurar
        '
        Me.btnProcurar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnProcurar.Image = My.Resources.Resources.FindHS
        Me.btnProcurar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnProcurar.Name = "btnProcurar"
        Me.btnProcurar.Size = New System.Drawing.Size(23, 22)
        Me.btnProcurar.Text = "ToolStripButton1"
        Me.btnProcurar.ToolTipText = "Pesquisar na Grid a Informação Digitada"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'TabReg
        '
        Me.TabReg.Controls.Add(Me.TabPage1)
        Me.TabReg.Controls.Add(Me.TabPage2)
        Me.TabReg.Controls.Add(Me.TabPage3)
        Me.TabReg.Location = New System.Drawing.Point(2, 6)
        Me.TabReg.Name = "TabReg"
        Me.TabReg.SelectedIndex = 0
        Me.TabReg.Size = New System.Drawing.Size(705, 547)
        Me.TabReg.TabIndex = 102
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox15)
        Me.TabPage1.Controls.Add(Me.GpPautaFederal)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox23)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(697, 521)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.btnExcluirItemFederal)
        Me.GroupBox15.Controls.Add(Me.cmbVigenciaInicio)
        Me.GroupBox15.Controls.Add(Me.txtVigenciaFinal)
        Me.GroupBox15.Controls.Add(Me.Label39)
        Me.GroupBox15.Controls.Add(Me.Label20)
        Me.GroupBox15.Controls.Add(Me.Label38)
        Me.GroupBox15.Controls.Add(Me.txtUnidPISCofins)
        Me.GroupBox15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox15.Location = New System.Drawing.Point(9, 451)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(287, 61)
        Me.GroupBox15.TabIndex = 104
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Vigência:"
        '
        'btnExcluirItemFederal
        '
        Me.btnExcluirItemFederal.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnExcluirItemFederal.Image = My.Resources.Resources.DeleteHS
        Me.btnExcluirItemFederal.Location = New System.Drawing.Point(259, 13)
        Me.btnExcluirItemFederal.Name = "btnExcluirItemFederal"
        Me.btnExcluirItemFederal.Size = New System.Drawing.Size(25, 21)
        Me.btnExcluirItemFederal.TabIndex = 131
        Me.btnExcluirItemFederal.UseVisualStyleBackColor = True
        '
        'cmbVigenciaInicio
        '
        Me.cmbVigenciaInicio.FormattingEnabled = True
        Me.cmbVigenciaInicio.Location = New System.Drawing.Point(52, 12)
        Me.cmbVigenciaInicio.Name = "cmbVigenciaInicio"
        Me.cmbVigenciaInicio.Size = New System.Drawing.Size(93, 21)
        Me.cmbVigenciaInicio.TabIndex = 100
        '
        'txtVigenciaFinal
        '
        Me.txtVigenciaFinal.Location = New System.Drawing.Point(183, 13)
        Me.txtVigenciaFinal.Mask = "00/00/0000"
        Me.txtVigenciaFinal.Name = "txtVigenciaFinal"
        Me.txtVigenciaFinal.Size = New System.Drawing.Size(70, 20)
        Me.txtVigenciaFinal.TabIndex = 101
        Me.txtVigenciaFinal.ValidatingType = GetType(Date)
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(16, 16)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(35, 13)
        Me.Label39.TabIndex = 84
        Me.Label39.Text = "Inicio:"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(16, 39)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(148, 13)
        Me.Label20.TabIndex = 95
        Me.Label20.Text = "Unidade PIS/COFINS em R$:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(145, 16)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(32, 13)
        Me.Label38.TabIndex = 81
        Me.Label38.Text = "Final:"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtUnidPISCofins
        '
        Me.txtUnidPISCofins.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnidPISCofins.Location = New System.Drawing.Point(169, 36)
        Me.txtUnidPISCofins.MaxLength = 0
        Me.txtUnidPISCofins.Name = "txtUnidPISCofins"
        Me.txtUnidPISCofins.Size = New System.Drawing.Size(82, 20)
        Me.txtUnidPISCofins.TabIndex = 94
        Me.txtUnidPISCofins.Text = "AAAAAA"
        Me.txtUnidPISCofins.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GpPautaFederal
        '
        Me.GpPautaFederal.Controls.Add(Me.Label35)
        Me.GpPautaFederal.Controls.Add(Me.txtValorICMSPauta)
        Me.GpPautaFederal.Controls.Add(Me.Label36)
        Me.GpPautaFederal.Controls.Add(Me.txtICMSPauta)
        Me.GpPautaFederal.Controls.Add(Me.txtLeiICMSPauta)
        Me.GpPautaFederal.Controls.Add(Me.Label34)
        Me.GpPautaFederal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GpPautaFederal.Location = New System.Drawing.Point(302, 451)
        Me.GpPautaFederal.Name = "GpPautaFederal"
        Me.GpPautaFederal.Size = New System.Drawing.Size(317, 61)
        Me.GpPautaFederal.TabIndex = 103
        Me.GpPautaFederal.TabStop = False
        Me.GpPautaFederal.Text = "ICM Pauta"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(170, 16)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(34, 13)
        Me.Label35.TabIndex = 101
        Me.Label35.Text = "Valor:"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtValorICMSPauta
        '
        Me.txtValorICMSPauta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorICMSPauta.Location = New System.Drawing.Point(210, 13)
        Me.txtValorICMSPauta.MaxLength = 0
        Me.txtValorICMSPauta.Name = "txtValorICMSPauta"
        Me.txtValorICMSPauta.Size = New System.Drawing.Size(100, 20)
        Me.txtValorICMSPauta.TabIndex = 100
        Me.txtValorICMSPauta.Text = "99,99"
        Me.txtValorICMSPauta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(37, 16)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(50, 13)
        Me.Label36.TabIndex = 99
        Me.Label36.Text = "Alíquota:"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtICMSPauta
        '
        Me.txtICMSPauta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtICMSPauta.Location = New System.Drawing.Point(93, 13)
        Me.txtICMSPauta.MaxLength = 0
        Me.txtICMSPauta.Name = "txtICMSPauta"
        Me.txtICMSPauta.Size = New System.Drawing.Size(50, 20)
        Me.txtICMSPauta.TabIndex = 98
        Me.txtICMSPauta.Text = "99,99"
        Me.txtICMSPauta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLeiICMSPauta
        '
        Me.txtLeiICMSPauta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeiICMSPauta.Location = New System.Drawing.Point(93, 36)
        Me.txtLeiICMSPauta.MaxLength = 30
        Me.txtLeiICMSPauta.Name = "txtLeiICMSPauta"
        Me.txtLeiICMSPauta.Size = New System.Drawing.Size(220, 20)
        Me.txtLeiICMSPauta.TabIndex = 97
        Me.txtLeiICMSPauta.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCZ"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(3, 39)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(84, 13)
        Me.Label34.TabIndex = 96
        Me.Label34.Text = "Lei Pauta ICMS:"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtNatRecCofinsInd)
        Me.GroupBox1.Controls.Add(Me.Label44)
        Me.GroupBox1.Controls.Add(Me.cmbSITCOFINSSaida)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.Label48)
        Me.GroupBox1.Controls.Add(Me.txtNatRecCOFINS)
        Me.GroupBox1.Controls.Add(Me.cmbSITCOFINS)
        Me.GroupBox1.Controls.Add(Me.Label45)
        Me.GroupBox1.Controls.Add(Me.GpCofinsPres1)
        Me.GroupBox1.Controls.Add(Me.txtLeiCOFINS)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.GroupBox17)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(5, 275)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(610, 177)
        Me.GroupBox1.TabIndex = 102
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dados do COFINS"
        '
        'txtNatRecCofinsInd
        '
        Me.txtNatRecCofinsInd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNatRecCofinsInd.Location = New System.Drawing.Point(365, 148)
        Me.txtNatRecCofinsInd.MaxLength = 0
        Me.txtNatRecCofinsInd.Name = "txtNatRecCofinsInd"
        Me.txtNatRecCofinsInd.Size = New System.Drawing.Size(38, 20)
        Me.txtNatRecCofinsInd.TabIndex = 107
        Me.txtNatRecCofinsInd.Text = "999"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(11, 151)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(353, 13)
        Me.Label44.TabIndex = 106
        Me.Label44.Text = "Cod. Nat. Rec. Ind. Isentas, Não Alcançadas pela Incidência (aliq. zero) :"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbSITCOFINSSaida
        '
        Me.cmbSITCOFINSSaida.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSITCOFINSSaida.FormattingEnabled = True
        Me.cmbSITCOFINSSaida.Location = New System.Drawing.Point(157, 33)
        Me.cmbSITCOFINSSaida.Name = "cmbSITCOFINSSaida"
        Me.cmbSITCOFINSSaida.Size = New System.Drawing.Size(442, 21)
        Me.cmbSITCOFINSSaida.TabIndex = 105
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(8, 33)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(137, 13)
        Me.Label33.TabIndex = 104
        Me.Label33.Text = "Situação Tributária (Saída):"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(8, 16)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(145, 13)
        Me.Label48.TabIndex = 103
        Me.Label48.Text = "Situação Tributária (Entrada):"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNatRecCOFINS
        '
        Me.txtNatRecCOFINS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNatRecCOFINS.Location = New System.Drawing.Point(339, 126)
        Me.txtNatRecCOFINS.MaxLength = 0
        Me.txtNatRecCOFINS.Name = "txtNatRecCOFINS"
        Me.txtNatRecCOFINS.Size = New System.Drawing.Size(38, 20)
        Me.txtNatRecCOFINS.TabIndex = 101
        Me.txtNatRecCOFINS.Text = "999"
        '
        'cmbSITCOFINS
        '
        Me.cmbSITCOFINS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSITCOFINS.FormattingEnabled = True
        Me.cmbSITCOFINS.Location = New System.Drawing.Point(157, 13)
        Me.cmbSITCOFINS.Name = "cmbSITCOFINS"
        Me.cmbSITCOFINS.Size = New System.Drawing.Size(442, 21)
        Me.cmbSITCOFINS.TabIndex = 2
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(11, 129)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(332, 13)
        Me.Label45.TabIndex = 100
        Me.Label45.Text = "Cod. Nat. Rec. Isentas, Não Alcançadas pela Incidência (aliq. zero) :"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GpCofinsPres1
        '
        Me.GpCofinsPres1.Controls.Add(Me.lblCSTCOFINSSaidasLP)
        Me.GpCofinsPres1.Controls.Add(Me.lblCSTCOFINSLP)
        Me.GpCofinsPres1.Controls.Add(Me.txtCSTCofinsSaidasLP)
        Me.GpCofinsPres1.Controls.Add(Me.txtCSTCofinsLP)
        Me.GpCofinsPres1.Controls.Add(Me.Label12)
        Me.GpCofinsPres1.Controls.Add(Me.Label18)
        Me.GpCofinsPres1.Controls.Add(Me.Label28)
        Me.GpCofinsPres1.Controls.Add(Me.txtLPresCOFINSMonofasico)
        Me.GpCofinsPres1.Controls.Add(Me.txtLPresCOFINSAliq)
        Me.GpCofinsPres1.Controls.Add(Me.txtLPresCOFINSValor)
        Me.GpCofinsPres1.Location = New System.Drawing.Point(339, 60)
        Me.GpCofinsPres1.Name = "GpCofinsPres1"
        Me.GpCofinsPres1.Size = New System.Drawing.Size(263, 65)
        Me.GpCofinsPres1.TabIndex = 96
        Me.GpCofinsPres1.TabStop = False
        Me.GpCofinsPres1.Text = "Regime Cumulativo"
        '
        'lblCSTCOFINSSaidasLP
        '
        Me.lblCSTCOFINSSaidasLP.AutoSize = True
        Me.lblCSTCOFINSSaidasLP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCSTCOFINSSaidasLP.Location = New System.Drawing.Point(189, 42)
        Me.lblCSTCOFINSSaidasLP.Name = "lblCSTCOFINSSaidasLP"
        Me.lblCSTCOFINSSaidasLP.Size = New System.Drawing.Size(14, 13)
        Me.lblCSTCOFINSSaidasLP.TabIndex = 109
        Me.lblCSTCOFINSSaidasLP.Text = "S"
        Me.lblCSTCOFINSSaidasLP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCSTCOFINSLP
        '
        Me.lblCSTCOFINSLP.AutoSize = True
        Me.lblCSTCOFINSLP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCSTCOFINSLP.Location = New System.Drawing.Point(189, 19)
        Me.lblCSTCOFINSLP.Name = "lblCSTCOFINSLP"
        Me.lblCSTCOFINSLP.Size = New System.Drawing.Size(14, 13)
        Me.lblCSTCOFINSLP.TabIndex = 107
        Me.lblCSTCOFINSLP.Text = "E"
        Me.lblCSTCOFINSLP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCSTCofinsSaidasLP
        '
        Me.txtCSTCofinsSaidasLP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCSTCofinsSaidasLP.Location = New System.Drawing.Point(205, 38)
        Me.txtCSTCofinsSaidasLP.MaxLength = 0
        Me.txtCSTCofinsSaidasLP.Name = "txtCSTCofinsSaidasLP"
        Me.txtCSTCofinsSaidasLP.Size = New System.Drawing.Size(47, 20)
        Me.txtCSTCofinsSaidasLP.TabIndex = 108
        Me.txtCSTCofinsSaidasLP.Text = "01"
        Me.txtCSTCofinsSaidasLP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCSTCofinsLP
        '
        Me.txtCSTCofinsLP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCSTCofinsLP.Location = New System.Drawing.Point(205, 16)
        Me.txtCSTCofinsLP.MaxLength = 0
        Me.txtCSTCofinsLP.Name = "txtCSTCofinsLP"
        Me.txtCSTCofinsLP.Size = New System.Drawing.Size(47, 20)
        Me.txtCSTCofinsLP.TabIndex = 106
        Me.txtCSTCofinsLP.Text = "50"
        Me.txtCSTCofinsLP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(60, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(34, 13)
        Me.Label12.TabIndex = 96
        Me.Label12.Text = "Valor:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(125, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(65, 13)
        Me.Label18.TabIndex = 93
        Me.Label18.Text = "Monofásico:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(6, 20)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(50, 13)
        Me.Label28.TabIndex = 92
        Me.Label28.Text = "Alíquota:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLPresCOFINSMonofasico
        '
        Me.txtLPresCOFINSMonofasico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLPresCOFINSMonofasico.Location = New System.Drawing.Point(125, 36)
        Me.txtLPresCOFINSMonofasico.MaxLength = 0
        Me.txtLPresCOFINSMonofasico.Name = "txtLPresCOFINSMonofasico"
        Me.txtLPresCOFINSMonofasico.Size = New System.Drawing.Size(60, 20)
        Me.txtLPresCOFINSMonofasico.TabIndex = 84
        Me.txtLPresCOFINSMonofasico.Text = "99,99"
        Me.txtLPresCOFINSMonofasico.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLPresCOFINSAliq
        '
        Me.txtLPresCOFINSAliq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLPresCOFINSAliq.Location = New System.Drawing.Point(6, 36)
        Me.txtLPresCOFINSAliq.MaxLength = 0
        Me.txtLPresCOFINSAliq.Name = "txtLPresCOFINSAliq"
        Me.txtLPresCOFINSAliq.Size = New System.Drawing.Size(47, 20)
        Me.txtLPresCOFINSAliq.TabIndex = 83
        Me.txtLPresCOFINSAliq.Text = "99,99"
        Me.txtLPresCOFINSAliq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLPresCOFINSValor
        '
        Me.txtLPresCOFINSValor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLPresCOFINSValor.Location = New System.Drawing.Point(59, 37)
        Me.txtLPresCOFINSValor.MaxLength = 0
        Me.txtLPresCOFINSValor.Name = "txtLPresCOFINSValor"
        Me.txtLPresCOFINSValor.Size = New System.Drawing.Size(60, 20)
        Me.txtLPresCOFINSValor.TabIndex = 82
        Me.txtLPresCOFINSValor.Text = "99,9999"
        Me.txtLPresCOFINSValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLeiCOFINS
        '
        Me.txtLeiCOFINS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeiCOFINS.Location = New System.Drawing.Point(410, 139)
        Me.txtLeiCOFINS.MaxLength = 30
        Me.txtLeiCOFINS.Name = "txtLeiCOFINS"
        Me.txtLeiCOFINS.Size = New System.Drawing.Size(192, 20)
        Me.txtLeiCOFINS.TabIndex = 95
        Me.txtLeiCOFINS.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCZ"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(407, 123)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(66, 13)
        Me.Label30.TabIndex = 94
        Me.Label30.Text = "Lei COFINS:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Label50)
        Me.GroupBox17.Controls.Add(Me.Label40)
        Me.GroupBox17.Controls.Add(Me.txtLRealCOFINSAliqSaida)
        Me.GroupBox17.Controls.Add(Me.Label41)
        Me.GroupBox17.Controls.Add(Me.Label42)
        Me.GroupBox17.Controls.Add(Me.txtLRealCOFINSMonofasico)
        Me.GroupBox17.Controls.Add(Me.txtLRealCOFINSAliq)
        Me.GroupBox17.Controls.Add(Me.txtLRealCOFINSValor)
        Me.GroupBox17.Location = New System.Drawing.Point(9, 56)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(321, 65)
        Me.GroupBox17.TabIndex = 90
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Regime Não Cumulativo"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(14, 42)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(97, 13)
        Me.Label50.TabIndex = 100
        Me.Label50.Text = "Alíquota de Saída:"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(217, 16)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(34, 13)
        Me.Label40.TabIndex = 96
        Me.Label40.Text = "Valor:"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLRealCOFINSAliqSaida
        '
        Me.txtLRealCOFINSAliqSaida.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLRealCOFINSAliqSaida.Location = New System.Drawing.Point(116, 39)
        Me.txtLRealCOFINSAliqSaida.MaxLength = 0
        Me.txtLRealCOFINSAliqSaida.Name = "txtLRealCOFINSAliqSaida"
        Me.txtLRealCOFINSAliqSaida.Size = New System.Drawing.Size(47, 20)
        Me.txtLRealCOFINSAliqSaida.TabIndex = 99
        Me.txtLRealCOFINSAliqSaida.Text = "99,99"
        Me.txtLRealCOFINSAliqSaida.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(186, 39)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(65, 13)
        Me.Label41.TabIndex = 93
        Me.Label41.Text = "Monofásico:"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(7, 20)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(105, 13)
        Me.Label42.TabIndex = 92
        Me.Label42.Text = "Alíquota de Entrada:"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLRealCOFINSMonofasico
        '
        Me.txtLRealCOFINSMonofasico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLRealCOFINSMonofasico.Location = New System.Drawing.Point(252, 36)
        Me.txtLRealCOFINSMonofasico.MaxLength = 0
        Me.txtLRealCOFINSMonofasico.Name = "txtLRealCOFINSMonofasico"
        Me.txtLRealCOFINSMonofasico.Size = New System.Drawing.Size(60, 20)
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub

End Class

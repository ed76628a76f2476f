<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTORROREXApuracaoImpCSLL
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
    'Pode ser modificado com o uso do Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ofd = New System.Windows.Forms.OpenFileDialog
        Me.sfd = New System.Windows.Forms.SaveFileDialog
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnSair = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton
        Me.btnImprimir = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.txtSaldoCredorPeriodoSeguinte = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtIRaPagar = New System.Windows.Forms.TextBox
        Me.txtValorIRCompensado = New System.Windows.Forms.TextBox
        Me.txtSaldoCredorPeriodoAnterior = New System.Windows.Forms.TextBox
        Me.txtIRDevido = New System.Windows.Forms.TextBox
        Me.txtIRRF = New System.Windows.Forms.TextBox
        Me.txtRendimento = New System.Windows.Forms.TextBox
        Me.txtIRAdicional = New System.Windows.Forms.TextBox
        Me.txtAdicional = New System.Windows.Forms.TextBox
        Me.txtAdicoesCalculos = New System.Windows.Forms.TextBox
        Me.txtImpostoRenda = New System.Windows.Forms.TextBox
        Me.txtBaseCalculo = New System.Windows.Forms.TextBox
        Me.txtIRSobreGanhoCapital = New System.Windows.Forms.TextBox
        Me.txtOutrasReceitasGanhosCapital = New System.Windows.Forms.TextBox
        Me.txtLucroPresumido = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtPresuncao32 = New System.Windows.Forms.TextBox
        Me.txtPresuncao160 = New System.Windows.Forms.TextBox
        Me.txtPresuncao8 = New System.Windows.Forms.TextBox
        Me.txtPresuncao16 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.txtPresuncao320 = New System.Windows.Forms.TextBox
        Me.txtPresuncao12 = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtContribuicaoSocialPagar = New System.Windows.Forms.TextBox
        Me.txtBaseCalculoCSocial = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtFatAcumuladoAtePeriodo = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.txtValorCSocialRetido = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtSaldoCredorPeriodoAnt = New System.Windows.Forms.TextBox
        Me.txtSaldoCredorPeriodoSeguinte2 = New System.Windows.Forms.TextBox
        Me.txtContribuicaoSocialDevida = New System.Windows.Forms.TextBox
        Me.txtGanhosDevidoCapitais = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.TextBox19 = New System.Windows.Forms.TextBox
        Me.TextBox20 = New System.Windows.Forms.TextBox
        Me.TextBox21 = New System.Windows.Forms.TextBox
        Me.TextBox22 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.dtpCompetencia = New System.Windows.Forms.DateTimePicker
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ofd
        '
        Me.ofd.FileName = "OpenFileDialog1"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSair, Me.ToolStripSeparator1, Me.btnRefresh, Me.btnImprimir, Me.ToolStripLabel1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(706, 25)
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
        Me.btnSair.ToolTipText = "Sair"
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
        'btnImprimir
        '
        Me.btnImprimir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnImprimir.Image = My.Resources.Resources.PrintHS
        Me.btnImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(23, 22)
        Me.btnImprimir.Text = "Imprimir"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(51, 22)
        Me.ToolStripLabel1.Text = "Período:"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(0, 28)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(706, 505)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtSaldoCredorPeriodoSeguinte)
        Me.TabPage1.Controls.Add(Me.Label33)
        Me.TabPage1.Controls.Add(Me.txtIRaPagar)
        Me.TabPage1.Controls.Add(Me.txtValorIRCompensado)
        Me.TabPage1.Controls.Add(Me.txtSaldoCredorPeriodoAnterior)
        Me.TabPage1.Controls.Add(Me.txtIRDevido)
        Me.TabPage1.Controls.Add(Me.txtIRRF)
        Me.TabPage1.Controls.Add(Me.txtRendimento)
        Me.TabPage1.Controls.Add(Me.txtIRAdicional)
        Me.TabPage1.Controls.Add(Me.txtAdicional)
        Me.TabPage1.Controls.Add(Me.txtAdicoesCalculos)
        Me.TabPage1.Controls.Add(Me.txtImpostoRenda)
        Me.TabPage1.Controls.Add(Me.txtBaseCalculo)
        Me.TabPage1.Controls.Add(Me.txtIRSobreGanhoCapital)
        Me.TabPage1.Controls.Add(Me.txtOutrasReceitasGanhosCapital)
        Me.TabPage1.Controls.Add(Me.txtLucroPresumido)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(698, 479)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Imposto de Renda"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txtSaldoCredorPeriodoSeguinte
        '
        Me.txtSaldoCredorPeriodoSeguinte.Location = New System.Drawing.Point(584, 438)
        Me.txtSaldoCredorPeriodoSeguinte.Name = "txtSaldoCredorPeriodoSeguinte"
        Me.txtSaldoCredorPeriodoSeguinte.Size = New System.Drawing.Size(100, 20)
        Me.txtSaldoCredorPeriodoSeguinte.TabIndex = 29
        Me.txtSaldoCredorPeriodoSeguinte.Text = "0,00"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(24, 441)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(154, 13)
        Me.Label33.TabIndex = 28
        Me.Label33.Text = "Saldo Credor Período Seguinte"
        '
        'txtIRaPagar
        '
        Me.txtIRaPagar.Location = New System.Drawing.Point(584, 416)
        Me.txtIRaPagar.Name = "txtIRaPagar"
        Me.txtIRaPagar.Size = New System.Drawing.Size(100, 20)
        Me.txtIRaPagar.TabIndex = 27
        Me.txtIRaPagar.Text = "0,00"
        '
        'txtValorIRCompensado
        '
        Me.txtValorIRCompensado.Location = New System.Drawing.Point(584, 394)
        Me.txtValorIRCompensado.Name = "txtValorIRCompensado"
        Me.txtValorIRCompensado.Size = New System.Drawing.Size(100, 20)
        Me.txtValorIRCompensado.TabIndex = 26
        Me.txtValorIRCompensado.Text = "0,00"
        '
        'txtSaldoCredorPeriodoAnterior
        '
        Me.txtSaldoCredorPeriodoAnterior.Location = New System.Drawing.Point(584, 372)
        Me.txtSaldoCredorPeriodoAnterior.Name = "txtSaldoCredorPeriodoAnterior"
        Me.txtSaldoCredorPeriodoAnterior.Size = New System.Drawing.Size(100, 20)
        Me.txtSaldoCredorPeriodoAnterior.TabIndex = 25
        Me.txtSaldoCredorPeriodoAnterior.Text = "0,00"
        '
        'txtIRDevido
        '
        Me.txtIRDevido.Location = New System.Drawing.Point(584, 350)
        Me.txtIRDevido.Name = "txtIRDevido"
        Me.txtIRDevido.Size = New System.Drawing.Size(100, 20)
        Me.txtIRDevido.TabIndex = 24
        Me.txtIRDevido.Text = "0,00"
        '
        'txtIRRF
        '
        Me.txtIRRF.Location = New System.Drawing.Point(584, 328)
        Me.txtIRRF.Name = "txtIRRF"
        Me.txtIRRF.Size = New System.Drawing.Size(100, 20)
        Me.txtIRRF.TabIndex = 23
        Me.txtIRRF.Text = "0,00"
        '
        'txtRendimento
        '
        Me.txtRendimento.Location = New System.Drawing.Point(584, 306)
        Me.txtRendimento.Name = "txtRendimento"
        Me.txtRendimento.Size = New System.Drawing.Size(100, 20)
        Me.txtRendimento.TabIndex = 22
        Me.txtRendimento.Text = "0,00"
        '
        'txtIRAdicional
        '
        Me.txtIRAdicional.Location = New System.Drawing.Point(584, 284)
        Me.txtIRAdicional.Name = "txtIRAdicional"
        Me.txtIRAdicional.Size = New System.Drawing.Size(100, 20)
        Me.txtIRAdicional.TabIndex = 21
        Me.txtIRAdicional.Text = "0,00"
        '
        'txtAdicional
        '
        Me.txtAdicional.Location = New System.Drawing.Point(584, 262)
        Me.txtAdicional.Name = "txtAdicional"
        Me.txtAdicional.Size = New System.Drawing.Size(100, 20)
        Me.txtAdicional.TabIndex = 20
        Me.txtAdicional.Text = "0,00"
        '
        'txtAdicoesCalculos
        '
        Me.txtAdicoesCalculos.Location = New System.Drawing.Point(584, 240)
        Me.txtAdicoesCalculos.Name = "txtAdicoesCalculos"
        Me.txtAdicoesCalculos.Size = New System.Drawing.Size(100, 20)
        Me.txtAdicoesCalculos.TabIndex = 19
        Me.txtAdicoesCalculos.Text = "0,00"
        '
        'txtImpostoRenda
        '
        Me.txtImpostoRenda.Location = New System.Drawing.Point(584, 218)
        Me.txtImpostoRenda.Name = "txtImpostoRenda"
        Me.txtImpostoRenda.Size = New System.Drawing.Size(100, 20)
        Me.txtImpostoRenda.TabIndex = 18
        Me.txtImpostoRenda.Text = "0,00"
        '
        'txtBaseCalculo
        '
        Me.txtBaseCalculo.Location = New System.Drawing.Point(584, 196)
        Me.txtBaseCalculo.Name = "txtBaseCalculo"
        Me.txtBaseCalculo.Size = New System.Drawing.Size(100, 20)
        Me.txtBaseCalculo.TabIndex = 17
        Me.txtBaseCalculo.Text = "0,00"
        '
        'txtIRSobreGanhoCapital
        '
        Me.txtIRSobreGanhoCapital.Location = New System.Drawing.Point(584, 174)
        Me.txtIRSobreGanhoCapital.Name = "txtIRSobreGanhoCapital"
        Me.txtIRSobreGanhoCapital.Size = New System.Drawing.Size(100, 20)
        Me.txtIRSobreGanhoCapital.TabIndex = 16
        Me.txtIRSobreGanhoCapital.Text = "0,00"
        '
        'txtOutrasReceitasGanhosCapital
        '
        Me.txtOutrasReceitasGanhosCapital.Location = New System.Drawing.Point(584, 152)
        Me.txtOutrasReceitasGanhosCapital.Name = "txtOutrasReceitasGanhosCapital"
        Me.txtOutrasReceitasGanhosCapital.Size = New System.Drawing.Size(100, 20)
        Me.txtOutrasReceitasGanhosCapital.TabIndex = 15
        Me.txtOutrasReceitasGanhosCapital.Text = "0,00"
        '
        'txtLucroPresumido
        '
        Me.txtLucroPresumido.Location = New System.Drawing.Point(584, 130)
        Me.txtLucroPresumido.Name = "txtLucroPresumido"
        Me.txtLucroPresumido.Size = New System.Drawing.Size(100, 20)
        Me.txtLucroPresumido.TabIndex = 14
        Me.txtLucroPresumido.Text = "0,00"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(24, 155)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(158, 13)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "Outras Receitas Ganhos Capital"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtPresuncao32)
        Me.GroupBox1.Controls.Add(Me.txtPresuncao160)
        Me.GroupBox1.Controls.Add(Me.txtPresuncao8)
        Me.GroupBox1.Controls.Add(Me.txtPresuncao16)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(682, 111)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Receita Bruta"
        '
        'txtPresuncao32
        '
        Me.txtPresuncao32.Location = New System.Drawing.Point(576, 81)
        Me.txtPresuncao32.Name = "txtPresuncao32"
        Me.txtPresuncao32.Size = New System.Drawing.Size(100, 20)
        Me.txtPresuncao32.TabIndex = 8
        Me.txtPresuncao32.Text = "0,00"
        '
        'txtPresuncao160
        '
        Me.txtPresuncao160.Location = New System.Drawing.Point(576, 59)
        Me.txtPresuncao160.Name = "txtPresuncao160"
        Me.txtPresuncao160.Size = New System.Drawing.Size(100, 20)
        Me.txtPresuncao160.TabIndex = 7
        Me.txtPresuncao160.Text = "0,00"
        '
        'txtPresuncao8
        '
        Me.txtPresuncao8.Location = New System.Drawing.Point(576, 37)
        Me.txtPresuncao8.Name = "txtPresuncao8"
        Me.txtPresuncao8.Size = New System.Drawing.Size(100, 20)
        Me.txtPresuncao8.TabIndex = 6
        Me.txtPresuncao8.Text = "0,00"
        '
        'txtPresuncao16
        '
        Me.txtPresuncao16.Location = New System.Drawing.Point(576, 15)
        Me.txtPresuncao16.Name = "txtPresuncao16"
        Me.txtPresuncao16.Size = New System.Drawing.Size(100, 20)
        Me.txtPresuncao16.TabIndex = 5
        Me.txtPresuncao16.Text = "0,00"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(16, 40)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(87, 13)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "Presunção a 8 %"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(16, 84)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(93, 13)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "Presunção a 32 %"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(16, 62)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(93, 13)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "Presunção a 16 %"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(16, 18)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(96, 13)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "Presunção a 1,6 %"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(24, 177)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(132, 13)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "IR Sobre ganho de Capital"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 133)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Lucro Presumido"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(24, 309)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 13)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "RENDIMENTO"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(24, 353)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "IR Devido "
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(24, 221)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(94, 13)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Imposto de Renda"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 265)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Adicional"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(24, 243)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(102, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Adições p/ Cálculos"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 199)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Base de Cálculo"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(24, 287)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "IR e Adicional"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(24, 375)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(148, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Saldo Credor Período Anterior"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 331)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "IRRF "
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(24, 397)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(110, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Valor IR Compensado"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(24, 419)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "IR a Pagar"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.txtContribuicaoSocialPagar)
        Me.TabPage2.Controls.Add(Me.txtBaseCalculoCSocial)
        Me.TabPage2.Controls.Add(Me.Label35)
        Me.TabPage2.Controls.Add(Me.txtFatAcumuladoAtePeriodo)
        Me.TabPage2.Controls.Add(Me.Label36)
        Me.TabPage2.Controls.Add(Me.txtValorCSocialRetido)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.txtSaldoCredorPeriodoAnt)
        Me.TabPage2.Controls.Add(Me.txtSaldoCredorPeriodoSeguinte2)
        Me.TabPage2.Controls.Add(Me.txtContribuicaoSocialDevida)
        Me.TabPage2.Controls.Add(Me.txtGanhosDevidoCapitais)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.Label25)
        Me.TabPage2.Controls.Add(Me.Label30)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.Label32)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(698, 479)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Contribuição Social Sobre o Lucro"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtPresuncao320)
        Me.GroupBox3.Controls.Add(Me.txtPresuncao12)
        Me.GroupBox3.Controls.Add(Me.Label34)
        Me.GroupBox3.Controls.Add(Me.Label37)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(682, 69)
        Me.GroupBox3.TabIndex = 32
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Receita Bruta"
        '
        'txtPresuncao320
        '
        Me.txtPresuncao320.Location = New System.Drawing.Point(576, 37)
        Me.txtPresuncao320.Name = "txtPresuncao320"
        Me.txtPresuncao320.Size = New System.Drawing.Size(100, 20)
        Me.txtPresuncao320.TabIndex = 6
        Me.txtPresuncao320.Text = "0,00"
        '
        'txtPresuncao12
        '
        Me.txtPresuncao12.Location = New System.Drawing.Point(576, 15)
        Me.txtPresuncao12.Name = "txtPresuncao12"
        Me.txtPresuncao12.Size = New System.Drawing.Size(100, 20)
        Me.txtPresuncao12.TabIndex = 5
        Me.txtPresuncao12.Text = "0,00"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(16, 40)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(93, 13)
        Me.Label34.TabIndex = 4
        Me.Label34.Text = "Presunção a 32 %"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(16, 18)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(93, 13)
        Me.Label37.TabIndex = 1
        Me.Label37.Text = "Presunção a 12% "
        '
        'txtContribuicaoSocialPagar
        '
        Me.txtContribuicaoSocialPagar.Location = New System.Drawing.Point(584, 216)
        Me.txtContribuicaoSocialPagar.Name = "txtContribuicaoSocialPagar"
        Me.txtContribuicaoSocialPagar.Size = New System.Drawing.Size(100, 20)
        Me.txtContribuicaoSocialPagar.TabIndex = 11
        Me.txtContribuicaoSocialPagar.Text = "0,00"
        '
        'txtBaseCalculoCSocial
        '
        Me.txtBaseCalculoCSocial.Location = New System.Drawing.Point(584, 91)
        Me.txtBaseCalculoCSocial.Name = "txtBaseCalculoCSocial"
        Me.txtBaseCalculoCSocial.Size = New System.Drawing.Size(100, 20)
        Me.txtBaseCalculoCSocial.TabIndex = 30
        Me.txtBaseCalculoCSocial.Text = "0,00"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(25, 240)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(157, 13)
        Me.Label35.TabIndex = 10
        Me.Label35.Text = "Saldor Credor Período Seguinte"
        '
        'txtFatAcumuladoAtePeriodo
        '
        Me.txtFatAcumuladoAtePeriodo.Location = New System.Drawing.Point(584, 274)
        Me.txtFatAcumuladoAtePeriodo.Name = "txtFatAcumuladoAtePeriodo"
        Me.txtFatAcumuladoAtePeriodo.Size = New System.Drawing.Size(100, 20)
        Me.txtFatAcumuladoAtePeriodo.TabIndex = 29
        Me.txtFatAcumuladoAtePeriodo.Text = "0,00"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(25, 219)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(138, 13)
        Me.Label36.TabIndex = 9
        Me.Label36.Text = "Contribuição Social a Pagar"
        '
        'txtValorCSocialRetido
        '
        Me.txtValorCSocialRetido.Location = New System.Drawing.Point(584, 194)
        Me.txtValorCSocialRetido.Name = "txtValorCSocialRetido"
        Me.txtValorCSocialRetido.Size = New System.Drawing.Size(100, 20)
        Me.txtValorCSocialRetido.TabIndex = 8
        Me.txtValorCSocialRetido.Text = "0,00"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(25, 197)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(110, 13)
        Me.Label24.TabIndex = 3
        Me.Label24.Text = "Valor C. Social Retido"
        '
        'txtSaldoCredorPeriodoAnt
        '
        Me.txtSaldoCredorPeriodoAnt.Location = New System.Drawing.Point(584, 172)
        Me.txtSaldoCredorPeriodoAnt.Name = "txtSaldoCredorPeriodoAnt"
        Me.txtSaldoCredorPeriodoAnt.Size = New System.Drawing.Size(100, 20)
        Me.txtSaldoCredorPeriodoAnt.TabIndex = 7
        Me.txtSaldoCredorPeriodoAnt.Text = "0,00"
        '
        'txtSaldoCredorPeriodoSeguinte2
        '
        Me.txtSaldoCredorPeriodoSeguinte2.Location = New System.Drawing.Point(584, 237)
        Me.txtSaldoCredorPeriodoSeguinte2.Name = "txtSaldoCredorPeriodoSeguinte2"
        Me.txtSaldoCredorPeriodoSeguinte2.Size = New System.Drawing.Size(100, 20)
        Me.txtSaldoCredorPeriodoSeguinte2.TabIndex = 26
        Me.txtSaldoCredorPeriodoSeguinte2.Text = "0,00"
        '
        'txtContribuicaoSocialDevida
        '
        Me.txtContribuicaoSocialDevida.Location = New System.Drawing.Point(584, 150)
        Me.txtContribuicaoSocialDevida.Name = "txtContribuicaoSocialDevida"
        Me.txtContribuicaoSocialDevida.Size = New System.Drawing.Size(100, 20)
        Me.txtContribuicaoSocialDevida.TabIndex = 6
        Me.txtContribuicaoSocialDevida.Text = "0,00"
        '
        'txtGanhosDevidoCapitais
        '
        Me.txtGanhosDevidoCapitais.Location = New System.Drawing.Point(584, 128)
        Me.txtGanhosDevidoCapitais.Name = "txtGanhosDevidoCapitais"
        Me.txtGanhosDevidoCapitais.Size = New System.Drawing.Size(100, 20)
        Me.txtGanhosDevidoCapitais.TabIndex = 5
        Me.txtGanhosDevidoCapitais.Text = "0,00"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(25, 153)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(135, 13)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "Contribuição Social Devida"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(25, 175)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(148, 13)
        Me.Label25.TabIndex = 2
        Me.Label25.Text = "Saldo Credor Período Anterior"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(24, 94)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(144, 13)
        Me.Label30.TabIndex = 23
        Me.Label30.Text = "Base de Cálculo da C. Social"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(25, 131)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(136, 13)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "Ganhos Devido de Capitais"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(25, 277)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(149, 13)
        Me.Label32.TabIndex = 21
        Me.Label32.Text = "Fat. Acumulado até o Período"
        '
        'TextBox19
        '
        Me.TextBox19.Location = New System.Drawing.Point(576, 81)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(100, 20)
        Me.TextBox19.TabIndex = 8
        '
        'TextBox20
        '
        Me.TextBox20.Location = New System.Drawing.Point(576, 59)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(100, 20)
        Me.TextBox20.TabIndex = 7
        '
        'TextBox21
        '
        Me.TextBox21.Location = New System.Drawing.Point(576, 37)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(100, 20)
        Me.TextBox21.TabIndex = 6
        '
        'TextBox22
        '
        Me.TextBox22.Location = New System.Drawing.Point(576, 15)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(100, 20)
        Me.TextBox22.TabIndex = 5
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(16, 40)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(45, 13)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "Label18"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(16, 84)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(45, 13)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "Label17"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(16, 62)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(45, 13)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "Label16"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(16, 18)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(45, 13)
        Me.Label22.TabIndex = 1
        Me.Label22.Text = "Label15"
        '
        'dtpCompetencia
        '
        Me.dtpCompetencia.CustomFormat = "MM/yyyy"
        Me.dtpCompetencia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCompetencia.Location = New System.Drawing.Point(137, 3)
        Me.dtpCompetencia.Name = "dtpCompetencia"
        Me.dtpCompetencia.ShowUpDown = True
        Me.dtpCompetencia.Size = New System.Drawing.Size(70, 20)
        Me.dtpCompetencia.TabIndex = 3
        '
        'frmTORROREXApuracaoImpCSLL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(706, 533)
        Me.ControlBox = False
        Me.Controls.Add(Me.dtpCompetencia)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTORROREXApuracaoImpCSLL"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Apuração Imposto de Renda e Contribuição Social"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ofd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents sfd As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSair As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtBaseCalculo As System.Windows.Forms.TextBox
    Friend WithEvents txtIRSobreGanhoCapital As System.Windows.Forms.TextBox
    Friend WithEvents txtOutrasReceitasGanhosCapital As System.Windows.Forms.TextBox
    Friend WithEvents txtLucroPresumido As System.Windows.Forms.TextBox
    Friend WithEvents txtPresuncao32 As System.Windows.Forms.TextBox
    Friend WithEvents txtPresuncao160 As System.Windows.Forms.TextBox
    Friend WithEvents txtPresuncao8 As System.Windows.Forms.TextBox
    Friend WithEvents txtPresuncao16 As System.Windows.Forms.TextBox
    Friend WithEvents txtIRaPagar As System.Windows.Forms.TextBox
    Friend WithEvents txtValorIRCompensado As System.Windows.Forms.TextBox
    Friend WithEvents txtSaldoCredorPeriodoAnterior As System.Windows.Forms.TextBox
    Friend WithEvents txtIRDevido As System.Windows.Forms.TextBox
    Friend WithEvents txtIRRF As System.Windows.Forms.TextBox
    Friend WithEvents txtRendimento As System.Windows.Forms.TextBox
    Friend WithEvents txtIRAdicional As System.Windows.Forms.TextBox
    Friend WithEvents txtAdicional As System.Windows.Forms.TextBox
    Friend WithEvents txtAdicoesCalculos As System.Windows.Forms.TextBox
    Friend WithEvents txtImpostoRenda As System.Windows.Forms.TextBox
    Friend WithEvents txtBaseCalculoCSocial As System.Windows.Forms.TextBox
    Friend WithEvents txtFatAcumuladoAtePeriodo As System.Windows.Forms.TextBox
    Friend WithEvents txtSaldoCredorPeriodoSeguinte2 As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtValorCSocialRetido As System.Windows.Forms.TextBox
    Friend WithEvents txtSaldoCredorPeriodoAnt As System.Windows.Forms.TextBox
    Friend WithEvents txtContribuicaoSocialDevida As System.Windows.Forms.TextBox
    Friend WithEvents txtGanhosDevidoCapitais As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtSaldoCredorPeriodoSeguinte As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPresuncao320 As System.Windows.Forms.TextBox
    Friend WithEvents txtPresuncao12 As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtContribuicaoSocialPagar As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents dtpCompetencia As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
End Class

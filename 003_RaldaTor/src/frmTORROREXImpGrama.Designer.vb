<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTORROREXImpGrama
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTORROREXImpGrama))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.btnSair = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblPeriodo = New System.Windows.Forms.ToolStripLabel()
        Me.txtDe = New System.Windows.Forms.DateTimePicker()
        Me.txtAte = New System.Windows.Forms.DateTimePicker()
        Me.lblAte = New System.Windows.Forms.Label()
        Me.pbxVermelho = New System.Windows.Forms.PictureBox()
        Me.pbxVerde = New System.Windows.Forms.PictureBox()
        Me.pbxAmarelo = New System.Windows.Forms.PictureBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtValTotRecLiq = New System.Windows.Forms.TextBox()
        Me.txtQtdeTotalXMLEmitidosSAT = New System.Windows.Forms.TextBox()
        Me.txtQtdeTotalXMLEmitidosNFC = New System.Windows.Forms.TextBox()
        Me.txtQtdeTotalXMLEmitidosNFE = New System.Windows.Forms.TextBox()
        Me.txtValorMedioTicket = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtQtdeProdutosVerde = New System.Windows.Forms.TextBox()
        Me.txtQtdeProdutosAmarelo = New System.Windows.Forms.TextBox()
        Me.txtQtdeProdutosVermelho = New System.Windows.Forms.TextBox()
        Me.txtQtdeProdutos = New System.Windows.Forms.TextBox()
        Me.txtQtdeNCM = New System.Windows.Forms.TextBox()
        Me.txtQtdeNCMVermelho = New System.Windows.Forms.TextBox()
        Me.txtQtdeNCMAmarelo = New System.Windows.Forms.TextBox()
        Me.txtQtdeNCMVerde = New System.Windows.Forms.TextBox()
        Me.txtValTotLiq = New System.Windows.Forms.TextBox()
        Me.txtValTotLiqVermelho = New System.Windows.Forms.TextBox()
        Me.txtValTotLiqAmarelo = New System.Windows.Forms.TextBox()
        Me.txtValTotLiqVerde = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.BarraStatus = New System.Windows.Forms.StatusStrip()
        Me.lblMensagem = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.chkSefaz = New System.Windows.Forms.CheckBox()
        Me.chkFederal = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.pbxAzul = New System.Windows.Forms.PictureBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnExportarGrid = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ToolStrip.SuspendLayout()
        CType(Me.pbxVermelho, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxVerde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxAmarelo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BarraStatus.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxAzul, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSair, Me.ToolStripSeparator6, Me.btnRefresh, Me.ToolStripSeparator1, Me.lblPeriodo})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1166, 25)
        Me.ToolStrip.TabIndex = 3
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'btnSair
        '
        Me.btnSair.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSair.Image = CType(resources.GetObject("btnSair.Image"), System.Drawing.Image)
        Me.btnSair.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(23, 22)
        Me.btnSair.Text = "ToolStripButton4"
        Me.btnSair.ToolTipText = "Sair Fechando a Tela"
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
        Me.btnRefresh.ToolTipText = "Atualizar Conteúdo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'lblPeriodo
        '
        Me.lblPeriodo.Name = "lblPeriodo"
        Me.lblPeriodo.Size = New System.Drawing.Size(51, 22)
        Me.lblPeriodo.Text = "Período:"
        Me.lblPeriodo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDe
        '
        Me.txtDe.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDe.Location = New System.Drawing.Point(122, 3)
        Me.txtDe.Name = "txtDe"
        Me.txtDe.Size = New System.Drawing.Size(89, 20)
        Me.txtDe.TabIndex = 4
        Me.txtDe.Value = New Date(2008, 7, 15, 0, 0, 0, 0)
        '
        'txtAte
        '
        Me.txtAte.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtAte.Location = New System.Drawing.Point(255, 3)
        Me.txtAte.Name = "txtAte"
        Me.txtAte.Size = New System.Drawing.Size(89, 20)
        Me.txtAte.TabIndex = 5
        Me.txtAte.Value = New Date(2008, 7, 15, 0, 0, 0, 0)
        '
        'lblAte
        '
        Me.lblAte.AutoSize = True
        Me.lblAte.Location = New System.Drawing.Point(219, 7)
        Me.lblAte.Name = "lblAte"
        Me.lblAte.Size = New System.Drawing.Size(28, 13)
        Me.lblAte.TabIndex = 7
        Me.lblAte.Text = "ATÉ"
        Me.lblAte.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbxVermelho
        '
        Me.pbxVermelho.Image = My.Resources.Resources.ico_ball_red
        Me.pbxVermelho.Location = New System.Drawing.Point(851, 46)
        Me.pbxVermelho.Name = "pbxVermelho"
        Me.pbxVermelho.Size = New System.Drawing.Size(24, 24)
        Me.pbxVermelho.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxVermelho.TabIndex = 120
        Me.pbxVermelho.TabStop = False
        '
        'pbxVerde
        '
        Me.pbxVerde.Image = My.Resources.Resources.ico_ball_green
        Me.pbxVerde.Location = New System.Drawing.Point(670, 46)
        Me.pbxVerde.Name = "pbxVerde"
        Me.pbxVerde.Size = New System.Drawing.Size(24, 24)
        Me.pbxVerde.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxVerde.TabIndex = 121
        Me.pbxVerde.TabStop = False
        '
        'pbxAmarelo
        '
        Me.pbxAmarelo.Image = My.Resources.Resources.ico_ball_yel
        Me.pbxAmarelo.Location = New System.Drawing.Point(760, 46)
        Me.pbxAmarelo.Name = "pbxAmarelo"
        Me.pbxAmarelo.Size = New System.Drawing.Size(24, 24)
        Me.pbxAmarelo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxAmarelo.TabIndex = 153
        Me.pbxAmarelo.TabStop = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "ico-ball-red.png")
        Me.ImageList1.Images.SetKeyName(1, "ico-ball-yel.png")
        Me.ImageList1.Images.SetKeyName(2, "ico-ball-green.png")
        Me.ImageList1.Images.SetKeyName(3, "ico-ball-blue.png")
        Me.ImageList1.Images.SetKeyName(4, "ico-ball-orange.png")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(253, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Valor Total Receita Líquida Auferída no Período (*):"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(55, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(207, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Quantidade de SATs Emitidos no Período:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(45, 109)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(217, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Quantidade de NFC-Es Emitidas no Período:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(39, 135)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(223, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Quantidade de NF-Es Emitidas no Período (*):"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(695, 160)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(211, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Valor Médio de Vendas/Ticket do Período:"
        '
        'txtValTotRecLiq
        '
        Me.txtValTotRecLiq.Location = New System.Drawing.Point(269, 53)
        Me.txtValTotRecLiq.Name = "txtValTotRecLiq"
        Me.txtValTotRecLiq.Size = New System.Drawing.Size(85, 20)
        Me.txtValTotRecLiq.TabIndex = 154
        '
        'txtQtdeTotalXMLEmitidosSAT
        '
        Me.txtQtdeTotalXMLEmitidosSAT.Location = New System.Drawing.Point(269, 80)
        Me.txtQtdeTotalXMLEmitidosSAT.Name = "txtQtdeTotalXMLEmitidosSAT"
        Me.txtQtdeTotalXMLEmitidosSAT.Size = New System.Drawing.Size(85, 20)
        Me.txtQtdeTotalXMLEmitidosSAT.TabIndex = 155
        '
        'txtQtdeTotalXMLEmitidosNFC
        '
        Me.txtQtdeTotalXMLEmitidosNFC.Location = New System.Drawing.Point(269, 106)
        Me.txtQtdeTotalXMLEmitidosNFC.Name = "txtQtdeTotalXMLEmitidosNFC"
        Me.txtQtdeTotalXMLEmitidosNFC.Size = New System.Drawing.Size(85, 20)
        Me.txtQtdeTotalXMLEmitidosNFC.TabIndex = 156
        '
        'txtQtdeTotalXMLEmitidosNFE
        '
        Me.txtQtdeTotalXMLEmitidosNFE.Location = New System.Drawing.Point(269, 132)
        Me.txtQtdeTotalXMLEmitidosNFE.Name = "txtQtdeTotalXMLEmitidosNFE"
        Me.txtQtdeTotalXMLEmitidosNFE.Size = New System.Drawing.Size(85, 20)
        Me.txtQtdeTotalXMLEmitidosNFE.TabIndex = 157
        '
        'txtValorMedioTicket
        '
        Me.txtValorMedioTicket.Location = New System.Drawing.Point(912, 157)
        Me.txtValorMedioTicket.Name = "txtValorMedioTicket"
        Me.txtValorMedioTicket.Size = New System.Drawing.Size(85, 20)
        Me.txtValorMedioTicket.TabIndex = 158
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(380, 80)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(253, 13)
        Me.Label7.TabIndex = 161
        Me.Label7.Text = "Qtde Média de Produtos Movimentados no Período:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(393, 106)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(240, 13)
        Me.Label8.TabIndex = 162
        Me.Label8.Text = "Qtde Média de NCMs Movimentados no Período:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(422, 132)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(211, 13)
        Me.Label9.TabIndex = 163
        Me.Label9.Text = "Valor Total da Receita Líquida no Período:"
        '
        'txtQtdeProdutosVerde
        '
        Me.txtQtdeProdutosVerde.Location = New System.Drawing.Point(639, 76)
        Me.txtQtdeProdutosVerde.Name = "txtQtdeProdutosVerde"
        Me.txtQtdeProdutosVerde.Size = New System.Drawing.Size(85, 20)
        Me.txtQtdeProdutosVerde.TabIndex = 164
        '
        'txtQtdeProdutosAmarelo
        '
        Me.txtQtdeProdutosAmarelo.Location = New System.Drawing.Point(730, 76)
        Me.txtQtdeProdutosAmarelo.Name = "txtQtdeProdutosAmarelo"
        Me.txtQtdeProdutosAmarelo.Size = New System.Drawing.Size(85, 20)
        Me.txtQtdeProdutosAmarelo.TabIndex = 165
        '
        'txtQtdeProdutosVermelho
        '
        Me.txtQtdeProdutosVermelho.Location = New System.Drawing.Point(821, 76)
        Me.txtQtdeProdutosVermelho.Name = "txtQtdeProdutosVermelho"
        Me.txtQtdeProdutosVermelho.Size = New System.Drawing.Size(85, 20)
        Me.txtQtdeProdutosVermelho.TabIndex = 166
        '
        'txtQtdeProdutos
        '
        Me.txtQtdeProdutos.Location = New System.Drawing.Point(912, 76)
        Me.txtQtdeProdutos.Name = "txtQtdeProdutos"
        Me.txtQtdeProdutos.Size = New System.Drawing.Size(85, 20)
        Me.txtQtdeProdutos.TabIndex = 167
        '
        'txtQtdeNCM
        '
        Me.txtQtdeNCM.Location = New System.Drawing.Point(912, 102)
        Me.txtQtdeNCM.Name = "txtQtdeNCM"
        Me.txtQtdeNCM.Size = New System.Drawing.Size(85, 20)
        Me.txtQtdeNCM.TabIndex = 171
        '
        'txtQtdeNCMVermelho
        '
        Me.txtQtdeNCMVermelho.Location = New System.Drawing.Point(821, 102)
        Me.txtQtdeNCMVermelho.Name = "txtQtdeNCMVermelho"
        Me.txtQtdeNCMVermelho.Size = New System.Drawing.Size(85, 20)
        Me.txtQtdeNCMVermelho.TabIndex = 170
        '
        'txtQtdeNCMAmarelo
        '
        Me.txtQtdeNCMAmarelo.Location = New System.Drawing.Point(730, 102)
        Me.txtQtdeNCMAmarelo.Name = "txtQtdeNCMAmarelo"
        Me.txtQtdeNCMAmarelo.Size = New System.Drawing.Size(85, 20)
        Me.txtQtdeNCMAmarelo.TabIndex = 169
        '
        'txtQtdeNCMVerde
        '
        Me.txtQtdeNCMVerde.Location = New System.Drawing.Point(639, 102)
        Me.txtQtdeNCMVerde.Name = "txtQtdeNCMVerde"
        Me.txtQtdeNCMVerde.Size = New System.Drawing.Size(85, 20)
        Me.txtQtdeNCMVerde.TabIndex = 168
        '
        'txtValTotLiq
        '
        Me.txtValTotLiq.Location = New System.Drawing.Point(912, 128)
        Me.txtValTotLiq.Name = "txtValTotLiq"
        Me.txtValTotLiq.Size = New System.Drawing.Size(85, 20)
        Me.txtValTotLiq.TabIndex = 175
        '
        'txtValTotLiqVermelho
        '
        Me.txtValTotLiqVermelho.Location = New System.Drawing.Point(821, 128)
        Me.txtValTotLiqVermelho.Name = "txtValTotLiqVermelho"
        Me.txtValTotLiqVermelho.Size = New System.Drawing.Size(85, 20)
        Me.txtValTotLiqVermelho.TabIndex = 174
        '
        'txtValTotLiqAmarelo
        '
        Me.txtValTotLiqAmarelo.Location = New System.Drawing.Point(730, 128)
        Me.txtValTotLiqAmarelo.Name = "txtValTotLiqAmarelo"
        Me.txtValTotLiqAmarelo.Size = New System.Drawing.Size(85, 20)
        Me.txtValTotLiqAmarelo.TabIndex = 173
        '
        'txtValTotLiqVerde
        '
        Me.txtValTotLiqVerde.Location = New System.Drawing.Point(639, 128)
        Me.txtValTotLiqVerde.Name = "txtValTotLiqVerde"
        Me.txtValTotLiqVerde.Size = New System.Drawing.Size(85, 20)
        Me.txtValTotLiqVerde.TabIndex = 172
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(920, 51)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 17)
        Me.Label10.TabIndex = 176
        Me.Label10.Text = "TOTAL"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.ico_ball_green
        Me.PictureBox1.Location = New System.Drawing.Point(1014, 92)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(14, 14)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 177
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.ico_ball_yel
        Me.PictureBox2.Location = New System.Drawing.Point(1014, 112)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(14, 14)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 178
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.ico_ball_red
        Me.PictureBox3.Location = New System.Drawing.Point(1014, 132)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(14, 14)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.TabIndex = 179
        Me.PictureBox3.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(1034, 92)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(95, 13)
        Me.Label11.TabIndex = 180
        Me.Label11.Text = "Tributação Correta"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(1034, 112)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(128, 13)
        Me.Label12.TabIndex = 181
        Me.Label12.Text = "Tributação requer Análise"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(1034, 132)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(103, 13)
        Me.Label13.TabIndex = 182
        Me.Label13.Text = "Tributação Incorreta"
        '
        'BarraStatus
        '
        Me.BarraStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblMensagem})
        Me.BarraStatus.Location = New System.Drawing.Point(0, 518)
        Me.BarraStatus.Name = "BarraStatus"
        Me.BarraStatus.Size = New System.Drawing.Size(1166, 22)
        Me.BarraStatus.TabIndex = 183
        Me.BarraStatus.Text = "StatusStrip1"
        '
        'lblMensagem
        '
        Me.lblMensagem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblMensagem.Name = "lblMensagem"
        Me.lblMensagem.Size = New System.Drawing.Size(71, 17)
        Me.lblMensagem.Text = "Mensagem:"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(0, 226)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(1166, 289)
        Me.DataGridView1.TabIndex = 184
        '
        'chkSefaz
        '
        Me.chkSefaz.AutoSize = True
        Me.chkSefaz.Checked = True
        Me.chkSefaz.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSefaz.Location = New System.Drawing.Point(599, 203)
        Me.chkSefaz.Name = "chkSefaz"
        Me.chkSefaz.Size = New System.Drawing.Size(125, 17)
        Me.chkSefaz.TabIndex = 185
        Me.chkSefaz.Text = "Mostrar Dados Sefaz"
        Me.chkSefaz.UseVisualStyleBackColor = True
        '
        'chkFederal
        '
        Me.chkFederal.AutoSize = True
        Me.chkFederal.Checked = True
        Me.chkFederal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFederal.Location = New System.Drawing.Point(754, 203)
        Me.chkFederal.Name = "chkFederal"
        Me.chkFederal.Size = New System.Drawing.Size(133, 17)
        Me.chkFederal.TabIndex = 186
        Me.chkFederal.Text = "Mostrar Dados Federal"
        Me.chkFederal.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(613, 25)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(394, 13)
        Me.Label14.TabIndex = 187
        Me.Label14.Text = "Duplo Click nas Imagens das Cores para Ver Exemplos dos Produtos"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(1035, 75)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 13)
        Me.Label15.TabIndex = 188
        Me.Label15.Text = "LEGENDA"
        '
        'pbxAzul
        '
        Me.pbxAzul.Image = My.Resources.Resources.ico_ball_blue
        Me.pbxAzul.Location = New System.Drawing.Point(1014, 152)
        Me.pbxAzul.Name = "pbxAzul"
        Me.pbxAzul.Size = New System.Drawing.Size(14, 14)
        Me.pbxAzul.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxAzul.TabIndex = 189
        Me.pbxAzul.TabStop = False
        Me.pbxAzul.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(1035, 152)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(120, 13)
        Me.Label16.TabIndex = 190
        Me.Label16.Text = "Revisão em Andamento"
        Me.Label16.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 164)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(158, 13)
        Me.Label6.TabIndex = 191
        Me.Label6.Text = "(*) Somente Operações Internas"
        '
        'btnExportarGrid
        '
        Me.btnExportarGrid.Image = My.Resources.Resources.excel
        Me.btnExportarGrid.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExportarGrid.Location = New System.Drawing.Point(1029, 193)
        Me.btnExportarGrid.Name = "btnExportarGrid"
        Me.btnExportarGrid.Size = New System.Drawing.Size(133, 27)
        Me.btnExportarGrid.TabIndex = 192
        Me.btnExportarGrid.Text = "Exportar Grid"
        Me.btnExportarGrid.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.Salmon
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(167, 200)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(24, 21)
        Me.TextBox1.TabIndex = 193
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(196, 204)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(38, 13)
        Me.Label17.TabIndex = 196
        Me.Label17.Text = "Crítica"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(275, 204)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(34, 13)
        Me.Label18.TabIndex = 198
        Me.Label18.Text = "Alerta"
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.LemonChiffon
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.ForeColor = System.Drawing.SystemColors.Control
        Me.TextBox3.Location = New System.Drawing.Point(246, 200)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(24, 21)
        Me.TextBox3.TabIndex = 197
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(10, 204)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(151, 13)
        Me.Label19.TabIndex = 199
        Me.Label19.Text = "Divergência dos Campos:"
        '
        'frmTORROREXImpGrama
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1166, 540)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.btnExportarGrid)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.pbxAzul)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.chkFederal)
        Me.Controls.Add(Me.chkSefaz)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.BarraStatus)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtValTotLiq)
        Me.Controls.Add(Me.txtValTotLiqVermelho)
        Me.Controls.Add(Me.txtValTotLiqAmarelo)
        Me.Controls.Add(Me.txtValTotLiqVerde)
        Me.Controls.Add(Me.txtQtdeNCM)
        Me.Controls.Add(Me.txtQtdeNCMVermelho)
        Me.Controls.Add(Me.txtQtdeNCMAmarelo)
        Me.Controls.Add(Me.txtQtdeNCMVerde)
        Me.Controls.Add(Me.txtQtdeProdutos)
        Me.Controls.Add(Me.txtQtdeProdutosVermelho)
        Me.Controls.Add(Me.txtQtdeProdutosAmarelo)
        Me.Controls.Add(Me.txtQtdeProdutosVerde)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtValorMedioTicket)
        Me.Controls.Add(Me.txtQtdeTotalXMLEmitidosNFE)
        Me.Controls.Add(Me.txtQtdeTotalXMLEmitidosNFC)
        Me.Controls.Add(Me.txtQtdeTotalXMLEmitidosSAT)
        Me.Controls.Add(Me.txtValTotRecLiq)
        Me.Controls.Add(Me.pbxAmarelo)
        Me.Controls.Add(Me.pbxVermelho)
        Me.Controls.Add(Me.pbxVerde)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblAte)
        Me.Controls.Add(Me.txtAte)
        Me.Controls.Add(Me.txtDe)
        Me.Controls.Add(Me.ToolStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTORROREXImpGrama"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "(F104) - Impostograma dos Impostos das Emissões Operações Internas"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.pbxVermelho, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxVerde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxAmarelo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BarraStatus.ResumeLayout(False)
        Me.BarraStatus.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxAzul, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtDe As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtAte As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblAte As System.Windows.Forms.Label
    Friend WithEvents lblPeriodo As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnSair As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pbxVerde As System.Windows.Forms.PictureBox
    Friend WithEvents pbxAmarelo As System.Windows.Forms.PictureBox
    Friend WithEvents pbxVermelho As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtValTotRecLiq As System.Windows.Forms.TextBox
    Friend WithEvents txtQtdeTotalXMLEmitidosSAT As System.Windows.Forms.TextBox
    Friend WithEvents txtQtdeTotalXMLEmitidosNFC As System.Windows.Forms.TextBox
    Friend WithEvents txtQtdeTotalXMLEmitidosNFE As System.Windows.Forms.TextBox
    Friend WithEvents txtValorMedioTicket As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtQtdeProdutosVerde As System.Windows.Forms.TextBox
    Friend WithEvents txtQtdeProdutosAmarelo As System.Windows.Forms.TextBox
    Friend WithEvents txtQtdeProdutosVermelho As System.Windows.Forms.TextBox
    Friend WithEvents txtQtdeProdutos As System.Windows.Forms.TextBox
    Friend WithEvents txtQtdeNCM As System.Windows.Forms.TextBox
    Friend WithEvents txtQtdeNCMVermelho As System.Windows.Forms.TextBox
    Friend WithEvents txtQtdeNCMAmarelo As System.Windows.Forms.TextBox
    Friend WithEvents txtQtdeNCMVerde As System.Windows.Forms.TextBox
    Friend WithEvents txtValTotLiq As System.Windows.Forms.TextBox
    Friend WithEvents txtValTotLiqVermelho As System.Windows.Forms.TextBox
    Friend WithEvents txtValTotLiqAmarelo As System.Windows.Forms.TextBox
    Friend WithEvents txtValTotLiqVerde As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents BarraStatus As System.Windows.Forms.StatusStrip
    Friend WithEvents lblMensagem As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents chkSefaz As System.Windows.Forms.CheckBox
    Friend WithEvents chkFederal As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents pbxAzul As System.Windows.Forms.PictureBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnExportarGrid As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
End Class

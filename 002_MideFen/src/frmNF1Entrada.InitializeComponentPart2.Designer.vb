Partial Class frmNF1Entrada
    Inherits System.Windows.Forms.Form

    'OBS.: Os controles a seguir são exigidos pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'txtNro
        '
        Me.txtNro.Text = "AAAAAAAAAX"
        '
        'txtEndereco
        '
        Me.txtEndereco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEndereco.Location = New System.Drawing.Point(9, 96)
        Me.txtEndereco.MaxLength = 50
        Me.txtEndereco.Name = "txtEndereco"
        Me.txtEndereco.Size = New System.Drawing.Size(370, 20)
        Me.txtEndereco.TabIndex = 28
        Me.txtEndereco.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCCDDDDDDDDDDEEEEEEEEEX"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(-505, -380)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(54, 13)
        Me.Label7.TabIndex = 62
        Me.Label7.Text = "Número:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 82)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 13)
        Me.Label6.TabIndex = 61
        Me.Label6.Text = "Endereço:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 44)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 13)
        Me.Label5.TabIndex = 60
        Me.Label5.Text = "Razão Social:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRazaoSocial
        '
        Me.txtRazaoSocial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRazaoSocial.Location = New System.Drawing.Point(9, 59)
        Me.txtRazaoSocial.MaxLength = 60
        Me.txtRazaoSocial.Name = "txtRazaoSocial"
        Me.txtRazaoSocial.Size = New System.Drawing.Size(370, 20)
        Me.txtRazaoSocial.TabIndex = 27
        Me.txtRazaoSocial.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCCDDDDDDDDDDEEEEEEEEEX"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label76)
        Me.GroupBox9.Controls.Add(Me.txtCNPJCPFEmitente)
        Me.GroupBox9.Controls.Add(Me.Label75)
        Me.GroupBox9.Controls.Add(Me.optC)
        Me.GroupBox9.Controls.Add(Me.optN)
        Me.GroupBox9.Controls.Add(Me.optR)
        Me.GroupBox9.Controls.Add(Me.optI)
        Me.GroupBox9.Controls.Add(Me.txtMotivoCancelamento)
        Me.GroupBox9.Controls.Add(Me.Label4)
        Me.GroupBox9.Controls.Add(Me.txtDataEmissao)
        Me.GroupBox9.Controls.Add(Me.Label3)
        Me.GroupBox9.Controls.Add(Me.Label1)
        Me.GroupBox9.Controls.Add(Me.txtNumero)
        Me.GroupBox9.Controls.Add(Me.txtSerie)
        Me.GroupBox9.Location = New System.Drawing.Point(8, 10)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(419, 106)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Identificação da Nota Fiscal"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.Location = New System.Drawing.Point(297, 16)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(60, 13)
        Me.Label76.TabIndex = 78
        Me.Label76.Text = "Emitente:"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCNPJCPFEmitente
        '
        Me.txtCNPJCPFEmitente.Enabled = False
        Me.txtCNPJCPFEmitente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCNPJCPFEmitente.Location = New System.Drawing.Point(300, 32)
        Me.txtCNPJCPFEmitente.MaxLength = 14
        Me.txtCNPJCPFEmitente.Name = "txtCNPJCPFEmitente"
        Me.txtCNPJCPFEmitente.Size = New System.Drawing.Size(107, 20)
        Me.txtCNPJCPFEmitente.TabIndex = 3
        Me.txtCNPJCPFEmitente.Text = "99999999999999"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.Location = New System.Drawing.Point(7, 60)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(167, 13)
        Me.Label75.TabIndex = 68
        Me.Label75.Text = "Comando para Arquivo NFP:"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'optC
        '
        Me.optC.AutoSize = True
        Me.optC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optC.Location = New System.Drawing.Point(13, 80)
        Me.optC.Name = "optC"
        Me.optC.Size = New System.Drawing.Size(140, 17)
        Me.optC.TabIndex = 7
        Me.optC.Text = "Cancelamento e Motivo:"
        Me.optC.UseVisualStyleBackColor = True
        '
        'optN
        '
        Me.optN.AutoSize = True
        Me.optN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optN.Location = New System.Drawing.Point(334, 61)
        Me.optN.Name = "optN"
        Me.optN.Size = New System.Drawing.Size(78, 17)
        Me.optN.TabIndex = 6
        Me.optN.Text = "Não Enviar"
        Me.optN.UseVisualStyleBackColor = True
        '
        'optR
        '
        Me.optR.AutoSize = True
        Me.optR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optR.Location = New System.Drawing.Point(249, 60)
        Me.optR.Name = "optR"
        Me.optR.Size = New System.Drawing.Size(79, 17)
        Me.optR.TabIndex = 5
        Me.optR.Text = "Retificação"
        Me.optR.UseVisualStyleBackColor = True
        '
        'optI
        '
        Me.optI.AutoSize = True
        Me.optI.Checked = True
        Me.optI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optI.Location = New System.Drawing.Point(176, 59)
        Me.optI.Name = "optI"
        Me.optI.Size = New System.Drawing.Size(65, 17)
        Me.optI.TabIndex = 4
        Me.optI.TabStop = True
        Me.optI.Text = "Inclusão"
        Me.optI.UseVisualStyleBackColor = True
        '
        'txtMotivoCancelamento
        '
        Me.txtMotivoCancelamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMotivoCancelamento.Location = New System.Drawing.Point(159, 80)
        Me.txtMotivoCancelamento.MaxLength = 30
        Me.txtMotivoCancelamento.Name = "txtMotivoCancelamento"
        Me.txtMotivoCancelamento.Size = New System.Drawing.Size(244, 20)
        Me.txtMotivoCancelamento.TabIndex = 8
        Me.txtMotivoCancelamento.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCX"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(194, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 13)
        Me.Label4.TabIndex = 55
        Me.Label4.Text = "Data Emissão:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDataEmissao
        '
        Me.txtDataEmissao.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDataEmissao.Location = New System.Drawing.Point(197, 32)
        Me.txtDataEmissao.Name = "txtDataEmissao"
        Me.txtDataEmissao.Size = New System.Drawing.Size(87, 20)
        Me.txtDataEmissao.TabIndex = 3
        Me.txtDataEmissao.Value = New Date(2008, 7, 15, 0, 0, 0, 0)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(81, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 13)
        Me.Label3.TabIndex = 53
        Me.Label3.Text = "Seu Número:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 52
        Me.Label1.Text = "Série:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNumero
        '
        Me.txtNumero.Enabled = False
        Me.txtNumero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumero.Location = New System.Drawing.Point(84, 32)
        Me.txtNumero.MaxLength = 9
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(77, 20)
        Me.txtNumero.TabIndex = 2
        Me.txtNumero.Text = "999999999"
        Me.txtNumero.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSerie
        '
        Me.txtSerie.Enabled = False
        Me.txtSerie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSerie.Location = New System.Drawing.Point(18, 32)
        Me.txtSerie.MaxLength = 3
        Me.txtSerie.Name = "txtSerie"
        Me.txtSerie.Size = New System.Drawing.Size(40, 20)
        Me.txtSerie.TabIndex = 1
        Me.txtSerie.Text = "999"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.optOutros)
        Me.GroupBox7.Controls.Add(Me.optPrazo)
        Me.GroupBox7.Controls.Add(Me.optAvista)
        Me.GroupBox7.Controls.Add(Me.txtCondicaoPagto)
        Me.GroupBox7.Location = New System.Drawing.Point(191, 122)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(236, 65)
        Me.GroupBox7.TabIndex = 13
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Condição de Pagamento"
        '
        'optOutros
        '
        Me.optOutros.AutoSize = True
        Me.optOutros.Location = New System.Drawing.Point(162, 46)
        Me.optOutros.Name = "optOutros"
        Me.optOutros.Size = New System.Drawing.Size(56, 17)
        Me.optOutros.TabIndex = 17
        Me.optOutros.TabStop = True
        Me.optOutros.Text = "Outros"
        Me.optOutros.UseVisualStyleBackColor = True
        '
        'optPrazo
        '
        Me.optPrazo.AutoSize = True
        Me.optPrazo.Location = New System.Drawing.Point(162, 31)
        Me.optPrazo.Name = "optPrazo"
        Me.optPrazo.Size = New System.Drawing.Size(62, 17)
        Me.optPrazo.TabIndex = 16
        Me.optPrazo.TabStop = True
        Me.optPrazo.Text = "À Prazo"
        Me.optPrazo.UseVisualStyleBackColor = True
        '
        'optAvista
        '
        Me.optAvista.AutoSize = True
        Me.optAvista.Checked = True
        Me.optAvista.Location = New System.Drawing.Point(162, 14)
        Me.optAvista.Name = "optAvista"
        Me.optAvista.Size = New System.Drawing.Size(58, 17)
        Me.optAvista.TabIndex = 15
        Me.optAvista.TabStop = True
        Me.optAvista.Text = "À Vista"
        Me.optAvista.UseVisualStyleBackColor = True
        '
        'txtCondicaoPagto
        '
        Me.txtCondicaoPagto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCondicaoPagto.Location = New System.Drawing.Point(6, 15)
        Me.txtCondicaoPagto.MaxLength = 20
        Me.txtCondicaoPagto.Name = "txtCondicaoPagto"
        Me.txtCondicaoPagto.Size = New System.Drawing.Size(150, 20)
        Me.txtCondicaoPagto.TabIndex = 14
        Me.txtCondicaoPagto.Text = "AAAAAAAAAABBBBBBBBBX"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cmbCFOP)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(5, 239)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(422, 41)
        Me.GroupBox5.TabIndex = 18
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "CFOP Principal"
        '
        'cmbCFOP
        '
        Me.cmbCFOP.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbCFOP.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCFOP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCFOP.FormattingEnabled = True
        Me.cmbCFOP.Location = New System.Drawing.Point(12, 14)
        Me.cmbCFOP.Name = "cmbCFOP"
        Me.cmbCFOP.Size = New System.Drawing.Size(402, 21)
        Me.cmbCFOP.TabIndex = 19
        '
        'grpTpNF
        '
        Me.grpTpNF.Controls.Add(Me.txtDataEntradaSaidaApuracao)
        Me.grpTpNF.Controls.Add(Me.txtDataEntradaSaida)
        Me.grpTpNF.Controls.Add(Me.Label133)
        Me.grpTpNF.Controls.Add(Me.lblDataEntradaSaida)
        Me.grpTpNF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTpNF.Location = New System.Drawing.Point(8, 162)
        Me.grpTpNF.Name = "grpTpNF"
        Me.grpTpNF.Size = New System.Drawing.Size(177, 77)
        Me.grpTpNF.TabIndex = 9
        Me.grpTpNF.TabStop = False
        '
        'txtDataEntradaSaidaApuracao
        '
        Me.txtDataEntradaSaidaApuracao.Location = New System.Drawing.Point(86, 52)
        Me.txtDataEntradaSaidaApuracao.Mask = "00/00/0000"
        Me.txtDataEntradaSaidaApuracao.Name = "txtDataEntradaSaidaApuracao"
        Me.txtDataEntradaSaidaApuracao.Size = New System.Drawing.Size(79, 20)
        Me.txtDataEntradaSaidaApuracao.TabIndex = 12
        Me.txtDataEntradaSaidaApuracao.ValidatingType = GetType(Date)
        '
        'txtDataEntradaSaida
        '
        Me.txtDataEntradaSaida.Location = New System.Drawing.Point(84, 18)
        Me.txtDataEntradaSaida.Mask = "00/00/0000"
        Me.txtDataEntradaSaida.Name = "txtDataEntradaSaida"
        Me.txtDataEntradaSaida.Size = New System.Drawing.Size(79, 20)
        Me.txtDataEntradaSaida.TabIndex = 12
        Me.txtDataEntradaSaida.ValidatingType = GetType(Date)
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label133.Location = New System.Drawing.Point(5, 54)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(82, 13)
        Me.Label133.TabIndex = 56
        Me.Label133.Text = "Data Apuração:"
        Me.Label133.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDataEntradaSaida
        '
        Me.lblDataEntradaSaida.AutoSize = True
        Me.lblDataEntradaSaida.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataEntradaSaida.Location = New System.Drawing.Point(8, 14)
        Me.lblDataEntradaSaida.Name = "lblDataEntradaSaida"
        Me.lblDataEntradaSaida.Size = New System.Drawing.Size(70, 26)
        Me.lblDataEntradaSaida.TabIndex = 56
        Me.lblDataEntradaSaida.Text = "Data Entrada" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Mercadoria :"
        Me.lblDataEntradaSaida.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel1)
        Me.TabPage2.Controls.Add(Me.grpFiltroProduto)
        Me.TabPage2.Controls.Add(Me.btnExcluirItem)
        Me.TabPage2.Controls.Add(Me.btnNovoItem)
        Me.TabPage2.Controls.Add(Me.DataGridItens)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(886, 333)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Itens da Nota Fiscal"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label43)
        Me.Panel1.Controls.Add(Me.Label47)
        Me.Panel1.Controls.Add(Me.Label49)
        Me.Panel1.Controls.Add(Me.Label50)
        Me.Panel1.Controls.Add(Me.Label53)
        Me.Panel1.Controls.Add(Me.Label126)
        Me.Panel1.Controls.Add(Me.Label129)
        Me.Panel1.Location = New System.Drawing.Point(9, 230)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(874, 22)
        Me.Panel1.TabIndex = 179
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(533, 5)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(233, 13)
        Me.Label43.TabIndex = 167
        Me.Label43.Text = "7-Uso e Consumo Sem Cred. PIS/Cofins"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(420, 5)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(107, 13)
        Me.Label47.TabIndex = 166
        Me.Label47.Text = "6-Formulação Dir."
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(6, 5)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(69, 13)
        Me.Label49.TabIndex = 156
        Me.Label49.Text = "1-Revenda"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(359, 5)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(55, 13)
        Me.Label50.TabIndex = 164
        Me.Label50.Text = "5-Outros"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(81, 5)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(107, 13)
        Me.Label53.TabIndex = 160
        Me.Label53.Text = "2-Industrialização"
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label126.Location = New System.Drawing.Point(306, 5)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(47, 13)
        Me.Label126.TabIndex = 163
        Me.Label126.Text = "4-Ativo"
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label129.Location = New System.Drawing.Point(194, 5)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(106, 13)
        Me.Label129.TabIndex = 162
        Me.Label129.Text = "3-Uso e Consumo"
        '
        'grpFiltroProduto
        '
        Me.grpFiltroProduto.Controls.Add(Me.Label51)
        Me.grpFiltroProduto.Controls.Add(Me.btnPesqProduto)
        Me.grpFiltroProduto.Controls.Add(Me.txtFiltroDesc)
        Me.grpFiltroProduto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpFiltroProduto.Location = New System.Drawing.Point(8, 258)
        Me.grpFiltroProduto.Name = "grpFiltroProduto"
        Me.grpFiltroProduto.Size = New System.Drawing.Size(495, 50)
        Me.grpFiltroProduto.TabIndex = 168
        Me.grpFiltroProduto.TabStop = False
        Me.grpFiltroProduto.Text = "Localizar Produto No Cadastro Para Associar"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(6, 21)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(199, 13)
        Me.Label51.TabIndex = 157
        Me.Label51.Text = "Entre com a Descrição/Parte Descrição:"
        '
        'btnPesqProduto
        '
        Me.btnPesqProduto.Image = Global.MideFen.My.Resources.Resources.FindHS
        Me.btnPesqProduto.Location = New System.Drawing.Point(455, 14)
        Me.btnPesqProduto.Name = "btnPesqProduto"
        Me.btnPesqProduto.Size = New System.Drawing.Size(29, 27)
        Me.btnPesqProduto.TabIndex = 152
        Me.btnPesqProduto.UseVisualStyleBackColor = True
        '
        'txtFiltroDesc
        '
        Me.txtFiltroDesc.BackColor = System.Drawing.Color.White
        Me.txtFiltroDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFiltroDesc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFiltroDesc.Location = New System.Drawing.Point(211, 18)
        Me.txtFiltroDesc.Name = "txtFiltroDesc"
        Me.txtFiltroDesc.Size = New System.Drawing.Size(238, 20)
        Me.txtFiltroDesc.TabIndex = 13
        '
        'btnExcluirItem
        '
        Me.btnExcluirItem.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnExcluirItem.Image = Global.MideFen.My.Resources.Resources.DeleteHS
        Me.btnExcluirItem.Location = New System.Drawing.Point(42, 3)
        Me.btnExcluirItem.Name = "btnExcluirItem"
        Me.btnExcluirItem.Size = New System.Drawing.Size(27, 27)
        Me.btnExcluirItem.TabIndex = 127
        Me.btnExcluirItem.UseVisualStyleBackColor = True
        '
        'btnNovoItem
        '
        Me.btnNovoItem.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnNovoItem.Image = Global.MideFen.My.Resources.Resources.NewDocumentHS
        Me.btnNovoItem.Location = New System.Drawing.Point(9, 3)
        Me.btnNovoItem.Name = "btnNovoItem"
        Me.btnNovoItem.Size = New System.Drawing.Size(27, 27)
        Me.btnNovoItem.TabIndex = 126
        Me.btnNovoItem.UseVisualStyleBackColor = True
        '
        'DataGridItens
        '
        Me.DataGridItens.AllowUserToAddRows = False
        Me.DataGridItens.AllowUserToDeleteRows = False
        Me.DataGridItens.AllowUserToOrderColumns = True
        Me.DataGridItens.AllowUserToResizeColumns = False
        Me.DataGridItens.AllowUserToResizeRows = False
        Me.DataGridItens.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridItens.Location = New System.Drawing.Point(6, 29)
        Me.DataGridItens.Name = "DataGridItens"
        Me.DataGridItens.Size = New System.Drawing.Size(877, 195)
        Me.DataGridItens.TabIndex = 1
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.btnSumarizaNota)
        Me.TabPage5.Controls.Add(Me.GroupBox16)
        Me.TabPage5.Controls.Add(Me.GroupBox8)
        Me.TabPage5.Controls.Add(Me.GroupBox15)
        Me.TabPage5.Controls.Add(Me.GroupBox14)
        Me.TabPage5.Controls.Add(Me.GroupBox13)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(886, 333)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Totais da Nota Fiscal"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'btnSumarizaNota
        '
        Me.btnSumarizaNota.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSumarizaNota.Image = Global.MideFen.My.Resources.Resources.SUM
        Me.btnSumarizaNota.Location = New System.Drawing.Point(779, 199)
        Me.btnSumarizaNota.Name = "btnSumarizaNota"
        Me.btnSumarizaNota.Size = New System.Drawing.Size(42, 41)
        Me.btnSumarizaNota.TabIndex = 146
        Me.btnSumarizaNota.TabStop = False
        Me.btnSumarizaNota.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Label74)
        Me.GroupBox16.Controls.Add(Me.txtValorRetidoPrev)
        Me.GroupBox16.Controls.Add(Me.txtBaseRetidoPrev)
        Me.GroupBox16.Controls.Add(Me.txtValorTotal)
        Me.GroupBox16.Controls.Add(Me.txtValorRetidoIRRF)
        Me.GroupBox16.Controls.Add(Me.Label73)
        Me.GroupBox16.Controls.Add(Me.Label72)
        Me.GroupBox16.Controls.Add(Me.Label71)
        Me.GroupBox16.Controls.Add(Me.Label69)
        Me.GroupBox16.Controls.Add(Me.txtBaseIRRF)
        Me.GroupBox16.Controls.Add(Me.Label46)
        Me.GroupBox16.Controls.Add(Me.txtValorRetidoCSLL)
        Me.GroupBox16.Controls.Add(Me.Label63)
        Me.GroupBox16.Controls.Add(Me.txtValorRetidoCOFINS)
        Me.GroupBox16.Controls.Add(Me.txtValorRetidoPIS)
        Me.GroupBox16.Controls.Add(Me.Label70)
        Me.GroupBox16.Location = New System.Drawing.Point(275, 141)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(446, 137)
        Me.GroupBox16.TabIndex = 145
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Retenções na Nota Fiscal:"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(270, 91)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(152, 13)
        Me.Label74.TabIndex = 134
        Me.Label74.Text = "TOTAL DA NOTA FISCAL"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtValorRetidoPrev
        '
        Me.txtValorRetidoPrev.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorRetidoPrev.Location = New System.Drawing.Point(137, 107)
        Me.txtValorRetidoPrev.MaxLength = 15
        Me.txtValorRetidoPrev.Name = "txtValorRetidoPrev"
        Me.txtValorRetidoPrev.Size = New System.Drawing.Size(94, 20)
        Me.txtValorRetidoPrev.TabIndex = 132
        Me.txtValorRetidoPrev.Text = "999999999999999"
        Me.txtValorRetidoPrev.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBaseRetidoPrev
        '
        Me.txtBaseRetidoPrev.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBaseRetidoPrev.Location = New System.Drawing.Point(137, 83)
        Me.txtBaseRetidoPrev.MaxLength = 15
        Me.txtBaseRetidoPrev.Name = "txtBaseRetidoPrev"
        Me.txtBaseRetidoPrev.Size = New System.Drawing.Size(94, 20)
        Me.txtBaseRetidoPrev.TabIndex = 131
        Me.txtBaseRetidoPrev.Text = "999999999999999"
        Me.txtBaseRetidoPrev.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtValorTotal
        '
        Me.txtValorTotal.BackColor = System.Drawing.Color.Silver
        Me.txtValorTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorTotal.ForeColor = System.Drawing.Color.Blue
        Me.txtValorTotal.Location = New System.Drawing.Point(273, 107)
        Me.txtValorTotal.MaxLength = 15
        Me.txtValorTotal.Name = "txtValorTotal"
        Me.txtValorTotal.ReadOnly = True
        Me.txtValorTotal.Size = New System.Drawing.Size(141, 20)
        Me.txtValorTotal.TabIndex = 133
        Me.txtValorTotal.Text = "09999999.99"
        Me.txtValorTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtValorRetidoIRRF
        '
        Me.txtValorRetidoIRRF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorRetidoIRRF.Location = New System.Drawing.Point(137, 38)
        Me.txtValorRetidoIRRF.MaxLength = 15
        Me.txtValorRetidoIRRF.Name = "txtValorRetidoIRRF"
        Me.txtValorRetidoIRRF.Size = New System.Drawing.Size(94, 20)
        Me.txtValorRetidoIRRF.TabIndex = 130
        Me.txtValorRetidoIRRF.Text = "999999999999999"
        Me.txtValorRetidoIRRF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(35, 107)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(100, 13)
        Me.Label73.TabIndex = 129
        Me.Label73.Text = "Ret. Previdenciária:"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(8, 86)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(127, 13)
        Me.Label72.TabIndex = 128
        Me.Label72.Text = "Base Ret. Previdenciária:"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(100, 41)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(35, 13)
        Me.Label71.TabIndex = 127
        Me.Label71.Text = "IRRF:"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(270, 43)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(49, 13)
        Me.Label69.TabIndex = 126
        Me.Label69.Text = "COFINS:"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBaseIRRF
        '
        Me.txtBaseIRRF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBaseIRRF.Location = New System.Drawing.Point(137, 17)
        Me.txtBaseIRRF.MaxLength = 15
        Me.txtBaseIRRF.Name = "txtBaseIRRF"
        Me.txtBaseIRRF.Size = New System.Drawing.Size(94, 20)
        Me.txtBaseIRRF.TabIndex = 118
        Me.txtBaseIRRF.Text = "999999999999999"
        Me.txtBaseIRRF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(51, 20)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(85, 13)
        Me.Label46.TabIndex = 117
        Me.Label46.Text = "Base Ret. IRRF:"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtValorRetidoCSLL
        '
        Me.txtValorRetidoCSLL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorRetidoCSLL.Location = New System.Drawing.Point(320, 62)
        Me.txtValorRetidoCSLL.MaxLength = 15
        Me.txtValorRetidoCSLL.Name = "txtValorRetidoCSLL"
        Me.txtValorRetidoCSLL.Size = New System.Drawing.Size(94, 20)
        Me.txtValorRetidoCSLL.TabIndex = 116
        Me.txtValorRetidoCSLL.Text = "999999999999999"
        Me.txtValorRetidoCSLL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(283, 65)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(36, 13)
        Me.Label63.TabIndex = 115
        Me.Label63.Text = "CSLL:"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtValorRetidoCOFINS
        '
        Me.txtValorRetidoCOFINS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorRetidoCOFINS.Location = New System.Drawing.Point(320, 40)
        Me.txtValorRetidoCOFINS.MaxLength = 15
        Me.txtValorRetidoCOFINS.Name = "txtValorRetidoCOFINS"
        Me.txtValorRetidoCOFINS.Size = New System.Drawing.Size(94, 20)
        Me.txtValorRetidoCOFINS.TabIndex = 114
        Me.txtValorRetidoCOFINS.Text = "999999999999999"
        Me.txtValorRetidoCOFINS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtValorRetidoPIS
        '
        Me.txtValorRetidoPIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorRetidoPIS.Location = New System.Drawing.Point(320, 17)
        Me.txtValorRetidoPIS.MaxLength = 15
        Me.txtValorRetidoPIS.Name = "txtValorRetidoPIS"
        Me.txtValorRetidoPIS.Size = New System.Drawing.Size(94, 20)
        Me.txtValorRetidoPIS.TabIndex = 112
        Me.txtValorRetidoPIS.Text = "99999.99"
        Me.txtValorRetidoPIS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(292, 23)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(27, 13)
        Me.Label70.TabIndex = 71
        Me.Label70.Text = "PIS:"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.txtTotalPISServicos)
        Me.GroupBox8.Controls.Add(Me.txtTotalCOFINSServicos)
        Me.GroupBox8.Controls.Add(Me.Label65)
        Me.GroupBox8.Controls.Add(Me.Label66)
        Me.GroupBox8.Controls.Add(Me.txtTotalServicos)
        Me.GroupBox8.Controls.Add(Me.txtValorISS)
        Me.GroupBox8.Controls.Add(Me.Label67)
        Me.GroupBox8.Controls.Add(Me.Label68)
        Me.GroupBox8.Location = New System.Drawing.Point(621, 14)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(200, 121)
        Me.GroupBox8.TabIndex = 144
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Totais dos Serviços:"
        '
        'txtTotalPISServicos
        '
        Me.txtTotalPISServicos.BackColor = System.Drawing.Color.White
        Me.txtTotalPISServicos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalPISServicos.ForeColor = System.Drawing.Color.Blue
        Me.txtTotalPISServicos.Location = New System.Drawing.Point(84, 67)
        Me.txtTotalPISServicos.MaxLength = 15
        Me.txtTotalPISServicos.Name = "txtTotalPISServicos"
        Me.txtTotalPISServicos.ReadOnly = True
        Me.txtTotalPISServicos.Size = New System.Drawing.Size(94, 20)
        Me.txtTotalPISServicos.TabIndex = 130
        Me.txtTotalPISServicos.Text = "999999999999999"
        Me.txtTotalPISServicos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalCOFINSServicos
        '
        Me.txtTotalCOFINSServicos.BackColor = System.Drawing.Color.White
        Me.txtTotalCOFINSServicos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalCOFINSServicos.ForeColor = System.Drawing.Color.Blue
        Me.txtTotalCOFINSServicos.Location = New System.Drawing.Point(84, 92)
        Me.txtTotalCOFINSServicos.MaxLength = 15
        Me.txtTotalCOFINSServicos.Name = "txtTotalCOFINSServicos"
        Me.txtTotalCOFINSServicos.ReadOnly = True
        Me.txtTotalCOFINSServicos.Size = New System.Drawing.Size(94, 20)
        Me.txtTotalCOFINSServicos.TabIndex = 131
        Me.txtTotalCOFINSServicos.Text = "999999999999999"
        Me.txtTotalCOFINSServicos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(35, 92)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(49, 13)
        Me.Label65.TabIndex = 133
        Me.Label65.Text = "COFINS:"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(55, 69)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(27, 13)
        Me.Label66.TabIndex = 132
        Me.Label66.Text = "PIS:"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTotalServicos
        '
        Me.txtTotalServicos.BackColor = System.Drawing.Color.White
        Me.txtTotalServicos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalServicos.ForeColor = System.Drawing.Color.Blue
        Me.txtTotalServicos.Location = New System.Drawing.Point(84, 19)
        Me.txtTotalServicos.MaxLength = 15
        Me.txtTotalServicos.Name = "txtTotalServicos"
        Me.txtTotalServicos.ReadOnly = True
        Me.txtTotalServicos.Size = New System.Drawing.Size(94, 20)
        Me.txtTotalServicos.TabIndex = 129
        Me.txtTotalServicos.Text = "9999999.99"
        Me.txtTotalServicos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtValorISS
        '
        Me.txtValorISS.BackColor = System.Drawing.Color.White
        Me.txtValorISS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorISS.ForeColor = System.Drawing.Color.Blue
        Me.txtValorISS.Location = New System.Drawing.Point(84, 42)
        Me.txtValorISS.MaxLength = 15
        Me.txtValorISS.Name = "txtValorISS"
        Me.txtValorISS.ReadOnly = True
        Me.txtValorISS.Size = New System.Drawing.Size(94, 20)
        Me.txtValorISS.TabIndex = 128
        Me.txtValorISS.Text = "999999999999999"
        Me.txtValorISS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(50, 45)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(27, 13)
        Me.Label67.TabIndex = 121
        Me.Label67.Text = "ISS:"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(13, 22)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(64, 13)
        Me.Label68.TabIndex = 120
        Me.Label68.Text = "SERVIÇOS:"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.txtValorOutras)
        Me.GroupBox15.Controls.Add(Me.Label37)
        Me.GroupBox15.Controls.Add(Me.txtDesconto)
        Me.GroupBox15.Controls.Add(Me.Label38)
        Me.GroupBox15.Controls.Add(Me.txtValorSeguro)
        Me.GroupBox15.Controls.Add(Me.Label41)
        Me.GroupBox15.Controls.Add(Me.txtValorFrete)
        Me.GroupBox15.Controls.Add(Me.Label42)
        Me.GroupBox15.Location = New System.Drawing.Point(24, 141)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(217, 111)
        Me.GroupBox15.TabIndex = 143
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Outras Despesas Acessórias"
        '
        'txtValorOutras
        '
        Me.txtValorOutras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorOutras.Location = New System.Drawing.Point(112, 83)
        Me.txtValorOutras.MaxLength = 15
        Me.txtValorOutras.Name = "txtValorOutras"
        Me.txtValorOutras.Size = New System.Drawing.Size(94, 20)
        Me.txtValorOutras.TabIndex = 118
        Me.txtValorOutras.Text = "999999999999999"
        Me.txtValorOutras.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(39, 86)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(72, 13)
        Me.Label37.TabIndex = 117
        Me.Label37.Text = "Outras Desp.:"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDesconto
        '
        Me.txtDesconto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesconto.Location = New System.Drawing.Point(112, 61)
        Me.txtDesconto.MaxLength = 15
        Me.txtDesconto.Name = "txtDesconto"
        Me.txtDesconto.Size = New System.Drawing.Size(94, 20)
        Me.txtDesconto.TabIndex = 116
        Me.txtDesconto.Text = "999999999999999"
        Me.txtDesconto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(43, 63)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(68, 13)
        Me.Label38.TabIndex = 115
        Me.Label38.Text = "(-) Desconto:"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtValorSeguro
        '
        Me.txtValorSeguro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorSeguro.Location = New System.Drawing.Point(112, 36)
        Me.txtValorSeguro.MaxLength = 15
        Me.txtValorSeguro.Name = "txtValorSeguro"
        Me.txtValorSeguro.Size = New System.Drawing.Size(94, 20)
        Me.txtValorSeguro.TabIndex = 114
        Me.txtValorSeguro.Text = "999999999999999"
        Me.txtValorSeguro.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(25, 39)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(86, 13)
        Me.Label41.TabIndex = 113
        Me.Label41.Text = "Valor de Seguro:"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtValorFrete
        '
        Me.txtValorFrete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorFrete.Location = New System.Drawing.Point(112, 14)
        Me.txtValorFrete.MaxLength = 15
        Me.txtValorFrete.Name = "txtValorFrete"
        Me.txtValorFrete.Size = New System.Drawing.Size(94, 20)
        Me.txtValorFrete.TabIndex = 112
        Me.txtValorFrete.Text = "99999.99"
        Me.txtValorFrete.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(35, 16)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(76, 13)
        Me.Label42.TabIndex = 71
        Me.Label42.Text = "Valor de Frete:"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.txtTotalPIS)
        Me.GroupBox14.Controls.Add(Me.txtTotalCOFINS)
        Me.GroupBox14.Controls.Add(Me.Label52)
        Me.GroupBox14.Controls.Add(Me.Label64)
        Me.GroupBox14.Controls.Add(Me.txtTotalIPI)
        Me.GroupBox14.Controls.Add(Me.txtTotalProduto)
        Me.GroupBox14.Controls.Add(Me.Label39)
        Me.GroupBox14.Controls.Add(Me.Label40)
        Me.GroupBox14.Location = New System.Drawing.Point(412, 14)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(193, 121)
        Me.GroupBox14.TabIndex = 142
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Totais dos Produtos:"
        '
        'txtTotalPIS
        '
        Me.txtTotalPIS.BackColor = System.Drawing.Color.White
        Me.txtTotalPIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalPIS.ForeColor = System.Drawing.Color.Blue
        Me.txtTotalPIS.Location = New System.Drawing.Point(84, 63)
        Me.txtTotalPIS.MaxLength = 15
        Me.txtTotalPIS.Name = "txtTotalPIS"
        Me.txtTotalPIS.ReadOnly = True
        Me.txtTotalPIS.Size = New System.Drawing.Size(94, 20)
        Me.txtTotalPIS.TabIndex = 126
        Me.txtTotalPIS.Text = "999999999999999"
        Me.txtTotalPIS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalCOFINS
        '
        Me.txtTotalCOFINS.BackColor = System.Drawing.Color.White
        Me.txtTotalCOFINS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalCOFINS.ForeColor = System.Drawing.Color.Blue
        Me.txtTotalCOFINS.Location = New System.Drawing.Point(84, 84)
        Me.txtTotalCOFINS.MaxLength = 15
        Me.txtTotalCOFINS.Name = "txtTotalCOFINS"
        Me.txtTotalCOFINS.ReadOnly = True
        Me.txtTotalCOFINS.Size = New System.Drawing.Size(94, 20)
        Me.txtTotalCOFINS.TabIndex = 127
        Me.txtTotalCOFINS.Text = "999999999999999"
        Me.txtTotalCOFINS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

End Class

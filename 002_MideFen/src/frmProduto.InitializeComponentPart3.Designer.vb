Partial Class frmProduto
    Inherits System.Windows.Forms.Form

    'Observação: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()

        txtUnidadeEstoque.Text = "AAAAAA"
        txtUnidadeEstoque.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(7, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 13)
        Me.Label8.TabIndex = 61
        Me.Label8.Text = "ESTOQUE"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.txtDescricaoFiscal)
        Me.GroupBox18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox18.Location = New System.Drawing.Point(254, 95)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(266, 42)
        Me.GroupBox18.TabIndex = 93
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Descrição Fiscal ECF:"
        '
        'txtDescricaoFiscal
        '
        Me.txtDescricaoFiscal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescricaoFiscal.Location = New System.Drawing.Point(6, 16)
        Me.txtDescricaoFiscal.MaxLength = 29
        Me.txtDescricaoFiscal.Name = "txtDescricaoFiscal"
        Me.txtDescricaoFiscal.Size = New System.Drawing.Size(254, 20)
        Me.txtDescricaoFiscal.TabIndex = 46
        Me.txtDescricaoFiscal.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCX"
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.btnOrigemNCM)
        Me.GroupBox19.Controls.Add(Me.lblJaUsadoSPED)
        Me.GroupBox19.Controls.Add(Me.chkNaoSincBuffer)
        Me.GroupBox19.Controls.Add(Me.btnValidar)
        Me.GroupBox19.Controls.Add(Me.txtArmazemSped)
        Me.GroupBox19.Controls.Add(Me.Label32)
        Me.GroupBox19.Controls.Add(Me.lblProdutoReferencialSPED)
        Me.GroupBox19.Controls.Add(Me.txtProdutoReferencialSPED)
        Me.GroupBox19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox19.Location = New System.Drawing.Point(10, 478)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(858, 64)
        Me.GroupBox19.TabIndex = 94
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Vinculos Com SPED"
        '
        'btnOrigemNCM
        '
        Me.btnOrigemNCM.Location = New System.Drawing.Point(183, 39)
        Me.btnOrigemNCM.Name = "btnOrigemNCM"
        Me.btnOrigemNCM.Size = New System.Drawing.Size(139, 21)
        Me.btnOrigemNCM.TabIndex = 99
        Me.btnOrigemNCM.Text = "Origem do NCM"
        Me.btnOrigemNCM.UseVisualStyleBackColor = True
        '
        'lblJaUsadoSPED
        '
        Me.lblJaUsadoSPED.AutoSize = True
        Me.lblJaUsadoSPED.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJaUsadoSPED.Location = New System.Drawing.Point(8, 40)
        Me.lblJaUsadoSPED.Name = "lblJaUsadoSPED"
        Me.lblJaUsadoSPED.Size = New System.Drawing.Size(85, 13)
        Me.lblJaUsadoSPED.TabIndex = 98
        Me.lblJaUsadoSPED.Text = "Ja usado SPED:"
        Me.lblJaUsadoSPED.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkNaoSincBuffer
        '
        Me.chkNaoSincBuffer.AutoSize = True
        Me.chkNaoSincBuffer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNaoSincBuffer.Location = New System.Drawing.Point(388, 40)
        Me.chkNaoSincBuffer.Name = "chkNaoSincBuffer"
        Me.chkNaoSincBuffer.Size = New System.Drawing.Size(226, 17)
        Me.chkNaoSincBuffer.TabIndex = 97
        Me.chkNaoSincBuffer.Text = "Assumir NCM Próprio e não o da PrilaVo "
        Me.chkNaoSincBuffer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkNaoSincBuffer.UseVisualStyleBackColor = True
        '
        'btnValidar
        '
        Me.btnValidar.Location = New System.Drawing.Point(388, 14)
        Me.btnValidar.Name = "btnValidar"
        Me.btnValidar.Size = New System.Drawing.Size(84, 23)
        Me.btnValidar.TabIndex = 82
        Me.btnValidar.Text = "Validar"
        Me.btnValidar.UseVisualStyleBackColor = True
        '
        'txtArmazemSped
        '
        Me.txtArmazemSped.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArmazemSped.Location = New System.Drawing.Point(592, 16)
        Me.txtArmazemSped.MaxLength = 2
        Me.txtArmazemSped.Name = "txtArmazemSped"
        Me.txtArmazemSped.Size = New System.Drawing.Size(33, 20)
        Me.txtArmazemSped.TabIndex = 81
        Me.txtArmazemSped.Text = "AA"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(498, 19)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(88, 13)
        Me.Label32.TabIndex = 61
        Me.Label32.Text = "Armazem (H010):"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProdutoReferencialSPED
        '
        Me.lblProdutoReferencialSPED.AutoSize = True
        Me.lblProdutoReferencialSPED.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProdutoReferencialSPED.Location = New System.Drawing.Point(8, 19)
        Me.lblProdutoReferencialSPED.Name = "lblProdutoReferencialSPED"
        Me.lblProdutoReferencialSPED.Size = New System.Drawing.Size(145, 13)
        Me.lblProdutoReferencialSPED.TabIndex = 60
        Me.lblProdutoReferencialSPED.Text = "Código Referencial Impostos:"
        Me.lblProdutoReferencialSPED.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtProdutoReferencialSPED
        '
        Me.txtProdutoReferencialSPED.BackColor = System.Drawing.Color.Yellow
        Me.txtProdutoReferencialSPED.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProdutoReferencialSPED.ForeColor = System.Drawing.Color.Blue
        Me.txtProdutoReferencialSPED.Location = New System.Drawing.Point(159, 16)
        Me.txtProdutoReferencialSPED.MaxLength = 25
        Me.txtProdutoReferencialSPED.Name = "txtProdutoReferencialSPED"
        Me.txtProdutoReferencialSPED.Size = New System.Drawing.Size(195, 20)
        Me.txtProdutoReferencialSPED.TabIndex = 41
        Me.txtProdutoReferencialSPED.Text = "AAAAAAAAAA9999999999BBBBZ"
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.txtProduto)
        Me.GroupBox20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox20.Location = New System.Drawing.Point(10, 5)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(220, 42)
        Me.GroupBox20.TabIndex = 91
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Código Padrão Geral (PLU)"
        '
        'txtProduto
        '
        Me.txtProduto.BackColor = System.Drawing.Color.Yellow
        Me.txtProduto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProduto.ForeColor = System.Drawing.Color.Blue
        Me.txtProduto.Location = New System.Drawing.Point(9, 16)
        Me.txtProduto.MaxLength = 25
        Me.txtProduto.Name = "txtProduto"
        Me.txtProduto.ReadOnly = True
        Me.txtProduto.Size = New System.Drawing.Size(204, 20)
        Me.txtProduto.TabIndex = 41
        Me.txtProduto.Text = "AAAAAAAAAA9999999999BBBBZ"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.txtDescricao)
        Me.GroupBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.Location = New System.Drawing.Point(9, 50)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(511, 42)
        Me.GroupBox10.TabIndex = 89
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Descrição:"
        '
        'txtDescricao
        '
        Me.txtDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescricao.Location = New System.Drawing.Point(8, 16)
        Me.txtDescricao.MaxLength = 120
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.Size = New System.Drawing.Size(497, 20)
        Me.txtDescricao.TabIndex = 43
        Me.txtDescricao.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCCDDDDDDDDDX"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.txtApelido)
        Me.GroupBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(10, 95)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(238, 42)
        Me.GroupBox9.TabIndex = 88
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Apelido:"
        '
        'txtApelido
        '
        Me.txtApelido.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApelido.Location = New System.Drawing.Point(6, 16)
        Me.txtApelido.MaxLength = 30
        Me.txtApelido.Name = "txtApelido"
        Me.txtApelido.Size = New System.Drawing.Size(227, 20)
        Me.txtApelido.TabIndex = 46
        Me.txtApelido.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCX"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.txtCB)
        Me.GroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(236, 5)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(143, 42)
        Me.GroupBox8.TabIndex = 87
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Código de Barra/EAN"
        '
        'txtCB
        '
        Me.txtCB.BackColor = System.Drawing.Color.Yellow
        Me.txtCB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCB.ForeColor = System.Drawing.Color.Blue
        Me.txtCB.Location = New System.Drawing.Point(16, 16)
        Me.txtCB.MaxLength = 14
        Me.txtCB.Name = "txtCB"
        Me.txtCB.Size = New System.Drawing.Size(117, 20)
        Me.txtCB.TabIndex = 41
        Me.txtCB.Text = "99999999999999"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.btnPlanoContas)
        Me.GroupBox7.Controls.Add(Me.Label14)
        Me.GroupBox7.Controls.Add(Me.txtCodigoServicoPrestados)
        Me.GroupBox7.Controls.Add(Me.Label3)
        Me.GroupBox7.Controls.Add(Me.txtContaContabilEntradas)
        Me.GroupBox7.Controls.Add(Me.txtOrigemMercadoria)
        Me.GroupBox7.Controls.Add(Me.Label70)
        Me.GroupBox7.Controls.Add(Me.cmbIndicadorPropriedade)
        Me.GroupBox7.Controls.Add(Me.cmbTipoItem)
        Me.GroupBox7.Controls.Add(Me.Label24)
        Me.GroupBox7.Controls.Add(Me.txtContaContabil)
        Me.GroupBox7.Controls.Add(Me.Label22)
        Me.GroupBox7.Controls.Add(Me.Label16)
        Me.GroupBox7.Controls.Add(Me.txtCnpjCpfPropriedade)
        Me.GroupBox7.Controls.Add(Me.Label15)
        Me.GroupBox7.Controls.Add(Me.txtCodigoServico)
        Me.GroupBox7.Controls.Add(Me.Label23)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(10, 381)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(857, 95)
        Me.GroupBox7.TabIndex = 86
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Classificação e Tipagem:"
        '
        'btnPlanoContas
        '
        Me.btnPlanoContas.Image = Global.MideFen.My.Resources.Resources.PrintPreviewHS
        Me.btnPlanoContas.Location = New System.Drawing.Point(509, 67)
        Me.btnPlanoContas.Name = "btnPlanoContas"
        Me.btnPlanoContas.Size = New System.Drawing.Size(27, 23)
        Me.btnPlanoContas.TabIndex = 107
        Me.btnPlanoContas.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(509, 14)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(110, 13)
        Me.Label14.TabIndex = 106
        Me.Label14.Text = "Cód. Serv. Prestados:"
        '
        'txtCodigoServicoPrestados
        '
        Me.txtCodigoServicoPrestados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoServicoPrestados.Location = New System.Drawing.Point(509, 31)
        Me.txtCodigoServicoPrestados.MaxLength = 10
        Me.txtCodigoServicoPrestados.Name = "txtCodigoServicoPrestados"
        Me.txtCodigoServicoPrestados.Size = New System.Drawing.Size(103, 20)
        Me.txtCodigoServicoPrestados.TabIndex = 105
        Me.txtCodigoServicoPrestados.Text = "9999999999"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(375, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(180, 13)
        Me.Label3.TabIndex = 103
        Me.Label3.Text = "Conta Contábil Entradas (Despesas):"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtContaContabilEntradas
        '
        Me.txtContaContabilEntradas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaContabilEntradas.Location = New System.Drawing.Point(378, 69)
        Me.txtContaContabilEntradas.MaxLength = 255
        Me.txtContaContabilEntradas.Name = "txtContaContabilEntradas"
        Me.txtContaContabilEntradas.Size = New System.Drawing.Size(128, 20)
        Me.txtContaContabilEntradas.TabIndex = 102
        Me.txtContaContabilEntradas.Text = "99999999999999999999"
        '
        'txtOrigemMercadoria
        '
        Me.txtOrigemMercadoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrigemMercadoria.Location = New System.Drawing.Point(568, 69)
        Me.txtOrigemMercadoria.MaxLength = 1
        Me.txtOrigemMercadoria.Name = "txtOrigemMercadoria"
        Me.txtOrigemMercadoria.Size = New System.Drawing.Size(20, 20)
        Me.txtOrigemMercadoria.TabIndex = 101
        Me.txtOrigemMercadoria.Text = "A"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(565, 54)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(62, 13)
        Me.Label70.TabIndex = 100
        Me.Label70.Text = "Orig. Merc.:"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbIndicadorPropriedade
        '
        Me.cmbIndicadorPropriedade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIndicadorPropriedade.DropDownWidth = 200
        Me.cmbIndicadorPropriedade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbIndicadorPropriedade.FormattingEnabled = True
        Me.cmbIndicadorPropriedade.Location = New System.Drawing.Point(11, 69)
        Me.cmbIndicadorPropriedade.Name = "cmbIndicadorPropriedade"
        Me.cmbIndicadorPropriedade.Size = New System.Drawing.Size(158, 21)
        Me.cmbIndicadorPropriedade.TabIndex = 93
        '
        'cmbTipoItem
        '
        Me.cmbTipoItem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoItem.DropDownWidth = 200
        Me.cmbTipoItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoItem.FormattingEnabled = True
        Me.cmbTipoItem.Location = New System.Drawing.Point(11, 31)
        Me.cmbTipoItem.Name = "cmbTipoItem"
        Me.cmbTipoItem.Size = New System.Drawing.Size(158, 21)
        Me.cmbTipoItem.TabIndex = 92
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(173, 54)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(167, 13)
        Me.Label24.TabIndex = 88
        Me.Label24.Text = "Conta Contábil Saídas (Receitas):"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtContaContabil
        '
        Me.txtContaContabil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaContabil.Location = New System.Drawing.Point(175, 69)
        Me.txtContaContabil.MaxLength = 255
        Me.txtContaContabil.Name = "txtContaContabil"
        Me.txtContaContabil.Size = New System.Drawing.Size(165, 20)
        Me.txtContaContabil.TabIndex = 87
        Me.txtContaContabil.Text = "99999999999999999999"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(378, 16)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(115, 13)
        Me.Label22.TabIndex = 86
        Me.Label22.Text = "Cod. Serv. Lei 116/03:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(173, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(93, 13)
        Me.Label16.TabIndex = 85
        Me.Label16.Text = "CNPJ Proprietário:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCnpjCpfPropriedade
        '
        Me.txtCnpjCpfPropriedade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCnpjCpfPropriedade.Location = New System.Drawing.Point(176, 31)
        Me.txtCnpjCpfPropriedade.MaxLength = 14
        Me.txtCnpjCpfPropriedade.Name = "txtCnpjCpfPropriedade"
        Me.txtCnpjCpfPropriedade.Size = New System.Drawing.Size(164, 20)
        Me.txtCnpjCpfPropriedade.TabIndex = 84
        Me.txtCnpjCpfPropriedade.Text = "99999999999999"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(8, 54)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(129, 13)
        Me.Label15.TabIndex = 81
        Me.Label15.Text = "Indicador de Propriedade:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCodigoServico
        '
        Me.txtCodigoServico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoServico.Location = New System.Drawing.Point(378, 31)
        Me.txtCodigoServico.MaxLength = 4
        Me.txtCodigoServico.Name = "txtCodigoServico"
        Me.txtCodigoServico.Size = New System.Drawing.Size(35, 20)
        Me.txtCodigoServico.TabIndex = 80
        Me.txtCodigoServico.Text = "9999"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(8, 16)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(69, 13)
        Me.Label23.TabIndex = 59
        Me.Label23.Text = "Tipo do Item:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpNCM
        '
        Me.grpNCM.Controls.Add(Me.cmbGeneroItem)
        Me.grpNCM.Controls.Add(Me.cmbNCMItem)
        Me.grpNCM.Controls.Add(Me.cmbNCMCapitulo)
        Me.grpNCM.Controls.Add(Me.lblItem)
        Me.grpNCM.Controls.Add(Me.lblCapitulo)
        Me.grpNCM.Controls.Add(Me.lblGenero)
        Me.grpNCM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpNCM.Location = New System.Drawing.Point(10, 270)
        Me.grpNCM.Name = "grpNCM"
        Me.grpNCM.Size = New System.Drawing.Size(858, 92)
        Me.grpNCM.TabIndex = 84
        Me.grpNCM.TabStop = False
        Me.grpNCM.Text = "Informação NCM"
        '
        'cmbGeneroItem
        '
        Me.cmbGeneroItem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGeneroItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbGeneroItem.FormattingEnabled = True
        Me.cmbGeneroItem.Location = New System.Drawing.Point(78, 66)
        Me.cmbGeneroItem.Name = "cmbGeneroItem"
        Me.cmbGeneroItem.Size = New System.Drawing.Size(572, 21)
        Me.cmbGeneroItem.TabIndex = 94
        '
        'cmbNCMItem
        '
        Me.cmbNCMItem.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbNCMItem.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbNCMItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNCMItem.FormattingEnabled = True
        Me.cmbNCMItem.Location = New System.Drawing.Point(78, 41)
        Me.cmbNCMItem.Name = "cmbNCMItem"
        Me.cmbNCMItem.Size = New System.Drawing.Size(572, 21)
        Me.cmbNCMItem.TabIndex = 93
        '
        'cmbNCMCapitulo
        '
        Me.cmbNCMCapitulo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbNCMCapitulo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbNCMCapitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNCMCapitulo.FormattingEnabled = True
        Me.cmbNCMCapitulo.Location = New System.Drawing.Point(78, 16)
        Me.cmbNCMCapitulo.Name = "cmbNCMCapitulo"
        Me.cmbNCMCapitulo.Size = New System.Drawing.Size(572, 21)
        Me.cmbNCMCapitulo.TabIndex = 92
        '
        'lblItem
        '
        Me.lblItem.AutoSize = True
        Me.lblItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItem.Location = New System.Drawing.Point(43, 45)
        Me.lblItem.Name = "lblItem"
        Me.lblItem.Size = New System.Drawing.Size(30, 13)
        Me.lblItem.TabIndex = 75
        Me.lblItem.Text = "Item:"
        Me.lblItem.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCapitulo
        '
        Me.lblCapitulo.AutoSize = True
        Me.lblCapitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCapitulo.Location = New System.Drawing.Point(23, 20)
        Me.lblCapitulo.Name = "lblCapitulo"
        Me.lblCapitulo.Size = New System.Drawing.Size(50, 13)
        Me.lblCapitulo.TabIndex = 59
        Me.lblCapitulo.Text = "Capítulo:"
        Me.lblCapitulo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblGenero
        '
        Me.lblGenero.AutoSize = True
        Me.lblGenero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGenero.Location = New System.Drawing.Point(5, 70)
        Me.lblGenero.Name = "lblGenero"
        Me.lblGenero.Size = New System.Drawing.Size(68, 13)
        Me.lblGenero.TabIndex = 78
        Me.lblGenero.Text = "Gênero Item:"
        Me.lblGenero.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabFederal
        '
        Me.tabFederal.Controls.Add(Me.TabReg)
        Me.tabFederal.Location = New System.Drawing.Point(4, 22)
        Me.tabFederal.Name = "tabFederal"
        Me.tabFederal.Padding = New System.Windows.Forms.Padding(3)
        Me.tabFederal.Size = New System.Drawing.Size(876, 561)
        Me.tabFederal.TabIndex = 1
        Me.tabFederal.Text = "Tributos Federais"
        Me.tabFederal.UseVisualStyleBackColor = True
        '
        'TabReg
        '
        Me.TabReg.Controls.Add(Me.TabPage1)
        Me.TabReg.Controls.Add(Me.TabPage2)
        Me.TabReg.Controls.Add(Me.TabPage3)
        Me.TabReg.Controls.Add(Me.TabPage7)
        Me.TabReg.Location = New System.Drawing.Point(3, 2)
        Me.TabReg.Name = "TabReg"
        Me.TabReg.SelectedIndex = 0
        Me.TabReg.Size = New System.Drawing.Size(867, 547)
        Me.TabReg.TabIndex = 101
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
        Me.TabPage1.Size = New System.Drawing.Size(859, 521)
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
        Me.GroupBox15.Location = New System.Drawing.Point(3, 455)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(287, 61)
        Me.GroupBox15.TabIndex = 104
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Vigência:"
        '
        'btnExcluirItemFederal
        '
        Me.btnExcluirItemFederal.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnExcluirItemFederal.Image = Global.MideFen.My.Resources.Resources.DeleteHS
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
        Me.GpPautaFederal.Location = New System.Drawing.Point(296, 455)
        Me.GpPautaFederal.Name = "GpPautaFederal"
        Me.GpPautaFederal.Size = New System.Drawing.Size(317, 61)
        Me.GpPautaFederal.TabIndex = 103
        Me.GpPautaFederal.TabStop = False
        Me.GpPautaFederal.Text = "ICMS Pauta"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(173, 16)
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
        Me.GroupBox1.Location = New System.Drawing.Point(3, 278)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(610, 177)
        Me.GroupBox1.TabIndex = 102
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dados do COFINS"
        '
        'txtNatRecCofinsInd
        '
        Me.txtNatRecCofinsInd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNatRecCofinsInd.Location = New System.Drawing.Point(365, 152)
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
        Me.Label44.Location = New System.Drawing.Point(2, 156)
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
        Me.cmbSITCOFINSSaida.Location = New System.Drawing.Point(157, 36)
        Me.cmbSITCOFINSSaida.Name = "cmbSITCOFINSSaida"
        Me.cmbSITCOFINSSaida.Size = New System.Drawing.Size(442, 21)
        Me.cmbSITCOFINSSaida.TabIndex = 105
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(16, 40)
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
        Me.Label48.Location = New System.Drawing.Point(8, 17)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(145, 13)
        Me.Label48.TabIndex = 103
        Me.Label48.Text = "Situação Tributária (Entrada):"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNatRecCOFINS
        '
        Me.txtNatRecCOFINS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNatRecCOFINS.Location = New System.Drawing.Point(365, 128)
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
        Me.Label45.Location = New System.Drawing.Point(23, 132)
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
        Me.lblCSTCOFINSSaidasLP.Location = New System.Drawing.Point(194, 41)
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
        Me.lblCSTCOFINSLP.Location = New System.Drawing.Point(194, 19)
        Me.lblCSTCOFINSLP.Name = "lblCSTCOFINSLP"
        Me.lblCSTCOFINSLP.Size = New System.Drawing.Size(14, 13)
        Me.lblCSTCOFINSLP.TabIndex = 107
        Me.lblCSTCOFINSLP.Text = "E"
        Me.lblCSTCOFINSLP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCSTCofinsSaidasLP
        '
        Me.txtCSTCofinsSaidasLP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCSTCofinsSaidasLP.Location = New System.Drawing.Point(210, 37)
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
        Me.txtCSTCofinsLP.Location = New System.Drawing.Point(210, 15)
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
        Me.txtLPresCOFINSMonofasico.Location = New System.Drawing.Point(125, 37)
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
        Me.txtLeiCOFINS.Location = New System.Drawing.Point(437, 151)
        Me.txtLeiCOFINS.MaxLength = 30
        Me.txtLeiCOFINS.Name = "txtLeiCOFINS"
        Me.txtLeiCOFINS.Size = New System.Drawing.Size(165, 20)
        Me.txtLeiCOFINS.TabIndex = 95
        Me.txtLeiCOFINS.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCZ"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(434, 135)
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
    End Sub

End Class

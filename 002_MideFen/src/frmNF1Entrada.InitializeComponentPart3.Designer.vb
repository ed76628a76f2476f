Partial Class frmNF1Entrada
    Inherits System.Windows.Forms.Form

    'Note: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'Label52
        '
        Me.Label52.Location = New System.Drawing.Point(35, 89)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(49, 13)
        Me.Label52.TabIndex = 129
        Me.Label52.Text = "COFINS:"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(56, 66)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(27, 13)
        Me.Label64.TabIndex = 128
        Me.Label64.Text = "PIS:"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTotalIPI
        '
        Me.txtTotalIPI.BackColor = System.Drawing.Color.White
        Me.txtTotalIPI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalIPI.ForeColor = System.Drawing.Color.Blue
        Me.txtTotalIPI.Location = New System.Drawing.Point(84, 37)
        Me.txtTotalIPI.MaxLength = 15
        Me.txtTotalIPI.Name = "txtTotalIPI"
        Me.txtTotalIPI.ReadOnly = True
        Me.txtTotalIPI.Size = New System.Drawing.Size(94, 20)
        Me.txtTotalIPI.TabIndex = 115
        Me.txtTotalIPI.Text = "999999999999999"
        Me.txtTotalIPI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalProduto
        '
        Me.txtTotalProduto.BackColor = System.Drawing.Color.White
        Me.txtTotalProduto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalProduto.ForeColor = System.Drawing.Color.Blue
        Me.txtTotalProduto.Location = New System.Drawing.Point(84, 14)
        Me.txtTotalProduto.MaxLength = 15
        Me.txtTotalProduto.Name = "txtTotalProduto"
        Me.txtTotalProduto.ReadOnly = True
        Me.txtTotalProduto.Size = New System.Drawing.Size(94, 20)
        Me.txtTotalProduto.TabIndex = 114
        Me.txtTotalProduto.Text = "999999999999999"
        Me.txtTotalProduto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(54, 40)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(23, 13)
        Me.Label39.TabIndex = 113
        Me.Label39.Text = "IPI:"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(11, 16)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(71, 13)
        Me.Label40.TabIndex = 71
        Me.Label40.Text = "PRODUTOS:"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.txtBaseICMSSubs)
        Me.GroupBox13.Controls.Add(Me.txtBaseICMS)
        Me.GroupBox13.Controls.Add(Me.txtValorICMSSubs)
        Me.GroupBox13.Controls.Add(Me.txtValorICMS)
        Me.GroupBox13.Controls.Add(Me.Label35)
        Me.GroupBox13.Controls.Add(Me.Label36)
        Me.GroupBox13.Controls.Add(Me.Label34)
        Me.GroupBox13.Controls.Add(Me.Label33)
        Me.GroupBox13.Location = New System.Drawing.Point(24, 14)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(369, 65)
        Me.GroupBox13.TabIndex = 141
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Valores do ICMS:"
        '
        'txtBaseICMSSubs
        '
        Me.txtBaseICMSSubs.BackColor = System.Drawing.Color.White
        Me.txtBaseICMSSubs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBaseICMSSubs.ForeColor = System.Drawing.Color.Blue
        Me.txtBaseICMSSubs.Location = New System.Drawing.Point(84, 36)
        Me.txtBaseICMSSubs.MaxLength = 15
        Me.txtBaseICMSSubs.Name = "txtBaseICMSSubs"
        Me.txtBaseICMSSubs.ReadOnly = True
        Me.txtBaseICMSSubs.Size = New System.Drawing.Size(94, 20)
        Me.txtBaseICMSSubs.TabIndex = 131
        Me.txtBaseICMSSubs.Text = "999999999999999"
        Me.txtBaseICMSSubs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBaseICMS
        '
        Me.txtBaseICMS.BackColor = System.Drawing.Color.White
        Me.txtBaseICMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBaseICMS.ForeColor = System.Drawing.Color.Blue
        Me.txtBaseICMS.Location = New System.Drawing.Point(84, 14)
        Me.txtBaseICMS.MaxLength = 15
        Me.txtBaseICMS.Name = "txtBaseICMS"
        Me.txtBaseICMS.ReadOnly = True
        Me.txtBaseICMS.Size = New System.Drawing.Size(94, 20)
        Me.txtBaseICMS.TabIndex = 130
        Me.txtBaseICMS.Text = "999999999999999"
        Me.txtBaseICMS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtValorICMSSubs
        '
        Me.txtValorICMSSubs.BackColor = System.Drawing.Color.White
        Me.txtValorICMSSubs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorICMSSubs.ForeColor = System.Drawing.Color.Blue
        Me.txtValorICMSSubs.Location = New System.Drawing.Point(269, 36)
        Me.txtValorICMSSubs.MaxLength = 15
        Me.txtValorICMSSubs.Name = "txtValorICMSSubs"
        Me.txtValorICMSSubs.ReadOnly = True
        Me.txtValorICMSSubs.Size = New System.Drawing.Size(94, 20)
        Me.txtValorICMSSubs.TabIndex = 129
        Me.txtValorICMSSubs.Text = "999999999999999"
        Me.txtValorICMSSubs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtValorICMS
        '
        Me.txtValorICMS.BackColor = System.Drawing.Color.White
        Me.txtValorICMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorICMS.ForeColor = System.Drawing.Color.Blue
        Me.txtValorICMS.Location = New System.Drawing.Point(269, 14)
        Me.txtValorICMS.MaxLength = 15
        Me.txtValorICMS.Name = "txtValorICMS"
        Me.txtValorICMS.ReadOnly = True
        Me.txtValorICMS.Size = New System.Drawing.Size(94, 20)
        Me.txtValorICMS.TabIndex = 128
        Me.txtValorICMS.Text = "999999999999999"
        Me.txtValorICMS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(210, 41)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(58, 13)
        Me.Label35.TabIndex = 117
        Me.Label35.Text = "ICMS Sub:"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(205, 20)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(63, 13)
        Me.Label36.TabIndex = 115
        Me.Label36.Text = "Valor ICMS:"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(6, 41)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(77, 13)
        Me.Label34.TabIndex = 113
        Me.Label34.Text = "Base Sub.Trib:"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(11, 21)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(72, 13)
        Me.Label33.TabIndex = 71
        Me.Label33.Text = "Base Cálculo:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox11)
        Me.TabPage3.Controls.Add(Me.GroupBox2)
        Me.TabPage3.Controls.Add(Me.GroupBox12)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(886, 333)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Dados de Transporte e Gerais"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.txtCodObsFisco)
        Me.GroupBox11.Controls.Add(Me.Label23)
        Me.GroupBox11.Controls.Add(Me.txtObsContribuinte)
        Me.GroupBox11.Controls.Add(Me.Label22)
        Me.GroupBox11.Controls.Add(Me.txtObsFisco)
        Me.GroupBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox11.Location = New System.Drawing.Point(19, 178)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(857, 105)
        Me.GroupBox11.TabIndex = 81
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Observações && Informações"
        '
        'txtCodObsFisco
        '
        Me.txtCodObsFisco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodObsFisco.Location = New System.Drawing.Point(108, 13)
        Me.txtCodObsFisco.MaxLength = 6
        Me.txtCodObsFisco.Name = "txtCodObsFisco"
        Me.txtCodObsFisco.Size = New System.Drawing.Size(48, 20)
        Me.txtCodObsFisco.TabIndex = 85
        Me.txtCodObsFisco.Text = "999999"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(432, 20)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(127, 13)
        Me.Label23.TabIndex = 78
        Me.Label23.Text = "Interesse do Contribuinte:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtObsContribuinte
        '
        Me.txtObsContribuinte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObsContribuinte.Location = New System.Drawing.Point(435, 36)
        Me.txtObsContribuinte.MaxLength = 5000
        Me.txtObsContribuinte.Multiline = True
        Me.txtObsContribuinte.Name = "txtObsContribuinte"
        Me.txtObsContribuinte.Size = New System.Drawing.Size(416, 56)
        Me.txtObsContribuinte.TabIndex = 77
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(12, 16)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(96, 13)
        Me.Label22.TabIndex = 76
        Me.Label22.Text = "Interesse do Fisco:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtObsFisco
        '
        Me.txtObsFisco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObsFisco.Location = New System.Drawing.Point(10, 36)
        Me.txtObsFisco.MaxLength = 250
        Me.txtObsFisco.Multiline = True
        Me.txtObsFisco.Name = "txtObsFisco"
        Me.txtObsFisco.Size = New System.Drawing.Size(419, 56)
        Me.txtObsFisco.TabIndex = 75
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmbIND_FRT)
        Me.GroupBox2.Controls.Add(Me.optSemFrete)
        Me.GroupBox2.Controls.Add(Me.optTerceiros)
        Me.GroupBox2.Controls.Add(Me.optDestinatario)
        Me.GroupBox2.Controls.Add(Me.optEmitente)
        Me.GroupBox2.Controls.Add(Me.txtUFTransp)
        Me.GroupBox2.Controls.Add(Me.GroupBox10)
        Me.GroupBox2.Controls.Add(Me.txtIETransp)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.txtCGCTransp)
        Me.GroupBox2.Controls.Add(Me.txtCidadeTransp)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.txtEnderecoTransp)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.txtTransportador)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(19, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(859, 111)
        Me.GroupBox2.TabIndex = 65
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Modalidade de Frete"
        '
        'cmbIND_FRT
        '
        Me.cmbIND_FRT.FormattingEnabled = True
        Me.cmbIND_FRT.Location = New System.Drawing.Point(6, 16)
        Me.cmbIND_FRT.Name = "cmbIND_FRT"
        Me.cmbIND_FRT.Size = New System.Drawing.Size(259, 21)
        Me.cmbIND_FRT.TabIndex = 99
        '
        'optSemFrete
        '
        Me.optSemFrete.AutoSize = True
        Me.optSemFrete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSemFrete.Location = New System.Drawing.Point(243, 19)
        Me.optSemFrete.Name = "optSemFrete"
        Me.optSemFrete.Size = New System.Drawing.Size(73, 17)
        Me.optSemFrete.TabIndex = 98
        Me.optSemFrete.Text = "Sem Frete"
        Me.optSemFrete.UseVisualStyleBackColor = True
        '
        'optTerceiros
        '
        Me.optTerceiros.AutoSize = True
        Me.optTerceiros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTerceiros.Location = New System.Drawing.Point(168, 19)
        Me.optTerceiros.Name = "optTerceiros"
        Me.optTerceiros.Size = New System.Drawing.Size(69, 17)
        Me.optTerceiros.TabIndex = 97
        Me.optTerceiros.Text = "Terceiros"
        Me.optTerceiros.UseVisualStyleBackColor = True
        '
        'optDestinatario
        '
        Me.optDestinatario.AutoSize = True
        Me.optDestinatario.Checked = True
        Me.optDestinatario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDestinatario.Location = New System.Drawing.Point(84, 19)
        Me.optDestinatario.Name = "optDestinatario"
        Me.optDestinatario.Size = New System.Drawing.Size(81, 17)
        Me.optDestinatario.TabIndex = 87
        Me.optDestinatario.TabStop = True
        Me.optDestinatario.Text = "Destinatário"
        Me.optDestinatario.UseVisualStyleBackColor = True
        '
        'optEmitente
        '
        Me.optEmitente.AutoSize = True
        Me.optEmitente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optEmitente.Location = New System.Drawing.Point(12, 19)
        Me.optEmitente.Name = "optEmitente"
        Me.optEmitente.Size = New System.Drawing.Size(66, 17)
        Me.optEmitente.TabIndex = 86
        Me.optEmitente.Text = "Emitente"
        Me.optEmitente.UseVisualStyleBackColor = True
        '
        'txtUFTransp
        '
        Me.txtUFTransp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUFTransp.Location = New System.Drawing.Point(730, 61)
        Me.txtUFTransp.MaxLength = 2
        Me.txtUFTransp.Name = "txtUFTransp"
        Me.txtUFTransp.Size = New System.Drawing.Size(31, 20)
        Me.txtUFTransp.TabIndex = 84
        Me.txtUFTransp.Text = "XX"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label80)
        Me.GroupBox10.Controls.Add(Me.txtANTTPlaca)
        Me.GroupBox10.Controls.Add(Me.Label19)
        Me.GroupBox10.Controls.Add(Me.Label16)
        Me.GroupBox10.Controls.Add(Me.txtUFPlaca)
        Me.GroupBox10.Controls.Add(Me.txtPlacaTransp)
        Me.GroupBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.Location = New System.Drawing.Point(12, 58)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(383, 41)
        Me.GroupBox10.TabIndex = 81
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Placa"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.Location = New System.Drawing.Point(199, 18)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(39, 13)
        Me.Label80.TabIndex = 74
        Me.Label80.Text = "ANTT:"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtANTTPlaca
        '
        Me.txtANTTPlaca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtANTTPlaca.Location = New System.Drawing.Point(244, 15)
        Me.txtANTTPlaca.MaxLength = 20
        Me.txtANTTPlaca.Name = "txtANTTPlaca"
        Me.txtANTTPlaca.Size = New System.Drawing.Size(133, 20)
        Me.txtANTTPlaca.TabIndex = 73
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(6, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(47, 13)
        Me.Label19.TabIndex = 72
        Me.Label19.Text = "Número:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(123, 18)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(24, 13)
        Me.Label16.TabIndex = 71
        Me.Label16.Text = "UF:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUFPlaca
        '
        Me.txtUFPlaca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUFPlaca.Location = New System.Drawing.Point(153, 15)
        Me.txtUFPlaca.MaxLength = 2
        Me.txtUFPlaca.Name = "txtUFPlaca"
        Me.txtUFPlaca.Size = New System.Drawing.Size(31, 20)
        Me.txtUFPlaca.TabIndex = 51
        Me.txtUFPlaca.Text = "XX"
        '
        'txtPlacaTransp
        '
        Me.txtPlacaTransp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlacaTransp.Location = New System.Drawing.Point(59, 15)
        Me.txtPlacaTransp.MaxLength = 7
        Me.txtPlacaTransp.Name = "txtPlacaTransp"
        Me.txtPlacaTransp.Size = New System.Drawing.Size(58, 20)
        Me.txtPlacaTransp.TabIndex = 49
        Me.txtPlacaTransp.Text = "AAA1234"
        '
        'txtIETransp
        '
        Me.txtIETransp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIETransp.Location = New System.Drawing.Point(730, 83)
        Me.txtIETransp.MaxLength = 14
        Me.txtIETransp.Name = "txtIETransp"
        Me.txtIETransp.Size = New System.Drawing.Size(112, 20)
        Me.txtIETransp.TabIndex = 79
        Me.txtIETransp.Text = "99999999999999"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(627, 86)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(97, 13)
        Me.Label17.TabIndex = 78
        Me.Label17.Text = "Inscrição Estadual:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(401, 86)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(62, 13)
        Me.Label18.TabIndex = 77
        Me.Label18.Text = "CNPJ/CPF:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCGCTransp
        '
        Me.txtCGCTransp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCGCTransp.Location = New System.Drawing.Point(469, 83)
        Me.txtCGCTransp.MaxLength = 14
        Me.txtCGCTransp.Name = "txtCGCTransp"
        Me.txtCGCTransp.Size = New System.Drawing.Size(99, 20)
        Me.txtCGCTransp.TabIndex = 76
        Me.txtCGCTransp.Text = "99999999999999"
        '
        'txtCidadeTransp
        '
        Me.txtCidadeTransp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCidadeTransp.Location = New System.Drawing.Point(469, 61)
        Me.txtCidadeTransp.MaxLength = 30
        Me.txtCidadeTransp.Name = "txtCidadeTransp"
        Me.txtCidadeTransp.Size = New System.Drawing.Size(212, 20)
        Me.txtCidadeTransp.TabIndex = 74
        Me.txtCidadeTransp.Text = "AAAAAAAAABBBBBBBBBBCCCCCCCCCX"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(700, 63)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(24, 13)
        Me.Label20.TabIndex = 70
        Me.Label20.Text = "UF:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(420, 62)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(43, 13)
        Me.Label21.TabIndex = 69
        Me.Label21.Text = "Cidade:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEnderecoTransp
        '
        Me.txtEnderecoTransp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEnderecoTransp.Location = New System.Drawing.Point(469, 39)
        Me.txtEnderecoTransp.MaxLength = 35
        Me.txtEnderecoTransp.Name = "txtEnderecoTransp"
        Me.txtEnderecoTransp.Size = New System.Drawing.Size(373, 20)
        Me.txtEnderecoTransp.TabIndex = 63
        Me.txtEnderecoTransp.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCCDDDDDDDDDDEEEEEEEEEX"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(-505, -380)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(54, 13)
        Me.Label24.TabIndex = 62
        Me.Label24.Text = "Número:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(407, 44)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(56, 13)
        Me.Label25.TabIndex = 61
        Me.Label25.Text = "Endereço:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(353, 21)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(110, 13)
        Me.Label26.TabIndex = 60
        Me.Label26.Text = "Razão Transportador:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTransportador
        '
        Me.txtTransportador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTransportador.Location = New System.Drawing.Point(469, 16)
        Me.txtTransportador.MaxLength = 35
        Me.txtTransportador.Name = "txtTransportador"
        Me.txtTransportador.Size = New System.Drawing.Size(373, 20)
        Me.txtTransportador.TabIndex = 59
        Me.txtTransportador.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCCDDDDDDDDDDEEEEEEEEEX"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.txtPesoBruto)
        Me.GroupBox12.Controls.Add(Me.Label32)
        Me.GroupBox12.Controls.Add(Me.txtPesoLiquido)
        Me.GroupBox12.Controls.Add(Me.Label31)
        Me.GroupBox12.Controls.Add(Me.txtNumeroVolume)
        Me.GroupBox12.Controls.Add(Me.Label30)
        Me.GroupBox12.Controls.Add(Me.txtMarcaVolume)
        Me.GroupBox12.Controls.Add(Me.Label29)
        Me.GroupBox12.Controls.Add(Me.txtEspecieVolume)
        Me.GroupBox12.Controls.Add(Me.Label28)
        Me.GroupBox12.Controls.Add(Me.txtQtdeVolume)
        Me.GroupBox12.Controls.Add(Me.Label27)
        Me.GroupBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox12.Location = New System.Drawing.Point(19, 122)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(857, 52)
        Me.GroupBox12.TabIndex = 85
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Dados dos Volumes"
        '
        'txtPesoBruto
        '
        Me.txtPesoBruto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPesoBruto.Location = New System.Drawing.Point(773, 20)
        Me.txtPesoBruto.MaxLength = 10
        Me.txtPesoBruto.Name = "txtPesoBruto"
        Me.txtPesoBruto.Size = New System.Drawing.Size(69, 20)
        Me.txtPesoBruto.TabIndex = 91
        Me.txtPesoBruto.Text = "9999999999"
        Me.txtPesoBruto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(705, 23)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(62, 13)
        Me.Label32.TabIndex = 90
        Me.Label32.Text = "Peso Bruto:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPesoLiquido
        '
        Me.txtPesoLiquido.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPesoLiquido.Location = New System.Drawing.Point(630, 19)
        Me.txtPesoLiquido.MaxLength = 10
        Me.txtPesoLiquido.Name = "txtPesoLiquido"
        Me.txtPesoLiquido.Size = New System.Drawing.Size(69, 20)
        Me.txtPesoLiquido.TabIndex = 89
        Me.txtPesoLiquido.Text = "9999999999"
        Me.txtPesoLiquido.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(570, 23)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(54, 13)
        Me.Label31.TabIndex = 88
        Me.Label31.Text = "Peso Liq.:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNumeroVolume
        '
        Me.txtNumeroVolume.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumeroVolume.Location = New System.Drawing.Point(487, 20)
        Me.txtNumeroVolume.MaxLength = 10
        Me.txtNumeroVolume.Name = "txtNumeroVolume"
        Me.txtNumeroVolume.Size = New System.Drawing.Size(69, 20)
        Me.txtNumeroVolume.TabIndex = 87
        Me.txtNumeroVolume.Text = "9999999999"
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(416, 22)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(65, 13)
        Me.Label30.TabIndex = 86
        Me.Label30.Text = "Numeração:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMarcaVolume
        '
        Me.txtMarcaVolume.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMarcaVolume.Location = New System.Drawing.Point(322, 20)
        Me.txtMarcaVolume.MaxLength = 10
        Me.txtMarcaVolume.Name = "txtMarcaVolume"
        Me.txtMarcaVolume.Size = New System.Drawing.Size(69, 20)
        Me.txtMarcaVolume.TabIndex = 85
        Me.txtMarcaVolume.Text = "9999999999"
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(276, 23)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(40, 13)
        Me.Label29.TabIndex = 84
        Me.Label29.Text = "Marca:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEspecieVolume
        '
        Me.txtEspecieVolume.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEspecieVolume.Location = New System.Drawing.Point(185, 20)
        Me.txtEspecieVolume.MaxLength = 10
        Me.txtEspecieVolume.Name = "txtEspecieVolume"
        Me.txtEspecieVolume.Size = New System.Drawing.Size(69, 20)
        Me.txtEspecieVolume.TabIndex = 83
        Me.txtEspecieVolume.Text = "9999999999"
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(131, 23)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(48, 13)
        Me.Label28.TabIndex = 82
        Me.Label28.Text = "Espécie:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtQtdeVolume
        '
        Me.txtQtdeVolume.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQtdeVolume.Location = New System.Drawing.Point(51, 20)
        Me.txtQtdeVolume.MaxLength = 10
        Me.txtQtdeVolume.Name = "txtQtdeVolume"
        Me.txtQtdeVolume.Size = New System.Drawing.Size(69, 20)
        Me.txtQtdeVolume.TabIndex = 81
        Me.txtQtdeVolume.Text = "9999999999"
        Me.txtQtdeVolume.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(10, 22)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(36, 13)
        Me.Label27.TabIndex = 80
        Me.Label27.Text = "Qtde.:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabDocRefer
        '
        Me.TabDocRefer.Controls.Add(Me.grpDocReferenciado)
        Me.TabDocRefer.Location = New System.Drawing.Point(4, 22)
        Me.TabDocRefer.Name = "TabDocRefer"
        Me.TabDocRefer.Padding = New System.Windows.Forms.Padding(3)
        Me.TabDocRefer.Size = New System.Drawing.Size(886, 333)
        Me.TabDocRefer.TabIndex = 6
        Me.TabDocRefer.Text = "Documento Referenciado"
        Me.TabDocRefer.UseVisualStyleBackColor = True
        '
        'grpDocReferenciado
        '
        Me.grpDocReferenciado.Controls.Add(Me.btnSalvaDocReferenciado)
        Me.grpDocReferenciado.Controls.Add(Me.txtC112_NUM_DA)
        Me.grpDocReferenciado.Controls.Add(Me.Label107)
        Me.grpDocReferenciado.Controls.Add(Me.Label108)
        Me.grpDocReferenciado.Controls.Add(Me.txtC112_DT_PGTO)
        Me.grpDocReferenciado.Controls.Add(Me.Label109)
        Me.grpDocReferenciado.Controls.Add(Me.txtC112_DT_VCTO)
        Me.grpDocReferenciado.Controls.Add(Me.txtC112_COD_AUT)
        Me.grpDocReferenciado.Controls.Add(Me.Label110)
        Me.grpDocReferenciado.Controls.Add(Me.txtC112_VL_DA)
        Me.grpDocReferenciado.Controls.Add(Me.Label112)
        Me.grpDocReferenciado.Controls.Add(Me.cmbC112_COD_DA)
        Me.grpDocReferenciado.Controls.Add(Me.Label113)
        Me.grpDocReferenciado.Controls.Add(Me.cmbC112_UF)
        Me.grpDocReferenciado.Controls.Add(Me.Label114)
        Me.grpDocReferenciado.Location = New System.Drawing.Point(8, 6)
        Me.grpDocReferenciado.Name = "grpDocReferenciado"
        Me.grpDocReferenciado.Size = New System.Drawing.Size(870, 274)
        Me.grpDocReferenciado.TabIndex = 1
        Me.grpDocReferenciado.TabStop = False
        '
        'btnSalvaDocReferenciado
        '
        Me.btnSalvaDocReferenciado.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSalvaDocReferenciado.Location = New System.Drawing.Point(558, 19)
        Me.btnSalvaDocReferenciado.Name = "btnSalvaDocReferenciado"
        Me.btnSalvaDocReferenciado.Size = New System.Drawing.Size(306, 32)
        Me.btnSalvaDocReferenciado.TabIndex = 152
        Me.btnSalvaDocReferenciado.Text = "Salvar Informações do Documento de Arrecadação"
        Me.btnSalvaDocReferenciado.UseVisualStyleBackColor = True
        '
        'txtC112_NUM_DA
        '
        Me.txtC112_NUM_DA.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC112_NUM_DA.Location = New System.Drawing.Point(256, 145)
        Me.txtC112_NUM_DA.MaxLength = 255
        Me.txtC112_NUM_DA.Name = "txtC112_NUM_DA"
        Me.txtC112_NUM_DA.Size = New System.Drawing.Size(275, 23)
        Me.txtC112_NUM_DA.TabIndex = 97
        Me.txtC112_NUM_DA.Text = "AAAAAAAAAA999999999X"
        Me.txtC112_NUM_DA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.Location = New System.Drawing.Point(7, 148)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(243, 17)
        Me.Label107.TabIndex = 98
        Me.Label107.Text = "Número Documento de Arrecadação:"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.Location = New System.Drawing.Point(631, 108)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(138, 17)
        Me.Label108.TabIndex = 96
        Me.Label108.Text = "Data de Pagamento:"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC112_DT_PGTO
        '
        Me.txtC112_DT_PGTO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC112_DT_PGTO.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtC112_DT_PGTO.Location = New System.Drawing.Point(775, 105)
        Me.txtC112_DT_PGTO.Name = "txtC112_DT_PGTO"
        Me.txtC112_DT_PGTO.Size = New System.Drawing.Size(87, 22)
        Me.txtC112_DT_PGTO.TabIndex = 95
        Me.txtC112_DT_PGTO.Value = New Date(2008, 7, 15, 0, 0, 0, 0)
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.Location = New System.Drawing.Point(631, 68)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(140, 17)
        Me.Label109.TabIndex = 94
        Me.Label109.Text = "Data de Vencimento:"
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC112_DT_VCTO
        '
        Me.txtC112_DT_VCTO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC112_DT_VCTO.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtC112_DT_VCTO.Location = New System.Drawing.Point(777, 68)
        Me.txtC112_DT_VCTO.Name = "txtC112_DT_VCTO"
        Me.txtC112_DT_VCTO.Size = New System.Drawing.Size(87, 22)
        Me.txtC112_DT_VCTO.TabIndex = 93
        Me.txtC112_DT_VCTO.Value = New Date(2008, 7, 15, 0, 0, 0, 0)
        '
        'txtC112_COD_AUT
        '
        Me.txtC112_COD_AUT.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC112_COD_AUT.Location = New System.Drawing.Point(14, 221)
        Me.txtC112_COD_AUT.MaxLength = 100
        Me.txtC112_COD_AUT.Name = "txtC112_COD_AUT"
        Me.txtC112_COD_AUT.Size = New System.Drawing.Size(832, 23)
        Me.txtC112_COD_AUT.TabIndex = 91
        Me.txtC112_COD_AUT.Text = "123456789012345678901234567890123456789012345678901234567890123456789012345678901" & _
            "234567890123456789X"
        Me.txtC112_COD_AUT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.BackColor = System.Drawing.Color.LightGray
        Me.Label110.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.Location = New System.Drawing.Point(294, 188)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(338, 20)
        Me.Label110.TabIndex = 92
        Me.Label110.Text = "Código Completo Autenticação Bancária:"
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC112_VL_DA
        '
        Me.txtC112_VL_DA.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC112_VL_DA.Location = New System.Drawing.Point(729, 145)
        Me.txtC112_VL_DA.MaxLength = 15
        Me.txtC112_VL_DA.Name = "txtC112_VL_DA"
        Me.txtC112_VL_DA.Size = New System.Drawing.Size(135, 23)
        Me.txtC112_VL_DA.TabIndex = 89
        Me.txtC112_VL_DA.Text = "99999.99"
        Me.txtC112_VL_DA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.Location = New System.Drawing.Point(537, 148)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(186, 17)
        Me.Label112.TabIndex = 90
        Me.Label112.Text = "Valor Total da Arrecadação:"
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbC112_COD_DA
        '
        Me.cmbC112_COD_DA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbC112_COD_DA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbC112_COD_DA.FormattingEnabled = True
        Me.cmbC112_COD_DA.Location = New System.Drawing.Point(256, 68)
        Me.cmbC112_COD_DA.Name = "cmbC112_COD_DA"
        Me.cmbC112_COD_DA.Size = New System.Drawing.Size(275, 24)
        Me.cmbC112_COD_DA.TabIndex = 87
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.Location = New System.Drawing.Point(11, 71)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(239, 17)
        Me.Label113.TabIndex = 88
        Me.Label113.Text = "Modelo do Documento Arrecadação:"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbC112_UF
        '
        Me.cmbC112_UF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbC112_UF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbC112_UF.FormattingEnabled = True
        Me.cmbC112_UF.Location = New System.Drawing.Point(256, 105)
        Me.cmbC112_UF.Name = "cmbC112_UF"
        Me.cmbC112_UF.Size = New System.Drawing.Size(67, 24)
        Me.cmbC112_UF.TabIndex = 85
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.Location = New System.Drawing.Point(32, 108)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(218, 17)
        Me.Label114.TabIndex = 86
        Me.Label114.Text = "UF Beneficiária do Recolhimento:"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabNotaFiscalReferenciada
        '
        Me.tabNotaFiscalReferenciada.Controls.Add(Me.GroupBox47)
        Me.tabNotaFiscalReferenciada.Controls.Add(Me.GroupBox48)
        Me.tabNotaFiscalReferenciada.Controls.Add(Me.GroupBox49)
        Me.tabNotaFiscalReferenciada.Controls.Add(Me.GroupBox50)
        Me.tabNotaFiscalReferenciada.Controls.Add(Me.GroupBox51)
        Me.tabNotaFiscalReferenciada.Location = New System.Drawing.Point(4, 22)
        Me.tabNotaFiscalReferenciada.Name = "tabNotaFiscalReferenciada"
        Me.tabNotaFiscalReferenciada.Padding = New System.Windows.Forms.Padding(3)
        Me.tabNotaFiscalReferenciada.Size = New System.Drawing.Size(886, 333)
        Me.tabNotaFiscalReferenciada.TabIndex = 9
        Me.tabNotaFiscalReferenciada.Text = "Nota Fiscal Referenciada"
        Me.tabNotaFiscalReferenciada.UseVisualStyleBackColor = True
        '
        'GroupBox47
        '
        Me.GroupBox47.Controls.Add(Me.txtC113_DT_DOC)
        Me.GroupBox47.Controls.Add(Me.txtC113_SER)
        Me.GroupBox47.Controls.Add(Me.Label121)
        Me.GroupBox47.Controls.Add(Me.Label122)
        Me.GroupBox47.Controls.Add(Me.txtC113_SUB)
        Me.GroupBox47.Controls.Add(Me.Label124)
        Me.GroupBox47.Controls.Add(Me.Label125)
        Me.GroupBox47.Controls.Add(Me.txtC113_NUM_DOC)
        Me.GroupBox47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox47.Location = New System.Drawing.Point(418, 57)
        Me.GroupBox47.Name = "GroupBox47"
        Me.GroupBox47.Size = New System.Drawing.Size(422, 75)
        Me.GroupBox47.TabIndex = 175
        Me.GroupBox47.TabStop = False
        Me.GroupBox47.Text = "SER, SUB, NUM_DOC, DT_DOC"
        '
        'txtC113_DT_DOC
        '
        Me.txtC113_DT_DOC.Location = New System.Drawing.Point(298, 38)
        Me.txtC113_DT_DOC.Mask = "00/00/0000"
        Me.txtC113_DT_DOC.Name = "txtC113_DT_DOC"
        Me.txtC113_DT_DOC.Size = New System.Drawing.Size(79, 20)
        Me.txtC113_DT_DOC.TabIndex = 175
        Me.txtC113_DT_DOC.ValidatingType = GetType(Date)
        '
        'txtC113_SER
        '
        Me.txtC113_SER.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC113_SER.Location = New System.Drawing.Point(12, 40)
        Me.txtC113_SER.MaxLength = 20
        Me.txtC113_SER.Name = "txtC113_SER"
        Me.txtC113_SER.Size = New System.Drawing.Size(35, 20)
        Me.txtC113_SER.TabIndex = 164
        Me.txtC113_SER.Text = "AAAA"
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.Location = New System.Drawing.Point(9, 25)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(31, 13)
        Me.Label121.TabIndex = 166
        Me.Label121.Text = "Série"
        Me.Label121.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.Location = New System.Drawing.Point(295, 25)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(72, 13)
        Me.Label122.TabIndex = 169
        Me.Label122.Text = "Data Emissão"
        Me.Label122.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtC113_SUB
        '
        Me.txtC113_SUB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC113_SUB.Location = New System.Drawing.Point(81, 40)
        Me.txtC113_SUB.MaxLength = 20
        Me.txtC113_SUB.Name = "txtC113_SUB"
        Me.txtC113_SUB.Size = New System.Drawing.Size(30, 20)
        Me.txtC113_SUB.TabIndex = 173
        Me.txtC113_SUB.Text = "AAA"
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label124.Location = New System.Drawing.Point(78, 25)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(50, 13)
        Me.Label124.TabIndex = 174
        Me.Label124.Text = "SubSérie"
        Me.Label124.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label125.Location = New System.Drawing.Point(162, 25)
    End Sub

End Class

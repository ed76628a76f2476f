Partial Class frmProduto
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Me.Label229.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtQtdeUnitICMSValorPauta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQtdeUnitICMSValorPauta.Location = New System.Drawing.Point(222, 470)
        Me.txtQtdeUnitICMSValorPauta.MaxLength = 29
        Me.txtQtdeUnitICMSValorPauta.Name = "txtQtdeUnitICMSValorPauta"
        Me.txtQtdeUnitICMSValorPauta.Size = New System.Drawing.Size(102, 20)
        Me.txtQtdeUnitICMSValorPauta.TabIndex = 187
        Me.txtQtdeUnitICMSValorPauta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'ckbECF
        Me.ckbECF.BackColor = System.Drawing.Color.Transparent
        Me.ckbECF.Location = New System.Drawing.Point(510, 34)
        Me.ckbECF.Name = "ckbECF"
        Me.ckbECF.Size = New System.Drawing.Size(46, 15)
        Me.ckbECF.TabIndex = 186
        Me.ckbECF.Text = "ECF"
        Me.ckbECF.UseVisualStyleBackColor = False
        'ckbNFCe
        Me.ckbNFCe.BackColor = System.Drawing.Color.Transparent
        Me.ckbNFCe.Location = New System.Drawing.Point(453, 33)
        Me.ckbNFCe.Name = "ckbNFCe"
        Me.ckbNFCe.Size = New System.Drawing.Size(57, 20)
        Me.ckbNFCe.TabIndex = 185
        Me.ckbNFCe.Text = "NFC-e"
        Me.ckbNFCe.UseVisualStyleBackColor = False
        'Panel2
        Me.Panel2.Location = New System.Drawing.Point(92, 78)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(353, 26)
        Me.Panel2.TabIndex = 181
        Me.Panel2.Visible = False
        'ckbSAT
        Me.ckbSAT.BackColor = System.Drawing.Color.Transparent
        Me.ckbSAT.Location = New System.Drawing.Point(400, 34)
        Me.ckbSAT.Name = "ckbSAT"
        Me.ckbSAT.Size = New System.Drawing.Size(46, 17)
        Me.ckbSAT.TabIndex = 184
        Me.ckbSAT.Text = "SAT"
        Me.ckbSAT.UseVisualStyleBackColor = False
        'chkTodasEntradas
        Me.chkTodasEntradas.BackColor = System.Drawing.Color.Transparent
        Me.chkTodasEntradas.Checked = True
        Me.chkTodasEntradas.Location = New System.Drawing.Point(339, 12)
        Me.chkTodasEntradas.Name = "chkTodasEntradas"
        Me.chkTodasEntradas.Size = New System.Drawing.Size(67, 17)
        Me.chkTodasEntradas.TabIndex = 180
        Me.chkTodasEntradas.TabStop = True
        Me.chkTodasEntradas.Text = "Entradas"
        Me.chkTodasEntradas.UseVisualStyleBackColor = False
        'ckbXML
        Me.ckbXML.BackColor = System.Drawing.Color.Transparent
        Me.ckbXML.Location = New System.Drawing.Point(344, 34)
        Me.ckbXML.Name = "ckbXML"
        Me.ckbXML.Size = New System.Drawing.Size(50, 16)
        Me.ckbXML.TabIndex = 183
        Me.ckbXML.Text = "XML"
        Me.ckbXML.UseVisualStyleBackColor = False
        'chkVarejo
        Me.chkVarejo.BackColor = System.Drawing.Color.LightCyan
        Me.chkVarejo.Location = New System.Drawing.Point(613, 12)
        Me.chkVarejo.Name = "chkVarejo"
        Me.chkVarejo.Size = New System.Drawing.Size(61, 17)
        Me.chkVarejo.TabIndex = 179
        Me.chkVarejo.Text = "Var"
        Me.chkVarejo.UseVisualStyleBackColor = False
        'chkSaidas
        Me.chkSaidas.BackColor = System.Drawing.Color.Transparent
        Me.chkSaidas.Location = New System.Drawing.Point(276, 33)
        Me.chkSaidas.Name = "chkSaidas"
        Me.chkSaidas.Size = New System.Drawing.Size(62, 16)
        Me.chkSaidas.TabIndex = 182
        Me.chkSaidas.Text = "Saídas"
        Me.chkSaidas.UseVisualStyleBackColor = False
        'chkAtacado
        Me.chkAtacado.BackColor = System.Drawing.Color.MistyRose
        Me.chkAtacado.Location = New System.Drawing.Point(546, 12)
        Me.chkAtacado.Name = "chkAtacado"
        Me.chkAtacado.Size = New System.Drawing.Size(61, 17)
        Me.chkAtacado.TabIndex = 178
        Me.chkAtacado.Text = "Atc"
        Me.chkAtacado.UseVisualStyleBackColor = False
        'chkIndustria
        Me.chkIndustria.BackColor = System.Drawing.Color.Thistle
        Me.chkIndustria.Location = New System.Drawing.Point(479, 12)
        Me.chkIndustria.Name = "chkIndustria"
        Me.chkIndustria.Size = New System.Drawing.Size(61, 17)
        Me.chkIndustria.TabIndex = 177
        Me.chkIndustria.Text = "Ind"
        Me.chkIndustria.UseVisualStyleBackColor = False
        'chkInter
        Me.chkInter.BackColor = System.Drawing.Color.LightYellow
        Me.chkInter.Location = New System.Drawing.Point(412, 12)
        Me.chkInter.Name = "chkInter"
        Me.chkInter.Size = New System.Drawing.Size(61, 17)
        Me.chkInter.TabIndex = 176
        Me.chkInter.Text = "InterEst"
        Me.chkInter.UseVisualStyleBackColor = False
        'GroupBox11
        Me.GroupBox11.Controls.Add(Me.chkIndustria1)
        Me.GroupBox11.Controls.Add(Me.chkSaidas1)
        Me.GroupBox11.Controls.Add(Me.chkAtacado1)
        Me.GroupBox11.Controls.Add(Me.chkVarejo1)
        Me.GroupBox11.Controls.Add(Me.ckbECF1)
        Me.GroupBox11.Controls.Add(Me.chkInter1)
        Me.GroupBox11.Controls.Add(Me.ckbXML1)
        Me.GroupBox11.Controls.Add(Me.ckbSAT1)
        Me.GroupBox11.Controls.Add(Me.ckbNFCe1)
        Me.GroupBox11.Location = New System.Drawing.Point(92, 111)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(364, 71)
        Me.GroupBox11.TabIndex = 175
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Opções de filtro de imposto (antigo)"
        Me.GroupBox11.Visible = False
        'chkIndustria1
        Me.chkIndustria1.BackColor = System.Drawing.Color.Thistle
        Me.chkIndustria1.Checked = True
        Me.chkIndustria1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIndustria1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIndustria1.Location = New System.Drawing.Point(74, 21)
        Me.chkIndustria1.Name = "chkIndustria1"
        Me.chkIndustria1.Size = New System.Drawing.Size(62, 17)
        Me.chkIndustria1.TabIndex = 142
        Me.chkIndustria1.Text = "Ind"
        Me.chkIndustria1.UseVisualStyleBackColor = False
        'chkSaidas1
        Me.chkSaidas1.BackColor = System.Drawing.Color.White
        Me.chkSaidas1.Checked = True
        Me.chkSaidas1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSaidas1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSaidas1.Location = New System.Drawing.Point(10, 44)
        Me.chkSaidas1.Name = "chkSaidas1"
        Me.chkSaidas1.Size = New System.Drawing.Size(62, 17)
        Me.chkSaidas1.TabIndex = 157
        Me.chkSaidas1.Text = "Saídas"
        Me.chkSaidas1.UseVisualStyleBackColor = False
        'chkAtacado1
        Me.chkAtacado1.BackColor = System.Drawing.Color.MistyRose
        Me.chkAtacado1.Checked = True
        Me.chkAtacado1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAtacado1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAtacado1.Location = New System.Drawing.Point(138, 21)
        Me.chkAtacado1.Name = "chkAtacado1"
        Me.chkAtacado1.Size = New System.Drawing.Size(62, 17)
        Me.chkAtacado1.TabIndex = 143
        Me.chkAtacado1.Text = "Atc"
        Me.chkAtacado1.UseVisualStyleBackColor = False
        'chkVarejo1
        Me.chkVarejo1.BackColor = System.Drawing.Color.LightCyan
        Me.chkVarejo1.Checked = True
        Me.chkVarejo1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVarejo1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkVarejo1.Location = New System.Drawing.Point(202, 21)
        Me.chkVarejo1.Name = "chkVarejo1"
        Me.chkVarejo1.Size = New System.Drawing.Size(62, 17)
        Me.chkVarejo1.TabIndex = 144
        Me.chkVarejo1.Text = "Var"
        Me.chkVarejo1.UseVisualStyleBackColor = False
        'ckbECF1
        Me.ckbECF1.BackColor = System.Drawing.Color.White
        Me.ckbECF1.Checked = True
        Me.ckbECF1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbECF1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckbECF1.Location = New System.Drawing.Point(266, 44)
        Me.ckbECF1.Name = "ckbECF1"
        Me.ckbECF1.Size = New System.Drawing.Size(62, 17)
        Me.ckbECF1.TabIndex = 156
        Me.ckbECF1.Text = "ECF"
        Me.ckbECF1.UseVisualStyleBackColor = False
        'chkInter1
        Me.chkInter1.BackColor = System.Drawing.Color.LightYellow
        Me.chkInter1.Checked = True
        Me.chkInter1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInter1.Location = New System.Drawing.Point(10, 21)
        Me.chkInter1.Name = "chkInter1"
        Me.chkInter1.Size = New System.Drawing.Size(62, 17)
        Me.chkInter1.TabIndex = 145
        Me.chkInter1.Text = "InterEst"
        Me.chkInter1.UseVisualStyleBackColor = False
        'ckbXML1
        Me.ckbXML1.BackColor = System.Drawing.Color.White
        Me.ckbXML1.Checked = True
        Me.ckbXML1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbXML1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckbXML1.Location = New System.Drawing.Point(74, 44)
        Me.ckbXML1.Name = "ckbXML1"
        Me.ckbXML1.Size = New System.Drawing.Size(62, 17)
        Me.ckbXML1.TabIndex = 153
        Me.ckbXML1.Text = "XML"
        Me.ckbXML1.UseVisualStyleBackColor = False
        'ckbSAT1
        Me.ckbSAT1.BackColor = System.Drawing.Color.White
        Me.ckbSAT1.Checked = True
        Me.ckbSAT1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbSAT1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckbSAT1.Location = New System.Drawing.Point(138, 44)
        Me.ckbSAT1.Name = "ckbSAT1"
        Me.ckbSAT1.Size = New System.Drawing.Size(62, 17)
        Me.ckbSAT1.TabIndex = 154
        Me.ckbSAT1.Text = "SAT"
        Me.ckbSAT1.UseVisualStyleBackColor = False
        'ckbNFCe1
        Me.ckbNFCe1.BackColor = System.Drawing.Color.White
        Me.ckbNFCe1.Checked = True
        Me.ckbNFCe1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbNFCe1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckbNFCe1.Location = New System.Drawing.Point(202, 44)
        Me.ckbNFCe1.Name = "ckbNFCe1"
        Me.ckbNFCe1.Size = New System.Drawing.Size(62, 17)
        Me.ckbNFCe1.TabIndex = 155
        Me.ckbNFCe1.Text = "NFCe"
        Me.ckbNFCe1.UseVisualStyleBackColor = False
        'Label31
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label31.Location = New System.Drawing.Point(227, 35)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(47, 13)
        Me.Label31.TabIndex = 174
        Me.Label31.Text = "Saídas:"
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(273, 14)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 173
        Me.Label7.Text = "Entradas:"
        'dtgIEstadual
        Me.dtgIEstadual.AllowUserToAddRows = False
        Me.dtgIEstadual.AllowUserToDeleteRows = False
        Me.dtgIEstadual.AllowUserToOrderColumns = True
        Me.dtgIEstadual.AllowUserToResizeColumns = False
        Me.dtgIEstadual.AllowUserToResizeRows = False
        Me.dtgIEstadual.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgIEstadual.Location = New System.Drawing.Point(7, 59)
        Me.dtgIEstadual.Name = "dtgIEstadual"
        Me.dtgIEstadual.Size = New System.Drawing.Size(838, 405)
        Me.dtgIEstadual.TabIndex = 170
        'btnExcluirItem
        Me.btnExcluirItem.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnExcluirItem.Image = My.Resources.Resources.DeleteHS
        Me.btnExcluirItem.Location = New System.Drawing.Point(40, 7)
        Me.btnExcluirItem.Name = "btnExcluirItem"
        Me.btnExcluirItem.Size = New System.Drawing.Size(27, 27)
        Me.btnExcluirItem.TabIndex = 172
        Me.btnExcluirItem.UseVisualStyleBackColor = True
        'btnNovoItem
        Me.btnNovoItem.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnNovoItem.Image = My.Resources.Resources.NewDocumentHS
        Me.btnNovoItem.Location = New System.Drawing.Point(7, 7)
        Me.btnNovoItem.Name = "btnNovoItem"
        Me.btnNovoItem.Size = New System.Drawing.Size(27, 27)
        Me.btnNovoItem.TabIndex = 171
        Me.btnNovoItem.UseVisualStyleBackColor = True
        'chkInterSaidas
        Me.chkInterSaidas.BackColor = System.Drawing.Color.LightYellow
        Me.chkInterSaidas.Location = New System.Drawing.Point(209, 33)
        Me.chkInterSaidas.Name = "chkInterSaidas"
        Me.chkInterSaidas.Size = New System.Drawing.Size(61, 17)
        Me.chkInterSaidas.TabIndex = 194
        Me.chkInterSaidas.Text = "InterEst"
        Me.chkInterSaidas.UseVisualStyleBackColor = False
        'TabPage5
        Me.TabPage5.Controls.Add(Me.cmbUF)
        Me.TabPage5.Controls.Add(Me.Label69)
        Me.TabPage5.Controls.Add(Me.dtgAliquotas)
        Me.TabPage5.Controls.Add(Me.Label103)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(851, 501)
        Me.TabPage5.TabIndex = 1
        Me.TabPage5.Text = "Alíquota ICMS Interestaduais"
        Me.TabPage5.UseVisualStyleBackColor = True
        'cmbUF
        Me.cmbUF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUF.FormattingEnabled = True
        Me.cmbUF.Location = New System.Drawing.Point(72, 18)
        Me.cmbUF.Name = "cmbUF"
        Me.cmbUF.Size = New System.Drawing.Size(60, 21)
        Me.cmbUF.TabIndex = 137
        'Label69
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(11, 21)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(60, 13)
        Me.Label69.TabIndex = 136
        Me.Label69.Text = "UF Origem:"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'dtgAliquotas
        Me.dtgAliquotas.AllowUserToAddRows = False
        Me.dtgAliquotas.AllowUserToDeleteRows = False
        Me.dtgAliquotas.AllowUserToOrderColumns = True
        Me.dtgAliquotas.AllowUserToResizeColumns = False
        Me.dtgAliquotas.AllowUserToResizeRows = False
        Me.dtgAliquotas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgAliquotas.Location = New System.Drawing.Point(11, 53)
        Me.dtgAliquotas.Name = "dtgAliquotas"
        Me.dtgAliquotas.Size = New System.Drawing.Size(826, 442)
        Me.dtgAliquotas.TabIndex = 135
        'Label103
        Me.Label103.BackColor = System.Drawing.Color.Gray
        Me.Label103.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.Location = New System.Drawing.Point(138, 19)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(699, 19)
        Me.Label103.TabIndex = 134
        Me.Label103.Text = "Alíquota ICMS Interestaduais"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'TabPage6
        Me.TabPage6.Controls.Add(Me.Label272)
        Me.TabPage6.Controls.Add(Me.Label271)
        Me.TabPage6.Controls.Add(Me.cmbFiltroUFDestino)
        Me.TabPage6.Controls.Add(Me.cmbFiltroUFOrigem)
        Me.TabPage6.Controls.Add(Me.ChkVigenciaConcluidaProtocolo)
        Me.TabPage6.Controls.Add(Me.DataGridView3)
        Me.TabPage6.Controls.Add(Me.Label68)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(851, 501)
        Me.TabPage6.TabIndex = 2
        Me.TabPage6.Text = "Protocolos"
        Me.TabPage6.UseVisualStyleBackColor = True
        'Label272
        Me.Label272.AutoSize = True
        Me.Label272.BackColor = System.Drawing.Color.Gray
        Me.Label272.Location = New System.Drawing.Point(436, 18)
        Me.Label272.Name = "Label272"
        Me.Label272.Size = New System.Drawing.Size(60, 13)
        Me.Label272.TabIndex = 143
        Me.Label272.Text = "UF Destino"
        'Label271
        Me.Label271.AutoSize = True
        Me.Label271.BackColor = System.Drawing.Color.Gray
        Me.Label271.Location = New System.Drawing.Point(315, 17)
        Me.Label271.Name = "Label271"
        Me.Label271.Size = New System.Drawing.Size(57, 13)
        Me.Label271.TabIndex = 142
        Me.Label271.Text = "UF Origem"
        'cmbFiltroUFDestino
        Me.cmbFiltroUFDestino.FormattingEnabled = True
        Me.cmbFiltroUFDestino.Location = New System.Drawing.Point(502, 13)
        Me.cmbFiltroUFDestino.Name = "cmbFiltroUFDestino"
        Me.cmbFiltroUFDestino.Size = New System.Drawing.Size(36, 21)
        Me.cmbFiltroUFDestino.TabIndex = 141
        'cmbFiltroUFOrigem
        Me.cmbFiltroUFOrigem.FormattingEnabled = True
        Me.cmbFiltroUFOrigem.Location = New System.Drawing.Point(384, 13)
        Me.cmbFiltroUFOrigem.Name = "cmbFiltroUFOrigem"
        Me.cmbFiltroUFOrigem.Size = New System.Drawing.Size(36, 21)
        Me.cmbFiltroUFOrigem.TabIndex = 140
        'ChkVigenciaConcluidaProtocolo
        Me.ChkVigenciaConcluidaProtocolo.AutoSize = True
        Me.ChkVigenciaConcluidaProtocolo.BackColor = System.Drawing.Color.Gray
        Me.ChkVigenciaConcluidaProtocolo.Location = New System.Drawing.Point(544, 16)
        Me.ChkVigenciaConcluidaProtocolo.Name = "ChkVigenciaConcluidaProtocolo"
        Me.ChkVigenciaConcluidaProtocolo.Size = New System.Drawing.Size(127, 17)
        Me.ChkVigenciaConcluidaProtocolo.TabIndex = 139
        Me.ChkVigenciaConcluidaProtocolo.Text = "Vigências Concluidas"
        Me.ChkVigenciaConcluidaProtocolo.UseVisualStyleBackColor = False
        'DataGridView3
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        Me.DataGridView3.AllowUserToOrderColumns = True
        Me.DataGridView3.AllowUserToResizeColumns = False
        Me.DataGridView3.AllowUserToResizeRows = False
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Location = New System.Drawing.Point(6, 44)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.Size = New System.Drawing.Size(839, 451)
        Me.DataGridView3.TabIndex = 138
        'Label68
        Me.Label68.BackColor = System.Drawing.Color.Gray
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(6, 15)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(839, 19)
        Me.Label68.TabIndex = 137
        Me.Label68.Text = "                  Protocolos"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'TabPage8
        Me.TabPage8.Controls.Add(Me.Label235)
        Me.TabPage8.Controls.Add(Me.cmbUFImpSN)
        Me.TabPage8.Controls.Add(Me.ckbECFSN)
        Me.TabPage8.Controls.Add(Me.ckbNFCeSN)
        Me.TabPage8.Controls.Add(Me.ckbSATSN)
        Me.TabPage8.Controls.Add(Me.ckbXMLSN)
        Me.TabPage8.Controls.Add(Me.chkSaidasSN)
        Me.TabPage8.Controls.Add(Me.Label234)
        Me.TabPage8.Controls.Add(Me.dtgIEstadual_SN)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(851, 501)
        Me.TabPage8.TabIndex = 3
        Me.TabPage8.Text = "Simples Nacional"
        Me.TabPage8.UseVisualStyleBackColor = True
        'Label235
        Me.Label235.AutoSize = True
        Me.Label235.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label235.Location = New System.Drawing.Point(17, 15)
        Me.Label235.Name = "Label235"
        Me.Label235.Size = New System.Drawing.Size(31, 13)
        Me.Label235.TabIndex = 195
        Me.Label235.Text = "UF :"
        'cmbUFImpSN
        Me.cmbUFImpSN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUFImpSN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUFImpSN.FormattingEnabled = True
        Me.cmbUFImpSN.Location = New System.Drawing.Point(53, 11)
        Me.cmbUFImpSN.Name = "cmbUFImpSN"
        Me.cmbUFImpSN.Size = New System.Drawing.Size(60, 21)
        Me.cmbUFImpSN.TabIndex = 194
        'ckbECFSN
        Me.ckbECFSN.BackColor = System.Drawing.Color.Transparent
        Me.ckbECFSN.Location = New System.Drawing.Point(616, 12)
        Me.ckbECFSN.Name = "ckbECFSN"
        Me.ckbECFSN.Size = New System.Drawing.Size(61, 17)
        Me.ckbECFSN.TabIndex = 193
        Me.ckbECFSN.Text = "ECF"
        Me.ckbECFSN.UseVisualStyleBackColor = False
        'ckbNFCeSN
        Me.ckbNFCeSN.BackColor = System.Drawing.Color.Transparent
        Me.ckbNFCeSN.Location = New System.Drawing.Point(549, 12)
        Me.ckbNFCeSN.Name = "ckbNFCeSN"
        Me.ckbNFCeSN.Size = New System.Drawing.Size(61, 17)
        Me.ckbNFCeSN.TabIndex = 192
        Me.ckbNFCeSN.Text = "NFC-e"
        Me.ckbNFCeSN.UseVisualStyleBackColor = False
        'ckbSATSN
        Me.ckbSATSN.BackColor = System.Drawing.Color.Transparent
        Me.ckbSATSN.Location = New System.Drawing.Point(482, 12)
        Me.ckbSATSN.Name = "ckbSATSN"
        Me.ckbSATSN.Size = New System.Drawing.Size(61, 17)
        Me.ckbSATSN.TabIndex = 191
        Me.ckbSATSN.Text = "SAT"
        Me.ckbSATSN.UseVisualStyleBackColor = False
        'ckbXMLSN
        Me.ckbXMLSN.BackColor = System.Drawing.Color.Transparent
        Me.ckbXMLSN.Location = New System.Drawing.Point(415, 12)
        Me.ckbXMLSN.Name = "ckbXMLSN"
        Me.ckbXMLSN.Size = New System.Drawing.Size(61, 17)
        Me.ckbXMLSN.TabIndex = 190
        Me.ckbXMLSN.Text = "XML"
        Me.ckbXMLSN.UseVisualStyleBackColor = False
        'chkSaidasSN
        Me.chkSaidasSN.BackColor = System.Drawing.Color.Transparent
        Me.chkSaidasSN.Checked = True
        Me.chkSaidasSN.Location = New System.Drawing.Point(342, 12)
        Me.chkSaidasSN.Name = "chkSaidasSN"
        Me.chkSaidasSN.Size = New System.Drawing.Size(67, 17)
        Me.chkSaidasSN.TabIndex = 189
        Me.chkSaidasSN.TabStop = True
        Me.chkSaidasSN.Text = "Saídas"
        Me.chkSaidasSN.UseVisualStyleBackColor = False
        'Label234
        Me.Label234.AutoSize = True
        Me.Label234.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label234.Location = New System.Drawing.Point(289, 14)
        Me.Label234.Name = "Label234"
        Me.Label234.Size = New System.Drawing.Size(47, 13)
        Me.Label234.TabIndex = 188
        Me.Label234.Text = "Saídas:"
        'dtgIEstadual_SN
        Me.dtgIEstadual_SN.AllowUserToAddRows = False
        Me.dtgIEstadual_SN.AllowUserToDeleteRows = False
        Me.dtgIEstadual_SN.AllowUserToOrderColumns = True
        Me.dtgIEstadual_SN.AllowUserToResizeColumns = False
        Me.dtgIEstadual_SN.AllowUserToResizeRows = False
        Me.dtgIEstadual_SN.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgIEstadual_SN.Location = New System.Drawing.Point(7, 40)
        Me.dtgIEstadual_SN.Name = "dtgIEstadual_SN"
        Me.dtgIEstadual_SN.Size = New System.Drawing.Size(838, 455)
        Me.dtgIEstadual_SN.TabIndex = 187
        'tabEAN
        Me.tabEAN.Controls.Add(Me.txtFase)
        Me.tabEAN.Controls.Add(Me.Label228)
        Me.tabEAN.Controls.Add(Me.Label227)
        Me.tabEAN.Controls.Add(Me.Label66)
        Me.tabEAN.Controls.Add(Me.txtLogEntrega)
        Me.tabEAN.Controls.Add(Me.dtgEAN)
        Me.tabEAN.Controls.Add(Me.btnExcluirEAN)
        Me.tabEAN.Controls.Add(Me.btnNovoEAN)
        Me.tabEAN.Location = New System.Drawing.Point(4, 22)
        Me.tabEAN.Name = "tabEAN"
        Me.tabEAN.Size = New System.Drawing.Size(876, 561)
        Me.tabEAN.TabIndex = 3
        Me.tabEAN.Text = "EAN (Codigo de Barra) Relacionados"
        Me.tabEAN.UseVisualStyleBackColor = True
        'txtFase
        Me.txtFase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFase.Location = New System.Drawing.Point(9, 391)
        Me.txtFase.MaxLength = 29
        Me.txtFase.Multiline = True
        Me.txtFase.Name = "txtFase"
        Me.txtFase.ReadOnly = True
        Me.txtFase.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtFase.Size = New System.Drawing.Size(354, 141)
        Me.txtFase.TabIndex = 136
        'Label228
        Me.Label228.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label228.Location = New System.Drawing.Point(6, 356)
        Me.Label228.Name = "Label228"
        Me.Label228.Size = New System.Drawing.Size(357, 34)
        Me.Label228.TabIndex = 135
        Me.Label228.Text = "Como este Produto será Pesquisado nas Importações de Saidas para o SPED:"
        Me.Label228.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label227
        Me.Label227.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label227.Location = New System.Drawing.Point(72, 4)
        Me.Label227.Name = "Label227"
        Me.Label227.Size = New System.Drawing.Size(291, 34)
        Me.Label227.TabIndex = 134
        Me.Label227.Text = "Informe Também Codigos de Venda Não Númericos encontrados na ECF/SAT/NFC-e"
        Me.Label227.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label66
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(380, 10)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(234, 13)
        Me.Label66.TabIndex = 133
        Me.Label66.Text = "LOG das Entregas de Revisão da Matriz"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtLogEntrega
        Me.txtLogEntrega.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLogEntrega.Location = New System.Drawing.Point(376, 26)
        Me.txtLogEntrega.MaxLength = 6500
        Me.txtLogEntrega.Multiline = True
        Me.txtLogEntrega.Name = "txtLogEntrega"
        Me.txtLogEntrega.Size = New System.Drawing.Size(492, 506)
        Me.txtLogEntrega.TabIndex = 132
        'dtgEAN
        Me.dtgEAN.AllowUserToAddRows = False
        Me.dtgEAN.AllowUserToDeleteRows = False
        Me.dtgEAN.AllowUserToOrderColumns = True
        Me.dtgEAN.AllowUserToResizeColumns = False
        Me.dtgEAN.AllowUserToResizeRows = False
        Me.dtgEAN.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgEAN.Location = New System.Drawing.Point(72, 41)
        Me.dtgEAN.Name = "dtgEAN"
        Me.dtgEAN.Size = New System.Drawing.Size(291, 306)
        Me.dtgEAN.TabIndex = 94
        'btnExcluirEAN
        Me.btnExcluirEAN.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnExcluirEAN.Image = My.Resources.Resources.DeleteHS
        Me.btnExcluirEAN.Location = New System.Drawing.Point(39, 3)
        Me.btnExcluirEAN.Name = "btnExcluirEAN"
        Me.btnExcluirEAN.Size = New System.Drawing.Size(27, 27)
        Me.btnExcluirEAN.TabIndex = 131
        Me.btnExcluirEAN.UseVisualStyleBackColor = True
        'btnNovoEAN
        Me.btnNovoEAN.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnNovoEAN.Image = My.Resources.Resources.NewDocumentHS
        Me.btnNovoEAN.Location = New System.Drawing.Point(6, 3)
        Me.btnNovoEAN.Name = "btnNovoEAN"
        Me.btnNovoEAN.Size = New System.Drawing.Size(27, 27)
        Me.btnNovoEAN.TabIndex = 130
        Me.btnNovoEAN.UseVisualStyleBackColor = True
        'tabProdutoEmitente
        Me.tabProdutoEmitente.Controls.Add(Me.btnImpPVA)
        Me.tabProdutoEmitente.Controls.Add(Me.DataGridView2)
        Me.tabProdutoEmitente.Controls.Add(Me.Label63)
        Me.tabProdutoEmitente.Controls.Add(Me.Label62)
        Me.tabProdutoEmitente.Controls.Add(Me.GroupBox24)
        Me.tabProdutoEmitente.Controls.Add(Me.DataGridView1)
        Me.tabProdutoEmitente.Controls.Add(Me.btnExcluirProdutoEmitente)
        Me.tabProdutoEmitente.Controls.Add(Me.btnRefreshProdutoEmitente)
        Me.tabProdutoEmitente.Controls.Add(Me.btnSalvarProdutoEmitente)
        Me.tabProdutoEmitente.Controls.Add(Me.btnNovoProdutoEmitente)
        Me.tabProdutoEmitente.Location = New System.Drawing.Point(4, 22)
        Me.tabProdutoEmitente.Name = "tabProdutoEmitente"
        Me.tabProdutoEmitente.Size = New System.Drawing.Size(876, 561)
        Me.tabProdutoEmitente.TabIndex = 4
        Me.tabProdutoEmitente.Text = "Produto Emitente"
        Me.tabProdutoEmitente.UseVisualStyleBackColor = True
        'btnImpPVA
        Me.btnImpPVA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImpPVA.Location = New System.Drawing.Point(135, 4)
        Me.btnImpPVA.Name = "btnImpPVA"
        Me.btnImpPVA.Size = New System.Drawing.Size(77, 23)
        Me.btnImpPVA.TabIndex = 184
        Me.btnImpPVA.Text = "Imp. PVA"
        Me.btnImpPVA.UseVisualStyleBackColor = True
        'DataGridView2
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToOrderColumns = True
        Me.DataGridView2.AllowUserToResizeColumns = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(1, 387)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.Size = New System.Drawing.Size(867, 152)
        Me.DataGridView2.TabIndex = 182
        'Label63
        Me.Label63.BackColor = System.Drawing.Color.Gray
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(1, 363)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(867, 21)
        Me.Label63.TabIndex = 181
        Me.Label63.Text = "LOG das Versões Anteriores de Relacionamento Deste Produto"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label62
        Me.Label62.BackColor = System.Drawing.Color.Gray
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(235, 6)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(633, 24)
        Me.Label62.TabIndex = 180
        Me.Label62.Text = "Relacionamentos Existentes"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'GroupBox24
        Me.GroupBox24.Controls.Add(Me.chkProdutoEmitenteDesativado)
        Me.GroupBox24.Controls.Add(Me.txtCnpjCpf)
        Me.GroupBox24.Controls.Add(Me.Label51)
        Me.GroupBox24.Controls.Add(Me.lblCOD_PART)
        Me.GroupBox24.Controls.Add(Me.Panel1)
        Me.GroupBox24.Controls.Add(Me.Label61)
        Me.GroupBox24.Controls.Add(Me.lnkCadParticipante)
        Me.GroupBox24.Controls.Add(Me.txtUsoNFEntrada)
        Me.GroupBox24.Controls.Add(Me.txtProdutoEmitente)
        Me.GroupBox24.Controls.Add(Me.Label52)
        Me.GroupBox24.Controls.Add(Me.Label54)
        Me.GroupBox24.Controls.Add(Me.txtUnidadeCompra)
        Me.GroupBox24.Controls.Add(Me.txtFatorConvEstoque)
        Me.GroupBox24.Controls.Add(Me.Label53)
        Me.GroupBox24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox24.Location = New System.Drawing.Point(6, 218)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(862, 142)
        Me.GroupBox24.TabIndex = 179
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "Dados Para Inclusão:"
        'chkProdutoEmitenteDesativado
        Me.chkProdutoEmitenteDesativado.AutoSize = True
        Me.chkProdutoEmitenteDesativado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkProdutoEmitenteDesativado.Location = New System.Drawing.Point(214, 120)
        Me.chkProdutoEmitenteDesativado.Name = "chkProdutoEmitenteDesativado"
        Me.chkProdutoEmitenteDesativado.Size = New System.Drawing.Size(95, 17)
        Me.chkProdutoEmitenteDesativado.TabIndex = 177
        Me.chkProdutoEmitenteDesativado.Text = "DESATIVADO"
        Me.chkProdutoEmitenteDesativado.UseVisualStyleBackColor = True
        'txtCnpjCpf
        Me.txtCnpjCpf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCnpjCpf.Location = New System.Drawing.Point(120, 19)
        Me.txtCnpjCpf.MaxLength = 14
        Me.txtCnpjCpf.Name = "txtCnpjCpf"
        Me.txtCnpjCpf.Size = New System.Drawing.Size(109, 20)
        Me.txtCnpjCpf.TabIndex = 164
        'Label51
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(11, 22)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(106, 13)
        Me.Label51.TabIndex = 165
        Me.Label51.Text = "CNPJ/CPF Emitente:"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lblCOD_PART
        Me.lblCOD_PART.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOD_PART.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.lblCOD_PART.Location = New System.Drawing.Point(292, 22)
        Me.lblCOD_PART.Name = "lblCOD_PART"
        Me.lblCOD_PART.Size = New System.Drawing.Size(317, 17)
        Me.lblCOD_PART.TabIndex = 166
        Me.lblCOD_PART.Text = "lblCOD_PART"
        'Panel1
        Me.Panel1.Controls.Add(Me.Label233)
        Me.Panel1.Controls.Add(Me.Label55)
        Me.Panel1.Controls.Add(Me.Label56)
        Me.Panel1.Controls.Add(Me.Label57)
        Me.Panel1.Controls.Add(Me.Label58)
        Me.Panel1.Controls.Add(Me.Label59)
        Me.Panel1.Controls.Add(Me.Label60)
        Me.Panel1.Location = New System.Drawing.Point(315, 42)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(310, 94)
        Me.Panel1.TabIndex = 174
        'Label233
        Me.Label233.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label233.Location = New System.Drawing.Point(170, 49)
        Me.Label233.Name = "Label233"
        Me.Label233.Size = New System.Drawing.Size(122, 35)
        Me.Label233.TabIndex = 168
        Me.Label233.Text = "7-Uso e Consumo s/ Cred. PIS/Cofins"
        'Label55
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(170, 32)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(107, 13)
        Me.Label55.TabIndex = 166
        Me.Label55.Text = "6-Formulação Dir."
        'Label56
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(3, 12)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(69, 13)
        Me.Label56.TabIndex = 156
        Me.Label56.Text = "1-Revenda"
        'Label57
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(170, 15)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(55, 13)
        Me.Label57.TabIndex = 164
        Me.Label57.Text = "5-Outros"
        'Label58
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(3, 30)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(116, 13)
        Me.Label58.TabIndex = 160
        Me.Label58.Text = "2-Industrial/Insumo"
        'Label59
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(3, 71)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(47, 13)
        Me.Label59.TabIndex = 163
        Me.Label59.Text = "4-Ativo"
        'Label60
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(3, 49)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(161, 13)
        Me.Label60.TabIndex = 162
        Me.Label60.Text = "3-Uso e Consumo/Despesa"
        'Label61
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(184, 97)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(102, 13)
        Me.Label61.TabIndex = 176
        Me.Label61.Text = "Aplicação Uso Item:"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lnkCadParticipante
        Me.lnkCadParticipante.AutoSize = True
        Me.lnkCadParticipante.BackColor = System.Drawing.Color.Transparent
        Me.lnkCadParticipante.Location = New System.Drawing.Point(235, 22)
        Me.lnkCadParticipante.Name = "lnkCadParticipante"
        Me.lnkCadParticipante.Size = New System.Drawing.Size(51, 13)
        Me.lnkCadParticipante.TabIndex = 167
        Me.lnkCadParticipante.TabStop = True
        Me.lnkCadParticipante.Text = "(Atalho)"
        Me.lnkCadParticipante.TextAlign = System.Drawing.ContentAlignment.TopRight
        'txtUsoNFEntrada
        Me.txtUsoNFEntrada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUsoNFEntrada.Location = New System.Drawing.Point(292, 94)
        Me.txtUsoNFEntrada.MaxLength = 1
        Me.txtUsoNFEntrada.Name = "txtUsoNFEntrada"
        Me.txtUsoNFEntrada.Size = New System.Drawing.Size(15, 20)
        Me.txtUsoNFEntrada.TabIndex = 175
        'txtProdutoEmitente
        Me.txtProdutoEmitente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProdutoEmitente.Location = New System.Drawing.Point(120, 44)
        Me.txtProdutoEmitente.MaxLength = 25
        Me.txtProdutoEmitente.Name = "txtProdutoEmitente"
        Me.txtProdutoEmitente.Size = New System.Drawing.Size(160, 20)
        Me.txtProdutoEmitente.TabIndex = 168
        'Label52
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(11, 47)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(106, 13)
        Me.Label52.TabIndex = 169
        Me.Label52.Text = "Produto do Emitente:"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label54
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(11, 72)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(107, 13)
        Me.Label54.TabIndex = 173
        Me.Label54.Text = "Fator Conv. Estoque:"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'txtUnidadeCompra
        Me.txtUnidadeCompra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnidadeCompra.Location = New System.Drawing.Point(120, 94)
        Me.txtUnidadeCompra.MaxLength = 6
        Me.txtUnidadeCompra.Name = "txtUnidadeCompra"
        Me.txtUnidadeCompra.Size = New System.Drawing.Size(57, 20)
        Me.txtUnidadeCompra.TabIndex = 170
        'txtFatorConvEstoque
        Me.txtFatorConvEstoque.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFatorConvEstoque.Location = New System.Drawing.Point(120, 69)
        Me.txtFatorConvEstoque.MaxLength = 10
        Me.txtFatorConvEstoque.Name = "txtFatorConvEstoque"
        Me.txtFatorConvEstoque.Size = New System.Drawing.Size(89, 20)
        Me.txtFatorConvEstoque.TabIndex = 172
        'Label53
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(15, 97)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(104, 13)
        Me.Label53.TabIndex = 171
        Me.Label53.Text = "Unidade de Compra:"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'DataGridView1
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.ContextMenuStrip = Me.mnuPopup
        Me.DataGridView1.Location = New System.Drawing.Point(3, 33)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(865, 179)
        Me.DataGridView1.TabIndex = 95
        'mnuPopup
        Me.mnuPopup.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEntrarDados})
        Me.mnuPopup.Name = "mnuPopup"
        Me.mnuPopup.Size = New System.Drawing.Size(218, 26)
        'mnuEntrarDados
        Me.mnuEntrarDados.Name = "mnuEntrarDados"
        Me.mnuEntrarDados.Size = New System.Drawing.Size(217, 22)
        Me.mnuEntrarDados.Text = "Nova ""Aplicação Uso Item"""
        'btnExcluirProdutoEmitente
        Me.btnExcluirProdutoEmitente.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnExcluirProdutoEmitente.Image = My.Resources.Resources.DeleteHS
        Me.btnExcluirProdutoEmitente.Location = New System.Drawing.Point(94, 3)
        Me.btnExcluirProdutoEmitente.Name = "btnExcluirProdutoEmitente"
        Me.btnExcluirProdutoEmitente.Size = New System.Drawing.Size(27, 27)
        Me.btnExcluirProdutoEmitente.TabIndex = 183
        Me.btnExcluirProdutoEmitente.UseVisualStyleBackColor = True
        'btnRefreshProdutoEmitente
        Me.btnRefreshProdutoEmitente.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRefreshProdutoEmitente.Image = My.Resources.Resources.RefreshDocViewHS
        Me.btnRefreshProdutoEmitente.Location = New System.Drawing.Point(3, 3)
        Me.btnRefreshProdutoEmitente.Name = "btnRefreshProdutoEmitente"
        Me.btnRefreshProdutoEmitente.Size = New System.Drawing.Size(27, 27)
        Me.btnRefreshProdutoEmitente.TabIndex = 178
        Me.btnRefreshProdutoEmitente.UseVisualStyleBackColor = True
        'btnSalvarProdutoEmitente
        Me.btnSalvarProdutoEmitente.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSalvarProdutoEmitente.Image = My.Resources.Resources.saveHS
        Me.btnSalvarProdutoEmitente.Location = New System.Drawing.Point(63, 3)
        Me.btnSalvarProdutoEmitente.Name = "btnSalvarProdutoEmitente"
        Me.btnSalvarProdutoEmitente.Size = New System.Drawing.Size(27, 27)
        Me.btnSalvarProdutoEmitente.TabIndex = 177
        Me.btnSalvarProdutoEmitente.UseVisualStyleBackColor = True
        'btnNovoProdutoEmitente
        Me.btnNovoProdutoEmitente.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnNovoProdutoEmitente.Image = My.Resources.Resources.NewDocumentHS
        Me.btnNovoProdutoEmitente.Location = New System.Drawing.Point(33, 3)
        Me.btnNovoProdutoEmitente.Name = "btnNovoProdutoEmitente"
    End Sub
End Class

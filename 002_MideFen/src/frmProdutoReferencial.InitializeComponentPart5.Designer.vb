Partial Class frmProdutoReferencial
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()

        Me.chkInter.UseVisualStyleBackColor = False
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
        '
        'chkIndustria1
        '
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
        '
        'chkSaidas1
        '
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
        '
        'chkAtacado1
        '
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
        '
        'chkVarejo1
        '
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
        '
        'ckbECF1
        '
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
        '
        'chkInter1
        '
        Me.chkInter1.BackColor = System.Drawing.Color.LightYellow
        Me.chkInter1.Checked = True
        Me.chkInter1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInter1.Location = New System.Drawing.Point(10, 21)
        Me.chkInter1.Name = "chkInter1"
        Me.chkInter1.Size = New System.Drawing.Size(62, 17)
        Me.chkInter1.TabIndex = 145
        Me.chkInter1.Text = "InterEst"
        Me.chkInter1.UseVisualStyleBackColor = False
        '
        'ckbXML1
        '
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
        '
        'ckbSAT1
        '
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
        '
        'ckbNFCe1
        '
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
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label31.Location = New System.Drawing.Point(286, 36)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(47, 13)
        Me.Label31.TabIndex = 174
        Me.Label31.Text = "Saídas:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(273, 14)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 173
        Me.Label7.Text = "Entradas:"
        '
        'dtgIEstadual
        '
        Me.dtgIEstadual.AllowUserToAddRows = False
        Me.dtgIEstadual.AllowUserToDeleteRows = False
        Me.dtgIEstadual.AllowUserToOrderColumns = True
        Me.dtgIEstadual.AllowUserToResizeColumns = False
        Me.dtgIEstadual.AllowUserToResizeRows = False
        Me.dtgIEstadual.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgIEstadual.Location = New System.Drawing.Point(7, 59)
        Me.dtgIEstadual.Name = "dtgIEstadual"
        Me.dtgIEstadual.Size = New System.Drawing.Size(693, 405)
        Me.dtgIEstadual.TabIndex = 170
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.cmbUF)
        Me.TabPage7.Controls.Add(Me.Label69)
        Me.TabPage7.Controls.Add(Me.dtgAliquotas)
        Me.TabPage7.Controls.Add(Me.Label103)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(682, 519)
        Me.TabPage7.TabIndex = 1
        Me.TabPage7.Text = "Alíquota ICMS Interestaduais"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'cmbUF
        '
        Me.cmbUF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUF.FormattingEnabled = True
        Me.cmbUF.Location = New System.Drawing.Point(72, 18)
        Me.cmbUF.Name = "cmbUF"
        Me.cmbUF.Size = New System.Drawing.Size(60, 21)
        Me.cmbUF.TabIndex = 137
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(11, 21)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(60, 13)
        Me.Label69.TabIndex = 136
        Me.Label69.Text = "UF Origem:"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtgAliquotas
        '
        Me.dtgAliquotas.AllowUserToAddRows = False
        Me.dtgAliquotas.AllowUserToDeleteRows = False
        Me.dtgAliquotas.AllowUserToOrderColumns = True
        Me.dtgAliquotas.AllowUserToResizeColumns = False
        Me.dtgAliquotas.AllowUserToResizeRows = False
        Me.dtgAliquotas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgAliquotas.Location = New System.Drawing.Point(11, 53)
        Me.dtgAliquotas.Name = "dtgAliquotas"
        Me.dtgAliquotas.Size = New System.Drawing.Size(658, 442)
        Me.dtgAliquotas.TabIndex = 135
        '
        'Label103
        '
        Me.Label103.BackColor = System.Drawing.Color.Gray
        Me.Label103.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.Location = New System.Drawing.Point(138, 19)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(531, 19)
        Me.Label103.TabIndex = 134
        Me.Label103.Text = "Alíquota ICMS Interestaduais"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.Label272)
        Me.TabPage8.Controls.Add(Me.Label271)
        Me.TabPage8.Controls.Add(Me.cmbFiltroUFDestino)
        Me.TabPage8.Controls.Add(Me.cmbFiltroUFOrigem)
        Me.TabPage8.Controls.Add(Me.ChkVigenciaConcluidaProtocolo)
        Me.TabPage8.Controls.Add(Me.DataGridView3)
        Me.TabPage8.Controls.Add(Me.Label68)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(682, 519)
        Me.TabPage8.TabIndex = 2
        Me.TabPage8.Text = "Protocolos"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        Me.DataGridView3.AllowUserToOrderColumns = True
        Me.DataGridView3.AllowUserToResizeColumns = False
        Me.DataGridView3.AllowUserToResizeRows = False
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Location = New System.Drawing.Point(6, 44)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.Size = New System.Drawing.Size(670, 451)
        Me.DataGridView3.TabIndex = 138
        '
        'Label68
        '
        Me.Label68.BackColor = System.Drawing.Color.Gray
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(6, 15)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(670, 19)
        Me.Label68.TabIndex = 137
        Me.Label68.Text = "Protocolos                                                                                     "
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DataGridView4
        '
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView4.Location = New System.Drawing.Point(120, 195)
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.Size = New System.Drawing.Size(240, 150)
        Me.DataGridView4.TabIndex = 104
        Me.DataGridView4.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(0, 610)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(261, 15)
        Me.ProgressBar1.TabIndex = 105
        '
        'Label272
        '
        Me.Label272.AutoSize = True
        Me.Label272.BackColor = System.Drawing.Color.Gray
        Me.Label272.Location = New System.Drawing.Point(433, 19)
        Me.Label272.Name = "Label272"
        Me.Label272.Size = New System.Drawing.Size(60, 13)
        Me.Label272.TabIndex = 148
        Me.Label272.Text = "UF Destino"
        '
        'Label271
        '
        Me.Label271.AutoSize = True
        Me.Label271.BackColor = System.Drawing.Color.Gray
        Me.Label271.Location = New System.Drawing.Point(312, 18)
        Me.Label271.Name = "Label271"
        Me.Label271.Size = New System.Drawing.Size(57, 13)
        Me.Label271.TabIndex = 147
        Me.Label271.Text = "UF Origem"
        '
        'cmbFiltroUFDestino
        '
        Me.cmbFiltroUFDestino.FormattingEnabled = True
        Me.cmbFiltroUFDestino.Location = New System.Drawing.Point(499, 14)
        Me.cmbFiltroUFDestino.Name = "cmbFiltroUFDestino"
        Me.cmbFiltroUFDestino.Size = New System.Drawing.Size(36, 21)
        Me.cmbFiltroUFDestino.TabIndex = 146
        '
        'cmbFiltroUFOrigem
        '
        Me.cmbFiltroUFOrigem.FormattingEnabled = True
        Me.cmbFiltroUFOrigem.Location = New System.Drawing.Point(381, 14)
        Me.cmbFiltroUFOrigem.Name = "cmbFiltroUFOrigem"
        Me.cmbFiltroUFOrigem.Size = New System.Drawing.Size(36, 21)
        Me.cmbFiltroUFOrigem.TabIndex = 145
        '
        'ChkVigenciaConcluidaProtocolo
        '
        Me.ChkVigenciaConcluidaProtocolo.AutoSize = True
        Me.ChkVigenciaConcluidaProtocolo.BackColor = System.Drawing.Color.Gray
        Me.ChkVigenciaConcluidaProtocolo.Location = New System.Drawing.Point(541, 17)
        Me.ChkVigenciaConcluidaProtocolo.Name = "ChkVigenciaConcluidaProtocolo"
        Me.ChkVigenciaConcluidaProtocolo.Size = New System.Drawing.Size(127, 17)
        Me.ChkVigenciaConcluidaProtocolo.TabIndex = 144
        Me.ChkVigenciaConcluidaProtocolo.Text = "Vigências Concluidas"
        Me.ChkVigenciaConcluidaProtocolo.UseVisualStyleBackColor = False
        '
        'frmProdutoReferencial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1222, 630)
        Me.ControlBox = False
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.DataGridView4)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.tooltrip)
        Me.Controls.Add(Me.DataGridView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProdutoReferencial"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Pesquisar Referencial"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tooltrip.ResumeLayout(False)
        Me.tooltrip.PerformLayout()
        Me.TabReg.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GpPautaFederal.ResumeLayout(False)
        Me.GpPautaFederal.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GpCofinsPres1.ResumeLayout(False)
        Me.GpCofinsPres1.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GpPisPres1.ResumeLayout(False)
        Me.GpPisPres1.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox71.ResumeLayout(False)
        Me.GroupBox71.PerformLayout()
        Me.GroupBox65.ResumeLayout(False)
        Me.GroupBox65.PerformLayout()
        Me.GpCOFINSPres2.ResumeLayout(False)
        Me.GpCOFINSPres2.PerformLayout()
        Me.GroupBox69.ResumeLayout(False)
        Me.GroupBox69.PerformLayout()
        Me.GroupBox58.ResumeLayout(False)
        Me.GroupBox58.PerformLayout()
        Me.GpPisPres2.ResumeLayout(False)
        Me.GpPisPres2.PerformLayout()
        Me.GroupBox64.ResumeLayout(False)
        Me.GroupBox64.PerformLayout()
        Me.GroupBox57.ResumeLayout(False)
        Me.GroupBox57.PerformLayout()
        Me.GroupBox55.ResumeLayout(False)
        Me.GroupBox55.PerformLayout()
        Me.GroupBox56.ResumeLayout(False)
        Me.GroupBox56.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox73.ResumeLayout(False)
        Me.GroupBox73.PerformLayout()
        Me.GroupBox74.ResumeLayout(False)
        Me.GroupBox74.PerformLayout()
        Me.GpCOFINSPres3.ResumeLayout(False)
        Me.GpCOFINSPres3.PerformLayout()
        Me.GroupBox76.ResumeLayout(False)
        Me.GroupBox76.PerformLayout()
        Me.GroupBox77.ResumeLayout(False)
        Me.GroupBox77.PerformLayout()
        Me.GpPisPres3.ResumeLayout(False)
        Me.GpPisPres3.PerformLayout()
        Me.GroupBox79.ResumeLayout(False)
        Me.GroupBox79.PerformLayout()
        Me.GroupBox80.ResumeLayout(False)
        Me.GroupBox80.PerformLayout()
        Me.GroupBox81.ResumeLayout(False)
        Me.GroupBox81.PerformLayout()
        Me.GroupBox82.ResumeLayout(False)
        Me.GroupBox82.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        CType(Me.dtgIEstadual, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        CType(Me.dtgAliquotas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

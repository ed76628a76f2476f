Partial Class frmProduto
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart11()
        Me.GroupBox66.Controls.Add(Me.Label203)
        Me.GroupBox66.Controls.Add(Me.TextBox96)
        Me.GroupBox66.Controls.Add(Me.TextBox97)
        Me.GroupBox66.Controls.Add(Me.TextBox98)
        Me.GroupBox66.Location = New System.Drawing.Point(339, 60)
        Me.GroupBox66.Name = "GroupBox66"
        Me.GroupBox66.Size = New System.Drawing.Size(191, 65)
        Me.GroupBox66.TabIndex = 96
        Me.GroupBox66.TabStop = False
        Me.GroupBox66.Text = "Regime Cumulativo"
        '
        'Label201
        '
        Me.Label201.AutoSize = True
        Me.Label201.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label201.Location = New System.Drawing.Point(60, 21)
        Me.Label201.Name = "Label201"
        Me.Label201.Size = New System.Drawing.Size(34, 13)
        Me.Label201.TabIndex = 96
        Me.Label201.Text = "Valor:"
        Me.Label201.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label202
        '
        Me.Label202.AutoSize = True
        Me.Label202.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label202.Location = New System.Drawing.Point(125, 20)
        Me.Label202.Name = "Label202"
        Me.Label202.Size = New System.Drawing.Size(65, 13)
        Me.Label202.TabIndex = 93
        Me.Label202.Text = "Monofásico:"
        Me.Label202.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label203
        '
        Me.Label203.AutoSize = True
        Me.Label203.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label203.Location = New System.Drawing.Point(6, 20)
        Me.Label203.Name = "Label203"
        Me.Label203.Size = New System.Drawing.Size(50, 13)
        Me.Label203.TabIndex = 92
        Me.Label203.Text = "Alíquota:"
        Me.Label203.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox96
        '
        Me.TextBox96.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox96.Location = New System.Drawing.Point(125, 36)
        Me.TextBox96.MaxLength = 0
        Me.TextBox96.Name = "TextBox96"
        Me.TextBox96.Size = New System.Drawing.Size(60, 20)
        Me.TextBox96.TabIndex = 84
        Me.TextBox96.Text = "99,99"
        Me.TextBox96.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox97
        '
        Me.TextBox97.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox97.Location = New System.Drawing.Point(6, 36)
        Me.TextBox97.MaxLength = 0
        Me.TextBox97.Name = "TextBox97"
        Me.TextBox97.Size = New System.Drawing.Size(47, 20)
        Me.TextBox97.TabIndex = 83
        Me.TextBox97.Text = "99,99"
        Me.TextBox97.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox98
        '
        Me.TextBox98.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox98.Location = New System.Drawing.Point(59, 37)
        Me.TextBox98.MaxLength = 0
        Me.TextBox98.Name = "TextBox98"
        Me.TextBox98.Size = New System.Drawing.Size(60, 20)
        Me.TextBox98.TabIndex = 82
        Me.TextBox98.Text = "99,9999"
        Me.TextBox98.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox99
        '
        Me.TextBox99.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox99.Location = New System.Drawing.Point(410, 139)
        Me.TextBox99.MaxLength = 30
        Me.TextBox99.Name = "TextBox99"
        Me.TextBox99.Size = New System.Drawing.Size(192, 20)
        Me.TextBox99.TabIndex = 95
        Me.TextBox99.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCZ"
        '
        'Label204
        '
        Me.Label204.AutoSize = True
        Me.Label204.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label204.Location = New System.Drawing.Point(407, 123)
        Me.Label204.Name = "Label204"
        Me.Label204.Size = New System.Drawing.Size(66, 13)
        Me.Label204.TabIndex = 94
        Me.Label204.Text = "Lei COFINS:"
        Me.Label204.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox67
        '
        Me.GroupBox67.Controls.Add(Me.Label205)
        Me.GroupBox67.Controls.Add(Me.Label206)
        Me.GroupBox67.Controls.Add(Me.TextBox100)
        Me.GroupBox67.Controls.Add(Me.Label207)
        Me.GroupBox67.Controls.Add(Me.Label208)
        Me.GroupBox67.Controls.Add(Me.TextBox101)
        Me.GroupBox67.Controls.Add(Me.TextBox102)
        Me.GroupBox67.Controls.Add(Me.TextBox103)
        Me.GroupBox67.Location = New System.Drawing.Point(9, 56)
        Me.GroupBox67.Name = "GroupBox67"
        Me.GroupBox67.Size = New System.Drawing.Size(321, 65)
        Me.GroupBox67.TabIndex = 90
        Me.GroupBox67.TabStop = False
        Me.GroupBox67.Text = "Regime Não Cumulativo"
        '
        'Label205
        '
        Me.Label205.AutoSize = True
        Me.Label205.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label205.Location = New System.Drawing.Point(14, 42)
        Me.Label205.Name = "Label205"
        Me.Label205.Size = New System.Drawing.Size(97, 13)
        Me.Label205.TabIndex = 100
        Me.Label205.Text = "Alíquota de Saída:"
        Me.Label205.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label206
        '
        Me.Label206.AutoSize = True
        Me.Label206.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label206.Location = New System.Drawing.Point(217, 16)
        Me.Label206.Name = "Label206"
        Me.Label206.Size = New System.Drawing.Size(34, 13)
        Me.Label206.TabIndex = 96
        Me.Label206.Text = "Valor:"
        Me.Label206.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox100
        '
        Me.TextBox100.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox100.Location = New System.Drawing.Point(116, 39)
        Me.TextBox100.MaxLength = 0
        Me.TextBox100.Name = "TextBox100"
        Me.TextBox100.Size = New System.Drawing.Size(47, 20)
        Me.TextBox100.TabIndex = 99
        Me.TextBox100.Text = "99,99"
        Me.TextBox100.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label207
        '
        Me.Label207.AutoSize = True
        Me.Label207.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label207.Location = New System.Drawing.Point(186, 39)
        Me.Label207.Name = "Label207"
        Me.Label207.Size = New System.Drawing.Size(65, 13)
        Me.Label207.TabIndex = 93
        Me.Label207.Text = "Monofásico:"
        Me.Label207.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label208
        '
        Me.Label208.AutoSize = True
        Me.Label208.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label208.Location = New System.Drawing.Point(7, 20)
        Me.Label208.Name = "Label208"
        Me.Label208.Size = New System.Drawing.Size(105, 13)
        Me.Label208.TabIndex = 92
        Me.Label208.Text = "Alíquota de Entrada:"
        Me.Label208.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox101
        '
        Me.TextBox101.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox101.Location = New System.Drawing.Point(252, 36)
        Me.TextBox101.MaxLength = 0
        Me.TextBox101.Name = "TextBox101"
        Me.TextBox101.Size = New System.Drawing.Size(60, 20)
        Me.TextBox101.TabIndex = 84
        Me.TextBox101.Text = "99,99"
        Me.TextBox101.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox102
        '
        Me.TextBox102.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox102.Location = New System.Drawing.Point(116, 18)
        Me.TextBox102.MaxLength = 0
        Me.TextBox102.Name = "TextBox102"
        Me.TextBox102.Size = New System.Drawing.Size(47, 20)
        Me.TextBox102.TabIndex = 83
        Me.TextBox102.Text = "99,99"
        Me.TextBox102.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox103
        '
        Me.TextBox103.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox103.Location = New System.Drawing.Point(252, 13)
        Me.TextBox103.MaxLength = 0
        Me.TextBox103.Name = "TextBox103"
        Me.TextBox103.Size = New System.Drawing.Size(60, 20)
        Me.TextBox103.TabIndex = 82
        Me.TextBox103.Text = "99,9999"
        Me.TextBox103.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ComboBox27
        '
        Me.ComboBox27.FormattingEnabled = True
        Me.ComboBox27.Location = New System.Drawing.Point(52, 12)
        Me.ComboBox27.Name = "ComboBox27"
        Me.ComboBox27.Size = New System.Drawing.Size(93, 21)
        Me.ComboBox27.TabIndex = 100
        '
        'MaskedTextBox6
        '
        Me.MaskedTextBox6.Location = New System.Drawing.Point(183, 13)
        Me.MaskedTextBox6.Mask = "00/00/0000"
        Me.MaskedTextBox6.Name = "MaskedTextBox6"
        Me.MaskedTextBox6.Size = New System.Drawing.Size(70, 20)
        Me.MaskedTextBox6.TabIndex = 101
        Me.MaskedTextBox6.ValidatingType = GetType(Date)
        '
        'Label221
        '
        Me.Label221.AutoSize = True
        Me.Label221.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label221.Location = New System.Drawing.Point(16, 16)
        Me.Label221.Name = "Label221"
        Me.Label221.Size = New System.Drawing.Size(35, 13)
        Me.Label221.TabIndex = 84
        Me.Label221.Text = "Inicio:"
        Me.Label221.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label222
        '
        Me.Label222.AutoSize = True
        Me.Label222.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label222.Location = New System.Drawing.Point(16, 39)
        Me.Label222.Name = "Label222"
        Me.Label222.Size = New System.Drawing.Size(148, 13)
        Me.Label222.TabIndex = 95
        Me.Label222.Text = "Unidade PIS/COFINS em R$:"
        Me.Label222.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label223
        '
        Me.Label223.AutoSize = True
        Me.Label223.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label223.Location = New System.Drawing.Point(145, 16)
        Me.Label223.Name = "Label223"
        Me.Label223.Size = New System.Drawing.Size(32, 13)
        Me.Label223.TabIndex = 81
        Me.Label223.Text = "Final:"
        Me.Label223.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox114
        '
        Me.TextBox114.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox114.Location = New System.Drawing.Point(169, 36)
        Me.TextBox114.MaxLength = 0
        Me.TextBox114.Name = "TextBox114"
        Me.TextBox114.Size = New System.Drawing.Size(82, 20)
        Me.TextBox114.TabIndex = 94
        Me.TextBox114.Text = "AAAAAA"
        Me.TextBox114.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label224
        '
        Me.Label224.AutoSize = True
        Me.Label224.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label224.Location = New System.Drawing.Point(170, 16)
        Me.Label224.Name = "Label224"
        Me.Label224.Size = New System.Drawing.Size(34, 13)
        Me.Label224.TabIndex = 101
        Me.Label224.Text = "Valor:"
        Me.Label224.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox115
        '
        Me.TextBox115.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox115.Location = New System.Drawing.Point(210, 13)
        Me.TextBox115.MaxLength = 0
        Me.TextBox115.Name = "TextBox115"
        Me.TextBox115.Size = New System.Drawing.Size(100, 20)
        Me.TextBox115.TabIndex = 100
        Me.TextBox115.Text = "99,99"
        Me.TextBox115.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label225
        '
        Me.Label225.AutoSize = True
        Me.Label225.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label225.Location = New System.Drawing.Point(37, 16)
        Me.Label225.Name = "Label225"
        Me.Label225.Size = New System.Drawing.Size(50, 13)
        Me.Label225.TabIndex = 99
        Me.Label225.Text = "Alíquota:"
        Me.Label225.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox116
        '
        Me.TextBox116.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox116.Location = New System.Drawing.Point(93, 13)
        Me.TextBox116.MaxLength = 0
        Me.TextBox116.Name = "TextBox116"
        Me.TextBox116.Size = New System.Drawing.Size(50, 20)
        Me.TextBox116.TabIndex = 98
        Me.TextBox116.Text = "99,99"
        Me.TextBox116.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox117
        '
        Me.TextBox117.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox117.Location = New System.Drawing.Point(93, 36)
        Me.TextBox117.MaxLength = 30
        Me.TextBox117.Name = "TextBox117"
        Me.TextBox117.Size = New System.Drawing.Size(220, 20)
        Me.TextBox117.TabIndex = 97
        Me.TextBox117.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCZ"
        '
        'Label226
        '
        Me.Label226.AutoSize = True
        Me.Label226.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label226.Location = New System.Drawing.Point(3, 39)
        Me.Label226.Name = "Label226"
        Me.Label226.Size = New System.Drawing.Size(84, 13)
        Me.Label226.TabIndex = 96
        Me.Label226.Text = "Lei Pauta ICMS:"
        Me.Label226.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkIncluirDesativados
        '
        Me.chkIncluirDesativados.AutoSize = True
        Me.chkIncluirDesativados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIncluirDesativados.Location = New System.Drawing.Point(747, 5)
        Me.chkIncluirDesativados.Name = "chkIncluirDesativados"
        Me.chkIncluirDesativados.Size = New System.Drawing.Size(116, 17)
        Me.chkIncluirDesativados.TabIndex = 96
        Me.chkIncluirDesativados.Text = "Incluir Desativados"
        Me.chkIncluirDesativados.UseVisualStyleBackColor = True
        '
        'tmrNotificacoes
        '
        Me.tmrNotificacoes.Interval = 600000
        '
        'tmrPiscarBotao
        '
        Me.tmrPiscarBotao.Interval = 400
        '
        'Button6
        '
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button6.Image = My.Resources.Resources.DeleteHS
        Me.Button6.Location = New System.Drawing.Point(259, 13)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(25, 21)
        Me.Button6.TabIndex = 131
        Me.Button6.UseVisualStyleBackColor = True
        '
        'frmProduto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 619)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox32)
        Me.Controls.Add(Me.chkIncluirDesativados)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.cmbUFOrigemProtocolo)
        Me.Controls.Add(Me.dtgProdutos)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProduto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Cadastro de Produtos"
        CType(Me.dtgProdutos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.cmbUFOrigemProtocolo.ResumeLayout(False)
        Me.tabProduto.ResumeLayout(False)
        Me.tabProduto.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox26.ResumeLayout(False)
        Me.gbFlags.ResumeLayout(False)
        Me.gbFlags.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.grpValorRefVenda.ResumeLayout(False)
        Me.grpValorRefVenda.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.grpNCM.ResumeLayout(False)
        Me.grpNCM.PerformLayout()
        Me.tabFederal.ResumeLayout(False)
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
        Me.TabPage7.ResumeLayout(False)
        Me.GroupBox61.ResumeLayout(False)
        Me.GroupBox61.PerformLayout()
        Me.GroupBox78.ResumeLayout(False)
        Me.GroupBox78.PerformLayout()
        Me.tabSefaz.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        CType(Me.dtgIEstadual, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.dtgAliquotas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        CType(Me.dtgIEstadual_SN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabEAN.ResumeLayout(False)
        Me.tabEAN.PerformLayout()
        CType(Me.dtgEAN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabProdutoEmitente.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuPopup.ResumeLayout(False)
        Me.tabInventario.ResumeLayout(False)
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.r0205.ResumeLayout(False)
        CType(Me.dtg0205, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabProdutosAtomicos.ResumeLayout(False)
        CType(Me.dtgProdutosAtomicos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox32.ResumeLayout(False)
        Me.GroupBox32.PerformLayout()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox33.ResumeLayout(False)
        Me.GroupBox33.PerformLayout()
        Me.GroupBox34.ResumeLayout(False)
        Me.GroupBox34.PerformLayout()
        Me.GroupBox35.ResumeLayout(False)
        Me.GroupBox35.PerformLayout()
        Me.GroupBox36.ResumeLayout(False)
        Me.GroupBox36.PerformLayout()
        Me.GroupBox37.ResumeLayout(False)
        Me.GroupBox37.PerformLayout()
        Me.GroupBox38.ResumeLayout(False)
        Me.GroupBox38.PerformLayout()
        Me.GroupBox39.ResumeLayout(False)
        Me.GroupBox39.PerformLayout()
        Me.GroupBox40.ResumeLayout(False)
        Me.GroupBox40.PerformLayout()
        Me.GroupBox41.ResumeLayout(False)
        Me.GroupBox41.PerformLayout()
        Me.GroupBox42.ResumeLayout(False)
        Me.GroupBox42.PerformLayout()
        Me.GroupBox43.ResumeLayout(False)
        Me.GroupBox43.PerformLayout()
        Me.GroupBox44.ResumeLayout(False)
        Me.GroupBox44.PerformLayout()
        Me.GroupBox45.ResumeLayout(False)
        Me.GroupBox45.PerformLayout()
        Me.GroupBox46.ResumeLayout(False)
        Me.GroupBox46.PerformLayout()
        Me.GroupBox47.ResumeLayout(False)
        Me.GroupBox47.PerformLayout()
        Me.GroupBox48.ResumeLayout(False)
        Me.GroupBox48.PerformLayout()
        Me.GroupBox49.ResumeLayout(False)
        Me.GroupBox49.PerformLayout()
        Me.GroupBox50.ResumeLayout(False)
        Me.GroupBox50.PerformLayout()
        Me.GroupBox51.ResumeLayout(False)
        Me.GroupBox51.PerformLayout()
        Me.GroupBox52.ResumeLayout(False)
        Me.GroupBox52.PerformLayout()
        Me.GroupBox53.ResumeLayout(False)
        Me.GroupBox53.PerformLayout()
        Me.GroupBox54.ResumeLayout(False)
        Me.GroupBox54.PerformLayout()
        Me.GroupBox59.ResumeLayout(False)
        Me.GroupBox59.PerformLayout()
        Me.GroupBox60.ResumeLayout(False)
        Me.GroupBox60.PerformLayout()
        Me.GroupBox62.ResumeLayout(False)
        Me.GroupBox62.PerformLayout()
        Me.GroupBox63.ResumeLayout(False)
        Me.GroupBox63.PerformLayout()
        Me.GroupBox66.ResumeLayout(False)
        Me.GroupBox66.PerformLayout()
        Me.GroupBox67.ResumeLayout(False)
        Me.GroupBox67.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

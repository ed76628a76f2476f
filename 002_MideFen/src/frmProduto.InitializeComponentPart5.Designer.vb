Partial Class frmProduto
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        'txtLPresCOFINSMonofasico_1
        '
        Me.txtLPresCOFINSMonofasico_1.Name = "txtLPresCOFINSMonofasico_1"
        Me.txtLPresCOFINSMonofasico_1.Size = New System.Drawing.Size(60, 20)
        Me.txtLPresCOFINSMonofasico_1.TabIndex = 84
        Me.txtLPresCOFINSMonofasico_1.Text = "99,99"
        Me.txtLPresCOFINSMonofasico_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLPresCOFINSAliq_1
        '
        Me.txtLPresCOFINSAliq_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLPresCOFINSAliq_1.Location = New System.Drawing.Point(6, 36)
        Me.txtLPresCOFINSAliq_1.MaxLength = 0
        Me.txtLPresCOFINSAliq_1.Name = "txtLPresCOFINSAliq_1"
        Me.txtLPresCOFINSAliq_1.Size = New System.Drawing.Size(47, 20)
        Me.txtLPresCOFINSAliq_1.TabIndex = 83
        Me.txtLPresCOFINSAliq_1.Text = "99,99"
        Me.txtLPresCOFINSAliq_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLPresCOFINSValor_1
        '
        Me.txtLPresCOFINSValor_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLPresCOFINSValor_1.Location = New System.Drawing.Point(59, 37)
        Me.txtLPresCOFINSValor_1.MaxLength = 0
        Me.txtLPresCOFINSValor_1.Name = "txtLPresCOFINSValor_1"
        Me.txtLPresCOFINSValor_1.Size = New System.Drawing.Size(60, 20)
        Me.txtLPresCOFINSValor_1.TabIndex = 82
        Me.txtLPresCOFINSValor_1.Text = "99,9999"
        Me.txtLPresCOFINSValor_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLeiCOFINS_1
        '
        Me.txtLeiCOFINS_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeiCOFINS_1.Location = New System.Drawing.Point(437, 151)
        Me.txtLeiCOFINS_1.MaxLength = 30
        Me.txtLeiCOFINS_1.Name = "txtLeiCOFINS_1"
        Me.txtLeiCOFINS_1.Size = New System.Drawing.Size(165, 20)
        Me.txtLeiCOFINS_1.TabIndex = 95
        Me.txtLeiCOFINS_1.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCZ"
        '
        'Label216
        '
        Me.Label216.AutoSize = True
        Me.Label216.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label216.Location = New System.Drawing.Point(434, 135)
        Me.Label216.Name = "Label216"
        Me.Label216.Size = New System.Drawing.Size(66, 13)
        Me.Label216.TabIndex = 94
        Me.Label216.Text = "Lei COFINS:"
        Me.Label216.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox69
        '
        Me.GroupBox69.Controls.Add(Me.Label217)
        Me.GroupBox69.Controls.Add(Me.Label218)
        Me.GroupBox69.Controls.Add(Me.txtLRealCOFINSAliqSaida_1)
        Me.GroupBox69.Controls.Add(Me.Label219)
        Me.GroupBox69.Controls.Add(Me.Label220)
        Me.GroupBox69.Controls.Add(Me.txtLRealCOFINSMonofasico_1)
        Me.GroupBox69.Controls.Add(Me.txtLRealCOFINSAliq_1)
        Me.GroupBox69.Controls.Add(Me.txtLRealCOFINSValor_1)
        Me.GroupBox69.Location = New System.Drawing.Point(9, 59)
        Me.GroupBox69.Name = "GroupBox69"
        Me.GroupBox69.Size = New System.Drawing.Size(321, 65)
        Me.GroupBox69.TabIndex = 90
        Me.GroupBox69.TabStop = False
        Me.GroupBox69.Text = "Regime Não Cumulativo"
        '
        'Label217
        '
        Me.Label217.AutoSize = True
        Me.Label217.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label217.Location = New System.Drawing.Point(14, 42)
        Me.Label217.Name = "Label217"
        Me.Label217.Size = New System.Drawing.Size(97, 13)
        Me.Label217.TabIndex = 100
        Me.Label217.Text = "Alíquota de Saída:"
        Me.Label217.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label218
        '
        Me.Label218.AutoSize = True
        Me.Label218.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label218.Location = New System.Drawing.Point(217, 16)
        Me.Label218.Name = "Label218"
        Me.Label218.Size = New System.Drawing.Size(34, 13)
        Me.Label218.TabIndex = 96
        Me.Label218.Text = "Valor:"
        Me.Label218.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLRealCOFINSAliqSaida_1
        '
        Me.txtLRealCOFINSAliqSaida_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLRealCOFINSAliqSaida_1.Location = New System.Drawing.Point(116, 39)
        Me.txtLRealCOFINSAliqSaida_1.MaxLength = 0
        Me.txtLRealCOFINSAliqSaida_1.Name = "txtLRealCOFINSAliqSaida_1"
        Me.txtLRealCOFINSAliqSaida_1.Size = New System.Drawing.Size(47, 20)
        Me.txtLRealCOFINSAliqSaida_1.TabIndex = 99
        Me.txtLRealCOFINSAliqSaida_1.Text = "99,99"
        Me.txtLRealCOFINSAliqSaida_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label219
        '
        Me.Label219.AutoSize = True
        Me.Label219.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label219.Location = New System.Drawing.Point(186, 39)
        Me.Label219.Name = "Label219"
        Me.Label219.Size = New System.Drawing.Size(65, 13)
        Me.Label219.TabIndex = 93
        Me.Label219.Text = "Monofásico:"
        Me.Label219.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label220
        '
        Me.Label220.AutoSize = True
        Me.Label220.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label220.Location = New System.Drawing.Point(7, 20)
        Me.Label220.Name = "Label220"
        Me.Label220.Size = New System.Drawing.Size(105, 13)
        Me.Label220.TabIndex = 92
        Me.Label220.Text = "Alíquota de Entrada:"
        Me.Label220.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLRealCOFINSMonofasico_1
        '
        Me.txtLRealCOFINSMonofasico_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLRealCOFINSMonofasico_1.Location = New System.Drawing.Point(252, 36)
        Me.txtLRealCOFINSMonofasico_1.MaxLength = 0
        Me.txtLRealCOFINSMonofasico_1.Name = "txtLRealCOFINSMonofasico_1"
        Me.txtLRealCOFINSMonofasico_1.Size = New System.Drawing.Size(60, 20)
        Me.txtLRealCOFINSMonofasico_1.TabIndex = 84
        Me.txtLRealCOFINSMonofasico_1.Text = "99,99"
        Me.txtLRealCOFINSMonofasico_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLRealCOFINSAliq_1
        '
        Me.txtLRealCOFINSAliq_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLRealCOFINSAliq_1.Location = New System.Drawing.Point(116, 18)
        Me.txtLRealCOFINSAliq_1.MaxLength = 0
        Me.txtLRealCOFINSAliq_1.Name = "txtLRealCOFINSAliq_1"
        Me.txtLRealCOFINSAliq_1.Size = New System.Drawing.Size(47, 20)
        Me.txtLRealCOFINSAliq_1.TabIndex = 83
        Me.txtLRealCOFINSAliq_1.Text = "99,99"
        Me.txtLRealCOFINSAliq_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLRealCOFINSValor_1
        '
        Me.txtLRealCOFINSValor_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLRealCOFINSValor_1.Location = New System.Drawing.Point(252, 13)
        Me.txtLRealCOFINSValor_1.MaxLength = 0
        Me.txtLRealCOFINSValor_1.Name = "txtLRealCOFINSValor_1"
        Me.txtLRealCOFINSValor_1.Size = New System.Drawing.Size(60, 20)
        Me.txtLRealCOFINSValor_1.TabIndex = 82
        Me.txtLRealCOFINSValor_1.Text = "99,9999"
        Me.txtLRealCOFINSValor_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox58
        '
        Me.GroupBox58.Controls.Add(Me.txtNatRecPISInd_1)
        Me.GroupBox58.Controls.Add(Me.Label185)
        Me.GroupBox58.Controls.Add(Me.cmbSITPISSaida_1)
        Me.GroupBox58.Controls.Add(Me.Label186)
        Me.GroupBox58.Controls.Add(Me.txtNatRecPIS_1)
        Me.GroupBox58.Controls.Add(Me.cmbSITPIS_1)
        Me.GroupBox58.Controls.Add(Me.Label187)
        Me.GroupBox58.Controls.Add(Me.GpPisPres2)
        Me.GroupBox58.Controls.Add(Me.txtLeiPIS_1)
        Me.GroupBox58.Controls.Add(Me.Label191)
        Me.GroupBox58.Controls.Add(Me.Label192)
        Me.GroupBox58.Controls.Add(Me.GroupBox64)
        Me.GroupBox58.Enabled = False
        Me.GroupBox58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox58.Location = New System.Drawing.Point(3, 102)
        Me.GroupBox58.Name = "GroupBox58"
        Me.GroupBox58.Size = New System.Drawing.Size(610, 176)
        Me.GroupBox58.TabIndex = 103
        Me.GroupBox58.TabStop = False
        Me.GroupBox58.Text = "Dados do P.I.S."
        '
        'txtNatRecPISInd_1
        '
        Me.txtNatRecPISInd_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNatRecPISInd_1.Location = New System.Drawing.Point(365, 150)
        Me.txtNatRecPISInd_1.MaxLength = 3
        Me.txtNatRecPISInd_1.Name = "txtNatRecPISInd_1"
        Me.txtNatRecPISInd_1.Size = New System.Drawing.Size(38, 20)
        Me.txtNatRecPISInd_1.TabIndex = 103
        Me.txtNatRecPISInd_1.Text = " 999"
        '
        'Label185
        '
        Me.Label185.AutoSize = True
        Me.Label185.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label185.Location = New System.Drawing.Point(2, 153)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(353, 13)
        Me.Label185.TabIndex = 102
        Me.Label185.Text = "Cod. Nat. Rec. Ind. Isentas, Não Alcançadas pela Incidência (aliq. zero) :"
        Me.Label185.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbSITPISSaida_1
        '
        Me.cmbSITPISSaida_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSITPISSaida_1.FormattingEnabled = True
        Me.cmbSITPISSaida_1.Location = New System.Drawing.Point(157, 34)
        Me.cmbSITPISSaida_1.Name = "cmbSITPISSaida_1"
        Me.cmbSITPISSaida_1.Size = New System.Drawing.Size(442, 21)
        Me.cmbSITPISSaida_1.TabIndex = 101
        '
        'Label186
        '
        Me.Label186.AutoSize = True
        Me.Label186.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label186.Location = New System.Drawing.Point(16, 38)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(137, 13)
        Me.Label186.TabIndex = 100
        Me.Label186.Text = "Situação Tributária (Saída):"
        Me.Label186.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNatRecPIS_1
        '
        Me.txtNatRecPIS_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNatRecPIS_1.Location = New System.Drawing.Point(365, 126)
        Me.txtNatRecPIS_1.MaxLength = 3
        Me.txtNatRecPIS_1.Name = "txtNatRecPIS_1"
        Me.txtNatRecPIS_1.Size = New System.Drawing.Size(38, 20)
        Me.txtNatRecPIS_1.TabIndex = 98
        Me.txtNatRecPIS_1.Text = "999"
        '
        'cmbSITPIS_1
        '
        Me.cmbSITPIS_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSITPIS_1.FormattingEnabled = True
        Me.cmbSITPIS_1.Location = New System.Drawing.Point(157, 11)
        Me.cmbSITPIS_1.Name = "cmbSITPIS_1"
        Me.cmbSITPIS_1.Size = New System.Drawing.Size(442, 21)
        Me.cmbSITPIS_1.TabIndex = 1
        '
        'Label187
        '
        Me.Label187.AutoSize = True
        Me.Label187.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label187.Location = New System.Drawing.Point(23, 129)
        Me.Label187.Name = "Label187"
        Me.Label187.Size = New System.Drawing.Size(332, 13)
        Me.Label187.TabIndex = 97
        Me.Label187.Text = "Cod. Nat. Rec. Isentas, Não Alcançadas pela Incidência (aliq. zero) :"
        Me.Label187.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GpPisPres2
        '
        Me.GpPisPres2.Controls.Add(Me.lblCSTPISSaidasLP1)
        Me.GpPisPres2.Controls.Add(Me.lblCSTPISLP1)
        Me.GpPisPres2.Controls.Add(Me.txtCSTPISSaidasLP1)
        Me.GpPisPres2.Controls.Add(Me.txtCSTPISLP1)
        Me.GpPisPres2.Controls.Add(Me.Label188)
        Me.GpPisPres2.Controls.Add(Me.Label189)
        Me.GpPisPres2.Controls.Add(Me.Label190)
        Me.GpPisPres2.Controls.Add(Me.txtLPresPISMonofasico_1)
        Me.GpPisPres2.Controls.Add(Me.txtLPresPISAliq_1)
        Me.GpPisPres2.Controls.Add(Me.txtLPresPISValor_1)
        Me.GpPisPres2.Location = New System.Drawing.Point(339, 57)
        Me.GpPisPres2.Name = "GpPisPres2"
        Me.GpPisPres2.Size = New System.Drawing.Size(263, 65)
        Me.GpPisPres2.TabIndex = 96
        Me.GpPisPres2.TabStop = False
        Me.GpPisPres2.Text = "Regime Cumulativo"
        '
        'lblCSTPISSaidasLP1
        '
        Me.lblCSTPISSaidasLP1.AutoSize = True
        Me.lblCSTPISSaidasLP1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCSTPISSaidasLP1.Location = New System.Drawing.Point(191, 40)
        Me.lblCSTPISSaidasLP1.Name = "lblCSTPISSaidasLP1"
        Me.lblCSTPISSaidasLP1.Size = New System.Drawing.Size(14, 13)
        Me.lblCSTPISSaidasLP1.TabIndex = 105
        Me.lblCSTPISSaidasLP1.Text = "S"
        Me.lblCSTPISSaidasLP1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCSTPISLP1
        '
        Me.lblCSTPISLP1.AutoSize = True
        Me.lblCSTPISLP1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCSTPISLP1.Location = New System.Drawing.Point(191, 17)
        Me.lblCSTPISLP1.Name = "lblCSTPISLP1"
        Me.lblCSTPISLP1.Size = New System.Drawing.Size(14, 13)
        Me.lblCSTPISLP1.TabIndex = 103
        Me.lblCSTPISLP1.Text = "E"
        Me.lblCSTPISLP1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCSTPISSaidasLP1
        '
        Me.txtCSTPISSaidasLP1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCSTPISSaidasLP1.Location = New System.Drawing.Point(207, 36)
        Me.txtCSTPISSaidasLP1.MaxLength = 0
        Me.txtCSTPISSaidasLP1.Name = "txtCSTPISSaidasLP1"
        Me.txtCSTPISSaidasLP1.Size = New System.Drawing.Size(47, 20)
        Me.txtCSTPISSaidasLP1.TabIndex = 104
        Me.txtCSTPISSaidasLP1.Text = "99,99"
        Me.txtCSTPISSaidasLP1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCSTPISLP1
        '
        Me.txtCSTPISLP1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCSTPISLP1.Location = New System.Drawing.Point(207, 14)
        Me.txtCSTPISLP1.MaxLength = 0
        Me.txtCSTPISLP1.Name = "txtCSTPISLP1"
        Me.txtCSTPISLP1.Size = New System.Drawing.Size(47, 20)
        Me.txtCSTPISLP1.TabIndex = 102
        Me.txtCSTPISLP1.Text = "99,99"
        Me.txtCSTPISLP1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label188
        '
        Me.Label188.AutoSize = True
        Me.Label188.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label188.Location = New System.Drawing.Point(60, 20)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(34, 13)
        Me.Label188.TabIndex = 96
        Me.Label188.Text = "Valor:"
        Me.Label188.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label189
        '
        Me.Label189.AutoSize = True
        Me.Label189.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label189.Location = New System.Drawing.Point(125, 20)
        Me.Label189.Name = "Label189"
        Me.Label189.Size = New System.Drawing.Size(65, 13)
        Me.Label189.TabIndex = 93
        Me.Label189.Text = "Monofásico:"
        Me.Label189.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label190
        '
        Me.Label190.AutoSize = True
        Me.Label190.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label190.Location = New System.Drawing.Point(3, 20)
        Me.Label190.Name = "Label190"
        Me.Label190.Size = New System.Drawing.Size(50, 13)
        Me.Label190.TabIndex = 92
        Me.Label190.Text = "Alíquota:"
        Me.Label190.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLPresPISMonofasico_1
        '
        Me.txtLPresPISMonofasico_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLPresPISMonofasico_1.Location = New System.Drawing.Point(125, 35)
        Me.txtLPresPISMonofasico_1.MaxLength = 0
        Me.txtLPresPISMonofasico_1.Name = "txtLPresPISMonofasico_1"
        Me.txtLPresPISMonofasico_1.Size = New System.Drawing.Size(60, 20)
        Me.txtLPresPISMonofasico_1.TabIndex = 84
        Me.txtLPresPISMonofasico_1.Text = "99,99"
        Me.txtLPresPISMonofasico_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLPresPISAliq_1
        '
        Me.txtLPresPISAliq_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLPresPISAliq_1.Location = New System.Drawing.Point(6, 36)
        Me.txtLPresPISAliq_1.MaxLength = 0
        Me.txtLPresPISAliq_1.Name = "txtLPresPISAliq_1"
        Me.txtLPresPISAliq_1.Size = New System.Drawing.Size(47, 20)
        Me.txtLPresPISAliq_1.TabIndex = 83
        Me.txtLPresPISAliq_1.Text = "99,99"
        Me.txtLPresPISAliq_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLPresPISValor_1
        '
        Me.txtLPresPISValor_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLPresPISValor_1.Location = New System.Drawing.Point(59, 36)
        Me.txtLPresPISValor_1.MaxLength = 0
        Me.txtLPresPISValor_1.Name = "txtLPresPISValor_1"
        Me.txtLPresPISValor_1.Size = New System.Drawing.Size(60, 20)
        Me.txtLPresPISValor_1.TabIndex = 82
        Me.txtLPresPISValor_1.Text = "99,9999"
        Me.txtLPresPISValor_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLeiPIS_1
        '
        Me.txtLeiPIS_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeiPIS_1.Location = New System.Drawing.Point(437, 151)
        Me.txtLeiPIS_1.MaxLength = 30
        Me.txtLeiPIS_1.Name = "txtLeiPIS_1"
        Me.txtLeiPIS_1.Size = New System.Drawing.Size(165, 20)
        Me.txtLeiPIS_1.TabIndex = 95
        Me.txtLeiPIS_1.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCZ"
        '
        'Label191
        '
        Me.Label191.AutoSize = True
        Me.Label191.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label191.Location = New System.Drawing.Point(434, 135)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(44, 13)
        Me.Label191.TabIndex = 94
        Me.Label191.Text = "Lei PIS:"
        Me.Label191.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label192
        '
        Me.Label192.AutoSize = True
        Me.Label192.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label192.Location = New System.Drawing.Point(8, 15)
        Me.Label192.Name = "Label192"
        Me.Label192.Size = New System.Drawing.Size(145, 13)
        Me.Label192.TabIndex = 84
        Me.Label192.Text = "Situação Tributária (Entrada):"
        Me.Label192.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox64
        '
        Me.GroupBox64.Controls.Add(Me.Label193)
        Me.GroupBox64.Controls.Add(Me.txtLRealPISAliqSaida_1)
        Me.GroupBox64.Controls.Add(Me.Label194)
        Me.GroupBox64.Controls.Add(Me.Label195)
        Me.GroupBox64.Controls.Add(Me.Label196)
        Me.GroupBox64.Controls.Add(Me.txtLRealPISMonofasico_1)
        Me.GroupBox64.Controls.Add(Me.txtLRealPISAliq_1)
        Me.GroupBox64.Controls.Add(Me.txtLRealPISValor_1)
        Me.GroupBox64.Location = New System.Drawing.Point(9, 57)
        Me.GroupBox64.Name = "GroupBox64"
        Me.GroupBox64.Size = New System.Drawing.Size(321, 65)
        Me.GroupBox64.TabIndex = 90
        Me.GroupBox64.TabStop = False
        Me.GroupBox64.Text = "Regime Não Cumulativo"
        '
        'Label193
        '
        Me.Label193.AutoSize = True
        Me.Label193.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label193.Location = New System.Drawing.Point(14, 42)
        Me.Label193.Name = "Label193"
        Me.Label193.Size = New System.Drawing.Size(97, 13)
        Me.Label193.TabIndex = 98
        Me.Label193.Text = "Alíquota de Saída:"
        Me.Label193.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLRealPISAliqSaida_1
        '
        Me.txtLRealPISAliqSaida_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLRealPISAliqSaida_1.Location = New System.Drawing.Point(116, 39)
        Me.txtLRealPISAliqSaida_1.MaxLength = 0
        Me.txtLRealPISAliqSaida_1.Name = "txtLRealPISAliqSaida_1"
        Me.txtLRealPISAliqSaida_1.Size = New System.Drawing.Size(47, 20)
        Me.txtLRealPISAliqSaida_1.TabIndex = 97
        Me.txtLRealPISAliqSaida_1.Text = "99,99"
        Me.txtLRealPISAliqSaida_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label194
        '
        Me.Label194.AutoSize = True
        Me.Label194.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label194.Location = New System.Drawing.Point(217, 17)
        Me.Label194.Name = "Label194"
        Me.Label194.Size = New System.Drawing.Size(34, 13)
        Me.Label194.TabIndex = 96
        Me.Label194.Text = "Valor:"
        Me.Label194.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label195
        '
        Me.Label195.AutoSize = True
        Me.Label195.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label195.Location = New System.Drawing.Point(186, 42)
        Me.Label195.Name = "Label195"
        Me.Label195.Size = New System.Drawing.Size(65, 13)
        Me.Label195.TabIndex = 93
        Me.Label195.Text = "Monofásico:"
        Me.Label195.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label196
        '
        Me.Label196.AutoSize = True
        Me.Label196.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label196.Location = New System.Drawing.Point(6, 20)
        Me.Label196.Name = "Label196"
        Me.Label196.Size = New System.Drawing.Size(105, 13)
        Me.Label196.TabIndex = 92
        Me.Label196.Text = "Alíquota de Entrada:"
        Me.Label196.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLRealPISMonofasico_1
        '
        Me.txtLRealPISMonofasico_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLRealPISMonofasico_1.Location = New System.Drawing.Point(252, 40)
        Me.txtLRealPISMonofasico_1.MaxLength = 0
        Me.txtLRealPISMonofasico_1.Name = "txtLRealPISMonofasico_1"
        Me.txtLRealPISMonofasico_1.Size = New System.Drawing.Size(60, 20)
        Me.txtLRealPISMonofasico_1.TabIndex = 84
        Me.txtLRealPISMonofasico_1.Text = "99,99"
        Me.txtLRealPISMonofasico_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLRealPISAliq_1
        '
        Me.txtLRealPISAliq_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLRealPISAliq_1.Location = New System.Drawing.Point(116, 17)
        Me.txtLRealPISAliq_1.MaxLength = 0
        Me.txtLRealPISAliq_1.Name = "txtLRealPISAliq_1"
        Me.txtLRealPISAliq_1.Size = New System.Drawing.Size(47, 20)
        Me.txtLRealPISAliq_1.TabIndex = 83
        Me.txtLRealPISAliq_1.Text = "99,99"
        Me.txtLRealPISAliq_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLRealPISValor_1
        '
        Me.txtLRealPISValor_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLRealPISValor_1.Location = New System.Drawing.Point(252, 14)
        Me.txtLRealPISValor_1.MaxLength = 0
        Me.txtLRealPISValor_1.Name = "txtLRealPISValor_1"
        Me.txtLRealPISValor_1.Size = New System.Drawing.Size(60, 20)
        Me.txtLRealPISValor_1.TabIndex = 82
        Me.txtLRealPISValor_1.Text = "99,9999"
        Me.txtLRealPISValor_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox57
        '
        Me.GroupBox57.Controls.Add(Me.Button5)
        Me.GroupBox57.Controls.Add(Me.txtDataBaseConsulta_1)
        Me.GroupBox57.Controls.Add(Me.Label160)
        Me.GroupBox57.Enabled = False
        Me.GroupBox57.Location = New System.Drawing.Point(527, 2)
        Me.GroupBox57.Name = "GroupBox57"
        Me.GroupBox57.Size = New System.Drawing.Size(86, 98)
        Me.GroupBox57.TabIndex = 102
        Me.GroupBox57.TabStop = False
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(17, 68)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(50, 23)
        Me.Button5.TabIndex = 100
        Me.Button5.Text = "OK"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'txtDataBaseConsulta_1
        '
        Me.txtDataBaseConsulta_1.Location = New System.Drawing.Point(7, 44)
        Me.txtDataBaseConsulta_1.Mask = "00/00/0000"
        Me.txtDataBaseConsulta_1.Name = "txtDataBaseConsulta_1"
        Me.txtDataBaseConsulta_1.Size = New System.Drawing.Size(70, 20)
        Me.txtDataBaseConsulta_1.TabIndex = 99
        Me.txtDataBaseConsulta_1.ValidatingType = GetType(Date)
        '
        'Label160
        '
        Me.Label160.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label160.Location = New System.Drawing.Point(6, 11)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(71, 35)
        Me.Label160.TabIndex = 98
        Me.Label160.Text = "Ver Impostos na Data de:"
        Me.Label160.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox55
        '
        Me.GroupBox55.Controls.Add(Me.txtcEnq_1)
        Me.GroupBox55.Controls.Add(Me.Label153)
        Me.GroupBox55.Controls.Add(Me.txtValorIPIPauta_1)
        Me.GroupBox55.Controls.Add(Me.cmbIndicadorApuracaoIPI_1)
        Me.GroupBox55.Controls.Add(Me.txtLeiIPI_1)
        Me.GroupBox55.Controls.Add(Me.cmbSITIPI_1)
        Me.GroupBox55.Controls.Add(Me.Label154)
        Me.GroupBox55.Controls.Add(Me.GroupBox56)
        Me.GroupBox55.Controls.Add(Me.Label158)
        Me.GroupBox55.Controls.Add(Me.Label159)
        Me.GroupBox55.Enabled = False
        Me.GroupBox55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox55.Location = New System.Drawing.Point(3, 2)
        Me.GroupBox55.Name = "GroupBox55"
        Me.GroupBox55.Size = New System.Drawing.Size(522, 98)
        Me.GroupBox55.TabIndex = 101
        Me.GroupBox55.TabStop = False
        Me.GroupBox55.Text = "Dados do I.P.I."
        '
        'txtcEnq_1
        '
        Me.txtcEnq_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcEnq_1.Location = New System.Drawing.Point(140, 70)
        Me.txtcEnq_1.MaxLength = 3
        Me.txtcEnq_1.Name = "txtcEnq_1"
        Me.txtcEnq_1.Size = New System.Drawing.Size(38, 20)
        Me.txtcEnq_1.TabIndex = 100
        Me.txtcEnq_1.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCZ"
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label153.Location = New System.Drawing.Point(1, 76)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(137, 13)
        Me.Label153.TabIndex = 99
        Me.Label153.Text = "Código Enquadramento IPI:"
        Me.Label153.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtValorIPIPauta_1
        '
        Me.txtValorIPIPauta_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorIPIPauta_1.Location = New System.Drawing.Point(450, 70)
        Me.txtValorIPIPauta_1.MaxLength = 0
        Me.txtValorIPIPauta_1.Name = "txtValorIPIPauta_1"
        Me.txtValorIPIPauta_1.ReadOnly = True
        Me.txtValorIPIPauta_1.Size = New System.Drawing.Size(60, 20)
        Me.txtValorIPIPauta_1.TabIndex = 84
        Me.txtValorIPIPauta_1.Text = "99,99"
        Me.txtValorIPIPauta_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbIndicadorApuracaoIPI_1
        '
        Me.cmbIndicadorApuracaoIPI_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIndicadorApuracaoIPI_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbIndicadorApuracaoIPI_1.FormattingEnabled = True
        Me.cmbIndicadorApuracaoIPI_1.Location = New System.Drawing.Point(124, 44)
        Me.cmbIndicadorApuracaoIPI_1.Name = "cmbIndicadorApuracaoIPI_1"
        Me.cmbIndicadorApuracaoIPI_1.Size = New System.Drawing.Size(190, 21)
        Me.cmbIndicadorApuracaoIPI_1.TabIndex = 98
        '
        'txtLeiIPI_1
        '
        Me.txtLeiIPI_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeiIPI_1.Location = New System.Drawing.Point(355, 17)
        Me.txtLeiIPI_1.MaxLength = 30
        Me.txtLeiIPI_1.Name = "txtLeiIPI_1"
        Me.txtLeiIPI_1.Size = New System.Drawing.Size(165, 20)
        Me.txtLeiIPI_1.TabIndex = 97
        Me.txtLeiIPI_1.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCZ"
        '
        'cmbSITIPI_1
        '
        Me.cmbSITIPI_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSITIPI_1.FormattingEnabled = True
        Me.cmbSITIPI_1.Location = New System.Drawing.Point(124, 18)
        Me.cmbSITIPI_1.Name = "cmbSITIPI_1"
        Me.cmbSITIPI_1.Size = New System.Drawing.Size(190, 21)
        Me.cmbSITIPI_1.TabIndex = 0
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label154.Location = New System.Drawing.Point(317, 21)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(40, 13)
        Me.Label154.TabIndex = 96
        Me.Label154.Text = "Lei IPI:"
        Me.Label154.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox56
        '
        Me.GroupBox56.Controls.Add(Me.Label155)
        Me.GroupBox56.Controls.Add(Me.Label156)
        Me.GroupBox56.Controls.Add(Me.txtIPI_1)
        Me.GroupBox56.Controls.Add(Me.txtEX_IPI_1)
        Me.GroupBox56.Controls.Add(Me.Label157)
        Me.GroupBox56.Location = New System.Drawing.Point(325, 40)
        Me.GroupBox56.Name = "GroupBox56"
        Me.GroupBox56.Size = New System.Drawing.Size(195, 55)
        Me.GroupBox56.TabIndex = 84
        Me.GroupBox56.TabStop = False
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label155.Location = New System.Drawing.Point(122, 14)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(65, 13)
        Me.Label155.TabIndex = 84
        Me.Label155.Text = "Valor Pauta:"
        Me.Label155.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label156
        '
        Me.Label156.AutoSize = True
        Me.Label156.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label156.Location = New System.Drawing.Point(59, 14)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(50, 13)
        Me.Label156.TabIndex = 83
        Me.Label156.Text = "Alíquota:"
        Me.Label156.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIPI_1
        '
        Me.txtIPI_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIPI_1.Location = New System.Drawing.Point(60, 30)
        Me.txtIPI_1.MaxLength = 0
        Me.txtIPI_1.Name = "txtIPI_1"
        Me.txtIPI_1.ReadOnly = True
        Me.txtIPI_1.Size = New System.Drawing.Size(60, 20)
        Me.txtIPI_1.TabIndex = 82
        Me.txtIPI_1.Text = "99,99"
        Me.txtIPI_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEX_IPI_1
        '
        Me.txtEX_IPI_1.BackColor = System.Drawing.Color.White
        Me.txtEX_IPI_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEX_IPI_1.Location = New System.Drawing.Point(6, 30)
        Me.txtEX_IPI_1.MaxLength = 0
        Me.txtEX_IPI_1.Name = "txtEX_IPI_1"
        Me.txtEX_IPI_1.Size = New System.Drawing.Size(47, 20)
        Me.txtEX_IPI_1.TabIndex = 81
        Me.txtEX_IPI_1.Text = "999"
        Me.txtEX_IPI_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label157.Location = New System.Drawing.Point(6, 14)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(49, 13)
        Me.Label157.TabIndex = 80
        Me.Label157.Text = "Cód. EX:"
        Me.Label157.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label158
        '
        Me.Label158.AutoSize = True
        Me.Label158.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label158.Location = New System.Drawing.Point(1, 21)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(121, 13)
        Me.Label158.TabIndex = 82
        Me.Label158.Text = "Sua Situação Tributária:"
        Me.Label158.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label159.Location = New System.Drawing.Point(5, 46)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(118, 13)
        Me.Label159.TabIndex = 78
        Me.Label159.Text = "Indicador de Apuração:"
        Me.Label159.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox73)
        Me.TabPage3.Controls.Add(Me.GroupBox74)
        Me.TabPage3.Controls.Add(Me.GroupBox77)
        Me.TabPage3.Controls.Add(Me.GroupBox80)
        Me.TabPage3.Controls.Add(Me.GroupBox81)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(859, 521)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox73
        '
        Me.GroupBox73.Controls.Add(Me.Label236)
        Me.GroupBox73.Controls.Add(Me.txtValorICMSPauta_2)
        Me.GroupBox73.Controls.Add(Me.Label237)
        Me.GroupBox73.Controls.Add(Me.txtICMSPauta_2)
        Me.GroupBox73.Controls.Add(Me.txtLeiICMSPauta_2)
        Me.GroupBox73.Controls.Add(Me.Label238)
        Me.GroupBox73.Enabled = False
        Me.GroupBox73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox73.Location = New System.Drawing.Point(296, 455)
        Me.GroupBox73.Name = "GroupBox73"
        Me.GroupBox73.Size = New System.Drawing.Size(317, 61)
        Me.GroupBox73.TabIndex = 111
        Me.GroupBox73.TabStop = False
        Me.GroupBox73.Text = "ICMS Pauta"
        '
        'Label236
        '
        Me.Label236.AutoSize = True
        Me.Label236.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label236.Location = New System.Drawing.Point(170, 16)
        Me.Label236.Name = "Label236"
        Me.Label236.Size = New System.Drawing.Size(34, 13)
        Me.Label236.TabIndex = 101
        Me.Label236.Text = "Valor:"
        Me.Label236.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtValorICMSPauta_2
        '
        Me.txtValorICMSPauta_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorICMSPauta_2.Location = New System.Drawing.Point(210, 13)
        Me.txtValorICMSPauta_2.MaxLength = 0
        Me.txtValorICMSPauta_2.Name = "txtValorICMSPauta_2"
        Me.txtValorICMSPauta_2.Size = New System.Drawing.Size(100, 20)
        Me.txtValorICMSPauta_2.TabIndex = 100
        Me.txtValorICMSPauta_2.Text = "99,99"
        Me.txtValorICMSPauta_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label237
        '
        Me.Label237.AutoSize = True
        Me.Label237.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label237.Location = New System.Drawing.Point(37, 16)
        Me.Label237.Name = "Label237"
        Me.Label237.Size = New System.Drawing.Size(50, 13)
        Me.Label237.TabIndex = 99
        Me.Label237.Text = "Alíquota:"
        Me.Label237.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtICMSPauta_2
        '
        Me.txtICMSPauta_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtICMSPauta_2.Location = New System.Drawing.Point(93, 13)
        Me.txtICMSPauta_2.MaxLength = 0
        Me.txtICMSPauta_2.Name = "txtICMSPauta_2"
        Me.txtICMSPauta_2.Size = New System.Drawing.Size(50, 20)
        Me.txtICMSPauta_2.TabIndex = 98
        Me.txtICMSPauta_2.Text = "99,99"
        Me.txtICMSPauta_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLeiICMSPauta_2
        '
        Me.txtLeiICMSPauta_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeiICMSPauta_2.Location = New System.Drawing.Point(93, 36)
        Me.txtLeiICMSPauta_2.MaxLength = 30
        Me.txtLeiICMSPauta_2.Name = "txtLeiICMSPauta_2"
        Me.txtLeiICMSPauta_2.Size = New System.Drawing.Size(220, 20)
        Me.txtLeiICMSPauta_2.TabIndex = 97
        Me.txtLeiICMSPauta_2.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCZ"
        '
        'Label238
        '
        Me.Label238.AutoSize = True
        Me.Label238.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label238.Location = New System.Drawing.Point(3, 39)
        Me.Label238.Name = "Label238"
        Me.Label238.Size = New System.Drawing.Size(84, 13)
        Me.Label238.TabIndex = 96
        Me.Label238.Text = "Lei Pauta ICMS:"
        Me.Label238.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox74
        '
        Me.GroupBox74.Controls.Add(Me.txtNatRecCOFINSInd_2)
        Me.GroupBox74.Controls.Add(Me.Label240)
        Me.GroupBox74.Controls.Add(Me.cmbSITCOFINSSaida_2)
        Me.GroupBox74.Controls.Add(Me.Label241)
        Me.GroupBox74.Controls.Add(Me.Label242)
        Me.GroupBox74.Controls.Add(Me.txtNatRecCOFINS_2)
        Me.GroupBox74.Controls.Add(Me.cmbSITCOFINS_2)
        Me.GroupBox74.Controls.Add(Me.Label243)
        Me.GroupBox74.Controls.Add(Me.GpCOFINSPres3)
        Me.GroupBox74.Controls.Add(Me.txtLeiCofins_2)
        Me.GroupBox74.Controls.Add(Me.Label247)
        Me.GroupBox74.Controls.Add(Me.GroupBox76)
        Me.GroupBox74.Enabled = False
        Me.GroupBox74.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox74.Location = New System.Drawing.Point(3, 278)
        Me.GroupBox74.Name = "GroupBox74"
        Me.GroupBox74.Size = New System.Drawing.Size(610, 177)
        Me.GroupBox74.TabIndex = 110
        Me.GroupBox74.TabStop = False
        Me.GroupBox74.Text = "Dados do COFINS"
        '
        'txtNatRecCOFINSInd_2
        '
        Me.txtNatRecCOFINSInd_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNatRecCOFINSInd_2.Location = New System.Drawing.Point(365, 152)
        Me.txtNatRecCOFINSInd_2.MaxLength = 0
        Me.txtNatRecCOFINSInd_2.Name = "txtNatRecCOFINSInd_2"
        Me.txtNatRecCOFINSInd_2.Size = New System.Drawing.Size(38, 20)
        Me.txtNatRecCOFINSInd_2.TabIndex = 107
        Me.txtNatRecCOFINSInd_2.Text = "999"
        '
        'Label240
        '
        Me.Label240.AutoSize = True
        Me.Label240.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label240.Location = New System.Drawing.Point(2, 156)
        Me.Label240.Name = "Label240"
        Me.Label240.Size = New System.Drawing.Size(353, 13)
        Me.Label240.TabIndex = 106
        Me.Label240.Text = "Cod. Nat. Rec. Ind. Isentas, Não Alcançadas pela Incidência (aliq. zero) :"
        Me.Label240.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbSITCOFINSSaida_2
        '
        Me.cmbSITCOFINSSaida_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSITCOFINSSaida_2.FormattingEnabled = True
        Me.cmbSITCOFINSSaida_2.Location = New System.Drawing.Point(157, 36)
        Me.cmbSITCOFINSSaida_2.Name = "cmbSITCOFINSSaida_2"
        Me.cmbSITCOFINSSaida_2.Size = New System.Drawing.Size(442, 21)
        Me.cmbSITCOFINSSaida_2.TabIndex = 105
        '
        'Label241
        '
        Me.Label241.AutoSize = True
        Me.Label241.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label241.Location = New System.Drawing.Point(16, 40)
        Me.Label241.Name = "Label241"
        Me.Label241.Size = New System.Drawing.Size(137, 13)
        Me.Label241.TabIndex = 104
        Me.Label241.Text = "Situação Tributária (Saída):"
        Me.Label241.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label242
        '
        Me.Label242.AutoSize = True
        Me.Label242.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label242.Location = New System.Drawing.Point(8, 17)
        Me.Label242.Name = "Label242"
        Me.Label242.Size = New System.Drawing.Size(145, 13)
        Me.Label242.TabIndex = 103
        Me.Label242.Text = "Situação Tributária (Entrada):"
        Me.Label242.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNatRecCOFINS_2
        '
        Me.txtNatRecCOFINS_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNatRecCOFINS_2.Location = New System.Drawing.Point(365, 128)
        Me.txtNatRecCOFINS_2.MaxLength = 0
        Me.txtNatRecCOFINS_2.Name = "txtNatRecCOFINS_2"
        Me.txtNatRecCOFINS_2.Size = New System.Drawing.Size(38, 20)
        Me.txtNatRecCOFINS_2.TabIndex = 101
        Me.txtNatRecCOFINS_2.Text = "999"
        '
        'cmbSITCOFINS_2
        '
        Me.cmbSITCOFINS_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSITCOFINS_2.FormattingEnabled = True
        Me.cmbSITCOFINS_2.Location = New System.Drawing.Point(157, 13)
        Me.cmbSITCOFINS_2.Name = "cmbSITCOFINS_2"
        Me.cmbSITCOFINS_2.Size = New System.Drawing.Size(442, 21)
        Me.cmbSITCOFINS_2.TabIndex = 2
        '
        'Label243
        '
        Me.Label243.AutoSize = True
        Me.Label243.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label243.Location = New System.Drawing.Point(23, 132)
        Me.Label243.Name = "Label243"
        Me.Label243.Size = New System.Drawing.Size(332, 13)
        Me.Label243.TabIndex = 100
        Me.Label243.Text = "Cod. Nat. Rec. Isentas, Não Alcançadas pela Incidência (aliq. zero) :"
        Me.Label243.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GpCOFINSPres3
        '
        Me.GpCOFINSPres3.Controls.Add(Me.lblCSTCOFINSSaidasLP2)
        Me.GpCOFINSPres3.Controls.Add(Me.Label244)
        Me.GpCOFINSPres3.Controls.Add(Me.lblCSTCOFINSLP2)
        Me.GpCOFINSPres3.Controls.Add(Me.Label245)
        Me.GpCOFINSPres3.Controls.Add(Me.txtCSTCOFINSSaidasLP2)
        Me.GpCOFINSPres3.Controls.Add(Me.txtCSTCofinsLP2)
        Me.GpCOFINSPres3.Controls.Add(Me.Label246)
        Me.GpCOFINSPres3.Controls.Add(Me.txtLPresCOFINSMonofasico_2)
        Me.GpCOFINSPres3.Controls.Add(Me.txtLPresCOFINSAliq_2)
        Me.GpCOFINSPres3.Controls.Add(Me.txtLPresCOFINSValor_2)
        Me.GpCOFINSPres3.Enabled = False
        Me.GpCOFINSPres3.Location = New System.Drawing.Point(339, 60)
        Me.GpCOFINSPres3.Name = "GpCOFINSPres3"
        Me.GpCOFINSPres3.Size = New System.Drawing.Size(263, 65)
        Me.GpCOFINSPres3.TabIndex = 96
        Me.GpCOFINSPres3.TabStop = False
        Me.GpCOFINSPres3.Text = "Regime Cumulativo"
        '
        'lblCSTCOFINSSaidasLP2
        '
        Me.lblCSTCOFINSSaidasLP2.AutoSize = True
        Me.lblCSTCOFINSSaidasLP2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCSTCOFINSSaidasLP2.Location = New System.Drawing.Point(194, 41)
        Me.lblCSTCOFINSSaidasLP2.Name = "lblCSTCOFINSSaidasLP2"
        Me.lblCSTCOFINSSaidasLP2.Size = New System.Drawing.Size(14, 13)
        Me.lblCSTCOFINSSaidasLP2.TabIndex = 105
        Me.lblCSTCOFINSSaidasLP2.Text = "S"
        Me.lblCSTCOFINSSaidasLP2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label244
        '
        Me.Label244.AutoSize = True
        Me.Label244.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

    End Sub

End Class

Partial Class frmProduto
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart9()
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(50, 13)
        Me.Label98.TabIndex = 83
        Me.Label98.Text = "Alíquota:"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox18
        '
        Me.TextBox18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox18.Location = New System.Drawing.Point(60, 30)
        Me.TextBox18.MaxLength = 0
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.ReadOnly = True
        Me.TextBox18.Size = New System.Drawing.Size(60, 20)
        Me.TextBox18.TabIndex = 82
        Me.TextBox18.Text = "99,99"
        Me.TextBox18.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox19
        '
        Me.TextBox19.BackColor = System.Drawing.Color.White
        Me.TextBox19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox19.Location = New System.Drawing.Point(6, 30)
        Me.TextBox19.MaxLength = 0
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(47, 20)
        Me.TextBox19.TabIndex = 81
        Me.TextBox19.Text = "999"
        Me.TextBox19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.Location = New System.Drawing.Point(6, 14)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(49, 13)
        Me.Label99.TabIndex = 80
        Me.Label99.Text = "Cód. EX:"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.Location = New System.Drawing.Point(1, 21)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(121, 13)
        Me.Label100.TabIndex = 82
        Me.Label100.Text = "Sua Situação Tributária:"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.Location = New System.Drawing.Point(5, 46)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(118, 13)
        Me.Label101.TabIndex = 78
        Me.Label101.Text = "Indicador de Apuração:"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox41
        '
        Me.GroupBox41.Controls.Add(Me.TextBox20)
        Me.GroupBox41.Controls.Add(Me.Label102)
        Me.GroupBox41.Controls.Add(Me.ComboBox6)
        Me.GroupBox41.Controls.Add(Me.Label104)
        Me.GroupBox41.Controls.Add(Me.TextBox21)
        Me.GroupBox41.Controls.Add(Me.ComboBox7)
        Me.GroupBox41.Controls.Add(Me.Label105)
        Me.GroupBox41.Controls.Add(Me.GroupBox42)
        Me.GroupBox41.Controls.Add(Me.TextBox25)
        Me.GroupBox41.Controls.Add(Me.Label109)
        Me.GroupBox41.Controls.Add(Me.Label110)
        Me.GroupBox41.Controls.Add(Me.GroupBox43)
        Me.GroupBox41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox41.Location = New System.Drawing.Point(3, 104)
        Me.GroupBox41.Name = "GroupBox41"
        Me.GroupBox41.Size = New System.Drawing.Size(610, 171)
        Me.GroupBox41.TabIndex = 73
        Me.GroupBox41.TabStop = False
        Me.GroupBox41.Text = "Dados do P.I.S."
        '
        'TextBox20
        '
        Me.TextBox20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox20.Location = New System.Drawing.Point(363, 147)
        Me.TextBox20.MaxLength = 3
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(38, 20)
        Me.TextBox20.TabIndex = 103
        Me.TextBox20.Text = " 999"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.Location = New System.Drawing.Point(8, 152)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(353, 13)
        Me.Label102.TabIndex = 102
        Me.Label102.Text = "Cod. Nat. Rec. Ind. Isentas, Não Alcançadas pela Incidência (aliq. zero) :"
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox6
        '
        Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Location = New System.Drawing.Point(157, 33)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(442, 21)
        Me.ComboBox6.TabIndex = 101
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.Location = New System.Drawing.Point(8, 36)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(137, 13)
        Me.Label104.TabIndex = 100
        Me.Label104.Text = "Situação Tributária (Saída):"
        Me.Label104.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox21
        '
        Me.TextBox21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox21.Location = New System.Drawing.Point(338, 123)
        Me.TextBox21.MaxLength = 3
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(38, 20)
        Me.TextBox21.TabIndex = 98
        Me.TextBox21.Text = "999"
        '
        'ComboBox7
        '
        Me.ComboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Location = New System.Drawing.Point(157, 11)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(442, 21)
        Me.ComboBox7.TabIndex = 1
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.Location = New System.Drawing.Point(8, 128)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(332, 13)
        Me.Label105.TabIndex = 97
        Me.Label105.Text = "Cod. Nat. Rec. Isentas, Não Alcançadas pela Incidência (aliq. zero) :"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox42
        '
        Me.GroupBox42.Controls.Add(Me.Label106)
        Me.GroupBox42.Controls.Add(Me.Label107)
        Me.GroupBox42.Controls.Add(Me.Label108)
        Me.GroupBox42.Controls.Add(Me.TextBox22)
        Me.GroupBox42.Controls.Add(Me.TextBox23)
        Me.GroupBox42.Controls.Add(Me.TextBox24)
        Me.GroupBox42.Location = New System.Drawing.Point(339, 57)
        Me.GroupBox42.Name = "GroupBox42"
        Me.GroupBox42.Size = New System.Drawing.Size(191, 65)
        Me.GroupBox42.TabIndex = 96
        Me.GroupBox42.TabStop = False
        Me.GroupBox42.Text = "Regime Cumulativo"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.Location = New System.Drawing.Point(60, 20)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(34, 13)
        Me.Label106.TabIndex = 96
        Me.Label106.Text = "Valor:"
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.Location = New System.Drawing.Point(125, 20)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(65, 13)
        Me.Label107.TabIndex = 93
        Me.Label107.Text = "Monofásico:"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.Location = New System.Drawing.Point(3, 20)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(50, 13)
        Me.Label108.TabIndex = 92
        Me.Label108.Text = "Alíquota:"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox22
        '
        Me.TextBox22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox22.Location = New System.Drawing.Point(125, 35)
        Me.TextBox22.MaxLength = 0
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(60, 20)
        Me.TextBox22.TabIndex = 84
        Me.TextBox22.Text = "99,99"
        Me.TextBox22.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox23
        '
        Me.TextBox23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox23.Location = New System.Drawing.Point(6, 36)
        Me.TextBox23.MaxLength = 0
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(47, 20)
        Me.TextBox23.TabIndex = 83
        Me.TextBox23.Text = "99,99"
        Me.TextBox23.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox24
        '
        Me.TextBox24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox24.Location = New System.Drawing.Point(59, 36)
        Me.TextBox24.MaxLength = 0
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New System.Drawing.Size(60, 20)
        Me.TextBox24.TabIndex = 82
        Me.TextBox24.Text = "99,9999"
        Me.TextBox24.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox25
        '
        Me.TextBox25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox25.Location = New System.Drawing.Point(410, 139)
        Me.TextBox25.MaxLength = 30
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New System.Drawing.Size(193, 20)
        Me.TextBox25.TabIndex = 95
        Me.TextBox25.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCZ"
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.Location = New System.Drawing.Point(410, 123)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(44, 13)
        Me.Label109.TabIndex = 94
        Me.Label109.Text = "Lei PIS:"
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.Location = New System.Drawing.Point(8, 19)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(145, 13)
        Me.Label110.TabIndex = 84
        Me.Label110.Text = "Situação Tributária (Entrada):"
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox43
        '
        Me.GroupBox43.Controls.Add(Me.Label111)
        Me.GroupBox43.Controls.Add(Me.TextBox26)
        Me.GroupBox43.Controls.Add(Me.Label112)
        Me.GroupBox43.Controls.Add(Me.Label113)
        Me.GroupBox43.Controls.Add(Me.Label114)
        Me.GroupBox43.Controls.Add(Me.TextBox27)
        Me.GroupBox43.Controls.Add(Me.TextBox28)
        Me.GroupBox43.Controls.Add(Me.TextBox29)
        Me.GroupBox43.Location = New System.Drawing.Point(9, 57)
        Me.GroupBox43.Name = "GroupBox43"
        Me.GroupBox43.Size = New System.Drawing.Size(321, 65)
        Me.GroupBox43.TabIndex = 90
        Me.GroupBox43.TabStop = False
        Me.GroupBox43.Text = "Regime Não Cumulativo"
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.Location = New System.Drawing.Point(14, 42)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(97, 13)
        Me.Label111.TabIndex = 98
        Me.Label111.Text = "Alíquota de Saída:"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox26
        '
        Me.TextBox26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox26.Location = New System.Drawing.Point(116, 39)
        Me.TextBox26.MaxLength = 0
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.Size = New System.Drawing.Size(47, 20)
        Me.TextBox26.TabIndex = 97
        Me.TextBox26.Text = "99,99"
        Me.TextBox26.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.Location = New System.Drawing.Point(217, 17)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(34, 13)
        Me.Label112.TabIndex = 96
        Me.Label112.Text = "Valor:"
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.Location = New System.Drawing.Point(186, 42)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(65, 13)
        Me.Label113.TabIndex = 93
        Me.Label113.Text = "Monofásico:"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.Location = New System.Drawing.Point(6, 20)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(105, 13)
        Me.Label114.TabIndex = 92
        Me.Label114.Text = "Alíquota de Entrada:"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox27
        '
        Me.TextBox27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox27.Location = New System.Drawing.Point(252, 40)
        Me.TextBox27.MaxLength = 0
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.Size = New System.Drawing.Size(60, 20)
        Me.TextBox27.TabIndex = 84
        Me.TextBox27.Text = "99,99"
        Me.TextBox27.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox28
        '
        Me.TextBox28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox28.Location = New System.Drawing.Point(116, 17)
        Me.TextBox28.MaxLength = 0
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.Size = New System.Drawing.Size(47, 20)
        Me.TextBox28.TabIndex = 83
        Me.TextBox28.Text = "99,99"
        Me.TextBox28.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox29
        '
        Me.TextBox29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox29.Location = New System.Drawing.Point(252, 14)
        Me.TextBox29.MaxLength = 0
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.Size = New System.Drawing.Size(60, 20)
        Me.TextBox29.TabIndex = 82
        Me.TextBox29.Text = "99,9999"
        Me.TextBox29.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox44
        '
        Me.GroupBox44.Controls.Add(Me.Button3)
        Me.GroupBox44.Controls.Add(Me.ComboBox8)
        Me.GroupBox44.Controls.Add(Me.MaskedTextBox3)
        Me.GroupBox44.Controls.Add(Me.Label115)
        Me.GroupBox44.Controls.Add(Me.Label116)
        Me.GroupBox44.Controls.Add(Me.Label117)
        Me.GroupBox44.Controls.Add(Me.TextBox30)
        Me.GroupBox44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox44.Location = New System.Drawing.Point(9, 451)
        Me.GroupBox44.Name = "GroupBox44"
        Me.GroupBox44.Size = New System.Drawing.Size(287, 61)
        Me.GroupBox44.TabIndex = 104
        Me.GroupBox44.TabStop = False
        Me.GroupBox44.Text = "Vigência:"
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Image = My.Resources.Resources.DeleteHS
        Me.Button3.Location = New System.Drawing.Point(259, 13)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(25, 21)
        Me.Button3.TabIndex = 131
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ComboBox8
        '
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Location = New System.Drawing.Point(52, 12)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(93, 21)
        Me.ComboBox8.TabIndex = 100
        '
        'MaskedTextBox3
        '
        Me.MaskedTextBox3.Location = New System.Drawing.Point(183, 13)
        Me.MaskedTextBox3.Mask = "00/00/0000"
        Me.MaskedTextBox3.Name = "MaskedTextBox3"
        Me.MaskedTextBox3.Size = New System.Drawing.Size(70, 20)
        Me.MaskedTextBox3.TabIndex = 101
        Me.MaskedTextBox3.ValidatingType = GetType(Date)
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.Location = New System.Drawing.Point(16, 16)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(35, 13)
        Me.Label115.TabIndex = 84
        Me.Label115.Text = "Inicio:"
        Me.Label115.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.Location = New System.Drawing.Point(16, 39)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(148, 13)
        Me.Label116.TabIndex = 95
        Me.Label116.Text = "Unidade PIS/COFINS em R$:"
        Me.Label116.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label117.Location = New System.Drawing.Point(145, 16)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(32, 13)
        Me.Label117.TabIndex = 81
        Me.Label117.Text = "Final:"
        Me.Label117.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox30
        '
        Me.TextBox30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox30.Location = New System.Drawing.Point(169, 36)
        Me.TextBox30.MaxLength = 0
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.Size = New System.Drawing.Size(82, 20)
        Me.TextBox30.TabIndex = 94
        Me.TextBox30.Text = "AAAAAA"
        Me.TextBox30.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox45
        '
        Me.GroupBox45.Controls.Add(Me.TextBox31)
        Me.GroupBox45.Controls.Add(Me.Label118)
        Me.GroupBox45.Controls.Add(Me.ComboBox9)
        Me.GroupBox45.Controls.Add(Me.Label119)
        Me.GroupBox45.Controls.Add(Me.Label120)
        Me.GroupBox45.Controls.Add(Me.TextBox32)
        Me.GroupBox45.Controls.Add(Me.ComboBox10)
        Me.GroupBox45.Controls.Add(Me.Label121)
        Me.GroupBox45.Controls.Add(Me.GroupBox46)
        Me.GroupBox45.Controls.Add(Me.TextBox36)
        Me.GroupBox45.Controls.Add(Me.Label125)
        Me.GroupBox45.Controls.Add(Me.GroupBox47)
        Me.GroupBox45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox45.Location = New System.Drawing.Point(5, 275)
        Me.GroupBox45.Name = "GroupBox45"
        Me.GroupBox45.Size = New System.Drawing.Size(610, 177)
        Me.GroupBox45.TabIndex = 102
        Me.GroupBox45.TabStop = False
        Me.GroupBox45.Text = "Dados do COFINS"
        '
        'TextBox31
        '
        Me.TextBox31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox31.Location = New System.Drawing.Point(365, 148)
        Me.TextBox31.MaxLength = 0
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.Size = New System.Drawing.Size(38, 20)
        Me.TextBox31.TabIndex = 107
        Me.TextBox31.Text = "999"
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.Location = New System.Drawing.Point(11, 151)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(353, 13)
        Me.Label118.TabIndex = 106
        Me.Label118.Text = "Cod. Nat. Rec. Ind. Isentas, Não Alcançadas pela Incidência (aliq. zero) :"
        Me.Label118.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox9
        '
        Me.ComboBox9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.Location = New System.Drawing.Point(157, 33)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(442, 21)
        Me.ComboBox9.TabIndex = 105
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.Location = New System.Drawing.Point(8, 33)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(137, 13)
        Me.Label119.TabIndex = 104
        Me.Label119.Text = "Situação Tributária (Saída):"
        Me.Label119.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.Location = New System.Drawing.Point(8, 16)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(145, 13)
        Me.Label120.TabIndex = 103
        Me.Label120.Text = "Situação Tributária (Entrada):"
        Me.Label120.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox32
        '
        Me.TextBox32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox32.Location = New System.Drawing.Point(339, 126)
        Me.TextBox32.MaxLength = 0
        Me.TextBox32.Name = "TextBox32"
        Me.TextBox32.Size = New System.Drawing.Size(38, 20)
        Me.TextBox32.TabIndex = 101
        Me.TextBox32.Text = "999"
        '
        'ComboBox10
        '
        Me.ComboBox10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.Location = New System.Drawing.Point(157, 13)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(442, 21)
        Me.ComboBox10.TabIndex = 2
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.Location = New System.Drawing.Point(11, 129)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(332, 13)
        Me.Label121.TabIndex = 100
        Me.Label121.Text = "Cod. Nat. Rec. Isentas, Não Alcançadas pela Incidência (aliq. zero) :"
        Me.Label121.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox46
        '
        Me.GroupBox46.Controls.Add(Me.Label122)
        Me.GroupBox46.Controls.Add(Me.Label123)
        Me.GroupBox46.Controls.Add(Me.Label124)
        Me.GroupBox46.Controls.Add(Me.TextBox33)
        Me.GroupBox46.Controls.Add(Me.TextBox34)
        Me.GroupBox46.Controls.Add(Me.TextBox35)
        Me.GroupBox46.Location = New System.Drawing.Point(339, 60)
        Me.GroupBox46.Name = "GroupBox46"
        Me.GroupBox46.Size = New System.Drawing.Size(191, 65)
        Me.GroupBox46.TabIndex = 96
        Me.GroupBox46.TabStop = False
        Me.GroupBox46.Text = "Regime Cumulativo"
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.Location = New System.Drawing.Point(60, 21)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(34, 13)
        Me.Label122.TabIndex = 96
        Me.Label122.Text = "Valor:"
        Me.Label122.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.Location = New System.Drawing.Point(125, 20)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(65, 13)
        Me.Label123.TabIndex = 93
        Me.Label123.Text = "Monofásico:"
        Me.Label123.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label124.Location = New System.Drawing.Point(6, 20)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(50, 13)
        Me.Label124.TabIndex = 92
        Me.Label124.Text = "Alíquota:"
        Me.Label124.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox33
        '
        Me.TextBox33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox33.Location = New System.Drawing.Point(125, 36)
        Me.TextBox33.MaxLength = 3
        Me.TextBox33.Name = "TextBox33"
        Me.TextBox33.Size = New System.Drawing.Size(60, 20)
        Me.TextBox33.TabIndex = 84
        Me.TextBox33.Text = "99,99"
        Me.TextBox33.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox34
        '
        Me.TextBox34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox34.Location = New System.Drawing.Point(6, 36)
        Me.TextBox34.MaxLength = 0
        Me.TextBox34.Name = "TextBox34"
        Me.TextBox34.Size = New System.Drawing.Size(47, 20)
        Me.TextBox34.TabIndex = 83
        Me.TextBox34.Text = "99,99"
        Me.TextBox34.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox35
        '
        Me.TextBox35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox35.Location = New System.Drawing.Point(59, 37)
        Me.TextBox35.MaxLength = 0
        Me.TextBox35.Name = "TextBox35"
        Me.TextBox35.Size = New System.Drawing.Size(60, 20)
        Me.TextBox35.TabIndex = 82
        Me.TextBox35.Text = "99,9999"
        Me.TextBox35.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox36
        '
        Me.TextBox36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox36.Location = New System.Drawing.Point(410, 139)
        Me.TextBox36.MaxLength = 30
        Me.TextBox36.Name = "TextBox36"
        Me.TextBox36.Size = New System.Drawing.Size(192, 20)
        Me.TextBox36.TabIndex = 95
        Me.TextBox36.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCZ"
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label125.Location = New System.Drawing.Point(407, 123)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(66, 13)
        Me.Label125.TabIndex = 94
        Me.Label125.Text = "Lei COFINS:"
        Me.Label125.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox47
        '
        Me.GroupBox47.Controls.Add(Me.Label126)
        Me.GroupBox47.Controls.Add(Me.Label127)
        Me.GroupBox47.Controls.Add(Me.TextBox37)
        Me.GroupBox47.Controls.Add(Me.Label128)
        Me.GroupBox47.Controls.Add(Me.Label129)
        Me.GroupBox47.Controls.Add(Me.TextBox38)
        Me.GroupBox47.Controls.Add(Me.TextBox39)
        Me.GroupBox47.Controls.Add(Me.TextBox40)
        Me.GroupBox47.Location = New System.Drawing.Point(9, 56)
        Me.GroupBox47.Name = "GroupBox47"
        Me.GroupBox47.Size = New System.Drawing.Size(321, 65)
        Me.GroupBox47.TabIndex = 90
        Me.GroupBox47.TabStop = False
        Me.GroupBox47.Text = "Regime Não Cumulativo"
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label126.Location = New System.Drawing.Point(14, 42)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(97, 13)
        Me.Label126.TabIndex = 100
        Me.Label126.Text = "Alíquota de Saída:"
        Me.Label126.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label127.Location = New System.Drawing.Point(217, 16)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(34, 13)
        Me.Label127.TabIndex = 96
        Me.Label127.Text = "Valor:"
        Me.Label127.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox37
        '
        Me.TextBox37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox37.Location = New System.Drawing.Point(116, 39)
        Me.TextBox37.MaxLength = 0
        Me.TextBox37.Name = "TextBox37"
        Me.TextBox37.Size = New System.Drawing.Size(47, 20)
        Me.TextBox37.TabIndex = 99
        Me.TextBox37.Text = "99,99"
        Me.TextBox37.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label128.Location = New System.Drawing.Point(186, 39)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(65, 13)
        Me.Label128.TabIndex = 93
        Me.Label128.Text = "Monofásico:"
        Me.Label128.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label129.Location = New System.Drawing.Point(7, 20)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(105, 13)
        Me.Label129.TabIndex = 92
        Me.Label129.Text = "Alíquota de Entrada:"
        Me.Label129.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox38
        '
        Me.TextBox38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox38.Location = New System.Drawing.Point(252, 36)
        Me.TextBox38.MaxLength = 0
        Me.TextBox38.Name = "TextBox38"
        Me.TextBox38.Size = New System.Drawing.Size(60, 20)
        Me.TextBox38.TabIndex = 84
        Me.TextBox38.Text = "99,99"
        Me.TextBox38.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox39
        '
        Me.TextBox39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox39.Location = New System.Drawing.Point(116, 18)
        Me.TextBox39.MaxLength = 0
        Me.TextBox39.Name = "TextBox39"
        Me.TextBox39.Size = New System.Drawing.Size(47, 20)
        Me.TextBox39.TabIndex = 83
        Me.TextBox39.Text = "99,99"
        Me.TextBox39.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox40
        '
        Me.TextBox40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox40.Location = New System.Drawing.Point(252, 13)
        Me.TextBox40.MaxLength = 0
        Me.TextBox40.Name = "TextBox40"
        Me.TextBox40.Size = New System.Drawing.Size(60, 20)
        Me.TextBox40.TabIndex = 82
        Me.TextBox40.Text = "99,9999"
        Me.TextBox40.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox48
        '
        Me.GroupBox48.Controls.Add(Me.TextBox41)
        Me.GroupBox48.Controls.Add(Me.Label130)
        Me.GroupBox48.Controls.Add(Me.TextBox42)
        Me.GroupBox48.Controls.Add(Me.ComboBox11)
        Me.GroupBox48.Controls.Add(Me.TextBox43)
        Me.GroupBox48.Controls.Add(Me.ComboBox12)
        Me.GroupBox48.Controls.Add(Me.Label131)
        Me.GroupBox48.Controls.Add(Me.GroupBox49)
        Me.GroupBox48.Controls.Add(Me.Label135)
        Me.GroupBox48.Controls.Add(Me.Label136)
        Me.GroupBox48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox48.Location = New System.Drawing.Point(1, 3)
        Me.GroupBox48.Name = "GroupBox48"
        Me.GroupBox48.Size = New System.Drawing.Size(522, 98)
        Me.GroupBox48.TabIndex = 100
        Me.GroupBox48.TabStop = False
        Me.GroupBox48.Text = "Dados do I.P.I."
        '
        'TextBox41
        '
        Me.TextBox41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox41.Location = New System.Drawing.Point(140, 70)
        Me.TextBox41.MaxLength = 3
        Me.TextBox41.Name = "TextBox41"
        Me.TextBox41.Size = New System.Drawing.Size(38, 20)
        Me.TextBox41.TabIndex = 100
        Me.TextBox41.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCZ"
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label130.Location = New System.Drawing.Point(1, 76)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(137, 13)
        Me.Label130.TabIndex = 99
        Me.Label130.Text = "Código Enquadramento IPI:"
        Me.Label130.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox42
        '
        Me.TextBox42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox42.Location = New System.Drawing.Point(450, 70)
        Me.TextBox42.MaxLength = 0
        Me.TextBox42.Name = "TextBox42"
        Me.TextBox42.ReadOnly = True
        Me.TextBox42.Size = New System.Drawing.Size(60, 20)
        Me.TextBox42.TabIndex = 84
        Me.TextBox42.Text = "99,99"
        Me.TextBox42.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ComboBox11
        '
        Me.ComboBox11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox11.FormattingEnabled = True
        Me.ComboBox11.Location = New System.Drawing.Point(124, 44)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Size = New System.Drawing.Size(190, 21)
        Me.ComboBox11.TabIndex = 98
        '
        'TextBox43
        '
        Me.TextBox43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox43.Location = New System.Drawing.Point(355, 17)
        Me.TextBox43.MaxLength = 30
        Me.TextBox43.Name = "TextBox43"
        Me.TextBox43.Size = New System.Drawing.Size(165, 20)
        Me.TextBox43.TabIndex = 97
        Me.TextBox43.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCZ"
        '
        'ComboBox12
        '
        Me.ComboBox12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox12.FormattingEnabled = True
        Me.ComboBox12.Location = New System.Drawing.Point(124, 18)
        Me.ComboBox12.Name = "ComboBox12"
        Me.ComboBox12.Size = New System.Drawing.Size(190, 21)
        Me.ComboBox12.TabIndex = 0
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label131.Location = New System.Drawing.Point(317, 21)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(40, 13)
        Me.Label131.TabIndex = 96
        Me.Label131.Text = "Lei IPI:"
        Me.Label131.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox49
        '
        Me.GroupBox49.Controls.Add(Me.Label132)
        Me.GroupBox49.Controls.Add(Me.Label133)
        Me.GroupBox49.Controls.Add(Me.TextBox44)
        Me.GroupBox49.Controls.Add(Me.TextBox45)
        Me.GroupBox49.Controls.Add(Me.Label134)
        Me.GroupBox49.Location = New System.Drawing.Point(325, 40)
        Me.GroupBox49.Name = "GroupBox49"
        Me.GroupBox49.Size = New System.Drawing.Size(195, 55)
        Me.GroupBox49.TabIndex = 84
        Me.GroupBox49.TabStop = False
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label132.Location = New System.Drawing.Point(122, 14)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(65, 13)
        Me.Label132.TabIndex = 84
        Me.Label132.Text = "Valor Pauta:"
        Me.Label132.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label133.Location = New System.Drawing.Point(59, 14)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(50, 13)
        Me.Label133.TabIndex = 83
        Me.Label133.Text = "Alíquota:"
        Me.Label133.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox44
        '
        Me.TextBox44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox44.Location = New System.Drawing.Point(60, 30)
        Me.TextBox44.MaxLength = 0
        Me.TextBox44.Name = "TextBox44"
        Me.TextBox44.ReadOnly = True
        Me.TextBox44.Size = New System.Drawing.Size(60, 20)
        Me.TextBox44.TabIndex = 82
        Me.TextBox44.Text = "99,99"
        Me.TextBox44.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox45
        '
        Me.TextBox45.BackColor = System.Drawing.Color.White
        Me.TextBox45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox45.Location = New System.Drawing.Point(6, 30)
        Me.TextBox45.MaxLength = 0
        Me.TextBox45.Name = "TextBox45"
        Me.TextBox45.Size = New System.Drawing.Size(47, 20)
        Me.TextBox45.TabIndex = 81
        Me.TextBox45.Text = "999"
        Me.TextBox45.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label134.Location = New System.Drawing.Point(6, 14)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(49, 13)
        Me.Label134.TabIndex = 80
        Me.Label134.Text = "Cód. EX:"
        Me.Label134.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label135.Location = New System.Drawing.Point(1, 21)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(121, 13)
        Me.Label135.TabIndex = 82
        Me.Label135.Text = "Sua Situação Tributária:"
        Me.Label135.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label136.Location = New System.Drawing.Point(5, 46)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(118, 13)
        Me.Label136.TabIndex = 78
        Me.Label136.Text = "Indicador de Apuração:"
        Me.Label136.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox50
        '
        Me.GroupBox50.Controls.Add(Me.TextBox46)
        Me.GroupBox50.Controls.Add(Me.Label137)
        Me.GroupBox50.Controls.Add(Me.ComboBox13)
        Me.GroupBox50.Controls.Add(Me.Label138)
        Me.GroupBox50.Controls.Add(Me.TextBox47)
        Me.GroupBox50.Controls.Add(Me.ComboBox14)
        Me.GroupBox50.Controls.Add(Me.Label139)
        Me.GroupBox50.Controls.Add(Me.GroupBox51)
        Me.GroupBox50.Controls.Add(Me.TextBox51)
        Me.GroupBox50.Controls.Add(Me.Label143)
        Me.GroupBox50.Controls.Add(Me.Label144)
        Me.GroupBox50.Controls.Add(Me.GroupBox52)
        Me.GroupBox50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox50.Location = New System.Drawing.Point(3, 104)
        Me.GroupBox50.Name = "GroupBox50"
        Me.GroupBox50.Size = New System.Drawing.Size(610, 171)
        Me.GroupBox50.TabIndex = 73
        Me.GroupBox50.TabStop = False
        Me.GroupBox50.Text = "Dados do P.I.S."
        '
        'TextBox46
        '
        Me.TextBox46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox46.Location = New System.Drawing.Point(363, 147)
        Me.TextBox46.MaxLength = 3
        Me.TextBox46.Name = "TextBox46"
        Me.TextBox46.Size = New System.Drawing.Size(38, 20)
        Me.TextBox46.TabIndex = 103
        Me.TextBox46.Text = " 999"
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label137.Location = New System.Drawing.Point(8, 152)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(353, 13)
        Me.Label137.TabIndex = 102
        Me.Label137.Text = "Cod. Nat. Rec. Ind. Isentas, Não Alcançadas pela Incidência (aliq. zero) :"
        Me.Label137.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox13
        '
        Me.ComboBox13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox13.FormattingEnabled = True
        Me.ComboBox13.Location = New System.Drawing.Point(157, 33)
        Me.ComboBox13.Name = "ComboBox13"
        Me.ComboBox13.Size = New System.Drawing.Size(442, 21)
        Me.ComboBox13.TabIndex = 101
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label138.Location = New System.Drawing.Point(8, 36)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(137, 13)
        Me.Label138.TabIndex = 100
        Me.Label138.Text = "Situação Tributária (Saída):"
        Me.Label138.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    End Sub
End Class

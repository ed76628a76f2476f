Partial Public Class frmProduto
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart10()
        Me.TextBox47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox47.Location = New System.Drawing.Point(338, 123)
        Me.TextBox47.MaxLength = 3
        Me.TextBox47.Name = "TextBox47"
        Me.TextBox47.Size = New System.Drawing.Size(38, 20)
        Me.TextBox47.TabIndex = 98
        Me.TextBox47.Text = "999"
        '
        'ComboBox14
        '
        Me.ComboBox14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox14.FormattingEnabled = True
        Me.ComboBox14.Location = New System.Drawing.Point(157, 11)
        Me.ComboBox14.Name = "ComboBox14"
        Me.ComboBox14.Size = New System.Drawing.Size(442, 21)
        Me.ComboBox14.TabIndex = 1
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label139.Location = New System.Drawing.Point(8, 128)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(332, 13)
        Me.Label139.TabIndex = 97
        Me.Label139.Text = "Cod. Nat. Rec. Isentas, Não Alcançadas pela Incidência (aliq. zero) :"
        Me.Label139.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox51
        '
        Me.GroupBox51.Controls.Add(Me.Label140)
        Me.GroupBox51.Controls.Add(Me.Label141)
        Me.GroupBox51.Controls.Add(Me.Label142)
        Me.GroupBox51.Controls.Add(Me.TextBox48)
        Me.GroupBox51.Controls.Add(Me.TextBox49)
        Me.GroupBox51.Controls.Add(Me.TextBox50)
        Me.GroupBox51.Location = New System.Drawing.Point(339, 57)
        Me.GroupBox51.Name = "GroupBox51"
        Me.GroupBox51.Size = New System.Drawing.Size(191, 65)
        Me.GroupBox51.TabIndex = 96
        Me.GroupBox51.TabStop = False
        Me.GroupBox51.Text = "Regime Cumulativo"
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label140.Location = New System.Drawing.Point(60, 20)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(34, 13)
        Me.Label140.TabIndex = 96
        Me.Label140.Text = "Valor:"
        Me.Label140.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label141.Location = New System.Drawing.Point(125, 20)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(65, 13)
        Me.Label141.TabIndex = 93
        Me.Label141.Text = "Monofásico:"
        Me.Label141.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label142.Location = New System.Drawing.Point(3, 20)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(50, 13)
        Me.Label142.TabIndex = 92
        Me.Label142.Text = "Alíquota:"
        Me.Label142.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox48
        '
        Me.TextBox48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox48.Location = New System.Drawing.Point(125, 35)
        Me.TextBox48.MaxLength = 0
        Me.TextBox48.Name = "TextBox48"
        Me.TextBox48.Size = New System.Drawing.Size(60, 20)
        Me.TextBox48.TabIndex = 84
        Me.TextBox48.Text = "99,99"
        Me.TextBox48.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox49
        '
        Me.TextBox49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox49.Location = New System.Drawing.Point(6, 36)
        Me.TextBox49.MaxLength = 0
        Me.TextBox49.Name = "TextBox49"
        Me.TextBox49.Size = New System.Drawing.Size(47, 20)
        Me.TextBox49.TabIndex = 83
        Me.TextBox49.Text = "99,99"
        Me.TextBox49.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox50
        '
        Me.TextBox50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox50.Location = New System.Drawing.Point(59, 36)
        Me.TextBox50.MaxLength = 0
        Me.TextBox50.Name = "TextBox50"
        Me.TextBox50.Size = New System.Drawing.Size(60, 20)
        Me.TextBox50.TabIndex = 82
        Me.TextBox50.Text = "99,9999"
        Me.TextBox50.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox51
        '
        Me.TextBox51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox51.Location = New System.Drawing.Point(410, 139)
        Me.TextBox51.MaxLength = 30
        Me.TextBox51.Name = "TextBox51"
        Me.TextBox51.Size = New System.Drawing.Size(193, 20)
        Me.TextBox51.TabIndex = 95
        Me.TextBox51.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCZ"
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label143.Location = New System.Drawing.Point(410, 123)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(44, 13)
        Me.Label143.TabIndex = 94
        Me.Label143.Text = "Lei PIS:"
        Me.Label143.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label144.Location = New System.Drawing.Point(8, 19)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(145, 13)
        Me.Label144.TabIndex = 84
        Me.Label144.Text = "Situação Tributária (Entrada):"
        Me.Label144.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox52
        '
        Me.GroupBox52.Controls.Add(Me.Label145)
        Me.GroupBox52.Controls.Add(Me.TextBox52)
        Me.GroupBox52.Controls.Add(Me.Label146)
        Me.GroupBox52.Controls.Add(Me.Label147)
        Me.GroupBox52.Controls.Add(Me.Label148)
        Me.GroupBox52.Controls.Add(Me.TextBox53)
        Me.GroupBox52.Controls.Add(Me.TextBox54)
        Me.GroupBox52.Controls.Add(Me.TextBox55)
        Me.GroupBox52.Location = New System.Drawing.Point(9, 57)
        Me.GroupBox52.Name = "GroupBox52"
        Me.GroupBox52.Size = New System.Drawing.Size(321, 65)
        Me.GroupBox52.TabIndex = 90
        Me.GroupBox52.TabStop = False
        Me.GroupBox52.Text = "Regime Não Cumulativo"
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label145.Location = New System.Drawing.Point(14, 42)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(97, 13)
        Me.Label145.TabIndex = 98
        Me.Label145.Text = "Alíquota de Saída:"
        Me.Label145.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox52
        '
        Me.TextBox52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox52.Location = New System.Drawing.Point(116, 39)
        Me.TextBox52.MaxLength = 0
        Me.TextBox52.Name = "TextBox52"
        Me.TextBox52.Size = New System.Drawing.Size(47, 20)
        Me.TextBox52.TabIndex = 97
        Me.TextBox52.Text = "99,99"
        Me.TextBox52.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label146.Location = New System.Drawing.Point(217, 17)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(34, 13)
        Me.Label146.TabIndex = 96
        Me.Label146.Text = "Valor:"
        Me.Label146.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label147.Location = New System.Drawing.Point(186, 42)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(65, 13)
        Me.Label147.TabIndex = 93
        Me.Label147.Text = "Monofásico:"
        Me.Label147.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label148.Location = New System.Drawing.Point(6, 20)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(105, 13)
        Me.Label148.TabIndex = 92
        Me.Label148.Text = "Alíquota de Entrada:"
        Me.Label148.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox53
        '
        Me.TextBox53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox53.Location = New System.Drawing.Point(252, 40)
        Me.TextBox53.MaxLength = 0
        Me.TextBox53.Name = "TextBox53"
        Me.TextBox53.Size = New System.Drawing.Size(60, 20)
        Me.TextBox53.TabIndex = 84
        Me.TextBox53.Text = "99,99"
        Me.TextBox53.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox54
        '
        Me.TextBox54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox54.Location = New System.Drawing.Point(116, 17)
        Me.TextBox54.MaxLength = 0
        Me.TextBox54.Name = "TextBox54"
        Me.TextBox54.Size = New System.Drawing.Size(47, 20)
        Me.TextBox54.TabIndex = 83
        Me.TextBox54.Text = "99,99"
        Me.TextBox54.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox55
        '
        Me.TextBox55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox55.Location = New System.Drawing.Point(252, 14)
        Me.TextBox55.MaxLength = 0
        Me.TextBox55.Name = "TextBox55"
        Me.TextBox55.Size = New System.Drawing.Size(60, 20)
        Me.TextBox55.TabIndex = 82
        Me.TextBox55.Text = "99,9999"
        Me.TextBox55.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox53
        '
        Me.GroupBox53.Controls.Add(Me.Button4)
        Me.GroupBox53.Controls.Add(Me.MaskedTextBox4)
        Me.GroupBox53.Controls.Add(Me.Label149)
        Me.GroupBox53.Location = New System.Drawing.Point(527, 6)
        Me.GroupBox53.Name = "GroupBox53"
        Me.GroupBox53.Size = New System.Drawing.Size(86, 98)
        Me.GroupBox53.TabIndex = 101
        Me.GroupBox53.TabStop = False
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(17, 68)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(50, 23)
        Me.Button4.TabIndex = 100
        Me.Button4.Text = "ok"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'MaskedTextBox4
        '
        Me.MaskedTextBox4.Location = New System.Drawing.Point(7, 44)
        Me.MaskedTextBox4.Mask = "00/00/0000"
        Me.MaskedTextBox4.Name = "MaskedTextBox4"
        Me.MaskedTextBox4.Size = New System.Drawing.Size(70, 20)
        Me.MaskedTextBox4.TabIndex = 99
        Me.MaskedTextBox4.ValidatingType = GetType(Date)
        '
        'Label149
        '
        Me.Label149.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label149.Location = New System.Drawing.Point(6, 11)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(71, 35)
        Me.Label149.TabIndex = 98
        Me.Label149.Text = "Ver Impostos na Data de:"
        Me.Label149.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox54
        '
        Me.GroupBox54.Controls.Add(Me.Label150)
        Me.GroupBox54.Controls.Add(Me.TextBox56)
        Me.GroupBox54.Controls.Add(Me.Label151)
        Me.GroupBox54.Controls.Add(Me.TextBox57)
        Me.GroupBox54.Controls.Add(Me.TextBox58)
        Me.GroupBox54.Controls.Add(Me.Label152)
        Me.GroupBox54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox54.Location = New System.Drawing.Point(302, 451)
        Me.GroupBox54.Name = "GroupBox54"
        Me.GroupBox54.Size = New System.Drawing.Size(317, 61)
        Me.GroupBox54.TabIndex = 103
        Me.GroupBox54.TabStop = False
        Me.GroupBox54.Text = "ICM Pauta"
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label150.Location = New System.Drawing.Point(170, 16)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(34, 13)
        Me.Label150.TabIndex = 101
        Me.Label150.Text = "Valor:"
        Me.Label150.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox56
        '
        Me.TextBox56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox56.Location = New System.Drawing.Point(210, 13)
        Me.TextBox56.MaxLength = 0
        Me.TextBox56.Name = "TextBox56"
        Me.TextBox56.Size = New System.Drawing.Size(100, 20)
        Me.TextBox56.TabIndex = 100
        Me.TextBox56.Text = "99,99"
        Me.TextBox56.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label151.Location = New System.Drawing.Point(37, 16)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(50, 13)
        Me.Label151.TabIndex = 99
        Me.Label151.Text = "Alíquota:"
        Me.Label151.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox57
        '
        Me.TextBox57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox57.Location = New System.Drawing.Point(93, 13)
        Me.TextBox57.MaxLength = 0
        Me.TextBox57.Name = "TextBox57"
        Me.TextBox57.Size = New System.Drawing.Size(50, 20)
        Me.TextBox57.TabIndex = 98
        Me.TextBox57.Text = "99,99"
        Me.TextBox57.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox58
        '
        Me.TextBox58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox58.Location = New System.Drawing.Point(93, 36)
        Me.TextBox58.MaxLength = 30
        Me.TextBox58.Name = "TextBox58"
        Me.TextBox58.Size = New System.Drawing.Size(220, 20)
        Me.TextBox58.TabIndex = 97
        Me.TextBox58.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCZ"
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label152.Location = New System.Drawing.Point(3, 39)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(84, 13)
        Me.Label152.TabIndex = 96
        Me.Label152.Text = "Lei Pauta ICMS:"
        Me.Label152.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox64
        '
        Me.TextBox64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox64.Location = New System.Drawing.Point(365, 148)
        Me.TextBox64.MaxLength = 0
        Me.TextBox64.Name = "TextBox64"
        Me.TextBox64.Size = New System.Drawing.Size(38, 20)
        Me.TextBox64.TabIndex = 107
        Me.TextBox64.Text = "999"
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label161.Location = New System.Drawing.Point(11, 151)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(353, 13)
        Me.Label161.TabIndex = 106
        Me.Label161.Text = "Cod. Nat. Rec. Ind. Isentas, Não Alcançadas pela Incidência (aliq. zero) :"
        Me.Label161.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox17
        '
        Me.ComboBox17.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox17.FormattingEnabled = True
        Me.ComboBox17.Location = New System.Drawing.Point(157, 33)
        Me.ComboBox17.Name = "ComboBox17"
        Me.ComboBox17.Size = New System.Drawing.Size(442, 21)
        Me.ComboBox17.TabIndex = 105
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label162.Location = New System.Drawing.Point(8, 33)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(137, 13)
        Me.Label162.TabIndex = 104
        Me.Label162.Text = "Situação Tributária (Saída):"
        Me.Label162.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label163.Location = New System.Drawing.Point(8, 16)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(145, 13)
        Me.Label163.TabIndex = 103
        Me.Label163.Text = "Situação Tributária (Entrada):"
        Me.Label163.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox65
        '
        Me.TextBox65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox65.Location = New System.Drawing.Point(339, 126)
        Me.TextBox65.MaxLength = 0
        Me.TextBox65.Name = "TextBox65"
        Me.TextBox65.Size = New System.Drawing.Size(38, 20)
        Me.TextBox65.TabIndex = 101
        Me.TextBox65.Text = "999"
        '
        'ComboBox18
        '
        Me.ComboBox18.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox18.FormattingEnabled = True
        Me.ComboBox18.Location = New System.Drawing.Point(157, 13)
        Me.ComboBox18.Name = "ComboBox18"
        Me.ComboBox18.Size = New System.Drawing.Size(442, 21)
        Me.ComboBox18.TabIndex = 2
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label164.Location = New System.Drawing.Point(11, 129)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(332, 13)
        Me.Label164.TabIndex = 100
        Me.Label164.Text = "Cod. Nat. Rec. Isentas, Não Alcançadas pela Incidência (aliq. zero) :"
        Me.Label164.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox59
        '
        Me.GroupBox59.Controls.Add(Me.Label165)
        Me.GroupBox59.Controls.Add(Me.Label166)
        Me.GroupBox59.Controls.Add(Me.Label167)
        Me.GroupBox59.Controls.Add(Me.TextBox66)
        Me.GroupBox59.Controls.Add(Me.TextBox67)
        Me.GroupBox59.Controls.Add(Me.TextBox68)
        Me.GroupBox59.Location = New System.Drawing.Point(339, 60)
        Me.GroupBox59.Name = "GroupBox59"
        Me.GroupBox59.Size = New System.Drawing.Size(191, 65)
        Me.GroupBox59.TabIndex = 96
        Me.GroupBox59.TabStop = False
        Me.GroupBox59.Text = "Regime Cumulativo"
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label165.Location = New System.Drawing.Point(60, 21)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(34, 13)
        Me.Label165.TabIndex = 96
        Me.Label165.Text = "Valor:"
        Me.Label165.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label166.Location = New System.Drawing.Point(125, 20)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(65, 13)
        Me.Label166.TabIndex = 93
        Me.Label166.Text = "Monofásico:"
        Me.Label166.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label167
        '
        Me.Label167.AutoSize = True
        Me.Label167.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label167.Location = New System.Drawing.Point(6, 20)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(50, 13)
        Me.Label167.TabIndex = 92
        Me.Label167.Text = "Alíquota:"
        Me.Label167.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox66
        '
        Me.TextBox66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox66.Location = New System.Drawing.Point(125, 36)
        Me.TextBox66.MaxLength = 0
        Me.TextBox66.Name = "TextBox66"
        Me.TextBox66.Size = New System.Drawing.Size(60, 20)
        Me.TextBox66.TabIndex = 84
        Me.TextBox66.Text = "99,99"
        Me.TextBox66.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox67
        '
        Me.TextBox67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox67.Location = New System.Drawing.Point(6, 36)
        Me.TextBox67.MaxLength = 0
        Me.TextBox67.Name = "TextBox67"
        Me.TextBox67.Size = New System.Drawing.Size(47, 20)
        Me.TextBox67.TabIndex = 83
        Me.TextBox67.Text = "99,99"
        Me.TextBox67.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox68
        '
        Me.TextBox68.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox68.Location = New System.Drawing.Point(59, 37)
        Me.TextBox68.MaxLength = 0
        Me.TextBox68.Name = "TextBox68"
        Me.TextBox68.Size = New System.Drawing.Size(60, 20)
        Me.TextBox68.TabIndex = 82
        Me.TextBox68.Text = "99,9999"
        Me.TextBox68.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox69
        '
        Me.TextBox69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox69.Location = New System.Drawing.Point(410, 139)
        Me.TextBox69.MaxLength = 30
        Me.TextBox69.Name = "TextBox69"
        Me.TextBox69.Size = New System.Drawing.Size(192, 20)
        Me.TextBox69.TabIndex = 95
        Me.TextBox69.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCZ"
        '
        'Label168
        '
        Me.Label168.AutoSize = True
        Me.Label168.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label168.Location = New System.Drawing.Point(407, 123)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(66, 13)
        Me.Label168.TabIndex = 94
        Me.Label168.Text = "Lei COFINS:"
        Me.Label168.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox60
        '
        Me.GroupBox60.Controls.Add(Me.Label169)
        Me.GroupBox60.Controls.Add(Me.Label170)
        Me.GroupBox60.Controls.Add(Me.TextBox70)
        Me.GroupBox60.Controls.Add(Me.Label171)
        Me.GroupBox60.Controls.Add(Me.Label172)
        Me.GroupBox60.Controls.Add(Me.TextBox71)
        Me.GroupBox60.Controls.Add(Me.TextBox72)
        Me.GroupBox60.Controls.Add(Me.TextBox73)
        Me.GroupBox60.Location = New System.Drawing.Point(9, 56)
        Me.GroupBox60.Name = "GroupBox60"
        Me.GroupBox60.Size = New System.Drawing.Size(321, 65)
        Me.GroupBox60.TabIndex = 90
        Me.GroupBox60.TabStop = False
        Me.GroupBox60.Text = "Regime Não Cumulativo"
        '
        'Label169
        '
        Me.Label169.AutoSize = True
        Me.Label169.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label169.Location = New System.Drawing.Point(14, 42)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(97, 13)
        Me.Label169.TabIndex = 100
        Me.Label169.Text = "Alíquota de Saída:"
        Me.Label169.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label170
        '
        Me.Label170.AutoSize = True
        Me.Label170.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label170.Location = New System.Drawing.Point(217, 16)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(34, 13)
        Me.Label170.TabIndex = 96
        Me.Label170.Text = "Valor:"
        Me.Label170.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox70
        '
        Me.TextBox70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox70.Location = New System.Drawing.Point(116, 39)
        Me.TextBox70.MaxLength = 0
        Me.TextBox70.Name = "TextBox70"
        Me.TextBox70.Size = New System.Drawing.Size(47, 20)
        Me.TextBox70.TabIndex = 99
        Me.TextBox70.Text = "99,99"
        Me.TextBox70.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label171
        '
        Me.Label171.AutoSize = True
        Me.Label171.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label171.Location = New System.Drawing.Point(186, 39)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(65, 13)
        Me.Label171.TabIndex = 93
        Me.Label171.Text = "Monofásico:"
        Me.Label171.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label172
        '
        Me.Label172.AutoSize = True
        Me.Label172.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label172.Location = New System.Drawing.Point(7, 20)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(105, 13)
        Me.Label172.TabIndex = 92
        Me.Label172.Text = "Alíquota de Entrada:"
        Me.Label172.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox71
        '
        Me.TextBox71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox71.Location = New System.Drawing.Point(252, 36)
        Me.TextBox71.MaxLength = 0
        Me.TextBox71.Name = "TextBox71"
        Me.TextBox71.Size = New System.Drawing.Size(60, 20)
        Me.TextBox71.TabIndex = 84
        Me.TextBox71.Text = "99,99"
        Me.TextBox71.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox72
        '
        Me.TextBox72.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox72.Location = New System.Drawing.Point(116, 18)
        Me.TextBox72.MaxLength = 0
        Me.TextBox72.Name = "TextBox72"
        Me.TextBox72.Size = New System.Drawing.Size(47, 20)
        Me.TextBox72.TabIndex = 83
        Me.TextBox72.Text = "99,99"
        Me.TextBox72.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox73
        '
        Me.TextBox73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox73.Location = New System.Drawing.Point(252, 13)
        Me.TextBox73.MaxLength = 0
        Me.TextBox73.Name = "TextBox73"
        Me.TextBox73.Size = New System.Drawing.Size(60, 20)
        Me.TextBox73.TabIndex = 82
        Me.TextBox73.Text = "99,9999"
        Me.TextBox73.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox74
        '
        Me.TextBox74.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox74.Location = New System.Drawing.Point(363, 147)
        Me.TextBox74.MaxLength = 3
        Me.TextBox74.Name = "TextBox74"
        Me.TextBox74.Size = New System.Drawing.Size(38, 20)
        Me.TextBox74.TabIndex = 103
        Me.TextBox74.Text = " 999"
        '
        'Label173
        '
        Me.Label173.AutoSize = True
        Me.Label173.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label173.Location = New System.Drawing.Point(8, 152)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(353, 13)
        Me.Label173.TabIndex = 102
        Me.Label173.Text = "Cod. Nat. Rec. Ind. Isentas, Não Alcançadas pela Incidência (aliq. zero) :"
        Me.Label173.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox19
        '
        Me.ComboBox19.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox19.FormattingEnabled = True
        Me.ComboBox19.Location = New System.Drawing.Point(157, 33)
        Me.ComboBox19.Name = "ComboBox19"
        Me.ComboBox19.Size = New System.Drawing.Size(442, 21)
        Me.ComboBox19.TabIndex = 101
        '
        'Label174
        '
        Me.Label174.AutoSize = True
        Me.Label174.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label174.Location = New System.Drawing.Point(8, 36)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(137, 13)
        Me.Label174.TabIndex = 100
        Me.Label174.Text = "Situação Tributária (Saída):"
        Me.Label174.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox75
        '
        Me.TextBox75.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox75.Location = New System.Drawing.Point(338, 123)
        Me.TextBox75.MaxLength = 3
        Me.TextBox75.Name = "TextBox75"
        Me.TextBox75.Size = New System.Drawing.Size(38, 20)
        Me.TextBox75.TabIndex = 98
        Me.TextBox75.Text = "999"
        '
        'ComboBox20
        '
        Me.ComboBox20.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox20.FormattingEnabled = True
        Me.ComboBox20.Location = New System.Drawing.Point(157, 11)
        Me.ComboBox20.Name = "ComboBox20"
        Me.ComboBox20.Size = New System.Drawing.Size(442, 21)
        Me.ComboBox20.TabIndex = 1
        '
        'Label175
        '
        Me.Label175.AutoSize = True
        Me.Label175.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label175.Location = New System.Drawing.Point(8, 128)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(332, 13)
        Me.Label175.TabIndex = 97
        Me.Label175.Text = "Cod. Nat. Rec. Isentas, Não Alcançadas pela Incidência (aliq. zero) :"
        Me.Label175.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox62
        '
        Me.GroupBox62.Controls.Add(Me.Label176)
        Me.GroupBox62.Controls.Add(Me.Label177)
        Me.GroupBox62.Controls.Add(Me.Label178)
        Me.GroupBox62.Controls.Add(Me.TextBox76)
        Me.GroupBox62.Controls.Add(Me.TextBox77)
        Me.GroupBox62.Controls.Add(Me.TextBox78)
        Me.GroupBox62.Location = New System.Drawing.Point(339, 57)
        Me.GroupBox62.Name = "GroupBox62"
        Me.GroupBox62.Size = New System.Drawing.Size(191, 65)
        Me.GroupBox62.TabIndex = 96
        Me.GroupBox62.TabStop = False
        Me.GroupBox62.Text = "Regime Cumulativo"
        '
        'Label176
        '
        Me.Label176.AutoSize = True
        Me.Label176.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label176.Location = New System.Drawing.Point(60, 20)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(34, 13)
        Me.Label176.TabIndex = 96
        Me.Label176.Text = "Valor:"
        Me.Label176.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label177
        '
        Me.Label177.AutoSize = True
        Me.Label177.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label177.Location = New System.Drawing.Point(125, 20)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(65, 13)
        Me.Label177.TabIndex = 93
        Me.Label177.Text = "Monofásico:"
        Me.Label177.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label178
        '
        Me.Label178.AutoSize = True
        Me.Label178.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label178.Location = New System.Drawing.Point(3, 20)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(50, 13)
        Me.Label178.TabIndex = 92
        Me.Label178.Text = "Alíquota:"
        Me.Label178.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox76
        '
        Me.TextBox76.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox76.Location = New System.Drawing.Point(125, 35)
        Me.TextBox76.MaxLength = 0
        Me.TextBox76.Name = "TextBox76"
        Me.TextBox76.Size = New System.Drawing.Size(60, 20)
        Me.TextBox76.TabIndex = 84
        Me.TextBox76.Text = "99,99"
        Me.TextBox76.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox77
        '
        Me.TextBox77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox77.Location = New System.Drawing.Point(6, 36)
        Me.TextBox77.MaxLength = 0
        Me.TextBox77.Name = "TextBox77"
        Me.TextBox77.Size = New System.Drawing.Size(47, 20)
        Me.TextBox77.TabIndex = 83
        Me.TextBox77.Text = "99,99"
        Me.TextBox77.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox78
        '
        Me.TextBox78.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox78.Location = New System.Drawing.Point(59, 36)
        Me.TextBox78.MaxLength = 0
        Me.TextBox78.Name = "TextBox78"
        Me.TextBox78.Size = New System.Drawing.Size(60, 20)
        Me.TextBox78.TabIndex = 82
        Me.TextBox78.Text = "99,9999"
        Me.TextBox78.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox79
        '
        Me.TextBox79.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox79.Location = New System.Drawing.Point(410, 139)
        Me.TextBox79.MaxLength = 30
        Me.TextBox79.Name = "TextBox79"
        Me.TextBox79.Size = New System.Drawing.Size(193, 20)
        Me.TextBox79.TabIndex = 95
        Me.TextBox79.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCZ"
        '
        'Label179
        '
        Me.Label179.AutoSize = True
        Me.Label179.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label179.Location = New System.Drawing.Point(410, 123)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(44, 13)
        Me.Label179.TabIndex = 94
        Me.Label179.Text = "Lei PIS:"
        Me.Label179.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label180
        '
        Me.Label180.AutoSize = True
        Me.Label180.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label180.Location = New System.Drawing.Point(8, 19)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(145, 13)
        Me.Label180.TabIndex = 84
        Me.Label180.Text = "Situação Tributária (Entrada):"
        Me.Label180.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox63
        '
        Me.GroupBox63.Controls.Add(Me.Label181)
        Me.GroupBox63.Controls.Add(Me.TextBox80)
        Me.GroupBox63.Controls.Add(Me.Label182)
        Me.GroupBox63.Controls.Add(Me.Label183)
        Me.GroupBox63.Controls.Add(Me.Label184)
        Me.GroupBox63.Controls.Add(Me.TextBox81)
        Me.GroupBox63.Controls.Add(Me.TextBox82)
        Me.GroupBox63.Controls.Add(Me.TextBox83)
        Me.GroupBox63.Location = New System.Drawing.Point(9, 57)
        Me.GroupBox63.Name = "GroupBox63"
        Me.GroupBox63.Size = New System.Drawing.Size(321, 65)
        Me.GroupBox63.TabIndex = 90
        Me.GroupBox63.TabStop = False
        Me.GroupBox63.Text = "Regime Não Cumulativo"
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label181.Location = New System.Drawing.Point(14, 42)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(97, 13)
        Me.Label181.TabIndex = 98
        Me.Label181.Text = "Alíquota de Saída:"
        Me.Label181.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox80
        '
        Me.TextBox80.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox80.Location = New System.Drawing.Point(116, 39)
        Me.TextBox80.MaxLength = 0
        Me.TextBox80.Name = "TextBox80"
        Me.TextBox80.Size = New System.Drawing.Size(47, 20)
        Me.TextBox80.TabIndex = 97
        Me.TextBox80.Text = "99,99"
        Me.TextBox80.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label182.Location = New System.Drawing.Point(217, 17)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(34, 13)
        Me.Label182.TabIndex = 96
        Me.Label182.Text = "Valor:"
        Me.Label182.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label183.Location = New System.Drawing.Point(186, 42)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(65, 13)
        Me.Label183.TabIndex = 93
        Me.Label183.Text = "Monofásico:"
        Me.Label183.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label184
        '
        Me.Label184.AutoSize = True
        Me.Label184.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label184.Location = New System.Drawing.Point(6, 20)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(105, 13)
        Me.Label184.TabIndex = 92
        Me.Label184.Text = "Alíquota de Entrada:"
        Me.Label184.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox81
        '
        Me.TextBox81.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox81.Location = New System.Drawing.Point(252, 40)
        Me.TextBox81.MaxLength = 0
        Me.TextBox81.Name = "TextBox81"
        Me.TextBox81.Size = New System.Drawing.Size(60, 20)
        Me.TextBox81.TabIndex = 84
        Me.TextBox81.Text = "99,99"
        Me.TextBox81.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox82
        '
        Me.TextBox82.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox82.Location = New System.Drawing.Point(116, 17)
        Me.TextBox82.MaxLength = 0
        Me.TextBox82.Name = "TextBox82"
        Me.TextBox82.Size = New System.Drawing.Size(47, 20)
        Me.TextBox82.TabIndex = 83
        Me.TextBox82.Text = "99,99"
        Me.TextBox82.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox83
        '
        Me.TextBox83.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox83.Location = New System.Drawing.Point(252, 14)
        Me.TextBox83.MaxLength = 0
        Me.TextBox83.Name = "TextBox83"
        Me.TextBox83.Size = New System.Drawing.Size(60, 20)
        Me.TextBox83.TabIndex = 82
        Me.TextBox83.Text = "99,9999"
        Me.TextBox83.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox94
        '
        Me.TextBox94.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox94.Location = New System.Drawing.Point(365, 148)
        Me.TextBox94.MaxLength = 0
        Me.TextBox94.Name = "TextBox94"
        Me.TextBox94.Size = New System.Drawing.Size(38, 20)
        Me.TextBox94.TabIndex = 107
        Me.TextBox94.Text = "999"
        '
        'Label197
        '
        Me.Label197.AutoSize = True
        Me.Label197.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label197.Location = New System.Drawing.Point(11, 151)
        Me.Label197.Name = "Label197"
        Me.Label197.Size = New System.Drawing.Size(353, 13)
        Me.Label197.TabIndex = 106
        Me.Label197.Text = "Cod. Nat. Rec. Ind. Isentas, Não Alcançadas pela Incidência (aliq. zero) :"
        Me.Label197.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox23
        '
        Me.ComboBox23.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox23.FormattingEnabled = True
        Me.ComboBox23.Location = New System.Drawing.Point(157, 33)
        Me.ComboBox23.Name = "ComboBox23"
        Me.ComboBox23.Size = New System.Drawing.Size(442, 21)
        Me.ComboBox23.TabIndex = 105
        '
        'Label198
        '
        Me.Label198.AutoSize = True
        Me.Label198.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label198.Location = New System.Drawing.Point(8, 33)
        Me.Label198.Name = "Label198"
        Me.Label198.Size = New System.Drawing.Size(137, 13)
        Me.Label198.TabIndex = 104
        Me.Label198.Text = "Situação Tributária (Saída):"
        Me.Label198.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label199
        '
        Me.Label199.AutoSize = True
        Me.Label199.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label199.Location = New System.Drawing.Point(8, 16)
        Me.Label199.Name = "Label199"
        Me.Label199.Size = New System.Drawing.Size(145, 13)
        Me.Label199.TabIndex = 103
        Me.Label199.Text = "Situação Tributária (Entrada):"
        Me.Label199.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox95
        '
        Me.TextBox95.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox95.Location = New System.Drawing.Point(339, 126)
        Me.TextBox95.MaxLength = 0
        Me.TextBox95.Name = "TextBox95"
        Me.TextBox95.Size = New System.Drawing.Size(38, 20)
        Me.TextBox95.TabIndex = 101
        Me.TextBox95.Text = "999"
        '
        'ComboBox24
        '
        Me.ComboBox24.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox24.FormattingEnabled = True
        Me.ComboBox24.Location = New System.Drawing.Point(157, 13)
        Me.ComboBox24.Name = "ComboBox24"
        Me.ComboBox24.Size = New System.Drawing.Size(442, 21)
        Me.ComboBox24.TabIndex = 2
        '
        'Label200
        '
        Me.Label200.AutoSize = True
        Me.Label200.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label200.Location = New System.Drawing.Point(11, 129)
        Me.Label200.Name = "Label200"
        Me.Label200.Size = New System.Drawing.Size(332, 13)
        Me.Label200.TabIndex = 100
        Me.Label200.Text = "Cod. Nat. Rec. Isentas, Não Alcançadas pela Incidência (aliq. zero) :"
        Me.Label200.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox66
        '
        Me.GroupBox66.Controls.Add(Me.Label201)
        Me.GroupBox66.Controls.Add(Me.Label202)
    End Sub

End Class

Partial Class frmProduto
    Inherits System.Windows.Forms.Form

    'NOTE: O procedimento a seguir é exigido pelo Windows Form Designer
    'Ele pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Label42)
        Me.GroupBox17.Controls.Add(Me.txtLRealCOFINSMonofasico)
        Me.GroupBox17.Controls.Add(Me.txtLRealCOFINSAliq)
        Me.GroupBox17.Controls.Add(Me.txtLRealCOFINSValor)
        Me.GroupBox17.Location = New System.Drawing.Point(9, 59)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(321, 65)
        Me.GroupBox17.TabIndex = 90
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Regime Não Cumulativo"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(14, 42)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(97, 13)
        Me.Label50.TabIndex = 100
        Me.Label50.Text = "Alíquota de Saída:"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(217, 16)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(34, 13)
        Me.Label40.TabIndex = 96
        Me.Label40.Text = "Valor:"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLRealCOFINSAliqSaida
        '
        Me.txtLRealCOFINSAliqSaida.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLRealCOFINSAliqSaida.Location = New System.Drawing.Point(116, 39)
        Me.txtLRealCOFINSAliqSaida.MaxLength = 0
        Me.txtLRealCOFINSAliqSaida.Name = "txtLRealCOFINSAliqSaida"
        Me.txtLRealCOFINSAliqSaida.Size = New System.Drawing.Size(47, 20)
        Me.txtLRealCOFINSAliqSaida.TabIndex = 99
        Me.txtLRealCOFINSAliqSaida.Text = "99,99"
        Me.txtLRealCOFINSAliqSaida.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(186, 39)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(65, 13)
        Me.Label41.TabIndex = 93
        Me.Label41.Text = "Monofásico:"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(7, 20)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(105, 13)
        Me.Label42.TabIndex = 92
        Me.Label42.Text = "Alíquota de Entrada:"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLRealCOFINSMonofasico
        '
        Me.txtLRealCOFINSMonofasico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLRealCOFINSMonofasico.Location = New System.Drawing.Point(252, 36)
        Me.txtLRealCOFINSMonofasico.MaxLength = 0
        Me.txtLRealCOFINSMonofasico.Name = "txtLRealCOFINSMonofasico"
        Me.txtLRealCOFINSMonofasico.Size = New System.Drawing.Size(60, 20)
        Me.txtLRealCOFINSMonofasico.TabIndex = 84
        Me.txtLRealCOFINSMonofasico.Text = "99,99"
        Me.txtLRealCOFINSMonofasico.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLRealCOFINSAliq
        '
        Me.txtLRealCOFINSAliq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLRealCOFINSAliq.Location = New System.Drawing.Point(116, 18)
        Me.txtLRealCOFINSAliq.MaxLength = 0
        Me.txtLRealCOFINSAliq.Name = "txtLRealCOFINSAliq"
        Me.txtLRealCOFINSAliq.Size = New System.Drawing.Size(47, 20)
        Me.txtLRealCOFINSAliq.TabIndex = 83
        Me.txtLRealCOFINSAliq.Text = "99,99"
        Me.txtLRealCOFINSAliq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLRealCOFINSValor
        '
        Me.txtLRealCOFINSValor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLRealCOFINSValor.Location = New System.Drawing.Point(252, 13)
        Me.txtLRealCOFINSValor.MaxLength = 0
        Me.txtLRealCOFINSValor.Name = "txtLRealCOFINSValor"
        Me.txtLRealCOFINSValor.Size = New System.Drawing.Size(60, 20)
        Me.txtLRealCOFINSValor.TabIndex = 82
        Me.txtLRealCOFINSValor.Text = "99,9999"
        Me.txtLRealCOFINSValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.btnVerImpostos)
        Me.GroupBox23.Controls.Add(Me.txtDataBaseConsulta)
        Me.GroupBox23.Controls.Add(Me.Label46)
        Me.GroupBox23.Location = New System.Drawing.Point(527, 2)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(86, 98)
        Me.GroupBox23.TabIndex = 101
        Me.GroupBox23.TabStop = False
        '
        'btnVerImpostos
        '
        Me.btnVerImpostos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVerImpostos.Location = New System.Drawing.Point(17, 68)
        Me.btnVerImpostos.Name = "btnVerImpostos"
        Me.btnVerImpostos.Size = New System.Drawing.Size(50, 23)
        Me.btnVerImpostos.TabIndex = 100
        Me.btnVerImpostos.Text = "OK"
        Me.btnVerImpostos.UseVisualStyleBackColor = True
        '
        'txtDataBaseConsulta
        '
        Me.txtDataBaseConsulta.Location = New System.Drawing.Point(7, 44)
        Me.txtDataBaseConsulta.Mask = "00/00/0000"
        Me.txtDataBaseConsulta.Name = "txtDataBaseConsulta"
        Me.txtDataBaseConsulta.Size = New System.Drawing.Size(70, 20)
        Me.txtDataBaseConsulta.TabIndex = 99
        Me.txtDataBaseConsulta.ValidatingType = GetType(Date)
        '
        'Label46
        '
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(6, 11)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(71, 35)
        Me.Label46.TabIndex = 98
        Me.Label46.Text = "Ver Impostos na Data de:"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtcEnq)
        Me.GroupBox3.Controls.Add(Me.Label75)
        Me.GroupBox3.Controls.Add(Me.txtValorIPIPauta)
        Me.GroupBox3.Controls.Add(Me.cmbIndicadorApuracaoIPI)
        Me.GroupBox3.Controls.Add(Me.txtLeiIPI)
        Me.GroupBox3.Controls.Add(Me.cmbSITIPI)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.GroupBox2)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(3, 2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(522, 98)
        Me.GroupBox3.TabIndex = 100
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Dados do I.P.I."
        '
        'txtcEnq
        '
        Me.txtcEnq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcEnq.Location = New System.Drawing.Point(140, 70)
        Me.txtcEnq.MaxLength = 3
        Me.txtcEnq.Name = "txtcEnq"
        Me.txtcEnq.Size = New System.Drawing.Size(38, 20)
        Me.txtcEnq.TabIndex = 100
        Me.txtcEnq.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCZ"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.Location = New System.Drawing.Point(1, 76)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(137, 13)
        Me.Label75.TabIndex = 99
        Me.Label75.Text = "Código Enquadramento IPI:"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtValorIPIPauta
        '
        Me.txtValorIPIPauta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorIPIPauta.Location = New System.Drawing.Point(450, 70)
        Me.txtValorIPIPauta.MaxLength = 0
        Me.txtValorIPIPauta.Name = "txtValorIPIPauta"
        Me.txtValorIPIPauta.ReadOnly = True
        Me.txtValorIPIPauta.Size = New System.Drawing.Size(60, 20)
        Me.txtValorIPIPauta.TabIndex = 84
        Me.txtValorIPIPauta.Text = "99,99"
        Me.txtValorIPIPauta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbIndicadorApuracaoIPI
        '
        Me.cmbIndicadorApuracaoIPI.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIndicadorApuracaoIPI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbIndicadorApuracaoIPI.FormattingEnabled = True
        Me.cmbIndicadorApuracaoIPI.Location = New System.Drawing.Point(124, 44)
        Me.cmbIndicadorApuracaoIPI.Name = "cmbIndicadorApuracaoIPI"
        Me.cmbIndicadorApuracaoIPI.Size = New System.Drawing.Size(190, 21)
        Me.cmbIndicadorApuracaoIPI.TabIndex = 98
        '
        'txtLeiIPI
        '
        Me.txtLeiIPI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeiIPI.Location = New System.Drawing.Point(355, 17)
        Me.txtLeiIPI.MaxLength = 30
        Me.txtLeiIPI.Name = "txtLeiIPI"
        Me.txtLeiIPI.Size = New System.Drawing.Size(165, 20)
        Me.txtLeiIPI.TabIndex = 97
        Me.txtLeiIPI.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCZ"
        '
        'cmbSITIPI
        '
        Me.cmbSITIPI.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSITIPI.FormattingEnabled = True
        Me.cmbSITIPI.Location = New System.Drawing.Point(124, 18)
        Me.cmbSITIPI.Name = "cmbSITIPI"
        Me.cmbSITIPI.Size = New System.Drawing.Size(190, 21)
        Me.cmbSITIPI.TabIndex = 0
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(317, 21)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(40, 13)
        Me.Label25.TabIndex = 96
        Me.Label25.Text = "Lei IPI:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label65)
        Me.GroupBox2.Controls.Add(Me.Label64)
        Me.GroupBox2.Controls.Add(Me.txtIPI)
        Me.GroupBox2.Controls.Add(Me.txtEX_IPI)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Location = New System.Drawing.Point(325, 40)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(195, 55)
        Me.GroupBox2.TabIndex = 84
        Me.GroupBox2.TabStop = False
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(122, 14)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(65, 13)
        Me.Label65.TabIndex = 84
        Me.Label65.Text = "Valor Pauta:"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(59, 14)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(50, 13)
        Me.Label64.TabIndex = 83
        Me.Label64.Text = "Alíquota:"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIPI
        '
        Me.txtIPI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIPI.Location = New System.Drawing.Point(60, 30)
        Me.txtIPI.MaxLength = 0
        Me.txtIPI.Name = "txtIPI"
        Me.txtIPI.ReadOnly = True
        Me.txtIPI.Size = New System.Drawing.Size(60, 20)
        Me.txtIPI.TabIndex = 82
        Me.txtIPI.Text = "99,99"
        Me.txtIPI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEX_IPI
        '
        Me.txtEX_IPI.BackColor = System.Drawing.Color.White
        Me.txtEX_IPI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEX_IPI.Location = New System.Drawing.Point(6, 30)
        Me.txtEX_IPI.MaxLength = 0
        Me.txtEX_IPI.Name = "txtEX_IPI"
        Me.txtEX_IPI.Size = New System.Drawing.Size(47, 20)
        Me.txtEX_IPI.TabIndex = 81
        Me.txtEX_IPI.Text = "999"
        Me.txtEX_IPI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(6, 14)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(49, 13)
        Me.Label13.TabIndex = 80
        Me.Label13.Text = "Cód. EX:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(1, 21)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(121, 13)
        Me.Label17.TabIndex = 82
        Me.Label17.Text = "Sua Situação Tributária:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(5, 46)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(118, 13)
        Me.Label11.TabIndex = 78
        Me.Label11.Text = "Indicador de Apuração:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtNatRecPisInd)
        Me.GroupBox4.Controls.Add(Me.Label43)
        Me.GroupBox4.Controls.Add(Me.cmbSITPISSaida)
        Me.GroupBox4.Controls.Add(Me.Label47)
        Me.GroupBox4.Controls.Add(Me.txtNatRecPIS)
        Me.GroupBox4.Controls.Add(Me.cmbSITPIS)
        Me.GroupBox4.Controls.Add(Me.Label37)
        Me.GroupBox4.Controls.Add(Me.GpPisPres1)
        Me.GroupBox4.Controls.Add(Me.txtLeiPIS)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.GroupBox21)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(3, 102)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(610, 176)
        Me.GroupBox4.TabIndex = 73
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Dados do P.I.S."
        '
        'txtNatRecPisInd
        '
        Me.txtNatRecPisInd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNatRecPisInd.Location = New System.Drawing.Point(365, 150)
        Me.txtNatRecPisInd.MaxLength = 3
        Me.txtNatRecPisInd.Name = "txtNatRecPisInd"
        Me.txtNatRecPisInd.Size = New System.Drawing.Size(38, 20)
        Me.txtNatRecPisInd.TabIndex = 103
        Me.txtNatRecPisInd.Text = " 999"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(2, 153)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(353, 13)
        Me.Label43.TabIndex = 102
        Me.Label43.Text = "Cod. Nat. Rec. Ind. Isentas, Não Alcançadas pela Incidência (aliq. zero) :"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbSITPISSaida
        '
        Me.cmbSITPISSaida.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSITPISSaida.FormattingEnabled = True
        Me.cmbSITPISSaida.Location = New System.Drawing.Point(157, 34)
        Me.cmbSITPISSaida.Name = "cmbSITPISSaida"
        Me.cmbSITPISSaida.Size = New System.Drawing.Size(442, 21)
        Me.cmbSITPISSaida.TabIndex = 101
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(16, 38)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(137, 13)
        Me.Label47.TabIndex = 100
        Me.Label47.Text = "Situação Tributária (Saída):"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNatRecPIS
        '
        Me.txtNatRecPIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNatRecPIS.Location = New System.Drawing.Point(365, 126)
        Me.txtNatRecPIS.MaxLength = 3
        Me.txtNatRecPIS.Name = "txtNatRecPIS"
        Me.txtNatRecPIS.Size = New System.Drawing.Size(38, 20)
        Me.txtNatRecPIS.TabIndex = 98
        Me.txtNatRecPIS.Text = "999"
        '
        'cmbSITPIS
        '
        Me.cmbSITPIS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSITPIS.FormattingEnabled = True
        Me.cmbSITPIS.Location = New System.Drawing.Point(157, 11)
        Me.cmbSITPIS.Name = "cmbSITPIS"
        Me.cmbSITPIS.Size = New System.Drawing.Size(442, 21)
        Me.cmbSITPIS.TabIndex = 1
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(23, 129)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(332, 13)
        Me.Label37.TabIndex = 97
        Me.Label37.Text = "Cod. Nat. Rec. Isentas, Não Alcançadas pela Incidência (aliq. zero) :"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GpPisPres1
        '
        Me.GpPisPres1.Controls.Add(Me.lblCSTPisSaidasLP)
        Me.GpPisPres1.Controls.Add(Me.lblCSTPisLP)
        Me.GpPisPres1.Controls.Add(Me.txtCSTPisSaidasLP)
        Me.GpPisPres1.Controls.Add(Me.txtCSTPisLP)
        Me.GpPisPres1.Controls.Add(Me.Label2)
        Me.GpPisPres1.Controls.Add(Me.Label26)
        Me.GpPisPres1.Controls.Add(Me.Label27)
        Me.GpPisPres1.Controls.Add(Me.txtLPresPISMonofasico)
        Me.GpPisPres1.Controls.Add(Me.txtLPresPISAliq)
        Me.GpPisPres1.Controls.Add(Me.txtLPresPISValor)
        Me.GpPisPres1.Location = New System.Drawing.Point(339, 57)
        Me.GpPisPres1.Name = "GpPisPres1"
        Me.GpPisPres1.Size = New System.Drawing.Size(260, 65)
        Me.GpPisPres1.TabIndex = 96
        Me.GpPisPres1.TabStop = False
        Me.GpPisPres1.Text = "Regime Cumulativo"
        '
        'lblCSTPisSaidasLP
        '
        Me.lblCSTPisSaidasLP.AutoSize = True
        Me.lblCSTPisSaidasLP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCSTPisSaidasLP.Location = New System.Drawing.Point(191, 40)
        Me.lblCSTPisSaidasLP.Name = "lblCSTPisSaidasLP"
        Me.lblCSTPisSaidasLP.Size = New System.Drawing.Size(14, 13)
        Me.lblCSTPisSaidasLP.TabIndex = 105
        Me.lblCSTPisSaidasLP.Text = "S"
        Me.lblCSTPisSaidasLP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCSTPisLP
        '
        Me.lblCSTPisLP.AutoSize = True
        Me.lblCSTPisLP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCSTPisLP.Location = New System.Drawing.Point(191, 17)
        Me.lblCSTPisLP.Name = "lblCSTPisLP"
        Me.lblCSTPisLP.Size = New System.Drawing.Size(14, 13)
        Me.lblCSTPisLP.TabIndex = 103
        Me.lblCSTPisLP.Text = "E"
        Me.lblCSTPisLP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCSTPisSaidasLP
        '
        Me.txtCSTPisSaidasLP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCSTPisSaidasLP.Location = New System.Drawing.Point(207, 36)
        Me.txtCSTPisSaidasLP.MaxLength = 0
        Me.txtCSTPisSaidasLP.Name = "txtCSTPisSaidasLP"
        Me.txtCSTPisSaidasLP.Size = New System.Drawing.Size(47, 20)
        Me.txtCSTPisSaidasLP.TabIndex = 104
        Me.txtCSTPisSaidasLP.Text = "01"
        Me.txtCSTPisSaidasLP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCSTPisLP
        '
        Me.txtCSTPisLP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCSTPisLP.Location = New System.Drawing.Point(207, 14)
        Me.txtCSTPisLP.MaxLength = 0
        Me.txtCSTPisLP.Name = "txtCSTPisLP"
        Me.txtCSTPisLP.Size = New System.Drawing.Size(47, 20)
        Me.txtCSTPisLP.TabIndex = 102
        Me.txtCSTPisLP.Text = "50"
        Me.txtCSTPisLP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(60, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 96
        Me.Label2.Text = "Valor:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(125, 20)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(65, 13)
        Me.Label26.TabIndex = 93
        Me.Label26.Text = "Monofásico:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(3, 20)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(50, 13)
        Me.Label27.TabIndex = 92
        Me.Label27.Text = "Alíquota:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLPresPISMonofasico
        '
        Me.txtLPresPISMonofasico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLPresPISMonofasico.Location = New System.Drawing.Point(125, 35)
        Me.txtLPresPISMonofasico.MaxLength = 0
        Me.txtLPresPISMonofasico.Name = "txtLPresPISMonofasico"
        Me.txtLPresPISMonofasico.Size = New System.Drawing.Size(60, 20)
        Me.txtLPresPISMonofasico.TabIndex = 84
        Me.txtLPresPISMonofasico.Text = "99,99"
        Me.txtLPresPISMonofasico.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLPresPISAliq
        '
        Me.txtLPresPISAliq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLPresPISAliq.Location = New System.Drawing.Point(6, 36)
        Me.txtLPresPISAliq.MaxLength = 0
        Me.txtLPresPISAliq.Name = "txtLPresPISAliq"
        Me.txtLPresPISAliq.Size = New System.Drawing.Size(47, 20)
        Me.txtLPresPISAliq.TabIndex = 83
        Me.txtLPresPISAliq.Text = "99,99"
        Me.txtLPresPISAliq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLPresPISValor
        '
        Me.txtLPresPISValor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLPresPISValor.Location = New System.Drawing.Point(59, 36)
        Me.txtLPresPISValor.MaxLength = 0
        Me.txtLPresPISValor.Name = "txtLPresPISValor"
        Me.txtLPresPISValor.Size = New System.Drawing.Size(60, 20)
        Me.txtLPresPISValor.TabIndex = 82
        Me.txtLPresPISValor.Text = "99,9999"
        Me.txtLPresPISValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLeiPIS
        '
        Me.txtLeiPIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeiPIS.Location = New System.Drawing.Point(437, 151)
        Me.txtLeiPIS.MaxLength = 30
        Me.txtLeiPIS.Name = "txtLeiPIS"
        Me.txtLeiPIS.Size = New System.Drawing.Size(165, 20)
        Me.txtLeiPIS.TabIndex = 95
        Me.txtLeiPIS.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCZ"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(434, 135)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 13)
        Me.Label4.TabIndex = 94
        Me.Label4.Text = "Lei PIS:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(8, 15)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(145, 13)
        Me.Label19.TabIndex = 84
        Me.Label19.Text = "Situação Tributária (Entrada):"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.Label49)
        Me.GroupBox21.Controls.Add(Me.txtLRealPISAliqSaida)
        Me.GroupBox21.Controls.Add(Me.Label21)
        Me.GroupBox21.Controls.Add(Me.Label6)
        Me.GroupBox21.Controls.Add(Me.Label5)
        Me.GroupBox21.Controls.Add(Me.txtLRealPISMonofasico)
        Me.GroupBox21.Controls.Add(Me.txtLRealPISAliq)
        Me.GroupBox21.Controls.Add(Me.txtLRealPISValor)
        Me.GroupBox21.Location = New System.Drawing.Point(9, 57)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(321, 65)
        Me.GroupBox21.TabIndex = 90
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Regime Não Cumulativo"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(14, 42)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(97, 13)
        Me.Label49.TabIndex = 98
        Me.Label49.Text = "Alíquota de Saída:"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLRealPISAliqSaida
        '
        Me.txtLRealPISAliqSaida.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLRealPISAliqSaida.Location = New System.Drawing.Point(116, 39)
        Me.txtLRealPISAliqSaida.MaxLength = 0
        Me.txtLRealPISAliqSaida.Name = "txtLRealPISAliqSaida"
        Me.txtLRealPISAliqSaida.Size = New System.Drawing.Size(47, 20)
        Me.txtLRealPISAliqSaida.TabIndex = 97
        Me.txtLRealPISAliqSaida.Text = "99,99"
        Me.txtLRealPISAliqSaida.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(217, 17)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(34, 13)
        Me.Label21.TabIndex = 96
        Me.Label21.Text = "Valor:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(186, 42)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 13)
        Me.Label6.TabIndex = 93
        Me.Label6.Text = "Monofásico:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 13)
        Me.Label5.TabIndex = 92
        Me.Label5.Text = "Alíquota de Entrada:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLRealPISMonofasico
        '
        Me.txtLRealPISMonofasico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLRealPISMonofasico.Location = New System.Drawing.Point(252, 40)
        Me.txtLRealPISMonofasico.MaxLength = 0
        Me.txtLRealPISMonofasico.Name = "txtLRealPISMonofasico"
        Me.txtLRealPISMonofasico.Size = New System.Drawing.Size(60, 20)
        Me.txtLRealPISMonofasico.TabIndex = 84
        Me.txtLRealPISMonofasico.Text = "99,99"
        Me.txtLRealPISMonofasico.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLRealPISAliq
        '
        Me.txtLRealPISAliq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLRealPISAliq.Location = New System.Drawing.Point(116, 17)
        Me.txtLRealPISAliq.MaxLength = 0
        Me.txtLRealPISAliq.Name = "txtLRealPISAliq"
        Me.txtLRealPISAliq.Size = New System.Drawing.Size(47, 20)
        Me.txtLRealPISAliq.TabIndex = 83
        Me.txtLRealPISAliq.Text = "99,99"
        Me.txtLRealPISAliq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLRealPISValor
        '
        Me.txtLRealPISValor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLRealPISValor.Location = New System.Drawing.Point(252, 14)
        Me.txtLRealPISValor.MaxLength = 0
        Me.txtLRealPISValor.Name = "txtLRealPISValor"
        Me.txtLRealPISValor.Size = New System.Drawing.Size(60, 20)
        Me.txtLRealPISValor.TabIndex = 82
        Me.txtLRealPISValor.Text = "99,9999"
        Me.txtLRealPISValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox71)
        Me.TabPage2.Controls.Add(Me.GroupBox65)
        Me.TabPage2.Controls.Add(Me.GroupBox58)
        Me.TabPage2.Controls.Add(Me.GroupBox57)
        Me.TabPage2.Controls.Add(Me.GroupBox55)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(859, 521)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox71
        '
        Me.GroupBox71.Controls.Add(Me.Label230)
        Me.GroupBox71.Controls.Add(Me.txtValorICMSPauta_1)
        Me.GroupBox71.Controls.Add(Me.Label231)
        Me.GroupBox71.Controls.Add(Me.txtICMSPauta_1)
        Me.GroupBox71.Controls.Add(Me.txtLeiICMSPauta_1)
        Me.GroupBox71.Controls.Add(Me.Label232)
        Me.GroupBox71.Enabled = False
        Me.GroupBox71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox71.Location = New System.Drawing.Point(296, 455)
        Me.GroupBox71.Name = "GroupBox71"
        Me.GroupBox71.Size = New System.Drawing.Size(317, 61)
        Me.GroupBox71.TabIndex = 105
        Me.GroupBox71.TabStop = False
        Me.GroupBox71.Text = "ICMS Pauta"
        '
        'Label230
        '
        Me.Label230.AutoSize = True
        Me.Label230.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label230.Location = New System.Drawing.Point(170, 16)
        Me.Label230.Name = "Label230"
        Me.Label230.Size = New System.Drawing.Size(34, 13)
        Me.Label230.TabIndex = 101
        Me.Label230.Text = "Valor:"
        Me.Label230.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtValorICMSPauta_1
        '
        Me.txtValorICMSPauta_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorICMSPauta_1.Location = New System.Drawing.Point(210, 13)
        Me.txtValorICMSPauta_1.MaxLength = 0
        Me.txtValorICMSPauta_1.Name = "txtValorICMSPauta_1"
        Me.txtValorICMSPauta_1.Size = New System.Drawing.Size(100, 20)
        Me.txtValorICMSPauta_1.TabIndex = 100
        Me.txtValorICMSPauta_1.Text = "99,99"
        Me.txtValorICMSPauta_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label231
        '
        Me.Label231.AutoSize = True
        Me.Label231.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label231.Location = New System.Drawing.Point(37, 16)
        Me.Label231.Name = "Label231"
        Me.Label231.Size = New System.Drawing.Size(50, 13)
        Me.Label231.TabIndex = 99
        Me.Label231.Text = "Alíquota:"
        Me.Label231.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtICMSPauta_1
        '
        Me.txtICMSPauta_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtICMSPauta_1.Location = New System.Drawing.Point(93, 13)
        Me.txtICMSPauta_1.MaxLength = 0
        Me.txtICMSPauta_1.Name = "txtICMSPauta_1"
        Me.txtICMSPauta_1.Size = New System.Drawing.Size(50, 20)
        Me.txtICMSPauta_1.TabIndex = 98
        Me.txtICMSPauta_1.Text = "99,99"
        Me.txtICMSPauta_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLeiICMSPauta_1
        '
        Me.txtLeiICMSPauta_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeiICMSPauta_1.Location = New System.Drawing.Point(93, 36)
        Me.txtLeiICMSPauta_1.MaxLength = 30
        Me.txtLeiICMSPauta_1.Name = "txtLeiICMSPauta_1"
        Me.txtLeiICMSPauta_1.Size = New System.Drawing.Size(220, 20)
        Me.txtLeiICMSPauta_1.TabIndex = 97
        Me.txtLeiICMSPauta_1.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCZ"
        '
        'Label232
        '
        Me.Label232.AutoSize = True
        Me.Label232.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label232.Location = New System.Drawing.Point(3, 39)
        Me.Label232.Name = "Label232"
        Me.Label232.Size = New System.Drawing.Size(84, 13)
        Me.Label232.TabIndex = 96
        Me.Label232.Text = "Lei Pauta ICMS:"
        Me.Label232.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox65
        '
        Me.GroupBox65.Controls.Add(Me.txtNatRecCOFINSInd_1)
        Me.GroupBox65.Controls.Add(Me.Label209)
        Me.GroupBox65.Controls.Add(Me.cmbSITCOFINSSaida_1)
        Me.GroupBox65.Controls.Add(Me.Label210)
        Me.GroupBox65.Controls.Add(Me.Label211)
        Me.GroupBox65.Controls.Add(Me.txtNatRecCOFINS_1)
        Me.GroupBox65.Controls.Add(Me.cmbSITCOFINS_1)
        Me.GroupBox65.Controls.Add(Me.Label212)
        Me.GroupBox65.Controls.Add(Me.GpCOFINSPres2)
        Me.GroupBox65.Controls.Add(Me.txtLeiCOFINS_1)
        Me.GroupBox65.Controls.Add(Me.Label216)
        Me.GroupBox65.Controls.Add(Me.GroupBox69)
        Me.GroupBox65.Enabled = False
        Me.GroupBox65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox65.Location = New System.Drawing.Point(3, 278)
        Me.GroupBox65.Name = "GroupBox65"
        Me.GroupBox65.Size = New System.Drawing.Size(610, 177)
        Me.GroupBox65.TabIndex = 104
        Me.GroupBox65.TabStop = False
        Me.GroupBox65.Text = "Dados do COFINS"
        '
        'txtNatRecCOFINSInd_1
        '
        Me.txtNatRecCOFINSInd_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNatRecCOFINSInd_1.Location = New System.Drawing.Point(365, 152)
        Me.txtNatRecCOFINSInd_1.MaxLength = 0
        Me.txtNatRecCOFINSInd_1.Name = "txtNatRecCOFINSInd_1"
        Me.txtNatRecCOFINSInd_1.Size = New System.Drawing.Size(38, 20)
        Me.txtNatRecCOFINSInd_1.TabIndex = 107
        Me.txtNatRecCOFINSInd_1.Text = "999"
        '
        'Label209
        '
        Me.Label209.AutoSize = True
        Me.Label209.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label209.Location = New System.Drawing.Point(2, 156)
        Me.Label209.Name = "Label209"
        Me.Label209.Size = New System.Drawing.Size(353, 13)
        Me.Label209.TabIndex = 106
        Me.Label209.Text = "Cod. Nat. Rec. Ind. Isentas, Não Alcançadas pela Incidência (aliq. zero) :"
        Me.Label209.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbSITCOFINSSaida_1
        '
        Me.cmbSITCOFINSSaida_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSITCOFINSSaida_1.FormattingEnabled = True
        Me.cmbSITCOFINSSaida_1.Location = New System.Drawing.Point(157, 36)
        Me.cmbSITCOFINSSaida_1.Name = "cmbSITCOFINSSaida_1"
        Me.cmbSITCOFINSSaida_1.Size = New System.Drawing.Size(442, 21)
        Me.cmbSITCOFINSSaida_1.TabIndex = 105
        '
        'Label210
        '
        Me.Label210.AutoSize = True
        Me.Label210.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label210.Location = New System.Drawing.Point(16, 40)
        Me.Label210.Name = "Label210"
        Me.Label210.Size = New System.Drawing.Size(137, 13)
        Me.Label210.TabIndex = 104
        Me.Label210.Text = "Situação Tributária (Saída):"
        Me.Label210.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label211
        '
        Me.Label211.AutoSize = True
        Me.Label211.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label211.Location = New System.Drawing.Point(8, 17)
        Me.Label211.Name = "Label211"
        Me.Label211.Size = New System.Drawing.Size(145, 13)
        Me.Label211.TabIndex = 103
        Me.Label211.Text = "Situação Tributária (Entrada):"
        Me.Label211.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNatRecCOFINS_1
        '
        Me.txtNatRecCOFINS_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNatRecCOFINS_1.Location = New System.Drawing.Point(365, 128)
        Me.txtNatRecCOFINS_1.MaxLength = 0
        Me.txtNatRecCOFINS_1.Name = "txtNatRecCOFINS_1"
        Me.txtNatRecCOFINS_1.Size = New System.Drawing.Size(38, 20)
        Me.txtNatRecCOFINS_1.TabIndex = 101
        Me.txtNatRecCOFINS_1.Text = "999"
        '
        'cmbSITCOFINS_1
        '
        Me.cmbSITCOFINS_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSITCOFINS_1.FormattingEnabled = True
        Me.cmbSITCOFINS_1.Location = New System.Drawing.Point(157, 13)
        Me.cmbSITCOFINS_1.Name = "cmbSITCOFINS_1"
        Me.cmbSITCOFINS_1.Size = New System.Drawing.Size(442, 21)
        Me.cmbSITCOFINS_1.TabIndex = 2
        '
        'Label212
        '
        Me.Label212.AutoSize = True
        Me.Label212.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label212.Location = New System.Drawing.Point(23, 132)
        Me.Label212.Name = "Label212"
        Me.Label212.Size = New System.Drawing.Size(332, 13)
        Me.Label212.TabIndex = 100
        Me.Label212.Text = "Cod. Nat. Rec. Isentas, Não Alcançadas pela Incidência (aliq. zero) :"
        Me.Label212.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GpCOFINSPres2
        '
        Me.GpCOFINSPres2.Controls.Add(Me.lblCSTCofinsSaidasLP1)
        Me.GpCOFINSPres2.Controls.Add(Me.lblCSTCofinsLP1)
        Me.GpCOFINSPres2.Controls.Add(Me.txtCSTCOFINSSaidasLP1)
        Me.GpCOFINSPres2.Controls.Add(Me.txtCSTCofinsLP1)
        Me.GpCOFINSPres2.Controls.Add(Me.Label213)
        Me.GpCOFINSPres2.Controls.Add(Me.Label214)
        Me.GpCOFINSPres2.Controls.Add(Me.Label215)
        Me.GpCOFINSPres2.Controls.Add(Me.txtLPresCOFINSMonofasico_1)
        Me.GpCOFINSPres2.Controls.Add(Me.txtLPresCOFINSAliq_1)
        Me.GpCOFINSPres2.Controls.Add(Me.txtLPresCOFINSValor_1)
        Me.GpCOFINSPres2.Enabled = False
        Me.GpCOFINSPres2.Location = New System.Drawing.Point(339, 60)
        Me.GpCOFINSPres2.Name = "GpCOFINSPres2"
        Me.GpCOFINSPres2.Size = New System.Drawing.Size(263, 65)
        Me.GpCOFINSPres2.TabIndex = 96
        Me.GpCOFINSPres2.TabStop = False
        Me.GpCOFINSPres2.Text = "Regime Cumulativo"
        '
        'lblCSTCofinsSaidasLP1
        '
        Me.lblCSTCofinsSaidasLP1.AutoSize = True
        Me.lblCSTCofinsSaidasLP1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCSTCofinsSaidasLP1.Location = New System.Drawing.Point(194, 41)
        Me.lblCSTCofinsSaidasLP1.Name = "lblCSTCofinsSaidasLP1"
        Me.lblCSTCofinsSaidasLP1.Size = New System.Drawing.Size(14, 13)
        Me.lblCSTCofinsSaidasLP1.TabIndex = 109
        Me.lblCSTCofinsSaidasLP1.Text = "S"
        Me.lblCSTCofinsSaidasLP1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCSTCofinsLP1
        '
        Me.lblCSTCofinsLP1.AutoSize = True
        Me.lblCSTCofinsLP1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCSTCofinsLP1.Location = New System.Drawing.Point(194, 19)
        Me.lblCSTCofinsLP1.Name = "lblCSTCofinsLP1"
        Me.lblCSTCofinsLP1.Size = New System.Drawing.Size(14, 13)
        Me.lblCSTCofinsLP1.TabIndex = 107
        Me.lblCSTCofinsLP1.Text = "E"
        Me.lblCSTCofinsLP1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCSTCOFINSSaidasLP1
        '
        Me.txtCSTCOFINSSaidasLP1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCSTCOFINSSaidasLP1.Location = New System.Drawing.Point(210, 37)
        Me.txtCSTCOFINSSaidasLP1.MaxLength = 0
        Me.txtCSTCOFINSSaidasLP1.Name = "txtCSTCOFINSSaidasLP1"
        Me.txtCSTCOFINSSaidasLP1.Size = New System.Drawing.Size(47, 20)
        Me.txtCSTCOFINSSaidasLP1.TabIndex = 108
        Me.txtCSTCOFINSSaidasLP1.Text = "99,99"
        Me.txtCSTCOFINSSaidasLP1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCSTCofinsLP1
        '
        Me.txtCSTCofinsLP1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCSTCofinsLP1.Location = New System.Drawing.Point(210, 15)
        Me.txtCSTCofinsLP1.MaxLength = 0
        Me.txtCSTCofinsLP1.Name = "txtCSTCofinsLP1"
        Me.txtCSTCofinsLP1.Size = New System.Drawing.Size(47, 20)
        Me.txtCSTCofinsLP1.TabIndex = 106
        Me.txtCSTCofinsLP1.Text = "99,99"
        Me.txtCSTCofinsLP1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label213
        '
        Me.Label213.AutoSize = True
        Me.Label213.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label213.Location = New System.Drawing.Point(60, 21)
        Me.Label213.Name = "Label213"
        Me.Label213.Size = New System.Drawing.Size(34, 13)
        Me.Label213.TabIndex = 96
        Me.Label213.Text = "Valor:"
        Me.Label213.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label214
        '
        Me.Label214.AutoSize = True
        Me.Label214.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label214.Location = New System.Drawing.Point(125, 20)
        Me.Label214.Name = "Label214"
        Me.Label214.Size = New System.Drawing.Size(65, 13)
        Me.Label214.TabIndex = 93
        Me.Label214.Text = "Monofásico:"
        Me.Label214.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label215
        '
        Me.Label215.AutoSize = True
        Me.Label215.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label215.Location = New System.Drawing.Point(6, 20)
        Me.Label215.Name = "Label215"
        Me.Label215.Size = New System.Drawing.Size(50, 13)
        Me.Label215.TabIndex = 92
        Me.Label215.Text = "Alíquota:"
        Me.Label215.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLPresCOFINSMonofasico_1
        '
        Me.txtLPresCOFINSMonofasico_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLPresCOFINSMonofasico_1.Location = New System.Drawing.Point(125, 37)
        Me.txtLPresCOFINSMonofasico_1.MaxLength = 0
    End Sub
End Class

Partial Class frmProduto
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Me.Label244.Location = New System.Drawing.Point(60, 21)
        Me.Label244.Name = "Label244"
        Me.Label244.Size = New System.Drawing.Size(34, 13)
        Me.Label244.TabIndex = 96
        Me.Label244.Text = "Valor:"
        Me.Label244.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCSTCOFINSLP2
        '
        Me.lblCSTCOFINSLP2.AutoSize = True
        Me.lblCSTCOFINSLP2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCSTCOFINSLP2.Location = New System.Drawing.Point(194, 19)
        Me.lblCSTCOFINSLP2.Name = "lblCSTCOFINSLP2"
        Me.lblCSTCOFINSLP2.Size = New System.Drawing.Size(14, 13)
        Me.lblCSTCOFINSLP2.TabIndex = 103
        Me.lblCSTCOFINSLP2.Text = "E"
        Me.lblCSTCOFINSLP2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label245
        '
        Me.Label245.AutoSize = True
        Me.Label245.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label245.Location = New System.Drawing.Point(125, 20)
        Me.Label245.Name = "Label245"
        Me.Label245.Size = New System.Drawing.Size(65, 13)
        Me.Label245.TabIndex = 93
        Me.Label245.Text = "Monofásico:"
        Me.Label245.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCSTCOFINSSaidasLP2
        '
        Me.txtCSTCOFINSSaidasLP2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCSTCOFINSSaidasLP2.Location = New System.Drawing.Point(210, 37)
        Me.txtCSTCOFINSSaidasLP2.MaxLength = 0
        Me.txtCSTCOFINSSaidasLP2.Name = "txtCSTCOFINSSaidasLP2"
        Me.txtCSTCOFINSSaidasLP2.Size = New System.Drawing.Size(47, 20)
        Me.txtCSTCOFINSSaidasLP2.TabIndex = 104
        Me.txtCSTCOFINSSaidasLP2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCSTCofinsLP2
        '
        Me.txtCSTCofinsLP2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCSTCofinsLP2.Location = New System.Drawing.Point(210, 15)
        Me.txtCSTCofinsLP2.MaxLength = 0
        Me.txtCSTCofinsLP2.Name = "txtCSTCofinsLP2"
        Me.txtCSTCofinsLP2.Size = New System.Drawing.Size(47, 20)
        Me.txtCSTCofinsLP2.TabIndex = 102
        Me.txtCSTCofinsLP2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label246
        '
        Me.Label246.AutoSize = True
        Me.Label246.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label246.Location = New System.Drawing.Point(6, 20)
        Me.Label246.Name = "Label246"
        Me.Label246.Size = New System.Drawing.Size(50, 13)
        Me.Label246.TabIndex = 92
        Me.Label246.Text = "Alíquota:"
        Me.Label246.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLPresCOFINSMonofasico_2
        '
        Me.txtLPresCOFINSMonofasico_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLPresCOFINSMonofasico_2.Location = New System.Drawing.Point(125, 37)
        Me.txtLPresCOFINSMonofasico_2.MaxLength = 0
        Me.txtLPresCOFINSMonofasico_2.Name = "txtLPresCOFINSMonofasico_2"
        Me.txtLPresCOFINSMonofasico_2.Size = New System.Drawing.Size(60, 20)
        Me.txtLPresCOFINSMonofasico_2.TabIndex = 84
        Me.txtLPresCOFINSMonofasico_2.Text = "99,99"
        Me.txtLPresCOFINSMonofasico_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLPresCOFINSAliq_2
        '
        Me.txtLPresCOFINSAliq_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLPresCOFINSAliq_2.Location = New System.Drawing.Point(6, 36)
        Me.txtLPresCOFINSAliq_2.MaxLength = 0
        Me.txtLPresCOFINSAliq_2.Name = "txtLPresCOFINSAliq_2"
        Me.txtLPresCOFINSAliq_2.Size = New System.Drawing.Size(47, 20)
        Me.txtLPresCOFINSAliq_2.TabIndex = 83
        Me.txtLPresCOFINSAliq_2.Text = "99,99"
        Me.txtLPresCOFINSAliq_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLPresCOFINSValor_2
        '
        Me.txtLPresCOFINSValor_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLPresCOFINSValor_2.Location = New System.Drawing.Point(59, 37)
        Me.txtLPresCOFINSValor_2.MaxLength = 0
        Me.txtLPresCOFINSValor_2.Name = "txtLPresCOFINSValor_2"
        Me.txtLPresCOFINSValor_2.Size = New System.Drawing.Size(60, 20)
        Me.txtLPresCOFINSValor_2.TabIndex = 82
        Me.txtLPresCOFINSValor_2.Text = "99,9999"
        Me.txtLPresCOFINSValor_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLeiCofins_2
        '
        Me.txtLeiCofins_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeiCofins_2.Location = New System.Drawing.Point(437, 151)
        Me.txtLeiCofins_2.MaxLength = 30
        Me.txtLeiCofins_2.Name = "txtLeiCofins_2"
        Me.txtLeiCofins_2.Size = New System.Drawing.Size(165, 20)
        Me.txtLeiCofins_2.TabIndex = 95
        Me.txtLeiCofins_2.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCZ"
        '
        'Label247
        '
        Me.Label247.AutoSize = True
        Me.Label247.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label247.Location = New System.Drawing.Point(434, 135)
        Me.Label247.Name = "Label247"
        Me.Label247.Size = New System.Drawing.Size(66, 13)
        Me.Label247.TabIndex = 94
        Me.Label247.Text = "Lei COFINS:"
        Me.Label247.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox76
        '
        Me.GroupBox76.Controls.Add(Me.Label248)
        Me.GroupBox76.Controls.Add(Me.Label249)
        Me.GroupBox76.Controls.Add(Me.txtLRealCOFINSAliqSaida_2)
        Me.GroupBox76.Controls.Add(Me.Label250)
        Me.GroupBox76.Controls.Add(Me.Label251)
        Me.GroupBox76.Controls.Add(Me.txtLRealCOFINSMonofasico_2)
        Me.GroupBox76.Controls.Add(Me.txtLRealCOFINSAliq_2)
        Me.GroupBox76.Controls.Add(Me.txtLRealCOFINSValor_2)
        Me.GroupBox76.Location = New System.Drawing.Point(9, 59)
        Me.GroupBox76.Name = "GroupBox76"
        Me.GroupBox76.Size = New System.Drawing.Size(321, 65)
        Me.GroupBox76.TabIndex = 90
        Me.GroupBox76.TabStop = False
        Me.GroupBox76.Text = "Regime Não Cumulativo"
        '
        'Label248
        '
        Me.Label248.AutoSize = True
        Me.Label248.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label248.Location = New System.Drawing.Point(14, 42)
        Me.Label248.Name = "Label248"
        Me.Label248.Size = New System.Drawing.Size(97, 13)
        Me.Label248.TabIndex = 100
        Me.Label248.Text = "Alíquota de Saída:"
        Me.Label248.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label249
        '
        Me.Label249.AutoSize = True
        Me.Label249.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label249.Location = New System.Drawing.Point(217, 16)
        Me.Label249.Name = "Label249"
        Me.Label249.Size = New System.Drawing.Size(34, 13)
        Me.Label249.TabIndex = 96
        Me.Label249.Text = "Valor:"
        Me.Label249.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLRealCOFINSAliqSaida_2
        '
        Me.txtLRealCOFINSAliqSaida_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLRealCOFINSAliqSaida_2.Location = New System.Drawing.Point(116, 39)
        Me.txtLRealCOFINSAliqSaida_2.MaxLength = 0
        Me.txtLRealCOFINSAliqSaida_2.Name = "txtLRealCOFINSAliqSaida_2"
        Me.txtLRealCOFINSAliqSaida_2.Size = New System.Drawing.Size(47, 20)
        Me.txtLRealCOFINSAliqSaida_2.TabIndex = 99
        Me.txtLRealCOFINSAliqSaida_2.Text = "99,99"
        Me.txtLRealCOFINSAliqSaida_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label250
        '
        Me.Label250.AutoSize = True
        Me.Label250.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label250.Location = New System.Drawing.Point(186, 39)
        Me.Label250.Name = "Label250"
        Me.Label250.Size = New System.Drawing.Size(65, 13)
        Me.Label250.TabIndex = 93
        Me.Label250.Text = "Monofásico:"
        Me.Label250.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label251
        '
        Me.Label251.AutoSize = True
        Me.Label251.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label251.Location = New System.Drawing.Point(7, 20)
        Me.Label251.Name = "Label251"
        Me.Label251.Size = New System.Drawing.Size(105, 13)
        Me.Label251.TabIndex = 92
        Me.Label251.Text = "Alíquota de Entrada:"
        Me.Label251.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLRealCOFINSMonofasico_2
        '
        Me.txtLRealCOFINSMonofasico_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLRealCOFINSMonofasico_2.Location = New System.Drawing.Point(252, 36)
        Me.txtLRealCOFINSMonofasico_2.MaxLength = 0
        Me.txtLRealCOFINSMonofasico_2.Name = "txtLRealCOFINSMonofasico_2"
        Me.txtLRealCOFINSMonofasico_2.Size = New System.Drawing.Size(60, 20)
        Me.txtLRealCOFINSMonofasico_2.TabIndex = 84
        Me.txtLRealCOFINSMonofasico_2.Text = "99,99"
        Me.txtLRealCOFINSMonofasico_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLRealCOFINSAliq_2
        '
        Me.txtLRealCOFINSAliq_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLRealCOFINSAliq_2.Location = New System.Drawing.Point(116, 18)
        Me.txtLRealCOFINSAliq_2.MaxLength = 0
        Me.txtLRealCOFINSAliq_2.Name = "txtLRealCOFINSAliq_2"
        Me.txtLRealCOFINSAliq_2.Size = New System.Drawing.Size(47, 20)
        Me.txtLRealCOFINSAliq_2.TabIndex = 83
        Me.txtLRealCOFINSAliq_2.Text = "99,99"
        Me.txtLRealCOFINSAliq_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLRealCOFINSValor_2
        '
        Me.txtLRealCOFINSValor_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLRealCOFINSValor_2.Location = New System.Drawing.Point(252, 13)
        Me.txtLRealCOFINSValor_2.MaxLength = 0
        Me.txtLRealCOFINSValor_2.Name = "txtLRealCOFINSValor_2"
        Me.txtLRealCOFINSValor_2.Size = New System.Drawing.Size(60, 20)
        Me.txtLRealCOFINSValor_2.TabIndex = 82
        Me.txtLRealCOFINSValor_2.Text = "99,9999"
        Me.txtLRealCOFINSValor_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox77
        '
        Me.GroupBox77.Controls.Add(Me.txtNatRecPisInd_2)
        Me.GroupBox77.Controls.Add(Me.Label252)
        Me.GroupBox77.Controls.Add(Me.cmbSITPISSaida_2)
        Me.GroupBox77.Controls.Add(Me.Label253)
        Me.GroupBox77.Controls.Add(Me.txtNatRecPIS_2)
        Me.GroupBox77.Controls.Add(Me.cmbSITPIS_2)
        Me.GroupBox77.Controls.Add(Me.Label254)
        Me.GroupBox77.Controls.Add(Me.GpPisPres3)
        Me.GroupBox77.Controls.Add(Me.txtLeiPIS_2)
        Me.GroupBox77.Controls.Add(Me.Label258)
        Me.GroupBox77.Controls.Add(Me.Label259)
        Me.GroupBox77.Controls.Add(Me.GroupBox79)
        Me.GroupBox77.Enabled = False
        Me.GroupBox77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox77.Location = New System.Drawing.Point(3, 102)
        Me.GroupBox77.Name = "GroupBox77"
        Me.GroupBox77.Size = New System.Drawing.Size(610, 176)
        Me.GroupBox77.TabIndex = 109
        Me.GroupBox77.TabStop = False
        Me.GroupBox77.Text = "Dados do P.I.S."
        '
        'txtNatRecPisInd_2
        '
        Me.txtNatRecPisInd_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNatRecPisInd_2.Location = New System.Drawing.Point(365, 150)
        Me.txtNatRecPisInd_2.MaxLength = 3
        Me.txtNatRecPisInd_2.Name = "txtNatRecPisInd_2"
        Me.txtNatRecPisInd_2.Size = New System.Drawing.Size(38, 20)
        Me.txtNatRecPisInd_2.TabIndex = 103
        Me.txtNatRecPisInd_2.Text = " 999"
        '
        'Label252
        '
        Me.Label252.AutoSize = True
        Me.Label252.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label252.Location = New System.Drawing.Point(2, 153)
        Me.Label252.Name = "Label252"
        Me.Label252.Size = New System.Drawing.Size(353, 13)
        Me.Label252.TabIndex = 102
        Me.Label252.Text = "Cod. Nat. Rec. Ind. Isentas, Não Alcançadas pela Incidência (aliq. zero) :"
        Me.Label252.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbSITPISSaida_2
        '
        Me.cmbSITPISSaida_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSITPISSaida_2.FormattingEnabled = True
        Me.cmbSITPISSaida_2.Location = New System.Drawing.Point(157, 34)
        Me.cmbSITPISSaida_2.Name = "cmbSITPISSaida_2"
        Me.cmbSITPISSaida_2.Size = New System.Drawing.Size(442, 21)
        Me.cmbSITPISSaida_2.TabIndex = 101
        '
        'Label253
        '
        Me.Label253.AutoSize = True
        Me.Label253.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label253.Location = New System.Drawing.Point(16, 38)
        Me.Label253.Name = "Label253"
        Me.Label253.Size = New System.Drawing.Size(137, 13)
        Me.Label253.TabIndex = 100
        Me.Label253.Text = "Situação Tributária (Saída):"
        Me.Label253.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNatRecPIS_2
        '
        Me.txtNatRecPIS_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNatRecPIS_2.Location = New System.Drawing.Point(365, 126)
        Me.txtNatRecPIS_2.MaxLength = 3
        Me.txtNatRecPIS_2.Name = "txtNatRecPIS_2"
        Me.txtNatRecPIS_2.Size = New System.Drawing.Size(38, 20)
        Me.txtNatRecPIS_2.TabIndex = 98
        Me.txtNatRecPIS_2.Text = "999"
        '
        'cmbSITPIS_2
        '
        Me.cmbSITPIS_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSITPIS_2.FormattingEnabled = True
        Me.cmbSITPIS_2.Location = New System.Drawing.Point(157, 11)
        Me.cmbSITPIS_2.Name = "cmbSITPIS_2"
        Me.cmbSITPIS_2.Size = New System.Drawing.Size(442, 21)
        Me.cmbSITPIS_2.TabIndex = 1
        '
        'Label254
        '
        Me.Label254.AutoSize = True
        Me.Label254.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label254.Location = New System.Drawing.Point(23, 129)
        Me.Label254.Name = "Label254"
        Me.Label254.Size = New System.Drawing.Size(332, 13)
        Me.Label254.TabIndex = 97
        Me.Label254.Text = "Cod. Nat. Rec. Isentas, Não Alcançadas pela Incidência (aliq. zero) :"
        Me.Label254.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GpPisPres3
        '
        Me.GpPisPres3.Controls.Add(Me.lblCSTPisSaidasLP2)
        Me.GpPisPres3.Controls.Add(Me.lblCSTPisLP2)
        Me.GpPisPres3.Controls.Add(Me.txtCSTPisSaidasLP2)
        Me.GpPisPres3.Controls.Add(Me.Label255)
        Me.GpPisPres3.Controls.Add(Me.txtCSTPisLP2)
        Me.GpPisPres3.Controls.Add(Me.Label256)
        Me.GpPisPres3.Controls.Add(Me.Label257)
        Me.GpPisPres3.Controls.Add(Me.txtLPresPISMonofasico_2)
        Me.GpPisPres3.Controls.Add(Me.txtLPresPISAliq_2)
        Me.GpPisPres3.Controls.Add(Me.txtLPresPISValor_2)
        Me.GpPisPres3.Location = New System.Drawing.Point(339, 57)
        Me.GpPisPres3.Name = "GpPisPres3"
        Me.GpPisPres3.Size = New System.Drawing.Size(263, 65)
        Me.GpPisPres3.TabIndex = 96
        Me.GpPisPres3.TabStop = False
        Me.GpPisPres3.Text = "Regime Cumulativo"
        '
        'lblCSTPisSaidasLP2
        '
        Me.lblCSTPisSaidasLP2.AutoSize = True
        Me.lblCSTPisSaidasLP2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCSTPisSaidasLP2.Location = New System.Drawing.Point(191, 40)
        Me.lblCSTPisSaidasLP2.Name = "lblCSTPisSaidasLP2"
        Me.lblCSTPisSaidasLP2.Size = New System.Drawing.Size(14, 13)
        Me.lblCSTPisSaidasLP2.TabIndex = 101
        Me.lblCSTPisSaidasLP2.Text = "S"
        Me.lblCSTPisSaidasLP2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCSTPisLP2
        '
        Me.lblCSTPisLP2.AutoSize = True
        Me.lblCSTPisLP2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCSTPisLP2.Location = New System.Drawing.Point(191, 17)
        Me.lblCSTPisLP2.Name = "lblCSTPisLP2"
        Me.lblCSTPisLP2.Size = New System.Drawing.Size(14, 13)
        Me.lblCSTPisLP2.TabIndex = 99
        Me.lblCSTPisLP2.Text = "E"
        Me.lblCSTPisLP2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCSTPisSaidasLP2
        '
        Me.txtCSTPisSaidasLP2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCSTPisSaidasLP2.Location = New System.Drawing.Point(207, 36)
        Me.txtCSTPisSaidasLP2.MaxLength = 0
        Me.txtCSTPisSaidasLP2.Name = "txtCSTPisSaidasLP2"
        Me.txtCSTPisSaidasLP2.Size = New System.Drawing.Size(47, 20)
        Me.txtCSTPisSaidasLP2.TabIndex = 100
        Me.txtCSTPisSaidasLP2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label255
        '
        Me.Label255.AutoSize = True
        Me.Label255.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label255.Location = New System.Drawing.Point(60, 20)
        Me.Label255.Name = "Label255"
        Me.Label255.Size = New System.Drawing.Size(34, 13)
        Me.Label255.TabIndex = 96
        Me.Label255.Text = "Valor:"
        Me.Label255.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCSTPisLP2
        '
        Me.txtCSTPisLP2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCSTPisLP2.Location = New System.Drawing.Point(207, 14)
        Me.txtCSTPisLP2.MaxLength = 0
        Me.txtCSTPisLP2.Name = "txtCSTPisLP2"
        Me.txtCSTPisLP2.Size = New System.Drawing.Size(47, 20)
        Me.txtCSTPisLP2.TabIndex = 99
        Me.txtCSTPisLP2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label256
        '
        Me.Label256.AutoSize = True
        Me.Label256.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label256.Location = New System.Drawing.Point(125, 20)
        Me.Label256.Name = "Label256"
        Me.Label256.Size = New System.Drawing.Size(65, 13)
        Me.Label256.TabIndex = 93
        Me.Label256.Text = "Monofásico:"
        Me.Label256.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label257
        '
        Me.Label257.AutoSize = True
        Me.Label257.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label257.Location = New System.Drawing.Point(3, 20)
        Me.Label257.Name = "Label257"
        Me.Label257.Size = New System.Drawing.Size(50, 13)
        Me.Label257.TabIndex = 92
        Me.Label257.Text = "Alíquota:"
        Me.Label257.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLPresPISMonofasico_2
        '
        Me.txtLPresPISMonofasico_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLPresPISMonofasico_2.Location = New System.Drawing.Point(125, 35)
        Me.txtLPresPISMonofasico_2.MaxLength = 0
        Me.txtLPresPISMonofasico_2.Name = "txtLPresPISMonofasico_2"
        Me.txtLPresPISMonofasico_2.Size = New System.Drawing.Size(60, 20)
        Me.txtLPresPISMonofasico_2.TabIndex = 84
        Me.txtLPresPISMonofasico_2.Text = "99,99"
        Me.txtLPresPISMonofasico_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLPresPISAliq_2
        '
        Me.txtLPresPISAliq_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLPresPISAliq_2.Location = New System.Drawing.Point(6, 36)
        Me.txtLPresPISAliq_2.MaxLength = 0
        Me.txtLPresPISAliq_2.Name = "txtLPresPISAliq_2"
        Me.txtLPresPISAliq_2.Size = New System.Drawing.Size(47, 20)
        Me.txtLPresPISAliq_2.TabIndex = 83
        Me.txtLPresPISAliq_2.Text = "99,99"
        Me.txtLPresPISAliq_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLPresPISValor_2
        '
        Me.txtLPresPISValor_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLPresPISValor_2.Location = New System.Drawing.Point(59, 36)
        Me.txtLPresPISValor_2.MaxLength = 0
        Me.txtLPresPISValor_2.Name = "txtLPresPISValor_2"
        Me.txtLPresPISValor_2.Size = New System.Drawing.Size(60, 20)
        Me.txtLPresPISValor_2.TabIndex = 82
        Me.txtLPresPISValor_2.Text = "99,9999"
        Me.txtLPresPISValor_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLeiPIS_2
        '
        Me.txtLeiPIS_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeiPIS_2.Location = New System.Drawing.Point(437, 151)
        Me.txtLeiPIS_2.MaxLength = 30
        Me.txtLeiPIS_2.Name = "txtLeiPIS_2"
        Me.txtLeiPIS_2.Size = New System.Drawing.Size(165, 20)
        Me.txtLeiPIS_2.TabIndex = 95
        Me.txtLeiPIS_2.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCZ"
        '
        'Label258
        '
        Me.Label258.AutoSize = True
        Me.Label258.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label258.Location = New System.Drawing.Point(434, 135)
        Me.Label258.Name = "Label258"
        Me.Label258.Size = New System.Drawing.Size(44, 13)
        Me.Label258.TabIndex = 94
        Me.Label258.Text = "Lei PIS:"
        Me.Label258.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label259
        '
        Me.Label259.AutoSize = True
        Me.Label259.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label259.Location = New System.Drawing.Point(8, 15)
        Me.Label259.Name = "Label259"
        Me.Label259.Size = New System.Drawing.Size(145, 13)
        Me.Label259.TabIndex = 84
        Me.Label259.Text = "Situação Tributária (Entrada):"
        Me.Label259.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox79
        '
        Me.GroupBox79.Controls.Add(Me.Label260)
        Me.GroupBox79.Controls.Add(Me.txtLRealPISAliqSaida_2)
        Me.GroupBox79.Controls.Add(Me.Label261)
        Me.GroupBox79.Controls.Add(Me.Label262)
        Me.GroupBox79.Controls.Add(Me.Label263)
        Me.GroupBox79.Controls.Add(Me.txtLRealPISMonofasico_2)
        Me.GroupBox79.Controls.Add(Me.txtLRealPISAliq_2)
        Me.GroupBox79.Controls.Add(Me.txtLRealPISValor_2)
        Me.GroupBox79.Location = New System.Drawing.Point(9, 57)
        Me.GroupBox79.Name = "GroupBox79"
        Me.GroupBox79.Size = New System.Drawing.Size(321, 65)
        Me.GroupBox79.TabIndex = 90
        Me.GroupBox79.TabStop = False
        Me.GroupBox79.Text = "Regime Não Cumulativo"
        '
        'Label260
        '
        Me.Label260.AutoSize = True
        Me.Label260.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label260.Location = New System.Drawing.Point(14, 42)
        Me.Label260.Name = "Label260"
        Me.Label260.Size = New System.Drawing.Size(97, 13)
        Me.Label260.TabIndex = 98
        Me.Label260.Text = "Alíquota de Saída:"
        Me.Label260.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLRealPISAliqSaida_2
        '
        Me.txtLRealPISAliqSaida_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLRealPISAliqSaida_2.Location = New System.Drawing.Point(116, 39)
        Me.txtLRealPISAliqSaida_2.MaxLength = 0
        Me.txtLRealPISAliqSaida_2.Name = "txtLRealPISAliqSaida_2"
        Me.txtLRealPISAliqSaida_2.Size = New System.Drawing.Size(47, 20)
        Me.txtLRealPISAliqSaida_2.TabIndex = 97
        Me.txtLRealPISAliqSaida_2.Text = "99,99"
        Me.txtLRealPISAliqSaida_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label261
        '
        Me.Label261.AutoSize = True
        Me.Label261.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label261.Location = New System.Drawing.Point(217, 17)
        Me.Label261.Name = "Label261"
        Me.Label261.Size = New System.Drawing.Size(34, 13)
        Me.Label261.TabIndex = 96
        Me.Label261.Text = "Valor:"
        Me.Label261.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label262
        '
        Me.Label262.AutoSize = True
        Me.Label262.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label262.Location = New System.Drawing.Point(186, 42)
        Me.Label262.Name = "Label262"
        Me.Label262.Size = New System.Drawing.Size(65, 13)
        Me.Label262.TabIndex = 93
        Me.Label262.Text = "Monofásico:"
        Me.Label262.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label263
        '
        Me.Label263.AutoSize = True
        Me.Label263.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label263.Location = New System.Drawing.Point(6, 20)
        Me.Label263.Name = "Label263"
        Me.Label263.Size = New System.Drawing.Size(105, 13)
        Me.Label263.TabIndex = 92
        Me.Label263.Text = "Alíquota de Entrada:"
        Me.Label263.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLRealPISMonofasico_2
        '
        Me.txtLRealPISMonofasico_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLRealPISMonofasico_2.Location = New System.Drawing.Point(252, 40)
        Me.txtLRealPISMonofasico_2.MaxLength = 0
        Me.txtLRealPISMonofasico_2.Name = "txtLRealPISMonofasico_2"
        Me.txtLRealPISMonofasico_2.Size = New System.Drawing.Size(60, 20)
        Me.txtLRealPISMonofasico_2.TabIndex = 84
        Me.txtLRealPISMonofasico_2.Text = "99,99"
        Me.txtLRealPISMonofasico_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLRealPISAliq_2
        '
        Me.txtLRealPISAliq_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLRealPISAliq_2.Location = New System.Drawing.Point(116, 17)
        Me.txtLRealPISAliq_2.MaxLength = 0
        Me.txtLRealPISAliq_2.Name = "txtLRealPISAliq_2"
        Me.txtLRealPISAliq_2.Size = New System.Drawing.Size(47, 20)
        Me.txtLRealPISAliq_2.TabIndex = 83
        Me.txtLRealPISAliq_2.Text = "99,99"
        Me.txtLRealPISAliq_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLRealPISValor_2
        '
        Me.txtLRealPISValor_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLRealPISValor_2.Location = New System.Drawing.Point(252, 14)
        Me.txtLRealPISValor_2.MaxLength = 0
        Me.txtLRealPISValor_2.Name = "txtLRealPISValor_2"
        Me.txtLRealPISValor_2.Size = New System.Drawing.Size(60, 20)
        Me.txtLRealPISValor_2.TabIndex = 82
        Me.txtLRealPISValor_2.Text = "99,9999"
        Me.txtLRealPISValor_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox80
        '
        Me.GroupBox80.Controls.Add(Me.Button9)
        Me.GroupBox80.Controls.Add(Me.txtDataBaseConsulta_2)
        Me.GroupBox80.Controls.Add(Me.Label239)
        Me.GroupBox80.Enabled = False
        Me.GroupBox80.Location = New System.Drawing.Point(527, 2)
        Me.GroupBox80.Name = "GroupBox80"
        Me.GroupBox80.Size = New System.Drawing.Size(86, 98)
        Me.GroupBox80.TabIndex = 108
        Me.GroupBox80.TabStop = False
        '
        'Button9
        '
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(17, 68)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(50, 23)
        Me.Button9.TabIndex = 100
        Me.Button9.Text = "OK"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'txtDataBaseConsulta_2
        '
        Me.txtDataBaseConsulta_2.Location = New System.Drawing.Point(7, 44)
        Me.txtDataBaseConsulta_2.Mask = "00/00/0000"
        Me.txtDataBaseConsulta_2.Name = "txtDataBaseConsulta_2"
        Me.txtDataBaseConsulta_2.Size = New System.Drawing.Size(70, 20)
        Me.txtDataBaseConsulta_2.TabIndex = 99
        Me.txtDataBaseConsulta_2.ValidatingType = GetType(Date)
        '
        'Label239
        '
        Me.Label239.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label239.Location = New System.Drawing.Point(6, 11)
        Me.Label239.Name = "Label239"
        Me.Label239.Size = New System.Drawing.Size(71, 35)
        Me.Label239.TabIndex = 98
        Me.Label239.Text = "Ver Impostos na Data de:"
        Me.Label239.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox81
        '
        Me.GroupBox81.Controls.Add(Me.txtcEnq_2)
        Me.GroupBox81.Controls.Add(Me.Label264)
        Me.GroupBox81.Controls.Add(Me.txtValorIPIPauta_2)
        Me.GroupBox81.Controls.Add(Me.cmbIndicadorApuracaoIPI_2)
        Me.GroupBox81.Controls.Add(Me.txtLeiIPI_2)
        Me.GroupBox81.Controls.Add(Me.cmbSITIPI_2)
        Me.GroupBox81.Controls.Add(Me.Label265)
        Me.GroupBox81.Controls.Add(Me.GroupBox82)
        Me.GroupBox81.Controls.Add(Me.Label269)
        Me.GroupBox81.Controls.Add(Me.Label270)
        Me.GroupBox81.Enabled = False
        Me.GroupBox81.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox81.Location = New System.Drawing.Point(3, 2)
        Me.GroupBox81.Name = "GroupBox81"
        Me.GroupBox81.Size = New System.Drawing.Size(522, 98)
        Me.GroupBox81.TabIndex = 107
        Me.GroupBox81.TabStop = False
        Me.GroupBox81.Text = "Dados do I.P.I."
        '
        'txtcEnq_2
        '
        Me.txtcEnq_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcEnq_2.Location = New System.Drawing.Point(140, 70)
        Me.txtcEnq_2.MaxLength = 3
        Me.txtcEnq_2.Name = "txtcEnq_2"
        Me.txtcEnq_2.Size = New System.Drawing.Size(38, 20)
        Me.txtcEnq_2.TabIndex = 100
        Me.txtcEnq_2.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCZ"
        '
        'Label264
        '
        Me.Label264.AutoSize = True
        Me.Label264.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label264.Location = New System.Drawing.Point(1, 76)
        Me.Label264.Name = "Label264"
        Me.Label264.Size = New System.Drawing.Size(137, 13)
        Me.Label264.TabIndex = 99
        Me.Label264.Text = "Código Enquadramento IPI:"
        Me.Label264.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtValorIPIPauta_2
        '
        Me.txtValorIPIPauta_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorIPIPauta_2.Location = New System.Drawing.Point(450, 70)
        Me.txtValorIPIPauta_2.MaxLength = 0
        Me.txtValorIPIPauta_2.Name = "txtValorIPIPauta_2"
        Me.txtValorIPIPauta_2.ReadOnly = True
        Me.txtValorIPIPauta_2.Size = New System.Drawing.Size(60, 20)
        Me.txtValorIPIPauta_2.TabIndex = 84
        Me.txtValorIPIPauta_2.Text = "99,99"
        Me.txtValorIPIPauta_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbIndicadorApuracaoIPI_2
        '
        Me.cmbIndicadorApuracaoIPI_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIndicadorApuracaoIPI_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbIndicadorApuracaoIPI_2.FormattingEnabled = True
        Me.cmbIndicadorApuracaoIPI_2.Location = New System.Drawing.Point(124, 44)
        Me.cmbIndicadorApuracaoIPI_2.Name = "cmbIndicadorApuracaoIPI_2"
        Me.cmbIndicadorApuracaoIPI_2.Size = New System.Drawing.Size(190, 21)
        Me.cmbIndicadorApuracaoIPI_2.TabIndex = 98
        '
        'txtLeiIPI_2
        '
        Me.txtLeiIPI_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeiIPI_2.Location = New System.Drawing.Point(355, 17)
        Me.txtLeiIPI_2.MaxLength = 30
        Me.txtLeiIPI_2.Name = "txtLeiIPI_2"
        Me.txtLeiIPI_2.Size = New System.Drawing.Size(165, 20)
        Me.txtLeiIPI_2.TabIndex = 97
        Me.txtLeiIPI_2.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCZ"
        '
        'cmbSITIPI_2
        '
        Me.cmbSITIPI_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSITIPI_2.FormattingEnabled = True
        Me.cmbSITIPI_2.Location = New System.Drawing.Point(124, 18)
        Me.cmbSITIPI_2.Name = "cmbSITIPI_2"
        Me.cmbSITIPI_2.Size = New System.Drawing.Size(190, 21)
        Me.cmbSITIPI_2.TabIndex = 0
        '
        'Label265
        '
        Me.Label265.AutoSize = True
        Me.Label265.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label265.Location = New System.Drawing.Point(317, 21)
        Me.Label265.Name = "Label265"
        Me.Label265.Size = New System.Drawing.Size(40, 13)
        Me.Label265.TabIndex = 96
        Me.Label265.Text = "Lei IPI:"
        Me.Label265.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox82
        '
        Me.GroupBox82.Controls.Add(Me.Label266)
        Me.GroupBox82.Controls.Add(Me.Label267)
        Me.GroupBox82.Controls.Add(Me.txtIPI_2)
        Me.GroupBox82.Controls.Add(Me.txtEX_IPI_2)
        Me.GroupBox82.Controls.Add(Me.Label268)
        Me.GroupBox82.Location = New System.Drawing.Point(325, 40)
        Me.GroupBox82.Name = "GroupBox82"
        Me.GroupBox82.Size = New System.Drawing.Size(195, 55)
        Me.GroupBox82.TabIndex = 84
        Me.GroupBox82.TabStop = False
        '
        'Label266
        '
        Me.Label266.AutoSize = True
        Me.Label266.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label266.Location = New System.Drawing.Point(122, 14)
        Me.Label266.Name = "Label266"
        Me.Label266.Size = New System.Drawing.Size(65, 13)
        Me.Label266.TabIndex = 84
        Me.Label266.Text = "Valor Pauta:"
        Me.Label266.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label267
        '
        Me.Label267.AutoSize = True
        Me.Label267.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label267.Location = New System.Drawing.Point(59, 14)
        Me.Label267.Name = "Label267"
        Me.Label267.Size = New System.Drawing.Size(50, 13)
        Me.Label267.TabIndex = 83
        Me.Label267.Text = "Alíquota:"
        Me.Label267.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIPI_2
        '
        Me.txtIPI_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIPI_2.Location = New System.Drawing.Point(60, 30)
        Me.txtIPI_2.MaxLength = 0
        Me.txtIPI_2.Name = "txtIPI_2"
        Me.txtIPI_2.ReadOnly = True
        Me.txtIPI_2.Size = New System.Drawing.Size(60, 20)
        Me.txtIPI_2.TabIndex = 82
        Me.txtIPI_2.Text = "99,99"
        Me.txtIPI_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEX_IPI_2
        '
        Me.txtEX_IPI_2.BackColor = System.Drawing.Color.White
        Me.txtEX_IPI_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEX_IPI_2.Location = New System.Drawing.Point(6, 30)
        Me.txtEX_IPI_2.MaxLength = 0
        Me.txtEX_IPI_2.Name = "txtEX_IPI_2"
        Me.txtEX_IPI_2.Size = New System.Drawing.Size(47, 20)
        Me.txtEX_IPI_2.TabIndex = 81
        Me.txtEX_IPI_2.Text = "999"
        Me.txtEX_IPI_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label268
        '
        Me.Label268.AutoSize = True
        Me.Label268.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label268.Location = New System.Drawing.Point(6, 14)
        Me.Label268.Name = "Label268"
        Me.Label268.Size = New System.Drawing.Size(49, 13)
        Me.Label268.TabIndex = 80
        Me.Label268.Text = "Cód. EX:"
        Me.Label268.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label269
        '
        Me.Label269.AutoSize = True
        Me.Label269.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label269.Location = New System.Drawing.Point(1, 21)
        Me.Label269.Name = "Label269"
        Me.Label269.Size = New System.Drawing.Size(121, 13)
        Me.Label269.TabIndex = 82
        Me.Label269.Text = "Sua Situação Tributária:"
        Me.Label269.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label270
        '
        Me.Label270.AutoSize = True
        Me.Label270.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label270.Location = New System.Drawing.Point(5, 46)
        Me.Label270.Name = "Label270"
        Me.Label270.Size = New System.Drawing.Size(118, 13)
        Me.Label270.TabIndex = 78
        Me.Label270.Text = "Indicador de Apuração:"
        Me.Label270.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.GroupBox61)
        Me.TabPage7.Controls.Add(Me.GroupBox78)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(859, 521)
        Me.TabPage7.TabIndex = 3
        Me.TabPage7.Text = "TabPage7"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'GroupBox61
        '
        Me.GroupBox61.Controls.Add(Me.cmbSITCOFINSSaida_SN)
        Me.GroupBox61.Controls.Add(Me.Label276)
        Me.GroupBox61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox61.Location = New System.Drawing.Point(3, 60)
        Me.GroupBox61.Name = "GroupBox61"
        Me.GroupBox61.Size = New System.Drawing.Size(610, 52)
        Me.GroupBox61.TabIndex = 107
        Me.GroupBox61.TabStop = False
        Me.GroupBox61.Text = "Dados do COFINS"
        '
        'cmbSITCOFINSSaida_SN
        '
        Me.cmbSITCOFINSSaida_SN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSITCOFINSSaida_SN.FormattingEnabled = True
        Me.cmbSITCOFINSSaida_SN.Location = New System.Drawing.Point(147, 17)
        Me.cmbSITCOFINSSaida_SN.Name = "cmbSITCOFINSSaida_SN"
        Me.cmbSITCOFINSSaida_SN.Size = New System.Drawing.Size(442, 21)
        Me.cmbSITCOFINSSaida_SN.TabIndex = 105
        '
        'Label276
        '
        Me.Label276.AutoSize = True
        Me.Label276.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label276.Location = New System.Drawing.Point(6, 21)
        Me.Label276.Name = "Label276"
        Me.Label276.Size = New System.Drawing.Size(137, 13)
        Me.Label276.TabIndex = 104
        Me.Label276.Text = "Situação Tributária (Saída):"
        Me.Label276.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox78
        '
        Me.GroupBox78.Controls.Add(Me.cmbSITPISSaida_SN)
        Me.GroupBox78.Controls.Add(Me.Label297)
        Me.GroupBox78.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox78.Location = New System.Drawing.Point(3, 2)
        Me.GroupBox78.Name = "GroupBox78"
        Me.GroupBox78.Size = New System.Drawing.Size(610, 52)
        Me.GroupBox78.TabIndex = 105
        Me.GroupBox78.TabStop = False
        Me.GroupBox78.Text = "Dados do P.I.S."
        '
        'cmbSITPISSaida_SN
        '
        Me.cmbSITPISSaida_SN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSITPISSaida_SN.FormattingEnabled = True
        Me.cmbSITPISSaida_SN.Location = New System.Drawing.Point(147, 17)
        Me.cmbSITPISSaida_SN.Name = "cmbSITPISSaida_SN"
        Me.cmbSITPISSaida_SN.Size = New System.Drawing.Size(442, 21)
        Me.cmbSITPISSaida_SN.TabIndex = 101
        '
        'Label297
        '
        Me.Label297.AutoSize = True
        Me.Label297.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label297.Location = New System.Drawing.Point(6, 21)
        Me.Label297.Name = "Label297"
        Me.Label297.Size = New System.Drawing.Size(137, 13)
        Me.Label297.TabIndex = 100
        Me.Label297.Text = "Situação Tributária (Saída):"
        Me.Label297.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabSefaz
        '
        Me.tabSefaz.Controls.Add(Me.TabControl1)
        Me.tabSefaz.Location = New System.Drawing.Point(4, 22)
        Me.tabSefaz.Name = "tabSefaz"
        Me.tabSefaz.Size = New System.Drawing.Size(876, 561)
        Me.tabSefaz.TabIndex = 2
        Me.tabSefaz.Text = "Imposto Estadual"
        Me.tabSefaz.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Location = New System.Drawing.Point(9, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(859, 527)
        Me.TabControl1.TabIndex = 141
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.ckbConsumidorFinal)
        Me.TabPage4.Controls.Add(Me.Label67)
        Me.TabPage4.Controls.Add(Me.cmbUFImp)
        Me.TabPage4.Controls.Add(Me.Label229)
        Me.TabPage4.Controls.Add(Me.txtQtdeUnitICMSValorPauta)
        Me.TabPage4.Controls.Add(Me.ckbECF)
        Me.TabPage4.Controls.Add(Me.ckbNFCe)
        Me.TabPage4.Controls.Add(Me.Panel2)
        Me.TabPage4.Controls.Add(Me.ckbSAT)
        Me.TabPage4.Controls.Add(Me.chkTodasEntradas)
        Me.TabPage4.Controls.Add(Me.ckbXML)
        Me.TabPage4.Controls.Add(Me.chkVarejo)
        Me.TabPage4.Controls.Add(Me.chkSaidas)
        Me.TabPage4.Controls.Add(Me.chkAtacado)
        Me.TabPage4.Controls.Add(Me.chkIndustria)
        Me.TabPage4.Controls.Add(Me.chkInter)
        Me.TabPage4.Controls.Add(Me.GroupBox11)
        Me.TabPage4.Controls.Add(Me.Label31)
        Me.TabPage4.Controls.Add(Me.Label7)
        Me.TabPage4.Controls.Add(Me.dtgIEstadual)
        Me.TabPage4.Controls.Add(Me.btnExcluirItem)
        Me.TabPage4.Controls.Add(Me.btnNovoItem)
        Me.TabPage4.Controls.Add(Me.chkInterSaidas)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(851, 501)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "Impostos"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'ckbConsumidorFinal
        '
        Me.ckbConsumidorFinal.BackColor = System.Drawing.Color.Transparent
        Me.ckbConsumidorFinal.Location = New System.Drawing.Point(561, 33)
        Me.ckbConsumidorFinal.Name = "ckbConsumidorFinal"
        Me.ckbConsumidorFinal.Size = New System.Drawing.Size(113, 17)
        Me.ckbConsumidorFinal.TabIndex = 193
        Me.ckbConsumidorFinal.Text = "Consumidor Final"
        Me.ckbConsumidorFinal.UseVisualStyleBackColor = False
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(78, 15)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(31, 13)
        Me.Label67.TabIndex = 192
        Me.Label67.Text = "UF :"
        '
        'cmbUFImp
        '
        Me.cmbUFImp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUFImp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUFImp.FormattingEnabled = True
        Me.cmbUFImp.Location = New System.Drawing.Point(114, 11)
        Me.cmbUFImp.Name = "cmbUFImp"
        Me.cmbUFImp.Size = New System.Drawing.Size(60, 21)
        Me.cmbUFImp.TabIndex = 191
        '
        'Label229
        '
        Me.Label229.AutoSize = True
        Me.Label229.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label229.Location = New System.Drawing.Point(8, 474)
        Me.Label229.Name = "Label229"
        Me.Label229.Size = New System.Drawing.Size(211, 13)
        Me.Label229.TabIndex = 188
        Me.Label229.Text = "Qtde Unitária do Produto para Pauta ICMS:"
    End Sub

End Class

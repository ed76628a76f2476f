Imports System.Data.OleDb
Partial Class frmNF1Entrada
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    ' Pode ser modificado usando o Windows Form Designer.  
    ' Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNF1Entrada))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle

        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(92, 13)
        Me.Label125.TabIndex = 167
        Me.Label125.Text = "Documento Fiscal"
        Me.Label125.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtC113_NUM_DOC
        '
        Me.txtC113_NUM_DOC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC113_NUM_DOC.Location = New System.Drawing.Point(164, 40)
        Me.txtC113_NUM_DOC.MaxLength = 60
        Me.txtC113_NUM_DOC.Name = "txtC113_NUM_DOC"
        Me.txtC113_NUM_DOC.Size = New System.Drawing.Size(90, 20)
        Me.txtC113_NUM_DOC.TabIndex = 165
        Me.txtC113_NUM_DOC.Text = "AAAAAAAAA"
        '
        'GroupBox48
        '
        Me.GroupBox48.Controls.Add(Me.lblC113_COD_PART)
        Me.GroupBox48.Controls.Add(Me.LinkLabel7)
        Me.GroupBox48.Controls.Add(Me.txtC113_COD_PART)
        Me.GroupBox48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox48.Location = New System.Drawing.Point(6, 57)
        Me.GroupBox48.Name = "GroupBox48"
        Me.GroupBox48.Size = New System.Drawing.Size(406, 75)
        Me.GroupBox48.TabIndex = 87
        Me.GroupBox48.TabStop = False
        Me.GroupBox48.Text = "Código do Participante (COD_PART)"
        '
        'lblC113_COD_PART
        '
        Me.lblC113_COD_PART.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC113_COD_PART.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.lblC113_COD_PART.Location = New System.Drawing.Point(9, 45)
        Me.lblC113_COD_PART.Name = "lblC113_COD_PART"
        Me.lblC113_COD_PART.Size = New System.Drawing.Size(391, 13)
        Me.lblC113_COD_PART.TabIndex = 172
        Me.lblC113_COD_PART.Text = "lblCOD_PART"
        '
        'LinkLabel7
        '
        Me.LinkLabel7.AutoSize = True
        Me.LinkLabel7.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel7.Location = New System.Drawing.Point(180, 25)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(51, 13)
        Me.LinkLabel7.TabIndex = 175
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = "(Atalho)"
        Me.LinkLabel7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtC113_COD_PART
        '
        Me.txtC113_COD_PART.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC113_COD_PART.Location = New System.Drawing.Point(12, 21)
        Me.txtC113_COD_PART.MaxLength = 14
        Me.txtC113_COD_PART.Name = "txtC113_COD_PART"
        Me.txtC113_COD_PART.Size = New System.Drawing.Size(160, 20)
        Me.txtC113_COD_PART.TabIndex = 170
        '
        'GroupBox49
        '
        Me.GroupBox49.Controls.Add(Me.cmbC113_COD_MOD)
        Me.GroupBox49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox49.Location = New System.Drawing.Point(418, 6)
        Me.GroupBox49.Name = "GroupBox49"
        Me.GroupBox49.Size = New System.Drawing.Size(422, 45)
        Me.GroupBox49.TabIndex = 86
        Me.GroupBox49.TabStop = False
        Me.GroupBox49.Text = "Modelo do Documento (COD_MOD)"
        '
        'cmbC113_COD_MOD
        '
        Me.cmbC113_COD_MOD.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbC113_COD_MOD.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbC113_COD_MOD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbC113_COD_MOD.FormattingEnabled = True
        Me.cmbC113_COD_MOD.Location = New System.Drawing.Point(12, 16)
        Me.cmbC113_COD_MOD.Name = "cmbC113_COD_MOD"
        Me.cmbC113_COD_MOD.Size = New System.Drawing.Size(402, 21)
        Me.cmbC113_COD_MOD.TabIndex = 19
        '
        'GroupBox50
        '
        Me.GroupBox50.Controls.Add(Me.optC113_IND_EMIT_T)
        Me.GroupBox50.Controls.Add(Me.optC113_IND_EMIT_P)
        Me.GroupBox50.Controls.Add(Me.Label127)
        Me.GroupBox50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox50.Location = New System.Drawing.Point(212, 6)
        Me.GroupBox50.Name = "GroupBox50"
        Me.GroupBox50.Size = New System.Drawing.Size(200, 45)
        Me.GroupBox50.TabIndex = 85
        Me.GroupBox50.TabStop = False
        Me.GroupBox50.Text = "Emitente (IND_EMIT)"
        '
        'optC113_IND_EMIT_T
        '
        Me.optC113_IND_EMIT_T.AutoSize = True
        Me.optC113_IND_EMIT_T.Checked = True
        Me.optC113_IND_EMIT_T.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optC113_IND_EMIT_T.Location = New System.Drawing.Point(100, 19)
        Me.optC113_IND_EMIT_T.Name = "optC113_IND_EMIT_T"
        Me.optC113_IND_EMIT_T.Size = New System.Drawing.Size(69, 17)
        Me.optC113_IND_EMIT_T.TabIndex = 87
        Me.optC113_IND_EMIT_T.TabStop = True
        Me.optC113_IND_EMIT_T.Text = "Terceiros"
        Me.optC113_IND_EMIT_T.UseVisualStyleBackColor = True
        '
        'optC113_IND_EMIT_P
        '
        Me.optC113_IND_EMIT_P.AutoSize = True
        Me.optC113_IND_EMIT_P.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optC113_IND_EMIT_P.Location = New System.Drawing.Point(12, 19)
        Me.optC113_IND_EMIT_P.Name = "optC113_IND_EMIT_P"
        Me.optC113_IND_EMIT_P.Size = New System.Drawing.Size(58, 17)
        Me.optC113_IND_EMIT_P.TabIndex = 86
        Me.optC113_IND_EMIT_P.Text = "Própria"
        Me.optC113_IND_EMIT_P.UseVisualStyleBackColor = True
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Location = New System.Drawing.Point(-505, -380)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(54, 13)
        Me.Label127.TabIndex = 62
        Me.Label127.Text = "Número:"
        Me.Label127.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox51
        '
        Me.GroupBox51.Controls.Add(Me.optC113_IND_OPER_S)
        Me.GroupBox51.Controls.Add(Me.optC113_IND_OPER_E)
        Me.GroupBox51.Controls.Add(Me.Label128)
        Me.GroupBox51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox51.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox51.Name = "GroupBox51"
        Me.GroupBox51.Size = New System.Drawing.Size(200, 45)
        Me.GroupBox51.TabIndex = 66
        Me.GroupBox51.TabStop = False
        Me.GroupBox51.Text = "Tipo da Operação (IND_OPER)"
        '
        'optC113_IND_OPER_S
        '
        Me.optC113_IND_OPER_S.AutoSize = True
        Me.optC113_IND_OPER_S.Checked = True
        Me.optC113_IND_OPER_S.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optC113_IND_OPER_S.Location = New System.Drawing.Point(100, 19)
        Me.optC113_IND_OPER_S.Name = "optC113_IND_OPER_S"
        Me.optC113_IND_OPER_S.Size = New System.Drawing.Size(54, 17)
        Me.optC113_IND_OPER_S.TabIndex = 87
        Me.optC113_IND_OPER_S.TabStop = True
        Me.optC113_IND_OPER_S.Text = "Saída"
        Me.optC113_IND_OPER_S.UseVisualStyleBackColor = True
        '
        'optC113_IND_OPER_E
        '
        Me.optC113_IND_OPER_E.AutoSize = True
        Me.optC113_IND_OPER_E.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optC113_IND_OPER_E.Location = New System.Drawing.Point(12, 19)
        Me.optC113_IND_OPER_E.Name = "optC113_IND_OPER_E"
        Me.optC113_IND_OPER_E.Size = New System.Drawing.Size(62, 17)
        Me.optC113_IND_OPER_E.TabIndex = 86
        Me.optC113_IND_OPER_E.Text = "Entrada"
        Me.optC113_IND_OPER_E.UseVisualStyleBackColor = True
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Location = New System.Drawing.Point(-505, -380)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(54, 13)
        Me.Label128.TabIndex = 62
        Me.Label128.Text = "Número:"
        Me.Label128.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.PnlFaturas)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(886, 333)
        Me.TabPage4.TabIndex = 7
        Me.TabPage4.Text = "Faturas"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'PnlFaturas
        '
        Me.PnlFaturas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlFaturas.Controls.Add(Me.txtFaturas)
        Me.PnlFaturas.Controls.Add(Me.Panel2)
        Me.PnlFaturas.Controls.Add(Me.DataGridFaturas)
        Me.PnlFaturas.Controls.Add(Me.btnExcluirFatura)
        Me.PnlFaturas.Location = New System.Drawing.Point(0, 0)
        Me.PnlFaturas.Name = "PnlFaturas"
        Me.PnlFaturas.Size = New System.Drawing.Size(886, 337)
        Me.PnlFaturas.TabIndex = 181
        '
        'txtFaturas
        '
        Me.txtFaturas.BackColor = System.Drawing.Color.White
        Me.txtFaturas.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaturas.Location = New System.Drawing.Point(531, 122)
        Me.txtFaturas.MaxLength = 450
        Me.txtFaturas.Multiline = True
        Me.txtFaturas.Name = "txtFaturas"
        Me.txtFaturas.ReadOnly = True
        Me.txtFaturas.Size = New System.Drawing.Size(352, 157)
        Me.txtFaturas.TabIndex = 151
        Me.txtFaturas.Text = resources.GetString("txtFaturas.Text")
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label131)
        Me.Panel2.Controls.Add(Me.Label130)
        Me.Panel2.Controls.Add(Me.Label132)
        Me.Panel2.Controls.Add(Me.Label134)
        Me.Panel2.Controls.Add(Me.Label135)
        Me.Panel2.Controls.Add(Me.Label136)
        Me.Panel2.Location = New System.Drawing.Point(530, 37)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(206, 79)
        Me.Panel2.TabIndex = 180
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.BackColor = System.Drawing.Color.Transparent
        Me.Label131.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label131.Location = New System.Drawing.Point(1, 2)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(92, 13)
        Me.Label131.TabIndex = 168
        Me.Label131.Text = "Tipos de Titulo"
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label130.Location = New System.Drawing.Point(123, 42)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(70, 13)
        Me.Label130.TabIndex = 167
        Me.Label130.Text = "99 - Outros"
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label132.Location = New System.Drawing.Point(20, 23)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(87, 13)
        Me.Label132.TabIndex = 156
        Me.Label132.Text = "00 - Duplicata"
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label134.Location = New System.Drawing.Point(20, 42)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(76, 13)
        Me.Label134.TabIndex = 160
        Me.Label134.Text = "01 - Cheque"
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label135.Location = New System.Drawing.Point(123, 23)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(73, 13)
        Me.Label135.TabIndex = 163
        Me.Label135.Text = "03 - Recibo"
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label136.Location = New System.Drawing.Point(21, 61)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(97, 13)
        Me.Label136.TabIndex = 162
        Me.Label136.Text = "02 - Promissória"
        '
        'DataGridFaturas
        '
        Me.DataGridFaturas.AllowUserToAddRows = False
        Me.DataGridFaturas.AllowUserToDeleteRows = False
        Me.DataGridFaturas.AllowUserToOrderColumns = True
        Me.DataGridFaturas.AllowUserToResizeColumns = False
        Me.DataGridFaturas.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridFaturas.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridFaturas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridFaturas.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridFaturas.Location = New System.Drawing.Point(3, 36)
        Me.DataGridFaturas.Name = "DataGridFaturas"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridFaturas.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridFaturas.Size = New System.Drawing.Size(521, 239)
        Me.DataGridFaturas.TabIndex = 152
        '
        'btnExcluirFatura
        '
        Me.btnExcluirFatura.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnExcluirFatura.Image = My.Resources.Resources.DeleteHS
        Me.btnExcluirFatura.Location = New System.Drawing.Point(3, 3)
        Me.btnExcluirFatura.Name = "btnExcluirFatura"
        Me.btnExcluirFatura.Size = New System.Drawing.Size(27, 27)
        Me.btnExcluirFatura.TabIndex = 182
        Me.btnExcluirFatura.UseVisualStyleBackColor = True
        '
        'tabLogAlteracao
        '
        Me.tabLogAlteracao.Controls.Add(Me.txtLogCompleto)
        Me.tabLogAlteracao.Controls.Add(Me.dtgLogs)
        Me.tabLogAlteracao.Location = New System.Drawing.Point(4, 22)
        Me.tabLogAlteracao.Name = "tabLogAlteracao"
        Me.tabLogAlteracao.Size = New System.Drawing.Size(886, 333)
        Me.tabLogAlteracao.TabIndex = 5
        Me.tabLogAlteracao.Text = "Log de Alterações"
        Me.tabLogAlteracao.UseVisualStyleBackColor = True
        '
        'txtLogCompleto
        '
        Me.txtLogCompleto.BackColor = System.Drawing.Color.White
        Me.txtLogCompleto.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLogCompleto.Location = New System.Drawing.Point(338, 6)
        Me.txtLogCompleto.MaxLength = 450
        Me.txtLogCompleto.Multiline = True
        Me.txtLogCompleto.Name = "txtLogCompleto"
        Me.txtLogCompleto.ReadOnly = True
        Me.txtLogCompleto.Size = New System.Drawing.Size(541, 274)
        Me.txtLogCompleto.TabIndex = 151
        '
        'dtgLogs
        '
        Me.dtgLogs.AllowUserToAddRows = False
        Me.dtgLogs.AllowUserToDeleteRows = False
        Me.dtgLogs.AllowUserToOrderColumns = True
        Me.dtgLogs.AllowUserToResizeColumns = False
        Me.dtgLogs.AllowUserToResizeRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgLogs.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dtgLogs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dtgLogs.DefaultCellStyle = DataGridViewCellStyle5
        Me.dtgLogs.Location = New System.Drawing.Point(7, 3)
        Me.dtgLogs.Name = "dtgLogs"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgLogs.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dtgLogs.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgLogs.Size = New System.Drawing.Size(325, 280)
        Me.dtgLogs.TabIndex = 150
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "eps_closedHS.png")
        Me.ImageList1.Images.SetKeyName(1, "spacer.gif")
        '
        'Toolbar
        '
        Me.Toolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNovo, Me.ToolStripSeparator4, Me.btnSalvar, Me.ToolStripSeparator7, Me.btnExcluir, Me.ToolStripSeparator5, Me.btnSair, Me.ToolStripSeparator1, Me.cmbModeloDocumentoFiltro, Me.btnRefresh, Me.btnNumero, Me.ToolStripSeparator2, Me.btnExcel, Me.ToolStripSeparator3, Me.btnOpcoes, Me.ToolStripSeparator6, Me.ToolStripLabel1})
        Me.Toolbar.Location = New System.Drawing.Point(0, 0)
        Me.Toolbar.Name = "Toolbar"
        Me.Toolbar.Size = New System.Drawing.Size(894, 25)
        Me.Toolbar.TabIndex = 58
        Me.Toolbar.Text = "ToolStrip1"
        '
        'btnNovo
        '
        Me.btnNovo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNovo.Image = My.Resources.Resources.NewDocumentHS
        Me.btnNovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Size = New System.Drawing.Size(23, 22)
        Me.btnNovo.Text = "ToolStripButton1"
        Me.btnNovo.ToolTipText = "Entrar com Novo Registro"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'btnSalvar
        '
        Me.btnSalvar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSalvar.Image = My.Resources.Resources.saveHS
        Me.btnSalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(23, 22)
        Me.btnSalvar.Text = "ToolStripButton2"
        Me.btnSalvar.ToolTipText = "Salvar o Registro"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'btnExcluir
        '
        Me.btnExcluir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnExcluir.Image = My.Resources.Resources.DeleteHS
        Me.btnExcluir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnExcluir.Name = "btnExcluir"
        Me.btnExcluir.Size = New System.Drawing.Size(23, 22)
        Me.btnExcluir.Text = "ToolStripButton3"
        Me.btnExcluir.ToolTipText = "Excluir o Registro Selecionado"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'btnSair
        '
        Me.btnSair.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSair.Image = My.Resources.Resources.sair
        Me.btnSair.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(23, 22)
        Me.btnSair.Text = "ToolStripButton4"
        Me.btnSair.ToolTipText = "Sair Fechando a Tela"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'cmbModeloDocumentoFiltro
        '
        Me.cmbModeloDocumentoFiltro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModeloDocumentoFiltro.Name = "cmbModeloDocumentoFiltro"
        Me.cmbModeloDocumentoFiltro.Size = New System.Drawing.Size(205, 25)
        '
        'btnRefresh
        '
        Me.btnRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRefresh.Image = My.Resources.Resources.RefreshDocViewHS
        Me.btnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(23, 22)
        Me.btnRefresh.Text = "ToolStripButton1"
        Me.btnRefresh.ToolTipText = "Refresh Contéudo da GRID"
        '
        'btnNumero
        '
        Me.btnNumero.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNumero.Image = My.Resources.Resources.compareversionsHS
        Me.btnNumero.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNumero.Name = "btnNumero"
        Me.btnNumero.Size = New System.Drawing.Size(23, 22)
        Me.btnNumero.Text = "ToolStripButton1"
        Me.btnNumero.ToolTipText = "Procurar um Número de NF Específico"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'btnExcel
        '
        Me.btnExcel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnExcel.Image = My.Resources.Resources.excel
        Me.btnExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(23, 22)
        Me.btnExcel.Text = "ToolStripButton1"
        Me.btnExcel.ToolTipText = "Exportar Conteudo da Grid para Excel"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'btnOpcoes
        '
        Me.btnOpcoes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnOpcoes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnPLUxClasse, Me.ToolStripSeparator8, Me.btnImportar, Me.ToolStripMenuItem3, Me.btnImpMod01, Me.btnImpECF, Me.btnImpECFSExcel})
        Me.btnOpcoes.Image = My.Resources.Resources.OptionsHS
        Me.btnOpcoes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOpcoes.Name = "btnOpcoes"
        Me.btnOpcoes.Size = New System.Drawing.Size(29, 22)
        Me.btnOpcoes.Text = "ToolStripDropDownButton1"
        '
        'btnPLUxClasse
        '
        Me.btnPLUxClasse.Image = My.Resources.Resources.SychronizeListHS
        Me.btnPLUxClasse.Name = "btnPLUxClasse"
        Me.btnPLUxClasse.Size = New System.Drawing.Size(360, 22)
        Me.btnPLUxClasse.Text = "PLU x Classe de Consumo"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(357, 6)
        '
        'btnImportar
        '
        Me.btnImportar.Image = My.Resources.Resources.AddTableHS
        Me.btnImportar.Name = "btnImportar"
        Me.btnImportar.Size = New System.Drawing.Size(360, 22)
        Me.btnImportar.Text = "Importar Arquivo do REDF (NFP)"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(357, 6)
        '
        'btnImpMod01
        '
        Me.btnImpMod01.Name = "btnImpMod01"
        Me.btnImpMod01.Size = New System.Drawing.Size(360, 22)
        Me.btnImpMod01.Text = "Importar Planilha de Modelo 01 para Base de Dados"
        '
        'btnImpECF
        '
        Me.btnImpECF.Name = "btnImpECF"
        Me.btnImpECF.Size = New System.Drawing.Size(360, 22)
        Me.btnImpECF.Text = "Importar Planilha de ECF para SPED no Status Corretos"
        '
        'btnImpECFSExcel
        '
        Me.btnImpECFSExcel.Name = "btnImpECFSExcel"
        Me.btnImpECFSExcel.Size = New System.Drawing.Size(360, 22)
        Me.btnImpECFSExcel.Text = "Importar dados de ECF para SPED no Status Corretos"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(81, 22)
        Me.ToolStripLabel1.Text = "Competência:"
        '
        'txtCompetencia
        '
        Me.txtCompetencia.CustomFormat = "MM/yyyy"
        Me.txtCompetencia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtCompetencia.Location = New System.Drawing.Point(536, 3)
        Me.txtCompetencia.Name = "txtCompetencia"
        Me.txtCompetencia.ShowUpDown = True
        Me.txtCompetencia.Size = New System.Drawing.Size(66, 20)
        Me.txtCompetencia.TabIndex = 59
        Me.txtCompetencia.Value = New Date(2011, 1, 4, 0, 0, 0, 0)
        '
        'pnlMod01
        '
        Me.pnlMod01.Controls.Add(Me.btnBuscarDadosParticipante)
        Me.pnlMod01.Controls.Add(Me.Label123)
        Me.pnlMod01.Controls.Add(Me.btnSalvarMod01)
        Me.pnlMod01.Controls.Add(Me.btnFechar)
        Me.pnlMod01.Controls.Add(Me.DataGridView2)
        Me.pnlMod01.Location = New System.Drawing.Point(162, 57)
        Me.pnlMod01.Name = "pnlMod01"
        Me.pnlMod01.Size = New System.Drawing.Size(424, 178)
        Me.pnlMod01.TabIndex = 61
        '
        'btnBuscarDadosParticipante
        '
        Me.btnBuscarDadosParticipante.Location = New System.Drawing.Point(309, 65)
        Me.btnBuscarDadosParticipante.Name = "btnBuscarDadosParticipante"
        Me.btnBuscarDadosParticipante.Size = New System.Drawing.Size(94, 29)
        Me.btnBuscarDadosParticipante.TabIndex = 5
        Me.btnBuscarDadosParticipante.Text = "Buscar Partic."
        Me.btnBuscarDadosParticipante.UseVisualStyleBackColor = True
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.Location = New System.Drawing.Point(5, 10)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(378, 13)
        Me.Label123.TabIndex = 4
        Me.Label123.Text = "Notas Fiscais Modelo 01 a Serem Importadas no Banco de Dados"
        '
        'btnSalvarMod01
        '
        Me.btnSalvarMod01.Location = New System.Drawing.Point(310, 125)
        Me.btnSalvarMod01.Name = "btnSalvarMod01"
        Me.btnSalvarMod01.Size = New System.Drawing.Size(94, 29)
        Me.btnSalvarMod01.TabIndex = 3
        Me.btnSalvarMod01.Text = "Salvar"
        Me.btnSalvarMod01.UseVisualStyleBackColor = True
        '
        'btnFechar
        '
        Me.btnFechar.Location = New System.Drawing.Point(310, 30)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(94, 29)
        Me.btnFechar.TabIndex = 2
        Me.btnFechar.Text = "Fechar"
        Me.btnFechar.UseVisualStyleBackColor = True
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToOrderColumns = True
        Me.DataGridView2.AllowUserToResizeColumns = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(5, 30)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.Size = New System.Drawing.Size(289, 124)
        Me.DataGridView2.TabIndex = 1
        '
        'ofd
        '
        Me.ofd.FileName = "OpenFileDialog1"
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.txtC113_DT_DOC2)
        Me.GroupBox21.Controls.Add(Me.txtC113_SER2)
        Me.GroupBox21.Controls.Add(Me.Label58)
        Me.GroupBox21.Controls.Add(Me.Label55)
        Me.GroupBox21.Controls.Add(Me.txtC113_SUB2)
        Me.GroupBox21.Controls.Add(Me.Label57)
        Me.GroupBox21.Controls.Add(Me.Label56)
        Me.GroupBox21.Controls.Add(Me.txtC113_NUM_DOC2)
        Me.GroupBox21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox21.Location = New System.Drawing.Point(418, 57)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(422, 75)
        Me.GroupBox21.TabIndex = 175
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "SER, SUB, NUM_DOC, DT_DOC"
        '
        'txtC113_DT_DOC2
        '
        Me.txtC113_DT_DOC2.Location = New System.Drawing.Point(298, 38)
        Me.txtC113_DT_DOC2.Mask = "00/00/0000"
        Me.txtC113_DT_DOC2.Name = "txtC113_DT_DOC2"
        Me.txtC113_DT_DOC2.Size = New System.Drawing.Size(79, 20)
        Me.txtC113_DT_DOC2.TabIndex = 175
        Me.txtC113_DT_DOC2.ValidatingType = GetType(Date)
        '
        'txtC113_SER2
        '
        Me.txtC113_SER2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC113_SER2.Location = New System.Drawing.Point(12, 40)
        Me.txtC113_SER2.MaxLength = 20
        Me.txtC113_SER2.Name = "txtC113_SER2"
        Me.txtC113_SER2.Size = New System.Drawing.Size(35, 20)
        Me.txtC113_SER2.TabIndex = 164
        Me.txtC113_SER2.Text = "AAAA"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(9, 25)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(31, 13)
        Me.Label58.TabIndex = 166
        Me.Label58.Text = "Série"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(295, 25)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(72, 13)
        Me.Label55.TabIndex = 169
        Me.Label55.Text = "Data Emissão"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtC113_SUB2
        '
        Me.txtC113_SUB2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC113_SUB2.Location = New System.Drawing.Point(81, 40)
        Me.txtC113_SUB2.MaxLength = 20
        Me.txtC113_SUB2.Name = "txtC113_SUB2"
        Me.txtC113_SUB2.Size = New System.Drawing.Size(30, 20)
        Me.txtC113_SUB2.TabIndex = 173
        Me.txtC113_SUB2.Text = "AAA"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(78, 25)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(50, 13)
        Me.Label57.TabIndex = 174
        Me.Label57.Text = "SubSérie"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(162, 25)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(92, 13)
        Me.Label56.TabIndex = 167
        Me.Label56.Text = "Documento Fiscal"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtC113_NUM_DOC2
        '
        Me.txtC113_NUM_DOC2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC113_NUM_DOC2.Location = New System.Drawing.Point(164, 40)
        Me.txtC113_NUM_DOC2.MaxLength = 60
        Me.txtC113_NUM_DOC2.Name = "txtC113_NUM_DOC2"
        Me.txtC113_NUM_DOC2.Size = New System.Drawing.Size(90, 20)
        Me.txtC113_NUM_DOC2.TabIndex = 165
        Me.txtC113_NUM_DOC2.Text = "AAAAAAAAA"
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.lblC113_COD_PART2)
        Me.GroupBox20.Controls.Add(Me.LinkLabel1)
        Me.GroupBox20.Controls.Add(Me.txtC113_COD_PART2)
        Me.GroupBox20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox20.Location = New System.Drawing.Point(6, 57)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(406, 75)
        Me.GroupBox20.TabIndex = 87
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Código do Participante (COD_PART)"
        '
        'lblC113_COD_PART2
        '
        Me.lblC113_COD_PART2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC113_COD_PART2.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.lblC113_COD_PART2.Location = New System.Drawing.Point(9, 45)
        Me.lblC113_COD_PART2.Name = "lblC113_COD_PART2"
        Me.lblC113_COD_PART2.Size = New System.Drawing.Size(391, 13)
        Me.lblC113_COD_PART2.TabIndex = 172
        Me.lblC113_COD_PART2.Text = "lblCOD_PART"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Location = New System.Drawing.Point(180, 25)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(51, 13)
        Me.LinkLabel1.TabIndex = 175
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "(Atalho)"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtC113_COD_PART2
        '
        Me.txtC113_COD_PART2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC113_COD_PART2.Location = New System.Drawing.Point(12, 21)
        Me.txtC113_COD_PART2.MaxLength = 14
        Me.txtC113_COD_PART2.Name = "txtC113_COD_PART2"
        Me.txtC113_COD_PART2.Size = New System.Drawing.Size(160, 20)
        Me.txtC113_COD_PART2.TabIndex = 170
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.cmbC113_COD_MOD2)
        Me.GroupBox19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox19.Location = New System.Drawing.Point(418, 6)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(422, 45)
        Me.GroupBox19.TabIndex = 86
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Modelo do Documento (COD_MOD)"
        '
        'cmbC113_COD_MOD2
        '
        Me.cmbC113_COD_MOD2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbC113_COD_MOD2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbC113_COD_MOD2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbC113_COD_MOD2.FormattingEnabled = True
        Me.cmbC113_COD_MOD2.Location = New System.Drawing.Point(12, 16)
        Me.cmbC113_COD_MOD2.Name = "cmbC113_COD_MOD2"
        Me.cmbC113_COD_MOD2.Size = New System.Drawing.Size(402, 21)
        Me.cmbC113_COD_MOD2.TabIndex = 19
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.optC113_IND_EMIT_T2)
        Me.GroupBox17.Controls.Add(Me.optC113_IND_EMIT_P2)
        Me.GroupBox17.Controls.Add(Me.Label54)
        Me.GroupBox17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox17.Location = New System.Drawing.Point(212, 6)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(200, 45)
        Me.GroupBox17.TabIndex = 85
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Emitente (IND_EMIT)"
        '
        'optC113_IND_EMIT_T2
        '
        Me.optC113_IND_EMIT_T2.AutoSize = True
        Me.optC113_IND_EMIT_T2.Checked = True
        Me.optC113_IND_EMIT_T2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optC113_IND_EMIT_T2.Location = New System.Drawing.Point(100, 19)
        Me.optC113_IND_EMIT_T2.Name = "optC113_IND_EMIT_T2"
        Me.optC113_IND_EMIT_T2.Size = New System.Drawing.Size(69, 17)
        Me.optC113_IND_EMIT_T2.TabIndex = 87
        Me.optC113_IND_EMIT_T2.TabStop = True
        Me.optC113_IND_EMIT_T2.Text = "Terceiros"
        Me.optC113_IND_EMIT_T2.UseVisualStyleBackColor = True
        '
        'optC113_IND_EMIT_P2
        '
        Me.optC113_IND_EMIT_P2.AutoSize = True
        Me.optC113_IND_EMIT_P2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optC113_IND_EMIT_P2.Location = New System.Drawing.Point(12, 19)
        Me.optC113_IND_EMIT_P2.Name = "optC113_IND_EMIT_P2"
        Me.optC113_IND_EMIT_P2.Size = New System.Drawing.Size(58, 17)
        Me.optC113_IND_EMIT_P2.TabIndex = 86
        Me.optC113_IND_EMIT_P2.Text = "Própria"
        Me.optC113_IND_EMIT_P2.UseVisualStyleBackColor = True
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(-505, -380)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(54, 13)
        Me.Label54.TabIndex = 62
        Me.Label54.Text = "Número:"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.optC113_IND_OPER_S2)
        Me.GroupBox3.Controls.Add(Me.optC113_IND_OPER_E2)
        Me.GroupBox3.Controls.Add(Me.Label61)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(200, 45)
        Me.GroupBox3.TabIndex = 66
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Tipo da Operação (IND_OPER)"
        '
        'optC113_IND_OPER_S2
        '
        Me.optC113_IND_OPER_S2.AutoSize = True
        Me.optC113_IND_OPER_S2.Checked = True
        Me.optC113_IND_OPER_S2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optC113_IND_OPER_S2.Location = New System.Drawing.Point(100, 19)
        Me.optC113_IND_OPER_S2.Name = "optC113_IND_OPER_S2"
        Me.optC113_IND_OPER_S2.Size = New System.Drawing.Size(54, 17)
        Me.optC113_IND_OPER_S2.TabIndex = 87
        Me.optC113_IND_OPER_S2.TabStop = True
        Me.optC113_IND_OPER_S2.Text = "Saída"
        Me.optC113_IND_OPER_S2.UseVisualStyleBackColor = True
        '
        'optC113_IND_OPER_E2
        '
        Me.optC113_IND_OPER_E2.AutoSize = True
        Me.optC113_IND_OPER_E2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optC113_IND_OPER_E2.Location = New System.Drawing.Point(12, 19)
        Me.optC113_IND_OPER_E2.Name = "optC113_IND_OPER_E2"
        Me.optC113_IND_OPER_E2.Size = New System.Drawing.Size(62, 17)
        Me.optC113_IND_OPER_E2.TabIndex = 86
        Me.optC113_IND_OPER_E2.Text = "Entrada"
        Me.optC113_IND_OPER_E2.UseVisualStyleBackColor = True
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(-505, -380)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(54, 13)
        Me.Label61.TabIndex = 62
        Me.Label61.Text = "Número:"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.MaskedTextBox1)
        Me.GroupBox22.Controls.Add(Me.TextBox1)
        Me.GroupBox22.Controls.Add(Me.Label59)
        Me.GroupBox22.Controls.Add(Me.Label60)
        Me.GroupBox22.Controls.Add(Me.TextBox2)
        Me.GroupBox22.Controls.Add(Me.Label62)
        Me.GroupBox22.Controls.Add(Me.Label78)
        Me.GroupBox22.Controls.Add(Me.TextBox3)
        Me.GroupBox22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox22.Location = New System.Drawing.Point(418, 57)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(422, 75)
        Me.GroupBox22.TabIndex = 175
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "SER, SUB, NUM_DOC, DT_DOC"
        '
        'MaskedTextBox1
        '
        Me.MaskedTextBox1.Location = New System.Drawing.Point(298, 38)
        Me.MaskedTextBox1.Mask = "00/00/0000"
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.Size = New System.Drawing.Size(79, 20)
        Me.MaskedTextBox1.TabIndex = 175
        Me.MaskedTextBox1.ValidatingType = GetType(Date)
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(12, 40)
        Me.TextBox1.MaxLength = 20
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(35, 20)
        Me.TextBox1.TabIndex = 164
        Me.TextBox1.Text = "AAAA"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(9, 25)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(31, 13)
        Me.Label59.TabIndex = 166
        Me.Label59.Text = "Série"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(295, 25)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(72, 13)
        Me.Label60.TabIndex = 169
        Me.Label60.Text = "Data Emissão"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(81, 40)
        Me.TextBox2.MaxLength = 20
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(30, 20)
        Me.TextBox2.TabIndex = 173
        Me.TextBox2.Text = "AAA"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(78, 25)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(50, 13)
        Me.Label62.TabIndex = 174
        Me.Label62.Text = "SubSérie"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.Location = New System.Drawing.Point(162, 25)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(92, 13)
        Me.Label78.TabIndex = 167
        Me.Label78.Text = "Documento Fiscal"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox3
        '
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(164, 40)
        Me.TextBox3.MaxLength = 60
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(90, 20)
        Me.TextBox3.TabIndex = 165
        Me.TextBox3.Text = "AAAAAAAAA"
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.Label79)
        Me.GroupBox23.Controls.Add(Me.LinkLabel2)
        Me.GroupBox23.Controls.Add(Me.TextBox4)

    End Sub

End Class

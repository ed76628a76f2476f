<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRFDDivergenciasNCM
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolBar1 = New System.Windows.Forms.ToolStrip()
        Me.btnSair = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnImprimir = New System.Windows.Forms.ToolStripButton()
        Me.btnExcel = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtCnpjCpf = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.lblCOD_PART = New System.Windows.Forms.Label()
        Me.lnkCadParticipante = New System.Windows.Forms.LinkLabel()
        Me.txtPeriodoAte = New System.Windows.Forms.DateTimePicker()
        Me.txtPeriodoDe = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.dgvCEST = New System.Windows.Forms.DataGridView()
        Me.dgvNCM = New System.Windows.Forms.DataGridView()
        Me.grbOrdem = New System.Windows.Forms.GroupBox()
        Me.ckbnumeracao = New System.Windows.Forms.CheckBox()
        Me.ckbcodigo = New System.Windows.Forms.CheckBox()
        Me.grbFormas = New System.Windows.Forms.GroupBox()
        Me.ckbcompleto = New System.Windows.Forms.CheckBox()
        Me.ckbsimples = New System.Windows.Forms.CheckBox()
        Me.ToolBar1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.dgvCEST, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvNCM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbOrdem.SuspendLayout()
        Me.grbFormas.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolBar1
        '
        Me.ToolBar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSair, Me.ToolStripSeparator1, Me.btnImprimir, Me.btnExcel})
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.Size = New System.Drawing.Size(474, 25)
        Me.ToolBar1.TabIndex = 128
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
        'btnImprimir
        '
        Me.btnImprimir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnImprimir.Image = My.Resources.Resources.PrintHS
        Me.btnImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(23, 22)
        Me.btnImprimir.Text = "Imprimir"
        '
        'btnExcel
        '
        Me.btnExcel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnExcel.Image = My.Resources.Resources.excel
        Me.btnExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(23, 22)
        Me.btnExcel.Text = "Exportar para Excel"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProgressBar1, Me.lblStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 224)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(474, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 149
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(250, 16)
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(0, 17)
        '
        'txtCnpjCpf
        '
        Me.txtCnpjCpf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCnpjCpf.Location = New System.Drawing.Point(116, 103)
        Me.txtCnpjCpf.MaxLength = 14
        Me.txtCnpjCpf.Name = "txtCnpjCpf"
        Me.txtCnpjCpf.Size = New System.Drawing.Size(109, 20)
        Me.txtCnpjCpf.TabIndex = 168
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(43, 103)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(67, 13)
        Me.Label51.TabIndex = 169
        Me.Label51.Text = "Fornecedor :"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCOD_PART
        '
        Me.lblCOD_PART.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOD_PART.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.lblCOD_PART.Location = New System.Drawing.Point(113, 126)
        Me.lblCOD_PART.Name = "lblCOD_PART"
        Me.lblCOD_PART.Size = New System.Drawing.Size(317, 17)
        Me.lblCOD_PART.TabIndex = 170
        Me.lblCOD_PART.Text = "lblCOD_PART"
        '
        'lnkCadParticipante
        '
        Me.lnkCadParticipante.AutoSize = True
        Me.lnkCadParticipante.BackColor = System.Drawing.Color.Transparent
        Me.lnkCadParticipante.Location = New System.Drawing.Point(231, 106)
        Me.lnkCadParticipante.Name = "lnkCadParticipante"
        Me.lnkCadParticipante.Size = New System.Drawing.Size(43, 13)
        Me.lnkCadParticipante.TabIndex = 171
        Me.lnkCadParticipante.TabStop = True
        Me.lnkCadParticipante.Text = "(Atalho)"
        Me.lnkCadParticipante.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPeriodoAte
        '
        Me.txtPeriodoAte.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtPeriodoAte.Location = New System.Drawing.Point(115, 75)
        Me.txtPeriodoAte.Name = "txtPeriodoAte"
        Me.txtPeriodoAte.Size = New System.Drawing.Size(100, 20)
        Me.txtPeriodoAte.TabIndex = 175
        '
        'txtPeriodoDe
        '
        Me.txtPeriodoDe.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtPeriodoDe.Location = New System.Drawing.Point(115, 49)
        Me.txtPeriodoDe.Name = "txtPeriodoDe"
        Me.txtPeriodoDe.Size = New System.Drawing.Size(100, 20)
        Me.txtPeriodoDe.TabIndex = 174
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(45, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 173
        Me.Label1.Text = "Período Até:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(45, 49)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(65, 13)
        Me.Label24.TabIndex = 172
        Me.Label24.Text = "Período De:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dgvCEST
        '
        Me.dgvCEST.AllowUserToAddRows = False
        Me.dgvCEST.AllowUserToDeleteRows = False
        Me.dgvCEST.AllowUserToOrderColumns = True
        Me.dgvCEST.AllowUserToResizeColumns = False
        Me.dgvCEST.AllowUserToResizeRows = False
        Me.dgvCEST.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.ColumnHeader
        Me.dgvCEST.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllHeaders
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCEST.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvCEST.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCEST.DefaultCellStyle = DataGridViewCellStyle15
        Me.dgvCEST.Location = New System.Drawing.Point(412, 106)
        Me.dgvCEST.Name = "dgvCEST"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCEST.RowHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.dgvCEST.Size = New System.Drawing.Size(42, 45)
        Me.dgvCEST.TabIndex = 176
        Me.dgvCEST.Visible = False
        '
        'dgvNCM
        '
        Me.dgvNCM.AllowUserToAddRows = False
        Me.dgvNCM.AllowUserToDeleteRows = False
        Me.dgvNCM.AllowUserToOrderColumns = True
        Me.dgvNCM.AllowUserToResizeColumns = False
        Me.dgvNCM.AllowUserToResizeRows = False
        Me.dgvNCM.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.ColumnHeader
        Me.dgvNCM.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllHeaders
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvNCM.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvNCM.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvNCM.DefaultCellStyle = DataGridViewCellStyle18
        Me.dgvNCM.Location = New System.Drawing.Point(412, 55)
        Me.dgvNCM.Name = "dgvNCM"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvNCM.RowHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.dgvNCM.Size = New System.Drawing.Size(42, 45)
        Me.dgvNCM.TabIndex = 177
        Me.dgvNCM.Visible = False
        '
        'grbOrdem
        '
        Me.grbOrdem.Controls.Add(Me.ckbnumeracao)
        Me.grbOrdem.Controls.Add(Me.ckbcodigo)
        Me.grbOrdem.Location = New System.Drawing.Point(6, 146)
        Me.grbOrdem.Name = "grbOrdem"
        Me.grbOrdem.Size = New System.Drawing.Size(234, 58)
        Me.grbOrdem.TabIndex = 178
        Me.grbOrdem.TabStop = False
        Me.grbOrdem.Text = "Ordem de Impressão "
        '
        'ckbnumeracao
        '
        Me.ckbnumeracao.AutoSize = True
        Me.ckbnumeracao.Location = New System.Drawing.Point(13, 35)
        Me.ckbnumeracao.Name = "ckbnumeracao"
        Me.ckbnumeracao.Size = New System.Drawing.Size(212, 17)
        Me.ckbnumeracao.TabIndex = 1
        Me.ckbnumeracao.Text = "Por Série/Numeração dos Documentos"
        Me.ckbnumeracao.UseVisualStyleBackColor = True
        '
        'ckbcodigo
        '
        Me.ckbcodigo.AutoSize = True
        Me.ckbcodigo.Location = New System.Drawing.Point(13, 19)
        Me.ckbcodigo.Name = "ckbcodigo"
        Me.ckbcodigo.Size = New System.Drawing.Size(133, 17)
        Me.ckbcodigo.TabIndex = 0
        Me.ckbcodigo.Text = "Por Código do Produto"
        Me.ckbcodigo.UseVisualStyleBackColor = True
        '
        'grbFormas
        '
        Me.grbFormas.Controls.Add(Me.ckbcompleto)
        Me.grbFormas.Controls.Add(Me.ckbsimples)
        Me.grbFormas.Location = New System.Drawing.Point(241, 146)
        Me.grbFormas.Name = "grbFormas"
        Me.grbFormas.Size = New System.Drawing.Size(213, 57)
        Me.grbFormas.TabIndex = 179
        Me.grbFormas.TabStop = False
        Me.grbFormas.Text = "Formas de Impressão "
        '
        'ckbcompleto
        '
        Me.ckbcompleto.AutoSize = True
        Me.ckbcompleto.Location = New System.Drawing.Point(6, 37)
        Me.ckbcompleto.Name = "ckbcompleto"
        Me.ckbcompleto.Size = New System.Drawing.Size(204, 17)
        Me.ckbcompleto.TabIndex = 1
        Me.ckbcompleto.Text = "Completo (Detalhado por Documento)"
        Me.ckbcompleto.UseVisualStyleBackColor = True
        '
        'ckbsimples
        '
        Me.ckbsimples.AutoSize = True
        Me.ckbsimples.Location = New System.Drawing.Point(6, 21)
        Me.ckbsimples.Name = "ckbsimples"
        Me.ckbsimples.Size = New System.Drawing.Size(181, 17)
        Me.ckbsimples.TabIndex = 0
        Me.ckbsimples.Text = "Simples ( Agrupado por Produto) "
        Me.ckbsimples.UseVisualStyleBackColor = True
        '
        'frmRFDDivergenciasNCM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(474, 246)
        Me.Controls.Add(Me.grbFormas)
        Me.Controls.Add(Me.grbOrdem)
        Me.Controls.Add(Me.dgvNCM)
        Me.Controls.Add(Me.dgvCEST)
        Me.Controls.Add(Me.txtPeriodoAte)
        Me.Controls.Add(Me.txtPeriodoDe)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.txtCnpjCpf)
        Me.Controls.Add(Me.Label51)
        Me.Controls.Add(Me.lblCOD_PART)
        Me.Controls.Add(Me.lnkCadParticipante)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolBar1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmRFDDivergenciasNCM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "NCMs Divergentes x NFEs de Entrada"
        Me.ToolBar1.ResumeLayout(False)
        Me.ToolBar1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.dgvCEST, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvNCM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbOrdem.ResumeLayout(False)
        Me.grbOrdem.PerformLayout()
        Me.grbFormas.ResumeLayout(False)
        Me.grbFormas.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSair As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtCnpjCpf As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents lblCOD_PART As System.Windows.Forms.Label
    Friend WithEvents lnkCadParticipante As System.Windows.Forms.LinkLabel
    Friend WithEvents txtPeriodoAte As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtPeriodoDe As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents btnImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvCEST As System.Windows.Forms.DataGridView
    Friend WithEvents dgvNCM As System.Windows.Forms.DataGridView
    Friend WithEvents grbOrdem As System.Windows.Forms.GroupBox
    Friend WithEvents ckbnumeracao As System.Windows.Forms.CheckBox
    Friend WithEvents ckbcodigo As System.Windows.Forms.CheckBox
    Friend WithEvents grbFormas As System.Windows.Forms.GroupBox
    Friend WithEvents ckbcompleto As System.Windows.Forms.CheckBox
    Friend WithEvents ckbsimples As System.Windows.Forms.CheckBox
End Class

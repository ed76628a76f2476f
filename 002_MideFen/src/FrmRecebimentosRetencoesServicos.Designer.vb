<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRecebimentosRetencoesServicos
    Inherits System.Windows.Forms.Form

    'Form substitui Dispose para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnSair = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.lblTipoOperacao = New System.Windows.Forms.ToolStripLabel
        Me.cmbTipoOperacao = New System.Windows.Forms.ToolStripComboBox
        Me.lblStatus = New System.Windows.Forms.ToolStripLabel
        Me.cmbStatusRecebimento = New System.Windows.Forms.ToolStripComboBox
        Me.lblTipoImposto = New System.Windows.Forms.ToolStripLabel
        Me.cmbTipoImposto = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton
        Me.btnExcel = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnSalvarRecebimento = New System.Windows.Forms.ToolStripButton
        Me.btnExcluirRecebimento = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.lblCompetencia = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.lblPeriodoEmissao = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.btnOpcoes = New System.Windows.Forms.ToolStripDropDownButton
        Me.btnMarcarRecebidoAssumindoDataEmissaoComoDataRecebimento = New System.Windows.Forms.ToolStripMenuItem
        Me.btnMarcarRecebidoDigitandoDataRecebimento = New System.Windows.Forms.ToolStripMenuItem
        Me.dtpCompetencia = New System.Windows.Forms.DateTimePicker
        Me.DataGridRetencoes = New System.Windows.Forms.DataGridView
        Me.DataGridDetalhesRecebimento = New System.Windows.Forms.DataGridView
        Me.dtpDataEmissaoDe = New System.Windows.Forms.DateTimePicker
        Me.dtpDataEmissaoAte = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblQuantidadeRetencoes = New System.Windows.Forms.Label
        Me.Label103 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.lblNumeroNFS = New System.Windows.Forms.ToolStripLabel
        Me.txtNumeroNFS = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStrip1.SuspendLayout()
        CType(Me.DataGridRetencoes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridDetalhesRecebimento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSair, Me.ToolStripSeparator2, Me.lblTipoOperacao, Me.cmbTipoOperacao, Me.lblStatus, Me.cmbStatusRecebimento, Me.lblTipoImposto, Me.cmbTipoImposto, Me.ToolStripSeparator4, Me.lblCompetencia, Me.ToolStripSeparator5, Me.lblPeriodoEmissao, Me.ToolStripSeparator6, Me.btnRefresh, Me.btnExcel, Me.ToolStripSeparator1, Me.btnSalvarRecebimento, Me.btnExcluirRecebimento, Me.ToolStripSeparator3, Me.btnOpcoes})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1342, 25)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnSair
        '
        Me.btnSair.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSair.Image = Global.MideFen.My.Resources.Resources.sair
        Me.btnSair.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(23, 22)
        Me.btnSair.Text = "ToolStripButton4"
        Me.btnSair.ToolTipText = "Sair Fechando a Tela"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'lblTipoOperacao
        '
        Me.lblTipoOperacao.Name = "lblTipoOperacao"
        Me.lblTipoOperacao.Size = New System.Drawing.Size(64, 22)
        Me.lblTipoOperacao.Text = "Operação: "
        '
        'cmbTipoOperacao
        '
        Me.cmbTipoOperacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoOperacao.Name = "cmbTipoOperacao"
        Me.cmbTipoOperacao.Size = New System.Drawing.Size(150, 25)
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(42, 22)
        Me.lblStatus.Text = "Status:"
        '
        'cmbStatusRecebimento
        '
        Me.cmbStatusRecebimento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStatusRecebimento.Name = "cmbStatusRecebimento"
        Me.cmbStatusRecebimento.Size = New System.Drawing.Size(140, 25)
        '
        'lblTipoImposto
        '
        Me.lblTipoImposto.Name = "lblTipoImposto"
        Me.lblTipoImposto.Size = New System.Drawing.Size(99, 22)
        Me.lblTipoImposto.Text = " Tipo de Imposto:"
        '
        'cmbTipoImposto
        '
        Me.cmbTipoImposto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoImposto.Name = "cmbTipoImposto"
        Me.cmbTipoImposto.Size = New System.Drawing.Size(75, 25)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'btnRefresh
        '
        Me.btnRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRefresh.Image = Global.MideFen.My.Resources.Resources.RefreshDocViewHS
        Me.btnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(23, 22)
        Me.btnRefresh.Text = "ToolStripButton1"
        Me.btnRefresh.ToolTipText = "Atualizar Tela"
        '
        'btnExcel
        '
        Me.btnExcel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnExcel.Image = Global.MideFen.My.Resources.Resources.excel
        Me.btnExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(23, 22)
        Me.btnExcel.Text = "Exportar para Excel"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnSalvarRecebimento
        '
        Me.btnSalvarRecebimento.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSalvarRecebimento.Image = Global.MideFen.My.Resources.Resources.saveHS
        Me.btnSalvarRecebimento.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSalvarRecebimento.Name = "btnSalvarRecebimento"
        Me.btnSalvarRecebimento.Size = New System.Drawing.Size(23, 22)
        Me.btnSalvarRecebimento.Text = "ToolStripButton2"
        Me.btnSalvarRecebimento.ToolTipText = "Salvar"
        '
        'btnExcluirRecebimento
        '
        Me.btnExcluirRecebimento.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnExcluirRecebimento.Image = Global.MideFen.My.Resources.Resources.DeleteHS
        Me.btnExcluirRecebimento.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnExcluirRecebimento.Name = "btnExcluirRecebimento"
        Me.btnExcluirRecebimento.Size = New System.Drawing.Size(23, 22)
        Me.btnExcluirRecebimento.Text = "ToolStripButton3"
        Me.btnExcluirRecebimento.ToolTipText = "Excluir os Recebimentos selecionados"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'lblCompetencia
        '
        Me.lblCompetencia.Name = "lblCompetencia"
        Me.lblCompetencia.Size = New System.Drawing.Size(156, 22)
        Me.lblCompetencia.Text = " Competência:                        "
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'lblPeriodoEmissao
        '
        Me.lblPeriodoEmissao.Name = "lblPeriodoEmissao"
        Me.lblPeriodoEmissao.Size = New System.Drawing.Size(322, 22)
        Me.lblPeriodoEmissao.Text = "Período de Emissão de:                             até:                             "
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'btnOpcoes
        '
        Me.btnOpcoes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnOpcoes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnMarcarRecebidoAssumindoDataEmissaoComoDataRecebimento, Me.btnMarcarRecebidoDigitandoDataRecebimento})
        Me.btnOpcoes.Image = Global.MideFen.My.Resources.Resources.OptionsHS
        Me.btnOpcoes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOpcoes.Name = "btnOpcoes"
        Me.btnOpcoes.Size = New System.Drawing.Size(29, 22)
        Me.btnOpcoes.Text = "Opções"
        Me.btnOpcoes.ToolTipText = "Opções"
        '
        'btnMarcarRecebidoAssumindoDataEmissaoComoDataRecebimento
        '
        Me.btnMarcarRecebidoAssumindoDataEmissaoComoDataRecebimento.Image = Global.MideFen.My.Resources.Resources.EditInformationHS
        Me.btnMarcarRecebidoAssumindoDataEmissaoComoDataRecebimento.Name = "btnMarcarRecebidoAssumindoDataEmissaoComoDataRecebimento"
        Me.btnMarcarRecebidoAssumindoDataEmissaoComoDataRecebimento.Size = New System.Drawing.Size(509, 22)
        Me.btnMarcarRecebidoAssumindoDataEmissaoComoDataRecebimento.Text = "Marcar como Recebido, assumindo a Data de Emissão como Data de Recebimento"
        '
        'btnMarcarRecebidoDigitandoDataRecebimento
        '
        Me.btnMarcarRecebidoDigitandoDataRecebimento.Image = Global.MideFen.My.Resources.Resources.EditInformationHS
        Me.btnMarcarRecebidoDigitandoDataRecebimento.Name = "btnMarcarRecebidoDigitandoDataRecebimento"
        Me.btnMarcarRecebidoDigitandoDataRecebimento.Size = New System.Drawing.Size(509, 22)
        Me.btnMarcarRecebidoDigitandoDataRecebimento.Text = "Marcar como Recebido, Digitando a Data de Recebimento para todos"
        '
        'dtpCompetencia
        '
        Me.dtpCompetencia.CustomFormat = "MM/yyyy"
        Me.dtpCompetencia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCompetencia.Location = New System.Drawing.Point(705, 2)
        Me.dtpCompetencia.Name = "dtpCompetencia"
        Me.dtpCompetencia.ShowUpDown = True
        Me.dtpCompetencia.Size = New System.Drawing.Size(66, 20)
        Me.dtpCompetencia.TabIndex = 61
        Me.ToolTip1.SetToolTip(Me.dtpCompetencia, "Competência a qual a Nota Fiscal de Serviço Prestado se refere")
        Me.dtpCompetencia.Value = New Date(2011, 1, 4, 0, 0, 0, 0)
        '
        'DataGridRetencoes
        '
        Me.DataGridRetencoes.AllowUserToAddRows = False
        Me.DataGridRetencoes.AllowUserToDeleteRows = False
        Me.DataGridRetencoes.AllowUserToOrderColumns = True
        Me.DataGridRetencoes.AllowUserToResizeColumns = False
        Me.DataGridRetencoes.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridRetencoes.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridRetencoes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridRetencoes.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridRetencoes.Location = New System.Drawing.Point(12, 53)
        Me.DataGridRetencoes.Name = "DataGridRetencoes"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridRetencoes.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridRetencoes.Size = New System.Drawing.Size(1318, 509)
        Me.DataGridRetencoes.TabIndex = 71
        '
        'DataGridDetalhesRecebimento
        '
        Me.DataGridDetalhesRecebimento.AllowUserToAddRows = False
        Me.DataGridDetalhesRecebimento.AllowUserToDeleteRows = False
        Me.DataGridDetalhesRecebimento.AllowUserToOrderColumns = True
        Me.DataGridDetalhesRecebimento.AllowUserToResizeColumns = False
        Me.DataGridDetalhesRecebimento.AllowUserToResizeRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridDetalhesRecebimento.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridDetalhesRecebimento.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridDetalhesRecebimento.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridDetalhesRecebimento.Location = New System.Drawing.Point(12, 607)
        Me.DataGridDetalhesRecebimento.Name = "DataGridDetalhesRecebimento"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridDetalhesRecebimento.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridDetalhesRecebimento.Size = New System.Drawing.Size(1318, 110)
        Me.DataGridDetalhesRecebimento.TabIndex = 71
        '
        'dtpDataEmissaoDe
        '
        Me.dtpDataEmissaoDe.CustomFormat = "dd/MM/yyyy"
        Me.dtpDataEmissaoDe.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDataEmissaoDe.Location = New System.Drawing.Point(913, 2)
        Me.dtpDataEmissaoDe.Name = "dtpDataEmissaoDe"
        Me.dtpDataEmissaoDe.ShowUpDown = True
        Me.dtpDataEmissaoDe.Size = New System.Drawing.Size(80, 20)
        Me.dtpDataEmissaoDe.TabIndex = 72
        Me.dtpDataEmissaoDe.Value = New Date(2011, 1, 4, 0, 0, 0, 0)
        '
        'dtpDataEmissaoAte
        '
        Me.dtpDataEmissaoAte.CustomFormat = "dd/MM/yyyy"
        Me.dtpDataEmissaoAte.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDataEmissaoAte.Location = New System.Drawing.Point(1018, 2)
        Me.dtpDataEmissaoAte.Name = "dtpDataEmissaoAte"
        Me.dtpDataEmissaoAte.ShowUpDown = True
        Me.dtpDataEmissaoAte.Size = New System.Drawing.Size(80, 20)
        Me.dtpDataEmissaoAte.TabIndex = 73
        Me.dtpDataEmissaoAte.Value = New Date(2011, 1, 4, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 565)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(167, 13)
        Me.Label1.TabIndex = 75
        Me.Label1.Text = "Quantidade de registros na GRID:"
        '
        'lblQuantidadeRetencoes
        '
        Me.lblQuantidadeRetencoes.Location = New System.Drawing.Point(173, 565)
        Me.lblQuantidadeRetencoes.Name = "lblQuantidadeRetencoes"
        Me.lblQuantidadeRetencoes.Size = New System.Drawing.Size(55, 13)
        Me.lblQuantidadeRetencoes.TabIndex = 75
        Me.lblQuantidadeRetencoes.Text = "0"
        '
        'Label103
        '
        Me.Label103.BackColor = System.Drawing.Color.Gray
        Me.Label103.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.Location = New System.Drawing.Point(12, 585)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(1318, 19)
        Me.Label103.TabIndex = 105
        Me.Label103.Text = "Detalhes do Recebimento da Retenção"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblNumeroNFS, Me.txtNumeroNFS})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 25)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(1342, 25)
        Me.ToolStrip2.TabIndex = 106
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'lblNumeroNFS
        '
        Me.lblNumeroNFS.Name = "lblNumeroNFS"
        Me.lblNumeroNFS.Size = New System.Drawing.Size(93, 22)
        Me.lblNumeroNFS.Text = "   Número NFS:  "
        '
        'txtNumeroNFS
        '
        Me.txtNumeroNFS.MaxLength = 60
        Me.txtNumeroNFS.Name = "txtNumeroNFS"
        Me.txtNumeroNFS.Size = New System.Drawing.Size(100, 25)
        '
        'FrmRecebimentosRetencoesServicos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1342, 723)
        Me.ControlBox = False
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.DataGridDetalhesRecebimento)
        Me.Controls.Add(Me.Label103)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtpDataEmissaoAte)
        Me.Controls.Add(Me.lblQuantidadeRetencoes)
        Me.Controls.Add(Me.dtpDataEmissaoDe)
        Me.Controls.Add(Me.dtpCompetencia)
        Me.Controls.Add(Me.DataGridRetencoes)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FrmRecebimentosRetencoesServicos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Controle de Recebimentos de Retenções dos Serviços "
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.DataGridRetencoes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridDetalhesRecebimento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSalvarRecebimento As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnExcluirRecebimento As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSair As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblCompetencia As System.Windows.Forms.ToolStripLabel
    Friend WithEvents dtpCompetencia As System.Windows.Forms.DateTimePicker
    Friend WithEvents DataGridRetencoes As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridDetalhesRecebimento As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmbTipoImposto As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents cmbStatusRecebimento As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblTipoImposto As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblPeriodoEmissao As System.Windows.Forms.ToolStripLabel
    Friend WithEvents dtpDataEmissaoDe As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDataEmissaoAte As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblQuantidadeRetencoes As System.Windows.Forms.Label
    Friend WithEvents btnExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblTipoOperacao As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbTipoOperacao As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents btnOpcoes As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnMarcarRecebidoAssumindoDataEmissaoComoDataRecebimento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnMarcarRecebidoDigitandoDataRecebimento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents lblNumeroNFS As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtNumeroNFS As System.Windows.Forms.ToolStripTextBox
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTORROREXMonitorLMC1310_2
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTORROREXMonitorLMC1310_2))
        Me.ts1310 = New System.Windows.Forms.ToolStrip
        Me.btnSair = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.btnSalvar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel
        Me.cmbProduto = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.cmbTanque = New System.Windows.Forms.ToolStripComboBox
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.btnOpcoes = New System.Windows.Forms.ToolStripDropDownButton
        Me.btnGerarTemplateExemplo = New System.Windows.Forms.ToolStripMenuItem
        Me.btnGerarTemplateGrid = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnImportarTemplate = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Label1 = New System.Windows.Forms.Label
        Me.sfd = New System.Windows.Forms.SaveFileDialog
        Me.ofd = New System.Windows.Forms.OpenFileDialog
        Me.dtpCompetencia = New System.Windows.Forms.DateTimePicker
        Me.ts1310.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ts1310
        '
        Me.ts1310.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSair, Me.ToolStripSeparator13, Me.btnSalvar, Me.ToolStripSeparator3, Me.ToolStripLabel3, Me.cmbProduto, Me.ToolStripLabel2, Me.cmbTanque, Me.btnRefresh, Me.ToolStripSeparator4, Me.btnOpcoes, Me.ToolStripSeparator1, Me.ToolStripLabel1})
        Me.ts1310.Location = New System.Drawing.Point(0, 0)
        Me.ts1310.Name = "ts1310"
        Me.ts1310.Size = New System.Drawing.Size(1051, 25)
        Me.ts1310.TabIndex = 95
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
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 25)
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
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(53, 22)
        Me.ToolStripLabel3.Text = "Produto:"
        '
        'cmbProduto
        '
        Me.cmbProduto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProduto.Name = "cmbProduto"
        Me.cmbProduto.Size = New System.Drawing.Size(100, 25)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(50, 22)
        Me.ToolStripLabel2.Text = "Tanque:"
        '
        'cmbTanque
        '
        Me.cmbTanque.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTanque.Name = "cmbTanque"
        Me.cmbTanque.Size = New System.Drawing.Size(100, 25)
        '
        'btnRefresh
        '
        Me.btnRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRefresh.Image = My.Resources.Resources.RefreshDocViewHS
        Me.btnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(23, 22)
        Me.btnRefresh.Text = "ToolStripButton1"
        Me.btnRefresh.ToolTipText = "Atualizar Grid dos Registros"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'btnOpcoes
        '
        Me.btnOpcoes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnOpcoes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnGerarTemplateExemplo, Me.btnGerarTemplateGrid, Me.ToolStripMenuItem2, Me.btnImportarTemplate, Me.ToolStripMenuItem1, Me.btnExcel})
        Me.btnOpcoes.Image = CType(resources.GetObject("btnOpcoes.Image"), System.Drawing.Image)
        Me.btnOpcoes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOpcoes.Name = "btnOpcoes"
        Me.btnOpcoes.Size = New System.Drawing.Size(29, 22)
        Me.btnOpcoes.Text = "ToolStripDropDownButton1"
        Me.btnOpcoes.ToolTipText = "Opções..."
        '
        'btnGerarTemplateExemplo
        '
        Me.btnGerarTemplateExemplo.Image = My.Resources.Resources.excel
        Me.btnGerarTemplateExemplo.Name = "btnGerarTemplateExemplo"
        Me.btnGerarTemplateExemplo.Size = New System.Drawing.Size(387, 22)
        Me.btnGerarTemplateExemplo.Text = "Gerar Template (Exemplo) em Excel para Importação"
        '
        'btnGerarTemplateGrid
        '
        Me.btnGerarTemplateGrid.Image = My.Resources.Resources.excel
        Me.btnGerarTemplateGrid.Name = "btnGerarTemplateGrid"
        Me.btnGerarTemplateGrid.Size = New System.Drawing.Size(387, 22)
        Me.btnGerarTemplateGrid.Text = "Gerar Template (Conteúdo GRID) em Excel para Importação"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(384, 6)
        '
        'btnImportarTemplate
        '
        Me.btnImportarTemplate.Image = My.Resources.Resources.excel
        Me.btnImportarTemplate.Name = "btnImportarTemplate"
        Me.btnImportarTemplate.Size = New System.Drawing.Size(387, 22)
        Me.btnImportarTemplate.Text = "Importar planilha Excel gerada pelo template"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(384, 6)
        '
        'btnExcel
        '
        Me.btnExcel.Image = My.Resources.Resources.excel
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(387, 22)
        Me.btnExcel.Text = "Exportar Grid Para Excel"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(81, 22)
        Me.ToolStripLabel1.Text = "Competência:"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(0, 30)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(1050, 514)
        Me.DataGridView1.TabIndex = 98
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(288, 550)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(438, 13)
        Me.Label1.TabIndex = 173
        Me.Label1.Text = "Observação:  Duplo-click na Célula 'Volume Saída' para ver/editar detalhes"
        '
        'ofd
        '
        Me.ofd.FileName = "OpenFileDialog1"
        '
        'dtpCompetencia
        '
        Me.dtpCompetencia.CustomFormat = "MM/yyyy"
        Me.dtpCompetencia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCompetencia.Location = New System.Drawing.Point(522, 4)
        Me.dtpCompetencia.Name = "dtpCompetencia"
        Me.dtpCompetencia.ShowUpDown = True
        Me.dtpCompetencia.Size = New System.Drawing.Size(66, 20)
        Me.dtpCompetencia.TabIndex = 174
        Me.dtpCompetencia.Value = New Date(2013, 7, 31, 11, 25, 15, 0)
        '
        'frmTORROREXMonitorLMC1310_2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1051, 569)
        Me.ControlBox = False
        Me.Controls.Add(Me.dtpCompetencia)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.ts1310)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTORROREXMonitorLMC1310_2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "(TORROREX) - Movimentação Diária de Combustíveis por Tanque"
        Me.ts1310.ResumeLayout(False)
        Me.ts1310.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ts1310 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnSair As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbTanque As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbProduto As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents btnOpcoes As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnGerarTemplateExemplo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnImportarTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sfd As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ofd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnGerarTemplateGrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents dtpCompetencia As System.Windows.Forms.DateTimePicker
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRFDMonitorLMC1320_2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRFDMonitorLMC1320_2))
        Me.ts1310 = New System.Windows.Forms.ToolStrip
        Me.btnSair = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.btnSalvar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.cmbModoDeEntrada = New System.Windows.Forms.ToolStripComboBox
        Me.txtBico = New System.Windows.Forms.ToolStripTextBox
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.btnOpcoes = New System.Windows.Forms.ToolStripDropDownButton
        Me.btnGerarDesdobra = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnExclurDesdobra = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnGerarTemplate = New System.Windows.Forms.ToolStripMenuItem
        Me.btnImportarTemplate = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.btnImprimirConteudoGrade = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnExcluirMovimento = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.btnRecalcularColunaVenda = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.sfd = New System.Windows.Forms.SaveFileDialog
        Me.ofd = New System.Windows.Forms.OpenFileDialog
        Me.txtAte = New System.Windows.Forms.DateTimePicker
        Me.txtDe = New System.Windows.Forms.DateTimePicker
        Me.ts1310.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ts1310
        '
        Me.ts1310.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSair, Me.ToolStripSeparator13, Me.btnSalvar, Me.ToolStripSeparator3, Me.ToolStripLabel2, Me.cmbModoDeEntrada, Me.txtBico, Me.btnRefresh, Me.ToolStripSeparator4, Me.btnOpcoes, Me.ToolStripSeparator2, Me.ToolStripLabel1})
        Me.ts1310.Location = New System.Drawing.Point(0, 0)
        Me.ts1310.Name = "ts1310"
        Me.ts1310.Size = New System.Drawing.Size(1218, 25)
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
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(101, 22)
        Me.ToolStripLabel2.Text = "Modo de Entrada:"
        '
        'cmbModoDeEntrada
        '
        Me.cmbModoDeEntrada.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModoDeEntrada.Name = "cmbModoDeEntrada"
        Me.cmbModoDeEntrada.Size = New System.Drawing.Size(165, 25)
        '
        'txtBico
        '
        Me.txtBico.Name = "txtBico"
        Me.txtBico.Size = New System.Drawing.Size(40, 25)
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
        Me.btnOpcoes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnGerarDesdobra, Me.ToolStripMenuItem1, Me.btnExclurDesdobra, Me.ToolStripMenuItem2, Me.btnGerarTemplate, Me.btnImportarTemplate, Me.ToolStripMenuItem3, Me.btnImprimirConteudoGrade, Me.ToolStripSeparator1, Me.btnExcluirMovimento, Me.ToolStripMenuItem4, Me.btnRecalcularColunaVenda})
        Me.btnOpcoes.Image = CType(resources.GetObject("btnOpcoes.Image"), System.Drawing.Image)
        Me.btnOpcoes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOpcoes.Name = "btnOpcoes"
        Me.btnOpcoes.Size = New System.Drawing.Size(29, 22)
        Me.btnOpcoes.Text = "ToolStripDropDownButton1"
        Me.btnOpcoes.ToolTipText = "Opções..."
        '
        'btnGerarDesdobra
        '
        Me.btnGerarDesdobra.Name = "btnGerarDesdobra"
        Me.btnGerarDesdobra.Size = New System.Drawing.Size(309, 22)
        Me.btnGerarDesdobra.Text = "Gerar Desdobramento"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(306, 6)
        '
        'btnExclurDesdobra
        '
        Me.btnExclurDesdobra.Name = "btnExclurDesdobra"
        Me.btnExclurDesdobra.Size = New System.Drawing.Size(309, 22)
        Me.btnExclurDesdobra.Text = "Excluir Desdobramento"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(306, 6)
        '
        'btnGerarTemplate
        '
        Me.btnGerarTemplate.Image = My.Resources.Resources.excel
        Me.btnGerarTemplate.Name = "btnGerarTemplate"
        Me.btnGerarTemplate.Size = New System.Drawing.Size(309, 22)
        Me.btnGerarTemplate.Text = "Gerar Template em Excel para Importação"
        '
        'btnImportarTemplate
        '
        Me.btnImportarTemplate.Image = My.Resources.Resources.excel
        Me.btnImportarTemplate.Name = "btnImportarTemplate"
        Me.btnImportarTemplate.Size = New System.Drawing.Size(309, 22)
        Me.btnImportarTemplate.Text = "Importar planilha Excel gerada pelo template"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(306, 6)
        '
        'btnImprimirConteudoGrade
        '
        Me.btnImprimirConteudoGrade.Image = My.Resources.Resources.excel
        Me.btnImprimirConteudoGrade.Name = "btnImprimirConteudoGrade"
        Me.btnImprimirConteudoGrade.Size = New System.Drawing.Size(309, 22)
        Me.btnImprimirConteudoGrade.Text = "Imprimir Conteúdo da Grade"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(306, 6)
        '
        'btnExcluirMovimento
        '
        Me.btnExcluirMovimento.Image = My.Resources.Resources.DeleteHS
        Me.btnExcluirMovimento.Name = "btnExcluirMovimento"
        Me.btnExcluirMovimento.Size = New System.Drawing.Size(309, 22)
        Me.btnExcluirMovimento.Text = "Excluir Movimento do Dia Selecionado"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(306, 6)
        '
        'btnRecalcularColunaVenda
        '
        Me.btnRecalcularColunaVenda.Image = My.Resources.Resources.compareversionsHS
        Me.btnRecalcularColunaVenda.Name = "btnRecalcularColunaVenda"
        Me.btnRecalcularColunaVenda.Size = New System.Drawing.Size(309, 22)
        Me.btnRecalcularColunaVenda.Text = "Recalcular a Coluna de Venda"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(116, 22)
        Me.ToolStripLabel1.Text = "Data do Movimento:"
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
        Me.DataGridView1.Size = New System.Drawing.Size(1218, 490)
        Me.DataGridView1.TabIndex = 98
        '
        'ofd
        '
        Me.ofd.FileName = "OpenFileDialog1"
        '
        'txtAte
        '
        Me.txtAte.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtAte.Location = New System.Drawing.Point(641, 2)
        Me.txtAte.Name = "txtAte"
        Me.txtAte.Size = New System.Drawing.Size(80, 20)
        Me.txtAte.TabIndex = 100
        Me.txtAte.Value = New Date(2008, 7, 15, 0, 0, 0, 0)
        '
        'txtDe
        '
        Me.txtDe.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDe.Location = New System.Drawing.Point(558, 2)
        Me.txtDe.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.txtDe.Name = "txtDe"
        Me.txtDe.Size = New System.Drawing.Size(79, 20)
        Me.txtDe.TabIndex = 99
        Me.txtDe.Value = New Date(2008, 7, 15, 0, 0, 0, 0)
        '
        'frmRFDMonitorLMC1320_2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1218, 522)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtAte)
        Me.Controls.Add(Me.txtDe)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.ts1310)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRFDMonitorLMC1320_2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "(RFD) - Movimentação Diária - Volume de Vendas (Encerrantes)"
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
    Friend WithEvents cmbModoDeEntrada As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents txtBico As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnOpcoes As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnGerarDesdobra As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnExclurDesdobra As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnGerarTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sfd As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ofd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnImportarTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnExcluirMovimento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnRecalcularColunaVenda As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnImprimirConteudoGrade As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtAte As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtDe As System.Windows.Forms.DateTimePicker
End Class

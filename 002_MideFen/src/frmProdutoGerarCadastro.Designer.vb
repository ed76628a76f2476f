<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProdutoGerarCadastro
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.btnGerarCadastroTXT = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnGerarCadastroFilha2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmbCaixaEntrada = New System.Windows.Forms.ToolStripComboBox()
        Me.btnMarcarSalvarNaoSalvar = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnVerificarNoCadastro = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblMensagens = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.lstCaixaEntrada = New System.Windows.Forms.ListBox()
        Me.mnuPopup = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuEntrarDados = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVigenciaEstadual = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVigenciaFederal = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuPopup.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnGerarCadastroTXT, Me.btnGerarCadastroFilha2, Me.cmbCaixaEntrada, Me.btnMarcarSalvarNaoSalvar, Me.btnVerificarNoCadastro, Me.btnExcel})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(984, 27)
        Me.MenuStrip1.TabIndex = 0
        '
        'btnGerarCadastroTXT
        '
        Me.btnGerarCadastroTXT.Name = "btnGerarCadastroTXT"
        Me.btnGerarCadastroTXT.Text = "Gerar Cadastro (Arquivos ECF)"
        '
        'btnGerarCadastroFilha2
        '
        Me.btnGerarCadastroFilha2.Name = "btnGerarCadastroFilha2"
        Me.btnGerarCadastroFilha2.Text = "Gerar Cadastro (Movimento)"
        '
        'cmbCaixaEntrada
        '
        Me.cmbCaixaEntrada.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCaixaEntrada.Name = "cmbCaixaEntrada"
        Me.cmbCaixaEntrada.Size = New System.Drawing.Size(250, 23)
        '
        'btnMarcarSalvarNaoSalvar
        '
        Me.btnMarcarSalvarNaoSalvar.Name = "btnMarcarSalvarNaoSalvar"
        Me.btnMarcarSalvarNaoSalvar.Text = "Marcar Salvar/Não Salvar"
        Me.btnMarcarSalvarNaoSalvar.Visible = False
        '
        'btnVerificarNoCadastro
        '
        Me.btnVerificarNoCadastro.Name = "btnVerificarNoCadastro"
        Me.btnVerificarNoCadastro.Text = "Verificar no Cadastro"
        Me.btnVerificarNoCadastro.Visible = False
        '
        'btnExcel
        '
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Text = "Excel"
        Me.btnExcel.Visible = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblMensagens, Me.ProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 539)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 22)
        Me.StatusStrip1.TabIndex = 2
        '
        'lblMensagens
        '
        Me.lblMensagens.Name = "lblMensagens"
        Me.lblMensagens.Text = "Mensagem:"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(200, 16)
        Me.ProgressBar1.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 27)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(984, 512)
        Me.DataGridView1.TabIndex = 1
        '
        'lstCaixaEntrada
        '
        Me.lstCaixaEntrada.Location = New System.Drawing.Point(12, 40)
        Me.lstCaixaEntrada.Name = "lstCaixaEntrada"
        Me.lstCaixaEntrada.Size = New System.Drawing.Size(120, 30)
        Me.lstCaixaEntrada.TabIndex = 3
        Me.lstCaixaEntrada.Visible = False
        '
        'mnuPopup
        '
        Me.mnuPopup.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEntrarDados, Me.mnuVigenciaEstadual, Me.mnuVigenciaFederal})
        Me.mnuPopup.Name = "mnuPopup"
        Me.mnuPopup.Size = New System.Drawing.Size(200, 70)
        '
        'mnuEntrarDados
        '
        Me.mnuEntrarDados.Name = "mnuEntrarDados"
        Me.mnuEntrarDados.Text = "Entrar Dados"
        '
        'mnuVigenciaEstadual
        '
        Me.mnuVigenciaEstadual.Name = "mnuVigenciaEstadual"
        Me.mnuVigenciaEstadual.Text = "Vigência Estadual"
        '
        'mnuVigenciaFederal
        '
        Me.mnuVigenciaFederal.Name = "mnuVigenciaFederal"
        Me.mnuVigenciaFederal.Text = "Vigência Federal"
        '
        'frmProdutoGerarCadastro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 561)
        Me.Controls.Add(Me.lstCaixaEntrada)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmProdutoGerarCadastro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Revisão de Produtos"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuPopup.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents btnGerarCadastroTXT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnGerarCadastroFilha2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents mnuEntrarDados As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVigenciaEstadual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVigenciaFederal As System.Windows.Forms.ToolStripMenuItem
End Class

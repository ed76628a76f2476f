<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TORROREXExtracaoNFS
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
        Me.ofd = New System.Windows.Forms.OpenFileDialog
        Me.btnSair = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripTextBox2 = New System.Windows.Forms.ToolStripTextBox
        Me.txtAte = New System.Windows.Forms.DateTimePicker
        Me.txtDe = New System.Windows.Forms.DateTimePicker
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.lblNumCaixaEntrada = New System.Windows.Forms.Label
        Me.btnExtrair = New System.Windows.Forms.Button
        Me.fbd = New System.Windows.Forms.FolderBrowserDialog
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.cmbTipoOper = New System.Windows.Forms.ToolStripComboBox
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.progressBar = New System.Windows.Forms.ToolStripProgressBar
        Me.ToolStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ofd
        '
        Me.ofd.FileName = "OpenFileDialog1"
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
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSair, Me.ToolStripSeparator2, Me.ToolStripLabel3, Me.ToolStripTextBox1, Me.ToolStripLabel1, Me.ToolStripTextBox2, Me.ToolStripSeparator1, Me.ToolStripLabel2, Me.cmbTipoOper})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(602, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(51, 22)
        Me.ToolStripLabel3.Text = "Período:"
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(79, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripLabel1.Text = "até"
        '
        'ToolStripTextBox2
        '
        Me.ToolStripTextBox2.Name = "ToolStripTextBox2"
        Me.ToolStripTextBox2.Size = New System.Drawing.Size(79, 25)
        '
        'txtAte
        '
        Me.txtAte.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtAte.Location = New System.Drawing.Point(195, 3)
        Me.txtAte.Name = "txtAte"
        Me.txtAte.Size = New System.Drawing.Size(80, 20)
        Me.txtAte.TabIndex = 61
        Me.txtAte.Value = New Date(2008, 7, 15, 0, 0, 0, 0)
        '
        'txtDe
        '
        Me.txtDe.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtDe.Location = New System.Drawing.Point(89, 3)
        Me.txtDe.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.txtDe.Name = "txtDe"
        Me.txtDe.Size = New System.Drawing.Size(79, 20)
        Me.txtDe.TabIndex = 60
        Me.txtDe.Value = New Date(2008, 7, 15, 0, 0, 0, 0)
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(12, 29)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(578, 322)
        Me.DataGridView1.TabIndex = 141
        '
        'lblNumCaixaEntrada
        '
        Me.lblNumCaixaEntrada.AutoSize = True
        Me.lblNumCaixaEntrada.Location = New System.Drawing.Point(12, 354)
        Me.lblNumCaixaEntrada.Name = "lblNumCaixaEntrada"
        Me.lblNumCaixaEntrada.Size = New System.Drawing.Size(182, 13)
        Me.lblNumCaixaEntrada.TabIndex = 142
        Me.lblNumCaixaEntrada.Text = "Caixas de Entrada selecionadas: 000"
        '
        'btnExtrair
        '
        Me.btnExtrair.Image = My.Resources.Resources.DoubleRightArrowHS
        Me.btnExtrair.Location = New System.Drawing.Point(448, 356)
        Me.btnExtrair.Name = "btnExtrair"
        Me.btnExtrair.Size = New System.Drawing.Size(133, 29)
        Me.btnExtrair.TabIndex = 143
        Me.btnExtrair.UseVisualStyleBackColor = True
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(104, 22)
        Me.ToolStripLabel2.Text = "Tipo da Operação:"
        '
        'cmbTipoOper
        '
        Me.cmbTipoOper.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoOper.Name = "cmbTipoOper"
        Me.cmbTipoOper.Size = New System.Drawing.Size(150, 25)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.progressBar})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 391)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(602, 22)
        Me.StatusStrip1.TabIndex = 144
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'progressBar
        '
        Me.progressBar.Name = "progressBar"
        Me.progressBar.Size = New System.Drawing.Size(100, 16)
        '
        'TORROREXExtracaoNFS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(602, 413)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnExtrair)
        Me.Controls.Add(Me.lblNumCaixaEntrada)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.txtAte)
        Me.Controls.Add(Me.txtDe)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TORROREXExtracaoNFS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "(Fiscal Amigo) - Extração de Notas Fiscais de Serviço"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ofd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnSair As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents txtAte As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtDe As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents lblNumCaixaEntrada As System.Windows.Forms.Label
    Friend WithEvents btnExtrair As System.Windows.Forms.Button
    Friend WithEvents fbd As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ToolStripTextBox1 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripTextBox2 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbTipoOper As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents progressBar As System.Windows.Forms.ToolStripProgressBar
End Class

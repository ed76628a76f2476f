<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProdutoDesativarSemMovimento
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
        Me.ToolBar1 = New System.Windows.Forms.ToolStrip()
        Me.btnSair = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblCompetencia = New System.Windows.Forms.Label()
        Me.grpDesativar = New System.Windows.Forms.GroupBox()
        Me.btnPesquisar = New System.Windows.Forms.Button()
        Me.btnAcaoEmLote = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.txtCompetencia = New System.Windows.Forms.DateTimePicker()
        Me.grpLimpeza = New System.Windows.Forms.GroupBox()
        Me.lblProdutos_NCM = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblProdutoEmitente = New System.Windows.Forms.Label()
        Me.lblProdutosCB = New System.Windows.Forms.Label()
        Me.lblProdutosSefaz = New System.Windows.Forms.Label()
        Me.lblProdutosFederal = New System.Windows.Forms.Label()
        Me.lblProdutos = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnLimpar = New System.Windows.Forms.Button()
        Me.GroupOpcoes = New System.Windows.Forms.GroupBox()
        Me.btnAtivar = New System.Windows.Forms.RadioButton()
        Me.btnDesativar = New System.Windows.Forms.RadioButton()
        Me.ToolBar1.SuspendLayout()
        Me.grpDesativar.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLimpeza.SuspendLayout()
        Me.GroupOpcoes.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolBar1
        '
        Me.ToolBar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSair, Me.ToolStripSeparator1})
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.Size = New System.Drawing.Size(1037, 25)
        Me.ToolBar1.TabIndex = 128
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'lblCompetencia
        '
        Me.lblCompetencia.AutoSize = True
        Me.lblCompetencia.Location = New System.Drawing.Point(15, 21)
        Me.lblCompetencia.Name = "lblCompetencia"
        Me.lblCompetencia.Size = New System.Drawing.Size(267, 13)
        Me.lblCompetencia.TabIndex = 184
        Me.lblCompetencia.Text = "Pesquisar Produtos que Não Foram Movimentados até:"
        '
        'grpDesativar
        '
        Me.grpDesativar.Controls.Add(Me.GroupOpcoes)
        Me.grpDesativar.Controls.Add(Me.btnPesquisar)
        Me.grpDesativar.Controls.Add(Me.btnAcaoEmLote)
        Me.grpDesativar.Controls.Add(Me.DataGridView1)
        Me.grpDesativar.Controls.Add(Me.txtCompetencia)
        Me.grpDesativar.Controls.Add(Me.lblCompetencia)
        Me.grpDesativar.Location = New System.Drawing.Point(21, 28)
        Me.grpDesativar.Name = "grpDesativar"
        Me.grpDesativar.Size = New System.Drawing.Size(599, 352)
        Me.grpDesativar.TabIndex = 188
        Me.grpDesativar.TabStop = False
        '
        'btnPesquisar
        '
        Me.btnPesquisar.Location = New System.Drawing.Point(518, 16)
        Me.btnPesquisar.Name = "btnPesquisar"
        Me.btnPesquisar.Size = New System.Drawing.Size(75, 23)
        Me.btnPesquisar.TabIndex = 194
        Me.btnPesquisar.Text = "Pesquisar"
        Me.btnPesquisar.UseVisualStyleBackColor = True
        '
        'btnAcaoEmLote
        '
        Me.btnAcaoEmLote.AutoSize = True
        Me.btnAcaoEmLote.Location = New System.Drawing.Point(174, 323)
        Me.btnAcaoEmLote.Name = "btnAcaoEmLote"
        Me.btnAcaoEmLote.Size = New System.Drawing.Size(227, 23)
        Me.btnAcaoEmLote.TabIndex = 193
        Me.btnAcaoEmLote.Text = "DELETAR PRODUTOS NA GRID"
        Me.btnAcaoEmLote.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(6, 45)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(587, 272)
        Me.DataGridView1.TabIndex = 192
        '
        'txtCompetencia
        '
        Me.txtCompetencia.CustomFormat = "MM/yyyy"
        Me.txtCompetencia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtCompetencia.Location = New System.Drawing.Point(288, 19)
        Me.txtCompetencia.Name = "txtCompetencia"
        Me.txtCompetencia.ShowUpDown = True
        Me.txtCompetencia.Size = New System.Drawing.Size(67, 20)
        Me.txtCompetencia.TabIndex = 190
        Me.txtCompetencia.Value = New Date(2016, 6, 30, 0, 0, 0, 0)
        '
        'grpLimpeza
        '
        Me.grpLimpeza.Controls.Add(Me.lblProdutos_NCM)
        Me.grpLimpeza.Controls.Add(Me.Label9)
        Me.grpLimpeza.Controls.Add(Me.lblProdutoEmitente)
        Me.grpLimpeza.Controls.Add(Me.lblProdutosCB)
        Me.grpLimpeza.Controls.Add(Me.lblProdutosSefaz)
        Me.grpLimpeza.Controls.Add(Me.lblProdutosFederal)
        Me.grpLimpeza.Controls.Add(Me.lblProdutos)
        Me.grpLimpeza.Controls.Add(Me.Label6)
        Me.grpLimpeza.Controls.Add(Me.Label5)
        Me.grpLimpeza.Controls.Add(Me.Label4)
        Me.grpLimpeza.Controls.Add(Me.Label3)
        Me.grpLimpeza.Controls.Add(Me.Label2)
        Me.grpLimpeza.Controls.Add(Me.Label1)
        Me.grpLimpeza.Controls.Add(Me.btnLimpar)
        Me.grpLimpeza.Location = New System.Drawing.Point(21, 386)
        Me.grpLimpeza.Name = "grpLimpeza"
        Me.grpLimpeza.Size = New System.Drawing.Size(599, 222)
        Me.grpLimpeza.TabIndex = 189
        Me.grpLimpeza.TabStop = False
        '
        'lblProdutos_NCM
        '
        Me.lblProdutos_NCM.AutoSize = True
        Me.lblProdutos_NCM.Location = New System.Drawing.Point(258, 140)
        Me.lblProdutos_NCM.Name = "lblProdutos_NCM"
        Me.lblProdutos_NCM.Size = New System.Drawing.Size(143, 13)
        Me.lblProdutos_NCM.TabIndex = 206
        Me.lblProdutos_NCM.Text = "999999 Registros Eliminados"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(15, 140)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(238, 13)
        Me.Label9.TabIndex = 205
        Me.Label9.Text = "5. NCMs Antigos dos Produtos  ..........................:"
        '
        'lblProdutoEmitente
        '
        Me.lblProdutoEmitente.AutoSize = True
        Me.lblProdutoEmitente.Location = New System.Drawing.Point(258, 161)
        Me.lblProdutoEmitente.Name = "lblProdutoEmitente"
        Me.lblProdutoEmitente.Size = New System.Drawing.Size(143, 13)
        Me.lblProdutoEmitente.TabIndex = 204
        Me.lblProdutoEmitente.Text = "999999 Registros Eliminados"
        '
        'lblProdutosCB
        '
        Me.lblProdutosCB.AutoSize = True
        Me.lblProdutosCB.Location = New System.Drawing.Point(258, 119)
        Me.lblProdutosCB.Name = "lblProdutosCB"
        Me.lblProdutosCB.Size = New System.Drawing.Size(143, 13)
        Me.lblProdutosCB.TabIndex = 203
        Me.lblProdutosCB.Text = "999999 Registros Eliminados"
        '
        'lblProdutosSefaz
        '
        Me.lblProdutosSefaz.AutoSize = True
        Me.lblProdutosSefaz.Location = New System.Drawing.Point(258, 97)
        Me.lblProdutosSefaz.Name = "lblProdutosSefaz"
        Me.lblProdutosSefaz.Size = New System.Drawing.Size(143, 13)
        Me.lblProdutosSefaz.TabIndex = 202
        Me.lblProdutosSefaz.Text = "999999 Registros Eliminados"
        '
        'lblProdutosFederal
        '
        Me.lblProdutosFederal.AutoSize = True
        Me.lblProdutosFederal.Location = New System.Drawing.Point(258, 74)
        Me.lblProdutosFederal.Name = "lblProdutosFederal"
        Me.lblProdutosFederal.Size = New System.Drawing.Size(143, 13)
        Me.lblProdutosFederal.TabIndex = 201
        Me.lblProdutosFederal.Text = "999999 Registros Eliminados"
        '
        'lblProdutos
        '
        Me.lblProdutos.AutoSize = True
        Me.lblProdutos.Location = New System.Drawing.Point(258, 51)
        Me.lblProdutos.Name = "lblProdutos"
        Me.lblProdutos.Size = New System.Drawing.Size(143, 13)
        Me.lblProdutos.TabIndex = 200
        Me.lblProdutos.Text = "999999 Registros Eliminados"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 161)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(237, 13)
        Me.Label6.TabIndex = 199
        Me.Label6.Text = "6. Relacionamento de Produtos dos Emitentes ..:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 119)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(237, 13)
        Me.Label5.TabIndex = 198
        Me.Label5.Text = "4. CB (EAN) Relacionados  ................................:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 97)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(238, 13)
        Me.Label4.TabIndex = 197
        Me.Label4.Text = "3. Impostos Sefaz  ..............................................:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(239, 13)
        Me.Label3.TabIndex = 196
        Me.Label3.Text = "2. Impostos Federais  ..........................................:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(241, 13)
        Me.Label2.TabIndex = 195
        Me.Label2.Text = "1. Cadastro de Produtos ......................................:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(123, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(339, 13)
        Me.Label1.TabIndex = 194
        Me.Label1.Text = "Será Ellimitado TOTALMENTE (100%) os Registros abaixo:"
        '
        'btnLimpar
        '
        Me.btnLimpar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLimpar.Location = New System.Drawing.Point(147, 189)
        Me.btnLimpar.Name = "btnLimpar"
        Me.btnLimpar.Size = New System.Drawing.Size(295, 27)
        Me.btnLimpar.TabIndex = 193
        Me.btnLimpar.Text = "Processamento Irreversível. CONFIRMA ?"
        Me.btnLimpar.UseVisualStyleBackColor = True
        '
        'GroupOpcoes
        '
        Me.GroupOpcoes.Controls.Add(Me.btnDesativar)
        Me.GroupOpcoes.Controls.Add(Me.btnAtivar)
        Me.GroupOpcoes.Location = New System.Drawing.Point(0, 0)
        Me.GroupOpcoes.Name = "GroupOpcoes"
        Me.GroupOpcoes.Size = New System.Drawing.Size(165, 39)
        Me.GroupOpcoes.TabIndex = 195
        Me.GroupOpcoes.TabStop = False
        Me.GroupOpcoes.Text = "Opções"
        '
        'btnAtivar
        '
        Me.btnAtivar.AutoSize = True
        Me.btnAtivar.Location = New System.Drawing.Point(18, 17)
        Me.btnAtivar.Name = "btnAtivar"
        Me.btnAtivar.Size = New System.Drawing.Size(52, 17)
        Me.btnAtivar.TabIndex = 0
        Me.btnAtivar.TabStop = True
        Me.btnAtivar.Text = "Ativar"
        Me.btnAtivar.UseVisualStyleBackColor = True
        '
        'btnDesativar
        '
        Me.btnDesativar.AutoSize = True
        Me.btnDesativar.Location = New System.Drawing.Point(80, 16)
        Me.btnDesativar.Name = "btnDesativar"
        Me.btnDesativar.Size = New System.Drawing.Size(70, 17)
        Me.btnDesativar.TabIndex = 1
        Me.btnDesativar.TabStop = True
        Me.btnDesativar.Text = "Desativar"
        Me.btnDesativar.UseVisualStyleBackColor = True
        '
        'frmProdutoDesativarSemMovimento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1037, 620)
        Me.ControlBox = False
        Me.Controls.Add(Me.grpLimpeza)
        Me.Controls.Add(Me.grpDesativar)
        Me.Controls.Add(Me.ToolBar1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProdutoDesativarSemMovimento"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TORROREX Produtos"
        Me.ToolBar1.ResumeLayout(False)
        Me.ToolBar1.PerformLayout()
        Me.grpDesativar.ResumeLayout(False)
        Me.grpDesativar.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLimpeza.ResumeLayout(False)
        Me.grpLimpeza.PerformLayout()
        Me.GroupOpcoes.ResumeLayout(False)
        Me.GroupOpcoes.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSair As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblCompetencia As System.Windows.Forms.Label
    Friend WithEvents grpDesativar As System.Windows.Forms.GroupBox
    Friend WithEvents txtCompetencia As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnAcaoEmLote As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnPesquisar As System.Windows.Forms.Button
    Friend WithEvents grpLimpeza As System.Windows.Forms.GroupBox
    Friend WithEvents btnLimpar As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblProdutos As System.Windows.Forms.Label
    Friend WithEvents lblProdutoEmitente As System.Windows.Forms.Label
    Friend WithEvents lblProdutosCB As System.Windows.Forms.Label
    Friend WithEvents lblProdutosSefaz As System.Windows.Forms.Label
    Friend WithEvents lblProdutosFederal As System.Windows.Forms.Label
    Friend WithEvents lblProdutos_NCM As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupOpcoes As System.Windows.Forms.GroupBox
    Friend WithEvents btnDesativar As System.Windows.Forms.RadioButton
    Friend WithEvents btnAtivar As System.Windows.Forms.RadioButton

End Class

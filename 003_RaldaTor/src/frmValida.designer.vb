<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmValida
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
    Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
    Me.btnValidar = New System.Windows.Forms.ToolStripButton
    Me.btnVisualizar = New System.Windows.Forms.ToolStripButton
    Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
    Me.btnRefresh = New System.Windows.Forms.ToolStripButton
    Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
    Me.btnSair = New System.Windows.Forms.ToolStripButton
    Me.fbd = New System.Windows.Forms.FolderBrowserDialog
    Me.txtPathCaixaEntrada = New System.Windows.Forms.TextBox
    Me.Label1 = New System.Windows.Forms.Label
    Me.ListView1 = New System.Windows.Forms.ListView
    Me.chkAtivarFiltro = New System.Windows.Forms.CheckBox
    Me.Label2 = New System.Windows.Forms.Label
    Me.ListView2 = New System.Windows.Forms.ListView
    Me.btnLimpar = New System.Windows.Forms.Button
    Me.cmdPathCaixaEntrada = New System.Windows.Forms.Button
    Me.ToolStrip1.SuspendLayout()
    Me.SuspendLayout()
    '
    'ToolStrip1
    '
    Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnValidar, Me.btnVisualizar, Me.ToolStripSeparator3, Me.btnRefresh, Me.ToolStripSeparator1, Me.btnSair})
    Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
    Me.ToolStrip1.Name = "ToolStrip1"
    Me.ToolStrip1.Size = New System.Drawing.Size(1096, 25)
    Me.ToolStrip1.TabIndex = 1
    Me.ToolStrip1.Text = "ToolStrip1"
    '
    'btnValidar
    '
    Me.btnValidar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.btnValidar.Image = My.Resources.Resources.DoubleRightArrowHS
    Me.btnValidar.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btnValidar.Name = "btnValidar"
    Me.btnValidar.Size = New System.Drawing.Size(23, 22)
    Me.btnValidar.Text = "ToolStripButton1"
    Me.btnValidar.ToolTipText = "Executar a Validação dos Arquivos Ja Selecionados"
    '
    'btnVisualizar
    '
    Me.btnVisualizar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.btnVisualizar.Image = My.Resources.Resources.FindHS
    Me.btnVisualizar.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btnVisualizar.Name = "btnVisualizar"
    Me.btnVisualizar.Size = New System.Drawing.Size(23, 22)
    Me.btnVisualizar.Text = "ToolStripButton1"
    Me.btnVisualizar.ToolTipText = "Visualizar Conteudo do Arquivo Selecionado"
    '
    'ToolStripSeparator3
    '
    Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
    Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
    '
    'btnRefresh
    '
    Me.btnRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.btnRefresh.Image = My.Resources.Resources.RefreshDocViewHS
    Me.btnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btnRefresh.Name = "btnRefresh"
    Me.btnRefresh.Size = New System.Drawing.Size(23, 22)
    Me.btnRefresh.Text = "ToolStripButton1"
    Me.btnRefresh.ToolTipText = "Refresh da Lista de Arquivos"
    '
    'ToolStripSeparator1
    '
    Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
    Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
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
    'txtPathCaixaEntrada
    '
    Me.txtPathCaixaEntrada.BackColor = System.Drawing.Color.White
    Me.txtPathCaixaEntrada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtPathCaixaEntrada.Location = New System.Drawing.Point(6, 45)
    Me.txtPathCaixaEntrada.Name = "txtPathCaixaEntrada"
    Me.txtPathCaixaEntrada.ReadOnly = True
    Me.txtPathCaixaEntrada.Size = New System.Drawing.Size(504, 20)
    Me.txtPathCaixaEntrada.TabIndex = 7
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(3, 29)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(96, 13)
    Me.Label1.TabIndex = 9
    Me.Label1.Text = "Pasta Selecionada"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'ListView1
    '
    Me.ListView1.Location = New System.Drawing.Point(6, 65)
    Me.ListView1.Name = "ListView1"
    Me.ListView1.Size = New System.Drawing.Size(540, 381)
    Me.ListView1.TabIndex = 11
    Me.ListView1.UseCompatibleStateImageBehavior = False
    '
    'chkAtivarFiltro
    '
    Me.chkAtivarFiltro.AutoSize = True
    Me.chkAtivarFiltro.Checked = True
    Me.chkAtivarFiltro.CheckState = System.Windows.Forms.CheckState.Checked
    Me.chkAtivarFiltro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.chkAtivarFiltro.Location = New System.Drawing.Point(29, 457)
    Me.chkAtivarFiltro.Name = "chkAtivarFiltro"
    Me.chkAtivarFiltro.Size = New System.Drawing.Size(434, 17)
    Me.chkAtivarFiltro.TabIndex = 12
    Me.chkAtivarFiltro.Text = "Ativar o Filtro para ler apenas arquivos que tem a extensão padrão da SEFAZ no no" & _
        "me"
    Me.chkAtivarFiltro.UseVisualStyleBackColor = True
    '
    'Label2
    '
    Me.Label2.BackColor = System.Drawing.Color.Gray
    Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.Location = New System.Drawing.Point(552, 38)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(540, 30)
    Me.Label2.TabIndex = 13
    Me.Label2.Text = "Arquivos Selecionados Para a Validação"
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'ListView2
    '
    Me.ListView2.Location = New System.Drawing.Point(552, 65)
    Me.ListView2.Name = "ListView2"
    Me.ListView2.Size = New System.Drawing.Size(540, 381)
    Me.ListView2.TabIndex = 14
    Me.ListView2.UseCompatibleStateImageBehavior = False
    '
    'btnLimpar
    '
    Me.btnLimpar.Location = New System.Drawing.Point(759, 452)
    Me.btnLimpar.Name = "btnLimpar"
    Me.btnLimpar.Size = New System.Drawing.Size(142, 24)
    Me.btnLimpar.TabIndex = 15
    Me.btnLimpar.Text = "Limpar Seleção"
    Me.btnLimpar.UseVisualStyleBackColor = True
    '
    'cmdPathCaixaEntrada
    '
    Me.cmdPathCaixaEntrada.Image = My.Resources.Resources.openHS
    Me.cmdPathCaixaEntrada.Location = New System.Drawing.Point(516, 42)
    Me.cmdPathCaixaEntrada.Name = "cmdPathCaixaEntrada"
    Me.cmdPathCaixaEntrada.Size = New System.Drawing.Size(30, 22)
    Me.cmdPathCaixaEntrada.TabIndex = 10
    Me.cmdPathCaixaEntrada.UseVisualStyleBackColor = True
    '
    'frmValida
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(1096, 481)
    Me.ControlBox = False
    Me.Controls.Add(Me.btnLimpar)
    Me.Controls.Add(Me.ListView2)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.chkAtivarFiltro)
    Me.Controls.Add(Me.ListView1)
    Me.Controls.Add(Me.cmdPathCaixaEntrada)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.txtPathCaixaEntrada)
    Me.Controls.Add(Me.ToolStrip1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmValida"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "(VALID) - Validação de Arquivos da ECF"
    Me.ToolStrip1.ResumeLayout(False)
    Me.ToolStrip1.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSair As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnValidar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents fbd As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents txtPathCaixaEntrada As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdPathCaixaEntrada As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents chkAtivarFiltro As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents btnLimpar As System.Windows.Forms.Button
    Friend WithEvents btnVisualizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
End Class

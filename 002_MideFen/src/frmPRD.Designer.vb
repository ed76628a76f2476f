<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPRD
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPRD))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.tooltrip = New System.Windows.Forms.ToolStrip()
        Me.btnRetornar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSair = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.txtProcurar = New System.Windows.Forms.ToolStripTextBox()
        Me.btnProcurar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnAtalhoCadastroProduto = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnAlteraNCMCadProduto = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tooltrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(0, 28)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(876, 377)
        Me.DataGridView1.TabIndex = 0
        '
        'tooltrip
        '
        Me.tooltrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnRetornar, Me.ToolStripSeparator2, Me.btnSair, Me.ToolStripSeparator3, Me.ToolStripLabel1, Me.txtProcurar, Me.btnProcurar, Me.ToolStripSeparator1, Me.btnAtalhoCadastroProduto, Me.ToolStripSeparator4, Me.btnAlteraNCMCadProduto, Me.ToolStripSeparator5})
        Me.tooltrip.Location = New System.Drawing.Point(0, 0)
        Me.tooltrip.Name = "tooltrip"
        Me.tooltrip.Size = New System.Drawing.Size(878, 25)
        Me.tooltrip.TabIndex = 1
        Me.tooltrip.Text = "ToolStrip1"
        '
        'btnRetornar
        '
        Me.btnRetornar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRetornar.Image = My.Resources.Resources.Edit_UndoHS
        Me.btnRetornar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRetornar.Name = "btnRetornar"
        Me.btnRetornar.Size = New System.Drawing.Size(23, 22)
        Me.btnRetornar.Text = "ToolStripButton2"
        Me.btnRetornar.ToolTipText = "Retornar Com Dados da Linha Selecionada"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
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
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(61, 22)
        Me.ToolStripLabel1.Text = "Descrição:"
        '
        'txtProcurar
        '
        Me.txtProcurar.Name = "txtProcurar"
        Me.txtProcurar.Size = New System.Drawing.Size(300, 25)
        '
        'btnProcurar
        '
        Me.btnProcurar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnProcurar.Image = My.Resources.Resources.FindHS
        Me.btnProcurar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnProcurar.Name = "btnProcurar"
        Me.btnProcurar.Size = New System.Drawing.Size(23, 22)
        Me.btnProcurar.Text = "ToolStripButton1"
        Me.btnProcurar.ToolTipText = "Pesquisar na Grid a Informação Digitada"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnAtalhoCadastroProduto
        '
        Me.btnAtalhoCadastroProduto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnAtalhoCadastroProduto.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnAtalhoCadastroProduto.Image = CType(resources.GetObject("btnAtalhoCadastroProduto.Image"), System.Drawing.Image)
        Me.btnAtalhoCadastroProduto.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAtalhoCadastroProduto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAtalhoCadastroProduto.Name = "btnAtalhoCadastroProduto"
        Me.btnAtalhoCadastroProduto.Size = New System.Drawing.Size(192, 22)
        Me.btnAtalhoCadastroProduto.Text = "Atalho Cadastramento de Produto"
        Me.btnAtalhoCadastroProduto.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'btnAlteraNCMCadProduto
        '
        Me.btnAlteraNCMCadProduto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnAlteraNCMCadProduto.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnAlteraNCMCadProduto.Image = CType(resources.GetObject("btnAlteraNCMCadProduto.Image"), System.Drawing.Image)
        Me.btnAlteraNCMCadProduto.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAlteraNCMCadProduto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAlteraNCMCadProduto.Name = "btnAlteraNCMCadProduto"
        Me.btnAlteraNCMCadProduto.Size = New System.Drawing.Size(208, 19)
        Me.btnAlteraNCMCadProduto.Text = "Aplicar NCM ao Produto no Cadastro"
        Me.btnAlteraNCMCadProduto.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'frmPRD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(878, 407)
        Me.Controls.Add(Me.tooltrip)
        Me.Controls.Add(Me.DataGridView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPRD"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "(99) - Pesquisar Tabelas"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tooltrip.ResumeLayout(False)
        Me.tooltrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents tooltrip As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSair As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnRetornar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtProcurar As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnProcurar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnAtalhoCadastroProduto As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnAlteraNCMCadProduto As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
End Class

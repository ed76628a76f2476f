<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RFDINV0001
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
        Me.btnSair = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnNovo = New System.Windows.Forms.ToolStripButton()
        Me.btnExcluir = New System.Windows.Forms.ToolStripButton()
        Me.btnSalvar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ts = New System.Windows.Forms.ToolStrip()
        Me.btnCancelar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dgvFamilia = New System.Windows.Forms.DataGridView()
        Me.dgvSetor = New System.Windows.Forms.DataGridView()
        Me.dgvDepartamento = New System.Windows.Forms.DataGridView()
        Me.panFamilia = New System.Windows.Forms.Panel()
        Me.txtDescricaoFamilia = New System.Windows.Forms.TextBox()
        Me.txtCodigoFamilia = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblFamilia = New System.Windows.Forms.Label()
        Me.panSetor = New System.Windows.Forms.Panel()
        Me.txtDescricaoSetor = New System.Windows.Forms.TextBox()
        Me.txtCodigoSetor = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblSetor = New System.Windows.Forms.Label()
        Me.panDepartamento = New System.Windows.Forms.Panel()
        Me.txtDescricaoDepartamento = New System.Windows.Forms.TextBox()
        Me.txtCodigoDepartamento = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblDepartamento = New System.Windows.Forms.Label()
        Me.btnDepartamento = New System.Windows.Forms.Button()
        Me.btnSetor = New System.Windows.Forms.Button()
        Me.btnFamilia = New System.Windows.Forms.Button()
        Me.btnGrupo = New System.Windows.Forms.Button()
        Me.btnSubGrupo = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgvSubGrupo = New System.Windows.Forms.DataGridView()
        Me.dgvGrupo = New System.Windows.Forms.DataGridView()
        Me.panSubGrupo = New System.Windows.Forms.Panel()
        Me.txtDescricaoSubGrupo = New System.Windows.Forms.TextBox()
        Me.txtCodigoSubGrupo = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblSubGrupo = New System.Windows.Forms.Label()
        Me.panGrupo = New System.Windows.Forms.Panel()
        Me.txtDescricaoGrupo = New System.Windows.Forms.TextBox()
        Me.txtCodigoGrupo = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblGrupo = New System.Windows.Forms.Label()
        Me.ts.SuspendLayout
        Me.GroupBox1.SuspendLayout
        CType(Me.dgvFamilia,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.dgvSetor,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.dgvDepartamento,System.ComponentModel.ISupportInitialize).BeginInit
        Me.panFamilia.SuspendLayout
        Me.panSetor.SuspendLayout
        Me.panDepartamento.SuspendLayout
        Me.GroupBox2.SuspendLayout
        CType(Me.dgvSubGrupo,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.dgvGrupo,System.ComponentModel.ISupportInitialize).BeginInit
        Me.panSubGrupo.SuspendLayout
        Me.panGrupo.SuspendLayout
        Me.SuspendLayout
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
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
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ts
        '
        Me.ts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSair, Me.ToolStripSeparator2, Me.btnNovo, Me.btnExcluir, Me.btnSalvar, Me.ToolStripSeparator1, Me.btnCancelar, Me.ToolStripSeparator3, Me.btnRefresh, Me.ToolStripSeparator4})
        Me.ts.Location = New System.Drawing.Point(0, 0)
        Me.ts.Name = "ts"
        Me.ts.Size = New System.Drawing.Size(1008, 25)
        Me.ts.TabIndex = 103
        Me.ts.Text = "ToolStrip1"
        '
        'btnCancelar
        '
        Me.btnCancelar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCancelar.Image = My.Resources.Resources.WarningHS
        Me.btnCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(23, 22)
        Me.btnCancelar.Text = "ToolStripButton1"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dgvFamilia)
        Me.GroupBox1.Controls.Add(Me.dgvSetor)
        Me.GroupBox1.Controls.Add(Me.dgvDepartamento)
        Me.GroupBox1.Controls.Add(Me.panFamilia)
        Me.GroupBox1.Controls.Add(Me.panSetor)
        Me.GroupBox1.Controls.Add(Me.panDepartamento)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 69)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(580, 401)
        Me.GroupBox1.TabIndex = 106
        Me.GroupBox1.TabStop = false
        Me.GroupBox1.Text = "Departamento, Setor e Família"
        '
        'dgvFamilia
        '
        Me.dgvFamilia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFamilia.Location = New System.Drawing.Point(393, 117)
        Me.dgvFamilia.Name = "dgvFamilia"
        Me.dgvFamilia.Size = New System.Drawing.Size(180, 275)
        Me.dgvFamilia.TabIndex = 113
        '
        'dgvSetor
        '
        Me.dgvSetor.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSetor.Location = New System.Drawing.Point(201, 117)
        Me.dgvSetor.Name = "dgvSetor"
        Me.dgvSetor.Size = New System.Drawing.Size(180, 275)
        Me.dgvSetor.TabIndex = 112
        '
        'dgvDepartamento
        '
        Me.dgvDepartamento.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDepartamento.Location = New System.Drawing.Point(9, 117)
        Me.dgvDepartamento.Name = "dgvDepartamento"
        Me.dgvDepartamento.Size = New System.Drawing.Size(180, 275)
        Me.dgvDepartamento.TabIndex = 104
        '
        'panFamilia
        '
        Me.panFamilia.Controls.Add(Me.txtDescricaoFamilia)
        Me.panFamilia.Controls.Add(Me.txtCodigoFamilia)
        Me.panFamilia.Controls.Add(Me.Label6)
        Me.panFamilia.Controls.Add(Me.Label5)
        Me.panFamilia.Controls.Add(Me.lblFamilia)
        Me.panFamilia.Location = New System.Drawing.Point(390, 25)
        Me.panFamilia.Name = "panFamilia"
        Me.panFamilia.Size = New System.Drawing.Size(186, 90)
        Me.panFamilia.TabIndex = 130
        '
        'txtDescricaoFamilia
        '
        Me.txtDescricaoFamilia.Location = New System.Drawing.Point(3, 66)
        Me.txtDescricaoFamilia.MaxLength = 50
        Me.txtDescricaoFamilia.Name = "txtDescricaoFamilia"
        Me.txtDescricaoFamilia.Size = New System.Drawing.Size(180, 20)
        Me.txtDescricaoFamilia.TabIndex = 1
        '
        'txtCodigoFamilia
        '
        Me.txtCodigoFamilia.Location = New System.Drawing.Point(3, 26)
        Me.txtCodigoFamilia.MaxLength = 3
        Me.txtCodigoFamilia.Name = "txtCodigoFamilia"
        Me.txtCodigoFamilia.Size = New System.Drawing.Size(35, 20)
        Me.txtCodigoFamilia.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.Location = New System.Drawing.Point(3, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 13)
        Me.Label6.TabIndex = 123
        Me.Label6.Text = "Código"
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Location = New System.Drawing.Point(3, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 13)
        Me.Label5.TabIndex = 124
        Me.Label5.Text = "Descrição"
        '
        'lblFamilia
        '
        Me.lblFamilia.AutoSize = True
        Me.lblFamilia.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblFamilia.ForeColor = System.Drawing.Color.Red
        Me.lblFamilia.Location = New System.Drawing.Point(44, 27)
        Me.lblFamilia.Name = "lblFamilia"
        Me.lblFamilia.Size = New System.Drawing.Size(0, 17)
        Me.lblFamilia.TabIndex = 127
        '
        'panSetor
        '
        Me.panSetor.Controls.Add(Me.txtDescricaoSetor)
        Me.panSetor.Controls.Add(Me.txtCodigoSetor)
        Me.panSetor.Controls.Add(Me.Label4)
        Me.panSetor.Controls.Add(Me.Label3)
        Me.panSetor.Controls.Add(Me.lblSetor)
        Me.panSetor.Location = New System.Drawing.Point(198, 25)
        Me.panSetor.Name = "panSetor"
        Me.panSetor.Size = New System.Drawing.Size(186, 90)
        Me.panSetor.TabIndex = 129
        '
        'txtDescricaoSetor
        '
        Me.txtDescricaoSetor.Location = New System.Drawing.Point(3, 66)
        Me.txtDescricaoSetor.MaxLength = 50
        Me.txtDescricaoSetor.Name = "txtDescricaoSetor"
        Me.txtDescricaoSetor.Size = New System.Drawing.Size(180, 20)
        Me.txtDescricaoSetor.TabIndex = 1
        '
        'txtCodigoSetor
        '
        Me.txtCodigoSetor.Location = New System.Drawing.Point(3, 26)
        Me.txtCodigoSetor.MaxLength = 3
        Me.txtCodigoSetor.Name = "txtCodigoSetor"
        Me.txtCodigoSetor.Size = New System.Drawing.Size(35, 20)
        Me.txtCodigoSetor.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Location = New System.Drawing.Point(3, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 121
        Me.Label4.Text = "Código"
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Location = New System.Drawing.Point(3, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 122
        Me.Label3.Text = "Descrição"
        '
        'lblSetor
        '
        Me.lblSetor.AutoSize = True
        Me.lblSetor.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblSetor.ForeColor = System.Drawing.Color.Red
        Me.lblSetor.Location = New System.Drawing.Point(44, 27)
        Me.lblSetor.Name = "lblSetor"
        Me.lblSetor.Size = New System.Drawing.Size(0, 17)
        Me.lblSetor.TabIndex = 126
        '
        'panDepartamento
        '
        Me.panDepartamento.Controls.Add(Me.txtDescricaoDepartamento)
        Me.panDepartamento.Controls.Add(Me.txtCodigoDepartamento)
        Me.panDepartamento.Controls.Add(Me.Label1)
        Me.panDepartamento.Controls.Add(Me.Label2)
        Me.panDepartamento.Controls.Add(Me.lblDepartamento)
        Me.panDepartamento.Location = New System.Drawing.Point(6, 25)
        Me.panDepartamento.Name = "panDepartamento"
        Me.panDepartamento.Size = New System.Drawing.Size(186, 90)
        Me.panDepartamento.TabIndex = 128
        '
        'txtDescricaoDepartamento
        '
        Me.txtDescricaoDepartamento.Location = New System.Drawing.Point(3, 66)
        Me.txtDescricaoDepartamento.MaxLength = 50
        Me.txtDescricaoDepartamento.Name = "txtDescricaoDepartamento"
        Me.txtDescricaoDepartamento.Size = New System.Drawing.Size(180, 20)
        Me.txtDescricaoDepartamento.TabIndex = 1
        '
        'txtCodigoDepartamento
        '
        Me.txtCodigoDepartamento.Location = New System.Drawing.Point(3, 29)
        Me.txtCodigoDepartamento.MaxLength = 3
        Me.txtCodigoDepartamento.Name = "txtCodigoDepartamento"
        Me.txtCodigoDepartamento.Size = New System.Drawing.Size(35, 20)
        Me.txtCodigoDepartamento.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 119
        Me.Label1.Text = "Código"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 120
        Me.Label2.Text = "Descrição"
        '
        'lblDepartamento
        '
        Me.lblDepartamento.AutoSize = True
        Me.lblDepartamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblDepartamento.ForeColor = System.Drawing.Color.Red
        Me.lblDepartamento.Location = New System.Drawing.Point(44, 27)
        Me.lblDepartamento.Name = "lblDepartamento"
        Me.lblDepartamento.Size = New System.Drawing.Size(0, 17)
        Me.lblDepartamento.TabIndex = 125
        '
        'btnDepartamento
        '
        Me.btnDepartamento.Location = New System.Drawing.Point(18, 40)
        Me.btnDepartamento.Name = "btnDepartamento"
        Me.btnDepartamento.Size = New System.Drawing.Size(135, 23)
        Me.btnDepartamento.TabIndex = 107
        Me.btnDepartamento.TabStop = false
        Me.btnDepartamento.Text = "Editar Departamento"
        Me.btnDepartamento.UseVisualStyleBackColor = true
        '
        'btnSetor
        '
        Me.btnSetor.Location = New System.Drawing.Point(204, 40)
        Me.btnSetor.Name = "btnSetor"
        Me.btnSetor.Size = New System.Drawing.Size(135, 23)
        Me.btnSetor.TabIndex = 108
        Me.btnSetor.TabStop = false
        Me.btnSetor.Text = "Editar Setor"
        Me.btnSetor.UseVisualStyleBackColor = true
        '
        'btnFamilia
        '
        Me.btnFamilia.Location = New System.Drawing.Point(390, 40)
        Me.btnFamilia.Name = "btnFamilia"
        Me.btnFamilia.Size = New System.Drawing.Size(135, 23)
        Me.btnFamilia.TabIndex = 109
        Me.btnFamilia.TabStop = false
        Me.btnFamilia.Text = "Editar Família"
        Me.btnFamilia.UseVisualStyleBackColor = true
        '
        'btnGrupo
        '
        Me.btnGrupo.Location = New System.Drawing.Point(613, 40)
        Me.btnGrupo.Name = "btnGrupo"
        Me.btnGrupo.Size = New System.Drawing.Size(135, 23)
        Me.btnGrupo.TabIndex = 110
        Me.btnGrupo.TabStop = false
        Me.btnGrupo.Text = "Editar Grupo"
        Me.btnGrupo.UseVisualStyleBackColor = true
        '
        'btnSubGrupo
        '
        Me.btnSubGrupo.Location = New System.Drawing.Point(799, 40)
        Me.btnSubGrupo.Name = "btnSubGrupo"
        Me.btnSubGrupo.Size = New System.Drawing.Size(135, 23)
        Me.btnSubGrupo.TabIndex = 111
        Me.btnSubGrupo.TabStop = false
        Me.btnSubGrupo.Text = "Editar SubGrupo"
        Me.btnSubGrupo.UseVisualStyleBackColor = true
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dgvSubGrupo)
        Me.GroupBox2.Controls.Add(Me.dgvGrupo)
        Me.GroupBox2.Controls.Add(Me.panSubGrupo)
        Me.GroupBox2.Controls.Add(Me.panGrupo)
        Me.GroupBox2.Location = New System.Drawing.Point(607, 69)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(389, 401)
        Me.GroupBox2.TabIndex = 112
        Me.GroupBox2.TabStop = false
        Me.GroupBox2.Text = "Grupo e SubGrupo"
        '
        'dgvSubGrupo
        '
        Me.dgvSubGrupo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSubGrupo.Location = New System.Drawing.Point(198, 117)
        Me.dgvSubGrupo.Name = "dgvSubGrupo"
        Me.dgvSubGrupo.Size = New System.Drawing.Size(180, 275)
        Me.dgvSubGrupo.TabIndex = 112
        '
        'dgvGrupo
        '
        Me.dgvGrupo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGrupo.Location = New System.Drawing.Point(9, 117)
        Me.dgvGrupo.Name = "dgvGrupo"
        Me.dgvGrupo.Size = New System.Drawing.Size(180, 275)
        Me.dgvGrupo.TabIndex = 104
        '
        'panSubGrupo
        '
        Me.panSubGrupo.Controls.Add(Me.txtDescricaoSubGrupo)
        Me.panSubGrupo.Controls.Add(Me.txtCodigoSubGrupo)
        Me.panSubGrupo.Controls.Add(Me.Label10)
        Me.panSubGrupo.Controls.Add(Me.Label9)
        Me.panSubGrupo.Controls.Add(Me.lblSubGrupo)
        Me.panSubGrupo.Location = New System.Drawing.Point(195, 25)
        Me.panSubGrupo.Name = "panSubGrupo"
        Me.panSubGrupo.Size = New System.Drawing.Size(186, 90)
        Me.panSubGrupo.TabIndex = 132
        '
        'txtDescricaoSubGrupo
        '
        Me.txtDescricaoSubGrupo.Location = New System.Drawing.Point(3, 66)
        Me.txtDescricaoSubGrupo.MaxLength = 50
        Me.txtDescricaoSubGrupo.Name = "txtDescricaoSubGrupo"
        Me.txtDescricaoSubGrupo.Size = New System.Drawing.Size(180, 20)
        Me.txtDescricaoSubGrupo.TabIndex = 1
        '
        'txtCodigoSubGrupo
        '
        Me.txtCodigoSubGrupo.Location = New System.Drawing.Point(3, 27)
        Me.txtCodigoSubGrupo.MaxLength = 3
        Me.txtCodigoSubGrupo.Name = "txtCodigoSubGrupo"
        Me.txtCodigoSubGrupo.Size = New System.Drawing.Size(35, 20)
        Me.txtCodigoSubGrupo.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(140, 13)
        Me.Label10.TabIndex = 127
        Me.Label10.Text = "Código ( Grupo | SubGrupo )"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(55, 13)
        Me.Label9.TabIndex = 128
        Me.Label9.Text = "Descrição"
        '
        'lblSubGrupo
        '
        Me.lblSubGrupo.AutoSize = True
        Me.lblSubGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblSubGrupo.ForeColor = System.Drawing.Color.Red
        Me.lblSubGrupo.Location = New System.Drawing.Point(44, 27)
        Me.lblSubGrupo.Name = "lblSubGrupo"
        Me.lblSubGrupo.Size = New System.Drawing.Size(0, 17)
        Me.lblSubGrupo.TabIndex = 130
        '
        'panGrupo
        '
        Me.panGrupo.Controls.Add(Me.txtDescricaoGrupo)
        Me.panGrupo.Controls.Add(Me.txtCodigoGrupo)
        Me.panGrupo.Controls.Add(Me.Label8)
        Me.panGrupo.Controls.Add(Me.Label7)
        Me.panGrupo.Controls.Add(Me.lblGrupo)
        Me.panGrupo.Location = New System.Drawing.Point(6, 25)
        Me.panGrupo.Name = "panGrupo"
        Me.panGrupo.Size = New System.Drawing.Size(186, 90)
        Me.panGrupo.TabIndex = 131
        '
        'txtDescricaoGrupo
        '
        Me.txtDescricaoGrupo.Location = New System.Drawing.Point(3, 66)
        Me.txtDescricaoGrupo.MaxLength = 50
        Me.txtDescricaoGrupo.Name = "txtDescricaoGrupo"
        Me.txtDescricaoGrupo.Size = New System.Drawing.Size(180, 20)
        Me.txtDescricaoGrupo.TabIndex = 1
        '
        'txtCodigoGrupo
        '
        Me.txtCodigoGrupo.Location = New System.Drawing.Point(3, 26)
        Me.txtCodigoGrupo.MaxLength = 3
        Me.txtCodigoGrupo.Name = "txtCodigoGrupo"
        Me.txtCodigoGrupo.Size = New System.Drawing.Size(35, 20)
        Me.txtCodigoGrupo.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 13)
        Me.Label8.TabIndex = 125
        Me.Label8.Text = "Código"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 13)
        Me.Label7.TabIndex = 126
        Me.Label7.Text = "Descrição"
        '
        'lblGrupo
        '
        Me.lblGrupo.AutoSize = True
        Me.lblGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblGrupo.ForeColor = System.Drawing.Color.Red
        Me.lblGrupo.Location = New System.Drawing.Point(44, 27)
        Me.lblGrupo.Name = "lblGrupo"
        Me.lblGrupo.Size = New System.Drawing.Size(0, 17)
        Me.lblGrupo.TabIndex = 129
        '
        'RFDINV0001
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 482)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnSubGrupo)
        Me.Controls.Add(Me.btnGrupo)
        Me.Controls.Add(Me.btnFamilia)
        Me.Controls.Add(Me.btnSetor)
        Me.Controls.Add(Me.btnDepartamento)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ts)
        Me.Name = "RFDINV0001"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cadastros Básicos"
        Me.ts.ResumeLayout(false)
        Me.ts.PerformLayout
        Me.GroupBox1.ResumeLayout(false)
        CType(Me.dgvFamilia,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.dgvSetor,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.dgvDepartamento,System.ComponentModel.ISupportInitialize).EndInit
        Me.panFamilia.ResumeLayout(false)
        Me.panFamilia.PerformLayout
        Me.panSetor.ResumeLayout(false)
        Me.panSetor.PerformLayout
        Me.panDepartamento.ResumeLayout(false)
        Me.panDepartamento.PerformLayout
        Me.GroupBox2.ResumeLayout(false)
        CType(Me.dgvSubGrupo,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.dgvGrupo,System.ComponentModel.ISupportInitialize).EndInit
        Me.panSubGrupo.ResumeLayout(false)
        Me.panSubGrupo.PerformLayout
        Me.panGrupo.ResumeLayout(false)
        Me.panGrupo.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents btnSair As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnNovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnExcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ts As System.Windows.Forms.ToolStrip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvDepartamento As System.Windows.Forms.DataGridView
    Friend WithEvents btnDepartamento As System.Windows.Forms.Button
    Friend WithEvents btnSetor As System.Windows.Forms.Button
    Friend WithEvents btnFamilia As System.Windows.Forms.Button
    Friend WithEvents btnGrupo As System.Windows.Forms.Button
    Friend WithEvents btnSubGrupo As System.Windows.Forms.Button
    Friend WithEvents dgvSetor As System.Windows.Forms.DataGridView
    Friend WithEvents dgvFamilia As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvGrupo As System.Windows.Forms.DataGridView
    Friend WithEvents dgvSubGrupo As System.Windows.Forms.DataGridView
    Friend WithEvents txtDescricaoDepartamento As System.Windows.Forms.TextBox
    Friend WithEvents txtDescricaoFamilia As System.Windows.Forms.TextBox
    Friend WithEvents txtDescricaoSetor As System.Windows.Forms.TextBox
    Friend WithEvents txtDescricaoSubGrupo As System.Windows.Forms.TextBox
    Friend WithEvents txtDescricaoGrupo As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigoFamilia As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigoSetor As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigoDepartamento As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigoSubGrupo As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigoGrupo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblFamilia As System.Windows.Forms.Label
    Friend WithEvents lblSetor As System.Windows.Forms.Label
    Friend WithEvents lblDepartamento As System.Windows.Forms.Label
    Friend WithEvents lblSubGrupo As System.Windows.Forms.Label
    Friend WithEvents lblGrupo As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents panDepartamento As System.Windows.Forms.Panel
    Friend WithEvents panFamilia As System.Windows.Forms.Panel
    Friend WithEvents panSetor As System.Windows.Forms.Panel
    Friend WithEvents panGrupo As System.Windows.Forms.Panel
    Friend WithEvents panSubGrupo As System.Windows.Forms.Panel
End Class

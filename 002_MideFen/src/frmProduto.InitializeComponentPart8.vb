Partial Public Class frmProduto
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart8()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProduto))
        Me.btnNovoProdutoEmitente.Size = New System.Drawing.Size(27, 27)
        Me.btnNovoProdutoEmitente.TabIndex = 131
        Me.btnNovoProdutoEmitente.UseVisualStyleBackColor = True
        '
        'tabInventario
        '
        Me.tabInventario.Controls.Add(Me.GroupBox31)
        Me.tabInventario.Controls.Add(Me.GroupBox25)
        Me.tabInventario.Location = New System.Drawing.Point(4, 22)
        Me.tabInventario.Name = "tabInventario"
        Me.tabInventario.Padding = New System.Windows.Forms.Padding(3)
        Me.tabInventario.Size = New System.Drawing.Size(876, 561)
        Me.tabInventario.TabIndex = 5
        Me.tabInventario.Text = "Inventário"
        Me.tabInventario.UseVisualStyleBackColor = True
        '
        'GroupBox31
        '
        Me.GroupBox31.Controls.Add(Me.GroupBox5)
        Me.GroupBox31.Controls.Add(Me.GroupBox30)
        Me.GroupBox31.Controls.Add(Me.btnManutencaoTabelasInventarioLnk)
        Me.GroupBox31.Controls.Add(Me.GroupBox29)
        Me.GroupBox31.Controls.Add(Me.GroupBox27)
        Me.GroupBox31.Controls.Add(Me.GroupBox28)
        Me.GroupBox31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox31.Location = New System.Drawing.Point(6, 66)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(862, 385)
        Me.GroupBox31.TabIndex = 138
        Me.GroupBox31.TabStop = False
        Me.GroupBox31.Text = "Tabelas do Inventário"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cmbDepartamento)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(6, 66)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(602, 50)
        Me.GroupBox5.TabIndex = 137
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Departamento"
        '
        'cmbDepartamento
        '
        Me.cmbDepartamento.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbDepartamento.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbDepartamento.DropDownHeight = 50
        Me.cmbDepartamento.DropDownWidth = 590
        Me.cmbDepartamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDepartamento.FormattingEnabled = True
        Me.cmbDepartamento.IntegralHeight = False
        Me.cmbDepartamento.Location = New System.Drawing.Point(6, 19)
        Me.cmbDepartamento.Name = "cmbDepartamento"
        Me.cmbDepartamento.Size = New System.Drawing.Size(590, 21)
        Me.cmbDepartamento.TabIndex = 92
        '
        'GroupBox30
        '
        Me.GroupBox30.Controls.Add(Me.cmbFamilia)
        Me.GroupBox30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox30.Location = New System.Drawing.Point(6, 290)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(602, 50)
        Me.GroupBox30.TabIndex = 142
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "Família"
        '
        'cmbFamilia
        '
        Me.cmbFamilia.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbFamilia.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbFamilia.DropDownHeight = 50
        Me.cmbFamilia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFamilia.FormattingEnabled = True
        Me.cmbFamilia.IntegralHeight = False
        Me.cmbFamilia.Location = New System.Drawing.Point(6, 19)
        Me.cmbFamilia.Name = "cmbFamilia"
        Me.cmbFamilia.Size = New System.Drawing.Size(590, 21)
        Me.cmbFamilia.TabIndex = 92
        '
        'btnManutencaoTabelasInventarioLnk
        '
        Me.btnManutencaoTabelasInventarioLnk.Location = New System.Drawing.Point(298, 19)
        Me.btnManutencaoTabelasInventarioLnk.Name = "btnManutencaoTabelasInventarioLnk"
        Me.btnManutencaoTabelasInventarioLnk.Size = New System.Drawing.Size(310, 23)
        Me.btnManutencaoTabelasInventarioLnk.TabIndex = 143
        Me.btnManutencaoTabelasInventarioLnk.Text = "Manutenção das Tabelas Classificação Inventário"
        Me.btnManutencaoTabelasInventarioLnk.UseVisualStyleBackColor = True
        '
        'GroupBox29
        '
        Me.GroupBox29.Controls.Add(Me.cmbSubGrupo)
        Me.GroupBox29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox29.Location = New System.Drawing.Point(6, 234)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(602, 50)
        Me.GroupBox29.TabIndex = 141
        Me.GroupBox29.TabStop = False
        Me.GroupBox29.Text = "SubGrupo"
        '
        'cmbSubGrupo
        '
        Me.cmbSubGrupo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbSubGrupo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbSubGrupo.DropDownHeight = 50
        Me.cmbSubGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSubGrupo.FormattingEnabled = True
        Me.cmbSubGrupo.IntegralHeight = False
        Me.cmbSubGrupo.Location = New System.Drawing.Point(6, 19)
        Me.cmbSubGrupo.Name = "cmbSubGrupo"
        Me.cmbSubGrupo.Size = New System.Drawing.Size(590, 21)
        Me.cmbSubGrupo.TabIndex = 92
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.cmbSetor)
        Me.GroupBox27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox27.Location = New System.Drawing.Point(6, 122)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(602, 50)
        Me.GroupBox27.TabIndex = 139
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "Setor"
        '
        'cmbSetor
        '
        Me.cmbSetor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbSetor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbSetor.DropDownHeight = 50
        Me.cmbSetor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSetor.FormattingEnabled = True
        Me.cmbSetor.IntegralHeight = False
        Me.cmbSetor.Location = New System.Drawing.Point(6, 19)
        Me.cmbSetor.Name = "cmbSetor"
        Me.cmbSetor.Size = New System.Drawing.Size(590, 21)
        Me.cmbSetor.TabIndex = 92
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.cmbGrupo)
        Me.GroupBox28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox28.Location = New System.Drawing.Point(6, 178)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(602, 50)
        Me.GroupBox28.TabIndex = 140
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "Grupo"
        '
        'cmbGrupo
        '
        Me.cmbGrupo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbGrupo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbGrupo.DropDownHeight = 50
        Me.cmbGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbGrupo.FormattingEnabled = True
        Me.cmbGrupo.IntegralHeight = False
        Me.cmbGrupo.Location = New System.Drawing.Point(6, 19)
        Me.cmbGrupo.Name = "cmbGrupo"
        Me.cmbGrupo.Size = New System.Drawing.Size(590, 21)
        Me.cmbGrupo.TabIndex = 92
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.cbFlagGenerico)
        Me.GroupBox25.Controls.Add(Me.cbFlagControlaEstoque)
        Me.GroupBox25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox25.Location = New System.Drawing.Point(6, 10)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(862, 50)
        Me.GroupBox25.TabIndex = 138
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "Flags"
        '
        'cbFlagGenerico
        '
        Me.cbFlagGenerico.AutoSize = True
        Me.cbFlagGenerico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFlagGenerico.Location = New System.Drawing.Point(166, 21)
        Me.cbFlagGenerico.Name = "cbFlagGenerico"
        Me.cbFlagGenerico.Size = New System.Drawing.Size(172, 17)
        Me.cbFlagGenerico.TabIndex = 135
        Me.cbFlagGenerico.Text = "Genérico (invisivel - caducado)"
        Me.cbFlagGenerico.UseVisualStyleBackColor = True
        Me.cbFlagGenerico.Visible = False
        '
        'cbFlagControlaEstoque
        '
        Me.cbFlagControlaEstoque.AutoSize = True
        Me.cbFlagControlaEstoque.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFlagControlaEstoque.Location = New System.Drawing.Point(18, 21)
        Me.cbFlagControlaEstoque.Name = "cbFlagControlaEstoque"
        Me.cbFlagControlaEstoque.Size = New System.Drawing.Size(107, 17)
        Me.cbFlagControlaEstoque.TabIndex = 136
        Me.cbFlagControlaEstoque.Text = "Controla Estoque"
        Me.cbFlagControlaEstoque.UseVisualStyleBackColor = True
        '
        'r0205
        '
        Me.r0205.Controls.Add(Me.Label275)
        Me.r0205.Controls.Add(Me.btnExcel205)
        Me.r0205.Controls.Add(Me.btn0205)
        Me.r0205.Controls.Add(Me.btnR0205)
        Me.r0205.Controls.Add(Me.dtg0205)
        Me.r0205.Location = New System.Drawing.Point(4, 22)
        Me.r0205.Name = "r0205"
        Me.r0205.Padding = New System.Windows.Forms.Padding(3)
        Me.r0205.Size = New System.Drawing.Size(876, 561)
        Me.r0205.TabIndex = 6
        Me.r0205.Text = "Alteração do Item"
        Me.r0205.UseVisualStyleBackColor = True
        '
        'Label275
        '
        Me.Label275.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label275.Location = New System.Drawing.Point(6, 331)
        Me.Label275.Name = "Label275"
        Me.Label275.Size = New System.Drawing.Size(862, 70)
        Me.Label275.TabIndex = 135
        Me.Label275.Text = resources.GetString("Label275.Text")
        '
        'btnExcel205
        '
        Me.btnExcel205.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnExcel205.Image = My.Resources.Resources.excel
        Me.btnExcel205.Location = New System.Drawing.Point(42, 6)
        Me.btnExcel205.Name = "btnExcel205"
        Me.btnExcel205.Size = New System.Drawing.Size(27, 27)
        Me.btnExcel205.TabIndex = 1
        Me.btnExcel205.UseVisualStyleBackColor = True
        '
        'btn0205
        '
        Me.btn0205.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn0205.Image = My.Resources.Resources.DeleteHS
        Me.btn0205.Location = New System.Drawing.Point(9, 6)
        Me.btn0205.Name = "btn0205"
        Me.btn0205.Size = New System.Drawing.Size(27, 27)
        Me.btn0205.TabIndex = 0
        Me.btn0205.UseVisualStyleBackColor = True
        '
        'btnR0205
        '
        Me.btnR0205.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnR0205.Image = My.Resources.Resources.NewDocumentHS
        Me.btnR0205.Location = New System.Drawing.Point(75, 6)
        Me.btnR0205.Name = "btnR0205"
        Me.btnR0205.Size = New System.Drawing.Size(27, 27)
        Me.btnR0205.TabIndex = 2
        Me.btnR0205.UseVisualStyleBackColor = True
        Me.btnR0205.Visible = False
        '
        'dtg0205
        '
        Me.dtg0205.AllowUserToAddRows = False
        Me.dtg0205.AllowUserToDeleteRows = False
        Me.dtg0205.AllowUserToOrderColumns = True
        Me.dtg0205.AllowUserToResizeColumns = False
        Me.dtg0205.AllowUserToResizeRows = False
        Me.dtg0205.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtg0205.ContextMenuStrip = Me.mnuPopup
        Me.dtg0205.Location = New System.Drawing.Point(6, 39)
        Me.dtg0205.Name = "dtg0205"
        Me.dtg0205.Size = New System.Drawing.Size(864, 279)
        Me.dtg0205.TabIndex = 96
        '
        'tabProdutosAtomicos
        '
        Me.tabProdutosAtomicos.Controls.Add(Me.Label273)
        Me.tabProdutosAtomicos.Controls.Add(Me.btnExcluirProdutoAtomico)
        Me.tabProdutosAtomicos.Controls.Add(Me.btnIncluirProdutosAtomicos)
        Me.tabProdutosAtomicos.Controls.Add(Me.dtgProdutosAtomicos)
        Me.tabProdutosAtomicos.Location = New System.Drawing.Point(4, 22)
        Me.tabProdutosAtomicos.Name = "tabProdutosAtomicos"
        Me.tabProdutosAtomicos.Padding = New System.Windows.Forms.Padding(3)
        Me.tabProdutosAtomicos.Size = New System.Drawing.Size(876, 561)
        Me.tabProdutosAtomicos.TabIndex = 7
        Me.tabProdutosAtomicos.Text = "Produtos Atômicos"
        Me.tabProdutosAtomicos.UseVisualStyleBackColor = True
        '
        'Label273
        '
        Me.Label273.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label273.Location = New System.Drawing.Point(3, 330)
        Me.Label273.Name = "Label273"
        Me.Label273.Size = New System.Drawing.Size(865, 138)
        Me.Label273.TabIndex = 136
        Me.Label273.Text = resources.GetString("Label273.Text")
        '
        'btnExcluirProdutoAtomico
        '
        Me.btnExcluirProdutoAtomico.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnExcluirProdutoAtomico.Image = My.Resources.Resources.DeleteHS
        Me.btnExcluirProdutoAtomico.Location = New System.Drawing.Point(9, 5)
        Me.btnExcluirProdutoAtomico.Name = "btnExcluirProdutoAtomico"
        Me.btnExcluirProdutoAtomico.Size = New System.Drawing.Size(27, 27)
        Me.btnExcluirProdutoAtomico.TabIndex = 0
        Me.btnExcluirProdutoAtomico.UseVisualStyleBackColor = True
        '
        'btnIncluirProdutosAtomicos
        '
        Me.btnIncluirProdutosAtomicos.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnIncluirProdutosAtomicos.Image = My.Resources.Resources.NewDocumentHS
        Me.btnIncluirProdutosAtomicos.Location = New System.Drawing.Point(40, 5)
        Me.btnIncluirProdutosAtomicos.Name = "btnIncluirProdutosAtomicos"
        Me.btnIncluirProdutosAtomicos.Size = New System.Drawing.Size(27, 27)
        Me.btnIncluirProdutosAtomicos.TabIndex = 2
        Me.btnIncluirProdutosAtomicos.UseVisualStyleBackColor = True
        '
        'dtgProdutosAtomicos
        '
        Me.dtgProdutosAtomicos.AllowUserToAddRows = False
        Me.dtgProdutosAtomicos.AllowUserToDeleteRows = False
        Me.dtgProdutosAtomicos.AllowUserToOrderColumns = True
        Me.dtgProdutosAtomicos.AllowUserToResizeColumns = False
        Me.dtgProdutosAtomicos.AllowUserToResizeRows = False
        Me.dtgProdutosAtomicos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgProdutosAtomicos.Location = New System.Drawing.Point(6, 38)
        Me.dtgProdutosAtomicos.Name = "dtgProdutosAtomicos"
        Me.dtgProdutosAtomicos.Size = New System.Drawing.Size(693, 279)
        Me.dtgProdutosAtomicos.TabIndex = 134
        '
        'chkIgnorarDivergICMS
        '
        Me.chkIgnorarDivergICMS.AutoSize = True
        Me.chkIgnorarDivergICMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIgnorarDivergICMS.Location = New System.Drawing.Point(16, 48)
        Me.chkIgnorarDivergICMS.Name = "chkIgnorarDivergICMS"
        Me.chkIgnorarDivergICMS.Size = New System.Drawing.Size(507, 17)
        Me.chkIgnorarDivergICMS.TabIndex = 134
        Me.chkIgnorarDivergICMS.Text = "Importar nas Entradas no SPED Recalculando Base e Valor do ICMS pelo ICMS Op.Int S" & _
            "em Redução"
        Me.chkIgnorarDivergICMS.UseVisualStyleBackColor = True
        '
        'chkFormulacaoDireta
        '
        Me.chkFormulacaoDireta.AutoSize = True
        Me.chkFormulacaoDireta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFormulacaoDireta.Location = New System.Drawing.Point(16, 29)
        Me.chkFormulacaoDireta.Name = "chkFormulacaoDireta"
        Me.chkFormulacaoDireta.Size = New System.Drawing.Size(318, 17)
        Me.chkFormulacaoDireta.TabIndex = 96
        Me.chkFormulacaoDireta.Text = "É Formulação Direta (descontinuado só para manter o codigo)"
        Me.chkFormulacaoDireta.UseVisualStyleBackColor = True
        '
        'GroupBox32
        '
        Me.GroupBox32.Controls.Add(Me.DataGridView4)
        Me.GroupBox32.Controls.Add(Me.chkFormulacaoDireta)
        Me.GroupBox32.Controls.Add(Me.chkIgnorarDivergICMS)
        Me.GroupBox32.Location = New System.Drawing.Point(28, 175)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(340, 79)
        Me.GroupBox32.TabIndex = 46
        Me.GroupBox32.TabStop = False
        Me.GroupBox32.Text = "Invisiveis"
        Me.GroupBox32.Visible = False
        '
        'DataGridView4
        '
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView4.Location = New System.Drawing.Point(11, 90)
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.Size = New System.Drawing.Size(313, 69)
        Me.DataGridView4.TabIndex = 135
        '
        'GroupBox33
        '
        Me.GroupBox33.Controls.Add(Me.Button1)
        Me.GroupBox33.Controls.Add(Me.ComboBox1)
        Me.GroupBox33.Controls.Add(Me.MaskedTextBox1)
        Me.GroupBox33.Controls.Add(Me.Label76)
        Me.GroupBox33.Controls.Add(Me.Label77)
        Me.GroupBox33.Controls.Add(Me.Label78)
        Me.GroupBox33.Controls.Add(Me.TextBox1)
        Me.GroupBox33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox33.Location = New System.Drawing.Point(9, 451)
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Size = New System.Drawing.Size(287, 61)
        Me.GroupBox33.TabIndex = 104
        Me.GroupBox33.TabStop = False
        Me.GroupBox33.Text = "Vigência:"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Image = My.Resources.Resources.DeleteHS
        Me.Button1.Location = New System.Drawing.Point(259, 13)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(25, 21)
        Me.Button1.TabIndex = 131
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(52, 12)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(93, 21)
        Me.ComboBox1.TabIndex = 100
        '
        'MaskedTextBox1
        '
        Me.MaskedTextBox1.Location = New System.Drawing.Point(183, 13)
        Me.MaskedTextBox1.Mask = "00/00/0000"
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.Size = New System.Drawing.Size(70, 20)
        Me.MaskedTextBox1.TabIndex = 101
        Me.MaskedTextBox1.ValidatingType = GetType(Date)
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.Location = New System.Drawing.Point(16, 16)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(35, 13)
        Me.Label76.TabIndex = 84
        Me.Label76.Text = "Inicio:"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.Location = New System.Drawing.Point(16, 39)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(148, 13)
        Me.Label77.TabIndex = 95
        Me.Label77.Text = "Unidade PIS/COFINS em R$:"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.Location = New System.Drawing.Point(145, 16)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(32, 13)
        Me.Label78.TabIndex = 81
        Me.Label78.Text = "Final:"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(169, 36)
        Me.TextBox1.MaxLength = 0
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(82, 20)
        Me.TextBox1.TabIndex = 94
        Me.TextBox1.Text = "AAAAAA"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox34
        '
        Me.GroupBox34.Controls.Add(Me.Label79)
        Me.GroupBox34.Controls.Add(Me.TextBox2)
        Me.GroupBox34.Controls.Add(Me.Label80)
        Me.GroupBox34.Controls.Add(Me.TextBox3)
        Me.GroupBox34.Controls.Add(Me.TextBox4)
        Me.GroupBox34.Controls.Add(Me.Label81)
        Me.GroupBox34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox34.Location = New System.Drawing.Point(302, 451)
        Me.GroupBox34.Name = "GroupBox34"
        Me.GroupBox34.Size = New System.Drawing.Size(317, 61)
        Me.GroupBox34.TabIndex = 103
        Me.GroupBox34.TabStop = False
        Me.GroupBox34.Text = "ICM Pauta"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.Location = New System.Drawing.Point(170, 16)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(34, 13)
        Me.Label79.TabIndex = 101
        Me.Label79.Text = "Valor:"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(210, 13)
        Me.TextBox2.MaxLength = 0
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(100, 20)
        Me.TextBox2.TabIndex = 100
        Me.TextBox2.Text = "99,99"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.Location = New System.Drawing.Point(37, 16)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(50, 13)
        Me.Label80.TabIndex = 99
        Me.Label80.Text = "Alíquota:"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox3
        '
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(93, 13)
        Me.TextBox3.MaxLength = 0
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(50, 20)
        Me.TextBox3.TabIndex = 98
        Me.TextBox3.Text = "99,99"
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox4
        '
        Me.TextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(93, 36)
        Me.TextBox4.MaxLength = 30
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(220, 20)
        Me.TextBox4.TabIndex = 97
        Me.TextBox4.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCZ"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.Location = New System.Drawing.Point(3, 39)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(84, 13)
        Me.Label81.TabIndex = 96
        Me.Label81.Text = "Lei Pauta ICMS:"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox35
        '
        Me.GroupBox35.Controls.Add(Me.TextBox5)
        Me.GroupBox35.Controls.Add(Me.Label82)
        Me.GroupBox35.Controls.Add(Me.ComboBox2)
        Me.GroupBox35.Controls.Add(Me.Label83)
        Me.GroupBox35.Controls.Add(Me.Label84)
        Me.GroupBox35.Controls.Add(Me.TextBox6)
        Me.GroupBox35.Controls.Add(Me.ComboBox3)
        Me.GroupBox35.Controls.Add(Me.Label85)
        Me.GroupBox35.Controls.Add(Me.GroupBox36)
        Me.GroupBox35.Controls.Add(Me.TextBox10)
        Me.GroupBox35.Controls.Add(Me.Label89)
        Me.GroupBox35.Controls.Add(Me.GroupBox37)
        Me.GroupBox35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox35.Location = New System.Drawing.Point(5, 275)
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.Size = New System.Drawing.Size(610, 177)
        Me.GroupBox35.TabIndex = 102
        Me.GroupBox35.TabStop = False
        Me.GroupBox35.Text = "Dados do COFINS"
        '
        'TextBox5
        '
        Me.TextBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.Location = New System.Drawing.Point(365, 148)
        Me.TextBox5.MaxLength = 0
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(38, 20)
        Me.TextBox5.TabIndex = 107
        Me.TextBox5.Text = "999"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.Location = New System.Drawing.Point(11, 151)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(353, 13)
        Me.Label82.TabIndex = 106
        Me.Label82.Text = "Cod. Nat. Rec. Ind. Isentas, Não Alcançadas pela Incidência (aliq. zero) :"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(157, 33)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(442, 21)
        Me.ComboBox2.TabIndex = 105
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.Location = New System.Drawing.Point(8, 33)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(137, 13)
        Me.Label83.TabIndex = 104
        Me.Label83.Text = "Situação Tributária (Saída):"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.Location = New System.Drawing.Point(8, 16)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(145, 13)
        Me.Label84.TabIndex = 103
        Me.Label84.Text = "Situação Tributária (Entrada):"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox6
        '
        Me.TextBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox6.Location = New System.Drawing.Point(339, 126)
        Me.TextBox6.MaxLength = 0
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(38, 20)
        Me.TextBox6.TabIndex = 101
        Me.TextBox6.Text = "999"
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(157, 13)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(442, 21)
        Me.ComboBox3.TabIndex = 2
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.Location = New System.Drawing.Point(11, 129)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(332, 13)
        Me.Label85.TabIndex = 100
        Me.Label85.Text = "Cod. Nat. Rec. Isentas, Não Alcançadas pela Incidência (aliq. zero) :"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox36
        '
        Me.GroupBox36.Controls.Add(Me.Label86)
        Me.GroupBox36.Controls.Add(Me.Label87)
        Me.GroupBox36.Controls.Add(Me.Label88)
        Me.GroupBox36.Controls.Add(Me.TextBox7)
        Me.GroupBox36.Controls.Add(Me.TextBox8)
        Me.GroupBox36.Controls.Add(Me.TextBox9)
        Me.GroupBox36.Location = New System.Drawing.Point(339, 60)
        Me.GroupBox36.Name = "GroupBox36"
        Me.GroupBox36.Size = New System.Drawing.Size(191, 65)
        Me.GroupBox36.TabIndex = 96
        Me.GroupBox36.TabStop = False
        Me.GroupBox36.Text = "Regime Cumulativo"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.Location = New System.Drawing.Point(60, 21)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(34, 13)
        Me.Label86.TabIndex = 96
        Me.Label86.Text = "Valor:"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.Location = New System.Drawing.Point(125, 20)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(65, 13)
        Me.Label87.TabIndex = 93
        Me.Label87.Text = "Monofásico:"
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.Location = New System.Drawing.Point(6, 20)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(50, 13)
        Me.Label88.TabIndex = 92
        Me.Label88.Text = "Alíquota:"
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox7
        '
        Me.TextBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox7.Location = New System.Drawing.Point(125, 36)
        Me.TextBox7.MaxLength = 0
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(60, 20)
        Me.TextBox7.TabIndex = 84
        Me.TextBox7.Text = "99,99"
        Me.TextBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox8
        '
        Me.TextBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox8.Location = New System.Drawing.Point(6, 36)
        Me.TextBox8.MaxLength = 0
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(47, 20)
        Me.TextBox8.TabIndex = 83
        Me.TextBox8.Text = "99,99"
        Me.TextBox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox9
        '
        Me.TextBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox9.Location = New System.Drawing.Point(59, 37)
        Me.TextBox9.MaxLength = 0
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(60, 20)
        Me.TextBox9.TabIndex = 82
        Me.TextBox9.Text = "99,9999"
        Me.TextBox9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox10
        '
        Me.TextBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox10.Location = New System.Drawing.Point(410, 139)
        Me.TextBox10.MaxLength = 30
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(192, 20)
        Me.TextBox10.TabIndex = 95
        Me.TextBox10.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCZ"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.Location = New System.Drawing.Point(407, 123)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(66, 13)
        Me.Label89.TabIndex = 94
        Me.Label89.Text = "Lei COFINS:"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox37
        '
        Me.GroupBox37.Controls.Add(Me.Label90)
        Me.GroupBox37.Controls.Add(Me.Label91)
        Me.GroupBox37.Controls.Add(Me.TextBox11)
        Me.GroupBox37.Controls.Add(Me.Label92)
        Me.GroupBox37.Controls.Add(Me.Label93)
        Me.GroupBox37.Controls.Add(Me.TextBox12)
        Me.GroupBox37.Controls.Add(Me.TextBox13)
        Me.GroupBox37.Controls.Add(Me.TextBox14)
        Me.GroupBox37.Location = New System.Drawing.Point(9, 56)
        Me.GroupBox37.Name = "GroupBox37"
        Me.GroupBox37.Size = New System.Drawing.Size(321, 65)
        Me.GroupBox37.TabIndex = 90
        Me.GroupBox37.TabStop = False
        Me.GroupBox37.Text = "Regime Não Cumulativo"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.Location = New System.Drawing.Point(14, 42)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(97, 13)
        Me.Label90.TabIndex = 100
        Me.Label90.Text = "Alíquota de Saída:"
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.Location = New System.Drawing.Point(217, 16)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(34, 13)
        Me.Label91.TabIndex = 96
        Me.Label91.Text = "Valor:"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox11
        '
        Me.TextBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox11.Location = New System.Drawing.Point(116, 39)
        Me.TextBox11.MaxLength = 0
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(47, 20)
        Me.TextBox11.TabIndex = 99
        Me.TextBox11.Text = "99,99"
        Me.TextBox11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.Location = New System.Drawing.Point(186, 39)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(65, 13)
        Me.Label92.TabIndex = 93
        Me.Label92.Text = "Monofásico:"
        Me.Label92.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.Location = New System.Drawing.Point(7, 20)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(105, 13)
        Me.Label93.TabIndex = 92
        Me.Label93.Text = "Alíquota de Entrada:"
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox12
        '
        Me.TextBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox12.Location = New System.Drawing.Point(252, 36)
        Me.TextBox12.MaxLength = 0
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(60, 20)
        Me.TextBox12.TabIndex = 84
        Me.TextBox12.Text = "99,99"
        Me.TextBox12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox13
        '
        Me.TextBox13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox13.Location = New System.Drawing.Point(116, 18)
        Me.TextBox13.MaxLength = 0
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(47, 20)
        Me.TextBox13.TabIndex = 83
        Me.TextBox13.Text = "99,99"
        Me.TextBox13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox14
        '
        Me.TextBox14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox14.Location = New System.Drawing.Point(252, 13)
        Me.TextBox14.MaxLength = 0
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(60, 20)
        Me.TextBox14.TabIndex = 82
        Me.TextBox14.Text = "99,9999"
        Me.TextBox14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox38
        '
        Me.GroupBox38.Controls.Add(Me.Button2)
        Me.GroupBox38.Controls.Add(Me.MaskedTextBox2)
        Me.GroupBox38.Controls.Add(Me.Label94)
        Me.GroupBox38.Location = New System.Drawing.Point(527, 6)
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.Size = New System.Drawing.Size(86, 98)
        Me.GroupBox38.TabIndex = 101
        Me.GroupBox38.TabStop = False
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(17, 68)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(50, 23)
        Me.Button2.TabIndex = 100
        Me.Button2.Text = "ok"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'MaskedTextBox2
        '
        Me.MaskedTextBox2.Location = New System.Drawing.Point(7, 44)
        Me.MaskedTextBox2.Mask = "00/00/0000"
        Me.MaskedTextBox2.Name = "MaskedTextBox2"
        Me.MaskedTextBox2.Size = New System.Drawing.Size(70, 20)
        Me.MaskedTextBox2.TabIndex = 99
        Me.MaskedTextBox2.ValidatingType = GetType(Date)
        '
        'Label94
        '
        Me.Label94.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.Location = New System.Drawing.Point(6, 11)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(71, 35)
        Me.Label94.TabIndex = 98
        Me.Label94.Text = "Ver Impostos na Data de:"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox39
        '
        Me.GroupBox39.Controls.Add(Me.TextBox15)
        Me.GroupBox39.Controls.Add(Me.Label95)
        Me.GroupBox39.Controls.Add(Me.TextBox16)
        Me.GroupBox39.Controls.Add(Me.ComboBox4)
        Me.GroupBox39.Controls.Add(Me.TextBox17)
        Me.GroupBox39.Controls.Add(Me.ComboBox5)
        Me.GroupBox39.Controls.Add(Me.Label96)
        Me.GroupBox39.Controls.Add(Me.GroupBox40)
        Me.GroupBox39.Controls.Add(Me.Label100)
        Me.GroupBox39.Controls.Add(Me.Label101)
        Me.GroupBox39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox39.Location = New System.Drawing.Point(1, 3)
        Me.GroupBox39.Name = "GroupBox39"
        Me.GroupBox39.Size = New System.Drawing.Size(522, 98)
        Me.GroupBox39.TabIndex = 100
        Me.GroupBox39.TabStop = False
        Me.GroupBox39.Text = "Dados do I.P.I."
        '
        'TextBox15
        '
        Me.TextBox15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox15.Location = New System.Drawing.Point(140, 70)
        Me.TextBox15.MaxLength = 3
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(38, 20)
        Me.TextBox15.TabIndex = 100
        Me.TextBox15.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCZ"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.Location = New System.Drawing.Point(1, 76)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(137, 13)
        Me.Label95.TabIndex = 99
        Me.Label95.Text = "Código Enquadramento IPI:"
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox16
        '
        Me.TextBox16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox16.Location = New System.Drawing.Point(450, 70)
        Me.TextBox16.MaxLength = 0
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.ReadOnly = True
        Me.TextBox16.Size = New System.Drawing.Size(60, 20)
        Me.TextBox16.TabIndex = 84
        Me.TextBox16.Text = "99,99"
        Me.TextBox16.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(124, 44)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(190, 21)
        Me.ComboBox4.TabIndex = 98
        '
        'TextBox17
        '
        Me.TextBox17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox17.Location = New System.Drawing.Point(355, 17)
        Me.TextBox17.MaxLength = 30
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(165, 20)
        Me.TextBox17.TabIndex = 97
        Me.TextBox17.Text = "AAAAAAAAAABBBBBBBBBBCCCCCCCCCZ"
        '
        'ComboBox5
        '
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(124, 18)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(190, 21)
        Me.ComboBox5.TabIndex = 0
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.Location = New System.Drawing.Point(317, 21)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(40, 13)
        Me.Label96.TabIndex = 96
        Me.Label96.Text = "Lei IPI:"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox40
        '
        Me.GroupBox40.Controls.Add(Me.Label97)
        Me.GroupBox40.Controls.Add(Me.Label98)
        Me.GroupBox40.Controls.Add(Me.TextBox18)
        Me.GroupBox40.Controls.Add(Me.TextBox19)
        Me.GroupBox40.Controls.Add(Me.Label99)
        Me.GroupBox40.Location = New System.Drawing.Point(325, 40)
        Me.GroupBox40.Name = "GroupBox40"
        Me.GroupBox40.Size = New System.Drawing.Size(195, 55)
        Me.GroupBox40.TabIndex = 84
        Me.GroupBox40.TabStop = False
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(122, 14)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(65, 13)
        Me.Label97.TabIndex = 84
        Me.Label97.Text = "Valor Pauta:"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.Location = New System.Drawing.Point(59, 14)
    End Sub

End Class

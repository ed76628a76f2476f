<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClassificacaoContabilPISCOFINS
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnSair = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.btnSalvar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.btnNovo = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.cmbFiltro = New System.Windows.Forms.ToolStripComboBox
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.grpPerSaldoAtu = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label116 = New System.Windows.Forms.Label
        Me.Label118 = New System.Windows.Forms.Label
        Me.Label119 = New System.Windows.Forms.Label
        Me.txtComplementoHistoricoPISCredDescApurPer = New System.Windows.Forms.TextBox
        Me.txtHistoricoCreditoPISCredDescApurPer = New System.Windows.Forms.TextBox
        Me.txtContaContabilCreditoPISCredDescApurPer = New System.Windows.Forms.TextBox
        Me.txtContaContabilDebitoPISCredDescApurPer = New System.Windows.Forms.TextBox
        Me.grpPerSaldoAnt = New System.Windows.Forms.GroupBox
        Me.Label112 = New System.Windows.Forms.Label
        Me.Label113 = New System.Windows.Forms.Label
        Me.Label114 = New System.Windows.Forms.Label
        Me.Label115 = New System.Windows.Forms.Label
        Me.txtComplementoHistoricoPISCredDescApurAnt = New System.Windows.Forms.TextBox
        Me.txtHistoricoCreditoPISCredDescApurAnt = New System.Windows.Forms.TextBox
        Me.txtContaContabilCreditoPISCredDescApurAnt = New System.Windows.Forms.TextBox
        Me.txtContaContabilDebitoPISCredDescApurAnt = New System.Windows.Forms.TextBox
        Me.lstCaixasEntrada = New System.Windows.Forms.ListBox
        Me.chkRefletirSalvar = New System.Windows.Forms.CheckBox
        Me.btnEcluir = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPerSaldoAtu.SuspendLayout()
        Me.grpPerSaldoAnt.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSair, Me.ToolStripSeparator3, Me.btnSalvar, Me.ToolStripSeparator6, Me.btnNovo, Me.ToolStripSeparator2, Me.btnEcluir, Me.ToolStripSeparator1, Me.ToolStripLabel1, Me.cmbFiltro, Me.btnRefresh, Me.ToolStripSeparator4})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1323, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnSair
        '
        Me.btnSair.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSair.Image = Global.RaldaTor.My.Resources.Resources.sair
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
        'btnSalvar
        '
        Me.btnSalvar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSalvar.Image = Global.RaldaTor.My.Resources.Resources.saveHS
        Me.btnSalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(23, 22)
        Me.btnSalvar.Text = "ToolStripButton2"
        Me.btnSalvar.ToolTipText = "Salvar o Registro"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'btnNovo
        '
        Me.btnNovo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNovo.Image = Global.RaldaTor.My.Resources.Resources.NewDocumentHS
        Me.btnNovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Size = New System.Drawing.Size(23, 22)
        Me.btnNovo.Text = "ToolStripButton1"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(34, 22)
        Me.ToolStripLabel1.Text = "Tipo:"
        '
        'cmbFiltro
        '
        Me.cmbFiltro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFiltro.Name = "cmbFiltro"
        Me.cmbFiltro.Size = New System.Drawing.Size(350, 25)
        '
        'btnRefresh
        '
        Me.btnRefresh.Image = Global.RaldaTor.My.Resources.Resources.RefreshDocViewHS
        Me.btnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(23, 22)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(0, 31)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(1043, 420)
        Me.DataGridView1.TabIndex = 3
        '
        'grpPerSaldoAtu
        '
        Me.grpPerSaldoAtu.Controls.Add(Me.Label1)
        Me.grpPerSaldoAtu.Controls.Add(Me.Label116)
        Me.grpPerSaldoAtu.Controls.Add(Me.Label118)
        Me.grpPerSaldoAtu.Controls.Add(Me.Label119)
        Me.grpPerSaldoAtu.Controls.Add(Me.txtComplementoHistoricoPISCredDescApurPer)
        Me.grpPerSaldoAtu.Controls.Add(Me.txtHistoricoCreditoPISCredDescApurPer)
        Me.grpPerSaldoAtu.Controls.Add(Me.txtContaContabilCreditoPISCredDescApurPer)
        Me.grpPerSaldoAtu.Controls.Add(Me.txtContaContabilDebitoPISCredDescApurPer)
        Me.grpPerSaldoAtu.Location = New System.Drawing.Point(12, 545)
        Me.grpPerSaldoAtu.Name = "grpPerSaldoAtu"
        Me.grpPerSaldoAtu.Size = New System.Drawing.Size(1031, 77)
        Me.grpPerSaldoAtu.TabIndex = 5
        Me.grpPerSaldoAtu.TabStop = False
        Me.grpPerSaldoAtu.Text = "PIS - Valor do Crédito Descontado nesta competência referênte a Credito Apurado n" & _
            "o Períordo"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(331, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Código Hist. Padrão:"
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Location = New System.Drawing.Point(445, 27)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(155, 13)
        Me.Label116.TabIndex = 7
        Me.Label116.Text = "Complemento Histórico Padrão:"
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Location = New System.Drawing.Point(172, 27)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(74, 13)
        Me.Label118.TabIndex = 5
        Me.Label118.Text = "Conta Crédito:"
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Location = New System.Drawing.Point(16, 27)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(72, 13)
        Me.Label119.TabIndex = 4
        Me.Label119.Text = "Conta Debito:"
        '
        'txtComplementoHistoricoPISCredDescApurPer
        '
        Me.txtComplementoHistoricoPISCredDescApurPer.Location = New System.Drawing.Point(448, 42)
        Me.txtComplementoHistoricoPISCredDescApurPer.MaxLength = 200
        Me.txtComplementoHistoricoPISCredDescApurPer.Multiline = True
        Me.txtComplementoHistoricoPISCredDescApurPer.Name = "txtComplementoHistoricoPISCredDescApurPer"
        Me.txtComplementoHistoricoPISCredDescApurPer.Size = New System.Drawing.Size(572, 21)
        Me.txtComplementoHistoricoPISCredDescApurPer.TabIndex = 3
        '
        'txtHistoricoCreditoPISCredDescApurPer
        '
        Me.txtHistoricoCreditoPISCredDescApurPer.Location = New System.Drawing.Point(335, 43)
        Me.txtHistoricoCreditoPISCredDescApurPer.MaxLength = 5
        Me.txtHistoricoCreditoPISCredDescApurPer.Name = "txtHistoricoCreditoPISCredDescApurPer"
        Me.txtHistoricoCreditoPISCredDescApurPer.Size = New System.Drawing.Size(100, 20)
        Me.txtHistoricoCreditoPISCredDescApurPer.TabIndex = 2
        '
        'txtContaContabilCreditoPISCredDescApurPer
        '
        Me.txtContaContabilCreditoPISCredDescApurPer.Location = New System.Drawing.Point(175, 42)
        Me.txtContaContabilCreditoPISCredDescApurPer.MaxLength = 20
        Me.txtContaContabilCreditoPISCredDescApurPer.Name = "txtContaContabilCreditoPISCredDescApurPer"
        Me.txtContaContabilCreditoPISCredDescApurPer.Size = New System.Drawing.Size(150, 20)
        Me.txtContaContabilCreditoPISCredDescApurPer.TabIndex = 1
        '
        'txtContaContabilDebitoPISCredDescApurPer
        '
        Me.txtContaContabilDebitoPISCredDescApurPer.Location = New System.Drawing.Point(19, 42)
        Me.txtContaContabilDebitoPISCredDescApurPer.MaxLength = 20
        Me.txtContaContabilDebitoPISCredDescApurPer.Name = "txtContaContabilDebitoPISCredDescApurPer"
        Me.txtContaContabilDebitoPISCredDescApurPer.Size = New System.Drawing.Size(150, 20)
        Me.txtContaContabilDebitoPISCredDescApurPer.TabIndex = 0
        '
        'grpPerSaldoAnt
        '
        Me.grpPerSaldoAnt.Controls.Add(Me.Label112)
        Me.grpPerSaldoAnt.Controls.Add(Me.Label113)
        Me.grpPerSaldoAnt.Controls.Add(Me.Label114)
        Me.grpPerSaldoAnt.Controls.Add(Me.Label115)
        Me.grpPerSaldoAnt.Controls.Add(Me.txtComplementoHistoricoPISCredDescApurAnt)
        Me.grpPerSaldoAnt.Controls.Add(Me.txtHistoricoCreditoPISCredDescApurAnt)
        Me.grpPerSaldoAnt.Controls.Add(Me.txtContaContabilCreditoPISCredDescApurAnt)
        Me.grpPerSaldoAnt.Controls.Add(Me.txtContaContabilDebitoPISCredDescApurAnt)
        Me.grpPerSaldoAnt.Location = New System.Drawing.Point(12, 464)
        Me.grpPerSaldoAnt.Name = "grpPerSaldoAnt"
        Me.grpPerSaldoAnt.Size = New System.Drawing.Size(1031, 72)
        Me.grpPerSaldoAnt.TabIndex = 4
        Me.grpPerSaldoAnt.TabStop = False
        Me.grpPerSaldoAnt.Text = "PIS - Valor do Crédito Descontado nesta competência referênte a Saldo Acumulado e" & _
            "m períodos Anteriores"
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Location = New System.Drawing.Point(445, 23)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(155, 13)
        Me.Label112.TabIndex = 7
        Me.Label112.Text = "Complemento Histórico Padrão:"
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Location = New System.Drawing.Point(331, 23)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(104, 13)
        Me.Label113.TabIndex = 6
        Me.Label113.Text = "Código Hist. Padrão:"
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(172, 23)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(74, 13)
        Me.Label114.TabIndex = 5
        Me.Label114.Text = "Conta Crédito:"
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Location = New System.Drawing.Point(16, 23)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(72, 13)
        Me.Label115.TabIndex = 4
        Me.Label115.Text = "Conta Debito:"
        '
        'txtComplementoHistoricoPISCredDescApurAnt
        '
        Me.txtComplementoHistoricoPISCredDescApurAnt.Location = New System.Drawing.Point(448, 38)
        Me.txtComplementoHistoricoPISCredDescApurAnt.MaxLength = 200
        Me.txtComplementoHistoricoPISCredDescApurAnt.Multiline = True
        Me.txtComplementoHistoricoPISCredDescApurAnt.Name = "txtComplementoHistoricoPISCredDescApurAnt"
        Me.txtComplementoHistoricoPISCredDescApurAnt.Size = New System.Drawing.Size(572, 20)
        Me.txtComplementoHistoricoPISCredDescApurAnt.TabIndex = 3
        '
        'txtHistoricoCreditoPISCredDescApurAnt
        '
        Me.txtHistoricoCreditoPISCredDescApurAnt.Location = New System.Drawing.Point(335, 39)
        Me.txtHistoricoCreditoPISCredDescApurAnt.MaxLength = 5
        Me.txtHistoricoCreditoPISCredDescApurAnt.Name = "txtHistoricoCreditoPISCredDescApurAnt"
        Me.txtHistoricoCreditoPISCredDescApurAnt.Size = New System.Drawing.Size(100, 20)
        Me.txtHistoricoCreditoPISCredDescApurAnt.TabIndex = 2
        '
        'txtContaContabilCreditoPISCredDescApurAnt
        '
        Me.txtContaContabilCreditoPISCredDescApurAnt.Location = New System.Drawing.Point(175, 39)
        Me.txtContaContabilCreditoPISCredDescApurAnt.MaxLength = 20
        Me.txtContaContabilCreditoPISCredDescApurAnt.Name = "txtContaContabilCreditoPISCredDescApurAnt"
        Me.txtContaContabilCreditoPISCredDescApurAnt.Size = New System.Drawing.Size(150, 20)
        Me.txtContaContabilCreditoPISCredDescApurAnt.TabIndex = 1
        '
        'txtContaContabilDebitoPISCredDescApurAnt
        '
        Me.txtContaContabilDebitoPISCredDescApurAnt.Location = New System.Drawing.Point(19, 38)
        Me.txtContaContabilDebitoPISCredDescApurAnt.MaxLength = 20
        Me.txtContaContabilDebitoPISCredDescApurAnt.Name = "txtContaContabilDebitoPISCredDescApurAnt"
        Me.txtContaContabilDebitoPISCredDescApurAnt.Size = New System.Drawing.Size(150, 20)
        Me.txtContaContabilDebitoPISCredDescApurAnt.TabIndex = 0
        '
        'lstCaixasEntrada
        '
        Me.lstCaixasEntrada.FormattingEnabled = True
        Me.lstCaixasEntrada.HorizontalScrollbar = True
        Me.lstCaixasEntrada.Location = New System.Drawing.Point(1049, 57)
        Me.lstCaixasEntrada.Name = "lstCaixasEntrada"
        Me.lstCaixasEntrada.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstCaixasEntrada.Size = New System.Drawing.Size(262, 394)
        Me.lstCaixasEntrada.TabIndex = 6
        '
        'chkRefletirSalvar
        '
        Me.chkRefletirSalvar.AutoSize = True
        Me.chkRefletirSalvar.Location = New System.Drawing.Point(1049, 34)
        Me.chkRefletirSalvar.Name = "chkRefletirSalvar"
        Me.chkRefletirSalvar.Size = New System.Drawing.Size(222, 17)
        Me.chkRefletirSalvar.TabIndex = 7
        Me.chkRefletirSalvar.Text = "Refletir o Salvar nas Caixas Selecionadas"
        Me.chkRefletirSalvar.UseVisualStyleBackColor = True
        '
        'btnEcluir
        '
        Me.btnEcluir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnEcluir.Image = Global.RaldaTor.My.Resources.Resources.DeleteHS
        Me.btnEcluir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEcluir.Name = "btnEcluir"
        Me.btnEcluir.Size = New System.Drawing.Size(23, 22)
        Me.btnEcluir.Text = "ToolStripButton1"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'frmClassificacaoContabilPISCOFINS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1323, 634)
        Me.Controls.Add(Me.chkRefletirSalvar)
        Me.Controls.Add(Me.lstCaixasEntrada)
        Me.Controls.Add(Me.grpPerSaldoAtu)
        Me.Controls.Add(Me.grpPerSaldoAnt)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmClassificacaoContabilPISCOFINS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "(RFD)  - Manutenção dos Parâmetros deContabilização do PIS/COFINS"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPerSaldoAtu.ResumeLayout(False)
        Me.grpPerSaldoAtu.PerformLayout()
        Me.grpPerSaldoAnt.ResumeLayout(False)
        Me.grpPerSaldoAnt.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSair As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbFiltro As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents grpPerSaldoAtu As System.Windows.Forms.GroupBox
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents Label119 As System.Windows.Forms.Label
    Friend WithEvents txtComplementoHistoricoPISCredDescApurPer As System.Windows.Forms.TextBox
    Friend WithEvents txtHistoricoCreditoPISCredDescApurPer As System.Windows.Forms.TextBox
    Friend WithEvents txtContaContabilCreditoPISCredDescApurPer As System.Windows.Forms.TextBox
    Friend WithEvents txtContaContabilDebitoPISCredDescApurPer As System.Windows.Forms.TextBox
    Friend WithEvents grpPerSaldoAnt As System.Windows.Forms.GroupBox
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents txtComplementoHistoricoPISCredDescApurAnt As System.Windows.Forms.TextBox
    Friend WithEvents txtHistoricoCreditoPISCredDescApurAnt As System.Windows.Forms.TextBox
    Friend WithEvents txtContaContabilCreditoPISCredDescApurAnt As System.Windows.Forms.TextBox
    Friend WithEvents txtContaContabilDebitoPISCredDescApurAnt As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstCaixasEntrada As System.Windows.Forms.ListBox
    Friend WithEvents chkRefletirSalvar As System.Windows.Forms.CheckBox
    Friend WithEvents btnNovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnEcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RFDCFOPUsoItem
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
        Me.chkRefletirSalvar = New System.Windows.Forms.CheckBox()
        Me.lstCaixasEntrada = New System.Windows.Forms.ListBox()
        Me.dtg = New System.Windows.Forms.DataGridView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnSair = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSalvar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnExcluir = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtUsoItem = New System.Windows.Forms.TextBox()
        Me.lblDescUsoItem = New System.Windows.Forms.Label()
        Me.cmbCFOP = New System.Windows.Forms.ComboBox()
        CType(Me.dtg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkRefletirSalvar
        '
        Me.chkRefletirSalvar.AutoSize = True
        Me.chkRefletirSalvar.Location = New System.Drawing.Point(454, 140)
        Me.chkRefletirSalvar.Name = "chkRefletirSalvar"
        Me.chkRefletirSalvar.Size = New System.Drawing.Size(263, 17)
        Me.chkRefletirSalvar.TabIndex = 12
        Me.chkRefletirSalvar.Text = "Refletir e Salvar nos Centralizadores Selecionados"
        Me.chkRefletirSalvar.UseVisualStyleBackColor = True
        '
        'lstCaixasEntrada
        '
        Me.lstCaixasEntrada.FormattingEnabled = True
        Me.lstCaixasEntrada.HorizontalScrollbar = True
        Me.lstCaixasEntrada.Location = New System.Drawing.Point(454, 163)
        Me.lstCaixasEntrada.Name = "lstCaixasEntrada"
        Me.lstCaixasEntrada.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstCaixasEntrada.Size = New System.Drawing.Size(333, 368)
        Me.lstCaixasEntrada.TabIndex = 11
        '
        'dtg
        '
        Me.dtg.AllowUserToAddRows = False
        Me.dtg.AllowUserToDeleteRows = False
        Me.dtg.AllowUserToOrderColumns = True
        Me.dtg.AllowUserToResizeColumns = False
        Me.dtg.AllowUserToResizeRows = False
        Me.dtg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtg.Location = New System.Drawing.Point(12, 140)
        Me.dtg.Name = "dtg"
        Me.dtg.Size = New System.Drawing.Size(436, 391)
        Me.dtg.TabIndex = 10
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSair, Me.ToolStripSeparator3, Me.btnSalvar, Me.ToolStripSeparator6, Me.btnRefresh, Me.ToolStripSeparator1, Me.btnExcluir})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(799, 25)
        Me.ToolStrip1.TabIndex = 13
        Me.ToolStrip1.Text = "ToolStrip1"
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
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'btnRefresh
        '
        Me.btnRefresh.Image = My.Resources.Resources.RefreshDocViewHS
        Me.btnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(23, 22)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnExcluir
        '
        Me.btnExcluir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnExcluir.Image = My.Resources.Resources.DeleteHS
        Me.btnExcluir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnExcluir.Name = "btnExcluir"
        Me.btnExcluir.Size = New System.Drawing.Size(23, 22)
        Me.btnExcluir.Text = "ToolStripButton1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(34, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "CFOP:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "UsoItem:"
        '
        'txtUsoItem
        '
        Me.txtUsoItem.Location = New System.Drawing.Point(78, 71)
        Me.txtUsoItem.Name = "txtUsoItem"
        Me.txtUsoItem.Size = New System.Drawing.Size(56, 20)
        Me.txtUsoItem.TabIndex = 18
        '
        'lblDescUsoItem
        '
        Me.lblDescUsoItem.AutoSize = True
        Me.lblDescUsoItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescUsoItem.Location = New System.Drawing.Point(140, 78)
        Me.lblDescUsoItem.Name = "lblDescUsoItem"
        Me.lblDescUsoItem.Size = New System.Drawing.Size(0, 13)
        Me.lblDescUsoItem.TabIndex = 19
        '
        'cmbCFOP
        '
        Me.cmbCFOP.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbCFOP.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCFOP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCFOP.FormattingEnabled = True
        Me.cmbCFOP.Location = New System.Drawing.Point(78, 44)
        Me.cmbCFOP.Name = "cmbCFOP"
        Me.cmbCFOP.Size = New System.Drawing.Size(709, 21)
        Me.cmbCFOP.TabIndex = 61
        '
        'RFDCFOPUsoItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(799, 536)
        Me.Controls.Add(Me.cmbCFOP)
        Me.Controls.Add(Me.lblDescUsoItem)
        Me.Controls.Add(Me.txtUsoItem)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.chkRefletirSalvar)
        Me.Controls.Add(Me.lstCaixasEntrada)
        Me.Controls.Add(Me.dtg)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RFDCFOPUsoItem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "CFOP - UsoItem para Validação"
        CType(Me.dtg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkRefletirSalvar As System.Windows.Forms.CheckBox
    Friend WithEvents lstCaixasEntrada As System.Windows.Forms.ListBox
    Friend WithEvents dtg As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSair As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtUsoItem As System.Windows.Forms.TextBox
    Friend WithEvents lblDescUsoItem As System.Windows.Forms.Label
    Friend WithEvents cmbCFOP As System.Windows.Forms.ComboBox
    Friend WithEvents btnExcluir As System.Windows.Forms.ToolStripButton
End Class

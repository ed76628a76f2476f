<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm08ConvINTE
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.lblTipoImposto = New System.Windows.Forms.ToolStripLabel()
        Me.cmbTipoImposto = New System.Windows.Forms.ToolStripComboBox()
        Me.lblNomeRegra = New System.Windows.Forms.ToolStripLabel()
        Me.cmbNomeRegra = New System.Windows.Forms.ToolStripComboBox()
        Me.btnAtualizar = New System.Windows.Forms.ToolStripButton()
        Me.btnSalvar = New System.Windows.Forms.ToolStripButton()
        Me.btnExcluir = New System.Windows.Forms.ToolStripButton()
        Me.btnSair = New System.Windows.Forms.ToolStripButton()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.lstCFOP = New System.Windows.Forms.ListBox()
        Me.lstCFOPDesc = New System.Windows.Forms.ListBox()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblTipoImposto, Me.cmbTipoImposto, Me.lblNomeRegra, Me.cmbNomeRegra, Me.btnAtualizar, Me.btnSalvar, Me.btnExcluir, Me.btnSair})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1000, 25)
        Me.ToolStrip1.TabIndex = 0
        '
        'lblTipoImposto
        '
        Me.lblTipoImposto.Name = "lblTipoImposto"
        Me.lblTipoImposto.Text = "Imposto:"
        '
        'cmbTipoImposto
        '
        Me.cmbTipoImposto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoImposto.Items.AddRange(New Object() {"ICMS", "ICMS-SN", "PIS/COFINS", "IPI"})
        Me.cmbTipoImposto.Name = "cmbTipoImposto"
        Me.cmbTipoImposto.Size = New System.Drawing.Size(100, 25)
        '
        'lblNomeRegra
        '
        Me.lblNomeRegra.Name = "lblNomeRegra"
        Me.lblNomeRegra.Text = "Regra:"
        '
        'cmbNomeRegra
        '
        Me.cmbNomeRegra.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNomeRegra.Name = "cmbNomeRegra"
        Me.cmbNomeRegra.Size = New System.Drawing.Size(180, 25)
        '
        'btnAtualizar
        '
        Me.btnAtualizar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnAtualizar.Name = "btnAtualizar"
        Me.btnAtualizar.Text = "Atualizar"
        Me.btnAtualizar.ToolTipText = "Lê as Regras do Imposto e Nome Escolhidos"
        '
        'btnSalvar
        '
        Me.btnSalvar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.ToolTipText = "Salva as Linhas Alteradas"
        '
        'btnExcluir
        '
        Me.btnExcluir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnExcluir.Name = "btnExcluir"
        Me.btnExcluir.Text = "Excluir"
        Me.btnExcluir.ToolTipText = "Exclui a Linha Selecionada"
        '
        'btnSair
        '
        Me.btnSair.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Text = "Sair"
        Me.btnSair.ToolTipText = "Sair Fechando a Tela"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 25)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(680, 475)
        Me.DataGridView1.TabIndex = 1
        '
        'lstCFOP
        '
        Me.lstCFOP.Dock = System.Windows.Forms.DockStyle.Right
        Me.lstCFOP.Location = New System.Drawing.Point(680, 25)
        Me.lstCFOP.Name = "lstCFOP"
        Me.lstCFOP.Size = New System.Drawing.Size(60, 475)
        Me.lstCFOP.TabIndex = 2
        '
        'lstCFOPDesc
        '
        Me.lstCFOPDesc.Dock = System.Windows.Forms.DockStyle.Right
        Me.lstCFOPDesc.Location = New System.Drawing.Point(740, 25)
        Me.lstCFOPDesc.Name = "lstCFOPDesc"
        Me.lstCFOPDesc.Size = New System.Drawing.Size(260, 475)
        Me.lstCFOPDesc.TabIndex = 3
        '
        'frm08ConvINTE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 500)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.lstCFOP)
        Me.Controls.Add(Me.lstCFOPDesc)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frm08ConvINTE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Conversão Sintegra"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents lblTipoImposto As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbTipoImposto As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents lblNomeRegra As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbNomeRegra As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents btnAtualizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnExcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSair As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents lstCFOP As System.Windows.Forms.ListBox
    Friend WithEvents lstCFOPDesc As System.Windows.Forms.ListBox
End Class

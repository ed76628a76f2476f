<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFilasAPP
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
        Me.ts = New System.Windows.Forms.ToolStrip()
        Me.btnSair = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnOpcoes = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnEnviar1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnEnviar8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnEnviar9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmbStatus = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.cmbCentralizador = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.cmbCaixaEntrada = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.txtID = New System.Windows.Forms.ToolStripTextBox()
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtAte = New System.Windows.Forms.MaskedTextBox()
        Me.txtDe = New System.Windows.Forms.MaskedTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtMinutos = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkPVA_FEDERAL = New System.Windows.Forms.CheckBox()
        Me.chkPVA_SEFAZ = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkRFDGADGET = New System.Windows.Forms.CheckBox()
        Me.chkRFDSPED = New System.Windows.Forms.CheckBox()
        Me.chkExecutarRFDWS = New System.Windows.Forms.CheckBox()
        Me.chkExecutarImportacaoProdutoLote = New System.Windows.Forms.CheckBox()
        Me.ts.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ts
        '
        Me.ts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSair, Me.ToolStripSeparator2, Me.btnOpcoes, Me.ToolStripLabel1, Me.ToolStripSeparator5, Me.cmbStatus, Me.ToolStripSeparator7, Me.ToolStripLabel2, Me.cmbCentralizador, Me.ToolStripSeparator4, Me.ToolStripLabel3, Me.cmbCaixaEntrada, Me.ToolStripSeparator3, Me.ToolStripLabel4, Me.ToolStripSeparator1, Me.txtID, Me.btnRefresh})
        Me.ts.Location = New System.Drawing.Point(0, 0)
        Me.ts.Name = "ts"
        Me.ts.Size = New System.Drawing.Size(1330, 25)
        Me.ts.TabIndex = 102
        Me.ts.Text = "ToolStrip1"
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
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'btnOpcoes
        '
        Me.btnOpcoes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnOpcoes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnEnviar1, Me.btnEnviar8, Me.btnEnviar9})
        Me.btnOpcoes.Image = Global.MideFen.My.Resources.Resources.OptionsHS
        Me.btnOpcoes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOpcoes.Name = "btnOpcoes"
        Me.btnOpcoes.Size = New System.Drawing.Size(29, 22)
        Me.btnOpcoes.Text = "ToolStripDropDownButton1"
        '
        'btnEnviar1
        '
        Me.btnEnviar1.Name = "btnEnviar1"
        Me.btnEnviar1.Size = New System.Drawing.Size(202, 22)
        Me.btnEnviar1.Text = "Enviar para 1-Solicitado"
        '
        'btnEnviar8
        '
        Me.btnEnviar8.Name = "btnEnviar8"
        Me.btnEnviar8.Size = New System.Drawing.Size(202, 22)
        Me.btnEnviar8.Text = "Enviar para 8-Abortado"
        '
        'btnEnviar9
        '
        Me.btnEnviar9.Name = "btnEnviar9"
        Me.btnEnviar9.Size = New System.Drawing.Size(202, 22)
        Me.btnEnviar9.Text = "Enviar para 9-Cancelado"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(42, 22)
        Me.ToolStripLabel1.Text = "Status:"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'cmbStatus
        '
        Me.cmbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStatus.Name = "cmbStatus"
        Me.cmbStatus.Size = New System.Drawing.Size(140, 25)
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(80, 22)
        Me.ToolStripLabel2.Text = "Centralizador:"
        '
        'cmbCentralizador
        '
        Me.cmbCentralizador.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbCentralizador.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCentralizador.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.cmbCentralizador.MaxDropDownItems = 12
        Me.cmbCentralizador.Name = "cmbCentralizador"
        Me.cmbCentralizador.Size = New System.Drawing.Size(390, 25)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(78, 22)
        Me.ToolStripLabel3.Text = "CaixaEntrada:"
        '
        'cmbCaixaEntrada
        '
        Me.cmbCaixaEntrada.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbCaixaEntrada.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCaixaEntrada.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.cmbCaixaEntrada.MaxDropDownItems = 12
        Me.cmbCaixaEntrada.Name = "cmbCaixaEntrada"
        Me.cmbCaixaEntrada.Size = New System.Drawing.Size(390, 25)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(21, 22)
        Me.ToolStripLabel4.Text = "ID:"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'txtID
        '
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(30, 25)
        Me.txtID.Text = "999"
        '
        'btnRefresh
        '
        Me.btnRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRefresh.Image = Global.MideFen.My.Resources.Resources.RefreshDocViewHS
        Me.btnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(23, 22)
        Me.btnRefresh.Text = "ToolStripButton1"
        Me.btnRefresh.ToolTipText = "Atualizar Grid dos Registros"
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToOrderColumns = True
        Me.dgv.AllowUserToResizeColumns = False
        Me.dgv.AllowUserToResizeRows = False
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Location = New System.Drawing.Point(0, 56)
        Me.dgv.Name = "dgv"
        Me.dgv.Size = New System.Drawing.Size(1330, 520)
        Me.dgv.TabIndex = 101
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(1217, 37)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 13)
        Me.Label6.TabIndex = 124
        Me.Label6.Text = "Até"
        '
        'txtAte
        '
        Me.txtAte.Location = New System.Drawing.Point(1246, 32)
        Me.txtAte.Mask = "00/00/0000"
        Me.txtAte.Name = "txtAte"
        Me.txtAte.Size = New System.Drawing.Size(72, 20)
        Me.txtAte.TabIndex = 123
        Me.txtAte.ValidatingType = GetType(Date)
        '
        'txtDe
        '
        Me.txtDe.Location = New System.Drawing.Point(1139, 32)
        Me.txtDe.Mask = "00/00/0000"
        Me.txtDe.Name = "txtDe"
        Me.txtDe.Size = New System.Drawing.Size(72, 20)
        Me.txtDe.TabIndex = 122
        Me.txtDe.ValidatingType = GetType(Date)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(1047, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 13)
        Me.Label5.TabIndex = 121
        Me.Label5.Text = "Período Emissão:"
        '
        'txtMinutos
        '
        Me.txtMinutos.Location = New System.Drawing.Point(1005, 32)
        Me.txtMinutos.Name = "txtMinutos"
        Me.txtMinutos.Size = New System.Drawing.Size(36, 20)
        Me.txtMinutos.TabIndex = 120
        Me.txtMinutos.Text = "60"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(915, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 13)
        Me.Label4.TabIndex = 119
        Me.Label4.Text = "Ultimos Minutos:"
        '
        'chkPVA_FEDERAL
        '
        Me.chkPVA_FEDERAL.AutoSize = True
        Me.chkPVA_FEDERAL.Checked = True
        Me.chkPVA_FEDERAL.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPVA_FEDERAL.Location = New System.Drawing.Point(72, 34)
        Me.chkPVA_FEDERAL.Name = "chkPVA_FEDERAL"
        Me.chkPVA_FEDERAL.Size = New System.Drawing.Size(102, 17)
        Me.chkPVA_FEDERAL.TabIndex = 127
        Me.chkPVA_FEDERAL.Text = "PVA_FEDERAL"
        Me.chkPVA_FEDERAL.UseVisualStyleBackColor = True
        '
        'chkPVA_SEFAZ
        '
        Me.chkPVA_SEFAZ.AutoSize = True
        Me.chkPVA_SEFAZ.Checked = True
        Me.chkPVA_SEFAZ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPVA_SEFAZ.Location = New System.Drawing.Point(180, 34)
        Me.chkPVA_SEFAZ.Name = "chkPVA_SEFAZ"
        Me.chkPVA_SEFAZ.Size = New System.Drawing.Size(87, 17)
        Me.chkPVA_SEFAZ.TabIndex = 128
        Me.chkPVA_SEFAZ.Text = "PVA_SEFAZ"
        Me.chkPVA_SEFAZ.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 36)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(54, 13)
        Me.Label7.TabIndex = 129
        Me.Label7.Text = "Tarefas:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(416, 34)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(98, 13)
        Me.Label8.TabIndex = 132
        Me.Label8.Text = "Sistema Origem:"
        '
        'chkRFDGADGET
        '
        Me.chkRFDGADGET.AutoSize = True
        Me.chkRFDGADGET.Checked = True
        Me.chkRFDGADGET.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRFDGADGET.Location = New System.Drawing.Point(603, 34)
        Me.chkRFDGADGET.Name = "chkRFDGADGET"
        Me.chkRFDGADGET.Size = New System.Drawing.Size(93, 17)
        Me.chkRFDGADGET.TabIndex = 131
        Me.chkRFDGADGET.Text = "RFDGADGET"
        Me.chkRFDGADGET.UseVisualStyleBackColor = True
        '
        'chkRFDSPED
        '
        Me.chkRFDSPED.AutoSize = True
        Me.chkRFDSPED.Checked = True
        Me.chkRFDSPED.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRFDSPED.Location = New System.Drawing.Point(520, 34)
        Me.chkRFDSPED.Name = "chkRFDSPED"
        Me.chkRFDSPED.Size = New System.Drawing.Size(77, 17)
        Me.chkRFDSPED.TabIndex = 130
        Me.chkRFDSPED.Text = "RFDSPED"
        Me.chkRFDSPED.UseVisualStyleBackColor = True
        '
        'chkExecutarRFDWS
        '
        Me.chkExecutarRFDWS.AutoSize = True
        Me.chkExecutarRFDWS.Checked = True
        Me.chkExecutarRFDWS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkExecutarRFDWS.Location = New System.Drawing.Point(702, 34)
        Me.chkExecutarRFDWS.Name = "chkExecutarRFDWS"
        Me.chkExecutarRFDWS.Size = New System.Drawing.Size(66, 17)
        Me.chkExecutarRFDWS.TabIndex = 133
        Me.chkExecutarRFDWS.Text = "RFDWS"
        Me.chkExecutarRFDWS.UseVisualStyleBackColor = True
        '
        'chkExecutarImportacaoProdutoLote
        '
        Me.chkExecutarImportacaoProdutoLote.AutoSize = True
        Me.chkExecutarImportacaoProdutoLote.Checked = True
        Me.chkExecutarImportacaoProdutoLote.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkExecutarImportacaoProdutoLote.Location = New System.Drawing.Point(273, 34)
        Me.chkExecutarImportacaoProdutoLote.Name = "chkExecutarImportacaoProdutoLote"
        Me.chkExecutarImportacaoProdutoLote.Size = New System.Drawing.Size(112, 17)
        Me.chkExecutarImportacaoProdutoLote.TabIndex = 134
        Me.chkExecutarImportacaoProdutoLote.Text = "IncluirProdutoLote"
        Me.chkExecutarImportacaoProdutoLote.UseVisualStyleBackColor = True
        '
        'frmFilasAPP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1330, 582)
        Me.Controls.Add(Me.chkExecutarImportacaoProdutoLote)
        Me.Controls.Add(Me.chkExecutarRFDWS)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.chkRFDGADGET)
        Me.Controls.Add(Me.chkRFDSPED)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.chkPVA_SEFAZ)
        Me.Controls.Add(Me.chkPVA_FEDERAL)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtAte)
        Me.Controls.Add(Me.txtDe)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtMinutos)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ts)
        Me.Controls.Add(Me.dgv)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmFilasAPP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Filas das Solicitações de PVA no Servidor de Aplicação"
        Me.ts.ResumeLayout(False)
        Me.ts.PerformLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ts As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSair As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbCentralizador As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents cmbCaixaEntrada As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents btnOpcoes As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmbStatus As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents btnEnviar1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnEnviar8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnEnviar9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtID As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtAte As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtDe As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtMinutos As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkPVA_FEDERAL As System.Windows.Forms.CheckBox
    Friend WithEvents chkPVA_SEFAZ As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkRFDGADGET As System.Windows.Forms.CheckBox
    Friend WithEvents chkRFDSPED As System.Windows.Forms.CheckBox
    Friend WithEvents chkExecutarRFDWS As System.Windows.Forms.CheckBox
    Friend WithEvents chkExecutarImportacaoProdutoLote As System.Windows.Forms.CheckBox
End Class

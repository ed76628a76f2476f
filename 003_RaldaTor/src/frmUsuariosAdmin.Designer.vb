<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUsuariosAdmin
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnSalvar = New System.Windows.Forms.ToolStripButton()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.txtCPF = New System.Windows.Forms.TextBox()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.cmbStatus = New System.Windows.Forms.ComboBox()
        Me.lstSim = New System.Windows.Forms.ListView()
        Me.txtUsuario = New System.Windows.Forms.TextBox()
        Me.txtCfopBloqueio = New System.Windows.Forms.TextBox()
        Me.chkBloqueioAplicacao = New System.Windows.Forms.CheckBox()
        Me.btnReplicarFlagPermissoes = New System.Windows.Forms.Button()
        Me.txtNro = New System.Windows.Forms.TextBox()
        Me.txtComplemento = New System.Windows.Forms.TextBox()
        Me.txtCodigoCidade = New System.Windows.Forms.TextBox()
        Me.cmbUF = New System.Windows.Forms.ComboBox()
        Me.txtCEP = New System.Windows.Forms.TextBox()
        Me.txtCidade = New System.Windows.Forms.TextBox()
        Me.txtBairro = New System.Windows.Forms.TextBox()
        Me.txtEndereco = New System.Windows.Forms.TextBox()
        Me.txtCRC = New System.Windows.Forms.TextBox()
        Me.txtFAX = New System.Windows.Forms.TextBox()
        Me.txtTelefone = New System.Windows.Forms.TextBox()
        Me.txtCNPJContabilista = New System.Windows.Forms.TextBox()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSalvar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(784, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnSalvar
        '
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Text = "Salvar"
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Location = New System.Drawing.Point(12, 28)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(760, 200)
        Me.DataGridView1.TabIndex = 1
        '
        'txtCPF
        '
        Me.txtCPF.Location = New System.Drawing.Point(12, 240)
        Me.txtCPF.Name = "txtCPF"
        Me.txtCPF.Size = New System.Drawing.Size(150, 20)
        Me.txtCPF.TabIndex = 2
        '
        'txtNome
        '
        Me.txtNome.Location = New System.Drawing.Point(172, 240)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(150, 20)
        Me.txtNome.TabIndex = 3
        '
        'cmbStatus
        '
        Me.cmbStatus.Location = New System.Drawing.Point(332, 240)
        Me.cmbStatus.Name = "cmbStatus"
        Me.cmbStatus.Size = New System.Drawing.Size(150, 21)
        Me.cmbStatus.TabIndex = 4
        '
        'lstSim
        '
        Me.lstSim.View = System.Windows.Forms.View.List
        Me.lstSim.Location = New System.Drawing.Point(592, 240)
        Me.lstSim.Name = "lstSim"
        Me.lstSim.Size = New System.Drawing.Size(180, 190)
        Me.lstSim.TabIndex = 5
        '
        'txtUsuario
        '
        Me.txtUsuario.Location = New System.Drawing.Point(12, 270)
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Size = New System.Drawing.Size(150, 20)
        Me.txtUsuario.TabIndex = 6
        '
        'txtCfopBloqueio
        '
        Me.txtCfopBloqueio.Location = New System.Drawing.Point(172, 270)
        Me.txtCfopBloqueio.Name = "txtCfopBloqueio"
        Me.txtCfopBloqueio.Size = New System.Drawing.Size(150, 20)
        Me.txtCfopBloqueio.TabIndex = 7
        Me.txtCfopBloqueio.Visible = False
        '
        'chkBloqueioAplicacao
        '
        Me.chkBloqueioAplicacao.AutoSize = True
        Me.chkBloqueioAplicacao.Location = New System.Drawing.Point(332, 270)
        Me.chkBloqueioAplicacao.Name = "chkBloqueioAplicacao"
        Me.chkBloqueioAplicacao.Size = New System.Drawing.Size(140, 17)
        Me.chkBloqueioAplicacao.TabIndex = 8
        Me.chkBloqueioAplicacao.Text = "Bloqueio Aplicação"
        Me.chkBloqueioAplicacao.UseVisualStyleBackColor = True
        '
        'btnReplicarFlagPermissoes
        '
        Me.btnReplicarFlagPermissoes.Location = New System.Drawing.Point(12, 300)
        Me.btnReplicarFlagPermissoes.Name = "btnReplicarFlagPermissoes"
        Me.btnReplicarFlagPermissoes.Size = New System.Drawing.Size(150, 23)
        Me.btnReplicarFlagPermissoes.TabIndex = 9
        Me.btnReplicarFlagPermissoes.Text = "Replicar Flag Permissões"
        Me.btnReplicarFlagPermissoes.UseVisualStyleBackColor = True
        '
        'txtNro
        '
        Me.txtNro.Location = New System.Drawing.Point(172, 300)
        Me.txtNro.Name = "txtNro"
        Me.txtNro.Size = New System.Drawing.Size(150, 20)
        Me.txtNro.TabIndex = 10
        '
        'txtComplemento
        '
        Me.txtComplemento.Location = New System.Drawing.Point(332, 300)
        Me.txtComplemento.Name = "txtComplemento"
        Me.txtComplemento.Size = New System.Drawing.Size(150, 20)
        Me.txtComplemento.TabIndex = 11
        '
        'txtCodigoCidade
        '
        Me.txtCodigoCidade.Location = New System.Drawing.Point(12, 330)
        Me.txtCodigoCidade.Name = "txtCodigoCidade"
        Me.txtCodigoCidade.Size = New System.Drawing.Size(150, 20)
        Me.txtCodigoCidade.TabIndex = 12
        '
        'cmbUF
        '
        Me.cmbUF.Location = New System.Drawing.Point(172, 330)
        Me.cmbUF.Name = "cmbUF"
        Me.cmbUF.Size = New System.Drawing.Size(150, 21)
        Me.cmbUF.TabIndex = 13
        '
        'txtCEP
        '
        Me.txtCEP.Location = New System.Drawing.Point(332, 330)
        Me.txtCEP.Name = "txtCEP"
        Me.txtCEP.Size = New System.Drawing.Size(150, 20)
        Me.txtCEP.TabIndex = 14
        '
        'txtCidade
        '
        Me.txtCidade.Location = New System.Drawing.Point(12, 360)
        Me.txtCidade.Name = "txtCidade"
        Me.txtCidade.Size = New System.Drawing.Size(150, 20)
        Me.txtCidade.TabIndex = 15
        '
        'txtBairro
        '
        Me.txtBairro.Location = New System.Drawing.Point(172, 360)
        Me.txtBairro.Name = "txtBairro"
        Me.txtBairro.Size = New System.Drawing.Size(150, 20)
        Me.txtBairro.TabIndex = 16
        '
        'txtEndereco
        '
        Me.txtEndereco.Location = New System.Drawing.Point(332, 360)
        Me.txtEndereco.Name = "txtEndereco"
        Me.txtEndereco.Size = New System.Drawing.Size(150, 20)
        Me.txtEndereco.TabIndex = 17
        '
        'txtCRC
        '
        Me.txtCRC.Location = New System.Drawing.Point(12, 390)
        Me.txtCRC.Name = "txtCRC"
        Me.txtCRC.Size = New System.Drawing.Size(150, 20)
        Me.txtCRC.TabIndex = 18
        '
        'txtFAX
        '
        Me.txtFAX.Location = New System.Drawing.Point(172, 390)
        Me.txtFAX.Name = "txtFAX"
        Me.txtFAX.Size = New System.Drawing.Size(150, 20)
        Me.txtFAX.TabIndex = 19
        '
        'txtTelefone
        '
        Me.txtTelefone.Location = New System.Drawing.Point(332, 390)
        Me.txtTelefone.Name = "txtTelefone"
        Me.txtTelefone.Size = New System.Drawing.Size(150, 20)
        Me.txtTelefone.TabIndex = 20
        '
        'txtCNPJContabilista
        '
        Me.txtCNPJContabilista.Location = New System.Drawing.Point(12, 420)
        Me.txtCNPJContabilista.Name = "txtCNPJContabilista"
        Me.txtCNPJContabilista.Size = New System.Drawing.Size(150, 20)
        Me.txtCNPJContabilista.TabIndex = 21
        '
        'frmUsuariosAdmin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 442)
        Me.Controls.Add(Me.txtCNPJContabilista)
        Me.Controls.Add(Me.txtTelefone)
        Me.Controls.Add(Me.txtFAX)
        Me.Controls.Add(Me.txtCRC)
        Me.Controls.Add(Me.txtEndereco)
        Me.Controls.Add(Me.txtBairro)
        Me.Controls.Add(Me.txtCidade)
        Me.Controls.Add(Me.txtCEP)
        Me.Controls.Add(Me.cmbUF)
        Me.Controls.Add(Me.txtCodigoCidade)
        Me.Controls.Add(Me.txtComplemento)
        Me.Controls.Add(Me.txtNro)
        Me.Controls.Add(Me.btnReplicarFlagPermissoes)
        Me.Controls.Add(Me.chkBloqueioAplicacao)
        Me.Controls.Add(Me.txtCfopBloqueio)
        Me.Controls.Add(Me.txtUsuario)
        Me.Controls.Add(Me.lstSim)
        Me.Controls.Add(Me.cmbStatus)
        Me.Controls.Add(Me.txtNome)
        Me.Controls.Add(Me.txtCPF)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmUsuariosAdmin"
        Me.Text = "Usuários"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRFDMonitorLMC_2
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRFDMonitorLMC_2))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnSair = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblSeparador = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnImportar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.txtCompetencia = New System.Windows.Forms.DateTimePicker()
        Me.btnGerar = New System.Windows.Forms.Button()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.btnValidar = New System.Windows.Forms.Button()
        Me.grmImprimir = New System.Windows.Forms.GroupBox()
        Me.txtOrdem = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCapacidade = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtFolha = New System.Windows.Forms.TextBox()
        Me.txtDistribuidora = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDiaAte = New System.Windows.Forms.TextBox()
        Me.txtDiaDe = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ofd = New System.Windows.Forms.OpenFileDialog()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.lblStatus = New System.Windows.Forms.ToolStripLabel()
        Me.chkConfirmo = New System.Windows.Forms.CheckBox()
        Me.lblSituacao = New System.Windows.Forms.Label()
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip1.SuspendLayout()
        Me.grmImprimir.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSair, Me.ToolStripSeparator4, Me.ToolStripLabel1, Me.lblSeparador, Me.ToolStripSeparator3, Me.btnRefresh, Me.ToolStripSeparator1, Me.btnImportar, Me.ToolStripSeparator2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(541, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnSair
        '
        Me.btnSair.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSair.Image = CType(resources.GetObject("btnSair.Image"), System.Drawing.Image)
        Me.btnSair.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(23, 22)
        Me.btnSair.Text = "ToolStripButton4"
        Me.btnSair.ToolTipText = "Sair Fechando a Tela"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(81, 22)
        Me.ToolStripLabel1.Text = "Competência:"
        '
        'lblSeparador
        '
        Me.lblSeparador.AutoSize = False
        Me.lblSeparador.Name = "lblSeparador"
        Me.lblSeparador.Size = New System.Drawing.Size(90, 22)
        Me.lblSeparador.Text = "(invisivel)"
        Me.lblSeparador.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnImportar
        '
        Me.btnImportar.Image = My.Resources.Resources.MoveToFolderHS
        Me.btnImportar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnImportar.Name = "btnImportar"
        Me.btnImportar.Size = New System.Drawing.Size(216, 22)
        Me.btnImportar.Text = "Importar Bloco 1300 do TXT do PVA"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "eps_closedHS.png")
        Me.ImageList1.Images.SetKeyName(1, "spacer.gif")
        '
        'txtCompetencia
        '
        Me.txtCompetencia.CustomFormat = "MM/yyyy"
        Me.txtCompetencia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtCompetencia.Location = New System.Drawing.Point(125, 3)
        Me.txtCompetencia.Name = "txtCompetencia"
        Me.txtCompetencia.ShowUpDown = True
        Me.txtCompetencia.Size = New System.Drawing.Size(82, 20)
        Me.txtCompetencia.TabIndex = 171
        '
        'btnGerar
        '
        Me.btnGerar.Image = My.Resources.Resources.compareversionsHS
        Me.btnGerar.Location = New System.Drawing.Point(12, 511)
        Me.btnGerar.Name = "btnGerar"
        Me.btnGerar.Size = New System.Drawing.Size(67, 31)
        Me.btnGerar.TabIndex = 172
        Me.btnGerar.Text = "Gerar"
        Me.btnGerar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnGerar.UseVisualStyleBackColor = True
        '
        'btnImprimir
        '
        Me.btnImprimir.Image = My.Resources.Resources.PrintHS
        Me.btnImprimir.Location = New System.Drawing.Point(355, 18)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(75, 27)
        Me.btnImprimir.TabIndex = 173
        Me.btnImprimir.Text = "Imprimir"
        Me.btnImprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnImprimir.UseVisualStyleBackColor = True
        '
        'btnValidar
        '
        Me.btnValidar.Image = My.Resources.Resources.CheckGrammarHS
        Me.btnValidar.Location = New System.Drawing.Point(12, 470)
        Me.btnValidar.Name = "btnValidar"
        Me.btnValidar.Size = New System.Drawing.Size(67, 31)
        Me.btnValidar.TabIndex = 174
        Me.btnValidar.Text = "Validar"
        Me.btnValidar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnValidar.UseVisualStyleBackColor = True
        '
        'grmImprimir
        '
        Me.grmImprimir.Controls.Add(Me.txtOrdem)
        Me.grmImprimir.Controls.Add(Me.Label6)
        Me.grmImprimir.Controls.Add(Me.Label5)
        Me.grmImprimir.Controls.Add(Me.txtCapacidade)
        Me.grmImprimir.Controls.Add(Me.Label4)
        Me.grmImprimir.Controls.Add(Me.txtFolha)
        Me.grmImprimir.Controls.Add(Me.txtDistribuidora)
        Me.grmImprimir.Controls.Add(Me.Label3)
        Me.grmImprimir.Controls.Add(Me.txtDiaAte)
        Me.grmImprimir.Controls.Add(Me.txtDiaDe)
        Me.grmImprimir.Controls.Add(Me.Label2)
        Me.grmImprimir.Controls.Add(Me.Label1)
        Me.grmImprimir.Controls.Add(Me.btnImprimir)
        Me.grmImprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grmImprimir.Location = New System.Drawing.Point(85, 470)
        Me.grmImprimir.Name = "grmImprimir"
        Me.grmImprimir.Size = New System.Drawing.Size(450, 128)
        Me.grmImprimir.TabIndex = 175
        Me.grmImprimir.TabStop = False
        Me.grmImprimir.Text = "Faixa de Impressão:"
        '
        'txtOrdem
        '
        Me.txtOrdem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrdem.Location = New System.Drawing.Point(264, 100)
        Me.txtOrdem.MaxLength = 30
        Me.txtOrdem.Name = "txtOrdem"
        Me.txtOrdem.Size = New System.Drawing.Size(116, 20)
        Me.txtOrdem.TabIndex = 185
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(194, 103)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 13)
        Me.Label6.TabIndex = 184
        Me.Label6.Text = "Nro. Ordem:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(15, 107)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 13)
        Me.Label5.TabIndex = 183
        Me.Label5.Text = "Capacidade: "
        '
        'txtCapacidade
        '
        Me.txtCapacidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCapacidade.Location = New System.Drawing.Point(89, 100)
        Me.txtCapacidade.MaxLength = 30
        Me.txtCapacidade.Name = "txtCapacidade"
        Me.txtCapacidade.Size = New System.Drawing.Size(76, 20)
        Me.txtCapacidade.TabIndex = 182
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(139, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(119, 13)
        Me.Label4.TabIndex = 181
        Me.Label4.Text = "Nro Folha p/ Dia Inicial:"
        '
        'txtFolha
        '
        Me.txtFolha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFolha.Location = New System.Drawing.Point(264, 44)
        Me.txtFolha.MaxLength = 30
        Me.txtFolha.Name = "txtFolha"
        Me.txtFolha.Size = New System.Drawing.Size(40, 20)
        Me.txtFolha.TabIndex = 180
        '
        'txtDistribuidora
        '
        Me.txtDistribuidora.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDistribuidora.Location = New System.Drawing.Point(89, 74)
        Me.txtDistribuidora.MaxLength = 30
        Me.txtDistribuidora.Name = "txtDistribuidora"
        Me.txtDistribuidora.Size = New System.Drawing.Size(291, 20)
        Me.txtDistribuidora.TabIndex = 179
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(15, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 13)
        Me.Label3.TabIndex = 178
        Me.Label3.Text = "Distribuidora:"
        '
        'txtDiaAte
        '
        Me.txtDiaAte.Location = New System.Drawing.Point(89, 48)
        Me.txtDiaAte.MaxLength = 2
        Me.txtDiaAte.Name = "txtDiaAte"
        Me.txtDiaAte.Size = New System.Drawing.Size(35, 20)
        Me.txtDiaAte.TabIndex = 177
        Me.txtDiaAte.Text = "99"
        Me.txtDiaAte.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDiaDe
        '
        Me.txtDiaDe.Location = New System.Drawing.Point(89, 22)
        Me.txtDiaDe.MaxLength = 2
        Me.txtDiaDe.Name = "txtDiaDe"
        Me.txtDiaDe.Size = New System.Drawing.Size(35, 20)
        Me.txtDiaDe.TabIndex = 176
        Me.txtDiaDe.Text = "99"
        Me.txtDiaDe.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 175
        Me.Label2.Text = "Dia Final:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 13)
        Me.Label1.TabIndex = 174
        Me.Label1.Text = "Dia Inicial:"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(-2, 28)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(543, 410)
        Me.DataGridView1.TabIndex = 176
        '
        'ofd
        '
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProgressBar1, Me.lblStatus})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 601)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(541, 25)
        Me.ToolStrip2.TabIndex = 179
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(100, 22)
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(55, 22)
        Me.lblStatus.Text = "lblStatus:"
        '
        'chkConfirmo
        '
        Me.chkConfirmo.AutoSize = True
        Me.chkConfirmo.Enabled = False
        Me.chkConfirmo.Location = New System.Drawing.Point(12, 444)
        Me.chkConfirmo.Name = "chkConfirmo"
        Me.chkConfirmo.Size = New System.Drawing.Size(343, 17)
        Me.chkConfirmo.TabIndex = 180
        Me.chkConfirmo.Text = "Confirmo que não houve movimento para as inconsistências a cima"
        Me.chkConfirmo.UseVisualStyleBackColor = True
        '
        'lblSituacao
        '
        Me.lblSituacao.AutoSize = True
        Me.lblSituacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSituacao.ForeColor = System.Drawing.Color.Red
        Me.lblSituacao.Location = New System.Drawing.Point(371, 442)
        Me.lblSituacao.Name = "lblSituacao"
        Me.lblSituacao.Size = New System.Drawing.Size(104, 15)
        Me.lblSituacao.TabIndex = 181
        Me.lblSituacao.Text = "Situacao L.M.C"
        '
        'btnRefresh
        '
        Me.btnRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRefresh.Image = My.Resources.Resources.RefreshDocViewHS
        Me.btnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(23, 22)
        Me.btnRefresh.Text = "ToolStripButton1"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'frmRFDMonitorLMC_2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(541, 626)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblSituacao)
        Me.Controls.Add(Me.chkConfirmo)
        Me.Controls.Add(Me.txtCompetencia)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.grmImprimir)
        Me.Controls.Add(Me.btnValidar)
        Me.Controls.Add(Me.btnGerar)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRFDMonitorLMC_2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "(RFD) - Gerar L.M.C."
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.grmImprimir.ResumeLayout(False)
        Me.grmImprimir.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSair As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtCompetencia As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnGerar As System.Windows.Forms.Button
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents btnValidar As System.Windows.Forms.Button
    Friend WithEvents grmImprimir As System.Windows.Forms.GroupBox
    Friend WithEvents txtDiaAte As System.Windows.Forms.TextBox
    Friend WithEvents txtDiaDe As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents txtDistribuidora As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtFolha As System.Windows.Forms.TextBox
    Friend WithEvents btnImportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ofd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblSeparador As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtOrdem As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCapacidade As System.Windows.Forms.TextBox
    Friend WithEvents chkConfirmo As System.Windows.Forms.CheckBox
    Friend WithEvents lblSituacao As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTORROREXConsultaNFEEventosSaidas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTORROREXConsultaNFEEventosSaidas))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.btnSair = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.btnFiltro = New System.Windows.Forms.ToolStripDropDownButton
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator
        Me.btnFiltrarChave = New System.Windows.Forms.ToolStripMenuItem
        Me.txtFiltroChave = New System.Windows.Forms.ToolStripTextBox
        Me.btnFiltrarNFE = New System.Windows.Forms.ToolStripMenuItem
        Me.txtFiltroNFE = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.btnLimparFiltros = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton
        Me.ImprimirRelatórioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.btnExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.lblPeriodo = New System.Windows.Forms.ToolStripLabel
        Me.txtDe = New System.Windows.Forms.DateTimePicker
        Me.txtAte = New System.Windows.Forms.DateTimePicker
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.sfd = New System.Windows.Forms.SaveFileDialog
        Me.fbd = New System.Windows.Forms.FolderBrowserDialog
        Me.lblAte = New System.Windows.Forms.Label
        Me.BarraStatus = New System.Windows.Forms.StatusStrip
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStrip.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BarraStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSair, Me.ToolStripSeparator6, Me.btnRefresh, Me.ToolStripSeparator5, Me.btnFiltro, Me.ToolStripSeparator1, Me.ToolStripSplitButton1, Me.ToolStripSeparator4, Me.lblPeriodo})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1167, 25)
        Me.ToolStrip.TabIndex = 3
        Me.ToolStrip.Text = "ToolStrip1"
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
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'btnRefresh
        '
        Me.btnRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRefresh.Image = My.Resources.Resources.RefreshDocViewHS
        Me.btnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(23, 22)
        Me.btnRefresh.Text = "ToolStripButton1"
        Me.btnRefresh.ToolTipText = "Listar Arquivos Transmitidos"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'btnFiltro
        '
        Me.btnFiltro.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFiltro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem12, Me.btnFiltrarChave, Me.btnFiltrarNFE, Me.ToolStripMenuItem3, Me.btnLimparFiltros})
        Me.btnFiltro.Image = My.Resources.Resources.Filter2HS
        Me.btnFiltro.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFiltro.Name = "btnFiltro"
        Me.btnFiltro.Size = New System.Drawing.Size(29, 22)
        Me.btnFiltro.Text = "ToolStripDropDownButton1"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(180, 6)
        '
        'btnFiltrarChave
        '
        Me.btnFiltrarChave.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtFiltroChave})
        Me.btnFiltrarChave.Name = "btnFiltrarChave"
        Me.btnFiltrarChave.Size = New System.Drawing.Size(183, 22)
        Me.btnFiltrarChave.Text = "Filtrar Chave Acesso "
        '
        'txtFiltroChave
        '
        Me.txtFiltroChave.Name = "txtFiltroChave"
        Me.txtFiltroChave.Size = New System.Drawing.Size(300, 23)
        '
        'btnFiltrarNFE
        '
        Me.btnFiltrarNFE.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtFiltroNFE})
        Me.btnFiltrarNFE.Name = "btnFiltrarNFE"
        Me.btnFiltrarNFE.Size = New System.Drawing.Size(183, 22)
        Me.btnFiltrarNFE.Text = "Filtrar Numero NFE"
        '
        'txtFiltroNFE
        '
        Me.txtFiltroNFE.Name = "txtFiltroNFE"
        Me.txtFiltroNFE.Size = New System.Drawing.Size(250, 23)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(180, 6)
        '
        'btnLimparFiltros
        '
        Me.btnLimparFiltros.Name = "btnLimparFiltros"
        Me.btnLimparFiltros.Size = New System.Drawing.Size(183, 22)
        Me.btnLimparFiltros.Text = "Limpar Filtros"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImprimirRelatórioToolStripMenuItem, Me.btnExcel})
        Me.ToolStripSplitButton1.Image = My.Resources.Resources.OptionsHS
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(32, 22)
        Me.ToolStripSplitButton1.Text = "ToolStripSplitButton1"
        '
        'ImprimirRelatórioToolStripMenuItem
        '
        Me.ImprimirRelatórioToolStripMenuItem.Image = My.Resources.Resources.PrintHS
        Me.ImprimirRelatórioToolStripMenuItem.Name = "ImprimirRelatórioToolStripMenuItem"
        Me.ImprimirRelatórioToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.ImprimirRelatórioToolStripMenuItem.Text = "Imprimir Relatório"
        '
        'btnExcel
        '
        Me.btnExcel.Image = My.Resources.Resources.excel
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(197, 22)
        Me.btnExcel.Text = "Exportar Grid Para Excel"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'lblPeriodo
        '
        Me.lblPeriodo.AutoSize = False
        Me.lblPeriodo.Name = "lblPeriodo"
        Me.lblPeriodo.Size = New System.Drawing.Size(115, 22)
        Me.lblPeriodo.Text = "Período:"
        Me.lblPeriodo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDe
        '
        Me.txtDe.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDe.Location = New System.Drawing.Point(196, 3)
        Me.txtDe.Name = "txtDe"
        Me.txtDe.Size = New System.Drawing.Size(89, 20)
        Me.txtDe.TabIndex = 4
        Me.txtDe.Value = New Date(2008, 7, 15, 0, 0, 0, 0)
        '
        'txtAte
        '
        Me.txtAte.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtAte.Location = New System.Drawing.Point(325, 3)
        Me.txtAte.Name = "txtAte"
        Me.txtAte.Size = New System.Drawing.Size(89, 20)
        Me.txtAte.TabIndex = 5
        Me.txtAte.Value = New Date(2008, 7, 15, 0, 0, 0, 0)
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(0, 31)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(1167, 501)
        Me.DataGridView1.TabIndex = 6
        '
        'lblAte
        '
        Me.lblAte.AutoSize = True
        Me.lblAte.Location = New System.Drawing.Point(291, 6)
        Me.lblAte.Name = "lblAte"
        Me.lblAte.Size = New System.Drawing.Size(28, 13)
        Me.lblAte.TabIndex = 7
        Me.lblAte.Text = "ATÉ"
        Me.lblAte.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BarraStatus
        '
        Me.BarraStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatus})
        Me.BarraStatus.Location = New System.Drawing.Point(0, 535)
        Me.BarraStatus.Name = "BarraStatus"
        Me.BarraStatus.Size = New System.Drawing.Size(1167, 24)
        Me.BarraStatus.TabIndex = 10
        Me.BarraStatus.Text = "StatusStrip1"
        '
        'lblStatus
        '
        Me.lblStatus.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.lblStatus.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.lblStatus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(73, 19)
        Me.lblStatus.Text = "Mensagem:"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmTORROREXConsultaNFEEventosSaidas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1167, 559)
        Me.Controls.Add(Me.BarraStatus)
        Me.Controls.Add(Me.lblAte)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.txtAte)
        Me.Controls.Add(Me.txtDe)
        Me.Controls.Add(Me.ToolStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmTORROREXConsultaNFEEventosSaidas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestão de eventos manifestação NFE Saídas"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BarraStatus.ResumeLayout(False)
        Me.BarraStatus.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtDe As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtAte As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sfd As System.Windows.Forms.SaveFileDialog
    Friend WithEvents fbd As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lblAte As System.Windows.Forms.Label
    Friend WithEvents btnSair As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnFiltro As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnFiltrarChave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtFiltroChave As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnFiltrarNFE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtFiltroNFE As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnLimparFiltros As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BarraStatus As System.Windows.Forms.StatusStrip
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblPeriodo As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ImprimirRelatórioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnExcel As System.Windows.Forms.ToolStripMenuItem
End Class

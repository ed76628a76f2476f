<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmTORROREXBrowseIE
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.lblMensagem = New System.Windows.Forms.Label()
        Me.StatusBar = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PanelNotificacao = New System.Windows.Forms.Panel()
        Me.lblAcaoNotificacao = New System.Windows.Forms.Label()
        Me.cmbAcaoNotificacao = New System.Windows.Forms.ComboBox()
        Me.btnOKAcao = New System.Windows.Forms.Button()
        Me.PanelGeral = New System.Windows.Forms.Panel()
        Me.StatusBar.SuspendLayout()
        Me.PanelNotificacao.SuspendLayout()
        Me.PanelGeral.SuspendLayout()
        Me.SuspendLayout()
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(1094, 576)
        Me.WebBrowser1.TabIndex = 1
        '
        'lblMensagem
        '
        Me.lblMensagem.BackColor = System.Drawing.Color.Transparent
        Me.lblMensagem.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMensagem.Location = New System.Drawing.Point(3, 188)
        Me.lblMensagem.Name = "lblMensagem"
        Me.lblMensagem.Size = New System.Drawing.Size(1068, 192)
        Me.lblMensagem.TabIndex = 2
        Me.lblMensagem.Text = "Label1"
        Me.lblMensagem.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblMensagem.Visible = False
        '
        'StatusBar
        '
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusBar.Location = New System.Drawing.Point(0, 620)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Size = New System.Drawing.Size(1094, 22)
        Me.StatusBar.TabIndex = 17
        Me.StatusBar.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(223, 17)
        Me.ToolStripStatusLabel1.Text = "Digite [Ctrl] + F para Localizar no Texto"
        '
        'PanelNotificacao
        '
        Me.PanelNotificacao.BackColor = System.Drawing.Color.Yellow
        Me.PanelNotificacao.Controls.Add(Me.lblAcaoNotificacao)
        Me.PanelNotificacao.Controls.Add(Me.cmbAcaoNotificacao)
        Me.PanelNotificacao.Controls.Add(Me.btnOKAcao)
        Me.PanelNotificacao.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelNotificacao.Location = New System.Drawing.Point(0, 576)
        Me.PanelNotificacao.Name = "PanelNotificacao"
        Me.PanelNotificacao.Size = New System.Drawing.Size(1094, 44)
        Me.PanelNotificacao.TabIndex = 18
        '
        'lblAcaoNotificacao
        '
        Me.lblAcaoNotificacao.AutoSize = True
        Me.lblAcaoNotificacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcaoNotificacao.Location = New System.Drawing.Point(490, 16)
        Me.lblAcaoNotificacao.Name = "lblAcaoNotificacao"
        Me.lblAcaoNotificacao.Size = New System.Drawing.Size(119, 13)
        Me.lblAcaoNotificacao.TabIndex = 2
        Me.lblAcaoNotificacao.Text = "Selecione a Opção:"
        '
        'cmbAcaoNotificacao
        '
        Me.cmbAcaoNotificacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAcaoNotificacao.FormattingEnabled = True
        Me.cmbAcaoNotificacao.Location = New System.Drawing.Point(615, 13)
        Me.cmbAcaoNotificacao.Name = "cmbAcaoNotificacao"
        Me.cmbAcaoNotificacao.Size = New System.Drawing.Size(194, 21)
        Me.cmbAcaoNotificacao.TabIndex = 1
        '
        'btnOKAcao
        '
        Me.btnOKAcao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOKAcao.Location = New System.Drawing.Point(826, 11)
        Me.btnOKAcao.Name = "btnOKAcao"
        Me.btnOKAcao.Size = New System.Drawing.Size(88, 23)
        Me.btnOKAcao.TabIndex = 0
        Me.btnOKAcao.Text = "Confirmar"
        Me.btnOKAcao.UseVisualStyleBackColor = True
        '
        'PanelGeral
        '
        Me.PanelGeral.Controls.Add(Me.lblMensagem)
        Me.PanelGeral.Controls.Add(Me.WebBrowser1)
        Me.PanelGeral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelGeral.Location = New System.Drawing.Point(0, 0)
        Me.PanelGeral.Name = "PanelGeral"
        Me.PanelGeral.Size = New System.Drawing.Size(1094, 576)
        Me.PanelGeral.TabIndex = 19
        '
        'frmTORROREXBrowseIE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1094, 642)
        Me.Controls.Add(Me.PanelGeral)
        Me.Controls.Add(Me.PanelNotificacao)
        Me.Controls.Add(Me.StatusBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTORROREXBrowseIE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TORROREXBrowseIE"
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.PanelNotificacao.ResumeLayout(False)
        Me.PanelNotificacao.PerformLayout()
        Me.PanelGeral.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents lblMensagem As Label
    Friend WithEvents StatusBar As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents PanelNotificacao As Panel
    Friend WithEvents btnOKAcao As Button
    Friend WithEvents PanelGeral As Panel
    Friend WithEvents lblAcaoNotificacao As Label
    Friend WithEvents cmbAcaoNotificacao As ComboBox
End Class

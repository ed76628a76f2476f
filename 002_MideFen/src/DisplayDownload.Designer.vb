<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DisplayDownload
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
        Me.components = New System.ComponentModel.Container
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.lblESC = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblKBytesTotal = New System.Windows.Forms.Label
        Me.lblKBytesRecebido = New System.Windows.Forms.Label
        Me.lblKBytesRestante = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblPercConcluido = New System.Windows.Forms.Label
        Me.lblPercRestante = New System.Windows.Forms.Label
        Me.lblArquivoProvavel = New System.Windows.Forms.Label
        Me.lblHorario = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblTempoDecorrido = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(3, 80)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(544, 23)
        Me.ProgressBar1.TabIndex = 0
        '
        'lblESC
        '
        Me.lblESC.Location = New System.Drawing.Point(3, 105)
        Me.lblESC.Name = "lblESC"
        Me.lblESC.Size = New System.Drawing.Size(546, 15)
        Me.lblESC.TabIndex = 4
        Me.lblESC.Text = "( Tecle [ESC] para abortar )"
        Me.lblESC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Green
        Me.Label2.Location = New System.Drawing.Point(284, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Total Kbytes Download:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(298, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(106, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "( - ) Kbytes Baixados:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblKBytesTotal
        '
        Me.lblKBytesTotal.ForeColor = System.Drawing.Color.Green
        Me.lblKBytesTotal.Location = New System.Drawing.Point(403, 9)
        Me.lblKBytesTotal.Name = "lblKBytesTotal"
        Me.lblKBytesTotal.Size = New System.Drawing.Size(84, 13)
        Me.lblKBytesTotal.TabIndex = 7
        Me.lblKBytesTotal.Text = "###,###,##0.0"
        Me.lblKBytesTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblKBytesRecebido
        '
        Me.lblKBytesRecebido.ForeColor = System.Drawing.Color.Blue
        Me.lblKBytesRecebido.Location = New System.Drawing.Point(403, 27)
        Me.lblKBytesRecebido.Name = "lblKBytesRecebido"
        Me.lblKBytesRecebido.Size = New System.Drawing.Size(84, 13)
        Me.lblKBytesRecebido.TabIndex = 8
        Me.lblKBytesRecebido.Text = "###,###,##0.0"
        Me.lblKBytesRecebido.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblKBytesRestante
        '
        Me.lblKBytesRestante.ForeColor = System.Drawing.Color.Red
        Me.lblKBytesRestante.Location = New System.Drawing.Point(403, 45)
        Me.lblKBytesRestante.Name = "lblKBytesRestante"
        Me.lblKBytesRestante.Size = New System.Drawing.Size(84, 13)
        Me.lblKBytesRestante.TabIndex = 11
        Me.lblKBytesRestante.Text = "###,###,##0.0"
        Me.lblKBytesRestante.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(290, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(114, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "( = ) Kbytes Restantes:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.download_FTP_00
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(272, 62)
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        '
        'lblPercConcluido
        '
        Me.lblPercConcluido.AutoSize = True
        Me.lblPercConcluido.ForeColor = System.Drawing.Color.Blue
        Me.lblPercConcluido.Location = New System.Drawing.Point(490, 27)
        Me.lblPercConcluido.Name = "lblPercConcluido"
        Me.lblPercConcluido.Size = New System.Drawing.Size(57, 13)
        Me.lblPercConcluido.TabIndex = 13
        Me.lblPercConcluido.Text = "( 999,9 % )"
        Me.lblPercConcluido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPercRestante
        '
        Me.lblPercRestante.AutoSize = True
        Me.lblPercRestante.ForeColor = System.Drawing.Color.Red
        Me.lblPercRestante.Location = New System.Drawing.Point(490, 44)
        Me.lblPercRestante.Name = "lblPercRestante"
        Me.lblPercRestante.Size = New System.Drawing.Size(57, 13)
        Me.lblPercRestante.TabIndex = 14
        Me.lblPercRestante.Text = "( 999,9 % )"
        Me.lblPercRestante.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblArquivoProvavel
        '
        Me.lblArquivoProvavel.ForeColor = System.Drawing.Color.Blue
        Me.lblArquivoProvavel.Location = New System.Drawing.Point(44, 40)
        Me.lblArquivoProvavel.Name = "lblArquivoProvavel"
        Me.lblArquivoProvavel.Size = New System.Drawing.Size(192, 13)
        Me.lblArquivoProvavel.TabIndex = 15
        Me.lblArquivoProvavel.Text = "lblArquivoProvavel"
        Me.lblArquivoProvavel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHorario
        '
        Me.lblHorario.Location = New System.Drawing.Point(404, 60)
        Me.lblHorario.Name = "lblHorario"
        Me.lblHorario.Size = New System.Drawing.Size(141, 20)
        Me.lblHorario.TabIndex = 16
        Me.lblHorario.Text = "Horário: 99:99:99"
        Me.lblHorario.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'lblTempoDecorrido
        '
        Me.lblTempoDecorrido.Location = New System.Drawing.Point(263, 60)
        Me.lblTempoDecorrido.Name = "lblTempoDecorrido"
        Me.lblTempoDecorrido.Size = New System.Drawing.Size(141, 20)
        Me.lblTempoDecorrido.TabIndex = 17
        Me.lblTempoDecorrido.Text = "Tempo Decorrido: 99:99:99"
        Me.lblTempoDecorrido.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DisplayDownload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(549, 122)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblTempoDecorrido)
        Me.Controls.Add(Me.lblHorario)
        Me.Controls.Add(Me.lblArquivoProvavel)
        Me.Controls.Add(Me.lblPercRestante)
        Me.Controls.Add(Me.lblPercConcluido)
        Me.Controls.Add(Me.lblKBytesRestante)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblKBytesRecebido)
        Me.Controls.Add(Me.lblKBytesTotal)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblESC)
        Me.Controls.Add(Me.ProgressBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DisplayDownload"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TORROREXMonitor.NET: Download Arquivo(s)"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblESC As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblKBytesTotal As System.Windows.Forms.Label
    Friend WithEvents lblKBytesRecebido As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblKBytesRestante As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblPercConcluido As System.Windows.Forms.Label
    Friend WithEvents lblPercRestante As System.Windows.Forms.Label
    Friend WithEvents lblArquivoProvavel As System.Windows.Forms.Label
    Friend WithEvents lblHorario As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblTempoDecorrido As System.Windows.Forms.Label
End Class

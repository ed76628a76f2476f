Partial Class frmNFC
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.lblSerie = New System.Windows.Forms.ToolStripLabel
        Me.cmbSerie = New System.Windows.Forms.ToolStripComboBox
        Me.txtDe = New System.Windows.Forms.DateTimePicker
        Me.txtAte = New System.Windows.Forms.DateTimePicker
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.BarraStatus = New System.Windows.Forms.StatusStrip
        Me.lblStatusProgressBar = New System.Windows.Forms.ToolStripProgressBar
        Me.ToolStrip1.SuspendLayout()
        Me.BarraStatus.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblSerie, Me.cmbSerie})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'lblSerie
        '
        Me.lblSerie.Name = "lblSerie"
        Me.lblSerie.Text = "Série"
        '
        'cmbSerie
        '
        Me.cmbSerie.Name = "cmbSerie"
        '
        'txtDe
        '
        Me.txtDe.Location = New System.Drawing.Point(6, 28)
        Me.txtDe.Name = "txtDe"
        Me.txtDe.Size = New System.Drawing.Size(120, 20)
        Me.txtDe.TabIndex = 0
        '
        'txtAte
        '
        Me.txtAte.Location = New System.Drawing.Point(136, 28)
        Me.txtAte.Name = "txtAte"
        Me.txtAte.Size = New System.Drawing.Size(120, 20)
        Me.txtAte.TabIndex = 1
        '
        'DataGridView1
        '
        Me.DataGridView1.Location = New System.Drawing.Point(6, 54)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(988, 400)
        Me.DataGridView1.TabIndex = 2
        '
        'BarraStatus
        '
        Me.BarraStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatusProgressBar})
        Me.BarraStatus.Name = "BarraStatus"
        Me.BarraStatus.TabIndex = 3
        '
        'lblStatusProgressBar
        '
        Me.lblStatusProgressBar.Name = "lblStatusProgressBar"
        '
        'frmNFC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 482)
        Me.Controls.Add(Me.BarraStatus)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.txtAte)
        Me.Controls.Add(Me.txtDe)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmNFC"
        Me.Text = "frmNFC"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BarraStatus.ResumeLayout(False)
        Me.BarraStatus.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

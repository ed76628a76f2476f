<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DisplayExportExcel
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
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.lblRegistros = New System.Windows.Forms.Label
        Me.dgvName = New System.Windows.Forms.DataGridView
        Me.lblCelulas = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.dgvName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(-1, 21)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(422, 23)
        Me.ProgressBar1.TabIndex = 0
        '
        'lblRegistros
        '
        Me.lblRegistros.AutoSize = True
        Me.lblRegistros.Location = New System.Drawing.Point(5, 5)
        Me.lblRegistros.Name = "lblRegistros"
        Me.lblRegistros.Size = New System.Drawing.Size(61, 13)
        Me.lblRegistros.TabIndex = 1
        Me.lblRegistros.Text = "lblRegistros"
        '
        'dgvName
        '
        Me.dgvName.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvName.Location = New System.Drawing.Point(98, 5)
        Me.dgvName.Name = "dgvName"
        Me.dgvName.Size = New System.Drawing.Size(79, 38)
        Me.dgvName.TabIndex = 2
        Me.dgvName.Visible = False
        '
        'lblCelulas
        '
        Me.lblCelulas.AutoSize = True
        Me.lblCelulas.Location = New System.Drawing.Point(195, 5)
        Me.lblCelulas.Name = "lblCelulas"
        Me.lblCelulas.Size = New System.Drawing.Size(226, 13)
        Me.lblCelulas.TabIndex = 3
        Me.lblCelulas.Text = "(9999 linhas x 999 colunas = 9999999 celulas)"
        Me.lblCelulas.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(144, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "( Tecle [ESC] para abortar )"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DisplayExportExcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(424, 73)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblCelulas)
        Me.Controls.Add(Me.dgvName)
        Me.Controls.Add(Me.lblRegistros)
        Me.Controls.Add(Me.ProgressBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DisplayExportExcel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ExportExcel"
        CType(Me.dgvName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblRegistros As System.Windows.Forms.Label
    Public WithEvents dgvName As System.Windows.Forms.DataGridView
    Friend WithEvents lblCelulas As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class

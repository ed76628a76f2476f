<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrocaCentralizador2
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
        Me.cmbServidorLocalCentralizador = New System.Windows.Forms.ComboBox()
        Me.lblESC = New System.Windows.Forms.Label()
        Me.cmbExercicio = New System.Windows.Forms.ComboBox()
        Me.btnPopularCombo = New System.Windows.Forms.Button()
        Me.btnTrocaExercicio = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnTrocarSenhaAdmin = New System.Windows.Forms.Button()
        Me.btnOKSenha = New System.Windows.Forms.Button()
        Me.btnCancelSenha = New System.Windows.Forms.Button()
        Me.txtSenha = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSenhaConfirmar = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbServerHist = New System.Windows.Forms.ComboBox()
        Me.chkPorCaixaEntrada = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'cmbServidorLocalCentralizador
        '
        Me.cmbServidorLocalCentralizador.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbServidorLocalCentralizador.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbServidorLocalCentralizador.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbServidorLocalCentralizador.FormattingEnabled = True
        Me.cmbServidorLocalCentralizador.Location = New System.Drawing.Point(3, 21)
        Me.cmbServidorLocalCentralizador.Name = "cmbServidorLocalCentralizador"
        Me.cmbServidorLocalCentralizador.Size = New System.Drawing.Size(484, 24)
        Me.cmbServidorLocalCentralizador.TabIndex = 19
        '
        'lblESC
        '
        Me.lblESC.Location = New System.Drawing.Point(3, 53)
        Me.lblESC.Name = "lblESC"
        Me.lblESC.Size = New System.Drawing.Size(531, 15)
        Me.lblESC.TabIndex = 21
        Me.lblESC.Text = "Selecione Centralizador, clique no botão ao lado ou tecle [ENTER]  para Entrar.  " & _
            " Para abortar tecle [ESC]"
        Me.lblESC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbExercicio
        '
        Me.cmbExercicio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExercicio.FormattingEnabled = True
        Me.cmbExercicio.Location = New System.Drawing.Point(49, 93)
        Me.cmbExercicio.Name = "cmbExercicio"
        Me.cmbExercicio.Size = New System.Drawing.Size(90, 21)
        Me.cmbExercicio.TabIndex = 23
        '
        'btnPopularCombo
        '
        Me.btnPopularCombo.Image = Global.MideFen.My.Resources.Resources.DoubleRightArrowHS
        Me.btnPopularCombo.Location = New System.Drawing.Point(493, 21)
        Me.btnPopularCombo.Name = "btnPopularCombo"
        Me.btnPopularCombo.Size = New System.Drawing.Size(41, 28)
        Me.btnPopularCombo.TabIndex = 20
        Me.btnPopularCombo.UseVisualStyleBackColor = True
        '
        'btnTrocaExercicio
        '
        Me.btnTrocaExercicio.Image = Global.MideFen.My.Resources.Resources.Calendar_scheduleHS
        Me.btnTrocaExercicio.Location = New System.Drawing.Point(12, 88)
        Me.btnTrocaExercicio.Name = "btnTrocaExercicio"
        Me.btnTrocaExercicio.Size = New System.Drawing.Size(31, 28)
        Me.btnTrocaExercicio.TabIndex = 22
        Me.btnTrocaExercicio.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(145, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "(Exercício)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnTrocarSenhaAdmin
        '
        Me.btnTrocarSenhaAdmin.Location = New System.Drawing.Point(410, 92)
        Me.btnTrocarSenhaAdmin.Name = "btnTrocarSenhaAdmin"
        Me.btnTrocarSenhaAdmin.Size = New System.Drawing.Size(124, 24)
        Me.btnTrocarSenhaAdmin.TabIndex = 25
        Me.btnTrocarSenhaAdmin.Text = "Trocar Senha Login"
        Me.btnTrocarSenhaAdmin.UseVisualStyleBackColor = True
        '
        'btnOKSenha
        '
        Me.btnOKSenha.Location = New System.Drawing.Point(469, 161)
        Me.btnOKSenha.Name = "btnOKSenha"
        Me.btnOKSenha.Size = New System.Drawing.Size(63, 24)
        Me.btnOKSenha.TabIndex = 26
        Me.btnOKSenha.Text = "OK"
        Me.btnOKSenha.UseVisualStyleBackColor = True
        '
        'btnCancelSenha
        '
        Me.btnCancelSenha.Location = New System.Drawing.Point(397, 161)
        Me.btnCancelSenha.Name = "btnCancelSenha"
        Me.btnCancelSenha.Size = New System.Drawing.Size(63, 24)
        Me.btnCancelSenha.TabIndex = 27
        Me.btnCancelSenha.Text = "Cancel"
        Me.btnCancelSenha.UseVisualStyleBackColor = True
        '
        'txtSenha
        '
        Me.txtSenha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSenha.Location = New System.Drawing.Point(88, 165)
        Me.txtSenha.MaxLength = 8
        Me.txtSenha.Name = "txtSenha"
        Me.txtSenha.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSenha.Size = New System.Drawing.Size(91, 20)
        Me.txtSenha.TabIndex = 28
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 168)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 13)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Nova Senha:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(195, 167)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 13)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "Confirmar Senha:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSenhaConfirmar
        '
        Me.txtSenhaConfirmar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSenhaConfirmar.Location = New System.Drawing.Point(289, 165)
        Me.txtSenhaConfirmar.MaxLength = 8
        Me.txtSenhaConfirmar.Name = "txtSenhaConfirmar"
        Me.txtSenhaConfirmar.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSenhaConfirmar.Size = New System.Drawing.Size(91, 20)
        Me.txtSenhaConfirmar.TabIndex = 30
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Silver
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 137)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(531, 20)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Entre com a Nova Senha e Confirme"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbServerHist
        '
        Me.cmbServerHist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbServerHist.FormattingEnabled = True
        Me.cmbServerHist.Location = New System.Drawing.Point(209, 93)
        Me.cmbServerHist.Name = "cmbServerHist"
        Me.cmbServerHist.Size = New System.Drawing.Size(44, 21)
        Me.cmbServerHist.TabIndex = 33
        '
        'chkPorCaixaEntrada
        '
        Me.chkPorCaixaEntrada.AutoSize = True
        Me.chkPorCaixaEntrada.Location = New System.Drawing.Point(6, 2)
        Me.chkPorCaixaEntrada.Name = "chkPorCaixaEntrada"
        Me.chkPorCaixaEntrada.Size = New System.Drawing.Size(253, 17)
        Me.chkPorCaixaEntrada.TabIndex = 34
        Me.chkPorCaixaEntrada.Text = "Selecionar Centralizadores por Caixa de Entrada"
        Me.chkPorCaixaEntrada.UseVisualStyleBackColor = True
        '
        'frmTrocaCentralizador2
        '
        Me.AcceptButton = Me.btnPopularCombo
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(539, 192)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkPorCaixaEntrada)
        Me.Controls.Add(Me.cmbServerHist)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtSenhaConfirmar)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtSenha)
        Me.Controls.Add(Me.btnCancelSenha)
        Me.Controls.Add(Me.btnOKSenha)
        Me.Controls.Add(Me.btnTrocarSenhaAdmin)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbExercicio)
        Me.Controls.Add(Me.btnTrocaExercicio)
        Me.Controls.Add(Me.lblESC)
        Me.Controls.Add(Me.btnPopularCombo)
        Me.Controls.Add(Me.cmbServidorLocalCentralizador)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTrocaCentralizador2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "MEUS CENTRALIZADORES"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbServidorLocalCentralizador As System.Windows.Forms.ComboBox
    Friend WithEvents btnPopularCombo As System.Windows.Forms.Button
    Friend WithEvents lblESC As System.Windows.Forms.Label
    Friend WithEvents btnTrocaExercicio As System.Windows.Forms.Button
    Friend WithEvents cmbExercicio As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnTrocarSenhaAdmin As System.Windows.Forms.Button
    Friend WithEvents btnOKSenha As System.Windows.Forms.Button
    Friend WithEvents btnCancelSenha As System.Windows.Forms.Button
    Friend WithEvents txtSenha As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSenhaConfirmar As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbServerHist As System.Windows.Forms.ComboBox
    Friend WithEvents chkPorCaixaEntrada As System.Windows.Forms.CheckBox
End Class

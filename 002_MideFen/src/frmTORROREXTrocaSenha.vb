''' <summary>
''' Lets a user set a new password. OK is enabled only while the typed password passes
''' ValidarSeSenhaForte, and a click goes on only if the confirmation matches,
''' VerificaSenhaValidaNoHistorico throws nothing and the user answers Yes. The caller must set
''' UsuarioLogin and ConnectionStringDB2 before the form loads, because Load rebuilds SEG from
''' UsuarioLogin and every Seguranca database call passes ConnectionStringDB2. Each stage of the
''' save path is written to LoginTrace.TXT, and the form closes after any save attempt.
''' </summary>
Public Class frmTORROREXTrocaSenha

    Private Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' Field initializers run in textual order, so this instance is built before UsuarioLogin is
    ''' assigned; Load replaces it.
    ''' </summary>
    Private SEG As New Seguranca(UsuarioLogin)
    Public ConnectionStringDB2 As String = ""
    Public UsuarioLogin As String = ""

    Private Sub frmTORROREXTrocaSenha_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SEG = New Seguranca(UsuarioLogin)
        lblUsuario.Text = UsuarioLogin
        ' Sets OK's starting state, since TextChanged does not fire on load for text that has not
        ' changed.
        txtSenha_TextChanged(txtSenha, e)
    End Sub

    Private Sub btnCancelSenha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelSenha.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnOKSenha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOKSenha.Click
        If txtSenha.Text.Trim.Length = 0 Then
            MsgBox("Senha Não Informada!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        If txtSenhaConfirmar.Text.Trim.Length = 0 Then
            MsgBox("Confirmação da Senha Não Informada!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        ' Both sides are trimmed, so "abc " and "abc" count as matching.
        If txtSenha.Text.Trim <> txtSenhaConfirmar.Text.Trim Then
            MsgBox("Senha Não Confere!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        Funcoes.GravaLogOperacao("", "", "Validando Login: " & UsuarioLogin.Trim & " - Verificando Historico de Senha na Troca Senha", "LoginTrace.TXT")
        Try
            ' Any exception counts as rejection: its message is shown and nothing is saved.
            SEG.VerificaSenhaValidaNoHistorico(ConnectionStringDB2, UsuarioLogin.Trim, txtSenhaConfirmar.Text.Trim)
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End Try
        If MsgBox("Deseja Alterar a Senha Para a Senha Informada e Confirmada ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Funcoes.GravaLogOperacao("", "", "Validando Login: " & UsuarioLogin.Trim & " - Não Confirmado pelo usuario a Troca de Senha", "LoginTrace.TXT")
            Exit Sub
        End If
        Funcoes.GravaLogOperacao("", "", "Validando Login: " & UsuarioLogin.Trim & " - Salvando Nova Senha", "LoginTrace.TXT")
        Try
            SEG.AlterarSenhaUsuario(ConnectionStringDB2, UsuarioLogin.Trim, txtSenhaConfirmar.Text.Trim)
            MsgBox("Senha Alterada Com Sucesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
        Catch ex As Exception
            Funcoes.GravaLogOperacao("", "", "Validando Login: " & UsuarioLogin.Trim & " - Erro ao Salvar Nova Senha: " & ex.Message, "LoginTrace.TXT")
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "MENSAGEM")
        End Try
        ' Reached after both success and failure, so the form closes either way.
        btnCancelSenha_Click(btnCancelSenha, e)

    End Sub

    Private Sub btnVerSenha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerSenha.Click
        ' Only txtSenha is toggled; the confirmation box keeps whatever mask it already has.
        If txtSenha.PasswordChar = "*" Then
            txtSenha.PasswordChar = ""
            Exit Sub
        End If
        txtSenha.PasswordChar = "*"
    End Sub

    Private Sub txtSenha_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSenha.TextChanged
        ' OK stays enabled only while the trimmed text passes the strength check, the same text
        ' the history check and the save use.
        If SEG.ValidarSeSenhaForte(txtSenha.Text.Trim, txtLOG.Text, 8, 2, 2, 2, 2) = True Then
            btnOKSenha.Enabled = True
        Else
            btnOKSenha.Enabled = False
        End If
    End Sub

End Class

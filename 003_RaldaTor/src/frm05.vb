Public Class frm05

    ''' <summary>
    ''' Shows the text of one file chosen on the validation screen.
    ''' </summary>
    Public ArquivoFonte As String = ""

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub frm05_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = Me.Text & "   (" & ArquivoFonte & ")"
        Try
            txtConteudo.Text = System.IO.File.ReadAllText(ArquivoFonte, System.Text.Encoding.Default)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "MENSAGEM")
        End Try
    End Sub

End Class

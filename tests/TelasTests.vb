Imports System.Windows.Forms
Imports RaldaTor

' frm05 as frmValida's "visualizar" opens it: the caller names the chosen file and the screen
' shows that file's text, with the file in its title.
Public Class TelasTests

    <Fact>
    Public Sub Frm05_MostraOConteudoDoArquivoEscolhido()
        Dim Arquivo As String = Path.GetTempFileName()
        File.WriteAllText(Arquivo, "E14|0001" & vbCrLf & "E15|0001")
        Try
            Using Visualizacao As New frm05
                Visualizacao.ArquivoFonte = Arquivo
                Visualizacao.Show()
                Application.DoEvents()
                Assert.Contains("E15|0001", Visualizacao.Controls.Find("txtConteudo", True)(0).Text)
                Assert.Contains(Arquivo, Visualizacao.Text)
            End Using
        Finally
            File.Delete(Arquivo)
        End Try
    End Sub

    ' The password change enables OK only while the password, trimmed as it is saved, is strong:
    ' spaces around it do not count as its special characters.
    <Fact>
    Public Sub TrocaSenha_OKSoComSenhaForteSemOsEspacos()
        Using Troca As New MideFen.frmTORROREXTrocaSenha
            Troca.UsuarioLogin = "12345678901"
            Troca.Show()
            Dim Senha = Troca.Controls.Find("txtSenha", True)(0)
            Dim OK = Troca.Controls.Find("btnOKSenha", True)(0)
            Senha.Text = "AAbb11!!"
            Assert.True(OK.Enabled)
            Senha.Text = "  AAbb11"
            Assert.False(OK.Enabled)
        End Using
    End Sub

End Class

Imports System.Configuration
Imports System.Reflection
Imports System.Windows.Forms

' The program's start: before the group list, frmMenu's Load fills the status bar and loads the
' user's permissions from the centralizer base's user record.
Public Class InicioTests

    <Fact>
    Public Sub Inicio_MostraEstacaoECentralizadorECarregaPermissoes()
        Dim tipoApp As Type = Assembly.Load("RaldaTor").GetType("RaldaTor.My.MyApplication")
        Dim Settings As SettingsBase = tipoApp.Assembly.GetType("RaldaTor.My.MySettings").GetProperty("Default").GetValue(Nothing)
        Settings("NomeCentralizador") = "CENTRAL TESTE"
        Dim app As Object = Activator.CreateInstance(tipoApp, True)
        tipoApp.GetMethod("OnCreateMainForm", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(app, Nothing)
        Dim frm As Form = tipoApp.GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(app)
        Dim caixas = Mensagens.Durante(frm, AddressOf frm.Show)
        Try
            Dim barra As StatusStrip = frm.Controls.OfType(Of StatusStrip)().Single()
            Assert.Equal("Estação: " & Environment.MachineName, barra.Items("lblWorkstation").Text)
            Assert.Equal("CENTRAL TESTE", barra.Items("lblCentralizador").Text)
            ' Mono has no OleDb: the permissions load ends in the program's message, then the
            ' group list in its own, and the config's permissions stand.
            Assert.Equal({"MENSAGEM", "MENSAGEM"}, caixas)
            Assert.Equal("N", Settings("ConvSintegra"))
            Assert.Equal("S", Settings("RespeitaDataLimite"))
        Finally
            frm.Close()
            Settings("NomeCentralizador") = ""
        End Try
    End Sub

End Class

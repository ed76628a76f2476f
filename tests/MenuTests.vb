Imports System.Reflection
Imports System.Windows.Forms

' The program's start: My.MyApplication creates its main window, frmMenu, with the menus and the
' toolbar that the menu code works on.
Public Class MenuTests

    <Fact>
    Public Sub Inicio_AbreFrmMenuComMenusEBarraDeFerramentas()
        Dim tipoApp As Type = Assembly.Load("RaldaTor").GetType("RaldaTor.My.MyApplication")
        Dim app As Object = Activator.CreateInstance(tipoApp, True)
        tipoApp.GetMethod("OnCreateMainForm", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(app, Nothing)
        Dim frm As Form = tipoApp.GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(app)
        Assert.Equal("RaldaTor.frmMenu", frm.GetType().FullName)

        ' Load fills the group list from the database; Mono has no OleDb, so the program's own
        ' message box (caption MENSAGEM) comes up: the timer notes and closes it.
        Dim caixas = Mensagens.Durante(frm, AddressOf frm.Show)
        Try
            Assert.Contains("MENSAGEM", caixas)
            Assert.True(frm.Visible)
            Assert.Equal(3, frm.MainMenuStrip.Items.Count)
            Dim itens As New Dictionary(Of String, ToolStripItem)
            For Each barra As ToolStrip In frm.Controls.OfType(Of ToolStrip)()
                Junta(barra.Items, itens)
            Next
            For Each nome In {"cmbGrupoEconomico", "cmbCaixaEntrada", "btnListagemNFE", "btnConversaoSintegra", "mnuAudit", "mnuValidarECF",
                              "btnListagemExtrato", "btnCertificadosGestao", "btnEnviarXMLAdHoc62", "btnEnviaMultiplosXML57_BaseARC",
                              "btnMonitorShadow", "sepMonitorShadow", "mnuNFServico", "btnNotificacoes", "lblWorkstation"}
                Assert.True(itens.ContainsKey(nome), nome)
            Next
            Assert.IsType(Of ToolStripComboBox)(itens("cmbCaixaEntrada"))
            Assert.False(frm.Controls("pnlAlertaCertificados").Visible)
            Assert.False(frm.Controls("lblMensagemCaixaBloqueada").Visible)
        Finally
            frm.Close()
        End Try
    End Sub

    ' The toolbar's notifications button opens the user's notification list; its list comes from
    ' the database, whose error ends in the program's message box.
    <Fact>
    Public Sub Notificacoes_AbreAListaDoUsuario()
        Using frm As New RaldaTor.frmMenu
            Mensagens.Durante(frm, AddressOf frm.Show)
            Dim itens As New Dictionary(Of String, ToolStripItem)
            For Each barra As ToolStrip In frm.Controls.OfType(Of ToolStrip)()
                Junta(barra.Items, itens)
            Next
            Dim caixas = Mensagens.Durante(frm, AddressOf itens("btnNotificacoes").PerformClick)
            Assert.Contains("Notificações ao Usuário", caixas)
            Assert.Contains("MENSAGEM", caixas)
        End Using
    End Sub

    Private Shared Sub Junta(ByVal lista As ToolStripItemCollection, ByVal itens As Dictionary(Of String, ToolStripItem))
        For Each item As ToolStripItem In lista
            itens(item.Name) = item
            If TypeOf item Is ToolStripDropDownItem Then Junta(CType(item, ToolStripDropDownItem).DropDownItems, itens)
        Next
    End Sub

End Class

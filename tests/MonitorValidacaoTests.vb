Imports System.Reflection
Imports System.Windows.Forms

' The validation monitor: Enter in the access key consults the NF-e at SEFAZ before its items load
' (here the intermediary's address does not resolve and the consultation ends in its own message).
Public Class MonitorValidacaoTests

    <Fact>
    Public Sub EnterNaChave_ConsultaANFeNaSefaz()
        Using frm As New RaldaTor.frmRFDMonitorValidacaoNova
            frm.Show()
            Dim Chave As TextBox = frm.Controls.Find("txtChaveAcessoNFE", True)(0)
            Chave.Text = "35200112345678000199550010000001231000001234"
            frm.ActiveControl = Chave
            Dim Textos As New List(Of String)
            Try
                Mensagens.Durante(frm, Sub() GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, {New KeyEventArgs(Keys.Enter)}), Textos)
            Catch ex As TargetInvocationException
                ' the item load that follows creates its connection outside its Try
            End Try
            Assert.Contains(Textos, Function(t) t IsNot Nothing AndAlso t.StartsWith("Problemas ao Acessar o WebServices da SEFAZ"))
        End Using
    End Sub

    <Fact>
    Public Sub GravacaoDeEventosNFe_SemEventosNaoHerdaAManifestacaoAnterior()
        ' The monitor reads the Houve flags after each GravarEventosGeralNFE. Mono's OleDbConnection
        ' constructor throws, so NFEEVE's field initializers can't run here; an empty event table
        ' reaches no field.
        Dim Eve As MideFen.NFEEVE = System.Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(MideFen.NFEEVE))
        Eve.HouveRespostaEventoDeManifestacaoCiencia = True
        Dim cmd As System.Data.OleDb.OleDbCommand = Nothing
        Dim Eventos As New System.Data.DataTable
        Eve.GravarEventosGeralNFE(cmd, Eventos)
        Assert.False(Eve.HouveRespostaEventoDeManifestacaoCiencia)
    End Sub

    <Fact>
    Public Sub GravacaoDeEventosCTe_SemEventosNaoDaOCancelamentoPorGravado()
        ' The ledger procedure runs only while HouveGravacaoRespostaEventoDeCancelamento is set.
        Dim Eve As MideFen.CTEEVE = System.Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(MideFen.CTEEVE))
        Eve.HouveGravacaoRespostaEventoDeCancelamento = True
        Dim cmd As System.Data.OleDb.OleDbCommand = Nothing
        Dim Eventos As New System.Data.DataTable
        Eve.GravarEventosGeralCTE(cmd, Eventos)
        Assert.False(Eve.HouveGravacaoRespostaEventoDeCancelamento)
    End Sub

End Class

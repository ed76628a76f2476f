Imports System.Reflection
Imports System.Windows.Forms

' The validation monitor: Enter in the access key consults the NF-e at SEFAZ before its items load
' (here the intermediary's address does not resolve and the consultation ends in its own message);
' the taxable-EAN filter is cleared by another item row, as the other product filters are, and an
' item without the EAN to search by leaves that box itself unchecked.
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
    Public Sub FiltroEANTrib_ZeraNaTrocaDeLinhaEDesmarcaASiMesmo()
        Using frm As New RaldaTor.frmRFDMonitorValidacaoNova
            frm.Show()
            Dim C = Function(Nome As String) frm.Controls.Find(Nome, True)(0)
            Dim Grid As DataGridView = C("DataGridItens")
            Dim EANTrib As CheckBox = C("chkFiltroEANTrib")
            Dim Itens As New System.Data.DataTable("TabItens")
            For Each Coluna In {"EAN", "EANTRIB", "NCM", "Descricao", "Unidade"}
                Itens.Columns.Add(Coluna)
            Next
            Itens.Rows.Add("7891000100103", "17891000100100", "22021000", "AGUA CX 12", "CX")
            Itens.Rows.Add("", "", "27101259", "GASOLINA COMUM", "LT")
            Grid.DataSource = Itens

            Grid.CurrentCell = Grid.Rows(0).Cells(0)
            EANTrib.Checked = True
            Assert.True(EANTrib.Checked)
            Assert.False(C("chkFiltroNCM").Enabled)

            Grid.CurrentCell = Grid.Rows(1).Cells(0)
            Assert.False(EANTrib.Checked)            ' another row clears the filter
            EANTrib.Checked = True
            Assert.False(EANTrib.Checked)            ' the item has no EAN to search by
        End Using
    End Sub

End Class

Public Class frmRFDListExtratoNFE

    ''' <summary>
    ''' Statement of the NF-e held in the database; the menu hands over its economic group combo.
    ''' </summary>
    Public Centralizador As String = ""
    Public ComboGrupoEconomico As ToolStripComboBox

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub frmRFDListExtratoNFE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblInfo.Text = "Centralizador: " & Centralizador & "   Grupo Econômico: " & ComboGrupoEconomico.Text
        Try
            ' The inboxes are those the menu's inbox list offers this user for the chosen group (its
            ' permitted, restricted and active inboxes), read by the same functions as the menu.
            Dim Caixas As New ToolStripComboBox
            Dim CaixaEntrada As New MideFen.CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
            If Val(My.Settings.AdminUser) = 0 Then
                CaixaEntrada.PopulaComboCaixaEntrada(Caixas, ComboGrupoEconomico.Text, My.Settings.UsuarioLogin, False, My.Settings.AdminUser, My.Settings.CaixasEntradasRestritas, My.Settings.EstaServidorHistorico)
            Else
                CaixaEntrada.PopulaComboCaixaEntrada2(Caixas, ComboGrupoEconomico.Text, My.Settings.UsuarioLogin, False, My.Settings.AdminUser, My.Settings.CaixasEntradasRestritas, My.Settings.EstaServidorHistorico)
            End If
            ' Tag holds the list only when the query ran (its function has shown any error).
            If Not TypeOf Caixas.Tag Is List(Of String) OrElse CType(Caixas.Tag, List(Of String)).Count = 0 Then Exit Sub
            Dim conx As New OleDb.OleDbConnection(My.Settings.ConnectionStringDB)
            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = conx
            Dim Identificacoes As New List(Of String)
            For Each Item As String In Caixas.Tag
                Dim vetCaixaEntrada As String() = Item.Split("-")
                Identificacoes.Add("?")
                cmd.Parameters.AddWithValue("@Caixa" & Identificacoes.Count, vetCaixaEntrada(vetCaixaEntrada.Length - 1))
            Next
            ' One line per inbox, with how many NF-e the database holds for it (counted as the NF-e
            ' listing finds them, RFDNFE with its TORROREXNota1 note) and the first and last emission dates.
            Dim SQL As String = "select e.Identificacao, e.Nome, count(x.CaixaEntrada) as Notas, min(x.DataEmissao) as PrimeiraEmissao, max(x.DataEmissao) as UltimaEmissao"
            SQL += " from RFDCaixaEntrada e (nolock) left join (select n.CaixaEntrada, n.DataEmissao"
            SQL += " from RFDNFE f with (nolock), TORROREXNota1 n with (nolock)"
            SQL += " where f.CaixaEntrada = n.CaixaEntrada"
            SQL += " and f.CNPJCPFEmitente = n.CNPJCPFEmitente"
            SQL += " and f.ChaveAcessoNFE = n.ChaveAcessoNFE"
            SQL += " and f.NumeroNFE = n.NumeroNFE) x on x.CaixaEntrada = e.Identificacao"
            SQL += " where e.Identificacao in (" & String.Join(",", Identificacoes) & ")"
            SQL += " group by e.Identificacao, e.Nome order by e.Nome"
            cmd.CommandText = SQL
            Dim ds As New DataSet
            Dim da As New OleDb.OleDbDataAdapter(cmd)
            da.Fill(ds)
            DataGridView1.DataSource = ds.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
    End Sub

End Class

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
            Dim conx As New OleDb.OleDbConnection(My.Settings.ConnectionStringDB)
            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = conx
            ' One line per inbox of the chosen group, with how many NF-e the database holds for it
            ' and the first and last emission dates; the group choices work as in the inbox list.
            Dim SQL As String = "select e.Identificacao, e.Nome, count(n.CaixaEntrada) as Notas, min(n.DataEmissao) as PrimeiraEmissao, max(n.DataEmissao) as UltimaEmissao"
            SQL += " from RFDCaixaEntrada e (nolock) left join TORROREXNota1 n (nolock) on n.CaixaEntrada = e.Identificacao"
            Dim Grupo As String = ComboGrupoEconomico.Text.Trim
            If Grupo = "<individuais>" Then
                SQL += " where isnull(e.GrupoEconomico,'') = ''"
            ElseIf Grupo = "<matriz>" Then
                SQL += " where (substring(e.Identificacao, 9, 4) = '0001' or isnull(e.ConsiderarComoMatrizFederal,'N') = 'S')"
            ElseIf Grupo <> "<todos>" And Grupo <> "<filtrar>" Then
                SQL += " where e.GrupoEconomico = ?"
                cmd.Parameters.AddWithValue("?", Grupo)
            End If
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

Imports System.Data.OleDb

Public Class TORROREXExpProdutosSemEAN

    ''' <summary>
    ''' Products of the chosen inbox whose bar code (CB) is blank, listed to be exported; opened by
    ''' the queue screen's "Exp. Prod. Sem EAN Cadastrado".
    ''' </summary>
    Public CaixaEntrada As String = ""
    ''' <summary>
    ''' OLE DB connection string of the products database; it is read only in Load, so the caller
    ''' must set it, and CaixaEntrada, before the form is shown.
    ''' </summary>
    Public ConnectionStringDB As String = ""

    Dim Funcoes As New TORROREXMonitorFuncoes

    Private Sub TORROREXExpProdutosSemEAN_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = "Produtos Sem EAN Cadastrado - (" & CaixaEntrada & ")"
        Try
            Using Conexao As New OleDbConnection(ConnectionStringDB)
                ' The ? marker is positional, so the single parameter added next fills it.
                ' isnull(CB,'') = '' catches both NULL and empty bar codes, and the nolock hint
                ' may also return uncommitted rows.
                Dim Comando As New OleDbCommand("select p.Produto, p.Descricao, p.NCM from Produtos p (nolock) where p.CaixaEntrada = ? and isnull(p.CB,'') = '' order by p.Produto", Conexao)
                Comando.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
                Dim Tabela As New DataTable
                Dim Adaptador As New OleDbDataAdapter(Comando)
                Adaptador.Fill(Tabela)
                ' Binding the grid to the filled table is what lets the export button read the
                ' listed rows straight from DataGridView1.
                DataGridView1.DataSource = Tabela
            End Using
        Catch ex As Exception
            ' On a database error the message is shown and the form stays open with an empty grid.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
    End Sub

    Private Sub btnExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportar.Click
        Funcoes.ExportToExcel(DataGridView1, "", False, False)
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

End Class

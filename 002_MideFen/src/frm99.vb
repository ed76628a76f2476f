Public Class frm99

    ''' <summary>
    ''' Code picker: the caller names the table, its connection and an optional UF and starting text,
    ''' and reads back SelecionadoCodigo and SelecionadoDescricao, empty when nothing was picked.
    ''' </summary>
    Public UF As String = ""
    Public Tabela As String = ""
    Public ConnectionStringDB As String = ""
    Public DescricaoDefault As String = ""
    Public TelaOrigem As String = ""
    Public TAGs As String = ""
    Public InstrucaoComplementarRevisaoCadastro As String = ""
    Public RestringeVisaoNCMPermissoesUsuario As String = ""
    Public SelecionadoCodigo As String = ""
    Public SelecionadoDescricao As String = ""
    Public RestringirVigenciaParaEFDMatrizProdutos As Boolean = False

    Private Dados As New DataTable

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads Tabela and shows the rows of UF, when the table has that column, filtered by the
    ''' search text.
    ''' </summary>
    Private Sub frm99_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblInfo.Text = InstrucaoComplementarRevisaoCadastro
        txtPesquisa.Text = DescricaoDefault
        Dim cn As New OleDb.OleDbConnection
        Try
            cn.ConnectionString = ConnectionStringDB
            cn.Open()
            Dim da As New OleDb.OleDbDataAdapter("select * from " & Tabela, cn)
            da.Fill(Dados)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
        DataGridView1.DataSource = Dados
        btnPesquisar_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The second column is the description searched, for example "SAO" finds "SAO PAULO".
    ''' </summary>
    Private Sub btnPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPesquisar.Click
        Dim Filtro As String = "1 = 1"
        If UF.Trim.Length <> 0 And Dados.Columns.Contains("UF") Then
            Filtro &= " and UF = '" & UF.Trim.Replace("'", "''") & "'"
        End If
        If txtPesquisa.Text.Trim.Length <> 0 And Dados.Columns.Count > 1 Then
            Filtro &= " and Convert([" & Dados.Columns(1).ColumnName & "], 'System.String') like '%" & txtPesquisa.Text.Trim.Replace("'", "''") & "%'"
        End If
        Dados.DefaultView.RowFilter = Filtro
    End Sub

    ''' <summary>
    ''' Returns the first column of the current row as the code and the second as the description.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click, DataGridView1.CellDoubleClick
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        SelecionadoCodigo = DataGridView1.CurrentRow.Cells(0).Value.ToString
        If DataGridView1.Columns.Count > 1 Then SelecionadoDescricao = DataGridView1.CurrentRow.Cells(1).Value.ToString
        Me.Close()
    End Sub

End Class

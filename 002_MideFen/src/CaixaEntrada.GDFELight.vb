Imports System.Data.OleDb

Partial Public Class CaixaEntrada

    ''' <summary>
    ''' Lists (Identificacao, nome) the inboxes of the centralizer with the given Status ("A"
    ''' active, "B" blocked), by name.
    ''' </summary>
    Public Sub PopulaGridGDFELight(ByRef DataGridView1 As DataGridView, ByVal MySettingsIDCentralizador As String, ByVal Status As String)
        DataGridView1.Columns.Clear()
        If DB2.State = ConnectionState.Closed Then DB2.Open()
        cmd2.CommandText = "select Identificacao, nome from TORROREXCaixaEntrada with (NOLOCK) where Centralizador = ? and Status = ? order by nome"
        cmd2.Parameters.Clear()
        cmd2.Parameters.AddWithValue("@Centralizador", MySettingsIDCentralizador)
        cmd2.Parameters.AddWithValue("@Status", Status)
        dtAdapter.SelectCommand = cmd2
        dtAdapter.Fill(DataSet, "Tabela")
        cmd2.Parameters.Clear()
        If DB2.State = ConnectionState.Open Then DB2.Close()
        DataGridView1.DataSource = DataSet
        DataGridView1.DataMember = "Tabela"
    End Sub

    ''' <summary>
    ''' How many inboxes the centralizer has registered; excluded ones (Status "C") do not count.
    ''' </summary>
    Public Function QtdeCaixasCadastradas(ByVal MySettingsIDCentralizador As String) As Integer
        If DB2.State = ConnectionState.Closed Then DB2.Open()
        cmd2.CommandText = "select count(*) from TORROREXCaixaEntrada with (NOLOCK) where Centralizador = ? and isnull(Status,'') <> 'C'"
        cmd2.Parameters.Clear()
        cmd2.Parameters.AddWithValue("@Centralizador", MySettingsIDCentralizador)
        QtdeCaixasCadastradas = CInt(cmd2.ExecuteScalar())
        cmd2.Parameters.Clear()
        If DB2.State = ConnectionState.Open Then DB2.Close()
    End Function

End Class

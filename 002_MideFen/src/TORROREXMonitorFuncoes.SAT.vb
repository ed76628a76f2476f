Imports System.Data.OleDb

Partial Public Class TORROREXMonitorFuncoes
    ''' <summary>
    ''' True quando o CF-e (SAT) da chave já está em RFDSAT da caixa de entrada; DataHoraGravacao
    ''' devolve quando ele foi gravado ("" se não há data).
    ''' </summary>
    Public Function VerificaCFeJaInserido(ByVal ConnectionStringDB As String, ByVal CaixaEntrada As String, ByVal ChaveAcessoNFE As String, ByRef DataHoraGravacao As String) As Boolean
        Dim cn As New OleDbConnection(ConnectionStringDB)
        Dim cmd As New OleDbCommand
        Dim Achou As Boolean = False
        DataHoraGravacao = ""
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "select DataHoraGravacao from RFDSAT with (nolock) where CaixaEntrada = ? and ChaveAcessoNFE = ?"
            cmd.Parameters.AddWithValue("?", If(CaixaEntrada, ""))
            cmd.Parameters.AddWithValue("?", If(ChaveAcessoNFE, ""))
            Dim dr As OleDbDataReader = cmd.ExecuteReader
            If dr.Read Then
                Achou = True
                DataHoraGravacao = dr("DataHoraGravacao").ToString.Trim
            End If
            dr.Close()
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
        Return Achou
    End Function
End Class

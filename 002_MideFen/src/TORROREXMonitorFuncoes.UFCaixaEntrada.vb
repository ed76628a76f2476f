' Reads the UF of the active TORROREXCaixaEntrada row whose Identificacao matches the given value,
' returning an empty string when none matches; database errors are rethrown as plain exceptions
' and the connection is always closed.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports RalvaNia.ConsultaNFSeServices.Rps

Partial Public Class TORROREXMonitorFuncoes


#Region "Regras"
    ''' <summary>
    ''' Members start at 1, so an unset variable (0) matches none.
    ''' </summary>
    Enum WSServicoNFS
        ConsultaNFSeRecebidas = 1
        ConsultaNFSeEmitidas = 2
        ConsultaCNPJ = 3
    End Enum

    Public Function RetornaUFCaixaEntrada(CaixaEntrada As String) As String
        Dim result As String = ""
        Dim oleConn As New OleDbConnection
        Dim oleCmd As New OleDbCommand
        Dim cStrCon As String = ""
        Dim msgErr As String = ""

        cStrCon = RetornaProviderDatabaseMYGASGER("", "diversos", msgErr)

        oleConn.ConnectionString = cStrCon
        oleCmd.Connection = oleConn

        Try
            If oleConn.State = ConnectionState.Closed Then
                oleConn.Open()
            End If

            Dim cSQL As String = "select top 1 UF from TORROREXCaixaEntrada WITH (nolock)"
            cSQL &= " where Identificacao = ?"
            cSQL &= " and status = 'A'"

            oleCmd.CommandText = cSQL
            ' Nothing is sent as an empty string; OLE DB binds ? placeholders by position, not by
            ' name.
            oleCmd.Parameters.AddWithValue("?", If(CaixaEntrada, ""))

            Dim dr As OleDb.OleDbDataReader = oleCmd.ExecuteReader

            If dr.Read Then
                ' Trimmed of surrounding spaces; without a row, result stays empty.
                result = dr.Item("UF").ToString.Trim
            End If

            dr.Close()

        Catch ex1 As OleDbException
            ' The original exception type is lost; callers see only the prefixed message.
            Throw New Exception("Aviso do Banco de Dados: " & ex1.Message)
        Catch ex As Exception
            Throw New Exception("Aviso do Banco de Dados: " & ex.Message)
        Finally
            If oleConn.State = ConnectionState.Open Then
                oleConn.Close()
            End If
        End Try

        Return result
    End Function

#End Region


End Class

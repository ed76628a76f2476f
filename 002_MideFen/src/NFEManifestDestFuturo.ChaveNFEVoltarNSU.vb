' Looks up and updates database rows for the inbox named by the class's CaixaEntrada field. It
' does this through the shared DB connection, cmd command, SQL text and RS reader. Each method
' opens the connection if it is closed, closes it in Finally, and rethrows errors with a prefixed
' message.
Imports System.Data.OleDb
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography

Partial Public Class NFEManifestDestFuturo

    ''' <summary>
    ''' Returns True when any RFDNFE row matches both the current CaixaEntrada and the given access
    ''' key.
    ''' </summary>
    Private Function VerificaExisteChaveNFE(ByVal ChaveAcessoNFE As String) As Boolean
        Dim ret As Boolean = False
        Try

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "select CaixaEntrada, ChaveAcessoNFE"
            SQL = SQL & " from RFDNFE e with (NOLOCK)"
            SQL = SQL & " where e.CaixaEntrada = ?"
            SQL = SQL & " and   e.ChaveAcessoNFE = ?"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            ' OleDb binds ? placeholders by position, so these parameters must be added in the
            ' order of the where clause. Nothing is sent as an empty string.
            cmd.Parameters.AddWithValue("@CaixaEntrada", If(CaixaEntrada, String.Empty))
            cmd.Parameters.AddWithValue("@ChaveAcessoNFE", If(ChaveAcessoNFE, String.Empty))
            RS = cmd.ExecuteReader

            If RS.Read Then
                ret = True
            End If

            RS.Close()
            cmd.Parameters.Clear()
        Catch ex As Exception
            Throw New Exception("Aviso do Banco de Dados: " & ex.Message)
        Finally
            ' The connection is closed even if it was already open before the call.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

        Return ret

    End Function

    Public Sub VoltarNSU(ByVal ultNSU As String)
        Try

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            ' Val yields 0 for empty or non-numeric text, so "abc" skips the update, while "150"
            ' stores 150.
            If Val(ultNSU) <> 0 Then

                SQL = "update RFDCaixaEntrada set "
                SQL = SQL & "UltNSURec = " & Val(ultNSU)
                SQL = SQL & " where Identificacao = ?"
                cmd.CommandText = SQL
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@Identificacao", If(CaixaEntrada, String.Empty))
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()

            End If

        Catch ex As Exception
            Throw New Exception("Aviso do Banco de Dados: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub
End Class

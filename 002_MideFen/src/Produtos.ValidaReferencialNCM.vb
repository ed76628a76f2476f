' Checks whether a product code or an NCM chapter/item exists in lookup tables of the database
' named by ConnectionStringMYGASGER, through the shared DB connection, cmd command, SQL string and
' RS reader. Each function opens the connection if it is closed, runs a parameterized query and
' returns True as soon as one row is read. Any error is shown in a message box and leaves the
' result False, so callers cannot tell a failure from "not found".
Imports System.Data.OleDb

Partial Public Class Produtos

    Public Function ValidaReferencialProdutoSPED(ProdutoReferencialSPED As String) As Boolean
        ValidaReferencialProdutoSPED = False
        Try
            DB.ConnectionString = ConnectionStringMYGASGER
            If DB.State = Data.ConnectionState.Closed Then DB.Open()

            SQL = "select Produto from EFDMatrizProdutos "
            SQL = SQL & " where Produto = ?"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            ' OleDb binds "?" placeholders by position, so the "@Produto" name is only a label,
            ' and Nothing is sent as an empty string.
            cmd.Parameters.AddWithValue("@Produto", If(ProdutoReferencialSPED, String.Empty))
            RS = cmd.ExecuteReader
            If RS.Read Then

                ValidaReferencialProdutoSPED = True

            End If
            RS.Close()
        Catch ex As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If cmd IsNot Nothing Then cmd.Parameters.Clear()
            ' The connection is closed on every exit, which is why each call checks the state and
            ' reopens it.
            If DB.State = Data.ConnectionState.Open Then DB.Close()
        End Try
    End Function

    Public Function ValidaNCM(Capitulo As String, Item As String, UF As String) As Boolean
        ValidaNCM = False
        Try
            DB.ConnectionString = ConnectionStringMYGASGER
            If DB.State = Data.ConnectionState.Closed Then DB.Open()
            cmd.Parameters.Clear()
            ' A non-blank UF queries the IBPT table filtered by state and by validity dates, while
            ' a blank UF checks only chapter and item in EFDMatrizNCM.
            If UF.Trim.Length <> 0 Then
                'IBPT
                SQL = "select 1 "
                ' 25/02/2021
                SQL = SQL & " from EFDMatrizNCMIBPT2 "
                SQL += " where  capitulo   = ?"
                SQL += " and item = ?"
                SQL += " and UF = ?"
                ' BETWEEN is inclusive, so a row is valid on both VigenciaInicio and
                ' VigenciaFinal, measured against the server clock.
                SQL += " and getdate() between VigenciaInicio  and VigenciaFinal "
                ' Parameters must be added in placeholder order: capitulo, item, then UF.
                cmd.Parameters.AddWithValue("@capitulo", If(Capitulo, String.Empty))
                cmd.Parameters.AddWithValue("@item", If(Item, String.Empty))
                cmd.Parameters.AddWithValue("@UF", UF)
            Else
                SQL = "select 1 "
                SQL = SQL & " from EFDMatrizNCM "
                SQL += " where  capitulo   = ?"
                SQL += " and item = ?"
                cmd.Parameters.AddWithValue("@capitulo", If(Capitulo, String.Empty))
                cmd.Parameters.AddWithValue("@item", If(Item, String.Empty))
            End If
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            If RS.Read Then
                ValidaNCM = True
            End If
            RS.Close()
        Catch ex As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If cmd IsNot Nothing Then cmd.Parameters.Clear()
            If DB.State = Data.ConnectionState.Open Then DB.Close()
        End Try
    End Function

End Class

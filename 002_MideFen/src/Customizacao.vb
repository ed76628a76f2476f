' Stores and applies grid column customization kept in the SPEDCustomizacao table, keyed by Tipo
' and Referencia. TrazValoresReferencia reads the stored Valores text, CustomizaGrid parses that
' text to set column visibility, and SalvarValoresReferencia replaces the stored row inside one
' transaction. All database methods share the single connection and command fields, opening and
' closing the connection on each call, so calls on one instance must not overlap. Errors are
' reported in message boxes instead of being thrown.
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Windows.Forms


Public Class Customizacao

    Dim Funcoes As New TORROREXMonitorFuncoes

    Private DB As New OleDbConnection
    Private cmd As New OleDbCommand
    Private objTran As OleDbTransaction
    Private DataSet As New DataSet
    Private dtAdapter As New OleDbDataAdapter
    Private RS As OleDbDataReader
    Private SQL As String

    Dim ConnectionStringSPED As String = ""
    ''' <summary>
    ''' The command is bound to the shared connection once here; the connection string is assigned
    ''' before each open instead.
    ''' </summary>
    Sub New(_ConnectionStringSPED As String)
        ConnectionStringSPED = _ConnectionStringSPED
        cmd.Connection = DB
    End Sub


    Function TrazValoresReferencia(Tipo As String, Referencia As String) As String
        TrazValoresReferencia = ""
        Try
            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then DB.Open()
            SQL = "select Valores from SPEDCustomizacao "
            SQL = SQL & " where Tipo = ?"
            SQL = SQL & " and Referencia = ?"
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Tipo", If(Tipo, ""))
            cmd.Parameters.AddWithValue("@Referencia", If(Referencia, ""))
            RS = cmd.ExecuteReader
            ' When several rows match, their Valores are concatenated with no separator; no match,
            ' or an error before reading, returns an empty string.
            While RS.Read
                TrazValoresReferencia += RS("Valores").ToString.Trim
            End While
            RS.Close()
        Catch ex As OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

        Return TrazValoresReferencia
    End Function


    Public Sub CustomizaGrid(ByRef DataGridView1 As DataGridView, Tipo As String, ValoresReferenciaCustomizacao As String)
        Dim Coluna As String = ""
        ' Each non-blank pipe-separated entry must contain a hyphen, and the text after the first
        ' hyphen names a column. For example, "a-NOME|b-CIDADE" selects columns NOME and CIDADE.
        ' An entry without a hyphen makes the (1) index throw.
        Dim LinhaColuna As String() = ValoresReferenciaCustomizacao.Split("|"c)
        Dim Achei As Boolean = False

        ' Tipo "1" shows every column and then hides the listed ones, while Tipo "2" hides every
        ' column and then shows the listed ones. Any other Tipo leaves visibility untouched.
        If Tipo = "1" Then ''Visualizar as colunas habilitadas
            For I = 0 To DataGridView1.Columns.Count - 1
                DataGridView1.Columns(I).Visible = True
            Next
        ElseIf Tipo = "2" Then 'Visualizar as colunas desabilitadas
            For I = 0 To DataGridView1.Columns.Count - 1
                DataGridView1.Columns(I).Visible = False
            Next
        End If


        For I = 0 To DataGridView1.Columns.Count - 1
            Coluna = DataGridView1.Columns(I).Name.Trim.ToUpper
            Achei = False
            For II = 0 To LinhaColuna.Length - 1
                If LinhaColuna(II).Trim.Length <> 0 Then
                    ' Matching ignores case, and the whole entry is trimmed before the split. For
                    ' example, "a- NOME" still fails to match NOME because of the space after the
                    ' hyphen.
                    If LinhaColuna(II).Trim.ToUpper.Split("-"c)(1) = Coluna Then
                        Achei = True
                        Exit For
                    End If
                End If
            Next
            If Tipo = "1" Then ''Visualizar as colunas habilitadas
                If Achei = True Then
                    DataGridView1.Columns(I).Visible = False
                End If
            ElseIf Tipo = "2" Then ''Visualizar as colunas desabilitadas
                If Achei = True Then
                    DataGridView1.Columns(I).Visible = True
                End If
            End If
        Next
    End Sub

    Public Function SalvarValoresReferencia(Tipo As String, Referencia As String, ValoresReferenciaCustomizacao As String) As String
        ' The function returns a String, so this yields "False" and the Return True below yields
        ' "True".
        SalvarValoresReferencia = False
        Try
            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then DB.Open()
            objTran = DB.BeginTransaction()
            cmd.Transaction = objTran

            ' Deleting before inserting gives replace semantics. A blank value list only deletes,
            ' which clears the customization for that Tipo and Referencia.
            SQL = "delete SPEDCustomizacao"
            SQL = SQL & " where Tipo = ?"
            SQL = SQL & " and Referencia = ?"
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Tipo", If(Tipo, ""))
            cmd.Parameters.AddWithValue("@Referencia", If(Referencia, ""))
            cmd.ExecuteNonQuery()

            If ValoresReferenciaCustomizacao.Trim.Length <> 0 Then
                SQL = "insert SPEDCustomizacao ("
                SQL += "Tipo,"
                SQL += "Referencia,"
                SQL += "Valores"
                SQL += ") values ("
                SQL = SQL & "?" & ","
                SQL = SQL & "?" & ","
                SQL = SQL & "?" & ")"

                cmd.CommandText = SQL
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@Tipo", If(Tipo, ""))
                cmd.Parameters.AddWithValue("@Referencia", If(Referencia, ""))
                cmd.Parameters.AddWithValue("@Valores", ValoresReferenciaCustomizacao)
                cmd.ExecuteNonQuery()
            End If

            objTran.Commit()
            MsgBox("Dados Salvos Com Sucesso!", MsgBoxStyle.Information, "MENSAGEM")
            Return True
        Catch ex As OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' A committed transaction no longer has a Connection, so rollback runs only when
            ' Commit was not reached; rollback errors are swallowed.
            If objTran IsNot Nothing AndAlso objTran.Connection IsNot Nothing Then
                Try
                    objTran.Rollback()
                Catch
                End Try
            End If
            ' Clearing the shared command's transaction keeps a finished transaction from being
            ' carried into the next call.
            cmd.Transaction = Nothing
            objTran = Nothing
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        Return SalvarValoresReferencia
    End Function
End Class

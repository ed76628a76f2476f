' Inserts, deletes and lists R1600 rows in the database reached by the SPED connection string,
' always filtered by CaixaEntrada, ANO and MES. Callers set the public fields first, then call a
' method. Each method opens the one shared connection, runs SQL through the one shared command,
' and closes the connection in Finally. Errors appear in a message box and are not rethrown, so a
' False result is the only failure signal. PopulaGridR1600 also returns formatted totals through
' its ByRef arguments.
Imports System.Data.OleDb
Imports System.Windows.Forms

Public Class R1600

    Private Funcoes As New TORROREXMonitorFuncoes

    ''' <summary>
    ''' Every method reuses this connection, command, SQL string and DataSet, so calls on one
    ''' instance must not overlap.
    ''' </summary>
    Private DB As New OleDbConnection
    Private cmd As New OleDbCommand
    Private objTran As OleDbTransaction
    Private DataSet As New DataSet
    Private dtAdapter As New OleDbDataAdapter
    Private RS As OleDbDataReader
    Private SQL As String

    Private ConnectionStringSPED As String = ""
    Private ConnectionStringCENTRALIZADOR As String = ""
    Private ConnectionStringMYGASGER As String = ""

    ''' <summary>
    ''' These act as inputs to the methods below. ANO and MES are bound as parameters in insert and
    ''' delete, but joined into the text in the grid queries.
    ''' </summary>
    Public MES As String = ""
    Public ANO As String = ""
    Public CaixaEntrada As String = ""
    Public COD_PART As String = ""
    Public TOT_CREDITO As String = ""
    Public TOT_DEBITO As String = ""
    ''' <summary>
    ''' Inserted rows carry "D" unless the caller changes this before IncluirRegistroR1600.
    ''' </summary>
    Public Origem As String = "D"


    'Construtor
    Sub New(ByVal _ConnectionStringMYGASGER As String,
            ByVal _ConnectionStringCENTRALIZADOR As String,
            ByVal _ConnectionStringSPED As String,
            ByVal _CaixaEntrada As String)

        Me.ConnectionStringSPED = _ConnectionStringSPED
        Me.ConnectionStringCENTRALIZADOR = _ConnectionStringCENTRALIZADOR
        Me.ConnectionStringMYGASGER = _ConnectionStringMYGASGER

        Me.CaixaEntrada = _CaixaEntrada

        ' Bound once here. Every later call opens and closes this same connection.
        Me.DB.ConnectionString = Me.ConnectionStringSPED
        Me.cmd.Connection = Me.DB

    End Sub

    Public Function IncluirRegistroR1600() As Boolean
        ' The catch blocks never assign the result, so any failure returns False.
        IncluirRegistroR1600 = False

        Try
            If Me.DB.State = ConnectionState.Closed Then Me.DB.Open()

            SQL = "INSERT INTO R1600("
            SQL += "CaixaEntrada,"
            SQL += "ANO,"
            SQL += "MES,"
            SQL += "COD_PART,"
            SQL += "TOT_CREDITO,"
            SQL += "TOT_DEBITO,"
            SQL += "ORIGEM"
            SQL += ") VALUES ("

            SQL += Me.Funcoes.aspas(Me.CaixaEntrada) & ","
            ' OleDb binds "?" by position. The AddWithValue calls below must therefore add ANO
            ' before MES, matching the column order.
            SQL += "?,"
            SQL += "?,"
            SQL += Me.Funcoes.aspas(Me.COD_PART) & ","
            SQL += Me.Funcoes.SQLDecimal(Me.TOT_CREDITO) & ","
            SQL += Me.Funcoes.SQLDecimal(Me.TOT_DEBITO) & ","
            SQL += Me.Funcoes.aspas(Me.Origem)
            SQL += ")"

            ' Clearing stops parameters left from a previous call on the shared command from being
            ' sent again.
            Me.cmd.Parameters.Clear()
            Me.cmd.Parameters.AddWithValue("?", Me.ANO)
            Me.cmd.Parameters.AddWithValue("?", Me.MES)
            Me.cmd.CommandText = SQL
            Me.cmd.ExecuteNonQuery()
            Return True
        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' Runs on success and on error, so each call leaves the connection closed.
            If Me.DB.State = ConnectionState.Open Then Me.DB.Close()
        End Try
    End Function

    Public Function ExcluirRegistroR1600() As Boolean
        ExcluirRegistroR1600 = False

        Try
            If Me.DB.State = ConnectionState.Closed Then Me.DB.Open()

            ' Removes every row for that box and period, whatever its COD_PART.
            SQL = "DELETE R1600"
            SQL += " WHERE CaixaEntrada = " & Me.Funcoes.aspas(Me.CaixaEntrada)
            SQL += " AND ANO=?"
            SQL += " AND MES=?"

            Me.cmd.Parameters.Clear()
            Me.cmd.Parameters.AddWithValue("?", Me.ANO)
            Me.cmd.Parameters.AddWithValue("?", Me.MES)
            Me.cmd.CommandText = SQL
            Me.cmd.ExecuteNonQuery()
            Return True
        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If Me.DB.State = ConnectionState.Open Then Me.DB.Close()
        End Try
    End Function

    Public Sub PopulaGridR1600(ByRef dgv As DataGridView, ByRef TOT_CREDITO As String, ByRef TOT_DEBITO As String)

        Try

            ' Removing the old columns lets the grid regenerate them from the new result's schema.
            dgv.Columns.Clear()

            If Me.DB.State = ConnectionState.Closed Then Me.DB.Open()

            ' The LEFT JOIN keeps R1600 rows with no matching Participante; their DESCRICAO is
            ' NULL.
            SQL = "SELECT a.COD_PART, DESCRICAO=UPPER(b.RazaoSocial), a.TOT_CREDITO, a.TOT_DEBITO"
            SQL += " FROM R1600 a with (nolock)"
            SQL += " LEFT JOIN Participante b with (nolock)"
            SQL += " ON (a.COD_PART=b.CnpjCPF)"
            SQL += " where CaixaEntrada = " & Me.Funcoes.aspas(Me.CaixaEntrada)
            SQL += " AND ANO = " & Me.Funcoes.aspas(Me.ANO)
            SQL += " AND MES = " & Me.Funcoes.aspas(Me.MES)

            ' This query has no placeholders. Leftover parameters from insert or delete would
            ' otherwise still be attached.
            Me.cmd.Parameters.Clear()
            Me.cmd.CommandText = SQL

            Me.dtAdapter.SelectCommand = cmd
            ' Without Clear, Fill would append to the rows from the previous call.
            Me.DataSet.Clear()
            Me.dtAdapter.Fill(Me.DataSet, "Tabela")
            dgv.DataSource = Me.DataSet
            dgv.DataMember = "Tabela"

            ' TOTAIS
            SQL = "SELECT SUM(a.TOT_CREDITO) TOT_CREDITO, SUM(a.TOT_DEBITO) TOT_DEBITO"
            SQL += " FROM R1600 a"
            SQL += " WHERE CaixaEntrada = " & Me.Funcoes.aspas(Me.CaixaEntrada)
            SQL += " AND ANO = " & Me.Funcoes.aspas(Me.ANO)
            SQL += " AND MES = " & Me.Funcoes.aspas(Me.MES)

            Me.cmd.CommandText = SQL
            Me.RS = Me.cmd.ExecuteReader
            If Me.RS.Read Then
                ' For example, 1234567.5 formats as "1,234,567.50", with separators taken from the
                ' current culture.
                TOT_CREDITO = Format(Me.Funcoes.MyVal(Me.RS.Item("TOT_CREDITO").ToString.Trim), "###,###,##0.00")
                TOT_DEBITO = Format(Me.Funcoes.MyVal(Me.RS.Item("TOT_DEBITO").ToString.Trim), "###,###,##0.00")
            End If
            ' The reader is closed here so the connection is free when Finally closes it.
            Me.RS.Close()

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            ' Finally still runs after Exit Sub. The ByRef totals keep whatever they held before
            ' the call.
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If Me.DB.State = ConnectionState.Open Then Me.DB.Close()
        End Try

    End Sub

End Class

' Holds the connection strings and the inbox key given at construction, and shares one OleDb
' connection and command across its methods. CriarEstruturaTabelaH010 rebuilds the DataSet with a
' single string-column table for inventory adjustment rows, and its column set depends on the PRD
' flag. ValidarProdutosSobMotInv06 chooses a connection string, counts rows for one item across
' six tables, closes the connection and reports whether any row exists. Because the constructor
' binds the command to the shared connection, each method only needs to set the connection string
' and the SQL text.
Imports System.Data.OleDb
Imports System.Data
Imports System.Security
Imports System.Security.Cryptography
Imports TORROREXCripto.TORROREXCripto
Imports System.Windows.Forms

Partial Public Class Inventario

    ''' <summary>
    ''' Funcoes supplies aspas, which wraps every value placed into the SQL text below.
    ''' </summary>
    Private Funcoes As New TORROREXMonitorFuncoes
    Private DB As New OleDbConnection
    Private cmd As New OleDbCommand
    Private objTran As OleDbTransaction
    Private DataSet As New DataSet
    Private dtAdapter As New OleDbDataAdapter
    ''' <summary>
    ''' A single reader field is reused by every query, so each reader is closed before the next
    ''' ExecuteReader on the same connection.
    ''' </summary>
    Private RS As OleDbDataReader
    Private SQL As String

    Private ConnectionStringSPED As String = ""
    Private ConnectionStringCENTRALIZADOR As String = ""
    Private ConnectionStringMYGASGER As String = ""
    Private CaixaEntrada As String = ""

    ''' <summary>
    ''' These flags default to "N". Only PRD is read in this class, where it decides the H010 column
    ''' set.
    ''' </summary>
    Public TSPED As String = "N"
    Public PRD As String = "N"
    Public INTE As String = "N"
    Public NomeDatabaseSPED As String = ""
    Public PermiteCalculoInventario As String = ""

    Public Sub New(ByVal _ConnectionStringMYGASGER As String, _
                    ByVal _ConnectionStringCENTRALIZADOR As String, _
                        ByVal _ConnectionStringSPED As String, _
                           ByVal _CaixaEntrada As String)

        Me.ConnectionStringSPED = _ConnectionStringSPED
        Me.ConnectionStringCENTRALIZADOR = _ConnectionStringCENTRALIZADOR
        Me.ConnectionStringMYGASGER = _ConnectionStringMYGASGER
        Me.CaixaEntrada = _CaixaEntrada
        ' The command is bound once here, and the connection string is assigned later on each
        ' call, so a new instance can point queries at different databases.
        Me.cmd.Connection = DB
    End Sub

    Private Sub CriarEstruturaTabelaH010()

        ' Clearing the DataSet first lets this run more than once. Otherwise adding a second table
        ' with the same name would throw.
        Me.DataSet.Tables.Clear()
        Dim objTabela1 As New DataTable("TabAjusteInventarioH010")
        Dim objcolum1 As DataColumn

        ' Every column is a string, and MaxLength makes the DataTable reject longer values. For
        ' example, a six-character AnoPVA fails against its limit of 4.
        objcolum1 = objTabela1.Columns.Add("AnoPVA")
        objcolum1.MaxLength = 4
        objcolum1 = objTabela1.Columns.Add("MesPVA")
        objcolum1.MaxLength = 2
        objcolum1 = objTabela1.Columns.Add("MOT_INV")
        objcolum1.MaxLength = 3
        objcolum1 = objTabela1.Columns.Add("Produto")
        objcolum1.MaxLength = 25
        objcolum1 = objTabela1.Columns.Add("Qtde")
        objcolum1.MaxLength = 12
        objcolum1 = objTabela1.Columns.Add("ValorInformado")
        objcolum1.MaxLength = 12
        objcolum1 = objTabela1.Columns.Add("ValorInformadoIR")
        objcolum1.MaxLength = 12
        objcolum1 = objTabela1.Columns.Add("TXT_COMPL")
        objcolum1.MaxLength = 50

        ' With PRD = "N" the table gets 12 columns. With any other value it keeps only the first
        ' 8.
        If Me.PRD = "N" Then
            objcolum1 = objTabela1.Columns.Add("UNID")
            objcolum1.MaxLength = 6
            objcolum1 = objTabela1.Columns.Add("IND_PROP")
            objcolum1.MaxLength = 1
            objcolum1 = objTabela1.Columns.Add("COD_CTA")
            objcolum1.MaxLength = 60
            objcolum1 = objTabela1.Columns.Add("Descricao")
            objcolum1.MaxLength = 120
        End If

        Me.DataSet.Tables.Add(objTabela1)
    End Sub

    ''' <summary>
    ''' Returns True when COD_ITEM appears at least once in C180S, C185S, C330, C380, C815 or C870
    ''' for this inbox, year and month. It returns False when no rows are found or when any error
    ''' occurs.
    ''' </summary>
    Public Function ValidarProdutosSobMotInv06(ByVal Ano As String, ByVal Mes As String, ByVal COD_ITEM As String) As Boolean

        Dim Bloqueado As Boolean = False

        If Bloqueado Then
            Bloqueado = True
        Else

            Try

                'Abrindo conexao com o banco de dados.
                If Me.ConnectionStringSPED <> "" Then
                    ' The SPED connection is preferred whenever its string is non-empty. Otherwise
                    ' the centralizing database is used.
                    DB.ConnectionString = Me.ConnectionStringSPED
                Else
                    DB.ConnectionString = Me.ConnectionStringCENTRALIZADOR
                End If

                If Me.DB.State = ConnectionState.Closed Then Me.DB.Open()

                ' Counts from all six tables are summed here. For example, 0 rows in C180S and 2
                ' in C330 give Achou = 2, which blocks the item.
                Dim Achou As Integer = 0

                SQL = "select Qtde = count(*) from C180S with (NOLOCK)"
                SQL += " where CaixaEntrada = " & Me.Funcoes.aspas(Me.CaixaEntrada)
                SQL += " and Ano = " & Me.Funcoes.aspas(Ano)
                SQL += " and Mes  = " & Me.Funcoes.aspas(Mes)
                SQL += " and COD_ITEM = " & Me.Funcoes.aspas(COD_ITEM)

                cmd.CommandText = SQL
                RS = cmd.ExecuteReader
                If RS.Read Then
                    ' count(*) comes back as a single row, and Val turns its trimmed text into a
                    ' number.
                    Achou += Val(RS("Qtde").ToString().Trim)
                End If
                ' OleDb allows only one open reader per connection, so each reader must be closed
                ' before the next query runs.
                RS.Close()

                SQL = "select Qtde = count(*) from C185S with (NOLOCK)"
                SQL += " where CaixaEntrada = " & Me.Funcoes.aspas(Me.CaixaEntrada)
                SQL += " and Ano = " & Me.Funcoes.aspas(Ano)
                SQL += " and Mes  = " & Me.Funcoes.aspas(Mes)
                SQL += " and COD_ITEM = " & Me.Funcoes.aspas(COD_ITEM)

                cmd.CommandText = SQL
                RS = cmd.ExecuteReader
                If RS.Read Then
                    Achou += Val(RS("Qtde").ToString().Trim)
                End If
                RS.Close()

                SQL = "select Qtde = count(*) from C330 with (NOLOCK)"
                SQL += " where CaixaEntrada = " & Me.Funcoes.aspas(Me.CaixaEntrada)
                SQL += " and Ano = " & Me.Funcoes.aspas(Ano)
                SQL += " and Mes  = " & Me.Funcoes.aspas(Mes)
                SQL += " and COD_ITEM = " & Me.Funcoes.aspas(COD_ITEM)

                cmd.CommandText = SQL
                RS = cmd.ExecuteReader
                If RS.Read Then
                    Achou += Val(RS("Qtde").ToString().Trim)
                End If
                RS.Close()

                SQL = "select Qtde = count(*) from C380 with (NOLOCK)"
                SQL += " where CaixaEntrada = " & Me.Funcoes.aspas(Me.CaixaEntrada)
                SQL += " and Ano = " & Me.Funcoes.aspas(Ano)
                SQL += " and Mes  = " & Me.Funcoes.aspas(Mes)
                SQL += " and COD_ITEM = " & Me.Funcoes.aspas(COD_ITEM)

                cmd.CommandText = SQL
                RS = cmd.ExecuteReader
                If RS.Read Then
                    Achou += Val(RS("Qtde").ToString().Trim)
                End If
                RS.Close()

                SQL = "select Qtde = count(*) from C815  with (NOLOCK)"
                SQL += " where CaixaEntrada = " & Me.Funcoes.aspas(Me.CaixaEntrada)
                SQL += " and Ano = " & Me.Funcoes.aspas(Ano)
                SQL += " and Mes  = " & Me.Funcoes.aspas(Mes)
                SQL += " and COD_ITEM = " & Me.Funcoes.aspas(COD_ITEM)

                cmd.CommandText = SQL
                RS = cmd.ExecuteReader
                If RS.Read Then
                    Achou += Val(RS("Qtde").ToString().Trim)
                End If
                RS.Close()

                SQL = "select Qtde = count(*) from C870 with (NOLOCK)"
                SQL += " where CaixaEntrada = " & Me.Funcoes.aspas(Me.CaixaEntrada)
                SQL += " and Ano = " & Me.Funcoes.aspas(Ano)
                SQL += " and Mes  = " & Me.Funcoes.aspas(Mes)
                SQL += " and COD_ITEM = " & Me.Funcoes.aspas(COD_ITEM)

                cmd.CommandText = SQL
                RS = cmd.ExecuteReader
                If RS.Read Then
                    Achou += Val(RS("Qtde").ToString().Trim)
                End If
                RS.Close()

                ' A non-zero total is the only way Bloqueado becomes True. This happens after all
                ' six queries succeed, so a failure in any query leaves it False.
                If Achou <> 0 Then
                    Bloqueado = True
                End If

            Catch ex As OleDbException
                ' Errors are shown to the user instead of being rethrown, and the caller then
                ' receives False.
                MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Catch ex As Exception
                MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Finally

                ' Closing the connection here means the next call reopens it and can use a
                ' different connection string.
                If Me.DB.State = ConnectionState.Open Then Me.DB.Close()

            End Try

        End If

        Return Bloqueado

    End Function

End Class

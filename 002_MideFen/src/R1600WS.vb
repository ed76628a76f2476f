' Stores per-participant credit and debit totals in two tables and reads them back. R1600WS rows
' are keyed by inbox, date and participant, and R1600 rows by inbox, year, month and participant.
' Callers set the public fields, then call a method; the inbox value comes only from the
' constructor. Each database method opens the shared connection if closed, rebuilds the shared
' command's text and parameters, runs it and closes the connection in Finally. Insert methods
' rethrow errors, while the delete, grid and total methods show a message box instead.
Imports System.Data.OleDb
Imports System.Windows.Forms
Public Class R1600WS
    ''' <summary>
    ''' Its date and decimal results are spliced into the SQL text as literals rather than bound as
    ''' parameters.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' One connection and one command serve every method, so calls on the same instance must not
    ''' overlap.
    ''' </summary>
    Dim DB As New OleDbConnection
    Dim cmd As New OleDbCommand
    Dim objTran As OleDbTransaction
    Dim DataSet As New DataSet
    Dim dtAdapter As New OleDbDataAdapter
    Dim RS As OleDbDataReader
    Dim SQL As String
    ''' <summary>
    ''' Set only by the constructor; every insert, delete, query and total is filtered or stamped
    ''' with it.
    ''' </summary>
    Dim CaixaEntrada As String = ""
    ''' <summary>
    ''' Date string used by the R1600WS insert and delete; the grid and total methods take their own
    ''' Data argument, which hides this field.
    ''' </summary>
    Public Data As String = ""
    Public COD_PART As String = ""
    Public ConnectionString As String = ""
    ''' <summary>
    ''' Totals are kept as strings and converted by SQLDecimal when the statement is built.
    ''' </summary>
    Public TOT_CREDITO As String = ""
    Public TOT_DEBITO As String = ""
    ''' <summary>
    ''' Ano and Mes are bound as string parameters against the R1600 table.
    ''' </summary>
    Public Ano As String = ""
    Public Mes As String = ""

    ''' <summary>
    ''' The ConnectionString argument hides the public field of the same name, so that field is left
    ''' as an empty string here.
    ''' </summary>
    Public Sub New(_CaixaEntrada As String, ConnectionString As String)
        DB.ConnectionString = ConnectionString
        cmd.Connection = DB

        Me.CaixaEntrada = _CaixaEntrada

    End Sub

    ''' <summary>
    ''' Nothing becomes an empty string so AddWithValue always gets a value. OleDb ignores the "?"
    ''' name and binds by position, so calls must follow the order of the "?" markers in the SQL.
    ''' </summary>
    Private Sub AdicionarParametro(Valor As String)
        cmd.Parameters.AddWithValue("?", If(Valor, String.Empty))
    End Sub

    ''' <summary>
    ''' Returns True on success; every failure is rethrown as a new Exception, so it never returns
    ''' False. Database errors get a prefix.
    ''' </summary>
    Public Function IncluirRegistroR1600WS() As Boolean
        Dim Retorno As Boolean = False
        Try
            'Conexão com o Banco de Dados
            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "INSERT INTO R1600WS("
                SQL &= "CaixaEntrada,"
                SQL &= "Data,"
                SQL &= "COD_PART,"
                SQL &= "TOT_CREDITO,"
                SQL &= "TOT_DEBITO"
                SQL &= ") VALUES ("
            ' Parameters from the previous call on the shared command would otherwise remain and
            ' shift the positional binding.
            cmd.Parameters.Clear()
            SQL &= "?,"
            AdicionarParametro(Me.CaixaEntrada)
            ' Data is a literal, not a "?", so COD_PART becomes the second bound parameter.
            SQL &= Funcoes.SQLDate(Data, "S", "smalldatetime") & ","
            SQL &= "?,"
            AdicionarParametro(COD_PART)
            SQL &= Funcoes.SQLDecimal(TOT_CREDITO) & ","
            SQL &= Funcoes.SQLDecimal(TOT_DEBITO)

            SQL &= ")"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()


            Retorno = True

        Catch ex As OleDbException
            Throw New Exception("Erro No Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            ' Runs even while rethrowing, leaving the shared connection closed for the next call.
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try


        IncluirRegistroR1600WS = Retorno

    End Function

    ''' <summary>
    ''' Binds four parameters in order (CaixaEntrada, Ano, Mes, COD_PART) and adds the two totals as
    ''' literals.
    ''' </summary>
    Public Function IncluirRegistroR1600() As Boolean
        Dim Retorno As Boolean = False
        Try
            'Conexão com o Banco de Dados
            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "INSERT INTO R1600("
                SQL &= "CaixaEntrada,"
                SQL &= "Ano,"
                SQL &= "Mes,"
                SQL &= "COD_PART,"
                SQL &= "TOT_CREDITO,"
                SQL &= "TOT_DEBITO"
                SQL &= ") VALUES ("
            cmd.Parameters.Clear()
            SQL &= "?,"
            AdicionarParametro(Me.CaixaEntrada)
            SQL &= "?,"
            AdicionarParametro(Ano)
            SQL &= "?,"
            AdicionarParametro(Mes)
            SQL &= "?,"
            AdicionarParametro(COD_PART)
            SQL &= Funcoes.SQLDecimal(TOT_CREDITO) & ","
            SQL &= Funcoes.SQLDecimal(TOT_DEBITO)

            SQL &= ")"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()


            Retorno = True

        Catch ex As OleDbException
            Throw New Exception("Erro No Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try


        IncluirRegistroR1600 = Retorno

    End Function


    ''' <summary>
    ''' Deletes rows matching the exact date. It returns True even if no row matched, because the
    ''' affected count is ignored. On error it shows a message and returns False.
    ''' </summary>
    Public Function ExcluirRegistroR1600WS() As Boolean
        Dim Retorno As Boolean = False
        Try
            'Conexão com o Banco de Dados
            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "DELETE R1600WS"
            cmd.Parameters.Clear()
        SQL &= " WHERE CaixaEntrada = ?"
            AdicionarParametro(Me.CaixaEntrada)
        SQL &= " AND Data =" & Funcoes.SQLDate(Data, "S", "smalldatetime")
        SQL &= " AND COD_PART = ?"
            AdicionarParametro(COD_PART)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()


            Retorno = True

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try


        ExcluirRegistroR1600WS = Retorno

    End Function

    ''' <summary>
    ''' Matches on all four key values. As above, zero affected rows still returns True.
    ''' </summary>
    Public Function ExcluirRegistroR1600() As Boolean
        Dim Retorno As Boolean = False
        Try
            'Conexão com o Banco de Dados
            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "DELETE R1600"
            cmd.Parameters.Clear()
        SQL &= " WHERE CaixaEntrada = ?"
            AdicionarParametro(Me.CaixaEntrada)
        SQL &= " AND Ano = ?"
            AdicionarParametro(Ano)
        SQL &= " AND Mes = ?"
            AdicionarParametro(Mes)
        SQL &= " AND COD_PART = ?"
            AdicionarParametro(COD_PART)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()


            Retorno = True

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try


        ExcluirRegistroR1600 = Retorno

    End Function

    'Listar Registros
    Public Sub PopulaGridR1600(ByRef dgv As DataGridView, Data As String)
        Try

            dgv.Columns.Clear()

            'Conexão com o Banco de Dados
            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = ""
            ' Style 103 renders Data as day/month/year text. The LEFT JOIN keeps rows with no
            ' matching Participante, giving DESCRICAO as NULL.
            SQL = "Select Convert(Varchar(10), a.Data, 103) Data, a.COD_PART, DESCRICAO=UPPER(p.RazaoSocial), a.TOT_CREDITO, a.TOT_DEBITO"
            SQL &= " FROM R1600WS a with (nolock)"
            SQL &= " LEFT JOIN  Participante p (nolock)"
            SQL &= " ON (a.COD_PART = p.CNPJCPF)"
            cmd.Parameters.Clear()
            SQL &= " WHERE    a.CaixaEntrada  = ?"
            AdicionarParametro(Me.CaixaEntrada)
            ' Only year and month are compared, so any day of a month returns the whole month. The
            ' date literal appears twice, and CaixaEntrada stays the only bound parameter.
            SQL &= " AND    Year(Data) = Year(" & Funcoes.SQLDate(Data, "S", "DATETIME") & ")"
            SQL &= " AND    Month(Data) = Month(" & Funcoes.SQLDate(Data, "S", "DATETIME") & ")"

            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            ' A fresh DataSet each call keeps rows from an earlier query out of the grid.
            DataSet = New DataSet
            dtAdapter.Fill(DataSet, "Tabela")
            dgv.DataSource = DataSet
            dgv.DataMember = "Tabela"

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub
    Public Sub PopulaGridR1600WS(ByRef dgv As DataGridView)
        ' Lists R1600 rows for the Ano and Mes fields, with the participant name from the same
        ' LEFT JOIN.
        Try

            dgv.Columns.Clear()

            'Conexão com o Banco de Dados
            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = ""
            SQL = "Select Ano, Mes, a.COD_PART, DESCRICAO=UPPER(p.RazaoSocial), a.TOT_CREDITO, a.TOT_DEBITO"
            SQL &= " FROM R1600 a with (nolock)"
            SQL &= " LEFT JOIN  Participante p (nolock)"
            SQL &= " ON (a.COD_PART = p.CNPJCPF)"
            cmd.Parameters.Clear()
            SQL &= " WHERE    a.CaixaEntrada  = ?"
            AdicionarParametro(Me.CaixaEntrada)
            SQL &= " AND    Ano = ?"
            AdicionarParametro(Ano)
            SQL &= " AND    Mes = ?"
            AdicionarParametro(Mes)

            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            DataSet = New DataSet
            dtAdapter.Fill(DataSet, "Tabela")
            dgv.DataSource = DataSet
            dgv.DataMember = "Tabela"

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub


    Public Sub TotalizaR1600(ByRef dtTotais As DataSet, Data As String)
        ' Collapses the month's R1600WS rows into one row per participant, with columns matching
        ' those IncluirRegistroR1600 takes. For example, three rows with credits 10, 20 and 5
        ' yield Tot_Credito 35. Ano and Mes come from the latest date in the group, which all fall
        ' within the filtered month.
        Try
            'Conexão com o Banco de Dados
            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = ""
            SQL = "  SELECT distinct Ano = YEAR(max(data)), Mes = MONTH(max(Data)), CaixaEntrada, COD_PART, Tot_Credito = SUM(Tot_Credito), tot_debito = SUM(tot_debito) "
            SQL &= " FROM   R1600WS a"

            cmd.Parameters.Clear()
            SQL &= " WHERE  a.CaixaEntrada  = ?"
            AdicionarParametro(Me.CaixaEntrada)
            SQL &= " AND    Year(Data) = Year(" & Funcoes.SQLDate(Data, "S", "DATETIME") & ")"
            SQL &= " AND    Month(Data) = Month(" & Funcoes.SQLDate(Data, "S", "DATETIME") & ")"

            SQL &= " group by CaixaEntrada, COD_PART"
            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            ' Fill adds to the caller's "Tabela" without clearing it, so a reused DataSet gains
            ' rows on each call.
            dtAdapter.Fill(dtTotais, "Tabela")

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub
    Public Sub TotalizaR1600WS(ByRef dtTotais As DataSet)
        ' Sums R1600 rows for the Ano and Mes fields per participant; max(Ano) and max(Mes) equal
        ' the filter values because every grouped row matches them.
        Try
            'Conexão com o Banco de Dados
            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = ""
            SQL = "  SELECT distinct Ano = max(Ano), Mes = max(Mes), CaixaEntrada, COD_PART, Tot_Credito = SUM(Tot_Credito), tot_debito = SUM(tot_debito) "
            SQL &= " FROM   R1600 a"

            cmd.Parameters.Clear()
            SQL &= " WHERE  a.CaixaEntrada  = ?"
            AdicionarParametro(Me.CaixaEntrada)
            SQL &= " AND    Ano = ?"
            AdicionarParametro(Ano)
            SQL &= " AND    Mes = ?"
            AdicionarParametro(Mes)

            SQL &= " group by CaixaEntrada, COD_PART"
            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            ' As in TotalizaR1600, rows are appended to any existing "Tabela" in the caller's
            ' DataSet.
            dtAdapter.Fill(dtTotais, "Tabela")

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

End Class

' Reads, writes and deletes judicial-process records in the R1010 and CadastroProcessosJudiciais
' tables, and binds R1010 and R1011 rows to grids, all through one OLE DB connection to the
' CENTRALIZADOR database. The public fields NUM_PROC, ID_SEC_JUD, ID_VARA, IND_NAT_ACAO,
' DESC_DEC_JUD and the two Vigencia dates hold the current record. The Select methods fill these
' fields from a row, and the insert, delete and R1011 methods build their SQL from whatever the
' fields hold, so callers must set or load them first. Each method opens the connection if it is
' closed and closes it in its Finally block, so nothing stays open between calls. Errors are shown
' in a message box instead of being thrown; the Boolean methods then return False.
Imports RalvaNia
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

Public Class R1010

    ''' <summary>
    ''' Supplies the Funcoes.aspas and Funcoes.SQLDate helpers, which every query uses to put values
    ''' and dates into the SQL text.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes

    ''' <summary>
    ''' One connection and one command are shared by all methods, so calls on the same instance must
    ''' not overlap. Each method reassigns the connection string and the command's connection before
    ''' use.
    ''' </summary>
    Private DB As New System.Data.OleDb.OleDbConnection
    Dim cmd As New OleDbCommand
    ''' <summary>
    ''' Set only while InserirProcessoJudicial runs and reset to Nothing in its Finally block;
    ''' DesfazTransacao relies on this to know whether there is anything to roll back.
    ''' </summary>
    Dim objTran As OleDbTransaction
    Dim DataSet As New DataSet
    Dim dtAdapter As New OleDb.OleDbDataAdapter
    Dim RS As OleDbDataReader
    Dim SQL As String
    ''' <summary>
    ''' Only this string is ever assigned to DB; the MYGASGER string is stored by the constructor
    ''' but no query here uses it.
    ''' </summary>
    Dim ConnectionStringCENTRALIZADOR As String = ""
    Dim ConnectionStringMYGASGER As String = ""
    ''' <summary>
    ''' These public fields are the state shared between the Select, insert and delete methods.
    ''' </summary>
    Public CaixaEntrada As String = ""
    Public VigenciaInicio As String = ""
    Public VigenciaFinal As String = ""
    Public NUM_PROC As String = ""
    Public ID_SEC_JUD As String = ""
    Public ID_VARA As String = ""
    Public IND_NAT_ACAO As String = ""
    Public DESC_DEC_JUD As String = ""

    Public Sub New(ByVal _ConnectionStringMYGASGER As String, ByVal _ConnectionStringCENTRALIZADOR As String, ByVal _CaixaEntrada As String)
        Me.ConnectionStringCENTRALIZADOR = _ConnectionStringCENTRALIZADOR
        ConnectionStringMYGASGER = _ConnectionStringMYGASGER
        Me.CaixaEntrada = _CaixaEntrada
        DB.ConnectionString = ConnectionStringCENTRALIZADOR
        cmd.Connection = DB
    End Sub

    ''' <summary>
    ''' The ByRef NUM_PROC parameter hides the NUM_PROC field inside this method. Any change to it
    ''' goes back to the caller's variable, and Me.NUM_PROC is left as it was.
    ''' </summary>
    Sub SelectR1010(ByRef NUM_PROC As String)
        Try
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            cmd.Connection = DB
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            SQL = "Select * from R1010"
            ' An empty NUM_PROC adds no filter, so the first row the reader returns from the whole
            ' table is loaded.
            If NUM_PROC.Trim.Length > 0 Then
                SQL += " WHERE NUM_PROC = " & Funcoes.aspas(NUM_PROC)
            End If
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            ' Only the first row is read. When no row matches, every field keeps its previous
            ' value and the caller gets no signal.
            If RS.Read = True Then
                NUM_PROC = RS("NUM_PROC").ToString.Trim
                ' The R1010 sentence date is loaded into VigenciaInicio, the same field
                ' InserirR1010 writes to DT_SENT_JUD. VigenciaFinal is not touched.
                Me.VigenciaInicio = RS("DT_SENT_JUD").ToString.Trim
                Me.ID_SEC_JUD = RS("ID_SEC_JUD").ToString.Trim
                Me.ID_VARA = RS("ID_VARA").ToString.Trim
                Me.IND_NAT_ACAO = RS("IND_NAT_ACAO").ToString.Trim
                Me.DESC_DEC_JUD = RS("DESC_DEC_JUD").ToString.Trim
            End If
            RS.Close()


        Catch exc As Exception
            ' Any failure, including a NUM_PROC of Nothing at Trim, ends here. The caller cannot
            ' tell it apart from an empty result.
            MsgBox(exc.ToString, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Works like SelectR1010 but on the registration table, and also loads VigenciaFinal.
    ''' InserirProcessoJudicial keeps at most one row there, so an empty NUM_PROC loads the
    ''' registered process.
    ''' </summary>
    Sub SelectProcessoJudicial(ByRef NUM_PROC As String)
        Try
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            cmd.Connection = DB
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            SQL = "Select top 1 * from CadastroProcessosJudiciais"
            If NUM_PROC.Trim.Length > 0 Then
                SQL += " WHERE NUM_PROC = " & Funcoes.aspas(NUM_PROC)
            End If
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            If RS.Read = True Then
                NUM_PROC = RS("NUM_PROC").ToString.Trim
                Me.VigenciaInicio = RS("VigenciaInicio").ToString.Trim
                Me.VigenciaFinal = RS("VigenciaFinal").ToString.Trim
                Me.ID_SEC_JUD = RS("ID_SEC_JUD").ToString.Trim
                Me.ID_VARA = RS("ID_VARA").ToString.Trim
                Me.IND_NAT_ACAO = RS("IND_NAT_ACAO").ToString.Trim
                Me.DESC_DEC_JUD = RS("DESC_DEC_JUD").ToString.Trim
            End If
            RS.Close()


        Catch exc As Exception
            MsgBox(exc.ToString, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

    Function InserirProcessoJudicial() As Boolean
        InserirProcessoJudicial = False
        Try
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            cmd.Connection = DB
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            ' Clears every row first, so the table never holds more than one registered process.
            ' This delete and the insert run in one transaction. If the insert fails, both are
            ' rolled back and the function returns False.
            objTran = DB.BeginTransaction()
            cmd.Transaction = objTran
            SQL = " Delete CadastroProcessosJudiciais"
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' When any of these four fields is empty, only the delete runs and is committed. For
            ' example, with VigenciaFinal = "" the table ends up empty and the function still
            ' returns True. ID_VARA, IND_NAT_ACAO and DESC_DEC_JUD may be empty.
            If VigenciaInicio <> "" And VigenciaFinal <> "" And NUM_PROC <> "" And ID_SEC_JUD <> "" Then

                SQL = " Insert CadastroProcessosJudiciais ("
                SQL += " VigenciaInicio,"
                SQL += " VigenciaFinal,"
                SQL += " NUM_PROC,"
                SQL += " ID_SEC_JUD,"
                SQL += " ID_VARA,"
                SQL += " IND_NAT_ACAO,"
                SQL += " DESC_DEC_JUD "
                SQL += " ) Values ("
                ' Both dates are converted with the "smalldatetime" type argument, matching
                ' ExcluirProcessoJudicial's lookup.
                SQL += Funcoes.SQLDate(VigenciaInicio, "S", "smalldatetime") & ","
                SQL += Funcoes.SQLDate(VigenciaFinal, "S", "smalldatetime") & ","
                SQL += Funcoes.aspas(NUM_PROC) & ","
                SQL += Funcoes.aspas(ID_SEC_JUD) & ","
                SQL += Funcoes.aspas(ID_VARA) & ","
                SQL += Funcoes.aspas(IND_NAT_ACAO) & ","
                SQL += Funcoes.aspas(DESC_DEC_JUD) & ")"
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

            End If

            objTran.Commit()
            ' True is set only after Commit succeeds, so a failure at any earlier step leaves the
            ' result False.
            InserirProcessoJudicial = True
        Catch excDB As OleDb.OleDbException
            DesfazTransacao()
            MsgBox("Mensagem do Banco de Dados: " & excDB.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch exc As Exception
            DesfazTransacao()
            MsgBox("Mensagem: " & exc.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Finally
            ' Detaches the finished transaction from the shared command, so later methods that
            ' reuse cmd do not run with it still attached.
            cmd.Transaction = Nothing
            objTran = Nothing
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
        Return InserirProcessoJudicial

    End Function

    ''' <summary>
    ''' Errors from Rollback itself are swallowed, so the caller's message box still shows the
    ''' original error. Before any transaction has begun, objTran is Nothing and nothing happens.
    ''' </summary>
    Private Sub DesfazTransacao()
        Try
            If objTran IsNot Nothing Then objTran.Rollback()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The CaixaEntrada parameter hides the field of the same name. Only its first eight characters
    ''' are matched; for example, "12345678000199" becomes "12345678", and a shorter value is used
    ''' whole.
    ''' </summary>
    Public Sub PopulaGridR1010(ByRef DataGridView1 As DataGridView, ByVal CaixaEntrada As String, ByVal Ano As String, ByVal Mes As String)
        Try
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            cmd.Connection = DB
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "Select * "
            SQL += " from R1010"
            ' Rows are filtered by company, year and month.
            SQL += " Where Ano = " & Funcoes.aspas(Ano)
            ' OLE DB binds "?" placeholders by position. This is the only placeholder, so it takes
            ' the one value added below, while Ano and Mes are written into the text.
            SQL += " and CaixaEntradaMatriz = ?"
            SQL += " and Mes = " & Funcoes.aspas(Mes)
            cmd.CommandText = SQL
            cmd.Parameters.AddWithValue("?", Mid(CaixaEntrada, 1, 8))

            Dim dtsConsulta As New DataSet
            Dim dtaAdapter As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter()
            dtaAdapter.SelectCommand = cmd
            ' The connection is already open, so Fill leaves it open and the Finally block closes
            ' it.
            dtaAdapter.Fill(dtsConsulta, "Tabela")
            ' The grid is bound to a view of the filled table, so the grid keeps showing the rows
            ' after the connection closes.
            Dim dtvManufacturers As DataView = New DataView(dtsConsulta.Tables("Tabela"))
            DataGridView1.DataSource = dtvManufacturers


        Catch excDB As OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " & excDB.Message)
        Catch exc As Exception
            MsgBox("Mensagem do Processamento: " & exc.Message)
        Finally
            ' Runs even on error, so the parameter added here is not carried into later commands
            ' built on the shared cmd.
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Deletes by the current field values. VigenciaFinal and DESC_DEC_JUD are not part of the
    ''' match. The affected-row count is ignored, so True is returned even when no row matched.
    ''' </summary>
    Function ExcluirProcessoJudicial() As Boolean
        ExcluirProcessoJudicial = False

        Try
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            cmd.Connection = DB
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = " Delete CadastroProcessosJudiciais"
            SQL += " where VigenciaInicio = " & Funcoes.SQLDate(VigenciaInicio, "S", "smalldatetime")
            SQL += " and NUM_PROC = " & Funcoes.aspas(NUM_PROC)
            SQL += " and ID_SEC_JUD = " & Funcoes.aspas(ID_SEC_JUD)
            SQL += " and ID_VARA = " & Funcoes.aspas(ID_VARA)
            SQL += " and IND_NAT_ACAO = " & Funcoes.aspas(IND_NAT_ACAO)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ExcluirProcessoJudicial = True
        Catch excDB As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & excDB.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch exc As Exception
            MsgBox("Mensagem: " & exc.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
        Return ExcluirProcessoJudicial

    End Function

    ''' <summary>
    ''' Matches DT_SENT_JUD using the "DATE" type argument, not "smalldatetime". No company, year or
    ''' month is in the filter, so matching rows are removed for every company and period.
    ''' </summary>
    Function ExcluirR1010() As Boolean
        ExcluirR1010 = False
        Try
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            cmd.Connection = DB
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = " Delete R1010"
            SQL += " where DT_SENT_JUD = " & Funcoes.SQLDate(VigenciaInicio, "S", "DATE")
            SQL += " and NUM_PROC = " & Funcoes.aspas(NUM_PROC)
            SQL += " and ID_SEC_JUD = " & Funcoes.aspas(ID_SEC_JUD)
            SQL += " and ID_VARA = " & Funcoes.aspas(ID_VARA)
            SQL += " and IND_NAT_ACAO = " & Funcoes.aspas(IND_NAT_ACAO)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ExcluirR1010 = True
        Catch excDB As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & excDB.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch exc As Exception
            MsgBox("Mensagem: " & exc.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
        Return ExcluirR1010

    End Function

    ''' <summary>
    ''' Deletes any row with the same company prefix, year, month and four process fields, then
    ''' inserts the current values, so repeated calls leave one row per key. The two statements are
    ''' not in a transaction. If the insert fails, the delete stays in effect and the function
    ''' returns False.
    ''' </summary>
    Function InserirR1010(ByVal CaixaEntrada As String, ByVal Ano As String, ByVal Mes As String) As Boolean
        InserirR1010 = False
        Try
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            cmd.Connection = DB
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = " Delete R1010"
            ' Uses the same eight-character prefix as PopulaGridR1010, so the rows written here
            ' appear in that grid for the same CaixaEntrada, Ano and Mes.
            SQL += " where  CaixaEntradaMatriz = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 8))
            SQL += " and Ano = " & Funcoes.aspas(Ano)
            SQL += " and Mes = " & Funcoes.aspas(Mes)
            SQL += " and NUM_PROC = " & Funcoes.aspas(NUM_PROC)
            SQL += " and ID_SEC_JUD = " & Funcoes.aspas(ID_SEC_JUD)
            SQL += " and ID_VARA = " & Funcoes.aspas(ID_VARA)
            SQL += " and IND_NAT_ACAO = " & Funcoes.aspas(IND_NAT_ACAO)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            SQL = " Insert R1010 ("
            SQL += " CaixaEntradaMatriz,"
            SQL += " CaixaEntrada,"
            SQL += " Ano,"
            SQL += " Mes,"
            SQL += " NUM_PROC,"
            SQL += " ID_SEC_JUD,"
            SQL += " ID_VARA,"
            SQL += " IND_NAT_ACAO,"
            SQL += " DESC_DEC_JUD, "
            SQL += " DT_SENT_JUD "
            SQL += " ) Values ("
            ' Only this prefix identifies the company. The CaixaEntrada column gets a fixed value
            ' rather than the parameter.
            SQL += Funcoes.aspas(Mid(CaixaEntrada, 1, 8)) & ","
            SQL += Funcoes.aspas("") & ","
            SQL += Funcoes.aspas(Ano) & ","
            SQL += Funcoes.aspas(Mes) & ","
            SQL += Funcoes.aspas(NUM_PROC) & ","
            SQL += Funcoes.aspas(ID_SEC_JUD) & ","
            SQL += Funcoes.aspas(ID_VARA) & ","
            SQL += Funcoes.aspas(IND_NAT_ACAO) & ","
            SQL += Funcoes.aspas(DESC_DEC_JUD) & ","
            ' VigenciaInicio is stored as the sentence date, which SelectR1010 reads back into
            ' VigenciaInicio.
            SQL += Funcoes.SQLDate(VigenciaInicio, "S", "smalldatetime") & ")"
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            InserirR1010 = True

        Catch excDB As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & excDB.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch exc As Exception
            MsgBox("Mensagem: " & exc.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
        Return InserirR1010

    End Function

    ''' <summary>
    ''' Filters R1011 by year, month and the four process fields held in the instance, so a process
    ''' must be loaded or set before calling this. No company filter is applied.
    ''' </summary>
    Public Sub CarregaItensR1011(ByRef DataGridView1 As DataGridView, ByVal CaixaEntrada As String, ByVal Ano As String, ByVal Mes As String)


        Try
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            cmd.Connection = DB
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "Select * "
            SQL += " from R1011"
            SQL += " Where Ano = " & Funcoes.aspas(Ano)
            SQL += " and Mes = " & Funcoes.aspas(Mes)
            SQL += " and NUM_PROC = " & Funcoes.aspas(NUM_PROC)
            SQL += " and ID_SEC_JUD = " & Funcoes.aspas(ID_SEC_JUD)
            SQL += " and ID_VARA = " & Funcoes.aspas(ID_VARA)
            SQL += " and IND_NAT_ACAO = " & Funcoes.aspas(IND_NAT_ACAO)
            cmd.CommandText = SQL

            Dim dtsConsulta As New DataSet
            Dim dtaAdapter As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter()
            dtaAdapter.SelectCommand = cmd
            dtaAdapter.Fill(dtsConsulta, "Tabela")
            Dim dtvManufacturers As DataView = New DataView(dtsConsulta.Tables("Tabela"))
            ' Binds the grid to a view of the result, as in PopulaGridR1010.
            DataGridView1.DataSource = dtvManufacturers


        Catch excDB As OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " & excDB.Message)
        Catch exc As Exception
            MsgBox("Mensagem do Processamento: " & exc.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

    End Sub

End Class

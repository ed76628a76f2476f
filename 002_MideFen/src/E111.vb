Imports System.Data.OleDb
Partial Public Class E111

    ''' <summary>
    ''' Funcoes supplies the aspas and SQLDecimal helpers that every statement below uses to turn
    ''' field values into SQL text. DB, cmd and RS are shared by all methods. Each method reopens DB
    ''' if it is closed and closes it in its Finally block, so no connection stays open between
    ''' calls.
    ''' </summary>
    Dim Funcoes As TORROREXMonitorFuncoes
    Dim DB As OleDb.OleDbConnection
    Dim cmd As OleDb.OleDbCommand
    Dim RS As OleDb.OleDbDataReader
    Dim SQL As String
    Dim CaixaEntrada As String
    ''' <summary>
    ''' The public fields are set by the caller before it calls an Incluir method. Each method reads
    ''' only the fields that belong to its table, so values left from an earlier call stay in place
    ''' until they are overwritten.
    ''' </summary>
    Public COD_AJ_APUR As String
    Public DESCR_COMPL_AJ As String
    Public NUM_DA As String
    Public NUM_PROC As String
    Public IND_PROC As String
    Public PROCESSO As String
    Public TXT_COMPL As String
    Public COD_PART As String
    Public COD_MOD As String
    Public SER As String
    ''' <summary>
    ''' oSUB is written to and matched against the SUB column of E113.
    ''' </summary>
    Public oSUB As String
    Public NUM_DOC As String
    Public DT_DOC As String
    Public NUM_ITEM As String
    Public COD_ITEM As String
    Public VL_AJ_ITEM As String
    Public COD_INF_ADIC As String
    Public VL_INF_ADIC As String
    ''' <summary>
    ''' IncluirRegistroE116 overwrites Sequencial with the next free number, so any value the caller
    ''' sets here is discarded.
    ''' </summary>
    Public Sequencial As String
    Public COD_OR As String
    Public VL_OR As String
    Public DT_VCTO As String
    Public COD_REC As String
    Public MES As String
    Public ANO As String
    Public IND_OPER As String

    ''' <summary>
    ''' Only IncluirRegistroE116 reads this field. IncluirRegistroE112 and IncluirRegistroE113 take
    ''' an OrigemTela argument that hides it.
    ''' </summary>
    Public OrigemTela As String
    Public CHV_DOC As String

    ''' <summary>
    ''' The command starts on the CENTRALIZADOR connection string. If a non-blank SPED string is
    ''' given, the connection string is replaced with it before cmd is bound to DB. For example,
    ''' passing "  " as the SPED string keeps CENTRALIZADOR because of the Trim.
    ''' </summary>
    Public Sub New(ByVal _ConnectionStringMYGASGER As String, ByVal _ConnectionStringCENTRALIZADOR As String, ByVal _ConnectionStringSPED As String, ByVal _CaixaEntrada As String)
        ConnectionStringSPED = _ConnectionStringSPED
        ConnectionStringCENTRALIZADOR = _ConnectionStringCENTRALIZADOR
        ConnectionStringMYGASGER = _ConnectionStringMYGASGER
        CaixaEntrada = _CaixaEntrada
        Funcoes = New TORROREXMonitorFuncoes
        DB = New OleDbConnection(ConnectionStringCENTRALIZADOR)
        If ConnectionStringSPED.Trim.Length > 0 Then
            DB.ConnectionString = ConnectionStringSPED
        End If
        cmd = New OleDbCommand With {.Connection = DB}
        DB2 = New OleDbConnection
        cmd2 = New OleDbCommand
    End Sub

    ''' <summary>
    ''' OleDb placeholders are positional, so the "?" for ANO must come before the "?" for MES in
    ''' every statement. Clearing first stops parameters from an earlier statement from shifting
    ''' these positions.
    ''' </summary>
    Private Sub DefinirParametrosAnoMes()
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@ANO", ANO)
        cmd.Parameters.AddWithValue("@MES", MES)
    End Sub

    ''' <summary>
    ''' Returns True only when the insert runs without an exception. On failure it shows a message
    ''' box and returns False. Finally still clears the parameters and closes the connection after
    ''' Exit Function.
    ''' </summary>
    Public Function IncluirRegistroE112(ByVal OrigemTela As String) As Boolean
        Dim status As Boolean = False
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If


            SQL = "INSERT INTO E112("
            SQL = SQL + "CaixaEntrada,"
            SQL = SQL + "ANO,"
            SQL = SQL + "MES,"
            SQL = SQL + "COD_AJ_APUR,"
            SQL = SQL + "OrigemTela,"
            SQL = SQL + "NUM_DA,"
            SQL = SQL + "NUM_PROC,"
            SQL = SQL + "IND_PROC,"
            SQL = SQL + "PROCESSO,"
            SQL = SQL + "TXT_COMPL"
            SQL = SQL + ") VALUES ("

            DefinirParametrosAnoMes()
            SQL = SQL & Funcoes.aspas(CaixaEntrada) & ","
            SQL = SQL + "?,"
            SQL = SQL + "?,"
            SQL = SQL & Funcoes.aspas(COD_AJ_APUR) & ","
            ' Val makes OrigemTela a bare number, so "3" becomes 3 and non-numeric text becomes 0,
            ' instead of being passed through aspas like the other values.
            SQL = SQL & Val(OrigemTela) & ","
            SQL = SQL & Funcoes.aspas(NUM_DA) & ","
            SQL = SQL & Funcoes.aspas(NUM_PROC) & ","
            SQL = SQL & Funcoes.aspas(IND_PROC) & ","
            SQL = SQL & Funcoes.aspas(PROCESSO) & ","
            SQL = SQL & Funcoes.aspas(TXT_COMPL)

            SQL = SQL + ")"
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
        status = True
        Return status
    End Function

    ''' <summary>
    ''' Unlike the other Incluir methods, this one raises its errors to the caller instead of
    ''' showing a message box. It deletes any row with the same key, checks that the document exists
    ''' in Buffer_C100, then inserts, all in one transaction. If the existence check fails, the
    ''' delete is rolled back too.
    ''' </summary>
    Public Function IncluirRegistroE113(ByVal OrigemTela As String) As Boolean
        Dim status As Boolean = False
        Dim tr As OleDb.OleDbTransaction = Nothing
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            tr = DB.BeginTransaction()
            cmd.Transaction = tr

            SQL = "DELETE E113"
            SQL = SQL + " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            ' The parameters are added here so they line up with the two "?" appended on the next
            ' lines of the DELETE.
            DefinirParametrosAnoMes()
            SQL = SQL + " AND ANO=?"
            SQL = SQL + " AND MES=?"
            SQL = SQL + " AND COD_AJ_APUR=" & Funcoes.aspas(COD_AJ_APUR)
            SQL = SQL + " AND OrigemTela=" & Val(OrigemTela)
            SQL = SQL + " AND COD_PART=" & Funcoes.aspas(COD_PART)
            SQL = SQL + " AND COD_MOD=" & Funcoes.aspas(COD_MOD)
            SQL = SQL + " AND SER=" & Funcoes.aspas(SER)
            SQL = SQL + " AND SUB=" & Funcoes.aspas(oSUB)
            SQL = SQL + " AND NUM_DOC=" & Funcoes.aspas(NUM_DOC)
            SQL = SQL + " AND NUM_ITEM=" & Funcoes.aspas(NUM_ITEM)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' The count query has no placeholders, since ANO and MES are embedded through aspas.
            ' The parameters are cleared so none are left attached to it.
            cmd.Parameters.Clear()
            SQL = "SELECT count(*) "
            SQL = SQL + " FROM Buffer_C100 e (Nolock)"
            SQL = SQL + " WHERE e.CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)

            ' For the four listed COD_AJ_APUR codes, the year/month match is replaced by DT_DOC on
            ' or after the first day of ANO/MES. There is no upper bound, so documents from later
            ' months also pass.
            If COD_AJ_APUR <> "SP020729" And COD_AJ_APUR <> "SP020730" And COD_AJ_APUR <> "SP000218" And COD_AJ_APUR <> "SP000219" Then
                SQL = SQL + " AND e.Ano = " & Funcoes.aspas(ANO)
                SQL = SQL + " AND e.Mes = " & Funcoes.aspas(MES)
            Else
                SQL = SQL + " AND e.DT_DOC >= " & Funcoes.aspas(ANO & "/" & MES & "/" & "01")
            End If

            SQL = SQL + " AND e.NUM_DOC=" & Funcoes.aspas(NUM_DOC)
            SQL = SQL + " AND e.CHV_NFE=" & Funcoes.aspas(CHV_DOC)
            SQL = SQL + " AND e.C170_NUM_ITEM=" & Funcoes.aspas(NUM_ITEM)
            SQL = SQL + " AND e.COD_PART=" & Funcoes.aspas(COD_PART)
            SQL = SQL + " AND e.COD_MOD=" & Funcoes.aspas(COD_MOD)
            SQL = SQL + " AND e.SER=" & Funcoes.aspas(SER)
            SQL = SQL + " AND e.IND_OPER=" & Funcoes.aspas(IND_OPER)
            cmd.CommandText = SQL
            ' A count of zero means no escrituration row matches the note, key, item, participant,
            ' model, series and operation indicator. Throwing here skips the insert and leads
            ' Finally to roll back the delete.
            If cmd.ExecuteScalar = 0 Then
                Throw New System.Exception("Atenção! Não foi possível Incluir o Ajuste: Nota " & NUM_DOC & " E/OU Item " & COD_ITEM & " não Existente na Escrituração! ")
            End If

            SQL = "INSERT INTO E113("
            SQL = SQL + "CaixaEntrada,"
            SQL = SQL + "ANO,"
            SQL = SQL + "MES,"
            SQL = SQL + "COD_AJ_APUR,"
            SQL = SQL + "OrigemTela,"
            SQL = SQL + "COD_PART,"
            SQL = SQL + "COD_MOD,"
            SQL = SQL + "SER,"
            SQL = SQL + "SUB,"
            SQL = SQL + "NUM_DOC,"
            SQL = SQL + "CHV_DOC,"
            SQL = SQL + "DT_DOC,"
            SQL = SQL + "COD_ITEM,"
            SQL = SQL + "NUM_ITEM,"
            SQL = SQL + "VL_AJ_ITEM,"
            SQL = SQL + "IND_OPER"
            SQL = SQL + ") VALUES ("

            DefinirParametrosAnoMes()
            SQL = SQL & Funcoes.aspas(CaixaEntrada) & ","
            SQL = SQL + "?,"
            SQL = SQL + "?,"
            SQL = SQL & Funcoes.aspas(COD_AJ_APUR) & ","
            SQL = SQL & Val(OrigemTela) & ","
            SQL = SQL & Funcoes.aspas(COD_PART) & ","
            SQL = SQL & Funcoes.aspas(COD_MOD) & ","
            SQL = SQL & Funcoes.aspas(SER) & ","
            SQL = SQL & Funcoes.aspas(oSUB) & ","
            SQL = SQL & Funcoes.aspas(NUM_DOC) & ","
            SQL = SQL & Funcoes.aspas(CHV_DOC) & ","
            ' CDate parses DT_DOC with the current culture, and the value is rewritten as
            ' yyyy/MM/dd. Text that cannot be parsed throws and rolls back the transaction.
            SQL = SQL & Funcoes.aspas(Format(CDate(DT_DOC), "yyyy/MM/dd")) & ","
            SQL = SQL & Funcoes.aspas(COD_ITEM) & ","
            SQL = SQL & Funcoes.aspas(NUM_ITEM) & ","
            ' SQLDecimal's result is appended without aspas, so it goes into the statement as a
            ' numeric literal.
            SQL = SQL + Funcoes.SQLDecimal(VL_AJ_ITEM) + ","
            SQL = SQL & Funcoes.aspas(IND_OPER)
            SQL = SQL + ")"
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            tr.Commit()
            ' status is set only after Commit. Every path that leaves before this point reaches
            ' Finally with status False and rolls back.
            status = True
        Catch ex As OleDbException
            Throw New System.Exception("Erro No Banco de Dados: Inclusão Não Efetuada - " & ex.Message)
        Catch ex As Exception
            Throw New System.Exception(ex.Message)
        Finally
            ' The Connection check skips Rollback when the transaction is no longer tied to a
            ' connection.
            If Not status AndAlso tr IsNot Nothing AndAlso tr.Connection IsNot Nothing Then
                tr.Rollback()
            End If
            ' The transaction is detached so later methods that reuse cmd do not run under a
            ' finished transaction.
            cmd.Transaction = Nothing
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
        Return status
    End Function

    ''' <summary>
    ''' Inserts one E115 row from the current fields, using the same message-box error handling and
    ''' return rules as IncluirRegistroE112.
    ''' </summary>
    Public Function IncluirRegistroE115() As Boolean
        Dim status As Boolean = False
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If


            SQL = "INSERT INTO E115("
            SQL = SQL + "CaixaEntrada,"
            SQL = SQL + "ANO,"
            SQL = SQL + "MES,"
            SQL = SQL + "COD_INF_ADIC,"
            SQL = SQL + "VL_INF_ADIC,"
            SQL = SQL + "DESCR_COMPL_AJ"
            SQL = SQL + ") VALUES ("

            DefinirParametrosAnoMes()
            SQL = SQL & Funcoes.aspas(CaixaEntrada) & ","
            SQL = SQL + "?,"
            SQL = SQL + "?,"
            SQL = SQL & Funcoes.aspas(COD_INF_ADIC) & ","
            SQL = SQL + Funcoes.SQLDecimal(VL_INF_ADIC) + ","
            SQL = SQL & Funcoes.aspas(DESCR_COMPL_AJ)
            SQL = SQL + ")"
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
        status = True
        Return status
    End Function

    ''' <summary>
    ''' Gives each new E116 row the next Sequencial within the same CaixaEntrada, ANO, MES and
    ''' COD_OR, then inserts it. Errors are shown in a message box and the method returns False.
    ''' </summary>
    Public Function IncluirRegistroE116() As Boolean
        Dim status As Boolean = False
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            ' isnull turns the empty max into 0, so the first row of a group gets 1. If the
            ' current max is 4, the new row gets 5.
            SQL = "SELECT UltimoSequencial = isnull(max(Sequencial),0) FROM E116 (nolock)"
            SQL = SQL + " where CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            DefinirParametrosAnoMes()
            SQL = SQL + " and ANO=?"
            SQL = SQL + " AND MES=?"
            SQL = SQL + " AND COD_OR=" & Funcoes.aspas(COD_OR)

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            If RS.Read() Then
                Sequencial = RS.Item("UltimoSequencial").ToString
            End If
            ' The reader must be closed before cmd runs the INSERT on the same connection.
            RS.Close()
            ' Val returns a Double, and storing it back in the String field turns it into text
            ' such as "5".
            Sequencial = Val(Sequencial) + 1

            SQL = "INSERT INTO E116 ("
            SQL = SQL + "CaixaEntrada,"
            SQL = SQL + "ANO,"
            SQL = SQL + "MES,"
            SQL = SQL + "Sequencial,"
            SQL = SQL + "COD_OR,"
            SQL = SQL + "VL_OR,"
            SQL = SQL + "DT_VCTO,"
            SQL = SQL + "COD_REC,"
            SQL = SQL + "NUM_PROC,"
            SQL = SQL + "IND_PROC,"
            SQL = SQL + "PROCESSO,"
            SQL = SQL + "TXT_COMPL,"
            SQL = SQL + "MES_REF,"
            SQL = SQL + "OrigemTela"
            SQL = SQL + ") VALUES ("

            SQL = SQL & Funcoes.aspas(CaixaEntrada) & ","
            ' The parameters are added again so that the INSERT carries exactly the two values its
            ' "?" placeholders expect.
            DefinirParametrosAnoMes()
            SQL = SQL + "?,"
            SQL = SQL + "?,"
            SQL = SQL & Funcoes.aspas(Sequencial) & ","
            SQL = SQL & Funcoes.aspas(COD_OR) & ","
            SQL = SQL + Funcoes.SQLDecimal(VL_OR) + ","
            SQL = SQL & Funcoes.aspas(Format(CDate(DT_VCTO), "yyyy/MM/dd")) & ","
            SQL = SQL & Funcoes.aspas(COD_REC) & ","
            SQL = SQL & Funcoes.aspas(NUM_PROC) & ","
            SQL = SQL & Funcoes.aspas(IND_PROC) & ","
            SQL = SQL & Funcoes.aspas(PROCESSO) & ","
            SQL = SQL & Funcoes.aspas(TXT_COMPL) & ","
            ' MES_REF is the month text followed directly by the year text, with no separator,
            ' taken as the strings stand.
            SQL = SQL & Funcoes.aspas(MES & ANO) & ","
            ' Unlike E112 and E113, the field OrigemTela is passed through aspas here rather than
            ' converted with Val.
            SQL = SQL & Funcoes.aspas(OrigemTela)
            SQL = SQL + ")"
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
        status = True
        Return status
    End Function

End Class

' Reads, inserts and deletes rows of the C195 and C197 tables for one inbox, and fills
' DataGridViews with them. Callers set the public key and value fields, then call a method. Each
' method clears the shared command's parameters, rebuilds the shared SQL text, opens its
' connection, runs, and closes the connection in Finally. The main connection targets the SPED
' database when that string is given, and the CENTRALIZADOR one otherwise. ComplementoPadrao and
' Recupera_CodAjuste always use a second connection to CENTRALIZADOR, and the insert methods call
' ComplementoPadrao first to get description, observation and legal-basis text. Select, grid and
' combined-delete methods show errors in a message box, while the insert methods,
' ExcluirRegistroC195 and ExcluirRegistroC197 rethrow them.
Imports System.Windows.Forms

Public Class C195
    Dim Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' DB and cmd serve every read and write of C195 and C197. cmd is reused by all methods, so
    ''' each one clears its Parameters before adding new placeholders.
    ''' </summary>
    Dim DB As New OleDb.OleDbConnection
    Dim cmd As New OleDb.OleDbCommand
    Dim objTran As OleDb.OleDbTransaction
    ''' <summary>
    ''' DB2 and cmd2 serve the lookups in the centralizing database. The insert methods run
    ''' ComplementoPadrao, which closes DB2, before they open DB.
    ''' </summary>
    Dim DB2 As New OleDb.OleDbConnection
    Dim cmd2 As New OleDb.OleDbCommand
    ''' <summary>
    ''' Replaced by a new instance on each grid fill, and left bound to the grid as its DataSource
    ''' afterwards.
    ''' </summary>
    Dim DataSet As New DataSet
    Dim dtAdapter As New OleDb.OleDbDataAdapter
    ''' <summary>
    ''' Shared by readers on both connections. Each method closes it before leaving the Try on the
    ''' success path, so the next reader can be opened.
    ''' </summary>
    Dim RS As OleDb.OleDbDataReader
    ''' <summary>
    ''' One shared buffer for all queries. ComplementoPadrao overwrites it, which is why the insert
    ''' methods assign it afresh after the lookup instead of appending.
    ''' </summary>
    Dim SQL As String
    Dim ConnectionStringSPED As String = ""
    Dim ConnectionStringCENTRALIZADOR As String = ""
    Dim ConnectionStringMYGASGER As String = ""
    Dim CaixaEntrada As String = ""
    ''' <summary>
    ''' In WHERE clauses Ano and Mes reach the SQL only through Val: "2024" becomes 2024, "03"
    ''' becomes 3, and blank or non-numeric text becomes 0. In the INSERTs they go in as text
    ''' parameters.
    ''' </summary>
    Public Ano As String = ""
    Public Mes As String = ""
    ''' <summary>
    ''' Holds the screen number. Most methods take a parameter of the same name that hides this
    ''' field, while PopulaGridC195 and ExcluirRegistroC195C197OriremTela read the field itself.
    ''' </summary>
    Public OrigemTela As String = ""
    ''' <summary>
    ''' With CaixaEntrada, Ano, Mes and the screen number, these fields from IND_OPER to TXT_COMPL
    ''' form the filters of most queries. C197 rows also use NUM_ITEM and COD_ITEM.
    ''' </summary>
    Public IND_OPER As String = ""
    Public IND_EMIT As String = ""
    Public COD_PART As String = ""
    Public COD_MOD As String = ""
    Public COD_SIT As String = ""
    Public SER As String = ""
    Public NUM_DOC As String = ""
    Public COD_OBS As String = ""
    Public TXT_COMPL As String = ""

    Public NUM_ITEM As String = ""
    Public COD_ITEM As String = ""
    Public CFOP As String = ""
    ''' <summary>
    ''' The amounts are kept as text. On insert they pass through Funcoes.SQLDecimal and are spliced
    ''' into the SQL rather than bound as parameters.
    ''' </summary>
    Public VL_BC_ICMS As String = ""
    Public ALIQ_ICMS As String = ""
    Public VL_ICMS As String = ""
    Public VL_OUTROS As String = ""
    Public UF As String = ""
    Public COD_AJ_APUR As String = ""
    Public DESCR_COMPL_AJ As String = ""
    Public FundamentacaoLegal As String = ""

    ''' <summary>
    ''' The main connection uses the SPED string when it has any non-blank character, otherwise the
    ''' CENTRALIZADOR string. The MYGASGER string is only stored. The inbox value is kept for the
    ''' CaixaEntrada filter that most queries apply.
    ''' </summary>
    Public Sub New(ByVal _ConnectionStringMYGASGER As String, ByVal _ConnectionStringCENTRALIZADOR As String, ByVal _ConnectionStringSPED As String, ByVal _CaixaEntrada As String)
        ConnectionStringSPED = _ConnectionStringSPED
        ConnectionStringCENTRALIZADOR = _ConnectionStringCENTRALIZADOR
        ConnectionStringMYGASGER = _ConnectionStringMYGASGER
        CaixaEntrada = _CaixaEntrada
        DB.ConnectionString = ConnectionStringCENTRALIZADOR
        If ConnectionStringSPED.Trim.Length > 0 Then
            DB.ConnectionString = ConnectionStringSPED
        End If
        cmd.Connection = DB
    End Sub

    ''' <summary>
    ''' Adds a positional "?" parameter and returns that placeholder. OleDb binds these by position,
    ''' so the placeholders must appear in the SQL in the same order as the calls. Building the text
    ''' left to right, with each call inline, keeps them aligned. Nothing is sent as an empty
    ''' string, so an unset field matches only empty-string columns, not NULL ones.
    ''' </summary>
    Private Function Parametro(ByVal Comando As OleDb.OleDbCommand, ByVal Valor As String) As String
        Comando.Parameters.AddWithValue("?", If(Valor, String.Empty))
        Return "?"
    End Function

    ''' <summary>
    ''' Loads COD_OBS and TXT_COMPL for one C195 document on a screen. Only the first matching row
    ''' is read; with no match both fields keep their earlier values. Returns True on success. On
    ''' any error it shows a message, and Exit Function leaves the default False.
    ''' </summary>
    Public Function SelectRegistroC195(ByVal OrigemTela As String) As Boolean
        Dim vRetorno As Boolean = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Parameters.Clear()
            SQL = "SELECT * FROM C195 (nolock)"
            SQL += " where CaixaEntrada = " & Parametro(cmd, Me.CaixaEntrada)
            SQL += " and ANO=" & Val(Ano)
            SQL += " AND MES=" & Val(Mes)
            SQL += " AND IND_OPER=" & Parametro(cmd, IND_OPER)
            ' IND_EMIT and COD_SIT are filtered only when they are non-blank, so leaving them
            ' empty widens the match. All other keys are always compared.
            If IND_EMIT.Trim.Length <> 0 Then SQL += " AND IND_EMIT=" & Parametro(cmd, IND_EMIT)
            SQL += " AND COD_PART=" & Parametro(cmd, COD_PART)
            SQL += " AND COD_MOD=" & Parametro(cmd, COD_MOD)
            If COD_SIT.Trim.Length <> 0 Then SQL += " AND COD_SIT=" & Parametro(cmd, COD_SIT)
            SQL += " AND SER=" & Parametro(cmd, SER)
            SQL += " AND NUM_DOC=" & Parametro(cmd, NUM_DOC)
            SQL += " AND OrigemTela=" & Parametro(cmd, OrigemTela)
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            If RS.Read Then
                COD_OBS = RS("COD_OBS").ToString.Trim
                TXT_COMPL = RS("TXT_COMPL").ToString().Trim()
            End If
            RS.Close()
        Catch ex As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Loads the C197 value fields from the first row matching every key, including IND_EMIT,
    ''' COD_SIT, NUM_ITEM and COD_ITEM. A blank key matches only blank columns. With no match the
    ''' fields keep their earlier values, and errors show a message and return False.
    ''' </summary>
    Public Function SelectRegistroC197(ByVal OrigemTela As String) As Boolean
        Dim vRetorno As Boolean = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Parameters.Clear()
            SQL = "SELECT * FROM C197 (nolock)"
            SQL += " where CaixaEntrada = " & Parametro(cmd, Me.CaixaEntrada)
            SQL += " and ANO=" & Val(Ano)
            SQL += " AND MES=" & Val(Mes)
            SQL += " AND IND_OPER=" & Parametro(cmd, IND_OPER)
            SQL += " AND IND_EMIT=" & Parametro(cmd, IND_EMIT)
            SQL += " AND COD_PART=" & Parametro(cmd, COD_PART)
            SQL += " AND COD_MOD=" & Parametro(cmd, COD_MOD)
            SQL += " AND COD_SIT=" & Parametro(cmd, COD_SIT)
            SQL += " AND SER=" & Parametro(cmd, SER)
            SQL += " AND NUM_DOC=" & Parametro(cmd, NUM_DOC)
            SQL += " AND OrigemTela=" & Parametro(cmd, OrigemTela)
            SQL += " AND NUM_ITEM=" & Parametro(cmd, NUM_ITEM)
            SQL += " AND COD_ITEM=" & Parametro(cmd, COD_ITEM)
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            If RS.Read Then
                VL_BC_ICMS = RS("VL_BC_ICMS").ToString.Trim
                ALIQ_ICMS = RS("ALIQ_ICMS").ToString.Trim
                VL_ICMS = RS("VL_ICMS").ToString.Trim
                VL_OUTROS = RS("VL_OUTROS").ToString.Trim
                UF = RS("UF").ToString.Trim
                COD_AJ_APUR = RS("COD_AJ_APUR").ToString.Trim
                DESCR_COMPL_AJ = RS("DESCR_COMPL_AJ").ToString.Trim
            End If
            RS.Close()
        Catch ex As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Adds one C195 row for the current document. The default text comes from ComplementoPadrao
    ''' first, then the method checks whether the row already exists, then inserts. Returns True
    ''' after inserting, or False when the row already exists. Database and other errors are
    ''' rethrown to the caller.
    ''' </summary>
    Public Function IncluirRegistroC195(ByVal OrigemTela As String) As Boolean
        Dim DescricaoComplementar As String
        Dim FundamentacaoLegalParaGIA As String
        Dim vRetorno As Boolean = False
        DescricaoComplementar = ""
        Dim Observacao As String = ""
        FundamentacaoLegalParaGIA = ""

        ' The lookup runs only when Val reads the screen number as positive. For "0" or "" it is
        ' skipped, and description, observation and legal basis stay blank.
        If Val(OrigemTela) > 0 Then
            ComplementoPadrao(COD_AJ_APUR, COD_AJ_APUR, DescricaoComplementar, Observacao, FundamentacaoLegalParaGIA, OrigemTela)
        End If
        ' A description from the lookup overwrites DESCR_COMPL_AJ. Otherwise the field's current
        ' text is kept.
        If DescricaoComplementar.Trim.Length = 0 Then
            DescricaoComplementar = DESCR_COMPL_AJ
        Else
            DESCR_COMPL_AJ = DescricaoComplementar
        End If
        If Observacao <> "" Then
            ' Splits Observacao: the first six characters, padded with spaces, become COD_OBS, and
            ' the text from the eighth character on becomes TXT_COMPL, so the seventh is dropped.
            ' "ABC123 More text" gives "ABC123" and "More text". "AB" gives "AB    " and "".
            COD_OBS = Mid(Observacao.ToString.Trim + Space(6), 1, 6)
            TXT_COMPL = Mid(Observacao.ToString.Trim, 8)
        End If
        ' IncluirRegistroC197 sets this field from its own lookup in the same way.
        Me.FundamentacaoLegal = FundamentacaoLegalParaGIA
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Parameters.Clear()
            ' The existence check includes COD_OBS, so one document can hold one C195 row per
            ' observation code. When a row exists, a message is shown and the method returns False
            ' without inserting; Finally still closes the connection.
            SQL = "SELECT COUNT(*) FROM C195 "
            SQL += " where CaixaEntrada = " & Parametro(cmd, Me.CaixaEntrada)
            SQL += " and ANO=" & Val(Ano)
            SQL += " AND MES=" & Val(Mes)
            SQL += " AND IND_OPER=" & Parametro(cmd, IND_OPER)
            SQL += " AND IND_EMIT=" & Parametro(cmd, IND_EMIT)
            SQL += " AND COD_PART=" & Parametro(cmd, COD_PART)
            SQL += " AND COD_MOD=" & Parametro(cmd, COD_MOD)
            SQL += " AND COD_SIT=" & Parametro(cmd, COD_SIT)
            SQL += " AND SER=" & Parametro(cmd, SER)
            SQL += " AND NUM_DOC=" & Parametro(cmd, NUM_DOC)
            SQL += " AND OrigemTela=" & Parametro(cmd, OrigemTela)
            SQL += " AND COD_OBS=" & Parametro(cmd, COD_OBS)
            cmd.CommandText = SQL
            If Val(cmd.ExecuteScalar.ToString) > 0 Then

                MsgBox("Lançamento já existente!", MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
                Exit Function

            End If
            ' Cleared again so the INSERT's placeholders bind from the first position and do not
            ' follow the count query's parameters.
            cmd.Parameters.Clear()
            SQL = "INSERT INTO C195("
            SQL += "Ano,"
            SQL += "Mes,"
            SQL += "IND_OPER,"
            SQL += "IND_EMIT,"
            SQL += "COD_PART,"
            SQL += "COD_MOD,"
            SQL += "COD_SIT,"
            SQL += "SER,"
            SQL += "NUM_DOC,"
            SQL += "COD_OBS,"
            SQL += "TXT_COMPL,"
            SQL += "CaixaEntrada,"
            SQL += "OrigemTela"
            SQL += ") VALUES ("
            SQL += Parametro(cmd, Ano) & ","
            SQL += Parametro(cmd, Mes) & ","
            SQL += Parametro(cmd, IND_OPER) & ","
            SQL += Parametro(cmd, IND_EMIT) & ","
            SQL += Parametro(cmd, COD_PART) & ","
            SQL += Parametro(cmd, COD_MOD) & ","
            SQL += Parametro(cmd, COD_SIT) & ","
            SQL += Parametro(cmd, SER) & ","
            SQL += Parametro(cmd, NUM_DOC) & ","
            SQL += Parametro(cmd, COD_OBS) & ","
            SQL += Parametro(cmd, TXT_COMPL) & ","
            SQL += Parametro(cmd, Me.CaixaEntrada) & ","
            SQL += Parametro(cmd, OrigemTela)
            SQL += ")"
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
        Catch ex As OleDb.OleDbException
            ' Rethrown as a plain Exception carrying only the message, so the caller must catch
            ' it. The original exception type is not kept.
            Throw New Exception("Erro No Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Adds one C197 item row, using the same lookup and Observacao split as IncluirRegistroC195
    ''' but with no existence check. Calling it twice with the same keys tries to insert a second
    ''' row. Errors are rethrown to the caller.
    ''' </summary>
    Public Function IncluirRegistroC197(ByVal OrigemTela As String) As Boolean
        Dim DescricaoComplementar As String
        Dim FundamentacaoLegalParaGIA As String
        Dim vRetorno As Boolean = False
        DescricaoComplementar = ""
        Dim Observacao As String = ""
        FundamentacaoLegalParaGIA = ""

        If Val(OrigemTela) > 0 Then
            ComplementoPadrao(COD_AJ_APUR, COD_AJ_APUR, DescricaoComplementar, Observacao, FundamentacaoLegalParaGIA, OrigemTela)
        End If
        ' Set before the INSERT is built, because it is written to the FundamentacaoLegalParaGIA
        ' column below.
        Me.FundamentacaoLegal = FundamentacaoLegalParaGIA
        If DescricaoComplementar.Trim.Length = 0 Then
            DescricaoComplementar = DESCR_COMPL_AJ
        Else
            DESCR_COMPL_AJ = DescricaoComplementar
        End If
        If Observacao <> "" Then
            COD_OBS = Mid(Observacao.ToString.Trim + Space(6), 1, 6)
            TXT_COMPL = Mid(Observacao.ToString.Trim, 8)
        End If
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Parameters.Clear()
            SQL = "INSERT INTO C197("
            SQL += "Ano,"
            SQL += "Mes,"
            SQL += "IND_OPER,"
            SQL += "IND_EMIT,"
            SQL += "COD_PART,"
            SQL += "COD_MOD,"
            SQL += "COD_SIT,"
            SQL += "SER,"
            SQL += "NUM_DOC,"
            SQL += "NUM_ITEM,"
            SQL += "COD_AJ,"
            SQL += "DESCR_COMPL_AJ,"
            SQL += "COD_ITEM,"
            SQL += "VL_BC_ICMS,"
            SQL += "ALIQ_ICMS,"
            SQL += "VL_ICMS,"
            SQL += "VL_OUTROS,"
            SQL += "UF,"
            SQL += "CaixaEntrada,"
            SQL += "COD_OBS,"
            SQL += "OrigemTela,"
            SQL += "FundamentacaoLegalParaGIA,"
            SQL += "CFOP"
            SQL += ") VALUES ("
            SQL += Parametro(cmd, Ano) & ","
            SQL += Parametro(cmd, Mes) & ","
            SQL += Parametro(cmd, IND_OPER) & ","
            SQL += Parametro(cmd, IND_EMIT) & ","
            SQL += Parametro(cmd, COD_PART) & ","
            SQL += Parametro(cmd, COD_MOD) & ","
            SQL += Parametro(cmd, COD_SIT) & ","
            SQL += Parametro(cmd, SER) & ","
            SQL += Parametro(cmd, NUM_DOC) & ","
            SQL += Parametro(cmd, NUM_ITEM) & ","
            ' The COD_AJ column receives the COD_AJ_APUR field. ComplementoPadrao does not change
            ' this field.
            SQL += Parametro(cmd, COD_AJ_APUR) & ","
            SQL += Parametro(cmd, DESCR_COMPL_AJ) & ","
            SQL += Parametro(cmd, COD_ITEM) & ","
            ' The four amounts are spliced as literal text from Funcoes.SQLDecimal, not as "?"
            ' parameters. They take no slot in the parameter list, so the placeholders after them
            ' stay in order.
            SQL += Funcoes.SQLDecimal(VL_BC_ICMS) & ","
            SQL += Funcoes.SQLDecimal(ALIQ_ICMS) & ","
            SQL += Funcoes.SQLDecimal(VL_ICMS) & ","
            SQL += Funcoes.SQLDecimal(VL_OUTROS) & ","
            SQL += Parametro(cmd, UF) & ","
            SQL += Parametro(cmd, Me.CaixaEntrada) & ","
            SQL += Parametro(cmd, COD_OBS) & ","
            SQL += Parametro(cmd, OrigemTela) & ","
            SQL += Parametro(cmd, Me.FundamentacaoLegal) & ","
            SQL += Parametro(cmd, Me.CFOP)
            SQL += ")"
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
        Catch ex As OleDb.OleDbException
            Throw New Exception("Erro No Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        Return True
    End Function


    ''' <summary>
    ''' Removes all C197 rows, then all C195 rows, of one document in the period. The match ignores
    ''' COD_SIT, OrigemTela and COD_OBS, so rows from every screen go. The two deletes run as
    ''' separate statements, so if the second fails the first one's deletions remain. Returns True
    ''' only when both statements ran; errors show a message and return False.
    ''' </summary>
    Public Function ExcluirRegistroC195C197() As Boolean
        Dim vRetorno As Boolean = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            cmd.Parameters.Clear()
            SQL = " DELETE FROM C197 "
            SQL += " where CaixaEntrada = " & Parametro(cmd, Me.CaixaEntrada)
            SQL += " and ANO=" & Val(Ano)
            SQL += " AND MES=" & Val(Mes)
            SQL += " AND IND_OPER=" & Parametro(cmd, IND_OPER)
            SQL += " AND IND_EMIT=" & Parametro(cmd, IND_EMIT)
            SQL += " AND COD_PART=" & Parametro(cmd, COD_PART)
            SQL += " AND COD_MOD=" & Parametro(cmd, COD_MOD)
            SQL += " AND SER=" & Parametro(cmd, SER)
            SQL += " AND NUM_DOC=" & Parametro(cmd, NUM_DOC)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            cmd.Parameters.Clear()
            SQL = "DELETE C195"
            SQL += " where CaixaEntrada = " & Parametro(cmd, Me.CaixaEntrada)
            SQL += " and ANO=" & Val(Ano)
            SQL += " AND MES=" & Val(Mes)
            SQL += " AND IND_OPER=" & Parametro(cmd, IND_OPER)
            SQL += " AND IND_EMIT=" & Parametro(cmd, IND_EMIT)
            SQL += " AND COD_PART=" & Parametro(cmd, COD_PART)
            SQL += " AND COD_MOD=" & Parametro(cmd, COD_MOD)
            SQL += " AND SER=" & Parametro(cmd, SER)
            SQL += " AND NUM_DOC=" & Parametro(cmd, NUM_DOC)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            vRetorno = True
        Catch ex As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        Return vRetorno
    End Function


    ''' <summary>
    ''' Deletes the C195 row or rows of one document on one screen. Errors are rethrown. True means
    ''' only that the statement ran, not that any row was removed.
    ''' </summary>
    Public Function ExcluirRegistroC195(ByVal OrigemTela As String, ByVal VerificaC197 As Boolean) As Boolean
        Dim vRetorno As Boolean = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Parameters.Clear()
            SQL = "DELETE C195"
            SQL += " where CaixaEntrada = " & Parametro(cmd, Me.CaixaEntrada)
            SQL += " and ANO=" & Val(Ano)
            SQL += " AND MES=" & Val(Mes)
            SQL += " AND IND_OPER=" & Parametro(cmd, IND_OPER)
            SQL += " AND IND_EMIT=" & Parametro(cmd, IND_EMIT)
            SQL += " AND COD_PART=" & Parametro(cmd, COD_PART)
            SQL += " AND COD_MOD=" & Parametro(cmd, COD_MOD)
            SQL += " AND COD_SIT=" & Parametro(cmd, COD_SIT)
            SQL += " AND SER=" & Parametro(cmd, SER)
            SQL += " AND NUM_DOC=" & Parametro(cmd, NUM_DOC)
            SQL += " AND OrigemTela=" & Parametro(cmd, OrigemTela)
            ' For screen 0 the delete also matches COD_OBS, so only the row with the current
            ' observation code is removed.
            If OrigemTela = 0 Then SQL += " AND COD_OBS=" & Parametro(cmd, COD_OBS)
            ' With VerificaC197 a C195 row is kept while any C197 row shares the eleven key
            ' columns listed. The subquery names C195 directly because the DELETE has no alias.
            If VerificaC197 Then
                SQL += " AND not exists (  SELECT  1 FROM C197 A"
                SQL += " 					WHERE	C195.Ano = A.Ano"
                SQL += " 					AND		C195.Mes = A.Mes"
                SQL += " 					AND		C195.CaixaEntrada = A.CaixaEntrada"
                SQL += " 					AND		C195.IND_OPER = A.IND_OPER"
                SQL += " 					AND		C195.IND_EMIT = A.IND_EMIT"
                SQL += " 					AND		C195.COD_PART = A.COD_PART"
                SQL += " 					AND		C195.COD_MOD = A.COD_MOD"
                SQL += " 					AND		C195.COD_SIT = A.COD_SIT"
                SQL += " 					AND		C195.SER = A.SER"
                SQL += " 					AND		C195.NUM_DOC = A.NUM_DOC"
                SQL += " 					AND		C195.OrigemTela = A.OrigemTela)"
            End If
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            vRetorno = True
        Catch ex As OleDb.OleDbException
            Throw New Exception("Erro No Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        Return vRetorno
    End Function

    ''' <summary>
    ''' Deletes C197 rows of one document on one screen and rethrows any error. For screen 0 it also
    ''' matches COD_OBS, as ExcluirRegistroC195 does.
    ''' </summary>
    Public Function ExcluirRegistroC197(ByVal OrigemTela As String) As Boolean
        Dim vRetorno As Boolean = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Parameters.Clear()
            SQL = " DELETE FROM C197 "
            SQL += " where CaixaEntrada = " & Parametro(cmd, Me.CaixaEntrada)
            SQL += " and ANO=" & Val(Ano)
            SQL += " AND MES=" & Val(Mes)
            SQL += " AND IND_OPER=" & Parametro(cmd, IND_OPER)
            SQL += " AND IND_EMIT=" & Parametro(cmd, IND_EMIT)
            SQL += " AND COD_PART=" & Parametro(cmd, COD_PART)
            SQL += " AND COD_MOD=" & Parametro(cmd, COD_MOD)
            SQL += " AND COD_SIT=" & Parametro(cmd, COD_SIT)
            SQL += " AND SER=" & Parametro(cmd, SER)
            SQL += " AND NUM_DOC=" & Parametro(cmd, NUM_DOC)
            SQL += " AND OrigemTela=" & Parametro(cmd, OrigemTela)
            If OrigemTela = 0 Then SQL += " AND COD_OBS=" & Parametro(cmd, COD_OBS)
            ' The item filter applies only when both NUM_ITEM and COD_ITEM are non-empty.
            ' Otherwise every item of the document on that screen is deleted.
            If NUM_ITEM <> "" And COD_ITEM <> "" Then
                SQL += " AND NUM_ITEM=" & Parametro(cmd, NUM_ITEM)
                SQL += " AND COD_ITEM=" & Parametro(cmd, COD_ITEM)
            End If
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
        Catch ex As OleDb.OleDbException
            Throw New Exception("Erro No Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        vRetorno = True
        Return vRetorno
    End Function


    ''' <summary>
    ''' Binds the C195 rows of the current document to the grid. The filters use the fields Ano, Mes
    ''' and Me.OrigemTela; the _Mes, _Ano and ListaCombo arguments do not enter the query. The
    ''' columns are cleared first so the grid builds its columns from the new table.
    ''' </summary>
    Public Sub PopulaGridC195(ByRef dgv As DataGridView, ByVal _Mes As String, ByVal _Ano As String, ByVal ListaCombo As String)
        Try
            dgv.Columns.Clear()
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Parameters.Clear()
            SQL = "SELECT * FROM C195 (nolock)"
            SQL += " where CaixaEntrada = " & Parametro(cmd, Me.CaixaEntrada)
            SQL += " and ANO=" & Val(Ano)
            SQL += " AND MES=" & Val(Mes)
            SQL += " AND IND_OPER=" & Parametro(cmd, IND_OPER)
            SQL += " AND IND_EMIT=" & Parametro(cmd, IND_EMIT)
            SQL += " AND COD_PART=" & Parametro(cmd, COD_PART)
            SQL += " AND COD_MOD=" & Parametro(cmd, COD_MOD)
            SQL += " AND COD_SIT=" & Parametro(cmd, COD_SIT)
            SQL += " AND SER=" & Parametro(cmd, SER)
            SQL += " AND NUM_DOC=" & Parametro(cmd, NUM_DOC)
            SQL += " AND OrigemTela=" & Parametro(cmd, OrigemTela)
            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            ' A fresh DataSet on each call replaces the grid's previous data instead of appending
            ' to it.
            DataSet = New DataSet
            dtAdapter.Fill(DataSet, "Tabela")
            dgv.DataSource = DataSet
            dgv.DataMember = "Tabela"
        Catch ex As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same as PopulaGridC195 for C197, except that the screen comes from the argument. NUM_ITEM
    ''' and COD_ITEM narrow the rows only when both are set.
    ''' </summary>
    Public Sub PopulaGridC197(ByRef dgv As DataGridView, ByVal _Mes As String, ByVal _Ano As String, ByVal OrigemTela As String)
        Try
            dgv.Columns.Clear()
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Parameters.Clear()
            SQL = "SELECT * FROM C197 (nolock)"
            SQL += " where CaixaEntrada = " & Parametro(cmd, Me.CaixaEntrada)
            SQL += " and ANO=" & Val(Ano)
            SQL += " AND MES=" & Val(Mes)
            SQL += " AND IND_OPER=" & Parametro(cmd, IND_OPER)
            SQL += " AND IND_EMIT=" & Parametro(cmd, IND_EMIT)
            SQL += " AND COD_PART=" & Parametro(cmd, COD_PART)
            SQL += " AND COD_MOD=" & Parametro(cmd, COD_MOD)
            SQL += " AND COD_SIT=" & Parametro(cmd, COD_SIT)
            SQL += " AND SER=" & Parametro(cmd, SER)
            SQL += " AND NUM_DOC=" & Parametro(cmd, NUM_DOC)
            SQL += " AND OrigemTela=" & Parametro(cmd, OrigemTela)
            If NUM_ITEM <> "" And COD_ITEM <> "" Then
                SQL += " AND NUM_ITEM=" & Parametro(cmd, NUM_ITEM)
                SQL += " AND COD_ITEM=" & Parametro(cmd, COD_ITEM)
            End If

            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            DataSet = New DataSet
            dtAdapter.Fill(DataSet, "Tabela")
            dgv.DataSource = DataSet
            dgv.DataMember = "Tabela"
        Catch ex As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the default description, observation and legal basis for a screen in
    ''' TORROREXCodAjusteE111, joined to this inbox's row in TORROREXCaixaEntrada. Results go back
    ''' through the ByRef arguments. Because those arguments share names with class fields,
    ''' assignments here change the caller's variables, not the fields. Only the first row is used.
    ''' With no row, or on an error, which only shows a message, the outputs keep what the caller
    ''' passed in.
    ''' </summary>
    Public Sub ComplementoPadrao(ByVal CodigoAjuste As String, ByRef COD_AJ_APUR As String, ByRef DESCR_COMPL_AJ As String, ByRef Observacao As String, ByRef FundamentacaoLegalParaGIA As String, ByVal OrigemTela As String)
        Try
            ' Always points at the centralizing database, even when DB points at SPED.
            DB2.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB2.State = ConnectionState.Closed Then DB2.Open()
            cmd2.Connection = DB2
            cmd2.Parameters.Clear()
            SQL = "SELECT a.DESCR_COMPL_AJ, a.Observacao, a.FundamentacaoLegalParaGIA "
            SQL += " FROM TORROREXCodAjusteE111 a, TORROREXCaixaEntrada b"
            SQL += " WHERE b.Identificacao = " & Parametro(cmd2, Me.CaixaEntrada)
            ' Each screen number picks its own COD_AJ_APUR_nn column in TORROREXCaixaEntrada.
            ' Screens 71, 72 and 112 use a fixed adjustment code instead. Adding a screen means
            ' adding a case here.
            Select Case OrigemTela
                Case 15 : SQL += " AND COD_AJ_APUR_15 = a.CodigoAjuste"
                Case 16 : SQL += " AND COD_AJ_APUR_16 = a.CodigoAjuste"
                Case 19 : SQL += " AND COD_AJ_APUR_19 = a.CodigoAjuste"
                Case 20 : SQL += " AND COD_AJ_APUR_20 = a.CodigoAjuste"
                Case 21 : SQL += " AND COD_AJ_APUR_21 = a.CodigoAjuste"
                Case 22 : SQL += " AND COD_AJ_APUR_22 = a.CodigoAjuste"
                Case 23 : SQL += " AND COD_AJ_APUR_23 = a.CodigoAjuste"
                Case 24 : SQL += " AND COD_AJ_APUR_24 = a.CodigoAjuste"
                Case 25 : SQL += " AND COD_AJ_APUR_25 = a.CodigoAjuste"
                Case 26 : SQL += " AND COD_AJ_APUR_26 = a.CodigoAjuste"
                Case 27 : SQL += " AND COD_AJ_APUR_27 = a.CodigoAjuste"
                Case 28 : SQL += " AND COD_AJ_APUR_28 = a.CodigoAjuste"
                Case 30 : SQL += " AND COD_AJ_APUR_30 = a.CodigoAjuste"
                Case 31 : SQL += " AND COD_AJ_APUR_31 = a.CodigoAjuste"
                Case 32 : SQL += " AND COD_AJ_APUR_32 = a.CodigoAjuste"
                Case 33 : SQL += " AND COD_AJ_APUR_33 = a.CodigoAjuste"
                Case 34 : SQL += " AND COD_AJ_APUR_34 = a.CodigoAjuste"
                Case 35 : SQL += " AND COD_AJ_APUR_35 = a.CodigoAjuste"
                Case 40 : SQL += " AND COD_AJ_APUR_40 = a.CodigoAjuste"
                Case 41 : SQL += " AND COD_AJ_APUR_41 = a.CodigoAjuste"
                Case 42 : SQL += " AND COD_AJ_APUR_42 = a.CodigoAjuste"
                Case 43 : SQL += " AND COD_AJ_APUR_43 = a.CodigoAjuste"
                Case 44 : SQL += " AND COD_AJ_APUR_44 = a.CodigoAjuste"
                Case 45 : SQL += " AND COD_AJ_APUR_45 = a.CodigoAjuste"
                Case 46 : SQL += " AND COD_AJ_APUR_46 = a.CodigoAjuste"
                Case 47 : SQL += " AND COD_AJ_APUR_47 = a.CodigoAjuste"
                Case 48 : SQL += " AND COD_AJ_APUR_48 = a.CodigoAjuste"
                Case 52 : SQL += " AND COD_AJ_APUR_52 = a.CodigoAjuste"
                Case 53 : SQL += " AND COD_AJ_APUR_53 = a.CodigoAjuste"
                Case 54 : SQL += " AND COD_AJ_APUR_54 = a.CodigoAjuste"
                Case 71 : SQL += " AND a.COD_AJ_APUR = 'RJ71000001' "
                Case 72 : SQL += " AND a.COD_AJ_APUR = 'RJ71000002' "
                Case 112 : SQL += " AND a.COD_AJ_APUR = 'RJ90980001' "
                ' For an unlisted screen, all three outputs are cleared and the Sub leaves without
                ' querying. Finally still runs and closes DB2, which was opened above.
                Case Else
                    DESCR_COMPL_AJ = ""
                    Observacao = ""
                    FundamentacaoLegalParaGIA = ""
                    Exit Sub
            End Select
            cmd2.CommandText = SQL
            RS = cmd2.ExecuteReader
            If RS.Read Then
                DESCR_COMPL_AJ = RS("DESCR_COMPL_AJ").ToString.Trim
                FundamentacaoLegalParaGIA = RS("FundamentacaoLegalParaGIA").ToString.Trim
                Observacao = RS("Observacao").ToString.Trim
            End If
            RS.Close()
        Catch ex As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If DB2.State = ConnectionState.Open Then DB2.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first configured adjustment row for a screen and inbox as one text, with the six
    ''' selected columns joined by " | ". Uses the CaixaEntrada argument rather than the field. On
    ''' any error it shows a message; Exit Function leaves the return value unset, so the caller
    ''' gets Nothing.
    ''' </summary>
    Public Function Recupera_CodAjuste(ByVal OrigemTela As String, ByVal CaixaEntrada As String) As String
        Dim vRetorno = ""
        Try
            DB2.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB2.State = ConnectionState.Closed Then DB2.Open()
            cmd2.Connection = DB2

            cmd2.Parameters.Clear()
            SQL = " Select  "
            ' The column name is built from Val(OrigemTela), so "15" selects r.COD_AJ_APUR_15. A
            ' screen with no such column fails in the database and surfaces as a message.
            SQL += " r.COD_AJ_APUR_" & Val(OrigemTela) & ", "
            SQL += " e.DescricaoPropria,"
            SQL += " e.COD_AJ_APUR,"
            SQL += " e.DESCR_COMPL_AJ,"
            SQL += " e.FundamentacaoLegalParaGIA,"
            SQL += " e.Observacao"

            SQL += " From TORROREXCodAjusteE111 e"
            SQL += " Left join TORROREXCaixaEntrada r on  e.CodigoAjuste = COD_AJ_APUR_" & Val(OrigemTela) & "   and r.Identificacao =" & Parametro(cmd2, CaixaEntrada)
            ' Testing the inbox column for non-empty values drops the unmatched rows that the LEFT
            ' JOIN would keep. Only codes configured for this inbox remain.
            Me.SQL += " Where COD_AJ_APUR_" & Val(OrigemTela) & "  <>  '' and COD_AJ_APUR_" & Val(OrigemTela) & " is not null "

            Dim DS As New DataSet
            cmd2.CommandText = SQL
            dtAdapter.SelectCommand = cmd2
            dtAdapter.Fill(DS)

            If DS.Tables(0).Rows.Count = 0 Then
                ' Raised inside the Try, so the general handler below turns it into a message box
                ' rather than letting it reach the caller.
                Throw New Exception("Código de Ajuste para a OrigemTela " & OrigemTela & " não Cadastrado.")
            End If

            Dim i As Integer
            ' Joins the first row's columns: for two values "A" and "B" the loop builds "A | B |
            ' ", and Trim leaves "A | B |" with the final bar kept.
            For i = 0 To DS.Tables(0).Columns.Count - 1
                vRetorno += DS.Tables(0).Rows(0).Item(i).ToString & " | "
            Next
            vRetorno = Trim(vRetorno)

        Catch ex As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            If DB2.State = ConnectionState.Open Then DB2.Close()
        End Try
        Return vRetorno
    End Function
    ''' <summary>
    ''' Deletes every C197 row, then every C195 row, for the inbox, period, operation type and the
    ''' screen in the Me.OrigemTela field, across all documents. Errors show a message and return
    ''' False; True means both statements ran.
    ''' </summary>
    Public Function ExcluirRegistroC195C197OriremTela() As Boolean
        Dim vRetorno As Boolean = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            cmd.Parameters.Clear()
            SQL = " DELETE FROM C197 "
            SQL += " where CaixaEntrada = " & Parametro(cmd, Me.CaixaEntrada)
            SQL += " and ANO=" & Val(Ano)
            SQL += " AND MES=" & Val(Mes)
            SQL += " AND IND_OPER=" & Parametro(cmd, IND_OPER)
            SQL += " AND OrigemTela =" & Parametro(cmd, OrigemTela)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            cmd.Parameters.Clear()
            SQL = "DELETE C195"
            SQL += " where CaixaEntrada = " & Parametro(cmd, Me.CaixaEntrada)
            SQL += " and ANO=" & Val(Ano)
            SQL += " AND MES=" & Val(Mes)
            SQL += " AND IND_OPER=" & Parametro(cmd, IND_OPER)

            SQL += " AND IND_OPER=" & Parametro(cmd, IND_OPER)
            SQL += " AND OrigemTela =" & Parametro(cmd, OrigemTela)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            vRetorno = True
        Catch ex As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        Return vRetorno
    End Function


End Class

' Provides database helpers for SPED processing: an operations log writer, a combo box loader for
' adjustment codes, a per-inbox flag lookup, a detector for other sessions running specific
' recording procedures, and a state-to-IBGE code map. All database methods share one
' OleDbConnection, command and reader, pointing the connection at the SPED or centralizer database
' before each use and closing it in Finally. Because the connection string can only be changed
' while the connection is closed, each method expects the previous one to have closed it, and
' calls must not overlap. Database errors are shown in a message box, except in ProcessoExclusivo,
' which rethrows them.
Imports MideFen.TORROREXString
Imports System.Drawing.Printing
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Drawing
Imports DocumentFormat.OpenXml.Wordprocessing
Imports System.Data.SqlClient

Partial Public Class DadosSPED

    Private Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' Shared by every method below, so each call reassigns its ConnectionString and closes it
    ''' again when it finishes.
    ''' </summary>
    Private DB As New OleDbConnection
    Private cmd As New OleDbCommand
    Private objTran As OleDbTransaction
    Private DataSet As New DataSet
    Private dtAdapter As New OleDbDataAdapter
    ''' <summary>
    ''' Holds the reader of the call in progress, so one query must be fully read before another
    ''' method runs.
    ''' </summary>
    Private RS As OleDbDataReader
    Private SQL As String
    ''' <summary>
    ''' Set once by the constructor; a blank value makes VerificarSeIgnoraSefaz fall back to the
    ''' centralizer connection.
    ''' </summary>
    Private ConnectionStringSPED As String = ""
    Private ConnectionStringCENTRALIZADOR As String = ""
    Private ConnectionStringMYGASGER As String = ""
    ''' <summary>
    ''' Inbox identifier that LEVAR_GravaLogOperacoes writes into every log row;
    ''' VerificarSeIgnoraSefaz takes its own argument instead.
    ''' </summary>
    Private CaixaEntrada As String = ""

    Public DataHoraAbertura As String = ""
    Public Usuario As String = ""
    Public UltimaSolicExecRobo As String = ""
    Public DataHoraUltimaSolicExecRobo As String = ""

    Public stSolicitarFechamento As String = ""
    Public stSolicitarPreviaInventario As String = ""
    Public stConsultarSaldo As String = ""
    Public stFecharInventario As String = ""
    Public stLanctoRegistrosAjustesImpostos As String = ""
    Public stLanctoRegistrosAjustesAtivo As String = ""
    Public stLanctoRegistrosAjustesAtividades As String = ""
    Public stLanctoRegistrosAjustesCartaoCredito As String = ""
    Public stSolicitarApuracao As String = ""
    Public stEmitirRelatorios As String = ""
    Public stProcessarSPED As String = ""
    Public stGerarArquivoSPED As String = ""
    Public stEncerrarSPED As String = ""

    Public Sub New(ByVal _ConnectionStringMYGASGER As String,
                   ByVal _ConnectionStringCENTRALIZADOR As String,
                   ByVal _ConnectionStringSPED As String,
                   ByVal _CaixaEntrada As String)

        ConnectionStringSPED = _ConnectionStringSPED
        ConnectionStringCENTRALIZADOR = _ConnectionStringCENTRALIZADOR
        ConnectionStringMYGASGER = _ConnectionStringMYGASGER
        CaixaEntrada = _CaixaEntrada
        ' The command is bound to the shared connection once here, so later methods only change
        ' the connection string and CommandText.
        cmd.Connection = DB
    End Sub

    ''' <summary>
    ''' Returns True only after the INSERT has run; on any error it shows a message box and returns
    ''' False, and the connection is closed either way.
    ''' </summary>
    Public Function LEVAR_GravaLogOperacoes(ByVal DataOperacao As Date,
                                            ByVal Usuario As String,
                                            ByVal Tabela As String,
                                            ByVal Acao As String,
                                            ByVal Mensagem As String) As Boolean

        LEVAR_GravaLogOperacoes = False
        Try
            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then DB.Open()
            SQL = "Insert LogOperacoes (CaixaEntrada,DataOperacao,Usuario,Tabela,Acao,Mensagem)"
            SQL += "Values (" & Funcoes.aspas(CaixaEntrada) & ","
            SQL += Funcoes.SQLDate(DataOperacao, "S", "datetime") + ","
            ' Only the first 30 characters of the user name are stored, for example a 35-character
            ' name loses its last 5.
            SQL += Funcoes.aspas(Mid(Usuario, 1, 30)) & ","
            SQL += Funcoes.aspas(Tabela) & ","
            SQL += Funcoes.aspas(Acao) & ","
            SQL += Funcoes.aspas(Mensagem) & ")"
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            LEVAR_GravaLogOperacoes = True

        Catch ex As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Binds the combo to adjustment codes from the centralizer database, plus one extra row for an
    ''' empty choice; if that connection string is blank, the combo is only cleared.
    ''' </summary>
    Public Sub CriaTabela8Digitos_Novo(ByRef combo As ComboBox, ByVal UF As String, ByVal Destino As String)

        Dim print As DataRow
        Dim dsCodigos As DataSet

        ' The data source is detached first because Items cannot be cleared while the combo is
        ' bound.
        combo.DataSource = Nothing
        combo.Items.Clear()
        If ConnectionStringCENTRALIZADOR.Trim.Length <> 0 Then
            Try
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                If DB.State = ConnectionState.Closed Then DB.Open()
                dsCodigos = New DataSet

                ' The display text joins the code and its description, so code 12 with description
                ' "ABC" shows as "12-ABC".
                SQL = " select codigoajuste, DESCR_COMPL_AJ = convert(varchar(3),codigoajuste) + '-' + DESCR_COMPL_AJ from TORROREXCodAjusteE111 (nolock)"
                SQL += " Where 1 = 1"
                ' "E111" keeps codes whose COD_AJ_APUR has 8 characters and "C197" keeps those
                ' with 10; any other Destino keeps every row, since "1 = 1" leaves the filter
                ' open.
                If Destino = "E111" Then
                    SQL += " AND len(COD_AJ_APUR) = 8"
                ElseIf Destino = "C197" Then
                    SQL += " AND len(COD_AJ_APUR) = 10"
                End If

                cmd.CommandText = SQL
                dtAdapter.SelectCommand = cmd
                dsCodigos.Clear()
                dtAdapter.Fill(dsCodigos)

                ' Adds a row with value "0" and blank text at the end of the table, so the list
                ' always offers an empty entry, even when the query returns nothing.
                print = dsCodigos.Tables(0).NewRow()
                print.Item(0) = "0"
                print.Item(1) = ""
                dsCodigos.Tables(0).Rows.Add(print)

                combo.DataSource = dsCodigos.Tables(0)
                combo.ValueMember = "codigoajuste"
                combo.DisplayMember = "DESCR_COMPL_AJ"

            Catch ex As OleDb.OleDbException
                MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Catch ex As Exception
                MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Finally
                If DB.State = ConnectionState.Open Then DB.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the inbox row exists and its IgnorarSPEDSefaz value, trimmed, is
    ''' exactly "S"; a missing row, NULL (turned into 'N') or an error all give False.
    ''' </summary>
    Public Function VerificarSeIgnoraSefaz(ByVal CaixaEntrada As String) As Boolean

        VerificarSeIgnoraSefaz = False
        Try

            ' Falls back to the centralizer database when no SPED connection string was supplied.
            If ConnectionStringSPED.Trim = "" Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
            Else
                DB.ConnectionString = ConnectionStringSPED
            End If

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "select IgnorarSPEDSefaz = isnull(IgnorarSPEDSefaz,'N') from TORROREXCaixaEntrada (nolock)"
            SQL = SQL + " where Identificacao = " & Funcoes.aspas(CaixaEntrada)

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            ' Only the first matching row is read.
            If RS.Read Then
                If RS("IgnorarSPEDSefaz").ToString.Trim = "S" Then
                    VerificarSeIgnoraSefaz = True
                End If
            End If
            RS.Close()

            If DB.State = ConnectionState.Open Then DB.Close()
        Catch ex As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If RS IsNot Nothing AndAlso Not RS.IsClosed Then RS.Close()
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns the host names of other sessions that are running or suspended on the same database
    ''' and whose context_info contains one of the three procedure names. Each name is preceded by a
    ''' line break, and the result is an empty string when none match.
    ''' </summary>
    Function ProcessoExclusivo() As String
        ProcessoExclusivo = ""
        ' Closed before the connection string is changed, since that cannot be done on an open
        ' connection; this Open sits outside the Try, so a failure to connect reaches the caller
        ' unchanged.
        If DB.State = ConnectionState.Open Then DB.Close()
        DB.ConnectionString = ConnectionStringSPED
        If DB.State = ConnectionState.Closed Then DB.Open()
        Try

            SQL = "select	R.session_id,"
            SQL += " S.host_name,"
            SQL += " DatabaseName = DB_NAME(R.database_id),"
            SQL += " R.status,"
            SQL += " querie	= T.text,"
            ' context_info is binary, so it is converted to varchar(128) to allow the LIKE matches
            ' below.
            SQL += " context_info_text = CONVERT(VarChar(128), r.context_info)  "
            SQL += " into	#t"
            SQL += " from	sys.dm_exec_requests  R"
            SQL += " INNER JOIN	sys.dm_exec_sessions S "
            SQL += " ON (S.session_id = R.session_id)"
            SQL += " CROSS APPLY sys.dm_exec_sql_text (sql_handle) AS T"
            ' Excludes this connection's own session, so the caller never detects itself.
            SQL += " where	S.session_id <> @@SPID"
            SQL += " and DB_NAME(R.database_id) = db_name()"
            SQL += " and R.Status in ( 'running', 'suspended' )"
            SQL += " select * from #t"
            SQL += " where context_info_text like '%PrTORROREXGravarRegistrosECF%' "
            SQL += " OR context_info_text like '%PrTORROREXGravarRegistrosBlocoD%' "
            SQL += " OR context_info_text like '%PrTORROREXGravarRegistrosNF%'"
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            While RS.Read
                ProcessoExclusivo = ProcessoExclusivo + vbCrLf + RS.Item("host_name").ToString.Trim
            End While
            RS.Close()

        Catch ex As Exception
            ' Callers receive a plain Exception that carries only the original message.
            Throw New Exception(ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Maps a two-letter Brazilian state abbreviation to its two-digit IBGE code, for example "SP"
    ''' gives "35". The match is exact and case-sensitive, so "sp", an unknown abbreviation or a
    ''' padded value returns an empty string.
    ''' </summary>
    Public Function RetornaCodigosIBGEUF(ByVal UF As String) As String
        RetornaCodigosIBGEUF = ""
        Select Case UF
            Case "RO"
                RetornaCodigosIBGEUF = "11"
            Case "AC"
                RetornaCodigosIBGEUF = "12"
            Case "AM"
                RetornaCodigosIBGEUF = "13"
            Case "RR"
                RetornaCodigosIBGEUF = "14"
            Case "PA"
                RetornaCodigosIBGEUF = "15"
            Case "AP"
                RetornaCodigosIBGEUF = "16"
            Case "TO"
                RetornaCodigosIBGEUF = "17"
            Case "MA"
                RetornaCodigosIBGEUF = "21"
            Case "PI"
                RetornaCodigosIBGEUF = "22"
            Case "CE"
                RetornaCodigosIBGEUF = "23"
            Case "RN"
                RetornaCodigosIBGEUF = "24"
            Case "PB"
                RetornaCodigosIBGEUF = "25"
            Case "PE"
                RetornaCodigosIBGEUF = "26"
            Case "AL"
                RetornaCodigosIBGEUF = "27"
            Case "SE"
                RetornaCodigosIBGEUF = "28"
            Case "BA"
                RetornaCodigosIBGEUF = "29"
            Case "MG"
                RetornaCodigosIBGEUF = "31"
            Case "ES"
                RetornaCodigosIBGEUF = "32"
            Case "RJ"
                RetornaCodigosIBGEUF = "33"
            Case "SP"
                RetornaCodigosIBGEUF = "35"
            Case "PR"
                RetornaCodigosIBGEUF = "41"
            Case "SC"
                RetornaCodigosIBGEUF = "42"
            Case "RS"
                RetornaCodigosIBGEUF = "43"
            Case "MS"
                RetornaCodigosIBGEUF = "50"
            Case "MT"
                RetornaCodigosIBGEUF = "51"
            Case "GO"
                RetornaCodigosIBGEUF = "52"
            Case "DF"
                RetornaCodigosIBGEUF = "53"
        End Select
    End Function

End Class

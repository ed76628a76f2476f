' Reads and changes the open ('A') or closed ('F') status of monthly periods in
' TORROREXGadGetCompetencia, keyed by CaixaEntrada, Ano and Mes, for four status tracks: federal
' (column Status), Sefaz, NFServico and CIAP. Every method follows the same pattern: point the
' shared command at the shared connection, open it if closed, build one SQL string and run it,
' then close the connection in Finally. Opening a track reopens the given month and all later
' ones, and closing it closes the given month and all earlier ones. NFServico acts on the single
' month only. Because the connection, command and SQL text are instance fields, calls on one
' instance must not overlap.
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.Windows.Forms

Public Class TSPEDCompetencia

    ''' <summary>
    ''' Helper instance whose aspas method wraps every value concatenated into the SQL text built
    ''' below.
    ''' </summary>
    Private Funcoes As New TORROREXMonitorFuncoes

    ''' <summary>
    ''' One connection and one command are shared by all methods; each method reassigns the
    ''' connection string and closes the connection in its own Finally block.
    ''' </summary>
    Private DB As New OleDbConnection
    Private cmd As New OleDbCommand
    Private objTran As OleDbTransaction
    ''' <summary>
    ''' Scratch buffer for the statement text; each method overwrites it from scratch before running
    ''' it.
    ''' </summary>
    Private SQL As String = ""
    Private ConnectionStringDB As String = ""

    ''' <summary>
    ''' Only stores the connection string; no connection is opened until a method runs.
    ''' </summary>
    Public Sub New(ByVal _ConnectionStringDB As String)
        ConnectionStringDB = _ConnectionStringDB
    End Sub

    ''' <summary>
    ''' Turns a caller-supplied column name into one bracketed identifier by trimming it and
    ''' doubling any closing bracket, so "Dt]X" becomes "[Dt]]X]" and cannot end the identifier
    ''' early.
    ''' </summary>
    Private Function NomeColuna(ByVal Nome As String) As String
        Return "[" & Nome.Trim.Replace("]", "]]") & "]"
    End Function

    ''' <summary>
    ''' Reports the four statuses for one exact CaixaEntrada, Ano and Mes through the ByRef
    ''' arguments, reading NULL columns as 'A'.
    ''' </summary>
    Public Sub RetornarStatusCompetencia(ByVal CaixaEntrada As String, ByVal Ano As String, ByVal Mes As String, ByRef StatusFederal As String, ByRef StatusSefaz As String, Optional ByRef StatusNFServico As String = "", Optional ByRef StatusCIAP As String = "")
        ' These 'F' values remain only if the query fails, and in that case the method throws
        ' anyway.
        StatusFederal = "F"
        StatusSefaz = "F"
        StatusNFServico = "F"
        StatusCIAP = "F"

        ' With a blank connection string nothing is queried and every status is reported as open.
        If ConnectionStringDB.Trim <> "" Then

            Try
                Me.DB.ConnectionString = ConnectionStringDB
                Me.cmd.Connection = Me.DB

                If DB.State = ConnectionState.Closed Then
                    DB.Open()
                End If

                ' The column aliases here are the names the reader looks up below, so renaming one
                ' side requires renaming the other.
                SQL = "select "
                SQL &= " StatusFederal = isnull(Status, 'A'),"
                SQL &= " StatusSefaz = isnull(StatusSefaz, 'A'),"
                SQL &= " StatusNFServico = isnull(StatusNFServico, 'A'),"
                SQL &= " StatusCIAP = isnull(StatusCIAP, 'A')"
                SQL &= " from TORROREXGadGetCompetencia with (NOLOCK)"
                SQL &= " where CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
                SQL &= " and Ano = " & Funcoes.aspas(Ano)
                SQL &= " and Mes = " & Funcoes.aspas(Mes)

                cmd.CommandText = SQL

                Dim dr As OleDbDataReader = Me.cmd.ExecuteReader

                If dr.Read Then
                    StatusFederal = dr("StatusFederal").ToString.Trim
                    StatusSefaz = dr("StatusSefaz").ToString.Trim
                    StatusNFServico = dr("StatusNFServico").ToString.Trim
                    StatusCIAP = dr("StatusCIAP").ToString.Trim
                Else
                    StatusFederal = "A"
                    StatusSefaz = "A"
                    StatusNFServico = "A"
                    StatusCIAP = "A"
                End If
                dr.Close()

            Catch ERR As Exception
                ' The failure is rethrown with a prefixed message rather than shown, so the caller
                ' must handle it; the connection is still closed by Finally.
                Throw New Exception("Mensagem do Sistema: " & ERR.Message)
            Finally
                If DB.State = ConnectionState.Open Then
                    DB.Close()
                End If
            End Try
        Else
            StatusFederal = "A"
            StatusSefaz = "A"
            StatusNFServico = "A"
            StatusCIAP = "A"
        End If
    End Sub

    ''' <summary>
    ''' Fills the grid with every period row of every CaixaEntrada, newest first, through a
    ''' temporary table #t built and read in one batch. The grid is cleared first, so on a database
    ''' error it stays empty after the message box.
    ''' </summary>
    Public Sub PopularGrid(ByRef DataGridView1 As System.Windows.Forms.DataGridView)
        DataGridView1.Columns.Clear()
        'Anula o Grid
        DataGridView1.DataSource = Nothing

        DB.ConnectionString = ConnectionStringDB
        Me.cmd.Connection = Me.DB

        Try

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            ' Rows with NULL status columns are shown as 'A', matching how
            ' RetornarStatusCompetencia reads them.
            SQL = "select "
            SQL &= " Ano,"
            ' Pads the month to two characters, so 7 shows as '07'.
            SQL &= " Mes = right('0'+convert(varchar(2),Mes),2),"
            SQL &= " CaixaEntrada,"
            SQL &= " Status = isnull(Status, 'A'),"
            SQL &= " DataHoraUltimoStatus,"
            SQL &= " UsuarioUltimoStatus,"

            SQL &= " StatusSefaz = isnull(StatusSefaz, 'A'),"
            SQL &= " DataHoraUltimoStatusSefaz,"
            SQL &= " UsuarioUltimoStatusSefaz,"

            SQL &= " StatusCIAP = isnull(StatusCIAP, 'A'),"
            SQL &= " DataHoraUltimoStatusCIAP,"
            SQL &= " UsuarioUltimoStatusCIAP,"

            ' These correlated subqueries read tables through the [BRANCO] linked server. Each
            ' must match at most one row per period row, or the statement fails.
            SQL &= " DataHoraBloqueioFilaTicket = (SELECT BloqueioFilaTicketTSPEDDataHora "
            SQL &= " FROM [BRANCO].LANROBEX.dbo.TORROREXTurboSpedTicketBloqueio b WITH (NOLOCK)"
            SQL &= " WHERE b.CaixaEntrada = TORROREXGadGetCompetencia.CaixaEntrada"
            SQL &= " AND b.Ano = TORROREXGadGetCompetencia.Ano"
            SQL &= " AND b.Mes = TORROREXGadGetCompetencia.Mes),"
            ' If the branch has no active row there, this column is NULL rather than 'P'.
            SQL &= " TicketTSPEDAberturaTicket = (SELECT isnull(TicketTSPEDAberturaTicket,'P') "
            SQL &= " FROM [BRANCO].LANROBEX.dbo.TorroRexCaixaEntrada b WITH (NOLOCK)"
            SQL &= " WHERE b.Identificacao = TORROREXGadGetCompetencia.CaixaEntrada "
            SQL &= " and b.Status = 'A'),"
            SQL &= " DtUltIntegracaoXMLEnt,"
            SQL &= " DtUltIntegracaoXMLSai,"
            SQL &= " DtUltIntegracaoNFEnt,"
            SQL &= " DtUltIntegracaoNFSai,"
            SQL &= " DtUltIntegracaoCTEEnt,"
            SQL &= " DtUltIntegracaoCTESai,"
            SQL &= " DtUltIntegracaoECF,"
            SQL &= " DtUltApuracaoPISCOFINS,"
            SQL &= " DtUltApuracaoICMS,"
            SQL &= " DtUltCalculoLivroICMS,"

            ' If the branch has no row in TORROREXCaixaEntrada, this subquery yields NULL rather
            ' than 'N'. The update below then skips the row and its stored StatusCIAP is shown.
            SQL &= " CIAP = (SELECT isnull(b.CriterioPeriodoCalculoBlocoG,'N') "
            SQL &= " FROM TORROREXCaixaEntrada b WITH (NOLOCK)"
            SQL &= " WHERE b.Identificacao = TORROREXGadGetCompetencia.CaixaEntrada)"

            ' SELECT INTO creates #t from the column list above, so the later UPDATE can override
            ' StatusCIAP before the rows are returned.
            SQL &= " into #t"

            SQL &= " from TORROREXGadGetCompetencia (NOLOCK)"

            ' Rows whose CaixaEntrada is NULL, empty or ends in six blanks are left out, because
            ' SQL Server ignores trailing spaces when comparing with ''. Rows with Ano 0 are also
            ' left out.
            SQL &= " where right(CaixaEntrada,6) <> '' "
            SQL &= " and Ano <> 0 "
            SQL &= " order by Ano DESC, Mes DESC, CaixaEntrada ASC"

            ' Branches whose CriterioPeriodoCalculoBlocoG is 'N' or NULL always show CIAP as
            ' closed, whatever is stored.
            SQL &= " update #t"
            SQL &= " set StatusCIAP = 'F'"
            SQL &= " where CIAP = 'N'"

            SQL &= " select * from #t order by Ano DESC, Mes DESC, CaixaEntrada ASC"

            Me.cmd.CommandText = SQL

            Dim grid As New DataSet
            Dim da As New OleDbDataAdapter

            da.SelectCommand = Me.cmd
            da.Fill(grid, "Tabela")

            ' The grid binds to the "Tabela" table that Fill created in the DataSet.
            DataGridView1.DataSource = grid
            DataGridView1.DataMember = "Tabela"


        Catch ex As OleDbException
            ' Database errors are shown to the user and not rethrown.
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch err As Exception
            MsgBox("Erro: " & err.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reopens the federal status for the given month and every later month of all CaixaEntrada
    ''' values sharing the first eight characters. Returns True once the update runs, even if no row
    ''' matched, and False after showing an error.
    ''' </summary>
    Public Function AbrirCompetenciaFederal(ByVal CaixaEntrada As String, ByVal Ano As String, ByVal Mes As String, ByVal UsuarioLogin As String) As Boolean
        AbrirCompetenciaFederal = False

        ' Builds a YYYYMM key, so Mes "7" becomes "07". It compares as text against the same
        ' padded form built from the columns, which orders correctly while years have four digits.
        Dim AnoMes As String = Format(Val(Ano), "0000") & Format(Val(Mes), "00")

        DB.ConnectionString = ConnectionStringDB
        Me.cmd.Connection = Me.DB
        Try

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "update TORROREXGadGetCompetencia set "
            SQL &= "Status = 'A',"
            SQL &= "DataHoraUltimoStatus = GETDATE(),"
            SQL &= "UsuarioUltimoStatus = " & Funcoes.aspas(UsuarioLogin)

            ' Mid takes up to eight characters, so a shorter CaixaEntrada is compared whole
            ' against the first eight characters of each stored value.
            SQL &= " where left(CaixaEntrada,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 8))
            SQL &= " and   convert(varchar(4),Ano) + right('0'+convert(varchar(2),Mes),2) >= " & Funcoes.aspas(AnoMes)

            Me.cmd.CommandText = SQL
            Me.cmd.ExecuteNonQuery()

            ' Reached only if ExecuteNonQuery did not throw; Exit Function in the Catch leaves the
            ' result at False.
            AbrirCompetenciaFederal = True
        Catch ex As OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch err As Exception
            MsgBox("Erro: " & err.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Closes the federal status for the given month and every earlier one, across all CaixaEntrada
    ''' values sharing the first eight characters. Returns True once the statement runs, whatever
    ''' the row count.
    ''' </summary>
    Public Function FecharCompetenciaFederal(ByVal CaixaEntrada As String, ByVal Ano As String, ByVal Mes As String, ByVal UsuarioLogin As String) As Boolean
        FecharCompetenciaFederal = False

        Dim AnoMes As String = Format(Val(Ano), "0000") & Format(Val(Mes), "00")

        DB.ConnectionString = ConnectionStringDB
        Me.cmd.Connection = Me.DB
        Try

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "update TORROREXGadGetCompetencia set "
            SQL &= "Status = 'F',"
            SQL &= "DataHoraUltimoStatus = GETDATE(),"
            SQL &= "UsuarioUltimoStatus = " & Funcoes.aspas(UsuarioLogin)

            SQL &= " where left(CaixaEntrada,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 8))
            ' Only rows stored as 'A' change here. Unlike the Sefaz and CIAP closers, a NULL
            ' Status is not matched and stays NULL, which readers still treat as open.
            SQL &= " and Status = 'A'"
            SQL &= " and convert(varchar(4),Ano) + right('0'+convert(varchar(2),Mes),2) <= " & Funcoes.aspas(AnoMes)

            Me.cmd.CommandText = SQL
            Me.cmd.ExecuteNonQuery()

            FecharCompetenciaFederal = True
        Catch ex As OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch err As Exception
            MsgBox("Erro: " & err.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Reopens Sefaz for the given month and all later months of this exact CaixaEntrada only,
    ''' unlike the federal version, which matches an eight-character prefix.
    ''' </summary>
    Public Function AbrirCompetenciaSefaz(ByVal CaixaEntrada As String, ByVal Ano As String, ByVal Mes As String, ByVal UsuarioLogin As String) As Boolean
        AbrirCompetenciaSefaz = False

        Dim AnoMes As String = Format(Val(Ano), "0000") & Format(Val(Mes), "00")

        DB.ConnectionString = ConnectionStringDB
        Me.cmd.Connection = Me.DB
        Try

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "update TORROREXGadGetCompetencia set "
            SQL &= "StatusSefaz = 'A',"
            SQL &= "DataHoraUltimoStatusSefaz = GETDATE(),"
            SQL &= "UsuarioUltimoStatusSefaz = " & Funcoes.aspas(UsuarioLogin)

            SQL &= " where CaixaEntrada  = " & Funcoes.aspas(CaixaEntrada)
            SQL &= " and   convert(varchar(4),Ano) + right('0'+convert(varchar(2),Mes),2) >= " & Funcoes.aspas(AnoMes)

            Me.cmd.CommandText = SQL
            Me.cmd.ExecuteNonQuery()

            AbrirCompetenciaSefaz = True
        Catch ex As OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch err As Exception
            MsgBox("Erro: " & err.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Opens NFServico for exactly one month and returns the number of rows changed, rather than a
    ''' Boolean. The result is 0 when the month has no row, when its federal Status is not 'A', or
    ''' after an error has been shown.
    ''' </summary>
    Public Function AbrirCompetenciaNFServico(ByVal CaixaEntrada As String, ByVal Ano As String, ByVal Mes As String, ByVal UsuarioLogin As String) As Integer
        AbrirCompetenciaNFServico = 0

        Dim AnoMes As String = Format(Val(Ano), "0000") & Format(Val(Mes), "00")

        DB.ConnectionString = ConnectionStringDB
        Me.cmd.Connection = Me.DB
        Try

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "update TORROREXGadGetCompetencia set "
            SQL &= "StatusNFServico = 'A',"
            SQL &= "DtHoraUltimoStatusNFServico = GETDATE(),"
            SQL &= "UsuarioUltimoStatusNFServico = " & Funcoes.aspas(UsuarioLogin)

            SQL &= " where CaixaEntrada  = " & Funcoes.aspas(CaixaEntrada)
            ' Equality, not a range: only the month asked for is reopened.
            SQL &= " and   convert(varchar(4),Ano) + right('0'+convert(varchar(2),Mes),2) = " & Funcoes.aspas(AnoMes)
            SQL &= "and Status = 'A'"

            Me.cmd.CommandText = SQL
            ' The affected-row count becomes the return value; under the key used, 1 is the
            ' expected success result.
            AbrirCompetenciaNFServico = Me.cmd.ExecuteNonQuery()

        Catch ex As OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch err As Exception
            MsgBox("Erro: " & err.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Closes NFServico for exactly one month of this CaixaEntrada, including rows where it is
    ''' NULL, and returns True once the statement runs.
    ''' </summary>
    Public Function FecharCompetenciaNFServico(ByVal CaixaEntrada As String, ByVal Ano As String, ByVal Mes As String, ByVal UsuarioLogin As String) As Boolean
        FecharCompetenciaNFServico = False

        Dim AnoMes As String = Format(Val(Ano), "0000") & Format(Val(Mes), "00")

        DB.ConnectionString = ConnectionStringDB
        Me.cmd.Connection = Me.DB
        Try

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "update TORROREXGadGetCompetencia set "
            SQL &= "StatusNFServico = 'F',"
            SQL &= "DtHoraUltimoStatusNFServico = GETDATE(),"
            SQL &= "UsuarioUltimoStatusNFServico = " & Funcoes.aspas(UsuarioLogin)

            SQL &= " where CaixaEntrada  = " & Funcoes.aspas(CaixaEntrada)

            ' isnull lets a NULL status, which readers show as open, be closed too.
            SQL &= " and isnull(StatusNFServico, 'A') = 'A'"

            SQL &= " and convert(varchar(4),Ano) + right('0'+convert(varchar(2),Mes),2) = " & Funcoes.aspas(AnoMes)

            Me.cmd.CommandText = SQL
            Me.cmd.ExecuteNonQuery()

            FecharCompetenciaNFServico = True
        Catch ex As OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch err As Exception
            MsgBox("Erro: " & err.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Closes Sefaz for the given month and every earlier one of this exact CaixaEntrada, including
    ''' rows whose StatusSefaz is still NULL.
    ''' </summary>
    Public Function FecharCompetenciaSefaz(ByVal CaixaEntrada As String, ByVal Ano As String, ByVal Mes As String, ByVal UsuarioLogin As String) As Boolean
        FecharCompetenciaSefaz = False

        Dim AnoMes As String = Format(Val(Ano), "0000") & Format(Val(Mes), "00")

        DB.ConnectionString = ConnectionStringDB
        Me.cmd.Connection = Me.DB
        Try

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "update TORROREXGadGetCompetencia set "
            SQL &= "StatusSefaz = 'F',"
            SQL &= "DataHoraUltimoStatusSefaz = GETDATE(),"
            SQL &= "UsuarioUltimoStatusSefaz = " & Funcoes.aspas(UsuarioLogin)

            SQL &= " where CaixaEntrada  = " & Funcoes.aspas(CaixaEntrada)

            SQL &= " and isnull(StatusSefaz, 'A') = 'A'"

            SQL &= " and convert(varchar(4),Ano) + right('0'+convert(varchar(2),Mes),2) <= " & Funcoes.aspas(AnoMes)

            Me.cmd.CommandText = SQL
            Me.cmd.ExecuteNonQuery()

            FecharCompetenciaSefaz = True
        Catch ex As OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch err As Exception
            MsgBox("Erro: " & err.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Records an action on a period. It first makes sure the row exists, then runs at most one
    ''' update. A non-blank CampoIntegracao wins over the two flags, and CalculoFEDERAL wins over
    ''' CalculoSEFAZ, so passing both flags only stamps the PIS/COFINS date. Errors are rethrown
    ''' with a prefix.
    ''' </summary>
    Public Sub AtualizaStatusAcaoCompetencia(ByVal CaixaEntrada As String, ByVal Ano As String, ByVal Mes As String, ByVal UsuarioLogin As String,
                                               ByVal CalculoFEDERAL As Boolean, ByVal CalculoSEFAZ As Boolean, ByVal CampoIntegracao As String)
        Try

            DB.ConnectionString = ConnectionStringDB
            Me.cmd.Connection = Me.DB

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            ' The existence check and the insert run as separate statements on the same open
            ' connection.
            Dim ExisteLinha As Boolean = False
            SQL = "select 1 from TORROREXGadGetCompetencia with (NOLOCK)"
            SQL &= " where CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)

            cmd.CommandText = SQL
            Dim dr As OleDbDataReader = cmd.ExecuteReader
            ExisteLinha = dr.Read
            dr.Close()

            ' A new row starts with Status and StatusNFServico stored as 'A'; the other status
            ' columns are left to their database defaults.
            If Not ExisteLinha Then
                'insere nova linha
                SQL = "insert TORROREXGadGetCompetencia (CaixaEntrada, Ano, Mes, Status, StatusNFServico ) values ("
                SQL &= Funcoes.aspas(CaixaEntrada) & ","
                SQL &= Funcoes.aspas(Ano) & ","
                SQL &= Funcoes.aspas(Mes) & ","
                SQL &= Funcoes.aspas("A") & ","
                SQL &= Funcoes.aspas("A") & ")"

                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

            End If

            ' With a blank CampoIntegracao and both flags False, only the row-creation step above
            ' has any effect.
            If CampoIntegracao.Trim.Length <> 0 Or CalculoFEDERAL = True Or CalculoSEFAZ = True Then
                If CampoIntegracao.Trim.Length <> 0 Then
                    SQL = "update TORROREXGadGetCompetencia set "
                    ' "F100" and "E113" clear the matching calculation date instead of stamping a
                    ' column. Any other value is taken as a column name and set to the current
                    ' server time through NomeColuna.
                    If CampoIntegracao.Trim = "F100" Then
                        SQL &= "DtUltApuracaoPISCOFINS = NULL"
                    ElseIf CampoIntegracao.Trim = "E113" Then
                        SQL &= "DtUltApuracaoICMS = NULL"
                    Else
                        SQL &= NomeColuna(CampoIntegracao) & " = GETDATE()"
                    End If

                    SQL &= " where CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
                    SQL &= " and Ano = " & Funcoes.aspas(Ano)
                    SQL &= " and Mes = " & Funcoes.aspas(Mes)
                ElseIf CalculoFEDERAL Then
                    SQL = "update TORROREXGadGetCompetencia SET "
                    SQL &= "DtUltApuracaoPISCOFINS = GETDATE()"

                    SQL &= " where left(CaixaEntrada,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 8))
                    SQL &= " and Ano = " & Funcoes.aspas(Ano)
                    SQL &= " and Mes = " & Funcoes.aspas(Mes)
                ElseIf CalculoSEFAZ Then
                    SQL = "update TORROREXGadGetCompetencia SET "
                    SQL &= "DtUltApuracaoICMS = GETDATE()"

                    SQL &= " where CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
                    SQL &= " and Ano = " & Funcoes.aspas(Ano)
                    SQL &= " and Mes = " & Funcoes.aspas(Mes)
                End If

                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            End If

        Catch ERR As Exception
            Throw New Exception("Mensagem do Sistema: " & ERR.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Finds the oldest month of this CaixaEntrada that is open on the federal or Sefaz track. If
    ''' none is found, it falls back to the current year and month. Both results are returned
    ''' zero-padded as "0000" and "00".
    ''' </summary>
    Public Sub CompetenciaAtual(ByVal CaixaEntrada As String, ByRef AnoCompetenciaAberta As String, ByRef MesCompetenciaAberta As String)
        Dim dr As OleDbDataReader

        Try

            DB.ConnectionString = Me.ConnectionStringDB
            Me.cmd.Connection = Me.DB

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            '\\ O padrão é ser da competencia atual
            AnoCompetenciaAberta = CStr(Now.Year)
            MesCompetenciaAberta = CStr(Now.Month)

            ' NULL statuses count as 'A', so months never closed are treated as open.
            SQL = " select Ano, Mes,"
            SQL &= " StatusFederal = isnull(Status, 'A'),"
            SQL &= " StatusSefaz = isnull(StatusSefaz, 'A')"

            SQL &= " from TORROREXGadGetCompetencia (nolock)"
            SQL &= " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL &= " And Ano <> 0"
            SQL &= " Order by Ano desc, Mes desc"

            Me.cmd.CommandText = SQL
            dr = Me.cmd.ExecuteReader

            ' Rows arrive newest first and every open row overwrites the result, so the last match
            ' wins. With month 3 closed and months 2 and 1 open, the answer is month 1.
            While dr.Read
                If dr("StatusFederal").ToString.Trim = "A" Or dr("StatusSefaz").ToString.Trim = "A" Then
                    AnoCompetenciaAberta = dr("Ano").ToString.Trim
                    MesCompetenciaAberta = dr("Mes").ToString.Trim
                End If
            End While

            dr.Close()

            ' Pads the result, so Mes "5" becomes "05"; Val also turns a non-numeric value into 0
            ' and then "0000" or "00".
            AnoCompetenciaAberta = Format(Val(AnoCompetenciaAberta), "0000")
            MesCompetenciaAberta = Format(Val(MesCompetenciaAberta), "00")

        Catch ERROR_BANCO As OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ERROR_BANCO.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ERR As Exception
            MsgBox("Mensagem: " & ERR.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Deletes future period rows for which no C100, C400 or C800 buffer data exists, after
    ''' gathering the distinct CaixaEntrada, Ano and Mes combinations from those three tables into
    ''' #TempCompetencia.
    ''' </summary>
    Public Sub ExcluirCompetenciaFuturaSemMovimento()
        Try

            DB.ConnectionString = Me.ConnectionStringDB
            Me.cmd.Connection = Me.DB

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = " select distinct CaixaEntrada, Ano, Mes into #TempCompetencia from buffer_C100 "
            SQL &= " UNION"
            SQL &= " select distinct CaixaEntrada, Ano, Mes from buffer_C400"
            SQL &= " UNION"
            SQL &= " select distinct CaixaEntrada, Ano, Mes from buffer_C800"

            SQL &= " GO"

            SQL &= " delete from TORROREXGadGetCompetencia "
            ' Builds the first day of the row's month as a date and keeps only months starting
            ' after the current server time, so the current month is never deleted.
            SQL &= " where" & vbTab & "convert(smalldatetime, convert(char(4), Ano) + '-' + right('0'+convert(varchar(2),Mes),2) + '-' + '01') > GETDATE()"
            ' A row survives if any of the three buffer tables has data for the same CaixaEntrada,
            ' Ano and Mes.
            SQL &= " and not exists "
            SQL &= " " & vbTab & vbTab & "(" & vbTab & "select" & vbTab & "1 "
            SQL &= " " & vbTab & vbTab & vbTab & "from" & vbTab & "#TempCompetencia a "
            SQL &= vbTab & vbTab & vbTab & "where" & vbTab & "a.Ano = TORROREXGadGetCompetencia.Ano "
            SQL &= " " & vbTab & vbTab & vbTab & "and" & vbTab & vbTab & "a.Mes = TORROREXGadGetCompetencia.Mes"
            SQL &= " " & vbTab & vbTab & vbTab & "and" & vbTab & vbTab & "a.CaixaEntrada = TORROREXGadGetCompetencia.CaixaEntrada)"
            SQL &= " and Ano <> 0 "

            Me.cmd.CommandText = SQL
            Me.cmd.ExecuteNonQuery()

        Catch ERROR_BANCO As OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ERROR_BANCO.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ERR As Exception
            MsgBox("Mensagem: " & ERR.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Reopens CIAP for the given month and all later months of this exact CaixaEntrada, and
    ''' returns True once the statement runs.
    ''' </summary>
    Public Function AbrirCompetenciaCIAP(ByVal CaixaEntrada As String, ByVal Ano As String, ByVal Mes As String, ByVal UsuarioLogin As String) As Boolean
        AbrirCompetenciaCIAP = False

        Dim AnoMes As String = Format(Val(Ano), "0000") & Format(Val(Mes), "00")

        DB.ConnectionString = ConnectionStringDB
        Me.cmd.Connection = Me.DB
        Try

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "update TORROREXGadGetCompetencia set "
            SQL &= "StatusCIAP = 'A',"
            SQL &= "DataHoraUltimoStatusCIAP = GETDATE(),"
            SQL &= "UsuarioUltimoStatusCIAP = " & Funcoes.aspas(UsuarioLogin)

            SQL &= " where CaixaEntrada  = " & Funcoes.aspas(CaixaEntrada)
            SQL &= " and   convert(varchar(4),Ano) + right('0'+convert(varchar(2),Mes),2) >= " & Funcoes.aspas(AnoMes)

            Me.cmd.CommandText = SQL
            Me.cmd.ExecuteNonQuery()

            AbrirCompetenciaCIAP = True
        Catch ex As OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch err As Exception
            MsgBox("Erro: " & err.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Closes CIAP for the given month and every earlier one of this exact CaixaEntrada.
    ''' PopularGrid may still show it as 'F' for branches without a CIAP criterion, whatever is
    ''' stored.
    ''' </summary>
    Public Function FecharCompetenciaCIAP(ByVal CaixaEntrada As String, ByVal Ano As String, ByVal Mes As String, ByVal UsuarioLogin As String) As Boolean
        FecharCompetenciaCIAP = False

        Dim AnoMes As String = Format(Val(Ano), "0000") & Format(Val(Mes), "00")

        DB.ConnectionString = ConnectionStringDB
        Me.cmd.Connection = Me.DB
        Try

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "update TORROREXGadGetCompetencia set "
            SQL &= "StatusCIAP = 'F',"
            SQL &= "DataHoraUltimoStatusCIAP = GETDATE(),"
            SQL &= "UsuarioUltimoStatusCIAP = " & Funcoes.aspas(UsuarioLogin)

            SQL &= " where CaixaEntrada  = " & Funcoes.aspas(CaixaEntrada)
            ' As with Sefaz, NULL is treated as open so those rows are closed too.
            SQL &= " and isnull(StatusCIAP, 'A') = 'A'"

            SQL &= " and convert(varchar(4),Ano) + right('0'+convert(varchar(2),Mes),2) <= " & Funcoes.aspas(AnoMes)

            Me.cmd.CommandText = SQL
            Me.cmd.ExecuteNonQuery()

            FecharCompetenciaCIAP = True
        Catch ex As OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch err As Exception
            MsgBox("Erro: " & err.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns True when at least one TorroRexCaixaEntrada row has a CriterioPeriodoCalculoBlocoG
    ''' other than 'N' or NULL. The count comes from the same table and column that PopularGrid uses
    ''' to force CIAP closed.
    ''' </summary>
    Public Function VerificaCIAP() As Boolean
        VerificaCIAP = False
        DB.ConnectionString = ConnectionStringDB
        Me.cmd.Connection = Me.DB
        Try

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            SQL = "select "
            ' isnull makes every filtered row count, so Tem is simply the number of matching rows.
            SQL &= " Tem = count(isnull(c.CriterioPeriodoCalculoBlocoG,0)) "
            SQL &= " FROM TorroRexCaixaEntrada c WITH (NOLOCK)"
            SQL &= " WHERE isnull(c.CriterioPeriodoCalculoBlocoG,'N') <> 'N'"
            Me.cmd.CommandText = SQL
            Dim DR As OleDbDataReader = Me.cmd.ExecuteReader
            If DR.Read Then
                ' An aggregate query without GROUP BY always returns one row, so Tem decides the
                ' result and 0 gives False.
                If Val(DR("Tem")) > 0 Then
                    VerificaCIAP = True
                Else
                    VerificaCIAP = False
                End If
            Else
                VerificaCIAP = False
            End If


        Catch ex As OleDbException
            VerificaCIAP = False
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch err As Exception
            VerificaCIAP = False
            MsgBox("Erro: " & err.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function
End Class

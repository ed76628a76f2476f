Imports System.Security.Cryptography
Imports System.Object
Imports System.IO.Stream
Imports System.Data.OleDb
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data
Imports System.Windows.Forms

Imports System.IO.Directory
Imports System.Net.Mail
Imports Ionic.Utils.Zip

Partial Public Class TSPED

    ''' <summary>
    ''' Loads ticket rows from RFDTurboSpedTicket into a grid under the user's filters, reads
    ''' per-inbox flags from RFDCaixaEntrada, and checks an application server's monitor row,
    ''' marking it STOP when its last ping is stale. Every method opens its own OleDb connection
    ''' from the given string and closes it in Finally. Each method builds its SQL with positional ?
    ''' placeholders and adds parameters in the same order as the placeholders appear. When no row
    ''' matches, the readers return "P" and empty dates. Database errors are either shown in a
    ''' message box or rethrown as a plain Exception carrying the message.
    ''' </summary>
    Public Sub PopularGrid(ByVal ConnectionStringDB2 As String, ByRef DataGridView1 As System.Windows.Forms.DataGridView, ByVal FiltroECF As Boolean, ByVal FiltroXMLEnt As Boolean, ByVal FiltroXMLSai As Boolean, ByVal FiltroSAT As Boolean, ByVal FiltroNFC As Boolean, ByVal DeData As String, ByVal AteData As String, ByVal Status As String, ByVal Minutos As String, ByVal Centralizador As String, ByVal CaixaEntrada As String, ByVal PerfilUsuario As String, ByRef cmbCentralizador As ToolStripComboBox, ByVal Ticket As String, ByVal FiltroNumero As String, ByVal FiltroNroFabricacao As String, ByVal ListaCaixaEntrada As String)
        Dim Conexao As OleDb.OleDbConnection
        Dim Comando As OleDb.OleDbCommand
        Dim SQL As String = ""
        Dim LojasCentralizador As String
        Dim X As Integer
        Dim Y As Integer
        Dim ListaNumeros() As String


        ' Both objects are created before the Try so that Finally can always test Conexao.State,
        ' and so that parameters added while the SQL is built bind to this same command.
        Conexao = New OleDb.OleDbConnection()
        Comando = New OleDb.OleDbCommand()
        Comando.Connection = Conexao


        LojasCentralizador = ""
        ' This is a text comparison, not a numeric one, so the profile code is matched by
        ' character order against "5".
        If PerfilUsuario >= "5" Then
            For X = 0 To cmbCentralizador.Items.Count - 1
                If cmbCentralizador.Items(X).ToString <> "<Todos>" Then
                    ' Keeps only the text after the last dash of each combo item and wraps it with
                    ' Funcoes.aspas, so an item "Loja Centro-0012" contributes 0012 followed by a
                    ' comma.
                    LojasCentralizador = LojasCentralizador + Funcoes.aspas(cmbCentralizador.Items(X).ToString.Split("-")(cmbCentralizador.Items(X).ToString.Split("-").Length - 1)) + ","
                End If
            Next
            If LojasCentralizador.Trim.Length <> 0 Then
                ' Drops the trailing comma. Trim removes only spaces, so the trimmed length minus
                ' one ends just before the final comma, e.g. "'A','B'," (8 chars) becomes its
                ' first 7.
                LojasCentralizador = Mid(LojasCentralizador, 1, LojasCentralizador.Trim().Length - 1)
            End If
        End If

        Dim Numero As String


        Try
            Conexao.ConnectionString = ConnectionStringDB2
            'Verificar se Conexao Esta Fechado
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            SQL = "SELECT"
            SQL += " Ticket,"
            ' The decorated Status column, e.g. "3-Concluído", is only selected when all statuses
            ' are requested. With a specific status chosen, the grid has no Status column at all.
            If Status = "<Todos>" Then
                SQL += " Status = Status + case"
                SQL += " when Status = '1' then '-Pendente' "
                SQL += " when Status = '2' then '-Andamento' "
                SQL += " when Status = '3' then '-Concluído' "
                SQL += " when Status = '4' then '-Intervenção' "
                SQL += " when Status = '5' then '-Erro Processamento'"
                SQL += " when Status = '6' then '-Bloqueado'"
                SQL += " when Status = '7' then '-Cancelamento'"
                SQL += " end,"
            End If
            SQL += " DataHoraCriacaoTicket,"
            SQL += " DataHoraSolicitacao,"
            SQL += " TipoArquivo,"
            SQL += " IND_OPER = case IND_OPER "
            SQL += " when '0' then '0 - Entrada' "
            SQL += " when '1' then '1 - Saída' "
            SQL += " else '' end, "
            ' MAX collapses the lookup to a single value, giving display text such as "(id) name"
            ' for the active inbox. The Centralizador subquery on the next line follows the same
            ' pattern.
            SQL += " CaixaEntrada   = ( SELECT '(' + RTRIM(MAX(Identificacao)) + ') ' + MAX(Nome) FROM RFDCaixaEntrada with (NOLOCK) WHERE Identificacao= s.CaixaEntrada AND Status='A' ),"
            SQL += " Centralizador  = ( SELECT '(' + RTRIM(MAX(Identificacao)) + ') ' + MAX(Nome) FROM RFDCentralizador with (NOLOCK) WHERE Identificacao= s.Centralizador AND Status='A' ),"
            SQL += " DataMovimento,"
            SQL += " NroFabricacao,"
            SQL += " SeqRecepcao,"
            SQL += " CNPJCPFEmitente,"
            SQL += " Serie,"
            SQL += " Numero,"
            SQL += " ChaveAcessoDOC,"

            ' Style 121 cut to 19 characters yields yyyy-mm-dd hh:mi:ss without the milliseconds.
            SQL += " DataHoraInicioProcessamento = convert(varchar(19), DataHoraInicioProcessamento, 121),"
            SQL += " DataHoraFinalProcessamento = convert(varchar(19), DataHoraFinalProcessamento, 121),"
            SQL += " QtdeInvervencao,"
            ' The raw keys are selected again under new names because the CaixaEntrada and
            ' Centralizador columns above now hold display text.
            SQL += " CentralizadorPK = Centralizador,"
            SQL += " CaixaEntradaPK = CaixaEntrada,"
            SQL += " COD_MOD,"
            SQL += " LogResultadoProcessamento,"
            SQL += " SERVIDOR,"
            SQL += " RoboTicketTSPED,"
            SQL += " Origem,"
            ' The queue state of the ticket's active inbox defaults to 'P', matching the default
            ' used by StatusFilaTicketTSPED.
            SQL += " StatusFilaTicketTSPED = ( SELECT MAX(isnull(StatusFilaTicketTSPED,'P')) FROM RFDCaixaEntrada with (NOLOCK) WHERE Identificacao= s.CaixaEntrada AND Status='A' )"

            SQL += " from RFDTurboSpedTicket s with (NOLOCK)"

            Dim Tipos As String
            Dim Ind_Oper As String
            Tipos = "" : Ind_Oper = ""

            'Filtros
            If FiltroECF Then
                Tipos += "'ECF',"
                If Ind_Oper.IndexOf("1") = -1 Then
                    Ind_Oper += "'1',"
                End If
            End If
            If FiltroXMLEnt Then
                Tipos += "'NFE',"
                Tipos += "'CTE',"
                Tipos += "'NF1',"
                Tipos += "'NF3',"
                Tipos += "'NCO',"
                If Ind_Oper.IndexOf("0") = -1 Then
                    Ind_Oper += "'0',"
                End If
            End If
            If FiltroXMLSai Then
                Tipos += "'NFE',"
                Tipos += "'CTE',"
                If Ind_Oper.IndexOf("1") = -1 Then
                    Ind_Oper += "'1',"
                End If
            End If
            If FiltroSAT Then
                Tipos += "'SAT',"
                If Ind_Oper.IndexOf("1") = -1 Then
                    Ind_Oper += "'1',"
                End If

            End If
            If FiltroNFC Then
                Tipos += "'NFC',"
                If Ind_Oper.IndexOf("1") = -1 Then
                    Ind_Oper += "'1',"
                End If
            End If


            If Tipos.Trim.Length <> 0 Then
                ' Removes the trailing comma in the same way as the centralizer list. The Ind_Oper
                ' list below is trimmed identically.
                Tipos = Mid(Tipos, 1, Tipos.Trim().Length - 1)
            End If
            If Ind_Oper.Trim.Length <> 0 Then
                Ind_Oper = Mid(Ind_Oper, 1, Ind_Oper.Trim().Length - 1)
            End If

            ' Limits results to the seven codes decoded by the CASE above.
            SQL += " WHERE Status in ('1','2','3','4','5','6','7')"

            ' A ticket number replaces every other filter. Val turns "00123" into 123, and text
            ' that is not numeric becomes 0.
            If Ticket.Trim.Length <> 0 Then
                SQL += " AND Ticket = " & Val(Ticket)
            Else

                If Tipos.Trim.Length <> 0 Then
                    ' Type and operation are filtered independently, so any listed type passes
                    ' with any listed operation code.
                    SQL += " AND TipoArquivo IN (" + Tipos + ")"
                End If
                If Ind_Oper.Trim.Length <> 0 Then
                    SQL += " AND IND_OPER IN (" + Ind_Oper + ")"
                End If

                ' The date range applies only when both ends parse, and both bounds are inclusive.
                If IsDate(DeData) And IsDate(AteData) Then
                    SQL += " and DataMovimento >= " + Funcoes.aspas(Format(CDate(DeData), "yyyy/MM/dd"))
                    SQL += " and DataMovimento <= " + Funcoes.aspas(Format(CDate(AteData), "yyyy/MM/dd"))
                End If


                ' Labels must match the combo text exactly; an unknown label adds no status
                ' condition. For the Minutos window, pending and in-progress tickets are measured
                ' from DataHoraSolicitacao and the other statuses from DataHoraFinalProcessamento.
                ' For example, "30" keeps only rows whose reference time is at most 30 minutes
                ' old.
                If Status <> "<Todos>" Then
                    If Status = "Pendente (1)" Then
                        SQL += " and Status = '1'"
                        If Val(Minutos) <> 0 Then
                            SQL += " and datediff(minute, DataHoraSolicitacao ,getdate() ) <= " & Val(Minutos)
                        End If


                    ElseIf Status = "Em Andamento (2)" Then
                        SQL += " and Status = '2'"
                        If Val(Minutos) <> 0 Then
                            SQL += " and datediff(minute, DataHoraSolicitacao ,getdate() ) <= " & Val(Minutos)
                        End If

                    ElseIf Status = "Concluído (3)" Then
                        SQL += " and Status = '3'"
                        If Val(Minutos) <> 0 Then
                            SQL += " and datediff(minute, DataHoraFinalProcessamento ,getdate() ) <= " & Val(Minutos)
                        End If

                    ElseIf Status = "Intervenção (4)" Then
                        SQL += " and Status = '4'"
                        If Val(Minutos) <> 0 Then
                            SQL += " and datediff(minute, DataHoraFinalProcessamento ,getdate() ) <= " & Val(Minutos)
                        End If

                    ElseIf Status = "Erro Processamento (5)" Then
                        SQL += " and Status = '5'"
                        If Val(Minutos) <> 0 Then
                            SQL += " and datediff(minute, DataHoraFinalProcessamento ,getdate() ) <= " & Val(Minutos)
                        End If

                    ElseIf Status = "Bloqueado (6)" Then
                        SQL += " and Status = '6'"
                        If Val(Minutos) <> 0 Then
                            SQL += " and datediff(minute, DataHoraFinalProcessamento ,getdate() ) <= " & Val(Minutos)
                        End If

                    ElseIf Status = "Remover Escrituração (7)" Then
                        SQL += " and Status = '7'"
                        If Val(Minutos) <> 0 Then
                            SQL += " and datediff(minute, DataHoraFinalProcessamento ,getdate() ) <= " & Val(Minutos)
                        End If
                    End If
                Else
                    ' With all statuses, the minute window is always measured from the request
                    ' time.
                    If Val(Minutos) <> 0 Then
                        SQL += " and datediff(minute, DataHoraSolicitacao ,getdate() ) <= " & Val(Minutos)
                    End If
                End If

                ' Applies the centralizer list built from the combo for higher profiles.
                If LojasCentralizador.Trim.Length <> 0 Then
                    SQL += " AND Centralizador IN (" + LojasCentralizador + ")"
                End If

                If Centralizador.Trim.Length <> 0 Then
                    ' OleDb binds ? by position, so each AddWithValue must follow the placeholder
                    ' order in the SQL. The inbox is only filtered together with a centralizer.
                    SQL += " AND Centralizador=?"
                    Comando.Parameters.AddWithValue("@Centralizador", Centralizador)
                    If CaixaEntrada.Trim.Length <> 0 Then
                        SQL += " AND CaixaEntrada=?"
                        Comando.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
                    End If
                End If

                ' ListaCaixaEntrada is inserted as given, so the caller must pass a ready
                ' comma-separated, quoted list. The condition requires a profile strictly above
                ' "5".
                If ListaCaixaEntrada.ToString.Length > 0 And PerfilUsuario > "5" Then
                    SQL += " AND CaixaEntrada IN (" + ListaCaixaEntrada + ")"
                End If

                ' "= 0 = False" reads as "not empty". When both numbers are given, the
                ' document-number list is used and NroFabricacao is ignored.
                If FiltroNroFabricacao.Trim.Length = 0 = False Or FiltroNumero.Trim.Length = 0 = False Then
                    If FiltroNumero.Trim.Length = 0 = False Then
                        ListaNumeros = FiltroNumero.Split(",")
                        Numero = ""
                        For Y = 0 To ListaNumeros.Length - 1
                            ' Entries whose Val is 0 are skipped. For example, "12, x, 30" yields
                            ' "?,?" with values 12 and 30; the gap in parameter names does not
                            ' matter for positional binding. If every entry is skipped, no Numero
                            ' condition is added.
                            If Val(ListaNumeros(Y).Trim()) <> 0 Then
                                Numero = Numero + "?,"
                                Comando.Parameters.AddWithValue("@Numero" & Y, Val(ListaNumeros(Y).Trim()))
                            End If
                        Next
                        If Numero.Trim.Length = 0 = False Then
                            Numero = Mid(Numero, 1, Numero.Trim().Length - 1)
                            SQL += " AND Numero IN (" + Numero + ")"
                        End If
                    Else
                        SQL += " AND NroFabricacao = ?"
                        Comando.Parameters.AddWithValue("@NroFabricacao", FiltroNroFabricacao)
                    End If
                End If
            End If


            ' Newest requests come first.
            SQL += " ORDER BY DataHoraSolicitacao DESC"

            ' Allows up to 480 seconds for the query.
            Comando.CommandTimeout = 480

            Comando.CommandText = SQL
            Dim Conjunto As New DataSet()
            Dim Adaptador As New OleDb.OleDbDataAdapter()
            Adaptador.SelectCommand = Comando
            ' Fill runs on the connection already opened above; the table name is not used
            ' afterwards, since the view reads Tables(0).
            Adaptador.Fill(Conjunto, "Tabela")

            'Monstrar Em Tela
            Dim Tabela As DataView
            Tabela = New DataView(Conjunto.Tables(0))
            ' Binding through a DataView lets the grid sort and filter without another query.
            DataGridView1.DataSource = Tabela

            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()
            End If
        Catch ex As OleDbException
            ' On error the message is shown and the grid keeps its previous data source; Finally
            ' still closes the connection.
            MsgBox("Erro No Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()
            End If
        End Try

    End Sub

    'Oficial
    Public Sub StatusTicketTSPEDAberturaTicket(ByVal ConnectionStringDB2 As String, ByVal Centralizador As String, ByVal CaixaEntrada As String,
                      ByRef TicketTSPEDAberturaTicket As String, ByRef DataHoraUltimaAtivacaoTicketTSPEDAberturaTicket As String,
                      ByRef DataHoraUltimaDesativacaoTicketTSPEDAberturaTicket As String)

        ' Defaults set first, so a missing inbox returns "P" with empty dates. On an exception the
        ' caller's variables also keep these defaults.
        TicketTSPEDAberturaTicket = "P"
        DataHoraUltimaAtivacaoTicketTSPEDAberturaTicket = ""
        DataHoraUltimaDesativacaoTicketTSPEDAberturaTicket = ""

        Dim Conexao As OleDb.OleDbConnection
        Dim Comando As OleDb.OleDbCommand
        Dim Leitor As OleDb.OleDbDataReader
        Dim SQL As String = ""

        Conexao = New OleDb.OleDbConnection()
        Comando = New OleDb.OleDbCommand()
        Comando.Connection = Conexao
        Try
            Conexao.ConnectionString = ConnectionStringDB2
            'Verificar se Conexao Esta Fechado
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            ' isnull turns a NULL flag into 'P', so a found row never yields an empty flag.
            SQL = "SELECT TicketTSPEDAberturaTicket = isnull(TicketTSPEDAberturaTicket,'P'),"
            SQL += "DataHoraUltimaAtivacaoTicketTSPEDAberturaTicket,"
            SQL += "DataHoraUltimaDesativacaoTicketTSPEDAberturaTicket"
            SQL += " FROM RFDCaixaEntrada (NOLOCK)"
            SQL += " WHERE Centralizador=?"
            ' Centralizador must be added before Identificacao to match the ? order.
            Comando.Parameters.AddWithValue("@Centralizador", Centralizador)
            SQL += " AND Identificacao =?"
            Comando.Parameters.AddWithValue("@Identificacao", CaixaEntrada)

            Comando.CommandText = SQL
            Leitor = Comando.ExecuteReader()
            If Leitor.Read() Then
                TicketTSPEDAberturaTicket = Leitor.Item("TicketTSPEDAberturaTicket").ToString.Trim()
                ' A NULL date reads back as an empty string and is skipped; otherwise it is
                ' formatted as dd/MM/yyyy HH:mm:ss.
                If Leitor.Item("DataHoraUltimaAtivacaoTicketTSPEDAberturaTicket").ToString.Trim.Length <> 0 Then
                    DataHoraUltimaAtivacaoTicketTSPEDAberturaTicket = Format(Leitor.Item("DataHoraUltimaAtivacaoTicketTSPEDAberturaTicket"), "dd/MM/yyyy HH:mm:ss")
                End If
                If Leitor.Item("DataHoraUltimaDesativacaoTicketTSPEDAberturaTicket").ToString.Trim.Length <> 0 Then
                    DataHoraUltimaDesativacaoTicketTSPEDAberturaTicket = Format(Leitor.Item("DataHoraUltimaDesativacaoTicketTSPEDAberturaTicket"), "dd/MM/yyyy HH:mm:ss")
                End If
            End If
            Leitor.Close()

        Catch ex As OleDbException
            ' Only the message is carried into the new exception, with a prefix telling database
            ' errors apart from others.
            Throw New Exception("Erro No Banco de Dados: " + ex.Message)
        Catch ex As Exception
            Throw New Exception("Erro: " + ex.Message)
        Finally
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()
            End If
        End Try

    End Sub

    'Oficial
    Public Sub StatusTicketTSPEDFilaNFEntradaHabilitado(ByVal ConnectionStringDB2 As String, ByVal Centralizador As String, ByVal CaixaEntrada As String,
                      ByRef StatusTicketTSPEDFilaNFEntradaHabilitado As String, ByRef DataHoraUltimaAtivacaoTicketTSPEDFilaNFEntrada As String,
                      ByRef DataHoraUltimaDesativacaoTicketTSPEDFilaNFEntrada As String)


        ' Same pattern as the opening-ticket flag: defaults first, then one row keyed by
        ' centralizer and inbox.
        StatusTicketTSPEDFilaNFEntradaHabilitado = "P"
        DataHoraUltimaAtivacaoTicketTSPEDFilaNFEntrada = ""
        DataHoraUltimaDesativacaoTicketTSPEDFilaNFEntrada = ""

        Dim Conexao As OleDb.OleDbConnection
        Dim Comando As OleDb.OleDbCommand
        Dim Leitor As OleDb.OleDbDataReader
        Dim SQL As String = ""

        Conexao = New OleDb.OleDbConnection()
        Comando = New OleDb.OleDbCommand()
        Comando.Connection = Conexao
        Try
            Conexao.ConnectionString = ConnectionStringDB2
            'Verificar se Conexao Esta Fechado
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            SQL = "SELECT TicketTSPEDFilaNFEntradaHabilitado = isnull(TicketTSPEDFilaNFEntradaHabilitado,'P'),"
            SQL += "DataHoraUltimaAtivacaoTicketTSPEDFilaNFEntrada,"
            SQL += "DataHoraUltimaDesativacaoTicketTSPEDFilaNFEntrada"
            SQL += " FROM RFDCaixaEntrada (NOLOCK)"
            SQL += " WHERE Centralizador=?"
            Comando.Parameters.AddWithValue("@Centralizador", Centralizador)
            SQL += " AND Identificacao =?"
            Comando.Parameters.AddWithValue("@Identificacao", CaixaEntrada)

            Comando.CommandText = SQL
            Leitor = Comando.ExecuteReader()
            If Leitor.Read() Then
                StatusTicketTSPEDFilaNFEntradaHabilitado = Leitor.Item("TicketTSPEDFilaNFEntradaHabilitado").ToString.Trim()
                If Leitor.Item("DataHoraUltimaAtivacaoTicketTSPEDFilaNFEntrada").ToString.Trim.Length <> 0 Then
                    DataHoraUltimaAtivacaoTicketTSPEDFilaNFEntrada = Format(Leitor.Item("DataHoraUltimaAtivacaoTicketTSPEDFilaNFEntrada"), "dd/MM/yyyy HH:mm:ss")
                End If
                ' The deactivation date is formatted only when present, as with the activation
                ' date above.
                If Leitor.Item("DataHoraUltimaDesativacaoTicketTSPEDFilaNFEntrada").ToString.Trim.Length <> 0 Then
                    DataHoraUltimaDesativacaoTicketTSPEDFilaNFEntrada = Format(Leitor.Item("DataHoraUltimaDesativacaoTicketTSPEDFilaNFEntrada"), "dd/MM/yyyy HH:mm:ss")
                End If
            End If
            Leitor.Close()

        Catch ex As OleDbException
            Throw New Exception("Erro No Banco de Dados: " + ex.Message)
        Catch ex As Exception
            Throw New Exception("Erro: " + ex.Message)
        Finally
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()
            End If
        End Try

    End Sub

    'Oficial
    Public Function StatusFilaTicketTSPED(ByVal ConnectionStringDB2 As String, ByVal Centralizador As String, ByVal CaixaEntrada As String) As String
        Dim Conexao As OleDb.OleDbConnection
        Dim Comando As OleDb.OleDbCommand
        Dim Leitor As OleDb.OleDbDataReader
        Dim SQL As String = ""

        ' The function name acts as the return variable, so "P" is returned when no row is found
        ' or an error occurs.
        StatusFilaTicketTSPED = "P"
        Conexao = New OleDb.OleDbConnection()
        Comando = New OleDb.OleDbCommand()
        Comando.Connection = Conexao
        Try
            Conexao.ConnectionString = ConnectionStringDB2
            'Verificar se Conexao Esta Fechado
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            ' Only the queue status is read, with NULL mapped to 'P'.
            SQL = "SELECT StatusFilaTicketTSPED = isnull(StatusFilaTicketTSPED,'P')"
            SQL += " FROM RFDCaixaEntrada (NOLOCK)"
            SQL += " WHERE Centralizador=?"
            Comando.Parameters.AddWithValue("@Centralizador", Centralizador)
            SQL += " AND Identificacao =?"
            Comando.Parameters.AddWithValue("@Identificacao", CaixaEntrada)

            Comando.CommandText = SQL
            Leitor = Comando.ExecuteReader()
            If Leitor.Read() Then
                StatusFilaTicketTSPED = Leitor.Item("StatusFilaTicketTSPED").ToString.Trim()
            End If
            Leitor.Close()
        Catch ex As OleDbException
            ' Errors are shown, not rethrown, so callers cannot tell a failure from a "P" status.
            MsgBox("Erro No Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()
            End If
        End Try

    End Function
    'Oficial
    Public Sub AtualizaStatusServidorAPP(ByVal ConnectionStringDB2 As String, ByRef StatusCorrente As String, ByRef DataHoraUltimoPing As String, ByVal IDServidorAPP As String)
        Dim Conexao As OleDb.OleDbConnection
        Dim Comando As OleDb.OleDbCommand
        Dim Leitor As OleDb.OleDbDataReader
        Dim SQL As String = ""

        Conexao = New OleDb.OleDbConnection()
        Comando = New OleDb.OleDbCommand()
        Comando.Connection = Conexao
        Try
            Conexao.ConnectionString = ConnectionStringDB2
            'Verificar se Conexao Esta Fechado
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            ' Added once, before the loop. Both the select and the update use a single ?, so this
            ' one parameter serves every command text.
            Comando.Parameters.AddWithValue("@IDServidorAPP", IDServidorAPP)
            ' Each pass reads the monitor row. It exits when the server is not START or pinged
            ' within a minute; otherwise it writes STOP and reads again. The next pass then sees
            ' STOP and leaves, so a successful update takes two passes.
            Do While True

                SQL = "select distinct StatusCorrente, DataHoraUltimoPing from RFDAppMonitor with (NOLOCK)"
                SQL += " where IDServidorAPP = ?"

                Comando.CommandText = SQL
                Leitor = Comando.ExecuteReader()
                ' With no matching row, StatusCorrente keeps the caller's value, and the exit
                ' checks below use it.
                If Leitor.Read() Then
                    StatusCorrente = Leitor.Item("StatusCorrente").ToString.Trim()
                    ' A NULL ping leaves DataHoraUltimoPing as the caller passed it.
                    If Not IsDBNull(Leitor.Item("DataHoraUltimoPing")) Then DataHoraUltimoPing = Format(Leitor.Item("DataHoraUltimoPing"), "dd/MM/yyyy HH:mm:ss")
                End If
                Leitor.Close()

                If StatusCorrente <> "START" Then
                    Exit Do
                End If

                ' A recent ping counts as alive, e.g. a ping at 10:00 checked at 10:01 exits,
                ' while one checked at 10:05 gives 5 and falls through to the update.
                If DateDiff(DateInterval.Minute, CDate(DataHoraUltimoPing), Now) <= 1 Then
                    Exit Do
                End If


                ' Marks the server stopped and stamps the ping with the database clock, so the
                ' ByRef outputs pick up these values on the next read.
                SQL = "update RFDAppMonitor set "
                SQL += "StatusCorrente = 'STOP',"
                SQL += "DataHoraUltimoPing = getdate()"
                SQL += " where IDServidorAPP = ?"
                Comando.CommandText = SQL

                Comando.ExecuteNonQuery()
            Loop

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()
            End If
        End Try
    End Sub

End Class

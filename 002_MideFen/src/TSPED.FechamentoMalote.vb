' Checks and changes ticket and competence records through OLE DB, and each function opens its own
' connection from the connection string passed in, so no state is shared between calls. The first
' three functions run one parameterized lookup and return True only when a matching row is read;
' on any error they show a message box and return False. ReenviarTicketStatusPendente works
' through the rows selected in a grid. Depending on the action code, it resets, deletes or queues
' each ticket, and it rethrows errors to the caller instead of showing them. Option Strict Off
' permits the implicit conversions used below, such as comparing an ExecuteScalar Object with 0.
Option Strict Off
Imports System.Data.OleDb

Partial Public Class TSPED

    ''' <summary>
    ''' Verifica se a Competência está Boqueada para processamento do Turbo SPED.
    ''' </summary>
    ''' <param name="ConnectionStringDB2"></param>
    ''' <param name="CaixaEntrada"></param>
    ''' <param name="Ano"></param>
    ''' <param name="Mes"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function FilaTicketTSPEDCompetenciaBloqueada(ByVal ConnectionStringDB2 As String, ByVal CaixaEntrada As String, _
                                                 ByVal Ano As String, ByVal Mes As String) As Boolean

        ' Stays False both when no row matches and when an error is caught, so the caller cannot
        ' tell those cases apart.
        Dim Retorno As Boolean = False

        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand
        Dim sdr As OleDbDataReader
        Dim sSQL As String = ""

        cm.Connection = cn

        Try

            cn.ConnectionString = ConnectionStringDB2
            ' The connection is newly created here, so it is always Closed at this point and Open
            ' is always reached.
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            ' WITH (NOLOCK) is a SQL Server hint that reads without taking shared locks, so rows
            ' from uncommitted transactions can be seen.
            sSQL = "SELECT * FROM TORROREXTurboSpedTicketBloqueio with (NOLOCK)"

            sSQL += " WHERE CaixaEntrada = ?"
            sSQL += " AND Ano = ?"
            sSQL += " AND Mes = ?"

            ' OLE DB binds "?" placeholders by position, not by the names given here, so these
            ' three must be added in the same order as the WHERE clauses.
            cm.Parameters.Clear()
            cm.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
            cm.Parameters.AddWithValue("@Ano", Ano)
            cm.Parameters.AddWithValue("@Mes", Mes)

            cm.CommandText = sSQL
            sdr = cm.ExecuteReader
            ' Only the existence of a row matters; any matching row counts as a block, and no
            ' column is read.
            If sdr.Read Then
                'achou a Competência está Bloqueada
                Retorno = True
            End If

        Catch ex As OleDbException
            ' Database errors are reported to the user and swallowed, and the function then falls
            ' through to return False.
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' Runs on success and on error, so the connection is released before returning.
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try

        Return Retorno

    End Function

    ''' <summary>
    ''' Verifica se o Malote foi Fechado
    ''' </summary>
    ''' <param name="ConnectionStringDB2"></param>
    ''' <param name="CaixaEntrada"></param>
    ''' <param name="Ano"></param>
    ''' <param name="Mes"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function VerificaFechamentoMaloteNFEE(ByVal ConnectionStringDB2 As String, ByVal CaixaEntrada As String, _
                                          ByVal Ano As String, ByVal Mes As String) As Boolean

        Dim Retorno As Boolean = False

        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand
        Dim sdr As OleDbDataReader
        Dim sSQL As String = ""

        cm.Connection = cn

        Try

            cn.ConnectionString = ConnectionStringDB2
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            ' Same lookup pattern as the blocking check, but against the movement table with two
            ' extra fixed filters.
            sSQL = "SELECT * FROM TORROREXMaloteMovimento with (NOLOCK)"

            sSQL += " WHERE CaixaEntrada = ?"
            sSQL += " AND Ano = ?"
            sSQL += " AND Mes = ?"

            ' The parameters are added before the fixed filters below are appended, which is
            ' harmless because those filters contain no placeholders and the three "?" keep their
            ' order.
            cm.Parameters.Clear()
            cm.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
            cm.Parameters.AddWithValue("@Ano", Ano)
            cm.Parameters.AddWithValue("@Mes", Mes)

            ' The literal conditions restrict the match to NFEE documents with Situacao 'F'; any
            ' such row makes the result True.
            sSQL += " AND TipoDoc ='NFEE'"
            sSQL += " AND Situacao ='F'"

            cm.CommandText = sSQL
            sdr = cm.ExecuteReader
            If sdr.Read Then
                Retorno = True
            End If

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try

        Return Retorno

    End Function

    ''' <summary>
    ''' Verifica se a Mercadoria foi Recebida pela Expedição, e setada Data de Entrada e Data
    ''' Saída, Somente Para uma Entrada NOTA DE ENTRADA (55));
    ''' Data de Mudança de Competência, para Devoções de Vendas (59);
    ''' Notas de Serviço de Transportes (57);
    ''' Somente Para uma Entrada PARA Itens em TRÂNSITO
    ''' e Transformação(NÃO Setado Devolução de Venda Pois é por Cliente NÂO Tem Trânsito Após 
    ''' Data Retorno do Cliente.
    ''' </summary>
    ''' <param name="ConnectionStringDBCentralizador"></param>
    ''' <param name="CaixaEntrada"></param>
    ''' <param name="CNPJCPFEmitente"></param>
    ''' <param name="Serie"></param>
    ''' <param name="Numero"></param>
    ''' <param name="DataEntradaSaidaApuracao"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function DataFechamentoNFE(ByVal ConnectionStringDBCentralizador As String,
                              ByVal CaixaEntrada As String, ByVal CNPJCPFEmitente As String,
                              ByVal Serie As String, ByVal Numero As String, ByRef DataEntradaSaidaApuracao As DateTime, ByVal TipoDOC As String) As Boolean

        ' DataEntradaSaidaApuracao is ByRef and is assigned only on success, so on False it keeps
        ' whatever value the caller passed in.
        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand
        Dim sdr As OleDbDataReader
        Dim sSQL As String = ""

        Dim Retorno As Boolean = False

        cm.Connection = cn

        Try

            'Abre a Conexão com o Banco
            cn.ConnectionString = ConnectionStringDBCentralizador
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            'MONTA A QUERY CABEÇALHO
            If TipoDOC = "NFE" Then

                ' Only the exact value "NFE" selects the TORROREXNota1 table; every other TipoDOC
                ' value, including an empty one, reads RFDCTE instead.
                sSQL = "SELECT DataEntradaSaidaApuracao FROM TORROREXNota1 with (NOLOCK)"
                sSQL += " WHERE CaixaEntrada = ?"
                sSQL += " AND CNPJCPFEmitente = ?"
                sSQL += " AND Serie = ?"
                sSQL += " AND Numero = ?"

            Else

                sSQL = "SELECT DataEntradaSaidaApuracao FROM RFDCTE with (NOLOCK)"
                sSQL += " WHERE CaixaEntrada = ?"
                sSQL += " AND CNPJCPFEmitente = ?"
                sSQL += " AND Serie = ?"
                sSQL += " AND Numero = ?"

            End If

            ' Both query branches use the same four placeholders in the same order, so one
            ' parameter list serves either table.
            cm.Parameters.Clear()
            cm.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
            cm.Parameters.AddWithValue("@CNPJCPFEmitente", CNPJCPFEmitente)
            cm.Parameters.AddWithValue("@Serie", Serie)
            cm.Parameters.AddWithValue("@Numero", Numero)

            cm.CommandText = sSQL
            sdr = cm.ExecuteReader

            ' Only the first matching row is used, even if several rows share the same key.
            If sdr.Read Then
                ' A NULL column converts to an empty string here, so a document that exists but
                ' has no date returns False.
                If sdr.Item("DataEntradaSaidaApuracao").ToString.Trim <> "" Then
                    ' CDate parses the text form using the current culture's date rules; text it
                    ' cannot parse raises an exception, which is caught below and yields False.
                    DataEntradaSaidaApuracao = CDate(sdr.Item("DataEntradaSaidaApuracao").ToString.Trim)
                    Retorno = True
                End If
            End If

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            'Fecho a Conexão
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try

        Return Retorno

    End Function

    ''' <summary>
    ''' Reenviar Ticket com Status = '1' (Pendente), EXCLUIR; Ou Classificar para Intervenção Para Validação na Expedição
    ''' </summary>
    ''' <param name="ConnectionStringDB2"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function ReenviarTicketStatusPendente(ByVal ConnectionStringDB2 As String,
                                          ByRef DataGridView1 As System.Windows.Forms.DataGridView,
                                          ByVal Acao As String,
                                          ByVal Status As String) As Boolean

        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand
        Dim sSQL As String = ""

        Dim Retorno As Boolean = False

        Dim CaixaEntradaPK As String
        Dim ChaveAcessoDoc As String
        Dim DataMovimento As String
        Dim Serie As String
        Dim COD_MOD As String
        Dim CNPJCPFEmitenteDestinatario As String
        Dim Numero As String
        Dim Ticket As String

        cm.Connection = cn

        Try

            'Abre a Conexão com o Banco
            cn.ConnectionString = ConnectionStringDB2
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            ' Rows are processed one by one on a single connection with no transaction, so an
            ' exception stops the loop and leaves earlier rows already changed.
            For iRow As Integer = 0 To DataGridView1.SelectedRows.Count - 1

                ' All eight cells are read for every row, whatever the action, so the grid must
                ' contain columns with these exact names.
                Ticket = DataGridView1.SelectedRows(iRow).Cells("Ticket").Value.ToString().Trim
                CaixaEntradaPK = DataGridView1.SelectedRows(iRow).Cells("CaixaEntradaPK").Value.ToString().Trim
                DataMovimento = DataGridView1.SelectedRows(iRow).Cells("DataMovimento").Value.ToString().Trim
                COD_MOD = DataGridView1.SelectedRows(iRow).Cells("COD_MOD").Value.ToString().Trim
                ChaveAcessoDoc = DataGridView1.SelectedRows(iRow).Cells("ChaveAcessoDOC").Value.ToString().Trim
                Numero = DataGridView1.SelectedRows(iRow).Cells("Numero").Value.ToString.Trim
                CNPJCPFEmitenteDestinatario = DataGridView1.SelectedRows(iRow).Cells("CNPJCPFEmitente").Value.ToString.Trim
                Serie = DataGridView1.SelectedRows(iRow).Cells("Serie").Value.ToString.Trim

                ' "A" re-queues the ticket, "D" deletes it and "K" queues it for validation; any
                ' other code reads the cells but changes nothing and still returns True.
                If Acao = "A" Then

                    sSQL = " select count(*) from TORROREXTurboSpedTicketBloqueio with (NOLOCK)"
                    sSQL &= " where	CaixaEntrada = ?"
                    sSQL &= " and    Ano		 = ?"
                    sSQL &= " and    Mes		 = ?"

                    cm.Parameters.Clear()
                    cm.Parameters.AddWithValue("@CaixaEntrada", CaixaEntradaPK)
                    ' Year and month are taken from the row's DataMovimento and passed as text
                    ' without padding; for example, a movement in month 5 sends "5", not "05".
                    cm.Parameters.AddWithValue("@Ano", CStr(CDate(DataMovimento).Year))
                    cm.Parameters.AddWithValue("@Mes", CStr(CDate(DataMovimento).Month))

                    cm.CommandText = sSQL

                    ' The ticket is re-queued when no block row exists for that mailbox, year and
                    ' month, or unconditionally when the caller's Status is "Intervenção (4)". Or
                    ' evaluates both sides, which is harmless here.
                    If cm.ExecuteScalar = 0 Or Status = "Intervenção (4)" Then
                        'competência na está Boqueada ou Foi Reclassificado com Intervenção de Validação
                        cm.Parameters.Clear()
                        sSQL = "update TORROREXTurboSpedTicket set "
                        sSQL += "Status = '1',"
                        sSQL += "DataHoraInicioProcessamento = NULL, "
                        sSQL += "DataHoraFinalProcessamento = NULL, "
                        sSQL += "QtdeInvervencao = NULL, "
                        sSQL += "LogResultadoProcessamento = NULL  "
                        ' The ticket is concatenated as a number via Val, which keeps only the
                        ' leading numeric part; "123abc" becomes 123, and text with no leading
                        ' digits becomes 0.
                        sSQL += " WHERE Ticket = " & Val(Ticket)

                        cm.CommandText = sSQL
                        cm.ExecuteNonQuery()
                    Else
                        ' Raised inside the Try, it is caught by the general handler below and
                        ' rethrown with the same message, ending the loop at this row.
                        Throw New Exception("Competência encontra-se Bloqueada.")
                    End If

                ElseIf Acao = "D" Then

                    ' Deletion does not consult the competence block at all.
                    cm.Parameters.Clear()
                    sSQL = "delete TORROREXTurboSpedTicket"
                    sSQL += " WHERE Ticket = " & Val(Ticket)

                    cm.CommandText = sSQL
                    cm.ExecuteNonQuery()

                ElseIf Acao = "K" Then
                    'Isere Temporariamente para o Job Ver e Mudar o Status do Documento
                    If COD_MOD = "55" Or COD_MOD = "57" Or COD_MOD = "59" Or COD_MOD = "65" Or COD_MOD = "67" Or COD_MOD = "66" Or COD_MOD = "62" Then

                        sSQL = " insert	TORROREXTurboSpedTicketResultValida ("
                        sSQL += " COD_MOD,"
                        sSQL += " CaixaEntrada,"
                        sSQL += " ChaveAcessoDOC,"
                        sSQL += " NroFabricacao,"
                        sSQL += " DataMovimento,"
                        sSQL += " QtdeInvervencao,"
                        sSQL += " DataHoraFinalProcessamento"
                        sSQL += " ) values ("
                        sSQL += "?,"
                        sSQL += "?,"
                        sSQL += "?,"
                        sSQL += " NULL,"
                        sSQL += " NULL,"
                        ' Only COD_MOD, CaixaEntrada and ChaveAcessoDOC are bound; NroFabricacao
                        ' and DataMovimento are written as NULL and the timestamp comes from the
                        ' server's GETDATE().
                        sSQL += Funcoes.MyVal("0") & ","
                        sSQL += " GETDATE() )"

                    Else

                        ' Other models get a key built by concatenation; for example, Numero "12",
                        ' CNPJ "999" and Serie "1" give "12" & "999" & "12" & "1" = "12999121".
                        ChaveAcessoDoc = Numero.Trim & CNPJCPFEmitenteDestinatario & Numero & Serie

                        sSQL = " insert	TORROREXTurboSpedTicketResultValida ("
                        sSQL += " COD_MOD,"
                        sSQL += " CaixaEntrada,"
                        sSQL += " ChaveAcessoDOC,"
                        sSQL += " NroFabricacao,"
                        sSQL += " DataMovimento,"
                        sSQL += " QtdeInvervencao,"
                        sSQL += " DataHoraFinalProcessamento"
                        sSQL += " ) values ("
                        sSQL += "?,"
                        sSQL += "?,"
                        sSQL += "?,"
                        sSQL += " NULL,"
                        sSQL += " NULL,"
                        sSQL += Funcoes.MyVal("0") & ","
                        sSQL += " GETDATE() )"

                    End If

                    ' The parameter order must match the three "?" in either insert statement:
                    ' model, mailbox, then key.
                    cm.Parameters.Clear()
                    cm.Parameters.AddWithValue("@COD_MOD", COD_MOD)
                    cm.Parameters.AddWithValue("@CaixaEntrada", CaixaEntradaPK)
                    cm.Parameters.AddWithValue("@ChaveAcessoDOC", ChaveAcessoDoc)

                    cm.CommandText = sSQL
                    cm.ExecuteNonQuery()

                End If

            Next

            ' Reached only after every selected row was handled; with an empty selection it is
            ' True without any database change.
            Retorno = True

            ' The message is shown once after the loop, not per row, and only when all rows were
            ' queued without error.
            If Acao = "K" Then
                MsgBox("Aguarde de 2 a 3 minutos Para que o JOB faça a Mudança de Status!", MsgBoxStyle.Exclamation, "MENSAGEM")
            End If

        Catch ex As OleDbException
            ' Unlike the functions above, errors here are rethrown as a plain Exception carrying
            ' the message, so the caller must catch them; the Finally still closes the connection
            ' first.
            Throw New Exception("Erro No Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            'Fecho a Conexão
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try

        Return Retorno

    End Function

End Class

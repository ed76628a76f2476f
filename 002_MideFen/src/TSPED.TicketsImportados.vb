' Cleans up and lists the rows of the RFDTurboSpedTicket table through OleDb, with message boxes
' for results and errors. ExcluirTicketsJaImportados loads every ticket with Status '5' and, for
' each one, asks RemontarStringConexaoComCentralizador for a connection to that ticket's
' centralizador. There it looks up the matching document in a table chosen by the ticket's model,
' and deletes the ticket when that document already has an import user or timestamp.
' PopularGridNFE builds a filtered query over tickets in statuses E, R, X and N and binds the
' result to a grid. Both methods close their connections in Finally, so an error never leaves one
' open.
Imports System.Data
Imports System.Data.OleDb
Imports System.Security.Cryptography

Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices


Imports System.Security
Imports System.Web
Imports RFDCripto


Partial Public Class TSPED

    ''' <summary>
    ''' Drives the progress bar row by row and shows the number of deleted tickets at the end. Each
    ''' delete runs on its own, with no transaction, so tickets deleted before an error stay
    ''' deleted.
    ''' </summary>
    Sub ExcluirTicketsJaImportados(ByVal ConnectionStringDB2 As String, ByVal UsuarioLogin As String, ByRef barRevisaoStatusIntervencao As ProgressBar)
        ' ConnDB2 always points at the ticket database, while ConnDB2Selecao is repointed to a
        ' different centralizador database for each ticket.
        Dim ConnDB2 As New OleDbConnection
        Dim CmdDB2 As New OleDbCommand
        Dim DR As OleDbDataReader
        Dim SQL As String = ""
        CmdDB2.Connection = ConnDB2

        Dim ConnDB2Selecao As New OleDbConnection
        Dim CmdDB2Selecao As New OleDbCommand
        CmdDB2Selecao.Connection = ConnDB2Selecao

        Dim SQLUpdate As String = ""
        Try
            ConnDB2.ConnectionString = ConnectionStringDB2
            If ConnDB2.State = ConnectionState.Closed Then ConnDB2.Open()

            SQL = "select Ticket, "
            SQL += " COD_MOD,"
            SQL += " Centralizador,"
            SQL += " CaixaEntrada,"
            SQL += " CNPJCPFEmitente,"
            SQL += " Serie,"
            SQL += " Numero,"
            SQL += " NroFabricacao,"
            SQL += " SeqRecepcao,"
            SQL += " DataMovimento,"
            SQL += " ChaveAcessoDOC"
            SQL += " from RFDTurboSpedTicket c (nolock)"
            SQL += " where  Status = '5'"
            CmdDB2.CommandText = SQL
            Dim ds As New DataSet
            Dim da As New OleDbDataAdapter
            da.SelectCommand = CmdDB2
            ' The whole ticket list is copied into the DataSet and the connection is closed at
            ' once, so no reader stays open while the loop works on other connections.
            da.Fill(ds, "Tabela")
            If ConnDB2.State = ConnectionState.Open Then ConnDB2.Close()

            Dim ExisteInformacaoArquivo As Boolean = False
            Dim Ticket As String
            Dim Centralizador As String
            Dim CaixaEntrada As String
            Dim Modelo As String
            Dim ChaveAcessoDOC As String
            Dim ConnectionStringDB2Selecao As String
            Dim CNPJCPFEmitente As String
            Dim Serie As String
            Dim Numero As String
            Dim NroFabricacao As String
            Dim DataMovimento As String
            Dim SeqRecepcao As String
            Dim TotalTicketsExcluir As Long = 0
            ' With zero tickets the loop body never runs and the message reports a total of 0.
            barRevisaoStatusIntervencao.Maximum = ds.Tables(0).Rows.Count
            For ContSelecao As Integer = 0 To ds.Tables(0).Rows.Count - 1
                ' Value runs from 1 up to Rows.Count, so it stays inside 0..Maximum. DoEvents lets
                ' the form repaint during a long run.
                barRevisaoStatusIntervencao.Value = ContSelecao + 1
                Application.DoEvents()

                ' Reset for each ticket so a previous ticket's result never carries over into this
                ' one's delete decision.
                ExisteInformacaoArquivo = False

                ' A DBNull column gives an empty string through ToString, so absent values become
                ' "" and not an error.
                Ticket = ds.Tables(0).Rows(ContSelecao).Item("Ticket").ToString.Trim
                Centralizador = ds.Tables(0).Rows(ContSelecao).Item("Centralizador").ToString.Trim
                Modelo = ds.Tables(0).Rows(ContSelecao).Item("COD_MOD").ToString.Trim
                ChaveAcessoDOC = ds.Tables(0).Rows(ContSelecao).Item("ChaveAcessoDOC").ToString.Trim
                CaixaEntrada = ds.Tables(0).Rows(ContSelecao).Item("CaixaEntrada").ToString.Trim
                Serie = ds.Tables(0).Rows(ContSelecao).Item("Serie").ToString.Trim
                Numero = ds.Tables(0).Rows(ContSelecao).Item("Numero").ToString.Trim
                CNPJCPFEmitente = ds.Tables(0).Rows(ContSelecao).Item("CNPJCPFEmitente").ToString.Trim
                NroFabricacao = ds.Tables(0).Rows(ContSelecao).Item("NroFabricacao").ToString.Trim
                DataMovimento = ds.Tables(0).Rows(ContSelecao).Item("DataMovimento").ToString.Trim
                SeqRecepcao = ds.Tables(0).Rows(ContSelecao).Item("SeqRecepcao").ToString.Trim

                ' An empty connection string means no centralizador database could be resolved,
                ' and the ticket is skipped without being counted.
                ConnectionStringDB2Selecao = RemontarStringConexaoComCentralizador(ConnectionStringDB2, UsuarioLogin, Centralizador)
                If ConnectionStringDB2Selecao.Trim.Length = 0 Then Continue For
                ' The connection is closed before its ConnectionString is replaced, because the
                ' string cannot be changed while the connection is open.
                If ConnDB2Selecao.State = ConnectionState.Open Then ConnDB2Selecao.Close()
                ConnDB2Selecao.ConnectionString = ConnectionStringDB2Selecao

                If ConnDB2Selecao.State = ConnectionState.Closed Then ConnDB2Selecao.Open()
                ' The command object is reused for every ticket, so earlier parameters must be
                ' removed before new ones are added.
                CmdDB2Selecao.Parameters.Clear()
                SQL = "select DataHoraImpSPED, UsuarioImpSPED"
                ' OleDb binds parameters by position, not by name, so each AddWithValue must
                ' follow its "?" in exactly the order the text places them.
                If Modelo = "2D" Then
                    SQL += " from RFDArquivos b with (NOLOCK)"
                    SQL += " where b.Identificacao = ?"
                    CmdDB2Selecao.Parameters.AddWithValue("Identificacao", CaixaEntrada)
                    SQL += " and b.modelo = 'ECF'"
                    SQL += " and b.DataMovimento = ?"
                    ' CDate throws if DataMovimento is not a date, and the general Catch then ends
                    ' the whole loop. The same day is bound to both DataMovimento and
                    ' DataMovimentoAte, so only a file covering that single day matches.
                    CmdDB2Selecao.Parameters.AddWithValue("DataMovimento", Format(CDate(DataMovimento), "yyyy/MM/dd"))
                    SQL += " and b.DataMovimentoAte = ?"
                    CmdDB2Selecao.Parameters.AddWithValue("DataMovimentoAte", Format(CDate(DataMovimento), "yyyy/MM/dd"))
                    SQL += " and b.NroFabricacao = ?"
                    CmdDB2Selecao.Parameters.AddWithValue("NroFabricacao", NroFabricacao)
                    ' Val keeps only the leading number, so "12" gives 12 and an empty value gives
                    ' 0.
                    SQL += " and b.SeqRecepcao = " & Val(SeqRecepcao)
                ElseIf Modelo = "55" Or ListaModeloNF1.IndexOf(Modelo) >= 0 Then
                    SQL += " from RFDNota1 b with (NOLOCK)"
                    SQL += " where b.CaixaEntrada = ?"
                    CmdDB2Selecao.Parameters.AddWithValue("CaixaEntrada", CaixaEntrada)
                    SQL += " and b.CNPJCPFEmitente = ?"
                    CmdDB2Selecao.Parameters.AddWithValue("CNPJCPFEmitente", CNPJCPFEmitente)
                    SQL += " and b.Serie = ?"
                    CmdDB2Selecao.Parameters.AddWithValue("Serie", Serie)
                    ' Numero is written into the text as a number through Val, for example
                    ' "000123" becomes 123.
                    SQL += " and b.Numero = " & Val(Numero)
                ElseIf Modelo = "57" Then
                    ' Models 57 and 67 both look the document up in RFDCTE by its access key.
                    SQL += " from RFDCTE b with (NOLOCK)"
                    SQL += " where b.CaixaEntrada = ?"
                    CmdDB2Selecao.Parameters.AddWithValue("CaixaEntrada", CaixaEntrada)
                    SQL += " and b.ChaveAcessoCTE = ?"
                    CmdDB2Selecao.Parameters.AddWithValue("ChaveAcessoCTE", ChaveAcessoDOC)
                ElseIf Modelo = "67" Then
                    SQL += " from RFDCTE b with (NOLOCK)"
                    SQL += " where b.CaixaEntrada = ?"
                    CmdDB2Selecao.Parameters.AddWithValue("CaixaEntrada", CaixaEntrada)
                    SQL += " and b.ChaveAcessoCTE = ?"
                    CmdDB2Selecao.Parameters.AddWithValue("ChaveAcessoCTE", ChaveAcessoDOC)
                ElseIf Modelo = "59" Then
                    SQL += " from RFDSat b with (NOLOCK)"
                    SQL += " where b.CaixaEntrada = ?"
                    CmdDB2Selecao.Parameters.AddWithValue("CaixaEntrada", CaixaEntrada)
                    SQL += " and b.ChaveAcessoNFE = ?"
                    CmdDB2Selecao.Parameters.AddWithValue("ChaveAcessoNFE", ChaveAcessoDOC)
                ElseIf Modelo = "65" Then
                    SQL += " from RFDNFC b with (NOLOCK)"
                    SQL += " where b.CaixaEntrada = ?"
                    CmdDB2Selecao.Parameters.AddWithValue("CaixaEntrada", CaixaEntrada)
                    SQL += " and b.ChaveAcessoNFE = ?"
                    CmdDB2Selecao.Parameters.AddWithValue("ChaveAcessoNFE", ChaveAcessoDOC)
                ElseIf Modelo = "66" Then
                    SQL += " from RFDNF3e b with (NOLOCK)"
                    SQL += " where b.CaixaEntrada = ?"
                    CmdDB2Selecao.Parameters.AddWithValue("CaixaEntrada", CaixaEntrada)
                    SQL += " and b.ChaveAcessoNF3e = ?"
                    CmdDB2Selecao.Parameters.AddWithValue("ChaveAcessoNF3e", ChaveAcessoDOC)
                ElseIf Modelo = "62" Then
                    SQL += " from RFDNFCom b with (NOLOCK)"
                    SQL += " where b.CaixaEntrada = ?"
                    CmdDB2Selecao.Parameters.AddWithValue("CaixaEntrada", CaixaEntrada)
                    SQL += " and b.ChaveAcessoNFCom = ?"
                    CmdDB2Selecao.Parameters.AddWithValue("ChaveAcessoNFCom", ChaveAcessoDOC)
                Else
                    ' A model without a source table is skipped, so the ticket is kept and not counted.
                    Continue For
                End If
                CmdDB2Selecao.CommandText = SQL
                ' Only the first returned row is examined, even if the filter matches several.
                DR = CmdDB2Selecao.ExecuteReader()
                If DR.Read Then
                    ' Either a non-empty user or a non-empty date/time marks the document as
                    ' already imported. A NULL column turns into "" here and counts as empty.
                    If DR.Item("UsuarioImpSPED").ToString.Trim.Length <> 0 Or DR.Item("DataHoraImpSPED").ToString.Trim.Length <> 0 Then
                        ExisteInformacaoArquivo = True
                    End If
                Else
                    ' When no document is found, the flag keeps the False it was given at the top
                    ' of the loop.
                    ExisteInformacaoArquivo = ExisteInformacaoArquivo
                End If
                ' The reader must be closed before the next ExecuteReader on this same connection.
                DR.Close()


                ' The ticket connection is reopened for every ticket and closed again after the
                ' optional delete.
                ConnDB2.ConnectionString = ConnectionStringDB2
                If ConnDB2.State = ConnectionState.Closed Then ConnDB2.Open()

                If ExisteInformacaoArquivo Then
                    SQLUpdate = "delete RFDTurboSpedTicket "
                    ' The ticket id goes into the text as a number through Val, for example "0042"
                    ' becomes 42.
                    SQLUpdate += " where Ticket = " & Val(Ticket)
                    CmdDB2.CommandText = SQLUpdate
                    CmdDB2.ExecuteNonQuery()
                    TotalTicketsExcluir += 1
                End If
                If ConnDB2.State = ConnectionState.Open Then ConnDB2.Close()
            Next

            MsgBox("Total Excluido: " & TotalTicketsExcluir, MsgBoxStyle.Information, "MENSAGEM")

        Catch ex As OleDb.OleDbException

            Dim msg As String
            msg = ex.Message
            msg &= vbNewLine & "SQL: " & SQL
            msg &= vbNewLine & "SQLUpdate: " & SQLUpdate
            MsgBox("Erro No Banco de Dados: " & msg, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch ex As Exception
            Dim msg As String
            msg = ex.Message
            msg &= vbNewLine & "SQL: " & SQL
            msg &= vbNewLine & "SQLUpdate: " & SQLUpdate
            MsgBox(msg, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            ' These steps run after success and after either Catch, so both connections end closed
            ' and the bar goes back to 0.
            If ConnDB2.State = ConnectionState.Open Then ConnDB2.Close()
            If ConnDB2Selecao.State = ConnectionState.Open Then ConnDB2Selecao.Close()

            barRevisaoStatusIntervencao.Value = 0

        End Try

    End Sub


    Sub EnviarTicketFilaEsperaParaAndamento(ByVal ConnectionStringDB2 As String, ByVal Ticket As String)
    End Sub


    ''' <summary>
    ''' Fills DataGridView1 with tickets in the E, R, X or N statuses, filtered either by a single
    ''' ticket number or by dates, status, age in minutes and centralizador/inbox. Nothing is
    ''' returned; errors only show a message, and the grid keeps its earlier source.
    ''' </summary>
    Sub PopularGridNFE(ByVal ConnectionStringDB2 As String, ByRef DataGridView1 As DataGridView, ByVal DeData As String, ByVal AteData As String, ByVal Status As String, ByVal Minutos As String, _
                       ByVal Centralizador As String, ByVal CaixaEntrada As String, ByVal PerfilUsuario As String, ByRef cmbCentralizador As ToolStripComboBox, ByVal Ticket As String)
        Dim ConnDB2 As New OleDbConnection
        Dim CmdDB2 As New OleDbCommand
        Dim SQL As String = ""
        CmdDB2.Connection = ConnDB2

        Dim StrCentralizador As String = ""
        Dim ListaCentralizador As New List(Of String)

        ' This is a string comparison, so "5" through "9" pass, but "10" does not, because '1'
        ' sorts before '5'.
        If PerfilUsuario >= "5" Then
            For ContCentralizador As Integer = 0 To cmbCentralizador.Items.Count - 1
                If cmbCentralizador.Items(ContCentralizador).ToString <> "<Todos>" Then
                    StrCentralizador += "?,"
                    ListaCentralizador.Add(cmbCentralizador.Items(ContCentralizador).ToString.Split("-")(cmbCentralizador.Items(ContCentralizador).ToString.Split("-").Length - 1))
                End If
            Next
            If StrCentralizador.Trim.Length <> 0 Then
                ' Removes the trailing comma: "?,?," (length 4) becomes Mid(...,1,3) = "?,?".
                StrCentralizador = Mid(StrCentralizador, 1, StrCentralizador.Trim.Length - 1)
            End If
        End If

        Try
            ConnDB2.ConnectionString = ConnectionStringDB2
            If ConnDB2.State = ConnectionState.Closed Then ConnDB2.Open()

            SQL = "SELECT"
            SQL += " Ticket,"
            ' Only when all statuses are shown is the code extended with a label, for example 'R'
            ' becomes 'R-Erro Processamento'. Any other code would get NULL from the CASE.
            If Status = "<Todos>" Then
                SQL += " Status = Status + case"
                SQL += " when Status = 'E' then '-Pendente' "
                SQL += " when Status = 'R' then '-Erro Processamento'"
                SQL += " when Status = 'X' then '-Falta Relacionamento'"
                SQL += " when Status = 'N' then '-Falta Cadastro Produto'"
                SQL += " end,"
            End If
            SQL += " DataHoraCriacaoTicket,"
            SQL += " DataHoraSolicitacao,"
            SQL += " IND_OPER,"
            ' MAX collapses the lookup to one value, giving "(id) name" from active ('A') rows
            ' only, or NULL when there is no active match.
            SQL += " CaixaEntrada   =   ( SELECT '(' + RTRIM(MAX(Identificacao)) + ') ' + MAX(Nome) FROM RFDCaixaEntrada with (NOLOCK) WHERE Identificacao= s.CaixaEntrada AND Status='A' ),"
            SQL += " Centralizador  =   ( SELECT '(' + RTRIM(MAX(Identificacao)) + ') ' + MAX(Nome) FROM RFDCentralizador with (NOLOCK) WHERE Identificacao= s.Centralizador AND Status='A' ),"
            SQL += " DataMovimento,"
            SQL += " CNPJCPFEmitente,"
            SQL += " Serie,"
            SQL += " Numero,"
            SQL += " ChaveAcessoDOC,"
            ' Style 121 cut to 19 characters gives "yyyy-mm-dd hh:mi:ss" and drops the
            ' milliseconds.
            SQL += " DataHoraValidacao = convert(varchar(19), DataHoraValidacao, 121),"
            ' The raw codes are also returned under PK names, because the CaixaEntrada and
            ' Centralizador columns above now hold display text.
            SQL += " CentralizadorPK = Centralizador,"
            SQL += " CaixaEntradaPK = CaixaEntrada,"
            SQL += " COD_MOD,"
            SQL += " LogResultadoProcessamento,"
            SQL += " Origem"
            SQL += " from RFDTurboSpedTicket s with (NOLOCK)"
            SQL += " WHERE Status in ('E','R','X','N')"

            ' When a ticket number is given, every other filter is ignored.
            If Ticket.Trim.Length <> 0 Then
                SQL += " and Ticket = " & Val(Ticket)
            Else
                ' The date range applies only when both ends parse as dates; one invalid end
                ' disables the whole range.
                If IsDate(DeData) And IsDate(AteData) Then
                    SQL += " and DataMovimento >= ?"
                    CmdDB2.Parameters.AddWithValue("DeData", Format(CDate(DeData), "yyyy/MM/dd"))
                    SQL += " and DataMovimento <= ?"
                    CmdDB2.Parameters.AddWithValue("AteData", Format(CDate(AteData), "yyyy/MM/dd"))
                End If

                If Status = "<Todos>" Then
                    SQL += " and Status in ( 'E','R','X','N')"
                    ' Val of a blank or "0" turns off the age filter. "30" keeps rows from the
                    ' last 30 minutes, measured from the request time here and from the validation
                    ' time for R, X and N. Pendente (E) has no age filter.
                    If Val(Minutos) <> 0 Then
                        SQL += " and datediff(minute, DataHoraSolicitacao ,getdate() ) <= " & Val(Minutos)
                    End If
                ElseIf Status = "Pendente (E)" Then
                    SQL += " and Status = 'E'"
                ElseIf Status = "Erro Processamento (R)" Then
                    SQL += " and Status = 'R'"
                    If Val(Minutos) <> 0 Then
                        SQL += " and datediff(minute, DataHoraValidacao ,getdate() ) <= " & Val(Minutos)
                    End If
                ElseIf Status = "Falta Relacionamento (X)" Then
                    SQL += " and Status = 'X'"
                    If Val(Minutos) <> 0 Then
                        SQL += " and datediff(minute, DataHoraValidacao ,getdate() ) <= " & Val(Minutos)
                    End If
                ElseIf Status = "Falta Cadastro Produto (N)" Then
                    SQL += " and Status = 'N'"
                    If Val(Minutos) <> 0 Then
                        SQL += " and datediff(minute, DataHoraValidacao ,getdate() ) <= " & Val(Minutos)
                    End If
                End If

                ' These parameters are added after the date parameters and before the single
                ' centralizador below, matching the order of the "?" marks in the text.
                If StrCentralizador.Trim.Length <> 0 Then
                    SQL += " AND Centralizador IN (" & StrCentralizador & ")"
                    For ContParametro As Integer = 0 To ListaCentralizador.Count - 1
                        CmdDB2.Parameters.AddWithValue("Centralizador" & ContParametro, ListaCentralizador(ContParametro))
                    Next
                End If

                ' This filter is combined with AND with the profile list above. CaixaEntrada is
                ' only applied when a centralizador is also given.
                If Centralizador.Trim.Length <> 0 Then
                    SQL += " AND Centralizador=?"
                    CmdDB2.Parameters.AddWithValue("Centralizador", Centralizador)
                    If CaixaEntrada.Trim.Length <> 0 Then
                        SQL += " AND CaixaEntrada=?"
                        CmdDB2.Parameters.AddWithValue("CaixaEntrada", CaixaEntrada)
                    End If
                End If
            End If

            SQL += " ORDER BY DataHoraSolicitacao DESC"

            CmdDB2.CommandText = SQL
            Dim ds As New DataSet
            Dim da As New OleDbDataAdapter
            da.SelectCommand = CmdDB2
            da.Fill(ds, "Tabela")

            ' The grid is bound to a DataView over the filled table, not to the table itself.
            Dim myView As New DataView(ds.Tables(0))
            DataGridView1.DataSource = myView

            If ConnDB2.State = ConnectionState.Open Then ConnDB2.Close()

        Catch ex As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            ' Closes the connection on every path, including the early Exit Sub in the handlers.
            If ConnDB2.State = ConnectionState.Open Then ConnDB2.Close()
        End Try

    End Sub
End Class

' Revises ticket intervention counts and manages competence locks against OLE DB databases.
' RevisarStatusIntervencao loads every ticket with Status '4' from the main database. For each
' ticket it opens a connection built by RemontarStringConexaoComCentralizador and counts matching
' error rows in a buffer table chosen by COD_MOD. It then writes that count back to the ticket,
' moving it to Status '3' when the count is zero. BloqueioFilaTicketTSPEDCompetencia consults,
' inserts or deletes a lock for a CaixaEntrada/Ano/Mes, logging each insert or delete first and
' optionally e-mailing a notice through Funcoes.EnviaEmail.
Imports System.Data.OleDb
Imports System.Net.Mail
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Web

Partial Public Class TSPED

    '''<summary>
    '''Esta rotina deve ser executada apenas para tratar os TICKETs que possuem intervencao.
    '''</summary>
    '''<param name="ConnectionStringDB2"> Connection String Banco de dados DB2</param>
    '''<param name="UsuarioLogin"> Usuario Login</param>
    Public Sub RevisarStatusIntervencao(ByVal ConnectionStringDB2 As String, _
                                          ByVal UsuarioLogin As String, _
                                          ByRef barRevisaoStatusIntervencao As Windows.Forms.ProgressBar, _
                                          ByRef lblRevisaoStatusIntervencao As Windows.Forms.Label)
        ' Two connection/command pairs are kept apart: cmd and ConexaoBanco use the main
        ' connection string for the ticket list and the updates, while cmd_Centralizador is
        ' re-pointed to each ticket's centralizer database inside the loop.
        Dim cmd As New OleDbCommand
        Dim cmd_Centralizador As OleDbCommand
        Dim ConexaoBanco As New OleDbConnection
        Dim ConexaoBanco_Centralizador As OleDbConnection
        Dim Reader_Centralizador As OleDbDataReader
        Dim sSQL As String = ""
        cmd.Connection = ConexaoBanco
        ConexaoBanco_Centralizador = New OleDbConnection
        cmd_Centralizador = New OleDbCommand
        cmd_Centralizador.Connection = ConexaoBanco_Centralizador
        Dim sSQLUpdate As String = ""

        Try

            ' The main connection is opened only long enough to fill the ticket list, then closed;
            ' it is reopened for each row's update further down.
            ConexaoBanco.ConnectionString = ConnectionStringDB2
            If ConexaoBanco.State = ConnectionState.Closed Then
                ConexaoBanco.Open()
            End If

            ' Only tickets with Status '4' are read; a ticket whose recount reaches zero is moved
            ' to '3' below and so drops out of the next run.
            sSQL = "select Ticket, "
            sSQL &= " QtdeInvervencao,"
            sSQL &= " Centralizador,"
            sSQL &= " COD_MOD,"
            sSQL &= " IND_OPER,"
            sSQL &= " Serie,"
            sSQL &= " Numero,"
            sSQL &= " ChaveAcessoDOC,"
            sSQL &= " CaixaEntrada,"
            sSQL &= " NroFabricacao,"
            sSQL &= " DataMovimento"
            sSQL &= " from TORROREXTurboSpedTicket c (nolock)"
            sSQL &= " where  Status = '4'"
            cmd.CommandText = sSQL

            Dim ds As New DataSet
            Dim da As New OleDbDataAdapter
            Dim Serie As String
            Dim Numero As String
            Dim ChaveAcessoDOC As String
            Dim CaixaEntrada As String
            Dim Centralizador As String
            Dim NroFabricacao As String
            Dim Ticket As String
            Dim QtdeInvervencao As String
            Dim COD_MOD As String
            Dim DataMovimento As String
            Dim IND_OPER As String
            Dim sConnectionStringDB2_Filial As String

            da.SelectCommand = cmd
            ' Fill loads every selected row into memory, which is why the main connection can be
            ' closed before the loop and reused for updates while the rows are walked.
            da.Fill(ds, "Tabela")
            If ConexaoBanco.State = ConnectionState.Open Then
                ConexaoBanco.Close()
            End If

            ' Maximum equals the row count, and Value runs from 1 to that count; with zero rows
            ' the loop body never runs and Finally resets Value to 0.
            barRevisaoStatusIntervencao.Maximum = ds.Tables(0).Rows.Count
            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                ' For the third of ten rows the label reads "(3/10)".
                lblRevisaoStatusIntervencao.Text = "(" & (i + 1).ToString.Trim & "/" & barRevisaoStatusIntervencao.Maximum & ")"
                barRevisaoStatusIntervencao.Value = i + 1
                ' DoEvents lets the form repaint the bar and label during the loop; it also
                ' processes any other pending UI messages at this point.
                Application.DoEvents()
                ' Every column is read as a trimmed string, so a DBNull value becomes an empty
                ' string here.
                Ticket = ds.Tables(0).Rows(i)("Ticket").ToString.Trim
                QtdeInvervencao = ds.Tables(0).Rows(i)("QtdeInvervencao").ToString.Trim
                Centralizador = ds.Tables(0).Rows(i)("Centralizador").ToString.Trim
                COD_MOD = ds.Tables(0).Rows(i)("COD_MOD").ToString.Trim
                IND_OPER = ds.Tables(0).Rows(i)("IND_OPER").ToString.Trim
                Serie = ds.Tables(0).Rows(i)("Serie").ToString.Trim
                Numero = ds.Tables(0).Rows(i)("Numero").ToString.Trim
                ChaveAcessoDOC = ds.Tables(0).Rows(i)("ChaveAcessoDOC").ToString.Trim
                CaixaEntrada = ds.Tables(0).Rows(i)("CaixaEntrada").ToString.Trim
                NroFabricacao = ds.Tables(0).Rows(i)("NroFabricacao").ToString.Trim
                DataMovimento = ds.Tables(0).Rows(i)("DataMovimento").ToString.Trim

                ' When the returned string is empty the ticket is skipped untouched, so its Status
                ' stays '4' and its stored count is not changed.
                sConnectionStringDB2_Filial = RemontarStringConexaoComCentralizador(ConnectionStringDB2, UsuarioLogin, Centralizador)
                If sConnectionStringDB2_Filial.Trim.Length = 0 Then
                    'Usuário não pertence ao centralizador
                    Continue For
                End If

                ' The connection is closed before its ConnectionString is reassigned, because an
                ' open OleDbConnection does not accept a new connection string.
                If ConexaoBanco_Centralizador.State = ConnectionState.Open Then
                    ConexaoBanco_Centralizador.Close()
                End If
                ConexaoBanco_Centralizador.ConnectionString = sConnectionStringDB2_Filial
                If ConexaoBanco_Centralizador.State = ConnectionState.Closed Then
                    ConexaoBanco_Centralizador.Open()
                End If

                ' Model "2D" counts C400 error rows by CaixaEntrada, the year and month of
                ' DataMovimento, the ECF fabrication number and the document date formatted
                ' yyyy/MM/dd.
                If COD_MOD = "2D" Then
                    sSQL = "select qtde = count(*) from Buffer_C400_Erros b with (NOLOCK)"
                    sSQL += " where b.CaixaEntrada = ?"
                    sSQL += " and b.Ano = ?"
                    sSQL += " and b.Mes = ?"
                    sSQL += " and b.ECF_FAB = ?"
                    sSQL += " and b.C405_DT_DOC = ?"
                    ' The same command object serves every row, so parameters are cleared first;
                    ' OLE DB binds "?" markers by position, so the AddWithValue order must match
                    ' the order of the markers in the SQL.
                    cmd_Centralizador.Parameters.Clear()
                    cmd_Centralizador.Parameters.AddWithValue("?", CaixaEntrada)
                    ' Year and month are sent as unpadded strings, so month 3 goes as "3", not
                    ' "03".
                    cmd_Centralizador.Parameters.AddWithValue("?", CStr(CDate(DataMovimento).Year))
                    cmd_Centralizador.Parameters.AddWithValue("?", CStr(CDate(DataMovimento).Month))
                    cmd_Centralizador.Parameters.AddWithValue("?", NroFabricacao)
                    cmd_Centralizador.Parameters.AddWithValue("?", Format(CDate(DataMovimento), "yyyy/MM/dd"))
                ElseIf COD_MOD = "55" Or COD_MOD = "57" Or COD_MOD = "67" Or _
                        COD_MOD = "65" Or ListaModeloNF1.IndexOf(COD_MOD) >= 0 Or _
                        COD_MOD = "66" Or COD_MOD = "62" Then 'Possui itens 
                    ' These models are counted against C100 error rows, joined to Buffer_C100 rows
                    ' whose Status is 'I', and filtered on the access key in bb.CHV_NFE;
                    ' ListaModeloNF1 adds more accepted models through IndexOf.
                    sSQL = "select qtde = count(*) "
                    sSQL += " from Buffer_C100_Erros b with (NOLOCK)"
                    sSQL += " LEFT JOIN Buffer_C100 bb with (NOLOCK)"
                    sSQL += " ON ("
                    sSQL += " bb.Ano = b.Ano"
                    sSQL += " and bb.Mes = b.Mes"
                    sSQL += " and bb.CaixaEntrada = b.CaixaEntrada"
                    sSQL += " and bb.IND_OPER = b.IND_OPER"
                    sSQL += " and bb.IND_EMIT = b.IND_EMIT"
                    sSQL += " and bb.COD_PART = b.COD_PART"
                    sSQL += " and bb.COD_MOD = b.COD_MOD"
                    sSQL += " and bb.COD_SIT = b.COD_SIT"
                    sSQL += " and bb.SER = b.SER"
                    sSQL += " and bb.NUM_DOC = b.NUM_DOC"
                    sSQL += " and bb.C170_NUM_ITEM = b.C170_NUM_ITEM"
                    sSQL += " and bb.Status = 'I'"  'Apenas os itens invalidados
                    sSQL += " )"
                    sSQL += " where b.CaixaEntrada = ?"
                    sSQL += " and b.Ano = ?"
                    sSQL += " and b.Mes = ?"
                    sSQL += " and b.COD_MOD = ?"
                    sSQL += " and b.IND_OPER = ?"
                    sSQL += " and b.SER = ?"
                    ' NUM_DOC is written into the text rather than bound, using Val, which reads
                    ' the leading numeric part: "00123" gives 123 and an empty string gives 0.
                    sSQL &= " and b.NUM_DOC = " & Val(Numero)
                    ' This marker is the seventh in the statement, so it binds the seventh
                    ' parameter added, ChaveAcessoDOC.
                    sSQL += " and bb.CHV_NFE = ?"
                    cmd_Centralizador.Parameters.Clear()
                    cmd_Centralizador.Parameters.AddWithValue("?", CaixaEntrada)
                    cmd_Centralizador.Parameters.AddWithValue("?", CStr(CDate(DataMovimento).Year))
                    cmd_Centralizador.Parameters.AddWithValue("?", CStr(CDate(DataMovimento).Month))
                    cmd_Centralizador.Parameters.AddWithValue("?", COD_MOD)
                    cmd_Centralizador.Parameters.AddWithValue("?", IND_OPER)
                    cmd_Centralizador.Parameters.AddWithValue("?", Serie)
                    cmd_Centralizador.Parameters.AddWithValue("?", ChaveAcessoDOC)
                ElseIf COD_MOD = "59" Then
                    ' Model "59" counts C800 error rows by CaixaEntrada, year, month and the CF-e
                    ' key in CHV_CFE.
                    sSQL = "select qtde = count(*) "
                    sSQL += " from Buffer_C800_Erros b with (NOLOCK)"
                    sSQL += " where b.CaixaEntrada = ?"
                    sSQL += " and b.Ano = ?"
                    sSQL += " and b.Mes = ?"
                    sSQL += " and b.CHV_CFE = ?"
                    cmd_Centralizador.Parameters.Clear()
                    cmd_Centralizador.Parameters.AddWithValue("?", CaixaEntrada)
                    cmd_Centralizador.Parameters.AddWithValue("?", CStr(CDate(DataMovimento).Year))
                    cmd_Centralizador.Parameters.AddWithValue("?", CStr(CDate(DataMovimento).Month))
                    cmd_Centralizador.Parameters.AddWithValue("?", ChaveAcessoDOC)
                Else
                    ' Any other model is skipped with no update, leaving the ticket at Status '4'.
                    Continue For
                End If

                cmd_Centralizador.CommandText = sSQL
                ' A count(*) with no GROUP BY returns one row, so the count read here replaces the
                ' value that came from the ticket row.
                Reader_Centralizador = cmd_Centralizador.ExecuteReader()
                If Reader_Centralizador.Read Then
                    QtdeInvervencao = Reader_Centralizador("qtde").ToString.Trim
                End If
                Reader_Centralizador.Close()

                ' The main connection was closed after the fill and after every previous update,
                ' so it is reopened here for this row's update.
                ConexaoBanco.ConnectionString = ConnectionStringDB2
                If ConexaoBanco.State = ConnectionState.Closed Then
                    ConexaoBanco.Open()
                End If

                sSQLUpdate = "update TORROREXTurboSpedTicket set "
                ' The count is converted with Val; for example "0" stores 0 and sets Status '3',
                ' while "5" stores 5 and leaves the status unchanged.
                sSQLUpdate &= "QtdeInvervencao = " & Val(QtdeInvervencao)
                If Val(QtdeInvervencao) = 0 Then
                    sSQLUpdate &= ", Status = '3'"
                End If
                ' The ticket key is also embedded through Val, so only its leading numeric part
                ' reaches the WHERE clause.
                sSQLUpdate &= " where Ticket = " & Val(Ticket)

                cmd.CommandText = sSQLUpdate
                cmd.ExecuteNonQuery()

                If ConexaoBanco.State = ConnectionState.Open Then
                    ConexaoBanco.Close()
                End If
            Next

        Catch Ex As OleDbException
            ' Both the last query text and the last update text are shown to locate the failing
            ' statement; Exit Sub stops the remaining tickets, and updates already executed are
            ' not undone by this routine.
            Dim vMensagem As String = Ex.Message
            vMensagem &= vbNewLine & "SQL: " & sSQL
            vMensagem &= vbNewLine & "SQLUpdate: " & sSQLUpdate
            MsgBox("Erro No Banco de Dados: " & vMensagem, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch Ex As Exception
            Dim vMensagem As String = Ex.Message
            vMensagem &= vbNewLine & "SQL: " & sSQL
            vMensagem &= vbNewLine & "SQLUpdate: " & sSQLUpdate
            MsgBox(vMensagem, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            ' Finally runs after success and after Exit Sub in either Catch, closing both
            ' connections and clearing the progress bar.
            If ConexaoBanco.State = ConnectionState.Open Then
                ConexaoBanco.Close()
            End If
            If ConexaoBanco_Centralizador.State = ConnectionState.Open Then
                ConexaoBanco_Centralizador.Close()
            End If
            barRevisaoStatusIntervencao.Value = 0
        End Try
    End Sub

    ''' <summary>
    ''' Acao "S" fills the grid, "I" logs and adds a lock, and "D" logs and removes it; any other
    ''' value changes nothing and sends no e-mail. vBloqueioFilaTicketTSPEDUsuario is passed ByRef
    ''' but only read.
    ''' </summary>
    Public Sub BloqueioFilaTicketTSPEDCompetencia(ByVal ConnectionStringDB2 As String, _
                                                  ByVal CaixaEntrada As String, _
                                                  ByVal Acao As String, _
                                                  ByVal Ano As String, _
             ByVal Mes As String, _
             ByRef DataGridView1 As Windows.Forms.DataGridView, _
             ByRef vBloqueioFilaTicketTSPEDUsuario As String, _
             ByVal EmailNotificacaoTSPED As String)

        Dim cmd As New OleDbCommand
        Dim ConexaoBanco As New OleDbConnection
        Dim sSQL As String = ""
        cmd.Connection = ConexaoBanco
        Try

            ConexaoBanco.ConnectionString = ConnectionStringDB2
            If ConexaoBanco.State = ConnectionState.Closed Then
                ConexaoBanco.Open()
            End If
            ' The consult pads Mes to two digits, so 3 appears as '03', and lists the newest
            ' competence first; the grid is bound to the DataSet table named "Tabela".
            If Acao = "S" Then  'CONSULTAR
                sSQL = "SELECT Ano,"
                sSQL &= "Mes = right('0'+ convert(varchar(2),Mes),2),"
                sSQL &= "BloqueioFilaTicketTSPEDUsuario,"
                sSQL &= "BloqueioFilaTicketTSPEDDataHora"
                sSQL &= " FROM TORROREXTurboSpedTicketBloqueio (NOLOCK)"
                sSQL += " WHERE CaixaEntrada = ?"
                sSQL &= " order by Ano DESC, Mes DESC"
                cmd.CommandText = sSQL
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("?", CaixaEntrada)

                Dim ds As New DataSet
                Dim da As New OleDbDataAdapter
                da.SelectCommand = cmd
                da.Fill(ds, "Tabela")
                DataGridView1.DataSource = ds
                DataGridView1.DataMember = "Tabela"

            ElseIf Acao = "I" Then  'INSERÇÃO
                ' The log row is inserted before the lock, so a log entry is written even when the
                ' lock already exists and the next insert adds nothing; INSERT ... SELECT maps
                ' values to the column list by position, so the fifth value fills Usuario.
                sSQL = "insert  TORROREXTurboSpedTicketBloqueio_LOG ("
                sSQL &= "DataHoraAlteracao,"
                sSQL &= "CaixaEntrada,"
                sSQL &= "Ano,"
                sSQL &= "Mes,"
                sSQL &= "Acao,"
                sSQL &= "Usuario )"
                sSQL &= " select "
                sSQL &= "DataHoraAlteracao = GETDATE(),"
                sSQL += "CaixaEntrada = ?,"
                sSQL += "Ano = ?,"
                sSQL += "Mes = ?,"
                sSQL += "Acao = ?,"
                sSQL += "BloqueioFilaTicketTSPEDUsuario = ?"
                cmd.CommandText = sSQL
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("?", CaixaEntrada)
                cmd.Parameters.AddWithValue("?", Ano)
                cmd.Parameters.AddWithValue("?", Mes)
                cmd.Parameters.AddWithValue("?", Acao)
                cmd.Parameters.AddWithValue("?", vBloqueioFilaTicketTSPEDUsuario)
                cmd.ExecuteNonQuery() 'Fazer a insersão do registro.

                ' The NOT EXISTS guard keeps a single lock per Ano, Mes and CaixaEntrada, so
                ' locking twice inserts no second row.
                sSQL = "insert  TORROREXTurboSpedTicketBloqueio ("
                sSQL &= "CaixaEntrada,"
                sSQL &= "Ano,"
                sSQL &= "Mes,"
                sSQL &= "BloqueioFilaTicketTSPEDUsuario,"
                sSQL &= "BloqueioFilaTicketTSPEDDataHora )"
                sSQL &= " select "
                sSQL += "CaixaEntrada = ?,"
                sSQL += "Ano = ?,"
                sSQL += "Mes = ?,"
                sSQL += "BloqueioFilaTicketTSPEDUsuario = ?,"
                sSQL &= "BloqueioFilaTicketTSPEDDataHora = Getdate() "
                sSQL &= " where not exists (select 1 from TORROREXTurboSpedTicketBloqueio b with (NOLOCK)"
                sSQL += " where Ano = ?"
                sSQL += " and Mes = ?"
                sSQL += " and CaixaEntrada = ?)"
                cmd.CommandText = sSQL
                ' Seven parameters are bound: four for the inserted values and three for the NOT
                ' EXISTS subquery, matching the marker order.
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("?", CaixaEntrada)
                cmd.Parameters.AddWithValue("?", Ano)
                cmd.Parameters.AddWithValue("?", Mes)
                cmd.Parameters.AddWithValue("?", vBloqueioFilaTicketTSPEDUsuario)
                cmd.Parameters.AddWithValue("?", Ano)
                cmd.Parameters.AddWithValue("?", Mes)
                cmd.Parameters.AddWithValue("?", CaixaEntrada)
                cmd.ExecuteNonQuery()

            ElseIf Acao = "D" Then  'EXCLUSÃO
                ' An unlock is logged with Acao 'D' before the lock row is removed.
                sSQL = "insert  TORROREXTurboSpedTicketBloqueio_LOG ("
                sSQL &= "DataHoraAlteracao,"
                sSQL &= "CaixaEntrada,"
                sSQL &= "Ano,"
                sSQL &= "Mes,"
                sSQL &= "Acao,"
                sSQL &= "Usuario )"
                sSQL &= " select "
                sSQL &= "DataHoraAlteracao = GETDATE(),"
                sSQL += "CaixaEntrada = ?,"
                sSQL += "Ano = ?,"
                sSQL += "Mes = ?,"
                sSQL += "Acao = ?,"
                sSQL += "BloqueioFilaTicketTSPEDUsuario = ?"
                cmd.CommandText = sSQL
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("?", CaixaEntrada)
                cmd.Parameters.AddWithValue("?", Ano)
                cmd.Parameters.AddWithValue("?", Mes)
                cmd.Parameters.AddWithValue("?", Acao)
                cmd.Parameters.AddWithValue("?", vBloqueioFilaTicketTSPEDUsuario)
                cmd.ExecuteNonQuery()

                ' Deleting a lock that does not exist affects zero rows without raising an error,
                ' while the log entry above is still kept.
                sSQL = "delete  TORROREXTurboSpedTicketBloqueio"
                sSQL += " WHERE CaixaEntrada = ?"
                sSQL += " AND Ano = ?"
                sSQL += " AND Mes = ?"
                cmd.CommandText = sSQL
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("?", CaixaEntrada)
                cmd.Parameters.AddWithValue("?", Ano)
                cmd.Parameters.AddWithValue("?", Mes)
                cmd.ExecuteNonQuery() 'Fazer a exlusão do registro.

            End If

            ' A notice goes out only for lock or unlock actions when a recipient address was
            ' given; a consult never sends mail.
            If EmailNotificacaoTSPED.Trim.Length <> 0 And (Acao = "I" Or Acao = "D") Then
                Dim vTextoEmail As String = ""
                Dim vAssuntoEmail As String = ""
                vTextoEmail &= vbNewLine & "Prezados Cliente,"
                vTextoEmail &= vbNewLine
                vTextoEmail &= vbNewLine

                ' The subject and body differ by action: a lock says tax calculation and SPED
                ' generation may now run, and an unlock says generation waits for a new lock.
                If Acao = "I" Then
                    vAssuntoEmail = "BLOQUEIO DE COMPETÊNCIA PARA APURAÇÃO FINAL DE IMPOSTOS"
                    vTextoEmail &= vbNewLine & "Foi realizado o bloqueio da competência " & _
                                    Mes & "/" & Ano & " pelo login: " & vBloqueioFilaTicketTSPEDUsuario
                    vTextoEmail &= vbNewLine & "A apuração de Impostos e Geração do SPED já pode ser executada para esta competência."
                ElseIf Acao = "D" Then
                    vAssuntoEmail = "DESBLOQUEIO DE COMPETÊNCIA PARA APURAÇÃO FINAL DE IMPOSTOS"
                    vTextoEmail &= vbNewLine & "Foi realizado o desbloqueio da competência " & _
                                    Mes & "/" & Ano & " pelo login: " & vBloqueioFilaTicketTSPEDUsuario
                    vTextoEmail &= vbNewLine & "A geração do SPED estará pendente aguardando o bloqueio da compentencia deste período."
                End If
                vTextoEmail &= vbNewLine
                ' descCentralizador and descCaixaEntrada are class members read here, so they must
                ' be set before this routine runs for the e-mail to name them.
                vTextoEmail &= vbNewLine & "Centralizador: " & descCentralizador
                vTextoEmail &= vbNewLine
                vTextoEmail &= vbNewLine & "Caixa de Entrada: " & descCaixaEntrada
                vTextoEmail &= vbNewLine
                vTextoEmail &= vbNewLine
                vTextoEmail &= vbNewLine & "Mensagem enviada automaticamente pelo sistema. Não Responder diretamente a este email remetente pois o mesmo não é monitorado."
                ' A mail failure is rewrapped here and again by the outer Catch, so the caller
                ' sees this prefixed message; the database changes already made stay in place.
                Try
                    Funcoes.EnviaEmail("", 0, "avisos.competencia@remetente-avisos.example", "", True, "", _
                    "avisos.competencia@remetente-avisos.example", EmailNotificacaoTSPED, "", "", vAssuntoEmail, _
                    vTextoEmail, CaixaEntrada, "", False)
                Catch ex As Exception
                    Throw New Exception("Erro Etapa EnviaEmail grupo CAT: " & ex.Message)
                End Try
            End If

        Catch Ex As OleDbException
            ' Unlike the revision routine, errors here are passed to the caller as a new Exception
            ' carrying only the message text; Finally still closes the connection.
            Throw New Exception("Erro No Banco de Dados: " & Ex.Message)
        Catch Ex As Exception
            Throw New Exception(Ex.Message)
        Finally
            If ConexaoBanco.State = ConnectionState.Open Then
                ConexaoBanco.Close()
            End If
        End Try
    End Sub

End Class

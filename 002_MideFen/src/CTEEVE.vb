Imports System.Data.OleDb
Imports System.Windows.Forms

Public Class CTEEVE
    ''' <summary>
    ''' Helper whose aspas and SQLDate results are concatenated into the SQL text built here, and
    ''' whose CodigoUFCodigo maps the access-key prefix when WServ is set up.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' One connection serves every method; since each closes it in its Finally, a caller cannot
    ''' keep it open across calls.
    ''' </summary>
    Public DB As New System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' Bound to DB in the constructor and reused for each statement; its CommandText is replaced
    ''' every time, so a reader opened on it must be closed before the next statement runs.
    ''' </summary>
    Dim cmd As New System.Data.OleDb.OleDbCommand
    ''' <summary>
    ''' Holds the transaction last begun by NovaConsultarEventosXML or
    ''' ExecutaWebServicesTransmitirEvento; their Catch blocks roll back only while
    ''' objTran.Connection is not Nothing, which after Commit it is, so a committed transaction is
    ''' not rolled back.
    ''' </summary>
    Dim objTran As System.Data.OleDb.OleDbTransaction
    Dim DataSet As New System.Data.DataSet
    Dim dtAdapter As New System.Data.OleDb.OleDbDataAdapter
    ''' <summary>
    ''' Set by the constructor; each SQL statement in the class filters on or writes CaixaEntrada
    ''' with this value, so one instance only sees and changes that inbox's rows.
    ''' </summary>
    Dim MySettingsCaixaEntradaCorrente As String = ""
    ''' <summary>
    ''' Public so a caller can fill WServ.TabelaEventos beforehand; NovaConsultarEventosXML calls
    ''' the web service only when that table is empty, and once events are saved the table holds
    ''' only the rows GravarEventosGeralCTE kept.
    ''' </summary>
    Public WServ As New NFE
    ''' <summary>
    ''' The connection is only configured here, not opened; each method opens it when it needs it.
    ''' </summary>
    Public Sub New(ByVal MySettingsConnectionStringDBNotasFiscais As String,
                   ByVal _MySettingsNotaFiscalSQL As String,
                   ByVal _MySettingsCaixaEntradaCorrente As String)
        MySettingsCaixaEntradaCorrente = _MySettingsCaixaEntradaCorrente
        DB.ConnectionString = MySettingsConnectionStringDBNotasFiscais
        cmd.Connection = DB
    End Sub

    ''' <summary>
    ''' Fills the grid from RFDCTEEVE in one of two shapes. With both dates non-blank, it lists the
    ''' events in that DataEvento range whose CodigoResposta equals the CodigoResposta field,
    ''' optionally narrowed by the ChaveAcessoCTE and tpEvento fields. Otherwise it ignores the
    ''' dates and lists every event of ChaveAcessoCTE, adding the columns CaixaEntrada and
    ''' EventoXML, in send order. For example, DataInicio "" with DataFinal filled takes the second
    ''' shape.
    ''' </summary>
    Public Sub PopulaGridEventos(ByRef DataGridView1 As DataGridView,
                                 ByVal DataInicio As String,
                                 ByVal DataFinal As String)

        Dim oDs As System.Data.DataSet
        Dim oDa As System.Data.OleDb.OleDbDataAdapter
        Dim Txt_SQL As String = ""
        Try

            ' Unbinding must come first: a WinForms grid throws when Rows.Clear is called while a
            ' DataSource is set, so this order lets the method rerun on a grid that is already
            ' bound.
            DataGridView1.DataSource = Nothing
            DataGridView1.Rows.Clear()
            DataGridView1.Columns.Clear()

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            ' And does not short-circuit in VB, so both Trim calls always run; a Nothing date
            ' throws here and surfaces as "Mensagem do Processamento: ...".
            If DataInicio.Trim.Length <> 0 And DataFinal.Trim.Length <> 0 Then
                Txt_SQL = "select ChaveAcessoCTE,"
                Txt_SQL += "tpEvento,"
                Txt_SQL += "nSeqEvento,"
                Txt_SQL += "CNPJCPFAutorEvento,"
                Txt_SQL += "verEvento,"
                Txt_SQL += "descEvento,"
                Txt_SQL += "xCorrecao,"
                Txt_SQL += "xJust,"
                Txt_SQL += "DataEvento,"
                Txt_SQL += "AmbienteSubmetido,"
                Txt_SQL += "DataHoraEnvio,"
                Txt_SQL += "VersaoAplicProcesamento,"
                ' The column is aliased to itself, so a stored '001' shows as blank; '001' is the
                ' status AlterarStatusEvento uses when it wipes an event's reply fields.
                Txt_SQL += "CodigoResposta = case when CodigoResposta = '001' then '' else CodigoResposta end,"
                Txt_SQL += "MensagemResposta,"
                Txt_SQL += "CNPJCPFDest,"
                Txt_SQL += "EmailDest,"
                Txt_SQL += "DataHoraRecibo,"
                Txt_SQL += "ProtocoloSefaz"
                Txt_SQL += " from RFDCTEEVE (nolock)"
                Txt_SQL += " where DataEvento >= " & Funcoes.SQLDate(DataInicio, "S", "DATE")
                Txt_SQL += " and DataEvento <= " & Funcoes.SQLDate(DataFinal, "S", "DATE")
                ' Unlike the key and event type below, the status filter is not optional in this
                ' shape, so set the CodigoResposta field before a dated search.
                Txt_SQL += " and CodigoResposta = " & Funcoes.aspas(CodigoResposta)
                ' A blank key or event type widens the dated search to every key or type in the
                ' inbox.
                If Me.ChaveAcessoCTE.Trim.Length <> 0 Then
                    Txt_SQL += " and ChaveAcessoCTE  = " & Funcoes.aspas(Me.ChaveAcessoCTE)
                End If
                If Me.tpEvento.Trim.Length <> 0 Then
                    Txt_SQL += " and tpEvento  = " & Funcoes.aspas(Me.tpEvento)
                End If
                Txt_SQL += " and CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
                Txt_SQL += " order by tpEvento, nSeqEvento"
            Else
                Txt_SQL = "select CaixaEntrada,"
                Txt_SQL += "ChaveAcessoCTE,"
                Txt_SQL += "tpEvento,"
                Txt_SQL += "nSeqEvento,"
                Txt_SQL += "CNPJCPFAutorEvento,"
                Txt_SQL += "verEvento,"
                Txt_SQL += "descEvento,"
                Txt_SQL += "xCorrecao,"
                Txt_SQL += "xJust,"
                Txt_SQL += "DataEvento,"
                Txt_SQL += "AmbienteSubmetido,"
                Txt_SQL += "DataHoraEnvio,"
                Txt_SQL += "VersaoAplicProcesamento,"
                Txt_SQL += "CodigoResposta,"
                Txt_SQL += "MensagemResposta,"
                Txt_SQL += "CNPJCPFDest,"
                Txt_SQL += "EmailDest,"
                Txt_SQL += "DataHoraRecibo,"
                Txt_SQL += "ProtocoloSefaz,"
                Txt_SQL += "EventoXML"
                Txt_SQL += " from RFDCTEEVE (nolock)"
                ' In the undated shape the key is the only filter besides the inbox.
                Txt_SQL += " where ChaveAcessoCTE  = " & Funcoes.aspas(Me.ChaveAcessoCTE)
                Txt_SQL += " and CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
                Txt_SQL += " order by DataHoraEnvio"
            End If

            cmd.CommandText = Txt_SQL
            oDs = New System.Data.DataSet
            oDa = New System.Data.OleDb.OleDbDataAdapter
            oDa.SelectCommand = cmd
            ' Fill runs the query on cmd and copies the rows into oDs, so the grid stays populated
            ' after the Finally closes DB.
            oDa.Fill(oDs, "Tabela")

            ' DataMember must match the "Tabela" name given to Fill, or the grid shows nothing.
            DataGridView1.DataSource = oDs
            DataGridView1.DataMember = "Tabela"
        Catch exOleDb As OleDbException
            ' Callers get only a plain Exception; the OleDbException type is lost and only its
            ' message survives behind the prefix.
            Throw New System.Exception("Aviso do Banco de Dados: " & exOleDb.Message)
        Catch ex As Exception
            Throw New System.Exception("Mensagem do Processamento: " & ex.Message)

        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Deletes the single event identified by the ChaveAcessoCTE, tpEvento and nSeqEvento fields
    ''' within the current inbox. nSeqEvento goes through Val, so "2" becomes 2, "" becomes 0 and
    ''' "3x" becomes 3. No error is raised when no row matches.
    ''' </summary>
    Public Sub Excluir()
        Dim Txt_SQL As String = ""
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            Txt_SQL = "delete from RFDCTEEVE"
            Txt_SQL += " where ChaveAcessoCTE  = " & Funcoes.aspas(ChaveAcessoCTE)
            Txt_SQL += " and tpEvento     = " & Funcoes.aspas(tpEvento)
            Txt_SQL += " and nSeqEvento     = " & Val(nSeqEvento)
            Txt_SQL += " and CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
            cmd.CommandText = Txt_SQL
            cmd.ExecuteNonQuery()
        Catch exOleDb As OleDbException
            Throw New System.Exception("Aviso do Banco de Dados: " & exOleDb.Message)
        Catch ex As Exception
            Throw New System.Exception("Mensagem do Processamento: " & ex.Message)

        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Counts the events of ChaveAcessoCTE and tpEvento that are in the given status, across all
    ''' sequence numbers, and returns the count as text, e.g. "2". The untyped parameter is an
    ''' Object and goes straight to aspas. If the reader yields no row the result stays "", so a
    ''' caller comparing against "0" should also accept "".
    ''' </summary>
    Public Function VerificaQtdeEventosNoStatus(ByVal StatusCodigoResposta) As String
        Dim oDr As OleDbDataReader
        Dim xStatusCodigoResposta As String = ""
        Dim Txt_SQL As String = ""
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            Txt_SQL = "select count(*) AS QTDE "
            Txt_SQL += " from RFDCTEEVE (nolock)"
            Txt_SQL += " where ChaveAcessoCTE  = " & Funcoes.aspas(ChaveAcessoCTE)
            Txt_SQL += " and tpEvento     = " & Funcoes.aspas(tpEvento)
            Txt_SQL += " and CodigoResposta = " & Funcoes.aspas(StatusCodigoResposta)
            Txt_SQL += " and CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
            cmd.CommandText = Txt_SQL
            oDr = cmd.ExecuteReader
            If oDr.Read Then
                xStatusCodigoResposta = oDr("QTDE").ToString.Trim
            End If
            oDr.Close()
        Catch exOleDb As OleDbException
            Throw New System.Exception("Aviso do Banco de Dados: " & exOleDb.Message)
        Catch ex As Exception
            Throw New System.Exception("Mensagem do Processamento: " & ex.Message)

        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
        Return xStatusCodigoResposta
    End Function
    ''' <summary>
    ''' Sets CodigoResposta on one event, matched by key, type, Val of nSeqEvento and inbox. Only
    ''' the value "001" also nulls DataHoraEnvio and DataHoraRecibo and empties the other reply
    ''' columns and EventoXML, putting the event back in an unsent state; any other value changes
    ''' the status alone.
    ''' </summary>
    Public Sub AlterarStatusEvento(ByVal NovoStatusCodigoResposta)
        Dim Txt_SQL As String = ""
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            Txt_SQL = "update RFDCTEEVE set "
            Txt_SQL += " CodigoResposta = " & Funcoes.aspas(NovoStatusCodigoResposta)
            If NovoStatusCodigoResposta = "001" Then
                Txt_SQL += ", DataHoraEnvio = NULL"
                Txt_SQL += ", VersaoAplicProcesamento = ''"
                Txt_SQL += ", MensagemResposta = ''"
                Txt_SQL += ", CNPJCPFDest = ''"
                Txt_SQL += ", EmailDest = ''"
                Txt_SQL += ", DataHoraRecibo = NULL"
                Txt_SQL += ", ProtocoloSefaz = ''"
                Txt_SQL += ", EventoXML = ''"
            End If
            Txt_SQL += " where ChaveAcessoCTE  = " & Funcoes.aspas(ChaveAcessoCTE)
            Txt_SQL += " and tpEvento     = " & Funcoes.aspas(tpEvento)
            Txt_SQL += " and nSeqEvento     = " & Val(nSeqEvento)
            Txt_SQL += " and CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
            cmd.CommandText = Txt_SQL
            cmd.ExecuteNonQuery()
        Catch exOleDb As OleDbException
            Throw New System.Exception("Aviso do Banco de Dados: " & exOleDb.Message)
        Catch ex As Exception
            Throw New System.Exception("Mensagem do Processamento: " & ex.Message)

        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Splits a "type - description" text at its hyphen: for example, " 123 - Texto " gives
    ''' tpEvento "123" and descEvento "Texto". Both outputs are cleared first, so text without
    ''' exactly one hyphen, such as "A-B-C" or "ABC", leaves both empty.
    ''' </summary>
    Public Sub ComporCodificacaoEvento(ByVal Evento As String,
                                       ByRef tpEvento As String,
                                       ByRef descEvento As String)
        Dim xEvento() As String
        tpEvento = ""
        descEvento = ""
        xEvento = Evento.Trim.Split("-")
        If xEvento.Length = 2 Then
            tpEvento = RTrim(LTrim(xEvento(0)))
            descEvento = RTrim(LTrim(xEvento(1)))
        End If
    End Sub
    ''' <summary>
    ''' Current-record fields. ChaveAcessoCTE, tpEvento and nSeqEvento select the row for the
    ''' single-event methods, with nSeqEvento kept as text and converted by Val inside the SQL; most
    ''' of the others are filled by SelectRegistro or ExecutaWebServicesTransmitirEvento.
    ''' </summary>
    Public ChaveAcessoCTE As String = ""
    Public tpEvento As String = ""
    Public nSeqEvento As String = ""
    Public CNPJCPFAutorEvento As String = ""
    Public verEvento As String = ""
    Public descEvento As String = ""
    Public xCorrecao As String = ""
    Public xJust As String = ""
    Public DataEvento As String = ""
    Public AmbienteSubmetido As String = ""
    Public DataHoraEnvio As String = ""
    Public VersaoAplicProcesamento As String = ""
    Public CodigoResposta As String = ""
    Public MensagemResposta As String = ""
    Public CNPJCPFDest As String = ""
    Public EmailDest As String = ""
    Public DataHoraRecibo As String = ""
    Public ProtocoloSefaz As String = ""
    Public EventoXML As String = ""
    ''' <summary>
    ''' Results of the last GravarEventosGeralCTE call, which resets all four at its start;
    ''' NovaConsultarEventosXML reads the two cancellation flags right after calling it.
    ''' </summary>
    Public HouveGravacaoRespostaEventoDeCancelamento As Boolean = False
    Public HouveRespostaEventoDeCancelamento As Boolean = False
    Public HouveRespostaEventoDeManfifestacaoConfirmacao As Boolean = False
    Public HouveRespostaEventoDeManfifestacaoCiencia As Boolean = False
    ''' <summary>
    ''' Loads the event selected by ChaveAcessoCTE, tpEvento and Val(nSeqEvento) into the public
    ''' fields, together with its document from RFDCTE, joined on key and inbox. A missing row, like
    ''' any other error, is shown in a message box instead of being thrown. In that case Exit
    ''' Function leaves the Boolean default, so the function returns False; True means the fields
    ''' were loaded.
    ''' </summary>
    Public Function SelectRegistro() As Boolean
        Dim Txt_SQL As String = ""
        Dim oDr As OleDbDataReader = Nothing
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            Txt_SQL = "select e.*, "
            Txt_SQL += "n.Serie AS SerieNF,"
            Txt_SQL += "n.NumeroCTE AS NumeroDaNFE,"
            Txt_SQL += "n.DataEmissao,"
            Txt_SQL += "n.RazaoSocialExpedidor as RazaoSocial,"
            Txt_SQL += "n.EnderecoExpedidor as Endereco,"
            Txt_SQL += "n.NroExpedidor as Nro,"
            Txt_SQL += "n.ComplementoExpedidor as Complemento,"
            Txt_SQL += "n.BairroExpedidor as Bairro,"
            Txt_SQL += "n.CidadeExpedidor as Cidade,"
            Txt_SQL += "n.UFExpedidor as UF,"
            Txt_SQL += "n.CEPExpedidor as CEP,"
            Txt_SQL += "n.PaisExpedidor as Pais,"
            ' IE and Telefone are literal empty columns, so the reads of those names below find a
            ' column.
            Txt_SQL += "IE = '',"
            Txt_SQL += "Telefone = ''"
            Txt_SQL += " from RFDCTEEVE e (nolock), RFDCTE n (nolock)"
            Txt_SQL += " where e.ChaveAcessoCTE  = " & Funcoes.aspas(ChaveAcessoCTE)
            Txt_SQL += " and e.tpEvento        = " & Funcoes.aspas(tpEvento)
            Txt_SQL += " and e.nSeqEvento      = " & Val(nSeqEvento)
            Txt_SQL += " and e.ChaveAcessoCTE  = n.ChaveAcessoCTE"
            Txt_SQL += " and n.CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
            Txt_SQL += " and n.CaixaEntrada = e.CaixaEntrada"
            cmd.CommandText = Txt_SQL
            oDr = cmd.ExecuteReader
            ' Throwing here sends the not-found case through the general Catch, so the user sees
            ' this text and the result is False.
            If Not oDr.Read Then
                Throw New System.Exception("Registro Não Mais Localizado Na Base de Dados")
            End If
            Me.verEvento = oDr.Item("verEvento").ToString.Trim
            Me.descEvento = oDr.Item("descEvento").ToString.Trim
            Me.xCorrecao = oDr.Item("xCorrecao").ToString.Trim
            Me.xJust = oDr.Item("xJust").ToString.Trim
            Me.DataEvento = oDr.Item("DataEvento").ToString.Trim
            Me.AmbienteSubmetido = oDr.Item("AmbienteSubmetido").ToString.Trim
            ' When DataHoraEnvio is NULL the field keeps whatever it held before, which can be a
            ' value from an earlier load on the same instance.
            If Not IsDBNull(oDr("DataHoraEnvio")) Then
                Me.DataHoraEnvio = Format(oDr("DataHoraEnvio"), "dd/MM/yyyy HH:mm:ss")
            End If
            Me.VersaoAplicProcesamento = oDr.Item("VersaoAplicProcesamento").ToString.Trim
            Me.CodigoResposta = oDr.Item("CodigoResposta").ToString.Trim
            Me.MensagemResposta = oDr.Item("MensagemResposta").ToString.Trim
            Me.CNPJCPFDest = oDr.Item("CNPJCPFDest").ToString.Trim
            Me.EmailDest = oDr.Item("EmailDest").ToString.Trim
            ' Assigned twice: a NULL gives "" through DBNull.ToString, and a non-NULL value is
            ' then replaced by its dd/MM/yyyy HH:mm:ss form.
            Me.DataHoraRecibo = oDr.Item("DataHoraRecibo").ToString.Trim
            If Not IsDBNull(oDr("DataHoraRecibo")) Then
                Me.DataHoraRecibo = Format(oDr("DataHoraRecibo"), "dd/MM/yyyy HH:mm:ss")
            End If
            Me.ProtocoloSefaz = oDr.Item("ProtocoloSefaz").ToString.Trim
            Me.EventoXML = oDr.Item("EventoXML").ToString.Trim
            Me.Serie = oDr.Item("SerieNF").ToString.Trim
            Me.NumeroCTE = oDr.Item("NumeroDaNFE").ToString.Trim
            Me.DataEmissao = Format(oDr("DataEmissao"), "dd/MM/yyyy HH:mm:ss")
            Me.RazaoSocial = oDr.Item("RazaoSocial").ToString.Trim
            Me.Endereco = oDr.Item("Endereco").ToString.Trim
            Me.Nro = oDr.Item("Nro").ToString.Trim
            Me.Complemento = oDr.Item("Complemento").ToString.Trim
            Me.Bairro = oDr.Item("Bairro").ToString.Trim
            Me.Cidade = oDr.Item("Cidade").ToString.Trim
            Me.UF = oDr.Item("UF").ToString.Trim
            Me.CEP = oDr.Item("CEP").ToString.Trim
            Me.Pais = oDr.Item("Pais").ToString.Trim
            Me.IE = oDr.Item("IE").ToString.Trim
            Me.Telefone = oDr.Item("Telefone").ToString.Trim
            oDr.Close()
            ' Early close; the Finally checks the state again, so its second close is skipped.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        Catch exOleDb As OleDbException
            MsgBox("Aviso do Banco de Dados: " & exOleDb.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Finally
            ' The reader is also closed here because the Catch paths leave it open when a column
            ' read fails.
            If Not oDr Is Nothing AndAlso Not oDr.IsClosed Then
                oDr.Close()
            End If
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
        Return True
    End Function
    Public Serie As String = ""
    Public NumeroCTE As String = ""
    Public RazaoSocial As String = ""
    Public Endereco As String = ""
    Public Complemento As String = ""
    Public Nro As String = ""
    Public Bairro As String = ""
    Public Cidade As String = ""
    Public UF As String = ""
    Public CEP As String = ""
    Public Pais As String = ""
    Public IE As String = ""
    Public Telefone As String = ""
    Public DataEmissao As String = ""
    ''' <summary>
    ''' Inserts the TabEventos rows not yet in RFDCTEEVE and records which event types were seen.
    ''' Rows whose tpEvento is not one of the eleven listed codes are deleted from TabEventos
    ''' itself, so the caller's table shrinks. The cmd parameter, not the field, runs every
    ''' statement; it must already be on an open connection, because this method neither opens nor
    ''' closes one.
    ''' </summary>
    Public Sub GravarEventosGeralCTE(ByRef cmd As OleDbCommand,
                                     ByRef TabEventos As DataTable)
        Dim Txt_SQL As String = ""
        Dim oDr As OleDbDataReader
        HouveGravacaoRespostaEventoDeCancelamento = False
        HouveRespostaEventoDeCancelamento = False
        HouveRespostaEventoDeManfifestacaoConfirmacao = False
        HouveRespostaEventoDeManfifestacaoCiencia = False
' Restart point. Delete only marks a row as Deleted, and reading its columns would then throw, so
' after each delete the loop starts over and AcceptChanges removes the row for good. Example: with
' rows 110111, 123456, 210200, the first pass handles row 0, deletes row 1 and jumps back. The
' second pass sees 110111, 210200, finds row 0 already stored and goes on to 210200. Rows already
' stored are checked again but never inserted twice.
INICIO:
        TabEventos.AcceptChanges()
        For i As Integer = 0 To TabEventos.Rows.Count - 1
            If TabEventos.Rows(i)("tpEvento").ToString.Trim <> "110110" And
               TabEventos.Rows(i)("tpEvento").ToString.Trim <> "110111" And
               TabEventos.Rows(i)("tpEvento").ToString.Trim <> "210200" And
               TabEventos.Rows(i)("tpEvento").ToString.Trim <> "210210" And
               TabEventos.Rows(i)("tpEvento").ToString.Trim <> "210220" And
               TabEventos.Rows(i)("tpEvento").ToString.Trim <> "210240" And
               TabEventos.Rows(i)("tpEvento").ToString.Trim <> "610110" And
               TabEventos.Rows(i)("tpEvento").ToString.Trim <> "999200" And
               TabEventos.Rows(i)("tpEvento").ToString.Trim <> "999210" And
               TabEventos.Rows(i)("tpEvento").ToString.Trim <> "999220" And
               TabEventos.Rows(i)("tpEvento").ToString.Trim <> "999240" Then

                TabEventos.Rows(i).Delete()
                GoTo INICIO

            End If
            Dim Existe As Boolean = False
            ' Existence is checked by inbox, key (column ChaveAcessoDOC in the source table),
            ' tpEvento and Val(nSeqEvento), so a second TabEventos row with the same values is
            ' skipped once the first one is inserted.
            Txt_SQL = "select 1 from RFDCTEEVE with (nolock)"
            Txt_SQL += " where CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
            Txt_SQL += " and   ChaveAcessoCTE  = " & Funcoes.aspas(TabEventos.Rows(i)("ChaveAcessoDOC").ToString.Trim)
            Txt_SQL += " and   tpEvento = " & Funcoes.aspas(TabEventos.Rows(i)("tpEvento").ToString.Trim)
            Txt_SQL += " and   nSeqEvento = " & Val(TabEventos.Rows(i)("nSeqEvento").ToString.Trim)
            cmd.CommandText = Txt_SQL
            oDr = cmd.ExecuteReader
            Existe = oDr.Read()
            oDr.Close()
            If Not Existe Then

                Txt_SQL = "insert into RFDCTEEVE ("
                Txt_SQL += "CaixaEntrada,"
                Txt_SQL += "ChaveAcessoCTE,"
                Txt_SQL += "tpEvento,"
                Txt_SQL += "nSeqEvento,"
                Txt_SQL += "verEvento,"
                Txt_SQL += "CNPJCPFAutorEvento,"
                Txt_SQL += "descEvento,"
                Txt_SQL += "xCorrecao,"
                Txt_SQL += "xJust,"
                Txt_SQL += "DataEvento,"
                Txt_SQL += "AmbienteSubmetido,"
                Txt_SQL += "CodigoResposta,"
                Txt_SQL += "DataHoraEnvio,"
                Txt_SQL += "VersaoAplicProcesamento,"
                Txt_SQL += "MensagemResposta,"
                Txt_SQL += "CNPJCPFDest,"
                Txt_SQL += "EmailDest,"
                Txt_SQL += "DataHoraRecibo,"
                Txt_SQL += "ProtocoloSefaz,"
                Txt_SQL += "EventoXML"
                Txt_SQL += ") values ("

                Txt_SQL += Funcoes.aspas(MySettingsCaixaEntradaCorrente) & ","
                Txt_SQL += Funcoes.aspas(TabEventos.Rows(i)("ChaveAcessoDOC").ToString.Trim) & ","
                Txt_SQL += Funcoes.aspas(TabEventos.Rows(i)("tpEvento").ToString.Trim) & ","
                Txt_SQL += Val(TabEventos.Rows(i)("nSeqEvento").ToString.Trim) & ","
                Txt_SQL += Funcoes.aspas(TabEventos.Rows(i)("verEvento").ToString.Trim) & ","

                Txt_SQL += Funcoes.aspas(TabEventos.Rows(i)("CNPJCPFAutorEvento").ToString.Trim) & ","
                ' Only descEvento is cut, to its first 80 characters; the other texts are stored
                ' whole.
                Txt_SQL += Funcoes.aspas(Mid(TabEventos.Rows(i)("descEvento").ToString.Trim, 1, 80)) & ","
                Txt_SQL += Funcoes.aspas(TabEventos.Rows(i)("xCorrecao").ToString.Trim) & ","
                Txt_SQL += Funcoes.aspas(TabEventos.Rows(i)("xJust").ToString.Trim) & ","
                ' DataEvento goes through SQLDate as DATE, while DataHoraEnvio and DataHoraRecibo
                ' below go as DATETIME.
                Txt_SQL += Funcoes.SQLDate(TabEventos.Rows(i)("DataEvento").ToString.Trim, "S", "DATE") & ","

                Txt_SQL += Funcoes.aspas(TabEventos.Rows(i)("AmbienteSubmetido").ToString.Trim) & ","
                Txt_SQL += Funcoes.aspas(TabEventos.Rows(i)("CodigoResposta").ToString.Trim) & ","
                Txt_SQL += Funcoes.SQLDate(TabEventos.Rows(i)("DataHoraEnvio").ToString.Trim, "S", "DATETIME") & ","

                Txt_SQL += Funcoes.aspas(TabEventos.Rows(i)("VersaoAplicProcesamento").ToString.Trim) & ","
                Txt_SQL += Funcoes.aspas(TabEventos.Rows(i)("MensagemResposta").ToString.Trim) & ","
                Txt_SQL += Funcoes.aspas(TabEventos.Rows(i)("CNPJCPFDest").ToString.Trim) & ","
                Txt_SQL += Funcoes.aspas(TabEventos.Rows(i)("EmailDest").ToString.Trim) & ","
                Txt_SQL += Funcoes.SQLDate(TabEventos.Rows(i)("DataHoraRecibo").ToString.Trim, "S", "DATETIME") & ","

                Txt_SQL += Funcoes.aspas(TabEventos.Rows(i)("ProtocoloSefaz").ToString.Trim) & ","
                Txt_SQL += Funcoes.aspas(TabEventos.Rows(i)("EventoXML").ToString.Trim) & ")"

                cmd.CommandText = Txt_SQL
                cmd.ExecuteNonQuery()

                ' Set only when this call actually inserted the 110111 row.
                ' HouveRespostaEventoDeCancelamento below is also set for a 110111 row that
                ' already existed, and NovaConsultarEventosXML needs both flags before it runs its
                ' final step.
                If TabEventos.Rows(i)("tpEvento").ToString.Trim = "110111" Then
                    HouveGravacaoRespostaEventoDeCancelamento = True
                End If

            End If

            If TabEventos.Rows(i)("tpEvento").ToString.Trim = "110111" Then
                HouveRespostaEventoDeCancelamento = True
            End If
            If TabEventos.Rows(i)("tpEvento").ToString.Trim = "210200" Then
                HouveRespostaEventoDeManfifestacaoConfirmacao = True
            End If
            If TabEventos.Rows(i)("tpEvento").ToString.Trim = "210210" Then
                HouveRespostaEventoDeManfifestacaoCiencia = True
            End If
        Next

    End Sub
    ''' <summary>
    ''' Fetches and stores the events of one access key, then updates the document's status. WServ
    ''' is configured with the key's state and Ambiente "1", and the service is queried only if
    ''' WServ.TabelaEventos is empty; GravarEventosGeralCTE then saves the events. Depending on the
    ''' given CodigoResposta, the service's reply code and whether a 110111 event is present, the
    ''' RFDCTE row is marked 'E' or 'C'. With TSPED "S", a stored procedure then runs on the
    ''' MySettingsConnectionStringMYGASGER connection. Every failure is rethrown with the prefix
    ''' "Processo Interrompido com Erro - ".
    ''' </summary>
    Public Function NovaConsultarEventosXML(ByRef oCertificadoPublico As System.Security.Cryptography.X509Certificates.X509Certificate2,
                                            ByVal OpcaoCertificadoPublico As String,
                                            ByVal TSPED As String,
                                            ByVal MySettingsConnectionStringMYGASGER As String,
                                            ByVal MySettingsIDCentralizador As String,
                                            ByVal CNPJCPFEmitente As String,
                                            ByVal _Serie As String,
                                            ByVal _NumeroCTE As String,
                                            ByVal _ChaveAcessoCTE As String,
                                            ByVal _DataEmissao As String,
                                            ByVal CodigoResposta As String,
                                            ByVal MySettingsPathNFeWSDL As String,
                                            ByVal MySettingsCertificadoSerial As String,
                                            ByVal MySettingsPathNFeXML As String) As Integer
        Dim DBGer As New System.Data.OleDb.OleDbConnection
        Dim cmdGer As New System.Data.OleDb.OleDbCommand
        DBGer.ConnectionString = MySettingsConnectionStringMYGASGER
        cmdGer.Connection = DBGer
        Dim oDr As System.Data.OleDb.OleDbDataReader
        Dim Txt_SQL As String = ""
        ' The first two characters of the access key feed CodigoUFCodigo, whose result becomes
        ' WServ.UF; a key shorter than two characters throws here, before the Try.
        Dim CodigoUF As String = Funcoes.CodigoUFCodigo(_ChaveAcessoCTE.Substring(0, 2))
        WServ.Ambiente = "1"
        WServ.UF = CodigoUF
        WServ.CertificadoSerial = MySettingsCertificadoSerial
        WServ.ChaveAcessoNFE = _ChaveAcessoCTE
        WServ.IE = ""
        Dim VersaoDados As String = "2.01"
        WServ.VersaoDados = VersaoDados
        ' The request and reply file names are fixed, so each call overwrites the files of the
        ' previous one in MySettingsPathNFeXML.
        WServ.NomeDadosXML = MySettingsPathNFeXML & "\ConsultaNFe-ped.XML"
        WServ.NomeRespostaXML = MySettingsPathNFeXML & "\ConsultaNFe-rec.XML"
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            If DBGer.State = ConnectionState.Closed Then
                DBGer.Open()
            End If
            'Chamar o Webservices para Consultar os Eventos de Cancelamento
            WServ.CodigoResposta = ""
            ' Preloaded rows skip the web call entirely; WServ.CodigoResposta then stays at the ""
            ' set just above, so only a 110111 event can trigger the status update below.
            If WServ.TabelaEventos.Rows.Count = 0 Then
                WServ.ExecutaWebServicesConsultaCTE(MySettingsIDCentralizador, MySettingsCaixaEntradaCorrente, _ChaveAcessoCTE, OpcaoCertificadoPublico, MySettingsPathNFeXML)
                ' "-01" is the only reply code treated as a failure here; with any other code, an
                ' empty TabelaEventos just ends the method with a result of 0.
                If WServ.CodigoResposta.Trim = "-01" Then
                    Throw New System.Exception("Erro - Retorno da Verificação na SEFAZ da chave: " & _ChaveAcessoCTE.Trim & " - " & WServ.CodigoResposta.Trim & " - " & WServ.MensagemResposta)
                End If
            End If

            ' Passing the shared field cmd works because DB was opened above;
            ' GravarEventosGeralCTE also resets and sets the flags tested next.
            If WServ.TabelaEventos.Rows.Count > 0 Then
                'Gravar os Eventos
                GravarEventosGeralCTE(cmd, WServ.TabelaEventos)

                ' Both gates must pass. Example: CodigoResposta "100" with reply "101" and no
                ' 110111 row gives 'C'. Any call whose events include 110111 passes both gates
                ' whatever the codes are, and gives 'E'.
                If CodigoResposta = "100" Or CodigoResposta = "W" Or CodigoResposta = "C" Or HouveRespostaEventoDeCancelamento Then
                    If WServ.CodigoResposta.Trim = "101" Or WServ.CodigoResposta.Trim = "151" Or WServ.CodigoResposta.Trim = "155" Or HouveRespostaEventoDeCancelamento Then

                        'Marcar O Status da Nota Como Cancelado
                        objTran = DB.BeginTransaction()
                        ' The transaction covers only this one update and is committed right after
                        ' it, so a later failure in the stored-procedure step does not undo the
                        ' status change.
                        cmd.Transaction = objTran
                        Txt_SQL = "update RFDCTE set "
                        If HouveRespostaEventoDeCancelamento Then
                            Txt_SQL += "CodigoResposta = 'E'"
                        Else
                            Txt_SQL += "CodigoResposta = 'C'"
                        End If
                        Txt_SQL += " where CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
                        Txt_SQL += " and CNPJCPFEmitente = " & Funcoes.aspas(CNPJCPFEmitente)
                        Txt_SQL += " and Serie = " & Funcoes.aspas(_Serie)
                        ' Numero is matched through Val, and inbox, emitter, series, number and
                        ' key must all agree for a row to change.
                        Txt_SQL += " and Numero = " & Val(_NumeroCTE)
                        Txt_SQL += " and ChaveAcessoCTE = " & Funcoes.aspas(_ChaveAcessoCTE)
                        cmd.CommandText = Txt_SQL
                        cmd.ExecuteNonQuery()
                        objTran.Commit()

                        'Atualizar o Cancelamento do Monitor Fiscal no Sped
                        If CodigoResposta.Trim.Length <> 0 And _Serie.Trim.Length <> 0 And Val(_NumeroCTE) <> 0 Then

                            ' The procedure runs only when the 110111 row was inserted by this
                            ' call, so querying the same key again does not call it a second time.
                            If TSPED = "S" And HouveRespostaEventoDeCancelamento = True And HouveGravacaoRespostaEventoDeCancelamento = True Then
                                Dim IND_OPER As String = ""
                                ' Read through cmd on DB; the IND_OPER value picks the @Funcao
                                ' argument, and a missing or blank value skips the procedure.
                                Txt_SQL = "select IND_OPER from Buffer_C100 with (NOLOCK)"
                                Txt_SQL += " where CHV_NFE = " & Funcoes.aspas(_ChaveAcessoCTE)
                                Txt_SQL += " and CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
                                cmd.CommandText = Txt_SQL
                                oDr = cmd.ExecuteReader
                                If oDr.Read Then
                                    IND_OPER = oDr("IND_OPER").ToString.Trim
                                End If
                                oDr.Close()
                                If IND_OPER.Trim.Length <> 0 Then
                                    If DBGer.State = ConnectionState.Closed Then
                                        DBGer.Open()
                                    End If
                                    Txt_SQL = "EXEC PrTORROREXTurboSpedTicket "
                                    ' IND_OPER "0" sends @Funcao 'C'; any other non-blank value
                                    ' sends 'A'.
                                    If IND_OPER = "0" Then
                                        Txt_SQL += " @Funcao = 'C',"
                                    Else
                                        Txt_SQL += " @Funcao = 'A',"
                                    End If

                                    Txt_SQL += " @IND_OPER = " & Funcoes.aspas(IND_OPER) & ","
                                    Txt_SQL += " @TipoArquivo = " & Funcoes.aspas("CTE") & ","
                                    ' @COD_MOD is characters 21 and 22 of the access key, since
                                    ' Mid is 1-based.
                                    Txt_SQL += " @COD_MOD = " & Funcoes.aspas(Mid(_ChaveAcessoCTE, 21, 2)) & ","
                                    Txt_SQL += " @Centralizador = " & Funcoes.aspas(MySettingsIDCentralizador) & ","
                                    Txt_SQL += " @CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente) & ","
                                    ' _DataEmissao must parse with CDate under the current
                                    ' culture; if it does not, the outer Catch reports the error
                                    ' after the RFDCTE update has already been committed.
                                    Txt_SQL += " @DataMovimento = " & Funcoes.aspas(Format(CDate(_DataEmissao), "yyyy/MM/dd")) & ","
                                    Txt_SQL += " @NroFabricacao = " & "NULL" & ","
                                    Txt_SQL += " @SeqRecepcao = " & "NULL" & ","
                                    Txt_SQL += " @CNPJCPFEmitente = " & Funcoes.aspas(CNPJCPFEmitente) & ","
                                    Txt_SQL += " @Serie = " & Funcoes.aspas(_Serie.Trim) & ","
                                    Txt_SQL += " @Numero = " & Funcoes.aspas(_NumeroCTE) & ","
                                    Txt_SQL += " @ChaveAcessoDOC = " & Funcoes.aspas(_ChaveAcessoCTE)
                                    cmdGer.CommandText = Txt_SQL
                                    cmdGer.ExecuteNonQuery()

                                End If
                            End If
                        End If


                    End If
                End If


            End If

        Catch ex As Exception
            ' A rollback is attempted only while DB is open and the transaction still has a
            ' connection, that is, between BeginTransaction and Commit.
            If DB.State = ConnectionState.Open Then
                If Not objTran Is Nothing AndAlso Not objTran.Connection Is Nothing Then
                    objTran.Rollback()
                End If
            End If
            Throw New System.Exception("Processo Interrompido com Erro - " & ex.Message.Trim)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
            If DBGer.State = ConnectionState.Open Then
                DBGer.Close()
            End If
        End Try

        ' Reached only on success. The count reflects TabelaEventos after GravarEventosGeralCTE
        ' removed the unlisted types, so 0 means no event with one of the eleven codes remained.
        NovaConsultarEventosXML = WServ.TabelaEventos.Rows.Count
    End Function

    ''' <summary>
    ''' Writes an event reply into the RFDNFE row with the given key, Val(SeqRecepcao) and inbox.
    ''' Motivo gets the first 30 characters of TextoEvento, CodMsgSefaz is set to "101", MsgSefaz
    ''' and ReciboSefaz are emptied, and the other reply columns come from the parameters. It
    ''' returns True once the update runs, even if no row matched; errors are rethrown rather than
    ''' returned as False.
    ''' </summary>
    Public Function EnviarXMLParaCancelamentoNaoAtualizadoNaTransmissaoEvento(ByVal TextoEvento As String,
                                                                              ByVal vVersaoAplicProcesamento As String,
                                                                              ByVal vCodigoResposta As String,
                                                                              ByVal vMensagemResposta As String,
                                                                              ByVal vDataHoraRegistroEvento As String,
                                                                              ByVal vProtocoloSefaz As String,
                                                                              ByVal SeqRecepcao As String,
                                                                              ByVal _Serie As String,
                                                                              ByVal _Numero As String,
                                                                              ByVal _ChaveAcessoCTE As String) As Boolean
        EnviarXMLParaCancelamentoNaoAtualizadoNaTransmissaoEvento = False
        Dim Txt_SQL As String = ""
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            Txt_SQL = "update RFDNFE set "
            Txt_SQL += " Motivo = " & Funcoes.aspas(Mid(TextoEvento, 1, 30)) & ","
            Txt_SQL += " VersaoAplicProcesamento = " & Funcoes.aspas(vVersaoAplicProcesamento) & ","
            Txt_SQL += " CodigoResposta          = " & Funcoes.aspas(vCodigoResposta) & ","
            Txt_SQL += " MensagemResposta        = " & Funcoes.aspas(vMensagemResposta) & ","

            Txt_SQL += " CodMsgSefaz        = " & Funcoes.aspas("101") & ","
            Txt_SQL += " MsgSefaz           = " & Funcoes.aspas("") & ","
            Txt_SQL += " ReciboSefaz        = " & Funcoes.aspas("") & ","

            ' vDataHoraRegistroEvento is trimmed before SQLDate and stored as DATETIME in
            ' DataHoraRecibo.
            Txt_SQL += " DataHoraRecibo     = " & Funcoes.SQLDate(vDataHoraRegistroEvento.Trim, "S", "DATETIME") & ","
            Txt_SQL += " ProtocoloSefaz     = " & Funcoes.aspas(vProtocoloSefaz) & ""
            Txt_SQL += " where ChaveAcessoCTE = " & Funcoes.aspas(_ChaveAcessoCTE)
            Txt_SQL += " and SeqRecepcao = " & Val(SeqRecepcao)
            Txt_SQL += " and CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
            cmd.CommandText = Txt_SQL
            cmd.ExecuteNonQuery()
            EnviarXMLParaCancelamentoNaoAtualizadoNaTransmissaoEvento = True
        Catch exOleDb As OleDbException
            Throw New System.Exception("Aviso do Banco de Dados: " & exOleDb.Message)
        Catch ex As Exception
            Throw New System.Exception("Mensagem do Processamento: " & ex.Message)

        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Returns fixed values through the ByRef parameters: tpAmb "1" and "1.00" for each of the
    ''' three versions; nothing passed in is read.
    ''' </summary>
    Public Sub DefineParametrosVersaoWebServiceManifestacao(ByRef tpAmb As String,
                                                            ByRef VersaoDados As String,
                                                            ByRef VersaoLayOut As String,
                                                            ByRef VersaoConfRecebtoEvento As String)
        tpAmb = "1"
        VersaoDados = "1.00"
        VersaoLayOut = "1.00"
        VersaoConfRecebtoEvento = "1.00"
    End Sub
    ''' <summary>
    ''' Sends one event for the ChaveAcessoCTE argument through the ServicosEnviarEvento proxy. It
    ''' then loads the first returned TabelaEventos row into the public fields and inserts that row
    ''' into RFDCTEEVE in its own transaction. Every failure, whether from the service, the reply
    ''' checks or the insert, is wrapped again by the outer Catch with its own prefix.
    ''' </summary>
    Public Sub ExecutaWebServicesTransmitirEvento(ByVal tpAmb As String,
                                                  ByVal Centralizador As String,
                                                  ByVal CaixaEntrada As String,
                                                  ByVal ChaveAcessoCTE As String,
                                                  ByVal tpEvento As String,
                                                  ByVal indDesacordoOper As String,
                                                  ByVal JustificativaEvento As String)
        Dim Servicos_Web As New RalvaNia.ServicosEnviarEvento.ServicosEnviarEvento
        Servicos_Web.Url = "https://app1.servicos.example/Servicos/ITWS/ServicosInternos/ServicosEnviarEvento.asmx"
        Try
            ' Reply fields are cleared first so a failed call leaves none of the previous event's
            ' values; the tpEvento and ChaveAcessoCTE fields are not cleared.
            nSeqEvento = ""
            verEvento = ""
            CNPJCPFAutorEvento = ""
            descEvento = ""
            xCorrecao = ""
            xJust = ""
            DataEvento = ""
            AmbienteSubmetido = ""
            CodigoResposta = ""
            DataHoraEnvio = ""
            VersaoAplicProcesamento = ""
            MensagemResposta = ""
            CNPJCPFDest = ""
            DataHoraRecibo = ""
            ProtocoloSefaz = ""
            EventoXML = ""

            Dim ResultadoWebServices As String = ""
            Dim DataSet As New System.Data.DataSet
            ' The code reads ResultadoWebServices and DataSet after the call; any non-blank
            ' ResultadoWebServices is taken as the error text.
            Servicos_Web.EnviarEventosCTE("a1b2c3d4e5f6g7",
                                          Centralizador,
                                          CaixaEntrada,
                                          tpAmb,
                                          ChaveAcessoCTE,
                                          tpEvento,
                                          indDesacordoOper,
                                          JustificativaEvento,
                                          ResultadoWebServices,
                                          DataSet)
            If ResultadoWebServices.Trim.Length <> 0 Then
                Throw New System.Exception(ResultadoWebServices)
            End If

            ' Three checks run in order: the table must exist, it must have a row, and row 0 must
            ' carry a ProtocoloSefaz. Only row 0 is ever used.
            If DataSet.Tables.Contains("TabelaEventos") = False Then
                Throw New System.Exception("Erro na Estrutura da TabelaProtocolo e TabelaEventos")
            End If

            If DataSet.Tables("TabelaEventos").Rows.Count = 0 Then
                Throw New System.Exception("Nenhum Registro Retornado na Estrutura da TabelaEventos")
            End If

            If DataSet.Tables("TabelaEventos").Rows(0)("ProtocoloSefaz").ToString.Trim.Length = 0 Then
                Throw New System.Exception("Protocolo Não Retornado pela SEFAZ." + vbCrLf + "Resposta SEFAZ: " + DataSet.Tables("TabelaEventos").Rows(0)("MensagemResposta").ToString.Trim)
            End If

            ' This assigns the tpEvento parameter, which shadows the field, so the insert uses the
            ' returned type while Me.tpEvento keeps its earlier value.
            tpEvento = DataSet.Tables("TabelaEventos").Rows(0)("tpEvento").ToString.Trim
            Me.nSeqEvento = DataSet.Tables("TabelaEventos").Rows(0)("nSeqEvento").ToString.Trim
            Me.verEvento = DataSet.Tables("TabelaEventos").Rows(0)("verEvento").ToString.Trim
            ' The author is set to the CaixaEntrada argument, while the inserted CaixaEntrada
            ' column takes MySettingsCaixaEntradaCorrente; the two can differ.
            Me.CNPJCPFAutorEvento = CaixaEntrada
            Me.descEvento = DataSet.Tables("TabelaEventos").Rows(0)("descEvento").ToString.Trim
            Me.xCorrecao = ""
            Me.xJust = DataSet.Tables("TabelaEventos").Rows(0)("xJust").ToString.Trim
            Me.DataEvento = DataSet.Tables("TabelaEventos").Rows(0)("DataEvento").ToString.Trim
            Me.AmbienteSubmetido = DataSet.Tables("TabelaEventos").Rows(0)("AmbienteSubmetido").ToString.Trim
            Me.CodigoResposta = DataSet.Tables("TabelaEventos").Rows(0)("CodigoResposta").ToString.Trim
            Me.DataHoraEnvio = DataSet.Tables("TabelaEventos").Rows(0)("DataHoraEnvio").ToString.Trim
            Me.VersaoAplicProcesamento = DataSet.Tables("TabelaEventos").Rows(0)("VersaoAplicProcesamento").ToString.Trim
            Me.MensagemResposta = DataSet.Tables("TabelaEventos").Rows(0)("MensagemResposta").ToString.Trim
            Me.CNPJCPFDest = DataSet.Tables("TabelaEventos").Rows(0)("CNPJCPFDest").ToString.Trim
            ' The reply column DataHoraRegistroEvento is stored in the DataHoraRecibo field.
            Me.DataHoraRecibo = DataSet.Tables("TabelaEventos").Rows(0)("DataHoraRegistroEvento").ToString.Trim
            Me.ProtocoloSefaz = DataSet.Tables("TabelaEventos").Rows(0)("ProtocoloSefaz").ToString.Trim
            Me.EventoXML = DataSet.Tables("TabelaEventos").Rows(0)("EventoXML").ToString.Trim

            Dim Txt_SQL As String = ""
            Try
                If DB.State = ConnectionState.Closed Then
                    DB.Open()
                End If
                ' The fields are already loaded when this transaction starts, so if the insert
                ' fails the caller still sees the reply values.
                objTran = DB.BeginTransaction()
                cmd.Transaction = objTran
                Txt_SQL = "insert into RFDCTEEVE ("
                Txt_SQL += "CaixaEntrada,"
                Txt_SQL += "ChaveAcessoCTE,"
                Txt_SQL += "tpEvento,"
                Txt_SQL += "nSeqEvento,"
                Txt_SQL += "verEvento,"
                Txt_SQL += "CNPJCPFAutorEvento,"
                Txt_SQL += "descEvento,"
                Txt_SQL += "xCorrecao,"
                Txt_SQL += "xJust,"
                Txt_SQL += "DataEvento,"
                Txt_SQL += "AmbienteSubmetido,"
                Txt_SQL += "CodigoResposta,"
                Txt_SQL += "DataHoraEnvio,"
                Txt_SQL += "VersaoAplicProcesamento,"
                Txt_SQL += "MensagemResposta,"
                Txt_SQL += "CNPJCPFDest,"
                Txt_SQL += "DataHoraRecibo,"
                Txt_SQL += "ProtocoloSefaz,"
                Txt_SQL += "EventoXML"
                Txt_SQL += ") values ("

                Txt_SQL += Funcoes.aspas(MySettingsCaixaEntradaCorrente) & ","
                ' ChaveAcessoCTE here is the parameter, not the field.
                Txt_SQL += Funcoes.aspas(ChaveAcessoCTE.Trim) & ","
                Txt_SQL += Funcoes.aspas(tpEvento.Trim) & ","
                Txt_SQL += Val(Me.nSeqEvento.Trim) & ","
                Txt_SQL += Funcoes.aspas(Me.verEvento) & ","

                Txt_SQL += Funcoes.aspas(Me.CNPJCPFAutorEvento) & ","
                Txt_SQL += Funcoes.aspas(Me.descEvento) & ","
                Txt_SQL += Funcoes.aspas(Me.xCorrecao) & ","
                Txt_SQL += Funcoes.aspas(Me.xJust) & ","
                Txt_SQL += Funcoes.SQLDate(Me.DataEvento, "S", "DATE") & ","

                Txt_SQL += Funcoes.aspas(Me.AmbienteSubmetido) & ","
                Txt_SQL += Funcoes.aspas(Me.CodigoResposta) & ","
                Txt_SQL += Funcoes.SQLDate(Me.DataHoraEnvio, "S", "DATETIME") & ","

                Txt_SQL += Funcoes.aspas(Me.VersaoAplicProcesamento) & ","
                Txt_SQL += Funcoes.aspas(Me.MensagemResposta) & ","
                Txt_SQL += Funcoes.aspas(Me.CNPJCPFDest) & ","

                ' DataHoraRecibo is parsed with CDate and written as yyyy/MM/dd HH:mm:ss text
                ' instead of through SQLDate. A blank or unparseable value throws and rolls back,
                ' and the message then carries both prefixes, the inner "Mensagem do
                ' Processamento: " inside the outer one.
                Txt_SQL += Funcoes.aspas(Format(CDate(Me.DataHoraRecibo), "yyyy/MM/dd HH:mm:ss")) & ","

                Txt_SQL += Funcoes.aspas(Me.ProtocoloSefaz) & ","
                Txt_SQL += Funcoes.aspas(Me.EventoXML) & ")"
                cmd.CommandText = Txt_SQL
                cmd.ExecuteNonQuery()

                objTran.Commit()
            Catch exOleDb As OleDbException
                If Not objTran Is Nothing AndAlso Not objTran.Connection Is Nothing Then
                    objTran.Rollback()
                End If
                Throw New System.Exception("Aviso do Banco de Dados: " & exOleDb.Message)
            Catch ex As Exception
                If Not objTran Is Nothing AndAlso Not objTran.Connection Is Nothing Then
                    objTran.Rollback()
                End If
                Throw New System.Exception("Mensagem do Processamento: " & ex.Message)
            Finally
                If DB.State = ConnectionState.Open Then
                    DB.Close()
                End If
            End Try
        Catch ex As Exception
            Throw New System.Exception("Problemas ao Acessar o WebServices da SEFAZ: " & ex.Message)
        Finally
            Servicos_Web = Nothing
        End Try
    End Sub
End Class

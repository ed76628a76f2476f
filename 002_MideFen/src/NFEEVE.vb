Imports System.Data
Imports System.Data.OleDb
Imports System.Text
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Pkcs
Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports System.Xml
Imports System.Xml.Serialization
Imports MideFen.TORROREXMonitorFuncoes
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

''' <summary>
''' Sends fiscal document events to the SEFAZ web services through the NFE object in WServ, stores
''' the replies in RFDNFEEVE, updates the manifestation state in RFDNFEConsultaDest, and loads event
''' grids and a Crystal report for one inbox. Every database method works through the shared
''' connection DB and command cmd. Each one opens DB when it is closed and closes it in Finally, so
''' no connection stays open between calls, but cmd keeps whatever text, transaction or timeout the
''' last method left on it. Public fields carry shared input and output: ChaveAcessoNFE, tpEvento,
''' nSeqEvento and CodigoResposta key several queries, and SelectRegistro fills the remaining fields
''' from the database. GravarEventosGeralNFE sets the Houve flags, and NovaConsultarEventosXML then
''' reads them inside its transaction.
''' </summary>
Public Class NFEEVE
	Dim Funcoes As New TORROREXMonitorFuncoes()
	Public DB As New OleDbConnection
	Private cmd As New OleDbCommand
	''' <summary>
	''' Assigned only by NovaConsultarEventosXML, which also sets it as cmd.Transaction; because cmd
	''' is shared, that assignment stays on the command after the method has committed or rolled
	''' back.
	''' </summary>
	Private objTran As OleDbTransaction
	Private DataSet As New DataSet
	Private dtAdapter As New OleDbDataAdapter
	''' <summary>
	''' Inbox identifier given to the constructor. It filters CaixaEntrada in almost every query
	''' here and is also written into CNPJCPFAutorEvento and CNPJCPFDest of the event rows that
	''' TransmitirEvento and TransmitirEvento2 insert.
	''' </summary>
	Dim MySettingsCaixaEntradaCorrente As String = ""
    ''' <summary>
    ''' Connection string handed to WServ.NFEExecutaWebServices in TransmitirEvento;
    ''' NovaConsultarEventosXML receives its own copy as a parameter for the second connection it
    ''' opens.
    ''' </summary>
    Dim ConnectionStringMYGASGER As String = ""
	''' <summary>
	''' Web-service client that holds request parameters, reply values such as CodigoResposta,
	''' MensagemResposta and ProtocoloSefaz, work-file names and the event table between calls. Its
	''' state persists for the life of this instance, so NovaConsultarEventosXML can reuse an event
	''' table WServ already holds.
	''' </summary>
	Public WServ As New NFE

	''' <summary>
	''' ChaveAcessoNFE, tpEvento and nSeqEvento must be set before SelectRegistro or
	''' AlterarStatusEvento, which use them to find the row. CodigoResposta filters
	''' PopulaGridEventos in date mode and is overwritten by both transmit methods with the
	''' normalised reply code.
	''' </summary>
	Public ChaveAcessoNFE As String = ""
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
	''' Set by GravarEventosGeralNFE only when a row of the matching type was newly inserted;
	''' NovaConsultarEventosXML uses them to decide whether the SPED history procedure must run.
	''' </summary>
	Public HouveGravacaoRespostaEventoDeCancelamento As Boolean = False
	Public HouveGravacaoRespostaEventoDeNaoRealizada As Boolean = False
	Public HouveGravacaoRespostaEventoDeDesconhecimento As Boolean = False

	''' <summary>
	''' Set by GravarEventosGeralNFE whenever the incoming table holds the matching type, whether it
	''' was inserted or already stored; the cancellation flag drives the note and RFDNFE updates in
	''' NovaConsultarEventosXML.
	''' </summary>
	Public HouveRespostaEventoDeCancelamento As Boolean = False
	Public HouveRespostaEventoDeManifestacaoConfirmacao As Boolean = False
	Public HouveRespostaEventoDeManifestacaoCiencia As Boolean = False
	Public HouveRespostaEventoDeManifestacaoNaoRealizada As Boolean = False
	Public HouveRespostaEventoDeManifestacaoDesconhecimento As Boolean = False

	''' <summary>
	''' Send time of the last row of each kind seen by GravarEventosGeralNFE, as yyyy/MM/dd HH:mm:ss
	''' text. A later row of the same kind overwrites an earlier one, and these values are not reset
	''' when the method starts.
	''' </summary>
	Public DataHoraEnvioEventoDeCancelamento As String = ""
	Public DataHoraEnvioEventoDeManifestacaoConfirmacao As String = ""
	Public DataHoraEnvioEventoDeManifestacaoCiencia As String = ""
	Public DataHoraEnvioEventoDeManifestacaoNaoRealizada As String = ""
	Public DataHoraEnvioEventoDeManifestacaoDesconhecimento As String = ""

	''' <summary>
	''' Note header fields filled by SelectRegistro from TORROREXNota1. DataEmissao is also read by
	''' NovaConsultarEventosXML, where a non-empty value takes precedence over the date read from
	''' the database.
	''' </summary>
	Public Serie As String = ""
	Public NumeroNFE As String = ""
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

    Public ArquivoLogOperacao As String = ""

	''' <summary>
	''' Stores the inbox and the MYGASGER connection string and binds cmd to DB. The connection is
	''' not opened here; each method opens it on demand.
	''' </summary>
	Public Sub New(ByVal _ConnectionStringMYGASGER As String, ByVal MySettingsConnectionStringDBNotasFiscais As String, ByVal _MySettingsNotaFiscalSQL As String, _MySettingsCaixaEntradaCorrente As String)
		ConnectionStringMYGASGER = _ConnectionStringMYGASGER
		MySettingsCaixaEntradaCorrente = _MySettingsCaixaEntradaCorrente
		DB.ConnectionString = MySettingsConnectionStringDBNotasFiscais
		cmd.Connection = DB
	End Sub

    ''' <summary>
    ''' Loads events into the TabelaEventos table of DataSetEventos and binds it to the grid. When
    ''' both dates are given, it lists the inbox's events in that range whose CodigoResposta equals
    ''' the field of the same name; otherwise it lists every event of ChaveAcessoNFE. Event types
    ''' already present in any table of DataSetEventos are excluded, so repeated calls on the same
    ''' DataSet add only types not yet loaded. TipoDocumento "CTE" switches to RFDCTEEVE and its key
    ''' column.
    ''' </summary>
    Public Sub PopulaGridEventos(ByRef DataGridView1 As DataGridView, ByRef DataSetEventos As DataSet, ByVal DataInicio As String, ByVal DataFinal As String, ByVal TipoDocumento As String)

        ' Comma-separated list of tpEvento values already loaded, written without quotes; rows
        ' 110111 and 210200 give "110111,210200" once the trailing comma is cut.
        Dim filtro As String = ""
        If DataSetEventos.Tables.Count > 0 Then
            If DataSetEventos.Tables.Count <> 0 Then
                For j As Integer = 0 To DataSetEventos.Tables.Count - 1
                    If DataSetEventos.Tables(j).Columns.Contains("tpEvento") Then
                        For k As Integer = 0 To DataSetEventos.Tables(j).Rows.Count - 1
                            If DataSetEventos.Tables(j).Rows(k)("tpEvento").ToString.Trim().Length <> 0 Then
                                ' Blank types are skipped, so a table holding only blank tpEvento
                                ' values leaves the filter empty and no NOT IN clause is added.
                                filtro += DataSetEventos.Tables(j).Rows(k)("tpEvento").ToString.Trim() + ","
                            End If
                        Next k
                    End If
                Next j
            End If
            If filtro.Trim.Length <> 0 Then
                ' Removes the trailing comma; the trimmed length equals the real length because
                ' each entry was trimmed before the comma was appended.
                filtro = Mid(filtro, 1, filtro.Trim.Length - 1)
            End If
        End If

        Dim strSQL As String = ""

        Try
            ' Unbinding and clearing the columns first stops the grid from keeping columns of an
            ' earlier binding, since the two query modes return different column sets.
            DataGridView1.DataSource = Nothing
            DataGridView1.Rows.Clear()
            DataGridView1.Columns.Clear()
            If DB.State = ConnectionState.Closed Then DB.Open()
            ' Date-range mode. If either date is blank, the method falls through to the per-key
            ' listing instead.
            If DataInicio.Trim().Length <> 0 And DataFinal.Trim().Length <> 0 Then

                strSQL = "select "
                ' For CT-e the key column ChaveAcessoCTE is exposed under the same alias
                ' ChaveAcessoDOC, so the grid reads one column name for both document types.
                If TipoDocumento = "CTE" Then
                    strSQL += "ChaveAcessoDOC = ChaveAcessoCTE,"
                Else
                    strSQL += "ChaveAcessoDOC = e.ChaveAcessoNFE,"
                End If
                strSQL += "e.tpEvento,"
                strSQL += "e.nSeqEvento,"
                strSQL += "e.CNPJCPFAutorEvento,"
                strSQL += "e.verEvento,"
                strSQL += "e.descEvento,"
                strSQL += "e.xCorrecao,"
                strSQL += "e.xJust,"
                strSQL += "e.DataEvento,"
                strSQL += "e.AmbienteSubmetido,"
                strSQL += "e.DataHoraEnvio,"
                strSQL += "e.VersaoAplicProcesamento,"
                ' Code 001 is shown blank; AlterarStatusEvento writes 001 when it clears a reply,
                ' so reset events appear without a code.
                strSQL += "CodigoResposta = case when e.CodigoResposta = '001' then '' else e.CodigoResposta end,"
                strSQL += "e.MensagemResposta,"
                strSQL += "e.CNPJCPFDest,"
                strSQL += "e.EmailDest,"
                strSQL += "e.DataHoraRecibo,"
                strSQL += "e.ProtocoloSefaz "
                ' The user justification from RFDNFEConsultaDest is shown only when the event
                ' itself has a non-empty xJust. The left join keeps events with no matching
                ' destination row, giving a null justification for them.
                strSQL += ",JustificativaUsuario = case e.xJust when '' then '' else d.justificativa end"
                If TipoDocumento = "CTE" Then
                    strSQL += " from RFDCTEEVE e with (nolock)"
                    ' CT-e events are joined to RFDNFEConsultaDest by matching ChaveAcessoCTE
                    ' against that table's ChaveAcessoNFE column.
                    strSQL += " left join RFDNFEConsultaDest d with (nolock) ON (e.CaixaEntrada=d.CaixaEntrada and e.ChaveAcessoCTE=d.ChaveAcessoNFE)"
                Else

                    strSQL += " from RFDNFEEVE e with (nolock)"
                    strSQL += " left join RFDNFEConsultaDest d with (nolock) ON (e.CaixaEntrada=d.CaixaEntrada and e.ChaveAcessoNFE=d.ChaveAcessoNFE)"
                End If
                ' Both bounds go through Funcoes.SQLDate with the DATE option, and the end bound
                ' uses <=, so the final day is part of the range.
                strSQL += " where e.DataEvento >= " & Funcoes.SQLDate(DataInicio, "S", "DATE")
                strSQL += " and e.DataEvento <= " & Funcoes.SQLDate(DataFinal, "S", "DATE")
                ' This filter reads the class field CodigoResposta, so a caller chooses which
                ' status to list by setting that field before the call.
                strSQL += " and e.CodigoResposta = " & Funcoes.aspas(CodigoResposta)
                If ChaveAcessoNFE.Trim.Length <> 0 Then
                    If TipoDocumento = "CTE" Then
                        strSQL += " and e.ChaveAcessoCTE  = " & Funcoes.aspas(ChaveAcessoNFE)
                    Else
                        strSQL += " and e.ChaveAcessoNFE  = " & Funcoes.aspas(ChaveAcessoNFE)
                    End If
                End If
                If tpEvento.Trim.Length <> 0 Then
                    strSQL += " and e.tpEvento  = " & Funcoes.aspas(tpEvento)
                End If
                strSQL += " and e.CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
                If filtro.Trim.Length <> 0 Then
                    ' Excludes the types already loaded into the DataSet, using the unquoted list
                    ' built above.
                    strSQL += " and e.tpEvento NOT IN (" & filtro.Trim() & ")"
                End If
                strSQL += " order by e.tpEvento, e.nSeqEvento"

            Else

                ' Per-key mode adds CaixaEntrada and EventoXML, and for NF-e also a Usuario column
                ' and the delivery-failure (Insucesso) columns.
                strSQL = "select e.CaixaEntrada,"
                If TipoDocumento = "CTE" Then
                    strSQL += "ChaveAcessoDOC = ChaveAcessoCTE,"
                Else
                    strSQL += "ChaveAcessoDOC = e.ChaveAcessoNFE,"
                End If
                strSQL += "e.tpEvento,"
                strSQL += "e.nSeqEvento,"
                strSQL += "e.CNPJCPFAutorEvento,"
                strSQL += "e.verEvento,"
                strSQL += "e.descEvento,"
                strSQL += "e.xCorrecao,"
                strSQL += "e.xJust,"
                strSQL += "e.DataEvento,"
                If TipoDocumento <> "CTE" Then
                    ' Usuario picks, by event type, the user column of RFDNFEConsultaDest that
                    ' TransmitirEvento fills for that manifestation: 210200 UsuarioConfirmacao,
                    ' 210210 UsuarioCiencia, 210220 UsuarioDesconhecimento, 210240
                    ' UsuarioNaoRealizada. Any other type gives null, and the tab characters only
                    ' pad the SQL text.
                    strSQL += "Usuario = case e.tpEvento"
                    strSQL += vbTab & vbTab & vbTab & vbTab & "when '210200' then (select UsuarioConfirmacao from RFDNFEConsultaDest d with (nolock) where d.Chaveacessonfe = e.chaveacessonfe and d.CaixaEntrada = e.CaixaEntrada)"
                    strSQL += vbTab & vbTab & vbTab & vbTab & "when '210210' then (select UsuarioCiencia from RFDNFEConsultaDest d with (nolock) where d.Chaveacessonfe = e.chaveacessonfe and d.CaixaEntrada = e.CaixaEntrada)"
                    strSQL += vbTab & vbTab & vbTab & vbTab & "when '210220' then (select UsuarioDesconhecimento from RFDNFEConsultaDest d with (nolock) where d.Chaveacessonfe = e.chaveacessonfe and d.CaixaEntrada = e.CaixaEntrada)"
                    strSQL += vbTab & vbTab & vbTab & vbTab & "when '210240' then (select UsuarioNaoRealizada from RFDNFEConsultaDest d with (nolock) where d.Chaveacessonfe = e.chaveacessonfe and d.CaixaEntrada = e.CaixaEntrada)"
                    strSQL += vbTab & vbTab & vbTab & vbTab & "end,"
                End If
                strSQL += "e.AmbienteSubmetido,"
                strSQL += "e.DataHoraEnvio,"
                strSQL += "e.VersaoAplicProcesamento,"
                strSQL += "e.CodigoResposta,"
                strSQL += "e.MensagemResposta,"
                strSQL += "e.CNPJCPFDest,"
                strSQL += "e.EmailDest,"
                strSQL += "e.DataHoraRecibo,"
                strSQL += "e.ProtocoloSefaz,"
                strSQL += "e.EventoXML"
                strSQL += ",JustificativaUsuario = case e.xJust when '' then '' else d.justificativa end"
                If TipoDocumento <> "CTE" Then
                    strSQL += ",Insucesso_dhTentativaEntrega,"
                    strSQL += " Insucesso_nTentativa,"
                    strSQL += " Insucesso_tpMotivo,"
                    strSQL += " Insucesso_xJustMotivo "
                End If
                If TipoDocumento = "CTE" Then
                    strSQL += " from RFDCTEEVE e with (nolock)"
                    strSQL += " left join RFDNFEConsultaDest d with (nolock) ON (e.CaixaEntrada=d.CaixaEntrada and e.ChaveAcessoCTE=d.ChaveAcessoNFE)"
                    ' In key mode neither the date nor the status filter applies: every event of
                    ' the key in the inbox is listed, whatever its reply code.
                    strSQL += " where e.ChaveAcessoCTE  = " & Funcoes.aspas(ChaveAcessoNFE)
                Else
                    strSQL += " from RFDNFEEVE e with (nolock)"
                    strSQL += " left join RFDNFEConsultaDest d with (nolock) ON (e.CaixaEntrada=d.CaixaEntrada and e.ChaveAcessoNFE=d.ChaveAcessoNFE)"
                    strSQL += " where e.ChaveAcessoNFE  = " & Funcoes.aspas(ChaveAcessoNFE)
                End If
                strSQL += " and e.CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
                If filtro.Trim.Length <> 0 Then
                    strSQL += " and e.tpEvento NOT IN (" & filtro.Trim() & ")"
                End If
                ' Events of one key are listed in send order here, unlike the type and sequence
                ' order of the date-range mode.
                strSQL += " order by e.DataHoraEnvio"

            End If

            cmd.CommandText = strSQL
            Dim da As New OleDb.OleDbDataAdapter
            da.SelectCommand = cmd

            ' Fill creates TabelaEventos on first use and otherwise adds rows to the existing
            ' table; the NOT IN filter is what keeps rows of already loaded types from being added
            ' a second time.
            da.Fill(DataSetEventos, "TabelaEventos")
            DataGridView1.DataSource = DataSetEventos
            DataGridView1.DataMember = "TabelaEventos"
        Catch ex As OleDb.OleDbException
            Throw New Exception("Aviso do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem do Processamento: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Counts the inbox's NF-e events whose type equals the field tpEvento and whose CodigoResposta
    ''' equals the argument, and returns the count as text. The parameter has no declared type, so
    ''' it is passed as Object into Funcoes.aspas.
    ''' </summary>
    Public Function VerificaQtdeEventosNoStatus(ByVal StatusCodigoResposta) As String

        Dim dr As OleDb.OleDbDataReader
        Dim strSQL As String = ""
        Dim Qtde As String = ""

        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            strSQL = "select count(*) AS QTDE "
            strSQL += " from RFDNFEEVE (nolock)"
            strSQL += " where tpEvento     = " & Funcoes.aspas(tpEvento)
            strSQL += " and CodigoResposta = " & Funcoes.aspas(StatusCodigoResposta)
            strSQL += " and CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)

            cmd.CommandText = strSQL
            dr = cmd.ExecuteReader()
            ' COUNT(*) returns one row even when nothing matches, so a query with no match yields
            ' "0" rather than an empty string.
            If dr.Read Then
                Qtde = dr("QTDE").ToString.Trim
            End If
            dr.Close()

        Catch ex As OleDb.OleDbException
            Throw New Exception("Aviso do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem do Processamento: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

        Return Qtde

    End Function


    ''' <summary>
    ''' Sets CodigoResposta on the event identified by the fields ChaveAcessoNFE, tpEvento and
    ''' nSeqEvento within the inbox. Passing 001 also clears every reply column, with times set to
    ''' NULL and texts to empty, which returns the event to an unsent state; any other code changes
    ''' only CodigoResposta.
    ''' </summary>
    Public Sub AlterarStatusEvento(ByVal NovoStatusCodigoResposta)

        Dim strSQL As String = ""

        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            strSQL = "update RFDNFEEVE set "
            strSQL = strSQL & " CodigoResposta = " & Funcoes.aspas(NovoStatusCodigoResposta)

            If NovoStatusCodigoResposta = "001" Then
                strSQL = strSQL & ", DataHoraEnvio = NULL"
                strSQL = strSQL & ", VersaoAplicProcesamento = ''"
                strSQL = strSQL & ", MensagemResposta = ''"
                strSQL = strSQL & ", CNPJCPFDest = ''"
                strSQL = strSQL & ", EmailDest = ''"
                strSQL = strSQL & ", DataHoraRecibo = NULL"
                strSQL = strSQL & ", ProtocoloSefaz = ''"
                strSQL = strSQL & ", EventoXML = ''"
            End If

            strSQL = strSQL & " where ChaveAcessoNFE  = " & Funcoes.aspas(ChaveAcessoNFE)

            strSQL = strSQL + " and tpEvento     = " & Funcoes.aspas(tpEvento)
            ' nSeqEvento goes through Val, so it is compared as a number: "01" and "1" select the
            ' same row, and non-numeric text becomes 0.
            strSQL = strSQL + " and nSeqEvento     = " & Val(nSeqEvento)
            strSQL = strSQL + " and CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)

            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
        Catch ex As OleDb.OleDbException
            Throw New Exception("Aviso do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem do Processamento: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Splits text of the form "code - description" into its two parts. Exactly one hyphen is
    ''' required: "A - B" gives tpEvento "A" and descEvento "B", while text with no hyphen, or with
    ''' two or more such as "A - B - C", leaves both outputs empty. The ByRef parameters shadow the
    ''' class fields of the same names, so those fields are not changed.
    ''' </summary>
    Public Sub ComporCodificacaoEvento(ByVal Evento As String, ByRef tpEvento As String, ByRef descEvento As String)
        tpEvento = ""
        descEvento = ""
        Dim Array() As String = Evento.Trim.Split("-")
        If Array.Length = 2 Then
            tpEvento = RTrim(LTrim(Array(0)))
            descEvento = RTrim(LTrim(Array(1)))
        End If
    End Sub

    ''' <summary>
    ''' Returns an empty string when a manifestation of type tpEvento may be recorded for the key,
    ''' or else the reason it may not. The checks run in order and stop at the first failure. First,
    ''' the key must exist in RFDNFE for the inbox and match a TORROREXNota1 note with TipoEntrada
    ''' 'X'. Second, no 110111 event may exist for it. Third, no event of the requested type may
    ''' already exist.
    ''' </summary>
    Public Function ManifestacaoDisponivelChaveParaGravar(ByVal CaixaEntrada As String, ByVal ChaveAcessoNFE As String, ByVal tpEvento As String) As String

        ManifestacaoDisponivelChaveParaGravar = ""
        Dim strSQL As String = ""

        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            strSQL = " select 1"
            strSQL += " from RFDNFE e with (nolock), TORROREXNota1 n with (NOLOCK) "
            strSQL += " where e.CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            strSQL += " and e.ChaveAcessoNFE = " & Funcoes.aspas(ChaveAcessoNFE)
            strSQL += " and n.CaixaEntrada = e.CaixaEntrada"
            strSQL += " and n.CNPJCPFEmitente = e.CNPJCPFEmitente"
            strSQL += " and n.Serie = e.Serie"
            strSQL += " and n.Numero = e.Numero"
            strSQL += " and n.TipoEntrada = 'X'"
            cmd.CommandText = strSQL
            ' ExecuteScalar returns Nothing when the query yields no row, and VB compares Nothing
            ' as zero, so a missing key takes this branch. Exit Function still runs the Finally,
            ' which closes DB.
            If cmd.ExecuteScalar <= 0 Then
                ManifestacaoDisponivelChaveParaGravar = "Chave NFE Inexiste para a Caixa de Entrada ou não é de Entrada"
                Exit Function
            End If

            strSQL = " select 1"
            strSQL += " from RFDNFEEVE v with (nolock) "
            strSQL += " where v.CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            strSQL += " and v.ChaveAcessoNFE = " & Funcoes.aspas(ChaveAcessoNFE)
            strSQL += " and v.tpEvento = '110111'"      'cancelamento
            cmd.CommandText = strSQL
            If cmd.ExecuteScalar > 0 Then
                ManifestacaoDisponivelChaveParaGravar = "Chave da NFE Cancelada"
                Exit Function
            End If

            strSQL = " select 1"
            strSQL += " from RFDNFEEVE v with (nolock) "
            strSQL += " where v.CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            strSQL += " and v.ChaveAcessoNFE = " & Funcoes.aspas(ChaveAcessoNFE)
            strSQL += " and v.tpEvento = " & Funcoes.aspas(tpEvento)
            cmd.CommandText = strSQL
            If cmd.ExecuteScalar > 0 Then
                ManifestacaoDisponivelChaveParaGravar = "Nota já possui a Manifestação " & tpEvento
                Exit Function

            End If
        Catch ex As OleDb.OleDbException
            Throw New Exception("Aviso do Banco de Dados: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function
    ''' <summary>
    ''' Loads one event and its note header into the class fields, keyed by the fields
    ''' ChaveAcessoNFE, tpEvento and nSeqEvento and by the inbox. The event must also have a
    ''' TORROREXNota1 row with the same key and inbox, otherwise the method raises "Registro Não
    ''' Mais Localizado". When the method returns, it returns True; failures arrive only as
    ''' exceptions.
    ''' </summary>
    Public Function SelectRegistro() As Boolean

        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim Retorno As Boolean = False

        Dim strSQL As String = ""

        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            strSQL = "select e.*, "
            strSQL = strSQL & "n.Serie AS SerieNF,"
            strSQL = strSQL & "n.NumeroNFE AS NumeroDaNFE,"
            strSQL = strSQL & "n.DataEmissao,"
            strSQL = strSQL & "n.RazaoSocial,"
            strSQL = strSQL & "n.Endereco,"
            strSQL = strSQL & "n.Nro,"
            strSQL = strSQL & "n.Complemento,"
            strSQL = strSQL & "n.Bairro,"
            strSQL = strSQL & "n.Cidade,"
            strSQL = strSQL & "n.UF,"
            strSQL = strSQL & "n.CEP,"
            strSQL = strSQL & "n.Pais,"
            strSQL = strSQL & "n.IE,"
            strSQL = strSQL & "n.Telefone"
            strSQL = strSQL & " from RFDNFEEVE e (nolock), TORROREXNota1 n (nolock)"
            strSQL = strSQL + " where e.ChaveAcessoNFE  = " & Funcoes.aspas(ChaveAcessoNFE)
            strSQL = strSQL + " and e.tpEvento        = " & Funcoes.aspas(tpEvento)
            strSQL = strSQL + " and e.nSeqEvento      = " & Val(nSeqEvento)
            strSQL = strSQL & " and e.ChaveAcessoNFE  = n.ChaveAcessoNFE"
            strSQL = strSQL & " and n.CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
            strSQL = strSQL & " and n.CaixaEntrada = e.CaixaEntrada"
            cmd.CommandText = strSQL
            dr = cmd.ExecuteReader()

            ' A missing row raises inside the Try, and the generic catch re-wraps it keeping only
            ' the message.
            If dr.Read = False Then
                Throw New Exception("Registro Não Mais Localizado Na Base de Dados")
            End If

            verEvento = dr("verEvento").ToString.Trim
            descEvento = dr("descEvento").ToString.Trim
            xCorrecao = dr("xCorrecao").ToString.Trim
            xJust = dr("xJust").ToString.Trim
            DataEvento = dr("DataEvento").ToString.Trim

            AmbienteSubmetido = dr("AmbienteSubmetido").ToString.Trim
            ' DataHoraEnvio is overwritten only when the column is not null, so a null leaves the
            ' value from an earlier call in the field.
            If Not IsDBNull(dr("DataHoraEnvio")) Then DataHoraEnvio = Format(dr("DataHoraEnvio"), "dd/MM/yyyy HH:mm:ss")
            VersaoAplicProcesamento = dr("VersaoAplicProcesamento").ToString.Trim
            CodigoResposta = dr("CodigoResposta").ToString.Trim
            MensagemResposta = dr("MensagemResposta").ToString.Trim
            CNPJCPFDest = dr("CNPJCPFDest").ToString.Trim
            EmailDest = dr("EmailDest").ToString.Trim
            ' DataHoraRecibo first takes the raw text, which is empty for a null, and is then
            ' reformatted to dd/MM/yyyy HH:mm:ss when a value exists. A null therefore clears this
            ' field, unlike DataHoraEnvio.
            DataHoraRecibo = dr("DataHoraRecibo").ToString.Trim
            If Not IsDBNull(dr("DataHoraRecibo")) Then DataHoraRecibo = Format(dr("DataHoraRecibo"), "dd/MM/yyyy HH:mm:ss")
            ProtocoloSefaz = dr("ProtocoloSefaz").ToString.Trim
            EventoXML = dr("EventoXML").ToString.Trim

            Serie = dr("SerieNF").ToString.Trim
            NumeroNFE = dr("NumeroDaNFE").ToString.Trim
            ' Note dates reach the fields as dd/MM/yyyy HH:mm:ss text; NovaConsultarEventosXML
            ' later converts DataEmissao back with CDate.
            DataEmissao = Format(dr("DataEmissao"), "dd/MM/yyyy HH:mm:ss")
            RazaoSocial = dr("RazaoSocial").ToString.Trim
            Endereco = dr("Endereco").ToString.Trim
            Nro = dr("Nro").ToString.Trim
            Complemento = dr("Complemento").ToString.Trim
            Bairro = dr("Bairro").ToString.Trim
            Cidade = dr("Cidade").ToString.Trim
            UF = dr("UF").ToString.Trim
            CEP = dr("CEP").ToString.Trim
            Pais = dr("Pais").ToString.Trim
            IE = dr("IE").ToString.Trim
            Telefone = dr("Telefone").ToString.Trim

            dr.Close()
            If DB.State = ConnectionState.Open Then DB.Close()
        Catch ex As OleDb.OleDbException
            Throw New Exception("Aviso do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            ' The reader is closed before the connection; on the success path both were already
            ' closed in the Try, so these checks do nothing there.
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        Retorno = True
        Return Retorno

    End Function

    ''' <summary>
    ''' Sends one event through WServ, normalises the reply, records it and, for manifestation
    ''' types, updates the destination state. When Mensagem holds exactly "Evento Criado Manualmente
    ''' pelo usuario", nothing is sent: the event is stored with code 999 and that message, and
    ''' ProtocoloSefaz comes from the argument. Otherwise the reply code decides the outcome. A code
    ''' of -01 raises, and so does any unlisted code, except for 210200, 210210, 210220 and 210240,
    ''' which are stored as 999 when a protocol came back.
    ''' </summary>
    Public Sub TransmitirEvento(ByVal CNPJCPFAutorEvento As String, ByVal EmailDestinatario As String, ByVal Ambiente As String, ByVal CaixaEntradaUF As String, _
                                ByVal NumeroNFE As String, ByVal ChaveAcessoNFE As String, ByVal SeqRecepcao As String, ByVal Serie As String, ByVal Numero As String, _
                                ByVal ProtocoloSefaz As String, _
                                ByVal tpEvento As String, ByVal nSeqEvento As String, ByVal descEvento As String, ByVal TextoEvento As String, _
                                ByVal MySettingsPathNFeWSDL As String, ByVal MySettingsPathNFeXML As String, ByVal MySettingsleiauteCCe As String, ByVal MySettingsenvCCe As String, ByVal MySettingsprocCCeNFe As String, _
                                ByVal MySettingsPathCaixaEntradaXML As String, _
                                ByVal MySettingsEmailSMTP As String, ByVal MySettingsEmailPort As String, _
                                ByVal MySettingsEmailLogin As String, ByVal MySettingsEmailSenha As String, ByVal MySettingsEmailAutenticacao As String, ByVal MySettingsEmailRemetente As String, _
                                ByVal MySettingsCertificadoSerial As String, ByRef oCertificado As X509Certificate2, _
                                ByVal MySettingsUsuarioLogin As String, _
                                ByVal Origem As String, ByVal Justificativa As String, _
                                ByRef Mensagem As String, ByVal digVal As String, _
                                Optional ByVal Insucesso_dhTentativaEntrega As String = "", Optional ByVal Insucesso_nTentativa As String = "", _
                                Optional ByVal Insucesso_tpMotivo As String = "", Optional ByVal Insucesso_xJustMotivo As String = "")


        Dim dr As OleDb.OleDbDataReader
        Dim strSQL As String = ""
        Dim QuandoEventoManual As Boolean = False

        Dim Etapa As String = ""

        If Mensagem = "Evento Criado Manualmente pelo usuario" Then
            QuandoEventoManual = True
        End If

        ' The layout and data versions come from settings and IE is left empty. These WServ
        ' properties are shared with NovaConsultarEventosXML, which sets its own values before its
        ' call.
        WServ.VersaoLayOut = MySettingsleiauteCCe
        WServ.VersaoDados = MySettingsenvCCe
        WServ.Ambiente = Ambiente
        WServ.UF = CaixaEntradaUF
        WServ.ChaveAcessoNFE = ChaveAcessoNFE
        WServ.IE = ""
        WServ.NumeroNFE = NumeroNFE
        WServ.CNPJCPFAutorEvento = CNPJCPFAutorEvento

        ' The send time carries the local UTC offset. Local time is formatted and read back, which
        ' drops fractions of a second, and DateDiff counts whole hours from UTC to local. CDate
        ' reads the dd/MM/yyyy text back, which needs a culture that puts the day before the
        ' month.
        Dim strDataHoraEnvio As String = Format(Now(), "dd/MM/yyyy HH:mm:ss")
        Dim dtuDataHoraEnvio As Date = Date.UtcNow
        Dim HoraFusoHorario As String = DateDiff(DateInterval.Hour, dtuDataHoraEnvio, CDate(strDataHoraEnvio))
        ' Five minutes are subtracted before formatting. With local 10:00:00 and UTC 13:00:00 the
        ' difference is -3, Format(-3, "00") gives "-03", and the value becomes
        ' ...T09:55:00-03:00.
        WServ.DataHoraEnvio = Format(DateAdd(DateInterval.Minute, -5, CDate(strDataHoraEnvio)), "yyyy-MM-ddTHH:mm:ss") + Format(Val(HoraFusoHorario), "00") + ":00"

        WServ.tpEvento = tpEvento
        WServ.nSeqEvento = nSeqEvento
        WServ.descEvento = descEvento

        ' The request receives the text after Funcoes.ParseCharXML, while the unconverted
        ' TextoEvento is what gets saved as xJust when no Justificativa is given.
        WServ.TextoEvento = Funcoes.ParseCharXML(TextoEvento, True)
        WServ.nProtEvento = ProtocoloSefaz

        ' Only type 110192 carries the delivery-failure fields. Its attempt time is reformatted
        ' with the same hour offset, so Insucesso_dhTentativaEntrega must be text that CDate can
        ' read.
        If tpEvento = "110192" Then
            WServ.Insucesso_dhTentativaEntrega = Format(CDate(Insucesso_dhTentativaEntrega), "yyyy-MM-ddTHH:mm:ss") + Format(Val(HoraFusoHorario), "00") + ":00"
            WServ.Insucesso_nTentativa = Insucesso_nTentativa
            WServ.Insucesso_tpMotivo = Insucesso_tpMotivo
            WServ.Insucesso_xJustMotivo = Insucesso_xJustMotivo

        End If

        ' Request and reply go to per-key work files in the XML folder. They are read back to
        ' build the stored XML and are deleted in the Finally whatever the outcome.
        WServ.NomeDadosXML = MySettingsPathNFeXML & "\" & ChaveAcessoNFE.Trim & "_RecepcaoEvento-ped.XML"
        WServ.NomeRespostaXML = MySettingsPathNFeXML & "\" & ChaveAcessoNFE.Trim & "_RecepcaoEvento-rec.XML"

        Dim EventoXML As String = ""
		Dim VersaoAplicProcesamento As String = ""
		Dim CodigoRespostaEvento As String = ""
		Dim MensagemResposta As String = ""
		Dim CNPJCPFDest As String = ""
		Dim EmailDest As String = ""
		Dim DataHoraRecibo As String = ""
		Dim ProtocoloSefazEvento As String = ""

        Try

            If Not QuandoEventoManual Then
                Dim pUrlWsdl As NFE.UrlWSDL
                ' Types 110192 and 110193 go to the RecepcaoEventoSVRS endpoint; every other type
                ' goes to RecepcaoEvento.
                If tpEvento = "110192" Or tpEvento = "110193" Then
                    pUrlWsdl = NFE.UrlWSDL.RecepcaoEventoSVRS

                Else
                    pUrlWsdl = NFE.UrlWSDL.RecepcaoEvento

                End If
                ' Etapa is appended to the wrapped error messages so a failure shows the step
                ' where it happened.
                Etapa = "TransmitirEvento() / WServ.NFEExecutaWebServices() - quando CodigoITWorks = false"
                CodigoResposta = ""

                WServ.NFEExecutaWebServices(ConnectionStringMYGASGER, pUrlWsdl, MySettingsPathNFeXML, oCertificado)

                If CodigoResposta.Length > 0 Then

                    If CodigoResposta <> "135" And CodigoResposta <> "136" And CodigoResposta <> "155" Then
                        Throw New Exception("Código Resposta SEFAZ: " & WServ.CodigoResposta.ToString & " - " & WServ.MensagemResposta.Trim())

                    End If

                End If

                ' A code of -01 is treated as a failure of the call itself and always raises.
                ' Otherwise codes in the listed set (135, 136, 155, 573, 575, 596, 650, 655) are
                ' kept as returned and anything else becomes 999, which marks a rejection to be
                ' recorded. The raw reply code is kept separately in CodigoRespostaEvento.
                If WServ.CodigoResposta.Trim = "-01" Then
                    Throw New Exception(WServ.CodigoResposta.Trim & "-" & WServ.MensagemResposta.Trim)

                Else
                    If WServ.CodigoResposta.Trim <> "135" And _
                   WServ.CodigoResposta.Trim <> "136" And _
                   WServ.CodigoResposta.Trim <> "155" And _
                   WServ.CodigoResposta.Trim <> "573" And _
                   WServ.CodigoResposta.Trim <> "575" And _
                   WServ.CodigoResposta.Trim <> "596" And _
                   WServ.CodigoResposta.Trim <> "650" And _
                   WServ.CodigoResposta.Trim <> "655" Then

                        '-- O codigo de resposta abaixo sao considerados rejeicao. Objetivo é gravar no Monitor
                        CodigoResposta = "999"
                    Else
                        CodigoResposta = WServ.CodigoResposta.Trim
                    End If

                End If

                ' The reply is copied into locals declared above, which shadow the class fields of
                ' the same names, so these values reach only the database and not the public
                ' fields. CodigoResposta is the exception: it is the class field and keeps the
                ' normalised code after the call.
                VersaoAplicProcesamento = WServ.VersaoAplicProcesamento.Trim
                CodigoRespostaEvento = WServ.CodigoResposta.Trim
                MensagemResposta = WServ.MensagemResposta.Trim
                CNPJCPFDest = WServ.CNPJDestinatario.Trim
                EmailDest = WServ.EmailDestinatario.Trim
                DataHoraRecibo = WServ.DataHoraRegistroEvento.Trim
                ProtocoloSefazEvento = WServ.ProtocoloSefaz.Trim

                ' A 999 for any type other than the four manifestation types raises before
                ' anything is stored. For those four types a 999 is stored only when the reply
                ' still carries a protocol; without one the method raises.
                If CodigoResposta = "999" Then
                    If tpEvento <> "210200" And
                        tpEvento <> "210210" And
                        tpEvento <> "210220" And
                        tpEvento <> "210240" Then
                        Throw New Exception(WServ.CodigoResposta.Trim & "-" & WServ.MensagemResposta.Trim)
                    Else
                        If ProtocoloSefazEvento.Trim.Length = 0 Then
                            Throw New Exception("Manifestação sem Protocolo SEFAZ. Resposta: " & WServ.CodigoResposta.Trim & "-" & WServ.MensagemResposta.Trim)
                        End If
                    End If
                End If

                ' The combined XML is built only for non-999 codes, and it is saved to the
                ' database only for types 110192 and 110193; for other types it is built and then
                ' discarded.
                If CodigoResposta <> "999" Then

                    'Aqui começa XML Completo do Evento (Método Alternativo)

                    'Retira do Ped o Bloco do Evento pois ele possui o conteúdo que será Inserido no Banco de Dados
                    Dim doc_ped As XmlDocument = New XmlDocument
                    ' XmlResolver is set to Nothing on each document so that loading does not
                    ' resolve external entities or DTDs.
                    doc_ped.XmlResolver = Nothing
                    doc_ped.Load(WServ.NomeDadosXML)
                    Dim Xml_Ped As String = doc_ped.InnerXml.Replace(vbCr, "").Replace(vbLf, "")
                    ' Only the first evento element of the request and the first retEvento element
                    ' of the reply are used; if either is absent, the import below fails with an
                    ' exception and the transmission is reported as an error.
                    Dim Xml_Ped_Evento As XmlNodeList = doc_ped.GetElementsByTagName("evento")

                    'Obtem o bloco de retEVento do Rec
                    Dim doc_rec As XmlDocument = New XmlDocument
                    doc_rec.XmlResolver = Nothing
                    doc_rec.Load(WServ.NomeRespostaXML)
                    Dim Xml_Rec As String = doc_rec.InnerXml.Replace(vbCr, "").Replace(vbLf, "")
                    Dim Xml_Rec_retEvento As XmlNodeList = doc_rec.GetElementsByTagName("retEvento")

                    'Gera o Arquivo rec
                    Dim CaminhoXML As String = MySettingsPathNFeXML & "\ArquivoXMLSaida.XML"
                    ' A root procEventoNFe element in the portalfiscal namespace, carrying the
                    ' versao attribute, is written to ArquivoXMLSaida.XML and then reloaded, so
                    ' the two imported blocks become its children in the order evento, retEvento.
                    ' The file is overwritten on each call and stays in the XML folder.
                    Dim xmlwr As XmlTextWriter = New XmlTextWriter(CaminhoXML, System.Text.Encoding.UTF8)
                    xmlwr.WriteStartDocument()
                    xmlwr.Formatting = Formatting.None
                    xmlwr.WriteStartElement("procEventoNFe", "http://www.portalfiscal.inf.br/nfe")
                    xmlwr.WriteAttributeString("versao", MySettingsprocCCeNFe)
                    xmlwr.WriteEndElement()
                    xmlwr.Close()

                    'Insere o conteudo do Bloco de Evento do Ped no Rec gerado
                    Dim ArqXML_CCeNFe As XmlDocument = New XmlDocument
                    ArqXML_CCeNFe.XmlResolver = Nothing
                    ArqXML_CCeNFe.Load(CaminhoXML)
                    ' ImportNode with deep copy is needed because the nodes belong to another
                    ' XmlDocument; appending them directly would raise.
                    ArqXML_CCeNFe.DocumentElement.AppendChild(ArqXML_CCeNFe.ImportNode(Xml_Ped_Evento(0), True))

                    'Insere o conteudo do Bloco de retEvento do Rec no Rec gerado
                    ArqXML_CCeNFe.DocumentElement.AppendChild(ArqXML_CCeNFe.ImportNode(Xml_Rec_retEvento(0), True))

                    ' Line breaks are stripped so the XML is stored as a single line of text.
                    EventoXML = ArqXML_CCeNFe.InnerXml.Replace(vbCr, "").Replace(vbLf, "")
                    ArqXML_CCeNFe = Nothing

                    'fecha e libera o Escritor de XML
                    xmlwr = Nothing
                    'fecha e libera o Leitura de XML
                    Xml_Rec_retEvento = Nothing
                    Xml_Ped_Evento = Nothing

                End If
            End If


            'Aqui começa a GRAVAÇÃO DOS DADOS NO RFDNFETABLE
            Dim ContTentativa As Integer = 0
            ' The write phase is retried up to five times: any exception restarts the loop, which
            ' reopens DB if it dropped, and the fifth failure is rethrown to the outer handlers.
            ' Statements that succeeded in a failed attempt run again on the next one; the inserts
            ' below check for an existing row first, so a repeated attempt does not add a second
            ' one.
            While True

                ContTentativa += 1
                Try
                    Etapa = "TransmitirEvento() - Abrindo Conexao: " & cmd.Connection.DataSource
                    If DB.State = ConnectionState.Closed Then DB.Open() 'Caso o Banco tenha caido ao longo do processo, tenta reconectar enquanto a inadimplencia não for gravada.

                    If Not QuandoEventoManual Then
                        If tpEvento = "210200" Or
                            tpEvento = "210210" Or
                            tpEvento = "210220" Or
                            tpEvento = "210240" Then

                            Dim RegistroExiste As Boolean = False
                            Dim Status As String = ""
                            Dim DataEmissao As String = ""
                            Dim DataHoraGravacaoXMLGDFE As String = ""

                            ' Reads the current destination row together with the RFDNFE status,
                            ' emission date and recording time. The left join keeps the row when
                            ' the note has no RFDNFE entry, leaving those three values empty.
                            strSQL = "select d.NSU, e.Status, e.DataEmissao, e.DataHoraGravacao from RFDNFEConsultaDest d with (nolock)"
                            strSQL = strSQL & " LEFT JOIN RFDNFE e with (NOLOCK)"
                            strSQL = strSQL & " ON (" & vbTab & "e.CaixaEntrada" & vbTab & vbTab & "= d.CaixaEntrada"
                            strSQL = strSQL & " and" & vbTab & "e.ChaveAcessoNFE" & vbTab & "= d.ChaveAcessoNFE )"
                            strSQL = strSQL + " where d.CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
                            strSQL = strSQL + " and   d.ChaveAcessoNFE = " & Funcoes.aspas(ChaveAcessoNFE)
                            cmd.CommandText = strSQL
                            dr = cmd.ExecuteReader()
                            If dr.Read Then
                                Status = dr("Status").ToString.Trim
                                If dr("DataHoraGravacao").ToString.Trim.Length <> 0 Then
                                    ' Dates are rewritten as yyyy/MM/dd text for the IsDate checks
                                    ' and string literals below; an empty column leaves its string
                                    ' empty, and the matching SET clause is then skipped.
                                    DataHoraGravacaoXMLGDFE = Format(CDate(dr("DataHoraGravacao").ToString.Trim), "yyyy/MM/dd HH:mm:ss")
                                End If
                                If dr("DataEmissao").ToString.Trim.Length <> 0 Then
                                    DataEmissao = Format(CDate(dr("DataEmissao").ToString.Trim), "yyyy/MM/dd")
                                End If
                                RegistroExiste = True
                            End If
                            dr.Close()

                            ' Insere o registro caso ele nao exista. Motivo: Numa boa praticada, todas manifestaoes fiacam gravadas =
                            ' na tabela RFDNFEConsultaDest porém quando o evento eh criado manualmente, não passa pela consultaNFE e Download do XML
                            If Not RegistroExiste Then
                                ' The new row starts with NSU 0, status 1 and the digVal supplied
                                ' by the caller; the update that follows sets the manifestation
                                ' state on it.
                                strSQL = " INSERT INTO RFDNFEConsultaDest ("
                                strSQL = strSQL & "CaixaEntrada,"
                                strSQL = strSQL & "ChaveAcessoNFE,"
                                strSQL = strSQL & "NSU,"
                                strSQL = strSQL & "digVal,"
                                strSQL = strSQL & "Status"
                                strSQL = strSQL & ") values ("
                                strSQL = strSQL & Funcoes.aspas(MySettingsCaixaEntradaCorrente) & ","
                                strSQL = strSQL & Funcoes.aspas(ChaveAcessoNFE) & ","
                                strSQL = strSQL & Val("0") & ","
                                strSQL = strSQL & Funcoes.aspas(digVal) & ","
                                strSQL = strSQL & Funcoes.aspas("1") & ")"
                                cmd.CommandText = strSQL
                                cmd.ExecuteNonQuery()
                            End If

                            strSQL = "update RFDNFEConsultaDest set "
                            ' StatusAnt receives the status held before this update, because SQL
                            ' evaluates the right-hand sides against the row's old values; for a
                            ' row inserted just above, that is 1.
                            strSQL = strSQL & "StatusAnt = Status,"
                            If Status.Trim.Length <> 0 Then
                                strSQL = strSQL + "StatusXMLGDFE          = " & Funcoes.aspas(Status) & ","
                            End If
                            If IsDate(DataHoraGravacaoXMLGDFE) Then
                                strSQL = strSQL + "DataHoraGravacaoXMLGDFE = " & Funcoes.aspas(DataHoraGravacaoXMLGDFE) & ","
                            End If
                            If IsDate(DataEmissao) Then
                                strSQL = strSQL + "DataEmissao = " & Funcoes.aspas(DataEmissao) & ","
                            End If
                            ' An explicit Justificativa wins; otherwise the event text is stored
                            ' as the justification, the same choice made for xJust further down.
                            If Justificativa.Length > 0 Then
                                strSQL = strSQL + "Justificativa =" & Funcoes.aspas(Justificativa) & ","
                            Else
                                strSQL = strSQL + "Justificativa =" & Funcoes.aspas(TextoEvento) & ","
                            End If
                            ' Exactly one branch runs, because only these four types enter this
                            ' block, and each branch ends with an assignment that has no trailing
                            ' comma, which closes the SET list before the WHERE. The status codes
                            ' match the labels in PopulaGridNotasNFEEventosSaidas: 5 confirmation,
                            ' 2 ciência, 3 desconhecimento, 4 não realizada.
                            If tpEvento = "210200" Then
                                strSQL = strSQL + "Status = '5',"
                                strSQL = strSQL + "ProtocoloSefazConfirmacao = " & Funcoes.aspas(ProtocoloSefazEvento) & ","
                                strSQL = strSQL & "DataHoraConfirmacao = " & Funcoes.SQLDate(DataHoraRecibo.Trim, "S", "DATETIME") & ","
                                strSQL = strSQL + "ConfirmacaoNSU = 0,"
                                strSQL = strSQL & "UsuarioConfirmacao = " & Funcoes.aspas(MySettingsUsuarioLogin)
                            ElseIf tpEvento = "210210" Then
                                ' For 210210 the normalised code picks the state: 650 or 596 gives
                                ' 6 (Ciência Rejeitada), 573 or 655 gives 8 (Ciência Duplicada),
                                ' 575 gives 7 (Destinatario Divergente). Any other code, including
                                ' 135 or a 999 with a protocol, gives 2 and stores the protocol.
                                ' The rejection branches store the raw code and message in
                                ' MotivoRejeicaoCiencia instead of a protocol.
                                If CodigoResposta = "650" Or CodigoResposta = "596" Then
                                    strSQL = strSQL + "Status = '6',"
                                    strSQL = strSQL & "MotivoRejeicaoCiencia = " & Funcoes.aspas(CodigoRespostaEvento.Trim & "-" & MensagemResposta.Trim) & ","
                                ElseIf CodigoResposta = "573" Then
                                    strSQL = strSQL + "Status = '8',"
                                    strSQL = strSQL & "MotivoRejeicaoCiencia = " & Funcoes.aspas(CodigoRespostaEvento.Trim & "-" & MensagemResposta.Trim) & ","
                                ElseIf CodigoResposta = "655" Then
                                    strSQL = strSQL + "Status = '8',"
                                    strSQL = strSQL & "MotivoRejeicaoCiencia = " & Funcoes.aspas(CodigoRespostaEvento.Trim & "-" & MensagemResposta.Trim) & ","
                                ElseIf CodigoResposta = "575" Then
                                    strSQL = strSQL + "Status = '7',"
                                    strSQL = strSQL & "MotivoRejeicaoCiencia = " & Funcoes.aspas(CodigoRespostaEvento.Trim & "-" & MensagemResposta.Trim) & ","
                                Else
                                    strSQL = strSQL + "Status = '2',"
                                    strSQL = strSQL + "ProtocoloSefazCiencia = " & Funcoes.aspas(ProtocoloSefazEvento) & ","
                                End If
                                ' The ciência time, a zero NSU and the user are written for every
                                ' outcome, accepted or rejected.
                                strSQL = strSQL & "DataHoraCiencia = " & Funcoes.SQLDate(DataHoraRecibo.Trim, "S", "DATETIME") & ","
                                strSQL = strSQL + "CienciaNSU = 0,"
                                strSQL = strSQL & "UsuarioCiencia = " & Funcoes.aspas(MySettingsUsuarioLogin)
                            ElseIf tpEvento = "210220" Then
                                strSQL = strSQL + "Status = '3',"
                                strSQL = strSQL + "ProtocoloSefazDesconhecimento = " & Funcoes.aspas(ProtocoloSefazEvento) & ","
                                strSQL = strSQL & "DataHoraDesconhecimento = " & Funcoes.SQLDate(DataHoraRecibo.Trim, "S", "DATETIME") & ","
                                strSQL = strSQL + "DesconhecimentoNSU = 0,"
                                strSQL = strSQL & "UsuarioDesconhecimento = " & Funcoes.aspas(MySettingsUsuarioLogin)
                            ElseIf tpEvento = "210240" Then
                                strSQL = strSQL + "Status = '4',"
                                strSQL = strSQL + "ProtocoloSefazNaoRealizada = " & Funcoes.aspas(ProtocoloSefazEvento) & ","
                                strSQL = strSQL & "DataHoraNaoRealizada = " & Funcoes.SQLDate(DataHoraRecibo.Trim, "S", "DATETIME") & ","
                                strSQL = strSQL + "NaoRealizadaNSU = 0,"
                                strSQL = strSQL & "UsuarioNaoRealizada = " & Funcoes.aspas(MySettingsUsuarioLogin)
                            End If
                            strSQL = strSQL + " where CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
                            strSQL = strSQL + " and ChaveAcessoNFE = " & Funcoes.aspas(ChaveAcessoNFE)
                            cmd.CommandText = strSQL
                            cmd.ExecuteNonQuery()
                        End If
                    End If

                    ' INSERT ... SELECT ... WHERE NOT EXISTS adds the event only when inbox, key,
                    ' type and sequence are not yet present, so a retry or a second transmission
                    ' of the same event leaves the first row untouched. CNPJCPFAutorEvento and
                    ' CNPJCPFDest receive the inbox identifier, and verEvento and
                    ' VersaoAplicProcesamento receive the constant 1.00.
                    strSQL = "INSERT INTO RFDNFEEVE ("
                    strSQL = strSQL & " CaixaEntrada,"
                    strSQL = strSQL & " ChaveAcessoNFE,"
                    strSQL = strSQL & " tpEvento,"
                    strSQL = strSQL & " nSeqEvento,"
                    strSQL = strSQL & " CNPJCPFAutorEvento,"
                    strSQL = strSQL & " verEvento,"
                    strSQL = strSQL & " descEvento,"
                    strSQL = strSQL & " xCorrecao,"
                    strSQL = strSQL & " xJust,"
                    strSQL = strSQL & " DataEvento,"
                    strSQL = strSQL & " AmbienteSubmetido,"
                    strSQL = strSQL & " DataHoraEnvio,"
                    strSQL = strSQL & " VersaoAplicProcesamento,"
                    strSQL = strSQL & " CodigoResposta,"
                    strSQL = strSQL & " MensagemResposta,"
                    strSQL = strSQL & " CNPJCPFDest,"
                    strSQL = strSQL & " EmailDest,"
                    strSQL = strSQL & " DataHoraRecibo,"
                    strSQL = strSQL & " ProtocoloSefaz,"
                    strSQL = strSQL & " EventoXML, "
                    strSQL = strSQL & " Insucesso_dhTentativaEntrega,"
                    strSQL = strSQL & " Insucesso_nTentativa,"
                    strSQL = strSQL & " Insucesso_tpMotivo,"
                    strSQL = strSQL & " Insucesso_xJustMotivo ) "
                    strSQL = strSQL & " select"
                    strSQL = strSQL & " CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente) & ","
                    strSQL = strSQL & " ChaveAcessoNFE = " & Funcoes.aspas(ChaveAcessoNFE) & ","
                    strSQL = strSQL & " tpEvento = " & Funcoes.aspas(tpEvento) & ","
                    strSQL = strSQL & " nSeqEvento = " & Funcoes.aspas(nSeqEvento) & ","
                    strSQL = strSQL & " CNPJCPFAutorEvento = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente) & ","
                    strSQL = strSQL & " verEvento = " & Funcoes.aspas("1.00") & ","
                    strSQL = strSQL & " descEvento = " & Funcoes.aspas(descEvento) & ","
                    strSQL = strSQL & " xCorrecao = " & Funcoes.aspas("") & ","
                    If Justificativa.Length > 0 Then
                        strSQL = strSQL & " xJust = " & Funcoes.aspas(Justificativa) & ","
                    Else
                        strSQL = strSQL & " xJust = " & Funcoes.aspas(TextoEvento) & ","
                    End If

                    ' Manual events take the database clock for their event and send times;
                    ' transmitted events take the registration time from the reply
                    ' (DataHoraRecibo), not the time the request was built.
                    If QuandoEventoManual Then
                        strSQL = strSQL & " DataEvento = GetDate(),"
                        strSQL = strSQL & " AmbienteSubmetido = " & Funcoes.aspas("1") & ","
                        strSQL = strSQL & " DataHoraEnvio = GetDate(),"
                    Else
                        strSQL = strSQL & " DataEvento = " & Funcoes.SQLDate(DataHoraRecibo.Trim, "S", "DATETIME") & ","
                        strSQL = strSQL & " AmbienteSubmetido = " & Funcoes.aspas("1") & ","
                        strSQL = strSQL & " DataHoraEnvio = " & Funcoes.SQLDate(DataHoraRecibo.Trim, "S", "DATETIME") & ","  'Campo do XML não dataHoraEnvio do sistema
                    End If
                    strSQL = strSQL & " VersaoAplicProcesamento = " & Funcoes.aspas("1.00") & ","
                    If QuandoEventoManual Then
                        strSQL = strSQL & " CodigoResposta = " & Funcoes.aspas("999") & ","
                        strSQL = strSQL & " MensagemResposta = " & Funcoes.aspas("Evento Criado Manualmente pelo usuario") & ","
                    Else
                        strSQL = strSQL & " CodigoResposta = " & Funcoes.aspas(CodigoResposta) & ","
                        strSQL = strSQL & " MensagemResposta = " & Funcoes.aspas(MensagemResposta) & ","
                    End If
                    strSQL = strSQL & " CNPJCPFDest = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente) & ","
                    strSQL = strSQL & " EmailDest = " & Funcoes.aspas(EmailDest) & ","
                    ' In the table, DataHoraRecibo is the moment of recording, while the reply's
                    ' registration time went into DataEvento and DataHoraEnvio above.
                    strSQL = strSQL & " DataHoraRecibo = GetDate(),"

                    If QuandoEventoManual Then
                        strSQL = strSQL & " ProtocoloSefaz = " & Funcoes.aspas(ProtocoloSefaz) & ","
                    Else
                        strSQL = strSQL & " ProtocoloSefaz = " & Funcoes.aspas(ProtocoloSefazEvento) & ","
                    End If

                    ' Only 110192 and 110193 keep the combined procEventoNFe XML; every other type
                    ' stores an empty EventoXML.
                    If tpEvento = "110192" Or tpEvento = "110193" Then
                        strSQL = strSQL & " EventoXML = " & Funcoes.aspas(EventoXML) & " , "
                    Else
                        strSQL = strSQL & " EventoXML = '', "
                    End If
                    ' The Insucesso columns are written for every type, from the optional
                    ' arguments, which stay empty unless the caller passes them.
                    strSQL = strSQL & " Insucesso_dhTentativaEntrega = " & Funcoes.SQLDate(Insucesso_dhTentativaEntrega.Trim, "S", "DATETIME") & ","
                    strSQL = strSQL & " Insucesso_nTentativa = " & Funcoes.aspas(Insucesso_nTentativa) & ","
                    strSQL = strSQL & " Insucesso_tpMotivo = " & Funcoes.aspas(Insucesso_tpMotivo) & ","
                    strSQL = strSQL & " Insucesso_xJustMotivo = " & Funcoes.aspas(Insucesso_xJustMotivo)
                    strSQL = strSQL + " where not exists (select 1 from RFDNFEEVE with (NOLOCK)"
                    strSQL = strSQL + " where CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
                    strSQL = strSQL + " and   ChaveAcessoNFE = " & Funcoes.aspas(ChaveAcessoNFE)
                    strSQL = strSQL + " and   tpEvento = " & Funcoes.aspas(tpEvento)
                    strSQL = strSQL + " and   nSeqEvento = " & Funcoes.aspas(nSeqEvento)
                    strSQL = strSQL + " )"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    Exit While
                Catch ex As Exception
                    If ContTentativa < 5 Then
                        Continue While
                    End If
                    Throw
                End Try
            End While 'Apenas para controlar as tentativas de gravação

            ' After recording, a batch-validation caller gets the raw code and message in Mensagem
            ' and no exception. Other callers get an exception for any normalised code outside
            ' 135, 136, 155 and 573, and the stored event row remains in RFDNFEEVE in that case.
            If Origem = "ValidacaoLote" Then
                Mensagem = CodigoRespostaEvento.Trim & "-" & MensagemResposta.Trim
            Else
                If CodigoResposta <> "135" And _
                    CodigoResposta <> "136" And _
                    CodigoResposta <> "155" And _
                    CodigoResposta <> "573" Then
                    Throw New Exception("ERRO OCORRIDO NA SEFAZ: " & vbCrLf & vbCrLf & CodigoRespostaEvento.Trim & "-" & MensagemResposta.Trim)
                End If
            End If

        Catch ex As OleDb.OleDbException
            ' Both handlers wrap the message and append Etapa; the generic handler also carries
            ' the SEFAZ rejections raised above.
            Throw New Exception("Aviso do Banco de Dados: " & ex.Message & " - Etapa: " & Etapa)
        Catch ex As Exception
            Throw New Exception("Erro Transmissão à SEFAZ: " & ex.Message & " - Etapa: " & Etapa)
        Finally
            ' The work files are removed on success and on failure; File.Delete does nothing when
            ' a file is absent, as on the manual path, which never writes them.
            System.IO.File.Delete(WServ.NomeDadosXML)
            System.IO.File.Delete(WServ.NomeRespostaXML)

            If DB.State = ConnectionState.Open Then DB.Close()

        End Try

    End Sub

    ''' <summary>
    ''' WServ.ExecutaWebServicesTransmitirEvento builds and sends the event from the key, type code
    ''' and justification, and returns the reply and the procEvento XML, which is passed back
    ''' through procEventoXML. The method sets the class fields nSeqEvento to 1 and verEvento to
    ''' 1.00, applies the same code normalisation and manifestation updates as TransmitirEvento, and
    ''' inserts into RFDNFEEVE only when the code is not 999. The manual marker in
    ''' MensagemSilenciosa skips the call, as in TransmitirEvento.
    ''' </summary>
    Public Sub TransmitirEvento2(ByVal Ambiente As String, ByVal Centralizador As String, ByVal ChaveAcessoNFE As String, ByVal tpEventoCodigo As String, ByVal OpcaoCertificadoPublico As String, ByVal MySettingsPathNFeXML As String, ByVal Justificativa As String, ByVal MySettingsUsuarioLogin As String, ByVal digVal As String, ByVal Origem As String, ByRef MensagemSilenciosa As String, ByRef procEventoXML As String)

        Dim dr As OleDb.OleDbDataReader
        Dim strSQL As String = ""
        Dim QuandoEventoManual As Boolean = False

        If MensagemSilenciosa = "Evento Criado Manualmente pelo usuario" Then
            QuandoEventoManual = True
        End If

        ' Only the reply file name is set here; the Finally deletes that file.
        WServ.NomeRespostaXML = MySettingsPathNFeXML & "\" & ChaveAcessoNFE.Trim & "_RecepcaoEvento-rec.XML"

        Dim VersaoAplicProcesamento As String = ""
        Dim CodigoRespostaEvento As String = ""
        Dim MensagemResposta As String = ""
        Dim DataHoraEnvio As String = ""
        Dim ProtocoloSefazEvento As String = ""
        Dim DataHoraRecibo As String = ""

        ' Because these are class fields, a later SelectRegistro or AlterarStatusEvento on this
        ' instance targets sequence 1 with version 1.00.
        nSeqEvento = "1"
        verEvento = "1.00"

        Try

            If Not QuandoEventoManual Then

                WServ.ExecutaWebServicesTransmitirEvento(Ambiente, Centralizador, MySettingsCaixaEntradaCorrente, ChaveAcessoNFE, tpEventoCodigo, Justificativa, OpcaoCertificadoPublico, MySettingsPathNFeXML)

                ' Same normalisation as in TransmitirEvento: -01 raises, listed codes are kept,
                ' and any other code becomes 999 in the class field CodigoResposta.
                If WServ.CodigoResposta.Trim = "-01" Then
                    Throw New Exception(WServ.CodigoResposta.Trim & "-" & WServ.MensagemResposta.Trim)
                Else
                    If WServ.CodigoResposta.Trim <> "135" And _
                   WServ.CodigoResposta.Trim <> "136" And _
                   WServ.CodigoResposta.Trim <> "155" And _
                   WServ.CodigoResposta.Trim <> "573" And _
                   WServ.CodigoResposta.Trim <> "575" And _
                   WServ.CodigoResposta.Trim <> "596" And _
                   WServ.CodigoResposta.Trim <> "650" And _
                   WServ.CodigoResposta.Trim <> "655" Then

                        '-- O codigo de resposta abaixo sao considerados rejeicao. Objetivo é gravar no Monitor
                        CodigoResposta = "999"
                    Else
                        CodigoResposta = WServ.CodigoResposta.Trim
                    End If

                End If

                If CodigoResposta = "999" Then
                    If tpEventoCodigo <> "210200" And
                        tpEventoCodigo <> "210210" And
                        tpEventoCodigo <> "210220" And
                        tpEventoCodigo <> "210240" Then
                        Throw New Exception(WServ.CodigoResposta.Trim & "-" & WServ.MensagemResposta.Trim)
                    Else
                        If WServ.ProtocoloSefaz.Trim.Length = 0 Then
                            Throw New Exception("Manifestação sem Protocolo SEFAZ. Resposta: " & WServ.CodigoResposta.Trim & "-" & WServ.MensagemResposta.Trim)
                        End If
                    End If
                End If

                ' DataHoraEnvio is the send time WServ reports, later parsed with CDate for the
                ' event date; descEvento overwrites the class field with the description WServ
                ' used.
                VersaoAplicProcesamento = WServ.VersaoAplicProcesamento.Trim
                DataHoraEnvio = WServ.DataHoraEnvio
                CodigoRespostaEvento = WServ.CodigoResposta.Trim
                MensagemResposta = WServ.MensagemResposta.Trim
                DataHoraRecibo = WServ.DataHoraRegistroEvento.Trim
                ProtocoloSefazEvento = WServ.ProtocoloSefaz.Trim
                procEventoXML = WServ.EventoXML.Trim
                descEvento = WServ.descEvento.Trim()
            End If

            'Aqui começa a GRAVAÇÃO DOS DADOS NO RFDNFETABLE
            Dim ContTentativa As Integer = 0
            While True

                ContTentativa += 1
                Try

                    ' Each attempt closes and reopens DB, so a retry starts on a fresh connection
                    ' rather than one that may have failed.
                    If DB.State = ConnectionState.Open Then DB.Close()
                    If DB.State = ConnectionState.Closed Then DB.Open() 'Caso o Banco tenha caido ao longo do processo, tenta reconectar enquanto a inadimplencia não for gravada.

                    Dim RegistroExiste As Boolean = False

                    If Not QuandoEventoManual Then
                        If tpEventoCodigo = "210200" Or
                            tpEventoCodigo = "210210" Or
                            tpEventoCodigo = "210220" Or
                            tpEventoCodigo = "210240" Then

                            RegistroExiste = False
                            Dim Status As String = ""
                            Dim DataEmissao As String = ""
                            Dim DataHoraGravacaoXMLGDFE As String = ""

                            strSQL = "select d.NSU, e.Status, e.DataEmissao, e.DataHoraGravacao from RFDNFEConsultaDest d with (nolock)"
                            strSQL = strSQL & " LEFT JOIN RFDNFE e with (NOLOCK)"
                            strSQL = strSQL & " ON (" & vbTab & "e.CaixaEntrada" & vbTab & vbTab & "= d.CaixaEntrada"
                            strSQL = strSQL & " and" & vbTab & "e.ChaveAcessoNFE" & vbTab & "= d.ChaveAcessoNFE )"
                            strSQL = strSQL + " where d.CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
                            strSQL = strSQL + " and   d.ChaveAcessoNFE = " & Funcoes.aspas(ChaveAcessoNFE)
                            cmd.CommandText = strSQL
                            dr = cmd.ExecuteReader()
                            If dr.Read Then
                                Status = dr("Status").ToString.Trim
                                If dr("DataHoraGravacao").ToString.Trim.Length <> 0 Then
                                    DataHoraGravacaoXMLGDFE = Format(CDate(dr("DataHoraGravacao").ToString.Trim), "yyyy/MM/dd HH:mm:ss")
                                End If
                                If dr("DataEmissao").ToString.Trim.Length <> 0 Then
                                    DataEmissao = Format(CDate(dr("DataEmissao").ToString.Trim), "yyyy/MM/dd")
                                End If
                                RegistroExiste = True
                            End If
                            dr.Close()

                            ' Insere o registro caso ele nao exista. Motivo: Numa boa praticada, todas manifestaoes fiacam gravadas =
                            ' na tabela RFDNFEConsultaDest porém quando o evento eh criado manualmente, não passa pela consultaNFE e Download do XML
                            If Not RegistroExiste Then
                                strSQL = " INSERT INTO RFDNFEConsultaDest ("
                                strSQL = strSQL & "CaixaEntrada,"
                                strSQL = strSQL & "ChaveAcessoNFE,"
                                strSQL = strSQL & "NSU,"
                                strSQL = strSQL & "digVal,"
                                strSQL = strSQL & "Status"
                                strSQL = strSQL & ") values ("
                                strSQL = strSQL & Funcoes.aspas(MySettingsCaixaEntradaCorrente) & ","
                                strSQL = strSQL & Funcoes.aspas(ChaveAcessoNFE) & ","
                                strSQL = strSQL & Val("0") & ","
                                strSQL = strSQL & Funcoes.aspas(digVal) & ","
                                strSQL = strSQL & Funcoes.aspas("1") & ")"
                                cmd.CommandText = strSQL
                                cmd.ExecuteNonQuery()
                            End If

                            strSQL = "update RFDNFEConsultaDest set "
                            strSQL = strSQL & "StatusAnt = Status,"
                            If Status.Trim.Length <> 0 Then
                                strSQL = strSQL + "StatusXMLGDFE          = " & Funcoes.aspas(Status) & ","
                            End If
                            If IsDate(DataHoraGravacaoXMLGDFE) Then
                                strSQL = strSQL + "DataHoraGravacaoXMLGDFE = " & Funcoes.aspas(DataHoraGravacaoXMLGDFE) & ","
                            End If
                            If IsDate(DataEmissao) Then
                                strSQL = strSQL + "DataEmissao = " & Funcoes.aspas(DataEmissao) & ","
                            End If
                            ' Unlike TransmitirEvento, an empty Justificativa leaves the stored
                            ' justification unchanged instead of falling back to an event text.
                            If Justificativa.Length > 0 Then
                                strSQL = strSQL + "Justificativa =" & Funcoes.aspas(Justificativa) & ","
                            End If
                            If tpEventoCodigo = "210200" Then
                                strSQL = strSQL + "Status = '5',"
                                strSQL = strSQL + "ProtocoloSefazConfirmacao = " & Funcoes.aspas(ProtocoloSefazEvento) & ","
                                strSQL = strSQL & "DataHoraConfirmacao = " & Funcoes.SQLDate(DataHoraRecibo.Trim, "S", "DATETIME") & ","
                                strSQL = strSQL + "ConfirmacaoNSU = 0,"
                                strSQL = strSQL & "UsuarioConfirmacao = " & Funcoes.aspas(MySettingsUsuarioLogin)
                            ElseIf tpEventoCodigo = "210210" Then
                                If CodigoResposta = "650" Or CodigoResposta = "596" Then
                                    strSQL = strSQL + "Status = '6',"
                                    strSQL = strSQL & "MotivoRejeicaoCiencia = " & Funcoes.aspas(CodigoRespostaEvento.Trim & "-" & MensagemResposta.Trim) & ","
                                ElseIf CodigoResposta = "573" Then
                                    strSQL = strSQL + "Status = '8',"
                                    strSQL = strSQL & "MotivoRejeicaoCiencia = " & Funcoes.aspas(CodigoRespostaEvento.Trim & "-" & MensagemResposta.Trim) & ","
                                ElseIf CodigoResposta = "655" Then
                                    strSQL = strSQL + "Status = '8',"
                                    strSQL = strSQL & "MotivoRejeicaoCiencia = " & Funcoes.aspas(CodigoRespostaEvento.Trim & "-" & MensagemResposta.Trim) & ","
                                ElseIf CodigoResposta = "575" Then
                                    strSQL = strSQL + "Status = '7',"
                                    strSQL = strSQL & "MotivoRejeicaoCiencia = " & Funcoes.aspas(CodigoRespostaEvento.Trim & "-" & MensagemResposta.Trim) & ","
                                Else
                                    strSQL = strSQL + "Status = '2',"
                                    strSQL = strSQL + "ProtocoloSefazCiencia = " & Funcoes.aspas(ProtocoloSefazEvento) & ","
                                End If
                                strSQL = strSQL & "DataHoraCiencia = " & Funcoes.SQLDate(DataHoraRecibo.Trim, "S", "DATETIME") & ","
                                strSQL = strSQL + "CienciaNSU = 0,"
                                strSQL = strSQL & "UsuarioCiencia = " & Funcoes.aspas(MySettingsUsuarioLogin)
                            ElseIf tpEventoCodigo = "210220" Then
                                strSQL = strSQL + "Status = '3',"
                                strSQL = strSQL + "ProtocoloSefazDesconhecimento = " & Funcoes.aspas(ProtocoloSefazEvento) & ","
                                strSQL = strSQL & "DataHoraDesconhecimento = " & Funcoes.SQLDate(DataHoraRecibo.Trim, "S", "DATETIME") & ","
                                strSQL = strSQL + "DesconhecimentoNSU = 0,"
                                strSQL = strSQL & "UsuarioDesconhecimento = " & Funcoes.aspas(MySettingsUsuarioLogin)
                            ElseIf tpEventoCodigo = "210240" Then
                                strSQL = strSQL + "Status = '4',"
                                strSQL = strSQL + "ProtocoloSefazNaoRealizada = " & Funcoes.aspas(ProtocoloSefazEvento) & ","
                                strSQL = strSQL & "DataHoraNaoRealizada = " & Funcoes.SQLDate(DataHoraRecibo.Trim, "S", "DATETIME") & ","
                                strSQL = strSQL + "NaoRealizadaNSU = 0,"
                                strSQL = strSQL & "UsuarioNaoRealizada = " & Funcoes.aspas(MySettingsUsuarioLogin)
                            End If
                            strSQL = strSQL + " where CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
                            strSQL = strSQL + " and ChaveAcessoNFE = " & Funcoes.aspas(ChaveAcessoNFE)
                            cmd.CommandText = strSQL
                            cmd.ExecuteNonQuery()
                        End If
                    End If

                    ' This reads the class field CodigoResposta, which this method sets only on
                    ' the transmitted path; in manual mode the value is whatever an earlier call
                    ' last left there.
                    If CodigoResposta <> "999" Then
                        RegistroExiste = False
                        ' Checks inbox, key, type and sequence 1 before inserting, so repeating an
                        ' attempt or the whole transmission does not add a second row.
                        strSQL = "select CaixaEntrada, ChaveAcessoNFE, tpEvento, nSeqEvento from RFDNFEEVE with (nolock)"
                        strSQL += " where CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
                        strSQL += " and   ChaveAcessoNFE = " & Funcoes.aspas(ChaveAcessoNFE)
                        strSQL += " and   tpEvento = " & Funcoes.aspas(tpEventoCodigo)
                        strSQL += " and   nSeqEvento = " & Funcoes.aspas(nSeqEvento)
                        cmd.CommandText = strSQL
                        dr = cmd.ExecuteReader()
                        RegistroExiste = dr.Read
                        dr.Close()

                        If Not RegistroExiste Then

                            strSQL = " INSERT INTO RFDNFEEVE ("
                            strSQL = strSQL & " CaixaEntrada,"
                            strSQL = strSQL & " ChaveAcessoNFE,"
                            strSQL = strSQL & " tpEvento,"
                            strSQL = strSQL & " nSeqEvento,"
                            strSQL = strSQL & " CNPJCPFAutorEvento,"
                            strSQL = strSQL & " verEvento,"
                            strSQL = strSQL & " descEvento,"
                            strSQL = strSQL & " xCorrecao,"
                            strSQL = strSQL & " xJust,"
                            strSQL = strSQL & " DataEvento,"
                            strSQL = strSQL & " AmbienteSubmetido,"
                            strSQL = strSQL & " DataHoraEnvio,"
                            strSQL = strSQL & " VersaoAplicProcesamento,"
                            strSQL = strSQL & " CodigoResposta,"
                            strSQL = strSQL & " MensagemResposta,"
                            strSQL = strSQL & " CNPJCPFDest,"
                            strSQL = strSQL & " EmailDest,"
                            strSQL = strSQL & " DataHoraRecibo,"
                            strSQL = strSQL & " ProtocoloSefaz,"
                            strSQL = strSQL & " EventoXML "
                            strSQL = strSQL & " ) VALUES ("
                            strSQL = strSQL & Funcoes.aspas(MySettingsCaixaEntradaCorrente) & ","
                            strSQL = strSQL & Funcoes.aspas(ChaveAcessoNFE) & ","
                            strSQL = strSQL & Funcoes.aspas(tpEventoCodigo) & ","
                            strSQL = strSQL & Funcoes.aspas(nSeqEvento) & ","
                            strSQL = strSQL & Funcoes.aspas(MySettingsCaixaEntradaCorrente) & ","
                            strSQL = strSQL & Funcoes.aspas(verEvento) & ","
                            strSQL = strSQL & Funcoes.aspas(descEvento) & ","
                            strSQL = strSQL & Funcoes.aspas("") & ","
                            strSQL = strSQL & Funcoes.aspas(Justificativa) & ","
                            ' Transmitted events take DataEvento as the yyyy/MM/dd date of the
                            ' send time and DataHoraEnvio as the full send time, so the
                            ' DataHoraEnvio returned by WServ must be text that CDate can read.
                            ' DataHoraRecibo below receives the registration time from the reply.
                            If QuandoEventoManual Then
                                strSQL = strSQL & "GetDate(),"
                                strSQL = strSQL & Funcoes.aspas("1") & ","
                                strSQL = strSQL & "GetDate(),"
                            Else
                                strSQL = strSQL & Funcoes.aspas(Format(CDate(DataHoraEnvio.Trim), "yyyy/MM/dd")) & ","
                                strSQL = strSQL & Funcoes.aspas("1") & ","
                                strSQL = strSQL & Funcoes.SQLDate(DataHoraEnvio.Trim, "S", "DATETIME") & ","
                            End If
                            strSQL = strSQL & Funcoes.aspas("1.00") & ","
                            If QuandoEventoManual Then
                                strSQL = strSQL & Funcoes.aspas("999") & ","
                                strSQL = strSQL & Funcoes.aspas("Evento Criado Manualmente pelo usuario") & ","

                            Else
                                strSQL = strSQL & Funcoes.aspas(CodigoResposta) & ","
                                strSQL = strSQL & Funcoes.aspas(MensagemResposta) & ","
                            End If
                            strSQL = strSQL & Funcoes.aspas(MySettingsCaixaEntradaCorrente) & ","
                            strSQL = strSQL & Funcoes.aspas("") & ","
                            strSQL = strSQL & Funcoes.SQLDate(DataHoraRecibo.Trim, "S", "DATETIME") & ","

                            If QuandoEventoManual Then
                                strSQL = strSQL & Funcoes.aspas(ProtocoloSefaz) & ","
                            Else
                                strSQL = strSQL & Funcoes.aspas(ProtocoloSefazEvento) & ","
                            End If
                            ' procEventoXML, as returned by WServ, is stored for every type,
                            ' whereas TransmitirEvento keeps its XML only for 110192 and 110193.
                            strSQL = strSQL & Funcoes.aspas(procEventoXML) & ")"
                            cmd.CommandText = strSQL
                            cmd.ExecuteNonQuery()
                        End If
                    End If
                    Exit While

                Catch ex As Exception
                    If ContTentativa < 5 Then
                        Continue While
                    End If
                    Throw
                End Try
            End While 'Apenas para controlar as tentativas de gravação

            ' A batch-validation caller receives cStat and xMotivo in MensagemSilenciosa. Every
            ' other caller receives the outcome, accepted or not, as an exception starting with
            ' "Resposta do Processamento", raised after the row has been stored.
            If Origem = "ValidacaoLote" Then
                MensagemSilenciosa = "cStat=" & CodigoRespostaEvento.Trim & " - " & "xMotivo=" & MensagemResposta.Trim()
            Else
                Throw New Exception("Resposta do Processamento: " & vbCrLf & vbCrLf & CodigoRespostaEvento.Trim & "-" & MensagemResposta.Trim)
            End If

        Catch ex As OleDb.OleDbException
            Throw New Exception("Aviso do Banco de sDados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Erro Transmissão à SEFAZ: " & ex.Message)
        Finally

            System.IO.File.Delete(WServ.NomeRespostaXML)

            If DB.State = ConnectionState.Open Then DB.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Writes the events of TabEventos that are not yet stored into RFDNFEEVE, using the command
    ''' passed in so the caller's transaction applies, and sets the Houve flags and DataHoraEnvio
    ''' fields from the types found. Rows whose tpEvento is not one of the ten accepted codes are
    ''' deleted from the table itself, so the caller's DataTable changes. The table must have
    ''' ChaveAcessoDOC, tpEvento, nSeqEvento and the reply columns read below.
    ''' </summary>
    Public Sub GravarEventosGeralNFE(ByRef cmd As OleDb.OleDbCommand, ByRef TabEventos As DataTable)

        ' The flags are reset on each call, but the DataHoraEnvio fields are not, so those may
        ' still hold values from a previous note.
        HouveGravacaoRespostaEventoDeCancelamento = False
        HouveGravacaoRespostaEventoDeDesconhecimento = False
        HouveGravacaoRespostaEventoDeNaoRealizada = False

        HouveRespostaEventoDeCancelamento = False
        HouveRespostaEventoDeManifestacaoConfirmacao = False
        HouveRespostaEventoDeManifestacaoCiencia = False
        HouveRespostaEventoDeManifestacaoNaoRealizada = False
        HouveRespostaEventoDeManifestacaoDesconhecimento = False

        Dim dr As OleDb.OleDbDataReader
        Dim strSQL As String = ""
        Dim RegistroExiste As Boolean

' After a row is deleted, control jumps back here: AcceptChanges removes the row marked Deleted,
' and the loop restarts from index 0 because the following rows have shifted. Rows handled before
' the deletion are visited again; their existence check now finds the rows just inserted through
' the same command, so they are not inserted twice, and their flags are simply set again.
start:
        TabEventos.AcceptChanges()
        Dim Count As Integer
        For Count = 0 To TabEventos.Rows.Count - 1
            ' Accepted types are 110110, 110111, 210200, 210210, 210220, 210240 and the codes
            ' 999200, 999210, 999220 and 999240; any other row is removed from the table.
            If Not ((TabEventos.Rows(Count)("tpEvento").ToString.Trim = "110110") Or _
                  (TabEventos.Rows(Count)("tpEvento").ToString.Trim = "110111") Or _
                  (TabEventos.Rows(Count)("tpEvento").ToString.Trim = "210200") Or _
                  (TabEventos.Rows(Count)("tpEvento").ToString.Trim = "210210") Or _
                  (TabEventos.Rows(Count)("tpEvento").ToString.Trim = "210220") Or _
                  (TabEventos.Rows(Count)("tpEvento").ToString.Trim = "210240") Or _
                  (TabEventos.Rows(Count)("tpEvento").ToString.Trim = "999200") Or _
                  (TabEventos.Rows(Count)("tpEvento").ToString.Trim = "999210") Or _
                  (TabEventos.Rows(Count)("tpEvento").ToString.Trim = "999220") Or _
                  (TabEventos.Rows(Count)("tpEvento").ToString.Trim = "999240")) Then

                TabEventos.Rows(Count).Delete()
                GoTo start
            End If

            RegistroExiste = False

            ' Existence is checked by inbox, key from ChaveAcessoDOC, type and numeric sequence,
            ' the same columns the insert fills.
            strSQL = "select 1 from RFDNFEEVE with (nolock)"
            strSQL += " where CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
            strSQL += " and   ChaveAcessoNFE  = " & Funcoes.aspas(TabEventos.Rows(Count)("ChaveAcessoDOC").ToString.Trim)
            strSQL += " and   tpEvento = " & Funcoes.aspas(TabEventos.Rows(Count)("tpEvento").ToString.Trim)
            strSQL += " and   nSeqEvento = " & Val(TabEventos.Rows(Count)("nSeqEvento").ToString.Trim)

            cmd.CommandText = strSQL
            dr = cmd.ExecuteReader()
            RegistroExiste = dr.Read
            dr.Close()

            If Not RegistroExiste Then

                strSQL = "insert into RFDNFEEVE ("
                strSQL = strSQL & "CaixaEntrada,"
                strSQL = strSQL & "ChaveAcessoNFE,"
                strSQL = strSQL & "tpEvento,"
                strSQL = strSQL & "nSeqEvento,"
                strSQL = strSQL & "verEvento,"
                strSQL = strSQL & "CNPJCPFAutorEvento,"
                strSQL = strSQL & "descEvento,"
                strSQL = strSQL & "xCorrecao,"
                strSQL = strSQL & "xJust,"
                strSQL = strSQL & "DataEvento,"
                strSQL = strSQL & "AmbienteSubmetido,"
                strSQL = strSQL & "CodigoResposta,"
                strSQL = strSQL & "DataHoraEnvio,"
                strSQL = strSQL & "VersaoAplicProcesamento,"
                strSQL = strSQL & "MensagemResposta,"
                strSQL = strSQL & "CNPJCPFDest,"
                strSQL = strSQL & "EmailDest,"
                strSQL = strSQL & "DataHoraRecibo,"
                strSQL = strSQL & "ProtocoloSefaz,"
                strSQL = strSQL & "EventoXML"
                strSQL = strSQL & ") values ("
                strSQL = strSQL & Funcoes.aspas(MySettingsCaixaEntradaCorrente) & ","
                strSQL = strSQL & Funcoes.aspas(TabEventos.Rows(Count)("ChaveAcessoDOC").ToString.Trim) & ","
                strSQL = strSQL & Funcoes.aspas(TabEventos.Rows(Count)("tpEvento").ToString.Trim) & ","
                strSQL = strSQL & Val(TabEventos.Rows(Count)("nSeqEvento").ToString.Trim) & ","
                strSQL = strSQL & Funcoes.aspas(TabEventos.Rows(Count)("verEvento").ToString.Trim) & ","
                strSQL = strSQL & Funcoes.aspas(TabEventos.Rows(Count)("CNPJCPFAutorEvento").ToString.Trim) & ","
                strSQL = strSQL & Funcoes.aspas(TabEventos.Rows(Count)("descEvento").ToString.Trim) & ","
                strSQL = strSQL & Funcoes.aspas(TabEventos.Rows(Count)("xCorrecao").ToString.Trim) & ","
                strSQL = strSQL & Funcoes.aspas(TabEventos.Rows(Count)("xJust").ToString.Trim) & ","
                ' DataEvento goes through Funcoes.SQLDate with the SMALLDATETIME option, while the
                ' send and receipt times use DATETIME.
                strSQL = strSQL + Funcoes.SQLDate(TabEventos.Rows(Count)("DataEvento").ToString.Trim, "S", "SMALLDATETIME") & ","
                strSQL = strSQL & Funcoes.aspas(TabEventos.Rows(Count)("AmbienteSubmetido").ToString.Trim) & ","
                strSQL = strSQL & Funcoes.aspas(TabEventos.Rows(Count)("CodigoResposta").ToString.Trim) & ","
                strSQL = strSQL + Funcoes.SQLDate(TabEventos.Rows(Count)("DataHoraEnvio").ToString.Trim, "S", "DATETIME") & ","
                strSQL = strSQL & Funcoes.aspas(TabEventos.Rows(Count)("VersaoAplicProcesamento").ToString.Trim) & ","
                strSQL = strSQL & Funcoes.aspas(TabEventos.Rows(Count)("MensagemResposta").ToString.Trim) & ","
                strSQL = strSQL & Funcoes.aspas(TabEventos.Rows(Count)("CNPJCPFDest").ToString.Trim) & ","
                strSQL = strSQL & Funcoes.aspas(TabEventos.Rows(Count)("EmailDest").ToString.Trim) & ","
                strSQL = strSQL + Funcoes.SQLDate(TabEventos.Rows(Count)("DataHoraRecibo").ToString.Trim, "S", "DATETIME") & ","
                strSQL = strSQL & Funcoes.aspas(TabEventos.Rows(Count)("ProtocoloSefaz").ToString.Trim) & ","
                strSQL = strSQL & Funcoes.aspas(TabEventos.Rows(Count)("EventoXML").ToString.Trim) & ")"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                ' The Gravacao flags mark only rows newly written here, so NovaConsultarEventosXML
                ' runs the SPED procedure once for a newly found cancellation, Desconhecimento or
                ' NaoRealizada event, not on every query. The 999220 and 999240 codes count the
                ' same as 210220 and 210240.
                If TabEventos.Rows(Count)("tpEvento").ToString.Trim = "110111" Then
                    HouveGravacaoRespostaEventoDeCancelamento = True
                End If

                If TabEventos.Rows(Count)("tpEvento").ToString.Trim = "210220" Or _
                   TabEventos.Rows(Count)("tpEvento").ToString.Trim = "999220" Then
                    HouveGravacaoRespostaEventoDeDesconhecimento = True
                End If

                If TabEventos.Rows(Count)("tpEvento").ToString.Trim = "210240" Or _
                   TabEventos.Rows(Count)("tpEvento").ToString.Trim = "999240" Then
                    HouveGravacaoRespostaEventoDeNaoRealizada = True
                End If
            End If

            ' The Resposta flags and send times are set for every matching row, whether it was
            ' stored before or not; CDate needs a readable DataHoraEnvio in the row, and an empty
            ' value raises.
            If TabEventos.Rows(Count)("tpEvento").ToString.Trim = "110111" Then
                HouveRespostaEventoDeCancelamento = True
                DataHoraEnvioEventoDeCancelamento = Format(CDate(TabEventos.Rows(Count)("DataHoraEnvio").ToString.Trim), "yyyy/MM/dd HH:mm:ss")
            End If
            If TabEventos.Rows(Count)("tpEvento").ToString.Trim = "210200" Or
               TabEventos.Rows(Count)("tpEvento").ToString.Trim = "999200" Then
                HouveRespostaEventoDeManifestacaoConfirmacao = True
                DataHoraEnvioEventoDeManifestacaoConfirmacao = Format(CDate(TabEventos.Rows(Count)("DataHoraEnvio").ToString.Trim), "yyyy/MM/dd HH:mm:ss")
            End If
            If TabEventos.Rows(Count)("tpEvento").ToString.Trim = "210210" Or
               TabEventos.Rows(Count)("tpEvento").ToString.Trim = "999210" Then
                HouveRespostaEventoDeManifestacaoCiencia = True
                DataHoraEnvioEventoDeManifestacaoCiencia = Format(CDate(TabEventos.Rows(Count)("DataHoraEnvio").ToString.Trim), "yyyy/MM/dd HH:mm:ss")
            End If
            If TabEventos.Rows(Count)("tpEvento").ToString.Trim = "210240" Or
               TabEventos.Rows(Count)("tpEvento").ToString.Trim = "999240" Then
                HouveRespostaEventoDeManifestacaoNaoRealizada = True
                DataHoraEnvioEventoDeManifestacaoNaoRealizada = Format(CDate(TabEventos.Rows(Count)("DataHoraEnvio").ToString.Trim), "yyyy/MM/dd HH:mm:ss")
            End If
            If TabEventos.Rows(Count)("tpEvento").ToString.Trim = "210220" Or
               TabEventos.Rows(Count)("tpEvento").ToString.Trim = "999220" Then
                HouveRespostaEventoDeManifestacaoDesconhecimento = True
                DataHoraEnvioEventoDeManifestacaoDesconhecimento = Format(CDate(TabEventos.Rows(Count)("DataHoraEnvio").ToString.Trim), "yyyy/MM/dd HH:mm:ss")
            End If
        Next Count

    End Sub

    ''' <summary>
    ''' Records the events known for one note, propagates cancellation to the note tables and
    ''' returns the number of rows in WServ.TabelaEventos. When WServ holds no events yet, it first
    ''' queries the key through ExecutaWebServicesConsultaNFE and then uses whatever event table
    ''' WServ holds. All writes on DB run in one transaction that is committed at the end or rolled
    ''' back on error. The SPED procedure runs on a second connection to the MYGASGER database,
    ''' outside that transaction.
    ''' </summary>
    Public Function NovaConsultarEventosXML(ByRef oCertificadoPublico As X509Certificate2, ByVal OpcaoCertificadoPublico As String, ByVal CNPJCPFEmitente As String, ByVal Serie As String, ByVal Numero As String, ByVal _ChaveAcessoNFE As String, ByVal Status As String, ByVal MySettingsPathNFeWSDL As String, ByVal MySettingsCertificadoSerial As String, ByVal MySettingsPathNFeXML As String, ByVal MySettingsConnectionStringMYGASGER As String, ByVal Centralizador As String, ByVal TSPED As String) As Integer

        NovaConsultarEventosXML = 0

        WServ.ChaveAcessoNFE = _ChaveAcessoNFE
        WServ.IE = ""

        'SEGUNDA TENTATIVA------------DOWNLOAD DE EVENTO <NÃO EXISTE> QUANTO NUNCA FOI INTEIRA OPERACAO
        Dim DB2 As New OleDbConnection
        ' Second connection, used only for the stored procedure; it is opened only when that call
        ' is needed and is closed in the Finally.
        Dim cmd2 As New OleDbCommand
        DB2.ConnectionString = MySettingsConnectionStringMYGASGER
        cmd2.Connection = DB2

        Dim dr As OleDbDataReader
        Dim strSQL As String = ""
        Dim CodigoUF As String

        Dim VersaoDados As String

        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            ' Clearing the code first keeps a reply from an earlier call from triggering the
            ' cancellation updates when no new query is made.
            WServ.CodigoResposta = ""
            If WServ.TabelaEventos.Rows.Count = 0 Then

                ' The UF code is derived from the first two characters of the access key through
                ' Funcoes.CodigoUFCodigo; the environment and data version are fixed here and
                ' override what TransmitirEvento may have left in WServ.
                CodigoUF = Funcoes.CodigoUFCodigo(_ChaveAcessoNFE.Substring(0, 2))

                WServ.Ambiente = "1"
                WServ.UF = CodigoUF
                WServ.CertificadoSerial = MySettingsCertificadoSerial

                VersaoDados = "3.10"
                WServ.VersaoDados = VersaoDados

                WServ.NomeDadosXML = MySettingsPathNFeXML & "\ConsultaNFe-ped.XML"
                WServ.NomeRespostaXML = MySettingsPathNFeXML & "\ConsultaNFe-rec.XML"
                WServ.ExecutaWebServicesConsultaNFE(Centralizador, MySettingsCaixaEntradaCorrente, _ChaveAcessoNFE, OpcaoCertificadoPublico, MySettingsPathNFeXML)

                If WServ.CodigoResposta.Trim = "-01" Then
                    Throw New Exception("Erro - Retorno da Verificação na SEFAZ da chave: " & _ChaveAcessoNFE.Trim & " - " & WServ.CodigoResposta.Trim() & " - " & WServ.MensagemResposta)
                End If
            End If

            If WServ.TabelaEventos.Rows.Count > 0 Then
                ' cmd is bound to the transaction, so GravarEventosGeralNFE and the updates below
                ' commit or roll back together.
                objTran = DB.BeginTransaction
                cmd.Transaction = objTran

                GravarEventosGeralNFE(cmd, WServ.TabelaEventos)

                Dim IMPSPED As String = ""
                Dim SIM As Boolean = False
                Dim AlinhaSpedIND_OPER As String = ""

                ' Only notes in one of these statuses are updated. The RFDNFE update itself
                ' restricts further to 4, W, C and 7, so a note in E or < gets the TORROREXNota1
                ' change but keeps its RFDNFE status.
                If Status = "4" Or
                    Status = "W" Or
                    Status = "C" Or
                    Status = "7" Or
                    Status = "E" Or
                    Status = "<" Then
                    ' Query codes 101, 151 or 155, or a cancellation event anywhere in the table,
                    ' mark the note cancelled: ComandoNFP becomes C with a motive naming the
                    ' source. RFDNFE gets E when the cancellation came from an event and C when it
                    ' came only from the code; the labels in PopulaGridNotasNFEEventosSaidas read
                    ' E as cancelled via event and C as cancelled still without XML.
                    If WServ.CodigoResposta.Trim() = "101" Or WServ.CodigoResposta.Trim() = "151" Or WServ.CodigoResposta.Trim() = "155" Or HouveRespostaEventoDeCancelamento = True Then

                        strSQL = "update TORROREXNota1 set "
                        If HouveRespostaEventoDeCancelamento = True Then
                            strSQL = strSQL & "ComandoNFP = " & Funcoes.aspas("C") & ","
                            strSQL = strSQL & "MotivoCancelamento = " & Funcoes.aspas("Cancelado via Evento")
                        Else
                            strSQL = strSQL & "ComandoNFP = " & Funcoes.aspas("C") & ","
                            strSQL = strSQL & "MotivoCancelamento = " & Funcoes.aspas("Cancelado via XML")
                        End If
                        strSQL = strSQL + " where CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
                        strSQL = strSQL + " and CNPJCPFEmitente = " & Funcoes.aspas(CNPJCPFEmitente)
                        strSQL = strSQL + " and Serie = " & Funcoes.aspas(Serie)
                        ' Numero is compared through Val, so leading zeros and spaces do not
                        ' matter, while the series is compared as text.
                        strSQL = strSQL + " and Numero = " & Val(Numero)
                        cmd.CommandText = strSQL
                        cmd.ExecuteNonQuery()

                        strSQL = "update RFDNFE set "
                        If HouveRespostaEventoDeCancelamento = True Then
                            strSQL = strSQL & "Status = 'E'"
                        Else
                            strSQL = strSQL & "Status = 'C'"
                        End If
                        strSQL = strSQL + " where CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
                        strSQL = strSQL + " and CNPJCPFEmitente = " & Funcoes.aspas(CNPJCPFEmitente)
                        strSQL = strSQL + " and Serie = " & Funcoes.aspas(Serie)
                        strSQL = strSQL + " and Numero = " & Val(Numero)
                        strSQL = strSQL + " and ChaveAcessoNFE = " & Funcoes.aspas(_ChaveAcessoNFE)
                        strSQL += " and Status IN ('4', 'W', 'C', '7')"
                        cmd.CommandText = strSQL
                        cmd.ExecuteNonQuery()

                    End If

                    ' SPED data is read when the code indicates cancellation or when a
                    ' cancellation, Desconhecimento or NaoRealizada event was newly inserted.
                    ' TipoEntrada X sets IND_OPER 0 and falls back to the entry date, or to the
                    ' emission date when the entry date is null. Any other value sets IND_OPER 1
                    ' and falls back to the emission date. The fallback applies only when the
                    ' class field DataEmissao is empty.
                    If WServ.CodigoResposta.Trim() = "101" Or WServ.CodigoResposta.Trim() = "151" Or WServ.CodigoResposta.Trim() = "155" Or HouveGravacaoRespostaEventoDeCancelamento = True Or HouveGravacaoRespostaEventoDeDesconhecimento = True Or HouveGravacaoRespostaEventoDeNaoRealizada = True Then

                        strSQL = "select TipoEntrada, DataEmissao, DataEntradaSaidaApuracao = isnull(DataEntradaSaida, DataEmissao), DataHoraIMPSped"
                        strSQL = strSQL & " from TORROREXNota1 (NOLOCK)"
                        strSQL = strSQL + " where CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
                        strSQL = strSQL + " and CNPJCPFEmitente = " & Funcoes.aspas(CNPJCPFEmitente)
                        strSQL = strSQL + " and Serie = " & Funcoes.aspas(Serie)
                        strSQL = strSQL + " and Numero = " & Val(Numero)
                        cmd.CommandText = strSQL
                        cmd.ExecuteNonQuery()
                        dr = cmd.ExecuteReader()

                        If dr.Read Then

                            If dr("TipoEntrada").ToString.Trim = "X" Then
                                AlinhaSpedIND_OPER = "0"
                                DataEmissao = IIf(DataEmissao.Trim <> "", DataEmissao.Trim, dr("DataEntradaSaidaApuracao").ToString.Trim)
                            Else
                                AlinhaSpedIND_OPER = "1"
                                DataEmissao = IIf(DataEmissao.Trim <> "", DataEmissao.Trim, dr("DataEmissao").ToString.Trim)

                            End If

                            ' DataHoraIMPSped is empty text when the column is null, which decides
                            ' below whether an external emitter's note gets a procedure call.
                            IMPSPED = dr("DataHoraIMPSped").ToString.Trim
                        End If
                        dr.Close()

                        SIM = True
                    End If

                    ' The SPED call needs a status, a series, a nonzero number, TSPED set to S,
                    ' and at least one newly inserted cancellation, Desconhecimento or
                    ' NaoRealizada event.
                    If Status.Trim.Length <> 0 And Serie.Trim.Length <> 0 And Val(Numero) <> 0 Then
                        If TSPED = "S" And (HouveGravacaoRespostaEventoDeCancelamento = True Or HouveGravacaoRespostaEventoDeDesconhecimento = True Or HouveGravacaoRespostaEventoDeNaoRealizada = True) Then

                            If DB.State = ConnectionState.Closed Then DB.Open()
                            Dim ImportarNotasBarradasProxDiaUtil As String = ""

                            'Utilizando o CPF~CNPJ e IND_OPER pode-se determinar se a empresa já foi iniciada para poder gerar o Sped ICMS
                            cmd.Connection = DB     'Esta linha foi feita para proteger o Banco de dados

                            ' Reads the inbox option, defaulting to N when null; if several rows
                            ' match, the value of the last one read is kept.
                            strSQL = "select ImportarNotasBarradasProxDiaUtil = isnull(ImportarNotasBarradasProxDiaUtil,'N')"
                            strSQL = strSQL & " from TORROREXCaixaEntrada "
                            strSQL = strSQL & " WHERE Identificacao = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)

                            cmd.CommandTimeout = 60 ' 1 minuto é suficiente, o proble deve estar na tabela e unica solução é o repacking
                            cmd.CommandText = strSQL

                            cmd.ExecuteNonQuery()
                            dr = cmd.ExecuteReader()

                            While dr.Read

                                ImportarNotasBarradasProxDiaUtil = dr("ImportarNotasBarradasProxDiaUtil").ToString.Trim

                            End While

                            dr.Close()

                            ' Inserindo nfe no historico do sped

                            ' Verifica se Conexao está aberta
                            If DB2.State = ConnectionState.Closed Then DB2.Open()

                            ' The @Funcao choice, for IND_OPER 0: a note whose emitter differs
                            ' from the inbox identifier gets C when DataHoraIMPSped is set and no
                            ' call otherwise, while a note from the inbox itself gets A. For any
                            ' other IND_OPER, including the empty value left when no note row was
                            ' read, only a newly inserted cancellation gives A. An empty strSQL
                            ' means the call is skipped.
                            strSQL = "EXEC PrTORROREXTurboSpedTicket "
                            If AlinhaSpedIND_OPER = "0" Then
                                If CNPJCPFEmitente <> MySettingsCaixaEntradaCorrente Then
                                    If IMPSPED = "" Then
                                        strSQL = ""
                                    Else
                                        strSQL = strSQL & " @Funcao = 'C',"
                                    End If
                                Else
                                    strSQL = strSQL & " @Funcao = 'A',"
                                End If
                            Else
                                If HouveGravacaoRespostaEventoDeCancelamento = True Then
                                    strSQL = strSQL & " @Funcao = 'A',"
                                Else
                                    strSQL = ""
                                End If
                            End If
                            If strSQL <> "" Then
                                strSQL += " @IND_OPER = " & Funcoes.aspas(AlinhaSpedIND_OPER) & ","
                                strSQL += " @TipoArquivo = " & Funcoes.aspas("NFE") & ","
                                strSQL += " @COD_MOD = " & Funcoes.aspas("55") & ","
                                strSQL += " @Centralizador = " & Funcoes.aspas(Centralizador) & ","
                                strSQL += " @CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente) & ","
                                ' DataMovimento is DataEmissao read with CDate and sent as
                                ' yyyy/MM/dd, so an empty date at this point raises and rolls the
                                ' transaction back before the procedure runs.
                                strSQL += " @DataMovimento = " & Funcoes.aspas(Format(CDate(DataEmissao), "yyyy/MM/dd")) & ","
                                strSQL += " @NroFabricacao = NULL,"
                                strSQL += " @SeqRecepcao = NULL,"
                                strSQL += " @CNPJCPFEmitente = " & Funcoes.aspas(CNPJCPFEmitente) & ","
                                strSQL += " @Serie = " & Funcoes.aspas(Serie.Trim()) & ","
                                strSQL += " @Numero = " & Funcoes.aspas(Numero) & ","
                                strSQL += " @ChaveAcessoDOC = " & Funcoes.aspas(_ChaveAcessoNFE) & ","
                                strSQL += " @ImportarNotasBarradasProxDia = " & Funcoes.aspas(ImportarNotasBarradasProxDiaUtil)

                                ' Executar SQL
                                cmd2.CommandText = strSQL
                                ' The procedure runs on DB2 outside objTran, so a failure after
                                ' this point rolls back the DB writes but not the procedure's
                                ' effects.
                                cmd2.ExecuteNonQuery()
                            End If

                        End If
                    End If
                End If

                objTran.Commit()
            End If
            ' The count is returned after the commit; when the table is still empty after the
            ' query, the method returns 0 without opening a transaction.
            Return WServ.TabelaEventos.Rows.Count
        Catch ex As Exception
            ' Rollback happens only while DB is open and the transaction is still live;
            ' objTran.Connection becomes Nothing once a transaction has been committed or rolled
            ' back, which also covers a transaction left over from an earlier call.
            If DB.State = ConnectionState.Open Then If objTran IsNot Nothing AndAlso objTran.Connection IsNot Nothing Then objTran.Rollback()
            Throw New Exception("Processo Interrompido com Erro - " & ex.Message.Trim)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
            If DB2.State = ConnectionState.Open Then DB2.Close()
        End Try

    End Function

    ''' <summary>
    ''' Stamps DataHoraUltimaConsultaEvento with the database time on the note that matches inbox,
    ''' emitter, series, number and key; if any of them differ, no row changes.
    ''' </summary>
    Public Sub RegistraPesquisaEvento(ByVal _CNPJCPFEmitente As String, ByVal _Serie As String, ByVal _Numero As String, ByVal _ChaveAcessoNFE As String)

        Dim strSQL As String = ""

        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            strSQL = "update TORROREXNota1 set "
            strSQL = strSQL & " DataHoraUltimaConsultaEvento = getdate()"
            strSQL = strSQL + " where CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
            strSQL = strSQL + " and CNPJCPFEmitente = " & Funcoes.aspas(_CNPJCPFEmitente)
            strSQL = strSQL + " and Serie = " & Funcoes.aspas(_Serie)
            strSQL = strSQL + " and Numero = " & Val(_Numero)
            strSQL = strSQL + " and ChaveAcessoNFE = " & Funcoes.aspas(_ChaveAcessoNFE)
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            Throw New Exception("Processo Interrompido com Erro - " & ex.Message.Trim)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Marks a note cancelled from the values of a cancellation reply. RFDNFE gets status 7 with
    ''' the reply fields and CodMsgSefaz 101, and TORROREXNota1 gets ComandoNFP C. The motive in
    ''' both tables is the first 30 characters of TextoEvento, or all of it when shorter. The two
    ''' updates run without a transaction, so if the second fails the first stays applied; True is
    ''' returned only after both succeed.
    ''' </summary>
    Public Function EnviarXMLParaCancelamentoNaoAtualizadoNaTransmissaoEvento(ByVal TextoEvento As String, ByVal vVersaoAplicProcesamento As String, ByVal vCodigoResposta As String, ByVal vMensagemResposta As String, ByVal vDataHoraRegistroEvento As String, ByVal vProtocoloSefaz As String, ByVal SeqRecepcao As String, ByVal _Serie As String, ByVal _Numero As String, ByVal _ChaveAcessoNFE As String) As Boolean

        EnviarXMLParaCancelamentoNaoAtualizadoNaTransmissaoEvento = False
        Dim strSQL As String = ""

        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            strSQL = "update RFDNFE set "
            strSQL = strSQL & " Motivo = " & Funcoes.aspas(Mid(TextoEvento, 1, 30)) & ","

            strSQL = strSQL & " ProtocoloXMLCancel = '',"
            strSQL = strSQL & " VersaoAplicProcesamento = " & Funcoes.aspas(vVersaoAplicProcesamento) & ","
            strSQL = strSQL & " CodigoResposta          = " & Funcoes.aspas(vCodigoResposta) & ","
            strSQL = strSQL & " MensagemResposta        = " & Funcoes.aspas(vMensagemResposta) & ","
            strSQL = strSQL & " CodMsgSefaz        = " & Funcoes.aspas("101") & ","
            strSQL = strSQL & " MsgSefaz           = " & Funcoes.aspas("") & ","
            strSQL = strSQL & " ReciboSefaz        = " & Funcoes.aspas("") & ","
            strSQL = strSQL & " DataHoraRecibo     = " & Funcoes.SQLDate(vDataHoraRegistroEvento.Trim, "S", "DATETIME") & ","
            strSQL = strSQL & " ProtocoloSefaz     = " & Funcoes.aspas(vProtocoloSefaz) & ","
            strSQL = strSQL & " status = " & Funcoes.aspas("7")
            strSQL = strSQL & " where ChaveAcessoNFE = " & Funcoes.aspas(_ChaveAcessoNFE)
            ' The RFDNFE row is chosen by key, numeric SeqRecepcao and inbox, while the
            ' TORROREXNota1 update below is chosen by series, number, key and inbox.
            strSQL = strSQL & " and SeqRecepcao = " & Val(SeqRecepcao)
            strSQL = strSQL & " and CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()

            strSQL = "update TORROREXNota1 set "
            strSQL = strSQL & " MotivoCancelamento = " & Funcoes.aspas(Mid(TextoEvento, 1, 30)) & ","
            strSQL = strSQL & " ComandoNFP = 'C'"
            strSQL = strSQL & " where Serie  = " & Funcoes.aspas(_Serie)
            strSQL = strSQL & " and Numero   = " & Val(_Numero)
            strSQL = strSQL & " and ChaveAcessoNFE = " & Funcoes.aspas(_ChaveAcessoNFE)
            strSQL = strSQL & " and CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()

            EnviarXMLParaCancelamentoNaoAtualizadoNaTransmissaoEvento = True

        Catch ex As OleDb.OleDbException
            Throw New Exception("Aviso do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem do Processamento: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns fixed values through the ByRef parameters: tpAmb "1" and "1.00" for the data, layout
    ''' and receipt-confirmation versions.
    ''' </summary>
    Public Sub DefineParametrosVersaoWebServiceManifestacao(ByRef tpAmb As String, ByRef VersaoDados As String, ByRef VersaoLayOut As String, ByRef VersaoConfRecebtoEvento As String)

        tpAmb = "1"
        VersaoDados = "1.00"
        VersaoLayOut = "1.00"
        VersaoConfRecebtoEvento = "1.00"

    End Sub

    ''' <summary>
    ''' Deletes an inbox's events whose destination row has a ciência rejection motive and no
    ''' confirmation, Desconhecimento or NaoRealizada time and no ciência protocol. It first lists
    ''' the rows under the same condition and writes one log line per event through
    ''' Funcoes.GravaLogOperacao, then removes them in one statement. DB is opened before the Try,
    ''' so a failed open reaches the caller unwrapped.
    ''' </summary>
    Public Sub HigienizarEventosNaoDestinatario(ByVal CaixaEntrada As String, ByVal ArquivoLogOperacao As String)
        Dim dr As OleDb.OleDbDataReader
        If DB.State = ConnectionState.Closed Then DB.Open()
        Dim strSQL As String = ""
        Try
            strSQL = "SELECT CaixaEntrada, ChaveAcessoNFE," & vbTab & "tpEvento, descEvento, ProtocoloSefaz"
            strSQL += " FROM RFDNFEEVE "
            strSQL += " where  CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            strSQL += " and   exists (select 1  from RFDNFEConsultaDest n with (NOLOCK)"
            strSQL += " where" & vbTab & "n.CaixaEntrada = RFDNFEEVE.CaixaEntrada"
            strSQL += " and    n.ChaveAcessoNFE = RFDNFEEVE.ChaveAcessoNFE"
            strSQL += " and    isnull(n.MotivoRejeicaoCiencia,'') <> ''"
            strSQL += " and   DataHoraDesconhecimento IS NULL"
            strSQL += " and   DataHoraNaoRealizada IS NULL"
            strSQL += " and   DataHoraConfirmacao IS NULL"
            strSQL += "  and  isnull(ProtocoloSefazCiencia,'') = ''"
            strSQL += " )"
            cmd.CommandText = strSQL
            dr = cmd.ExecuteReader
            While dr.Read
                Dim MsgLog As String = ""
                MsgLog = "Evento Eliminado - Caixa Entrada : " & dr("CaixaEntrada").ToString.Trim _
                    & " ChaveAcesso : " & dr("ChaveAcessoNFE").ToString.Trim _
                    & " Tipo Evento : " & dr("tpEvento").ToString.Trim & " - " & dr("descEvento").ToString.Trim _
                    & " Protocolo : " & dr("ProtocoloSefaz").ToString.Trim
                Funcoes.GravaLogOperacao("", CaixaEntrada, MsgLog, ArquivoLogOperacao)
            End While
            dr.Close()

            ' The delete repeats the select's condition word for word; keeping the two identical
            ' is what makes the log match the rows removed.
            strSQL = "delete RFDNFEEVE"
            strSQL += " where  CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            strSQL += " and   exists (select 1  from RFDNFEConsultaDest n with (NOLOCK)"
            strSQL += " where" & vbTab & "n.CaixaEntrada = RFDNFEEVE.CaixaEntrada"
            strSQL += " and    n.ChaveAcessoNFE = RFDNFEEVE.ChaveAcessoNFE"
            strSQL += " and    isnull(n.MotivoRejeicaoCiencia,'') <> ''"
            strSQL += " and   DataHoraDesconhecimento IS NULL"
            strSQL += " and   DataHoraNaoRealizada IS NULL"
            strSQL += " and   DataHoraConfirmacao IS NULL"
            strSQL += "  and  isnull(ProtocoloSefazCiencia,'') = ''"
            strSQL += " )"
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            Throw New Exception("Erro : " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the key already has a manifestation that conflicts with TpEvento within
    ''' the inbox. For 210200 or 210210 that means an existing 210220 or 210240; for 210220 or
    ''' 210240 it means an existing 210200. Any other TpEvento adds no type filter, so any event at
    ''' all on the key returns True.
    ''' </summary>
    Public Function VerificaRetificacao(ByVal TpEvento As String, ByVal ChaveAcessoNfe As String) As Boolean
        VerificaRetificacao = False
        If DB.State = ConnectionState.Closed Then DB.Open()

        Dim strSQL As String = ""
        Try
            strSQL = "Select count(*) from RFDNFEEVE"
            strSQL += " where  CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
            strSQL += " AND" & vbTab & "ChaveAcessoNFE = " & Funcoes.aspas(ChaveAcessoNfe)
            If TpEvento = "210200" Or TpEvento = "210210" Then
                strSQL = strSQL + " and TpEvento in ('210220', '210240') "
            ElseIf TpEvento = "210220" Or TpEvento = "210240" Then
                strSQL = strSQL + " and TpEvento in ('210200')"
            End If

            cmd.CommandText = strSQL
            ' COUNT(*) always returns one row, so ExecuteScalar yields a number here and the
            ' comparison is numeric.
            If cmd.ExecuteScalar > 0 Then
                VerificaRetificacao = True
            End If

        Catch ex As Exception
            Throw New Exception("Erro : " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        Return VerificaRetificacao

    End Function

    ''' <summary>
    ''' Lists the inbox's outgoing notes (TipoSaida X) whose destination status is 3 with a
    ''' Desconhecimento time in range, or 4 with a NaoRealizada time in range, with status labels
    ''' and user names. The result is bound to the grid when one is given; otherwise it is copied
    ''' into TabelaChaves, but only when the caller passed a table rather than Nothing. Optional
    ''' comma lists narrow the result by access key or by note number.
    ''' </summary>
    Public Sub PopulaGridNotasNFEEventosSaidas(ByRef DataGridView1 As DataGridView, ByVal CaixaEntrada As String, ByVal DataInicio As String, ByVal DataFinal As String, ByRef TabelaChaves As DataTable, ByVal FiltroChave As String, ByVal FiltroNFE As String)
        Dim strSQL As String = ""
        Dim ds As DataSet
        Dim da As OleDbDataAdapter
        Try
            If DataGridView1 IsNot Nothing Then
                DataGridView1.DataSource = Nothing
                DataGridView1.Rows.Clear()
                DataGridView1.Columns.Clear()
            End If
            If DB.State = ConnectionState.Closed Then DB.Open()
            strSQL = " select"
            ' The note number is taken as nine characters starting at position 26 of the access
            ' key, converted to int; the number filter below uses the same expression.
            strSQL += " NumeroNFE = convert(int, substring(d.ChaveAcessoNFE,26,9)),"
            strSQL += " DataEmissao = isnull(d.DataEmissao,e.dataemissao), "

            strSQL += " n.CnpjCpf,"
            strSQL += " n.RazaoSocial,"

            strSQL += " d.ChaveAcessoNFE,"
            strSQL += " d.DataHoraConsulta,"

            ' Status and StatusXMLGDFE append a label to the raw code, so 3 becomes
            ' "3-Desconhecimento da Operação". An unlisted destination code gives a null Status
            ' because that CASE has no ELSE, while StatusXMLGDFE falls back to the bare code.
            strSQL += " Status = d.status + case when d.status = '1' then '-Não Manifestado' "
            strSQL += " when d.status = '2' then '-Ciência da Operação' "
            strSQL += " when d.status = '3' then '-Desconhecimento da Operação' "
            strSQL += " when d.status = '4' then '-Operação Não Realizada' "
            strSQL += " when d.status = '5' then '-Conf. Operação/Validação' "
            strSQL += " when d.status = '6' then '-Ciência Rejeitada' "
            strSQL += " when d.status = '7' then '-Destinatario Divergente' "
            strSQL += " when d.status = '8' then '-Ciência Duplicada' end,"

            strSQL += " DataHoraConsultaEventoRobo,"
            strSQL += " ValorTotal = isnull(e.ValorTotal,d.ValorTotal) ,"
            strSQL += " StatusXMLGDFE = isnull(e.Status,'') + case when isnull(e.Status,'') = '4' then '-Processadas pela SEFAZ' "
            strSQL += " when isnull(e.Status,'') = '7' then '-Canceladas' "
            strSQL += " when isnull(e.Status,'') = 'X' then '-Impedidas para o SPED' "
            strSQL += " when isnull(e.Status,'') = 'C' then '-Canceladas ainda sem XML' "
            strSQL += " when isnull(e.Status,'') = 'E' then '-Canceladas via Evento' else '' end,"
            strSQL += " DataHoraGravacaoXMLGDFE = e.DataHoraGravacao,"

            strSQL += " d.DataHoraDesconhecimento,"
            strSQL += " d.UsuarioDesconhecimento,"
            strSQL += " IdentificaoUsuarioDesconhecimento=u2.nome,"
            strSQL += " d.DataHoraNaoRealizada,"
            strSQL += " d.UsuarioNaoRealizada,"
            strSQL += " Observacao = 'Notas fiscais de Saida que tenham Evento Manifestação de Desconhecimento ou Operação Realizada.',"
            strSQL += " IdentificacaoUsuarioNaoRealizada=u3.nome"
            strSQL += " from RFDNFEConsultaDest d with (nolock) "
            strSQL += " LEFT JOIN RFDNFE e with (NOLOCK) ON (" & vbTab & "e.CaixaEntrada = d.CaixaEntrada and" & vbTab & "e.ChaveAcessoNFE = d.ChaveAcessoNFE ) "
            strSQL += " LEFT JOIN TORROREXNota1 n with (NOLOCK) ON ( e.CaixaEntrada = n.CaixaEntrada and e.CNPJCPFEmitente" & vbTab & "= n.CNPJCPFEmitente and" & vbTab & "e.Serie" & vbTab & "= n.Serie and e.Numero = n.Numero ) "
            ' Users are joined by CPF only when the CPF is non-blank, so an empty user column
            ' never matches a user record with a blank CPF.
            strSQL += " LEFT JOIN Usuario u2 with (NOLOCK) ON (u2.cpf=d.UsuarioDesconhecimento) and len(rtrim(u2.cpf))>0 "
            strSQL += " LEFT JOIN Usuario u3 with (NOLOCK) ON (u3.cpf=d.UsuarioNaoRealizada) and len(rtrim(u3.cpf))>0 "
            strSQL += " LEFT JOIN Usuario u5 with (NOLOCK) ON (u5.cpf=d.UsuarioDownloadNFE) and len(rtrim(u5.cpf))>0 "
            strSQL += " where d.CaixaEntrada = d.CaixaEntrada "

            strSQL += " and d.CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            ' A condition on n in the WHERE drops rows where the left join found no note, so only
            ' notes present in TORROREXNota1 appear.
            strSQL += " and n.TipoSaida = 'X'"
            strSQL += " and ("
            strSQL += " (d.Status = '3'"
            ' Dates are read with CDate and sent as yyyy/MM/dd. The end bound gets 23:59:59 so the
            ' whole final day is included: a final day D compares against 'D 23:59:59'.
            strSQL = strSQL + " and d.DataHoraDesconhecimento >= " & Funcoes.aspas(Format(CDate(DataInicio), "yyyy/MM/dd"))
            strSQL = strSQL + " and d.DataHoraDesconhecimento <= " & Funcoes.aspas((Format(CDate(DataFinal), "yyyy/MM/dd")) & " 23:59:59") & ")"
            strSQL += " or (d.Status = '4'"
            strSQL = strSQL + " and d.DataHoraNaoRealizada >= " & Funcoes.aspas(Format(CDate(DataInicio), "yyyy/MM/dd"))
            strSQL = strSQL + " and d.DataHoraNaoRealizada <= " & Funcoes.aspas((Format(CDate(DataFinal), "yyyy/MM/dd")) & " 23:59:59") & ")"
            strSQL += " )"

            If FiltroChave.Trim.Length <> 0 Then
                Dim ChavesTemp As String = FiltroChave.Trim
                Dim Filtro As String = ""
                ' Keys are split on commas and trimmed, blanks are skipped, and each key is passed
                ' through Funcoes.aspas, so "K1, ,K2" gives an IN list with two keys.
                Dim Array() As String = ChavesTemp.Split(",")
                For j As Integer = 0 To Array.Length - 1
                    If Array(j).Trim.Length <> 0 Then
                        Filtro += Funcoes.aspas(Array(j).Trim) & ","
                    End If
                Next j
                Filtro = Mid(Filtro, 1, Filtro.Length - 1)
                strSQL = strSQL & " and d.ChaveAcessoNFE in (" & Filtro & ")"
            End If

            If FiltroNFE.Trim.Length <> 0 Then
                Dim Filtro As String = ""
                Dim Array() As String = FiltroNFE.Split(",")
                For j As Integer = 0 To Array.Length - 1
                    If Array(j).Trim.Length <> 0 Then
                        ' Each number is parsed as Long in the invariant culture and written back,
                        ' so "007" becomes 7 and non-numeric text raises; the result matches the
                        ' int taken from the key segment.
                        Filtro += Long.Parse(Array(j).Trim, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture) + ","
                    End If
                Next j
                Filtro = Mid(Filtro, 1, Filtro.Length - 1)
                strSQL = strSQL & " and convert(int, substring(d.ChaveAcessoNFE,26,9)) in (" & Filtro & ")"
            End If

            strSQL += " order by d.RazaoSocialEmitente"
            ' Timeout 0 removes the limit; because cmd is shared, it stays 0 for later queries on
            ' this instance until another method, such as NovaConsultarEventosXML, sets it again.
            cmd.CommandTimeout = 0
            cmd.CommandText = strSQL
            ds = New DataSet()
            da = New OleDbDataAdapter()
            da.SelectCommand = cmd
            da.Fill(ds, "TabelaChaves")
            'VERSÃO NORMAL
            If DataGridView1 IsNot Nothing Then
                DataGridView1.DataSource = ds
                DataGridView1.DataMember = "TabelaChaves"
            Else
                If TabelaChaves IsNot Nothing Then
                    ' Copy detaches the table from the local DataSet before it is handed back
                    ' through the ByRef parameter.
                    TabelaChaves = ds.Tables("TabelaChaves").Copy()
                End If
            End If

        Catch ex As OleDb.OleDbException
            Throw New Exception("Aviso do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem do Processamento: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds a Crystal report from the rows currently in a grid filled by
    ''' PopulaGridNotasNFEEventosSaidas, reading cells by the column names that query produces. Each
    ''' grid row becomes one NFEEventos row, with DataHoraConsulta as the event time and the
    ''' labelled Status as the description. Mes and Ano only form the competence text; they do not
    ''' filter rows.
    ''' </summary>
    Public Sub RelNFEEventosSaidas(ByVal CaixaEntrada As String, ByVal CaixaEntradaNome As String, ByVal Mes As String, ByVal Ano As String, ByRef Dtg As DataGridView)

        Dim Descricao As String = "16 - Gestão de eventos manifestação NFE Saídas"
        Dim RecepcaoEvento As Boolean = False
        Dim ConsultarEnviadasSefaz As Boolean = False
        Dim ConsultarXML As Boolean = False

        Try
            Dim NFEEVE As Relatorio.NFEEventosDataTable
            Dim Documento As Relatorio.NFEEventosRow

            NFEEVE = New Relatorio.NFEEventosDataTable()
            NFEEVE.Namespace = "NFEEventos"

            Dim Cont As Integer
            For Cont = 0 To Dtg.Rows.Count - 1

                Documento = NFEEVE.NewRow()
                With Documento
                    .NUM_DOC = Dtg.Rows(Cont).Cells("NumeroNFE").Value.ToString.Trim
                    .COD_PART = Dtg.Rows(Cont).Cells("CnpjCpf").Value.ToString.Trim
                    .R150_PART_NOME = Dtg.Rows(Cont).Cells("RazaoSocial").Value.ToString.Trim.ToUpper
                    ' A blank emission date leaves DT_DOC unset, while DataHoraConsulta and
                    ' ValorTotal are converted directly and must hold values CDate and CDec can
                    ' read.
                    If Dtg.Rows(Cont).Cells("DataEmissao").Value.ToString.Trim <> "" Then
                        .DT_DOC = CDate(Dtg.Rows(Cont).Cells("DataEmissao").Value.ToString.Trim)
                    End If
                    .DataHoraEvento = CDate(Dtg.Rows(Cont).Cells("DataHoraConsulta").Value.ToString.Trim)
                    .DescricaoEvento = Dtg.Rows(Cont).Cells("Status").Value.ToString.Trim
                    .VL_DOC = CDec(Dtg.Rows(Cont).Cells("ValorTotal").Value.ToString.Trim)
                End With
                NFEEVE.Rows.Add(Documento)
            Next

            Dim ds As New DataSet

            ds.Tables.Add(NFEEVE)
            Dim rpt As New CrystalDecisions.CrystalReports.Engine.ReportClass()
            Dim Report As New rpt_NFEEventos_Desconhecimento_OperacaoNaoRealizada
            rpt = Report
            rpt.SetDataSource(ds)
            rpt.DataDefinition.FormulaFields("Title").Text = "'" & Descricao & "'"
            ' Formula texts are Crystal string literals in single quotes; apostrophes in the inbox
            ' name are doubled so a name containing one cannot end the literal early.
            rpt.DataDefinition.FormulaFields("CaixaEntrada").Text = "'" & CaixaEntradaNome.Replace("'", "''") & " (" & CaixaEntrada & ") '"
            rpt.DataDefinition.FormulaFields("Competencia").Text = "'" & Mes & " a " & Ano & "'"

            Dim Arquivo As String

            Arquivo = ""
            Dim frmRelatorio As New rptViewer()
            frmRelatorio.rptDocument = rpt
            ' The viewer is shown modally, so the method returns only after the user closes it;
            ' errors are rethrown keeping only their message.
            frmRelatorio.ShowDialog()

        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try

    End Sub

End Class

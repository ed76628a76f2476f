' Downloads CT-e documents for one inbox (CaixaEntrada) from the CT-e distribution web service by
' NSU, records every query and every returned document in OLE DB tables, and lists the stored data
' in grids. ConsultarBaixaChavesCTEs drives the work: it writes a distDFeInt request file, calls
' the service, logs the page through GravarCTEConsultaDestLOG, unpacks each docZip, saves and
' processes CT-e XML, and hands each entry to GravarConsultaDestCTE, which may pass events on to
' CTEEVE. The instance methods share one connection, one command and the SQL field, and every
' method that uses them opens the connection when closed and closes it in Finally.
' PopulaChavesInformadasSemXML and VerificaQuebraSequenciaLNSU use their own local connection
' instead.
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Security.Cryptography.X509Certificates
Imports TORROREXMonitorFuncoesNFeWS
Imports RalvaNia
Imports TORROREXCripto
Imports TORROREXCripto.Criptografia
Imports Ionic.Utils.Zip

Imports System.Data.OleDb

Public Class CTEManifestDestFuturo
    ''' <summary>
    ''' Funcoes supplies the quoting (aspas), UF code lookup, operation log writes, server
    ''' certificate lookup and unzip calls used throughout; this one instance serves every method of
    ''' the class.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' The shared connection and the command bound to it in the constructor serve PopulaGridNotas
    ''' and the three private helpers. Each of them opens DB if closed and closes it in its own
    ''' Finally, so the connection is closed again after any call and a caller cannot rely on it
    ''' staying open between helper calls.
    ''' </summary>
    Dim DB As New OleDbConnection
    Dim cmd As New OleDbCommand
    Dim objTran As OleDbTransaction
    Dim DataSet As New DataSet
    Dim dtAdapter As New OleDbDataAdapter
    Dim RS As OleDbDataReader
    ''' <summary>
    ''' Shared statement text: every method that uses the shared command rebuilds it from scratch
    ''' before running, so its content after one call means nothing to the next.
    ''' </summary>
    Dim SQL As String = ""

    ''' <summary>
    ''' Cleared at the start of ConsultarBaixaChavesCTEs and set to the ultNSU of each page in
    ''' paging mode, so after a normal return it holds the last page's ultNSU. It stays empty when
    ''' NSUEspecifico is given, or when the call leaves before the first page reaches the end of its
    ''' loop.
    ''' </summary>
    Public UltNSURecCTERetornoProcessado As String = ""

    ''' <summary>
    ''' Only passed on, to the server certificate lookup and to CTEEVE.NovaConsultarEventosXML.
    ''' </summary>
    Dim Centralizador As String = ""
    ''' <summary>
    ''' Key of every row written or read by the instance methods, sent as the CNPJ element of the
    ''' request; its first 8 characters go to the server certificate lookup.
    ''' </summary>
    Dim CaixaEntrada As String = ""
    ''' <summary>
    ''' Converted with CodigoUFCodigo for the cUFAutor element and the service call, and passed
    ''' unconverted to ProcessaXMLNFe.
    ''' </summary>
    Dim vUF As String = ""
    ''' <summary>
    ''' Only forwarded to CTEEVE.NovaConsultarEventosXML.
    ''' </summary>
    Dim TSPED As String = ""


    ''' <summary>
    ''' This connection string is never opened here; it is only handed to the certificate lookup,
    ''' ProcessaXMLNFe and CTEEVE.
    ''' </summary>
    Dim MySettingsConnectionStringDB2 As String = ""
    Dim MySettingsConnectionStringDB As String = ""
    Dim MySettingsUsuarioLogin As String = ""
    Dim MySettingsPathNFeWSDL As String = ""
    ''' <summary>
    ''' Folder for the request and response files, the temporary zip per NSU, the saved CT-e XML and
    ''' the XML_SALVOS subfolder.
    ''' </summary>
    Dim MySettingsPathNFeXML As String = ""
    Dim MySettingsCertificadoSerial As String = ""

    ''' <summary>
    ''' Stores the settings for later calls; of the connection strings, only
    ''' MySettingsConnectionStringDB is attached to the shared connection, so the instance queries
    ''' and writes always go to that database.
    ''' </summary>
    Public Sub New(ByVal _Centralizador As String, ByVal _CaixaEntrada As String, ByVal _vUF As String,
                    ByVal _MySettingsConnectionStringDB2 As String, ByVal _MySettingsConnectionStringDB As String,
                    ByVal _MySettingsUsuarioLogin As String, ByVal _MySettingsPathNFeWSDL As String, ByVal _MySettingsPathNFeXML As String,
                    ByVal _MySettingsCertificadoSerial As String, ByVal _TSPED As String)

        Centralizador = _Centralizador
        CaixaEntrada = _CaixaEntrada
        vUF = _vUF
        MySettingsConnectionStringDB2 = _MySettingsConnectionStringDB2
        MySettingsConnectionStringDB = _MySettingsConnectionStringDB
        MySettingsUsuarioLogin = _MySettingsUsuarioLogin
        MySettingsPathNFeWSDL = _MySettingsPathNFeWSDL
        MySettingsPathNFeXML = _MySettingsPathNFeXML
        MySettingsCertificadoSerial = _MySettingsCertificadoSerial
        TSPED = _TSPED
        DB.ConnectionString = MySettingsConnectionStringDB
        cmd.Connection = DB
    End Sub

    ''' <summary>
    ''' Runs one of two queries and shows the result. With Status equal to "&lt;log da consulta&gt;"
    ''' it lists the query log rows of the inbox; otherwise it lists procCTe NSU rows joined with
    ''' their stored RFDCTE rows. The result goes to the grid when one is given, or else is copied
    ''' into TabelaChaves only if the caller passed a table; with both Nothing it is discarded.
    ''' DataInicio and DataFinal go through CDate, so an empty or invalid date throws.
    ''' </summary>
    Public Sub PopulaGridNotas(ByRef DataGridView1 As System.Windows.Forms.DataGridView, ByVal Status As String, ByVal DataInicio As String, ByVal DataFinal As String, _
                        ByRef TabelaChaves As DataTable, ByVal FiltroNSU As String, ByVal FiltroChave As String, ByVal FiltroChaveTodas As String, ByVal FiltroCTE As String, ByVal DataInicioEnvioXML As String)
        Try

            ' Clearing data source, rows and columns first leaves the grid empty if the query
            ' below fails, and lets the new result bring its own columns.
            If Not DataGridView1 Is Nothing Then
                DataGridView1.DataSource = Nothing
                DataGridView1.Rows.Clear()
                DataGridView1.Columns.Clear()
            End If

            If DB.State = ConnectionState.Closed Then DB.Open()

            If Status = "<log da consulta>" Then
                SQL = "select ultNSUEnv,"
                SQL += "DataHoraConsulta,"
                ' Any stored value other than '1', including NULL, is shown as "2-Homolog.".
                SQL += "AmbienteSubmetido = case when AmbienteSubmetido = '1' then '1-Produção' else '2-Homolog.' end,"
                SQL += "QtdeRet,"
                SQL += "VersaoAplicProcessamento,"
                SQL += "versao,"
                SQL += "CodigoResposta,"
                SQL += "MensagemResposta,"
                SQL += "DataHoraResposta,"
                SQL += "UltNSURecCTE,"
                SQL += "maxNSU,"
                SQL += "UsuarioProcessamento"
                SQL += " from RFDCTEConsultaDestLOG with (nolock)"
                SQL = SQL + " where CaixaEntrada = " + Funcoes.aspas(CaixaEntrada)
                SQL = SQL + " and DataHoraConsulta >= " + Funcoes.aspas(Format(CDate(DataInicio), "yyyy/MM/dd"))
                ' The end bound carries 23:59:59, so the whole DataFinal day is included, while
                ' the start bound is midnight of DataInicio.
                SQL = SQL + " and DataHoraConsulta <= " + Funcoes.aspas(Format(CDate(DataFinal), "yyyy/MM/dd") + " 23:59:59")
                SQL += " order by DataHoraConsulta"
            Else
                SQL = "select "
                ' A non-empty FiltroChaveTodas adds the CaixaEntrada column here and, further
                ' down, drops the inbox restriction, so the search then covers every inbox.
                If FiltroChaveTodas.Trim.Length <> 0 Then
                    SQL += "d.CaixaEntrada,"
                End If
                SQL += "e.ChaveAcessoCTE,"
                SQL += "e.SeqRecepcao,"
                SQL += "e.Serie,"
                SQL += "e.NumeroCTE,"
                SQL += "e.DataEmissao,"
                SQL += "e.ValorPrestacao,"
                SQL += "NSU = d.LocalNSU,"
                SQL += "LocalSchema,"
                SQL += "e.PapelTomador,"
                SQL += "e.CNPJCPFEmitente,"
                SQL += "e.IEEmitente,"
                SQL += "e.RazaoSocialEmitente,"
                SQL += "d.DataHoraConsulta,"
                SQL += "DataHoraGravacaoXMLGDFE = e.DataHoraGravacao"
                SQL += " from RFDCTEConsultaDestNSU d with (nolock)"
                SQL += " INNER JOIN RFDCTE e with (NOLOCK)"
                SQL += " ON (	e.CaixaEntrada		= d.CaixaEntrada"
                SQL += " and	e.ChaveAcessoCTE	= d.ChaveAcessoCTE )"
                ' Only NSU rows whose schema begins with "procCTe" are listed; an event schema
                ' such as "procEventoCTe" starts "procEve" and is left out.
                SQL += " where left(d.LocalSchema,7) = 'procCTe'"

                If FiltroChaveTodas.Trim.Length = 0 Then SQL = SQL + " and d.CaixaEntrada = " + Funcoes.aspas(CaixaEntrada)

                ' Optional lower bound on the CT-e emission date, applied on top of the query-date
                ' range.
                If DataInicioEnvioXML.Trim.Length <> 0 Then
                    SQL = SQL + " and e.DataEmissao >= " + Funcoes.aspas(Format(CDate(DataInicioEnvioXML), "yyyy/MM/dd"))
                End If

                SQL = SQL + " and d.DataHoraConsulta >= " + Funcoes.aspas(Format(CDate(DataInicio), "yyyy/MM/dd"))
                SQL = SQL + " and d.DataHoraConsulta <= " + Funcoes.aspas(Format(CDate(DataFinal), "yyyy/MM/dd") + " 23:59:59")

                If FiltroNSU.Trim.Length <> 0 Then

                    Dim vNSU As String = ""
                    Dim InNSU As String = FiltroNSU
                    Dim anyArray As String() = InNSU.Split(New Char() {","c})
                    Dim i As Integer = 0
                    For i = 0 To anyArray.Length - 1
                        If anyArray(i).Trim.Length <> 0 Then
                            ' Each non-blank entry goes through Val, so "12, 0034, ,x" yields
                            ' "12,34,0". A filter made only of commas leaves the list empty, and
                            ' NULL then matches no row.
                            vNSU = vNSU & Val(anyArray(i).Trim) & ","
                        End If
                    Next i

                    If vNSU.Length > 0 Then vNSU = Mid(vNSU, 1, vNSU.Length - 1) Else vNSU = "NULL"
                    SQL = SQL + " and d.LocalNsu in (" & vNSU & ")"

                End If

                ' FiltroChave wins when both key filters are filled; FiltroChaveTodas only
                ' supplies the list when FiltroChave is blank. Entries are trimmed and quoted, not
                ' passed through Val, so keys are compared as text.
                If FiltroChave.Trim.Length <> 0 Or FiltroChaveTodas.Trim.Length <> 0 Then

                    Dim vNFE As String = FiltroChave.Trim

                    If vNFE.Trim.Length = 0 Then vNFE = FiltroChaveTodas.Trim

                    Dim vNFe2 As String = ""
                    Dim anyArray As String() = vNFE.Split(New Char() {","c})
                    Dim i As Integer = 0
                    For i = 0 To anyArray.Length - 1
                        If anyArray(i).Trim.Length <> 0 Then
                            vNFe2 += Funcoes.aspas(anyArray(i).Trim) + ","
                        End If
                    Next i

                    If vNFe2.Length > 0 Then vNFe2 = Mid(vNFe2, 1, vNFe2.Length - 1) Else vNFe2 = "NULL"
                    SQL = SQL + " and e.ChaveAcessoNFE in (" & vNFe2 & ")"

                End If

                ' CT-e numbers go through Val like the NSU list, so "001, 7" becomes "1,7"; the
                ' column is left unqualified in the SQL.
                If FiltroCTE.Trim.Length <> 0 Then

                    Dim vNFE As String = ""
                    Dim InNFE As String = FiltroCTE
                    Dim anyArray As String() = InNFE.Split(New Char() {","c})
                    Dim i As Integer = 0
                    For i = 0 To anyArray.Length - 1
                        If anyArray(i).Trim.Length <> 0 Then
                            vNFE = vNFE & Val(anyArray(i).Trim) & ","
                        End If
                    Next i

                    If vNFE.Length > 0 Then vNFE = Mid(vNFE, 1, vNFE.Length - 1) Else vNFE = "NULL"
                    SQL = SQL + " and NumeroCTE in (" & vNFE & ")"

                End If

                SQL = SQL + " order by e.RazaoSocialEmitente"

            End If

            ' A timeout of zero lets the OLE DB command wait without limit, so a long date range
            ' cannot end with a timeout error.
            cmd.CommandTimeout = 0
            cmd.CommandText = SQL
            Dim ds As New DataSet
            Dim da As New OleDbDataAdapter
            da.SelectCommand = cmd
            ' The table name "TabelaChaves" is the one the grid binds to as DataMember and the one
            ' copied out below, so all three must match.
            da.Fill(ds, "TabelaChaves")

            If Not DataGridView1 Is Nothing Then
                DataGridView1.DataSource = ds
                DataGridView1.DataMember = "TabelaChaves"
            Else
                If Not TabelaChaves Is Nothing Then
                    ' Copy detaches the rows from the local DataSet; because the parameter is
                    ' ByRef, the caller's variable is replaced by the new table rather than
                    ' filled.
                    TabelaChaves = ds.Tables("TabelaChaves").Copy
                End If
            End If

        Catch EX1 As OleDbException
            ' Only the message survives the rewrap; a database error gets the database prefix, and
            ' any other failure, such as a bad date string, gets the processing prefix.
            Throw New Exception("Aviso do Banco de Dados: " + EX1.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem do Processamento: " + ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' True when the inbox already has an RFDCTE row for this key. The download loop uses it to
    ''' skip saving and reprocessing a known CT-e and go straight to recording its NSU row. The
    ''' reader is closed before Finally closes the connection.
    ''' </summary>
    Private Function VerificaExisteChaveCTE(ByVal ChaveAcessoCTE As String) As Boolean

        VerificaExisteChaveCTE = False

        Try

            If DB.State = ConnectionState.Closed Then DB.Open()
            Dim Serie As String = ""
            Dim Numero As String = ""

            SQL = "select CaixaEntrada, ChaveAcessoCTE"
            SQL += " from RFDCTE e with (NOLOCK)"
            SQL = SQL + " where e.CaixaEntrada = " + Funcoes.aspas(CaixaEntrada)
            SQL = SQL + " and   e.ChaveAcessoCTE = " + Funcoes.aspas(ChaveAcessoCTE)
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            If RS.Read Then VerificaExisteChaveCTE = True

            RS.Close()

        Catch ex As Exception
            Throw New Exception("Aviso do Banco de Dados: " + ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Writes the query log row in two phases. "I" inserts the header when a page is requested, "A"
    ''' fills in the response, and "T" does both in one call. The "A" update finds its row by inbox,
    ''' DataHoraConsulta to the second and Val(ultNSUEnv), so the caller must pass exactly the
    ''' values used for the insert, or the update touches no row and raises no error.
    ''' </summary>
    Private Sub GravarCTEConsultaDestLOG(ByVal Acao As String, ByVal ultNSUEnv As String, ByVal DataHoraConsulta As String, ByVal AmbienteSubmetido As String, _
                                  ByVal VersaoAplicProcessamento As String, ByVal versao As String, ByVal CodigoResposta As String, ByVal MensagemResposta As String, _
                                  ByVal DataHoraResposta As String, ByVal UltNSURecCTE As String, ByVal maxNSU As String, ByVal QtdeRet As String, ByVal UsuarioProcessamento As String)

        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            If Acao = "I" Or Acao = "T" Then

                SQL = "insert RFDCTEConsultaDestLOG ("
                SQL += "CaixaEntrada,"
                SQL += "ultNSUEnv,"
                SQL += "DataHoraConsulta,"
                SQL += "AmbienteSubmetido,"
                SQL += "UsuarioProcessamento"
                SQL += ") values ("
                SQL = SQL + Funcoes.aspas(CaixaEntrada) + ","
                ' Val turns an empty or non-numeric NSU into 0, so the column always receives a
                ' number.
                SQL = SQL & Val(ultNSUEnv) & ","
                SQL = SQL + Funcoes.aspas(Format(CDate(DataHoraConsulta), "yyyy/MM/dd HH:mm:ss")) + ","
                SQL = SQL + Funcoes.aspas(AmbienteSubmetido) + ","
                SQL = SQL + Funcoes.aspas(UsuarioProcessamento) + ")"
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

            End If

            If Acao = "A" Or Acao = "T" Then

                SQL = "update RFDCTEConsultaDestLOG set "
                SQL = SQL & "QtdeRet = " & Val(QtdeRet) & ","
                SQL = SQL + "VersaoAplicProcessamento = " + Funcoes.aspas(VersaoAplicProcessamento) + ","
                SQL = SQL + "versao = " + Funcoes.aspas(versao) + ","
                SQL = SQL + "CodigoResposta = " + Funcoes.aspas(CodigoResposta) + ","
                SQL = SQL + "MensagemResposta = " + Funcoes.aspas(MensagemResposta) + ","
                ' DataHoraResposta must parse with CDate; an empty value throws, and the error
                ' leaves through the catch below with the database prefix.
                SQL = SQL + "DataHoraResposta = " + Funcoes.aspas(Format(CDate(DataHoraResposta), "yyyy/MM/dd HH:mm:ss")) + ","
                SQL = SQL & "UltNSURecCTE = " & Val(UltNSURecCTE) & ","
                SQL = SQL & "maxNSU = " & Val(maxNSU)
                SQL = SQL + " where CaixaEntrada = " + Funcoes.aspas(CaixaEntrada)
                SQL = SQL + " and DataHoraConsulta = " + Funcoes.aspas(Format(CDate(DataHoraConsulta), "yyyy/MM/dd HH:mm:ss"))
                SQL = SQL & " and ultNSUEnv = " & Val(ultNSUEnv)
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

                ' Only a returned cursor that Val reads as non-zero is copied to
                ' TORROREXCaixaEntrada, so a zero or empty ultNSU never overwrites the inbox's
                ' stored cursor.
                If Val(UltNSURecCTE) <> 0 Then
                    SQL = "update TORROREXCaixaEntrada set "
                    SQL = SQL & "UltNSURecCTE = " & Val(UltNSURecCTE)
                    SQL = SQL + " where Identificacao = " + Funcoes.aspas(CaixaEntrada)
                    cmd.CommandText = SQL
                    cmd.ExecuteNonQuery()
                End If
            End If

        Catch ex As Exception
            Throw New Exception("Aviso do Banco de Dados: " + ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Records one returned document as an RFDCTEConsultaDestNSU row and, for events, forwards it
    ''' to CTEEVE. The stored RFDCTE row of the key, when present, overrides the emitter CNPJ and
    ''' emission date passed in and supplies series and number for the event call. When no row
    ''' exists and the schema is procCTe_v3.00.xsd, the key is flagged as ChaveApocrifa = 'S'. Many
    ''' other parameters are accepted but only the event fields are used further.
    ''' </summary>
    Private Sub GravarConsultaDestCTE(ByVal LocalSchema As String, ByVal TipoConteudo As String, ByVal ChaveAcessoCTE As String, ByVal LocalNSU As String, ByVal CNPJCPFEmitente As String, _
                                      ByVal RazaoSocialEmitente As String, ByVal IEEmitente As String, ByVal DataEmissao As String, ByVal tpNF As String, ByVal ValorTotal As String, _
                                      ByVal OrigemExecucao As String, ByVal dhRecbto As String, ByVal cSitNFe As String, ByVal DataHoraConsulta As String, ByVal ArquivoLogOperacao As String, _
                                      ByVal tpEvento As String, ByVal dhEvento As String, ByVal nSeqEvento As String, ByVal verEvento As String, ByVal CNPJCPFAutorEvento As String, _
                                      ByVal descEvento As String, ByVal xCorrecao As String, ByVal xJust As String, ByVal AmbienteSubmetido As String, ByVal VersaoAplicProcessamento As String, _
                                      ByVal CodigoResposta As String, ByVal MensagemResposta As String, ByVal CNPJCPFDest As String, ByVal EmailDest As String, ByVal DataHoraRecibo As String, _
                                      ByVal ProtocoloSefaz As String, ByVal procEventoNFeConteudoXML As String, ByVal ChaveApocrifa As Boolean)

        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            Dim Serie As String = ""
            Dim Numero As String = ""

            SQL = "select e.CNPJCPFEmitente, e.Serie, e.Numero,  e.DataEmissao"
            SQL += " from RFDCTE e with (NOLOCK)"
            SQL = SQL + " where e.CaixaEntrada = " + Funcoes.aspas(CaixaEntrada)
            SQL = SQL + " and   e.ChaveAcessoCTE = " + Funcoes.aspas(ChaveAcessoCTE)
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            If RS.Read Then
                CNPJCPFEmitente = RS("CNPJCPFEmitente").ToString.Trim
                Serie = RS("Serie").ToString.Trim
                Numero = RS("Numero").ToString.Trim
                If RS("DataEmissao").ToString.Trim.Length <> 0 Then
                    ' A stored emission date is normalized to yyyy/MM/dd before it reaches CTEEVE;
                    ' an empty column leaves the passed value unchanged.
                    DataEmissao = Format(CDate(RS("DataEmissao").ToString.Trim), "yyyy/MM/dd")
                End If
            Else
                ' The comparison ignores case, and only this one schema sets the flag; events or
                ' other schemas without an RFDCTE row keep whatever value was passed in.
                If LocalSchema.ToUpper = "procCTe_v3.00.xsd".ToUpper Then
                    ChaveApocrifa = True
                End If
            End If
            RS.Close()

            SQL = "insert RFDCTEConsultaDestNSU ("
            SQL += "CaixaEntrada,"
            SQL += "ChaveAcessoCTE,"
            SQL += "DataHoraConsulta,"
            SQL += "LocalNSU,"
            SQL += "LocalSchema,"
            SQL += "ChaveApocrifa"
            SQL += ") values ("
            SQL = SQL + Funcoes.aspas(CaixaEntrada) + ","
            SQL = SQL + Funcoes.aspas(ChaveAcessoCTE) + ","
            SQL = SQL + Funcoes.aspas(Format(CDate(DataHoraConsulta), "yyyy/MM/dd HH:mm:ss")) + ","
            ' Val drops leading zeros, so an NSU attribute of "000000000000123" is stored as 123.
            SQL = SQL & Val(LocalNSU) & ","
            SQL = SQL + Funcoes.aspas(LocalSchema) + ","
            SQL = SQL + Funcoes.aspas(IIf(ChaveApocrifa, "S", "N")) + ")"
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' Only events carry a tpEvento; procCTe entries reach this method with it empty and
            ' stop after the NSU insert.
            If tpEvento.Trim.Length <> 0 Then

                Dim EVE As New CTEEVE(MySettingsConnectionStringDB, "S", CaixaEntrada)
                Dim R As DataRow = EVE.WServ.TabelaEventos.NewRow
                R.Item("ChaveAcessoDOC") = ChaveAcessoCTE
                R.Item("tpEvento") = tpEvento
                R.Item("nSeqEvento") = nSeqEvento
                R.Item("CNPJCPFAutorEvento") = CNPJCPFAutorEvento
                R.Item("verEvento") = verEvento
                R.Item("descEvento") = descEvento
                R.Item("xCorrecao") = xCorrecao
                R.Item("xJust") = xJust
                ' dhEvento must parse with CDate here; the download loop passes it in the "date
                ' time" form built from the event's dhEvento.
                R.Item("DataEvento") = Format(CDate(dhEvento), "yyyy/MM/dd")
                R.Item("AmbienteSubmetido") = AmbienteSubmetido
                R.Item("DataHoraEnvio") = dhEvento
                R.Item("VersaoAplicProcesamento") = VersaoAplicProcessamento
                R.Item("CodigoResposta") = CodigoResposta
                ' The stored message combines code and text, so code C with text M becomes "C-M".
                R.Item("MensagemResposta") = CodigoResposta + "-" + MensagemResposta
                R.Item("CNPJCPFDest") = CNPJCPFDest
                R.Item("EmailDest") = EmailDest
                R.Item("DataHoraRecibo") = DataHoraRecibo
                R.Item("ProtocoloSefaz") = ProtocoloSefaz
                ' Wraps the inner XML of the first procEventoCTe node in a procEventoNFe root with
                ' the NFe namespace and verEvento as versao, which replaces the original outer
                ' element of the event.
                Dim XML As String = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "UTF-8" & Chr(34) & "?>"
                XML = XML & "<procEventoNFe versao=" & Chr(34) & verEvento & Chr(34) & " xmlns=" & Chr(34) & "http://www.portalfiscal.inf.br/nfe" & Chr(34) & ">"
                XML = XML & procEventoNFeConteudoXML
                XML = XML & "</procEventoNFe>"
                R.Item("EventoXML") = XML
                EVE.WServ.TabelaEventos.Rows.Add(R)

                ' Event type 110111 additionally sets HouveRespostaEventoDeCancelamento on the
                ' service object before the call below.
                If tpEvento.Trim = "110111" Then
                    EVE.WServ.HouveRespostaEventoDeCancelamento = True
                End If
                ' Hands the single prepared event row over with no grid; series and number come
                ' from the RFDCTE lookup above and stay empty when the key has no stored row.
                EVE.NovaConsultarEventosXML(Nothing, "N", TSPED, MySettingsConnectionStringDB2, Centralizador, CNPJCPFEmitente, Serie, Numero, ChaveAcessoCTE, DataEmissao, CodigoResposta, "", "", "")

            End If

        Catch ex As Exception
            Throw New Exception("Aviso do Banco de Dados: " + ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Downloads documents for the inbox in one of two modes. With NSUEspecifico empty it pages
    ''' through the service from UltNSURecCTE with a consNSU-free distNSU request, writes log rows
    ''' and advances the stored cursor. With NSUEspecifico set it asks for that single NSU through
    ''' consNSU, writes no log rows and makes one pass. Each page writes the request file, calls the
    ''' service, reads the reply and processes every docZip entry. Errors leave through the outer
    ''' catch with its prefix.
    ''' </summary>
    Public Sub ConsultarBaixaChavesCTEs(ByVal GCD As String, ByVal UltNSURecCTE As String, ByVal ArquivoLogOperacao As String, ByVal digVal As String, ByVal DataInicioEnvioXML As String, _
                                        ByVal UsuarioProcessamento As String, ByRef lblStatusDownload As System.Windows.Forms.ToolStripStatusLabel, _
                                        ByVal ServidorTaldaToGer As String, ByVal NSUEspecifico As String, ByVal RodandoLocalmenteTelveza As String, _
                                        ByRef oCertificadoVindoTela As X509Certificate2, ByVal GuardarXmlPastaSomente As Boolean)

        ' Both fixed file names are overwritten on every page; the reply file is loaded right
        ' after the service call.
        Dim NomeArquivoXMLCTEMandadoSefaz As String = MySettingsPathNFeXML + "\CteConsultaDest-ped.XML"
        Dim NomeArquivoXMLCTERetornoSefaz As String = MySettingsPathNFeXML + "\CteConsultaDest-rec.XML"
        ' The environment is fixed to "1", so the URL below is always assigned and tpAmb is always
        ' sent as 1.
        Dim Ambiente As String = "1"
        Dim VersaoServico As String = "1.00"
        Dim UrlWSDL As String = ""
        Dim CodigoUF As String = Funcoes.CodigoUFCodigo(vUF)

        UltNSURecCTERetornoProcessado = ""


        If Ambiente = "1" Then
            UrlWSDL = "https://www1.cte.fazenda.gov.br/CTeDistribuicaoDFe/CTeDistribuicaoDFe.asmx"
        End If

        Dim oCertificado As New X509Certificate2
        ' The first 8 characters of the inbox, e.g. "12345678000199" gives "12345678", are passed
        ' to the server certificate lookup.
        Dim CNPJCaixa As String = Mid(CaixaEntrada, 1, 8)

        Try
            ' Precedence: a certificate from the screen is used as is; with GCD "S" it is fetched
            ' from the server and stored back in the ByRef parameter, so the same caller can pass
            ' it in again next time without another fetch; otherwise it is looked up on the local
            ' machine by serial number and not stored back.
            If Not oCertificadoVindoTela Is Nothing Then
                oCertificado = oCertificadoVindoTela
            Else
                If GCD = "S" Then
                    Funcoes.GravaLogOperacao("", CaixaEntrada, "Recuperando Certificado do Servidor GCD = " & GCD, ArquivoLogOperacao)
                    Funcoes.RecuperaCertificadoProprioNoServidor(GCD, oCertificado, Centralizador, CNPJCaixa, "", MySettingsConnectionStringDB2, CaixaEntrada)
                    oCertificadoVindoTela = oCertificado
                Else
                    Funcoes.GravaLogOperacao("", CaixaEntrada, "Recuperando Certificado Localmente da Mquinaa porque GCD = " & GCD, ArquivoLogOperacao)
                    oCertificado = Nothing
                    Dim assinaturaDigital As New NFEAssinaturaDigitalXML("", NFEAssinaturaDigitalXML.CertificadoCriterio.PorNroSerial, True, oCertificado)
                    oCertificado = assinaturaDigital.oCertificado
                End If
            End If
        Catch ex As Exception
            Throw New Exception("Erro na Inicialização do Certificado Digital da Caixa de Entrada: " & CaixaEntrada & " - Erro: " & ex.Message.Trim)
        End Try

        Funcoes.GravaLogOperacao("", CaixaEntrada, "Utilizando Certificado: " + oCertificado.Subject.Trim, ArquivoLogOperacao)

        Dim primeirarodada As Boolean = False
        Dim QtdeNaoPertencente As Integer = 0

        ' Val reads empty or non-numeric cursors as 0 too. The flag is set once before the page
        ' loop and never reset, so the date cut-off for events applies to every page of a call
        ' that started from zero.
        If Val(UltNSURecCTE) = 0 Then primeirarodada = True

while1:

        ' This timestamp is part of the log row key, so the same string must reach both the "I"
        ' insert and the "A" update of this page.
        Dim DataHoraConsulta As String = Format(Now, "dd/MM/yyyy HH:mm:ss")
        ' Per-day log path that is offered for viewing and copied per key after a processing
        ' failure; deleting it at each page start leaves it covering only the current page. A
        ' failed delete is ignored.
        Dim Arquivolog As String = System.AppDomain.CurrentDomain.BaseDirectory + "RascunhoXML\LOG\" + Format(Now, "ddMMyyyy") + "LOG_AdHoc.TXT"
        If File.Exists(Arquivolog) Then
            Try
                File.Delete(Arquivolog)
            Catch ex As Exception
            End Try
        End If

        ' Cursor sent for this page; it keys the log row and, when the loop continues, the next
        ' page replaces it with the returned ultNSU.
        Dim ultNSUEnv As String = UltNSURecCTE

        Try


            If NSUEspecifico.Trim.Length = 0 Then
                GravarCTEConsultaDestLOG("I", ultNSUEnv, DataHoraConsulta, Ambiente, "", "", "", "", "", "", "", "", UsuarioProcessamento)
            End If

            Dim oUTF8 As Encoding = Encoding.UTF8
            Dim oXmlText As New XmlTextWriter(NomeArquivoXMLCTEMandadoSefaz, oUTF8)

            oXmlText.WriteStartDocument()
            oXmlText.Formatting = Formatting.None
            oXmlText.WriteStartElement("distDFeInt")
            ' Writing xmlns as an attribute makes it the default namespace of distDFeInt and of
            ' every child element written below.
            oXmlText.WriteAttributeString("xmlns", "http://www.portalfiscal.inf.br/cte")
            oXmlText.WriteAttributeString("versao", VersaoServico)
            oXmlText.WriteElementString("tpAmb", Ambiente)
            oXmlText.WriteElementString("cUFAutor", CodigoUF)
            oXmlText.WriteElementString("CNPJ", CaixaEntrada)
            If NSUEspecifico.Trim.Length = 0 Then
                oXmlText.WriteStartElement("distNSU")
                ' The NSU is padded to 15 digits, so a cursor of "123" is sent as
                ' "000000000000123"; a blank cursor is sent as fifteen zeros.
                oXmlText.WriteElementString("ultNSU", Format(Val(ultNSUEnv), "000000000000000"))
                oXmlText.WriteEndElement()
            Else
                oXmlText.WriteStartElement("consNSU")
                oXmlText.WriteElementString("NSU", Format(Val(NSUEspecifico), "000000000000000"))
                oXmlText.WriteEndElement()
            End If
            oXmlText.WriteEndElement()
            ' Closing flushes the request file before the service call reads it.
            oXmlText.Close()

            Try
                Dim ConsumirWS As New RalvaNia.RalvaNia
                ConsumirWS.ConsomeWebServicesNFE(oCertificado, UrlWSDL, RalvaNia.RalvaNia.UrlWSDL.cteDistribuicaoDFe, NomeArquivoXMLCTEMandadoSefaz, NomeArquivoXMLCTERetornoSefaz, Funcoes.CodigoUFCodigo(vUF), VersaoServico)
            Catch ex As Exception
                Funcoes.GravaLogOperacao("", CaixaEntrada, "Erro no Consumo do Web Service: " & ex.Message.Trim, ArquivoLogOperacao)
                ' The outer catch adds its own prefix, so the caller sees "Problemas Durante a
                ' Consulta: Problemas ao Acessar o WebServices da SEFAZ: " followed by the
                ' original message.
                Throw New Exception("Problemas ao Acessar o WebServices da SEFAZ: " & ex.Message)
            End Try


            Dim verAplic As String = ""
            Dim tpAmb As String = ""
            Dim cStat As String = ""
            Dim xMotivo As String = ""

            Dim dhResp As String = ""
            Dim ultNSU As String = ""
            Dim maxNSU As String = ""
            Dim Quantidade As String = ""

            Dim XmlDocument2 As New XmlDocument
            XmlDocument2.Load(NomeArquivoXMLCTERetornoSefaz)

            Dim listaretTORROREXMonitor As XmlNodeList
            ' Only the first retTORROREXMonitor element is read, and only its direct children,
            ' matched by name ignoring case; cStat and xMotivo found here can be replaced by those
            ' in retDistDFeInt below.
            listaretTORROREXMonitor = XmlDocument2.GetElementsByTagName("retTORROREXMonitor")
            If listaretTORROREXMonitor.Count <> 0 Then
                For i As Integer = 0 To listaretTORROREXMonitor(0).ChildNodes.Count - 1
                    If listaretTORROREXMonitor(0).ChildNodes(i).Name.ToUpper = "cStat".ToUpper Then
                        cStat = listaretTORROREXMonitor(0).ChildNodes(i).InnerText.Trim
                    ElseIf listaretTORROREXMonitor(0).ChildNodes(i).Name.ToUpper = "xMotivo".ToUpper Then
                        xMotivo = listaretTORROREXMonitor(0).ChildNodes(i).InnerText.Trim
                    End If
                Next
            End If

            ' When the retTORROREXMonitor element carries "-01", there is no retDistDFeInt to read
            ' and only the response time is filled. The log row is then updated with empty NSU
            ' values, which leaves the stored cursor untouched.
            If cStat = "-01" Then
                dhResp = Format(Now, "dd/MM/yyyy HH:mm:ss")
            Else
                Dim listaretDistDFeInt As XmlNodeList
                listaretDistDFeInt = XmlDocument2.GetElementsByTagName("retDistDFeInt")
                ' Starts as the child count of retDistDFeInt and is replaced by the number of
                ' entries in loteDistDFeInt when that element is present.
                Quantidade = listaretDistDFeInt(0).ChildNodes.Count

                For i As Integer = 0 To listaretDistDFeInt(0).ChildNodes.Count - 1
                    If listaretDistDFeInt(0).ChildNodes(i).Name.ToUpper = "tpAmb".ToUpper Then
                        tpAmb = listaretDistDFeInt(0).ChildNodes(i).InnerText.Trim
                    ElseIf listaretDistDFeInt(0).ChildNodes(i).Name.ToUpper = "verAplic".ToUpper Then
                        verAplic = listaretDistDFeInt(0).ChildNodes(i).InnerText.Trim
                    ElseIf listaretDistDFeInt(0).ChildNodes(i).Name.ToUpper = "cStat".ToUpper Then
                        cStat = listaretDistDFeInt(0).ChildNodes(i).InnerText.Trim
                    ElseIf listaretDistDFeInt(0).ChildNodes(i).Name.ToUpper = "xMotivo".ToUpper Then
                        xMotivo = listaretDistDFeInt(0).ChildNodes(i).InnerText.Trim
                    ElseIf listaretDistDFeInt(0).ChildNodes(i).Name.ToUpper = "dhResp".ToUpper Then
                        ' The "T" between date and time becomes a space so the value can go
                        ' through CDate in the log update.
                        dhResp = listaretDistDFeInt(0).ChildNodes(i).InnerText.Trim.Replace("T", " ")
                    ElseIf listaretDistDFeInt(0).ChildNodes(i).Name.ToUpper = "ultNSU".ToUpper Then
                        ultNSU = listaretDistDFeInt(0).ChildNodes(i).InnerText.Trim
                    ElseIf listaretDistDFeInt(0).ChildNodes(i).Name.ToUpper = "maxNSU".ToUpper Then
                        maxNSU = listaretDistDFeInt(0).ChildNodes(i).InnerText.Trim
                    ElseIf listaretDistDFeInt(0).ChildNodes(i).Name.ToUpper = "loteDistDFeInt".ToUpper Then
                        Quantidade = listaretDistDFeInt(0).ChildNodes(i).ChildNodes.Count
                    End If
                Next

                ' Status 137 forces the stored quantity to 0.
                If cStat = "137" Then Quantidade = 0

                ' The three messages are the same except that in single-NSU mode with status 137
                ' the status code and text are appended.
                If NSUEspecifico.Trim.Length = 0 Then
                    Funcoes.GravaLogOperacao("", CaixaEntrada, "Atualizando a " & "RFDCTEConsultaDestLOG" & " - CaixaEntrada: " & CaixaEntrada & " - DataHoraConsulta: " & DataHoraConsulta & " - ultNSUEnv: " & ultNSUEnv & " - informando um UltNSURecCTERetorno: " & ultNSU & "", ArquivoLogOperacao)
                ElseIf cStat <> "137" Then
                    Funcoes.GravaLogOperacao("", CaixaEntrada, "Atualizando a " & "RFDCTEConsultaDestLOG" & " - CaixaEntrada: " & CaixaEntrada & " - DataHoraConsulta: " & DataHoraConsulta & " - ultNSUEnv: " & ultNSUEnv & " - informando um UltNSURecCTERetorno: " & ultNSU & "", ArquivoLogOperacao)
                Else
                    Funcoes.GravaLogOperacao("", CaixaEntrada, "Atualizando a " & "RFDCTEConsultaDestLOG" & " - CaixaEntrada: " & CaixaEntrada & " - DataHoraConsulta: " & DataHoraConsulta & " - ultNSUEnv: " & ultNSUEnv & " - informando um UltNSURecCTERetorno: " & ultNSU & " Mensagem Retorno: " & cStat & " - " & xMotivo, ArquivoLogOperacao)
                End If

            End If

            ' The "A" update also writes ultNSU into TORROREXCaixaEntrada.UltNSURecCTE. The stored
            ' cursor therefore moves past this page before any of its docZip entries is processed.
            ' An exception or the maintenance exit later in the page does not move it back.
            If NSUEspecifico.Trim.Length = 0 Then
                GravarCTEConsultaDestLOG("A", ultNSUEnv, DataHoraConsulta, Ambiente, verAplic, tpAmb, cStat, xMotivo, dhResp, ultNSU, maxNSU, Quantidade, UsuarioProcessamento)
            End If

            ' docZip elements are taken from anywhere in the reply; each must carry schema and NSU
            ' attributes and base64 content.
            Dim lista As XmlNodeList = XmlDocument2.GetElementsByTagName("docZip")
            Dim LocalSchema As String = ""
            Dim LocalNSU As String = ""
            Dim Arquivo As String = ""

            For i As Integer = 0 To lista.Count - 1

                ' The label exists only for runs from the screen; DoEvents lets the form repaint
                ' between entries.
                If Not lblStatusDownload Is Nothing Then
                    lblStatusDownload.Text = "Processando Chave " & CStr(i + 1) & "/" & CStr(lista.Count)
                    Application.DoEvents()
                End If

                LocalSchema = lista(i).Attributes().GetNamedItem("schema").InnerText
                LocalNSU = lista(i).Attributes().GetNamedItem("NSU").InnerText
                Arquivo = lista(i).InnerText

                Dim nProt As String = ""
                Dim ChaveAcessoCTE As String = ""
                Dim CNPJCPFEmitente As String = ""
                Dim RazaoSocialEmitente As String = ""
                Dim IEEmitente As String = ""
                Dim DtEmissao As String = ""
                Dim TipoNF As String = ""
                Dim Valor As String = ""
                Dim dhRecbto As String = ""
                Dim cSitNFe As String = ""

                Dim TipoEvento As String = ""
                Dim DataEventoStr As String = ""
                Dim nSeqEvento As String = ""
                Dim CNPJCPFAutorEvento As String = ""
                Dim verEvento As String = ""
                Dim descEvento As String = ""
                Dim xCorrecao As String = ""
                Dim xJust As String = ""
                Dim tpAmb2 As String = ""
                Dim verAplic2 As String = ""
                Dim cStat2 As String = ""
                Dim CNPJDest As String = ""
                Dim xMotivo2 As String = ""
                Dim emailDest As String = ""
                Dim dhRegEvento As String = ""
                Dim nProt2 As String = ""
                Dim procEventoNFeCTeConteudoXML As String = ""

                Dim ChaveApocrifa As Boolean = False

                ' One temporary zip per NSU, e.g. "tmp-000000000000123.ZIP", deleted before
                ' writing and again after unpacking. Invalid base64 throws here, outside the
                ' per-entry handling, and ends the whole call.
                Dim arquivoSalvoXML_ZIP As String = MySettingsPathNFeXML + "\tmp-" + LocalNSU + ".ZIP"
                If System.IO.File.Exists(arquivoSalvoXML_ZIP) Then System.IO.File.Delete(arquivoSalvoXML_ZIP)
                Dim _ByteArray() As Byte = Convert.FromBase64String(Arquivo)
                File.WriteAllBytes(arquivoSalvoXML_ZIP, _ByteArray)

                Dim XMLUNZiped As String = ""
                ' XMLUNZiped is passed for ZipUnzip to fill; everything below treats it as the
                ' document text.
                Funcoes.ZipUnzip("D", arquivoSalvoXML_ZIP, XMLUNZiped)

                If System.IO.File.Exists(arquivoSalvoXML_ZIP) Then System.IO.File.Delete(arquivoSalvoXML_ZIP)
                ' Line breaks are stripped before parsing, so the saved XML has no CR or LF.
                XMLUNZiped = XMLUNZiped.Replace(vbLf, "").Replace(vbCr, "")

                Dim XmlDocument As New XmlDocument
                If Not XMLUNZiped.Contains("<?xml version") Then
                    ' When the payload has no declaration, ISO-8859-1 is declared;
                    ' XmlDocument.Save uses the encoding of the declaration, so that is the
                    ' encoding of the saved file.
                    XMLUNZiped = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "ISO-8859-1" & Chr(34) & "?>" + XMLUNZiped
                End If

                ' With a status label (a run from the screen), a parse error aborts the whole
                ' query. Without one, the entry is logged with its NSU and skipped, and the loop
                ' goes on.
                Try
                    XmlDocument.LoadXml(XMLUNZiped)
                Catch error3 As Exception
                    If Not lblStatusDownload Is Nothing Then
                        Throw New Exception(error3.Message)
                    Else
                        Funcoes.GravaLogOperacao("", CaixaEntrada, "Erro ao Ler o XML do NSU " & LocalNSU & " - Documento Não Gravado - Erro: " & error3.Message, ArquivoLogOperacao)
                        GoTo pula3
                    End If
                End Try

                Dim TipoConteudo As String = ""

                ' The match ignores case and also catches schemas that extend "procCTe", which is
                ' why cteOSProc is tried as a fallback; "procEventoCTe" does not contain
                ' "procCTe", so the two branches never both run.
                If LocalSchema.ToUpper.Contains("procCTe".ToUpper) Then

                    Dim protCTe As XmlNodeList
                    protCTe = XmlDocument.GetElementsByTagName("cteProc")
                    If protCTe.Count = 0 Then
                        protCTe = XmlDocument.GetElementsByTagName("cteOSProc")
                        If protCTe.Count = 0 Then
                            ' The entry is skipped with no NSU row. The page's cStat and xMotivo
                            ' were already written by the "A" update before this loop, so this
                            ' value does not reach the log row.
                            cStat = "633"
                            xMotivo = "Rejeicao: NSU com Schema cteProc sem o node cteProc"
                            GoTo pula3
                        End If
                    End If

                    If Not protCTe(0)("protCTe").Item("infProt").Item("chCTe").InnerText Is Nothing Then
                        ChaveAcessoCTE = protCTe(0)("protCTe").Item("infProt").Item("chCTe").InnerText
                    Else
                        cStat = "633"
                        xMotivo = "Rejeicao: NSU com Schema cteProc sem o node procCTe"
                        GoTo pula3
                    End If

                    If Not GuardarXmlPastaSomente Then
                        ' Unless only saving to the folder, a key already in RFDCTE jumps straight
                        ' to recording its NSU row, without saving or reprocessing the XML.
                        If VerificaExisteChaveCTE(ChaveAcessoCTE) Then GoTo pulaX
                    End If

                    ' Saved under the access key, e.g. "<key>-cte.XML" in the XML folder; a file
                    ' of the same name is overwritten.
                    Dim arquivoSalvoXML As String = MySettingsPathNFeXML + "\" + ChaveAcessoCTE + "-cte.XML"
                    XmlDocument.Save(arquivoSalvoXML)
                    XmlDocument = Nothing
                    Funcoes.GravaLogOperacao("", CaixaEntrada, "XML da Chave de Acesso " + ChaveAcessoCTE + " salvo em: " + arquivoSalvoXML, ArquivoLogOperacao)

                    ' In folder-only mode the XML stays in the folder and is not processed, but
                    ' the entry still falls through to the NSU row at pulaX.
                    If GuardarXmlPastaSomente Then
                        Funcoes.GravaLogOperacao("", CaixaEntrada, "Indicado para Guardar o XML somente na Pasta, pula o Processamento do XML na base local. XML salvo em: " + arquivoSalvoXML, ArquivoLogOperacao)
                    Else

                        If Not lblStatusDownload Is Nothing Then
                            lblStatusDownload.Text = "Inserindo o XML no GDFE..." & CStr(i + 1) & "/" & CStr(lista.Count)
                            Application.DoEvents()
                        End If

                        Dim MsgErroProcessamento As String = "9999"
                        Dim erroMessage As String = ""
                        Dim cModeloDoc As String = ""
                        Dim cCTBase As String = ""
                        Dim versaoLayout As String = ""
                        Dim versaoAplicativo As String = ""
                        Dim versaoAplicNFEVendaFincao As String = ""
                        Dim cCT As String = ""
                        Dim cCTDV As String = ""
                        Dim nCTFinal As String = ""
                        Dim nDoecto As String = ""
                        Dim VersaoSoftwareProcessamento As String = ""
                        Dim dhContingencia As String = ""
                        Dim TipoEmissao As String = ""
                        Dim xEmiCT As String = ""
                        Dim tpAmbXML As String = ""
                        Dim Conteudo As String = ""
                        Dim Serie As String = ""
                        ' This clears the method's DataInicioEnvioXML parameter itself, so after
                        ' the first procCTe entry reaches this point the event date cut-off below
                        ' no longer applies for the rest of the call, later pages included.
                        DataInicioEnvioXML = ""
                        Dim Aplicacao As String = ""
                        Dim IMEmitente As String = ""
                        Dim HoraEmissao As String = ""
                        Dim Origem As String = ""
                        Dim MensagemErroProcessamento As String = ""
                        Dim IEEmitenteXML As String = ""
                        Dim DtEmissaoXML As String = ""
                        Dim DataHoraXML As String = ""
                        Dim ErroGeradoProcessamento As Boolean = False
                        Dim QtdeCupom As Integer = 0
                        Dim ChaveOriginal As Boolean = False

                        Try

                            Dim PXML As New ProcessarXML
                            ' Of the many values passed in, only ErroGeradoProcessamento and
                            ' BaseCentralizadorEmManutencao are read afterwards.
                            PXML.ProcessaXMLNFe(arquivoSalvoXML, "", False, "",
                                                "",
                                                MsgErroProcessamento, RodandoLocalmenteTelveza, erroMessage, cModeloDoc, cCTBase,
                                                versaoLayout, versaoAplicativo, versaoAplicNFEVendaFincao,
                                                ServidorTaldaToGer, cCT, MySettingsConnectionStringDB, MySettingsConnectionStringDB2,
                                                "",
                                                cCTDV, nCTFinal, nDoecto, VersaoSoftwareProcessamento, dhContingencia, TipoEmissao,
                                                xEmiCT, tpAmbXML, Conteudo, Serie,
                                                vUF, DataInicioEnvioXML,
                                                Aplicacao, IMEmitente, Origem, MensagemErroProcessamento, IEEmitenteXML, DtEmissaoXML, DataHoraXML,
                                                ChaveApocrifa, ChaveOriginal, False, QtdeCupom, "N", False, ErroGeradoProcessamento)

                            If PXML.BaseCentralizadorEmManutencao Then
                                Funcoes.GravaLogOperacao("", CaixaEntrada, "Base Centralizador em Manutenção. Interrompendo Processamento!" & arquivoSalvoXML, ArquivoLogOperacao)
                                ' Exit Sub ends the whole download at once: this entry gets no NSU
                                ' row, the remaining entries and pages are not read, and the saved
                                ' XML file is left in place.
                                Exit Sub
                            End If

                        Catch ex As Exception
                            ' An exception from processing is swallowed and leaves the flag False,
                            ' which sends the entry into the failure handling below, the same as a
                            ' run that reports False.
                            ErroGeradoProcessamento = False
                        End Try


                        If Not ErroGeradoProcessamento Then

                            If Not lblStatusDownload Is Nothing Then
                                ' On the screen the user may open the day's log; Shell waits for
                                ' the editor to close, so the download pauses until then.
                                If MsgBox("Houve Erro(s) Na Transmissão do XML para o Centralizador e Log Abaixo Produzido pelo Robo pode ser visualizado" & vbCrLf & vbCrLf & Arquivolog & vbCrLf & vbCrLf & "Deseja Visualizar Agora o Conteúdo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = vbYes Then
                                    Try
                                        Shell("notepad " & Arquivolog, AppWinStyle.MaximizedFocus, True)
                                    Catch ex6 As Exception
                                        MsgBox("Erro Na Visualização do LOG: " & ex6.Message, MsgBoxStyle.Critical, "MENSAGEM")
                                    End Try
                                End If
                            Else

                                ' In a background run the XML is copied into XML_SALVOS; File.Copy
                                ' does not overwrite, so a key preserved earlier keeps its first
                                ' copy and this copy fails and is logged.
                                Funcoes.GravaLogOperacao("", CaixaEntrada, "Houve Erro(s) Na Transmissão do XML do CT-e para o Centralizador. Faça a Consulta do NSU " & LocalNSU & " pela Tela para Verificar o Erro", ArquivoLogOperacao)

                                Dim Dir As String = MySettingsPathNFeXML + "\XML_SALVOS"
                                If Not IO.Directory.Exists(Dir) Then IO.Directory.CreateDirectory(Dir)
                                Funcoes.GravaLogOperacao("", CaixaEntrada, "Preservando o XML do CT-e na pasta: " + Dir, ArquivoLogOperacao)


                                Dim ArquivoDestino As String = Dir & "\" & ChaveAcessoCTE & "-cte.XML"
                                Dim BackUpOK As Boolean = False
                                Try
                                    System.IO.File.Copy(arquivoSalvoXML, ArquivoDestino)
                                    BackUpOK = True
                                Catch exJ As Exception
                                    Funcoes.GravaLogOperacao("", CaixaEntrada, "Erro ao preservar o XML do CT-e para a pasta " & ArquivoDestino & " - " & exJ.Message, ArquivoLogOperacao)
                                    BackUpOK = False
                                End Try

                                If BackUpOK Then
                                    Try
                                        If System.IO.File.Exists(arquivoSalvoXML) Then System.IO.File.Delete(arquivoSalvoXML)
                                    Catch exJ As Exception
                                    End Try
                                End If

                                Try
                                    Funcoes.GravaLogOperacao("", CaixaEntrada, "Preservando o LOG de Erro do Processamento do CT-e " & ChaveAcessoCTE & " para ser analisado...(TEMPORÁRIO)", ArquivoLogOperacao)
                                    ' The log copy gets the key as a suffix, e.g. "<day
                                    ' log>-<key>.TXT"; it fails if that file already exists, and
                                    ' the failure is only logged.
                                    System.IO.File.Copy(Arquivolog, Arquivolog & "-" & ChaveAcessoCTE & ".TXT")
                                Catch exJ As Exception
                                    Funcoes.GravaLogOperacao("", CaixaEntrada, "Erro ao Preservar o LOG do Processamento do CT-e " & ChaveAcessoCTE & " - " & exJ.Message, ArquivoLogOperacao)
                                End Try

                                If lblStatusDownload Is Nothing Then
                                    Try
                                        If System.IO.File.Exists(Arquivolog) Then System.IO.File.Delete(Arquivolog)
                                    Catch exJ As Exception
                                    End Try
                                End If

                            End If

                        End If

                        Try
                            ' The working XML in the main folder is removed in every case, success
                            ' or failure, so a failed entry survives only if its copy to
                            ' XML_SALVOS succeeded.
                            If System.IO.File.Exists(arquivoSalvoXML) Then System.IO.File.Delete(arquivoSalvoXML)
                        Catch exJ As Exception
                        End Try

                    End If

                End If


                If LocalSchema.ToUpper.Contains("procEventoCTe".ToUpper) Then

                    Dim protCTe As XmlNodeList
                    protCTe = XmlDocument.GetElementsByTagName("procEventoCTe")
                    If protCTe.Count = 0 Then

                        ' Without a full procEventoCTe, the resEvento summary is read instead:
                        ' key, type, sequence and date only, with no response fields and no event
                        ' XML.
                        Dim ChildTagResEvento As XmlNode = XmlDocument.GetElementsByTagName("resEvento")(0)
                        If Not ChildTagResEvento Is Nothing Then
                            TipoConteudo = ChildTagResEvento.Name
                            For i2 As Integer = 0 To ChildTagResEvento.ChildNodes.Count - 1
                                If ChildTagResEvento.ChildNodes(i2).Name.Trim().ToUpper() = "chCTe".ToUpper() Then
                                    ChaveAcessoCTE = ChildTagResEvento.ChildNodes(i2).InnerText.Trim()
                                ElseIf ChildTagResEvento.ChildNodes(i2).Name.ToUpper() = "tpEvento".ToUpper Then
                                    TipoEvento = ChildTagResEvento.ChildNodes(i2).InnerText.Trim
                                ElseIf ChildTagResEvento.ChildNodes(i2).Name.ToUpper = "nSeqEvento".ToUpper Then
                                    nSeqEvento = ChildTagResEvento.ChildNodes(i2).InnerText.Trim
                                ElseIf ChildTagResEvento.ChildNodes(i2).Name.Trim().ToUpper() = "dhEvento".ToUpper() Then
                                    DataEventoStr = ChildTagResEvento.ChildNodes(i2).InnerText.Trim().Replace("T", " ")
                                    ' After the "T" replacement, a value like "yyyy-MM-dd
                                    ' hh:mm:ss-hh:mm" keeps the date and the time before its first
                                    ' "-", giving "yyyy-MM-dd hh:mm:ss".
                                    DataEventoStr = DataEventoStr.Split(New Char() {" "c})(0) + " " + DataEventoStr.Split(New Char() {" "c})(1).Split(New Char() {"-"c})(0)
                                End If
                            Next i2
                        End If

                    Else

                        ' Each procEventoCTe holds the event as its first child and the response
                        ' as its second. Event and response fields are read from every node in
                        ' turn, so with several nodes the last one wins.
                        For i1 As Integer = 0 To protCTe.Count - 1
                            Dim ChildItemProtCTe As XmlNode = protCTe(i1).ChildNodes(0)
                            TipoConteudo = ChildItemProtCTe.Name
                            For i2 As Integer = 0 To ChildItemProtCTe.ChildNodes.Count - 1
                                If ChildItemProtCTe.ChildNodes(0).Name.ToUpper = "infEvento".ToUpper Then
                                    Dim ChildItemInfEvento As XmlNode = ChildItemProtCTe.ChildNodes(0)
                                    Dim ChildTagInfEvento As XmlNode = ChildItemInfEvento
                                    For i3 As Integer = 0 To ChildTagInfEvento.ChildNodes.Count - 1
                                        If ChildTagInfEvento.ChildNodes(i3).Name.ToUpper() = "chCTe".ToUpper() Then
                                            ChaveAcessoCTE = ChildTagInfEvento.ChildNodes(i3).InnerText.Trim()
                                        ElseIf ChildTagInfEvento.ChildNodes(i3).Name.ToUpper() = "tpEvento".ToUpper Then
                                            TipoEvento = ChildTagInfEvento.ChildNodes(i3).InnerText.Trim
                                        ElseIf ChildTagInfEvento.ChildNodes(i3).Name.ToUpper = "nSeqEvento".ToUpper Then
                                            nSeqEvento = ChildTagInfEvento.ChildNodes(i3).InnerText.Trim
                                        ElseIf ChildTagInfEvento.ChildNodes(i3).Name.ToUpper() = "CNPJ".ToUpper() Or ChildTagInfEvento.ChildNodes(i3).Name.ToUpper() = "CPF".ToUpper() Then
                                            CNPJCPFAutorEvento = ChildTagInfEvento.ChildNodes(i3).InnerText.Trim
                                        ElseIf ChildTagInfEvento.ChildNodes(i3).Name.ToUpper = "verEvento".ToUpper Then
                                            verEvento = ChildTagInfEvento.ChildNodes(i3).InnerText.Trim

                                        ElseIf ChildTagInfEvento.ChildNodes(i3).Name.ToUpper = "detEvento".ToUpper Then
                                            ' The type check relies on tpEvento coming before
                                            ' detEvento in infEvento, since TipoEvento is filled
                                            ' in the same pass. For type 110110 with versaoEvento
                                            ' "3.00", descEvento is taken from the element of that
                                            ' name and xCorrecao is the whole first child's text;
                                            ' otherwise the first two children give descEvento and
                                            ' xCorrecao. Other types only read descEvento from the
                                            ' first child.
                                            If TipoEvento = "110110" Then
                                                If Not ChildTagInfEvento.ChildNodes(i3).Attributes("versaoEvento") Is Nothing Then
                                                    If ChildTagInfEvento.ChildNodes(i3).Attributes("versaoEvento").Value = "3.00" Then
                                                        descEvento = ChildTagInfEvento.ChildNodes(i3).ChildNodes(0).Item("descEvento").InnerText
                                                        xCorrecao = ChildTagInfEvento.ChildNodes(i3).ChildNodes(0).InnerText
                                                    Else
                                                        descEvento = ChildTagInfEvento.ChildNodes(i3).ChildNodes(0).InnerText
                                                        xCorrecao = ChildTagInfEvento.ChildNodes(i3).ChildNodes(1).InnerText
                                                    End If
                                                Else
                                                    descEvento = ChildTagInfEvento.ChildNodes(i3).ChildNodes(0).InnerText
                                                    xCorrecao = ChildTagInfEvento.ChildNodes(i3).ChildNodes(1).InnerText
                                                End If
                                            Else
                                                descEvento = ChildTagInfEvento.ChildNodes(i3).ChildNodes(0).InnerText
                                            End If
                                        ElseIf ChildTagInfEvento.ChildNodes(i3).Name.ToUpper() = "xJust".ToUpper Then
                                            xJust = ChildTagInfEvento.ChildNodes(i3).InnerText.Trim
                                        ElseIf ChildTagInfEvento.ChildNodes(i3).Name.ToUpper() = "dhEvento".ToUpper Then
                                            DataEventoStr = ChildTagInfEvento.ChildNodes(i3).InnerText.Trim().Replace("T", " ")
                                            DataEventoStr = DataEventoStr.Split(New Char() {" "c})(0) + " " + DataEventoStr.Split(New Char() {" "c})(1).Split(New Char() {"-"c})(0)
                                        ElseIf ChildTagInfEvento.ChildNodes(i3).Name.ToUpper = "tpAmb".ToUpper Then
                                            tpAmb2 = ChildTagInfEvento.ChildNodes(i3).InnerText.Trim
                                        End If
                                    Next i3
                                End If
                            Next i2
                            ' These response fields go to GravarConsultaDestCTE as the event's
                            ' environment, application version, code, message, destination,
                            ' receipt time and protocol.
                            Dim ChildItemProcEventoNFe As XmlNode = protCTe(i1).ChildNodes(1)
                            For i2 As Integer = 0 To ChildItemProcEventoNFe.ChildNodes.Count - 1
                                If ChildItemProcEventoNFe.ChildNodes(0).Name.ToUpper = "infEvento".ToUpper Then
                                    Dim ChildItemInfProtCTe As XmlNode = ChildItemProcEventoNFe.ChildNodes(0)
                                    Dim ChildTagInfEvento As XmlNode = ChildItemInfProtCTe
                                    For i3 As Integer = 0 To ChildTagInfEvento.ChildNodes.Count - 1
                                        If ChildTagInfEvento.ChildNodes(i3).Name.ToUpper() = "verAplic".ToUpper() Then
                                            verAplic2 = ChildTagInfEvento.ChildNodes(i3).InnerText.Trim
                                        ElseIf ChildTagInfEvento.ChildNodes(i3).Name.ToUpper() = "cStat".ToUpper() Then
                                            cStat2 = ChildTagInfEvento.ChildNodes(i3).InnerText.Trim
                                        ElseIf ChildTagInfEvento.ChildNodes(i3).Name.ToUpper = "CNPJDest".ToUpper Then
                                            CNPJDest = ChildTagInfEvento.ChildNodes(i3).InnerText.Trim
                                        ElseIf ChildTagInfEvento.ChildNodes(i3).Name.ToUpper = "xMotivo".ToUpper Then
                                            xMotivo2 = ChildTagInfEvento.ChildNodes(i3).InnerText.Trim
                                        ElseIf ChildTagInfEvento.ChildNodes(i3).Name.ToUpper = "emailDest".ToUpper Then
                                            emailDest = ChildTagInfEvento.ChildNodes(i3).InnerText.Trim
                                        ElseIf ChildTagInfEvento.ChildNodes(i3).Name.ToUpper = "dhRegEvento".ToUpper Then
                                            dhRegEvento = ChildTagInfEvento.ChildNodes(i3).InnerText.Trim.Replace("T", " ")
                                        ElseIf ChildTagInfEvento.ChildNodes(i3).Name.ToUpper = "nProt".ToUpper Then
                                            nProt2 = ChildTagInfEvento.ChildNodes(i3).InnerText.Trim
                                        End If
                                    Next i3
                                End If
                            Next i2
                        Next i1

                    End If

                    ' XmlNodeList returns Nothing for an index past its end, so in the resEvento
                    ' case, where the list is empty, the event XML stays empty.
                    If Not protCTe(0) Is Nothing Then
                        procEventoNFeCTeConteudoXML = protCTe(0).InnerXml.Trim
                    End If

                    ' After the first run, events skip the date cut-off and are always recorded.
                    ' In the first run, an event is dropped only if its date (dhEvento) parses as a
                    ' date earlier than DataInicioEnvioXML and the key has 44 characters. Such
                    ' drops are counted for the summary row.
                    If Not primeirarodada Then GoTo pulaX
                    If IsDate(DataEventoStr) Then
                        If DataInicioEnvioXML.Trim.Length <> 0 Then
                            ' Both dates are formatted as yyyyMMdd, fixed-width digits whose text
                            ' order is the same as date order, so the string comparison works.
                            If Format(CDate(DataEventoStr), "yyyyMMdd") < Format(CDate(DataInicioEnvioXML), "yyyyMMdd") Then
                                If ChaveAcessoCTE.Trim.Length = 44 Then
                                    QtdeNaoPertencente = QtdeNaoPertencente + 1
                                    GoTo pula3
                                End If
                            End If
                        End If
                    End If

                End If

pulaX:
                ' Every entry that reaches here gets an NSU row, including one whose schema
                ' matches neither branch, which is recorded with an empty key. Event response
                ' fields map as tpAmb2 to environment, cStat2 to response code, dhRegEvento to
                ' receipt time and nProt2 to protocol; digVal goes in as OrigemExecucao.
                GravarConsultaDestCTE(LocalSchema, TipoConteudo, ChaveAcessoCTE, LocalNSU, CNPJCPFEmitente, RazaoSocialEmitente, IEEmitente, DtEmissao, TipoNF, Valor, _
                                digVal, dhRecbto, cSitNFe, DataHoraConsulta, ArquivoLogOperacao, TipoEvento, DataEventoStr, nSeqEvento, verEvento, CNPJCPFAutorEvento, _
                                descEvento, xCorrecao, xJust, tpAmb2, verAplic2, cStat2, xMotivo2, CNPJDest, emailDest, dhRegEvento, nProt2, procEventoNFeCTeConteudoXML, ChaveApocrifa)

' Skipped entries land here with no NSU row written.
pula3:

            Next

            If NSUEspecifico.Trim.Length = 0 Then
                UltNSURecCTERetornoProcessado = ultNSU

                ' Paging goes on while the page brought documents and maxNSU is still higher than
                ' the returned ultNSU. For example, a page that returns ultNSU 50 with maxNSU 120
                ' starts the next page at 50; a page returning ultNSU 120, or an empty page, ends
                ' the loop.
                If lista.Count <> 0 And Val(maxNSU) > Val(ultNSU) Then 'O NSU Retornado é MENOR que o Maior NSU existente no NSEFAZ, significa que existem mais XML a serem aquirido.
                    UltNSURecCTE = ultNSU
                    GoTo while1
                Else
                    If primeirarodada Then
                        If Val(QtdeNaoPertencente) <> 0 Then
                            ' The one-second pause gives the summary row a timestamp different
                            ' from the last page's row, which shares its ultNSUEnv, so the update
                            ' half of "T" touches only the new row.
                            Threading.Thread.Sleep(1000)
                            DataHoraConsulta = Format(Now, "dd/MM/yyyy HH:mm:ss")
                            xMotivo = "Houveram " + CStr(QtdeNaoPertencente) + " Ignoradas com Data Emissão Inferior a Data Contratação XML"
                            ' The summary row reuses the last page's reply values, with status
                            ' "-01" and the count of dropped events as its message.
                            GravarCTEConsultaDestLOG("T", ultNSUEnv, DataHoraConsulta, Ambiente, verAplic, tpAmb, "-01", xMotivo, dhResp, ultNSU, maxNSU, Quantidade, UsuarioProcessamento)
                        End If
                    End If
                End If

            End If

        Catch ex As Exception

            Throw New Exception("Problemas Durante a Consulta: " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Lists the inbox's procCTe_v3.00.xsd NSU rows whose key has no RFDCTE row, optionally within
    ''' a query-date range. ChaveApocrifa False lists keys never flagged 'S'; True lists keys
    ''' flagged 'S' on at least one NSU row. Errors are shown in a message box instead of being
    ''' thrown, and the grid is formatted read-only with full-row selection.
    ''' </summary>
    Public Sub PopulaChavesInformadasSemXML(ByRef DataGridView1 As System.Windows.Forms.DataGridView, ByVal DataInicio As String, _
                                            ByVal DataFinal As String, ByVal ChaveApocrifa As Boolean)

        Dim oCon As New OleDbConnection
        Dim oCmd As New OleDbCommand
        Dim oDs As New DataSet
        Dim sAdapter As New OleDbDataAdapter
        Dim SQL As String = ""

        oCmd.Connection = oCon

        Try

            DataGridView1.Columns.Clear()

            oCon.ConnectionString = MySettingsConnectionStringDB
            If oCon.State = ConnectionState.Closed Then oCon.Open()

            SQL = ";with Apocrifas AS ("
            SQL += "	select CaixaEntrada, ChaveAcessoCTE from RFDCTEConsultaDestNSU l with (NOLOCK)  "
            SQL += " where l.CaixaEntrada = " + Funcoes.aspas(CaixaEntrada)
            SQL += "  "
            ' The CTE collects every key flagged 'S' in any NSU row of the inbox, so one flagged
            ' row is enough to move a key into the flagged list.
            SQL += "  and isnull(l.ChaveApocrifa,'N') = 'S' )"
            ' Series and number are cut from the key text at fixed positions, characters 23 to 25
            ' and 26 to 34, and converted to int, so a key shorter than that, or with non-digits
            ' there, fails the conversion.
            SQL += "select distinct l.ChaveAcessoCTE, Serie = convert(int,substring(l.ChaveAcessoCTE,23,3)), NumeroCTE = convert(int,substring(l.ChaveAcessoCTE,26,9)),"
            SQL += "l.LocalNSU,"
            SQL += "l.LocalSchema,"
            SQL += "[Não Pertencente] = isnull(l.ChaveApocrifa,'S')"
            SQL += " from RFDCTEConsultaDestNSU l with (NOLOCK)"
            SQL += " where l.CaixaEntrada = " + Funcoes.aspas(CaixaEntrada)
            SQL += " and l.LocalSchema = '" + "procCTe_v3.00.xsd" + "'"
            ' Each date bound is applied only when given; with both blank every query date is
            ' included.
            If DataInicio.Trim.Length <> 0 Then SQL += " and  l.DataHoraConsulta >= " + Funcoes.aspas(Format(CDate(DataInicio), "yyyy/MM/dd"))
            If DataFinal.Trim.Length <> 0 Then SQL += " and  l.DataHoraConsulta <= " + Funcoes.aspas(Format(CDate(DataFinal), "yyyy/MM/dd") + " 23:59:59")
            SQL += " and not exists (select 1 from RFDCTE e with (NOLOCK) where e.CaixaEntrada = l.CaixaEntrada and e.ChaveAcessoCTE = l.ChaveAcessoCTE)"

            If Not ChaveApocrifa Then
                SQL += " and not  exists (select 1 from Apocrifas a with (NOLOCK) where a.CaixaEntrada = l.CaixaEntrada and a.ChaveAcessoCTE = l.ChaveAcessoCTE)"
            Else
                SQL += " and  exists (select 1 from Apocrifas a with (NOLOCK) where a.CaixaEntrada = l.CaixaEntrada and a.ChaveAcessoCTE = l.ChaveAcessoCTE)"
            End If

            SQL += " order by l.LocalNSU"
            oCmd.CommandText = SQL

            sAdapter.SelectCommand = oCmd
            sAdapter.Fill(oDs, "Tabela")
            DataGridView1.DataSource = oDs
            DataGridView1.DataMember = "Tabela"
            DataGridView1.DefaultCellStyle.NullValue = ""

            For i As Integer = 0 To DataGridView1.ColumnCount - 1
                DataGridView1.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                If i = DataGridView1.ColumnCount - 1 Then
                    DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                Else
                    DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                End If
            Next

            DataGridView1.ScrollBars = ScrollBars.Both
            DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.True
            DataGridView1.AllowUserToAddRows = False
            DataGridView1.AllowUserToDeleteRows = False
            DataGridView1.AllowUserToResizeColumns = True
            DataGridView1.AllowUserToResizeRows = False
            Dim DGV As New DataGridViewCellStyle()
            DGV.BackColor = Color.FromArgb(216, 228, 248)
            DataGridView1.AlternatingRowsDefaultCellStyle = DGV
            DataGridView1.MultiSelect = True
            DataGridView1.ReadOnly = True
            DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            DataGridView1.RowHeadersVisible = False

            ' New-row editing was disabled above, so Rows.Count equals the number of records
            ' returned.
            MsgBox("Existem " + CStr(DataGridView1.Rows.Count) + " Registros na Grid!", MsgBoxStyle.Exclamation, "MENSAGEM")

        Catch Ex1 As OleDbException
            MsgBox("Erro No Banco de Dados: " + Ex1.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If oCon.State = ConnectionState.Open Then oCon.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Finds gaps in the NSU sequence of the given inbox, which here comes from the parameter
    ''' rather than the field. The window starts 15 days before DataInicio and ends one month after
    ''' it minus a day; a DataInicio on day 1 of a 30-day month ends on day 30. Returns True when at
    ''' least one gap row was found; errors go to a message box and leave the result False.
    ''' </summary>
    Public Function VerificaQuebraSequenciaLNSU(ByVal CaixaEntrada As String, ByVal DataInicio As String, ByRef DSQuebraSequenciaLNSU As DataSet) As Boolean

        Dim oCon As New OleDbConnection
        Dim oCmd As New OleDbCommand
        Dim sAdapter As New OleDbDataAdapter
        Dim SQL As String = ""

        Dim DataFinal As String
        ' The Date result is stored in a String and read back with CDate, so both conversions
        ' follow the current culture.
        DataFinal = CDate(DataInicio).AddMonths(1).AddDays(-1)
        DataInicio = CDate(DataInicio).AddDays(-15)
        Dim VerificacaoQuebraCTE As Boolean = False


        oCmd.Connection = oCon

        Try

            oCon.ConnectionString = MySettingsConnectionStringDB
            If oCon.State = ConnectionState.Closed Then oCon.Open()

            SQL += " 	create table #RangeNumeros (	CaixaEntrada	char(14),"
            SQL += " 									DataHoraConsulta datetime,"
            SQL += " 									LocalNSU			bigint)"
            SQL += " 	insert #RangeNumeros (CaixaEntrada, DataHoraConsulta, LocalNSU )"
            SQL += " 	select	n.CaixaEntrada,"
            SQL += " 			n.DataHoraConsulta,"
            SQL += " 			n.LocalNSU"
            SQL += " 	from	RFDCTEConsultaDestNSU n with (NOLOCK)"
            SQL += " 	where	n.DataHoraConsulta >= " + Funcoes.aspas(Format(CDate(DataInicio), "yyyy/MM/dd"))
            SQL += " 	and		n.DataHoraConsulta <= " + Funcoes.aspas(Format(CDate(DataFinal), "yyyy/MM/dd") + " 23:59:59")
            SQL += " 	and		n.CaixaEntrada = " + Funcoes.aspas(CaixaEntrada)
            ' For each NSU m with no m+1, the gap runs from m+1 up to the next existing NSU minus
            ' 1. With NSUs 10, 11 and 14, NSU 11 gives start 12 and stop 13; the highest NSU has
            ' no next value, its stop is NULL and it is dropped.
            SQL += " 	select CaixaEntrada, DataHoraConsulta, LocalNSU_Ausente = start, stop"
            SQL += " 	into	#f"
            SQL += " 	from ("
            SQL += " 			select m.CaixaEntrada, m.DataHoraConsulta, m.LocalNSU + 1 as start,"
            SQL += " 			(	select	min(LocalNSU) - 1 "
            SQL += " 				from	#RangeNumeros as x "
            SQL += " 				where	x.CaixaEntrada = m.CaixaEntrada"
            SQL += " 				and		x.LocalNSU		> m.LocalNSU	) as stop"
            SQL += " 			from #RangeNumeros as m"
            SQL += " 				left outer join #RangeNumeros as r "
            SQL += " 					on (		m.LocalNSU		= r.LocalNSU - 1"
            SQL += " 							and m.CaixaEntrada	= r.CaixaEntrada"
            SQL += " 							)"
            SQL += " 			where r.LocalNSU is null"
            SQL += " 		) as x"
            SQL += " 	where stop is not null;"
            SQL += " 	select *"
            SQL += " 	from #f"

            oCmd.CommandText = SQL

            sAdapter.SelectCommand = oCmd
            ' Fill adds rows to the caller's "Tabela" table, so a DataSet reused from an earlier
            ' call keeps its old rows and can make the result True with no new gap.
            sAdapter.Fill(DSQuebraSequenciaLNSU, "Tabela")
            If DSQuebraSequenciaLNSU.Tables("Tabela").Rows.Count > 0 Then VerificacaoQuebraCTE = True

        Catch Ex1 As OleDbException
            MsgBox("Erro No Banco de Dados: " + Ex1.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If oCon.State = ConnectionState.Open Then oCon.Close()
        End Try

        Return VerificacaoQuebraCTE

    End Function


End Class

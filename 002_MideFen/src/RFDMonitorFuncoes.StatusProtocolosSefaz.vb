Imports System.Security.Cryptography
Imports System.IO.Compression
Imports System.io.MemoryStream
Imports System.Data.OleDb
Imports CrystalDecisions
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports System.Net.Mail
Imports System.Net.Mime
Imports System.IO.FileInfo
Imports System.IO.File
Imports RestSharp
Imports RestSharp.Deserializers
Imports Ionic.Utils.Zip

Partial Public Class TORROREXMonitorFuncoes


    ''' <summary>
    ''' Makes sure RFDGadGetCompetencia has a row for the inbox, year and month, then either records
    ''' a new status or stamps an action column with the current time. Everything runs on one
    ''' connection opened here and closed in Finally. A non-blank StatusCorrente goes to the Status
    ''' columns when Contexto is "F", or to the StatusSefaz columns when it is "S". A blank
    ''' StatusCorrente instead writes the timestamp into the column named by CampoAcao. A status of
    ''' exactly "F" also sets the same context back to "A" on every later competence of that inbox.
    ''' </summary>
    Public Sub AtualizaStatusAcaoCompetencia(ByVal ConnectionStringDB As String, _
                                             ByVal UsuarioLogin As String, _
                                             ByVal CaixaEntrada As String, _
                                             ByVal Mes As String, _
                                             ByVal Ano As String, _
                                             ByVal StatusCorrente As String, _
                                             ByVal CampoAcao As String, _
                                             ByVal Contexto As String)

        Dim vSQL As String = ""
        Dim bdOleDbConn As OleDb.OleDbConnection
        Dim bdOleDbCmd As OleDb.OleDbCommand
        Dim bdOleDbRd As OleDb.OleDbDataReader
        ' True when the select finds at least one row for the key; it decides whether the insert
        ' runs.
        Dim vExistComp As Boolean

        bdOleDbConn = New OleDb.OleDbConnection
        bdOleDbCmd = New OleDb.OleDbCommand

        Try

            bdOleDbConn.ConnectionString = ConnectionStringDB
            bdOleDbCmd.Connection = bdOleDbConn
            If bdOleDbConn.State = ConnectionState.Closed Then
                bdOleDbConn.Open()
            End If

            vExistComp = False
            ' The existence check uses the same three-part key (CaixaEntrada, Ano, Mes) as the
            ' first update below, so the insert creates exactly the row that update will touch.
            vSQL = "select 1 from RFDGadGetCompetencia with (NOLOCK)"
            vSQL = vSQL & " where CaixaEntrada = " & aspas(CaixaEntrada)
            vSQL = vSQL & " and Ano = " & aspas(Ano)
            vSQL = vSQL & " and Mes = " & aspas(Mes)
            bdOleDbCmd.CommandText = vSQL
            bdOleDbRd = bdOleDbCmd.ExecuteReader
            vExistComp = bdOleDbRd.Read
            ' An open data reader keeps its connection busy, so it is closed before the same
            ' command and connection run the insert and the updates.
            bdOleDbRd.Close()


            ' The insert sets only the key and Status "A". The update that follows runs in every
            ' case, so a new row at once gets the requested status or timestamp.
            If Not vExistComp Then
                vSQL = "insert RFDGadGetCompetencia (CaixaEntrada, Ano, Mes, Status ) values ("
                vSQL = vSQL & aspas(CaixaEntrada) & ","
                vSQL = vSQL & aspas(Ano) & ","
                vSQL = vSQL & aspas(Mes) & ","
                vSQL = vSQL & aspas("A") & ")"

                bdOleDbCmd.CommandText = vSQL
                bdOleDbCmd.ExecuteNonQuery()
            End If


            vSQL = "update RFDGadGetCompetencia set "
            ' Trim makes a status of only spaces count as blank, which sends the call to the
            ' timestamp branch. The "F" check further down compares the untrimmed value.
            If StatusCorrente.Trim.Length <> 0 Then
                If Contexto = "F" Then
                    vSQL = vSQL & "Status = " & aspas(StatusCorrente) & ","
                    ' The timestamp is the local clock as text: four-digit year first, then a
                    ' 24-hour time. Every timestamp this method writes uses the same layout.
                    vSQL = vSQL & "DataHoraUltimoStatus = " & aspas(Format(Now, "yyyy/MM/dd HH:mm:ss")) & ","
                    vSQL = vSQL & "UsuarioUltimoStatus = " & aspas(UsuarioLogin)
                ElseIf Contexto = "S" Then
                    vSQL = vSQL & "StatusSefaz = " & aspas(StatusCorrente) & ","
                    vSQL = vSQL & "DataHoraUltimoStatusSefaz = " & aspas(Format(Now, "yyyy/MM/dd HH:mm:ss")) & ","
                    vSQL = vSQL & "UsuarioUltimoStatusSefaz = " & aspas(UsuarioLogin)
                End If
            Else
                ' The column name comes from the caller, so NomeColunaDelimitado brackets it. The
                ' value written is the current time in the same layout as the status timestamps.
                vSQL = vSQL & NomeColunaDelimitado(CampoAcao) & " = " & aspas(Format(Now, "yyyy/MM/dd HH:mm:ss"))
            End If

            vSQL = vSQL & " where CaixaEntrada = " & aspas(CaixaEntrada)
            vSQL = vSQL & " and Ano = " & aspas(Ano)
            vSQL = vSQL & " and Mes = " & aspas(Mes)
            bdOleDbCmd.CommandText = vSQL
            bdOleDbCmd.ExecuteNonQuery()

            ' Closing a competence with "F" in one context reopens every later competence of the
            ' inbox in that same context. Earlier competences and the other context are left as
            ' they are.
            If StatusCorrente = "F" Then
                vSQL = "update RFDGadGetCompetencia set "

                If Contexto = "F" Then
                    vSQL = vSQL & "Status = " & aspas("A") & ","
                    vSQL = vSQL & "DataHoraUltimoStatus = " & aspas(Format(Now, "yyyy/MM/dd HH:mm:ss")) & ","
                    vSQL = vSQL & "UsuarioUltimoStatus = " & aspas(UsuarioLogin)
                ElseIf Contexto = "S" Then
                    vSQL = vSQL & "StatusSefaz = " & aspas("A") & ","
                    vSQL = vSQL & "DataHoraUltimoStatusSefaz = " & aspas(Format(Now, "yyyy/MM/dd HH:mm:ss")) & ","
                    vSQL = vSQL & "UsuarioUltimoStatusSefaz = " & aspas(UsuarioLogin)
                End If

                vSQL = vSQL & " where CaixaEntrada = " & aspas(CaixaEntrada)
                ' Ano & Mes becomes one number and is compared with each row's year followed by a
                ' two-digit month. With Mes "06", a row of the same year with month 7 builds that
                ' year followed by "07", which is greater, so it gets reset. Month 6 itself is
                ' equal and keeps the "F" just written. A row in any later year also counts as
                ' later. Mes must arrive with two digits for both sides to line up.
                vSQL = vSQL & " and convert(varchar(4),Ano) + right('00'+convert(varchar(2),Mes),2) > " & CStr(CLng(Ano & Mes))

                bdOleDbCmd.CommandText = vSQL
                bdOleDbCmd.ExecuteNonQuery()
            End If

        Catch excp As Exception
            ' Any failure, database errors included, reaches the caller as a plain Exception whose
            ' message is prefixed with "Mensagem do Sistema: ". The original exception is not
            ' attached.
            Throw New Exception("Mensagem do Sistema: " & excp.Message)

        Finally

            ' Runs on success and on failure alike, so the connection created for this call does
            ' not outlive it.
            If bdOleDbConn.State = ConnectionState.Open Then bdOleDbConn.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Trims the name, doubles any "]" and wraps the result in brackets so it is read as a single
    ''' identifier; for example, " Data]Acao " becomes "[Data]]Acao]".
    ''' </summary>
    Private Function NomeColunaDelimitado(ByVal NomeColuna As String) As String
        Return "[" & NomeColuna.Trim.Replace("]", "]]") & "]"
    End Function

    ''' <summary>
    ''' Finds files whose last Sefaz message contains RECEBIDO and that carry a non-zero protocol.
    ''' For each one it asks RalvaNia.ConsultarArquivo for the protocol status, writes the
    ''' processed-coupon count and the returned message back to RFDArquivos, and runs
    ''' PrRFDAuditoriaECF for that file. Parametros must hold at least the server and the database,
    ''' separated by "|". Errors are not thrown: the first one ends the run and is returned in
    ''' MsgErroProcessamento, which stays "" on success. Rows handled before the error keep their
    ''' updates.
    ''' </summary>
    Public Sub ECFConsultaStatusProtocolosSefaz(ByVal Parametros As String, _
                                                ByVal ArquivoLogOperacao As String, _
                                                ByVal OrigemChamada As String, _
                                                ByRef MsgErroProcessamento As String)

        '//pParametros = srv|base|NC

        MsgErroProcessamento = ""

        Dim vLinhaRetornoWS As String
        Dim vSubParametros() As String
        Dim vResultStatusSefaz() As String
        Dim vProtocoloSefaz As String
        ' Kept as text and read through Val, so "", "0" or any non-numeric value means no limit.
        Dim vQtdeLimiteProtocolosNFPConsultar As String = ""

        ' Only the RFDJob caller reads the limit from the INI, and the caller name is compared
        ' without regard to case.
        If OrigemChamada.ToUpper = "RFDJob".ToUpper Then
            Dim vArquivoINI As String
            ' RFD.INI is looked up in the application's base directory, under section
            ' RFDMONITORSERVICES and key QtdeLimiteProtocolosNFPConsultar, with "0" as the default
            ' passed to INIRead.
            vArquivoINI = AppDomain.CurrentDomain.BaseDirectory & "RFD.INI"
            vQtdeLimiteProtocolosNFPConsultar = INIRead(vArquivoINI, _
                                                            "RFDMONITORSERVICES", _
                                                            "QtdeLimiteProtocolosNFPConsultar", _
                                                            "0")
        End If

        Dim bdOleDbConn As New OleDb.OleDbConnection()
        Dim bdOleDbCmd As New OleDb.OleDbCommand
        Dim vSQL As String = ""
        Dim vRalvaNia As New RalvaNia.RalvaNia
        Dim vIdentificacao As String = ""
        Dim vNomeArquivo As String = ""
        Dim vNroFabricacao As String
        Dim vDataMovimento As DateTime
        Dim vDataMovimentoAte As DateTime
        Dim vSeqRecepcao As Integer
        Dim vParServidor As String = ""
        Dim vParDBGenerico As String = ""
        ' One station id per run, built from the current time to the second. It is passed as
        ' @Estacao to every audit call made in this run.
        Dim vIDOS As String = "RFDMonitorConsole.EXE_" & Format(Now, "yyyyMMddHHmmss")
        Dim vUsuarioSefaz As String = ""
        Dim vCategoriaUsuario As String = ""
        Dim vSenha As String = ""
        Dim vUF As String = ""
        Dim vModelo As String

        Try

            ' Logging happens only when a log file name is given. Until the loop starts, the file
            ' name and inbox passed to GravaLogOperacao are empty.
            If ArquivoLogOperacao.Trim.Length <> 0 Then
                GravaLogOperacao(vNomeArquivo, vIdentificacao, _
                                 "OrigemChamada = " & OrigemChamada & " - Parametros pela linha de comando Recebido: " & Parametros, _
                                 ArquivoLogOperacao)
            End If


            ' With fewer than two fields, reading index 1 throws, and the generic Catch below
            ' reports it through MsgErroProcessamento.
            vSubParametros = Split(Parametros, "|")
            vParServidor = vSubParametros(0)
            vParDBGenerico = vSubParametros(1)

            Dim vAssumeTSPED As String = "N"
            ' The TSPED caller switches the query to TSPED inboxes and caps the run at 30 rows,
            ' replacing any INI value.
            If OrigemChamada.ToUpper = "RFDAppTSped".ToUpper Then
                vAssumeTSPED = "S"
                '//em testes !!!
                vQtdeLimiteProtocolosNFPConsultar = 30
            End If

            If ArquivoLogOperacao.Trim.Length <> 0 Then
                GravaLogOperacao(vNomeArquivo, vIdentificacao, _
                                 "OrigemChamada = " & OrigemChamada & " - TSPED Assumido: " & vAssumeTSPED, _
                                 ArquivoLogOperacao)
            End If


            If ArquivoLogOperacao.Trim.Length <> 0 Then
                ' IIf evaluates both branches. Only the log text changes: it shows "sem Limite de"
                ' when the limit is 0.
                GravaLogOperacao(vNomeArquivo, vIdentificacao, _
                                 "OrigemChamada = " & OrigemChamada & " - Iniciando LeituraStatusProtocolo no Servidor: " & vParServidor & " da Base: " & vParDBGenerico & " Limitado nesta rodada a " & IIf(Val(vQtdeLimiteProtocolosNFPConsultar) = 0, " sem Limite de ", vQtdeLimiteProtocolosNFPConsultar) & " Protocolos", _
                                 ArquivoLogOperacao)
            End If

            bdOleDbConn.ConnectionString = RetornaProviderDatabaseGenericoNoProvedor(vParServidor, _
                                                                                     vParDBGenerico, _
                                                                                     "")
            If bdOleDbConn.State = ConnectionState.Closed Then
                bdOleDbConn.Open()
                ' A timeout of 0 lets the select, the updates and the audit procedure run without
                ' a time limit. The command is new and the connection was just opened, so this
                ' line always runs.
                bdOleDbCmd.CommandTimeout = 0
            End If

            Dim vOleDbDataAdapter As New OleDb.OleDbDataAdapter
            Dim vDataSet As New DataSet


            ' A non-zero limit adds TOP n; for example, CStr(Val("30")) gives "30".
            If Val(vQtdeLimiteProtocolosNFPConsultar) = 0 Then
                vSQL = "select a.Identificacao,"
            Else
                vSQL = "select TOP " & CStr(Val(vQtdeLimiteProtocolosNFPConsultar)) & " a.Identificacao,"
            End If
            vSQL = vSQL & "a.NroFabricacao,"
            vSQL = vSQL & "a.modelo,"
            vSQL = vSQL & "a.DataMovimento,"
            vSQL = vSQL & "a.DataMovimentoAte,"
            vSQL = vSQL & "a.SeqRecepcao,"
            vSQL = vSQL & "e.UsuarioSefaz,"
            vSQL = vSQL & "e.SenhaSefaz,"
            vSQL = vSQL & "e.CategoriaUsuarioSefaz,"
            vSQL = vSQL & "a.ProtocoloSefaz,"
            vSQL = vSQL & "a.NomeArquivo,"
            vSQL = vSQL & "e.UF"
            vSQL = vSQL & " from RFDArquivos a WITH (nolock), RFDCaixaEntrada e WITH (nolock)"
            vSQL = vSQL & " where a.Identificacao = e.Identificacao"
            vSQL = vSQL & " and   isnull(e.UsuarioSefaz,'') <> ''"
            ' This is the queue condition. After a status is fetched, UltimaMensagemSefaz is
            ' overwritten with the service's message, so a file is picked again on a later run
            ' only while that message still contains RECEBIDO.
            vSQL = vSQL & " and   charindex('RECEBIDO', UltimaMensagemSefaz) <> 0"
            ' NULL protocols count as 0 and are left out.
            vSQL = vSQL & " and   convert(bigint, isnull(a.ProtocoloSefaz,0)) <> 0"
            ' The same subquery on the linked server decides both branches, matching the inbox
            ' with centralizador equal to the database name. Against a given base, each inbox is
            ' therefore handled either by the TSPED caller or by the others, never by both.
            If vAssumeTSPED = "S" Then
                vSQL = vSQL & " and exists (select 1 from [BRANCO].MYGASGER.dbo.RFDCaixaEntrada ee with (NOLOCK)"
                vSQL = vSQL & " where ee.Identificacao = e.Identificacao "
                vSQL = vSQL & " and ee.centralizador   = " & aspas(vParDBGenerico) 'ccontabil
                vSQL = vSQL & " and isnull(ee.TSPED,'N') = 'S')"
            Else
                vSQL = vSQL & " and not exists (select 1 from [BRANCO].MYGASGER.dbo.RFDCaixaEntrada ee with (NOLOCK)"
                vSQL = vSQL & " where ee.Identificacao = e.Identificacao "
                vSQL = vSQL & " and ee.centralizador   = " & aspas(vParDBGenerico) 'ccontabil
                vSQL = vSQL & " and isnull(ee.TSPED,'N') = 'S')"
            End If

            ' With TOP, this fixed order makes each run take the first rows of the queue. Rows
            ' leave the queue only when their message changes.
            vSQL = vSQL & " order by Identificacao, modelo, NroFabricacao, DataMovimento, DataMovimentoAte, SeqRecepcao"

            bdOleDbCmd.Connection = bdOleDbConn
            bdOleDbCmd.CommandText = vSQL
            vOleDbDataAdapter.SelectCommand = bdOleDbCmd
            ' The whole candidate list is loaded before any service call, so updates made in the
            ' loop do not change the list being walked.
            vOleDbDataAdapter.Fill(vDataSet, _
                                    "RFDArquivos")

            If ArquivoLogOperacao.Trim.Length <> 0 Then
                GravaLogOperacao(vNomeArquivo, vIdentificacao, _
                                 "OrigemChamada = " & OrigemChamada & " - Quantidade de Protocolos(Arquivos) a Serem Consultados: " & vDataSet.Tables(0).Rows.Count, _
                                 ArquivoLogOperacao)
            End If

            Dim vIndex As Integer

            For vIndex = 0 To vDataSet.Tables(0).Rows.Count - 1

                vIdentificacao = vDataSet.Tables(0).Rows(vIndex).Item("Identificacao").ToString.Trim
                vModelo = vDataSet.Tables(0).Rows(vIndex).Item("Modelo").ToString.Trim
                vNroFabricacao = vDataSet.Tables(0).Rows(vIndex).Item("NroFabricacao").ToString.Trim
                ' Date and sequence values go through ToString and then implicit conversion back
                ' to DateTime or Integer, so both steps follow the current culture.
                vDataMovimento = vDataSet.Tables(0).Rows(vIndex).Item("DataMovimento").ToString.Trim
                vDataMovimentoAte = vDataSet.Tables(0).Rows(vIndex).Item("DataMovimentoAte").ToString.Trim
                vSeqRecepcao = vDataSet.Tables(0).Rows(vIndex).Item("SeqRecepcao").ToString.Trim
                vNomeArquivo = vDataSet.Tables(0).Rows(vIndex).Item("NomeArquivo").ToString.Trim
                vUsuarioSefaz = vDataSet.Tables(0).Rows(vIndex).Item("UsuarioSefaz").ToString.Trim
                vSenha = vDataSet.Tables(0).Rows(vIndex).Item("SenhaSefaz").ToString.Trim
                vCategoriaUsuario = vDataSet.Tables(0).Rows(vIndex).Item("CategoriaUsuarioSefaz").ToString.Trim
                vProtocoloSefaz = vDataSet.Tables(0).Rows(vIndex).Item("ProtocoloSefaz").ToString.Trim
                vUF = vDataSet.Tables(0).Rows(vIndex).Item("UF").ToString.Trim

                ' Val reads leading digits only. A protocol whose text starts with a non-digit
                ' gives 0, and the row is skipped without logging.
                If Val(vProtocoloSefaz) <> 0 Then
                    If ArquivoLogOperacao.Trim.Length <> 0 Then
                        GravaLogOperacao(vNomeArquivo, vIdentificacao, _
                                         "OrigemChamada = " & OrigemChamada & " - Consultando - NroFabricacao : " & vNroFabricacao & " - DataMovimento: " & Format(vDataMovimento, "dd/MM/yyyy"), _
                                         ArquivoLogOperacao)
                    End If

                    ' A service failure is logged and rethrown, which ends the loop and is
                    ' reported by the outer Catch. The remaining rows wait for the next run.
                    Try
                        vLinhaRetornoWS = vRalvaNia.ConsultarArquivo(vIdentificacao, _
                                                        vUsuarioSefaz, vSenha, vCategoriaUsuario, _
                                                        vProtocoloSefaz, _
                                                        vModelo, _
                                                        vUF)

                    Catch excp As Exception
                        Dim vMsgErro As String = excp.Message
                        If ArquivoLogOperacao.Trim.Length <> 0 Then
                            GravaLogOperacao(vNomeArquivo, vIdentificacao, _
                                             "OrigemChamada = " & OrigemChamada & " - Erro ao consumir o Web Service da Sefaz: " & vMsgErro, _
                                             ArquivoLogOperacao)
                        End If

                        Throw New Exception(vMsgErro)
                    End Try

                    If ArquivoLogOperacao.Trim.Length <> 0 Then
                        GravaLogOperacao(vNomeArquivo, vIdentificacao, _
                                         "OrigemChamada = " & OrigemChamada & " - Resultado da Busca Automatica do Status do Protocolo: " & vLinhaRetornoWS, _
                                         ArquivoLogOperacao)

                        ' The password is masked in the log; only the user name is written.
                        GravaLogOperacao(vNomeArquivo, vIdentificacao, _
                                         "OrigemChamada = " & OrigemChamada & " - Dados Utilizados: Usuario=" & vUsuarioSefaz & " Senha=" & "******", _
                                         ArquivoLogOperacao)
                    End If

                    vResultStatusSefaz = Split(vLinhaRetornoWS, "|")

                    ' A UBound of 1 or less means two fields at most, as in "x|y"; such a row is
                    ' skipped and its database rows stay unchanged. Responses that pass this check
                    ' are read up to index 16 or 17 below, and a shorter one throws and ends the
                    ' run.
                    If UBound(vResultStatusSefaz) <= 1 Then
                        '// atualiza vaidacao com zero 
                        Continue For
                    End If

                    Dim vMsgSefaz As String
                    ' Joins fields 1 and 2 with "-" after trimming each; for fields "A " and " B"
                    ' the message is "A-B".
                    vMsgSefaz = Trim(vResultStatusSefaz(1)) & "-" & Trim(vResultStatusSefaz(2))

                    'QtdeCupomProcesadoSefaz
                    vSQL = "update RFDArquivos set "
                    ' The processed-coupon count is field 16 for model ECF and field 17 for every
                    ' other model.
                    If vModelo = "ECF" Then
                        vSQL = vSQL & "QtdeCupomProcesadoSefaz = " & SQLDecimal(vResultStatusSefaz(16)) & ","
                    Else
                        vSQL = vSQL & "QtdeCupomProcesadoSefaz = " & SQLDecimal(vResultStatusSefaz(17)) & ","
                    End If
                    ' Left keeps at most 60 characters of the message.
                    vSQL = vSQL & "UltimaMensagemSefaz = " & aspas(Left(vMsgSefaz, 60))
                    vSQL = vSQL & " where identificacao = " & aspas(vIdentificacao)
                    vSQL = vSQL & " and   Modelo        = " & aspas(vModelo)
                    vSQL = vSQL & " and   NroFabricacao = " & aspas(vNroFabricacao)
                    ' The update targets the row by its full key: inbox, model, serial number,
                    ' both dates as yyyy/MM/dd, and the reception sequence.
                    vSQL = vSQL & " and   DataMovimento = " & aspas(Format(vDataMovimento, "yyyy/MM/dd"))
                    vSQL = vSQL & " and   DataMovimentoAte = " & aspas(Format(vDataMovimentoAte, "yyyy/MM/dd"))
                    vSQL = vSQL & " and   SeqRecepcao   = " & SQLDecimal(CStr(vSeqRecepcao))

                    bdOleDbCmd.Connection = bdOleDbConn
                    bdOleDbCmd.CommandText = vSQL
                    bdOleDbCmd.ExecuteNonQuery()

                    ' Zero-padded parts of DataMovimento as strings for the procedure; for
                    ' example, month 3 becomes "03" and day 5 becomes "05".
                    Dim vAno, vMes, vDia As String
                    vAno = Format(vDataMovimento.Year, "0000")
                    vMes = Format(vDataMovimento.Month, "00")
                    vDia = Format(vDataMovimento.Day, "00")

                    If ArquivoLogOperacao.Trim.Length <> 0 Then

                        GravaLogOperacao(vNomeArquivo, vIdentificacao, _
                                         "OrigemChamada = " & OrigemChamada & " - Executando a Auditoria da ECF: " & vNroFabricacao & _
                                         " - Data: " & Format(vDataMovimento, "dd/MM/yyyy") & _
                                         " - Seq: " & vSeqRecepcao, _
                                         ArquivoLogOperacao)

                    End If

                    ' The audit runs once per processed file, after its status update, with
                    ' @Funcao 'P', @Refresh 'S' and @TSPED carrying the mode chosen above.
                    vSQL = "exec PrRFDAuditoriaECF "
                    vSQL = vSQL & " @Estacao = " & aspas(vIDOS) & ","
                    vSQL = vSQL & " @Funcao = 'P',"
                    vSQL = vSQL & " @Identificacao = " & aspas(vIdentificacao) & ","
                    vSQL = vSQL & " @Ano = " & aspas(vAno) & ","
                    vSQL = vSQL & " @Mes = " & aspas(vMes) & ","
                    vSQL = vSQL & " @Usuario = " & aspas("RFDMonitorConsole.EXE") & ","
                    vSQL = vSQL & " @Refresh = " & aspas("S") & ","
                    vSQL = vSQL & " @Dia = " & aspas(vDia) & ","
                    vSQL = vSQL & " @NroFabricacao = " & aspas(vNroFabricacao) & ","
                    vSQL = vSQL & " @SeqRecepcao = " & aspas(CStr(vSeqRecepcao)) & ","
                    vSQL = vSQL & " @TSPED = " & aspas(vAssumeTSPED)

                    bdOleDbCmd.Connection = bdOleDbConn
                    bdOleDbCmd.CommandText = vSQL
                    bdOleDbCmd.ExecuteNonQuery()

                End If

            Next

        Catch excst As OleDbException
            ' vSQL still holds the last statement built. The message therefore shows the statement
            ' that was running when the error occurred, or nothing if the connection failed to
            ' open.
            MsgErroProcessamento = "OrigemChamada = " & OrigemChamada & " - Erro No Banco de Dados: " & excst.Message & vbNewLine & "SQL = " & vSQL.Trim
            If ArquivoLogOperacao.Trim.Length <> 0 Then
                GravaLogOperacao(vNomeArquivo, vIdentificacao, _
                                 MsgErroProcessamento, _
                                 ArquivoLogOperacao)
            End If

        Catch excp As Exception

            ' Catches everything else, such as service errors rethrown in the loop, responses too
            ' short for index 16 or 17, and a Parametros without "|".
            MsgErroProcessamento = "OrigemChamada = " & OrigemChamada & " - Erro Na Busca Automatica do Status do Protocolo: " & excp.Message
            If ArquivoLogOperacao.Trim.Length <> 0 Then
                GravaLogOperacao(vNomeArquivo, vIdentificacao, _
                                 MsgErroProcessamento, _
                                 ArquivoLogOperacao)
            End If


        Finally
            ' Closed on every path, including after an error has been recorded in
            ' MsgErroProcessamento.
            If bdOleDbConn.State = ConnectionState.Open Then bdOleDbConn.Close()

        End Try

    End Sub

    Public Function ValidarLMC(ByVal ConnectionStringDB As String, _
                               ByVal CaixaEntrada As String, _
                               ByVal ANO As String, _
                               ByVal MES As String, ByRef DataSet As DataSet) As Boolean

        Dim vValidado As Boolean = False
        Dim vSQL As String

        Dim bdOleDbConn As New OleDb.OleDbConnection()
        Dim bdOleDbCmd As New OleDb.OleDbCommand

        Try
            bdOleDbConn.ConnectionString = ConnectionStringDB

            bdOleDbCmd.Connection = bdOleDbConn

            If bdOleDbConn.State = ConnectionState.Closed Then
                bdOleDbConn.Open()
            End If

            vSQL = "EXEC PrRFDLMC"
            vSQL = vSQL & " @Funcao = " & aspas("V") & ","
            vSQL = vSQL & " @CaixaEntrada = " & aspas(CaixaEntrada) & ","
            vSQL = vSQL & " @ANO = " & aspas(ANO) & ","
            vSQL = vSQL & " @MES = " & aspas(MES)

            bdOleDbCmd.CommandText = vSQL
            Dim vOleDbDataAdapter As New OleDb.OleDbDataAdapter
            vOleDbDataAdapter.SelectCommand = bdOleDbCmd
            vOleDbDataAdapter.Fill(DataSet, _
                                    "TabelaRetornoValidacao")

            ' Reached only after Fill succeeds.
            vValidado = True

        Catch excpDB As OleDbException
            ' Database errors and other errors get different message prefixes; in both cases the
            ' original exception is not attached.
            Throw New Exception("Erro No Banco de Dados: " & excpDB.Message)

        Catch excp As Exception
            Throw New Exception("Mensagem: " & excp.Message)

        Finally

            If bdOleDbConn.State = ConnectionState.Open Then bdOleDbConn.Close()

        End Try

        Return vValidado

    End Function

End Class

' Loads SAT fiscal coupon (CFe) records into RFDSATConsultaWS in one of two ways: by querying the
' state web service for each equipment serial and each day (DownLoadChavesSAT), or by reading XML
' files the user picks (UploadProtocolosSAT). Both methods open an OleDb connection and create a
' session temp table #tSAT with the shape of RFDSATConsultaWS. They fill it with parameterized
' inserts, then delete the matching RFDSATConsultaWS rows and insert the staged ones. #tSAT exists
' only while that one connection stays open, so every statement runs through the same command
' object. Results go back through ByRef arguments (counters, LogProcessamento, HouveErro), and
' errors are rethrown only when a status Label is given.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Security
Imports System.Security.Permissions
Imports System.Security.Cryptography
Imports System.Math
Imports System.Net
Imports System.Xml
Imports Microsoft.Office
Imports System.Windows.Forms
Imports RalvaNia

Public Class SAT


    ''' <summary>
    ''' Helper instance shared by both methods for the UF code, SQL value formatting, MyRight and
    ''' aspas.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes

    Public Sub New()

        ' ServicePointManager is process-wide, so this callback applies to every HTTPS call in the
        ' process, not just this class; it accepts a server certificate only when SslPolicyErrors
        ' is None.
        System.Net.ServicePointManager.ServerCertificateValidationCallback = Function(se As Object, cert As System.Security.Cryptography.X509Certificates.X509Certificate2, chain As System.Security.Cryptography.X509Certificates.X509Chain, sslerror As System.Net.Security.SslPolicyErrors) sslerror = System.Net.Security.SslPolicyErrors.None

    End Sub

    ''' <summary>
    ''' OleDb binds "?" placeholders by position, not by name, so callers must add parameters in
    ''' exactly the order the "?" marks appear in the SQL text. Nothing becomes an empty string, and
    ''' every value is sent as VarChar text, leaving the database to convert it (dates arrive as
    ''' yyyy/MM/dd strings).
    ''' </summary>
    Private Shared Sub AdicionarParametro(ByVal cm As OleDbCommand, ByVal valor As Object)
        cm.Parameters.Add("?", OleDbType.VarChar).Value = If(valor Is Nothing, "", valor.ToString)
    End Sub
  
    ''' <summary>
    ''' For each active serial of CaixaEntrada (or only FiltroNserieSAT), asks the web service for
    ''' the lots sent on each day from DataInicio to DataFinal. It stages every valid coupon in
    ''' #tSAT and then replaces the matching RFDSATConsultaWS rows. DataInicio and DataFinal are
    ''' strings parsed with CDate, so they follow the current culture. The status label is updated
    ''' as work proceeds.
    ''' </summary>
    Sub DownLoadChavesSAT(ByVal OrigemProcessamento As String, ByVal MySettingsConnectionStringDB As String, ByVal Centralizador As String, ByVal CaixaEntrada As String, ByVal ChaveConsultaSATSefaz As String, ByVal UF As String, ByVal FiltroNserieSAT As String, ByVal DataInicio As String, ByVal DataFinal As String, ByRef lblStatus As Label, ByRef TotalCupons As Integer, ByRef LogProcessamento As String, ByRef HouveErro As Boolean, ByVal PathSalvarXMLRespostaConsulta As String)


        'juntar todos os retornos encontrados pelo SEFAZ em um unico documento
        Dim xmlunico As String = ""

        Dim nserieSAT As String = "" 'texto(20)	Obrigatório	Número de Série SAT
        ' Set once per queried day and stored as DataHoraConsulta for every coupon of that day.
        Dim DataEmissaoLote As String
        Dim StatusAtivoNserieSAT As String = ""

        Dim Ano As String = ""
        Dim Mes As String = ""
        Dim ChaveAcessoNFE As String = ""
        Dim ReciboSefaz As String = ""
        Dim DHTransmissao As String = ""
        Dim NumeroNFE As String = ""


        Dim vCFe As String = ""
        Dim hEmi As String = ""
        Dim dEmi As String = ""
        Dim Erros As String = ""

        'inicializacao
        HouveErro = False
        LogProcessamento = ""

        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand
        Dim SQLString As String = ""
        Dim dr As OleDbDataReader

        ' Numeric UF code sent as cUF in the SOAP header of every request.
        Dim CodigoUF = Funcoes.CodigoUFCodigo(UF)

        TotalCupons = 0

        Try

            cn.ConnectionString = MySettingsConnectionStringDB
            cm.Connection = cn

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            'Busco no RFDProtocolos todos os nserieSAT para buscar no SEFAZ
            'Ordeno pelo nserieSAT, pois quando buscar sequentemente como é por este campo, estara buscando do mesmo Equipamento
            SQLString = "select nserieSAT, CodigoLocal, Ativo from RFDCaixaEntradaEquipamentoSAT (nolock) "
            SQLString += " where CaixaEntrada = ?"
            cm.Parameters.Clear()
            AdicionarParametro(cm, CaixaEntrada)
            If FiltroNserieSAT.Trim <> "<todos>" Then
                SQLString += " and nserieSAT = ?"
                AdicionarParametro(cm, FiltroNserieSAT)
            End If
            ' Only Ativo = 'S' rows are read, so StatusAtivoNserieSAT is always "S" inside the
            ' loop.
            SQLString += " and Ativo = 'S'"

            cm.CommandText = SQLString

            Dim tbNserie As New DataTable
            Dim da As New OleDbDataAdapter

            da.SelectCommand = cm
            ' The connection is already open, so Fill leaves it open; the temp table below depends
            ' on that same session.
            da.Fill(tbNserie)

            cm.Parameters.Clear()
            ' "select top 1 * into" copies RFDSATConsultaWS's column layout into #tSAT, and the
            ' truncate then empties it, giving an empty staging table scoped to this connection.
            SQLString = "select top 1 * into #tSAT from RFDSATConsultaWS (NOLOCK)"
            SQLString += " truncate table #tSAT"

            cm.CommandText = SQLString
            cm.ExecuteNonQuery()

            Dim ConsultarLotes As SATConsultarLotes_SP.CfeConsultaLotes
            Dim cfeCabecMsgSoapEntity As SATConsultarLotes_SP.CfeCabecMsgSoapEntity

            Dim xmlrequest As String

            Dim xdoc As XmlDocument

            Dim NList As XmlNodeList

            For i = 0 To tbNserie.Rows.Count - 1

                nserieSAT = tbNserie.Rows(i).Item("nserieSAT").ToString.Trim
                StatusAtivoNserieSAT = tbNserie.Rows(i).Item("Ativo").ToString.Trim

                ' The day cursor restarts at DataInicio for every serial.
                Dim dataiteracao As String = DataInicio
                ' Dates are compared as yyyy/MM/dd strings, whose text order matches calendar
                ' order: "2014/01/30" <= "2014/02/01" holds, so the loop crosses month ends
                ' correctly.
                While Format(CDate(dataiteracao), "yyyy/MM/dd") <= Format(CDate(DataFinal), "yyyy/MM/dd")

                    ' lblStatus is optional; DoEvents lets the form repaint during the long
                    ' synchronous loop.
                    If Not lblStatus Is Nothing Then
                        lblStatus.Text = "Status: Buscando do Equipamento: " & i + 1 & "/" & tbNserie.Rows.Count & " - nserieSAT: " & nserieSAT & " - Status Ativo: " & StatusAtivoNserieSAT & " - Dia: " & Format(CDate(dataiteracao), "dd")
                        System.Windows.Forms.Application.DoEvents()
                    End If

                    LogProcessamento += vbCrLf & "Processando nserieSAT: " & nserieSAT & " - ChaveSeguranca: " & "****" & " - Ativo: " & StatusAtivoNserieSAT & " - Dia: " & dataiteracao

                    ' Reset each day; the Catch below uses Nothing here to know that no lots were
                    ' read yet.
                    Dim Lote As XmlNodeList = Nothing
                    Dim MensagemSefaz As String = ""

                    DataEmissaoLote = Format(Now, "yyyy/MM/dd HH:mm:ss")

                    Try

                        xmlrequest = ""
                        ' The query window is one whole day: day 31/07/2014 gives dhInicial
                        ' 31072014000000 and dhFinal 31072014235959.
                        xmlrequest += "<consLote xmlns=""http://www.fazenda.sp.gov.br/sat"" versao=""0.08"">"
                        xmlrequest += "<nserieSAT>" + nserieSAT + "</nserieSAT>"
                        xmlrequest += "<dhInicial>" + Format(CDate(dataiteracao), "ddMMyyyy") + "000000</dhInicial>"
                        xmlrequest += "<dhFinal>" + Format(CDate(dataiteracao), "ddMMyyyy") + "235959</dhFinal>"
                        xmlrequest += "<chaveSeguranca>" + ChaveConsultaSATSefaz + "</chaveSeguranca>"
                        xmlrequest += "</consLote>"

                        ' A new proxy and header are built per request; versaoDados matches the
                        ' versao attribute of consLote.
                        ConsultarLotes = New SATConsultarLotes_SP.CfeConsultaLotes
                        cfeCabecMsgSoapEntity = New SATConsultarLotes_SP.CfeCabecMsgSoapEntity

                        cfeCabecMsgSoapEntity.cUF = CodigoUF
                        cfeCabecMsgSoapEntity.versaoDados = "0.08"
                        ConsultarLotes.cfeCabecMsg = cfeCabecMsgSoapEntity

                        ' Holds only the latest day's response. An empty or Nothing response ends
                        ' the day loop for this serial, so its later days are not queried.
                        xmlunico = ConsultarLotes.ConsultarLotesEnviados(xmlrequest)

                        'retorno zerado, fim
                        If xmlunico = Nothing Then Exit While

                        xdoc = New XmlDocument
                        xdoc.LoadXml(xmlunico)

                        ' When a folder is given, each raw response is saved as
                        ' Resposta_<serial>_<ddMMyyyy>.XML.
                        If PathSalvarXMLRespostaConsulta.Trim.Length <> 0 Then
                            xdoc.Save(PathSalvarXMLRespostaConsulta + "\Resposta_" + nserieSAT + "_" + Format(CDate(dataiteracao), "ddMMyyyy") + ".XML")
                        End If

                        NList = xdoc.GetElementsByTagName("Mensagem")
                        Lote = xdoc.GetElementsByTagName("Lote")

                        'Se houve apenas MSG, significa que ja retornou alguma coisa do Servidor SAT
                        If NList.Count <> 0 And Lote.Count = 0 Then

                            MensagemSefaz = NList.Item(0).InnerText.Trim
                            LogProcessamento += vbCrLf & "Retorno da SEFAZ: " & MensagemSefaz

                            GoTo ProximoDia
                        End If

                        ' The first 14 characters of infContribuinte replace CaixaEntrada for all
                        ' later inserts and for the final update; the parameter is ByVal, so the
                        ' caller's value is unchanged. A shorter text throws inside this Try.
                        NList = xdoc.GetElementsByTagName("infContribuinte")
                        If NList.Count <> 0 Then
                            CaixaEntrada = NList.Item(0).InnerText.Trim.Substring(0, 14)
                        End If

                    Catch ex As Exception
                        'quando da erro na consulta sefaz, manda erro
                        LogProcessamento += vbCrLf & ex.Message
                        ' With a label, the error is rethrown to the outer Catch, which logs it
                        ' again and ends the run. Without a label, a day with no lots read is
                        ' skipped; if Lote was already filled (for example the infContribuinte
                        ' Substring failed), its lots are still processed.
                        HouveErro = True
                        If Not lblStatus Is Nothing Then
                            Throw New Exception(ex.Message)
                        End If
                        If Lote Is Nothing Then GoTo ProximoDia
                    End Try

                    LogProcessamento += vbCrLf & "Qtde de Lotes Retornados: " & Lote.Count
                    For NodeLote = 0 To Lote.Count - 1

                        ' Item(name) returns the first child with that name. A missing NRec or
                        ' dhEnvioLote gives Nothing, and InnerText then throws to the outer Catch,
                        ' ending the whole run. dhEnvioLote is reshaped from 20140731194429 to
                        ' "2014/07/31 19:44:29".
                        ReciboSefaz = Lote.Item(NodeLote).Item("NRec").InnerText
                        DHTransmissao = Lote.Item(NodeLote).Item("dhEnvioLote").InnerText

                        'padroniza as datas no mesmo padrao para are-inserto no SQL
                        DHTransmissao = Mid(DHTransmissao, 1, 4) + "/" + Mid(DHTransmissao, 5, 2) + "/" + Mid(DHTransmissao, 7, 2) + " " + Mid(DHTransmissao, 9, 2) + ":" + Mid(DHTransmissao, 11, 2) + ":" + Mid(DHTransmissao, 13, 2)

                        If Not lblStatus Is Nothing Then
                            lblStatus.Text = "Status: Processando Equipamento: " & i + 1 & "/" & tbNserie.Rows.Count & " - nserieSAT: " & nserieSAT & " - Status Ativo: " & StatusAtivoNserieSAT & " - Dia: " & Format(CDate(dataiteracao), "dd") & " - Lote: " & NodeLote + 1 & "/" & Lote.Count & "  - Msg: " & IIf(MensagemSefaz.Trim.Length = 0, "(nenhuma)", MensagemSefaz.Trim)
                            System.Windows.Forms.Application.DoEvents()
                        End If

                        ' Only the Cfe elements under this lot's InfCfe belong to it.
                        Dim Cfe = Lote.Item(NodeLote).Item("InfCfe").GetElementsByTagName("Cfe")

                        LogProcessamento += vbCrLf & "Lote: " & ReciboSefaz & " - Transmitido em: " & DHTransmissao & " - Qtde de Cupons:  " & Cfe.Count
                        For NodeCfe = 0 To Cfe.Count - 1

                            ' The "CFE" prefix is removed after uppercasing. Ano is 2000 plus key
                            ' characters 3–4 and Mes is characters 5–6: if those are "14" and
                            ' "07", Ano is "2014" and Mes "07".
                            ChaveAcessoNFE = Cfe.Item(NodeCfe).Item("Chave").InnerText.Trim.ToUpper.Replace("CFe".ToUpper, "")
                            Ano = Format(2000 + Val(Mid(ChaveAcessoNFE, 3, 2)), "0000")
                            Mes = Mid(ChaveAcessoNFE, 5, 2)
                            NumeroNFE = Cfe.Item(NodeCfe).Item("nCupom").InnerText
                            ' Cleared per coupon so a missing field never carries the previous
                            ' coupon's value.
                            dEmi = ""
                            hEmi = ""
                            vCFe = ""

                            'os recebidos da SEFAZ
                            'devej ficar sempre no formato americano, nao alterar pois sera export para o SQL
                            Try
                                ' dEmi 20140731 becomes "2014/07/31 " with a trailing space. hEmi
                                ' 194429 becomes "19:44:29". vCFe is kept as sent. If any element
                                ' is missing, the empty Catch leaves the later fields empty, and
                                ' an empty dEmi triggers the database lookup below.
                                dEmi = Cfe.Item(NodeCfe).Item("dEmi").InnerText      'dEmi	31/07/2014	            Obrigatório. Data da Emissao do Cupom Fiscal
                                dEmi = Mid(dEmi, 1, 4) + "/" + Mid(dEmi, 5, 2) + "/" + Mid(dEmi, 7, 2) + " " 'yyyy/mm/dd

                                hEmi = Cfe.Item(NodeCfe).Item("hEmi").InnerText     'hEmi	19:44:29	            Obrigatório. Hora de Emissao do Cupom Fiscal
                                hEmi = Mid(hEmi, 1, 2) + ":" + Mid(hEmi, 3, 2) + ":" + Mid(hEmi, 5, 2)

                                vCFe = Cfe.Item(NodeCfe).Item("vCFe").InnerText     'vCFe 	      13,65	                Obrigatório. Valor Total do Cupom Fiscal
                            Catch ex As Exception

                            End Try

                            ' Key characters 23–31 (nine characters) must equal the queried
                            ' serial; a coupon from another serial is logged and skipped without
                            ' being counted.
                            If Mid(ChaveAcessoNFE, 23, 9) <> nserieSAT Then
                                LogProcessamento += vbCrLf & "Chave Retornada no LOTE não pertence ao nserieSAT pesquisado: " & ChaveAcessoNFE
                                GoTo ProximoCupom
                            End If


                            ' cfeErros is required here (a missing element throws to the outer
                            ' Catch); when it is blank, the Situacao text is stored as Erros
                            ' instead.
                            Erros = Cfe.Item(NodeCfe).Item("cfeErros").InnerText
                            If Erros.Trim.Length = 0 Then
                                Erros = Cfe.Item(NodeCfe).Item("Situacao").InnerText
                            End If

                            ' Invalidated coupons are neither staged nor counted.
                            If Cfe.Item(NodeCfe).Item("Situacao").InnerText = "Invalidado" Then
                                GoTo ProximoCupom
                            End If

                            ' Without an emission date from the service, the coupon is looked up
                            ' in RFDSAT first as a normal key, then as a cancelling key. If
                            ' neither row exists, date, time and value stay empty.
                            If dEmi.Trim.Length = 0 Then
                                'tenta buscar a data de emissao do cupom do RFDSAT
                                SQLString = " Select DataEmissao,"
                                SQLString += " HoraEmissao,"
                                SQLString += " ValorTotal"
                                SQLString += " From RFDSAT with (NOLOCK)"
                                SQLString += " Where CaixaEntrada = ?"
                                SQLString += " and ChaveAcessoNFE = ?"
                                cm.CommandTimeout = 30
                                cm.CommandText = SQLString
                                cm.Parameters.Clear()
                                AdicionarParametro(cm, CaixaEntrada)
                                AdicionarParametro(cm, ChaveAcessoNFE)
                                ' The reader runs on the shared command, so it must be closed
                                ' before the command runs again; each branch closes it before the
                                ' next ExecuteReader or insert.
                                dr = cm.ExecuteReader
                                If dr.Read Then
                                    dEmi = dr.Item("DataEmissao").ToString.Trim
                                    ' Substring(0, 8) keeps hh:mm:ss and needs a stored time at
                                    ' least eight characters long.
                                    hEmi = dr.Item("HoraEmissao").ToString.Trim.Substring(0, 8)
                                    vCFe = dr.Item("ValorTotal").ToString.Trim
                                    dr.Close()
                                Else

                                    'tenta buscar a data de emissao do cupom do RFDSAT
                                    SQLString = " Select DataEmissao,"
                                    SQLString += " HoraEmissao,"
                                    SQLString += " ValorTotal"
                                    SQLString += " From RFDSAT with (NOLOCK)"
                                    SQLString += " Where CaixaEntrada = ?"
                                    SQLString += " and ChaveAcessoNFECanceladora = ?"
                                    cm.CommandTimeout = 30
                                    cm.CommandText = SQLString
                                    dr.Close()
                                    cm.Parameters.Clear()
                                    AdicionarParametro(cm, CaixaEntrada)
                                    AdicionarParametro(cm, ChaveAcessoNFE)
                                    dr = cm.ExecuteReader

                                    If dr.Read Then
                                        dEmi = dr.Item("DataEmissao").ToString.Trim
                                        hEmi = dr.Item("HoraEmissao").ToString.Trim.Substring(0, 8)
                                        vCFe = dr.Item("ValorTotal").ToString.Trim
                                    End If
                                    dr.Close()

                                End If
                            End If

                            ' The NOT EXISTS guard keeps one #tSAT row per CaixaEntrada and key
                            ' when the same coupon returns in several lots or days. ValorTotal is
                            ' written inline by SQLDecimal and has no "?". That leaves 12 column
                            ' parameters plus 2 for the subquery, added below in that order.
                            SQLString = "insert #tSAT ("
                            SQLString += "CaixaEntrada,"
                            SQLString += "ChaveAcessoNFE,"

                            SQLString += "Ano,"
                            SQLString += "Mes,"
                            SQLString += "nserieSAT,"
                            SQLString += "NumeroNFE,"

                            SQLString += "DataEmissao,"
                            SQLString += "HoraEmissao,"
                            SQLString += "ValorTotal,"

                            SQLString += "ReciboSefaz,"
                            SQLString += "DataHoraTransmissao,"

                            SQLString += "Erros,"
                            SQLString += "DataHoraConsulta) "
                            SQLString += " select "
                            SQLString += " CaixaEntrada = ?,"
                            SQLString += " ChaveAcessoNFE = ?,"
                            SQLString += " Ano = ?,"
                            SQLString += " Mes = ?,"
                            SQLString += " nserieSAT = ?,"
                            SQLString += " NumeroNFE = ?,"
                            SQLString += " DataEmissao = ?,"
                            SQLString += " HoraEmissao = ?,"
                            SQLString += " ValorTotal = " + Funcoes.SQLDecimal(vCFe) + ","
                            SQLString += " ReciboSefaz = ?,"
                            SQLString += " DataHoraTransmissao = ?,"
                            SQLString += " Erros = ?,"
                            SQLString += " DataHoraConsulta = ?"

                            SQLString += " WHERE not exists (select 1 from #tSAT (NOLOCK)"
                            SQLString += " where CaixaEntrada = ?"
                            SQLString += " and ChaveAcessoNFE = ?)"
                            cm.CommandText = SQLString
                            cm.Parameters.Clear()
                            AdicionarParametro(cm, CaixaEntrada)
                            AdicionarParametro(cm, ChaveAcessoNFE)
                            AdicionarParametro(cm, Ano)
                            AdicionarParametro(cm, Mes)
                            AdicionarParametro(cm, nserieSAT)
                            AdicionarParametro(cm, NumeroNFE)
                            AdicionarParametro(cm, dEmi)
                            AdicionarParametro(cm, hEmi)
                            AdicionarParametro(cm, ReciboSefaz)
                            AdicionarParametro(cm, DHTransmissao)
                            AdicionarParametro(cm, Erros)
                            AdicionarParametro(cm, DataEmissaoLote)
                            AdicionarParametro(cm, CaixaEntrada)
                            AdicionarParametro(cm, ChaveAcessoNFE)
                            cm.ExecuteNonQuery()

                            ' Counts insert attempts, so a duplicate blocked by NOT EXISTS is
                            ' still counted.
                            TotalCupons += 1

' Target for skipped coupons: foreign serial or invalidated.
ProximoCupom:
                        Next

                    Next

' Reached after a normal day, a Mensagem-only answer, or an error with no lots. The day is written
' back as dd/MM/yyyy and parsed again by CDate at the loop top.
ProximoDia:
                    dataiteracao = Format(CDate(dataiteracao).AddDays(1), "dd/MM/yyyy")

                End While

            Next

            ' Runs once after every serial and day: deleting first lets the insert below replace
            ' older rows for every staged key.
            cm.Parameters.Clear()
            SQLString = " delete from RFDSATConsultaWS"
            SQLString += " where exists (select 1 from #tSAT t (NOLOCK) "
            SQLString += " where RFDSATConsultaWS.CaixaEntrada = t.CaixaEntrada "
            SQLString += " and RFDSATConsultaWS.ChaveAcessoNFE = t.ChaveAcessoNFE )"
            cm.CommandText = SQLString
            cm.ExecuteNonQuery()

            ' GROUP BY on the key columns with MAX on the rest collapses any leftover duplicates
            ' into one row; the NOT EXISTS skips keys still present in RFDSATConsultaWS.
            SQLString = "insert RFDSATConsultaWS  ("
            SQLString += "CaixaEntrada,"
            SQLString += "ChaveAcessoNFE,"

            SQLString += "Ano,"
            SQLString += "Mes,"
            SQLString += "nserieSAT,"
            SQLString += "NumeroNFE,"

            SQLString += "DataEmissao,"
            SQLString += "HoraEmissao,"
            SQLString += "ValorTotal,"

            SQLString += "ReciboSefaz,"
            SQLString += "DataHoraTransmissao,"

            SQLString += "Erros,"
            SQLString += "DataHoraConsulta) "
            SQLString += " select "
            SQLString += " CaixaEntrada,"
            SQLString += " ChaveAcessoNFE,"

            SQLString += " Ano,"
            SQLString += " Mes,"
            SQLString += " nserieSAT,"
            SQLString += " NumeroNFE,"

            SQLString += " DataEmissao = max(DataEmissao),"
            SQLString += " HoraEmissao = max(HoraEmissao),"
            SQLString += " ValorTotal = max(ValorTotal),"

            SQLString += " ReciboSefaz = max(ReciboSefaz),"
            SQLString += " DataHoraTransmissao = max(DataHoraTransmissao),"

            SQLString += " Erros =  max(Erros),"
            SQLString += " DataHoraConsulta = max(DataHoraConsulta)"

            SQLString += " from #tSAT (NOLOCK)"

            SQLString += " WHERE not exists (select 1 from RFDSATConsultaWS (NOLOCK)"
            SQLString += " where CaixaEntrada = #tSAT.CaixaEntrada"
            SQLString += " and ChaveAcessoNFE = #tSAT.ChaveAcessoNFE )"

            SQLString += " Group by  CaixaEntrada, ChaveAcessoNFE, Ano, Mes, nserieSAT, NumeroNFE"

            cm.CommandText = SQLString
            cm.ExecuteNonQuery()


            Dim AtualizaDataHoraUltimaBaixaChaves As Boolean = False

            ' RFDJob always records the download date. GDFE records it only when DataFinal is
            ' later than yesterday: DataFinal equal to yesterday gives "false", today gives
            ' "true". Other origins never update it.
            If OrigemProcessamento.ToUpper = "RFDJob".ToUpper Then

                AtualizaDataHoraUltimaBaixaChaves = True

            ElseIf OrigemProcessamento.ToUpper = "GDFE".ToUpper Then

                If Format(CDate(DataFinal), "yyyy/MM/dd") > Format(Now.AddDays(-1), "yyyy/MM/dd") Then
                    AtualizaDataHoraUltimaBaixaChaves = True
                End If

            End If

            If AtualizaDataHoraUltimaBaixaChaves Then
                ' Writes only today's date (yyyy/MM/dd), matched by Centralizador and by
                ' CaixaEntrada, which may have been replaced from infContribuinte.
                SQLString = "update [BRANCO].MYGASGER.dbo.RFDCaixaEntrada SET "
                SQLString += " SATDataHoraUltimaBaixaChaves = ?"
                SQLString += " where Centralizador = ?"
                SQLString += " and Identificacao = ?"
                cm.CommandText = SQLString
                cm.Parameters.Clear()
                AdicionarParametro(cm, Format(Now, "yyyy/MM/dd"))
                AdicionarParametro(cm, Centralizador)
                AdicionarParametro(cm, CaixaEntrada)
                cm.ExecuteNonQuery()


            End If

            LogProcessamento += vbCrLf & "Concluído Com Sucesso Recebimento de " & CStr(TotalCupons)

        Catch ex2 As OleDbException
            ' Database errors are caught before the general Catch so the message gets its own
            ' prefix. Without a label nothing is rethrown, so callers must check HouveErro.
            Dim MsgTela As String = "Aviso do Banco de Dados: " & ex2.Message
            LogProcessamento += vbCrLf & MsgTela
            HouveErro = True
            If Not lblStatus Is Nothing Then
                Throw New Exception(MsgTela)
            End If
        Catch ex As Exception
            LogProcessamento += vbCrLf & ex.Message
            HouveErro = True
            If Not lblStatus Is Nothing Then
                Throw New Exception(ex.Message)
            End If
        Finally
            ' Closing the connection also ends the session that owns #tSAT.
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try


    End Sub

    ''' <summary>
    ''' Lets the user pick one or more XML files. Each file is parsed by POC_SATLido_Protocolos into
    ''' tabHeader, staged in #tSAT and written to RFDSATConsultaWS before the next file starts, so
    ''' each file is committed on its own. TotalCupons is reset here, but Totallotes keeps growing
    ''' from the caller's value.
    ''' </summary>
    Sub UploadProtocolosSAT(ByVal OrigemProcessamento As String, ByVal MySettingsConnectionStringDB As String, ByVal Centralizador As String, ByVal CaixaEntrada As String, ByVal ChaveConsultaSATSefaz As String, ByVal UF As String, ByVal FiltroNserieSAT As String, ByVal DataInicio As String, ByVal DataFinal As String, ByRef lblStatus As Label, ByRef TotalCupons As Integer, ByRef Totallotes As Integer, ByRef LogProcessamento As String, ByRef HouveErro As Boolean, ByRef ofd As OpenFileDialog, ByVal PathSalvarXMLRespostaConsulta As String)

        Dim MsgSEFAZ As String = ""

        Dim nserieSAT As String = "" 'texto(20)	Obrigatório	Número de Série SAT
        Dim StatusAtivoNserieSAT As String = ""

        Dim Ano As String = ""
        Dim Mes As String = ""
        Dim ChaveAcessoNFE As String = ""
        Dim ReciboSefaz As String = ""
        Dim DHTransmissao As String = ""
        Dim NumeroNFE As String = ""


        Dim vCFe As String = ""
        Dim hEmi As String = ""
        Dim dEmi As String = ""
        Dim Erros As String = ""

        'inicializacao
        HouveErro = False
        LogProcessamento = ""

        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand
        Dim SQLString As String = ""

        Dim CodigoUF = Funcoes.CodigoUFCodigo(UF)

        TotalCupons = 0

        Dim NomeArquivo As String = ""

        ofd.FileName = ""
        ofd.DefaultExt = "XML"
        ofd.Filter = "XML|*.XML"
        ' Multiselect fills FileNames; FileName holds only the first selected name.
        ofd.Multiselect = True

        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            NomeArquivo = ofd.FileName
        Else
            NomeArquivo = ""
        End If

        If NomeArquivo.Trim.Length = 0 Then
            ' This message box is shown whether or not a status label was given.
            MsgBox("Nenhum Arquivo Foi Selecionado", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If

        ' Only the first selected name's extension is checked here, not the rest of FileNames.
        If Funcoes.MyRight(NomeArquivo.Trim.ToUpper, 3) <> "XML" Then
            MsgBox("Arquivo Selecionado Não Tem a Extensão XML", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If

        Dim POC_SATLido_Protocolos As POC_SATLido_Protocolos

        Try

            cn.ConnectionString = MySettingsConnectionStringDB
            cm.Connection = cn

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            ' Created once per call and truncated per file below, so each file stages only its own
            ' rows.
            SQLString = "select top 1 * into #tSAT from RFDSATConsultaWS (NOLOCK)"
            SQLString += " truncate table #tSAT"

            cm.CommandText = SQLString
            cm.ExecuteNonQuery()

            For Each NomeArquivo In ofd.FileNames

                SQLString = " truncate table #tSAT"
                cm.CommandText = SQLString
                cm.ExecuteNonQuery()

                POC_SATLido_Protocolos = New POC_SATLido_Protocolos
                POC_SATLido_Protocolos.LeituraXML(NomeArquivo.Trim, "")

                ' A file with no header rows is logged as a structure error. It then goes through
                ' the replace with an empty #tSAT, and is still counted in Totallotes and logged
                ' as imported.
                If POC_SATLido_Protocolos.tabHeader.Rows.Count = 0 Then
                    ' Keeps the file name without its folder and last four characters:
                    ' "pasta\Lote1.XML" gives "Lote1".
                    LogProcessamento += vbCrLf & "Lote apresentando erro de estrutura: " & NomeArquivo.Split("\")(NomeArquivo.Split("\").Length - 1).Substring(0, NomeArquivo.Split("\")(NomeArquivo.Split("\").Length - 1).Length - 4)
                End If

                For i = 0 To POC_SATLido_Protocolos.tabHeader.Rows.Count - 1

                    ' Rows without a key are skipped.
                    If POC_SATLido_Protocolos.tabHeader.Rows(i).Item("ChaveAcessoNFE").ToString <> "" Then

                        SQLString = "insert #tSAT ("
                        SQLString += "CaixaEntrada,"
                        SQLString += "ChaveAcessoNFE,"

                        SQLString += "Ano,"
                        SQLString += "Mes,"
                        SQLString += "nserieSAT,"
                        SQLString += "NumeroNFE,"

                        SQLString += "DataEmissao,"
                        SQLString += "HoraEmissao,"
                        SQLString += "ValorTotal,"

                        SQLString += "ReciboSefaz,"
                        SQLString += "DataHoraTransmissao,"

                        SQLString += "Erros,"
                        SQLString += "DataHoraConsulta) "
                        SQLString += " select "
                        cm.Parameters.Clear()
                        SQLString += " CaixaEntrada = ?,"
                        AdicionarParametro(cm, CaixaEntrada)

                        ' When a cancelling key exists, it is stored in ChaveAcessoNFE instead of
                        ' the original key; the NOT EXISTS check below makes the same choice, so
                        ' the guard matches the inserted key.
                        If POC_SATLido_Protocolos.tabHeader.Rows(i).Item("ChaveAcessoNFECanceladora").ToString = "" Then
                            SQLString += " ChaveAcessoNFE = ?,"
                            AdicionarParametro(cm, POC_SATLido_Protocolos.tabHeader.Rows(i).Item("ChaveAcessoNFE").ToString)
                        Else
                            SQLString += " ChaveAcessoNFE = ?,"
                            AdicionarParametro(cm, POC_SATLido_Protocolos.tabHeader.Rows(i).Item("ChaveAcessoNFECanceladora").ToString)
                        End If

                        SQLString += " Ano = ?,"
                        ' Unlike the download path, Ano and Mes come from DataEmissao rather than
                        ' from the key; Mes is padded to two digits.
                        AdicionarParametro(cm, CDate(POC_SATLido_Protocolos.tabHeader.Rows(i).Item("DataEmissao").ToString).Year)
                        SQLString += " Mes = ?,"
                        AdicionarParametro(cm, Format(CDate(POC_SATLido_Protocolos.tabHeader.Rows(i).Item("DataEmissao").ToString).Month, "00"))
                        SQLString += " nserieSAT = ?,"
                        AdicionarParametro(cm, POC_SATLido_Protocolos.tabHeader.Rows(i).Item("nserieSAT").ToString)
                        SQLString += " NumeroNFE = ?,"
                        AdicionarParametro(cm, POC_SATLido_Protocolos.tabHeader.Rows(i).Item("NumeroNFE").ToString)
                        SQLString += " DataEmissao = ?,"
                        ' SQLDate's result has its "#" marks removed before being bound as text.
                        AdicionarParametro(cm, Funcoes.SQLDate(CDate(POC_SATLido_Protocolos.tabHeader.Rows(i).Item("DataEmissao").ToString), "smalldatetime", "").Replace("#", ""))
                        SQLString += " HoraEmissao = ?,"
                        AdicionarParametro(cm, POC_SATLido_Protocolos.tabHeader.Rows(i).Item("HoraEmissao").ToString)
                        SQLString += " ValorTotal = " + Funcoes.SQLDecimal(POC_SATLido_Protocolos.tabHeader.Rows(i).Item("ValorTotal").ToString) + ","
                        SQLString += " ReciboSefaz = ?,"
                        ' The file name without extension is stored as ReciboSefaz.
                        AdicionarParametro(cm, NomeArquivo.Split("\")(NomeArquivo.Split("\").Length - 1).Substring(0, NomeArquivo.Split("\")(NomeArquivo.Split("\").Length - 1).Length - 4))
                        SQLString += " DataHoraTransmissao = ?,"
                        ' DataHoraTransmissao and DataHoraConsulta both get the emission date plus
                        ' HoraEmissao, since the file supplies no separate send or query time.
                        AdicionarParametro(cm, Funcoes.SQLDate(CDate(POC_SATLido_Protocolos.tabHeader.Rows(i).Item("DataEmissao").ToString), "smalldatetime", "").Replace("#", "") + " " + POC_SATLido_Protocolos.tabHeader.Rows(i).Item("HoraEmissao").ToString)
                        ' Erros is a fixed text written inline through aspas, so it takes no
                        ' parameter; the parameters total 11 for columns plus 2 for the subquery.
                        SQLString += " Erros = " + Funcoes.aspas("Processado com Sucesso") + ","
                        SQLString += " DataHoraConsulta = ?"
                        AdicionarParametro(cm, Funcoes.SQLDate(CDate(POC_SATLido_Protocolos.tabHeader.Rows(i).Item("DataEmissao").ToString), "smalldatetime", "").Replace("#", "") + " " + POC_SATLido_Protocolos.tabHeader.Rows(i).Item("HoraEmissao").ToString)

                        SQLString += " WHERE not exists (select 1 from #tSAT (NOLOCK)"
                        SQLString += " where CaixaEntrada = ?"
                        AdicionarParametro(cm, CaixaEntrada)
                        SQLString += " and ChaveAcessoNFE = ?)"
                        AdicionarParametro(cm, If(POC_SATLido_Protocolos.tabHeader.Rows(i).Item("ChaveAcessoNFECanceladora").ToString = "", POC_SATLido_Protocolos.tabHeader.Rows(i).Item("ChaveAcessoNFE").ToString, POC_SATLido_Protocolos.tabHeader.Rows(i).Item("ChaveAcessoNFECanceladora").ToString))
                        cm.CommandText = SQLString
                        cm.ExecuteNonQuery()

                        ' Accumulates over all selected files.
                        TotalCupons += 1

                    End If

                Next

                ' Per file, existing rows for the staged keys are deleted and then every staged
                ' row is copied over one to one; #tSAT is already unique per key through the NOT
                ' EXISTS guard.
                cm.Parameters.Clear()
                SQLString = " delete from RFDSATConsultaWS"
                SQLString += " where exists (select 1 from #tSAT t (NOLOCK) "
                SQLString += " where RFDSATConsultaWS.CaixaEntrada = t.CaixaEntrada "
                SQLString += " and RFDSATConsultaWS.ChaveAcessoNFE = t.ChaveAcessoNFE )"
                cm.CommandText = SQLString
                cm.ExecuteNonQuery()

                SQLString = "insert RFDSATConsultaWS("
                SQLString += "CaixaEntrada,"
                SQLString += "ChaveAcessoNFE,"

                SQLString += "Ano,"
                SQLString += "Mes,"
                SQLString += "nserieSAT,"
                SQLString += "NumeroNFE,"

                SQLString += "DataEmissao,"
                SQLString += "HoraEmissao,"
                SQLString += "ValorTotal,"

                SQLString += "ReciboSefaz,"
                SQLString += "DataHoraTransmissao,"

                SQLString += "Erros,"
                SQLString += "DataHoraConsulta) "
                SQLString += " select "
                SQLString += " CaixaEntrada,"
                SQLString += " ChaveAcessoNFE,"

                SQLString += " Ano = Ano,"
                SQLString += " Mes = Mes,"
                SQLString += " nserieSAT = nserieSAT,"
                SQLString += " NumeroNFE = (NumeroNFE),"

                SQLString += " DataEmissao = (DataEmissao),"
                SQLString += " HoraEmissao = (HoraEmissao),"
                SQLString += " ValorTotal = (ValorTotal),"

                SQLString += " ReciboSefaz = (ReciboSefaz),"
                SQLString += " DataHoraTransmissao = (DataHoraTransmissao),"

                SQLString += " Erros =  (Erros),"
                SQLString += " DataHoraConsulta = (DataHoraConsulta)"
                SQLString += " from #tSAT (NOLOCK)"

                cm.CommandText = SQLString
                cm.ExecuteNonQuery()

                ' Incremented once per processed file.
                Totallotes += 1

                LogProcessamento += vbCrLf & "Lote Importado com sucesso: " & NomeArquivo.Split("\")(NomeArquivo.Split("\").Length - 1).Substring(0, NomeArquivo.Split("\")(NomeArquivo.Split("\").Length - 1).Length - 4)

            Next

            LogProcessamento += vbCrLf & "Concluído Com Sucesso Recebimento de " & CStr(TotalCupons)
            ' Exit Sub inside Try still runs Finally, which closes the connection.
            Exit Sub

        Catch ex2 As OleDbException
            Dim MsgTela As String = "Aviso do Banco de Dados: " & ex2.Message
            LogProcessamento += vbCrLf & MsgTela
            HouveErro = True
            If Not lblStatus Is Nothing Then
                Throw New Exception(MsgTela)
            End If
        Catch ex As Exception
            LogProcessamento += vbCrLf & ex.Message
            HouveErro = True
            If Not lblStatus Is Nothing Then
                Throw New Exception(ex.Message)
            End If
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try

    End Sub


End Class

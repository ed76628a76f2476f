Imports System.Data.OleDb
Imports System.Net

Partial Public Class TORROREXMonitorFuncoes

    ''' <summary>
    ''' Saves one parsed NFC document across three databases, each in its own transaction: the
    ''' header and items go to RFDNFC/RFDNFCItem on the centralizer, an optional ticket goes through
    ''' PrTORROREXTurboSpedTicket on MYGASGER, and the raw XML goes through PrRFDNFC on the ArcXML
    ''' base. The Do loop reruns the whole attempt at most once after a primary-key clash on an
    ''' outgoing document and at most once after a timeout or connection style error. Any other
    ''' failure rolls back and throws.
    ''' </summary>
    Public Sub EnviaSQLNFCeXML(ByVal ConnectionStringDBCentralizador As String, ByVal ConnectionStringMYGASGER As String, ByVal ConnectionStringArcXML As String, ByVal ArquivoLogOperacao As String, ByVal NomeArquivoUpload As String, ByVal CaixaEntrada As String, ByRef NFE As NFELida.NFEEstrutura, ByRef TabItens As DataTable, ByVal ConteudoXML As String, ByRef ProblemaCelera As Boolean, ByVal ExecucaoAdHoc As String, ByVal Centralizador As String, ByVal TSPED As String, ByVal SomenteBaseSemXML As Boolean, ByVal GuardarXmlRepositorioSomente As Boolean)

        Dim MicrocomputadorService As String = "<indefinido>"
        ' Dns.GetHostEntry resolves the local host. A resolution failure throws before any
        ' connection exists and reaches the caller unhandled.
        Dim IpMicro As IPHostEntry = Dns.GetHostEntry(Dns.GetHostName)
        MicrocomputadorService = IpMicro.HostName
        Dim vHostName() As String = Split(MicrocomputadorService, ".")
        If Not vHostName(0) Is Nothing Then
            ' Only the first dot-separated label is kept, uppercased, trimmed and cut to 30
            ' characters; "abc.def" becomes "ABC". The result is written to the Microcomputador
            ' column.
            MicrocomputadorService = Microsoft.VisualBasic.Left(UCase(Trim(vHostName(0))), 30)
        End If

        Dim ConexaoDB As New OleDbConnection
        Dim ComandoDB As New OleDbCommand
        Dim SQL As String = ""

        Dim ConexaoMYGASGER As New OleDbConnection
        Dim ComandoMYGASGER As New OleDbCommand

        Dim ConexaoDBX As New OleDbConnection
        Dim ComandoDBX As New OleDbCommand

        ' Nothing coordinates the three transactions, so each is committed or rolled back on its
        ' own.
        Dim TransacaoDB As OleDbTransaction
        Dim TransacaoMYGASGER As OleDbTransaction
        Dim TransacaoDBX As OleDbTransaction

        Dim leitorDB As OleDbDataReader
        Dim Operacao As String

        Dim AbreuTicket As Boolean
        Dim ForcarAberturaTicket As Boolean = False
        ' RepetiuChavePrimaria, ForcarAberturaTicket and GravarLogOperacao are declared outside
        ' the loop, so their values carry across retries. This is what lets each retry reason fire
        ' only once.
        Dim RepetiuChavePrimaria As Boolean = False

        Dim Status As String
        Dim TicketExistente As String
        Dim ExisteEquipamento As Object
        Dim Ticket As String
        Dim i As Integer
        Dim Linha As String
        Dim GravarLogOperacao As Boolean = True
        Dim MensagemExcecao As String

        ' Each pass starts by closing anything a previous failed attempt left open, then rebuilds
        ' the connection strings, connections and transactions from scratch.
        Do


            If ConexaoDB.State = ConnectionState.Open Then
                ConexaoDB.Close()
            End If

            If ConexaoMYGASGER.State = ConnectionState.Open Then
                ConexaoMYGASGER.Close()
            End If

            If ConexaoDBX.State = ConnectionState.Open Then
                ConexaoDBX.Close()
            End If
            'Atribui a string de Conexão
            ConexaoMYGASGER.ConnectionString = ConnectionStringMYGASGER
            ComandoMYGASGER.Connection = ConexaoMYGASGER

            ConexaoDBX.ConnectionString = ConnectionStringArcXML
            ComandoDBX.Connection = ConexaoDBX

            ConexaoDB.ConnectionString = ConnectionStringDBCentralizador
            ComandoDB.Connection = ConexaoDB

            Try
                If ConexaoDB.State = ConnectionState.Closed Then

                    ' All three connections must open and start their transactions before any work
                    ' is done. If any step fails, the catch below closes whatever opened and
                    ' rethrows the original exception without retrying.
                    ConexaoDB.Open()
                    ComandoDB.CommandTimeout = 60

                End If

                If ConexaoMYGASGER.State = ConnectionState.Closed Then

                    ConexaoMYGASGER.Open()
                    ComandoMYGASGER.CommandTimeout = 60

                End If

                If ConexaoDBX.State = ConnectionState.Closed Then

                    ConexaoDBX.Open()
                    ComandoDBX.CommandTimeout = 60

                End If

                ' Each command is tied to its connection's transaction, because OleDb rejects a
                ' command on a connection with a pending transaction unless the command carries
                ' that transaction.
                TransacaoDB = ConexaoDB.BeginTransaction()
                ComandoDB.Transaction = TransacaoDB

                TransacaoDBX = ConexaoDBX.BeginTransaction()
                ComandoDBX.Transaction = TransacaoDBX


                TransacaoMYGASGER = ConexaoMYGASGER.BeginTransaction()
                ComandoMYGASGER.Transaction = TransacaoMYGASGER
            Catch
                If ConexaoDB.State = ConnectionState.Open Then
                    ConexaoDB.Close()
                End If
                If ConexaoMYGASGER.State = ConnectionState.Open Then
                    ConexaoMYGASGER.Close()
                End If
                If ConexaoDBX.State = ConnectionState.Open Then
                    ConexaoDBX.Close()
                End If
                Throw
            End Try

            Try

                ' An entry document whose emitter is not the CaixaEntrada is not stored anywhere.
                ' Only a log line is written, and control reaches Commitar, which commits the
                ' three transactions.
                If NFE.TipoEntrada And NFE.CNPJCPFEmitente <> CaixaEntrada Then

                    ' Every log write is guarded by a non-empty ArquivoLogOperacao, so passing an
                    ' empty path turns logging off.
                    If Not ArquivoLogOperacao.Trim.Length = 0 Then
                        GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "XML se trata de uma NFC de Entrada. Não será Incluído.", ArquivoLogOperacao)
                    End If

                Else

                    ' With GuardarXmlRepositorioSomente set, all RFDNFC, item and ticket work is
                    ' skipped. The XML is still stored further down unless SomenteBaseSemXML is
                    ' also set.
                    If GuardarXmlRepositorioSomente Then

                        If Not ArquivoLogOperacao.Trim.Length = 0 Then
                            GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "Indicado para Guardar o XML somente no Repositório ARC. Pula todas as etapas na Base Local.", ArquivoLogOperacao)
                        End If

                    Else

                        ' Operacao starts as "I" and becomes "A" when a header row with the same
                        ' CaixaEntrada, emitter, number and series is found. Status keeps the
                        ' stored value unless the response code below remaps it.
                        Operacao = "I"
                        Status = ""

                        SQL = "select Status from RFDNFC with (nolock)"
                        SQL += " where CaixaEntrada = " & aspas(CaixaEntrada)
                        SQL += " and CNPJCPFEmitente = " & aspas(NFE.CNPJCPFEmitente)
                        ' NumeroNFE is sent through Val as a bare number, so "000123" matches a
                        ' stored 123. Val of non-numeric text gives 0.
                        SQL += " and NumeroNFE  = " & Microsoft.VisualBasic.Val(NFE.NumeroNFE)
                        SQL += " and Serie = " & aspas(NFE.Serie)

                        ComandoDB.CommandText = SQL

                        leitorDB = ComandoDB.ExecuteReader
                        If leitorDB.Read Then

                            Operacao = "A"
                            Status = leitorDB("Status").ToString.Trim

                        End If

                        leitorDB.Close()

                        ' Response codes 100 and 150 map to status "4", 101 and 151 map to "7",
                        ' and 110, 301 and 302 map to "5". Any other code leaves Status as read
                        ' from the existing row, or empty for a new one.
                        If NFE.CodigoResposta = "100" Or NFE.CodigoResposta = "150" Then
                            Status = "4"
                        ElseIf NFE.CodigoResposta = "101" Or NFE.CodigoResposta = "151" Then
                            Status = "7"
                        ElseIf NFE.CodigoResposta = "110" Or NFE.CodigoResposta = "301" Or NFE.CodigoResposta = "302" Then
                            Status = "5"
                        End If


                        ' For an existing row now mapped to status 7, only the shared tail below
                        ' is appended. The update touches just Status, Microcomputador,
                        ' DataHoraGravacao and NomeArquivoUpload, and leaves the rest of the
                        ' header as stored.
                        If Operacao = "A" And Status = "7" Then
                            SQL = "update RFDNFC set "

                        ElseIf TSPED = "S" And Operacao = "A" And ExecucaoAdHoc.Trim.Length = 0 Then

                            'Esta chave Já Existe na base e possui um Status Diferente que 7
                            If Not ArquivoLogOperacao.Trim.Length = 0 Then
                                GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "XML ja Se encontra na Base de Dados com o Status [" & Status.Trim & "]. Atualização não será sobreposta.", ArquivoLogOperacao)
                                GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "Interrompendo transmissão do XML", ArquivoLogOperacao)
                            End If

                            ' In SPED mode outside ad hoc runs, an existing row with any status
                            ' other than 7 is not rewritten. The only action is checking MYGASGER
                            ' for a ticket on this access key.
                            TicketExistente = ""

                            SQL = "select Ticket from TORROREXTurboSpedTicket with (nolock)"
                            SQL += " where CaixaEntrada = " & aspas(CaixaEntrada)
                            SQL += " and ChaveAcessoDOC = " & aspas(NFE.ChaveAcessoNFE)

                            ComandoMYGASGER.CommandText = SQL

                            leitorDB = ComandoMYGASGER.ExecuteReader
                            If leitorDB.Read Then
                                TicketExistente = leitorDB("Ticket").ToString.Trim
                            End If
                            leitorDB.Close()

                            ' Val of an empty string is 0, so a missing row counts as no ticket. A
                            ' numeric ticket leads straight to Commitar; otherwise a ticket is
                            ' forced open.
                            If Microsoft.VisualBasic.Val(TicketExistente) <> 0 Then
                                If Not ArquivoLogOperacao.Trim.Length = 0 Then
                                    GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "Detectado Ticket Aberto com o Nro: " & TicketExistente, ArquivoLogOperacao)
                                End If
                            Else
                                If Not ArquivoLogOperacao.Trim.Length = 0 Then
                                    GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "NÃO Detectado Ticket Existente para esta Chave. Ticket Será Aberto Compulsoriamente", ArquivoLogOperacao)
                                End If
                                ForcarAberturaTicket = True
                                ' The jump lands at AberturaTicket, which skips the header and
                                ' item writes. Execution then continues through the XML storage
                                ' step before committing.
                                GoTo AberturaTicket
                            End If

                            ' Commitar lies after the XML block, so in this case the XML is not
                            ' stored either.
                            GoTo Commitar

                        Else

                            If Operacao = "I" Then

                                ' A new document makes sure its CaixaEntrada and series pair
                                ' exists in the equipment table, adding it as active with an empty
                                ' CodigoLocal when absent. This runs in the centralizer
                                ' transaction, so a later failure undoes it.
                                SQL = "select CaixaEntrada, Serie from TORROREXCaixaEntradaEquipamentoNFC with (NOLOCK)"
                                SQL += " where CaixaEntrada = " & aspas(CaixaEntrada)
                                SQL += " and Serie = " & aspas(NFE.Serie)
                                ComandoDB.CommandText = SQL

                                leitorDB = ComandoDB.ExecuteReader
                                ' ExisteEquipamento holds the Boolean returned by Read: True when
                                ' at least one row matched.
                                ExisteEquipamento = leitorDB.Read
                                leitorDB.Close()

                                If Not ExisteEquipamento Then
                                    SQL = "insert TORROREXCaixaEntradaEquipamentoNFC ("
                                    SQL += "CaixaEntrada,"
                                    SQL += "Serie,"
                                    SQL += "CodigoLocal,"
                                    SQL += "Ativo"
                                    SQL += ") values ("
                                    SQL += aspas(CaixaEntrada) & ","
                                    SQL += aspas(NFE.Serie) & ","
                                    SQL += aspas("") & ","
                                    SQL += aspas("S") & ")"

                                    ComandoDB.CommandText = SQL
                                    ComandoDB.ExecuteNonQuery()

                                End If

                                ' The value list below must follow this column list in the same
                                ' order, one value per column.
                                SQL = "insert RFDNFC ("
                                SQL += "CaixaEntrada,"
                                SQL += "CNPJCPFEmitente,"
                                SQL += "Serie,"
                                SQL += "NumeroNFE,"
                                SQL += "TipoEmissao,"
                                SQL += "DataEmissao,"
                                SQL += "TipoEntrada,"
                                SQL += "TipoSaida,"
                                SQL += "ChaveAcessoNFE,"
                                SQL += "Status,"
                                SQL += "NaturezaOperacao,"
                                SQL += "CnpjCpf,"
                                SQL += "RazaoSocial,"
                                SQL += "BaseICMS,"
                                SQL += "ValorICMS,"
                                SQL += "TotalProduto,"
                                SQL += "ValorFrete,"
                                SQL += "ValorSeguro,"
                                SQL += "ValorOutras,"
                                SQL += "Desconto,"
                                SQL += "TotalPIS,"
                                SQL += "TotalCOFINS,"
                                SQL += "TotalServicos,"
                                SQL += "ValorISS,"
                                SQL += "TotalPISServicos,"
                                SQL += "TotalCOFINSServicos,"
                                SQL += "vTotTrib,"
                                SQL += "vICMSDeson,"
                                SQL += "ValorTotal,"
                                SQL += "CnpjCpfAutXML,"
                                SQL += "DataHoraImpSPED,"
                                SQL += "UsuarioImpSPED,"
                                SQL += "Endereco,"
                                SQL += "Nro,"
                                SQL += "Complemento,"
                                SQL += "Bairro,"
                                SQL += "CodigoCidade,"
                                SQL += "Cidade,"
                                SQL += "UF,"
                                SQL += "CEP,"
                                SQL += "EmitenteTransp,"
                                SQL += "DestinatarioTransp,"
                                SQL += "TerceirosTransp,"
                                SQL += "SemFreteTransp,"
                                SQL += "FinalidadeNFE,"
                                SQL += "CodObsFisco,"
                                SQL += "ObsFisco,"
                                SQL += "ObsContribuinte,"
                                SQL += "IndicadorPagto,"
                                SQL += "Faturas,"
                                SQL += "VersaoNF,"
                                SQL += "AmbienteSubmetido,"
                                SQL += "DataHoraEnvio,"
                                SQL += "CodigoResposta,"
                                SQL += "MensagemResposta,"
                                SQL += "ProtocoloSefaz,"
                                SQL += "DataHoraContingencia,"
                                SQL += "Microcomputador,"
                                SQL += "DataHoraGravacao,"
                                SQL += "NomeArquivoUpload"
                                SQL += ") values ("
                                SQL += aspas(CaixaEntrada) & ","
                                SQL += aspas(NFE.CNPJCPFEmitente.Trim) & ","
                                SQL += aspas(NFE.Serie.Trim) & ","
                                SQL += Microsoft.VisualBasic.Val(NFE.NumeroNFE.Trim) & ","
                                SQL += aspas(NFE.TipoEmissao.Trim) & ","

                                ' DataEmissao is rendered by SQLDate with the "date" option, while
                                ' amounts go through SQLDecimal. Both produce text spliced
                                ' directly into the statement.
                                SQL += SQLDate(NFE.DataEmissao, "S", "date") & ","
                                ' TipoEntrada and TipoSaida become "X" or empty in their two flag
                                ' columns. An entry document sets only the first and an outgoing
                                ' one only the second.
                                If NFE.TipoEntrada Then
                                    SQL += aspas("X") & ","
                                    SQL += aspas("") & ","
                                Else
                                    If NFE.TipoSaida Then
                                        SQL += aspas("") & ","
                                        SQL += aspas("X") & ","
                                    End If
                                End If
                                SQL += aspas(NFE.ChaveAcessoNFE) & ","
                                SQL += aspas(Status) & ","
                                SQL += aspas(NFE.NaturezaOperacao) & ","
                                SQL += aspas(NFE.CnpjCpf) & ","
                                SQL += aspas(NFE.RazaoSocial) & ","
                                SQL += SQLDecimal(NFE.BaseICMS) & ","
                                SQL += SQLDecimal(NFE.ValorICMS) & ","
                                SQL += SQLDecimal(NFE.TotalProduto) & ","
                                SQL += SQLDecimal(NFE.ValorFrete) & ","
                                SQL += SQLDecimal(NFE.ValorSeguro) & ","
                                SQL += SQLDecimal(NFE.ValorOutras) & ","
                                SQL += SQLDecimal(NFE.Desconto) & ","
                                SQL += SQLDecimal(NFE.TotalPIS) & ","
                                SQL += SQLDecimal(NFE.TotalCOFINS) & ","
                                SQL += SQLDecimal(NFE.TotalServicos) & ","
                                SQL += SQLDecimal(NFE.ValorISS) & ","
                                SQL += SQLDecimal(NFE.TotalPISServicos) & ","
                                SQL += SQLDecimal(NFE.TotalCOFINSServicos) & ","
                                SQL += SQLDecimal(NFE.vTotTrib) & ","
                                SQL += SQLDecimal(NFE.vICMSDeson) & ","
                                SQL += SQLDecimal(NFE.ValorTotal) & ","
                                SQL += aspas(NFE.CnpjCpfAutXML) & ","
                                ' DataHoraImpSPED and UsuarioImpSPED start as NULL here, and the
                                ' full update also resets them to NULL.
                                SQL += "NULL,"
                                SQL += "NULL,"
                                ' Mid cuts Endereco to 50 characters and Complemento and Bairro to
                                ' 30. A shorter string is returned whole.
                                SQL += aspas(Mid(NFE.Endereco, 1, 50)) & ","
                                SQL += aspas(NFE.Nro) & ","
                                SQL += aspas(Mid(NFE.Complemento, 1, 30)) & ","
                                SQL += aspas(Mid(NFE.Bairro, 1, 30)) & ","
                                SQL += aspas(NFE.CodigoCidade) & ","
                                SQL += aspas(NFE.Cidade) & ","
                                SQL += aspas(NFE.UF) & ","
                                SQL += aspas(NFE.CEP) & ","
                                SQL += aspas(NFE.EmitenteTransp) & ","
                                SQL += aspas("") & ","
                                SQL += aspas("") & ","
                                SQL += aspas("") & ","
                                SQL += aspas(NFE.FinalidadeNFE) & ","
                                SQL += aspas(Trim(NFE.CodObsFisco)) & ","
                                SQL += aspas(Trim(NFE.ObsFisco)) & ","
                                SQL += aspas(Trim(NFE.ObsContribuinte)) & ","
                                SQL += aspas(NFE.IndicadorPagto) & ","
                                SQL += aspas(NFE.Faturas) & ","
                                SQL += aspas(NFE.VersaoNF) & ","
                                SQL += aspas(NFE.AmbienteSubmetido) & ","
                                ' DataHoraRecibo fills DataHoraEnvio through SQLDate with the
                                ' "DATETIME" option, keeping the time of day, unlike DataEmissao.
                                SQL += SQLDate(NFE.DataHoraRecibo.Trim, "S", "DATETIME") & ","
                                SQL += aspas(NFE.CodigoResposta) & ","
                                SQL += aspas(NFE.MensagemResposta) & ","
                                SQL += aspas(NFE.ProtocoloSefaz) & ","
                                ' IsDate decides whether a contingency timestamp or NULL is
                                ' written, so an empty or malformed value never reaches SQLDate.
                                If IsDate(NFE.DataHoraContingencia) Then
                                    SQL += SQLDate(NFE.DataHoraContingencia, "S", "DATETIME") & ","
                                Else
                                    SQL += "NULL,"
                                End If
                                SQL += aspas(MicrocomputadorService) & ","
                                SQL += "Getdate(),"
                                ' NomeArquivoUpload is cut to its first 80 characters, here and in
                                ' the update tail.
                                SQL += aspas(Mid(NomeArquivoUpload, 1, 80)) & ")"

                                ' The insert is already complete, so control skips the shared
                                ' UPDATE tail and goes straight to execution.
                                GoTo ExecutaSQL

                            ElseIf Operacao = "A" Then

                                ' This is a full rewrite of an existing header with data from this
                                ' XML. The key columns are not changed; they only appear in the
                                ' WHERE tail.
                                SQL = "UPDATE RFDNFC SET "

                                SQL += "TipoEmissao = " & aspas(NFE.TipoEmissao.Trim) & ","
                                SQL += "DataEmissao = " & SQLDate(NFE.DataEmissao, "S", "date") & ","
                                ' IIf evaluates both arguments, which is harmless here since both
                                ' are constants. The flag becomes 'X' or ''.
                                SQL += "TipoEntrada = " & IIf(NFE.TipoEntrada, "'X'", "''") & ","
                                SQL += "TipoSaida = " & IIf(NFE.TipoSaida, "'X'", "''") & ","
                                SQL += "NaturezaOperacao = " & aspas(NFE.NaturezaOperacao) & ","
                                SQL += "CnpjCpf = " & aspas(NFE.CnpjCpf) & ","
                                SQL += "RazaoSocial = " & aspas(NFE.RazaoSocial) & ","
                                SQL += "BaseICMS = " & SQLDecimal(NFE.BaseICMS) & ","
                                SQL += "ValorICMS = " & SQLDecimal(NFE.ValorICMS) & ","
                                SQL += "TotalProduto = " & SQLDecimal(NFE.TotalProduto) & ","
                                SQL += "ValorFrete = " & SQLDecimal(NFE.ValorFrete) & ","
                                SQL += "ValorSeguro = " & SQLDecimal(NFE.ValorSeguro) & ","
                                SQL += "ValorOutras = " & SQLDecimal(NFE.ValorOutras) & ","
                                SQL += "Desconto = " & SQLDecimal(NFE.Desconto) & ","
                                SQL += "TotalPIS = " & SQLDecimal(NFE.TotalPIS) & ","
                                SQL += "TotalCOFINS = " & SQLDecimal(NFE.TotalCOFINS) & ","
                                SQL += "TotalServicos = " & SQLDecimal(NFE.TotalServicos) & ","
                                SQL += "ValorISS = " & SQLDecimal(NFE.ValorISS) & ","
                                SQL += "TotalPISServicos = " & SQLDecimal(NFE.TotalPISServicos) & ","
                                SQL += "TotalCOFINSServicos = " & SQLDecimal(NFE.TotalCOFINSServicos) & ","
                                SQL += "vTotTrib = " & SQLDecimal(NFE.vTotTrib) & ","
                                SQL += "vICMSDeson = " & SQLDecimal(NFE.vICMSDeson) & ","
                                SQL += "ValorTotal = " & SQLDecimal(NFE.ValorTotal) & ","
                                SQL += "CnpjCpfAutXML = " & aspas(NFE.CnpjCpfAutXML) & ","
                                SQL += "DataHoraImpSPED = NULL,"
                                SQL += "UsuarioImpSPED = NULL,"
                                SQL += "Endereco = " & aspas(Mid(NFE.Endereco, 1, 50)) & ","
                                SQL += "Nro = " & aspas(NFE.Nro) & ","
                                SQL += "Complemento = " & aspas(Mid(NFE.Complemento, 1, 30)) & ","
                                SQL += "Bairro = " & aspas(Mid(NFE.Bairro, 1, 30)) & ","
                                SQL += "CodigoCidade = " & aspas(NFE.CodigoCidade) & ","
                                SQL += "Cidade = " & aspas(NFE.Cidade) & ","
                                SQL += "UF = " & aspas(NFE.UF) & ","
                                SQL += "CEP = " & aspas(NFE.CEP) & ","
                                SQL += "EmitenteTransp = " & aspas(NFE.EmitenteTransp) & ","
                                SQL += "DestinatarioTransp = " & aspas("") & ","
                                SQL += "TerceirosTransp = " & aspas("") & ","
                                SQL += "SemFreteTransp = " & aspas("") & ","
                                SQL += "FinalidadeNFE = " & aspas(NFE.FinalidadeNFE) & ","
                                SQL += "CodObsFisco = " & aspas(Trim(NFE.CodObsFisco)) & ","
                                SQL += "ObsFisco = " & aspas(Trim(NFE.ObsFisco)) & ","
                                SQL += "ObsContribuinte = " & aspas(Trim(NFE.ObsContribuinte)) & ","
                                SQL += "IndicadorPagto = " & aspas(NFE.IndicadorPagto) & ","
                                SQL += "Faturas = " & aspas(NFE.Faturas) & ","
                                SQL += "VersaoNF = " & aspas(NFE.VersaoNF) & ","
                                SQL += "AmbienteSubmetido = " & aspas(NFE.AmbienteSubmetido) & ","
                                SQL += "DataHoraEnvio = " & SQLDate(NFE.DataHoraRecibo.Trim, "S", "DATETIME") & ","
                                SQL += "CodigoResposta = " & aspas(NFE.CodigoResposta) & ","
                                SQL += "MensagemResposta = " & aspas(NFE.MensagemResposta) & ","
                                SQL += "ProtocoloSefaz = " & aspas(NFE.ProtocoloSefaz) & ","
                                If IsDate(NFE.DataHoraContingencia) Then
                                    SQL += "DataHoraContingencia = " & SQLDate(NFE.DataHoraContingencia, "S", "DATETIME") & ","
                                Else
                                    SQL += "DataHoraContingencia = NULL,"
                                End If
                            End If

                        End If

                        ' This tail is shared by the status-only and full updates. Status is
                        ' written unquoted, as a number such as 4.
                        SQL = SQL & " Status = " & Status & ","
                        SQL = SQL & " Microcomputador = " & aspas(MicrocomputadorService) & ","
                        SQL = SQL & " DataHoraGravacao = Getdate(),"
                        SQL = SQL & " NomeArquivoUpload =  " & aspas(Mid(NomeArquivoUpload, 1, 80))
                        ' The WHERE clause repeats the lookup key used at the start, so the row
                        ' found there is the one updated.
                        SQL = SQL & " where CaixaEntrada = " & aspas(CaixaEntrada)
                        SQL = SQL & " and CNPJCPFEmitente = " & aspas(NFE.CNPJCPFEmitente)
                        SQL = SQL & " and NumeroNFE  = " & Microsoft.VisualBasic.Val(NFE.NumeroNFE)
                        SQL = SQL & " and Serie = " & aspas(NFE.Serie)

ExecutaSQL:
                        ComandoDB.CommandText = SQL
                        ' Runs whichever statement was built above: the insert, the full update or
                        ' the status-only update.
                        ComandoDB.ExecuteNonQuery()

                        ' A status-7 update leaves the stored items as they are; every other path
                        ' replaces them.
                        If Operacao = "A" And Status = "7" Then

                        Else

                            'Tratando os itens do documento
                            SQL = "delete from RFDNFCItem"
                            ' Items are replaced wholesale: all existing item rows for the
                            ' document are deleted and the TabItens rows are inserted again, so an
                            ' update never merges old and new items.
                            SQL += " where CaixaEntrada = " & aspas(CaixaEntrada)
                            SQL += " and CNPJCPFEmitente = " & aspas(NFE.CNPJCPFEmitente)
                            SQL += " and NumeroNFE  = " & Microsoft.VisualBasic.Val(NFE.NumeroNFE)
                            SQL += " and Serie = " & aspas(NFE.Serie)
                            ComandoDB.CommandText = SQL
                            ComandoDB.ExecuteNonQuery()

                            ' The loop starts at row index 1, so row 0 of TabItens is not written,
                            ' and Sequencial takes the row index. For example, a table with 4 rows
                            ' yields items 1, 2 and 3, and a table with 0 or 1 rows writes none.
                            For i = 1 To TabItens.Rows.Count - 1

                                SQL = "insert into RFDNFCItem ("
                                SQL += "CaixaEntrada,"
                                SQL += "CNPJCPFEmitente,"
                                SQL += "Serie,"
                                SQL += "NumeroNFE,"
                                SQL += "Sequencial,"
                                SQL += "TipoItem,"
                                SQL += "CodigoProduto,"
                                SQL += "EAN,"
                                SQL += "EANTrib,"
                                SQL += "NCM,"
                                SQL += "CEST,"
                                SQL += "NVE,"
                                SQL += "Descricao,"
                                SQL += "Unidade,"
                                SQL += "Qtde,"
                                SQL += "ValUni,"
                                SQL += "ValorFreteItem,"
                                SQL += "ValorSeguroItem,"
                                SQL += "DescontoItem,"
                                SQL += "ValorOutrasItem,"
                                SQL += "ValTot,"
                                SQL += "CFOPItem,"
                                SQL += "OrigemMercadoria,"
                                SQL += "Tributacao,"
                                SQL += "BaseCalculoICMS,"
                                SQL += "ValorBaseICMS,"
                                SQL += "ICMS,"
                                SQL += "ReducaoBaseICMS,"
                                SQL += "ValorICMS,"
                                SQL += "AliqCredICMSSimplesNac,"
                                SQL += "ValorCredICMSSimplesNac,"
                                SQL += "TributacaoPIS,"
                                SQL += "PIS,"
                                SQL += "ValorPIS,"
                                SQL += "TributacaoCOFINS,"
                                SQL += "COFINS,"
                                SQL += "ValorCOFINS,"
                                SQL += "CodigoServicoISS,"
                                SQL += "ISS,"
                                SQL += "ValorISS,"
                                SQL += "infAdProd,"
                                SQL += "IndTot,"
                                SQL += "vTotTrib,"
                                SQL += "vBCFCPST,"
                                SQL += "pFCPST,"
                                SQL += "vFCPST,"
                                SQL += "vBCFCP,"
                                SQL += "pFCP,"
                                SQL += "vFCP,"
                                SQL += "vBCSTRet,"
                                SQL += "pST,"
                                SQL += "vICMSSubstituto,"
                                SQL += "vICMSSTRet,"
                                SQL += "vBCFCPSTRet,"
                                SQL += "pFCPSTRet,"
                                SQL += "vFCPSTRet,"
                                SQL += "vICMSDeson,"
                                SQL += "MotDesICMS,"
                                SQL += "vBCPis,"
                                SQL += "vBCCofins,"
                                SQL += "pRedBCEfet,"
                                SQL += "vBCEfet,"
                                SQL += "pICMSEfet,"
                                SQL += "vICMSEfet"
                                SQL += ") values ("
                                SQL += aspas(CaixaEntrada) & ","
                                SQL += aspas(NFE.CNPJCPFEmitente.Trim) & ","
                                SQL += aspas(NFE.Serie) & ","
                                SQL += Microsoft.VisualBasic.Val(NFE.NumeroNFE) & ","
                                ' Format with "#0" prints the integer index without separators.
                                SQL += Format(i, "#0") & ","     'Sequencial
                                SQL += aspas(TabItens.Rows(i).Item("TipoItem").ToString.Trim) & ","
                                SQL += aspas(TabItens.Rows(i).Item("CodigoProduto").ToString) & ","
                                SQL += aspas(TabItens.Rows(i).Item("EAN").ToString) & ","
                                SQL += aspas(TabItens.Rows(i).Item("EANTrib").ToString) & ","
                                SQL += aspas(TabItens.Rows(i).Item("NCM").ToString) & ","
                                SQL += aspas(TabItens.Rows(i).Item("CEST").ToString) & ","
                                SQL += aspas(TabItens.Rows(i).Item("NVE").ToString) & ","
                                SQL += aspas(TabItens.Rows(i).Item("Descricao").ToString) & ","
                                SQL += aspas(TabItens.Rows(i).Item("Unidade").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("Qtde").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("ValUni").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("ValorFreteItem").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("ValorSeguroItem").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("DescontoItem").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("ValorOutrasItem").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("ValTot").ToString) & ","
                                SQL += aspas(TabItens.Rows(i).Item("CFOPItem").ToString) & ","
                                SQL += aspas(TabItens.Rows(i).Item("OrigemMercadoria").ToString.Trim) & ","
                                SQL += aspas(TabItens.Rows(i).Item("Tributacao").ToString.Trim) & ","
                                SQL += aspas(TabItens.Rows(i).Item("BaseCalculoICMS").ToString.Trim) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("ValorBaseICMS").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("ICMS").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("ReducaoBaseICMS").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("ValorICMS").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("AliqCredICMSSimplesNac").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("ValorCredICMSSimplesNac").ToString) & ","
                                SQL += aspas(TabItens.Rows(i).Item("TributacaoPIS").ToString.Trim) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("PIS").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("ValorPIS").ToString) & ","
                                SQL += aspas(TabItens.Rows(i).Item("TributacaoCOFINS").ToString.Trim) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("COFINS").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("ValorCOFINS").ToString) & ","
                                ' CodigoServicoISS goes through SQLDecimal like the amount columns
                                ' around it.
                                SQL += SQLDecimal(TabItens.Rows(i).Item("CodigoServicoISS").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("ISS").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("ValorISS").ToString) & ","
                                SQL += aspas(TabItens.Rows(i).Item("infAdProd").ToString) & ","
                                SQL += aspas(TabItens.Rows(i).Item("IndTot").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("vTotTrib").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("vBCFCPST").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("pFCPST").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("vFCPST").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("vBCFCP").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("pFCP").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("vFCP").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("vBCSTRet").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("pST").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("vICMSSubstituto").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("vICMSSTRet").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("vBCFCPSTRet").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("pFCPSTRet").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("vFCPSTRet").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("vICMSDeson").ToString) & ","

                                ' An empty MotDesICMS, vBCPis or vBCCofins becomes a literal 0. A
                                ' non-empty MotDesICMS goes through Val, so "9" becomes 9 and
                                ' non-numeric text becomes 0.
                                If TabItens.Rows(i).Item("MotDesICMS").ToString.Length = 0 Then
                                    SQL += "0,"
                                Else
                                    SQL += Microsoft.VisualBasic.Val(TabItens.Rows(i).Item("MotDesICMS").ToString) & ","
                                End If

                                If TabItens.Rows(i).Item("vBCPis").ToString.Length = 0 Then
                                    SQL += "0,"
                                Else
                                    SQL += SQLDecimal(TabItens.Rows(i).Item("vBCPis").ToString) & ","
                                End If

                                If TabItens.Rows(i).Item("vBCCofins").ToString.Length = 0 Then
                                    SQL += "0,"
                                Else
                                    SQL += SQLDecimal(TabItens.Rows(i).Item("vBCCofins").ToString) & ","
                                End If

                                SQL += SQLDecimal(TabItens.Rows(i).Item("pRedBCEfet").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("vBCEfet").ToString) & ","
                                SQL += SQLDecimal(TabItens.Rows(i).Item("pICMSEfet").ToString) & ","
                                ' The last value has no trailing comma, so the value list closes
                                ' together with the column list.
                                SQL += SQLDecimal(TabItens.Rows(i).Item("vICMSEfet").ToString)

                                SQL += ")"

                                ComandoDB.CommandText = SQL
                                ComandoDB.ExecuteNonQuery()

                            Next

                        End If

AberturaTicket:
                        ' AbreuTicket is reset on every pass, including when control jumps in from
                        ' the ticket lookup above.
                        AbreuTicket = False
                        ' A ticket is opened only under all of these conditions: the document is
                        ' outgoing, its emitter is CaixaEntrada, TSPED is "S" and
                        ' AmbienteSubmetido is "1". The row must also be new, be moving to status
                        ' 7, or have had no ticket found by the lookup above.
                        If (Operacao = "I" Or (Operacao = "A" And Status = "7") Or ForcarAberturaTicket) And NFE.TipoSaida And NFE.CNPJCPFEmitente = CaixaEntrada And TSPED = "S" And NFE.AmbienteSubmetido.Trim = "1" Then

                            If Not ArquivoLogOperacao.Trim.Length = 0 Then
                                GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "Iniciando o Processamento para Abertura do Ticket - Chave: " & NFE.ChaveAcessoNFE & " - ACAO: " & Operacao & " - Status do SAT: " & Status, ArquivoLogOperacao)
                            End If

                            SQL = "EXEC PrTORROREXTurboSpedTicket "
                            SQL += " @Funcao = 'A',"
                            SQL += " @TipoArquivo = " & aspas("NFC") & ","
                            ' COD_MOD is the two characters starting at position 21 of the access
                            ' key, which is the model field in the 44-digit key layout.
                            SQL += " @COD_MOD = " & aspas(Mid(NFE.ChaveAcessoNFE, 21, 2)) & ","
                            SQL += " @IND_OPER = " & aspas("1") & ","
                            SQL += " @Centralizador = " & aspas(Centralizador) & ","
                            SQL += " @CaixaEntrada = " & aspas(CaixaEntrada) & ","
                            ' DataEmissao must be parseable by CDate; it is sent as yyyy/MM/dd
                            ' text. NroFabricacao and SeqRecepcao go as NULL for NFC documents.
                            SQL += " @DataMovimento = " & aspas(Format(CDate(NFE.DataEmissao), "yyyy/MM/dd")) & ","
                            SQL += " @NroFabricacao = NULL,"
                            SQL += " @SeqRecepcao = NULL,"
                            SQL += " @CNPJCPFEmitente = " & aspas(NFE.CNPJCPFEmitente) & ","
                            SQL += " @Serie = " & aspas(NFE.Serie.Trim) & ","
                            SQL += " @Numero = " & aspas(NFE.NumeroNFE) & ","
                            SQL += " @ChaveAcessoDOC = " & aspas(NFE.ChaveAcessoNFE)

                            ComandoMYGASGER.CommandText = SQL
                            ' The procedure runs in the MYGASGER transaction, so the ticket
                            ' disappears if a later step fails and rolls back.
                            ComandoMYGASGER.ExecuteNonQuery()
                            AbreuTicket = True

                            If Not ArquivoLogOperacao.Trim.Length = 0 Then
                                GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "Abertura do Ticket Efetuada com Sucesso.", ArquivoLogOperacao)
                            End If

                        End If

                        ' The ticket is read back within the same transaction to confirm it was
                        ' created. A missing or zero ticket throws, which rolls back all three
                        ' transactions.
                        If AbreuTicket Then

                            Ticket = ""

                            SQL = "select Ticket from TORROREXTurboSpedTicket with (nolock)"
                            SQL += " where CaixaEntrada = " & aspas(CaixaEntrada)
                            SQL += " and ChaveAcessoDOC = " & aspas(NFE.ChaveAcessoNFE)

                            ComandoMYGASGER.CommandText = SQL

                            leitorDB = ComandoMYGASGER.ExecuteReader
                            If leitorDB.Read Then
                                Ticket = leitorDB("Ticket").ToString.Trim
                            End If
                            leitorDB.Close()

                            If Microsoft.VisualBasic.Val(Ticket) <> 0 Then
                                If Not ArquivoLogOperacao.Trim.Length = 0 Then
                                    GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "Ticket Aberto com o Nro: " & Ticket, ArquivoLogOperacao)
                                End If
                            Else
                                Throw New System.Exception("Ticket Não Econtrado na Verificação após a Abertura do mesmo")
                            End If

                        End If

                    End If

                    ' SomenteBaseSemXML skips the XML repository entirely, and also suppresses the
                    ' success log lines after each commit.
                    If Not SomenteBaseSemXML Then

                        If Not ArquivoLogOperacao.Trim.Length = 0 Then
                            GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "XML do NFC Sera Armazenado na base ARCNFC", ArquivoLogOperacao)
                        End If

                        ' The whole XML text is embedded in the statement as one quoted literal.
                        SQL = "exec PrRFDNFC "
                        SQL += " @CaixaEntrada	  = " & aspas(CaixaEntrada) & ","
                        SQL += " @ChaveAcessoNFE  = " & aspas(NFE.ChaveAcessoNFE) & ","
                        SQL += " @DataEmissao	  = " & SQLDate(NFE.DataEmissao, "S", "date") & ","
                        SQL += " @ConteudoXML	  = " & aspas(ConteudoXML)

                        ComandoDBX.CommandText = SQL
                        ComandoDBX.ExecuteNonQuery()

                        ' After PrRFDNFC, the NFC table is queried for the key inside the same DBX
                        ' transaction. No row means the XML was not stored, and the attempt fails.
                        SQL = "select ChaveAcessoNFE, CaixaEntrada from NFC with (nolock)"
                        SQL += " where CaixaEntrada = " & aspas(CaixaEntrada)
                        SQL += " and ChaveAcessoNFE = " & aspas(NFE.ChaveAcessoNFE)

                        ComandoDBX.CommandText = SQL

                        leitorDB = ComandoDBX.ExecuteReader
                        If Not leitorDB.Read Then
                            ' The reader is still open when this throws; the catch closes it
                            ' before rolling back.
                            Throw New System.Exception("Erro ao Certificar XML na Base ARCNFC")
                        End If
                        leitorDB.Close()

                        If Not ArquivoLogOperacao.Trim.Length = 0 Then
                            GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "XML da NFC Guardado e Certificado com Sucesso!", ArquivoLogOperacao)
                        End If

                        If GuardarXmlRepositorioSomente Then
                            GoTo Commitar
                        End If

                    End If

                End If

Commitar:
                ' Commits run in a fixed order: centralizer, then MYGASGER, then DBX. Because they
                ' are separate, a throw from a later commit leaves the earlier ones committed, and
                ' the catch rolls back only the transactions not yet finished.
                TransacaoDB.Commit()
                If Not ArquivoLogOperacao.Trim.Length = 0 And Not SomenteBaseSemXML Then
                    GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "Commit na conexao DB (Centralizador) com Sucesso!", ArquivoLogOperacao)
                End If

                TransacaoMYGASGER.Commit()
                If Not ArquivoLogOperacao.Trim.Length = 0 And Not SomenteBaseSemXML Then
                    GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "Commit na conexao conexao DB2 (Abertura de Ticket) com Sucesso!", ArquivoLogOperacao)
                End If

                TransacaoDBX.Commit()
                If Not ArquivoLogOperacao.Trim.Length = 0 And Not SomenteBaseSemXML Then
                    GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "Commit na conexao DBX (Guarda do XML) com Sucesso!", ArquivoLogOperacao)
                End If

                If Not ArquivoLogOperacao.Trim.Length = 0 And Not SomenteBaseSemXML Then
                    GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "Commit Total da Transacao da NFC Efetuado com Sucesso!", ArquivoLogOperacao)
                End If

                If ConexaoDB.State = ConnectionState.Open Then
                    ConexaoDB.Close()
                End If

                If ConexaoMYGASGER.State = ConnectionState.Open Then
                    ConexaoMYGASGER.Close()
                End If

                If ConexaoDBX.State = ConnectionState.Open Then
                    ConexaoDBX.Close()
                End If

                ' The commands are released only after their connections are closed. Exit Do
                ' follows, so no later iteration uses them.
                ComandoDB = Nothing
                ComandoMYGASGER = Nothing
                ComandoDBX = Nothing

                If Not ArquivoLogOperacao.Trim.Length = 0 And Not SomenteBaseSemXML Then
                    GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "Transmissão NFC Concluída", ArquivoLogOperacao)
                End If

                ' Success clears ProblemaCelera, which a transient failure in an earlier iteration
                ' may have set to True.
                ProblemaCelera = False
                Exit Do

            Catch ex As Exception

                MensagemExcecao = ex.Message
                ' The log line and any rethrown exception carry the last SQL text built, which is
                ' the statement that was running or about to run.
                Linha = "Mensagem do Processamento: " & MensagemExcecao & " -> SQL: " & SQL

                If Not ArquivoLogOperacao.Trim.Length = 0 Then
                    GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, Linha, ArquivoLogOperacao)
                End If

                ' leitorDB is Nothing if no reader was created in any attempt. An open reader is
                ' closed first so the rollbacks below can run on its connection.
                If leitorDB IsNot Nothing AndAlso Not leitorDB.IsClosed Then
                    leitorDB.Close()
                End If

                ' A transaction's Connection becomes Nothing once it has been committed or rolled
                ' back, so this check skips any transaction that finished before the failure.
                If ConexaoDB.State = ConnectionState.Open AndAlso TransacaoDB.Connection IsNot Nothing Then
                    TransacaoDB.Rollback()
                End If

                If ConexaoDBX.State = ConnectionState.Open AndAlso TransacaoDBX.Connection IsNot Nothing Then
                    TransacaoDBX.Rollback()
                End If

                If ConexaoMYGASGER.State = ConnectionState.Open AndAlso TransacaoMYGASGER.Connection IsNot Nothing Then
                    TransacaoMYGASGER.Rollback()
                End If

                ' Only the centralizer connection is closed here. The other two stay open until
                ' the top of the next pass or the close just before the throw.
                If ConexaoDB.State = ConnectionState.Open Then
                    ConexaoDB.Close()
                End If

                ' A primary-key violation on an outgoing document is retried once, after NumeroNFE
                ' is copied into NFE.Numero; since NFE is ByRef, the caller sees this change too.
                ' A second violation falls through to the checks below.
                If MensagemExcecao.ToUpper.IndexOf("PRIMARY KEY") >= 0 Then
                    If NFE.TipoSaida And Not RepetiuChavePrimaria Then
                        RepetiuChavePrimaria = True
                        If Not ArquivoLogOperacao.Trim.Length = 0 Then
                            GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "Nota de Saída Não Gerada Pelo TORROREXMonitor. Assumindo o Numero = NumeroNFE.", ArquivoLogOperacao)
                        End If
                        NFE.Numero = NFE.NumeroNFE
                        GoTo FazNada
                    End If
                End If

                ' Messages containing EXCEDIDO, TEMPO, TIMEOUT, DEADLOCK or BROKEN (checked
                ' uppercased), or DBNETLIB or SQLOLEDB (checked as written), count as transient.
                ' For example, "Timeout expired" matches through TIMEOUT.
                If InStr(MensagemExcecao.ToUpper, "EXCEDIDO") <> 0 Or
                   InStr(MensagemExcecao.ToUpper, "TEMPO") <> 0 Or
                   InStr(MensagemExcecao.ToUpper, "TIMEOUT") <> 0 Or
                   InStr(MensagemExcecao.ToUpper, "DEADLOCK") <> 0 Or
                   InStr(MensagemExcecao.ToUpper, "BROKEN") <> 0 Or
                   InStr(MensagemExcecao, "DBNETLIB") <> 0 Or
                   InStr(MensagemExcecao, "SQLOLEDB") <> 0 Then

                    ' ProblemaCelera stays True even when no retry remains, so the caller learns
                    ' that the final failure looked transient.
                    ProblemaCelera = True
                    ' GravarLogOperacao doubles as the retry-once flag: the first transient error
                    ' clears it and loops, and a second one goes on to throw.
                    If GravarLogOperacao Then
                        GravarLogOperacao = False
                        If Not ArquivoLogOperacao.Trim.Length = 0 Then
                            GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "Mensagem do Processamento: Tentar Inserir no Banco de Dados Mais uma Vez.", ArquivoLogOperacao)
                        End If
                        GoTo FazNada
                    End If

                Else
                    ' Any other error sets ProblemaCelera to False and is thrown without a retry.
                    ProblemaCelera = False
                End If

                If ConexaoMYGASGER.State = ConnectionState.Open Then
                    ConexaoMYGASGER.Close()
                End If

                If ConexaoDBX.State = ConnectionState.Open Then
                    ConexaoDBX.Close()
                End If

                ' The thrown exception carries the logged text, message plus SQL, rather than the
                ' original exception.
                Throw New System.Exception(Linha)

            End Try

' Landing here loops back to the top of the Do, where open connections are closed and everything
' is rebuilt.
FazNada:
        Loop

    End Sub


End Class

Imports System.Net
Imports System.Data.OleDb
Partial Public Class TORROREXMonitorFuncoes

    ''' <summary>
    ''' Writes one parsed NF-e across three databases: the header in NFE and the items in TabItens.
    ''' The centralizer connection holds the note, its items, the RFDNFE reception row and the
    ''' related updates. The MYGASGER connection gets product-catalog calls and the ticket, and the
    ''' ArcXML connection stores the raw XML. Each connection has its own transaction, and all three
    ''' are committed together at the label near the end. NFE is ByRef, so changes made here to its
    ''' key, response code and Numero reach the caller. ProblemaCelera tells the caller whether the
    ''' last failure looked transient.
    ''' </summary>
    Public Sub EnviaSQLNFeXML(ByVal Crawler As Boolean, ByVal ConnectionStringDBCentralizador As String, ByVal ConnectionStringMYGASGER As String, ByVal ConnectionStringArcXML As String, ByVal ArquivoLogOperacao As String, ByVal NomeArquivo As String, ByVal CaixaEntrada As String, ByRef NFE As NFELida.NFEEstrutura, ByRef TabItens As DataTable, ByVal ConteudoXML As String, _
                              ByVal ProtocoloXMLCancel As String, ByRef ProblemaCelera As Boolean, ByVal ExecucaoAdHoc As String, ByVal Centralizador As String, ByVal TSPED As String, ByVal SomenteBaseSemXML As Boolean, ByVal GuardarXmlRepositorioSomente As Boolean)

        ' cmd runs on the centralizer connection (ConnectionStringDBCentralizador) and carries
        ' tran. It is used for TORROREXNota1, its items, RFDNFE, Participante,
        ' TORROREXCaixaEntrada, RFDNFEConsultaDest and the participant-registration procedure.
        Dim cmd As OleDbCommand
        ' CmdAuxiliar runs on the MYGASGER connection under tranTICKET. It calls
        ' PrTORROREXProdutoEmitente for catalog rows and PrTORROREXTurboSpedTicket, then reads the
        ' opened ticket back.
        Dim CmdAuxiliar As OleDbCommand
        ' Despite its name, this command runs on the ArcXML connection under tranATprod. It is
        ' used only to call PrRFDNFE with the XML and to confirm the NFEXML row afterwards.
        Dim CmdAtualizaCadastroProdEmit As OleDbCommand
        Dim Separador() As String
        Dim ConnectionDB As OleDbConnection
        Dim ConnectionDBAuxiliar As OleDbConnection
        Dim ConnectionDBAtualizaCadastroProdEmit As OleDbConnection
        ' Machine name written to RFDNFE.Microcomputador, taken from the first label of the host
        ' name.
        Dim MicroInfo As String
        Dim ipEntry As IPHostEntry
        ' Three separate transactions, one per connection, with no coordination between them. They
        ' are committed one after another at the end and rolled back one by one in the main catch.
        Dim tran As OleDbTransaction
        Dim tranTICKET As OleDbTransaction
        Dim tranATprod As OleDbTransaction
        ' A single reader variable reused for every query; each reader is closed before the next
        ' command runs on the same connection.
        Dim rdrConsulta As OleDbDataReader
        ' Str1 always holds the last SQL text that was built. The main catch appends it to the
        ' logged and thrown message, so the failing statement can be identified.
        Dim Str1 As String
        ' Allows exactly one extra attempt for errors that look like timeouts, deadlocks or broken
        ' connections. It becomes False just before that retry.
        Dim FlagPrimeiraVez As Boolean
        ' "I" when no TORROREXNota1 row matches Numero, Serie, CaixaEntrada and CNPJCPFEmitente,
        ' "A" when one does. It chooses between insert and update and also controls product
        ' cataloguing and ticket opening.
        Dim TipoOperacao As String
        ' Same insert/update choice for RFDNFE, decided separately by whether any reception row
        ' exists for the access key and CaixaEntrada.
        Dim TipoOperacaoRFDNFE As String
        Dim Ativ39icmsEmitente As String
        Dim BloqueiaProdutorRural As String
        Dim MensagemTicketTSPEDAberturaTicket As String
        Dim Ambiente As String
        Dim TicketAberto As Boolean
        Dim FlagListaBranca As String
        ' Declared as a string but holds a number: 1 for a new RFDNFE row, otherwise the highest
        ' existing SeqRecepcao for the key.
        Dim SeqRecepcao As String
        ' Status stored in RFDNFE for the existing note. Only the value "W" lets an existing
        ' model-55 entry note be rewritten outside ad-hoc runs.
        Dim StatusNFESalva As String
        Dim StatusTicketTSPEDFilaNFEntrada As String
        Dim TicketsProcessados As Boolean
        Dim StatusTicketTSPEDAberturaTicket As String
        ' Text form of the highest SeqRecepcao found; "0" when the key has no RFDNFE row yet.
        Dim UltimoSequencial As String
        Dim J As Integer
        ' Holds the CFOP list that marks an item's catalog origin as "I" instead of "C".
        Dim EANROUT As String()
        Dim CadastroNovoProduto As String
        Dim X As Integer
        Dim FuncaoExecutadaTSPEDFilaNFEntrada As String
        Dim TipoOperacaoAberturaTicket As String
        ' Helper object used only to read the ticket queue statuses before the ticket procedure is
        ' called.
        Dim TSPedB As TSPED
        Dim ImportarNotasBarradasProxDiaUtil As String
        Dim ex As Exception
        Dim ExceptionMsg As String
        Dim UltimoTicket As String
        Dim SttqrOri As String
        ' These four values hold the identity of a producer note referenced by a self-issued
        ' entry; they are filled only on that path.
        Dim CNPJCPFEmitenteOri As String
        Dim NumeroSefazOri As String
        Dim SerieSefazOri As String
        Dim Ocorrencia As String
        Dim Msg_File_Log As String

        ' A blank access key means the note came without its own key, so the counter-proof key is
        ' used everywhere below: lookups, RFDNFE, tickets and XML storage. NFE is ByRef, so the
        ' caller's structure keeps this key and the "100" code.
        If NFE.ChaveAcessoNFE.Trim.Length = 0 Then
            NFE.ChaveAcessoNFE = NFE.ChaveAcessoNFEContraProva
            NFE.CodigoResposta = "100" 'Sem chave de acesso a nota veio de emitente nao integrado; assume status autorizada para permitir a atualizacao do status de cancelamento.
            ' Crawler is ByVal, so this setting affects only this call. It turns the RFDNFE status
            ' "4" for codes 100/150 into "W" further down.
            Crawler = True  'nota vira do método sem xml
        End If


        MicroInfo = "<indefinido>"

        ' The host lookup runs outside both Try blocks. A DNS failure therefore goes straight to
        ' the caller, without logging, retry or any change to ProblemaCelera.
        ipEntry = Dns.GetHostEntry(Dns.GetHostName)
        MicroInfo = ipEntry.HostName
        ' Only the first dot-separated label is kept, then upper-cased and cut to 30 characters.
        ' For example, "pc-fiscal02.dominio.local" becomes "PC-FISCAL02".
        Separador = Split(MicroInfo, ".")
        If Not Separador(0) Is Nothing Then
            'Usa somente o nome do host, limitado a 30 caracteres
            MicroInfo = Left(UCase(Trim(Separador(0))), 30)
        End If

        'Instancia novos objetos
        ConnectionDB = New System.Data.OleDb.OleDbConnection
        ' The three connection/command pairs are created once and reused on every pass of the
        ' retry loop. Only their connection strings and transactions are set again on each pass.
        cmd = New System.Data.OleDb.OleDbCommand
        Str1 = ""

        ConnectionDBAuxiliar = New System.Data.OleDb.OleDbConnection
        CmdAuxiliar = New System.Data.OleDb.OleDbCommand

        ConnectionDBAtualizaCadastroProdEmit = New System.Data.OleDb.OleDbConnection
        CmdAtualizaCadastroProdEmit = New System.Data.OleDb.OleDbCommand


        ' Reset only here, before the loop, so the single transient retry is shared by the whole
        ' call. It does not count the primary-key renumbering retry.
        FlagPrimeiraVez = True
        ' The loop ends in three ways: Exit While after all commits, Continue While for
        ' primary-key renumbering or the first transient error, and Throw for everything else.
        While (True)

            ' A retry can arrive with the MYGASGER and ArcXML connections still open, because the
            ' catch closes only the centralizer before Continue While. So all three are closed
            ' here first, since ConnectionString cannot be changed on an open OleDbConnection.
            If ConnectionDB.State = ConnectionState.Open Then
                ConnectionDB.Close()
            End If

            If ConnectionDBAuxiliar.State = ConnectionState.Open Then
                ConnectionDBAuxiliar.Close()
            End If

            If ConnectionDBAtualizaCadastroProdEmit.State = ConnectionState.Open Then
                ConnectionDBAtualizaCadastroProdEmit.Close()
            End If

            ' MYGASGER receives product catalog calls and tickets, the centralizer receives the
            ' note data, and ArcXML receives the XML. The three pairs must not be swapped, since
            ' each query below names tables of its own database.
            ConnectionDBAuxiliar.ConnectionString = ConnectionStringMYGASGER
            CmdAuxiliar.Connection = ConnectionDBAuxiliar

            ConnectionDB.ConnectionString = ConnectionStringDBCentralizador
            cmd.Connection = ConnectionDB

            ConnectionDBAtualizaCadastroProdEmit.ConnectionString = ConnectionStringArcXML
            CmdAtualizaCadastroProdEmit.Connection = ConnectionDBAtualizaCadastroProdEmit

            ' Opening and BeginTransaction sit in their own Try. As a result, the main Try below
            ' runs only after all three transactions exist, which the rollback code in the main
            ' catch depends on.
            Try
                If ConnectionDB.State = ConnectionState.Closed Then
                    ConnectionDB.Open()
                    ' Each command waits up to 60 seconds. A longer statement fails with a timeout
                    ' message, and the main catch treats that message as transient.
                    cmd.CommandTimeout = 60
                End If

                If ConnectionDBAuxiliar.State = ConnectionState.Closed Then
                    ConnectionDBAuxiliar.Open()
                    CmdAuxiliar.CommandTimeout = 60
                End If

                If ConnectionDBAtualizaCadastroProdEmit.State = ConnectionState.Closed Then
                    ConnectionDBAtualizaCadastroProdEmit.Open()
                    CmdAtualizaCadastroProdEmit.CommandTimeout = 60
                End If


                ' OleDb requires a command's Transaction to match its connection's pending
                ' transaction. So each command is bound right after its BeginTransaction; running
                ' a command without it on a connection with an open transaction throws.
                tran = ConnectionDB.BeginTransaction()
                cmd.Transaction = tran

                tranATprod = ConnectionDBAtualizaCadastroProdEmit.BeginTransaction()
                CmdAtualizaCadastroProdEmit.Transaction = tranATprod

                tranTICKET = ConnectionDBAuxiliar.BeginTransaction()
                CmdAuxiliar.Transaction = tranTICKET
            Catch
                If ConnectionDB.State = ConnectionState.Open Then
                    ConnectionDB.Close()
                End If
                If ConnectionDBAuxiliar.State = ConnectionState.Open Then
                    ConnectionDBAuxiliar.Close()
                End If
                If ConnectionDBAtualizaCadastroProdEmit.State = ConnectionState.Open Then
                    ConnectionDBAtualizaCadastroProdEmit.Close()
                End If
                Throw
            End Try


            Try
                ' In this mode the local base is not touched: no note, items, RFDNFE row or ticket
                ' is written. Control moves on to the XML storage block below, unless
                ' SomenteBaseSemXML is also True, and then to the commits.
                If GuardarXmlRepositorioSomente Then
                    If Not ArquivoLogOperacao.Trim.Length = 0 Then
                        GravaLogOperacao(NomeArquivo, CaixaEntrada, "Indicado para Guardar o XML somente no Repositório ARC. Pula todas as etapas na Base Local.", ArquivoLogOperacao)
                    End If
                Else
                    ' Assumed to be a new note until the lookup below finds a stored one.
                    TipoOperacao = "I"
                    StatusNFESalva = ""

                    ' Reads any existing header for the same Numero, Serie, CaixaEntrada and
                    ' emitter, plus the RFDNFE Status for its access key. NOLOCK reads may see
                    ' uncommitted data from other sessions.
                    Str1 = "select MotivoCancelamento = isnull(n.MotivoCancelamento,''),"
                    Str1 &= " StatusNFE = (select e.Status from RFDNFE e WITH (nolock) "
                    Str1 &= " where e.CaixaEntrada = n.CaixaEntrada"
                    Str1 &= " and e.ChaveAcessoNFE = n.ChaveAcessoNFE ),"
                    Str1 &= " n.ChaveAcessoNFE"
                    Str1 &= " from TORROREXNota1 n WITH (nolock)"
                    ' Val turns Numero into a number, so "000123" matches a stored 123.
                    Str1 &= " where n.Numero  = " & Val(NFE.Numero)
                    Str1 &= " and n.Serie = " & aspas(NFE.Serie)
                    Str1 &= " and n.CaixaEntrada = " & aspas(CaixaEntrada)
                    Str1 &= " and n.CNPJCPFEmitente = " & aspas(NFE.CNPJCPFEmitente)

                    cmd.CommandText = Str1
                    rdrConsulta = cmd.ExecuteReader()
                    ' Only the first matching row is read. A match switches the flow to update and
                    ' records the stored RFDNFE status for the overwrite guard below.
                    If rdrConsulta.Read Then
                        TipoOperacao = "A"
                        StatusNFESalva = rdrConsulta("StatusNFE").ToString.Trim
                        ' The jump goes straight to the commits, so nothing is written in any
                        ' database, including the XML archive. Both checks are always evaluated
                        ' because And does not short-circuit.
                        If (rdrConsulta("MotivoCancelamento").ToString.Trim.Length <> 0) And NFE.ComandoNFP = "I" Then
                            'Registro esta cancelado no arquivo principal não pode ser reprocessado
                            rdrConsulta.Close()
                            GoTo pulodesviogravacao2
                        ElseIf Not rdrConsulta("ChaveAcessoNFE").ToString.Trim = NFE.ChaveAcessoNFE.Trim Then
                            'Caso de numero de nfe que envolve Emissão em Contingencia que produz chaves diferentes 
                            If Not ArquivoLogOperacao.Trim.Length = 0 Then
                                GravaLogOperacao(NomeArquivo, CaixaEntrada, _
                                                 "Numero NFe do XML ja Se encontra na Base de Dados com a Chave " & rdrConsulta("ChaveAcessoNFE").ToString.Trim & " e é Difergente da Chave do XML: " & NFE.ChaveAcessoNFE & ". Possivelmente Envolve Emissão em Contingencia que produz chaves diferentes. XML não será salvo no GDFE!", ArquivoLogOperacao)
                            End If
                            ' The reader must be closed before jumping, because the connection is
                            ' next used by the commit and cannot serve it while a reader is open.
                            rdrConsulta.Close()
                            GoTo pulodesviogravacao2
                        End If
                    End If
                    ' Closed on the normal path for the same reason, before cmd is reused for the
                    ' insert or update.
                    rdrConsulta.Close()

                    ' A cancellation that carries neither the entry nor the exit flag only
                    ' refreshes the cancellation-related fields. The statement starts empty here
                    ' and later receives only the ComandoNFP, MotivoCancelamento,
                    ' TudoCertoParaSPED, CnpjCpfAutXML, vICMSDeson, IM, status and
                    ' ProcessosReferenciados assignments plus the WHERE clause.
                    If TipoOperacao = "A" And NFE.ComandoNFP = "C" And NFE.TipoEntrada = False And NFE.TipoSaida = False Then
                        Str1 = "update TORROREXNota1 set "
                    Else
                        If NFE.ModeloDocumento = "55" Then
                            ' Overwrite guard for model 55. An existing note is rewritten only
                            ' when the command is a cancellation, its RFDNFE status is "W", it is
                            ' an exit note, or ExecucaoAdHoc is non-blank. For example, an
                            ' authorized entry note that arrives again with stored status "4" and
                            ' blank ExecucaoAdHoc is logged and skipped.
                            If TipoOperacao = "A" And Not NFE.ComandoNFP = "C" And Not (StatusNFESalva = "W") And Not NFE.TipoSaida And ExecucaoAdHoc.Trim.Length = 0 Then
                                If Not ArquivoLogOperacao.Trim.Length = 0 Then
                                    GravaLogOperacao(NomeArquivo, CaixaEntrada, "XML ja Se encontra na Base de Dados com o Status [" & StatusNFESalva.Trim & "]. Atualização não será sobreposta.", ArquivoLogOperacao)
                                End If
                                GravaLogOperacao(NomeArquivo, CaixaEntrada, "Interrompendo transmissão do XML", ArquivoLogOperacao)
                                ' Like the other early skips, this reaches the commits with
                                ' nothing written.
                                GoTo pulodesviogravacao2
                            End If
                        End If

                        ' The column list here and the value list below are built in parallel.
                        ' They must stay in the same order and count, so adding a column means
                        ' adding its value at the same position.
                        If TipoOperacao = "I" Then 'INSERT
                            Str1 = "insert into TORROREXNota1 ("
                            Str1 = Str1 & "CaixaEntrada,"
                            Str1 = Str1 & "CNPJCPFEmitente,"
                            Str1 = Str1 & "Serie,"
                            Str1 = Str1 & "Numero,"
                            Str1 = Str1 & "NumeroNFE,"
                            Str1 = Str1 & "DataEmissao,"
                            Str1 = Str1 & "DataEntradaSaida,"
                            Str1 = Str1 & "TipoEntrada,"
                            Str1 = Str1 & "TipoSaida,"
                            Str1 = Str1 & "NaturezaOperacao,"
                            Str1 = Str1 & "CFOP,"
                            Str1 = Str1 & "IESubst,"
                            Str1 = Str1 & "ModeloDocumento,"
                            Str1 = Str1 & "ComandoNFP,"
                            Str1 = Str1 & "MotivoCancelamento,"
                            Str1 = Str1 & "CnpjCpf,"
                            Str1 = Str1 & "RazaoSocial,"
                            Str1 = Str1 & "Endereco,"
                            Str1 = Str1 & "Nro,"
                            Str1 = Str1 & "Bairro,"
                            Str1 = Str1 & "Cidade,"
                            Str1 = Str1 & "UF,"
                            Str1 = Str1 & "CEP,"
                            Str1 = Str1 & "IE,"
                            Str1 = Str1 & "BaseICMS,"
                            Str1 = Str1 & "ValorICMS,"
                            Str1 = Str1 & "BaseICMSSubs,"
                            Str1 = Str1 & "ValorICMSSubs,"
                            Str1 = Str1 & "TotalProduto,"
                            Str1 = Str1 & "TotalValorBaseII,"
                            Str1 = Str1 & "TotalValorDespAdu,"
                            Str1 = Str1 & "TotalValorII,"
                            Str1 = Str1 & "TotalValorIOFII,"
                            Str1 = Str1 & "ValorFrete,"
                            Str1 = Str1 & "ValorSeguro,"
                            Str1 = Str1 & "ValorOutras,"
                            Str1 = Str1 & "Desconto,"
                            Str1 = Str1 & "TotalIPI,"
                            Str1 = Str1 & "ValorTotal,"
                            Str1 = Str1 & "TotalServicos,"
                            Str1 = Str1 & "ISS,"
                            Str1 = Str1 & "ValorISS,"
                            Str1 = Str1 & "EmitenteTransp,"
                            Str1 = Str1 & "DestinatarioTransp,"
                            Str1 = Str1 & "TerceirosTransp,"
                            Str1 = Str1 & "SemFreteTransp,"
                            Str1 = Str1 & "CondicaoPagto,"
                            Str1 = Str1 & "Transportador,"
                            Str1 = Str1 & "EnderecoTransp,"
                            Str1 = Str1 & "UFTransp,"
                            Str1 = Str1 & "PlacaTransp,"
                            Str1 = Str1 & "UFPlaca,"
                            Str1 = Str1 & "ANTTPlaca,"
                            Str1 = Str1 & "CGCTransp,"
                            Str1 = Str1 & "IETransp,"
                            Str1 = Str1 & "CidadeTransp,"
                            Str1 = Str1 & "QtdeVolume,"
                            Str1 = Str1 & "NumeroVolume,"
                            Str1 = Str1 & "EspecieVolume,"
                            Str1 = Str1 & "PesoLiquido,"
                            Str1 = Str1 & "PesoBruto,"
                            Str1 = Str1 & "MarcaVolume,"
                            Str1 = Str1 & "ObsFisco,"
                            Str1 = Str1 & "CodObsFisco,"
                            Str1 = Str1 & "ObsContribuinte,"
                            Str1 = Str1 & "ChaveAcessoNFE,"
                            Str1 = Str1 & "CodigoCidade,"
                            Str1 = Str1 & "Complemento,"
                            Str1 = Str1 & "Telefone,"
                            Str1 = Str1 & "Faturas,"
                            Str1 = Str1 & "NFeReferenciadas,"
                            Str1 = Str1 & "ECFCupons,"
                            Str1 = Str1 & "FoiDevolConsumidor,"
                            Str1 = Str1 & "IndicadorPagto,"
                            Str1 = Str1 & "FinalidadeNFE,"
                            Str1 = Str1 & "CodigoPais,"
                            Str1 = Str1 & "Pais,"
                            Str1 = Str1 & "Suframa,"
                            Str1 = Str1 & "RetiradaCNPJ,"
                            Str1 = Str1 & "RetiradaEndereco,"
                            Str1 = Str1 & "RetiradaNro,"
                            Str1 = Str1 & "RetiradaComplemento,"
                            Str1 = Str1 & "RetiradaBairro,"
                            Str1 = Str1 & "RetiradaCodigoCidade,"
                            Str1 = Str1 & "RetiradaCidade,"
                            Str1 = Str1 & "RetiradaUF,"
                            Str1 = Str1 & "EntregaCNPJ,"
                            Str1 = Str1 & "EntregaEndereco,"
                            Str1 = Str1 & "EntregaNro,"
                            Str1 = Str1 & "EntregaComplemento,"
                            Str1 = Str1 & "EntregaBairro,"
                            Str1 = Str1 & "EntregaCodigoCidade,"
                            Str1 = Str1 & "EntregaCidade,"
                            Str1 = Str1 & "EntregaUF,"
                            Str1 = Str1 & "indPres,"
                            Str1 = Str1 & "indFinal,"
                            Str1 = Str1 & "BaseIRRF,"
                            Str1 = Str1 & "ValorRetidoIRRF,"
                            Str1 = Str1 & "ValorRetidoPIS,"
                            Str1 = Str1 & "ValorRetidoCOFINS,"
                            Str1 = Str1 & "ValorRetidoCSLL,"
                            Str1 = Str1 & "BaseRetidoPrev,"
                            Str1 = Str1 & "ValorRetidoPrev,"
                            Str1 = Str1 & "TotalPIS,"
                            Str1 = Str1 & "TotalCOFINS,"
                            Str1 = Str1 & "TotalPISServicos,"
                            Str1 = Str1 & "TotalCOFINSServicos,"
                            Str1 = Str1 & "vTotTrib,"
                            Str1 = Str1 & "ValidadoXML,"
                            Str1 = Str1 & "CnpjCpfAutXML,"
                            Str1 = Str1 & "vICMSDeson,"
                            Str1 = Str1 & "IM,"
                            Str1 = Str1 & "Status, "
                            Str1 = Str1 & "ProcessosReferenciados"
                            Str1 = Str1 & ") values ("

                            ' CaixaEntrada is stored as passed; the emitter and series are trimmed
                            ' first.
                            Str1 = Str1 & aspas(CaixaEntrada) & ","
                            Str1 = Str1 & aspas(NFE.CNPJCPFEmitente.Trim) & ","
                            Str1 = Str1 & aspas(NFE.Serie.Trim) & ","
                            ' Numero and NumeroNFE are stored as numbers, so leading zeros are
                            ' dropped.
                            Str1 = Str1 & Val(NFE.Numero.Trim) & ","
                            Str1 = Str1 & Val(NFE.NumeroNFE.Trim) & ","
                            Str1 = Str1 & SQLDate(NFE.DataEmissao, "S", "date") & ","
                            ' An empty entry/exit date is stored as NULL instead of being passed
                            ' to SQLDate.
                            If Len(Trim(NFE.DataEntradaSaida)) <> 0 Then
                                Str1 = Str1 & SQLDate(NFE.DataEntradaSaida, "S", "date") & ","
                            Else
                                Str1 = Str1 & "NULL,"
                            End If

                            ' The insert depends on either TipoEntrada or TipoSaida being True,
                            ' because these are the only values supplied for the TipoEntrada and
                            ' TipoSaida columns. The flag that is set gets "X" and the other gets
                            ' blank.
                            If NFE.TipoEntrada Then
                                Str1 = Str1 & aspas("X") & ","
                                Str1 = Str1 & aspas("") & ","
                            ElseIf NFE.TipoSaida Then
                                Str1 = Str1 & aspas("") & ","
                                Str1 = Str1 & aspas("X") & ","
                            End If

                            Str1 = Str1 & aspas(NFE.NaturezaOperacao) & ","
                            Str1 = Str1 & aspas(NFE.CFOP) & ","
                            Str1 = Str1 & aspas(NFE.IESubst) & ","
                            ' Model "55" or blank is stored as NULL; any other model is stored as
                            ' its trimmed text, so "65" is stored as '65'. IIf evaluates both
                            ' branches, so aspas runs in either case.
                            Str1 = Str1 & IIf(NFE.ModeloDocumento.Trim.Length = 0 Or NFE.ModeloDocumento.Trim = "55", "NULL", aspas(NFE.ModeloDocumento.Trim)) & ","
                            ' A non-blank cancellation reason forces ComandoNFP to "C" on insert,
                            ' whatever NFE.ComandoNFP holds. Without a reason, the reason column
                            ' is stored blank.
                            If NFE.MotivoCancelamento.Trim.Length <> 0 Then
                                Str1 = Str1 & aspas("C") & ","
                                Str1 = Str1 & aspas(NFE.MotivoCancelamento) & ","
                            Else
                                Str1 = Str1 & aspas(NFE.ComandoNFP) & ","
                                Str1 = Str1 & aspas("") & ","
                            End If

                            Str1 = Str1 & aspas(NFE.CnpjCpf) & ","
                            Str1 = Str1 & aspas(NFE.RazaoSocial) & ","
                            ' Mid keeps at most the first 50 characters of Endereco; Bairro and
                            ' Complemento are cut to 30. The other text fields are passed at full
                            ' length, and the update branch applies the same cuts.
                            Str1 = Str1 & aspas(Mid(NFE.Endereco, 1, 50)) & ","
                            Str1 = Str1 & aspas(NFE.Nro) & ","
                            Str1 = Str1 & aspas(Mid(NFE.Bairro, 1, 30)) & ","
                            Str1 = Str1 & aspas(NFE.Cidade) & ","
                            Str1 = Str1 & aspas(NFE.UF) & ","
                            Str1 = Str1 & aspas(NFE.CEP) & ","
                            Str1 = Str1 & aspas(NFE.IE) & ","
                            Str1 = Str1 & SQLDecimal(NFE.BaseICMS) & ","
                            Str1 = Str1 & SQLDecimal(NFE.ValorICMS) & ","
                            Str1 = Str1 & SQLDecimal(NFE.BaseICMSSubs) & ","
                            Str1 = Str1 & SQLDecimal(NFE.ValorICMSSubs) & ","
                            Str1 = Str1 & SQLDecimal(NFE.TotalProduto) & ","
                            ' TotalValorBaseII, TotalValorDespAdu and TotalValorIOFII are always
                            ' written as zero; only TotalValorII comes from the note. The update
                            ' branch writes the same zeros.
                            Str1 = Str1 & SQLDecimal("0") & ","
                            Str1 = Str1 & SQLDecimal("0") & ","
                            Str1 = Str1 & SQLDecimal(NFE.TotalValorII) & ","
                            Str1 = Str1 & SQLDecimal("0") & ","
                            Str1 = Str1 & SQLDecimal(NFE.ValorFrete) & ","
                            Str1 = Str1 & SQLDecimal(NFE.ValorSeguro) & ","
                            Str1 = Str1 & SQLDecimal(NFE.ValorOutras) & ","
                            Str1 = Str1 & SQLDecimal(NFE.Desconto) & ","
                            Str1 = Str1 & SQLDecimal(NFE.TotalIPI) & ","
                            Str1 = Str1 & SQLDecimal(NFE.ValorTotal) & ","
                            Str1 = Str1 & SQLDecimal(NFE.TotalServicos) & ","
                            Str1 = Str1 & SQLDecimal(NFE.ISS) & ","
                            Str1 = Str1 & SQLDecimal(NFE.ValorISS) & ","
                            Str1 = Str1 & aspas(NFE.EmitenteTransp) & ","
                            ' Only EmitenteTransp comes from the note. DestinatarioTransp,
                            ' TerceirosTransp and SemFreteTransp are always blank, both here and
                            ' in the update.
                            Str1 = Str1 & aspas("") & ","
                            Str1 = Str1 & aspas("") & ","
                            Str1 = Str1 & aspas("") & ","
                            Str1 = Str1 & aspas(NFE.CondicaoPagto) & ","
                            Str1 = Str1 & aspas(NFE.Transportador) & ","
                            Str1 = Str1 & aspas(NFE.EnderecoTransp) & ","
                            Str1 = Str1 & aspas(NFE.UFTransp) & ","
                            Str1 = Str1 & aspas(NFE.PlacaTransp) & ","
                            Str1 = Str1 & aspas(NFE.UFPlaca) & ","
                            Str1 = Str1 & aspas(NFE.ANTTPlaca) & ","
                            Str1 = Str1 & aspas(NFE.CGCTransp) & ","
                            Str1 = Str1 & aspas(NFE.IETransp) & ","
                            Str1 = Str1 & aspas(NFE.CidadeTransp) & ","
                            Str1 = Str1 & SQLDecimal(NFE.QtdeVolume) & ","
                            Str1 = Str1 & aspas(NFE.NumeroVolume) & ","
                            Str1 = Str1 & aspas(NFE.EspecieVolume) & ","
                            Str1 = Str1 & SQLDecimal(NFE.PesoLiquido) & ","
                            Str1 = Str1 & SQLDecimal(NFE.PesoBruto) & ","
                            Str1 = Str1 & aspas(NFE.MarcaVolume) & ","
                            ' Observation texts are trimmed; most other text fields are stored
                            ' untrimmed.
                            Str1 = Str1 & aspas(Trim(NFE.ObsFisco)) & ","
                            Str1 = Str1 & aspas(Trim(NFE.CodObsFisco)) & ","
                            Str1 = Str1 & aspas(Trim(NFE.ObsContribuinte)) & ","
                            ' The key stored here is the counter-proof key when the note arrived
                            ' without its own key.
                            Str1 = Str1 & aspas(NFE.ChaveAcessoNFE) & ","
                            Str1 = Str1 & aspas(NFE.CodigoCidade) & ","
                            Str1 = Str1 & aspas(Mid(NFE.Complemento, 1, 30)) & ","
                            Str1 = Str1 & aspas(NFE.Telefone) & ","
                            Str1 = Str1 & aspas(NFE.Faturas) & ","
                            Str1 = Str1 & aspas(NFE.NFEReferenciadas) & ","
                            Str1 = Str1 & aspas(NFE.ECFCupons) & ","
                            Str1 = Str1 & aspas(NFE.FoiDevolConsumidor) & ","
                            Str1 = Str1 & aspas(NFE.IndicadorPagto) & ","
                            Str1 = Str1 & aspas(NFE.FinalidadeNFE) & ","
                            Str1 = Str1 & aspas(NFE.CodigoPais) & ","
                            Str1 = Str1 & aspas(NFE.Pais) & ","
                            Str1 = Str1 & aspas(NFE.Suframa) & ","
                            Str1 = Str1 & aspas(NFE.RetiradaCNPJ) & ","
                            Str1 = Str1 & aspas(NFE.RetiradaEndereco) & ","
                            Str1 = Str1 & aspas(NFE.RetiradaNro) & ","
                            Str1 = Str1 & aspas(NFE.RetiradaComplemento) & ","
                            Str1 = Str1 & aspas(NFE.RetiradaBairro) & ","
                            Str1 = Str1 & aspas(NFE.RetiradaCodigoCidade) & ","
                            Str1 = Str1 & aspas(NFE.RetiradaCidade) & ","
                            Str1 = Str1 & aspas(NFE.RetiradaUF) & ","
                            Str1 = Str1 & aspas(NFE.EntregaCNPJ) & ","
                            Str1 = Str1 & aspas(NFE.EntregaEndereco) & ","
                            Str1 = Str1 & aspas(NFE.EntregaNro) & ","
                            Str1 = Str1 & aspas(NFE.EntregaComplemento) & ","
                            Str1 = Str1 & aspas(NFE.EntregaBairro) & ","
                            Str1 = Str1 & aspas(NFE.EntregaCodigoCidade) & ","
                            Str1 = Str1 & aspas(NFE.EntregaCidade) & ","
                            Str1 = Str1 & aspas(NFE.EntregaUF) & ","
                            Str1 = Str1 & aspas(NFE.indPres) & ","
                            Str1 = Str1 & aspas(NFE.indFinal) & ","
                            Str1 = Str1 & SQLDecimal(NFE.BaseIRRF) & ","
                            Str1 = Str1 & SQLDecimal(NFE.ValorRetidoIRRF) & ","
                            Str1 = Str1 & SQLDecimal(NFE.ValorRetidoPIS) & ","
                            Str1 = Str1 & SQLDecimal(NFE.ValorRetidoCOFINS) & ","
                            Str1 = Str1 & SQLDecimal(NFE.ValorRetidoCSLL) & ","
                            Str1 = Str1 & SQLDecimal(NFE.BaseRetidoPrev) & ","
                            Str1 = Str1 & SQLDecimal(NFE.ValorRetidoPrev) & ","
                            Str1 = Str1 & SQLDecimal(NFE.TotalPIS) & ","
                            Str1 = Str1 & SQLDecimal(NFE.TotalCOFINS) & ","
                            Str1 = Str1 & SQLDecimal(NFE.TotalPISServicos) & ","
                            Str1 = Str1 & SQLDecimal(NFE.TotalCOFINSServicos) & ","
                            Str1 = Str1 & SQLDecimal(NFE.vTotTrib) & ","
                            ' New rows start with ValidadoXML "S" and, four lines below, Status
                            ' "1". The update branch instead sets ValidadoXML to "N" and moves
                            ' status 2 or 4 to 3.
                            Str1 = Str1 & aspas("S") & ","
                            Str1 = Str1 & aspas(NFE.CnpjCpfAutXML) & ","
                            Str1 = Str1 & SQLDecimal(NFE.vICMSDeson) & ","
                            Str1 = Str1 & aspas(NFE.IM) & ","
                            Str1 = Str1 & aspas("1") & ","
                            Str1 = Str1 & aspas(NFE.ProcessosReferenciados) & ")"

                        ElseIf TipoOperacao = "A" Then 'Update - Entra se Aplicação For Sobre Registro Já Existente
                            ' The update leaves the four key columns (Numero, Serie, CaixaEntrada,
                            ' CNPJCPFEmitente) unchanged and uses them only in the WHERE clause
                            ' added after this block. This branch's text ends with a comma so that
                            ' those shared assignments can follow.
                            Str1 = "update TORROREXNota1 set "
                            Str1 = Str1 & "DataEmissao = " & SQLDate(NFE.DataEmissao, "S", "date") & ","

                            If Len(Trim(NFE.DataEntradaSaida)) <> 0 Then
                                Str1 = Str1 & "DataEntradaSaida = " & SQLDate(NFE.DataEntradaSaida, "S", "date") & ","
                            Else
                                Str1 = Str1 & "DataEntradaSaida = NULL,"
                            End If

                            ' As on insert, the flags are written only when one of them is True.
                            ' With neither set, the stored flags stay as they were.
                            If NFE.TipoEntrada Then
                                Str1 = Str1 & "TipoEntrada= " & aspas("X") & ","
                                Str1 = Str1 & "TipoSaida  = " & aspas("") & ","
                            ElseIf NFE.TipoSaida Then
                                Str1 = Str1 & "TipoEntrada= " & aspas("") & ","
                                Str1 = Str1 & "TipoSaida  = " & aspas("X") & ","
                            End If
                            Str1 = Str1 & "NaturezaOperacao = " & aspas(NFE.NaturezaOperacao) & ","
                            Str1 = Str1 & "CFOP           = " & aspas(NFE.CFOP) & ","
                            Str1 = Str1 & "IESubst        = " & aspas(NFE.IESubst) & ","
                            Str1 = Str1 & "ModeloDocumento = " & IIf(NFE.ModeloDocumento.Trim.Length = 0 Or NFE.ModeloDocumento.Trim = "55", "NULL", aspas(NFE.ModeloDocumento.Trim)) & ","

                            Str1 = Str1 & "CnpjCpf    = " & aspas(NFE.CnpjCpf) & ","
                            Str1 = Str1 & "RazaoSocial= " & aspas(NFE.RazaoSocial) & ","
                            Str1 = Str1 & "Endereco   = " & aspas(Mid(NFE.Endereco, 1, 50)) & ","
                            Str1 = Str1 & "Nro        = " & aspas(NFE.Nro) & ","
                            Str1 = Str1 & "Bairro     = " & aspas(Mid(NFE.Bairro, 1, 30)) & ","
                            Str1 = Str1 & "Cidade     = " & aspas(NFE.Cidade) & ","
                            Str1 = Str1 & "UF         = " & aspas(NFE.UF) & ","
                            Str1 = Str1 & "Cep        = " & aspas(NFE.CEP) & ","
                            Str1 = Str1 & "IE         = " & aspas(NFE.IE) & ","
                            Str1 = Str1 & "BaseICMS      = " & SQLDecimal(NFE.BaseICMS) & ","
                            Str1 = Str1 & "ValorICMS      = " & SQLDecimal(NFE.ValorICMS) & ","
                            Str1 = Str1 & "BaseICMSSubs   = " & SQLDecimal(NFE.BaseICMSSubs) & ","
                            Str1 = Str1 & "ValorICMSSubs  = " & SQLDecimal(NFE.ValorICMSSubs) & ","
                            Str1 = Str1 & "TotalProduto   = " & SQLDecimal(NFE.TotalProduto) & ","
                            Str1 = Str1 & "TotalValorBaseII   = " & SQLDecimal("0") & ","
                            Str1 = Str1 & "TotalValorDespAdu   = " & SQLDecimal("0") & ","
                            Str1 = Str1 & "TotalValorII   = " & SQLDecimal(NFE.TotalValorII) & ","
                            Str1 = Str1 & "TotalValorIOFII   = " & SQLDecimal("0") & ","
                            Str1 = Str1 & "ValorFrete     = " & SQLDecimal(NFE.ValorFrete) & ","
                            Str1 = Str1 & "ValorSeguro    = " & SQLDecimal(NFE.ValorSeguro) & ","
                            Str1 = Str1 & "ValorOutras    = " & SQLDecimal(NFE.ValorOutras) & ","
                            Str1 = Str1 & "Desconto       = " & SQLDecimal(NFE.Desconto) & ","
                            Str1 = Str1 & "TotalIPI       = " & SQLDecimal(NFE.TotalIPI) & ","
                            Str1 = Str1 & "ValorTotal     = " & SQLDecimal(NFE.ValorTotal) & ","
                            Str1 = Str1 & "TotalServicos  = " & SQLDecimal(NFE.TotalServicos) & ","
                            Str1 = Str1 & "ISS            = " & SQLDecimal(NFE.ISS) & ","
                            Str1 = Str1 & "ValorISS       = " & SQLDecimal(NFE.ValorISS) & ","

                            Str1 = Str1 & "EmitenteTransp     = " & aspas(NFE.EmitenteTransp) & ","
                            Str1 = Str1 & "DestinatarioTransp = " & aspas("") & ","
                            Str1 = Str1 & "TerceirosTransp = " & aspas("") & ","
                            Str1 = Str1 & "SemFreteTransp = " & aspas("") & ","
                            Str1 = Str1 & "CondicaoPagto = " & aspas(NFE.CondicaoPagto) & ","
                            Str1 = Str1 & "Transportador = " & aspas(NFE.Transportador) & ","
                            Str1 = Str1 & "EnderecoTransp= " & aspas(NFE.EnderecoTransp) & ","
                            Str1 = Str1 & "UFTransp      = " & aspas(NFE.UFTransp) & ","
                            Str1 = Str1 & "PlacaTransp   = " & aspas(NFE.PlacaTransp) & ","
                            Str1 = Str1 & "UFPlaca       = " & aspas(NFE.UFPlaca) & ","
                            Str1 = Str1 & "ANTTPlaca     = " & aspas(NFE.ANTTPlaca) & ","
                            Str1 = Str1 & "CGCTransp     = " & aspas(NFE.CGCTransp) & ","
                            Str1 = Str1 & "IETransp       = " & aspas(NFE.IETransp) & ","
                            Str1 = Str1 & "CidadeTransp  = " & aspas(NFE.CidadeTransp) & ","

                            Str1 = Str1 & "QtdeVolume    = " & SQLDecimal(NFE.QtdeVolume) & ","
                            Str1 = Str1 & "NumeroVolume  = " & aspas(NFE.NumeroVolume) & ","
                            Str1 = Str1 & "EspecieVolume = " & aspas(NFE.EspecieVolume) & ","
                            Str1 = Str1 & "PesoLiquido   = " & SQLDecimal(NFE.PesoLiquido) & ","
                            Str1 = Str1 & "PesoBruto     = " & SQLDecimal(NFE.PesoBruto) & ","
                            Str1 = Str1 & "MarcaVolume   = " & aspas(NFE.MarcaVolume) & ","

                            Str1 = Str1 & "ObsFisco   = " & aspas(Trim(NFE.ObsFisco)) & ","
                            Str1 = Str1 & "CodObsFisco   = " & aspas(Trim(NFE.CodObsFisco)) & ","
                            Str1 = Str1 & "ObsContribuinte = " & aspas(Trim(NFE.ObsContribuinte)) & ","

                            ' The stored access key is replaced by the note's key. This path is
                            ' reached only when the two keys already matched in the lookup above.
                            Str1 = Str1 & "ChaveAcessoNFE = " & aspas(NFE.ChaveAcessoNFE) & ","

                            Str1 = Str1 & "CodigoCidade = " & aspas(NFE.CodigoCidade) & ","
                            Str1 = Str1 & "Complemento  = " & aspas(Mid(NFE.Complemento, 1, 30)) & ","
                            Str1 = Str1 & "Telefone  = " & aspas(NFE.Telefone) & ","
                            Str1 = Str1 & "Faturas  = " & aspas(NFE.Faturas) & ","
                            Str1 = Str1 & "NFeReferenciadas  = " & aspas(NFE.NFEReferenciadas) & ","
                            Str1 = Str1 & "ECFCupons  = " & aspas(NFE.ECFCupons) & ","
                            Str1 = Str1 & "FoiDevolConsumidor  = " & aspas(NFE.FoiDevolConsumidor) & ","
                            Str1 = Str1 & "IndicadorPagto= " & aspas(NFE.IndicadorPagto) & ","
                            Str1 = Str1 & "FinalidadeNFE = " & aspas(NFE.FinalidadeNFE) & ","
                            Str1 = Str1 & "CodigoPais = " & aspas(NFE.CodigoPais) & ","
                            Str1 = Str1 & "Pais     = " & aspas(NFE.Pais) & ","

                            Str1 = Str1 & "Suframa       = " & aspas(NFE.Suframa) & ","
                            Str1 = Str1 & "RetiradaCNPJ  = " & aspas(NFE.RetiradaCNPJ) & ","
                            Str1 = Str1 & "RetiradaEndereco  = " & aspas(NFE.RetiradaEndereco) & ","
                            Str1 = Str1 & "RetiradaNro  = " & aspas(NFE.RetiradaNro) & ","
                            Str1 = Str1 & "RetiradaComplemento  = " & aspas(NFE.RetiradaComplemento) & ","
                            Str1 = Str1 & "RetiradaBairro  = " & aspas(NFE.RetiradaBairro) & ","
                            Str1 = Str1 & "RetiradaCodigoCidade  = " & aspas(NFE.RetiradaCodigoCidade) & ","
                            Str1 = Str1 & "RetiradaCidade  = " & aspas(NFE.RetiradaCidade) & ","
                            Str1 = Str1 & "RetiradaUF  = " & aspas(NFE.RetiradaUF) & ","
                            Str1 = Str1 & "EntregaCNPJ  = " & aspas(NFE.EntregaCNPJ) & ","
                            Str1 = Str1 & "EntregaEndereco  = " & aspas(NFE.EntregaEndereco) & ","
                            Str1 = Str1 & "EntregaNro  = " & aspas(NFE.EntregaNro) & ","
                            Str1 = Str1 & "EntregaComplemento  = " & aspas(NFE.EntregaComplemento) & ","
                            Str1 = Str1 & "EntregaBairro  = " & aspas(NFE.EntregaBairro) & ","
                            Str1 = Str1 & "EntregaCodigoCidade  = " & aspas(NFE.EntregaCodigoCidade) & ","
                            Str1 = Str1 & "EntregaCidade  = " & aspas(NFE.EntregaCidade) & ","
                            Str1 = Str1 & "EntregaUF  = " & aspas(NFE.EntregaUF) & ","
                            Str1 = Str1 & "indPres  = " & aspas(NFE.indPres) & ","
                            Str1 = Str1 & "indFinal  = " & aspas(NFE.indFinal) & ","
                            Str1 = Str1 & "BaseIRRF  = " & SQLDecimal(NFE.BaseIRRF) & ","
                            Str1 = Str1 & "ValorRetidoIRRF  = " & SQLDecimal(NFE.ValorRetidoIRRF) & ","
                            Str1 = Str1 & "ValorRetidoPIS  = " & SQLDecimal(NFE.ValorRetidoPIS) & ","
                            Str1 = Str1 & "ValorRetidoCOFINS  = " & SQLDecimal(NFE.ValorRetidoCOFINS) & ","
                            Str1 = Str1 & "ValorRetidoCSLL  = " & SQLDecimal(NFE.ValorRetidoCSLL) & ","
                            Str1 = Str1 & "BaseRetidoPrev  = " & SQLDecimal(NFE.BaseRetidoPrev) & ","
                            Str1 = Str1 & "ValorRetidoPrev  = " & SQLDecimal(NFE.ValorRetidoPrev) & ","
                            Str1 = Str1 & "TotalPIS  = " & SQLDecimal(NFE.TotalPIS) & ","
                            Str1 = Str1 & "TotalCOFINS  = " & SQLDecimal(NFE.TotalCOFINS) & ","
                            Str1 = Str1 & "TotalPISServicos  = " & SQLDecimal(NFE.TotalPISServicos) & ","
                            Str1 = Str1 & "TotalCOFINSServicos  = " & SQLDecimal(NFE.TotalCOFINSServicos) & ","
                            Str1 = Str1 & "vTotTrib  = " & SQLDecimal(NFE.vTotTrib) & ","
                            ' The update branch ends with a comma because the shared tail below
                            ' always adds more assignments.
                            Str1 = Str1 & "ValidadoXML  = " & aspas("N") & "," 'Obriga que o XML seja revalidado pelo validador
                        End If
                    End If

                    ' Common tail for both update variants: cancellation fields, flags and the
                    ' WHERE clause. For any command other than "C" the reason is set to an empty
                    ' string.
                    If TipoOperacao = "A" Then
                        If NFE.ComandoNFP = "C" Then
                            Str1 = Str1 & "ComandoNFP = " & aspas("C") & ","
                            Str1 = Str1 & "MotivoCancelamento = " & aspas(NFE.MotivoCancelamento) & ","
                        Else
                            Str1 = Str1 & "ComandoNFP = " & aspas(NFE.ComandoNFP) & ","
                            Str1 = Str1 & "MotivoCancelamento = " & "''" & ","
                        End If
                        ' TudoCertoParaSPED is reset to "N" on every update of the header.
                        Str1 = Str1 & "TudoCertoParaSPED  = " & aspas("N") & ","
                        Str1 = Str1 & "CnpjCpfAutXML  = " & aspas(NFE.CnpjCpfAutXML) & ","
                        Str1 = Str1 & "vICMSDeson  = " & SQLDecimal(NFE.vICMSDeson) & ","
                        Str1 = Str1 & "IM  = " & aspas(NFE.IM) & ","
                        ' For example, a stored status '2' or '4' becomes '3', while '1' stays
                        ' '1'. The CASE leaves every other value unchanged.
                        Str1 = Str1 & "status         = case when status = '2' then '3' when status = '4' then '3' else status end," 'Obriga o validador a reprocessar a nota
                        Str1 = Str1 & "ProcessosReferenciados = " & aspas(NFE.ProcessosReferenciados)

                        ' Uses the same four keys as the lookup; Numero goes through Val and Serie
                        ' is trimmed.
                        Str1 = Str1 & " where Numero  = " & Val(NFE.Numero.Trim)
                        Str1 = Str1 & " and Serie     = " & aspas(NFE.Serie.Trim)
                        Str1 = Str1 & " and CaixaEntrada = " & aspas(CaixaEntrada)
                        Str1 = Str1 & " and CNPJCPFEmitente  = " & aspas(NFE.CNPJCPFEmitente)
                    End If

                    ' A single execution covers insert, full update or cancellation-only update.
                    ' An error here is caught by the main catch with this statement in Str1.
                    cmd.CommandText = Str1
                    cmd.ExecuteNonQuery()

                    'Em cancelamento sem tipo de entrada ou saida os itens da nota nao sao regravados
                    If TipoOperacao = "A" And NFE.ComandoNFP = "C" And NFE.TipoEntrada = False And NFE.TipoSaida = False Then

                    Else

                        ' Every stored item of the note is deleted first, so items that
                        ' disappeared from the new XML do not survive an update.
                        Str1 = "delete from TORROREXNota1Item"
                        Str1 = Str1 & " where Numero  = " & Val(NFE.Numero.Trim)
                        Str1 = Str1 & " and Serie     = " & aspas(NFE.Serie.Trim)
                        Str1 = Str1 & " and CaixaEntrada = " & aspas(CaixaEntrada)
                        Str1 = Str1 & " and CNPJCPFEmitente  = " & aspas(NFE.CNPJCPFEmitente)
                        cmd.CommandText = Str1
                        cmd.ExecuteNonQuery()

                        ' Row 0 of TabItens is never written; rows 1 to Count-1 become items whose
                        ' Sequencial equals the row index. For example, 4 rows give Sequencial 1,
                        ' 2 and 3. With 0 or 1 rows the loop body does not run and the note keeps
                        ' no items.
                        For J = 1 To TabItens.Rows.Count - 1
                            Str1 = "insert into TORROREXNota1Item("
                            Str1 = Str1 & "CaixaEntrada,"
                            Str1 = Str1 & "CNPJCPFEmitente,"
                            Str1 = Str1 & "Serie,"
                            Str1 = Str1 & "Numero,"
                            Str1 = Str1 & "Sequencial,"
                            Str1 = Str1 & "OrigemMercadoria,"
                            Str1 = Str1 & "Tributacao,"
                            Str1 = Str1 & "ICMS,"
                            Str1 = Str1 & "IPI,"
                            Str1 = Str1 & "ValorIPI,"
                            Str1 = Str1 & "Descricao,"
                            Str1 = Str1 & "Unidade,"
                            Str1 = Str1 & "Qtde,"
                            Str1 = Str1 & "ValUni,"
                            Str1 = Str1 & "ValTot,"
                            Str1 = Str1 & "CFOPItem,"
                            Str1 = Str1 & "CEST,"
                            Str1 = Str1 & "AliqIVA,"
                            Str1 = Str1 & "ICMSSubs,"
                            Str1 = Str1 & "ReducaoBaseICMS,"
                            Str1 = Str1 & "BaseCalculoICMS,"
                            Str1 = Str1 & "TributacaoIPI,"
                            Str1 = Str1 & "TributacaoPIS,"
                            Str1 = Str1 & "TributacaoCOFINS,"
                            Str1 = Str1 & "ValorBaseICMS,"
                            Str1 = Str1 & "ValorICMS,"
                            Str1 = Str1 & "ValorBaseICMSSubs,"
                            Str1 = Str1 & "ValorICMSSubs,"
                            Str1 = Str1 & "ReducaoBaseICMSSubs,"
                            Str1 = Str1 & "AliqCredICMSSimplesNac,"
                            Str1 = Str1 & "ValorCredICMSSimplesNac,"
                            Str1 = Str1 & "vBCUFDest,"
                            Str1 = Str1 & "pFCPUFDest,"
                            Str1 = Str1 & "pICMSUFDest,"
                            Str1 = Str1 & "pICMSInter,"
                            Str1 = Str1 & "pICMSInterPart,"
                            Str1 = Str1 & "vFCPUFDest,"
                            Str1 = Str1 & "vICMSUFDest,"
                            Str1 = Str1 & "vICMSUFRemet,"

                            Str1 = Str1 & "pRedBCEfet,"
                            Str1 = Str1 & "vBCEfet,"
                            Str1 = Str1 & "pICMSEfet,"
                            Str1 = Str1 & "vICMSEfet,"
                            Str1 = Str1 & "vBCSTRet,"
                            Str1 = Str1 & "vICMSSTRet,"
                            Str1 = Str1 & "vICMSSubstituto,"

                            Str1 = Str1 & "PIS,"
                            Str1 = Str1 & "ValorPIS,"
                            Str1 = Str1 & "COFINS,"
                            Str1 = Str1 & "ValorCOFINS,"
                            Str1 = Str1 & "ISS,"
                            Str1 = Str1 & "ValorISS,"
                            Str1 = Str1 & "CodigoServicoISS,"
                            Str1 = Str1 & "TipoItem,"
                            Str1 = Str1 & "CodigoProduto,"
                            Str1 = Str1 & "NCM,"
                            Str1 = Str1 & "ValorBaseII,"
                            Str1 = Str1 & "ValorDespAdu,"
                            Str1 = Str1 & "ValorII,"
                            Str1 = Str1 & "ValorIOFII,"
                            Str1 = Str1 & "infAdProd,"
                            Str1 = Str1 & "ValorFreteItem,"
                            Str1 = Str1 & "ValorSeguroItem,"
                            Str1 = Str1 & "ValorOutrasItem,"
                            Str1 = Str1 & "DescontoItem,"
                            Str1 = Str1 & "DadosDI,"
                            Str1 = Str1 & "DadosMedicamento,"
                            Str1 = Str1 & "EAN,"
                            Str1 = Str1 & "EANTrib,"
                            Str1 = Str1 & "cProdANP,"
                            Str1 = Str1 & "xPed,"
                            Str1 = Str1 & "nItemPed,"
                            Str1 = Str1 & "FCI,"
                            Str1 = Str1 & "IndTot,"
                            Str1 = Str1 & "vTotTrib,"
                            Str1 = Str1 & "NVE,"
                            Str1 = Str1 & "pDif,"
                            Str1 = Str1 & "pDevolIPI,"
                            Str1 = Str1 & "vIPIDevol,"
                            Str1 = Str1 & "vICMSDeson,"
                            Str1 = Str1 & "motDesICMS,"
                            Str1 = Str1 & "vICMSOp,"
                            Str1 = Str1 & "vICMSDif,"
                            Str1 = Str1 & "ContaDebito,"
                            Str1 = Str1 & "veicProd_tpOp,"
                            Str1 = Str1 & "veicProd_chassi,"
                            Str1 = Str1 & "vBCFCPST,"
                            Str1 = Str1 & "pFCPST,"
                            Str1 = Str1 & "vFCPST,"
                            Str1 = Str1 & "vBCFCP,"
                            Str1 = Str1 & "pFCP,"
                            Str1 = Str1 & "vFCP,"
                            Str1 = Str1 & "vBCPis,"
                            Str1 = Str1 & "vBCCofins,"
                            Str1 = Str1 & "vBCFCPSTRet,"
                            Str1 = Str1 & "pFCPSTRet,"
                            Str1 = Str1 & "vFCPSTRet,"
                            Str1 = Str1 & "uTrib,"
                            Str1 = Str1 & "qTrib,"
                            Str1 = Str1 & "vUnTrib,"
                            Str1 = Str1 & "ModBCST,"
                            Str1 = Str1 & "pDirf,"
                            Str1 = Str1 & "ICMSPart,"
                            Str1 = Str1 & "vBCSTDest,"
                            Str1 = Str1 & "vICMSSTDest,"
                            ' Optional columns: each is named only when TabItens has that column.
                            ' The value section checks the same columns in the same order, so the
                            ' two lists stay aligned whatever subset exists, and both sections
                            ' must be changed together.
                            If TabItens.Columns.Contains("cBarra") Then
                                Str1 = Str1 & "cBarra,"
                            End If
                            If TabItens.Columns.Contains("cBarraTrib") Then
                                Str1 = Str1 & "cBarraTrib,"
                            End If
                            If TabItens.Columns.Contains("pFCPDif") Then
                                Str1 = Str1 & "pFCPDif,"
                            End If

                            If TabItens.Columns.Contains("vFCPDif") Then
                                Str1 = Str1 & "vFCPDif,"
                            End If

                            If TabItens.Columns.Contains("vFCPEfet") Then
                                Str1 = Str1 & "vFCPEfet,"
                            End If

                            If TabItens.Columns.Contains("indSomaPISST") Then
                                Str1 = Str1 & "indSomaPISST,"
                            End If

                            If TabItens.Columns.Contains("indSomaCOFINSST") Then
                                Str1 = Str1 & "indSomaCOFINSST,"
                            End If

                            If TabItens.Columns.Contains("vICMSSTDeson") Then
                                Str1 = Str1 & "vICMSSTDeson,"
                            End If

                            If TabItens.Columns.Contains("motDesICMSST") Then
                                Str1 = Str1 & "motDesICMSST,"
                            End If

                            If TabItens.Columns.Contains("tpViaTransp") Then
                                Str1 = Str1 & "tpViaTransp,"
                            End If

                            If TabItens.Columns.Contains("nDraw") Then
                                Str1 = Str1 & "nDraw,"
                            End If

                            If TabItens.Columns.Contains("cAgreg") Then
                                Str1 = Str1 & "cAgreg,"
                            End If
                            ' From here on the columns are unconditional again and must each have
                            ' a value in TabItens, or the Item lookup throws.
                            Str1 = Str1 & "pST,"

                            Str1 = Str1 & "ObsLivreCont,"
                            Str1 = Str1 & "ObsLivreFisco,"
                            Str1 = Str1 & "adRemICMSReten,"
                            Str1 = Str1 & "vICMSMonoRet,"

                            Str1 = Str1 & "vBCIPI"
                            Str1 = Str1 & ") values ("

                            Str1 = Str1 & aspas(CaixaEntrada) & ","
                            Str1 = Str1 & aspas(NFE.CNPJCPFEmitente.Trim) & ","
                            ' Unlike the header insert, Serie is not trimmed here, and Numero goes
                            ' through Val without Trim.
                            Str1 = Str1 & aspas(NFE.Serie) & ","
                            Str1 = Str1 & Val(NFE.Numero) & ","
                            ' Sequencial is the plain row index, so row 7 is written as 7.
                            Str1 = Str1 & Format(J, "#0") & ","
                            Str1 = Str1 & aspas(TabItens.Rows(J).Item("OrigemMercadoria").ToString.Trim) & ","
                            Str1 = Str1 & aspas(TabItens.Rows(J).Item("Tributacao").ToString.Trim) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("ICMS").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("IPI").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("ValorIPI").ToString) & ","
                            Str1 = Str1 & aspas(TabItens.Rows(J).Item("Descricao").ToString) & ","
                            Str1 = Str1 & aspas(TabItens.Rows(J).Item("Unidade").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("Qtde").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("ValUni").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("ValTot").ToString) & ","
                            Str1 = Str1 & aspas(TabItens.Rows(J).Item("CFOPItem").ToString) & ","
                            Str1 = Str1 & aspas(TabItens.Rows(J).Item("CEST").ToString.Trim) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("AliqIVA").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("ICMSSubs").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("ReducaoBaseICMS").ToString) & ","
                            ' BaseCalculoICMS and the IPI/PIS/COFINS tributacao codes are stored
                            ' as quoted text, not as decimals.
                            Str1 = Str1 & aspas(TabItens.Rows(J).Item("BaseCalculoICMS").ToString.Trim) & ","
                            Str1 = Str1 & aspas(TabItens.Rows(J).Item("TributacaoIPI").ToString.Trim) & ","
                            Str1 = Str1 & aspas(TabItens.Rows(J).Item("TributacaoPIS").ToString.Trim) & ","
                            Str1 = Str1 & aspas(TabItens.Rows(J).Item("TributacaoCOFINS").ToString.Trim) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("ValorBaseICMS").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("ValorICMS").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("ValorBaseICMSSubs").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("ValorICMSSubs").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("ReducaoBaseICMSSubs").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("AliqCredICMSSimplesNac").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("ValorCredICMSSimplesNac").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("vBCUFDest").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("pFCPUFDest").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("pICMSUFDest").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("pICMSInter").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("pICMSInterPart").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("vFCPUFDest").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("vICMSUFDest").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("vICMSUFRemet").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("pRedBCEfet").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("vBCEfet").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("pICMSEfet").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("vICMSEfet").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("vBCSTRet").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("vICMSSTRet").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("vICMSSubstituto").ToString) & ","

                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("PIS").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("ValorPIS").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("COFINS").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("ValorCOFINS").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("ISS").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("ValorISS").ToString) & ","
                            ' CodigoServicoISS goes through SQLDecimal like the amounts, not
                            ' through aspas.
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("CodigoServicoISS").ToString) & ","
                            Str1 = Str1 & aspas(TabItens.Rows(J).Item("TipoItem").ToString.Trim) & ","
                            Str1 = Str1 & aspas(TabItens.Rows(J).Item("CodigoProduto").ToString) & ","
                            Str1 = Str1 & aspas(TabItens.Rows(J).Item("NCM").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("ValorBaseII").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("ValorDespAdu").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("ValorII").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("ValorIOFII").ToString) & ","
                            Str1 = Str1 & aspas(TabItens.Rows(J).Item("infAdProd").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("ValorFreteItem").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("ValorSeguroItem").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("ValorOutrasItem").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("DescontoItem").ToString) & ","
                            Str1 = Str1 & aspas(TabItens.Rows(J).Item("DadosDI").ToString) & ","
                            Str1 = Str1 & aspas(TabItens.Rows(J).Item("DadosMedicamento").ToString.Trim) & ","
                            Str1 = Str1 & aspas(TabItens.Rows(J).Item("EAN").ToString) & ","
                            Str1 = Str1 & aspas(TabItens.Rows(J).Item("EANTrib").ToString) & ","
                            Str1 = Str1 & aspas(TabItens.Rows(J).Item("cProdANP").ToString) & ","
                            Str1 = Str1 & aspas(TabItens.Rows(J).Item("xPed").ToString) & ","
                            ' Val reads only the leading number, so a blank nItemPed becomes 0 and
                            ' "12A" becomes 12.
                            Str1 = Str1 & Val(TabItens.Rows(J).Item("nItemPed").ToString) & ","
                            Str1 = Str1 & aspas(TabItens.Rows(J).Item("FCI").ToString) & ","
                            Str1 = Str1 & aspas(TabItens.Rows(J).Item("IndTot").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("vTotTrib").ToString) & ","
                            Str1 = Str1 & aspas(TabItens.Rows(J).Item("NVE").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("pDif").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("pDevolIPI").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("vIPIDevol").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("vICMSDeson").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("motDesICMS").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("vICMSOp").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("vICMSDif").ToString) & ","
                            Str1 = Str1 & aspas("") & "," 'Obsoleto ContaDebito
                            Str1 = Str1 & aspas(TabItens.Rows(J).Item("veicProd_tpOp").ToString) & ","
                            Str1 = Str1 & aspas(TabItens.Rows(J).Item("veicProd_chassi").ToString) & ","

                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("vBCFCPST").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("pFCPST").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("vFCPST").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("vBCFCP").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("pFCP").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("vFCP").ToString) & ","

                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("vBCPis").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("vBCCofins").ToString) & ","

                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("vBCFCPSTRet").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("pFCPSTRet").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("vFCPSTRet").ToString) & ","

                            Str1 = Str1 & aspas(TabItens.Rows(J).Item("uTrib").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("qTrib").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("vUnTrib").ToString) & ","

                            Str1 = Str1 & aspas(TabItens.Rows(J).Item("ModBCST").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("pDirf").ToString) & ","
                            Str1 = Str1 & aspas(TabItens.Rows(J).Item("ICMSPart").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("vBCSTDest").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("vICMSSTDest").ToString) & ","
                            ' Must mirror the optional column checks above, in the same order.
                            If TabItens.Columns.Contains("cBarra") Then
                                Str1 = Str1 & aspas(TabItens.Rows(J).Item("cBarra").ToString) & ","
                            End If
                            If TabItens.Columns.Contains("cBarraTrib") Then
                                Str1 = Str1 & aspas(TabItens.Rows(J).Item("cBarraTrib").ToString) & ","
                            End If

                            If TabItens.Columns.Contains("pFCPDif") Then
                                Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("pFCPDif").ToString) & ","
                            End If

                            If TabItens.Columns.Contains("vFCPDif") Then
                                Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("vFCPDif").ToString) & ","
                            End If

                            If TabItens.Columns.Contains("vFCPEfet") Then
                                Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("vFCPEfet").ToString) & ","
                            End If

                            If TabItens.Columns.Contains("indSomaPISST") Then
                                Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("indSomaPISST").ToString) & ","
                            End If

                            If TabItens.Columns.Contains("indSomaCOFINSST") Then
                                Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("indSomaCOFINSST").ToString) & ","
                            End If

                            If TabItens.Columns.Contains("vICMSSTDeson") Then
                                Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("vICMSSTDeson").ToString) & ","
                            End If

                            If TabItens.Columns.Contains("motDesICMSST") Then
                                Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("motDesICMSST").ToString) & ","
                            End If

                            If TabItens.Columns.Contains("tpViaTransp") Then
                                Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("tpViaTransp").ToString) & ","
                            End If

                            If TabItens.Columns.Contains("nDraw") Then
                                Str1 = Str1 & aspas(TabItens.Rows(J).Item("nDraw").ToString) & ","
                            End If

                            If TabItens.Columns.Contains("cAgreg") Then
                                Str1 = Str1 & aspas(TabItens.Rows(J).Item("cAgreg").ToString) & ","
                            End If

                            ' pST and the fields up to vBCIPI are read for every row, whichever
                            ' optional columns exist.
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("pST").ToString) & ","
                            Str1 = Str1 & aspas(TabItens.Rows(J).Item("ObsLivreCont").ToString) & ","
                            Str1 = Str1 & aspas(TabItens.Rows(J).Item("ObsLivreFisco").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("adRemICMSReten").ToString) & ","
                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("vICMSMonoRet").ToString) & ","

                            Str1 = Str1 & SQLDecimal(TabItens.Rows(J).Item("vBCIPI").ToString)

                            Str1 = Str1 & ")"
                            cmd.CommandText = Str1
                            cmd.ExecuteNonQuery()

                            ' Product catalog feeding happens only for newly inserted model-55
                            ' notes; updates and other models never call it.
                            If TipoOperacao = "I" And NFE.ModeloDocumento = "55" Then
                                'POPULA RAIZ DE CATALOGO DE PRODUTOS EMITENTES;
                                If TabItens.Rows(J).Item("NCM").ToString.Trim.Length = 8 And Not TabItens.Rows(J).Item("EAN").ToString.Trim.Length = 0 And Not TabItens.Rows(J).Item("CodigoProduto").ToString.Trim.Length = 0 Then
                                    CadastroNovoProduto = "C" 'SE FOR CADASTRO NOVO OU JÁ EXISTENTE DA REDE OU ACHADO NO PRODUTO EMITENTE ...

                                    ' Items whose CFOP is in this list get origin "I" instead of
                                    ' "C". For example, CFOPItem "5101" gives "I" while "5102"
                                    ' keeps "C"; the comparison is exact text after trimming.
                                    EANROUT = "5101,5105,6101,5401,6105,6401,5922,6922,5109,6109,7101,7105,7127".Split(",")

                                    For X = 0 To EANROUT.Length - 1
                                        If TabItens.Rows(J).Item("CFOPItem").ToString.Trim = EANROUT(X).Trim Then
                                            CadastroNovoProduto = "I" 'NAO TEM QUE SER CADASTRAVEL ...
                                            Exit For
                                        End If
                                    Next

                                    ' Runs on the MYGASGER connection under tranTICKET, so catalog
                                    ' rows are committed or rolled back with the ticket, not with
                                    ' the note. The Chr(9) tabs only pad the parameter names,
                                    ' @NumeroNFE receives Numero rather than NumeroNFE, and
                                    ' @Sequencial uses format "00", so row 3 is sent as 03.
                                    Str1 = "exec PrTORROREXProdutoEmitente "
                                    Str1 &= "@Funcao" & Chr(9) & Chr(9) & Chr(9) & Chr(9) & "= 'I',"
                                    Str1 &= "@CNPJCPFEmitente" & Chr(9) & Chr(9) & "= " & aspas(NFE.CNPJCPFEmitente.Trim) & ","
                                    Str1 &= "@RazaoSocialEmitente" & Chr(9) & "= " & aspas(NFE.RazaoSocialEmitente.Trim) & ","
                                    Str1 &= "@EAN" & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & "= " & aspas(TabItens.Rows(J).Item("EAN").ToString.Trim) & ","
                                    Str1 &= "@ProdutoEmitente" & Chr(9) & Chr(9) & "= " & aspas(TabItens.Rows(J).Item("CodigoProduto").ToString.Trim) & ","
                                    Str1 &= "@NCM" & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & "= " & aspas(TabItens.Rows(J).Item("NCM").ToString.Trim) & ","
                                    Str1 &= "@Descricao" & Chr(9) & Chr(9) & Chr(9) & Chr(9) & "= " & aspas(TabItens.Rows(J).Item("Descricao").ToString.Trim) & ","
                                    Str1 &= "@Unidade   " & Chr(9) & Chr(9) & Chr(9) & "= " & aspas(TabItens.Rows(J).Item("Unidade").ToString.Trim) & ","
                                    Str1 &= "@CaixaEntrada" & Chr(9) & Chr(9) & Chr(9) & "= " & aspas(CaixaEntrada) & ","
                                    Str1 &= "@Serie" & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & "= " & aspas(NFE.Serie) & ","
                                    Str1 &= "@NumeroNFE" & Chr(9) & Chr(9) & Chr(9) & Chr(9) & "= " & Val(NFE.Numero) & ","
                                    Str1 &= "@Sequencial" & Chr(9) & Chr(9) & Chr(9) & "= " & Format(J, "00") & ","
                                    Str1 &= "@Origem" & Chr(9) & Chr(9) & Chr(9) & Chr(9) & "= " & aspas(CadastroNovoProduto)
                                    'O campo Origem ele é para saber se o cadastro é de NF de entrada avulsa ou da rede proprio
                                    CmdAuxiliar.CommandText = Str1
                                    CmdAuxiliar.ExecuteNonQuery()

                                End If
                            End If
                        Next
                    End If

                    ' Everything after this applies only to model 55: RFDNFE, participant
                    ' registration, tickets, producer checks and the XML archive. Other models go
                    ' straight to the commits with only the header and items written.
                    If Not NFE.ModeloDocumento = "55" Then
                        GoTo pulodesviogravacao2
                    End If

                    'Tratamento do RFDNFE
                    SeqRecepcao = "" 'Proximo Sequencial que será gravado na RFDNFE
                    UltimoSequencial = "" 'Último Sequencial já cadastrado para a chave da NFE
                    TipoOperacaoRFDNFE = ""

                    ' isnull(max(...),0) returns one row even when no RFDNFE row exists, so the
                    ' reader always gets a row and UltimoSequencial is "0" in that case.
                    Str1 = "select UltimoSequencial = isnull(max(SeqRecepcao),0) from RFDNFE WITH (NOLOCK)"
                    Str1 = Str1 & " where ChaveAcessoNFE = " & aspas(NFE.ChaveAcessoNFE)
                    Str1 = Str1 & " and CaixaEntrada = " & aspas(CaixaEntrada)
                    cmd.CommandText = Str1
                    rdrConsulta = cmd.ExecuteReader()
                    If rdrConsulta.Read Then
                        UltimoSequencial = rdrConsulta("UltimoSequencial").ToString.Trim
                    End If
                    rdrConsulta.Close()
                    ' A note already received is updated in place on its highest sequence instead
                    ' of getting a new one. For example, with existing SeqRecepcao 1 and 2, row 2
                    ' is updated and row 1 is left as is.
                    If Val(UltimoSequencial) = 0 Then
                        SeqRecepcao = 1
                        TipoOperacaoRFDNFE = "I"
                    Else
                        SeqRecepcao = Val(UltimoSequencial)
                        TipoOperacaoRFDNFE = "A"
                    End If

                    ' With neither the entry nor the exit flag on a cancellation, only the status,
                    ' message, consultation and machine fields appended further down are updated
                    ' on the existing RFDNFE row.
                    If TipoOperacaoRFDNFE = "A" And NFE.ComandoNFP = "C" And NFE.TipoEntrada = False And NFE.TipoSaida = False Then
                        Str1 = "update RFDNFE set "
                    ElseIf TipoOperacaoRFDNFE = "I" Then 'INSERT

                        ' As with TORROREXNota1, the column list and value list must stay in the
                        ' same order and count.
                        Str1 = "insert into RFDNFE ("
                        Str1 = Str1 & "CaixaEntrada,"
                        Str1 = Str1 & "ChaveAcessoNFE,"
                        Str1 = Str1 & "SeqRecepcao,"
                        Str1 = Str1 & "ModeloNF,"
                        Str1 = Str1 & "Serie,"
                        Str1 = Str1 & "Numero,"
                        Str1 = Str1 & "NumeroNFE,"
                        Str1 = Str1 & "CnpjCpf,"
                        Str1 = Str1 & "RazaoSocial,"
                        Str1 = Str1 & "DataEmissao,"
                        Str1 = Str1 & "VersaoNF,"
                        Str1 = Str1 & "procEmi,"
                        Str1 = Str1 & "AmbienteSubmetido,"
                        Str1 = Str1 & "Status,"
                        Str1 = Str1 & "DataHoraEnvio,"
                        Str1 = Str1 & "ValorTotal,"
                        Str1 = Str1 & "VersaoAplicProcesamento,"
                        Str1 = Str1 & "CodigoResposta,"
                        Str1 = Str1 & "MensagemResposta,"
                        Str1 = Str1 & "ReciboSefaz,"
                        Str1 = Str1 & "DataHoraRecibo,"
                        Str1 = Str1 & "ProtocoloSefaz,"
                        Str1 = Str1 & "TempoProcessamento,"
                        Str1 = Str1 & "JustificativaContingencia,"
                        Str1 = Str1 & "DataHoraContingencia,"
                        Str1 = Str1 & "Email,"
                        Str1 = Str1 & "Motivo,"
                        Str1 = Str1 & "CNPJCPFEmitente,"
                        Str1 = Str1 & "RazaoSocialEmitente,"
                        Str1 = Str1 & "EnderecoEmitente,"
                        Str1 = Str1 & "NroEmitente,"
                        Str1 = Str1 & "ComplementoEmitente,"
                        Str1 = Str1 & "BairroEmitente,"
                        Str1 = Str1 & "CodigoCidadeEmitente,"
                        Str1 = Str1 & "CidadeEmitente,"
                        Str1 = Str1 & "UFEmitente,"
                        Str1 = Str1 & "CEPEmitente,"
                        Str1 = Str1 & "IEEmitente,"
                        Str1 = Str1 & "Microcomputador,"
                        Str1 = Str1 & "DataHoraGravacao"
                        Str1 = Str1 & ") values ("

                        Str1 = Str1 & aspas(CaixaEntrada) & ","
                        Str1 = Str1 & aspas(NFE.ChaveAcessoNFE) & ","
                        ' SeqRecepcao is always 1 on this path.
                        Str1 = Str1 & Val(SeqRecepcao) & ","
                        ' Only model 55 reaches this point, so the literal agrees with
                        ' NFE.ModeloDocumento.
                        Str1 = Str1 & aspas("55") & "," 'Modelo da NF-e
                        Str1 = Str1 & aspas(NFE.Serie.Trim) & ","
                        Str1 = Str1 & Val(NFE.Numero.Trim) & ","
                        Str1 = Str1 & Val(NFE.NumeroNFE.Trim) & ","
                        Str1 = Str1 & aspas(NFE.CnpjCpf.Trim) & ","
                        Str1 = Str1 & aspas(NFE.RazaoSocial.Trim) & ","
                        Str1 = Str1 & SQLDate(NFE.DataEmissao.Trim, "S") & ","
                        Str1 = Str1 & aspas(NFE.VersaoNF.Trim) & ","
                        Str1 = Str1 & aspas(NFE.procEmissao.Trim) & ","
                        Str1 = Str1 & aspas(NFE.AmbienteSubmetido.Trim) & ","

                        ' Status on insert comes from the response code: 100/150 give "4", 101/151
                        ' give "7", and 110/301/302/303 give "5", each becoming "W" when Crawler
                        ' is True. The insert depends on CodigoResposta being one of these codes,
                        ' because this is the only Status value supplied.
                        If NFE.CodigoResposta = "100" Or NFE.CodigoResposta = "150" Then
                            If Not Crawler Then
                                Str1 = Str1 & aspas("4") & ","
                            Else
                                Str1 = Str1 & aspas("W") & ","
                            End If
                        ElseIf NFE.CodigoResposta = "101" Or NFE.CodigoResposta = "151" Then
                            If Not Crawler Then
                                Str1 = Str1 & aspas("7") & ","
                            Else
                                Str1 = Str1 & aspas("W") & ","
                            End If
                        ElseIf NFE.CodigoResposta = "110" Or NFE.CodigoResposta = "301" Or NFE.CodigoResposta = "302" Or NFE.CodigoResposta = "303" Then
                            If Not Crawler Then
                                Str1 = Str1 & aspas("5") & ","
                            Else
                                Str1 = Str1 & aspas("W") & ","
                            End If
                        End If

                        ' DataHoraEnvio and DataHoraRecibo both take NFE.DataHoraRecibo.
                        Str1 = Str1 & SQLDate(NFE.DataHoraRecibo.Trim, "S", "DATETIME") & ","
                        Str1 = Str1 & SQLDecimal(NFE.ValorTotal.Trim) & ","                 'Valor Total NFE;
                        Str1 = Str1 & aspas(NFE.VersaoAplicProcesamento.Trim) & ","         'Versão Aplicação do Processamento
                        Str1 = Str1 & aspas(NFE.CodigoResposta.Trim) & ","                  'Código de Resposta (100, 101 etc ...)
                        Str1 = Str1 & aspas(NFE.MensagemResposta.Trim) & ","                'Mensagem da Resposta
                        ' ReciboSefaz is always blank and TempoProcessamento always 0 for rows
                        ' written here.
                        Str1 = Str1 & aspas("") & ","                                       'Recibo SEFAZ
                        Str1 = Str1 & SQLDate(NFE.DataHoraRecibo.Trim, "S", "DATETIME") & ","  'Data do Recibo
                        Str1 = Str1 & aspas(NFE.ProtocoloSefaz.Trim) & ","     'Protocolo de NFE
                        Str1 = Str1 & Val("0") & ","  'Tempo Processamento
                        Str1 = Str1 & aspas(NFE.JustificativaContingencia) & ","
                        ' The contingency time is passed to SQLDate only when IsDate accepts it; a
                        ' blank or unparseable value becomes NULL.
                        If IsDate(NFE.DataHoraContingencia) Then
                            Str1 = Str1 & SQLDate(NFE.DataHoraContingencia, "S", "DATETIME") & ","
                        Else
                            Str1 = Str1 & "NULL,"
                        End If

                        Str1 = Str1 & aspas(NFE.Email) & ","
                        Str1 = Str1 & aspas(NFE.Motivo.Trim) & ","

                        Str1 = Str1 & aspas(NFE.CNPJCPFEmitente) & ","
                        Str1 = Str1 & aspas(NFE.RazaoSocialEmitente) & ","
                        Str1 = Str1 & aspas(NFE.EnderecoEmitente) & ","
                        Str1 = Str1 & aspas(NFE.NroEmitente) & ","
                        Str1 = Str1 & aspas(NFE.ComplementoEmitente) & ","
                        Str1 = Str1 & aspas(NFE.BairroEmitente) & ","
                        Str1 = Str1 & aspas(NFE.CodigoCidadeEmitente) & ","
                        Str1 = Str1 & aspas(NFE.CidadeEmitente) & ","
                        Str1 = Str1 & aspas(NFE.UFEmitente) & ","
                        Str1 = Str1 & aspas(NFE.CEPEmitente) & ","
                        Str1 = Str1 & aspas(NFE.IEEmitente) & ","

                        ' Records which machine wrote the row; ad-hoc runs get a suffix only on
                        ' update.
                        Str1 = Str1 & aspas(MicroInfo) & ","
                        Str1 = Str1 & "getdate())"
                    Else

                        ' Refreshes an existing row: identity, emitter data, dates, protocol and
                        ' response code are overwritten. Status and message are appended below
                        ' according to the code.
                        Str1 = "update RFDNFE set "
                        Str1 = Str1 & "ValorTotal  = " & SQLDecimal(NFE.ValorTotal) & ","
                        Str1 = Str1 & "Numero  = " & Val(NFE.Numero.Trim) & ","
                        Str1 = Str1 & "NumeroNFE  = " & Val(NFE.NumeroNFE.Trim) & ","
                        Str1 = Str1 & "Serie     = " & aspas(NFE.Serie.Trim) & ","
                        Str1 = Str1 & "DataEmissao = " & SQLDate(NFE.DataEmissao.Trim, "S") & ","

                        Str1 = Str1 & "RazaoSocial = " & aspas(NFE.RazaoSocial.Trim) & ","
                        Str1 = Str1 & "CnpjCpf = " & aspas(NFE.CnpjCpf.Trim) & ","
                        Str1 = Str1 & "CNPJCPFEmitente = " & aspas(NFE.CNPJCPFEmitente) & ","

                        Str1 = Str1 & "RazaoSocialEmitente = " & aspas(NFE.RazaoSocialEmitente) & ","
                        Str1 = Str1 & "EnderecoEmitente = " & aspas(NFE.EnderecoEmitente) & ","
                        Str1 = Str1 & "NroEmitente = " & aspas(NFE.NroEmitente) & ","
                        Str1 = Str1 & "ComplementoEmitente = " & aspas(NFE.ComplementoEmitente) & ","
                        Str1 = Str1 & "BairroEmitente = " & aspas(NFE.BairroEmitente) & ","
                        Str1 = Str1 & "CodigoCidadeEmitente = " & aspas(NFE.CodigoCidadeEmitente) & ","
                        Str1 = Str1 & "CidadeEmitente = " & aspas(NFE.CidadeEmitente) & ","
                        Str1 = Str1 & "UFEmitente = " & aspas(NFE.UFEmitente) & ","
                        Str1 = Str1 & "CEPEmitente = " & aspas(NFE.CEPEmitente) & ","
                        Str1 = Str1 & "IEEmitente = " & aspas(NFE.IEEmitente) & ","
                        Str1 = Str1 & "procEmi = " & aspas(NFE.procEmissao) & ","

                        Str1 = Str1 & "DataHoraEnvio = " & SQLDate(NFE.DataHoraRecibo.Trim, "S", "DATETIME") & ","
                        Str1 = Str1 & "DataHoraRecibo = " & SQLDate(NFE.DataHoraRecibo.Trim, "S", "DATETIME") & ","
                        Str1 = Str1 & "ProtocoloSefaz = " & aspas(NFE.ProtocoloSefaz.Trim) & ","
                        Str1 = Str1 & "VersaoAplicProcesamento = " & aspas(NFE.VersaoAplicProcesamento.Trim) & ","

                        Str1 = Str1 & "CodigoResposta = " & aspas(NFE.CodigoResposta.Trim) & ","
                    End If

                    ' This tail serves both the full update and the cancellation-only update. It
                    ' always ends with the machine, the timestamp and the WHERE clause.
                    If TipoOperacaoRFDNFE = "A" Then
                        ' Unlike the insert, a cancellation code (101/151) sets "7" even when
                        ' Crawler is True, with a fixed message. Any code outside the listed ones
                        ' leaves Status and MensagemResposta as stored.
                        If NFE.CodigoResposta = "100" Or NFE.CodigoResposta = "150" Then
                            If Not Crawler Then
                                Str1 = Str1 & "Status = " & aspas("4") & ","
                            Else
                                Str1 = Str1 & "Status = " & aspas("W") & ","
                            End If
                            Str1 = Str1 & "MensagemResposta = " & aspas(NFE.MensagemResposta.Trim) & ","
                        ElseIf NFE.CodigoResposta = "101" Or NFE.CodigoResposta = "151" Then
                            Str1 = Str1 & "Status = " & aspas("7") & ","
                            Str1 = Str1 & "MensagemResposta = " & aspas("Cancelamento de NF-e homologado") & ","
                        ElseIf NFE.CodigoResposta = "110" Or NFE.CodigoResposta = "301" Or NFE.CodigoResposta = "302" Or NFE.CodigoResposta = "303" Then
                            If Not Crawler Then
                                Str1 = Str1 & "Status = " & aspas("5") & ","
                            Else
                                Str1 = Str1 & "Status = " & aspas("W") & ","
                            End If
                            Str1 = Str1 & "MensagemResposta = " & aspas(NFE.MensagemResposta.Trim) & ","
                        End If

                        ' Only the exact value "S" clears the consultation columns and tags the
                        ' machine, for example "PC01 (AdHoc)". The overwrite guard earlier treats
                        ' any non-blank ExecucaoAdHoc as ad-hoc.
                        If ExecucaoAdHoc = "S" Then
                            Str1 = Str1 & "StatusConsultaNFe = NULL,"
                            Str1 = Str1 & "UsuarioConsultaNFe = NULL,"
                            Str1 = Str1 & "DataHoraConsultaNFe = NULL,"
                            Str1 = Str1 & "ConsultaXML = NULL,"
                            Str1 = Str1 & "Microcomputador = " & aspas(MicroInfo & " (AdHoc)") & ","
                        Else
                            Str1 = Str1 & "Microcomputador = " & aspas(MicroInfo) & ","
                        End If

                        Str1 = Str1 & "DataHoraGravacao = getdate()"

                        ' Targets the single row chosen above by key, SeqRecepcao and
                        ' CaixaEntrada.
                        Str1 = Str1 & " where ChaveAcessoNFE = " & aspas(NFE.ChaveAcessoNFE.Trim)
                        Str1 = Str1 & " and SeqRecepcao = " & Val(SeqRecepcao)
                        Str1 = Str1 & " and CaixaEntrada = " & aspas(CaixaEntrada)
                    End If

                    cmd.CommandText = Str1
                    cmd.ExecuteNonQuery()

                    ' Participant registration runs only for AmbienteSubmetido "1", on the
                    ' centralizer connection inside tran.
                    If NFE.AmbienteSubmetido.Trim = "1" Then
                        Str1 = "EXEC PrTORROREXCadastroParticipante "
                        Str1 = Str1 & " @Centralizador = " & aspas(Centralizador) & ","
                        Str1 = Str1 & " @CaixaEntrada = " & aspas(CaixaEntrada) & ","
                        ' @IND_OPER is "1" for exits and "0" for entries, and it is left out when
                        ' neither flag is set.
                        If NFE.TipoSaida Then
                            Str1 = Str1 & " @IND_OPER = " & aspas("1") & ","
                        ElseIf NFE.TipoEntrada Then
                            Str1 = Str1 & " @IND_OPER = " & aspas("0") & ","
                        End If
                        ' COD_MOD is always "55" here, because other models jumped to the commits
                        ' earlier.
                        Str1 = Str1 & " @COD_MOD = " & aspas(NFE.ModeloDocumento) & ","
                        Str1 = Str1 & " @CNPJCPFEmitente = " & aspas(NFE.CNPJCPFEmitente) & ","
                        Str1 = Str1 & " @Serie = " & aspas(NFE.Serie.Trim) & ","
                        ' Numero is sent as quoted text exactly as read from the note, not through
                        ' Val.
                        Str1 = Str1 & " @Numero = " & aspas(NFE.Numero)
                        cmd.CommandText = Str1
                        cmd.ExecuteNonQuery()
                    End If

                    ' Both flags default to "N" when TSPED is not "S" or the emitter has no
                    ' Participante row. Ativ39icms "P" triggers the producer checks further down,
                    ' and FlagListaBranca "S" makes the ticket use function "A".
                    Ativ39icmsEmitente = "N"
                    FlagListaBranca = "N"
                    If TSPED = "S" Then
                        'BUSCA INFORMAÇÃO DE LEI 39 
                        Str1 = "select Ativ39icms = isnull(Ativ39icms,'N'),"
                        Str1 &= " FlagListaBranca = isnull(FlagListaBranca,'N')"
                        Str1 &= " from Participante WITH (NOLOCK)"
                        Str1 &= " where cnpjcpf = " & aspas(NFE.CNPJCPFEmitente)
                        cmd.CommandText = Str1
                        rdrConsulta = cmd.ExecuteReader()
                        If rdrConsulta.Read = True Then
                            Ativ39icmsEmitente = rdrConsulta("Ativ39icms").ToString.Trim
                            FlagListaBranca = rdrConsulta("FlagListaBranca").ToString.Trim
                        End If
                        rdrConsulta.Close()
                    End If

                    If Not ArquivoLogOperacao.Trim.Length = 0 Then
                        GravaLogOperacao(NomeArquivo, CaixaEntrada, "Flags da Tabela do Participante Recuperados - Ativ39icms: " & Ativ39icmsEmitente & " - FlagListaBranca: " & FlagListaBranca, ArquivoLogOperacao)
                    End If

                    ' TicketsProcessados becomes True only after the ticket procedure runs without
                    ' error; it triggers the read-back check below.
                    TicketsProcessados = False
                    TicketAberto = True
                    StatusTicketTSPEDFilaNFEntrada = ""
                    StatusTicketTSPEDAberturaTicket = ""
                    MensagemTicketTSPEDAberturaTicket = ""
                    Ambiente = ""

                    ' Logs the inputs that decide whether a ticket is opened.
                    If Not ArquivoLogOperacao.Trim.Length = 0 And Not SomenteBaseSemXML Then
                        GravaLogOperacao(NomeArquivo, CaixaEntrada, "Parametros para Abertura do Ticket - CaixaEntrada: " & CaixaEntrada & " / TSPED: " & TSPED & " / Ambiente: " & NFE.AmbienteSubmetido.Trim & " - Chave: " & NFE.ChaveAcessoNFE & " - ACAO: " & TipoOperacao, ArquivoLogOperacao)
                    End If

                    'Tratamento da Abertura de Tickets
                    If NFE.ModeloDocumento = "55" And TSPED = "S" And NFE.AmbienteSubmetido.Trim = "1" And (TipoOperacao = "I" Or ExecucaoAdHoc = "S") Then
                        If Not ArquivoLogOperacao.Trim.Length = 0 Then
                            GravaLogOperacao(NomeArquivo, CaixaEntrada, "Entrou para Abrir Ticket.", ArquivoLogOperacao)
                        End If
                        TSPedB = New TSPED()
                        FuncaoExecutadaTSPEDFilaNFEntrada = ""
                        TipoOperacaoAberturaTicket = "N"
                        ' The helper receives the MYGASGER connection string, not the open
                        ' connection or tranTICKET. The ticket is opened only when the status left
                        ' in StatusTicketTSPEDAberturaTicket after this call is "A".
                        TSPedB.StatusTicketTSPEDAberturaTicket(ConnectionStringMYGASGER, Centralizador, CaixaEntrada, StatusTicketTSPEDAberturaTicket, MensagemTicketTSPEDAberturaTicket, Ambiente)
                        If Not ArquivoLogOperacao.Trim.Length = 0 Then
                            GravaLogOperacao(NomeArquivo, CaixaEntrada, "Status da Fila de TicketTSPEDAberturaTicket: " & StatusTicketTSPEDAberturaTicket, ArquivoLogOperacao)
                        End If
                        ' Any other status, including blank, cancels ticket opening, but the note
                        ' itself is still saved and committed.
                        If Not StatusTicketTSPEDAberturaTicket = "A" Then
                            TicketAberto = False
                            If Not ArquivoLogOperacao.Trim.Length = 0 Then
                                GravaLogOperacao(NomeArquivo, CaixaEntrada, "Não Será Aberto o Ticket.", ArquivoLogOperacao)
                            End If
                        End If
                        If TicketAberto Then
                            ' The entry-queue status is read here, but it matters only for
                            ' function "R" below.
                            TSPedB.StatusTicketTSPEDFilaNFEntradaHabilitado(ConnectionStringMYGASGER, Centralizador, CaixaEntrada, StatusTicketTSPEDFilaNFEntrada, MensagemTicketTSPEDAberturaTicket, Ambiente)
                            If Not ArquivoLogOperacao.Trim.Length = 0 Then
                                GravaLogOperacao(NomeArquivo, CaixaEntrada, "Status da Fila de StatusTicketTSPEDFilaNFEntrada: " & StatusTicketTSPEDFilaNFEntrada, ArquivoLogOperacao)
                            End If

                            ' Blank when CaixaEntrada has no row and "N" when the column is null;
                            ' the value is passed as @ImportarNotasBarradasProxDia.
                            ImportarNotasBarradasProxDiaUtil = ""

                            Str1 = "select ImportarNotasBarradasProxDiaUtil = isnull(ImportarNotasBarradasProxDiaUtil,'N')"
                            Str1 &= " from TORROREXCaixaEntrada WITH (NOLOCK)"
                            Str1 &= " where Identificacao = " & aspas(CaixaEntrada)

                            cmd.CommandText = Str1
                            rdrConsulta = cmd.ExecuteReader()
                            If rdrConsulta.Read Then
                                If Not rdrConsulta("ImportarNotasBarradasProxDiaUtil").ToString.Trim.Length = 0 Then
                                    ImportarNotasBarradasProxDiaUtil = rdrConsulta("ImportarNotasBarradasProxDiaUtil")
                                End If
                            End If
                            rdrConsulta.Close()

                            Str1 = "EXEC PrTORROREXTurboSpedTicket "
                            ' Function "A" is used for exits, for notes whose emitter equals the
                            ' CaixaEntrada, and for white-listed emitters; function "R" is used
                            ' for other entries. For example, an entry from an emitter with
                            ' FlagListaBranca "S" uses "A", while an ordinary supplier's entry
                            ' uses "R".
                            If NFE.TipoSaida Or NFE.CNPJCPFEmitente = CaixaEntrada Or FlagListaBranca = "S" Then 'SAIDAS E NOTAS DE ENTRADA DO PROPRIO EMITENTE OU DA LISTA BRANCA
                                FuncaoExecutadaTSPEDFilaNFEntrada = "A"
                                Str1 = Str1 & " @Funcao = " & aspas(FuncaoExecutadaTSPEDFilaNFEntrada) & ","
                                ' Under function "A", @IND_OPER is left out when neither flag is
                                ' set. Under function "R" it is always "0".
                                If NFE.TipoSaida Then
                                    Str1 = Str1 & " @IND_OPER = " & aspas("1") & ","
                                ElseIf NFE.TipoEntrada Then
                                    Str1 = Str1 & " @IND_OPER = " & aspas("0") & ","
                                End If
                            Else             'ENTRADAS (NOTAS DE ENTRADA DE PRODUTOS COMUNS)
                                FuncaoExecutadaTSPEDFilaNFEntrada = "R"
                                Str1 = Str1 & " @Funcao = " & aspas(FuncaoExecutadaTSPEDFilaNFEntrada) & ","
                                Str1 = Str1 & " @IND_OPER = " & aspas("0") & ","
                            End If
                            Str1 = Str1 & " @TipoArquivo = " & aspas("NFE") & ","
                            Str1 = Str1 & " @COD_MOD = " & aspas(NFE.ModeloDocumento) & ","
                            Str1 = Str1 & " @Centralizador = " & aspas(Centralizador) & ","
                            Str1 = Str1 & " @CaixaEntrada" & " = " & aspas(CaixaEntrada) & ","
                            ' CDate parses DataEmissao, and the date is sent as yyyy/MM/dd text. A
                            ' DataEmissao that is not a date throws here and goes to the main
                            ' catch.
                            Str1 = Str1 & " @DataMovimento = " & aspas(Format(CDate(NFE.DataEmissao), "yyyy/MM/dd")) & ","
                            ' NroFabricacao and SeqRecepcao are always NULL for NF-e tickets.
                            Str1 = Str1 & " @NroFabricacao = NULL,"
                            Str1 = Str1 & " @SeqRecepcao = NULL,"
                            Str1 = Str1 & " @CNPJCPFEmitente = " & aspas(NFE.CNPJCPFEmitente) & ","
                            Str1 = Str1 & " @Serie = " & aspas(NFE.Serie.Trim) & ","
                            Str1 = Str1 & " @Numero = " & aspas(NFE.Numero) & ","
                            Str1 = Str1 & " @ChaveAcessoDOC = " & aspas(NFE.ChaveAcessoNFE) & ","

                            Str1 = Str1 & " @ImportarNotasBarradasProxDia = " & aspas(ImportarNotasBarradasProxDiaUtil)
                            ' Function "R" also needs the entry-queue status "A"; function "A"
                            ' ignores that status.
                            If FuncaoExecutadaTSPEDFilaNFEntrada = "R" And Not StatusTicketTSPEDFilaNFEntrada = "A" Then
                                TicketAberto = False
                                If Not ArquivoLogOperacao.Trim.Length = 0 Then
                                    GravaLogOperacao(NomeArquivo, CaixaEntrada, "Não Será Aberto o Ticket por que FuncaoExecutada = " & FuncaoExecutadaTSPEDFilaNFEntrada & " and  StatusTicketTSPEDFilaNFEntrada <> 'A'", ArquivoLogOperacao)
                                End If
                            End If

                        End If
                        ' Runs on CmdAuxiliar under tranTICKET, so the ticket commits together
                        ' with any catalog rows.
                        If TicketAberto = True Then
                            Try
                                CmdAuxiliar.CommandText = Str1
                                CmdAuxiliar.ExecuteNonQuery()
                                TicketsProcessados = True
                                If Not ArquivoLogOperacao.Trim.Length = 0 Then
                                    GravaLogOperacao(NomeArquivo, CaixaEntrada, "Abertura do Ticket Efetuada com Sucesso.", ArquivoLogOperacao)
                                End If
                            Catch ex
                                ExceptionMsg = ex.Message
                                If Not ArquivoLogOperacao.Trim.Length = 0 Then
                                    GravaLogOperacao(NomeArquivo, CaixaEntrada, "Erro na Abertura do Ticket - " + ExceptionMsg, ArquivoLogOperacao)
                                End If
                                ' Rethrows as a plain Exception with the same message. The main
                                ' catch classifies errors only by message text, so timeout or
                                ' deadlock wording still triggers the retry, but the original
                                ' exception type and stack are lost.
                                Throw New System.Exception(ExceptionMsg)
                            End Try
                        End If
                    End If
                    ' Reads the ticket back on the same connection and transaction, so the
                    ' uncommitted row written by the procedure is visible.
                    If TicketsProcessados Then
                        UltimoTicket = ""
                        Str1 = "select Ticket from TORROREXTurboSpedTicket with (nolock)"
                        Str1 &= " where CaixaEntrada = " & aspas(CaixaEntrada)
                        Str1 &= " and ChaveAcessoDOC = " & aspas(NFE.ChaveAcessoNFE)

                        CmdAuxiliar.CommandText = Str1
                        rdrConsulta = CmdAuxiliar.ExecuteReader()
                        If rdrConsulta.Read Then
                            UltimoTicket = rdrConsulta("Ticket").ToString.Trim
                        End If
                        rdrConsulta.Close()

                        ' A missing row or a Ticket whose Val is 0 raises an exception, and the
                        ' main catch then rolls back all three transactions.
                        If Not Val(UltimoTicket) = 0 Then
                            If Not ArquivoLogOperacao.Trim.Length = 0 Then
                                GravaLogOperacao(NomeArquivo, CaixaEntrada, "Ticket Aberto com o Nro: " & UltimoTicket, ArquivoLogOperacao)
                            End If
                        Else
                            Throw New System.Exception("Ticket Não Econtrado na Verificação após a Abertura do mesmo")
                        End If
                    End If

                    'Tratamento do relacionamento entre Entrada Saida no Monitor
                    Str1 = "update RFDNFEConsultaDest set "
                    Str1 &= "CNPJCPFEmitente         = e.CNPJCPFEmitente,"
                    Str1 &= "RazaoSocialEmitente     = e.RazaoSocialEmitente,"
                    Str1 &= "IEEmitente              = e.IEEmitente,"
                    Str1 &= "DataEmissao             = e.DataEmissao,"
                    Str1 &= "ValorTotal              = e.ValorTotal,"
                    Str1 &= "StatusXMLGDFE           = e.Status,"
                    Str1 &= "DataHoraGravacaoXMLGDFE = e.DataHoraGravacao"

                    Str1 &= " from RFDNFE e with (NOLOCK)"
                    Str1 &= " where RFDNFEConsultaDest.ChaveAcessoNFE =  e.ChaveAcessoNFE"
                    Str1 &= " and   RFDNFEConsultaDest.CaixaEntrada =  e.CaixaEntrada"

                    Str1 &= " and   e.ChaveAcessoNFE = " & aspas(NFE.ChaveAcessoNFE.Trim)
                    Str1 &= " and   e.CaixaEntrada = " & aspas(CaixaEntrada)

                    cmd.CommandText = Str1
                    cmd.ExecuteNonQuery()

                    'TRATAMENTO TICKET SPED - VALIDAÇÃO DE MENSAGEM DE PRODUTOR RURAL
                    BloqueiaProdutorRural = "N"
                    Str1 = "select BloqueiaProdutorRural = isnull(e.BloqueiaProdutorRural,'N')"
                    Str1 &= " from TORROREXCaixaEntrada e with (nolock)"
                    Str1 &= " where e.Identificacao = " & aspas(CaixaEntrada)
                    cmd.CommandText = Str1
                    rdrConsulta = cmd.ExecuteReader()
                    If rdrConsulta.Read Then
                        BloqueiaProdutorRural = rdrConsulta("BloqueiaProdutorRural").ToString.Trim
                    End If
                    rdrConsulta.Close()

                    ' Applies to entry notes of a CaixaEntrada not found by IndexOf in the value
                    ' returned by LstCaixaEntradaDORMENIAFilhosRenrirex. An emitter flagged "P" is
                    ' sent to EnviarRemoverStatusX only when the caixa has BloqueiaProdutorRural
                    ' "S".
                    If TSPED = "S" And NFE.TipoEntrada And LstCaixaEntradaDORMENIAFilhosRenrirex(ConnectionStringMYGASGER).IndexOf(CaixaEntrada) < 0 And BloqueiaProdutorRural = "S" And Ativ39icmsEmitente = "P" Then
                        ' Receives ConnectionDB and cmd, which is still bound to tran, together
                        ' with the note identity and a reason text.
                        EnviarRemoverStatusX(ConnectionDB, cmd, ConnectionStringMYGASGER, True, "S", CaixaEntrada, NFE.CNPJCPFEmitente, NFE.Serie, NFE.Numero, NFE.ChaveAcessoNFE, MicroInfo, "(RFDJOB - Nota de Produtor Rural)")
                    End If

                    ' A CaixaEntrada found in that list follows two separate rules instead,
                    ' regardless of BloqueiaProdutorRural.
                    If TSPED = "S" And NFE.TipoEntrada And LstCaixaEntradaDORMENIAFilhosRenrirex(ConnectionStringMYGASGER).IndexOf(CaixaEntrada) >= 0 Then
                        If Ativ39icmsEmitente = "P" Then
                            ' max(Numero) returns a single NULL when no note references this key.
                            ' ExecuteScalar then gives DBNull, whose ToString is "", so nothing is
                            ' sent. The query runs a second time to build the reason text.
                            Str1 = "SELECT max(Numero) FROM TORROREXNota1 WITH (nolock) where NFeReferenciadas = " & aspas(NFE.ChaveAcessoNFE.ToString.Trim)
                            cmd.CommandText = Str1
                            If Not cmd.ExecuteScalar.ToString = "" Then
                                EnviarRemoverStatusX(ConnectionDB, cmd, ConnectionStringMYGASGER, True, "S", CaixaEntrada, NFE.CNPJCPFEmitente, NFE.Serie, NFE.Numero, NFE.ChaveAcessoNFE, MicroInfo, "(RFDJOB - NF DE PRODUTOR REFERENTE A NOTA DE ENTRADA N" + cmd.ExecuteScalar.ToString + ")")
                            End If
                        End If
                        ' For a self-issued entry (emitter equals CaixaEntrada), the note sent is
                        ' the one whose access key equals NFeReferenciadas exactly and whose
                        ' emitter is flagged "P". This note's number appears in the reason.
                        If NFE.CNPJCPFEmitente = CaixaEntrada Then
                            CNPJCPFEmitenteOri = ""
                            SerieSefazOri = ""
                            NumeroSefazOri = ""
                            SttqrOri = ""
                            Str1 = "SELECT  CNPJCPFEmitente, Serie, Numero, ChaveacessoNFE "
                            Str1 &= " FROM TORROREXNota1 n WITH (nolock) , Participante p WITH (nolock) "
                            Str1 &= " where n.ChaveacessoNFE = " & aspas(NFE.NFEReferenciadas.ToString.Trim)
                            Str1 &= " and n.CNPJCPFEmitente = p.Cnpjcpf"
                            Str1 &= " and p.Ativ39icms = 'P'"

                            cmd.CommandText = Str1
                            rdrConsulta = cmd.ExecuteReader()
                            If rdrConsulta.Read Then
                                CNPJCPFEmitenteOri = rdrConsulta("CNPJCPFEmitente").ToString.Trim
                                SerieSefazOri = rdrConsulta("Serie").ToString.Trim
                                NumeroSefazOri = rdrConsulta("Numero").ToString.Trim
                                SttqrOri = rdrConsulta("ChaveacessoNFE").ToString.Trim
                            End If
                            rdrConsulta.Close()
                            If Not SttqrOri = "" Then
                                ' Sends the referenced producer note, not the current one, while
                                ' tagging the reason with the current note's number.
                                EnviarRemoverStatusX(ConnectionDB, cmd, ConnectionStringMYGASGER, True, "S", CaixaEntrada, CNPJCPFEmitenteOri, SerieSefazOri, NumeroSefazOri, SttqrOri, MicroInfo, "(RFDJOB - NF DE PRODUTOR REFERENTE A NOTA DE ENTRADA N" + NFE.Numero.ToString.Trim + ")")
                            End If
                        End If
                    End If
                End If

                ' Runs on the normal path and for GuardarXmlRepositorioSomente, and is skipped
                ' entirely when SomenteBaseSemXML is True. Every earlier jump to the commit label
                ' also bypasses it.
                If Not SomenteBaseSemXML Then
                    If Not ArquivoLogOperacao.Trim.Length = 0 Then
                        GravaLogOperacao(NomeArquivo, CaixaEntrada, "XML da NFE Sera Armazenado na base ARCNFE.", ArquivoLogOperacao)
                    End If

                    If NFE.ModeloDocumento = "55" Then
                        ' Stored through PrRFDNFE on the ArcXML connection under tranATprod.
                        ' ConteudoXML is embedded as a literal in the command text, so Str1, and
                        ' with it the error log, may contain the whole XML.
                        Str1 = "exec PrRFDNFE "
                        Str1 = Str1 & " @CaixaEntrada" & Chr(9) & "    = " & aspas(CaixaEntrada) & ","
                        Str1 = Str1 & " @ChaveAcessoNFE    = " & aspas(NFE.ChaveAcessoNFE) & ","
                        Str1 = Str1 & " @DataEmissao" & Chr(9) & "    = " & SQLDate(NFE.DataEmissao, "S", "date") & ","
                        Str1 = Str1 & " @CNPJCPFEmitente   = " & aspas(NFE.CNPJCPFEmitente) & ","
                        Str1 = Str1 & " @CnpjCpf           = " & aspas(NFE.CnpjCpf) & ","
                        Str1 = Str1 & " @ConteudoXML" & Chr(9) & "    = " & aspas(ConteudoXML) & ","
                        Str1 = Str1 & " @ProtocoloXMLCancel = " & aspas(ProtocoloXMLCancel)
                        CmdAtualizaCadastroProdEmit.CommandText = Str1
                        CmdAtualizaCadastroProdEmit.ExecuteNonQuery()

                        'Certificar XML Guardado Com Sucesso
                        Str1 = "select ChaveAcessoNFE from NFEXML with (nolock)"
                        Str1 &= " where ChaveAcessoNFE = " & aspas(NFE.ChaveAcessoNFE)

                        CmdAtualizaCadastroProdEmit.CommandText = Str1
                        rdrConsulta = CmdAtualizaCadastroProdEmit.ExecuteReader()
                        If Not rdrConsulta.Read Then
                            rdrConsulta.Close()
                            Throw New System.Exception("Erro ao Certificar XML na Base ARCNFE")
                        Else
                            rdrConsulta.Close()
                            If Not ArquivoLogOperacao.Trim.Length = 0 Then
                                GravaLogOperacao(NomeArquivo, CaixaEntrada, "XML da NFE Guardado e Certificado com Sucesso!", ArquivoLogOperacao)
                            End If
                        End If
                        If GuardarXmlRepositorioSomente Then
                            GoTo pulodesviogravacao2
                        End If

                    End If
                End If


' Every path that ends normally reaches this label, including the early skips; a commit with
' nothing written simply ends an empty transaction.
pulodesviogravacao2:

                ' Commits run in this order: centralizer, then MYGASGER (catalog and ticket), then
                ' ArcXML. Each commit is independent. If a later one throws, the catch still rolls
                ' back only transactions whose Connection is set, and OleDbTransaction.Connection
                ' is Nothing once committed.
                tran.Commit()

                If Not ArquivoLogOperacao.Trim.Length = 0 And Not SomenteBaseSemXML Then
                    GravaLogOperacao(NomeArquivo, CaixaEntrada, "Commit na conexao DB (Centralizador) com Sucesso!", ArquivoLogOperacao)
                End If

                tranTICKET.Commit()
                If Not ArquivoLogOperacao.Trim.Length = 0 And Not SomenteBaseSemXML Then
                    GravaLogOperacao(NomeArquivo, CaixaEntrada, "Commit na conexao conexao DB2 (Abertura de Ticket) com Sucesso!", ArquivoLogOperacao)
                End If

                tranATprod.Commit()
                If Not ArquivoLogOperacao.Trim.Length = 0 And Not SomenteBaseSemXML Then
                    GravaLogOperacao(NomeArquivo, CaixaEntrada, "Commit na conexao DBX (Guarda do XML) com Sucesso!", ArquivoLogOperacao)
                End If

                If Not ArquivoLogOperacao.Trim.Length = 0 And Not SomenteBaseSemXML Then
                    GravaLogOperacao(NomeArquivo, CaixaEntrada, "Commit Total da Transacao da NFE Efetuado com Sucesso!", ArquivoLogOperacao)
                End If

                ' Connections are closed only after all three commits; a close failure would still
                ' land in the main catch.
                If ConnectionDB.State = ConnectionState.Open Then
                    ConnectionDB.Close()
                End If

                If ConnectionDBAuxiliar.State = ConnectionState.Open Then
                    ConnectionDBAuxiliar.Close()
                End If
                If ConnectionDBAtualizaCadastroProdEmit.State = ConnectionState.Open Then
                    ConnectionDBAtualizaCadastroProdEmit.Close()
                End If

                ' The commands are released after success; a later call creates new ones.
                cmd = Nothing
                CmdAuxiliar = Nothing
                CmdAtualizaCadastroProdEmit = Nothing

                If Not ArquivoLogOperacao.Trim.Length = 0 And Not SomenteBaseSemXML Then
                    GravaLogOperacao(NomeArquivo, CaixaEntrada, "Transmissão NFE Concluída", ArquivoLogOperacao)
                End If
                ' ProblemaCelera is reset to False on success, even if a transient error happened
                ' on an earlier pass.
                ProblemaCelera = False
                Exit While
            Catch ex
                ' The message combines the error text with the last SQL built, which identifies
                ' the statement that failed.
                Ocorrencia = ex.Message
                Msg_File_Log = "Mensagem do Processamento: " & Ocorrencia & " -> SQL: " & Str1

                If Not ArquivoLogOperacao.Trim.Length = 0 Then
                    GravaLogOperacao(NomeArquivo, CaixaEntrada, Msg_File_Log, ArquivoLogOperacao)
                End If
                ' Rolls back only while the connection is open and the transaction is still live.
                ' After a commit, OleDbTransaction.Connection is Nothing, so already committed
                ' transactions are skipped.
                If ConnectionDB.State = ConnectionState.Open AndAlso tran.Connection IsNot Nothing Then
                    tran.Rollback()
                End If
                If ConnectionDBAtualizaCadastroProdEmit.State = ConnectionState.Open AndAlso tranATprod.Connection IsNot Nothing Then
                    tranATprod.Rollback()
                End If

                If ConnectionDBAuxiliar.State = ConnectionState.Open AndAlso tranTICKET.Connection IsNot Nothing Then
                    tranTICKET.Rollback()
                End If

                ' Only the centralizer is closed here. The other two stay open until the next pass
                ' closes them at the top of the loop or the final throw path below closes them.
                If ConnectionDB.State = ConnectionState.Open Then
                    ConnectionDB.Close()
                End If

                'QUANDO A MENSAGEM DO ERRO FAZ REFERENCIA DE Primary Key A Nota Já Existe no Banco de Dados Centralizador
                If Ocorrencia.ToUpper.IndexOf("PRIMARY KEY") >= 0 Then
                    If NFE.TipoSaida And Not Val(NFE.Numero) = Val(NFE.NumeroNFE) Then
                        'Nota de saida preferencia pela numeração do NumeroNFE já processada.
                        If Not ArquivoLogOperacao.Trim.Length = 0 Then
                            GravaLogOperacao(NomeArquivo, CaixaEntrada, "Nota de Saída Não Gerada Pelo TORROREXMonitor. Assumindo o Numero = NumeroNFE.", ArquivoLogOperacao)
                        End If
                        NFE.Numero = NFE.NumeroNFE
                        Continue While
                    End If
                End If
                ' EXCEDIDO, TEMPO, TIMEOUT, DEADLOCK and BROKEN are searched in the upper-cased
                ' message, while DBNETLIB and SQLOLEDB are searched in the message as it is. Any
                ' match marks the error as transient.
                If (Not InStr(Ocorrencia.ToUpper, "EXCEDIDO") = 0 Or _
                    Not InStr(Ocorrencia.ToUpper, "TEMPO") = 0 Or _
                    Not InStr(Ocorrencia.ToUpper, "TIMEOUT") = 0 Or _
                    Not InStr(Ocorrencia.ToUpper, "DEADLOCK") = 0 Or _
                    Not InStr(Ocorrencia.ToUpper, "BROKEN") = 0 Or _
                    Not InStr(Ocorrencia, "DBNETLIB") = 0 Or _
                    Not InStr(Ocorrencia, "SQLOLEDB") = 0) Then
                    ProblemaCelera = True
                    ' Only the first transient error leads to a retry. A second one falls through
                    ' to the throw with ProblemaCelera still True, so the caller can tell that the
                    ' failure looked transient.
                    If FlagPrimeiraVez Then
                        FlagPrimeiraVez = False
                        If Not ArquivoLogOperacao.Trim.Length = 0 Then
                            GravaLogOperacao(NomeArquivo, CaixaEntrada, "Mensagem do Processamento: Tentar Inserir no Banco de Dados Mais uma Vez.", ArquivoLogOperacao)
                        End If
                        Continue While
                    End If
                Else
                    ' Any other error is reported as not transient and is never retried.
                    ProblemaCelera = False
                End If
                ' The remaining open connections are closed before the error leaves the method.
                If ConnectionDBAuxiliar.State = ConnectionState.Open Then
                    ConnectionDBAuxiliar.Close()
                End If
                If ConnectionDBAtualizaCadastroProdEmit.State = ConnectionState.Open Then
                    ConnectionDBAtualizaCadastroProdEmit.Close()
                End If
                ' A new plain Exception carries the message plus the SQL text; the original
                ' exception type is not kept.
                Throw New System.Exception(Msg_File_Log)
            End Try
        End While
    End Sub

End Class

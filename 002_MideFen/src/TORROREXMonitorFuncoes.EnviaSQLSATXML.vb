Imports System.Data.OleDb
Imports System.Net

Partial Public Class TORROREXMonitorFuncoes

    ''' <summary>
    ''' Records one SAT document in three databases, each under its own transaction: the header and
    ''' items go to the centralizer base, the ticket opening goes to the position base, and the XML
    ''' goes to the repository. All three commit together at the end or roll back together in the
    ''' handler. ByRef ProblemaCelera tells the caller whether the last failure looked like a
    ''' timeout or connection fault. When that happens, the whole method runs once more from
    ''' Tenta_Inserir_Celera.
    ''' </summary>
    Sub EnviaSQLSATXML(ByVal ConnectionStringDBCentralizador As String, _
                       ByVal ConnectionStringMYGASGER As String, _
                       ByVal ConnectionStringArcXML As String, _
                       ByVal ArquivoLogOperacao As String, _
                       ByVal NomeArquivoUpload As String, _
                       ByVal CaixaEntrada As String, _
                       ByRef SAT As SATLido.NFEEstrutura, _
                       ByRef TabItens As DataTable, _
                       ByRef ProblemaCelera As Boolean, _
                       ByVal ExecucaoAdHoc As String, _
                       ByVal Centralizador As String, _
                       ByVal TSPED As String, _
                       ByVal SomenteBaseSemXML As Boolean, _
                       ByVal GuardarXmlRepositorioSomente As Boolean)


        Dim Produto As String = "<indefinido>"
        ' The machine identity comes from DNS. The host name is split at the dots, and the first
        ' label is uppercased, trimmed and cut to 30 characters. For example, "pdv01.loja.local"
        ' becomes "PDV01". That value is written to the Microcomputador column on every insert and
        ' update.
        Dim MeuEnderecoIP As IPHostEntry = Dns.GetHostEntry(Dns.GetHostName())
        Produto = MeuEnderecoIP.HostName
        Dim LetraEmpresa As String() = Split(Produto, ".")

        If LetraEmpresa(0) IsNot Nothing Then
            Produto = Left(UCase(Trim(LetraEmpresa(0))), 30)
        End If

        Dim StatusPosLeitura As String = "0"
        Dim ArcPosicao As New OleDbConnection
        Dim OledbAtu2 As New OleDbCommand
        Dim ConectMygasger As New OleDbConnection
        Dim OledbCommand As New OleDbCommand
        Dim RSQL As String = ""
        Dim ArcXml As New OleDbConnection
        Dim OledbAtuXML As New OleDbCommand
        ' PrimeiraExec allows exactly one retry. It is set to False before the jump back to
        ' Tenta_Inserir_Celera and is never reset, so a second matching failure falls through to
        ' the final Throw.
        Dim PrimeiraExec As Boolean = True
        Dim rdoPosicao As OleDbDataReader
        Dim TransCentral As OleDbTransaction
        Dim TransXML As OleDbTransaction
        Dim TransPosicao As OleDbTransaction

' This is the retry entry point. Any connection still open from the failed pass is closed first,
' because ADO.NET refuses to change ConnectionString on an open connection.
Tenta_Inserir_Celera:
        If ConectMygasger.State = ConnectionState.Open Then ConectMygasger.Close()
        If ArcPosicao.State = ConnectionState.Open Then ArcPosicao.Close()
        If ArcXml.State = ConnectionState.Open Then ArcXml.Close()

        ArcPosicao.ConnectionString = ConnectionStringMYGASGER
        OledbAtu2.Connection = ArcPosicao

        ArcXml.ConnectionString = ConnectionStringArcXML
        OledbAtuXML.Connection = ArcXml

        ConectMygasger.ConnectionString = ConnectionStringDBCentralizador
        OledbCommand.Connection = ConectMygasger

        ' A failure to open a connection or start a transaction is rethrown from this block before
        ' the main Try begins. That kind of failure never reaches the timeout classification or
        ' the retry below.
        Try
            If ConectMygasger.State = ConnectionState.Closed Then
                ConectMygasger.Open()
                OledbCommand.CommandTimeout = 60
            End If

            If ArcPosicao.State = ConnectionState.Closed Then
                ArcPosicao.Open()
                OledbAtu2.CommandTimeout = 60
            End If

            If ArcXml.State = ConnectionState.Closed Then
                ArcXml.Open()
                OledbAtuXML.CommandTimeout = 60
            End If

            ' Each connection gets its own local transaction, and its command is bound to it.
            ' Every statement below then joins the transaction of the connection it runs on.
            TransCentral = ConectMygasger.BeginTransaction()
            OledbCommand.Transaction = TransCentral

            TransXML = ArcXml.BeginTransaction()
            OledbAtuXML.Transaction = TransXML

            TransPosicao = ArcPosicao.BeginTransaction()
            OledbAtu2.Transaction = TransPosicao
        Catch
            If ConectMygasger.State = ConnectionState.Open Then
                ConectMygasger.Close()
            End If
            If ArcPosicao.State = ConnectionState.Open Then
                ArcPosicao.Close()
            End If
            If ArcXml.State = ConnectionState.Open Then
                ArcXml.Close()
            End If
            Throw
        End Try

        Try

            ' With GuardarXmlRepositorioSomente set, the base-side steps are skipped: RFDSAT, the
            ' items and the ticket. Execution goes straight to the XML storage section, which
            ' still runs unless SomenteBaseSemXML is set.
            If GuardarXmlRepositorioSomente Then
                If Not ArquivoLogOperacao.Trim.Length = 0 Then
                    Call GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "Indicado para Guardar o XML somente no Repositório ARC. Pula todas as etapas na Base Local.", ArquivoLogOperacao)
                End If
            Else
                ' Acao starts as "I" (insert) and becomes "A" once a row with the same
                ' CaixaEntrada and access key is found. The stored date and number are kept so a
                ' later ticket can reuse them.
                Dim Acao As String = "I"
                Dim StatusArquivoBanco As String = ""
                Dim DataSATBanco As String = ""
                Dim NumeroSATBanco As String = ""
                RSQL = "select NumeroNFE, DataEmissao, Status from RFDSAT with (nolock)"
                RSQL = RSQL & " where CaixaEntrada = " & aspas(CaixaEntrada)
                RSQL = RSQL & " and ChaveAcessoNFE = " & aspas(SAT.ChaveAcessoNFE)
                OledbCommand.CommandText = RSQL
                ' The reader holds the centralizer connection until it is closed. Each exit path
                ' below closes it before the next command runs on that connection.
                rdoPosicao = OledbCommand.ExecuteReader()
                If rdoPosicao.Read Then
                    Acao = "A"
                    StatusArquivoBanco = rdoPosicao("Status").ToString.Trim
                    ' The stored emission date is kept as text in "dd/MM/yyyy" form. It is parsed
                    ' again with CDate when the ticket is opened for an existing row.
                    DataSATBanco = Format(CDate(rdoPosicao("DataEmissao")), "dd/MM/yyyy")
                    NumeroSATBanco = rdoPosicao("NumeroNFE").ToString.Trim

                    ' This pairing jumps directly to the commits. No RFDSAT row, item, ticket or
                    ' XML is written, so the stored record keeps status "7".
                    If StatusArquivoBanco = "7" And SAT.Status = "4" Then
                        ' Quando o Arquivo do PDV Originalmente Apresentava um Cancelamento talvez o Opersys 
                        ' possa gerar um Cancelamento, então deve ser evitado este constrangimento
                        rdoPosicao.Close()
                        ' Desvio de Fluxo do Programa
                        GoTo Trata_Pos_Leitura
                    End If
                End If
                rdoPosicao.Close()

                ' An update for status "7" starts with an empty SET clause. It then picks up only
                ' the shared tail below: Microcomputador, Status, ChaveAcessoNFECanceladora,
                ' DataHoraGravacao and NomeArquivoUpload. Every other column keeps its stored
                ' value.
                If Acao = "A" And SAT.Status = "7" Then
                    RSQL = "update RFDSAT set "
                ElseIf TSPED = "S" And Acao = "A" And ExecucaoAdHoc.Trim.Length = 0 Then
                    If Not ArquivoLogOperacao.Trim.Length = 0 Then
                        Call GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "XML do SAT ja Se encontra na Base de Dados com o Status [" & StatusArquivoBanco.Trim & "]. Atualização não será sobreposta.", ArquivoLogOperacao)
                        Call GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "Interrompendo transmissão do XML", ArquivoLogOperacao)
                    End If

                    Dim TicketDOCRFD As String = ""
                    RSQL = "select Ticket from TORROREXTurboSpedTicket with (nolock)"
                    RSQL = RSQL & " where CaixaEntrada = " & aspas(CaixaEntrada)
                    RSQL = RSQL & " and ChaveAcessoDOC = " & aspas(SAT.ChaveAcessoNFE)


                    OledbAtu2.CommandText = RSQL
                    rdoPosicao = OledbAtu2.ExecuteReader
                    If rdoPosicao.Read Then
                        TicketDOCRFD = rdoPosicao("Ticket").ToString.Trim
                    End If
                    rdoPosicao.Close()
                    ' Val of an empty or non-numeric ticket gives 0. So "no row" and "ticket 0"
                    ' both count as missing and lead to the forced ticket opening.
                    If Not Val(TicketDOCRFD) = 0 Then
                        If Not ArquivoLogOperacao.Trim.Length = 0 Then
                            Call GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "Detectado Ticket Aberto com o Nro: " & TicketDOCRFD, ArquivoLogOperacao)
                        End If
                    Else
                        If Not ArquivoLogOperacao.Trim.Length = 0 Then
                            Call GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "NÃO Detectado Ticket Existente para esta Chave. Ticket Será Aberto Compulsoriamente", ArquivoLogOperacao)
                        End If
                        ' This jumps over the RFDSAT write and the items. Acao is still "A", so
                        ' the ticket uses the date and number read from the stored row. The ticket
                        ' is opened only if the later condition holds: AmbienteSubmetido is "1" or
                        ' status is "7".
                        GoTo MovBaseB2BTurboSped
                    End If

                    ' Desvio de Fluxo do Programa
                    GoTo Trata_Pos_Leitura

                ElseIf Acao = "I" Then


                    ' Verifica Existencia do Registro de Ponto de Venda SAT
                    RSQL = "select CaixaEntrada, nserieSAT from TORROREXCaixaEntradaEquipamentoSAT with (NOLOCK)"
                    RSQL += " where CaixaEntrada = " & aspas(CaixaEntrada)
                    RSQL += " and nserieSAT = " & aspas(SAT.nserieSAT)
                    OledbCommand.CommandText = RSQL
                    rdoPosicao = OledbCommand.ExecuteReader()
                    ' This holds the result of Read(): True when the equipment serial is already
                    ' registered for this CaixaEntrada. It is read before the reader is closed,
                    ' and then the reader is released.
                    Dim SERIENOTFRANCHISING As Object = rdoPosicao.Read()
                    rdoPosicao.Close()
                    If Not SERIENOTFRANCHISING Then
                        ' Cria automaticamente o Numero de Serie não cadastrado ainda fazer isto, devido o XML cumprir este requisito
                        RSQL = "insert TORROREXCaixaEntradaEquipamentoSAT ("
                        RSQL += "CaixaEntrada,"
                        RSQL += "nserieSAT,"
                        RSQL += "CodigoLocal,"
                        RSQL += "Ativo"
                        RSQL += ") values ("
                        RSQL += aspas(CaixaEntrada) & ","
                        RSQL += aspas(SAT.nserieSAT) & ","
                        RSQL += aspas("") & ","
                        RSQL += aspas("S") & ")"
                        OledbCommand.CommandText = RSQL
                        OledbCommand.ExecuteNonQuery()
                    End If

                    RSQL = "insert RFDSAT ("
                    RSQL += "CaixaEntrada,"
                    RSQL += "ChaveAcessoNFE,"
                    RSQL += "nserieSAT,"
                    RSQL += "NumeroNFE,"
                    RSQL += "ModeloDocumento,"
                    RSQL += "DataEmissao,"
                    RSQL += "HoraEmissao,"
                    RSQL += "numeroCaixa,"
                    RSQL += "Status,"
                    RSQL += "CnpjCpf,"
                    RSQL += "RazaoSocial,"
                    RSQL += "ValorICMS,"
                    RSQL += "TotalProduto,"
                    RSQL += "ValorOutras,"
                    RSQL += "Desconto,"
                    RSQL += "TotalPIS,"
                    RSQL += "TotalCOFINS,"
                    RSQL += "TotalPISST,"
                    RSQL += "TotalCOFINSST,"
                    RSQL += "TotalServicos,"
                    RSQL += "ValorISS,"
                    RSQL += "TotalPISServicos,"
                    RSQL += "TotalCOFINSServicos,"
                    RSQL += "TotalPISServicosST,"
                    RSQL += "TotalCOFINSServicosST,"
                    RSQL += "vDescSubtot,"
                    RSQL += "vAcresSubtot,"
                    RSQL += "vCFeLei12741,"
                    RSQL += "ValorTotal,"
                    RSQL += "ObsContribuinte,"
                    RSQL += "VersaoNF,"
                    RSQL += "Microcomputador,"
                    RSQL += "DataHoraGravacao,"
                    RSQL += "NomeArquivoUpload"
                    RSQL += ") values ("
                    RSQL += aspas(CaixaEntrada) & ","
                    RSQL += aspas(SAT.ChaveAcessoNFE) & ","
                    RSQL += aspas(SAT.nserieSAT) & ","

                    ' Val keeps only the leading numeric part of the number. For example, "000123"
                    ' is written as 123, and text with no leading digits is written as 0.
                    RSQL += CStr(Val(SAT.NumeroNFE)) & ","
                    RSQL += aspas(SAT.ModeloDocumento) & ","
                    RSQL += SQLDate(SAT.DataEmissao, "S", "date") & ","
                    RSQL += aspas(SAT.HoraEmissao) & ","
                    RSQL += aspas(SAT.numeroCaixa) & ","

                    RSQL += aspas(SAT.Status) & ","

                    RSQL += aspas(SAT.CnpjCpf) & ","
                    RSQL += aspas(SAT.RazaoSocial) & ","

                    RSQL += SQLDecimal(SAT.ValorICMS) & ","
                    RSQL += SQLDecimal(SAT.TotalProduto) & ","
                    RSQL += SQLDecimal(SAT.ValorOutras) & ","
                    RSQL += SQLDecimal(SAT.Desconto) & ","

                    RSQL += SQLDecimal(SAT.TotalPIS) & ","
                    RSQL += SQLDecimal(SAT.TotalCOFINS) & ","
                    RSQL += SQLDecimal(SAT.TotalPISST) & ","
                    RSQL += SQLDecimal(SAT.TotalCOFINSST) & ","

                    RSQL += SQLDecimal(SAT.TotalServicos) & ","
                    RSQL += SQLDecimal(SAT.ValorISS) & ","
                    RSQL += SQLDecimal(SAT.TotalPISServicos) & ","
                    RSQL += SQLDecimal(SAT.TotalCOFINSServicos) & ","
                    RSQL += SQLDecimal(SAT.TotalPISServicosST) & ","
                    RSQL += SQLDecimal(SAT.TotalCOFINSServicosST) & ","
                    RSQL += SQLDecimal(SAT.vDescSubtot) & ","
                    RSQL += SQLDecimal(SAT.vAcresSubtot) & ","
                    RSQL += SQLDecimal(SAT.vCFeLei12741) & ","
                    RSQL += SQLDecimal(SAT.ValorTotal) & ","
                    RSQL += aspas(SAT.ObsContribuinte) & ","
                    RSQL += aspas(SAT.VersaoNF) & ","

                    ' Produto is the host label derived at the start of the method, not a product
                    ' code.
                    RSQL += aspas(Produto) & ","


                    RSQL += "Getdate(),"

                    ' The upload file name is cut to its first 80 characters.
                    RSQL += aspas(Mid(NomeArquivoUpload, 1, 80)) & ")"

                    ' An insert is already a complete statement here. The jump skips the shared
                    ' SET tail that only the update branches need.
                    GoTo Grava_Registro_SAT

                ElseIf Acao = "A" Then

                    ' Monta Alteracao
                    RSQL = "update RFDSAT set "

                    ' Comeca Status , pois sena vai atualizar
                    RSQL += "nserieSAT = " & aspas(SAT.nserieSAT) & ","
                    RSQL += "NumeroNFE = " & CStr(Val(SAT.NumeroNFE)) & ","
                    RSQL += "ModeloDocumento = " & aspas(SAT.ModeloDocumento) & ","
                    RSQL += "DataEmissao = " & SQLDate(SAT.DataEmissao, "S", "date") & ","
                    RSQL += "HoraEmissao = " & aspas(SAT.HoraEmissao) & ","
                    RSQL += "numeroCaixa = " & aspas(SAT.numeroCaixa) & ","
                    RSQL += "CnpjCpf = " & aspas(SAT.CnpjCpf) & ","
                    RSQL += "RazaoSocial = " & aspas(SAT.RazaoSocial) & ","

                    RSQL += "ValorICMS = " & SQLDecimal(SAT.ValorICMS) & ","
                    RSQL += "TotalProduto = " & SQLDecimal(SAT.TotalProduto) & ","
                    RSQL += "ValorOutras = " & SQLDecimal(SAT.ValorOutras) & ","
                    RSQL += "Desconto = " & SQLDecimal(SAT.Desconto) & ","

                    RSQL += "TotalPIS = " & SQLDecimal(SAT.TotalPIS) & ","
                    RSQL += "TotalCOFINS = " & SQLDecimal(SAT.TotalCOFINS) & ","
                    RSQL += "TotalPISST = " & SQLDecimal(SAT.TotalPISST) & ","
                    RSQL += "TotalCOFINSST = " & SQLDecimal(SAT.TotalCOFINSST) & ","

                    RSQL += "TotalServicos = " & SQLDecimal(SAT.TotalServicos) & ","
                    RSQL += "ValorISS = " & SQLDecimal(SAT.ValorISS) & ","
                    RSQL += "TotalPISServicos = " & SQLDecimal(SAT.TotalPISServicos) & ","
                    RSQL += "TotalCOFINSServicos = " & SQLDecimal(SAT.TotalCOFINSServicos) & ","
                    RSQL += "TotalPISServicosST = " & SQLDecimal(SAT.TotalPISServicosST) & ","
                    RSQL += "TotalCOFINSServicosST = " & SQLDecimal(SAT.TotalCOFINSServicosST) & ","
                    RSQL += "vDescSubtot = " & SQLDecimal(SAT.vDescSubtot) & ","
                    RSQL += "vAcresSubtot = " & SQLDecimal(SAT.vAcresSubtot) & ","
                    RSQL += "vCFeLei12741 = " & SQLDecimal(SAT.vCFeLei12741) & ","
                    RSQL += "ValorTotal = " & SQLDecimal(SAT.ValorTotal) & ","
                    RSQL += "ObsContribuinte = " & aspas(SAT.ObsContribuinte) & ","
                    RSQL += "VersaoNF = " & aspas(SAT.VersaoNF) & ","

                End If

                ' This tail is shared by both update branches. Each segment ends with a comma, and
                ' the final NomeArquivoUpload assignment closes the list before the WHERE clause.
                RSQL += "Microcomputador = " & aspas(Produto) & ","
                RSQL += "Status = " & aspas(SAT.Status) & ","

                ' Aguarda Status final para Atualizar
                If SAT.Status = "7" Then
                    ' Only status "7" records the canceling access key and logs the original and
                    ' canceling keys together.
                    RSQL += "ChaveAcessoNFECanceladora = " & aspas(SAT.ChaveAcessoNFECanceladora) & ","
                    If Not ArquivoLogOperacao.Trim.Length = 0 Then
                        Call GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "Processo de Cancelamento. ChaveOriginal: " & SAT.ChaveAcessoNFE & " - ChaveAcessoNFECanceladora: " & SAT.ChaveAcessoNFECanceladora, ArquivoLogOperacao)
                    End If
                End If
                RSQL += " DataHoraGravacao = getdate(),"
                RSQL += " NomeArquivoUpload = " & aspas(Mid(NomeArquivoUpload, 1, 80))
                RSQL += " where CaixaEntrada = " & aspas(CaixaEntrada)
                RSQL += " and ChaveAcessoNFE = " & aspas(SAT.ChaveAcessoNFE)

' Both the insert and the update run from here, on the centralizer transaction.
Grava_Registro_SAT:
                OledbCommand.CommandText = RSQL
                OledbCommand.ExecuteNonQuery()

                ' A status "7" update leaves the stored items as they are. An insert with status
                ' "7" still writes its items below.
                If Acao = "A" And SAT.Status = "7" Then
                    ' Caso Cancelamento, não mexe em nada mais, pois seria irrelevante
                Else
                    ' The items for this key are deleted before they are reinserted. Processing
                    ' the same file again therefore replaces the items instead of duplicating
                    ' them.
                    RSQL = "delete from RFDSATItem"
                    RSQL += " where CaixaEntrada = " & aspas(CaixaEntrada)
                    RSQL += " and ChaveAcessoNFE = " & aspas(SAT.ChaveAcessoNFE)
                    OledbCommand.CommandText = RSQL
                    OledbCommand.ExecuteNonQuery()

                    ' The loop starts at row index 1 and runs to Count - 1. Sequencial takes the
                    ' row index itself, so the first inserted item gets Sequencial 1. An empty
                    ' table inserts nothing.
                    For i As Integer = 1 To TabItens.Rows.Count - 1

                        RSQL = "insert into RFDSATItem ("
                        RSQL += "CaixaEntrada,"
                        RSQL += "ChaveAcessoNFE,"
                        RSQL += "Sequencial,"
                        RSQL += "TipoItem,"
                        RSQL += "CodigoProduto,"
                        RSQL += "EAN,"
                        RSQL += "NCM,"
                        RSQL += "Descricao,"
                        RSQL += "Unidade,"
                        RSQL += "Qtde,"
                        RSQL += "ValUni,"
                        RSQL += "ValBrt,"

                        RSQL += "DescontoItem,"
                        RSQL += "ValorOutrasItem,"
                        RSQL += "vRatDesc,"
                        RSQL += "vRatAcr,"
                        RSQL += "ValTot,"

                        RSQL += "CFOPItem,"
                        RSQL += "OrigemMercadoria,"
                        RSQL += "Tributacao,"
                        RSQL += "ValorBaseICMS,"
                        RSQL += "ICMS,"
                        RSQL += "ValorICMS,"
                        RSQL += "TributacaoPIS,"
                        RSQL += "ValorBasePIS,"
                        RSQL += "PIS,"
                        RSQL += "ValorPIS,"
                        RSQL += "TributacaoCOFINS,"
                        RSQL += "ValorBaseCOFINS,"
                        RSQL += "COFINS,"
                        RSQL += "ValorCOFINS,"

                        RSQL += "CodigoServicoISS,"
                        RSQL += "ISSQNvDeduc,"
                        RSQL += "ISSQNvBC,"
                        RSQL += "ISS,"
                        RSQL += "ValorISS,"

                        RSQL += "infAdProd,"
                        RSQL += "xCampoDet,"
                        RSQL += "xTextoDet,"
                        RSQL += "qTrib,"
                        RSQL += "CEST"

                        RSQL += ") values ("
                        RSQL += aspas(CaixaEntrada) & ","
                        RSQL += aspas(SAT.ChaveAcessoNFE) & ","
                        RSQL += Format(i, "#0") & ","
                        RSQL += aspas(TabItens.Rows(i).Item("TipoItem").ToString.Trim) & ","
                        RSQL += aspas(TabItens.Rows(i).Item("CodigoProduto").ToString.Trim) & ","
                        RSQL += aspas(TabItens.Rows(i).Item("EAN").ToString.Trim) & ","
                        RSQL += aspas(TabItens.Rows(i).Item("NCM").ToString.Trim) & ","
                        RSQL += aspas(TabItens.Rows(i).Item("Descricao").ToString.Trim) & ","
                        RSQL += aspas(TabItens.Rows(i).Item("Unidade").ToString.Trim) & ","

                        ' The numeric columns are passed to SQLDecimal as trimmed text from the
                        ' DataTable cells, while the code and description columns are quoted with
                        ' aspas.
                        RSQL += SQLDecimal(TabItens.Rows(i).Item("Qtde").ToString.Trim) & ","
                        RSQL += SQLDecimal(TabItens.Rows(i).Item("ValUni").ToString.Trim) & ","
                        RSQL += SQLDecimal(TabItens.Rows(i).Item("ValBrt").ToString.Trim) & ","

                        RSQL += SQLDecimal(TabItens.Rows(i).Item("DescontoItem").ToString.Trim) & ","
                        RSQL += SQLDecimal(TabItens.Rows(i).Item("ValorOutrasItem").ToString.Trim) & ","
                        RSQL += SQLDecimal(TabItens.Rows(i).Item("vRatDesc").ToString.Trim) & ","
                        RSQL += SQLDecimal(TabItens.Rows(i).Item("vRatAcr").ToString.Trim) & ","
                        RSQL += SQLDecimal(TabItens.Rows(i).Item("ValTot").ToString.Trim) & ","

                        RSQL += aspas(TabItens.Rows(i).Item("CFOPItem").ToString.Trim) & ","
                        RSQL += aspas(TabItens.Rows(i).Item("OrigemMercadoria").ToString.Trim) & ","
                        RSQL += aspas(TabItens.Rows(i).Item("Tributacao").ToString.Trim) & ","

                        RSQL += SQLDecimal(TabItens.Rows(i).Item("ValorBaseICMS").ToString.Trim) & ","
                        RSQL += SQLDecimal(TabItens.Rows(i).Item("ICMS").ToString.Trim) & ","
                        RSQL += SQLDecimal(TabItens.Rows(i).Item("ValorICMS").ToString.Trim) & ","

                        RSQL += aspas(TabItens.Rows(i).Item("TributacaoPIS").ToString.Trim) & ","
                        RSQL += SQLDecimal(TabItens.Rows(i).Item("ValorBasePIS").ToString.Trim) & ","
                        RSQL += SQLDecimal(TabItens.Rows(i).Item("PIS").ToString.Trim) & ","
                        RSQL += SQLDecimal(TabItens.Rows(i).Item("ValorPIS").ToString.Trim) & ","

                        RSQL += aspas(TabItens.Rows(i).Item("TributacaoCOFINS").ToString.Trim) & ","
                        RSQL += SQLDecimal(TabItens.Rows(i).Item("ValorBaseCOFINS").ToString.Trim) & ","
                        RSQL += SQLDecimal(TabItens.Rows(i).Item("COFINS").ToString.Trim) & ","
                        RSQL += SQLDecimal(TabItens.Rows(i).Item("ValorCOFINS").ToString.Trim) & ","

                        RSQL += aspas(TabItens.Rows(i).Item("CodigoServicoISS").ToString.Trim) & ","
                        RSQL += SQLDecimal(TabItens.Rows(i).Item("ISSQNvDeduc").ToString.Trim) & ","
                        RSQL += SQLDecimal(TabItens.Rows(i).Item("ISSQNvBC").ToString.Trim) & ","
                        RSQL += SQLDecimal(TabItens.Rows(i).Item("ISS").ToString.Trim) & ","
                        RSQL += SQLDecimal(TabItens.Rows(i).Item("ValorISS").ToString.Trim) & ","

                        RSQL += aspas(TabItens.Rows(i).Item("infAdProd").ToString.Trim) & ","

                        RSQL += aspas(TabItens.Rows(i).Item("xCampoDet").ToString.Trim) & ","
                        RSQL += aspas(TabItens.Rows(i).Item("xTextoDet").ToString.Trim) & ","

                        RSQL += SQLDecimal(TabItens.Rows(i).Item("qTrib").ToString.Trim) & ","

                        RSQL += aspas(TabItens.Rows(i).Item("CEST").ToString.Trim) & ")"

                        OledbCommand.CommandText = RSQL
                        OledbCommand.ExecuteNonQuery()

                    Next i

                End If

' Reached by normal flow after the RFDSAT write, or by the jump used when an existing row has no
' ticket yet.
MovBaseB2BTurboSped:
                ' This flag becomes True only after PrTORROREXTurboSpedTicket runs without an
                ' error. It decides whether the ticket is checked again afterwards.
                Dim PROBLEMTA_COM_MODELAGEM_B2B = False

                Dim TICKET_ORIGINALMENTE_ABERTO As String = ""

                If Not ArquivoLogOperacao.Trim.Length = 0 And Not SomenteBaseSemXML Then
                    Call GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "Parametros para Abertura do Ticket - SAT.CaixaEntrada: " & SAT.CaixaEntrada _
                                                                               & " / TSPED: " & TSPED & " / Ambiente: " & SAT.AmbienteSubmetido.Trim _
                                                                               & " - Chave: " & SAT.ChaveAcessoNFE _
                                                                               & " - ACAO: " & Acao _
                                                                               & " - Status do SAT: " & SAT.Status, ArquivoLogOperacao)
                End If

                ' A ticket is opened only in these conditions: the document's own CaixaEntrada
                ' equals the CaixaEntrada parameter, TSPED is "S", and either AmbienteSubmetido is
                ' "1" or the call is a status "7" update of an existing row.
                If SAT.CaixaEntrada = CaixaEntrada And TSPED = "S" And (SAT.AmbienteSubmetido.Trim = "1" Or (Acao = "A" And SAT.Status = "7")) Then

                    If Not ArquivoLogOperacao.Trim.Length = 0 Then
                        Call GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "Entrou para Abrir Ticket.", ArquivoLogOperacao)
                    End If

                    Dim DataTicket As String = ""
                    Dim NumeroTicket As String = ""

                    ' An insert uses the incoming date and number. An update uses the ones read
                    ' from the stored row, so the ticket matches what was first recorded.
                    If Acao = "I" Then
                        DataTicket = SAT.DataEmissao
                        NumeroTicket = SAT.NumeroNFE
                    ElseIf Acao = "A" Then
                        DataTicket = DataSATBanco
                        NumeroTicket = NumeroSATBanco
                    End If

                    ' Nunca Permite Duplicidade , pois nunca sobrepoe!


                    RSQL = "SELECT  TicketTSPEDAberturaTicket = isnull(TicketTSPEDAberturaTicket,'P')"
                    RSQL += " FROM	TORROREXCaixaEntrada WITH (NOLOCK)"
                    RSQL += " WHERE	Centralizador	= " & aspas(Centralizador)
                    RSQL += " AND    Identificacao	= " & aspas(CaixaEntrada)


                    OledbAtu2.CommandText = RSQL

                    ' ExecuteScalar needs the CaixaEntrada row for this Centralizador to exist.
                    ' With no row it returns Nothing, and ToString throws, which the outer handler
                    ' logs and rolls back. A NULL column comes back as "P" because of isnull.
                    TICKET_ORIGINALMENTE_ABERTO = OledbAtu2.ExecuteScalar.ToString().Trim()

                    If Not ArquivoLogOperacao.Trim.Length = 0 Then
                        Call GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "Status da Fila de TicketTSPEDAberturaTicket: " & TICKET_ORIGINALMENTE_ABERTO, ArquivoLogOperacao)
                    End If

                    RSQL = "EXEC PrTORROREXTurboSpedTicket "
                    RSQL += " @Funcao = 'A',"
                    RSQL += " @TipoArquivo = " & aspas("SAT") & ","
                    ' The COD_MOD value is taken from characters 21 and 22 of the access key.
                    RSQL += " @COD_MOD = " & aspas(Mid(SAT.ChaveAcessoNFE, 21, 2)) & ","
                    RSQL += " @IND_OPER = " & aspas("1") & ","

                    RSQL += " @Centralizador = " & aspas(Centralizador) & ","
                    RSQL += " @CaixaEntrada = " & aspas(CaixaEntrada) & ","
                    ' DataTicket is parsed with CDate and sent as "yyyy/MM/dd". For an existing
                    ' row it is the "dd/MM/yyyy" text read earlier.
                    RSQL += " @DataMovimento = " & aspas(Format(CDate(DataTicket), "yyyy/MM/dd")) & ","
                    RSQL += " @NroFabricacao = NULL,"
                    RSQL += " @SeqRecepcao = NULL,"

                    ' The emitter document number passed to the procedure is SAT.CaixaEntrada. The
                    ' condition above has already made it equal to the CaixaEntrada parameter.
                    RSQL += " @CNPJCPFEmitente = " & aspas(SAT.CaixaEntrada) & ","
                    RSQL += " @Serie = " & aspas("") & ","
                    RSQL += " @Numero = " & aspas(NumeroTicket) & ","

                    RSQL += " @ChaveAcessoDOC = " & aspas(SAT.ChaveAcessoNFE)

                    ' The failure is logged here with its own message and rethrown as a new
                    ' exception. The outer handler then rolls back all three transactions and
                    ' applies the retry rule to that message.
                    Try
                        OledbAtu2.CommandText = RSQL
                        OledbAtu2.ExecuteNonQuery()
                        PROBLEMTA_COM_MODELAGEM_B2B = True
                        If Not ArquivoLogOperacao.Trim.Length = 0 Then
                            Call GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "Abertura do Ticket Efetuada com Sucesso.", ArquivoLogOperacao)
                        End If
                    Catch Ex As Exception
                        Dim MsgErro = Ex.Message
                        If Not ArquivoLogOperacao.Trim.Length = 0 Then
                            Call GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "Erro na Abertura do Ticket - " & MsgErro, ArquivoLogOperacao)
                        End If

                        Throw New Exception(MsgErro)
                    End Try
                End If

                ' When the queue status read before opening was "A", the new ticket must be
                ' visible on the same connection and transaction. If it is not, the exception
                ' undoes the ticket, the RFDSAT changes and everything else.
                If PROBLEMTA_COM_MODELAGEM_B2B And TICKET_ORIGINALMENTE_ABERTO = "A" Then
                    ' Verificar Existencia do Ticket 
                    Dim TicketDOCRFD As String = ""
                    RSQL = "select Ticket from TORROREXTurboSpedTicket with (nolock)"
                    RSQL = RSQL & " where CaixaEntrada = " & aspas(CaixaEntrada)
                    RSQL = RSQL & " and ChaveAcessoDOC = " & aspas(SAT.ChaveAcessoNFE)

                    OledbAtu2.CommandText = RSQL
                    rdoPosicao = OledbAtu2.ExecuteReader()
                    If rdoPosicao.Read Then
                        TicketDOCRFD = rdoPosicao("Ticket").ToString.Trim
                    End If
                    rdoPosicao.Close()

                    If Not Val(TicketDOCRFD) = 0 Then
                        If Not ArquivoLogOperacao.Trim.Length = 0 Then
                            Call GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "Ticket Aberto com o Nro: " & TicketDOCRFD, ArquivoLogOperacao)
                        End If
                    Else
                        Throw New Exception("Ticket Não Econtrado na Verificação após a Abertura do mesmo")
                    End If

                End If
            End If

            If Not SomenteBaseSemXML Then
                If Not ArquivoLogOperacao.Trim.Length = 0 Then
                    Call GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "XML do SAT Sera Armazenado na base ARCSAT.", ArquivoLogOperacao)
                End If

                ' The XML is stored through PrRFDSAT on the repository connection. Status "4"
                ' sends ConteudoXML and status "7" sends ConteudoXMLCanc. Any other status passes
                ' neither parameter.
                RSQL = "exec PrRFDSAT "
                RSQL += " @CaixaEntrada	  = " & aspas(CaixaEntrada) & ","
                RSQL += " @ChaveAcessoNFE  = " & aspas(SAT.ChaveAcessoNFE) & ","
                RSQL += " @DataEmissao	  = " & SQLDate(SAT.DataEmissao, "S", "date")

                If SAT.Status = "4" Then
                    RSQL += ", @ConteudoXML	  = " & aspas(SAT.ConteudoXML)
                    RSQL += ", @ConteudoXMLCanc = NULL"
                ElseIf SAT.Status = "7" Then
                    RSQL += ", @ConteudoXML	   = NULL"
                    RSQL += ", @ConteudoXMLCanc = " & aspas(SAT.ConteudoXMLCanc)
                End If

                ' A CommandTimeout of 0 removes the time limit, so a large XML is not cut off by
                ' the 60 seconds set when the connection was opened.
                OledbAtuXML.CommandTimeout = 0
                OledbAtuXML.CommandText = RSQL
                OledbAtuXML.ExecuteNonQuery()

                ' Confirma Armazenagem do Arquivo
                RSQL = "select ChaveAcessoNFE, CaixaEntrada from SAT with (nolock)"
                RSQL = RSQL & " where CaixaEntrada = " & aspas(CaixaEntrada)
                RSQL = RSQL & " and ChaveAcessoNFE = " & aspas(SAT.ChaveAcessoNFE)
                OledbAtuXML.CommandTimeout = 0
                OledbAtuXML.CommandText = RSQL
                rdoPosicao = OledbAtuXML.ExecuteReader()
                If Not rdoPosicao.Read() Then
                    Throw New Exception("Erro ao Certificar XML na Base ARCSAT")
                End If
                rdoPosicao.Close()

                If Not ArquivoLogOperacao.Trim.Length = 0 Then
                    Call GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "XML do SAT Guardado e Certificado com Sucesso!", ArquivoLogOperacao)
                End If
                If GuardarXmlRepositorioSomente Then
                    ' Desvio de Fluxo do Programa
                    GoTo Trata_Pos_Leitura
                End If
            End If

Trata_Pos_Leitura:
            ' Commits run in this order: centralizer, position, XML. If a later commit fails, the
            ' earlier ones stay committed. The handler rolls back only the transactions whose
            ' Connection is still set, which is no longer the case for a committed transaction.
            TransCentral.Commit()
            If Not ArquivoLogOperacao.Trim.Length = 0 And Not SomenteBaseSemXML Then
                Call GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "Commit na conexao DB (Centralizador) com Sucesso!", ArquivoLogOperacao)
            End If
            TransPosicao.Commit()
            If Not ArquivoLogOperacao.Trim.Length = 0 And Not SomenteBaseSemXML Then
                Call GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "Commit na conexao conexao DB2 (Abertura de Ticket) com Sucesso!", ArquivoLogOperacao)
            End If
            TransXML.Commit()
            If Not ArquivoLogOperacao.Trim.Length = 0 And Not SomenteBaseSemXML Then
                Call GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "Commit na conexao DBX (Guarda do XML) com Sucesso!", ArquivoLogOperacao)
            End If

            If Not ArquivoLogOperacao.Trim.Length = 0 And Not SomenteBaseSemXML Then
                Call GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "Commit Total da Transacao do SAT Efetuado com Sucesso!", ArquivoLogOperacao)
            End If

            If ConectMygasger.State = ConnectionState.Open Then
                ConectMygasger.Close()
            End If


            If ArcPosicao.State = ConnectionState.Open Then
                ArcPosicao.Close()
            End If

            If ArcXml.State = ConnectionState.Open Then
                ArcXml.Close()
            End If

            OledbCommand = Nothing
            OledbAtu2 = Nothing
            OledbAtuXML = Nothing

            If Not ArquivoLogOperacao.Trim.Length = 0 And Not SomenteBaseSemXML Then
                Call GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "Transmissão SAT Concluída", ArquivoLogOperacao)
            End If

            ' On success ProblemaCelera is cleared. This also covers the case where a retry
            ' succeeds after the first pass set it to True.
            ProblemaCelera = False

        Catch excp As Exception

            Dim ErrorDescription As String = excp.Message
            ' The message carries the last SQL text built, which is the statement that was running
            ' or had just run when the failure happened.
            Dim MSG_ERROR_GLOBAL = "Mensagem do Processamento: " & ErrorDescription & " -> SQL: " & RSQL


            If Not ArquivoLogOperacao.Trim.Length = 0 Then
                Call GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, MSG_ERROR_GLOBAL, ArquivoLogOperacao)
            End If

            ' rdoPosicao may never have been assigned, or may already be closed, depending on
            ' where the failure happened. The reader is closed before rollback so the connection
            ' is free.
            If rdoPosicao IsNot Nothing AndAlso Not rdoPosicao.IsClosed Then
                rdoPosicao.Close()
            End If


            ' A committed or rolled-back OleDbTransaction reports Connection as Nothing. This test
            ' therefore rolls back only the transactions that are still pending on an open
            ' connection.
            If ConectMygasger.State = ConnectionState.Open AndAlso TransCentral.Connection IsNot Nothing Then
                If Not ArquivoLogOperacao.Trim.Length = 0 Then
                    Call GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "Efetuando Rollback da conexao DB (Centralizador).", ArquivoLogOperacao)
                End If
                TransCentral.Rollback()
            End If
            If ArcXml.State = ConnectionState.Open AndAlso TransXML.Connection IsNot Nothing Then
                If Not ArquivoLogOperacao.Trim.Length = 0 Then
                    Call GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "Efetuando Rollback da conexao DBX (Guarda do XML).", ArquivoLogOperacao)
                End If
                TransXML.Rollback()
            End If
            If ArcPosicao.State = ConnectionState.Open AndAlso TransPosicao.Connection IsNot Nothing Then
                If Not ArquivoLogOperacao.Trim.Length = 0 Then
                    Call GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "Efetuando Rollback da conexao DB2 (Abertura de Ticket).", ArquivoLogOperacao)
                End If
                TransPosicao.Rollback()
            End If

            If ConectMygasger.State = ConnectionState.Open Then
                ConectMygasger.Close()
            End If
            If ArcPosicao.State = ConnectionState.Open Then ArcPosicao.Close()
            If ArcXml.State = ConnectionState.Open Then ArcXml.Close()

            ' Messages that look like timeouts, deadlocks or lost connections count as a database
            ' problem. The first five words are compared after uppercasing, and "DBNETLIB" and
            ' "SQLOLEDB" are compared against the message as it is.
            If InStr(ErrorDescription.ToUpper(), "EXCEDIDO") <> 0 _
                Or InStr(ErrorDescription.ToUpper(), "TEMPO") <> 0 _
                Or InStr(ErrorDescription.ToUpper(), "TIMEOUT") <> 0 _
                Or InStr(ErrorDescription.ToUpper(), "DEADLOCK") <> 0 _
                Or InStr(ErrorDescription.ToUpper(), "BROKEN") <> 0 _
                Or InStr(ErrorDescription, "DBNETLIB") <> 0 _
                Or InStr(ErrorDescription, "SQLOLEDB") <> 0 _
                Then
                ProblemaCelera = True

                If PrimeiraExec = True Then
                    PrimeiraExec = False
                    If Not ArquivoLogOperacao.Trim.Length = 0 Then
                        Call GravaLogOperacao(NomeArquivoUpload, CaixaEntrada, "Mensagem do Processamento: Tentar Inserir no Banco de Dados Mais uma Vez.", ArquivoLogOperacao)
                    End If
                    ' The retry returns to the connection setup. Fresh connections and
                    ' transactions are opened there and the whole document is processed again from
                    ' the beginning.
                    GoTo Tenta_Inserir_Celera
                End If

            Else
                ProblemaCelera = False
            End If

            ' This is reached for any non-matching error, and for a matching error on the retry
            ' pass. The caller receives the combined message and SQL text as a new exception.
            Throw New Exception(MSG_ERROR_GLOBAL)

        End Try

    End Sub


End Class

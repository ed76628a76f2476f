''' <summary>
''' Classe utilizada para leitura de um arquivo XML de uma NFE
''' Incluindo os dados de cabeçalho e itens
''' </summary>
Public Class NFELida

    ''' <summary>
    ''' Função
    ''' </summary>
    Private Funcoes As New TORROREXMonitorFuncoes

    ''' <summary>
    ''' TabItens is a DataTable defined by the user.
    ''' </summary>
    Public tabItens As New DataTable

    ''' <summary>
    ''' Dados de cabeçalho da NFE lida (estrutura NFEEstrutura desta classe).
    ''' </summary>
    Public nfeHeader As NFEEstrutura

    ''' <summary>
    ''' Obtem a Variável com o conteúdo completo do arquivo XML importado, após a inicialização da classe
    ''' </summary>
    Public ConteudoXML As String = ""

    ''' <summary>
    ''' Conteúdo do Protocolo do Cancelamento da NFe
    ''' </summary>
    Public ProtocoloXMLCancel As String = ""

    ''' <summary>
    ''' Método Construtor da Classe
    ''' </summary>
    Public Sub New()
        ' The constructor builds the schema of tabItens and then blanks the nfeHeader strings.
        ' Call LeituraXML only after it has run: that method reads the header fields through Trim
        ' and Length and writes item cells by column name, so both steps must be in place first.
        MyBase.New()

        'Inicializacao de DataTable de Itens - todos os dados incluidos pela classe
        With tabItens
            ' Each column is added by name only, which makes it a String column. Every value read
            ' from the XML is stored as text, and a cell that was never set holds DBNull. That is
            ' why LeituraXML tests cells through ToString before it checks their length. The names
            ' here must match the dtrItem.Item keys used in LeituraXML exactly. A key with no
            ' matching column throws at runtime, and the outer handler rewraps that error as an
            ' invalid-XML message.
            .Columns.Add("TipoItem")   'P - produto, S - Serviço
            .Columns.Add("CodigoProduto")
            .Columns.Add("Descricao")
            .Columns.Add("UsoNFEntrada")
            .Columns.Add("NCM")
            .Columns.Add("NVE")
            .Columns.Add("CFOPItem")
            .Columns.Add("Unidade")
            ' Qtde, ValUni and Unidade take the first non-empty value seen for the item. The
            ' commercial tags (qCom, vUnCom, uCom) normally come first. The taxable tags (qTrib,
            ' vUnTrib, uTrib) fill these columns only when they are still empty, and they are also
            ' kept verbatim in their own columns further down.
            .Columns.Add("Qtde")
            .Columns.Add("ValUni")
            ' ValTot receives the item's vProd text unchanged. No sum or conversion is done here,
            ' so whatever the column comment says about IPI depends on the source document.
            .Columns.Add("ValTot")   'inclusive IPI se houver
            .Columns.Add("vTotTrib")
            .Columns.Add("OrigemMercadoria")
            ' Tributacao is filled from either the CST or the CSOSN tag read inside the ICMS
            ' group. Which code system the text belongs to has to be inferred by the consumer.
            .Columns.Add("Tributacao") 'CST ou CSOSN
            '------ICMS
            .Columns.Add("ICMS")
            .Columns.Add("pDif")
            .Columns.Add("vICMSOp")
            .Columns.Add("vICMSDif")
            ' CEST is read while the product flag is on, not inside the ICMS group, even though it
            ' is listed among the ICMS columns.
            .Columns.Add("CEST") 'ICMS/ST
            .Columns.Add("AliqIVA") 'ICMS/ST
            .Columns.Add("ICMSSubs") 'ICMS/ST
            .Columns.Add("ReducaoBaseICMS")
            .Columns.Add("BaseCalculoICMS")
            .Columns.Add("ValorBaseICMS")
            .Columns.Add("ValorICMS")
            .Columns.Add("ValorBaseICMSSubs") 'ICMS/ST
            .Columns.Add("ValorICMSSubs")   'ICMS/ST
            .Columns.Add("vICMSDeson")   'ICMS Desoneração
            .Columns.Add("motDesICMS")   'ICMS Desoneração
            '---------IPI
            .Columns.Add("TributacaoIPI")
            .Columns.Add("IPI")
            .Columns.Add("ValorIPI")
            '--------ICMSUFDest
            .Columns.Add("pFCPDif")   'Aliquota do FCP
            .Columns.Add("vFCPDif")
            .Columns.Add("vFCPEfet")
            .Columns.Add("pRedBCEfet")
            .Columns.Add("vBCEfet")
            .Columns.Add("pICMSEfet")
            .Columns.Add("vICMSEfet")
            '--------PIS
            .Columns.Add("TributacaoPIS")
            ' PIS keeps the first rate found for the item, from either pPIS or vAliqProd. COFINS
            ' behaves the same way with pCOFINS or vAliqProd.
            .Columns.Add("PIS")
            .Columns.Add("ValorPIS")
            .Columns.Add("vBCPis")
            .Columns.Add("indSomaPISST")
            '------COFINS
            .Columns.Add("TributacaoCOFINS")
            .Columns.Add("COFINS")
            .Columns.Add("ValorCOFINS")
            .Columns.Add("vBCCofins")
            .Columns.Add("indSomaCOFINSST")
            '------ISS
            .Columns.Add("ISS")
            .Columns.Add("CodigoServicoISS")
            .Columns.Add("ValorISS")
            ' SitTribISSQN, ISS, ValorISS and CodigoServicoISS are filled only inside the ISSQN
            ' group. Any text there also switches TipoItem from P to S.
            .Columns.Add("SitTribISSQN")
            '------ Diversos
            .Columns.Add("ReducaoBaseICMSSubs")
            .Columns.Add("AliqCredICMSSimplesNac")
            .Columns.Add("ValorCredICMSSimplesNac")
            .Columns.Add("vBCUFDest")
            .Columns.Add("pFCPUFDest")
            .Columns.Add("pICMSUFDest")
            .Columns.Add("pICMSInter")
            .Columns.Add("pICMSInterPart")
            .Columns.Add("vFCPUFDest")
            .Columns.Add("vICMSUFDest")
            .Columns.Add("vICMSUFRemet")
            .Columns.Add("ValorBaseII")
            .Columns.Add("ValorDespAdu")
            .Columns.Add("ValorII")
            .Columns.Add("ValorIOFII")
            'Rateio
            .Columns.Add("ValorFreteItem")
            .Columns.Add("ValorSeguroItem")
            .Columns.Add("ValorOutrasItem")
            .Columns.Add("DescontoItem")
            ' DadosDI holds the import-declaration records built by
            ' RecuperaDeclaracaoDeImportacaoDoProduto. Each record has 16 fields separated by ';',
            ' and records are separated by '*'.
            .Columns.Add("DadosDI")
            ' DadosMedicamento is built from batch tags. Each nLote starts a group, and a '*' goes
            ' before every group except the first. qLote, dFab, dVal, cAgreg and vPMC are appended
            ' with ';'. Two batches give "L1;q1;...*L2;q2;...".
            .Columns.Add("DadosMedicamento")
            'Inclusão de campos
            .Columns.Add("EAN")
            .Columns.Add("cBarra")
            .Columns.Add("EANTrib")
            .Columns.Add("cBarraTrib")
            'Devoluções de IPI
            .Columns.Add("pDevolIPI")
            .Columns.Add("vIPIDevol")
            'Informações Adicionais dos produtos/serviços
            .Columns.Add("infAdProd")
            'Combustiveis
            .Columns.Add("cProdANP")
            'Outros
            .Columns.Add("xPed")
            .Columns.Add("nItemPed")
            .Columns.Add("FCI")
            'Veiculos
            .Columns.Add("veicProd_tpOp")
            .Columns.Add("veicProd_chassi")
            'FCP e ICMS ST
            .Columns.Add("vBCFCPST")
            .Columns.Add("pFCPST")
            .Columns.Add("vFCPST")
            .Columns.Add("vBCFCP")
            .Columns.Add("pFCP")
            .Columns.Add("vFCP")
            .Columns.Add("vBCSTRet")
            .Columns.Add("pST")
            .Columns.Add("vICMSSubstituto")
            .Columns.Add("vICMSSTRet")
            .Columns.Add("vBCFCPSTRet")
            .Columns.Add("pFCPSTRet")
            .Columns.Add("vFCPSTRet")
            'Unidade Tributável
            .Columns.Add("uTrib")
            .Columns.Add("qTrib")
            .Columns.Add("vUnTrib")
            .Columns.Add("IndTot")
            .Columns.Add("ModBCST")
            .Columns.Add("pDirf")
            .Columns.Add("ICMSPart")
            .Columns.Add("vBCSTDest")
            .Columns.Add("vICMSSTDest")
            .Columns.Add("vICMSSTDeson")
            .Columns.Add("motDesICMSST")
            'Observações
            .Columns.Add("ObsLivreCont")
            .Columns.Add("ObsLivreFisco")
            'Monofásico
            .Columns.Add("adRemICMSReten")
            .Columns.Add("vICMSMonoRet")
            .Columns.Add("vBCIPI")
        End With

        'Objeto 
        With nfeHeader
            ' nfeHeader is a structure value held in this field, and its String members start as
            ' Nothing. Setting them to "" lets LeituraXML call Trim and Length on them without a
            ' NullReferenceException. It also makes the "only if empty" tests (model, series,
            ' emitter UF, access key) behave as intended on the first read.
            .CNPJCPFEmitente = ""
            .RazaoSocialEmitente = ""
            .EnderecoEmitente = ""
            .NroEmitente = ""
            .ComplementoEmitente = ""
            .BairroEmitente = ""
            .CodigoCidadeEmitente = ""
            .CidadeEmitente = ""
            .UFEmitente = ""
            .CEPEmitente = ""
            .IEEmitente = ""
            .FantasiaEmitente = ""
            .IESubsEmitente = ""
            .InscMunicEmitente = ""
            .CNAEEmitente = ""
            .FoneEmitente = ""
            ' ComandoNFP starts as "I". LeituraXML changes it only when cStat is read inside
            ' infProt or infCanc: 101 or 151 set it to "C", and 100 or 150 set it back to "I".
            .ComandoNFP = "I"
            .ModeloDocumento = ""
            .Faturas = ""
            .Telefone = ""
            .CFOP = ""
            .EmitenteTransp = ""
            .DestinatarioTransp = ""
            .TerceirosTransp = ""
            .SemFreteTransp = ""
            .Numero = ""
            .Serie = ""
            .NFEReferenciadas = ""
            .ProcessosReferenciados = ""
            .ECFCupons = ""
            .FoiDevolConsumidor = ""
            .Bairro = ""
            .BaseICMS = ""
            .BaseICMSSubs = ""
            .CEP = ""
            .CFOP = ""
            .CGCTransp = ""
            .Cidade = ""
            .CidadeTransp = ""
            .CnpjCpf = ""
            .CnpjCpfAutXML = ""
            .CondicaoPagto = ""
            .DataEmissao = ""
            .DataEntradaSaida = ""
            .Desconto = ""
            .Endereco = ""
            .Email = ""
            .EnderecoTransp = ""
            .EspecieVolume = ""
            .IE = ""
            .IESubst = ""
            .IETransp = ""
            .ISS = ""
            .MarcaVolume = ""
            .MotivoCancelamento = ""
            .NaturezaOperacao = ""
            .Nro = ""
            .NumeroVolume = ""
            .ObsContribuinte = ""
            .ObsFisco = ""
            .CodObsFisco = ""
            .PesoBruto = ""
            .PesoLiquido = ""
            .PlacaTransp = ""
            .ANTTPlaca = ""
            .QtdeVolume = ""
            .RazaoSocial = ""
            ' TipoEntrada and TipoSaida start False. The tpNF tag sets one of them to True, and
            ' nothing in LeituraXML sets them back to False.
            .TipoEntrada = False
            .TipoSaida = False
            .TotalIPI = ""
            .TotalProduto = ""
            .TotalServicos = ""
            .Transportador = ""
            .UF = ""
            .UFPlaca = ""
            .UFTransp = ""
            .ValorFrete = ""
            .ValorICMS = ""
            .ValorICMSSubs = ""
            .ValorISS = ""
            .ValorOutras = ""
            .ValorSeguro = ""
            .ValorTotal = ""
            .TotalValorII = ""
            .vTotTrib = ""
            .vICMSDeson = ""
            .NumeroNFE = ""
            .ChaveAcessoNFE = ""
            .ChaveAcessoNFEContraProva = ""
            .CodigoCidade = ""
            .Complemento = ""
            .IndicadorPagto = ""
            .FinalidadeNFE = ""
            .TipoImpDANFE = ""
            .TipoEmissao = ""
            .procEmissao = ""
            .VersaoAplicativo = ""
            .CodigoPais = ""
            .Pais = ""
            .Suframa = ""
            .IM = ""
            .RetiradaCNPJ = ""
            .RetiradaEndereco = ""
            .RetiradaNro = ""
            .RetiradaComplemento = ""
            .RetiradaBairro = ""
            .RetiradaCodigoCidade = ""
            .RetiradaCidade = ""
            .RetiradaUF = ""
            .EntregaCNPJ = ""
            .EntregaEndereco = ""
            .EntregaNro = ""
            .EntregaComplemento = ""
            .EntregaBairro = ""
            .EntregaCodigoCidade = ""
            .EntregaCidade = ""
            .EntregaUF = ""
            .TotalRetencoes = ""
            .BaseIRRF = ""
            .ValorRetidoIRRF = ""
            .ValorRetidoPIS = ""
            .ValorRetidoCOFINS = ""
            .ValorRetidoCSLL = ""
            .BaseRetidoPrev = ""
            .ValorRetidoPrev = ""
            .TotalPIS = ""
            .TotalCOFINS = ""
            .TotalPISServicos = ""
            .TotalCOFINSServicos = ""
            .JustificativaContingencia = ""
            .DataHoraContingencia = ""
            .VersaoNF = ""
            .AmbienteSubmetido = ""
            .VersaoAplicProcesamento = ""
            .DataHoraRecibo = ""
            .ProtocoloSefaz = ""
            .CodigoResposta = ""
            .Motivo = ""
            .MensagemResposta = ""
            .indFinal = ""
            .indPres = ""
        End With

        ' ConteudoXML and ProtocoloXMLCancel start empty. LeituraXML assigns them only when the
        ' document contains an NFe or retCancNFe element.
        ConteudoXML = ""
        ProtocoloXMLCancel = ""
    End Sub

    ''' <summary>
    ''' Função para a leitura do arquivo XML de uma NFE com a finalidade de alimentar o Objeto "nfeHeader" e
    ''' a Tabela "tabItens"
    ''' </summary>
    Public Sub LeituraXML(ByVal Arquivo As String, ByVal ConteudoArquivoXML As String)

        ' The document is read in two passes. First, a forward-only XmlTextReader walks every node
        ' and fills nfeHeader and tabItens using a set of section flags. Then an XmlDocument is
        ' loaded to keep the raw text. When Arquivo is not blank it is used as a file path;
        ' otherwise ConteudoArquivoXML is parsed. Any failure while reading surfaces as an
        ' Exception whose message names the file.
        Dim LogImporta As String

        'Inicialização
        Dim dtrItem As DataRow
        ' The row is created before the table is cleared, and it works as a placeholder. The first
        ' cProd adds this row to the table before starting the real item. As a result, row 0 never
        ' holds a product, and the table ends with one more row than there are items.
        dtrItem = tabItens.NewRow
        ' Only the item rows from a previous call are removed here. nfeHeader is not reset in this
        ' method, so any field that is written only when empty keeps its value from the
        ' constructor or from an earlier call on the same instance.
        tabItens.Rows.Clear()

        'Sequencial de cada produto
        Dim nSequencial As Long

        'Campos de Controle
        Dim BooidEmit As Boolean
        ' These flags form a simple state machine: each recognised element name turns its own flag
        ' on and all the others off. An element name not in the list leaves the flags unchanged.
        ' Nested children such as CNPJ, xLgr or vBC are therefore credited to the last recognised
        ' section opened before them.
        Dim BooEmit As Boolean
        Dim BoodestDest As Boolean
        Dim BooautXML As Boolean
        Dim BooaRetirada As Boolean
        Dim BooaEntrega As Boolean
        Dim BooTotais As Boolean
        Dim BooTotaisServ As Boolean
        Dim BooRetTrib As Boolean
        Dim BooTransp As Boolean
        Dim BooVeicTransp As Boolean
        Dim BooVolTransp As Boolean
        Dim BooAdicionais As Boolean
        Dim BooProdutos As Boolean
        Dim BooICMS As Boolean
        Dim BooIPI As Boolean
        Dim BooII As Boolean
        Dim BooPIS As Boolean
        Dim BooCOFINS As Boolean
        Dim BooICMSUFDest As Boolean
        Dim BooISSQN As Boolean
        Dim BooImpostoDevol As Boolean
        Dim BooComb As Boolean
        Dim BooImposto As Boolean
        Dim BooPag As Boolean
        Dim BooobsCont As Boolean
        Dim BooobsFisco As Boolean

        Dim chaveAcesso As String = ""
        Dim chaveAcessoId As String = ""
        Dim chaveAcessoNFP As String = ""
        Dim cnStat As String = ""
        Dim emiCNPJ As String = ""
        Dim emiNome As String = ""
        Dim BooInfProt As Boolean

        ' oNodoPai holds the upper-cased name of the most recent start element and is never
        ' cleared on end elements. Each text node is matched against it, so a value is read as
        ' belonging to the element opened just before it.
        Dim oNodoPai As String
        Dim oElement As String = ""

        ' TagDeclaracaoDeImportacao receives the DI string for the current item. It is cleared at
        ' every cProd, so a value cannot carry over from the previous product.
        Dim TagDeclaracaoDeImportacao As String = ""
        ' TagvalorAberto holds the pieces of a date-time split on 'T'. Index 0 is the date part
        ' and index 1 is the time with its offset.
        Dim TagvalorAberto() As String
        Dim TagvalorString As String = ""

        'Leitor de XML
        Dim noXML As System.Xml.XmlTextReader

        ' The reader is only constructed here. A bad path or string is reported through the custom
        ' message below, whose text covers both cases.
        Try
            If Arquivo.Trim.Length <> 0 Then
                'Leitura do arquivo físico
                noXML = New System.Xml.XmlTextReader(Arquivo)
            Else
                'Leitura da string XML
                noXML = New System.Xml.XmlTextReader(New System.IO.StringReader(ConteudoArquivoXML))
            End If
        Catch ex As Exception
            ' The original exception is discarded in this branch. Callers receive only this
            ' message, which includes the file name, and that name is empty when a string was
            ' passed in.
            LogImporta = "Problemas no Arquivo: " & Arquivo & " não tem um Formato XML Válido para ser Lido - Caixa de Entrada <indefinida> neste Ponto do Erro"
            Throw New Exception(LogImporta)
        End Try

        'Não resolver entidades externas
        noXML.XmlResolver = Nothing

        ' All section flags start off, so text nodes before the first recognised element (for
        ' example the root or the signature) are ignored.
        BooidEmit = False
        BooEmit = False
        BoodestDest = False
        BooautXML = False
        BooaRetirada = False
        BooaEntrega = False
        BooTotais = False
        BooTotaisServ = False
        BooRetTrib = False
        BooTransp = False
        BooVeicTransp = False
        BooVolTransp = False
        BooAdicionais = False
        BooProdutos = False
        BooICMS = False
        BooIPI = False
        BooII = False
        BooPIS = False
        BooCOFINS = False
        BooICMSUFDest = False
        BooISSQN = False
        BooInfProt = False
        BooImpostoDevol = False
        BooComb = False
        BooImposto = False
        BooPag = False
        BooobsCont = False
        BooobsFisco = False

        ' nSequencial counts cProd occurrences and gives the 1-based position of the item being
        ' filled. RecuperaDeclaracaoDeImportacaoDoProduto compares it with the det index plus one,
        ' so both counts must follow document order.
        nSequencial = 0

        Try
            'Leitura da String XML
            oNodoPai = ""
            ' Every node is visited once. The node value is copied into oElement and passed
            ' through the Funcoes helper before any test. Element nodes update oNodoPai and the
            ' flags. Text nodes are then routed to the header or the current row according to the
            ' active flag.
            Do While noXML.Read()
                'Obter o valor do texto do item
                oElement = noXML.Value

                'Retirada de Caracteres Especiais
                Funcoes.ParseCharXML(oElement, True)

                'Verificação do Nome do Item do XML
                If noXML.NodeType = System.Xml.XmlNodeType.Element Then

                    'Carregando Item do XML na StringVariable
                    oNodoPai = noXML.Name.Trim.ToUpper

                    'Pegar a Chave da NFE do <tag infNFe Id="NFe...."
                    'Ou [versao="1.10" Id=...] dos Retornos
                    'ou Pegar a Chave da NFE do <tag infCanc Id="ID...."
                    'infCanc
                    If (oNodoPai = "infNFe".ToUpper Or oNodoPai = "infCanc".ToUpper) And CBool(nfeHeader.ChaveAcessoNFEContraProva.Trim.Length = 0) Then
                        'infNFe
                        nfeHeader.ChaveAcessoNFEContraProva = noXML.GetAttribute("Id")
                        ' The Id attribute carries a prefix before the key. For infNFe the first
                        ' three characters are dropped and the next 44 are kept. For infCanc the
                        ' first two are dropped. The key is taken only while
                        ' ChaveAcessoNFEContraProva is empty, so the first such element wins.
                        If oNodoPai = "infNFe".ToUpper Then
                            'Se for infNFe, tem que tirar os 3 primeiros caracteres (NFe)
                            nfeHeader.ChaveAcessoNFEContraProva = Mid(nfeHeader.ChaveAcessoNFEContraProva, 4, 44)
                        ElseIf oNodoPai = "infCanc".ToUpper Then
                            'Se for infCanc é só os 2 primeiros caracteres (ID)
                            nfeHeader.ChaveAcessoNFEContraProva = Mid(nfeHeader.ChaveAcessoNFEContraProva, 3, 44)
                        End If

                        ' VersaoNF comes from the versao attribute of the same element that
                        ' supplied the key.
                        nfeHeader.VersaoNF = noXML.GetAttribute("versao")

                        If oNodoPai = "infCanc".ToUpper Then
                            ' For infCanc the obsCont and obsFisco attribute checks are skipped,
                            ' and control goes straight to the flag section. There the infCanc
                            ' name turns on BooInfProt, so the cancellation's cStat, xMotivo and
                            ' related tags are read like a protocol.
                            GoTo VerificarTags
                        End If

                    End If

                    'Obs Cont e Obs Fisco - Campos Ajuste SINIEF
                    If oNodoPai = "obsCont".ToUpper Then
                        'Ajuste SINIEF
                        dtrItem.Item("ObsLivreCont") = noXML.GetAttribute("xCampo").Trim
                    ElseIf oNodoPai = "obsFisco".ToUpper Then
                        'Ajuste SINIEF
                        dtrItem.Item("ObsLivreFisco") = noXML.GetAttribute("xCampo").Trim
                    End If

' Names are compared in upper case, so the tag match ignores case. When a name in this chain
' matches, its branch sets every flag explicitly. A name that matches none of them leaves the
' previous section active.
VerificarTags:
                    'Identificar o Começo de uma informação e Ligar/Desligar as Tags                    
                    If oNodoPai = "ide".ToUpper Then
                        ' ide opens the identification section. Its child tags, including any
                        ' nested references (refNFe, refECF) that are not in this chain, are all
                        ' read under BooidEmit.
                        BooidEmit = True
                        BooEmit = False
                        BoodestDest = False
                        BooautXML = False
                        BooaRetirada = False
                        BooaEntrega = False
                        BooTotais = False
                        BooTotaisServ = False
                        BooRetTrib = False
                        BooTransp = False
                        BooVeicTransp = False
                        BooVolTransp = False
                        BooAdicionais = False
                        BooProdutos = False
                        BooICMS = False
                        BooIPI = False
                        BooII = False
                        BooPIS = False
                        BooCOFINS = False
                        BooICMSUFDest = False
                        BooISSQN = False
                        BooInfProt = False
                        BooImpostoDevol = False
                        BooComb = False
                        BooImposto = False
                        BooPag = False
                        BooobsCont = False
                        BooobsFisco = False

                    ElseIf oNodoPai = "emit".ToUpper Then
                        BooidEmit = False
                        BooEmit = True
                        BoodestDest = False
                        BooautXML = False
                        BooaRetirada = False
                        BooaEntrega = False
                        BooTotais = False
                        BooTotaisServ = False
                        BooRetTrib = False
                        BooTransp = False
                        BooVeicTransp = False
                        BooVolTransp = False
                        BooAdicionais = False
                        BooProdutos = False
                        BooICMS = False
                        BooIPI = False
                        BooII = False
                        BooPIS = False
                        BooCOFINS = False
                        BooICMSUFDest = False
                        BooISSQN = False
                        BooInfProt = False
                        BooImpostoDevol = False
                        BooComb = False
                        BooImposto = False
                        BooPag = False
                        BooobsCont = False
                        BooobsFisco = False

                    ElseIf oNodoPai = "dest".ToUpper Then
                        BooidEmit = False
                        BooEmit = False
                        BoodestDest = True
                        BooautXML = False
                        BooaRetirada = False
                        BooaEntrega = False
                        BooTotais = False
                        BooTotaisServ = False
                        BooRetTrib = False
                        BooTransp = False
                        BooVeicTransp = False
                        BooVolTransp = False
                        BooAdicionais = False
                        BooProdutos = False
                        BooICMS = False
                        BooIPI = False
                        BooII = False
                        BooPIS = False
                        BooCOFINS = False
                        BooICMSUFDest = False
                        BooISSQN = False
                        BooInfProt = False
                        BooImpostoDevol = False
                        BooComb = False
                        BooImposto = False
                        BooPag = False
                        BooobsCont = False
                        BooobsFisco = False

                    ElseIf oNodoPai = "autXML".ToUpper Then
                        BooidEmit = False
                        BooEmit = False
                        BoodestDest = False
                        BooautXML = True
                        BooaRetirada = False
                        BooaEntrega = False
                        BooTotais = False
                        BooTotaisServ = False
                        BooRetTrib = False
                        BooTransp = False
                        BooVeicTransp = False
                        BooVolTransp = False
                        BooAdicionais = False
                        BooProdutos = False
                        BooICMS = False
                        BooIPI = False
                        BooII = False
                        BooPIS = False
                        BooCOFINS = False
                        BooICMSUFDest = False
                        BooISSQN = False
                        BooInfProt = False
                        BooImpostoDevol = False
                        BooComb = False
                        BooImposto = False
                        BooPag = False
                        BooobsCont = False
                        BooobsFisco = False

                    ElseIf oNodoPai = "retirada".ToUpper Then
                        BooidEmit = False
                        BooEmit = False
                        BoodestDest = False
                        BooautXML = False
                        BooaRetirada = True
                        BooaEntrega = False
                        BooTotais = False
                        BooTotaisServ = False
                        BooRetTrib = False
                        BooTransp = False
                        BooVeicTransp = False
                        BooVolTransp = False
                        BooAdicionais = False
                        BooProdutos = False
                        BooICMS = False
                        BooIPI = False
                        BooII = False
                        BooPIS = False
                        BooCOFINS = False
                        BooICMSUFDest = False
                        BooISSQN = False
                        BooInfProt = False
                        BooImpostoDevol = False
                        BooComb = False
                        BooImposto = False
                        BooPag = False
                        BooobsCont = False
                        BooobsFisco = False

                    ElseIf oNodoPai = "entrega".ToUpper Then
                        BooidEmit = False
                        BooEmit = False
                        BoodestDest = False
                        BooautXML = False
                        BooaRetirada = False
                        BooaEntrega = True
                        BooTotais = False
                        BooTotaisServ = False
                        BooRetTrib = False
                        BooTransp = False
                        BooVeicTransp = False
                        BooVolTransp = False
                        BooAdicionais = False
                        BooProdutos = False
                        BooICMS = False
                        BooIPI = False
                        BooII = False
                        BooPIS = False
                        BooCOFINS = False
                        BooICMSUFDest = False
                        BooISSQN = False
                        BooInfProt = False
                        BooImpostoDevol = False
                        BooComb = False
                        BooImposto = False
                        BooPag = False
                        BooobsCont = False
                        BooobsFisco = False

                    ElseIf oNodoPai = "ICMSTot".ToUpper Then
                        ' ICMSTot switches the totals on. Its children share names with the item
                        ' tax tags (vBC, vICMS, vProd, vIPI), so only this flag sends them to the
                        ' header rather than to the current row.
                        BooidEmit = False
                        BooEmit = False
                        BoodestDest = False
                        BooautXML = False
                        BooaRetirada = False
                        BooaEntrega = False
                        BooTotais = True
                        BooTotaisServ = False
                        BooRetTrib = False
                        BooTransp = False
                        BooVeicTransp = False
                        BooVolTransp = False
                        BooAdicionais = False
                        BooProdutos = False
                        BooICMS = False
                        BooIPI = False
                        BooII = False
                        BooPIS = False
                        BooCOFINS = False
                        BooICMSUFDest = False
                        BooISSQN = False
                        BooInfProt = False
                        BooImpostoDevol = False
                        BooComb = False
                        BooImposto = False
                        BooPag = False
                        BooobsCont = False
                        BooobsFisco = False

                        'Papel Térmico
                    ElseIf oNodoPai = "ISSQNtot".ToUpper Then
                        ' ISSQNtot reuses the names vPIS and vCOFINS. Under BooTotaisServ they go
                        ' to the service totals instead of TotalPIS and TotalCOFINS.
                        BooidEmit = False
                        BooEmit = False
                        BoodestDest = False
                        BooautXML = False
                        BooaRetirada = False
                        BooaEntrega = False
                        BooTotais = False
                        BooTotaisServ = True
                        BooRetTrib = False
                        BooTransp = False
                        BooVeicTransp = False
                        BooVolTransp = False
                        BooAdicionais = False
                        BooProdutos = False
                        BooICMS = False
                        BooIPI = False
                        BooII = False
                        BooPIS = False
                        BooCOFINS = False
                        BooICMSUFDest = False
                        BooISSQN = False
                        BooInfProt = False
                        BooImpostoDevol = False
                        BooComb = False
                        BooImposto = False
                        BooPag = False
                        BooobsCont = False
                        BooobsFisco = False

                        'Papel Térmico
                    ElseIf oNodoPai = "retTrib".ToUpper Then
                        ' retTrib holds the withheld amounts, which are read into the Retido*
                        ' header fields.
                        BooidEmit = False
                        BooEmit = False
                        BoodestDest = False
                        BooautXML = False
                        BooaRetirada = False
                        BooaEntrega = False
                        BooTotais = False
                        BooTotaisServ = False
                        BooRetTrib = True
                        BooTransp = False
                        BooVeicTransp = False
                        BooVolTransp = False
                        BooAdicionais = False
                        BooProdutos = False
                        BooICMS = False
                        BooIPI = False
                        BooII = False
                        BooPIS = False
                        BooCOFINS = False
                        BooICMSUFDest = False
                        BooISSQN = False
                        BooInfProt = False
                        BooImpostoDevol = False
                        BooComb = False
                        BooImposto = False
                        BooPag = False
                        BooobsCont = False
                        BooobsFisco = False

                    ElseIf oNodoPai = "transp".ToUpper Or oNodoPai = "transporta".ToUpper Then
                        ' Both transp and the nested transporta switch on the same flag, so
                        ' modFrete, CNPJ, xNome and the rest of the carrier data are all read into
                        ' the carrier fields.
                        BooidEmit = False
                        BooEmit = False
                        BoodestDest = False
                        BooautXML = False
                        BooaRetirada = False
                        BooaEntrega = False
                        BooTotais = False
                        BooTotaisServ = False
                        BooRetTrib = False
                        BooTransp = True
                        BooVeicTransp = False
                        BooVolTransp = False
                        BooAdicionais = False
                        BooProdutos = False
                        BooICMS = False
                        BooIPI = False
                        BooII = False
                        BooPIS = False
                        BooCOFINS = False
                        BooICMSUFDest = False
                        BooISSQN = False
                        BooInfProt = False
                        BooImpostoDevol = False
                        BooComb = False
                        BooImposto = False
                        BooPag = False
                        BooobsCont = False
                        BooobsFisco = False

                    ElseIf oNodoPai = "veicTransp".ToUpper Then
                        BooidEmit = False
                        BooEmit = False
                        BoodestDest = False
                        BooautXML = False
                        BooaRetirada = False
                        BooaEntrega = False
                        BooTotais = False
                        BooTotaisServ = False
                        BooRetTrib = False
                        BooTransp = False
                        ' veicTransp gets its own flag because its UF tag must go to UFPlaca and
                        ' not to UFTransp.
                        BooVeicTransp = True
                        BooVolTransp = False
                        BooAdicionais = False
                        BooProdutos = False
                        BooICMS = False
                        BooIPI = False
                        BooII = False
                        BooPIS = False
                        BooCOFINS = False
                        BooICMSUFDest = False
                        BooISSQN = False
                        BooInfProt = False
                        BooImpostoDevol = False
                        BooComb = False
                        BooImposto = False
                        BooPag = False
                        BooobsCont = False
                        BooobsFisco = False

                    ElseIf oNodoPai = "vol".ToUpper Then
                        ' Each vol element sets the volume flag again. With several volumes, each
                        ' field keeps the value from the last one read.
                        BooidEmit = False
                        BooEmit = False
                        BoodestDest = False
                        BooautXML = False
                        BooaRetirada = False
                        BooaEntrega = False
                        BooTotais = False
                        BooTotaisServ = False
                        BooRetTrib = False
                        BooTransp = False
                        BooVeicTransp = False
                        BooVolTransp = True
                        BooAdicionais = False
                        BooProdutos = False
                        BooICMS = False
                        BooIPI = False
                        BooII = False
                        BooPIS = False
                        BooCOFINS = False
                        BooICMSUFDest = False
                        BooISSQN = False
                        BooInfProt = False
                        BooImpostoDevol = False
                        BooComb = False
                        BooImposto = False
                        BooPag = False
                        BooobsCont = False
                        BooobsFisco = False

                    ElseIf oNodoPai = "infAdic".ToUpper Then
                        BooidEmit = False
                        BooEmit = False
                        BoodestDest = False
                        BooautXML = False
                        BooaRetirada = False
                        BooaEntrega = False
                        BooTotais = False
                        BooTotaisServ = False
                        BooRetTrib = False
                        BooTransp = False
                        BooVeicTransp = False
                        BooVolTransp = False
                        BooAdicionais = True
                        BooProdutos = False
                        BooICMS = False
                        BooIPI = False
                        BooII = False
                        BooPIS = False
                        BooCOFINS = False
                        BooICMSUFDest = False
                        BooISSQN = False
                        BooInfProt = False
                        BooImpostoDevol = False
                        BooComb = False
                        BooImposto = False
                        BooPag = False
                        BooobsCont = False
                        BooobsFisco = False

                    ElseIf oNodoPai = "prod".ToUpper Or oNodoPai = "med".ToUpper Then
                        ' med also enables the product flag. Batch and medicine tags that follow
                        ' it are read into the current row, not into the ICMS or other sections.
                        BooidEmit = False
                        BooEmit = False
                        BoodestDest = False
                        BooautXML = False
                        BooaRetirada = False
                        BooaEntrega = False
                        BooTotais = False
                        BooTotaisServ = False
                        BooRetTrib = False
                        BooTransp = False
                        BooVeicTransp = False
                        BooVolTransp = False
                        BooAdicionais = False
                        BooProdutos = True
                        BooICMS = False
                        BooIPI = False
                        BooII = False
                        BooPIS = False
                        BooCOFINS = False
                        BooICMSUFDest = False
                        BooISSQN = False
                        BooInfProt = False
                        BooImpostoDevol = False
                        BooComb = False
                        BooImposto = False
                        BooPag = False
                        BooobsCont = False
                        BooobsFisco = False

                    ElseIf oNodoPai = "ICMS".ToUpper Then
                        ' The ICMS wrapper turns the flag on. The inner group elements (ICMS00,
                        ' ICMSSN102 and so on) are not listed, so the flag stays on for their
                        ' children.
                        BooidEmit = False
                        BooEmit = False
                        BoodestDest = False
                        BooautXML = False
                        BooaRetirada = False
                        BooaEntrega = False
                        BooTotais = False
                        BooTotaisServ = False
                        BooRetTrib = False
                        BooTransp = False
                        BooVeicTransp = False
                        BooVolTransp = False
                        BooAdicionais = False
                        BooProdutos = False
                        BooICMS = True
                        BooIPI = False
                        BooII = False
                        BooPIS = False
                        BooCOFINS = False
                        BooICMSUFDest = False
                        BooISSQN = False
                        BooInfProt = False
                        BooImpostoDevol = False
                        BooComb = False
                        BooImposto = False
                        BooPag = False
                        BooobsCont = False
                        BooobsFisco = False

                    ElseIf oNodoPai = "IPI".ToUpper And Not BooImpostoDevol Then
                        ' While impostoDevol is active, a nested IPI element does not take over.
                        ' BooImpostoDevol stays on, so vIPIDevol is stored under the returned-IPI
                        ' columns and not mistaken for item IPI data.
                        BooidEmit = False
                        BooEmit = False
                        BoodestDest = False
                        BooautXML = False
                        BooaRetirada = False
                        BooaEntrega = False
                        BooTotais = False
                        BooTotaisServ = False
                        BooRetTrib = False
                        BooTransp = False
                        BooVeicTransp = False
                        BooVolTransp = False
                        BooAdicionais = False
                        BooProdutos = False
                        BooICMS = False
                        BooIPI = True
                        BooII = False
                        BooPIS = False
                        BooCOFINS = False
                        BooICMSUFDest = False
                        BooISSQN = False
                        BooInfProt = False
                        BooImpostoDevol = False
                        BooComb = False
                        BooImposto = False
                        BooPag = False
                        BooobsCont = False
                        BooobsFisco = False

                    ElseIf oNodoPai = "II".ToUpper Then
                        ' II has its own flag because its vBC must land in ValorBaseII and not in
                        ' an ICMS or IPI base column.
                        BooidEmit = False
                        BooEmit = False
                        BoodestDest = False
                        BooautXML = False
                        BooaRetirada = False
                        BooaEntrega = False
                        BooTotais = False
                        BooTotaisServ = False
                        BooRetTrib = False
                        BooTransp = False
                        BooVeicTransp = False
                        BooVolTransp = False
                        BooAdicionais = False
                        BooProdutos = False
                        BooICMS = False
                        BooIPI = False
                        BooII = True
                        BooPIS = False
                        BooCOFINS = False
                        BooICMSUFDest = False
                        BooISSQN = False
                        BooInfProt = False
                        BooImpostoDevol = False
                        BooComb = False
                        BooImposto = False
                        BooPag = False
                        BooobsCont = False
                        BooobsFisco = False

                    ElseIf oNodoPai = "PIS".ToUpper Then
                        BooidEmit = False
                        BooEmit = False
                        BoodestDest = False
                        BooautXML = False
                        BooaRetirada = False
                        BooaEntrega = False
                        BooTotais = False
                        BooTotaisServ = False
                        BooRetTrib = False
                        BooTransp = False
                        BooVeicTransp = False
                        BooVolTransp = False
                        BooAdicionais = False
                        BooProdutos = False
                        BooICMS = False
                        BooIPI = False
                        BooII = False
                        BooPIS = True
                        BooCOFINS = False
                        BooICMSUFDest = False
                        BooISSQN = False
                        BooInfProt = False
                        BooImpostoDevol = False
                        BooComb = False
                        BooImposto = False
                        BooPag = False
                        BooobsCont = False
                        BooobsFisco = False

                    ElseIf oNodoPai = "COFINS".ToUpper Then
                        BooidEmit = False
                        BooEmit = False
                        BoodestDest = False
                        BooautXML = False
                        BooaRetirada = False
                        BooaEntrega = False
                        BooTotais = False
                        BooTotaisServ = False
                        BooRetTrib = False
                        BooTransp = False
                        BooVeicTransp = False
                        BooVolTransp = False
                        BooAdicionais = False
                        BooProdutos = False
                        BooICMS = False
                        BooIPI = False
                        BooII = False
                        BooPIS = False
                        BooCOFINS = True
                        BooICMSUFDest = False
                        BooISSQN = False
                        BooInfProt = False
                        BooImpostoDevol = False
                        BooComb = False
                        BooImposto = False
                        BooPag = False
                        BooobsCont = False
                        BooobsFisco = False

                    ElseIf oNodoPai = "ICMSUFDest".ToUpper Then
                        BooidEmit = False
                        BooEmit = False
                        BoodestDest = False
                        BooautXML = False
                        BooaRetirada = False
                        BooaEntrega = False
                        BooTotais = False
                        BooTotaisServ = False
                        BooRetTrib = False
                        BooTransp = False
                        BooVeicTransp = False
                        BooVolTransp = False
                        BooAdicionais = False
                        BooProdutos = False
                        BooICMS = False
                        BooIPI = False
                        BooII = False
                        BooPIS = False
                        BooCOFINS = False
                        BooICMSUFDest = True
                        BooISSQN = False
                        BooInfProt = False
                        BooImpostoDevol = False
                        BooComb = False
                        BooImposto = False
                        BooPag = False
                        BooobsCont = False
                        BooobsFisco = False

                    ElseIf oNodoPai = "ISSQN".ToUpper Then
                        BooidEmit = False
                        BooEmit = False
                        BoodestDest = False
                        BooautXML = False
                        BooaRetirada = False
                        BooaEntrega = False
                        BooTotais = False
                        BooTotaisServ = False
                        BooRetTrib = False
                        BooTransp = False
                        BooVeicTransp = False
                        BooVolTransp = False
                        BooAdicionais = False
                        BooProdutos = False
                        BooICMS = False
                        BooIPI = False
                        BooII = False
                        BooPIS = False
                        BooCOFINS = False
                        BooICMSUFDest = False
                        BooISSQN = True
                        BooInfProt = False
                        BooImpostoDevol = False
                        BooComb = False
                        BooImposto = False
                        BooPag = False
                        BooobsCont = False
                        BooobsFisco = False

                    ElseIf oNodoPai = "infProt".ToUpper Or oNodoPai = "infCanc".ToUpper Then
                        ' infProt and infCanc share one flag, so authorisation and cancellation
                        ' replies both feed the same return fields in nfeHeader.
                        BooidEmit = False
                        BooEmit = False
                        BoodestDest = False
                        BooautXML = False
                        BooaRetirada = False
                        BooaEntrega = False
                        BooTotais = False
                        BooTotaisServ = False
                        BooRetTrib = False
                        BooTransp = False
                        BooVeicTransp = False
                        BooVolTransp = False
                        BooAdicionais = False
                        BooProdutos = False
                        BooICMS = False
                        BooIPI = False
                        BooII = False
                        BooPIS = False
                        BooCOFINS = False
                        BooICMSUFDest = False
                        BooISSQN = False
                        BooInfProt = True
                        BooImpostoDevol = False
                        BooComb = False
                        BooImposto = False
                        BooPag = False
                        BooobsCont = False
                        BooobsFisco = False

                    ElseIf oNodoPai = "impostoDevol".ToUpper Then
                        ' impostoDevol turns off the IPI flag. The branch above then refuses to
                        ' let a nested IPI element turn it back on.
                        BooidEmit = False
                        BooEmit = False
                        BoodestDest = False
                        BooautXML = False
                        BooaRetirada = False
                        BooaEntrega = False
                        BooTotais = False
                        BooTotaisServ = False
                        BooRetTrib = False
                        BooTransp = False
                        BooVeicTransp = False
                        BooVolTransp = False
                        BooAdicionais = False
                        BooProdutos = False
                        BooICMS = False
                        BooIPI = False
                        BooII = False
                        BooPIS = False
                        BooCOFINS = False
                        BooICMSUFDest = False
                        BooISSQN = False
                        BooInfProt = False
                        BooImpostoDevol = True
                        BooComb = False
                        BooImposto = False
                        BooPag = False
                        BooobsCont = False
                        BooobsFisco = False

                    ElseIf oNodoPai = "comb".ToUpper Then
                        BooidEmit = False
                        BooEmit = False
                        BoodestDest = False
                        BooautXML = False
                        BooaRetirada = False
                        BooaEntrega = False
                        BooTotais = False
                        BooTotaisServ = False
                        BooRetTrib = False
                        BooTransp = False
                        BooVeicTransp = False
                        BooVolTransp = False
                        BooAdicionais = False
                        BooProdutos = False
                        BooICMS = False
                        BooIPI = False
                        BooII = False
                        BooPIS = False
                        BooCOFINS = False
                        BooICMSUFDest = False
                        BooISSQN = False
                        BooInfProt = False
                        BooImpostoDevol = False
                        BooComb = True
                        BooImposto = False
                        BooPag = False
                        BooobsCont = False
                        BooobsFisco = False

                    ElseIf oNodoPai = "imposto".ToUpper Then
                        ' The imposto wrapper is active only until its first tax group opens.
                        ' vTotTrib appears directly under it and is stored per item.
                        BooidEmit = False
                        BooEmit = False
                        BoodestDest = False
                        BooautXML = False
                        BooaRetirada = False
                        BooaEntrega = False
                        BooTotais = False
                        BooTotaisServ = False
                        BooRetTrib = False
                        BooTransp = False
                        BooVeicTransp = False
                        BooVolTransp = False
                        BooAdicionais = False
                        BooProdutos = False
                        BooICMS = False
                        BooIPI = False
                        BooII = False
                        BooPIS = False
                        BooCOFINS = False
                        BooICMSUFDest = False
                        BooISSQN = False
                        BooInfProt = False
                        BooImpostoDevol = False
                        BooComb = False
                        BooImposto = True
                        BooPag = False
                        BooobsCont = False
                        BooobsFisco = False

                    ElseIf oNodoPai = "pag".ToUpper Then
                        BooidEmit = False
                        BooEmit = False
                        BoodestDest = False
                        BooautXML = False
                        BooaRetirada = False
                        BooaEntrega = False
                        BooTotais = False
                        BooTotaisServ = False
                        BooRetTrib = False
                        BooTransp = False
                        BooVeicTransp = False
                        BooVolTransp = False
                        BooAdicionais = False
                        BooProdutos = False
                        BooICMS = False
                        BooIPI = False
                        BooII = False
                        BooPIS = False
                        BooCOFINS = False
                        BooICMSUFDest = False
                        BooISSQN = False
                        BooInfProt = False
                        BooImpostoDevol = False
                        BooComb = False
                        BooImposto = False
                        BooPag = True
                        BooobsCont = False
                        BooobsFisco = False

                    ElseIf oNodoPai = "obsCont".ToUpper Then
                        ' Besides its own flag, this branch also sets BooPag, so indPag or tPag
                        ' text read in this state would still update the payment fields.
                        BooidEmit = False
                        BooEmit = False
                        BoodestDest = False
                        BooautXML = False
                        BooaRetirada = False
                        BooaEntrega = False
                        BooTotais = False
                        BooTotaisServ = False
                        BooRetTrib = False
                        BooTransp = False
                        BooVeicTransp = False
                        BooVolTransp = False
                        BooAdicionais = False
                        BooProdutos = False
                        BooICMS = False
                        BooIPI = False
                        BooII = False
                        BooPIS = False
                        BooCOFINS = False
                        BooICMSUFDest = False
                        BooISSQN = False
                        BooInfProt = False
                        BooImpostoDevol = False
                        BooComb = False
                        BooImposto = False
                        BooPag = True
                        BooobsCont = True
                        BooobsFisco = False

                    ElseIf oNodoPai = "obsFisco".ToUpper Then
                        BooidEmit = False
                        BooEmit = False
                        BoodestDest = False
                        BooautXML = False
                        BooaRetirada = False
                        BooaEntrega = False
                        BooTotais = False
                        BooTotaisServ = False
                        BooRetTrib = False
                        BooTransp = False
                        BooVeicTransp = False
                        BooVolTransp = False
                        BooAdicionais = False
                        BooProdutos = False
                        BooICMS = False
                        BooIPI = False
                        BooII = False
                        BooPIS = False
                        BooCOFINS = False
                        BooICMSUFDest = False
                        BooISSQN = False
                        BooInfProt = False
                        BooImpostoDevol = False
                        BooComb = False
                        BooImposto = False
                        BooPag = True
                        BooobsCont = False
                        BooobsFisco = True

                    End If
                End If


                'Verificar o que tem em cada uma das TAGS 
                If noXML.NodeType = System.Xml.XmlNodeType.Text Then

                    '<< Identificação - Início >>
                    If BooidEmit Then
                        'Pegar Campos do Cabeçalho
                        'XML - Número da Nota - cNF
                        If oNodoPai = "cNF".ToUpper Then
                            ' Numero takes cNF first, but it is overwritten with NumeroNFE after
                            ' the loop, so the cNF value does not survive a successful read.
                            nfeHeader.Numero = oElement.Trim
                            'NFL - Número da NFE
                            'XML - MODELO - mod
                        ElseIf oNodoPai = "natOp".ToUpper Then
                            'Natureza da Operacao
                            nfeHeader.NaturezaOperacao = Microsoft.VisualBasic.Left(oElement.Trim, 60)
                            'NFL - NATOP
                        ElseIf oNodoPai = "indPag".ToUpper Then
                            'XML - Forma de Pagamento - indPag
                            nfeHeader.IndicadorPagto = oElement.Trim
                            'NFL - INDPAG
                        ElseIf oNodoPai = "mod".ToUpper And BooidEmit Then
                            'XML - Modelo do Documento
                            If CBool(nfeHeader.ModeloDocumento.Trim.Length = 0) Then
                                ' The first mod seen in ide is the document model. Because
                                ' ModeloDocumento is then non-empty, every later mod in the
                                ' section (for example inside a referenced ECF) is appended to
                                ' ECFCupons.
                                nfeHeader.ModeloDocumento = oElement.Trim
                                GoTo continuaNTAg
                            Else
                                ' This jumps into the ECF branch's label, so a repeated mod is
                                ' handled exactly like one matched directly by that branch.
                                GoTo IdentificarECFmod
                            End If
                        ElseIf oNodoPai = "serie".ToUpper And BooidEmit Then
                            'XML - Modelo da Série
                            If CBool(nfeHeader.Serie.Trim.Length = 0) Then nfeHeader.Serie = oElement.Trim
                            'NFL - SERIE
                        ElseIf oNodoPai = "nNF".ToUpper Then
                            'XML - Numero da NFE
                            If CBool(Val(nfeHeader.NumeroNFE) = 0) Then nfeHeader.NumeroNFE = oElement.Trim
                            'NFL - NUMNOTA
                        ElseIf oNodoPai = "dEmi".ToUpper And Not BooautXML Then
                            'XML - Data de Emissao
                            nfeHeader.DataEmissao = oElement.Trim
                            'NFL - DTEMISSAO
                        ElseIf oNodoPai = "dhEmi".ToUpper And Not BooautXML Then
                            'XML - Data de Emissao
                            TagvalorString = oElement.Trim
                            ' A value such as "<date>T10:15:00-03:00" splits into "<date>" and
                            ' "10:15:00-03:00". The time part is then cut at '-' to give
                            ' "10:15:00". If the text has no 'T', index 1 does not exist, and the
                            ' outer handler turns the error into the invalid-XML exception.
                            TagvalorAberto = TagvalorString.Split("T"c)
                            nfeHeader.DataEmissao = TagvalorAberto(0) + " " + TagvalorAberto(1).Split("-"c)(0)
                            If IsDate(nfeHeader.DataEmissao) Then
                                ' The value is reformatted only when IsDate accepts it. Otherwise
                                ' it is kept as the joined text.
                                nfeHeader.DataEmissao = Format(CDate(nfeHeader.DataEmissao), "yyyy-MM-dd HH:mm:ss")
                            End If
                            'NFL - DTEMISSAO
                        ElseIf oNodoPai = "dhSaiEnt".ToUpper Then
                            'XML - Data de Saida
                            TagvalorString = oElement.Trim
                            TagvalorAberto = TagvalorString.Split("T"c)
                            ' Same split as dhEmi: the date part plus the time without its offset
                            ' goes into DataEntradaSaida, then it is reformatted when IsDate
                            ' accepts it.
                            nfeHeader.DataEntradaSaida = TagvalorAberto(0) + " " + TagvalorAberto(1).Split("-"c)(0)
                            If IsDate(nfeHeader.DataEntradaSaida) Then
                                nfeHeader.DataEntradaSaida = Format(CDate(nfeHeader.DataEntradaSaida), "yyyy-MM-dd HH:mm:ss")
                            End If
                        ElseIf oNodoPai = "hSaiEnt".ToUpper Then
                            'XML - Data de Saida
                            If CBool(nfeHeader.DataEntradaSaida.Trim.Length <> 0) Then
                                ' hSaiEnt carries only a time. It is appended to whatever
                                ' DataEntradaSaida already holds.
                                nfeHeader.DataEntradaSaida = nfeHeader.DataEntradaSaida + " " + oElement.Trim
                            Else
                                ' When no date has been read yet, a fixed placeholder date is put
                                ' in front of the time so the field still has a date-time shape.
                                nfeHeader.DataEntradaSaida = "1900-01-01" + " " + oElement.Trim
                            End If
                            'NFL - DTEMISSAO
                        ElseIf oNodoPai = "tpNF".ToUpper Then
                            'XML - tpNF 0 = Entrada, 1 = Saída
                            If oElement.Trim = "0".ToUpper Then
                                ' Only "0" and "1" are recognised. Any other value leaves both
                                ' flags False.
                                nfeHeader.TipoEntrada = True
                            ElseIf oElement.Trim = "1".ToUpper Then
                                nfeHeader.TipoSaida = True
                            End If
                            'NFL - TIPOEMISSAO
                        ElseIf oNodoPai = "refNFe".ToUpper Then
                            'Registrar as NFEs de Referência
                            If CBool(nfeHeader.NFEReferenciadas.Trim.Length = 0) Then
                                ' Referenced keys accumulate in the order read, joined by '|'. For
                                ' example, two keys give "K1|K2".
                                nfeHeader.NFEReferenciadas = oElement.Trim
                            Else
                                nfeHeader.NFEReferenciadas = nfeHeader.NFEReferenciadas + "|" + oElement.Trim
                            End If

                            If nfeHeader.TipoEntrada Then
                                ' For an inbound note, characters 21–22 of the referenced key are
                                ' compared with "59" and "65", which the code's own comment treats
                                ' as fiscal-coupon models. A match marks the note as a return from
                                ' a final consumer.
                                If Mid(oElement.Trim, 21, 2) = "59" Or Mid(oElement.Trim, 21, 2) = "65" Then 'Modelo de Cupom Fiscal 

                                    'Registrando que foi devolução de um consumidor final
                                    nfeHeader.FoiDevolConsumidor = "S"

                                End If
                            End If
                            'Dados Referente ao SAT
                        ElseIf oNodoPai = "mod".ToUpper Or oNodoPai = "nECF".ToUpper Or oNodoPai = "nCOO".ToUpper Then
' ECFCupons groups are built as mod;nECF;nCOO, with '*' between groups. For example, two coupons
' give "A;1;10*A;2;20". A group starts only when a mod arrives, so nECF or nCOO without a
' preceding mod are appended to the previous group.
IdentificarECFmod:
                            If oNodoPai = "mod".ToUpper Then
                                ' The '*' separator is added only when the field already has
                                ' content, so the first group has no leading separator.
                                If CBool(nfeHeader.ECFCupons.Trim.Length <> 0) Then nfeHeader.ECFCupons = nfeHeader.ECFCupons.Trim + "*"
                                nfeHeader.ECFCupons = nfeHeader.ECFCupons.Trim + oElement.Trim
                            ElseIf oNodoPai = "nECF".ToUpper Then
                                nfeHeader.ECFCupons = nfeHeader.ECFCupons.Trim + ";" + oElement.Trim
                            ElseIf oNodoPai = "nCOO".ToUpper Then
                                nfeHeader.ECFCupons = nfeHeader.ECFCupons.Trim + ";" + oElement.Trim
                                ' Reading a coupon number on an inbound note also marks a consumer
                                ' return, just as a coupon-model refNFe does.
                                If nfeHeader.TipoEntrada Then nfeHeader.FoiDevolConsumidor = "S"
                            End If

                            'Complemento do SAT - Ignorar os códigos do Fiscal

                        ElseIf oNodoPai = "finNFe".ToUpper Then
                            '1-Normal
                            '2-Complementar
                            '3-de Ajuste
                            nfeHeader.FinalidadeNFE = oElement.Trim

                        ElseIf oNodoPai = "tpImp".ToUpper Then
                            '1-Retrato
                            '2-Paisagem
                            nfeHeader.TipoImpDANFE = oElement.Trim

                        ElseIf oNodoPai = "tpEmis".ToUpper Then
                            'Tipo de Emissao mandada na NFe - 1 - Normal; 2 - Contingência FS
                            '3 - Contingência SCAN; 4 - Contingência DPEC; 5 - Contingência FSDA
                            nfeHeader.TipoEmissao = oElement.Trim

                        ElseIf oNodoPai = "procEmi".ToUpper Then
                            'Processo de Emissão da NFe
                            nfeHeader.procEmissao = oElement.Trim

                        ElseIf oNodoPai = "verProc".ToUpper Then
                            'Versão do Aplicativo
                            nfeHeader.VersaoAplicativo = oElement.Trim

                        ElseIf oNodoPai = "dhCont".ToUpper Then
                            'Data e Hora de Entrada em Contingência
                            nfeHeader.DataHoraContingencia = oElement.Trim

                        ElseIf oNodoPai = "xJust".ToUpper Then
                            'Justificativa do Cabeçalho
                            nfeHeader.JustificativaContingencia = oElement.Trim

                        End If

continuaNTAg:
                    End If

                    'Forma de Pagamento
                    If BooPag Then
                        ' indPag can arrive either in ide or in pag. Whichever is read later
                        ' overwrites IndicadorPagto.
                        If oNodoPai = "indPag".ToUpper Then
                            'XML - Forma de Pagamento - indPag
                            nfeHeader.IndicadorPagto = oElement.Trim
                            'NFL - INDPAG
                        ElseIf oNodoPai = "tPag".ToUpper Then
                            'XML - Forma de Pagamento - tPag
                            '01-Dinheiro
                            '02-Cheque
                            '03-Cartão de Crédito
                            '04-Cartão de Débito
                            '05-Credito Loja
                            '10-Vale Alimentação
                            '11-Vale Refeição
                            '12-Vale Presente
                            '13-Vale Combustível
                            '99-Outros
                            nfeHeader.CondicaoPagto = oElement.Trim
                        End If
                    End If

                    'XML Emitente Cabecalho
                    If BooEmit Then
                        ' Only the first CNPJ or CPF seen in the emitter section is kept, so later
                        ' document numbers in the same section do not replace it.
                        If oNodoPai = "CNPJ".ToUpper Or oNodoPai = "CPF".ToUpper Then
                            If nfeHeader.CNPJCPFEmitente.Trim.Length = 0 Then nfeHeader.CNPJCPFEmitente = oElement.Trim
                        ElseIf oNodoPai = "xNome".ToUpper Then
                            ' Names and address parts are cut to fixed lengths (60, 50, 30
                            ' characters) so they fit the fields that consume them.
                            nfeHeader.RazaoSocialEmitente = Microsoft.VisualBasic.Left(oElement.Trim, 60)
                        ElseIf oNodoPai = "xFant".ToUpper Then
                            nfeHeader.FantasiaEmitente = oElement.Trim
                        ElseIf oNodoPai = "IEST".ToUpper Then
                            nfeHeader.IESubsEmitente = oElement.Trim
                        ElseIf oNodoPai = "IM".ToUpper Then
                            nfeHeader.InscMunicEmitente = oElement.Trim
                        ElseIf oNodoPai = "CNAE".ToUpper Then
                            nfeHeader.CNAEEmitente = oElement.Trim
                        ElseIf oNodoPai = "fone".ToUpper Then
                            nfeHeader.FoneEmitente = oElement.Trim
                        ElseIf oNodoPai = "xLgr".ToUpper Then
                            nfeHeader.EnderecoEmitente = Microsoft.VisualBasic.Left(oElement.Trim, 50)
                        ElseIf oNodoPai = "nro".ToUpper Then
                            ' Spaces are removed from the street number before it is cut to 10
                            ' characters, so "12 A" becomes "12A".
                            nfeHeader.NroEmitente = Microsoft.VisualBasic.Left(oElement.Trim.Replace(" ", ""), 10)
                        ElseIf oNodoPai = "xCpl".ToUpper Then
                            nfeHeader.ComplementoEmitente = Microsoft.VisualBasic.Left(oElement.Trim, 30)
                        ElseIf oNodoPai = "xBairro".ToUpper Then
                            nfeHeader.BairroEmitente = Microsoft.VisualBasic.Left(oElement.Trim, 30)
                        ElseIf oNodoPai = "cMun".ToUpper Then
                            nfeHeader.CodigoCidadeEmitente = oElement.Trim
                        ElseIf oNodoPai = "xMun".ToUpper Then
                            nfeHeader.CidadeEmitente = Microsoft.VisualBasic.Left(oElement.Trim, 30)
                        ElseIf oNodoPai = "UF".ToUpper Then
                            ' Only the first UF in the emitter section is kept. Because a state
                            ' tag written first would otherwise be replaced, this keeps the
                            ' address UF.
                            If nfeHeader.UFEmitente.Trim.Length = 0 Then nfeHeader.UFEmitente = oElement.Trim
                        ElseIf oNodoPai = "CEP".ToUpper Then
                            nfeHeader.CEPEmitente = oElement.Trim
                        ElseIf oNodoPai = "IE".ToUpper Then
                            nfeHeader.IEEmitente = oElement.Trim
                        ElseIf oNodoPai = "email".ToUpper Then
                            ' The emitter and the recipient both write the same Email field, so
                            ' the value from whichever section is read later wins.
                            nfeHeader.Email = oElement.Trim
                        ElseIf oNodoPai = "IEST".ToUpper Then
                            nfeHeader.IESubst = oElement.Trim
                        End If
                    End If

                    If BoodestDest Then
                        If oNodoPai = "CNPJ".ToUpper Or oNodoPai = "CPF".ToUpper Then
                            ' The recipient's CNPJ or CPF overwrites on every occurrence, so the
                            ' last one read in the dest section is kept.
                            nfeHeader.CnpjCpf = oElement.Trim
                        ElseIf oNodoPai = "xNome".ToUpper Then
                            nfeHeader.RazaoSocial = Microsoft.VisualBasic.Left(oElement.Trim, 60)
                        ElseIf oNodoPai = "xLgr".ToUpper Then
                            nfeHeader.Endereco = Microsoft.VisualBasic.Left(oElement.Trim, 50)
                        ElseIf oNodoPai = "nro".ToUpper Then
                            nfeHeader.Nro = Microsoft.VisualBasic.Left(oElement.Trim.Replace(" ", ""), 10)
                        ElseIf oNodoPai = "xCpl".ToUpper Then
                            nfeHeader.Complemento = Microsoft.VisualBasic.Left(oElement.Trim, 30)
                        ElseIf oNodoPai = "xBairro".ToUpper Then
                            nfeHeader.Bairro = Microsoft.VisualBasic.Left(oElement.Trim, 30)
                        ElseIf oNodoPai = "cMun".ToUpper Then
                            nfeHeader.CodigoCidade = oElement.Trim
                        ElseIf oNodoPai = "xMun".ToUpper Then
                            nfeHeader.Cidade = Microsoft.VisualBasic.Left(oElement.Trim, 30)
                        ElseIf oNodoPai = "UF".ToUpper Then
                            nfeHeader.UF = oElement.Trim
                        ElseIf oNodoPai = "CEP".ToUpper Then
                            nfeHeader.CEP = oElement.Trim
                        ElseIf oNodoPai = "cPais".ToUpper Then
                            nfeHeader.CodigoPais = oElement.Trim
                        ElseIf oNodoPai = "xPais".ToUpper Then
                            nfeHeader.Pais = oElement.Trim
                        ElseIf oNodoPai = "fone".ToUpper Then
                            nfeHeader.Telefone = oElement.Trim
                        ElseIf oNodoPai = "IE".ToUpper Then
                            nfeHeader.IE = oElement.Trim
                        ElseIf oNodoPai = "ISUF".ToUpper Then
                            nfeHeader.Suframa = oElement.Trim
                        ElseIf oNodoPai = "IM".ToUpper Then
                            nfeHeader.IM = oElement.Trim
                        ElseIf oNodoPai = "email".ToUpper Then
                            nfeHeader.Email = oElement.Trim
                        End If
                    End If

                    If BooautXML Then
                        If oNodoPai = "CNPJ".ToUpper Or oNodoPai = "CPF".ToUpper Then
                            ' Each authorised CNPJ or CPF is appended followed by '|'. After the
                            ' reader closes, the last character is dropped, so "111|222|" becomes
                            ' "111|222".
                            nfeHeader.CnpjCpfAutXML = nfeHeader.CnpjCpfAutXML + oElement.Trim + "|"
                        End If
                    End If

                    If BooaRetirada Then
                        If oNodoPai = "CNPJ".ToUpper Then
                            ' Pickup and delivery read only CNPJ for the document number. A CPF in
                            ' these sections is not captured.
                            nfeHeader.RetiradaCNPJ = oElement.Trim
                        ElseIf oNodoPai = "xLgr".ToUpper Then
                            nfeHeader.RetiradaEndereco = Microsoft.VisualBasic.Left(oElement.Trim, 50)
                        ElseIf oNodoPai = "nro".ToUpper Then
                            nfeHeader.RetiradaNro = Microsoft.VisualBasic.Left(oElement.Trim.Replace(" ", ""), 10)
                        ElseIf oNodoPai = "xCpl".ToUpper Then
                            nfeHeader.RetiradaComplemento = Microsoft.VisualBasic.Left(oElement.Trim, 30)
                        ElseIf oNodoPai = "xBairro".ToUpper Then
                            nfeHeader.RetiradaBairro = Microsoft.VisualBasic.Left(oElement.Trim, 30)
                        ElseIf oNodoPai = "cMun".ToUpper Then
                            nfeHeader.RetiradaCodigoCidade = oElement.Trim
                        ElseIf oNodoPai = "xMun".ToUpper Then
                            nfeHeader.RetiradaCidade = Microsoft.VisualBasic.Left(oElement.Trim, 30)
                        ElseIf oNodoPai = "UF".ToUpper Then
                            nfeHeader.RetiradaUF = oElement.Trim
                        End If
                    End If

                    If BooaEntrega Then
                        If oNodoPai = "CNPJ".ToUpper Then
                            nfeHeader.EntregaCNPJ = oElement.Trim
                        ElseIf oNodoPai = "xLgr".ToUpper Then
                            nfeHeader.EntregaEndereco = Microsoft.VisualBasic.Left(oElement.Trim, 50)
                        ElseIf oNodoPai = "nro".ToUpper Then
                            nfeHeader.EntregaNro = Microsoft.VisualBasic.Left(oElement.Trim.Replace(" ", ""), 10)
                        ElseIf oNodoPai = "xCpl".ToUpper Then
                            nfeHeader.EntregaComplemento = Microsoft.VisualBasic.Left(oElement.Trim, 30)
                        ElseIf oNodoPai = "xBairro".ToUpper Then
                            nfeHeader.EntregaBairro = Microsoft.VisualBasic.Left(oElement.Trim, 30)
                        ElseIf oNodoPai = "cMun".ToUpper Then
                            nfeHeader.EntregaCodigoCidade = oElement.Trim
                        ElseIf oNodoPai = "xMun".ToUpper Then
                            nfeHeader.EntregaCidade = Microsoft.VisualBasic.Left(oElement.Trim, 30)
                        ElseIf oNodoPai = "UF".ToUpper Then
                            nfeHeader.EntregaUF = oElement.Trim
                        End If
                    End If

                    'ICMS Tag de Totais
                    If BooTotais Then
                        ' These totals are copied as text. No sum of the item rows is computed or
                        ' compared.
                        If oNodoPai = "vBC".ToUpper Then
                            nfeHeader.BaseICMS = oElement.Trim
                        ElseIf oNodoPai = "vICMS".ToUpper Then
                            nfeHeader.ValorICMS = oElement.Trim
                        ElseIf oNodoPai = "vBCST".ToUpper Then
                            nfeHeader.BaseICMSSubs = oElement.Trim
                        ElseIf oNodoPai = "vST".ToUpper Then
                            nfeHeader.ValorICMSSubs = oElement.Trim
                        ElseIf oNodoPai = "vProd".ToUpper Then
                            nfeHeader.TotalProduto = oElement.Trim
                        ElseIf oNodoPai = "vFrete".ToUpper Then
                            nfeHeader.ValorFrete = oElement.Trim
                        ElseIf oNodoPai = "vSeg".ToUpper Then
                            nfeHeader.ValorSeguro = oElement.Trim
                        ElseIf oNodoPai = "vDesc".ToUpper Then
                            nfeHeader.Desconto = oElement.Trim
                        ElseIf oNodoPai = "vIPI".ToUpper Then
                            nfeHeader.TotalIPI = oElement.Trim
                        ElseIf oNodoPai = "vPIS".ToUpper Then
                            nfeHeader.TotalPIS = oElement.Trim
                        ElseIf oNodoPai = "vCOFINS".ToUpper Then
                            nfeHeader.TotalCOFINS = oElement.Trim
                        ElseIf oNodoPai = "vOutro".ToUpper Then
                            nfeHeader.ValorOutras = oElement.Trim
                        ElseIf oNodoPai = "vNF".ToUpper Then
                            nfeHeader.ValorTotal = oElement.Trim
                        ElseIf oNodoPai = "vII".ToUpper Then
                            nfeHeader.TotalValorII = oElement.Trim
                        ElseIf oNodoPai = "vTotTrib".ToUpper Then
                            nfeHeader.vTotTrib = oElement.Trim
                        End If
                    End If

                    If BooTotaisServ Then
                        If oNodoPai = "vServ".ToUpper Then
                            ' Service totals are stored apart from the goods totals because vPIS
                            ' and vCOFINS appear in both total groups.
                            nfeHeader.TotalServicos = oElement.Trim
                        ElseIf oNodoPai = "vISS".ToUpper Then
                            nfeHeader.ValorISS = oElement.Trim
                        ElseIf oNodoPai = "vPIS".ToUpper Then
                            nfeHeader.TotalPISServicos = oElement.Trim
                        ElseIf oNodoPai = "vCOFINS".ToUpper Then
                            nfeHeader.TotalCOFINSServicos = oElement.Trim
                        End If
                    End If

                    If BooRetTrib Then
                        If oNodoPai = "vRetPIS".ToUpper Then
                            ' Withheld amounts are copied verbatim. TotalRetencoes is not computed
                            ' here.
                            nfeHeader.ValorRetidoPIS = oElement.Trim
                        ElseIf oNodoPai = "vRetCOFINS".ToUpper Then
                            nfeHeader.ValorRetidoCOFINS = oElement.Trim
                        ElseIf oNodoPai = "vRetCSLL".ToUpper Then
                            nfeHeader.ValorRetidoCSLL = oElement.Trim
                        ElseIf oNodoPai = "vBCIRRF".ToUpper Then
                            nfeHeader.BaseIRRF = oElement.Trim
                        ElseIf oNodoPai = "vIRRF".ToUpper Then
                            nfeHeader.ValorRetidoIRRF = oElement.Trim
                        ElseIf oNodoPai = "vBCRetPrev".ToUpper Then
                            nfeHeader.BaseRetidoPrev = oElement.Trim
                        ElseIf oNodoPai = "vRetPrev".ToUpper Then
                            nfeHeader.ValorRetidoPrev = oElement.Trim
                        End If
                    End If

                    'ICMS Tag de Transporte
                    If BooTransp Then
                        ' CNPJ and CPF share CGCTransp, so the later one read wins. modFrete, also
                        ' read under this flag, is stored in EmitenteTransp whatever its value.
                        If oNodoPai = "CNPJ".ToUpper Then
                            nfeHeader.CGCTransp = oElement.Trim
                        ElseIf oNodoPai = "CPF".ToUpper Then
                            nfeHeader.CGCTransp = oElement.Trim
                        ElseIf oNodoPai = "xNome".ToUpper Then
                            nfeHeader.Transportador = oElement.Trim
                        ElseIf oNodoPai = "IE".ToUpper Then
                            nfeHeader.IETransp = oElement.Trim
                        ElseIf oNodoPai = "xEnder".ToUpper Then
                            nfeHeader.EnderecoTransp = oElement.Trim
                        ElseIf oNodoPai = "xMun".ToUpper Then
                            nfeHeader.CidadeTransp = oElement.Trim
                        ElseIf oNodoPai = "UF".ToUpper Then
                            nfeHeader.UFTransp = oElement.Trim
                        ElseIf oNodoPai = "modFrete".ToUpper Then
                            'modFrete Modalidade
                            '    0- Emitente contratação do frete por conta terceiros
                            '    1- Destinatário contratação do frete por conta terceiros
                            '   2- Próprio por conta contratação do frete por terceiros
                            '9- Sem frete não existe internamente
                            nfeHeader.EmitenteTransp = oElement.Trim
                        End If
                    End If

                    If BooVeicTransp Then
                        If oNodoPai = "placa".ToUpper Then
                            ' Plate, plate state and the RNTC registration come only from
                            ' veicTransp. UF here goes to UFPlaca, which is why this section has
                            ' its own flag.
                            nfeHeader.PlacaTransp = oElement.Trim
                        ElseIf oNodoPai = "UF".ToUpper Then
                            nfeHeader.UFPlaca = oElement.Trim
                        ElseIf oNodoPai = "RNTC".ToUpper Then
                            nfeHeader.ANTTPlaca = oElement.Trim
                        End If
                    End If

                    'Variáveis dos Volumes do XML são Opcionais
                    If BooVolTransp Then
                        If oNodoPai = "qVol".ToUpper Then
                            ' The volume fields stay empty when no vol element exists, since they
                            ' are optional in the source.
                            nfeHeader.QtdeVolume = oElement.Trim
                        ElseIf oNodoPai = "esp".ToUpper Then
                            nfeHeader.EspecieVolume = oElement.Trim
                        ElseIf oNodoPai = "marca".ToUpper Then
                            nfeHeader.MarcaVolume = oElement.Trim
                        ElseIf oNodoPai = "nVol".ToUpper Then
                            nfeHeader.NumeroVolume = oElement.Trim
                        ElseIf oNodoPai = "pesoL".ToUpper Then
                            nfeHeader.PesoLiquido = oElement.Trim
                        ElseIf oNodoPai = "pesoB".ToUpper Then
                            nfeHeader.PesoBruto = oElement.Trim
                        End If
                    End If

                    'Informações Adicionais do Cabeçalho
                    If BooAdicionais Then
                        If oNodoPai = "infAdFisco".ToUpper Then
                            ' infAdFisco and infCpl are copied whole. Any CDATA markers left in
                            ' them are stripped after the loop.
                            nfeHeader.ObsFisco = oElement.Trim
                        ElseIf oNodoPai = "infCpl".ToUpper Then
                            nfeHeader.ObsContribuinte = oElement.Trim
                        End If
                    End If

                    'Informações dos Produtos
                    If BooProdutos Then
                        ' cProd marks the start of a new item. The row being filled is committed
                        ' first (the placeholder on the first pass), then a fresh detached row
                        ' takes all following item tags until the next cProd.
                        If oNodoPai = "cProd".ToUpper Then
                            'Início da Leitura de um Item, gerar novo item
                            nSequencial = nSequencial + 1
                            'Preencher o Item Anterior Antes de Iniciar Novo Item
                            tabItens.Rows.Add(dtrItem)
                            'Começar o Próximo Item
                            dtrItem = tabItens.NewRow()

                            ' The product code is cut to 25 characters. TipoItem starts as "P" and
                            ' changes to "S" only if an ISSQN group follows.
                            dtrItem.Item("CodigoProduto") = Microsoft.VisualBasic.Left(oElement.Trim, 25)
                            dtrItem.Item("TipoItem") = "P"

                            ' These locals are reset for each item.
                            chaveAcesso = ""
                            chaveAcessoId = ""
                            chaveAcessoNFP = ""
                            emiCNPJ = ""
                            emiNome = ""
                            cnStat = ""
                            TagDeclaracaoDeImportacao = ""

                        ElseIf oNodoPai = "cEAN".ToUpper Then
                            dtrItem.Item("EAN") = oElement.Trim
                        ElseIf oNodoPai = "cBarra".ToUpper Then
                            dtrItem.Item("cBarra") = oElement.Trim
                        ElseIf oNodoPai = "cEANTrib".ToUpper Then
                            dtrItem.Item("EANTrib") = oElement.Trim
                        ElseIf oNodoPai = "cBarraTrib".ToUpper Then
                            dtrItem.Item("cBarraTrib") = oElement.Trim
                        ElseIf oNodoPai = "xProd".ToUpper Then
                            dtrItem.Item("Descricao") = oElement.Trim
                        ElseIf oNodoPai = "NCM".ToUpper Then
                            dtrItem.Item("NCM") = oElement.Trim
                        ElseIf oNodoPai = "CEST".ToUpper Then
                            dtrItem.Item("CEST") = oElement.Trim
                        ElseIf oNodoPai = "NVE".ToUpper Then
                            dtrItem.Item("NVE") = oElement.Trim
                        ElseIf oNodoPai = "CFOP".ToUpper Then
                            dtrItem.Item("CFOPItem") = oElement.Trim
                        ElseIf oNodoPai = "uCom".ToUpper Then
                            ' The commercial unit is taken only while Unidade is still empty, so
                            ' the first non-empty unit for the item wins.
                            If CBool(dtrItem("Unidade").ToString.Trim.Length = 0) And CBool(oElement.Trim.Length <> 0) Then dtrItem.Item("Unidade") = oElement.Trim
                        ElseIf oNodoPai = "qCom".ToUpper Then
                            If CBool(dtrItem("Qtde").ToString.Trim.Length = 0) And CBool(oElement.Trim.Length <> 0) Then dtrItem.Item("Qtde") = oElement.Trim
                        ElseIf oNodoPai = "vUnCom".ToUpper Then
                            If CBool(dtrItem("ValUni").ToString.Trim.Length = 0) And CBool(oElement.Trim.Length <> 0) Then dtrItem.Item("ValUni") = oElement.Trim
                        ElseIf oNodoPai = "vProd".ToUpper Then
                            dtrItem.Item("ValTot") = oElement.Trim
                        ElseIf oNodoPai = "uTrib".ToUpper Then
                            ' uTrib fills Unidade only as a fallback, and it is always stored
                            ' verbatim in its own column.
                            If CBool(dtrItem("Unidade").ToString.Trim.Length = 0) And CBool(oElement.Trim.Length <> 0) Then dtrItem.Item("Unidade") = oElement.Trim
                            dtrItem.Item("uTrib") = oElement.Trim
                        ElseIf oNodoPai = "qTrib".ToUpper Then
                            If CBool(dtrItem("Qtde").ToString.Trim.Length = 0) And CBool(oElement.Trim.Length <> 0) Then dtrItem.Item("Qtde") = oElement.Trim
                            dtrItem.Item("qTrib") = oElement.Trim
                        ElseIf oNodoPai = "vUnTrib".ToUpper Then
                            If CBool(dtrItem("ValUni").ToString.Trim.Length = 0) And CBool(oElement.Trim.Length <> 0) Then dtrItem.Item("ValUni") = oElement.Trim
                            dtrItem.Item("vUnTrib") = oElement.Trim
                        ElseIf oNodoPai = "vFrete".ToUpper Then
                            ' Item-level freight, insurance, discount and other charges are read
                            ' under the product flag. The same tag names in ICMSTot go to the
                            ' header instead.
                            dtrItem.Item("ValorFreteItem") = oElement.Trim
                        ElseIf oNodoPai = "vSeg".ToUpper Then
                            dtrItem.Item("ValorSeguroItem") = oElement.Trim
                        ElseIf oNodoPai = "vDesc".ToUpper Then
                            dtrItem.Item("DescontoItem") = oElement.Trim
                        ElseIf oNodoPai = "vOutro".ToUpper Then
                            dtrItem.Item("ValorOutrasItem") = oElement.Trim
                        ElseIf oNodoPai = "IndTot".ToUpper Then
                            dtrItem.Item("IndTot") = oElement.Trim
                        ElseIf oNodoPai = "xPed".ToUpper Then
                            dtrItem.Item("xPed") = oElement.Trim
                        ElseIf oNodoPai = "nItemPed".ToUpper Then
                            dtrItem.Item("nItemPed") = oElement.Trim
                        ElseIf oNodoPai = "nFCI".ToUpper Then
                            dtrItem.Item("FCI") = oElement.Trim

                        ElseIf oNodoPai = "nLote".ToUpper Or _
                            oNodoPai = "qLote".ToUpper Or _
                            oNodoPai = "dFab".ToUpper Or _
                            oNodoPai = "dVal".ToUpper Or _
                            oNodoPai = "cAgreg".ToUpper Or _
                            oNodoPai = "vPMC".ToUpper Then

                            ' Batch fields are chained into DadosMedicamento. nLote opens a group
                            ' (with '*' before it if the cell is not empty), and the other tags
                            ' follow with ';'.
                            If oNodoPai = "nLote".ToUpper Then
                                If Not CBool(dtrItem("DadosMedicamento").ToString.Trim.Length = 0) Then dtrItem.Item("DadosMedicamento") = dtrItem("DadosMedicamento").ToString.Trim + "*"
                                dtrItem.Item("DadosMedicamento") = dtrItem("DadosMedicamento").ToString.Trim + oElement.Trim
                            ElseIf oNodoPai = "qLote".ToUpper Then
                                dtrItem.Item("DadosMedicamento") = dtrItem("DadosMedicamento").ToString.Trim + ";" + oElement.Trim
                            ElseIf oNodoPai = "dFab".ToUpper Then
                                dtrItem.Item("DadosMedicamento") = dtrItem("DadosMedicamento").ToString.Trim + ";" + oElement.Trim
                            ElseIf oNodoPai = "dVal".ToUpper Then
                                dtrItem.Item("DadosMedicamento") = dtrItem("DadosMedicamento").ToString.Trim + ";" + oElement.Trim
                            ElseIf oNodoPai = "cAgreg".ToUpper Then
                                dtrItem.Item("DadosMedicamento") = dtrItem("DadosMedicamento").ToString.Trim + ";" + oElement.Trim
                            ElseIf oNodoPai = "vPMC".ToUpper Then
                                dtrItem.Item("DadosMedicamento") = dtrItem("DadosMedicamento").ToString.Trim + ";" + oElement.Trim
                            End If

                        ElseIf oNodoPai = "veicProd".ToUpper Or oNodoPai = "tpOp".ToUpper Or oNodoPai = "chassi".ToUpper Then
                            ' veicProd itself only matches this branch. Its tpOp and chassi
                            ' children fill the two vehicle columns.
                            If oNodoPai = "tpOp".ToUpper Then
                                dtrItem.Item("veicProd_tpOp") = oElement.Trim
                            ElseIf oNodoPai = "chassi".ToUpper Then
                                dtrItem.Item("veicProd_chassi") = oElement.Trim
                            End If

                        ElseIf oNodoPai = "nDI".ToUpper Then
                            ' DI é multiplicado
                            'Capturar o conteúdo de todos os campos da Declaração de Importação
                            TagDeclaracaoDeImportacao = RecuperaDeclaracaoDeImportacaoDoProduto(nSequencial, dtrItem("CodigoProduto"), ConteudoArquivoXML, Arquivo)
                            ' At each nDI the whole document is loaded again and searched for this
                            ' item's declarations. The cell is written only when a non-empty
                            ' string comes back, so a failed lookup leaves any earlier value
                            ' unchanged.
                            If CBool(TagDeclaracaoDeImportacao.Trim.Length > 0) Then
                                dtrItem.Item("DadosDI") = TagDeclaracaoDeImportacao.Trim
                            End If

                        End If
                    End If

                    If BooImposto Then
                        ' vTotTrib under imposto belongs to the item. The same tag under ICMSTot
                        ' fills nfeHeader.vTotTrib.
                        If oNodoPai = "vTotTrib".ToUpper Then
                            dtrItem.Item("vTotTrib") = oElement.Trim
                        End If
                    End If

                    If BooICMS Then
                        'Tag ICMS - Aliquota etc...
                        If oNodoPai = "orig".ToUpper Then
                            ' orig is stored as text in OrigemMercadoria, with no checking.
                            dtrItem.Item("OrigemMercadoria") = oElement.Trim
                        ElseIf oNodoPai = "CST".ToUpper Or oNodoPai = "CSOSN" Then
                            ' CST and CSOSN share Tributacao, so the code read last for the item
                            ' wins.
                            dtrItem.Item("Tributacao") = oElement.Trim
                            'OBS-> Informações da Operação do ICMS Diferido
                        ElseIf oNodoPai = "modBC".ToUpper Then
                            ' modBC is stored in BaseCalculoICMS, while vBC goes to ValorBaseICMS.
                            dtrItem.Item("BaseCalculoICMS") = oElement.Trim
                        ElseIf oNodoPai = "vBC".ToUpper Then
                            dtrItem.Item("ValorBaseICMS") = oElement.Trim
                        ElseIf oNodoPai = "pICMS".ToUpper Then
                            dtrItem.Item("ICMS") = oElement.Trim
                        ElseIf oNodoPai = "pDif".ToUpper Then
                            dtrItem.Item("pDif") = oElement.Trim
                        ElseIf oNodoPai = "vICMSOp".ToUpper Then
                            dtrItem.Item("vICMSOp") = oElement.Trim
                        ElseIf oNodoPai = "pDirf".ToUpper Then
                            dtrItem.Item("pDirf") = oElement.Trim
                        ElseIf oNodoPai = "vICMSDif".ToUpper Then
                            dtrItem.Item("vICMSDif") = oElement.Trim
                        ElseIf oNodoPai = "vICMS".ToUpper Then
                            dtrItem.Item("ValorICMS") = oElement.Trim
                            'Alíquota IVA ST
                        ElseIf oNodoPai = "pMVAST".ToUpper Then
                            dtrItem.Item("AliqIVA") = oElement.Trim
                        ElseIf oNodoPai = "modBCST".ToUpper Then
                            dtrItem.Item("ModBCST") = oElement.Trim
                        ElseIf oNodoPai = "vBCST".ToUpper Then
                            dtrItem.Item("ValorBaseICMSSubs") = oElement.Trim
                        ElseIf oNodoPai = "pICMSST".ToUpper Then
                            dtrItem.Item("ICMSSubs") = oElement.Trim
                        ElseIf oNodoPai = "vICMSST".ToUpper Then
                            dtrItem.Item("ValorICMSSubs") = oElement.Trim
                            'ICMS Desoneração
                        ElseIf oNodoPai = "vICMSSTDeson".ToUpper Then
                            dtrItem.Item("vICMSSTDeson") = oElement.Trim
                        ElseIf oNodoPai = "motDesICMSST".ToUpper Then
                            dtrItem.Item("motDesICMSST") = oElement.Trim
                        ElseIf oNodoPai = "vICMSDeson".ToUpper Then
                            dtrItem.Item("vICMSDeson") = oElement.Trim
                        ElseIf oNodoPai = "motDesICMS".ToUpper Then
                            dtrItem.Item("motDesICMS") = oElement.Trim
                            'Redução da Base Cálculo do ICMS
                        ElseIf oNodoPai = "pRedBC".ToUpper Then
                            dtrItem.Item("ReducaoBaseICMS") = oElement.Trim
                            'Redução da Base Cálculo do ICMS ST
                        ElseIf oNodoPai = "pRedBCST".ToUpper Then
                            dtrItem.Item("ReducaoBaseICMSSubs") = oElement.Trim
                            'Crédito Simples Nacional
                        ElseIf oNodoPai = "pCredSN".ToUpper Then
                            dtrItem.Item("AliqCredICMSSimplesNac") = oElement.Trim
                        ElseIf oNodoPai = "vCredICMSSN".ToUpper Then
                            dtrItem.Item("ValorCredICMSSimplesNac") = oElement.Trim
                            'Tags de Inclusão de FCP no ICMSST
                        ElseIf oNodoPai = "vBCFCPST".ToUpper Then
                            dtrItem.Item("vBCFCPST") = oElement.Trim
                        ElseIf oNodoPai = "pFCPST".ToUpper Then
                            dtrItem.Item("pFCPST") = oElement.Trim
                        ElseIf oNodoPai = "vFCPST".ToUpper Then
                            dtrItem.Item("vFCPST") = oElement.Trim
                        ElseIf oNodoPai = "vBCFCP".ToUpper Then
                            dtrItem.Item("vBCFCP") = oElement.Trim
                        ElseIf oNodoPai = "pFCP".ToUpper Then
                            dtrItem.Item("pFCP") = oElement.Trim
                        ElseIf oNodoPai = "vFCP".ToUpper Then
                            dtrItem.Item("vFCP") = oElement.Trim

                            'Esta tag somente para a troca com arquivo TXT
                        ElseIf oNodoPai = "ModBCST".ToUpper Then
                            dtrItem.Item("ModBCST") = oElement.Trim

                            'Dados do Fundo de Combate à Pobreza FCP na ST
                        ElseIf oNodoPai = "vBCFCPSTRet".ToUpper Then
                            dtrItem.Item("vBCFCPSTRet") = oElement.Trim
                        ElseIf oNodoPai = "pFCPSTRet".ToUpper Then
                            dtrItem.Item("pFCPSTRet") = oElement.Trim
                        ElseIf oNodoPai = "vFCPSTRet".ToUpper Then
                            dtrItem.Item("vFCPSTRet") = oElement.Trim

                            'Tags para se recuperar os dados de ICMS Retido Anteriormente - Combustível
                        ElseIf oNodoPai = "pRedBCEfet".ToUpper Then
                            dtrItem.Item("pRedBCEfet") = oElement.Trim
                        ElseIf oNodoPai = "vBCEfet".ToUpper Then
                            dtrItem.Item("vBCEfet") = oElement.Trim
                        ElseIf oNodoPai = "pICMSEfet".ToUpper Then
                            dtrItem.Item("pICMSEfet") = oElement.Trim
                        ElseIf oNodoPai = "vICMSEfet".ToUpper Then
                            dtrItem.Item("vICMSEfet") = oElement.Trim

                            'Substituição Tributária
                        ElseIf oNodoPai = "vBCSTRet".ToUpper Then
                            dtrItem.Item("vBCSTRet") = oElement.Trim
                        ElseIf oNodoPai = "vICMSSTRet".ToUpper Then
                            dtrItem.Item("vICMSSTRet") = oElement.Trim
                        ElseIf oNodoPai = "vICMSSubstituto".ToUpper Then
                            dtrItem.Item("vICMSSubstituto") = oElement.Trim
                        ElseIf oNodoPai = "pST".ToUpper Then
                            dtrItem.Item("pST") = oElement.Trim

                        ElseIf oNodoPai = "pFCPDif".ToUpper Then
                            dtrItem.Item("pFCPDif") = oElement.Trim
                        ElseIf oNodoPai = "vFCPDif".ToUpper Then
                            dtrItem.Item("vFCPDif") = oElement.Trim
                        ElseIf oNodoPai = "vFCPEfet".ToUpper Then
                            dtrItem.Item("vFCPEfet") = oElement.Trim

                        ElseIf oNodoPai = "adRemICMSRet".ToUpper Then
                            dtrItem.Item("adRemICMSReten") = oElement.Trim
                        ElseIf oNodoPai = "vICMSMonoRet".ToUpper Then
                            dtrItem.Item("vICMSMonoRet") = oElement.Trim

                        End If
                    End If

                    If BooIPI Then
                        'Tag IPI - Aliquota etc...
                        If oNodoPai = "CST".ToUpper Then
                            ' CST, vBC and the amounts are read again for IPI, PIS and COFINS,
                            ' each into its own column. Only the active flag tells these same tag
                            ' names apart.
                            dtrItem.Item("TributacaoIPI") = oElement.Trim
                        ElseIf oNodoPai = "pIPI".ToUpper Then
                            dtrItem.Item("IPI") = oElement.Trim
                        ElseIf oNodoPai = "vIPI".ToUpper Then
                            dtrItem.Item("ValorIPI") = oElement.Trim.Trim
                            '<vBC>236,00</vBC>
                        ElseIf oNodoPai = "vBC".ToUpper Then
                            ' The IPI base has its own column, vBCIPI, separate from the ICMS
                            ' base.
                            dtrItem.Item("vBCIPI") = oElement.Trim
                        End If
                    End If

                    If BooII Then
                        'Tag II - Imposto de Importação
                        If oNodoPai = "vBC".ToUpper Then
                            ' II amounts are stored in separate columns so they do not collide
                            ' with the ICMS vBC.
                            dtrItem.Item("ValorBaseII") = oElement.Trim
                        ElseIf oNodoPai = "vDespAdu".ToUpper Then
                            dtrItem.Item("ValorDespAdu") = oElement.Trim
                        ElseIf oNodoPai = "vII".ToUpper Then
                            dtrItem.Item("ValorII") = oElement.Trim
                        ElseIf oNodoPai = "vIOF".ToUpper Then
                            dtrItem.Item("ValorIOFII") = oElement.Trim
                        End If
                    End If

                    If BooPIS Then
                        'Identificação Fiscal
                        If oNodoPai = "CST".ToUpper Then
                            ' For PIS, the rate, the value and indSomaPISST are written only while
                            ' the cell evaluates to zero through Funcoes.MyVal. This keeps the
                            ' first non-zero value read for the item.
                            dtrItem.Item("TributacaoPIS") = oElement.Trim
                        ElseIf oNodoPai = "pPIS".ToUpper Or oNodoPai = "vAliqProd".ToUpper Then
                            'Alíquotas percentuais
                            If CBool(Funcoes.MyVal(dtrItem("PIS").ToString.Trim) = 0) Then dtrItem.Item("PIS") = oElement.Trim
                            '15/06/2017
                        ElseIf oNodoPai = "vPIS".ToUpper Then
                            'vPIS é um campo com captura obrigatória porque ocorrem recolhimentos obrigatórios
                            If CBool(Funcoes.MyVal(dtrItem("ValorPIS").ToString.Trim) = 0) Then dtrItem.Item("ValorPIS") = oElement.Trim
                        ElseIf oNodoPai = "indSomaPISST".ToUpper Then
                            ' The vBC read under PIS goes to vBCPis, apart from the other tax
                            ' bases.
                            If CBool(Funcoes.MyVal(dtrItem("indSomaPISST").ToString.Trim) = 0) Then dtrItem.Item("indSomaPISST") = oElement.Trim
                        ElseIf oNodoPai = "vBC".ToUpper Then
                            dtrItem.Item("vBCPis") = oElement.Trim
                        End If
                    End If

                    If BooCOFINS Then
                        'Identificação Fiscal
                        If oNodoPai = "CST".ToUpper Then
                            dtrItem.Item("TributacaoCOFINS") = oElement.Trim
                        ElseIf oNodoPai = "pCOFINS".ToUpper Or oNodoPai = "vAliqProd".ToUpper Then
                            'Alíquotas percentuais
                            If CBool(Funcoes.MyVal(dtrItem("COFINS").ToString.Trim) = 0) Then dtrItem.Item("COFINS") = oElement.Trim
                        ElseIf oNodoPai = "vCOFINS".ToUpper Then
                            '15/06/2017
                            'vCOFINS é um campo com captura obrigatória porque ocorrem recolhimento obrigatórios independente das alíquotas
                            If CBool(Funcoes.MyVal(dtrItem("ValorCOFINS").ToString.Trim) = 0) Then dtrItem.Item("ValorCOFINS") = oElement.Trim
                        ElseIf oNodoPai = "indSomaCOFINSST".ToUpper Then
                            If CBool(Funcoes.MyVal(dtrItem("indSomaCOFINSST").ToString.Trim) = 0) Then dtrItem.Item("indSomaCOFINSST") = oElement.Trim
                        ElseIf oNodoPai = "vBC".ToUpper Then
                            dtrItem.Item("vBCCofins") = oElement.Trim
                        End If
                    End If

                    If BooICMSUFDest Then
                        ' The interstate fields are copied verbatim. ICMSPart, vBCSTDest and
                        ' vICMSSTDest are also accepted here when they appear under this flag.
                        If oNodoPai = "vBCUFDest".ToUpper Then
                            dtrItem.Item("vBCUFDest") = oElement.Trim
                        ElseIf oNodoPai = "pFCPUFDest".ToUpper Then
                            dtrItem.Item("pFCPUFDest") = oElement.Trim
                        ElseIf oNodoPai = "pICMSUFDest".ToUpper Then
                            dtrItem.Item("pICMSUFDest") = oElement.Trim
                        ElseIf oNodoPai = "pICMSInter".ToUpper Then
                            dtrItem.Item("pICMSInter") = oElement.Trim
                        ElseIf oNodoPai = "pICMSInterPart".ToUpper Then
                            dtrItem.Item("pICMSInterPart") = oElement.Trim
                        ElseIf oNodoPai = "vFCPUFDest".ToUpper Then
                            dtrItem.Item("vFCPUFDest") = oElement.Trim
                        ElseIf oNodoPai = "vBCSTDest".ToUpper Then
                            dtrItem.Item("vBCSTDest") = oElement.Trim
                        ElseIf oNodoPai = "vICMSSTDest".ToUpper Then
                            dtrItem.Item("vICMSSTDest") = oElement.Trim
                        ElseIf oNodoPai = "vICMSUFDest".ToUpper Then
                            dtrItem.Item("vICMSUFDest") = oElement.Trim
                        ElseIf oNodoPai = "ICMSPart".ToUpper Then
                            dtrItem.Item("ICMSPart") = oElement.Trim
                        ElseIf oNodoPai = "vICMSUFRemet".ToUpper Then
                            dtrItem.Item("vICMSUFRemet") = oElement.Trim
                        End If
                    End If

                    If BooISSQN Then
                        'Identificação Fiscal
                        dtrItem.Item("TipoItem") = "S"
                        ' Any text node in an ISSQN group marks the row as a service. cListServ
                        ' has its dots removed, so "14.01" becomes "1401".
                        If oNodoPai = "vAliq".ToUpper Then
                            dtrItem.Item("ISS") = oElement.Trim
                        ElseIf oNodoPai = "vISSQN".ToUpper Then
                            dtrItem.Item("ValorISS") = oElement.Trim
                        ElseIf oNodoPai = "cListServ".ToUpper Then
                            'cListServ - Ponto deve ser tirado
                            dtrItem.Item("CodigoServicoISS") = oElement.Trim.Replace(".", "")
                        ElseIf oNodoPai = "cSitTrib".ToUpper Then
                            dtrItem.Item("SitTribISSQN") = oElement.Trim
                        End If
                    End If

                    'Imposto Devolvido
                    If BooImpostoDevol Then
                        ' Returned-IPI values are stored per item in pDevolIPI and vIPIDevol.
                        If oNodoPai = "pDevol".ToUpper Then
                            dtrItem.Item("pDevolIPI") = oElement.Trim
                        ElseIf oNodoPai = "vIPIDevol".ToUpper Then
                            dtrItem.Item("vIPIDevol") = oElement.Trim
                        End If
                    End If

                    'Informações Adicionais dos Produtos/Serviços
                    If oNodoPai = "infAdProd".ToUpper Then
                        ' infAdProd is checked without a flag, so it always lands in the row
                        ' currently being filled.
                        dtrItem.Item("infAdProd") = oElement.Trim
                    End If

                    'Informação do Combustível
                    If BooComb Then
                        'Identificação Fiscal
                        If oNodoPai = "cProdANP".ToUpper Then
                            ' Under comb only cProdANP is captured. The other fuel tags are not
                            ' read.
                            dtrItem.Item("cProdANP") = oElement.Trim
                        End If
                    End If

                    If BooobsCont Then
                        If oNodoPai = "xTexto".ToUpper Then
                            ' xTexto is appended to whatever row is current. Once products exist,
                            ' that is the most recent item, not a separate header field.
                            dtrItem.Item("ObsLivreCont") += ";" + oElement.Trim
                        End If
                    End If

                    If BooobsFisco Then
                        If oNodoPai = "xTexto".ToUpper Then
                            dtrItem.Item("ObsLivreFisco") += ";" + oElement.Trim
                        End If
                    End If

                    'Informação do indPres do SAT - NFCe
                    If oNodoPai = "indPres".ToUpper Then
                        ' indPres and indFinal are checked without a flag, so any element with
                        ' these names updates the header.
                        nfeHeader.indPres = oElement.Trim
                    End If

                    'Informação do indFinal do SAT - NFCe
                    If oNodoPai = "indFinal".ToUpper Then
                        nfeHeader.indFinal = oElement.Trim
                    End If

                    'Informações de Retorno dos WebService das Receitas
                    If BooInfProt = True Then
                        If oNodoPai = "chNFe".ToUpper Then
                            ' chNFe is read from the reply section, separately from the key taken
                            ' from the Id attribute. This lets callers compare the two.
                            nfeHeader.ChaveAcessoNFE = oElement.Trim

                        ElseIf oNodoPai = "tpAmb".ToUpper Then
                            '1-Produção
                            '2-Homologação
                            nfeHeader.AmbienteSubmetido = oElement.Trim

                        ElseIf oNodoPai = "verAplic".ToUpper Then
                            nfeHeader.VersaoAplicProcesamento = oElement.Trim

                        ElseIf oNodoPai = "dhRecbto".ToUpper Then
                            nfeHeader.DataHoraRecibo = oElement.Trim
                            ' The 'T' separator is replaced with a space before IsDate is tried.
                            ' When it succeeds, the value is rewritten as yyyy-MM-dd HH:mm:ss,
                            ' offset included in what CDate accepts.
                            nfeHeader.DataHoraRecibo = nfeHeader.DataHoraRecibo.Replace("T", " ")
                            If IsDate(nfeHeader.DataHoraRecibo) Then
                                nfeHeader.DataHoraRecibo = Format(CDate(nfeHeader.DataHoraRecibo), "yyyy-MM-dd HH:mm:ss")
                            End If

                        ElseIf oNodoPai = "nProt".ToUpper Then
                            nfeHeader.ProtocoloSefaz = oElement.Trim

                        ElseIf oNodoPai = "cStat".ToUpper Then
                            ' Only 100/150 and 101/151 change ComandoNFP. Any other code is stored
                            ' but leaves the command as it was.
                            nfeHeader.CodigoResposta = oElement.Trim
                            '100/150 - Autorizado o Uso da NF-e
                            '101/151 - Cancelamento
                            If nfeHeader.CodigoResposta = "100" Or nfeHeader.CodigoResposta = "150" Then
                                nfeHeader.ComandoNFP = "I"
                                nfeHeader.MotivoCancelamento = ""
                            ElseIf nfeHeader.CodigoResposta = "101" Or nfeHeader.CodigoResposta = "151" Then
                                nfeHeader.ComandoNFP = "C"
                            End If

                        ElseIf oNodoPai = "xMotivo".ToUpper Then
                            ' Motivo is cut to 30 characters and copied into MensagemResposta. It
                            ' also becomes the cancellation reason when cStat has already set the
                            ' command to "C". This relies on cStat being read before xMotivo.
                            nfeHeader.Motivo = Microsoft.VisualBasic.Left(oElement.Trim, 30)
                            nfeHeader.MensagemResposta = nfeHeader.Motivo
                            If nfeHeader.ComandoNFP = "C" Then
                                nfeHeader.MotivoCancelamento = Microsoft.VisualBasic.Left(nfeHeader.Motivo, 30)
                            End If
                        End If
                    End If
                End If
            Loop
            ' The last row read is always still detached at this point, so it is added here. With
            ' no cProd, this adds the placeholder, and the table has a single row.
            If dtrItem.RowState = DataRowState.Detached Then
                tabItens.Rows.Add(dtrItem)
            End If

            'Apagar a Tags Relacionadas de Modelo de Relatório
            nfeHeader.RazaoSocial = nfeHeader.RazaoSocial.Replace("<![CDATA[", "").Replace("]]>", "")
            ' CDATA markers that survive in these free-text fields are removed so that stored
            ' names, addresses and notes hold only their text.
            nfeHeader.Endereco = nfeHeader.Endereco.Replace("<![CDATA[", "").Replace("]]>", "")
            nfeHeader.Nro = nfeHeader.Nro.Replace("<![CDATA[", "").Replace("]]>", "")
            nfeHeader.Bairro = nfeHeader.Bairro.Replace("<![CDATA[", "").Replace("]]>", "")
            nfeHeader.Cidade = nfeHeader.Cidade.Replace("<![CDATA[", "").Replace("]]>", "")
            nfeHeader.Complemento = nfeHeader.Complemento.Replace("<![CDATA[", "").Replace("]]>", "")
            nfeHeader.Transportador = nfeHeader.Transportador.Replace("<![CDATA[", "").Replace("]]>", "")
            nfeHeader.EnderecoTransp = nfeHeader.EnderecoTransp.Replace("<![CDATA[", "").Replace("]]>", "")
            nfeHeader.CidadeTransp = nfeHeader.CidadeTransp.Replace("<![CDATA[", "").Replace("]]>", "")
            nfeHeader.ObsFisco = nfeHeader.ObsFisco.Replace("<![CDATA[", "").Replace("]]>", "")
            nfeHeader.ObsContribuinte = nfeHeader.ObsContribuinte.Replace("<![CDATA[", "").Replace("]]>", "")
            nfeHeader.RetiradaEndereco = nfeHeader.RetiradaEndereco.Replace("<![CDATA[", "").Replace("]]>", "")
            nfeHeader.RetiradaComplemento = nfeHeader.RetiradaComplemento.Replace("<![CDATA[", "").Replace("]]>", "")
            nfeHeader.RetiradaBairro = nfeHeader.RetiradaBairro.Replace("<![CDATA[", "").Replace("]]>", "")
            nfeHeader.RetiradaCidade = nfeHeader.RetiradaCidade.Replace("<![CDATA[", "").Replace("]]>", "")
            nfeHeader.EntregaEndereco = nfeHeader.EntregaEndereco.Replace("<![CDATA[", "").Replace("]]>", "")
            nfeHeader.EntregaComplemento = nfeHeader.EntregaComplemento.Replace("<![CDATA[", "").Replace("]]>", "")
            nfeHeader.EntregaBairro = nfeHeader.EntregaBairro.Replace("<![CDATA[", "").Replace("]]>", "")
            nfeHeader.EntregaCidade = nfeHeader.EntregaCidade.Replace("<![CDATA[", "").Replace("]]>", "")

            'Carregar o Conteúdo do Arquivo XML
            Dim teste As New System.Xml.XmlDocument
            ' The document is loaded again as a DOM, with no resolver so external references are
            ' not fetched. It is used only to detect which root elements are present.
            teste.XmlResolver = Nothing
            If Arquivo.Trim.Length <> 0 Then
                teste.Load(Arquivo)
            Else
                teste.LoadXml(ConteudoArquivoXML)
            End If

            Dim nfeTags As System.Xml.XmlNodeList
            Dim TagProtocoloNFE As System.Xml.XmlNodeList
            Dim TagCancelamentoNFE As System.Xml.XmlNodeList
            Dim TagProtocoloCancelamento As System.Xml.XmlNodeList

            ' Elements are found by local tag name anywhere in the tree, so the checks work
            ' whether the NFe is standalone or wrapped in a processing envelope.
            nfeTags = teste.GetElementsByTagName("NFe")
            TagProtocoloNFE = teste.GetElementsByTagName("protNFe")
            TagCancelamentoNFE = teste.GetElementsByTagName("cancNFe")
            TagProtocoloCancelamento = teste.GetElementsByTagName("retCancNFe")

            ' ConteudoXML is filled only when at least one NFe element exists. The file is re-read
            ' as UTF-8 text and trimmed, or the given string is kept as it was passed.
            If Val(nfeTags.Count) <> 0 Then
                If Arquivo.Trim.Length <> 0 Then
                    ConteudoXML = System.IO.File.ReadAllText(Arquivo, System.Text.Encoding.UTF8).Trim
                Else
                    ConteudoXML = ConteudoArquivoXML
                End If
            End If

            ' A retCancNFe element makes the whole input be kept as the cancellation protocol
            ' text.
            If Val(TagProtocoloCancelamento.Count) <> 0 Then
                If Arquivo.Trim.Length <> 0 Then
                    ProtocoloXMLCancel = System.IO.File.ReadAllText(Arquivo, System.Text.Encoding.UTF8).Trim
                Else
                    ProtocoloXMLCancel = ConteudoArquivoXML
                End If
            End If

            ' This runs only on success, and it makes Numero equal to nNF in place of the cNF read
            ' earlier.
            nfeHeader.Numero = nfeHeader.NumeroNFE
        Catch ee As Exception
            ' Any error in the reading pass, including a mismatch between a column key and the
            ' schema, ends here. The message is rebuilt with the original one appended.
            LogImporta = "Problemas no Arquivo: " & Arquivo & " não tem um Formato XML Válido para ser Lido - Caixa de Entrada <indefinida> neste Ponto do Erro: " + ee.Message.Trim
            Throw New Exception(LogImporta)
        Finally
            ' The reader is closed whether or not an exception occurred, so the file handle is
            ' released even on failure.
            noXML.Close()
            noXML = Nothing
        End Try

        'Tentativa de Leitura do CFOP
        Try
            ' Row 1 is taken because row 0 is always the placeholder committed at the first cProd,
            ' so this is the first real item. With no items the index is out of range, and the
            ' empty Catch leaves CFOP unchanged.
            nfeHeader.CFOP = tabItens.Rows(1).Item("CFOPItem").ToString.Trim
        Catch
        End Try

        'Excluindo o último caractere
        If CBool(nfeHeader.CnpjCpfAutXML.Trim.Length <> 0) Then nfeHeader.CnpjCpfAutXML = Mid(nfeHeader.CnpjCpfAutXML, 1, nfeHeader.CnpjCpfAutXML.Trim.Length - 1)

        'Extrair as Faturas
        Try
            ' Invoice and process data are built from ConteudoXML, which this method fills only
            ' when an NFe element was found. Any failure in the helpers is swallowed and leaves
            ' the fields as they were.
            nfeHeader.Faturas = Funcoes.FaturaExtrairDoXMLMontarString(ConteudoXML)
        Catch
        End Try

        'Extrair as Referências de Processo
        Try
            nfeHeader.ProcessosReferenciados = Funcoes.ProcessosReferenciadosExtrairDoXMLMontarString(ConteudoXML)
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Recupera o conteúdo da DI do Produto na DI
    ''' </summary>
    Public Function RecuperaDeclaracaoDeImportacaoDoProduto(ByVal SequencialProduto As Long, _
                                                    ByVal CodigoProduto As String,
                                                                ByVal ConteudoArquivoXML As String,
                                                                 ByVal ArquivoXML As String) As String
        ' Reloads the document and finds the det at the 1-based position SequencialProduto whose
        ' cProd equals CodigoProduto. One ';' record is built for each adi of each DI, and the
        ' records are joined with '*'. Any exception, such as a required child missing, returns
        ' "".
        Try

            Dim nItemProduto As String
            Dim numeroDi As String
            Dim dataDi As String
            Dim DescLocalDes As String
            Dim ufDesemb As String
            Dim dtDesemb As String
            Dim viaTransp As String
            Dim vlAFRMM As String
            Dim tpIntermedio As String
            Dim CNPJ As String
            Dim ufTerceiro As String
            Dim cExportador As String
            Dim nAdicao As String
            Dim nSeqAdic As String
            Dim cFabric As String
            Dim nDraw As String
            Dim vDescDI As String
            Dim ListaNDI As New List(Of String)
            Dim nDINote As String

            Dim xmlDoc As System.Xml.XmlDocument
            Dim nodeLoteLista As System.Xml.XmlNodeList
            Dim nodeLote As System.Xml.XmlNodeList

            ' The document is reloaded for every call, and external references are not resolved.
            xmlDoc = New System.Xml.XmlDocument
            xmlDoc.XmlResolver = Nothing
            If ArquivoXML.Trim.Length <> 0 Then
                xmlDoc.Load(ArquivoXML)
            Else
                xmlDoc.LoadXml(ConteudoArquivoXML)
            End If

            'Menos da Produção
            'https://www.nfe.fazenda.gov.br/portal/exibirArquivo.aspx?conteudo=J8VPZ7D9/oY=
            nodeLoteLista = xmlDoc.GetElementsByTagName("det")
            Dim i, j, k As Integer
            Dim msgLote As String
            ' IdLoteProduto is the trimmed cProd of the det being examined. The loop requires both
            ' the position and this code to match, so an item is not paired with another product's
            ' declaration.
            Dim IdLoteProduto As String
            For i = 0 To nodeLoteLista.Count - 1
                'Atributo de Numero de Item
                nItemProduto = nodeLoteLista.Item(i).Attributes("nItem").InnerText

                'codigo do produto
                IdLoteProduto = nodeLoteLista.Item(i).Item("prod").Item("cProd").InnerText.Trim

                ' Example: with SequencialProduto 2, only the det at index 1 is considered, and
                ' only if its cProd equals the stored code. On a match, processing stops after
                ' that det.
                If i + 1 = SequencialProduto And IdLoteProduto = CodigoProduto Then

                    numeroDi = ""
                    dataDi = ""
                    DescLocalDes = ""
                    ufDesemb = ""
                    dtDesemb = ""
                    viaTransp = ""
                    tpIntermedio = ""
                    CNPJ = ""
                    cExportador = ""
                    vlAFRMM = ""
                    ufTerceiro = ""

                    ' Only DI elements inside this item's prod are searched, so declarations of
                    ' other items are never mixed in.
                    nodeLote = nodeLoteLista.Item(i).Item("prod").GetElementsByTagName("DI")
                    For j = 0 To nodeLote.Count - 1

                        ' These children are read without a null check. If any of them is absent,
                        ' Item returns Nothing, the access throws, and the whole result becomes
                        ' "".
                        numeroDi = nodeLote.Item(j).Item("nDI").InnerText.Trim
                        dataDi = nodeLote.Item(j).Item("dDI").InnerText.Trim
                        DescLocalDes = nodeLote.Item(j).Item("xLocDesemb").InnerText.Trim
                        ufDesemb = nodeLote.Item(j).Item("UFDesemb").InnerText.Trim
                        dtDesemb = nodeLote.Item(j).Item("dDesemb").InnerText.Trim
                        viaTransp = nodeLote.Item(j).Item("tpViaTransp").InnerText.Trim
                        ' vAFRMM, CNPJ and UFTerceiro are optional, so they are read only when
                        ' present, and otherwise their earlier value is kept.
                        If nodeLote.Item(j).Item("vAFRMM") IsNot Nothing Then
                            vlAFRMM = nodeLote.Item(j).Item("vAFRMM").InnerText.Trim
                        End If
                        tpIntermedio = nodeLote.Item(j).Item("tpIntermedio").InnerText.Trim

                        If nodeLote.Item(j).Item("CNPJ") IsNot Nothing Then
                            CNPJ = nodeLote.Item(j).Item("CNPJ").InnerText.Trim
                        End If
                        If nodeLote.Item(j).Item("UFTerceiro") IsNot Nothing Then
                            ufTerceiro = nodeLote.Item(j).Item("UFTerceiro").InnerText.Trim
                        End If

                        cExportador = nodeLote.Item(j).Item("cExportador").InnerText.Trim

                        Dim nodeLoteAdi As System.Xml.XmlNodeList
                        ' The adi list is taken from the DI element itself, so additions from
                        ' other DIs are not included.
                        nodeLoteAdi = CType(nodeLote.Item(j), System.Xml.XmlElement).GetElementsByTagName("adi")
                        For k = 0 To nodeLoteAdi.Count - 1

                            nAdicao = ""
                            nSeqAdic = ""
                            cFabric = ""
                            vDescDI = ""
                            nDraw = ""

                            nAdicao = nodeLoteAdi.Item(k).Item("nAdicao").InnerText.Trim
                            nSeqAdic = nodeLoteAdi.Item(k).Item("nSeqAdic").InnerText.Trim
                            cFabric = nodeLoteAdi.Item(k).Item("cFabricante").InnerText.Trim
                            If nodeLoteAdi.Item(k).Item("vDescDI") IsNot Nothing Then
                                vDescDI = nodeLoteAdi.Item(k).Item("vDescDI").InnerText.Trim
                            End If
                            If nodeLoteAdi.Item(k).Item("nDraw") IsNot Nothing Then
                                nDraw = nodeLoteAdi.Item(k).Item("nDraw").InnerText.Trim
                            End If

                            ' The field order is fixed and must match whatever parses DadosDI:
                            ' number, date, place, UF, clearance date, exporter, addition,
                            ' sequence, maker, discount, drawback, transport route, AFRMM,
                            ' intermediary, CNPJ, third-party UF.
                            ListaNDI.Add(
                                numeroDi + ";" +
                                dataDi + ";" +
                                DescLocalDes + ";" +
                                ufDesemb + ";" +
                                dtDesemb + ";" +
                                cExportador + ";" +
                                nAdicao + ";" +
                                nSeqAdic + ";" +
                                cFabric + ";" +
                                vDescDI + ";" +
                                nDraw + ";" +
                                viaTransp + ";" +
                                vlAFRMM + ";" +
                                tpIntermedio + ";" +
                                CNPJ + ";" +
                                ufTerceiro
                            )

                        Next

                    Next
                    ' The search stops after the matching det, so later items are never scanned.
                    Exit For
                End If
            Next

            ' Records are joined with '*' and then the trailing '*' is removed, so a list "a", "b"
            ' gives "a*b".
            msgLote = ""
            For Each nDINote In ListaNDI
                msgLote = msgLote + nDINote + "*"
            Next

            If msgLote.Trim.Length <> 0 Then
                ' The cut uses the trimmed length. A trailing space inside the last record would
                ' shift which character is dropped.
                msgLote = Mid(msgLote, 1, msgLote.Trim.Length - 1)
            End If
            RecuperaDeclaracaoDeImportacaoDoProduto = msgLote

        Catch ex As Exception
            ' Any failure yields "", and the caller leaves DadosDI untouched in that case.
            RecuperaDeclaracaoDeImportacaoDoProduto = ""
        End Try

    End Function

    ''' <summary>
    ''' Estrutura de um Objeto que contém dados de Cabeçalho de uma NFE
    ''' Atenção - Os dados de cabeçalho são extensos. Alguns campos foram selecionados para exportação e
    ''' importação. Novos dados deverão ser passados para os conteúdos desta estrutura de dados
    ''' </summary>
    Structure NFEEstrutura
        ''' <summary>
        ''' Almost every member is a string holding the XML text unchanged. Only TipoEntrada and
        ''' TipoSaida are Booleans. The constructor sets each member, and LeituraXML relies on them
        ''' not being Nothing.
        ''' </summary>
        Dim CNPJCPFEmitente As String
        Dim RazaoSocialEmitente As String
        Dim EnderecoEmitente As String
        Dim NroEmitente As String
        Dim ComplementoEmitente As String
        Dim BairroEmitente As String
        Dim CodigoCidadeEmitente As String
        Dim CidadeEmitente As String
        Dim UFEmitente As String
        Dim CEPEmitente As String
        Dim IEEmitente As String
        Dim FantasiaEmitente As String
        Dim IESubsEmitente As String
        Dim InscMunicEmitente As String
        Dim CNAEEmitente As String
        Dim FoneEmitente As String
        ''' <summary>
        ''' A - Adiciona, C - Cancela, L - Leitura Somente, I - Importação para Inclusão
        ''' </summary>
        Dim ComandoNFP As String

        ''' <summary>
        ''' ModeloDocumento holds the first mod from the identification section. Later mod values in
        ''' that section are appended to ECFCupons instead.
        ''' </summary>
        Dim ModeloDocumento As String 'Modelo do Sigla 
        Dim Faturas As String
        ''' <summary>
        ''' Telefone do Destinatário
        ''' </summary>
        Dim Telefone As String
        ''' <summary>
        ''' EmitenteTransp receives the raw modFrete value, whatever it is. The other three modality
        ''' fields are not assigned from the XML in this class.
        ''' </summary>
        Dim EmitenteTransp As String 'Modalidade Frete - Tipo de Contratação
        Dim DestinatarioTransp As String 'Modalidade Frete - Tipo de Contratação
        Dim TerceirosTransp As String 'Modalidade Frete - Tipo de Contratação
        Dim SemFreteTransp As String 'Modalidade Frete - Tipo de Contratação
        ''' <summary>
        ''' Numero ends up equal to NumeroNFE after a successful read.
        ''' </summary>
        Dim Numero As String
        Dim Serie As String
        ''' <summary>
        ''' NFEReferenciadas is a '|'-separated list of referenced keys in document order.
        ''' </summary>
        Dim NFEReferenciadas As String 'É preciso verificar critério de separação entre NFE Se existir até 9
        Dim ProcessosReferenciados As String 'Referencia Processo Referenciado e Tipo
        ''' <summary>
        ''' ECFCupons has the format mod;nECF;nCOO, with groups separated by '*'.
        ''' </summary>
        Dim ECFCupons As String 'Referencia ECF e COO Separados com Seperador
        ''' <summary>
        ''' FoiDevolConsumidor is set to "S" only on inbound notes that reference a coupon model or
        ''' a coupon number. Otherwise it keeps its earlier value.
        ''' </summary>
        Dim FoiDevolConsumidor As String 'S ou N
        Dim Bairro As String
        Dim BaseICMS As String
        Dim BaseICMSSubs As String
        Dim CEP As String
        Dim CFOP As String
        Dim CGCTransp As String
        Dim Cidade As String
        Dim CidadeTransp As String
        Dim CnpjCpf As String
        ''' <summary>
        ''' CnpjCpfAutXML is a '|'-separated list of authorised CNPJ or CPF numbers, with no
        ''' trailing separator.
        ''' </summary>
        Dim CnpjCpfAutXML As String 'Inclusão para coleta em portais
        Dim CondicaoPagto As String
        ''' <summary>
        ''' DataEmissao holds dEmi as read. From dhEmi it is stored as yyyy-MM-dd HH:mm:ss when
        ''' parseable, and otherwise as date plus time.
        ''' </summary>
        Dim DataEmissao As String
        Dim DataEntradaSaida As String
        Dim Desconto As String
        Dim Endereco As String
        Dim Email As String
        Dim EnderecoTransp As String
        Dim EspecieVolume As String
        Dim IE As String
        Dim IESubst As String
        Dim IETransp As String
        Dim ISS As String
        Dim MarcaVolume As String
        ''' <summary>
        ''' MotivoCancelamento is filled from xMotivo only when cStat has already set ComandoNFP to
        ''' "C". An authorisation code clears it.
        ''' </summary>
        Dim MotivoCancelamento As String
        Dim NaturezaOperacao As String
        Dim Nro As String
        Dim NumeroVolume As String
        Dim ObsContribuinte As String
        Dim ObsFisco As String
        Dim CodObsFisco As String 'Código da Observação Livre para Fiscos
        Dim PesoBruto As String
        Dim PesoLiquido As String
        Dim PlacaTransp As String
        Dim ANTTPlaca As String
        Dim QtdeVolume As String
        Dim RazaoSocial As String
        ''' <summary>
        ''' TipoEntrada and TipoSaida are set by tpNF values "0" and "1" respectively.
        ''' </summary>
        Dim TipoEntrada As Boolean
        Dim TipoSaida As Boolean
        Dim TotalIPI As String
        Dim TotalProduto As String
        Dim TotalServicos As String
        Dim Transportador As String
        Dim UF As String
        Dim UFPlaca As String
        Dim UFTransp As String
        Dim ValorFrete As String
        Dim ValorICMS As String
        Dim ValorICMSSubs As String
        Dim ValorISS As String
        Dim ValorOutras As String
        Dim ValorSeguro As String
        Dim ValorTotal As String
        Dim TotalValorII As String
        Dim vTotTrib As String
        Dim vICMSDeson As String
        ''' <summary>
        ''' ChaveAcessoNFE comes from chNFe in the protocol section. The Id-based key is kept in
        ''' ChaveAcessoNFEContraProva.
        ''' </summary>
        Dim ChaveAcessoNFE As String
        ''' <summary>
        ''' Chave de acesso lida do atributo Id de infNFe ou infCanc
        ''' </summary>
        Dim ChaveAcessoNFEContraProva As String
        ''' <summary>
        ''' NumeroNFE keeps the first nNF whose Val is non-zero.
        ''' </summary>
        Dim NumeroNFE As String
        Dim CodigoCidade As String
        Dim Complemento As String
        Dim IndicadorPagto As String
        Dim FinalidadeNFE As String
        ''' <summary>
        ''' 1-Retrato; 2-Paisagem para Impressão do Documento
        ''' </summary>
        Dim TipoImpDANFE As String
        Dim TipoEmissao As String
        Dim procEmissao As String
        Dim VersaoAplicativo As String
        Dim CodigoPais As String
        Dim Pais As String
        Dim Suframa As String
        Dim IM As String

        'Endereço Entrega e de Retirada
        Dim RetiradaCNPJ As String
        Dim RetiradaEndereco As String
        Dim RetiradaNro As String
        Dim RetiradaComplemento As String
        Dim RetiradaBairro As String
        Dim RetiradaCodigoCidade As String
        Dim RetiradaCidade As String
        Dim RetiradaUF As String

        Dim EntregaCNPJ As String
        Dim EntregaEndereco As String
        Dim EntregaNro As String
        Dim EntregaComplemento As String
        Dim EntregaBairro As String
        Dim EntregaCodigoCidade As String
        Dim EntregaCidade As String
        Dim EntregaUF As String

        ''' <summary>
        ''' indPres and indFinal are filled from any element with these names, whatever section it
        ''' is in.
        ''' </summary>
        Dim indPres As String
        Dim indFinal As String

        'Retenções
        Dim TotalRetencoes As String
        Dim BaseIRRF As String
        Dim ValorRetidoIRRF As String
        Dim ValorRetidoPIS As String
        Dim ValorRetidoCOFINS As String
        Dim ValorRetidoCSLL As String
        Dim BaseRetidoPrev As String
        Dim ValorRetidoPrev As String
        Dim TotalPIS As String
        Dim TotalCOFINS As String
        Dim TotalPISServicos As String
        Dim TotalCOFINSServicos As String
        Dim JustificativaContingencia As String
        Dim DataHoraContingencia As String
        Dim VersaoNF As String

        'Retornos do Órgão de Fiscalização
        Dim AmbienteSubmetido As String
        Dim VersaoAplicProcesamento As String
        ''' <summary>
        ''' DataHoraRecibo is normalised to yyyy-MM-dd HH:mm:ss when parseable. Otherwise it keeps
        ''' the text with 'T' replaced by a space.
        ''' </summary>
        Dim DataHoraRecibo As String
        Dim ProtocoloSefaz As String
        ''' <summary>
        ''' CodigoResposta holds the cStat text. Its values 100/150 and 101/151 drive ComandoNFP.
        ''' </summary>
        Dim CodigoResposta As String
        Dim Motivo As String
        Dim MensagemResposta As String
    End Structure

End Class

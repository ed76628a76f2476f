Imports System.Xml
Imports System.Data.oledb
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Imports DocumentFormat.OpenXml.Math
Imports MideFen.NF3e

''' <summary>
''' Parses one NF3e XML into Dados and writes it to three databases. LeituraXML must run first, on
''' the instance whose Dados is later passed to EnviaSQLNF3eXML as its NF3e argument.
''' EnviaSQLNF3eXML reads everything from that argument and ignores Me.Dados. ARCHIVE_XMLNF3e stands
''' apart: it only reads stored XML back through a command the caller supplies.
''' </summary>
Public Class NF3eLida

    ''' <summary>
    ''' Shared helper used by both SQL methods to quote values, format dates and decimals, clean
    ''' item text and write the operation log; LeituraXML does not use it.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes()

    ''' <summary>
    ''' Each LeituraXML call replaces this document's content through LoadXml, but Dados is not
    ''' cleared. A second call on the same instance therefore appends more items to Dados.Itens and
    ''' keeps header values that the new XML lacks, so use a fresh NF3eLida for each file.
    ''' </summary>
    Dim DocumentoXML As New XmlDocument
    '-----------------------------------------------------------------------------------------------------
    'Declara Vetores do Nodos que passaram a ser usados
    Dim ide As XmlNodeList
    ''' <summary>
    ''' LeituraXML fills these lists with GetElementsByTagName, which matches the element name at
    ''' any depth and in document order. Indexing past the end of a list returns Nothing, and the
    ''' IsNot Nothing checks on index 0 rely on that.
    ''' </summary>
    Dim emit As XmlNodeList
    Dim enderEmit As XmlNodeList
    Dim dest As XmlNodeList
    ''' <summary>
    ''' Matches only elements named exactly det. The nested detItem elements are reached through
    ''' each det node, not through this list.
    ''' </summary>
    Dim det As XmlNodeList
    Dim enderDest As XmlNodeList
    Dim acessante As XmlNodeList
    Dim gsub As XmlNodeList
    Dim NFdet As XmlNodeList
    Dim total As XmlNodeList
    Dim protNF3e As XmlNodeList
    Dim gFat As XmlNodeList
    Dim enderCorresp As XmlNodeList
    ''' <summary>
    ''' Every autXML element is visited, while for the other lists only the first match is read.
    ''' </summary>
    Dim autXML As XmlNodeList
    Dim infAdic As XmlNodeList
    '-----------------------------------------------------------------------------------------------------
    'Declara variaveis publicas
    Public Dados As New DadosNF3e


    '-----------------------------------------------------------------------------------------------------
    'Funcao que carrega os Nodos do XML e coloca o conteudo das TAGS nas Variaveis Publicas da Classe

    '-----------------------------------------------------------------------------------------------------
    Public Sub LeituraXML(ByVal CaminhoArquivoXML As String, ByVal ConteudoArquivoXml As String)
        ' Loads one NF3e XML and copies tag text into Dados as plain strings; only the emission
        ' and contingency timestamps are reformatted. The ide, emit, enderEmit and total groups
        ' must exist, because their first node is indexed without a check; the other groups are
        ' optional, though some children inside them are read unguarded. Any failure, including
        ' the format error raised below, reaches the caller as an Exception with the outer prefix,
        ' and Dados may already hold part of the values by then.
        Try
            ' The inner Try isolates loading. Any problem here, whether an unreadable path, a
            ' Nothing path or malformed XML, is replaced by one fixed format message, and the
            ' original exception text is dropped.
            Try
                ' A non-blank path wins, and the file contents replace the string argument; that
                ' argument is ByVal, so the caller's variable is untouched. A blank path means the
                ' XML comes from ConteudoArquivoXml. A Nothing path makes Trim throw, which the
                ' catch below reports as a format error.
                If CaminhoArquivoXML.Trim.Length <> 0 Then
                    ' ReadAllText takes the encoding from a byte order mark and otherwise reads
                    ' the file as UTF-8.
                    ConteudoArquivoXml = File.ReadAllText(CaminhoArquivoXML)
                    DocumentoXML.LoadXml(ConteudoArquivoXml)
                Else
                    DocumentoXML.LoadXml(ConteudoArquivoXml)
                End If

            Catch ex As Exception
                Dim Mensagem As String = "Problemas no Arquivo. Não tem um Formato XML Válido para ser Lido!"
                Throw New Exception(Mensagem)
            End Try

            ' Keeps the exact text that was parsed, which is the file contents when a path was
            ' given, so archiving later stores the same XML that was read. It is set before
            ' extraction, so it keeps its value even when a later step fails.
            Dados.ConteudoXML = ConteudoArquivoXml

            ' Each list covers the whole document, so a tag name that appears in several places
            ' gives its first occurrence in document order at index 0.
            ide = DocumentoXML.GetElementsByTagName("ide")
            emit = DocumentoXML.GetElementsByTagName("emit")
            enderEmit = DocumentoXML.GetElementsByTagName("enderEmit")
            enderDest = DocumentoXML.GetElementsByTagName("enderDest")
            dest = DocumentoXML.GetElementsByTagName("dest")
            acessante = DocumentoXML.GetElementsByTagName("acessante")
            gsub = DocumentoXML.GetElementsByTagName("gSub")
            gFat = DocumentoXML.GetElementsByTagName("gFat")
            NFdet = DocumentoXML.GetElementsByTagName("NFdet")
            det = DocumentoXML.GetElementsByTagName("det")
            total = DocumentoXML.GetElementsByTagName("total")
            enderCorresp = DocumentoXML.GetElementsByTagName("enderCorresp")
            autXML = DocumentoXML.GetElementsByTagName("autXML")
            infAdic = DocumentoXML.GetElementsByTagName("infAdic")


            '-----------------------------------------------------------------------------------------------------
            '----- Registro Mestre da Tabela RFDNF3e
            If ide(0)("tpAmb") IsNot Nothing Then
                ' ide(0) is not checked, so a document without an ide element throws on the If
                ' above. AmbienteSubmetido is later compared with "1" to decide whether
                ' participants are registered and whether a ticket is opened.
                Dados.AmbienteSubmetido = ide(0)("tpAmb").InnerText
            End If

            '-----------------------------------------------------------------------------------------------------
            '---- Identificação da Nota Fiscal
            If DocumentoXML.GetElementsByTagName("infNF3e")(0) IsNot Nothing Then
                ' The key is the Id attribute with the text NF3e removed; Replace removes every
                ' occurrence, not only the leading one. Id "NF3e123..." becomes "123...". An
                ' infNF3e without an Id attribute throws here, because Attributes("Id") returns
                ' Nothing.
                Dados.ChaveAcessoNF3e = DocumentoXML.GetElementsByTagName("infNF3e")(0).Attributes("Id").InnerText.Replace("NF3e", "")
            End If

            '-----------------------------------------------------------------------------------------------------
            'Pega a Data e Hora da Emissao da Nota Fiscal
            Dim DataSaida As String
            Dim HoraEmissao As String
            Dim HoraSaidaEntrada As String
            ' Splitting at T turns "YYYY-MM-DDThh:mm:ss-03:00" into "YYYY-MM-DD" and
            ' "hh:mm:ss-03:00". The date gets slashes and the time is cut at its first minus,
            ' giving "YYYY/MM/DD hh:mm:ss". Only a negative offset is cut; a "+" offset stays on
            ' the time. A value without T throws on Split(...)(1).
            If ide(0)("dhEmi") IsNot Nothing Then
                DataSaida = ide(0)("dhEmi").InnerText.Trim.Split("T")(0).Replace("-", "/")
                HoraSaidaEntrada = ide(0)("dhEmi").InnerText.Trim.Split("T")(1)
                HoraEmissao = HoraSaidaEntrada.Split("-")(0)
                Dados.DataHoraEmissao = DataSaida & " " & HoraEmissao
            End If
            '----------------- Pega os dados da Identificação da Nota Fiscal
            If ide(0)("mod") IsNot Nothing Then
                Dados.ModeloDocumento = ide(0)("mod").InnerText
            End If
            If ide(0)("serie") IsNot Nothing Then
                Dados.Serie = ide(0)("serie").InnerText
            End If
            If ide(0)("nNF") IsNot Nothing Then
                Dados.NumeroNF3e = ide(0)("nNF").InnerText
            End If
            If ide(0)("finNF3e") IsNot Nothing Then
                Dados.FinalidadeNF3e = ide(0)("finNF3e").InnerText
            End If
            If ide(0)("dhCont") IsNot Nothing Then
                ' Same conversion as for dhEmi, so DataHoraContingencia has the YYYY/MM/DD
                ' hh:mm:ss form and stays "" when dhCont is absent.
                Dim DataContingencia As String = ide(0)("dhCont").InnerText.Trim.Split("T")(0).Replace("-", "/")
                Dim HoraSaidaEntradaContingencia As String = ide(0)("dhCont").InnerText.Trim.Split("T")(1)
                Dim HoraContingencia As String = HoraSaidaEntradaContingencia.Split("-")(0)
                Dados.DataHoraContingencia = DataContingencia & " " & HoraContingencia
            End If
            If ide(0)("xJust") IsNot Nothing Then
                Dados.JustificativaContingencia = ide(0)("xJust").InnerText
            End If

            '-----------------------------------------------------------------------------------------------------
            'Pega o Emitente quem emitiu a Nota
            If emit(0)("CNPJ") IsNot Nothing Then
                ' CNPJ wins when both exist; with neither, the field stays "". EnviaSQLNF3eXML
                ' compares this value with CaixaEntrada to tell outgoing documents from incoming
                ' ones.
                Dados.CNPJCPFEmitente = emit(0)("CNPJ").InnerText
            ElseIf emit(0)("CPF") IsNot Nothing Then
                Dados.CNPJCPFEmitente = emit(0)("CPF").InnerText
            End If
            ' xNome and IE are read without a presence check, so an emit lacking either stops the
            ' whole parse with the wrapped error.
            Dados.RazaoSocialEmitente = emit(0)("xNome").InnerText
            Dados.IEEmitente = emit(0)("IE").InnerText

            '-----------------------------------------------------------------------------------------------------
            'Pega o Endereco do Emitente quem emitiu a Nota
            If enderEmit(0)("xLgr") IsNot Nothing Then
                ' enderEmit(0) must exist, but each of its children is optional; an absent child
                ' leaves its field as "".
                Dados.EnderecoEmitente = enderEmit(0)("xLgr").InnerText
            End If
            If enderEmit(0)("nro") IsNot Nothing Then
                Dados.NroEmitente = enderEmit(0)("nro").InnerText
            End If
            If enderEmit(0)("xCpl") IsNot Nothing Then
                Dados.ComplementoEmitente = enderEmit(0)("xCpl").InnerText
            End If
            If enderEmit(0)("xBairro") IsNot Nothing Then
                Dados.BairroEmitente = enderEmit(0)("xBairro").InnerText
            End If
            If enderEmit(0)("cMun") IsNot Nothing Then
                Dados.CodigoCidadeEmitente = enderEmit(0)("cMun").InnerText
            End If
            If enderEmit(0)("xMun") IsNot Nothing Then
                Dados.CidadeEmitente = enderEmit(0)("xMun").InnerText
            End If
            If enderEmit(0)("CEP") IsNot Nothing Then
                Dados.CEPEmitente = enderEmit(0)("CEP").InnerText
            End If
            If enderEmit(0)("UF") IsNot Nothing Then
                Dados.UFEmitente = enderEmit(0)("UF").InnerText
            End If

            '-----------------------------------------------------------------------------------------------------
            'Pega o Destinatario que recebeu a Nota
            If dest(0) IsNot Nothing Then

                ' The destination group is optional as a whole. Inside it, CNPJ comes before CPF
                ' as for the emitter, and each other child is optional.
                If dest(0)("CNPJ") IsNot Nothing Then
                    Dados.CNPJCPFDestinatario = dest(0)("CNPJ").InnerText
                ElseIf dest(0)("CPF") IsNot Nothing Then
                    Dados.CNPJCPFDestinatario = dest(0)("CPF").InnerText
                End If

                If dest(0)("xNome") IsNot Nothing Then
                    Dados.RazaoSocialDestinatario = dest(0)("xNome").InnerText
                End If
                If dest(0)("idOutros") IsNot Nothing Then
                    Dados.idOutrosDestinatario = dest(0)("idOutros").InnerText
                End If
                If dest(0)("indIEDest") IsNot Nothing Then
                    Dados.indIEDestDestinatario = dest(0)("indIEDest").InnerText
                End If
                If dest(0)("IM") IsNot Nothing Then
                    Dados.IMDestinatario = dest(0)("IM").InnerText
                End If
                If dest(0)("NB") IsNot Nothing Then
                    Dados.NBDestinatario = dest(0)("NB").InnerText
                End If
                If dest(0)("xNomeAdicional") IsNot Nothing Then
                    Dados.NomeAdicionalDestinatario = dest(0)("xNomeAdicional").InnerText
                End If

            End If

            ' enderDest is searched in the whole document rather than inside dest, and it is read
            ' even when dest itself is absent.
            If enderDest(0) IsNot Nothing Then
                If enderDest(0)("xLgr") IsNot Nothing Then
                    Dados.EnderecoDestinatario = enderDest(0)("xLgr").InnerText
                End If
                If enderDest(0)("nro") IsNot Nothing Then
                    Dados.NroDestinatario = enderDest(0)("nro").InnerText
                End If
                If enderDest(0)("xCpl") IsNot Nothing Then
                    Dados.ComplementoDestinatario = enderDest(0)("xCpl").InnerText
                End If
                If enderDest(0)("xBairro") IsNot Nothing Then
                    Dados.BairroDestinatario = enderDest(0)("xBairro").InnerText
                End If
                If enderDest(0)("cMun") IsNot Nothing Then
                    Dados.CodigoCidadeDestinatario = enderDest(0)("cMun").InnerText
                End If
                If enderDest(0)("xMun") IsNot Nothing Then
                    Dados.CidadeDestinatario = enderDest(0)("xMun").InnerText
                End If
                If enderDest(0)("CEP") IsNot Nothing Then
                    Dados.CEPDestinatario = enderDest(0)("CEP").InnerText
                End If
                If enderDest(0)("UF") IsNot Nothing Then
                    Dados.UFDestinatario = enderDest(0)("UF").InnerText
                End If
            End If

            '-----------------------------------------------------------------------------------------------------
            'Pega os dados do acessante

            If acessante(0) IsNot Nothing Then
                ' All nine access fields are optional and are copied as raw text, so their codes
                ' are stored exactly as they appear in the XML.
                If acessante(0)("idAcesso") IsNot Nothing Then
                    Dados.IdentificacaoAcesso = acessante(0)("idAcesso").InnerText
                End If
                If acessante(0)("idCodCliente") IsNot Nothing Then
                    Dados.IdentificacaoCodigoCliente = acessante(0)("idCodCliente").InnerText
                End If
                If acessante(0)("tpAcesso") IsNot Nothing Then
                    Dados.TipoAcessante = acessante(0)("tpAcesso").InnerText
                End If
                If acessante(0)("xNomeUC") IsNot Nothing Then
                    Dados.NomeUC = acessante(0)("xNomeUC").InnerText
                End If
                If acessante(0)("tpClasse") IsNot Nothing Then
                    Dados.ClasseConsumo = acessante(0)("tpClasse").InnerText
                End If
                If acessante(0)("tpSubClasse") IsNot Nothing Then
                    Dados.SubClasseConsumo = acessante(0)("tpSubClasse").InnerText
                End If
                If acessante(0)("tpFase") IsNot Nothing Then
                    Dados.TipoFaseLigacao = acessante(0)("tpFase").InnerText
                End If
                If acessante(0)("tpGrpTensao") IsNot Nothing Then
                    Dados.GrupoTensao = acessante(0)("tpGrpTensao").InnerText
                End If
                If acessante(0)("tpModTar") IsNot Nothing Then
                    Dados.ModalidadeTarifa = acessante(0)("tpModTar").InnerText
                End If
            End If

            '-----------------------------------------------------------------------------------------------------
            '-------- Dados da Chave NF(modelo 6) de Energia Eletrica Referenciada
            'gSub - Dados do Documento Eletrônico Referenciados
            If gsub(0) IsNot Nothing Then
                ' Substitution data can hold a referenced NF3e key, a referenced model 6 note, or
                ' both; each is stored in its own fields.
                If gsub(0)("chNF3e") IsNot Nothing Then
                    Dados.ChaveAcessoNF3eReferenciada = gsub(0)("chNF3e").InnerText
                End If

                ' Once gNF is present, its CNPJ, serie, nNF, CompetEmis and CompetApur children
                ' are required, and a missing one throws; only hash115 is optional. Each chained
                ' indexer returns the first child with that name.
                If gsub(0)("gNF") IsNot Nothing Then
                    'gNF - Nota(s) Fiscal(is) modelo 6 de Energia Elétrica
                    Dados.CNPJEmitenteNF6Referenciada = gsub(0)("gNF")("CNPJ").InnerText
                    Dados.SerieNF6Referenciada = gsub(0)("gNF")("serie").InnerText
                    Dados.NumeroNF6Referenciada = gsub(0)("gNF")("nNF").InnerText
                    Dados.CompetenciaEmissaoNF6Referenciada = gsub(0)("gNF")("CompetEmis").InnerText
                    Dados.CompetenciaApuracaoNF6Referenciada = gsub(0)("gNF")("CompetApur").InnerText
                    If gsub(0)("gNF")("hash115") IsNot Nothing Then
                        Dados.Hash115NF6Referenciada = gsub(0)("gNF")("hash115").InnerText
                    End If
                End If

                If gsub(0)("motSub") IsNot Nothing Then
                    'motSub - Motivo de Substituição
                    Dados.MotivoSubstituicaoNF6Referenciada = gsub(0)("motSub").InnerText
                End If
            End If

            '-----------------------------------------------------------------------------------------------------
            '-------- Dados da Fatura Referente à Chave de Acesso
            'gFat - Grupo de Informações de Faturamento
            If gFat(0) IsNot Nothing Then

                ' Each billing child is optional. The correspondence address is read only inside
                ' this block, so an enderCorresp without a gFat is ignored.
                If gFat(0)("CompetFat") IsNot Nothing Then
                    'CompetFat - Competência de Faturamento referenciada
                    Dados.CompetenciaFatura = gFat(0)("CompetFat").InnerText
                End If
                If gFat(0)("dVencFat") IsNot Nothing Then
                    'dVencFat - Data de Vencimento do Faturamento
                    Dados.DataVencimentoFatura = gFat(0)("dVencFat").InnerText
                End If
                If gFat(0)("dApresFat") IsNot Nothing Then
                    'dApresFat - Data de Apresentação do Faturamento
                    Dados.DataApresentacaoFatura = gFat(0)("dApresFat").InnerText
                End If
                If gFat(0)("dProxLeitura") IsNot Nothing Then
                    'dProxLeitura - Data de Próxima Leitura de Faturamento
                    Dados.DataProximaLeituraFatura = gFat(0)("dProxLeitura").InnerText
                End If
                If gFat(0)("nFat") IsNot Nothing Then
                    'nFat - Número do Faturamento referenciado
                    Dados.NumeroFatura = gFat(0)("nFat").InnerText
                End If

                ' Within enderCorresp only xCpl is optional. The other seven children are read
                ' unchecked, and a missing one throws.
                If enderCorresp(0) IsNot Nothing Then
                    Dados.EnderecoFatura = enderCorresp(0)("xLgr").InnerText
                    Dados.NroEnderecoFatura = enderCorresp(0)("nro").InnerText
                    If enderCorresp(0)("xCpl") IsNot Nothing Then
                        Dados.ComplementoFatura = enderCorresp(0)("xCpl").InnerText
                    End If
                    Dados.BairroFatura = enderCorresp(0)("xBairro").InnerText
                    Dados.CodigoCidadeFatura = enderCorresp(0)("cMun").InnerText
                    Dados.CidadeFatura = enderCorresp(0)("xMun").InnerText
                    Dados.CEPFatura = enderCorresp(0)("CEP").InnerText
                    Dados.UFFatura = enderCorresp(0)("UF").InnerText
                End If
            End If
            '-----------------------------------------------------------------------------------------------------
            'Autorização de acesso ao XML
            Dim Autorizacao As New List(Of String)
            ' Collects every CNPJ and CPF under every autXML element, in document order; an
            ' element holding both adds both. Two entries carrying A and B give "A|B". With no
            ' entries, Dados.autXML keeps its default "".
            For i = 0 To autXML.Count - 1
                If autXML(i)("CNPJ") IsNot Nothing Then
                    Autorizacao.Add(autXML(i)("CNPJ").InnerText)
                End If
                If autXML(i)("CPF") IsNot Nothing Then
                    Autorizacao.Add(autXML(i)("CPF").InnerText)
                End If
            Next
            If Autorizacao.Count > 0 Then
                Dados.autXML = String.Join("|", Autorizacao.ToArray)
            End If
            '-----------------------------------------------------------------------------------------------------
            'Observações para o fisco - OBSFISCO
            If infAdic(0) IsNot Nothing Then
                ' InnerText joins the text of every descendant of infAdic with no separator, so
                ' all its child fields end up as one string.
                Dados.ObsFisco = infAdic(0).InnerText
            End If
            '----------------------------------------------------------------------------------------------------
            '------- Campos que compõe o bloco Total
            'total - Valores Totais
            If total(0)("vProd") IsNot Nothing Then
                ' total(0) is indexed without a check, so a document without a total element fails
                ' here.
                Dados.TotalProduto = total(0)("vProd").InnerText
            End If
            '---- Domínio Total ICMS
            'ICMSTot - Grupo de Valores Totais referentes ao ICMS
            If total(0)("ICMSTot") IsNot Nothing Then
                ' Each ICMSTot child is optional; an absent one keeps "" and is written that way.
                If total(0)("ICMSTot")("vBC") IsNot Nothing Then
                    Dados.TotalBaseICMS = total(0)("ICMSTot")("vBC").InnerText
                End If
                If total(0)("ICMSTot")("vICMS") IsNot Nothing Then
                    Dados.TotalICMS = total(0)("ICMSTot")("vICMS").InnerText
                End If
                If total(0)("ICMSTot")("vICMSDeson") IsNot Nothing Then
                    Dados.TotalICMSDesonerado = total(0)("ICMSTot")("vICMSDeson").InnerText
                End If
                If total(0)("ICMSTot")("vFCP") IsNot Nothing Then
                    Dados.TotalFCP = total(0)("ICMSTot")("vFCP").InnerText
                End If
                If total(0)("ICMSTot")("vBCST") IsNot Nothing Then
                    Dados.TotalBaseICMSST = total(0)("ICMSTot")("vBCST").InnerText
                End If
                If total(0)("ICMSTot")("vST") IsNot Nothing Then
                    Dados.TotalICMSST = total(0)("ICMSTot")("vST").InnerText
                End If
                If total(0)("ICMSTot")("vFCPST") IsNot Nothing Then
                    Dados.TotalFCPST = total(0)("ICMSTot")("vFCPST").InnerText
                End If
            End If
            'vRetTribTot - Valores Totais de retenção de tributos federais
            If total(0)("vRetTribTot") IsNot Nothing Then
                ' When vRetTribTot exists, all four retention children are required, and one
                ' missing child aborts the parse.
                Dados.TotalPISRetido = total(0)("vRetTribTot")("vRetPIS").InnerText
                Dados.TotalCOFINSRetido = total(0)("vRetTribTot")("vRetCofins").InnerText
                Dados.TotalCSLLRetida = total(0)("vRetTribTot")("vRetCSLL").InnerText
                Dados.TotalIRRFRetido = total(0)("vRetTribTot")("vIRRF").InnerText
            End If
            '----
            'Campos Totais de ICMS, FECOP/FECP, PIS e COFINS Retidos, Retenções Públicas não incidentes sobre energia, Despesas Acessórias, ISSQN, Valor Previsto de Arrecadação, Contribuições Provenientes do Consumidor Final e outras contribuições.
            'vCOFINS - Valor Total de COFINS
            If total(0)("vCOFINS") IsNot Nothing Then
                Dados.TotalCOFINS = total(0)("vCOFINS").InnerText
            End If
            'vCOFINSEfet - Valor Total de COFINS Efetivo
            If total(0)("vCOFINSEfet") IsNot Nothing Then
                Dados.TotalCOFINSEfetivo = total(0)("vCOFINSEfet").InnerText
            End If
            'vPIS - Valor Total de PIS
            If total(0)("vPIS") IsNot Nothing Then
                Dados.TotalPIS = total(0)("vPIS").InnerText
            End If
            'vPISEfet - Valor Total de PIS Efetivo
            If total(0)("vPISEfet") IsNot Nothing Then
                Dados.TotalPISEfetivo = total(0)("vPISEfet").InnerText
            End If
            'vNF - Valor Total da NF3e
            If total(0)("vNF") IsNot Nothing Then
                Dados.ValorTotal = total(0)("vNF").InnerText
            End If


            '------------------------------------------------------------------------------------------------
            'Busca os item pela tag det do XML NF3e
            Dim Item As ItemNF3e
            ' Builds one ItemNF3e per det element, in document order. Each item requires the nItem
            ' attribute and, under detItem/prod, indOrigemQtd, cProd, xProd, cClass, uMed,
            ' qFaturada, vItem and vProd. A missing one throws and stops the parse, leaving the
            ' earlier items in Dados.Itens. The prod text values except indOrigemQtd are trimmed;
            ' measurement and tax values are not.
            For i = 0 To det.Count - 1
                Item = New ItemNF3e
                '-- sequencial da NFF3e
                Item.Sequencial = det(i).Attributes("nItem").InnerText
                '-----------------------------------------------------------------------
                'detItem - Detalhamento de Produtos e Serviços
                Item.OrigemQuantidade = det(i)("detItem")("prod")("indOrigemQtd").InnerText
                Item.CodigoProduto = det(i)("detItem")("prod")("cProd").InnerText.Trim
                Item.Descricao = det(i)("detItem")("prod")("xProd").InnerText.Trim
                Item.CodigoClassificacao = det(i)("detItem")("prod")("cClass").InnerText.Trim
                If det(i)("detItem")("prod")("CFOP") IsNot Nothing Then
                    Item.CFOPItem = det(i)("detItem")("prod")("CFOP").InnerText.Trim
                End If
                Item.UnidadeMedida = det(i)("detItem")("prod")("uMed").InnerText.Trim
                Item.QtdeFaturada = det(i)("detItem")("prod")("qFaturada").InnerText.Trim
                Item.ValUni = det(i)("detItem")("prod")("vItem").InnerText.Trim
                Item.ValTot = det(i)("detItem")("prod")("vProd").InnerText.Trim
                If det(i)("detItem")("prod")("infAdProd") IsNot Nothing Then
                    Item.infAdProd = det(i)("detItem")("prod")("infAdProd").InnerText.Trim
                End If
                ' Measurement is optional. Once gMedicao exists, nMed is required, along with a
                ' gMedida holding tpGrMed, cPosTarif, uMed, vMedAnt, vMedAtu, vConst and vMed.
                ' Only the first gMedida is read, because the element indexer returns the first
                ' child of that name.
                If det(i)("detItem")("prod")("gMedicao") IsNot Nothing Then
                    'gMedicao - Informações de medição
                    Item.NumeroMedicao = det(i)("detItem")("prod")("gMedicao")("nMed").InnerText
                    If det(i)("detItem")("prod")("gMedicao")("nContrat") IsNot Nothing Then
                        Item.NumeroContratoMedicao = det(i)("detItem")("prod")("gMedicao")("nContrat").InnerText
                    End If

                    Item.GrandezaMedicao = det(i)("detItem")("prod")("gMedicao")("gMedida")("tpGrMed").InnerText
                    Item.PostoTarifarioMedicao = det(i)("detItem")("prod")("gMedicao")("gMedida")("cPosTarif").InnerText
                    Item.UnidadeMedicao = det(i)("detItem")("prod")("gMedicao")("gMedida")("uMed").InnerText
                    Item.ValorAnteriorMedicao = det(i)("detItem")("prod")("gMedicao")("gMedida")("vMedAnt").InnerText
                    Item.ValorAtualMedicao = det(i)("detItem")("prod")("gMedicao")("gMedida")("vMedAtu").InnerText
                    Item.FatorMultiplicacaoMedicao = det(i)("detItem")("prod")("gMedicao")("gMedida")("vConst").InnerText
                    Item.ValorMedicao = det(i)("detItem")("prod")("gMedicao")("gMedida")("vMed").InnerText
                    If det(i)("detItem")("prod")("gMedicao")("gMedida")("pPerdaTran") IsNot Nothing Then
                        Item.PerdaTransformacaoMedicao = det(i)("detItem")("prod")("gMedicao")("gMedida")("pPerdaTran").InnerText
                    End If
                    If det(i)("detItem")("prod")("gMedicao")("gMedida")("vMedPerdaTran") IsNot Nothing Then
                        Item.ValorMedioPosPerdaMedicao = det(i)("detItem")("prod")("gMedicao")("gMedida")("vMedPerdaTran").InnerText
                    End If
                    If det(i)("detItem")("prod")("gMedicao")("gMedida")("vMedPerdaTec") IsNot Nothing Then
                        Item.ValorMedioPosPerdaTecnicaMedicao = det(i)("detItem")("prod")("gMedicao")("gMedida")("vMedPerdaTec").InnerText
                    End If
                    'gMedicao - Informações de medição
                    If det(i)("detItem")("prod")("gMedicao")("tpMotNaoLeitura") IsNot Nothing Then
                        Item.MotivoNaoLeituraMedicao = det(i)("detItem")("prod")("gMedicao")("tpMotNaoLeitura").InnerText
                    End If
                End If
                '--------------------------------------------------------------------------
                'ICMS00
                If det(i)("detItem")("imposto")("ICMS00") IsNot Nothing Then
                    ' Each ICMS group is tested on its own, in the order 00, 10, 20, 40, 51, 60,
                    ' 90. If an item carried several groups, Tributacao would end with the CST of
                    ' the last one, and fields set by earlier groups would remain. In ICMS00, a
                    ' present pFCP makes vFCP required as well.
                    Item.Tributacao = det(i)("detItem")("imposto")("ICMS00")("CST").InnerText
                    Item.ValorBaseICMS = det(i)("detItem")("imposto")("ICMS00")("vBC").InnerText
                    Item.AliquotaICMS = det(i)("detItem")("imposto")("ICMS00")("pICMS").InnerText
                    Item.ValorICMS = det(i)("detItem")("imposto")("ICMS00")("vICMS").InnerText

                    If det(i)("detItem")("imposto")("ICMS00")("pFCP") IsNot Nothing Then
                        Item.AliquotaFCP = det(i)("detItem")("imposto")("ICMS00")("pFCP").InnerText
                        Item.ValorFCP = det(i)("detItem")("imposto")("ICMS00")("vFCP").InnerText
                    End If
                End If
                '--------------------------------------------------------------------------
                'ICMS10
                If det(i)("detItem")("imposto")("ICMS10") IsNot Nothing Then
                    ' ICMS10 reads only the substitution fields, so the item's own ICMS base, rate
                    ' and value stay "" unless another group sets them.
                    Item.Tributacao = det(i)("detItem")("imposto")("ICMS10")("CST").InnerText
                    Item.ValorBaseICMSST = det(i)("detItem")("imposto")("ICMS10")("vBCST").InnerText
                    Item.AliquotaICMSST = det(i)("detItem")("imposto")("ICMS10")("pICMSST").InnerText
                    Item.ValorICMSST = det(i)("detItem")("imposto")("ICMS10")("vICMSST").InnerText

                    If det(i)("detItem")("imposto")("ICMS10")("pFCPST") IsNot Nothing Then
                        Item.AliquotaFCPST = det(i)("detItem")("imposto")("ICMS10")("pFCPST").InnerText
                        Item.ValorFCPST = det(i)("detItem")("imposto")("ICMS10")("vFCPST").InnerText
                    End If
                End If
                '--------------------------------------------------------------------------
                'ICMS20
                If det(i)("detItem")("imposto")("ICMS20") IsNot Nothing Then
                    ' ICMS20 requires vICMSDeson and cBenef besides the base fields; in ICMS40
                    ' below, both are optional.
                    Item.Tributacao = det(i)("detItem")("imposto")("ICMS20")("CST").InnerText
                    Item.ValorBaseICMS = det(i)("detItem")("imposto")("ICMS20")("vBC").InnerText
                    Item.AliquotaICMS = det(i)("detItem")("imposto")("ICMS20")("pICMS").InnerText
                    Item.ValorICMS = det(i)("detItem")("imposto")("ICMS20")("vICMS").InnerText
                    Item.ValorICMSDesonerado = det(i)("detItem")("imposto")("ICMS20")("vICMSDeson").InnerText
                    Item.cBenef = det(i)("detItem")("imposto")("ICMS20")("cBenef").InnerText

                    If det(i)("detItem")("imposto")("ICMS20")("pFCP") IsNot Nothing Then
                        Item.AliquotaFCP = det(i)("detItem")("imposto")("ICMS20")("pFCP").InnerText
                        Item.ValorFCP = det(i)("detItem")("imposto")("ICMS20")("vFCP").InnerText
                    End If
                End If
                '--------------------------------------------------------------------------
                'ICMS40
                If det(i)("detItem")("imposto")("ICMS40") IsNot Nothing Then
                    ' ICMS40 carries no base or value, so only CST, the optional relief amount and
                    ' the optional cBenef are taken.
                    Item.Tributacao = det(i)("detItem")("imposto")("ICMS40")("CST").InnerText

                    If det(i)("detItem")("imposto")("ICMS40")("vICMSDeson") IsNot Nothing Then
                        Item.ValorICMSDesonerado = det(i)("detItem")("imposto")("ICMS40")("vICMSDeson").InnerText
                    End If
                    If det(i)("detItem")("imposto")("ICMS40")("cBenef") IsNot Nothing Then
                        Item.cBenef = det(i)("detItem")("imposto")("ICMS40")("cBenef").InnerText
                    End If
                End If
                '--------------------------------------------------------------------------
                'ICMS51
                If det(i)("detItem")("imposto")("ICMS51") IsNot Nothing Then
                    ' For ICMS51, CST, vICMSDeson and cBenef are all required.
                    Item.Tributacao = det(i)("detItem")("imposto")("ICMS51")("CST").InnerText
                    Item.ValorICMSDesonerado = det(i)("detItem")("imposto")("ICMS51")("vICMSDeson").InnerText
                    Item.cBenef = det(i)("detItem")("imposto")("ICMS51")("cBenef").InnerText
                End If
                '--------------------------------------------------------------------------
                'ICMS60
                'vBCSTRet - Valor da Base de ICMS ST Retido em operação anterior
                'pST - Alíquota suportada pelo Consumidor Final
                'vICMSSubstituto - Valor do ICMS próprio do Substituto
                If det(i)("detItem")("imposto")("ICMS60") IsNot Nothing Then
                    ' ICMS60 requires all twelve children read here, and a missing one throws.
                    ' These fill the retained and effective fields that no other group sets.
                    Item.Tributacao = det(i)("detItem")("imposto")("ICMS60")("CST").InnerText
                    Item.ValorBaseICMSSTRetido = det(i)("detItem")("imposto")("ICMS60")("vBCSTRet").InnerText
                    Item.AliquotaICMSSTRetido = det(i)("detItem")("imposto")("ICMS60")("pICMSSTRet").InnerText
                    Item.ValorICMSSubstituto = det(i)("detItem")("imposto")("ICMS60")("vICMSSubstituto").InnerText
                    Item.ValorICMSSTRetido = det(i)("detItem")("imposto")("ICMS60")("vICMSSTRet").InnerText
                    Item.ValorBaseFCPSTRetido = det(i)("detItem")("imposto")("ICMS60")("vBCFCPSTRet").InnerText
                    Item.AliquotaFCPSTRetido = det(i)("detItem")("imposto")("ICMS60")("pFCPSTRet").InnerText
                    Item.ValorFCPSTRetido = det(i)("detItem")("imposto")("ICMS60")("vFCPSTRet").InnerText
                    Item.AliquotaReducaoBaseEfetiva = det(i)("detItem")("imposto")("ICMS60")("pRedBCEfet").InnerText
                    Item.ValorBaseEfetiva = det(i)("detItem")("imposto")("ICMS60")("vBCEfet").InnerText
                    Item.AliquotaICMSEfetiva = det(i)("detItem")("imposto")("ICMS60")("pICMSEfet").InnerText
                    Item.ValorICMSEfetivo = det(i)("detItem")("imposto")("ICMS60")("vICMSEfet").InnerText
                End If
                '--------------------------------------------------------------------------
                'ICMS90
                If det(i)("detItem")("imposto")("ICMS90") IsNot Nothing Then
                    ' ICMS90 is read like ICMS00, without the FCP part.
                    Item.Tributacao = det(i)("detItem")("imposto")("ICMS90")("CST").InnerText
                    Item.ValorBaseICMS = det(i)("detItem")("imposto")("ICMS90")("vBC").InnerText
                    Item.AliquotaICMS = det(i)("detItem")("imposto")("ICMS90")("pICMS").InnerText
                    Item.ValorICMS = det(i)("detItem")("imposto")("ICMS90")("vICMS").InnerText
                End If
                '--------------------------------------------------------------------------
                'PIS
                If det(i)("detItem")("imposto")("PIS") IsNot Nothing Then
                    ' Once its group exists, PIS requires CST, vBC, pPIS and vPIS, and COFINS
                    ' likewise below. PISEfet and COFINSEfet fill separate effective fields and do
                    ' not replace the plain ones.
                    Item.TributacaoPIS = det(i)("detItem")("imposto")("PIS")("CST").InnerText
                    Item.ValorBasePIS = det(i)("detItem")("imposto")("PIS")("vBC").InnerText
                    Item.AliquotaPIS = det(i)("detItem")("imposto")("PIS")("pPIS").InnerText
                    Item.ValorPIS = det(i)("detItem")("imposto")("PIS")("vPIS").InnerText
                End If
                '--------------------------------------------------------------------------
                'PISEfet
                If det(i)("detItem")("imposto")("PISEfet") IsNot Nothing Then
                    'vBCPISEfet - Valor da Base de cálculo do PIS Efetivo
                    Item.ValorBasePISEfetivo = det(i)("detItem")("imposto")("PISEfet")("vBCPISEfet").InnerText
                    'pPISEfet - Alíquota do PIS Efetivo (%)
                    Item.AliquotaPISEfetivo = det(i)("detItem")("imposto")("PISEfet")("pPISEfet").InnerText
                    'vPISEfet - Valor do PIS Efetivo
                    Item.ValorPISEfetivo = det(i)("detItem")("imposto")("PISEfet")("vPISEfet").InnerText
                End If
                '--------------------------------------------------------------------------
                'COFINS
                If det(i)("detItem")("imposto")("COFINS") IsNot Nothing Then
                    Item.TributacaoCOFINS = det(i)("detItem")("imposto")("COFINS")("CST").InnerText
                    Item.ValorBaseCOFINS = det(i)("detItem")("imposto")("COFINS")("vBC").InnerText
                    Item.AliquotaCOFINS = det(i)("detItem")("imposto")("COFINS")("pCOFINS").InnerText
                    Item.ValorCOFINS = det(i)("detItem")("imposto")("COFINS")("vCOFINS").InnerText
                End If
                '--------------------------------------------------------------------------
                'COFINSEfet - Dados do COFINS Efetivo
                If det(i)("detItem")("imposto")("COFINSEfet") IsNot Nothing Then
                    'vBCCOFINSEfet - Valor da Base de cálculo do COFINS Efetivo
                    Item.ValorBaseCOFINSEfetivo = det(i)("detItem")("imposto")("COFINSEfet")("vBCCOFINSEfet").InnerText
                    'pCOFINSEfet - Alíquota do COFINS Efetivo (%)
                    Item.AliquotaCOFINSEfetivo = det(i)("detItem")("imposto")("COFINSEfet")("pCOFINSEfet").InnerText
                    'vCOFINSEfet - Valor do COFINS Efetivo
                    Item.ValorCOFINSEfetivo = det(i)("detItem")("imposto")("COFINSEfet")("vCOFINSEfet").InnerText
                End If
                '----------------------------------------------------------------------------------------
                'retTrib - Retenção de Tributos Federais e CSLL
                If det(i)("detItem")("imposto")("retTrib") IsNot Nothing Then
                    ' When retTrib exists, all five children are required, including vBCIRRF,
                    ' which the header retention block does not read.
                    Item.ValorPISRetido = det(i)("detItem")("imposto")("retTrib")("vRetPIS").InnerText
                    Item.ValorCOFINSRetido = det(i)("detItem")("imposto")("retTrib")("vRetCofins").InnerText
                    Item.ValorCSLLRetida = det(i)("detItem")("imposto")("retTrib")("vRetCSLL").InnerText
                    Item.ValorBaseIRRF = det(i)("detItem")("imposto")("retTrib")("vBCIRRF").InnerText
                    Item.ValorIRRFRetido = det(i)("detItem")("imposto")("retTrib")("vIRRF").InnerText
                End If
                '-----------------------------------------------------------------------------------
                'Carrega a coleção dos itens
                Dados.Itens.Add(Item)

            Next

        Catch ex As Exception
            ' Every failure above, including the inner format message, becomes a new Exception
            ' with this prefix, e.g. "Erro ao interpretar XML da NF3e: Problemas no Arquivo...".
            ' The original exception type and stack are not kept.
            Throw New Exception("Erro ao interpretar XML da NF3e: " & ex.Message)
        End Try

    End Sub

    '-----------------------------------------------------------------------------------------------------
    Public Sub ARCHIVE_XMLNF3e(ByRef cmd As OleDbCommand, ByVal ChaveAcessoNF3e As String, ByRef ConteudoXML As String)
        ' Reads back the archived XML for one key through the caller's command, so the caller owns
        ' the connection and any transaction, and its CommandText is overwritten. ConteudoXML is
        ' cleared first and then takes the trimmed column of the first matching row. With no row
        ' it stays "", and a DBNull value also gives "" through ToString. Errors are rethrown with
        ' Throw, which keeps the original stack.
        Try
            'Rotina de carga do ConteudoXML
            ConteudoXML = ""
            Dim Reader As OleDbDataReader
            Dim cSQL As String = ""
            ' The archive key column is ChaveAcessoNFe, the same column EnviaSQLNF3eXML checks
            ' after storing the XML. NOLOCK lets the read skip waiting on locks, so it may see
            ' rows from transactions that have not committed.
            cSQL = "select ConteudoXML from NF3E with (NOLOCK) where ChaveAcessoNFe = " & Funcoes.aspas(ChaveAcessoNF3e)
            cmd.CommandText = cSQL

            Reader = cmd.ExecuteReader
            If Reader.Read Then
                ' Only the first matching row is used, even if the key appears in more than one
                ' row.
                ConteudoXML = Reader("ConteudoXML").ToString.Trim
            End If
            Reader.Close()

        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Writes one parsed NF3e to three databases, each on its own connection and transaction: cn
    ''' holds the RFDNF3e header and RFDNF3eItem rows, cn2 the ticket queue, and cn3 the XML
    ''' archive. All data comes from the NF3e argument and the ConteudoXML string. The body loops
    ''' until Exit Sub after the commits or an exception. A failure whose message looks transient is
    ''' retried once from the start with ProblemaCelera True; any other failure is thrown at once.
    ''' </summary>
    Public Sub EnviaSQLNF3eXML(ByVal ConnectionStringDBCentralizador As String, ByVal ConnectionStringMYGASGER As String, ByVal ConnectionStringArcXML As String, ByVal ArquivoLogOperacao As String, ByVal NomeArquivo As String, ByVal CaixaEntrada As String, ByRef NF3e As NF3eLida, ByVal ConteudoXML As String, ByRef ProblemaCelera As Boolean, ByVal Centralizador As String, ByVal TSPED As String, ByVal SomenteBaseSemXML As Boolean)
        'Tratamento de dados faltantes ou inconsistentes
        Dim Reprocessar As Boolean = False

        'Variavel para Controle de Multiplas Tentativas de Gravacao em Concorrencia no Banco de Dados
        Dim Tentativa As Boolean
        ' Holds the SQL text built most recently. The catch appends it to the logged and thrown
        ' message, so the message shows the statement in progress when the failure happened.
        Dim VariavelTra As String = ""


        'Variaveis para conexao com o Banco de Dados
        Dim cn As New OleDbConnection
        ' cn, cn2 and cn3 are created once and reused on the retry pass. The transactions stay
        ' Nothing until the first BeginTransaction, which the rollback guards in the catch rely
        ' on.
        Dim tra As OleDbTransaction

        ' cmd2 and cmd3 also live across passes, while cmd is rebuilt each pass. Their Transaction
        ' is replaced on each pass after BeginTransaction.
        Dim cmd2 As New OleDbCommand
        Dim cn2 As New OleDbConnection
        Dim tra2 As OleDbTransaction

        Dim cmd3 As New OleDbCommand
        Dim cn3 As New OleDbConnection
        Dim tra3 As OleDbTransaction

        'Declarando as variaveis auxiliares de funcionamento
        Dim x, CampoExiste As String
        ' One reader variable serves queries on all three connections. Each use closes it before
        ' the same connection runs its next command.
        Dim Reader As OleDbDataReader

        'Testa antes de qualquer coisa o servidor
        Dim Servidor As String = "<indefinido>"
        ' Resolves the local host name and keeps its first dot-separated label, upper-cased,
        ' trimmed and cut to 30 characters; a name whose first label is abc gives ABC. This runs
        ' before the loop and outside any Try, so a DNS failure goes straight to the caller
        ' without a retry.
        Dim entry As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName())
        Dim stringSplit() As String
        Servidor = entry.HostName
        stringSplit = Split(Servidor, ".", , CompareMethod.Binary)    ' Divide a string
        If Not stringSplit(0) Is Nothing Then Servidor = Left(UCase(Trim(stringSplit(0))), 30)

        'Inicializar a Variavel para Controle de Multiplas Tentativas de Gravacao em Concorrencia no Banco de Dados
        Tentativa = True

        'Acoes e Criacao de Objetos que fora do WHILE e precisaria serem refeitos novamente em caso de Concorrencia
        While True
            'Efetua o "TRY" dos Comandos SQL
            If cn.State = ConnectionState.Open Then cn.Close()
            ' Each pass first closes any connection a previous pass left open, because
            ' OleDbConnection accepts a new ConnectionString only while closed, and the retry
            ' needs fresh transactions. Tentativa starts True, so the loop runs at most twice.
            If cn2.State = ConnectionState.Open Then cn2.Close()
            If cn3.State = ConnectionState.Open Then cn3.Close()

            ' A fresh command for the centralizer connection on each pass; its timeout is set when
            ' cn opens below.
            Dim cmd As New OleDbCommand

            'Abre Conexao e inicia transacao 
            cn.ConnectionString = ConnectionStringDBCentralizador
            cmd.Connection = cn

            cn2.ConnectionString = ConnectionStringMYGASGER
            cmd2.Connection = cn2

            cn3.ConnectionString = ConnectionStringArcXML
            cmd3.Connection = cn3

            ' The Try also covers opening the connections, so a connection failure is judged by
            ' the same retry rule as a failed statement.
            Try
            ' Every pass reaches here with the connections closed, so each open also sets the
            ' command timeout to 60 seconds.
            If cn.State = ConnectionState.Closed Then
                cn.Open()
                cmd.CommandTimeout = 60
            End If
            If cn2.State = ConnectionState.Closed Then
                cn2.Open()
                cmd2.CommandTimeout = 60
            End If
            If cn3.State = ConnectionState.Closed Then
                cn3.Open()
                cmd3.CommandTimeout = 60
            End If

            ' Three separate local transactions, one per connection. Each is committed on its own
            ' at the end of the pass, with no coordination between them.
            tra = cn.BeginTransaction()
            cmd.Transaction = tra

            tra2 = cn2.BeginTransaction()
            cmd2.Transaction = tra2

            tra3 = cn3.BeginTransaction()
            cmd3.Transaction = tra3

                'Zera as Variaveis que guardarao o Status do NF3e dentro da Tabela RFDNF3E
                CampoExiste = ""
                ' Reset on every pass so that a retry queries the header again: after a rollback,
                ' the row inserted by the failed pass is gone, and the mode has to be decided
                ' anew.
                VariavelTra = ""
                x = ""

                ' The header is keyed by access key together with CaixaEntrada, so the same
                ' document can have one row per inbox. isnull turns a NULL key into 0.
                VariavelTra = "select ChaveAcessoNF3e = isnull(ChaveAcessoNF3e,0) from RFDNF3e WITH (NOLOCK)"
                VariavelTra = VariavelTra & " where ChaveAcessoNF3e = " & Funcoes.aspas(NF3e.Dados.ChaveAcessoNF3e)
                VariavelTra = VariavelTra & " and CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)

                cmd.CommandText = VariavelTra

                'Determina se ira fazer uma Insercao(I)(Ainda nao Existe) ou uma Alteracao(A)
                'e armazena um ou outro dentro da Variavel X (I=Insert, A=Alter)
                Reader = cmd.ExecuteReader
                ' Only the first row is read. The alias keeps the column name ChaveAcessoNF3e for
                ' the Reader lookup.
                If Reader.Read Then CampoExiste = Reader("ChaveAcessoNF3e").ToString

                ' The reader is closed before the INSERT or UPDATE runs on the same command.
                Reader.Close()
                ' Val reads the leading number of the text. With no row, CampoExiste stays "", Val
                ' gives 0 and x becomes I; an existing numeric key gives a nonzero value and x
                ' becomes A. x also decides later whether a ticket is opened.
                If Val(CampoExiste) = 0 Then x = "I" Else x = "A"

                'Executa o Codigo SQL
                If x = "I" Then
                    ' This column list and the VALUES list that follows must stay in the same
                    ' order, one value per column; adding a column means adding its value at the
                    ' matching position.
                    VariavelTra = "INSERT INTO RFDNF3e ("
                    VariavelTra = VariavelTra & "CaixaEntrada"
                    VariavelTra = VariavelTra & ",ChaveAcessoNF3e"
                    VariavelTra = VariavelTra & ",NumeroNF3e"
                    VariavelTra = VariavelTra & ",Serie"
                    VariavelTra = VariavelTra & ",Status"
                    VariavelTra = VariavelTra & ",TipoEntrada"
                    VariavelTra = VariavelTra & ",TipoSaida"
                    VariavelTra = VariavelTra & ",DataHoraEmissao"
                    VariavelTra = VariavelTra & ",FinalidadeNF3e"
                    VariavelTra = VariavelTra & ",CNPJCPFEmitente"
                    VariavelTra = VariavelTra & ",RazaoSocialEmitente"
                    VariavelTra = VariavelTra & ",IEEmitente"
                    VariavelTra = VariavelTra & ",EnderecoEmitente"
                    VariavelTra = VariavelTra & ",NroEmitente"
                    VariavelTra = VariavelTra & ",ComplementoEmitente"
                    VariavelTra = VariavelTra & ",BairroEmitente"
                    VariavelTra = VariavelTra & ",CodigoCidadeEmitente"
                    VariavelTra = VariavelTra & ",CidadeEmitente"
                    VariavelTra = VariavelTra & ",CEPEmitente"
                    VariavelTra = VariavelTra & ",UFEmitente"
                    VariavelTra = VariavelTra & ",CNPJCPFDestinatario"
                    VariavelTra = VariavelTra & ",RazaoSocialDestinatario"
                    VariavelTra = VariavelTra & ",idOutrosDestinatario"
                    VariavelTra = VariavelTra & ",indIEDestDestinatario"
                    VariavelTra = VariavelTra & ",IEDestinatario"
                    VariavelTra = VariavelTra & ",IMDestinatario"
                    VariavelTra = VariavelTra & ",NBDestinatario"
                    VariavelTra = VariavelTra & ",NomeAdicionalDestinatario"
                    VariavelTra = VariavelTra & ",EnderecoDestinatario"
                    VariavelTra = VariavelTra & ",NroDestinatario"
                    VariavelTra = VariavelTra & ",ComplementoDestinatario"
                    VariavelTra = VariavelTra & ",BairroDestinatario"
                    VariavelTra = VariavelTra & ",CodigoCidadeDestinatario"
                    VariavelTra = VariavelTra & ",CidadeDestinatario"
                    VariavelTra = VariavelTra & ",CEPDestinatario"
                    VariavelTra = VariavelTra & ",UFDestinatario"
                    VariavelTra = VariavelTra & ",IdentificacaoAcesso"
                    VariavelTra = VariavelTra & ",IdentificacaoCodigoCliente"
                    VariavelTra = VariavelTra & ",TipoAcessante"
                    VariavelTra = VariavelTra & ",NomeUC"
                    VariavelTra = VariavelTra & ",ClasseConsumo"
                    VariavelTra = VariavelTra & ",SubClasseConsumo"
                    VariavelTra = VariavelTra & ",TipoFaseLigacao"
                    VariavelTra = VariavelTra & ",GrupoTensao"
                    VariavelTra = VariavelTra & ",ModalidadeTarifa"
                    VariavelTra = VariavelTra & ",ChaveAcessoNF3eReferenciada"
                    VariavelTra = VariavelTra & ",CNPJEmitenteNF6Referenciada"
                    VariavelTra = VariavelTra & ",SerieNF6Referenciada"
                    VariavelTra = VariavelTra & ",NumeroNF6Referenciada"
                    VariavelTra = VariavelTra & ",CompetenciaEmissaoNF6Referenciada"
                    VariavelTra = VariavelTra & ",CompetenciaApuracaoNF6Referenciada"
                    VariavelTra = VariavelTra & ",Hash115NF6Referenciada"
                    VariavelTra = VariavelTra & ",MotivoSubstituicaoNF6Referenciada"
                    VariavelTra = VariavelTra & ",TotalProduto"
                    VariavelTra = VariavelTra & ",TotalBaseICMS"
                    VariavelTra = VariavelTra & ",TotalICMS"
                    VariavelTra = VariavelTra & ",TotalICMSDesonerado"
                    VariavelTra = VariavelTra & ",TotalFCP"
                    VariavelTra = VariavelTra & ",TotalBaseICMSST"
                    VariavelTra = VariavelTra & ",TotalICMSST"
                    VariavelTra = VariavelTra & ",TotalFCPST"
                    VariavelTra = VariavelTra & ",TotalPISRetido"
                    VariavelTra = VariavelTra & ",TotalCOFINSRetido"
                    VariavelTra = VariavelTra & ",TotalCSLLRetida"
                    VariavelTra = VariavelTra & ",TotalIRRFRetido"
                    VariavelTra = VariavelTra & ",TotalCOFINS"
                    VariavelTra = VariavelTra & ",TotalCOFINSEfetivo"
                    VariavelTra = VariavelTra & ",TotalPIS"
                    VariavelTra = VariavelTra & ",TotalPISEfetivo"
                    VariavelTra = VariavelTra & ",ValorTotal"
                    VariavelTra = VariavelTra & ",CompetenciaFatura"
                    VariavelTra = VariavelTra & ",DataVencimentoFatura"
                    VariavelTra = VariavelTra & ",DataApresentacaoFatura"
                    VariavelTra = VariavelTra & ",DataProximaLeituraFatura"
                    VariavelTra = VariavelTra & ",NumeroFatura"
                    VariavelTra = VariavelTra & ",EnderecoFatura"
                    VariavelTra = VariavelTra & ",NroEnderecoFatura"
                    VariavelTra = VariavelTra & ",ComplementoFatura"
                    VariavelTra = VariavelTra & ",BairroFatura"
                    VariavelTra = VariavelTra & ",CodigoCidadeFatura"
                    VariavelTra = VariavelTra & ",CidadeFatura"
                    VariavelTra = VariavelTra & ",CEPFatura"
                    VariavelTra = VariavelTra & ",UFFatura"
                    VariavelTra = VariavelTra & ",autXML"
                    VariavelTra = VariavelTra & ",ObsFisco"
                    VariavelTra = VariavelTra & ",ObsContribuinte1"
                    VariavelTra = VariavelTra & ",ObsContribuinte2"
                    VariavelTra = VariavelTra & ",ObsContribuinte3"
                    VariavelTra = VariavelTra & ",ObsContribuinte4"
                    VariavelTra = VariavelTra & ",ObsContribuinte5"
                    VariavelTra = VariavelTra & ",DataHoraContingencia"
                    VariavelTra = VariavelTra & ",JustificativaContingencia"
                    VariavelTra = VariavelTra & ",DataHoraGravacao"
                    VariavelTra = VariavelTra & ",DataHoraImpSPED"
                    VariavelTra = VariavelTra & ",UsuarioImpSPED"
                    VariavelTra = VariavelTra & ",DataHoraUltimaExclusaoSPED"
                    VariavelTra = VariavelTra & ") VALUES ("
                    VariavelTra = VariavelTra & Funcoes.aspas(CaixaEntrada) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.ChaveAcessoNF3e) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.NumeroNF3e) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.Serie) & ","
                    ' Status is written as 4 both here and in the update branch.
                    VariavelTra = VariavelTra & Funcoes.aspas(4) & ","
                    ' Direction comes from an exact string comparison. When the inbox identifier
                    ' equals the emitter CNPJ/CPF, the document is outgoing: TipoEntrada gets NULL
                    ' and TipoSaida gets X. Otherwise it is the reverse. The same comparison sets
                    ' IND_OPER for the ticket.
                    If CaixaEntrada = NF3e.Dados.CNPJCPFEmitente Then
                        VariavelTra = VariavelTra & "NULL" & ","
                        VariavelTra = VariavelTra & Funcoes.aspas("X") & ","
                    Else
                        VariavelTra = VariavelTra & Funcoes.aspas("X") & ","
                        VariavelTra = VariavelTra & "NULL" & ","
                    End If
                    ' DataHoraEmissao reaches SQLDate in the YYYY/MM/DD hh:mm:ss form built by
                    ' LeituraXML, or as "" when dhEmi was absent.
                    VariavelTra = VariavelTra & Funcoes.SQLDate(NF3e.Dados.DataHoraEmissao, "S", "datetime") & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.FinalidadeNF3e) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.CNPJCPFEmitente) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.RazaoSocialEmitente) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.IEEmitente) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.EnderecoEmitente) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.NroEmitente) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.ComplementoEmitente) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.BairroEmitente) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.CodigoCidadeEmitente) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.CidadeEmitente) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.CEPEmitente) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.UFEmitente) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.CNPJCPFDestinatario) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.RazaoSocialDestinatario) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.idOutrosDestinatario) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.indIEDestDestinatario) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.IEDestinatario) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.IMDestinatario) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.NBDestinatario) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.NomeAdicionalDestinatario) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.EnderecoDestinatario) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.NroDestinatario) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.ComplementoDestinatario) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.BairroDestinatario) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.CodigoCidadeDestinatario) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.CidadeDestinatario) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.CEPDestinatario) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.UFDestinatario) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.IdentificacaoAcesso) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.IdentificacaoCodigoCliente) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.TipoAcessante) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.NomeUC) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.ClasseConsumo) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.SubClasseConsumo) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.TipoFaseLigacao) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.GrupoTensao) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.ModalidadeTarifa) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.ChaveAcessoNF3eReferenciada) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.CNPJEmitenteNF6Referenciada) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.SerieNF6Referenciada) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.NumeroNF6Referenciada) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.CompetenciaEmissaoNF6Referenciada) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.CompetenciaApuracaoNF6Referenciada) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.Hash115NF6Referenciada) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.MotivoSubstituicaoNF6Referenciada) & ","
                    ' Totals are passed through aspas as the XML text, while item amounts go
                    ' through SQLDecimal.
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.TotalProduto) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.TotalBaseICMS) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.TotalICMS) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.TotalICMSDesonerado) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.TotalFCP) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.TotalBaseICMSST) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.TotalICMSST) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.TotalFCPST) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.TotalPISRetido) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.TotalCOFINSRetido) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.TotalCSLLRetida) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.TotalIRRFRetido) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.TotalCOFINS) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.TotalCOFINSEfetivo) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.TotalPIS) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.TotalPISEfetivo) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.ValorTotal) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.CompetenciaFatura) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.DataVencimentoFatura) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.DataApresentacaoFatura) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.DataProximaLeituraFatura) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.NumeroFatura) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.EnderecoFatura) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.NroEnderecoFatura) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.ComplementoFatura) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.BairroFatura) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.CodigoCidadeFatura) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.CidadeFatura) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.CEPFatura) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.UFFatura) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.autXML) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.ObsFisco) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.ObsContribuinte1) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.ObsContribuinte2) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.ObsContribuinte3) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.ObsContribuinte4) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.ObsContribuinte5) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDate(NF3e.Dados.DataHoraContingencia, "S", "datetime") & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.JustificativaContingencia) & ","
                    ' DataHoraGravacao takes the database server's clock through GETDATE, and the
                    ' three SPED columns start as NULL for a new row.
                    VariavelTra = VariavelTra & "GETDATE(),"
                    VariavelTra = VariavelTra & "null,"
                    VariavelTra = VariavelTra & "null,"
                    VariavelTra = VariavelTra & "null"
                    VariavelTra = VariavelTra & ")"
                Else
                    ' The update keeps CaixaEntrada and the key. It rewrites the identification,
                    ' party, access, substitution, totals and billing columns from the new parse
                    ' and sets Status back to 4.
                    VariavelTra = "UPDATE RFDNF3e SET "
                    VariavelTra = VariavelTra & "NumeroNF3e=" & Funcoes.aspas(NF3e.Dados.NumeroNF3e) & ","
                    VariavelTra = VariavelTra & "Serie=" & Funcoes.aspas(NF3e.Dados.Serie) & ","
                    'Status incial de Um XML depois de ser lido
                    VariavelTra = VariavelTra & "Status=" & Funcoes.aspas(4) & ","
                    VariavelTra = VariavelTra & "DataHoraEmissao=" & Funcoes.SQLDate(NF3e.Dados.DataHoraEmissao, "S", "datetime") & ","
                    VariavelTra = VariavelTra & "FinalidadeNF3e=" & Funcoes.aspas(NF3e.Dados.FinalidadeNF3e) & ","
                    VariavelTra = VariavelTra & "CNPJCPFEmitente=" & Funcoes.aspas(NF3e.Dados.CNPJCPFEmitente) & ","
                    VariavelTra = VariavelTra & "RazaoSocialEmitente=" & Funcoes.aspas(NF3e.Dados.RazaoSocialEmitente) & ","
                    VariavelTra = VariavelTra & "IEEmitente=" & Funcoes.aspas(NF3e.Dados.IEEmitente) & ","
                    VariavelTra = VariavelTra & "EnderecoEmitente=" & Funcoes.aspas(NF3e.Dados.EnderecoEmitente) & ","
                    VariavelTra = VariavelTra & "NroEmitente=" & Funcoes.aspas(NF3e.Dados.NroEmitente) & ","
                    VariavelTra = VariavelTra & "ComplementoEmitente=" & Funcoes.aspas(NF3e.Dados.ComplementoEmitente) & ","
                    VariavelTra = VariavelTra & "BairroEmitente=" & Funcoes.aspas(NF3e.Dados.BairroEmitente) & ","
                    VariavelTra = VariavelTra & "CodigoCidadeEmitente=" & Funcoes.aspas(NF3e.Dados.CodigoCidadeEmitente) & ","
                    VariavelTra = VariavelTra & "CidadeEmitente=" & Funcoes.aspas(NF3e.Dados.CidadeEmitente) & ","
                    VariavelTra = VariavelTra & "CEPEmitente=" & Funcoes.aspas(NF3e.Dados.CEPEmitente) & ","
                    VariavelTra = VariavelTra & "UFEmitente=" & Funcoes.aspas(NF3e.Dados.UFEmitente) & ","
                    VariavelTra = VariavelTra & "CNPJCPFDestinatario=" & Funcoes.aspas(NF3e.Dados.CNPJCPFDestinatario) & ","
                    VariavelTra = VariavelTra & "RazaoSocialDestinatario=" & Funcoes.aspas(NF3e.Dados.RazaoSocialDestinatario) & ","
                    VariavelTra = VariavelTra & "idOutrosDestinatario=" & Funcoes.aspas(NF3e.Dados.idOutrosDestinatario) & ","
                    VariavelTra = VariavelTra & "indIEDestDestinatario=" & Funcoes.aspas(NF3e.Dados.indIEDestDestinatario) & ","
                    VariavelTra = VariavelTra & "IEDestinatario=" & Funcoes.aspas(NF3e.Dados.IEDestinatario) & ","
                    VariavelTra = VariavelTra & "IMDestinatario=" & Funcoes.aspas(NF3e.Dados.IMDestinatario) & ","
                    VariavelTra = VariavelTra & "NBDestinatario=" & Funcoes.aspas(NF3e.Dados.NBDestinatario) & ","
                    VariavelTra = VariavelTra & "NomeAdicionalDestinatario=" & Funcoes.aspas(NF3e.Dados.NomeAdicionalDestinatario) & ","
                    VariavelTra = VariavelTra & "EnderecoDestinatario=" & Funcoes.aspas(NF3e.Dados.EnderecoDestinatario) & ","
                    VariavelTra = VariavelTra & "NroDestinatario=" & Funcoes.aspas(NF3e.Dados.NroDestinatario) & ","
                    VariavelTra = VariavelTra & "ComplementoDestinatario=" & Funcoes.aspas(NF3e.Dados.ComplementoDestinatario) & ","
                    VariavelTra = VariavelTra & "BairroDestinatario=" & Funcoes.aspas(NF3e.Dados.BairroDestinatario) & ","
                    VariavelTra = VariavelTra & "CodigoCidadeDestinatario=" & Funcoes.aspas(NF3e.Dados.CodigoCidadeDestinatario) & ","
                    VariavelTra = VariavelTra & "CidadeDestinatario=" & Funcoes.aspas(NF3e.Dados.CidadeDestinatario) & ","
                    VariavelTra = VariavelTra & "CEPDestinatario=" & Funcoes.aspas(NF3e.Dados.CEPDestinatario) & ","
                    VariavelTra = VariavelTra & "UFDestinatario=" & Funcoes.aspas(NF3e.Dados.UFDestinatario) & ","
                    VariavelTra = VariavelTra & "IdentificacaoAcesso=" & Funcoes.aspas(NF3e.Dados.IdentificacaoAcesso) & ","
                    VariavelTra = VariavelTra & "IdentificacaoCodigoCliente=" & Funcoes.aspas(NF3e.Dados.IdentificacaoCodigoCliente) & ","
                    VariavelTra = VariavelTra & "TipoAcessante=" & Funcoes.aspas(NF3e.Dados.TipoAcessante) & ","
                    VariavelTra = VariavelTra & "NomeUC=" & Funcoes.aspas(NF3e.Dados.NomeUC) & ","
                    VariavelTra = VariavelTra & "ClasseConsumo=" & Funcoes.aspas(NF3e.Dados.ClasseConsumo) & ","
                    VariavelTra = VariavelTra & "SubClasseConsumo=" & Funcoes.aspas(NF3e.Dados.SubClasseConsumo) & ","
                    VariavelTra = VariavelTra & "TipoFaseLigacao=" & Funcoes.aspas(NF3e.Dados.TipoFaseLigacao) & ","
                    VariavelTra = VariavelTra & "GrupoTensao=" & Funcoes.aspas(NF3e.Dados.GrupoTensao) & ","
                    VariavelTra = VariavelTra & "ModalidadeTarifa=" & Funcoes.aspas(NF3e.Dados.ModalidadeTarifa) & ","
                    VariavelTra = VariavelTra & "ChaveAcessoNF3eReferenciada=" & Funcoes.aspas(NF3e.Dados.ChaveAcessoNF3eReferenciada) & ","
                    VariavelTra = VariavelTra & "CNPJEmitenteNF6Referenciada=" & Funcoes.aspas(NF3e.Dados.CNPJEmitenteNF6Referenciada) & ","
                    VariavelTra = VariavelTra & "SerieNF6Referenciada=" & Funcoes.aspas(NF3e.Dados.SerieNF6Referenciada) & ","
                    VariavelTra = VariavelTra & "NumeroNF6Referenciada=" & Funcoes.aspas(NF3e.Dados.NumeroNF6Referenciada) & ","
                    VariavelTra = VariavelTra & "CompetenciaEmissaoNF6Referenciada=" & Funcoes.aspas(NF3e.Dados.CompetenciaEmissaoNF6Referenciada) & ","
                    VariavelTra = VariavelTra & "CompetenciaApuracaoNF6Referenciada=" & Funcoes.aspas(NF3e.Dados.CompetenciaApuracaoNF6Referenciada) & ","
                    VariavelTra = VariavelTra & "Hash115NF6Referenciada=" & Funcoes.aspas(NF3e.Dados.Hash115NF6Referenciada) & ","
                    VariavelTra = VariavelTra & "MotivoSubstituicaoNF6Referenciada=" & Funcoes.aspas(NF3e.Dados.MotivoSubstituicaoNF6Referenciada) & ","
                    VariavelTra = VariavelTra & "TotalProduto=" & Funcoes.aspas(NF3e.Dados.TotalProduto) & ","
                    VariavelTra = VariavelTra & "TotalBaseICMS=" & Funcoes.aspas(NF3e.Dados.TotalBaseICMS) & ","
                    VariavelTra = VariavelTra & "TotalICMS=" & Funcoes.aspas(NF3e.Dados.TotalICMS) & ","
                    VariavelTra = VariavelTra & "TotalICMSDesonerado=" & Funcoes.aspas(NF3e.Dados.TotalICMSDesonerado) & ","
                    VariavelTra = VariavelTra & "TotalFCP=" & Funcoes.aspas(NF3e.Dados.TotalFCP) & ","
                    VariavelTra = VariavelTra & "TotalBaseICMSST=" & Funcoes.aspas(NF3e.Dados.TotalBaseICMSST) & ","
                    VariavelTra = VariavelTra & "TotalICMSST=" & Funcoes.aspas(NF3e.Dados.TotalICMSST) & ","
                    VariavelTra = VariavelTra & "TotalFCPST=" & Funcoes.aspas(NF3e.Dados.TotalFCPST) & ","
                    VariavelTra = VariavelTra & "TotalPISRetido=" & Funcoes.aspas(NF3e.Dados.TotalPISRetido) & ","
                    VariavelTra = VariavelTra & "TotalCOFINSRetido=" & Funcoes.aspas(NF3e.Dados.TotalCOFINSRetido) & ","
                    VariavelTra = VariavelTra & "TotalCSLLRetida=" & Funcoes.aspas(NF3e.Dados.TotalCSLLRetida) & ","
                    VariavelTra = VariavelTra & "TotalIRRFRetido=" & Funcoes.aspas(NF3e.Dados.TotalIRRFRetido) & ","
                    VariavelTra = VariavelTra & "TotalCOFINS=" & Funcoes.aspas(NF3e.Dados.TotalCOFINS) & ","
                    VariavelTra = VariavelTra & "TotalCOFINSEfetivo=" & Funcoes.aspas(NF3e.Dados.TotalCOFINSEfetivo) & ","
                    VariavelTra = VariavelTra & "TotalPIS=" & Funcoes.aspas(NF3e.Dados.TotalPIS) & ","
                    VariavelTra = VariavelTra & "TotalPISEfetivo=" & Funcoes.aspas(NF3e.Dados.TotalPISEfetivo) & ","
                    VariavelTra = VariavelTra & "ValorTotal=" & Funcoes.aspas(NF3e.Dados.ValorTotal) & ","
                    VariavelTra = VariavelTra & "CompetenciaFatura=" & Funcoes.aspas(NF3e.Dados.CompetenciaFatura) & ","
                    VariavelTra = VariavelTra & "DataVencimentoFatura=" & Funcoes.aspas(NF3e.Dados.DataVencimentoFatura) & ","
                    VariavelTra = VariavelTra & "DataApresentacaoFatura=" & Funcoes.aspas(NF3e.Dados.DataApresentacaoFatura) & ","
                    VariavelTra = VariavelTra & "DataProximaLeituraFatura=" & Funcoes.aspas(NF3e.Dados.DataProximaLeituraFatura) & ","
                    VariavelTra = VariavelTra & "NumeroFatura=" & Funcoes.aspas(NF3e.Dados.NumeroFatura) & ","
                    VariavelTra = VariavelTra & "EnderecoFatura=" & Funcoes.aspas(NF3e.Dados.EnderecoFatura) & ","
                    VariavelTra = VariavelTra & "NroEnderecoFatura=" & Funcoes.aspas(NF3e.Dados.NroEnderecoFatura) & ","
                    VariavelTra = VariavelTra & "ComplementoFatura=" & Funcoes.aspas(NF3e.Dados.ComplementoFatura) & ","
                    VariavelTra = VariavelTra & "BairroFatura=" & Funcoes.aspas(NF3e.Dados.BairroFatura) & ","
                    VariavelTra = VariavelTra & "CodigoCidadeFatura=" & Funcoes.aspas(NF3e.Dados.CodigoCidadeFatura) & ","
                    VariavelTra = VariavelTra & "CidadeFatura=" & Funcoes.aspas(NF3e.Dados.CidadeFatura) & ","
                    VariavelTra = VariavelTra & "CEPFatura=" & Funcoes.aspas(NF3e.Dados.CEPFatura) & ","
                    VariavelTra = VariavelTra & "UFFatura=" & Funcoes.aspas(NF3e.Dados.UFFatura) & ","
                    'Observação - Alteração
                    VariavelTra = VariavelTra & "DataHoraGravacao=GETDATE()," 'Atualiza com a Data e Hora Atual
                    ' Clearing the SPED import columns puts a rewritten document back in the state
                    ' a fresh insert starts in.
                    VariavelTra = VariavelTra & "DataHoraImpSPED=null,"
                    VariavelTra = VariavelTra & "UsuarioImpSPED=null,"
                    VariavelTra = VariavelTra & "DataHoraUltimaExclusaoSPED=null"
                    ' The WHERE clause matches the same two-column key the lookup above used.
                    VariavelTra = VariavelTra + " WHERE ChaveAcessoNF3e = " & Funcoes.aspas(NF3e.Dados.ChaveAcessoNF3e.Trim)
                    VariavelTra = VariavelTra + " AND CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)

                End If
                cmd.CommandText = VariavelTra
                ' Runs inside tra, so a later failure in this pass rolls the header back together
                ' with the item rows.
                cmd.ExecuteNonQuery()

                '-------------------------------------------------------------------------------------------------------------
                'Faz delete de todos os itens do RFDNF3eItem para depois gravar todos novamente(nao tem problema, pois sera feito apenas um insert rapido
                'após rodar a rotina acima)
                VariavelTra = "DELETE FROM RFDNF3eItem"
                ' Items are replaced wholesale rather than matched. The delete runs in the same
                ' transaction as the inserts below, so RFDNF3eItem ends up holding exactly the
                ' current Itens list, and a rollback restores the previous rows.
                VariavelTra = VariavelTra & " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
                VariavelTra = VariavelTra & " AND ChaveAcessoNF3e = " & Funcoes.aspas(NF3e.Dados.ChaveAcessoNF3e.Trim)
                cmd.CommandText = VariavelTra
                cmd.ExecuteNonQuery()

                '-----------------------------------------------------------------------------------------------------------------
                'INICIO - Vai gravar a tabela TORROREXNe3eItem com seus itens
                Dim i As Integer

                ' One INSERT per item, each run on cmd inside tra. With no items, the header is
                ' kept and the item table holds no rows for this key. Column names and values are
                ' paired by position, as in the header insert.
                For i = 0 To NF3e.Dados.Itens.Count - 1
                    VariavelTra = "INSERT INTO RFDNF3eItem ("
                    VariavelTra = VariavelTra & "CaixaEntrada,"
                    VariavelTra = VariavelTra & "ChaveAcessoNF3e,"
                    VariavelTra = VariavelTra & "Sequencial,"
                    VariavelTra = VariavelTra & "OrigemQuantidade,"
                    VariavelTra = VariavelTra & "CodigoProduto,"
                    VariavelTra = VariavelTra & "Descricao,"
                    VariavelTra = VariavelTra & "CodigoClassificacao,"
                    VariavelTra = VariavelTra & "CFOPItem,"
                    VariavelTra = VariavelTra & "UnidadeMedida,"
                    VariavelTra = VariavelTra & "QtdeFaturada,"
                    VariavelTra = VariavelTra & "ValUni,"
                    VariavelTra = VariavelTra & "ValTot,"
                    VariavelTra = VariavelTra & "infAdProd,"
                    VariavelTra = VariavelTra & "Tributacao,"
                    VariavelTra = VariavelTra & "ValorBaseICMS,"
                    VariavelTra = VariavelTra & "AliquotaICMS,"
                    VariavelTra = VariavelTra & "ValorICMS,"
                    VariavelTra = VariavelTra & "ValorFCP,"
                    VariavelTra = VariavelTra & "AliquotaFCP,"
                    VariavelTra = VariavelTra & "ValorBaseICMSST,"
                    VariavelTra = VariavelTra & "AliquotaICMSST,"
                    VariavelTra = VariavelTra & "ValorICMSST,"
                    VariavelTra = VariavelTra & "ValorFCPST,"
                    VariavelTra = VariavelTra & "AliquotaFCPST,"
                    VariavelTra = VariavelTra & "ValorICMSDesonerado,"
                    VariavelTra = VariavelTra & "cBenef,"
                    VariavelTra = VariavelTra & "TributacaoPIS,"
                    VariavelTra = VariavelTra & "ValorBasePIS,"
                    VariavelTra = VariavelTra & "AliquotaPIS,"
                    VariavelTra = VariavelTra & "ValorPIS,"
                    VariavelTra = VariavelTra & "ValorBasePISEfetivo,"
                    VariavelTra = VariavelTra & "AliquotaPISEfetivo,"
                    VariavelTra = VariavelTra & "ValorPISEfetivo,"
                    VariavelTra = VariavelTra & "TributacaoCOFINS,"
                    VariavelTra = VariavelTra & "ValorBaseCOFINS,"
                    VariavelTra = VariavelTra & "AliquotaCOFINS,"
                    VariavelTra = VariavelTra & "ValorCOFINS,"
                    VariavelTra = VariavelTra & "ValorBaseCOFINSEfetivo,"
                    VariavelTra = VariavelTra & "AliquotaCOFINSEfetivo,"
                    VariavelTra = VariavelTra & "ValorCOFINSEfetivo,"
                    VariavelTra = VariavelTra & "ValorPISRetido,"
                    VariavelTra = VariavelTra & "ValorCOFINSRetido,"
                    VariavelTra = VariavelTra & "ValorCSLLRetida,"
                    VariavelTra = VariavelTra & "ValorBaseIRRF,"
                    VariavelTra = VariavelTra & "ValorIRRFRetido,"
                    VariavelTra = VariavelTra & "NumeroMedicao,"
                    VariavelTra = VariavelTra & "NumeroContratoMedicao,"
                    VariavelTra = VariavelTra & "GrandezaMedicao,"
                    VariavelTra = VariavelTra & "PostoTarifarioMedicao,"
                    VariavelTra = VariavelTra & "UnidadeMedicao,"
                    VariavelTra = VariavelTra & "ValorAnteriorMedicao,"
                    VariavelTra = VariavelTra & "ValorAtualMedicao,"
                    VariavelTra = VariavelTra & "FatorMultiplicacaoMedicao,"
                    VariavelTra = VariavelTra & "ValorMedicao,"
                    VariavelTra = VariavelTra & "PerdaTransformacaoMedicao,"
                    VariavelTra = VariavelTra & "ValorMedioPosPerdaMedicao,"
                    VariavelTra = VariavelTra & "ValorMedioPosPerdaTecnicaMedicao,"
                    VariavelTra = VariavelTra & "MotivoNaoLeituraMedicao,"
                    VariavelTra = VariavelTra & "ValorBaseICMSSTRetido,"
                    VariavelTra = VariavelTra & "AliquotaICMSSTRetido,"
                    VariavelTra = VariavelTra & "ValorICMSSubstituto,"
                    VariavelTra = VariavelTra & "ValorICMSSTRetido,"
                    VariavelTra = VariavelTra & "ValorBaseFCPSTRetido,"
                    VariavelTra = VariavelTra & "AliquotaFCPSTRetido,"
                    VariavelTra = VariavelTra & "ValorFCPSTRetido,"
                    VariavelTra = VariavelTra & "AliquotaReducaoBaseEfetiva,"
                    VariavelTra = VariavelTra & "ValorBaseEfetiva,"
                    VariavelTra = VariavelTra & "AliquotaICMSEfetiva,"
                    VariavelTra = VariavelTra & "ValorICMSEfetivo"
                    VariavelTra = VariavelTra & ") VALUES ("
                    VariavelTra = VariavelTra & Funcoes.aspas(CaixaEntrada) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.ChaveAcessoNF3e) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(NF3e.Dados.Itens(i).Sequencial) & ","
                    ' Text fields pass through Funcoes.ParseCharXML with the Reprocessar flag and
                    ' then through Funcoes.aspas; numeric fields go to Funcoes.SQLDecimal. Fields
                    ' from groups absent in the XML carry the "" defaults of ItemNF3e.
                    VariavelTra = VariavelTra & Funcoes.aspas(Funcoes.ParseCharXML(NF3e.Dados.Itens(i).OrigemQuantidade, Reprocessar)) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(Funcoes.ParseCharXML(NF3e.Dados.Itens(i).CodigoProduto, Reprocessar)) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(Funcoes.ParseCharXML(NF3e.Dados.Itens(i).Descricao.ToString.Trim, Reprocessar)) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(Funcoes.ParseCharXML(NF3e.Dados.Itens(i).CodigoClassificacao.ToString.Trim, Reprocessar)) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(Funcoes.ParseCharXML(NF3e.Dados.Itens(i).CFOPItem.ToString.Trim, Reprocessar)) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(Funcoes.ParseCharXML(NF3e.Dados.Itens(i).UnidadeMedida.ToString.Trim, Reprocessar)) & ","
                    ' QtdeFaturada goes through ParseCharXML, while the other amounts only have
                    ' commas turned into dots before SQLDecimal.
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(Funcoes.ParseCharXML(NF3e.Dados.Itens(i).QtdeFaturada.ToString.Trim, Reprocessar)) & ","
                    ' Replacing the comma makes a value such as "10,50" reach SQLDecimal as
                    ' "10.50"; a value already using a dot passes unchanged.
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValUni.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValTot.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(Funcoes.ParseCharXML(NF3e.Dados.Itens(i).infAdProd.ToString.Trim, Reprocessar)) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(Funcoes.ParseCharXML(NF3e.Dados.Itens(i).Tributacao.ToString.Trim, Reprocessar)) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValorBaseICMS.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).AliquotaICMS.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValorICMS.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValorFCP.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).AliquotaFCP.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValorBaseICMSST.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).AliquotaICMSST.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValorICMSST.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValorFCPST.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).AliquotaFCPST.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValorICMSDesonerado.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(Funcoes.ParseCharXML(NF3e.Dados.Itens(i).cBenef.ToString.Trim, Reprocessar)) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(Funcoes.ParseCharXML(NF3e.Dados.Itens(i).TributacaoPIS.ToString.Trim, Reprocessar)) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValorBasePIS.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).AliquotaPIS.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValorPIS.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValorBasePISEfetivo.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).AliquotaPISEfetivo.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValorPISEfetivo.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(Funcoes.ParseCharXML(NF3e.Dados.Itens(i).TributacaoCOFINS.ToString.Trim, Reprocessar)) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValorBaseCOFINS.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).AliquotaCOFINS.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValorCOFINS.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValorBaseCOFINSEfetivo.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).AliquotaCOFINSEfetivo.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValorCOFINSEfetivo.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValorPISRetido.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValorCOFINSRetido.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValorCSLLRetida.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValorBaseIRRF.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValorIRRFRetido.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(Funcoes.ParseCharXML(NF3e.Dados.Itens(i).NumeroMedicao.ToString.Trim, Reprocessar)) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(Funcoes.ParseCharXML(NF3e.Dados.Itens(i).NumeroContratoMedicao.ToString.Trim, Reprocessar)) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(Funcoes.ParseCharXML(NF3e.Dados.Itens(i).GrandezaMedicao.ToString.Trim, Reprocessar)) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(Funcoes.ParseCharXML(NF3e.Dados.Itens(i).PostoTarifarioMedicao.ToString.Trim, Reprocessar)) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(Funcoes.ParseCharXML(NF3e.Dados.Itens(i).UnidadeMedicao.ToString.Trim, Reprocessar)) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValorAnteriorMedicao.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValorAtualMedicao.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).FatorMultiplicacaoMedicao.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValorMedicao.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).PerdaTransformacaoMedicao.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValorMedioPosPerdaMedicao.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValorMedioPosPerdaTecnicaMedicao.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.aspas(Funcoes.ParseCharXML(NF3e.Dados.Itens(i).MotivoNaoLeituraMedicao.ToString.Trim, Reprocessar)) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValorBaseICMSSTRetido.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).AliquotaICMSSTRetido.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValorICMSSubstituto.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValorICMSSTRetido.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValorBaseFCPSTRetido.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).AliquotaFCPSTRetido.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValorFCPSTRetido.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).AliquotaReducaoBaseEfetiva.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValorBaseEfetiva.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).AliquotaICMSEfetiva.ToString.Replace(",", ".")) & ","
                    VariavelTra = VariavelTra & Funcoes.SQLDecimal(NF3e.Dados.Itens(i).ValorICMSEfetivo.ToString.Replace(",", "."))
                    VariavelTra = VariavelTra & ")"

                    cmd.CommandText = VariavelTra
                    cmd.ExecuteNonQuery()
                Next
                'FIM - Vai gravar a tabela TORROREXNe3eItem com seus itens
                '-----------------------------------------------------------------------

                'INICIO - Insere cadastro de emitente e destinatario, se ainda não existir
                If NF3e.Dados.AmbienteSubmetido.Trim = "1" Then 'Só cadastra produção
                    ' The participant procedure runs on cn inside tra, so its effect is rolled
                    ' back with the header when a later step fails. A document without tpAmb has
                    ' AmbienteSubmetido "" and skips this call.
                    VariavelTra = "EXEC PrTORROREXCadastroParticipanteNF3e "
                    VariavelTra += " @Centralizador = " & Funcoes.aspas(Centralizador) & ","
                    VariavelTra += " @CaixaEntrada = " & Funcoes.aspas(CaixaEntrada) & ","
                    VariavelTra += " @ChaveAcessoNF3e = " & Funcoes.aspas(NF3e.Dados.ChaveAcessoNF3e)
                    cmd.CommandText = VariavelTra
                    cmd.ExecuteNonQuery()
                End If
                'FIM - Insere cadastro de emitente e destinatario, se ainda não existir

                Dim AberturaTicket As Boolean = False
                Dim AberturaTicketSTATUS As String = ""
                ' With SomenteBaseSemXML True, this and the commit messages are suppressed. The
                ' ticket messages and the error log in the catch depend only on a log path being
                ' set.
                If ArquivoLogOperacao.Trim.Length <> 0 And SomenteBaseSemXML = False Then
                    ' Records the inputs that decide ticket opening: inbox, TSPED, environment,
                    ' key and the I/A mode.
                    Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Parametros para Abertura do Ticket - CaixaEntrada: " & CaixaEntrada & " / TSPED: " & TSPED & " / Ambiente: " & NF3e.Dados.AmbienteSubmetido.Trim & " - Chave: " & NF3e.Dados.ChaveAcessoNF3e & " - ACAO: " & x, ArquivoLogOperacao)
                End If
                ' A ticket is opened only when the header was just inserted, TSPED is "S" and the
                ' environment is "1"; the update branch never reaches this block.
                If x = "I" And TSPED = "S" And NF3e.Dados.AmbienteSubmetido.Trim = "1" Then
                    If ArquivoLogOperacao.Trim.Length <> 0 Then Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Entrou para Abrir Ticket.", ArquivoLogOperacao)
                    Dim IND_OPER As String = ""
                    ' IND_OPER is "0" when the inbox is not the emitter and "1" when it is,
                    ' matching the TipoEntrada/TipoSaida choice in the insert.
                    If CaixaEntrada <> NF3e.Dados.CNPJCPFEmitente Then
                        IND_OPER = "0"
                    Else
                        IND_OPER = "1"
                    End If
                    ' Reads the inbox's ticket queue mode, turning NULL into P. The inbox needs a
                    ' row in TORROREXCaixaEntrada: without one, ExecuteScalar returns Nothing,
                    ' ToString throws, and the pass ends in the catch.
                    VariavelTra = "SELECT  TicketTSPEDAberturaTicket = isnull(TicketTSPEDAberturaTicket,'P')"
                    VariavelTra += " FROM	TORROREXCaixaEntrada WITH (NOLOCK)"
                    VariavelTra += " WHERE	Centralizador	= " & Funcoes.aspas(Centralizador)
                    VariavelTra += " AND    Identificacao	= " & Funcoes.aspas(CaixaEntrada)
                    cmd2.CommandText = VariavelTra
                    AberturaTicketSTATUS = cmd2.ExecuteScalar.ToString.Trim()
                    If ArquivoLogOperacao.Trim.Length <> 0 Then Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Status da Fila de TicketTSPEDAberturaTicket: " & AberturaTicketSTATUS, ArquivoLogOperacao)

                    'Abertura de Ticket Para Controle do TurboSped
                    VariavelTra = "EXEC PrTORROREXTurboSpedTicket "
                    VariavelTra += " @Funcao = " & Funcoes.aspas("A") & ","
                    VariavelTra += " @IND_OPER = " & Funcoes.aspas(IND_OPER) & ","
                    VariavelTra += " @TipoArquivo = " & Funcoes.aspas("NF3") & ","
                    VariavelTra += " @COD_MOD = " & Funcoes.aspas("66") & ","
                    VariavelTra += " @Centralizador = " & Funcoes.aspas(Centralizador) & ","
                    VariavelTra += " @CaixaEntrada = " & Funcoes.aspas(CaixaEntrada) & ","
                    ' DataMovimento keeps only the date part: CDate parses DataHoraEmissao and
                    ' Format applies yyyy/MM/dd. An empty DataHoraEmissao makes CDate throw before
                    ' the procedure runs.
                    VariavelTra += " @DataMovimento = " & Funcoes.aspas(Format(CDate(NF3e.Dados.DataHoraEmissao), "yyyy/MM/dd")) & ","
                    VariavelTra += " @NroFabricacao = NULL,"
                    VariavelTra += " @SeqRecepcao = NULL,"
                    VariavelTra += " @CNPJCPFEmitente = " & Funcoes.aspas(NF3e.Dados.CNPJCPFEmitente) & ","
                    VariavelTra += " @Serie = " & Funcoes.aspas(NF3e.Dados.Serie.Trim) & ","
                    VariavelTra += " @Numero = " & Funcoes.aspas(NF3e.Dados.NumeroNF3e) & ","
                    VariavelTra += " @ChaveAcessoDOC = " & Funcoes.aspas(NF3e.Dados.ChaveAcessoNF3e)
                    ' A procedure error is logged with its own message and rethrown as a new
                    ' Exception with that same message. The outer catch then logs it again with
                    ' the SQL text and applies the retry rule to the same wording.
                    Try
                        cmd2.CommandText = VariavelTra
                        cmd2.ExecuteNonQuery()
                        AberturaTicket = True
                        If ArquivoLogOperacao.Trim.Length <> 0 Then Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Abertura do Ticket Efetuada com Sucesso.", ArquivoLogOperacao)
                    Catch ex As Exception
                        Dim Mensagem As String = ex.Message
                        If ArquivoLogOperacao.Trim.Length <> 0 Then Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Erro na Abertura do Ticket - " & Mensagem, ArquivoLogOperacao)
                        Throw New Exception(Mensagem)
                    End Try
                End If
                ' Verification follows only an opening made in this pass, and only when the queue
                ' mode is A. The lookup runs on cmd2 inside tra2, so it sees the row the procedure
                ' just wrote before the commit. Val of "" is 0, so a missing ticket throws.
                If AberturaTicket = True And AberturaTicketSTATUS = "A" Then
                    Dim TicketTSPED As String = ""
                    VariavelTra = "SELECT Ticket FROM TORROREXTurboSpedTicket with (nolock)"
                    VariavelTra = VariavelTra & " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
                    VariavelTra = VariavelTra & " AND ChaveAcessoDOC = " & Funcoes.aspas(NF3e.Dados.ChaveAcessoNF3e)
                    cmd2.CommandText = VariavelTra
                    Reader = cmd2.ExecuteReader
                    If Reader.Read() Then TicketTSPED = Reader("Ticket").ToString.Trim()
                    Reader.Close()
                    If Val(TicketTSPED) <> 0 Then
                        If ArquivoLogOperacao.Trim.Length <> 0 Then Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Ticket Aberto com o Nro: " & TicketTSPED, ArquivoLogOperacao)
                    Else
                        Throw New Exception("Ticket Não Econtrado na Verificação após a Abertura do mesmo")
                    End If
                End If

                'INÍCIO - Declarações que irão guardar dados na tabela NF3e
                If SomenteBaseSemXML = False Then
                    ' With SomenteBaseSemXML True, the XML is not archived and only the database
                    ' rows are written.
                    If ArquivoLogOperacao.Trim.Length <> 0 Then Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "XML do NF3e Sera Armazenado na base ARCNFE.", ArquivoLogOperacao)
                    ' The archive procedure receives the ConteudoXML argument, not
                    ' NF3e.Dados.ConteudoXML, as one quoted literal, together with the emission
                    ' date formatted as a date only.
                    VariavelTra = "EXEC PrRFDNF3E "
                    VariavelTra += " @CaixaEntrada	  = " & Funcoes.aspas(CaixaEntrada) & ","
                    VariavelTra += " @ChaveAcessoNFE  = " & Funcoes.aspas(NF3e.Dados.ChaveAcessoNF3e) & ","
                    VariavelTra += " @DataEmissao	  = " & Funcoes.SQLDate(NF3e.Dados.DataHoraEmissao, "S", "date") & ","
                    VariavelTra += " @ConteudoXML	  = " & Funcoes.aspas(ConteudoXML)
                    cmd3.CommandText = VariavelTra
                    cmd3.ExecuteNonQuery()

                    'Verifica se o XML foi aceito e Armazenado no Repositorio ARCXML
                    VariavelTra = "SELECT ChaveAcessoNFE, CaixaEntrada FROM NF3E with (nolock)"
                    ' Confirms the procedure left a row for this inbox and key; the read runs
                    ' inside tra3 before the commit. The reader is closed before throwing so the
                    ' rollback in the catch can run on cn3.
                    VariavelTra += " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
                    VariavelTra += " AND ChaveAcessoNFE = " & Funcoes.aspas(NF3e.Dados.ChaveAcessoNF3e)
                    cmd3.CommandText = VariavelTra
                    Reader = cmd3.ExecuteReader

                    If Reader.Read = False Then
                        Reader.Close()
                        Throw New Exception("Erro ao Certificar XML na Base ARCNFE")
                    End If
                    Reader.Close()

                    If ArquivoLogOperacao.Trim.Length <> 0 Then Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "XML do NF3e Guardado e Certificado com Sucesso!", ArquivoLogOperacao)
                End If

                ' Commits run in the order cn, cn2, cn3. A completed OleDbTransaction reports
                ' Connection as Nothing, so if a later commit fails, the catch guards skip
                ' transactions already committed. A retry pass then finds the committed header row
                ' and takes the update branch.
                tra.Commit()
                If ArquivoLogOperacao.Trim.Length <> 0 And SomenteBaseSemXML = False Then Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Commit na conexao DB (Centralizador) com Sucesso!", ArquivoLogOperacao)

                tra2.Commit()
                If ArquivoLogOperacao.Trim.Length <> 0 And SomenteBaseSemXML = False Then Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Commit na conexao conexao DB2 (Abertura de Ticket) com Sucesso!", ArquivoLogOperacao)

                tra3.Commit()
                If ArquivoLogOperacao.Trim.Length <> 0 And SomenteBaseSemXML = False Then Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Commit na conexao DBX (Guarda do XML) com Sucesso!", ArquivoLogOperacao)

                If ArquivoLogOperacao.Trim.Length <> 0 And SomenteBaseSemXML = False Then Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Commit Total da Transacao do NF3e Efetuado com Sucesso!", ArquivoLogOperacao)

                ' Connections close only after all three commits. The Exit Sub below is the only
                ' way out of the loop without an exception.
                If cn.State = ConnectionState.Open Then cn.Close()
                If cn2.State = ConnectionState.Open Then cn2.Close()
                If cn3.State = ConnectionState.Open Then cn3.Close()

                cmd = Nothing
                cmd2 = Nothing
                cmd3 = Nothing

                If ArquivoLogOperacao.Trim.Length <> 0 And SomenteBaseSemXML = False Then Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Transmissão NF3e Concluída", ArquivoLogOperacao)

                ' ProblemaCelera ends False after any successful pass, including one that
                ' succeeded on the retry.
                ProblemaCelera = False
                Exit Sub
            Catch ex As Exception
                'Transacao(rollback)
                Dim Mensagem As String = ex.Message

                'montar a variavel que ira guardar verdaeiramente a Mensagem Completa de Erro com SQL e dados a serem Inseridos
                Dim MensagemLog As String = "Mensagem do Processamento: " & Mensagem & " -> SQL: " & VariavelTra

                'Coloca a Mensagem de Erro (LOG) com o SQL completo
                If ArquivoLogOperacao.Trim.Length <> 0 Then Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, MensagemLog, ArquivoLogOperacao)

                ' tra is Nothing when the first pass failed before BeginTransaction, and a
                ' completed transaction has Connection Nothing. Together, the checks roll back
                ' only transactions still pending on an open connection.
                If cn.State = ConnectionState.Open AndAlso tra IsNot Nothing AndAlso tra.Connection IsNot Nothing Then tra.Rollback()
                If cn2.State = ConnectionState.Open AndAlso tra2 IsNot Nothing AndAlso tra2.Connection IsNot Nothing Then tra2.Rollback()
                If cn3.State = ConnectionState.Open AndAlso tra3 IsNot Nothing AndAlso tra3.Connection IsNot Nothing Then tra3.Rollback()
                If cn.State = ConnectionState.Open Then cn.Close()
                If cn2.State = ConnectionState.Open Then cn2.Close()
                If cn3.State = ConnectionState.Open Then cn3.Close()

                ' Transient failures are recognised by text. The upper-cased message is searched
                ' for EXCEDIDO, TEMPO, TIMEOUT, DEADLOCK and BROKEN, while DBNETLIB and SQLOLEDB
                ' are searched in the original case. A message containing "deadlocked" matches
                ' DEADLOCK after ToUpper. A match sets ProblemaCelera True, and the caller sees
                ' True even when the second attempt also fails.
                If (InStr(Mensagem.ToUpper, "EXCEDIDO") <> 0) Or (InStr(Mensagem.ToUpper, "TEMPO") <> 0) Or (InStr(Mensagem.ToUpper, "TIMEOUT") <> 0) Or (InStr(Mensagem.ToUpper, "DEADLOCK") <> 0) Or (InStr(Mensagem.ToUpper, "BROKEN") <> 0) Or (InStr(Mensagem, "DBNETLIB") <> 0) Or (InStr(Mensagem, "SQLOLEDB") <> 0) Then
                    'Se for algum erro de concorrencia, se a primeira e unica tentativa, tenta uma segunda e ultima vez
                    ProblemaCelera = True
                    ' Tentativa is flipped before looping back, so on the second pass any
                    ' transient failure takes the Else branch and throws the logged message with
                    ' its SQL text.
                    If Tentativa = True Then
                        Tentativa = False   'Coloca a Variavel de Controle de Tentativas na Segunda e Ultima Tentativa
                        If ArquivoLogOperacao.Trim.Length <> 0 Then Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Mensagem do Processamento: Tentar Inserir no Banco de Dados Mais uma Vez.", ArquivoLogOperacao)
                    Else
                        Throw New Exception(MensagemLog)    'joga o alerta de mensagem na Segunda e Ultima Tentativa
                    End If
                Else
                    ' Any other failure is thrown at once with ProblemaCelera False, whichever
                    ' pass it occurs on.
                    ProblemaCelera = False
                    Throw New Exception(MensagemLog)    'joga o alerta de mensagem
                End If
            End Try
        End While

    End Sub


    ''' <summary>
    ''' Flat container for one parsed NF3e header and its items. Every field is a String defaulting
    ''' to "", so a tag absent from the XML is carried as an empty string. Numbers and dates are
    ''' kept as XML text, except the two timestamps LeituraXML reformats.
    ''' </summary>
    Public Class DadosNF3e
        ''' <summary>
        ''' Raw XML text that LeituraXML parsed, which is the file contents when a path was given.
        ''' </summary>
        Public ConteudoXML As String = ""
        ''' <summary>
        ''' Id attribute of infNF3e with the NF3e text removed; together with CaixaEntrada, it keys
        ''' the RFDNF3e and RFDNF3eItem rows.
        ''' </summary>
        Public ChaveAcessoNF3e As String = ""
        Public Serie As String = ""
        Public NumeroNF3e As String = ""
        ''' <summary>
        ''' Set by LeituraXML in the YYYY/MM/DD hh:mm:ss form; SQLDate reads it for the header and
        ''' the archive, and CDate for the ticket date.
        ''' </summary>
        Public DataHoraEmissao As String = ""
        Public FinalidadeNF3e As String = ""
        ''' <summary>
        ''' Raw tpAmb text; EnviaSQLNF3eXML compares the trimmed value with "1".
        ''' </summary>
        Public AmbienteSubmetido As String = ""
        Public ModeloDocumento As String = ""
        ''' <summary>
        ''' Same form as DataHoraEmissao, or "" when dhCont is absent.
        ''' </summary>
        Public DataHoraContingencia As String = ""
        Public JustificativaContingencia As String = ""
        ''' <summary>
        ''' CNPJ if present, else CPF; compared with CaixaEntrada to set the document direction and
        ''' IND_OPER.
        ''' </summary>
        Public CNPJCPFEmitente As String = ""
        Public RazaoSocialEmitente As String = ""
        Public IEEmitente As String = ""
        Public EnderecoEmitente As String = ""
        Public NroEmitente As String = ""
        Public ComplementoEmitente As String = ""
        Public BairroEmitente As String = ""
        Public CodigoCidadeEmitente As String = ""
        Public CidadeEmitente As String = ""
        Public CEPEmitente As String = ""
        Public UFEmitente As String = ""
        Public CNPJCPFDestinatario As String = ""
        Public RazaoSocialDestinatario As String = ""
        Public idOutrosDestinatario As String = ""
        Public indIEDestDestinatario As String = ""
        Public IEDestinatario As String = ""
        Public IMDestinatario As String = ""
        Public NBDestinatario As String = ""
        Public NomeAdicionalDestinatario As String = ""
        Public EnderecoDestinatario As String = ""
        Public NroDestinatario As String = ""
        Public ComplementoDestinatario As String = ""
        Public BairroDestinatario As String = ""
        Public CodigoCidadeDestinatario As String = ""
        Public CidadeDestinatario As String = ""
        Public CEPDestinatario As String = ""
        Public UFDestinatario As String = ""
        Public IdentificacaoAcesso As String = ""
        Public IdentificacaoCodigoCliente As String = ""
        Public TipoAcessante As String = ""
        Public NomeUC As String = ""
        Public ClasseConsumo As String = ""
        Public SubClasseConsumo As String = ""
        Public TipoFaseLigacao As String = ""
        Public GrupoTensao As String = ""
        Public ModalidadeTarifa As String = ""
        Public ChaveAcessoNF3eReferenciada As String = ""
        Public CNPJEmitenteNF6Referenciada As String = ""
        Public SerieNF6Referenciada As String = ""
        Public NumeroNF6Referenciada As String = ""
        Public CompetenciaEmissaoNF6Referenciada As String = ""
        Public CompetenciaApuracaoNF6Referenciada As String = ""
        Public Hash115NF6Referenciada As String = ""
        Public MotivoSubstituicaoNF6Referenciada As String = ""
        Public CompetenciaFatura As String = ""
        Public DataVencimentoFatura As String = ""
        Public DataApresentacaoFatura As String = ""
        Public DataProximaLeituraFatura As String = ""
        Public NumeroFatura As String = ""
        Public EnderecoFatura As String = ""
        Public NroEnderecoFatura As String = ""
        Public ComplementoFatura As String = ""
        Public BairroFatura As String = ""
        Public CodigoCidadeFatura As String = ""
        Public CidadeFatura As String = ""
        Public CEPFatura As String = ""
        Public UFFatura As String = ""
        ''' <summary>
        ''' Whole text content of infAdic, with the texts of its children joined with no separator.
        ''' </summary>
        Public ObsFisco As String = ""
        Public ObsContribuinte1 As String = ""
        Public ObsContribuinte2 As String = ""
        Public ObsContribuinte3 As String = ""
        Public ObsContribuinte4 As String = ""
        Public ObsContribuinte5 As String = ""
        ''' <summary>
        ''' CNPJ/CPF values from all autXML elements joined with "|", or "" when there are none.
        ''' </summary>
        Public autXML As String = ""
        Public TotalBaseICMS As String = ""
        Public TotalICMSDesonerado As String = ""
        Public TotalFCP As String = ""
        Public TotalBaseICMSST As String = ""
        Public TotalICMSST As String = ""
        Public TotalFCPST As String = ""
        Public TotalCOFINSEfetivo As String = ""
        Public TotalPISEfetivo As String = ""
        Public TotalPISRetido As String = ""
        Public TotalCOFINSRetido As String = ""
        Public TotalCSLLRetida As String = ""
        Public TotalIRRFRetido As String = ""
        Public ValorTotal As String = ""
        Public TotalICMS As String = ""
        Public TotalProduto As String = ""
        Public TotalPIS As String = ""
        Public TotalCOFINS As String = ""
        ''' <summary>
        ''' Starts as an empty list; LeituraXML appends items in det order and never clears it.
        ''' </summary>
        Public Itens As New List(Of ItemNF3e)
    End Class
    ''' <summary>
    ''' One det entry. Every field defaults to "", so groups absent from the item, such as a tax
    ''' group or the measurement, leave their fields empty when the row is inserted.
    ''' </summary>
    Public Class ItemNF3e
        ''' <summary>
        ''' The nItem attribute of det, written as Sequencial in RFDNF3eItem.
        ''' </summary>
        Public Sequencial As String = ""
        Public OrigemQuantidade As String = ""
        Public CodigoProduto As String = ""
        Public Descricao As String = ""
        Public CodigoClassificacao As String = ""
        Public CFOPItem As String = ""
        Public UnidadeMedida As String = ""
        Public QtdeFaturada As String = ""
        ''' <summary>
        ''' Taken from vItem; ValTot comes from vProd.
        ''' </summary>
        Public ValUni As String = ""
        Public ValTot As String = ""
        Public infAdProd As String = ""
        ''' <summary>
        ''' CST of the ICMS group read for the item; if several groups were present, the last in
        ''' LeituraXML's order wins.
        ''' </summary>
        Public Tributacao As String = ""
        Public ValorBaseICMS As String = ""
        Public AliquotaICMS As String = ""
        Public ValorICMS As String = ""
        Public AliquotaFCP As String = ""
        Public ValorFCP As String = ""
        Public ValorBaseICMSST As String = ""
        Public AliquotaICMSST As String = ""
        Public ValorICMSST As String = ""
        Public AliquotaFCPST As String = ""
        Public ValorFCPST As String = ""
        Public ValorICMSDesonerado As String = ""
        Public cBenef As String = ""
        ''' <summary>
        ''' These retained and effective fields are filled only from an ICMS60 group.
        ''' </summary>
        Public ValorBaseICMSSTRetido As String = ""
        Public AliquotaICMSSTRetido As String = ""
        Public ValorICMSSubstituto As String = ""
        Public ValorICMSSTRetido As String = ""
        Public ValorBaseFCPSTRetido As String = ""
        Public AliquotaFCPSTRetido As String = ""
        Public ValorFCPSTRetido As String = ""
        Public AliquotaReducaoBaseEfetiva As String = ""
        Public ValorBaseEfetiva As String = ""
        Public AliquotaICMSEfetiva As String = ""
        Public ValorICMSEfetivo As String = ""
        Public TributacaoPIS As String = ""
        Public ValorBasePIS As String = ""
        Public AliquotaPIS As String = ""
        Public ValorPIS As String = ""
        Public ValorBasePISEfetivo As String = ""
        Public AliquotaPISEfetivo As String = ""
        Public ValorPISEfetivo As String = ""
        Public TributacaoCOFINS As String = ""
        Public ValorBaseCOFINS As String = ""
        Public AliquotaCOFINS As String = ""
        Public ValorCOFINS As String = ""
        Public ValorBaseCOFINSEfetivo As String = ""
        Public AliquotaCOFINSEfetivo As String = ""
        Public ValorCOFINSEfetivo As String = ""
        Public ValorPISRetido As String = ""
        Public ValorCOFINSRetido As String = ""
        Public ValorCSLLRetida As String = ""
        Public ValorBaseIRRF As String = ""
        Public ValorIRRFRetido As String = ""
        ''' <summary>
        ''' Measurement fields are filled only when the item has gMedicao, with values from its
        ''' first gMedida.
        ''' </summary>
        Public NumeroMedicao As String = ""
        Public NumeroContratoMedicao As String = ""
        Public GrandezaMedicao As String = ""
        Public PostoTarifarioMedicao As String = ""
        Public UnidadeMedicao As String = ""
        Public ValorAnteriorMedicao As String = ""
        Public ValorAtualMedicao As String = ""
        Public FatorMultiplicacaoMedicao As String = ""
        Public ValorMedicao As String = ""
        Public PerdaTransformacaoMedicao As String = ""
        Public ValorMedioPosPerdaMedicao As String = ""
        Public ValorMedioPosPerdaTecnicaMedicao As String = ""
        Public MotivoNaoLeituraMedicao As String = ""
    End Class
End Class

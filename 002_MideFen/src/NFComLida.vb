Imports System.Xml
Imports System.Net
Imports System.IO

Public Class NFComLida

#Region "Campos Privados"
    ''' <summary>
    ''' Helper whose quoting, date, decimal, text-parsing and logging methods build every SQL string
    ''' and log line in this class; changing its output changes every statement the class sends.
    ''' </summary>
    Private Funcoes As New TORROREXMonitorFuncoes

    ' Objeto XMLDocument do XML a ser analizado
    Private DocumentoXML As New XmlDocument

    ' Lista com os elementos NFe
    Private ide As XmlNodeList
    ''' <summary>
    ''' Each list here is filled in LeituraXML by GetElementsByTagName over the whole document, so a
    ''' tag is found at any depth. Only item 0 is used, except for det and autXML, which are walked
    ''' in full.
    ''' </summary>
    Private emit As XmlNodeList
    Private enderEmit As XmlNodeList
    Private dest As XmlNodeList
    Private enderDest As XmlNodeList
    Private assinante As XmlNodeList
    Private gsub As XmlNodeList
    Private det As XmlNodeList
    Private total As XmlNodeList
    Private gFat As XmlNodeList
    Private enderCorresp As XmlNodeList
    Private autXML As XmlNodeList
    Private infAdic As XmlNodeList
    Private protNFCom As XmlNodeList

#End Region

    ''' <summary>
    ''' Public result of LeituraXML and the input read by EnviaSQLNFComXML. It is created once with
    ''' the instance and never reset. A second LeituraXML call on the same object keeps earlier
    ''' values for tags the new XML lacks and appends more rows to Itens, so each XML needs a fresh
    ''' NFComLida.
    ''' </summary>
    Public DadosNFComLida As New DadosNFCom

    '*****************************************************************
    Public Sub LeituraXML(ByVal CaminhoArquivoXml As String, ByVal ConteudoArquivoXml As String)
        ' The XML comes from CaminhoArquivoXml when it is non-blank, otherwise from
        ' ConteudoArquivoXml. Any failure inside, including a missing required element, ends up as
        ' one Exception whose message starts with 'Erro ao interpretar XML NFCom: ', so callers
        ' only need to handle that single type.
        Try
            ' Clearing the resolver stops LoadXml from fetching external DTDs or entities that the
            ' document references. It has to be set before either LoadXml call below to take
            ' effect.
            DocumentoXML.XmlResolver = Nothing
            Try
                ' A path made only of spaces counts as empty, so the content argument is parsed
                ' instead. A Nothing path throws on Trim inside this Try and is reported as the
                ' invalid-format message.
                If CaminhoArquivoXml.Trim.Length <> 0 Then
                    ' Overwriting the ByVal content parameter makes the file text the value stored
                    ' in ConteudoXML below, so both input routes store exactly the XML that was
                    ' parsed.
                    ConteudoArquivoXml = System.IO.File.ReadAllText(CaminhoArquivoXml)
                    DocumentoXML.LoadXml(ConteudoArquivoXml)
                Else
                    DocumentoXML.LoadXml(ConteudoArquivoXml)
                End If
            Catch errXML As Exception
                ' Any parser or file error message is replaced by this fixed text. The outer Catch
                ' then prefixes it, giving 'Erro ao interpretar XML NFCom: Problemas no
                ' Arquivo...'.
                Dim msg As String = "Problemas no Arquivo. Não tem um Formato XML Válido para ser Lido!"
                Throw New Exception(msg)
            End Try

            ' Guardar Conteúdo do XML na classe de leitura
            DadosNFComLida.ConteudoXML = ConteudoArquivoXml

            ' Lookups match the tag name as written in the document, with no check on position.
            ' For example, the first 'total' or 'det' found anywhere in the tree is the one used.
            ide = DocumentoXML.GetElementsByTagName("ide")
            emit = DocumentoXML.GetElementsByTagName("emit")
            enderEmit = DocumentoXML.GetElementsByTagName("enderEmit")
            enderDest = DocumentoXML.GetElementsByTagName("enderDest")
            dest = DocumentoXML.GetElementsByTagName("dest")
            assinante = DocumentoXML.GetElementsByTagName("assinante")
            gsub = DocumentoXML.GetElementsByTagName("gSub")
            gFat = DocumentoXML.GetElementsByTagName("gFat")
            det = DocumentoXML.GetElementsByTagName("det")
            total = DocumentoXML.GetElementsByTagName("total")
            enderCorresp = DocumentoXML.GetElementsByTagName("enderCorresp")
            autXML = DocumentoXML.GetElementsByTagName("autXML")
            infAdic = DocumentoXML.GetElementsByTagName("infAdic")

            ' ide, emit, enderEmit and total are indexed at 0 with no presence check. When a tag
            ' is missing, the list returns Nothing, the child lookup throws, and the whole read
            ' fails. Only their child elements are optional.
            If Not ide(0)("tpAmb") Is Nothing Then : DadosNFComLida.AmbienteSubmetido = ide(0)("tpAmb").InnerText : End If
            ' The Id attribute has the 'NFCom' prefix removed, so 'NFCom' followed by the key
            ' digits leaves just the digits. This value is the key for every table written later.
            ' When infNFCom is absent the key stays empty.
            If Not DocumentoXML.GetElementsByTagName("infNFCom")(0) Is Nothing Then : DadosNFComLida.ChaveAcessoNFCom = DocumentoXML.GetElementsByTagName("infNFCom")(0).Attributes("Id").InnerText.Replace("NFCom", "") : End If
            ' Data de Emissão
            If Not ide(0)("dhEmi") Is Nothing Then
                Dim DataEmissao As String = ""
                Dim HoraEmissao As String = ""
                ' The stamp is split at 'T' and the offset is cut at the first '-'. A value shaped
                ' like yyyy-MM-ddTHH:mm:ss-03:00 gives 'yyyy/MM/dd' and 'HH:mm:ss'. A value
                ' without a 'T' makes index 1 throw and aborts the read.
                DataEmissao = ide(0)("dhEmi").InnerText.Trim.Split("T"c)(0).Replace("-", "/")
                HoraEmissao = ide(0)("dhEmi").InnerText.Trim.Split("T"c)(1).Split("-"c)(0)
                ' The stored text looks like 'yyyy/MM/dd HH:mm:ss'. EnviaSQLNFComXML passes it to
                ' SQLDate and, for tickets, to CDate, so its shape matters to both.
                DadosNFComLida.DataHoraEmissao = DataEmissao & " " & HoraEmissao
            End If
            ' Modelo do Documento - 62
            If Not ide(0)("mod") Is Nothing Then : DadosNFComLida.ModeloDocumento = ide(0)("mod").InnerText : End If
            ' Série
            If Not ide(0)("serie") Is Nothing Then : DadosNFComLida.Serie = ide(0)("serie").InnerText : End If
            ' Numero NFCom
            If Not ide(0)("nNF") Is Nothing Then : DadosNFComLida.NumeroNFCom = ide(0)("nNF").InnerText : End If
            ' Finalidade NFCom
            If Not ide(0)("finNFCom") Is Nothing Then : DadosNFComLida.FinalidadeNFCom = ide(0)("finNFCom").InnerText : End If
            ' Tipo de Faturamento da NFCom
            If Not ide(0)("tpFat") Is Nothing Then : DadosNFComLida.TipoFaturamentoNFCom = ide(0)("tpFat").InnerText : End If
            ' Indicador de Serviço Pré-Pago
            If Not ide(0)("indPrePago") Is Nothing Then : DadosNFComLida.IndicadorServicoPrePago = ide(0)("indPrePago").InnerText : End If
            ' Data Hora Contingencia
            If Not ide(0)("dhCont") Is Nothing Then
                Dim DataContingencia As String = ""
                Dim HoraContingencia As String = ""
                ' Same split as the emission stamp: the contingency moment is stored as
                ' 'yyyy/MM/dd HH:mm:ss' text, and a value with no 'T' aborts the read.
                DataContingencia = ide(0)("dhCont").InnerText.Trim.Split("T"c)(0).Replace("-", "/")
                HoraContingencia = ide(0)("dhCont").InnerText.Trim.Split("T"c)(1).Split("-"c)(0)
                DadosNFComLida.DataHoraContingencia = DataContingencia & " " & HoraContingencia
            End If
            ' xJust is read from ide whether or not dhCont was present.
            If Not ide(0)("xJust") Is Nothing Then : DadosNFComLida.JustificativaContingencia = ide(0)("xJust").InnerText : End If
            ' CNPJ e Razão Social do Emitente
            If Not emit(0)("CNPJ") Is Nothing Then : DadosNFComLida.CNPJCPFEmitente = emit(0)("CNPJ").InnerText : ElseIf Not emit(0)("CPF") Is Nothing Then : DadosNFComLida.CNPJCPFEmitente = emit(0)("CPF").InnerText : End If
            ' The line above prefers CNPJ over CPF. xNome, IE and CRT have no guard, so an emitter
            ' block missing any of them aborts the whole read.
            DadosNFComLida.RazaoSocialEmitente = emit(0)("xNome").InnerText
            DadosNFComLida.IEEmitente = emit(0)("IE").InnerText
            DadosNFComLida.CRTEmitente = emit(0)("CRT").InnerText
            ' Endereço do Emitente
            If Not enderEmit(0)("xLgr") Is Nothing Then : DadosNFComLida.EnderecoEmitente = enderEmit(0)("xLgr").InnerText : End If
            ' Each address part is optional. A missing one keeps the empty default, which the SQL
            ' builders later pass to Funcoes.aspas like any other value.
            If Not enderEmit(0)("nro") Is Nothing Then : DadosNFComLida.NroEmitente = enderEmit(0)("nro").InnerText : End If
            If Not enderEmit(0)("xCpl") Is Nothing Then : DadosNFComLida.ComplementoEmitente = enderEmit(0)("xCpl").InnerText : End If
            If Not enderEmit(0)("xBairro") Is Nothing Then : DadosNFComLida.BairroEmitente = enderEmit(0)("xBairro").InnerText : End If
            If Not enderEmit(0)("cMun") Is Nothing Then : DadosNFComLida.CodigoCidadeEmitente = enderEmit(0)("cMun").InnerText : End If
            If Not enderEmit(0)("xMun") Is Nothing Then : DadosNFComLida.CidadeEmitente = enderEmit(0)("xMun").InnerText : End If
            If Not enderEmit(0)("CEP") Is Nothing Then : DadosNFComLida.CEPEmitente = enderEmit(0)("CEP").InnerText : End If
            If Not enderEmit(0)("UF") Is Nothing Then : DadosNFComLida.UFEmitente = enderEmit(0)("UF").InnerText : End If

            ' Dados do Destinatário
            If Not dest(0) Is Nothing Then
                ' The recipient block is optional as a whole; when dest is absent every recipient
                ' field stays empty. As with the emitter, CNPJ takes priority over CPF.
                If Not dest(0)("CNPJ") Is Nothing Then : DadosNFComLida.CNPJCPFDestinatario = dest(0)("CNPJ").InnerText : ElseIf Not dest(0)("CPF") Is Nothing Then : DadosNFComLida.CNPJCPFDestinatario = dest(0)("CPF").InnerText : End If
                If Not dest(0)("xNome") Is Nothing Then : DadosNFComLida.RazaoSocialDestinatario = dest(0)("xNome").InnerText : End If
                If Not dest(0)("idOutros") Is Nothing Then : DadosNFComLida.idOutrosDestinatario = dest(0)("idOutros").InnerText : End If
                If Not dest(0)("indIEDest") Is Nothing Then : DadosNFComLida.indIEDestDestinatario = dest(0)("indIEDest").InnerText : End If
                If Not dest(0)("IE") Is Nothing Then : DadosNFComLida.IEDestinatario = dest(0)("IE").InnerText : End If
                If Not dest(0)("IM") Is Nothing Then : DadosNFComLida.IMDestinatario = dest(0)("IM").InnerText : End If
            End If
            ' Endereço do Destinatário
            If Not enderDest(0) Is Nothing Then
                ' enderDest is looked up document-wide, apart from dest, so it is read even when
                ' dest is missing.
                If Not enderDest(0)("xLgr") Is Nothing Then : DadosNFComLida.EnderecoDestinatario = enderDest(0)("xLgr").InnerText : End If
                If Not enderDest(0)("nro") Is Nothing Then : DadosNFComLida.NroDestinatario = enderDest(0)("nro").InnerText : End If
                If Not enderDest(0)("xCpl") Is Nothing Then : DadosNFComLida.ComplementoDestinatario = enderDest(0)("xCpl").InnerText : End If
                If Not enderDest(0)("xBairro") Is Nothing Then : DadosNFComLida.BairroDestinatario = enderDest(0)("xBairro").InnerText : End If
                If Not enderDest(0)("cMun") Is Nothing Then : DadosNFComLida.CodigoCidadeDestinatario = enderDest(0)("cMun").InnerText : End If
                If Not enderDest(0)("xMun") Is Nothing Then : DadosNFComLida.CidadeDestinatario = enderDest(0)("xMun").InnerText : End If
                If Not enderDest(0)("CEP") Is Nothing Then : DadosNFComLida.CEPDestinatario = enderDest(0)("CEP").InnerText : End If
                If Not enderDest(0)("UF") Is Nothing Then : DadosNFComLida.UFDestinatario = enderDest(0)("UF").InnerText : End If
            End If
            ' Dados do Assinante
            If Not assinante(0) Is Nothing Then
                ' Each of the three subscriber values is optional and stays empty when absent.
                If Not assinante(0)("iCodAssinante") Is Nothing Then : DadosNFComLida.IdentificacaoAssinante = assinante(0)("iCodAssinante").InnerText : End If
                If Not assinante(0)("tpAssinante") Is Nothing Then : DadosNFComLida.TipoAssinante = assinante(0)("tpAssinante").InnerText : End If
                If Not assinante(0)("tpServUtil") Is Nothing Then : DadosNFComLida.TipoServicoUtilizado = assinante(0)("tpServUtil").InnerText : End If
            End If
            ' gSub - NFCom Referenciada
            If Not gsub(0) Is Nothing Then
                ' gSub may carry a chNFCom key, a gNF group, or both; each is read when present.
                If Not gsub(0)("chNFCom") Is Nothing Then : DadosNFComLida.ChaveAcessoNFComReferenciada = gsub(0)("chNFCom").InnerText : End If
                If Not gsub(0)("gNF") Is Nothing Then
                    ' Inside gNF only hash115 is optional. CNPJ, mod, serie, nNF and CompetEmis
                    ' must all exist, or the read fails.
                    DadosNFComLida.CNPJEmitenteNFReferenciada = gsub(0)("gNF")("CNPJ").InnerText
                    DadosNFComLida.ModeloNFReferenciada = gsub(0)("gNF")("mod").InnerText
                    DadosNFComLida.SerieNFReferenciada = gsub(0)("gNF")("serie").InnerText
                    DadosNFComLida.NumeroNFReferenciada = gsub(0)("gNF")("nNF").InnerText
                    DadosNFComLida.CompetenciaEmissaoNFReferenciada = gsub(0)("gNF")("CompetEmis").InnerText
                    If Not gsub(0)("gNF")("hash115") Is Nothing Then : DadosNFComLida.Hash115NFReferenciada = gsub(0)("gNF")("hash115").InnerText : End If
                End If
                ' motSub is read whichever form the reference took.
                If Not gsub(0)("motSub") Is Nothing Then : DadosNFComLida.MotivoSubstituicaoNFReferenciada = gsub(0)("motSub").InnerText : End If
            End If
            'gFat - Informações da Fatura
            If Not gFat(0) Is Nothing Then
                ' The billing dates keep the XML text here. They become SQL values only through
                ' SQLDate with the 'date' form when written.
                If Not gFat(0)("CompetFat") Is Nothing Then : DadosNFComLida.CompetenciaFatura = gFat(0)("CompetFat").InnerText : End If
                If Not gFat(0)("dVencFat") Is Nothing Then : DadosNFComLida.DataVencimentoFatura = gFat(0)("dVencFat").InnerText : End If
                If Not gFat(0)("dPerUsoIni") Is Nothing Then : DadosNFComLida.DataPeriodoUsoInicialFatura = gFat(0)("dPerUsoIni").InnerText : End If
                If Not gFat(0)("dPerUsoFim") Is Nothing Then : DadosNFComLida.DataPeriodoUsoFinalFatura = gFat(0)("dPerUsoFim").InnerText : End If

                ' enderCorresp - Endereço de Correspondencia da Fatura
                If Not enderCorresp(0) Is Nothing Then
                    ' enderCorresp is read only when gFat exists, although the list was fetched
                    ' document-wide. Inside it only xCpl is optional; every other part is
                    ' required.
                    DadosNFComLida.EnderecoFatura = enderCorresp(0)("xLgr").InnerText
                    DadosNFComLida.NroEnderecoFatura = enderCorresp(0)("nro").InnerText
                    If Not enderCorresp(0)("xCpl") Is Nothing Then : DadosNFComLida.ComplementoFatura = enderCorresp(0)("xCpl").InnerText : End If
                    DadosNFComLida.BairroFatura = enderCorresp(0)("xBairro").InnerText
                    DadosNFComLida.CodigoCidadeFatura = enderCorresp(0)("cMun").InnerText
                    DadosNFComLida.CidadeFatura = enderCorresp(0)("xMun").InnerText
                    DadosNFComLida.CEPFatura = enderCorresp(0)("CEP").InnerText
                    DadosNFComLida.UFFatura = enderCorresp(0)("UF").InnerText
                End If
            End If

            ' autXML - CNPJ de Autorização para Consulta da fatura
            Dim lstAutXMLs As New List(Of String)
            ' Every autXML entry is visited, and one entry can add a CNPJ, a CPF, or both.
            ' Example: a first entry with a CNPJ and a second with a CPF give 'cnpj|cpf', in
            ' document order.
            For i As Int32 = 0 To autXML.Count - 1
                If Not autXML(i)("CNPJ") Is Nothing Then : lstAutXMLs.Add(autXML(i)("CNPJ").InnerText) : End If
                If Not autXML(i)("CPF") Is Nothing Then : lstAutXMLs.Add(autXML(i)("CPF").InnerText) : End If
            Next
            ' With nothing collected, the field keeps its empty default.
            If lstAutXMLs.Count > 0 Then
                DadosNFComLida.autXML = String.Join("|", lstAutXMLs.ToArray())
            End If

            ' infAdic - Informações Adicionais
            If Not infAdic(0) Is Nothing Then
                If Not infAdic(0)("infAdFisco") Is Nothing Then : DadosNFComLida.ObsFisco = infAdic(0)("infAdFisco").InnerText : End If
                If Not infAdic(0)("infCpl") Is Nothing Then
                    ' The infCpl nodes are queried relative to infAdic. Positions 0 to 4 fill
                    ' ObsContribuinte1 to 5; a sixth or later entry is walked but stored nowhere.
                    ' Example: three infCpl fill ObsContribuinte1 to 3 and leave 4 and 5 empty.
                    For i As Int32 = 0 To infAdic(0).SelectNodes("infCpl").Count - 1
                        If i = 0 Then : DadosNFComLida.ObsContribuinte1 = infAdic(0).SelectNodes("infCpl")(i).InnerText
                        ElseIf i = 1 Then : DadosNFComLida.ObsContribuinte2 = infAdic(0).SelectNodes("infCpl")(i).InnerText
                        ElseIf i = 2 Then : DadosNFComLida.ObsContribuinte3 = infAdic(0).SelectNodes("infCpl")(i).InnerText
                        ElseIf i = 3 Then : DadosNFComLida.ObsContribuinte4 = infAdic(0).SelectNodes("infCpl")(i).InnerText
                        ElseIf i = 4 Then : DadosNFComLida.ObsContribuinte5 = infAdic(0).SelectNodes("infCpl")(i).InnerText
                        End If
                    Next
                End If
            End If

            ' Dados dos Totais da NFe
            If Not total(0)("vProd") Is Nothing Then : DadosNFComLida.TotalProduto = total(0)("vProd").InnerText : End If
            ' ICMSTot is optional, and each of its four sums is optional on its own. total(0)
            ' itself is required, so a document without total already failed at the vProd line
            ' above.
            If Not total(0)("ICMSTot") Is Nothing Then
                If Not total(0)("ICMSTot")("vBC") Is Nothing Then : DadosNFComLida.TotalBaseICMS = total(0)("ICMSTot")("vBC").InnerText : End If
                If Not total(0)("ICMSTot")("vICMS") Is Nothing Then : DadosNFComLida.TotalICMS = total(0)("ICMSTot")("vICMS").InnerText : End If
                If Not total(0)("ICMSTot")("vICMSDeson") Is Nothing Then : DadosNFComLida.TotalICMSDesonerado = total(0)("ICMSTot")("vICMSDeson").InnerText : End If
                If Not total(0)("ICMSTot")("vFCP") Is Nothing Then : DadosNFComLida.TotalFCP = total(0)("ICMSTot")("vFCP").InnerText : End If
            End If
            ' Totais por Impostos Retidos
            If Not total(0)("vRetTribTot") Is Nothing Then
                ' When vRetTribTot exists, all four retained totals must be present; a missing one
                ' aborts the read.
                DadosNFComLida.TotalPISRetido = total(0)("vRetTribTot")("vRetPIS").InnerText
                DadosNFComLida.TotalCOFINSRetido = total(0)("vRetTribTot")("vRetCofins").InnerText
                DadosNFComLida.TotalCSLLRetida = total(0)("vRetTribTot")("vRetCSLL").InnerText
                DadosNFComLida.TotalIRRFRetido = total(0)("vRetTribTot")("vIRRF").InnerText
            End If
            ' The remaining totals are each optional and are kept as the XML's text; no numeric
            ' conversion happens while reading.
            If Not total(0)("vCOFINS") Is Nothing Then : DadosNFComLida.TotalCOFINS = total(0)("vCOFINS").InnerText : End If
            If Not total(0)("vPIS") Is Nothing Then : DadosNFComLida.TotalPIS = total(0)("vPIS").InnerText : End If
            If Not total(0)("vFUNTTEL") Is Nothing Then : DadosNFComLida.TotalFUNTTEL = total(0)("vFUNTTEL").InnerText : End If
            If Not total(0)("vFUST") Is Nothing Then : DadosNFComLida.TotalFUST = total(0)("vFUST").InnerText : End If
            If Not total(0)("vDesc") Is Nothing Then : DadosNFComLida.TotalDesconto = total(0)("vDesc").InnerText : End If
            If Not total(0)("vOutro") Is Nothing Then : DadosNFComLida.TotalOutros = total(0)("vOutro").InnerText : End If
            If Not total(0)("vNF") Is Nothing Then : DadosNFComLida.ValorTotal = total(0)("vNF").InnerText : End If

            ' Itens Det
            Dim i_det As Int32
            ' One ItemNFCom is built per det element, in document order, and appended to
            ' DadosNFComLida.Itens, which EnviaSQLNFComXML writes one row at a time.
            For i_det = 0 To det.Count - 1

                Dim ItemAC As New ItemNFCom

                ' Required per item: the nItem attribute and the prod children cProd, xProd,
                ' cClass, uMed, qFaturada, vItem and vProd. CFOP, vDesc, vOutro and infAdProd are
                ' optional and otherwise stay empty. Text values are trimmed here.
                ItemAC.Sequencial = det(i_det).Attributes("nItem").InnerText
                ItemAC.CodigoProduto = det(i_det)("prod")("cProd").InnerText.Trim
                ItemAC.Descricao = det(i_det)("prod")("xProd").InnerText.Trim
                ItemAC.CodigoClassificacao = det(i_det)("prod")("cClass").InnerText.Trim
                If Not det(i_det)("prod")("CFOP") Is Nothing Then : ItemAC.CFOPItem = det(i_det)("prod")("CFOP").InnerText.Trim : End If
                ItemAC.UnidadeMedida = det(i_det)("prod")("uMed").InnerText.Trim
                ItemAC.QtdeFaturada = det(i_det)("prod")("qFaturada").InnerText.Trim
                ItemAC.ValUni = det(i_det)("prod")("vItem").InnerText.Trim
                If Not det(i_det)("prod")("vDesc") Is Nothing Then : ItemAC.ValDesconto = det(i_det)("prod")("vDesc").InnerText.Trim : End If
                If Not det(i_det)("prod")("vOutro") Is Nothing Then : ItemAC.ValOutro = det(i_det)("prod")("vOutro").InnerText.Trim : End If
                ItemAC.ValTot = det(i_det)("prod")("vProd").InnerText.Trim
                If Not det(i_det)("infAdProd") Is Nothing Then : ItemAC.infAdProd = det(i_det)("infAdProd").InnerText.Trim : End If
                ' Tributo - ICMSTot
                If Not det(i_det)("imposto")("ICMS00") Is Nothing Then
                    ItemAC.Tributacao = det(i_det)("imposto")("ICMS00")("CST").InnerText
                    ItemAC.ValorBaseICMS = det(i_det)("imposto")("ICMS00")("vBC").InnerText
                    ItemAC.AliquotaICMS = det(i_det)("imposto")("ICMS00")("pICMS").InnerText
                    ItemAC.ValorICMS = det(i_det)("imposto")("ICMS00")("vICMS").InnerText
                    ' pFCP and vFCP are read as a pair. The presence of pFCP decides, and vFCP is
                    ' then required.
                    If Not det(i_det)("imposto")("ICMS00")("pFCP") Is Nothing Then
                        ItemAC.AliquotaFCP = det(i_det)("imposto")("ICMS00")("pFCP").InnerText
                        ItemAC.ValorFCP = det(i_det)("imposto")("ICMS00")("vFCP").InnerText
                    End If
                End If
                If Not det(i_det)("imposto")("ICMS20") Is Nothing Then
                    ItemAC.Tributacao = det(i_det)("imposto")("ICMS20")("CST").InnerText
                    ItemAC.ValorBaseICMS = det(i_det)("imposto")("ICMS20")("vBC").InnerText
                    ItemAC.AliquotaICMS = det(i_det)("imposto")("ICMS20")("pICMS").InnerText
                    ItemAC.ValorICMS = det(i_det)("imposto")("ICMS20")("vICMS").InnerText
                    ' vICMSDeson and cBenef likewise form a pair keyed on vICMSDeson; the same
                    ' pattern repeats for ICMS40 and ICMS51 below.
                    If Not det(i_det)("imposto")("ICMS20")("vICMSDeson") Is Nothing Then
                        ItemAC.ValorICMSDesonerado = det(i_det)("imposto")("ICMS20")("vICMSDeson").InnerText
                        ItemAC.cBenef = det(i_det)("imposto")("ICMS20")("cBenef").InnerText
                    End If
                    If Not det(i_det)("imposto")("ICMS20")("pFCP") Is Nothing Then
                        ItemAC.AliquotaFCP = det(i_det)("imposto")("ICMS20")("pFCP").InnerText
                        ItemAC.ValorFCP = det(i_det)("imposto")("ICMS20")("vFCP").InnerText
                    End If
                End If
                If Not det(i_det)("imposto")("ICMS40") Is Nothing Then
                    ItemAC.Tributacao = det(i_det)("imposto")("ICMS40")("CST").InnerText
                    If Not det(i_det)("imposto")("ICMS40")("vICMSDeson") Is Nothing Then
                        ItemAC.ValorICMSDesonerado = det(i_det)("imposto")("ICMS40")("vICMSDeson").InnerText
                        ItemAC.cBenef = det(i_det)("imposto")("ICMS40")("cBenef").InnerText
                    End If
                End If
                If Not det(i_det)("imposto")("ICMS51") Is Nothing Then
                    ItemAC.Tributacao = det(i_det)("imposto")("ICMS51")("CST").InnerText
                    If Not det(i_det)("imposto")("ICMS51")("vICMSDeson") Is Nothing Then
                        ItemAC.ValorICMSDesonerado = det(i_det)("imposto")("ICMS51")("vICMSDeson").InnerText
                        ItemAC.cBenef = det(i_det)("imposto")("ICMS51")("cBenef").InnerText
                    End If
                End If
                If Not det(i_det)("imposto")("ICMS90") Is Nothing Then
                    ItemAC.Tributacao = det(i_det)("imposto")("ICMS90")("CST").InnerText
                    ' In ICMS90 the base, rate and amount are optional as a group, keyed on the
                    ' presence of vBC.
                    If Not det(i_det)("imposto")("ICMS90")("vBC") Is Nothing Then
                        ItemAC.ValorBaseICMS = det(i_det)("imposto")("ICMS90")("vBC").InnerText
                        ItemAC.AliquotaICMS = det(i_det)("imposto")("ICMS90")("pICMS").InnerText
                        ItemAC.ValorICMS = det(i_det)("imposto")("ICMS90")("vICMS").InnerText
                    End If
                End If
                If Not det(i_det)("imposto")("ICMSSN") Is Nothing Then
                    ' ICMSSN stores its CST child in Tributacao like the other groups and also
                    ' requires indSN.
                    ItemAC.Tributacao = det(i_det)("imposto")("ICMSSN")("CST").InnerText
                    ItemAC.indSN = det(i_det)("imposto")("ICMSSN")("indSN").InnerText
                End If
                ' ICMSUFDest
                If Not det(i_det)("imposto")("ICMSUFDest") Is Nothing Then
                    ' Once ICMSUFDest exists, all six values and its cUFDest attribute are
                    ' required.
                    ItemAC.ValorBaseICMSUFDestino = det(i_det)("imposto")("ICMSUFDest")("vBCUFDest").InnerText
                    ItemAC.AliquotaFCPUFDestino = det(i_det)("imposto")("ICMSUFDest")("pFCPUFDest").InnerText
                    ItemAC.AliquotaUFDestino = det(i_det)("imposto")("ICMSUFDest")("pICMSUFDest").InnerText
                    ItemAC.ValorFCPUFDestino = det(i_det)("imposto")("ICMSUFDest")("vFCPUFDest").InnerText
                    ItemAC.ValorICMSUFDestino = det(i_det)("imposto")("ICMSUFDest")("vICMSUFDest").InnerText
                    ItemAC.ValorICMSUFEmissao = det(i_det)("imposto")("ICMSUFDest")("vICMSUFEmi").InnerText
                    ItemAC.UFDestino = det(i_det)("imposto")("ICMSUFDest").Attributes("cUFDest").InnerText
                End If
                ' Impostos Federais
                If Not det(i_det)("imposto")("PIS") Is Nothing Then
                    ' Each federal group that is present must supply CST, base, rate and amount;
                    ' missing children abort the read.
                    ItemAC.TributacaoPIS = det(i_det)("imposto")("PIS")("CST").InnerText
                    ItemAC.ValorBasePIS = det(i_det)("imposto")("PIS")("vBC").InnerText
                    ItemAC.AliquotaPIS = det(i_det)("imposto")("PIS")("pPIS").InnerText
                    ItemAC.ValorPIS = det(i_det)("imposto")("PIS")("vPIS").InnerText
                End If
                If Not det(i_det)("imposto")("COFINS") Is Nothing Then
                    ItemAC.TributacaoCOFINS = det(i_det)("imposto")("COFINS")("CST").InnerText
                    ItemAC.ValorBaseCOFINS = det(i_det)("imposto")("COFINS")("vBC").InnerText
                    ItemAC.AliquotaCOFINS = det(i_det)("imposto")("COFINS")("pCOFINS").InnerText
                    ItemAC.ValorCOFINS = det(i_det)("imposto")("COFINS")("vCOFINS").InnerText
                End If
                If Not det(i_det)("imposto")("FUST") Is Nothing Then
                    ' FUST and FUNTTEL need base, rate and amount inside a present group; neither
                    ' carries a CST.
                    ItemAC.ValorBaseFUST = det(i_det)("imposto")("FUST")("vBC").InnerText
                    ItemAC.AliquotaFUST = det(i_det)("imposto")("FUST")("pFUST").InnerText
                    ItemAC.ValorFUST = det(i_det)("imposto")("FUST")("vFUST").InnerText
                End If
                If Not det(i_det)("imposto")("FUNTTEL") Is Nothing Then
                    ItemAC.ValorBaseFUNTTEL = det(i_det)("imposto")("FUNTTEL")("vBC").InnerText
                    ItemAC.AliquotaFUNTTEL = det(i_det)("imposto")("FUNTTEL")("pFUNTTEL").InnerText
                    ItemAC.ValorFUNTTEL = det(i_det)("imposto")("FUNTTEL")("vFUNTTEL").InnerText
                End If
                ' Impostos Retidos
                If Not det(i_det)("imposto")("retTrib") Is Nothing Then
                    ' Inside a present retTrib, all five retained values are required. They fill
                    ' the item columns, separately from the header totals read from vRetTribTot.
                    ItemAC.ValorPISRetido = det(i_det)("imposto")("retTrib")("vRetPIS").InnerText
                    ItemAC.ValorCOFINSRetido = det(i_det)("imposto")("retTrib")("vRetCofins").InnerText
                    ItemAC.ValorCSLLRetida = det(i_det)("imposto")("retTrib")("vRetCSLL").InnerText
                    ItemAC.ValorBaseIRRF = det(i_det)("imposto")("retTrib")("vBCIRRF").InnerText
                    ItemAC.ValorIRRFRetido = det(i_det)("imposto")("retTrib")("vIRRF").InnerText
                End If

                ' Jogar Item Montado para dentro da Lista de Itens da NFE
                DadosNFComLida.Itens.Add(ItemAC)

            Next

        Catch ex As Exception
            ' Every failure is wrapped again here; only ex.Message is carried into the new
            ' exception.
            Throw New Exception("Erro ao interpretar XML NFCom: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the stored XML text for one key from the NFCom table through the caller's command,
    ''' which must already have an open connection, plus a transaction if one is attached to that
    ''' connection. On error the reader is closed and the original exception is rethrown unchanged.
    ''' </summary>
    Public Sub ARCHIVE_XMLNFCom(ByRef cmd As OleDb.OleDbCommand, ByVal ChaveAcessoNFCom As String, ByRef ConteudoXML As String)
        Dim drLocal As OleDb.OleDbDataReader = Nothing
        Try
            ' Cleared first, so the caller gets an empty string, never its previous value, when no
            ' row matches or the query throws.
            ConteudoXML = ""
            Dim strSQL As String = ""

            ' Buscar o Conteúdo do XML da NFCom
            strSQL = "SELECT ConteudoXML" & _
                     " FROM NFCom with (NOLOCK)" & _
                     " WHERE ChaveAcessoNFE = " & Funcoes.aspas(ChaveAcessoNFCom)
            ' Only CommandText is changed, so the caller's connection, transaction and timeout
            ' carry over.
            With cmd
                .CommandText = strSQL
                drLocal = .ExecuteReader()

                ' Only the first matching row is used, and its text is trimmed before it is
                ' returned.
                If drLocal.Read() Then : ConteudoXML = drLocal("ConteudoXML").ToString().Trim : End If
                drLocal.Close()
            End With

        Catch ex As Exception
            ' Closing the reader frees the caller's connection for later commands, since an open
            ' reader would block them. Throw keeps the original exception and stack.
            If drLocal IsNot Nothing AndAlso Not drLocal.IsClosed Then drLocal.Close()
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Writes one parsed NFCom to three databases, each in its own transaction. The header and
    ''' items go to the centralizer, an optional ticket opening goes to the ticket database, and the
    ''' raw XML goes to the archive. The three commit at the end, or all are rolled back on error.
    ''' One retry is made when the error text looks like a timeout, deadlock or broken connection,
    ''' and ProblemaCelera tells the caller which kind of failure ended the call.
    ''' </summary>
    Public Sub EnviaSQLNFComXML(ByVal ConnectionStringDBCentralizador As String, ByVal ConnectionStringMYGASGER As String, ByVal ConnectionStringArcXML As String,
                                ByVal ArquivoLogOperacao As String, ByVal NomeArquivo As String, ByVal CaixaEntrada As String,
                                ByRef NFCom As NFComLida, ByVal ConteudoXML As String, ByRef ProblemaCelera As Boolean, ByVal Centralizador As String, ByVal TSPED As String, ByVal SomenteBaseSemXML As Boolean)
        Dim cmd_local As OleDb.OleDbCommand
        Dim ComputerName As String()
        Dim TransacaoMaster As OleDb.OleDbTransaction, TransacaoDBTicket As OleDb.OleDbTransaction, TransacaoDB_ARCXML As OleDb.OleDbTransaction
        Dim dr As OleDb.OleDbDataReader
        ' Passed to every ParseCharXML call on item text and kept False in this method.
        Dim QuerSubstituirAspasSimplesPorDuplas As Boolean = False
        ' Server de Onde esta sendo execuado a interface RFD
        Dim Servidor As String
        Servidor = "<indefinido>"

        ' Host resolution runs before the retry loop and outside its Try, so a lookup failure
        ' leaves the method before any database is touched.
        Dim hsServer = System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName)
        Servidor = hsServer.HostName
        ComputerName = Split(Servidor, ".")

        ' Caso o Nome NET BIOS não consiga ser resolvido pelo nome completo (DNS)
        If ComputerName(0) IsNot Nothing Then
            ' The host name is cut to its first label, uppercased and limited to 30 characters.
            ' For example, 'srv01.example.local' becomes 'SRV01'.
            Servidor = Left(UCase(Trim(ComputerName(0))), 30)
        End If

        ' The connections and the ticket and archive commands are created once and reused across
        ' passes. Each pass reassigns the connection strings and reopens them.
        Dim ConexaoDB_Local As New OleDb.OleDbConnection
        Dim strSQL As String = ""
        Dim ConexaoDB_Ticket As New OleDb.OleDbConnection
        Dim cmdTicket As New OleDb.OleDbCommand
        Dim ConexaoDB_ARCXML As New OleDb.OleDbConnection
        Dim cmd_ARCXML As New OleDb.OleDbCommand

        Dim mensagema As String
        Dim Acao As String
        Dim i As Int32
        ' Allows exactly one extra pass. It is cleared before the first Continue Do, so a second
        ' transient failure falls through to the Throw.
        Dim PrimeiraTentativaTransmissao As Boolean = True

        ' The loop runs at most twice. It ends with Exit Do after a successful pass, or with the
        ' Throw in the Catch.
        Do

            ' Closing first makes a retry start from fresh connections; on the first pass they are
            ' already closed.
            If ConexaoDB_Local.State = ConnectionState.Open Then : ConexaoDB_Local.Close() : End If
            If ConexaoDB_Ticket.State = ConnectionState.Open Then : ConexaoDB_Ticket.Close() : End If
            If ConexaoDB_ARCXML.State = ConnectionState.Open Then : ConexaoDB_ARCXML.Close() : End If

            ' A new command on each pass means a retry does not inherit the failed pass's text or
            ' transaction.
            cmd_local = New OleDb.OleDbCommand

            ConexaoDB_Local.ConnectionString = ConnectionStringDBCentralizador
            cmd_local.Connection = ConexaoDB_Local

            ConexaoDB_Ticket.ConnectionString = ConnectionStringMYGASGER
            cmdTicket.Connection = ConexaoDB_Ticket

            ConexaoDB_ARCXML.ConnectionString = ConnectionStringArcXML
            cmd_ARCXML.Connection = ConexaoDB_ARCXML

            Try
            ' Abertura do BD Local 
            If ConexaoDB_Local.State = ConnectionState.Closed Then
                ConexaoDB_Local.Open()
                ' CommandTimeout is in seconds, so each statement on this connection may run for
                ' 60 seconds before failing with a timeout, which the Catch may treat as
                ' transient.
                cmd_local.CommandTimeout = 60
            End If

            ' Abertura do BD Ticket
            If ConexaoDB_Ticket.State = ConnectionState.Closed Then
                ConexaoDB_Ticket.Open()
                cmdTicket.CommandTimeout = 60
            End If

            ' Abertura do BD ArcXML
            If ConexaoDB_ARCXML.State = ConnectionState.Closed Then
                ConexaoDB_ARCXML.Open()
                cmd_ARCXML.CommandTimeout = 60
            End If

            ' Every command must carry the transaction of its connection; OleDb refuses to run a
            ' command on a connection with a pending transaction when the command's Transaction is
            ' not set.
            TransacaoMaster = ConexaoDB_Local.BeginTransaction
            cmd_local.Transaction = TransacaoMaster

            TransacaoDBTicket = ConexaoDB_Ticket.BeginTransaction
            cmdTicket.Transaction = TransacaoDBTicket

            ' From here on, all three transactions are open, and any exception reaches the Catch,
            ' which rolls each of them back.
            TransacaoDB_ARCXML = ConexaoDB_ARCXML.BeginTransaction
            cmd_ARCXML.Transaction = TransacaoDB_ARCXML

            'Inicio da Transação na tabela XMLNFCom para Update ou Insert
                Dim ChaveAcessoSQL As String = ""

                Acao = "I"

                ' isnull turns a NULL key into 0, and with no row ChaveAcessoSQL stays empty. Both
                ' give Val = 0 below, which means insert.
                strSQL = "SELECT ChaveAcessoNFCom = isnull(ChaveAcessoNFCom,0) "
                strSQL &= " FROM RFDNFCom WITH (NOLOCK)"
                ' The existence check matches both the key and CaixaEntrada, so one NFCom can have
                ' one row per mailbox.
                strSQL &= " WHERE ChaveAcessoNFCom = " & Funcoes.aspas(NFCom.DadosNFComLida.ChaveAcessoNFCom)
                strSQL &= " AND CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
                cmd_local.CommandText = strSQL
                ' The reader is closed right after one row is read, because the connection cannot
                ' run the next command while it is open.
                dr = cmd_local.ExecuteReader()

                If dr.Read() Then : ChaveAcessoSQL = dr("ChaveAcessoNFCom").ToString() : End If
                dr.Close()

                ' Example: no row gives '' and then Val 0, so 'I'; a row holding the key digits
                ' gives a non-zero Val, so 'A' and an UPDATE.
                If Val(ChaveAcessoSQL) = 0 Then : Acao = "I" : Else : Acao = "A" : End If

                ' The column list and the VALUES list must stay in the same order. A new column
                ' needs an entry in both lists and in the UPDATE branch below.
                If Acao = "I" Then 'Insert
                    strSQL = "INSERT INTO RFDNFCom ("
                    strSQL &= "CaixaEntrada"
                    strSQL &= ",ChaveAcessoNFCom"
                    strSQL &= ",NumeroNFCom"
                    strSQL &= ",Serie"
                    strSQL &= ",Status"
                    strSQL &= ",TipoEntrada"
                    strSQL &= ",TipoSaida"
                    strSQL &= ",DataHoraEmissao"
                    strSQL &= ",FinalidadeNFCom"
                    strSQL &= ",TipoFaturamentoNFCom"
                    strSQL &= ",IndicadorServicoPrePago"
                    strSQL &= ",CNPJCPFEmitente"
                    strSQL &= ",RazaoSocialEmitente"
                    strSQL &= ",IEEmitente"
                    strSQL &= ",CRTEmitente"
                    strSQL &= ",EnderecoEmitente"
                    strSQL &= ",NroEmitente"
                    strSQL &= ",ComplementoEmitente"
                    strSQL &= ",BairroEmitente"
                    strSQL &= ",CodigoCidadeEmitente"
                    strSQL &= ",CidadeEmitente"
                    strSQL &= ",CEPEmitente"
                    strSQL &= ",UFEmitente"
                    strSQL &= ",CNPJCPFDestinatario"
                    strSQL &= ",RazaoSocialDestinatario"
                    strSQL &= ",idOutrosDestinatario"
                    strSQL &= ",indIEDestDestinatario"
                    strSQL &= ",IEDestinatario"
                    strSQL &= ",IMDestinatario"
                    strSQL &= ",EnderecoDestinatario"
                    strSQL &= ",NroDestinatario"
                    strSQL &= ",ComplementoDestinatario"
                    strSQL &= ",BairroDestinatario"
                    strSQL &= ",CodigoCidadeDestinatario"
                    strSQL &= ",CidadeDestinatario"
                    strSQL &= ",CEPDestinatario"
                    strSQL &= ",UFDestinatario"
                    strSQL &= ",IdentificacaoAssinante"
                    strSQL &= ",TipoAssinante"
                    strSQL &= ",TipoServicoUtilizado"
                    strSQL &= ",ChaveAcessoNFComReferenciada"
                    strSQL &= ",CNPJEmitenteNFReferenciada"
                    strSQL &= ",ModeloNFReferenciada"
                    strSQL &= ",SerieNFReferenciada"
                    strSQL &= ",NumeroNFReferenciada"
                    strSQL &= ",CompetenciaEmissaoNFReferenciada"
                    strSQL &= ",Hash115NFReferenciada"
                    strSQL &= ",MotivoSubstituicaoNFReferenciada"
                    strSQL &= ",TotalProduto"
                    strSQL &= ",TotalBaseICMS"
                    strSQL &= ",TotalICMS"
                    strSQL &= ",TotalICMSDesonerado"
                    strSQL &= ",TotalFCP"
                    strSQL &= ",TotalCOFINS"
                    strSQL &= ",TotalPIS"
                    strSQL &= ",TotalFUNTTEL"
                    strSQL &= ",TotalFUST"
                    strSQL &= ",TotalPISRetido"
                    strSQL &= ",TotalCOFINSRetido"
                    strSQL &= ",TotalCSLLRetida"
                    strSQL &= ",TotalIRRFRetido"
                    strSQL &= ",TotalDesconto"
                    strSQL &= ",TotalOutros"
                    strSQL &= ",ValorTotal"
                    strSQL &= ",CompetenciaFatura"
                    strSQL &= ",DataVencimentoFatura"
                    strSQL &= ",DataPeriodoUsoInicialFatura"
                    strSQL &= ",DataPeriodoUsoFinalFatura"
                    strSQL &= ",EnderecoFatura"
                    strSQL &= ",NroEnderecoFatura"
                    strSQL &= ",ComplementoFatura"
                    strSQL &= ",BairroFatura"
                    strSQL &= ",CodigoCidadeFatura"
                    strSQL &= ",CidadeFatura"
                    strSQL &= ",CEPFatura"
                    strSQL &= ",UFFatura"
                    strSQL &= ",autXML"
                    strSQL &= ",ObsFisco"
                    strSQL &= ",ObsContribuinte1"
                    strSQL &= ",ObsContribuinte2"
                    strSQL &= ",ObsContribuinte3"
                    strSQL &= ",ObsContribuinte4"
                    strSQL &= ",ObsContribuinte5"
                    strSQL &= ",DataHoraContingencia"
                    strSQL &= ",JustificativaContingencia"
                    strSQL &= ",DataHoraGravacao"
                    strSQL &= ",DataHoraImpSPED"
                    strSQL &= ",UsuarioImpSPED"
                    strSQL &= ",DataHoraUltimaExclusaoSPED"
                    strSQL &= ") VALUES ("
                    strSQL &= Funcoes.aspas(CaixaEntrada) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.ChaveAcessoNFCom) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.NumeroNFCom) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.Serie) & ","
                    ' Status is written as 4 on both insert and update, so reprocessing an NFCom
                    ' resets it.
                    strSQL &= Funcoes.aspas(4) & "," ' Status
                    ' A mailbox equal to the emitter marks the NFCom as outgoing: TipoEntrada gets
                    ' NULL and TipoSaida gets 'X'. Any other mailbox gets the reverse. The same
                    ' comparison sets IndOper for the ticket below.
                    If CaixaEntrada = NFCom.DadosNFComLida.CNPJCPFEmitente Then
                        strSQL &= "NULL" & ","
                        strSQL &= Funcoes.aspas("X") & "," ' Saida NFCom
                    Else
                        strSQL &= Funcoes.aspas("X") & "," ' Entrada NFCom
                        strSQL &= "NULL" & ","
                    End If
                    ' Date columns receive the 'yyyy/MM/dd HH:mm:ss' text built by LeituraXML
                    ' through SQLDate; the invoice dates further down use its 'date' form.
                    strSQL &= Funcoes.SQLDate(NFCom.DadosNFComLida.DataHoraEmissao, "S", "datetime") & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.FinalidadeNFCom) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.TipoFaturamentoNFCom) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.IndicadorServicoPrePago) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.CNPJCPFEmitente) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.RazaoSocialEmitente) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.IEEmitente) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.CRTEmitente) & "," ' CRT Emitente 
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.EnderecoEmitente) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.NroEmitente) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.ComplementoEmitente) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.BairroEmitente) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.CodigoCidadeEmitente) & "," ' Codigo Cidade Emitente
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.CidadeEmitente) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.CEPEmitente) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.UFEmitente) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.CNPJCPFDestinatario) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.RazaoSocialDestinatario) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.idOutrosDestinatario) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.indIEDestDestinatario) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.IEDestinatario) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.IMDestinatario) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.EnderecoDestinatario) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.NroDestinatario) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.ComplementoDestinatario) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.BairroDestinatario) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.CodigoCidadeDestinatario) & "," ' Codigo Cidade Destinatario
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.CidadeDestinatario) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.CEPDestinatario) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.UFDestinatario) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.IdentificacaoAssinante) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.TipoAssinante) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.TipoServicoUtilizado) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.ChaveAcessoNFComReferenciada) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.CNPJEmitenteNFReferenciada) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.ModeloNFReferenciada) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.SerieNFReferenciada) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.NumeroNFReferenciada) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.CompetenciaEmissaoNFReferenciada) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.Hash115NFReferenciada) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.MotivoSubstituicaoNFReferenciada) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.TotalProduto) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.TotalBaseICMS) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.TotalICMS) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.TotalICMSDesonerado) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.TotalFCP) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.TotalCOFINS) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.TotalPIS) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.TotalFUNTTEL) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.TotalFUST) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.TotalPISRetido) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.TotalCOFINSRetido) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.TotalCSLLRetida) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.TotalIRRFRetido) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.TotalDesconto) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.TotalOutros) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.ValorTotal) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.CompetenciaFatura) & ","
                    strSQL &= Funcoes.SQLDate(NFCom.DadosNFComLida.DataVencimentoFatura, "S", "date") & ","
                    strSQL &= Funcoes.SQLDate(NFCom.DadosNFComLida.DataPeriodoUsoInicialFatura, "S", "date") & ","
                    strSQL &= Funcoes.SQLDate(NFCom.DadosNFComLida.DataPeriodoUsoFinalFatura, "S", "date") & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.EnderecoFatura) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.NroEnderecoFatura) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.ComplementoFatura) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.BairroFatura) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.CodigoCidadeFatura) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.CidadeFatura) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.CEPFatura) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.UFFatura) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.autXML) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.ObsFisco) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.ObsContribuinte1) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.ObsContribuinte2) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.ObsContribuinte3) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.ObsContribuinte4) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.ObsContribuinte5) & ","
                    strSQL &= Funcoes.SQLDate(NFCom.DadosNFComLida.DataHoraContingencia, "S", "datetime") & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.JustificativaContingencia) & ","
                    ' The recording time comes from the database clock, and the three SPED columns
                    ' start as null.
                    strSQL &= "GETDATE()" & ","
                    strSQL &= "null" & ","
                    strSQL &= "null" & ","
                    strSQL &= "null"
                    strSQL &= ")"
                Else 'Update
                    ' An update rewrites every column except the key and mailbox, stamps
                    ' DataHoraGravacao again and clears the three SPED columns, so earlier SPED
                    ' import marks are removed.
                    strSQL = "UPDATE RFDNFCom SET "
                    strSQL &= "NumeroNFCom=" & Funcoes.aspas(NFCom.DadosNFComLida.NumeroNFCom) & ","
                    strSQL &= "Serie=" & Funcoes.aspas(NFCom.DadosNFComLida.Serie) & ","
                    strSQL &= "Status=" & Funcoes.aspas(4) & ","
                    strSQL &= "DataHoraEmissao=" & Funcoes.SQLDate(NFCom.DadosNFComLida.DataHoraEmissao, "S", "datetime") & ","
                    strSQL &= "FinalidadeNFCom=" & Funcoes.aspas(NFCom.DadosNFComLida.FinalidadeNFCom) & ","
                    strSQL &= "TipoFaturamentoNFCom=" & Funcoes.aspas(NFCom.DadosNFComLida.TipoFaturamentoNFCom) & ","
                    strSQL &= "IndicadorServicoPrePago=" & Funcoes.aspas(NFCom.DadosNFComLida.IndicadorServicoPrePago) & ","
                    strSQL &= "CNPJCPFEmitente=" & Funcoes.aspas(NFCom.DadosNFComLida.CNPJCPFEmitente) & ","
                    strSQL &= "RazaoSocialEmitente=" & Funcoes.aspas(NFCom.DadosNFComLida.RazaoSocialEmitente) & ","
                    strSQL &= "IEEmitente=" & Funcoes.aspas(NFCom.DadosNFComLida.IEEmitente) & ","
                    strSQL &= "CRTEmitente=" & Funcoes.aspas(NFCom.DadosNFComLida.CRTEmitente) & ","
                    strSQL &= "EnderecoEmitente=" & Funcoes.aspas(NFCom.DadosNFComLida.EnderecoEmitente) & ","
                    strSQL &= "NroEmitente=" & Funcoes.aspas(NFCom.DadosNFComLida.NroEmitente) & ","
                    strSQL &= "ComplementoEmitente=" & Funcoes.aspas(NFCom.DadosNFComLida.ComplementoEmitente) & ","
                    strSQL &= "BairroEmitente=" & Funcoes.aspas(NFCom.DadosNFComLida.BairroEmitente) & ","
                    strSQL &= "CodigoCidadeEmitente=" & Funcoes.aspas(NFCom.DadosNFComLida.CodigoCidadeEmitente) & ","
                    strSQL &= "CidadeEmitente=" & Funcoes.aspas(NFCom.DadosNFComLida.CidadeEmitente) & ","
                    strSQL &= "CEPEmitente=" & Funcoes.aspas(NFCom.DadosNFComLida.CEPEmitente) & ","
                    strSQL &= "UFEmitente=" & Funcoes.aspas(NFCom.DadosNFComLida.UFEmitente) & ","
                    strSQL &= "CNPJCPFDestinatario=" & Funcoes.aspas(NFCom.DadosNFComLida.CNPJCPFDestinatario) & ","
                    strSQL &= "RazaoSocialDestinatario=" & Funcoes.aspas(NFCom.DadosNFComLida.RazaoSocialDestinatario) & ","
                    strSQL &= "idOutrosDestinatario=" & Funcoes.aspas(NFCom.DadosNFComLida.idOutrosDestinatario) & ","
                    strSQL &= "indIEDestDestinatario=" & Funcoes.aspas(NFCom.DadosNFComLida.indIEDestDestinatario) & ","
                    strSQL &= "IEDestinatario=" & Funcoes.aspas(NFCom.DadosNFComLida.IEDestinatario) & ","
                    strSQL &= "IMDestinatario=" & Funcoes.aspas(NFCom.DadosNFComLida.IMDestinatario) & ","
                    strSQL &= "EnderecoDestinatario=" & Funcoes.aspas(NFCom.DadosNFComLida.EnderecoDestinatario) & ","
                    strSQL &= "NroDestinatario=" & Funcoes.aspas(NFCom.DadosNFComLida.NroDestinatario) & ","
                    strSQL &= "ComplementoDestinatario=" & Funcoes.aspas(NFCom.DadosNFComLida.ComplementoDestinatario) & ","
                    strSQL &= "BairroDestinatario=" & Funcoes.aspas(NFCom.DadosNFComLida.BairroDestinatario) & ","
                    strSQL &= "CodigoCidadeDestinatario=" & Funcoes.aspas(NFCom.DadosNFComLida.CodigoCidadeDestinatario) & ","
                    strSQL &= "CidadeDestinatario=" & Funcoes.aspas(NFCom.DadosNFComLida.CidadeDestinatario) & ","
                    strSQL &= "CEPDestinatario=" & Funcoes.aspas(NFCom.DadosNFComLida.CEPDestinatario) & ","
                    strSQL &= "UFDestinatario=" & Funcoes.aspas(NFCom.DadosNFComLida.UFDestinatario) & ","
                    strSQL &= "IdentificacaoAssinante=" & Funcoes.aspas(NFCom.DadosNFComLida.IdentificacaoAssinante) & ","
                    strSQL &= "TipoAssinante=" & Funcoes.aspas(NFCom.DadosNFComLida.TipoAssinante) & ","
                    strSQL &= "TipoServicoUtilizado=" & Funcoes.aspas(NFCom.DadosNFComLida.TipoServicoUtilizado) & ","
                    strSQL &= "ChaveAcessoNFComReferenciada=" & Funcoes.aspas(NFCom.DadosNFComLida.ChaveAcessoNFComReferenciada) & ","
                    strSQL &= "CNPJEmitenteNFReferenciada=" & Funcoes.aspas(NFCom.DadosNFComLida.CNPJEmitenteNFReferenciada) & ","
                    strSQL &= "ModeloNFReferenciada=" & Funcoes.aspas(NFCom.DadosNFComLida.ModeloNFReferenciada) & ","
                    strSQL &= "SerieNFReferenciada=" & Funcoes.aspas(NFCom.DadosNFComLida.SerieNFReferenciada) & ","
                    strSQL &= "NumeroNFReferenciada=" & Funcoes.aspas(NFCom.DadosNFComLida.NumeroNFReferenciada) & ","
                    strSQL &= "CompetenciaEmissaoNFReferenciada=" & Funcoes.aspas(NFCom.DadosNFComLida.CompetenciaEmissaoNFReferenciada) & ","
                    strSQL &= "Hash115NFReferenciada=" & Funcoes.aspas(NFCom.DadosNFComLida.Hash115NFReferenciada) & ","
                    strSQL &= "MotivoSubstituicaoNFReferenciada=" & Funcoes.aspas(NFCom.DadosNFComLida.MotivoSubstituicaoNFReferenciada) & ","
                    strSQL &= "TotalProduto=" & Funcoes.aspas(NFCom.DadosNFComLida.TotalProduto) & ","
                    strSQL &= "TotalBaseICMS=" & Funcoes.aspas(NFCom.DadosNFComLida.TotalBaseICMS) & ","
                    strSQL &= "TotalICMS=" & Funcoes.aspas(NFCom.DadosNFComLida.TotalICMS) & ","
                    strSQL &= "TotalICMSDesonerado=" & Funcoes.aspas(NFCom.DadosNFComLida.TotalICMSDesonerado) & ","
                    strSQL &= "TotalFCP=" & Funcoes.aspas(NFCom.DadosNFComLida.TotalFCP) & ","
                    strSQL &= "TotalCOFINS=" & Funcoes.aspas(NFCom.DadosNFComLida.TotalCOFINS) & ","
                    strSQL &= "TotalPIS=" & Funcoes.aspas(NFCom.DadosNFComLida.TotalPIS) & ","
                    strSQL &= "TotalFUNTTEL=" & Funcoes.aspas(NFCom.DadosNFComLida.TotalFUNTTEL) & ","
                    strSQL &= "TotalFUST=" & Funcoes.aspas(NFCom.DadosNFComLida.TotalFUST) & ","
                    strSQL &= "TotalPISRetido=" & Funcoes.aspas(NFCom.DadosNFComLida.TotalPISRetido) & ","
                    strSQL &= "TotalCOFINSRetido=" & Funcoes.aspas(NFCom.DadosNFComLida.TotalCOFINSRetido) & ","
                    strSQL &= "TotalCSLLRetida=" & Funcoes.aspas(NFCom.DadosNFComLida.TotalCSLLRetida) & ","
                    strSQL &= "TotalIRRFRetido=" & Funcoes.aspas(NFCom.DadosNFComLida.TotalIRRFRetido) & ","
                    strSQL &= "TotalDesconto=" & Funcoes.aspas(NFCom.DadosNFComLida.TotalDesconto) & ","
                    strSQL &= "TotalOutros=" & Funcoes.aspas(NFCom.DadosNFComLida.TotalOutros) & ","
                    strSQL &= "ValorTotal=" & Funcoes.aspas(NFCom.DadosNFComLida.ValorTotal) & ","
                    strSQL &= "CompetenciaFatura=" & Funcoes.aspas(NFCom.DadosNFComLida.CompetenciaFatura) & ","
                    strSQL &= "DataVencimentoFatura=" & Funcoes.SQLDate(NFCom.DadosNFComLida.DataVencimentoFatura, "S", "date") & ","
                    strSQL &= "DataPeriodoUsoInicialFatura=" & Funcoes.SQLDate(NFCom.DadosNFComLida.DataPeriodoUsoInicialFatura, "S", "date") & ","
                    strSQL &= "DataPeriodoUsoFinalFatura=" & Funcoes.SQLDate(NFCom.DadosNFComLida.DataPeriodoUsoFinalFatura, "S", "date") & ","
                    strSQL &= "EnderecoFatura=" & Funcoes.aspas(NFCom.DadosNFComLida.EnderecoFatura) & ","
                    strSQL &= "NroEnderecoFatura=" & Funcoes.aspas(NFCom.DadosNFComLida.NroEnderecoFatura) & ","
                    strSQL &= "ComplementoFatura=" & Funcoes.aspas(NFCom.DadosNFComLida.ComplementoFatura) & ","
                    strSQL &= "BairroFatura=" & Funcoes.aspas(NFCom.DadosNFComLida.BairroFatura) & ","
                    strSQL &= "CodigoCidadeFatura=" & Funcoes.aspas(NFCom.DadosNFComLida.CodigoCidadeFatura) & ","
                    strSQL &= "CidadeFatura=" & Funcoes.aspas(NFCom.DadosNFComLida.CidadeFatura) & ","
                    strSQL &= "CEPFatura=" & Funcoes.aspas(NFCom.DadosNFComLida.CEPFatura) & ","
                    strSQL &= "UFFatura=" & Funcoes.aspas(NFCom.DadosNFComLida.UFFatura) & ","
                    strSQL &= "autXML=" & Funcoes.aspas(NFCom.DadosNFComLida.autXML) & ","
                    strSQL &= "ObsFisco=" & Funcoes.aspas(NFCom.DadosNFComLida.ObsFisco) & ","
                    strSQL &= "ObsContribuinte1=" & Funcoes.aspas(NFCom.DadosNFComLida.ObsContribuinte1) & ","
                    strSQL &= "ObsContribuinte2=" & Funcoes.aspas(NFCom.DadosNFComLida.ObsContribuinte2) & ","
                    strSQL &= "ObsContribuinte3=" & Funcoes.aspas(NFCom.DadosNFComLida.ObsContribuinte3) & ","
                    strSQL &= "ObsContribuinte4=" & Funcoes.aspas(NFCom.DadosNFComLida.ObsContribuinte4) & ","
                    strSQL &= "ObsContribuinte5=" & Funcoes.aspas(NFCom.DadosNFComLida.ObsContribuinte5) & ","
                    strSQL &= "DataHoraContingencia=" & Funcoes.SQLDate(NFCom.DadosNFComLida.DataHoraContingencia, "S", "datetime") & ","
                    strSQL &= "JustificativaContingencia=" & Funcoes.aspas(NFCom.DadosNFComLida.JustificativaContingencia) & ","
                    strSQL &= "DataHoraGravacao= GETDATE()" & ","
                    strSQL &= "DataHoraImpSPED=null" & ","
                    strSQL &= "UsuarioImpSPED=null" & ","
                    strSQL &= "DataHoraUltimaExclusaoSPED=null"
                    ' The WHERE uses the trimmed key with CaixaEntrada, the same pair the
                    ' existence check matched.
                    strSQL &= " WHERE ChaveAcessoNFCom = " & Funcoes.aspas(NFCom.DadosNFComLida.ChaveAcessoNFCom.Trim)
                    strSQL &= " AND CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
                End If
                cmd_local.CommandText = strSQL 'REALIZA A SQL DAS INFORMACOES DO XML NO BANCO DE DADOS LOCAL
                ' Runs inside TransacaoMaster, so nothing becomes visible before the commit near
                ' the end.
                cmd_local.ExecuteNonQuery()

                '*********************************************************************************************************************
                ' APAGAR TODAS AS LINHAS DE UPDATE ANTERIORES PARA EVITAR DUPLICIDADE DE DADOS NO FINAL DO PROCESSAMENTO DO XML
                strSQL = "DELETE FROM RFDNFComItem"
                ' Items for this key and mailbox are deleted on both insert and update, then
                ' rebuilt from Itens, so after the commit the item rows match the last processed
                ' XML.
                strSQL &= " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
                strSQL &= " AND ChaveAcessoNFCom = " & Funcoes.aspas(NFCom.DadosNFComLida.ChaveAcessoNFCom.Trim)
                cmd_local.CommandText = strSQL
                cmd_local.ExecuteNonQuery()
                '*********************************************************************************************************************

                ' LAÇOS QUE ATUALIZA TODOS OS ITENS NA TABELA NFCOMITEM
                For i = 0 To NFCom.DadosNFComLida.Itens.Count - 1

                    strSQL = "INSERT INTO RFDNFComItem ("
                    strSQL &= "CaixaEntrada,"
                    strSQL &= "ChaveAcessoNFCom,"
                    strSQL &= "Sequencial,"
                    strSQL &= "CodigoProduto,"
                    strSQL &= "Descricao,"
                    strSQL &= "CodigoClassificacao,"
                    strSQL &= "CFOPItem,"
                    strSQL &= "UnidadeMedida,"
                    strSQL &= "QtdeFaturada,"
                    strSQL &= "ValUni,"
                    strSQL &= "ValDesconto,"
                    strSQL &= "ValOutro,"
                    strSQL &= "ValTot,"
                    strSQL &= "infAdProd,"
                    strSQL &= "Tributacao,"
                    strSQL &= "ValorBaseICMS,"
                    strSQL &= "AliquotaICMS,"
                    strSQL &= "ReducaoBaseICMS,"
                    strSQL &= "ValorICMS,"
                    strSQL &= "ValorFCP,"
                    strSQL &= "AliquotaFCP,"
                    strSQL &= "ValorICMSDesonerado,"
                    strSQL &= "cBenef,"
                    strSQL &= "indSN,"
                    strSQL &= "UFDestino,"
                    strSQL &= "ValorBaseICMSUFDestino,"
                    strSQL &= "ValorICMSUFDestino,"
                    strSQL &= "AliquotaUFDestino,"
                    strSQL &= "AliquotaFCPUFDestino,"
                    strSQL &= "ValorFCPUFDestino,"
                    strSQL &= "ValorICMSUFEmissao,"
                    strSQL &= "TributacaoPIS,"
                    strSQL &= "ValorBasePIS,"
                    strSQL &= "AliquotaPIS,"
                    strSQL &= "ValorPIS,"
                    strSQL &= "TributacaoCOFINS,"
                    strSQL &= "ValorBaseCOFINS,"
                    strSQL &= "AliquotaCOFINS,"
                    strSQL &= "ValorCOFINS,"
                    strSQL &= "ValorBaseFUST,"
                    strSQL &= "AliquotaFUST,"
                    strSQL &= "ValorFUST,"
                    strSQL &= "ValorBaseFUNTTEL,"
                    strSQL &= "AliquotaFUNTTEL,"
                    strSQL &= "ValorFUNTTEL,"
                    strSQL &= "ValorPISRetido,"
                    strSQL &= "ValorCOFINSRetido,"
                    strSQL &= "ValorCSLLRetida,"
                    strSQL &= "ValorBaseIRRF,"
                    strSQL &= "ValorIRRFRetido"
                    strSQL &= ") VALUES ("
                    strSQL &= Funcoes.aspas(CaixaEntrada) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.ChaveAcessoNFCom) & ","
                    ' Sequencial is the nItem attribute text read from det.
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.Itens(i).Sequencial) & ","
                    ' Free-text fields (product code, description, unit, infAdProd) go through
                    ' ParseCharXML before quoting; the classification, CFOP and tax-code fields
                    ' are only trimmed.
                    strSQL &= Funcoes.aspas(Funcoes.ParseCharXML(NFCom.DadosNFComLida.Itens(i).CodigoProduto, QuerSubstituirAspasSimplesPorDuplas)) & ","
                    strSQL &= Funcoes.aspas(Funcoes.ParseCharXML(NFCom.DadosNFComLida.Itens(i).Descricao.ToString.Trim, QuerSubstituirAspasSimplesPorDuplas)) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.Itens(i).CodigoClassificacao.ToString.Trim) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.Itens(i).CFOPItem.ToString.Trim) & ","
                    strSQL &= Funcoes.aspas(Funcoes.ParseCharXML(NFCom.DadosNFComLida.Itens(i).UnidadeMedida.ToString.Trim, QuerSubstituirAspasSimplesPorDuplas)) & ","
                    ' Numeric item values have commas turned into dots before SQLDecimal, so
                    ' '1,50' and '1.50' both arrive as '1.50'. Optional values the item lacked are
                    ' passed on as empty strings.
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).QtdeFaturada.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).ValUni.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).ValDesconto.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).ValOutro.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).ValTot.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.aspas(Funcoes.ParseCharXML(NFCom.DadosNFComLida.Itens(i).infAdProd.ToString.Trim, QuerSubstituirAspasSimplesPorDuplas)) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.Itens(i).Tributacao.ToString.Trim) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).ValorBaseICMS.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).AliquotaICMS.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).ReducaoBaseICMS.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).ValorICMS.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).ValorFCP.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).AliquotaFCP.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).ValorICMSDesonerado.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.Itens(i).cBenef.ToString.Trim) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.Itens(i).indSN.ToString.Trim) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.Itens(i).UFDestino.ToString.Trim) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).ValorBaseICMSUFDestino.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).ValorICMSUFDestino.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).AliquotaUFDestino.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).AliquotaFCPUFDestino.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).ValorFCPUFDestino.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).ValorICMSUFEmissao.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.Itens(i).TributacaoPIS.ToString.Trim) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).ValorBasePIS.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).AliquotaPIS.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).ValorPIS.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.aspas(NFCom.DadosNFComLida.Itens(i).TributacaoCOFINS.ToString.Trim) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).ValorBaseCOFINS.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).AliquotaCOFINS.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).ValorCOFINS.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).ValorBaseFUST.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).AliquotaFUST.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).ValorFUST.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).ValorBaseFUNTTEL.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).AliquotaFUNTTEL.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).ValorFUNTTEL.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).ValorPISRetido.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).ValorCOFINSRetido.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).ValorCSLLRetida.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).ValorBaseIRRF.ToString.Replace(",", ".")) & ","
                    strSQL &= Funcoes.SQLDecimal(NFCom.DadosNFComLida.Itens(i).ValorIRRFRetido.ToString.Replace(",", "."))
                    strSQL &= ")"

                    cmd_local.CommandText = strSQL
                    cmd_local.ExecuteNonQuery()

                Next

                ' 20170321  -  Utilização de Store Procedure PrRFDCadastroParticipanteNFCom para lançar/atualizar o cadastro do TicketTSPED
                '                         Nesta versão retirado a gravação direta na tabela RFDCadastroParticipante

                If NFCom.DadosNFComLida.AmbienteSubmetido.Trim = "1" Then

                    ' The participant procedure runs only for tpAmb '1', on the centralizer
                    ' connection inside TransacaoMaster, so an error later rolls it back together
                    ' with the header. A missing tpAmb leaves AmbienteSubmetido empty and skips
                    ' this step.
                    strSQL = "EXEC PrRFDCadastroParticipanteNFCom "
                    strSQL += " @Centralizador = " & Funcoes.aspas(Centralizador) & ","
                    strSQL += " @CaixaEntrada = " & Funcoes.aspas(CaixaEntrada) & ","
                    strSQL += " @ChaveAcessoNFCom = " & Funcoes.aspas(NFCom.DadosNFComLida.ChaveAcessoNFCom)
                    cmd_local.CommandText = strSQL
                    cmd_local.ExecuteNonQuery()

                End If

                ' TicketAberto becomes True only after the ticket procedure succeeds, and
                ' StatusFilaTicket is read only inside the ticket branch, so the check after that
                ' branch can pass only when both happened.
                Dim TicketAberto As Boolean = False
                Dim StatusFilaTicket As String = ""

                'GRAVA LOG DE OPERAÇÃO
                If ArquivoLogOperacao.Trim.Length <> 0 And SomenteBaseSemXML = False Then
                    ' Like most log lines in this method, this one is skipped when
                    ' SomenteBaseSemXML is True.
                    Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Parametros para Abertura do Ticket - CaixaEntrada: " & CaixaEntrada & " / TSPED: " & TSPED & " / Ambiente: " & NFCom.DadosNFComLida.AmbienteSubmetido.Trim & " - Chave: " & NFCom.DadosNFComLida.ChaveAcessoNFCom & " - ACAO: " & Acao, ArquivoLogOperacao)
                End If

                'REALIZA A ABERTURA AUTOMÁTICA DOS TICKETS CASO OS PARAMETROS ABAIXO SEJAM VERDADEIROS
                If Acao = "I" And TSPED = "S" And NFCom.DadosNFComLida.AmbienteSubmetido.Trim = "1" Then 'Caso seja um insert, Caso seja Sped Sim (N / S), Caso seja Tipo de Ambiente Produção

                    ' Tickets are opened only on the first insert of a tpAmb '1' NFCom with TSPED
                    ' 'S'; an update of an existing row never opens another ticket.
                    If ArquivoLogOperacao.Trim.Length <> 0 Then : Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Entrou para Abrir Ticket.", ArquivoLogOperacao) : End If

                    Dim IndOper As String = ""

                    ' IndOper is '0' when the mailbox is not the emitter and '1' when it is,
                    ' matching the entrada/saída choice on the header row.
                    If CaixaEntrada <> NFCom.DadosNFComLida.CNPJCPFEmitente Then
                        IndOper = "0"
                    Else
                        IndOper = "1"
                    End If
                    ' ************************************************************
                    ' REALIZAR VERIFICAÇÃO SE PODE ABRIR TICKET
                    ' NOVA IMPLANTAÇÃO PARA SALVAR A ABERTURA AUTOMÁTICA DOS 
                    ' TURBO SPEDS DE UMA INTERFACE RFD - 22/09/224
                    ' ************************************************************

                    strSQL = "SELECT TicketTSPEDAberturaTicket = isnull(TicketTSPEDAberturaTicket,'P')"
                    ' isnull maps a NULL setting to 'P'. Only 'A' triggers the read-back of the
                    ' ticket further down. The value is read on the ticket connection inside its
                    ' transaction.
                    strSQL &= " FROM RFDCaixaEntrada WITH (NOLOCK)"
                    ' The vbTab characters only act as whitespace in the SQL text.
                    strSQL += " WHERE" & vbTab & "Centralizador" & vbTab & "= " & Funcoes.aspas(Centralizador)
                    strSQL += " AND    Identificacao" & vbTab & "= " & Funcoes.aspas(CaixaEntrada)

                    cmdTicket.CommandText = strSQL
                    StatusFilaTicket = cmdTicket.ExecuteScalar.ToString.Trim

                    If ArquivoLogOperacao.Trim.Length <> 0 Then : Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Status da Fila de TicketTSPEDAberturaTicket: " & StatusFilaTicket, ArquivoLogOperacao) : End If

                    strSQL = "EXEC PrRFDTurboSpedTicket "
                    strSQL += " @Funcao = " & Funcoes.aspas("A") & ","
                    strSQL += " @IND_OPER = " & Funcoes.aspas(IndOper) & ","
                    strSQL += " @TipoArquivo = " & Funcoes.aspas("NCO") & ","
                    strSQL += " @COD_MOD = " & Funcoes.aspas("62") & ","
                    strSQL += " @Centralizador = " & Funcoes.aspas(Centralizador) & ","
                    strSQL += " @CaixaEntrada = " & Funcoes.aspas(CaixaEntrada) & ","
                    ' DataMovimento is the emission stamp parsed with CDate and formatted as
                    ' yyyy/MM/dd. An empty or unparsable DataHoraEmissao makes CDate throw, and
                    ' the whole transmission rolls back.
                    strSQL += " @DataMovimento = " & Funcoes.aspas(Format(CDate(NFCom.DadosNFComLida.DataHoraEmissao), "yyyy/MM/dd")) & ","
                    strSQL &= " @NroFabricacao = NULL,"
                    strSQL &= " @SeqRecepcao = NULL,"
                    strSQL += " @CNPJCPFEmitente = " & Funcoes.aspas(NFCom.DadosNFComLida.CNPJCPFEmitente) & ","
                    strSQL += " @Serie = " & Funcoes.aspas(NFCom.DadosNFComLida.Serie.Trim) & ","
                    strSQL += " @Numero = " & Funcoes.aspas(NFCom.DadosNFComLida.NumeroNFCom) & ","
                    strSQL += " @ChaveAcessoDOC = " & Funcoes.aspas(NFCom.DadosNFComLida.ChaveAcessoNFCom)

                    ' A failing procedure is logged and rethrown with its message only. The outer
                    ' Catch then rolls back all three transactions, so the header and items
                    ' written above are undone as well.
                    Try
                        ' EXECUTAR A SQL PARA ABERTURA DO 'TURBO SPED'
                        cmdTicket.CommandText = strSQL
                        cmdTicket.ExecuteNonQuery()

                        TicketAberto = True

                        If ArquivoLogOperacao.Trim.Length <> 0 Then : Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Abertura do Ticket Efetuada com Sucesso.", ArquivoLogOperacao) : End If

                    Catch ex As Exception

                        mensagema = ex.Message
                        If ArquivoLogOperacao.Trim.Length <> 0 Then : Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Erro na Abertura do Ticket - " & mensagema, ArquivoLogOperacao) : End If
                        Throw New Exception(mensagema) ' então RESSOLTAR A EXECÇÃO!

                    End Try

                End If

                ' When the mailbox setting is 'A', the opened ticket must be found. It is read
                ' back on the same connection inside the ticket transaction, so the uncommitted
                ' row is visible.
                If TicketAberto = True And StatusFilaTicket = "A" Then

                    Dim lwNumeroTicket = ""

                    ' CONSULTAR SE O 'Ticket' ESTA ABERTO
                    strSQL = "SELECT Ticket "
                    strSQL &= " FROM RFDTurboSpedTicket with (nolock)"
                    strSQL &= " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
                    strSQL &= " AND ChaveAcessoDOC = " & Funcoes.aspas(NFCom.DadosNFComLida.ChaveAcessoNFCom)

                    cmdTicket.CommandText = strSQL
                    dr = cmdTicket.ExecuteReader

                    ' Only the first matching ticket row is read, and its number is trimmed text.
                    If dr.Read() Then : lwNumeroTicket = dr("Ticket").ToString.Trim : End If
                    dr.Close()

                    ' CASO O TICKET SEJA ENCONTRADO
                    If Val(lwNumeroTicket) <> 0 Then
                        If ArquivoLogOperacao.Trim.Length <> 0 Then : Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Ticket Aberto com o Nro: " & lwNumeroTicket, ArquivoLogOperacao) : End If
                    Else
                        ' A missing or zero ticket number aborts the whole transmission, which
                        ' also rolls back the ticket procedure's work.
                        Throw New Exception("Ticket Não Econtrado na Verificação após a Abertura do mesmo")
                    End If

                End If

                ' VERIFICA SE DEVEMOS GRAVAR O XML DA NFCOM NA BASE DE ARMAZENAMENTO DO ARCXML
                If Not SomenteBaseSemXML Then

                    ' GRAVA LOG DE OPERAÇÃO
                    If ArquivoLogOperacao.Trim.Length <> 0 Then : Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "XML do NFCom Sera Armazenado na base ARC.", ArquivoLogOperacao) : End If

                    ' SQL DE EXECUÇÃO DE SALVAR O XML DA NOTA FISCAL DE COMUNICAÇÃO
                    strSQL = "EXEC PrRFDNFCom "
                    ' PrRFDNFCom on the archive connection receives the ConteudoXML parameter
                    ' passed to this method, not DadosNFComLida.ConteudoXML. The date parameter
                    ' uses the 'date' form of the emission stamp.
                    strSQL += " @CaixaEntrada" & vbTab & "  = " & Funcoes.aspas(CaixaEntrada) & ","
                    strSQL += " @ChaveAcessoNFE  = " & Funcoes.aspas(NFCom.DadosNFComLida.ChaveAcessoNFCom) & ","
                    strSQL += " @DataEmissao" & vbTab & "  = " & Funcoes.SQLDate(NFCom.DadosNFComLida.DataHoraEmissao, "S", "date") & ","
                    strSQL += " @ConteudoXML" & vbTab & "  = " & Funcoes.aspas(ConteudoXML)
                    cmd_ARCXML.CommandText = strSQL
                    cmd_ARCXML.ExecuteNonQuery()

                    ' CERTIFICAR SE O XML FOI CRIADO
                    strSQL = "SELECT ChaveAcessoNFE, CaixaEntrada "
                    ' The read-back runs inside TransacaoDB_ARCXML, so it sees the row the
                    ' procedure has just written. No row means the archive step failed, and
                    ' everything is rolled back.
                    strSQL &= " FROM NFCom with (nolock)"
                    strSQL &= " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
                    strSQL &= " AND ChaveAcessoNFE = " & Funcoes.aspas(NFCom.DadosNFComLida.ChaveAcessoNFCom)
                    cmd_ARCXML.CommandText = strSQL
                    dr = cmd_ARCXML.ExecuteReader
                    If dr.Read = False Then
                        ' The reader is closed before throwing so that the Catch can roll back and
                        ' close this connection.
                        dr.Close()
                        Throw New Exception("Erro ao Certificar XML da NFCom na Base ARCNFE")
                    End If

                    dr.Close()

                    If ArquivoLogOperacao.Trim.Length <> 0 Then : Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "XML da NFCom Guardado e Certificado com Sucesso!", ArquivoLogOperacao) : End If

                End If


                ' GRAVAÇÃO DO COMMIT NO ARQUIVO LOCAL E DB2.
                TransacaoMaster.Commit()

                ' Commits run in the order centralizer, ticket, archive, and they are not atomic
                ' across databases. If a later commit fails, the earlier ones stay committed, and
                ' the Catch skips their rollback because a finished transaction reports no
                ' Connection.
                If ArquivoLogOperacao.Trim.Length <> 0 And SomenteBaseSemXML = False Then : Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Commit na conexao DB (Centralizador) com Sucesso!", ArquivoLogOperacao) : End If

                TransacaoDBTicket.Commit()

                If ArquivoLogOperacao.Trim.Length <> 0 And SomenteBaseSemXML = False Then : Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Commit na conexao conexao DB2 (Abertura de Ticket) com Sucesso!", ArquivoLogOperacao) : End If

                TransacaoDB_ARCXML.Commit()

                If ArquivoLogOperacao.Trim.Length <> 0 And SomenteBaseSemXML = False Then : Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Commit na conexao DBX (Guarda do XML) com Sucesso!", ArquivoLogOperacao) : End If

                If ArquivoLogOperacao.Trim.Length <> 0 And SomenteBaseSemXML = False Then : Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Commit Total da Transacao do NFCom Efetuado com Sucesso!", ArquivoLogOperacao) : End If

                ' Connections are closed only after all three commits succeed.
                If ConexaoDB_Local.State = ConnectionState.Open Then : ConexaoDB_Local.Close() : End If
                If ConexaoDB_Ticket.State = ConnectionState.Open Then : ConexaoDB_Ticket.Close() : End If
                If ConexaoDB_ARCXML.State = ConnectionState.Open Then : ConexaoDB_ARCXML.Close() : End If

                ' Destruir o Objeto
                cmd_local = Nothing
                ' cmdTicket and cmd_ARCXML are cleared only on success, right before the loop
                ' exits, so a retry pass still finds them.
                cmdTicket = Nothing
                cmd_ARCXML = Nothing

                If ArquivoLogOperacao.Trim.Length <> 0 And SomenteBaseSemXML = False Then : Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Transmissão NFCom Concluída", ArquivoLogOperacao) : End If

                ' Success clears the flag even when the first pass had set it.
                ProblemaCelera = False

            Catch MSG As Exception

                ' strSQL holds the statement built last when the error occurred, so the message
                ' names the SQL that failed, or the previous statement when the failure came
                ' before a new one was built.
                Dim NumeroMensagemErro As String = MSG.Message
                Dim NumeroMensagemEnviarBaseLocal As String = "Mensagem do Processamento: " & NumeroMensagemErro & " -> SQL: " & strSQL

                ' The combined message is logged before any rollback, so the log keeps it even if
                ' a rollback throws.
                If ArquivoLogOperacao.Trim.Length <> 0 Then : Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, NumeroMensagemEnviarBaseLocal, ArquivoLogOperacao) : End If

                ' NÃO GRAVAR NA BASE NENHUM DADO DESTA TRANSAÇÃO.
                If ConexaoDB_Local.State = ConnectionState.Open AndAlso TransacaoMaster IsNot Nothing AndAlso TransacaoMaster.Connection IsNot Nothing Then : TransacaoMaster.Rollback() : End If
                ' Each rollback needs an open connection and a transaction that still has a
                ' Connection. A committed or already rolled-back transaction reports Nothing
                ' there, and the variable itself is Nothing on the first pass if opening failed
                ' before BeginTransaction.
                If ConexaoDB_Ticket.State = ConnectionState.Open AndAlso TransacaoDBTicket IsNot Nothing AndAlso TransacaoDBTicket.Connection IsNot Nothing Then : TransacaoDBTicket.Rollback() : End If
                If ConexaoDB_ARCXML.State = ConnectionState.Open AndAlso TransacaoDB_ARCXML IsNot Nothing AndAlso TransacaoDB_ARCXML.Connection IsNot Nothing Then : TransacaoDB_ARCXML.Rollback() : End If

                If ConexaoDB_Local.State = ConnectionState.Open Then : ConexaoDB_Local.Close() : End If
                If ConexaoDB_Ticket.State = ConnectionState.Open Then : ConexaoDB_Ticket.Close() : End If
                If ConexaoDB_ARCXML.State = ConnectionState.Open Then : ConexaoDB_ARCXML.Close() : End If

                ' Messages containing EXCEDIDO, TEMPO, TIMEOUT, DEADLOCK or BROKEN in any case, or
                ' DBNETLIB or SQLOLEDB in exactly that case, count as transient. Example: 'Timeout
                ' expired' matches TIMEOUT after ToUpper.
                If InStr(NumeroMensagemErro.ToUpper(), "EXCEDIDO") <> 0 Or
                     InStr(NumeroMensagemErro.ToUpper(), "TEMPO") <> 0 Or
                       InStr(NumeroMensagemErro.ToUpper(), "TIMEOUT") <> 0 Or
                             InStr(NumeroMensagemErro.ToUpper(), "DEADLOCK") <> 0 Or
                              InStr(NumeroMensagemErro.ToUpper(), "BROKEN") <> 0 Or
                                InStr(NumeroMensagemErro, "DBNETLIB") <> 0 Or
                                    InStr(NumeroMensagemErro, "SQLOLEDB") <> 0 Then

                    ' Set for every transient error, including a second one that ends in the
                    ' Throw, so the caller can tell these apart from data errors even when an
                    ' exception is raised.
                    ProblemaCelera = True
                    If PrimeiraTentativaTransmissao Then

                        PrimeiraTentativaTransmissao = False
                        If ArquivoLogOperacao.Trim.Length <> 0 Then : Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Mensagem do Processamento: Tentar Inserir no Banco de Dados Mais uma Vez.", ArquivoLogOperacao) : End If

                        ' Continue Do restarts the loop, which closes and reopens all three
                        ' connections and repeats every step from the existence check onward.
                        Continue Do

                    End If

                Else

                    ' Errors that are not transient are never retried.
                    ProblemaCelera = False

                End If

                ' Raised on a second transient failure or on any other error; the message carries
                ' the SQL text that was being run.
                Throw New Exception(NumeroMensagemEnviarBaseLocal)

            End Try

            ' Reached only after a successful pass. A retry leaves through Continue Do above, and
            ' a failure leaves through the Throw.
            Exit Do

        Loop

    End Sub

#Region "Classe DadosNFCom"
    ''' <summary>
    ''' Flat holder of header values as text. Every field starts as an empty string, so a tag the
    ''' XML lacks leaves an empty value rather than Nothing, and the SQL builders can trim or quote
    ''' any field without checks.
    ''' </summary>
    Public Class DadosNFCom

        ''' <summary>
        ''' The full XML text as parsed, whichever input route LeituraXML used.
        ''' </summary>
        Public ConteudoXML As String = ""
        ''' <summary>
        ''' Digits of the infNFCom Id with the 'NFCom' prefix removed. This is the key used in
        ''' RFDNFCom, RFDNFComItem, the ticket lookups and the archive lookups.
        ''' </summary>
        Public ChaveAcessoNFCom As String = ""
        Public Serie As String = ""
        Public NumeroNFCom As String = ""
        ''' <summary>
        ''' Text shaped 'yyyy/MM/dd HH:mm:ss' built from dhEmi, not a date value.
        ''' </summary>
        Public DataHoraEmissao As String = ""
        Public FinalidadeNFCom As String = ""
        Public TipoFaturamentoNFCom As String = ""
        Public IndicadorServicoPrePago As String = ""
        ''' <summary>
        ''' tpAmb text. Only '1' enables the participant procedure and ticket opening.
        ''' </summary>
        Public AmbienteSubmetido As String = ""
        Public ModeloDocumento As String = ""
        ''' <summary>
        ''' Same format as DataHoraEmissao; empty when dhCont is absent.
        ''' </summary>
        Public DataHoraContingencia As String = ""
        Public JustificativaContingencia As String = ""
        ' Emitente
        Public CNPJCPFEmitente As String = ""
        Public RazaoSocialEmitente As String = ""
        Public IEEmitente As String = ""
        Public CRTEmitente As String = ""
        Public EnderecoEmitente As String = ""
        Public NroEmitente As String = ""
        Public ComplementoEmitente As String = ""
        Public BairroEmitente As String = ""
        Public CodigoCidadeEmitente As String = ""
        Public CidadeEmitente As String = ""
        Public CEPEmitente As String = ""
        Public UFEmitente As String = ""
        ' Destinatário
        Public CNPJCPFDestinatario As String = ""
        Public RazaoSocialDestinatario As String = ""
        Public idOutrosDestinatario As String = ""
        Public indIEDestDestinatario As String = ""
        Public IEDestinatario As String = ""
        Public IMDestinatario As String = ""
        Public EnderecoDestinatario As String = ""
        Public NroDestinatario As String = ""
        Public ComplementoDestinatario As String = ""
        Public BairroDestinatario As String = ""
        Public CodigoCidadeDestinatario As String = ""
        Public CidadeDestinatario As String = ""
        Public CEPDestinatario As String = ""
        Public UFDestinatario As String = ""
        ' Assinante
        Public IdentificacaoAssinante As String = ""
        Public TipoAssinante As String = ""
        Public TipoServicoUtilizado As String = ""
        ' NFCom Referenciada
        Public ChaveAcessoNFComReferenciada As String = ""
        ''' <summary>
        ''' Filled only from a gNF group. A reference given as chNFCom leaves these empty.
        ''' </summary>
        Public CNPJEmitenteNFReferenciada As String = ""
        Public ModeloNFReferenciada As String = ""
        Public SerieNFReferenciada As String = ""
        Public NumeroNFReferenciada As String = ""
        Public CompetenciaEmissaoNFReferenciada As String = ""
        Public Hash115NFReferenciada As String = ""
        Public MotivoSubstituicaoNFReferenciada As String = ""
        ' Totais
        Public TotalProduto As String = ""
        ''' <summary>
        ''' Totals keep the XML's text and are quoted, not converted, when written to RFDNFCom.
        ''' </summary>
        Public TotalBaseICMS As String = ""
        Public TotalICMS As String = ""
        Public TotalICMSDesonerado As String = ""
        Public TotalFCP As String = ""
        Public TotalCOFINS As String = ""
        Public TotalPIS As String = ""
        Public TotalFUNTTEL As String = ""
        Public TotalFUST As String = ""
        Public TotalPISRetido As String = ""
        Public TotalCOFINSRetido As String = ""
        Public TotalCSLLRetida As String = ""
        Public TotalIRRFRetido As String = ""
        Public TotalDesconto As String = ""
        Public TotalOutros As String = ""
        Public ValorTotal As String = ""
        ' Dados Fatura
        Public CompetenciaFatura As String = ""
        ''' <summary>
        ''' Invoice dates keep the XML text and pass through SQLDate with the 'date' form when
        ''' written.
        ''' </summary>
        Public DataVencimentoFatura As String = ""
        Public DataPeriodoUsoInicialFatura As String = ""
        Public DataPeriodoUsoFinalFatura As String = ""
        ' Endereço Fatura
        Public EnderecoFatura As String = ""
        Public NroEnderecoFatura As String = ""
        Public ComplementoFatura As String = ""
        Public BairroFatura As String = ""
        Public CodigoCidadeFatura As String = ""
        Public CidadeFatura As String = ""
        Public CEPFatura As String = ""
        Public UFFatura As String = ""
        ' Outras Informações
        Public autXML As String = ""
        ' Informações Fisco
        Public ObsFisco As String = ""
        ''' <summary>
        ''' Holds the first infCpl. The next fields hold the second to fifth entries, and any beyond
        ''' the fifth are dropped.
        ''' </summary>
        Public ObsContribuinte1 As String = ""
        Public ObsContribuinte2 As String = ""
        Public ObsContribuinte3 As String = ""
        Public ObsContribuinte4 As String = ""
        Public ObsContribuinte5 As String = ""
        ' Lista de Itens do XML
        Public Itens As New List(Of ItemNFCom)

    End Class
#End Region

    ''' <summary>
    ''' Per-item holder, one per det element, appended to DadosNFCom.Itens. All fields are text
    ''' defaulting to empty, so the ToString, Trim and Replace calls in the item INSERT also work
    ''' for tags an item did not carry.
    ''' </summary>
    Public Class ItemNFCom
        ''' <summary>
        ''' nItem attribute text, written to the Sequencial column.
        ''' </summary>
        Public Sequencial As String = ""
        Public CodigoProduto As String = ""
        Public Descricao As String = ""
        Public CodigoClassificacao As String = ""
        Public CFOPItem As String = ""
        Public UnidadeMedida As String = ""
        ''' <summary>
        ''' Numeric values keep the XML text. The item INSERT turns commas into dots and hands them
        ''' to SQLDecimal.
        ''' </summary>
        Public QtdeFaturada As String = ""
        Public ValUni As String = ""
        Public ValDesconto As String = ""
        Public ValOutro As String = ""
        Public ValTot As String = ""
        Public infAdProd As String = ""
        ''' <summary>
        ''' CST of the ICMS group read last for this item, ICMSSN included.
        ''' </summary>
        Public Tributacao As String = ""
        Public ValorBaseICMS As String = ""
        Public AliquotaICMS As String = ""
        Public ReducaoBaseICMS As String = ""
        Public ValorICMS As String = ""
        ''' <summary>
        ''' Filled together with ValorFCP from ICMS00 or ICMS20 when pFCP is present.
        ''' </summary>
        Public AliquotaFCP As String = ""
        Public ValorFCP As String = ""
        ''' <summary>
        ''' Filled together with cBenef from ICMS20, ICMS40 or ICMS51 when vICMSDeson is present.
        ''' </summary>
        Public ValorICMSDesonerado As String = ""
        Public cBenef As String = ""
        Public indSN As String = ""
        ''' <summary>
        ''' Taken from the cUFDest attribute of ICMSUFDest, not from a child element.
        ''' </summary>
        Public UFDestino As String = ""
        Public ValorBaseICMSUFDestino As String = ""
        Public ValorICMSUFDestino As String = ""
        Public AliquotaUFDestino As String = ""
        Public AliquotaFCPUFDestino As String = ""
        Public ValorFCPUFDestino As String = ""
        Public ValorICMSUFEmissao As String = ""
        Public TributacaoPIS As String = ""
        Public ValorBasePIS As String = ""
        Public AliquotaPIS As String = ""
        Public ValorPIS As String = ""
        Public TributacaoCOFINS As String = ""
        Public ValorBaseCOFINS As String = ""
        Public AliquotaCOFINS As String = ""
        Public ValorCOFINS As String = ""
        Public ValorBaseFUST As String = ""
        Public AliquotaFUST As String = ""
        Public ValorFUST As String = ""
        Public ValorBaseFUNTTEL As String = ""
        Public AliquotaFUNTTEL As String = ""
        Public ValorFUNTTEL As String = ""
        ''' <summary>
        ''' The retained values below come from the item's retTrib group, apart from the header
        ''' totals.
        ''' </summary>
        Public ValorPISRetido As String = ""
        Public ValorCOFINSRetido As String = ""
        Public ValorCSLLRetida As String = ""
        Public ValorBaseIRRF As String = ""
        Public ValorIRRFRetido As String = ""

    End Class

End Class

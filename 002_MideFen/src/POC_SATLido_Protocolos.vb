' Reads one fiscal coupon XML document, given as a file path or as a string, and turns it into a
' header structure plus two DataTables of header and item rows. The constructor defines the table
' columns and blanks the header fields. LeituraXML then clears the rows and streams every node
' with an XmlTextReader. Element nodes switch a set of section flags, and text nodes are routed by
' those flags and the last element name into nfeHeader or into the item row being built. Rows are
' committed, empty PIS/COFINS codes are defaulted, and the raw XML text is stored under the normal
' or the cancellation field. Callers read tabItens, tabHeader and nfeHeader after the call, and
' one instance holds only the results of its most recent call.
Imports System.Xml
Public Class POC_SATLido_Protocolos
    ''' <summary>
    ''' Helper instance that LeituraXML uses only to pass each node's value through ParseCharXML
    ''' before the value is examined.
    ''' </summary>
    Private Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' Item table with one row per product or service. The row at index 0 is the placeholder
    ''' committed when the first cProd text is met, so real items start at index 1.
    ''' </summary>
    Public tabItens As New DataTable
    ''' <summary>
    ''' Header table with a subset of nfeHeader's fields. After a normal read it has a blank row at
    ''' index 0 and the filled row after it, for the same placeholder reason as the item table.
    ''' </summary>
    Public tabHeader As New DataTable
    ''' <summary>
    ''' Structure held as a field, so member assignments such as nfeHeader.Status = "7" change this
    ''' instance's copy in place. A caller that copies it into a local gets a snapshot that later
    ''' calls won't update.
    ''' </summary>
    Public nfeHeader As New POC_SATLido_Protocolos.NFEEstrutura

    Public Sub New()
        ' Columns are added with no DataType, so each defaults to String. Every amount, rate and
        ' quantity is therefore stored as the trimmed text from the XML, with no numeric parsing.
        tabItens.Columns.Add("TipoItem")
        tabItens.Columns.Add("CodigoProduto")
        tabItens.Columns.Add("EAN")
        tabItens.Columns.Add("NCM")
        tabItens.Columns.Add("Descricao")
        tabItens.Columns.Add("Unidade")
        tabItens.Columns.Add("Qtde")
        tabItens.Columns.Add("ValUni")
        tabItens.Columns.Add("ValBrt")
        tabItens.Columns.Add("DescontoItem")
        tabItens.Columns.Add("ValorOutrasItem")
        tabItens.Columns.Add("vRatDesc")
        tabItens.Columns.Add("vRatAcr")
        tabItens.Columns.Add("ValTot")
        tabItens.Columns.Add("CFOPItem")
        tabItens.Columns.Add("OrigemMercadoria")
        tabItens.Columns.Add("Tributacao")
        tabItens.Columns.Add("ValorBaseICMS")
        tabItens.Columns.Add("ICMS")
        tabItens.Columns.Add("ValorICMS")
        tabItens.Columns.Add("TributacaoPIS")
        tabItens.Columns.Add("ValorBasePIS")
        tabItens.Columns.Add("PIS")
        tabItens.Columns.Add("ValorPIS")
        tabItens.Columns.Add("TributacaoCOFINS")
        tabItens.Columns.Add("ValorBaseCOFINS")
        tabItens.Columns.Add("COFINS")
        tabItens.Columns.Add("ValorCOFINS")
        tabItens.Columns.Add("CodigoServicoISS")
        tabItens.Columns.Add("ISSQNvDeduc")
        tabItens.Columns.Add("ISSQNvBC")
        tabItens.Columns.Add("ISS")
        tabItens.Columns.Add("ValorISS")
        tabItens.Columns.Add("infAdProd")
        tabItens.Columns.Add("xCampoDet")
        tabItens.Columns.Add("xTextoDet")
        tabItens.Columns.Add("qTrib")

        ' Every header field starts as an empty string rather than Nothing, so callers can
        ' concatenate or Trim them before any read without a null check.
        nfeHeader.CaixaEntrada = ""
        nfeHeader.ChaveAcessoNFE = ""
        nfeHeader.ChaveAcessoNFECanceladora = ""
        nfeHeader.nserieSAT = ""
        nfeHeader.NumeroNFE = ""
        nfeHeader.ModeloDocumento = ""
        nfeHeader.DataEmissao = ""
        nfeHeader.HoraEmissao = ""
        nfeHeader.numeroCaixa = ""
        ' "4" marks a normal document. LeituraXML resets it to "4" on each call and changes it to
        ' "7" only when a non-empty chCanc attribute is found.
        nfeHeader.Status = "4"
        nfeHeader.CnpjCpf = ""
        nfeHeader.RazaoSocial = ""
        nfeHeader.ValorICMS = ""
        nfeHeader.TotalProduto = ""
        nfeHeader.ValorOutras = ""
        nfeHeader.Desconto = ""
        nfeHeader.TotalPIS = ""
        nfeHeader.TotalCOFINS = ""
        nfeHeader.TotalPISST = ""
        nfeHeader.TotalCOFINSST = ""
        nfeHeader.TotalServicos = ""
        nfeHeader.ValorISS = ""
        nfeHeader.TotalPISServicos = ""
        nfeHeader.TotalCOFINSServicos = ""
        nfeHeader.TotalPISServicosST = ""
        nfeHeader.TotalCOFINSServicosST = ""
        nfeHeader.vDescSubtot = ""
        nfeHeader.vAcresSubtot = ""
        nfeHeader.vCFeLei12741 = ""
        nfeHeader.ValorTotal = ""
        nfeHeader.ObsContribuinte = ""
        nfeHeader.VersaoNF = ""
        nfeHeader.ConteudoXML = ""
        nfeHeader.ConteudoXMLCanc = ""
        nfeHeader.AmbienteSubmetido = ""

        ' The header table has no column for every nfeHeader field. Only these eight are copied
        ' into the row by LeituraXML.
        tabHeader.Columns.Add("CaixaEntrada")
        tabHeader.Columns.Add("nserieSAT")
        tabHeader.Columns.Add("NumeroNFE")
        tabHeader.Columns.Add("DataEmissao")
        tabHeader.Columns.Add("HoraEmissao")
        tabHeader.Columns.Add("ChaveAcessoNFE")
        tabHeader.Columns.Add("ChaveAcessoNFECanceladora")
        tabHeader.Columns.Add("ValorTotal")
    End Sub

    ''' <summary>
    ''' Arquivo takes precedence: when it is non-blank the file at that path is parsed and
    ''' ConteudoArquivoXML is ignored. When Arquivo is blank, the XML text in ConteudoArquivoXML is
    ''' parsed instead. Arquivo must not be Nothing, since .Trim is called on it. Any failure
    ''' surfaces as a plain Exception with a Portuguese message naming the file.
    ''' </summary>
    Public Sub LeituraXML(Arquivo As String, ConteudoArquivoXML As String)
        Dim xmlRow As DataRow
        Dim xmlRowNFE As DataRow
        ' These first rows are created before any XML is read. Each becomes the placeholder row
        ' committed on the first cProd or infCFe, which is why the tables begin with a mostly
        ' empty row.
        xmlRow = tabItens.NewRow()
        xmlRowNFE = tabHeader.NewRow()

        ' Rows are cleared on each call, and Status and the cancelling key are reset, but the rest
        ' of nfeHeader is not. Fields missing from this input keep the values from an earlier call.
        nfeHeader.Status = "4"
        ' Cleared here so a cancellation key from an earlier call can't leak into a normal
        ' document, since the key is set only when chCanc is present.
        nfeHeader.ChaveAcessoNFECanceladora = ""
        tabItens.Rows.Clear()
        tabHeader.Rows.Clear()

        Dim lbide, lbEmit, lbDest, lbICMSTot, lbISSQNTot, lbinfAdic, lbProd, lbImpostoICMS, lbImpostoPIS, lbImpostoCofins, lbIssqn, _
        lbpag As Boolean
        Dim xmlLeitor As Xml.XmlTextReader

        Try
            ' Whitespace-only paths count as blank, so "   " selects the string input.
            If Arquivo.Trim.Length <> 0 Then
                xmlLeitor = New XmlTextReader(Arquivo)
            Else
                xmlLeitor = New XmlTextReader(New System.IO.StringReader(ConteudoArquivoXML))
            End If
        Catch ex As Exception
            ' Errors from building the reader are replaced by a generic message, and the original
            ' exception's message is not included here.
            Dim MsgErro As String
            MsgErro = "Problemas no Arquivo: " & Arquivo & " não tem um Formato XML Válido para ser Lido - Caixa de Entrada <indefinida> neste Ponto do Erro"
            Throw New Exception(MsgErro)
        End Try
        ' With no resolver, external references such as a DTD are not fetched while reading.
        xmlLeitor.XmlResolver = Nothing

        ' The flags mark which section the reader is inside. An Element start sets one flag and
        ' clears the rest, and the flag stays set until another listed element starts. Unlisted
        ' child elements, such as vBC under ICMSTot, therefore inherit their parent's section.
        ' lbinfAdic is not initialised here and starts as False by default.
        lbide = False
        lbEmit = False
        lbDest = False
        lbICMSTot = False
        lbISSQNTot = False
        lbProd = False
        lbImpostoICMS = False
        lbImpostoPIS = False
        lbImpostoCofins = False
        lbIssqn = False
        lbpag = False

        Try
            Dim vElemento As String = ""
            ' A single forward pass. Element nodes update vElemento and the section flags. Text
            ' nodes are interpreted using the most recent element name, which stays in force until
            ' the next element start.
            While (xmlLeitor.Read())
                Dim vConteudo As String

                vConteudo = xmlLeitor.Value
                ' Each node value, of any node type, is handed to ParseCharXML before the node
                ' type is tested. vConteudo is what the text branch later trims and stores.
                Funcoes.ParseCharXML(vConteudo, True)
                If xmlLeitor.NodeType = XmlNodeType.Element Then
                    ' Names are trimmed and upper-cased, and each literal is upper-cased before
                    ' comparison, so matching ignores case. For example, both "infcfe" and
                    ' "infCFe" select the first branch.
                    vElemento = xmlLeitor.Name.Trim.ToUpper
                    If vElemento = "infCFe".ToUpper Then
                        nfeHeader.ChaveAcessoNFE = xmlLeitor.Item("Id")
                        ' Mid is 1-based: it drops the first three characters of the Id attribute
                        ' and keeps the next 44. A shorter Id yields whatever remains after
                        ' position 3.
                        nfeHeader.ChaveAcessoNFE = Mid(nfeHeader.ChaveAcessoNFE, 4, 44)
                        nfeHeader.VersaoNF = xmlLeitor.Item("versao")
                        If xmlLeitor.GetAttribute("chCanc") IsNot Nothing Then
                            If xmlLeitor.Item("chCanc").Trim.Length <> 0 Then
                                ' For a cancellation document the keys swap roles. The document's
                                ' own Id key moves to ChaveAcessoNFECanceladora, and
                                ' ChaveAcessoNFE takes the cancelled document's key from chCanc,
                                ' cut the same way with Mid(…, 4, 44). Status becomes "7", which
                                ' later routes the raw XML to ConteudoXMLCanc.
                                nfeHeader.ChaveAcessoNFECanceladora = nfeHeader.ChaveAcessoNFE
                                nfeHeader.ChaveAcessoNFE = xmlLeitor.Item("chCanc")
                                nfeHeader.ChaveAcessoNFE = Mid(nfeHeader.ChaveAcessoNFE, 4, 44)
                                nfeHeader.Status = "7"
                            End If
                        End If

                        ' grava o registro REG 0 no Cabeçalho
                        tabHeader.Rows.Add(xmlRowNFE)
                        ' The row committed just above is the one created at the start of the
                        ' call, still blank. The fresh row that replaces it receives the keys here
                        ' and the ide and total fields later, and is committed after the loop.
                        xmlRowNFE = tabHeader.NewRow()
                        xmlRowNFE.Item("ChaveAcessoNFE") = nfeHeader.ChaveAcessoNFE
                        xmlRowNFE.Item("ChaveAcessoNFECanceladora") = nfeHeader.ChaveAcessoNFECanceladora
                    ElseIf vElemento = "obsFiscoDet".ToUpper Then
                        ' Reads the first attribute by position, whatever its name, and stores it
                        ' on the item row currently being built.
                        If xmlLeitor.GetAttribute(0) IsNot Nothing Then
                            xmlRow("xCampoDet") = xmlLeitor.GetAttribute(0).Trim
                        End If
                    ElseIf vElemento = "ide".ToUpper Then
                        ' ide starts the identification section. All other flags are cleared so
                        ' text under it is not also routed to item or total fields.
                        lbide = True
                        lbEmit = False
                        lbDest = False
                        lbICMSTot = False
                        lbISSQNTot = False
                        lbinfAdic = False
                        lbProd = False
                        lbImpostoICMS = False
                        lbImpostoPIS = False
                        lbImpostoCofins = False
                        lbIssqn = False
                        lbpag = False
                    ElseIf vElemento = "emit".ToUpper Then
                        lbide = False
                        lbEmit = True
                        lbDest = False
                        lbICMSTot = False
                        lbISSQNTot = False
                        lbinfAdic = False
                        lbProd = False
                        lbImpostoICMS = False
                        lbImpostoPIS = False
                        lbImpostoCofins = False
                        lbIssqn = False
                        lbpag = False
                    ElseIf vElemento = "dest".ToUpper Then
                        lbide = False
                        lbEmit = False
                        lbDest = True
                        lbICMSTot = False
                        lbISSQNTot = False
                        lbinfAdic = False
                        lbProd = False
                        lbImpostoICMS = False
                        lbImpostoPIS = False
                        lbImpostoCofins = False
                        lbIssqn = False
                        lbpag = False
                    ElseIf vElemento = "ICMSTot".ToUpper Then
                        lbide = False
                        lbEmit = False
                        lbDest = False
                        lbICMSTot = True
                        lbISSQNTot = False
                        lbinfAdic = False
                        lbProd = False
                        lbImpostoICMS = False
                        lbImpostoPIS = False
                        lbImpostoCofins = False
                        lbIssqn = False
                        lbpag = False
                    ElseIf vElemento = "ISSQNtot".ToUpper Then
                        lbide = False
                        lbEmit = False
                        lbDest = False
                        lbICMSTot = False
                        lbISSQNTot = True
                        lbinfAdic = False
                        lbProd = False
                        lbImpostoICMS = False
                        lbImpostoPIS = False
                        lbImpostoCofins = False
                        lbIssqn = False
                        lbpag = False
                    ElseIf vElemento = "infAdic".ToUpper Then
                        lbide = False
                        lbEmit = False
                        lbDest = False
                        lbICMSTot = False
                        lbISSQNTot = False
                        lbinfAdic = True
                        lbProd = False
                        lbImpostoICMS = False
                        lbImpostoPIS = False
                        lbImpostoCofins = False
                        lbIssqn = False
                        lbpag = False
                    ElseIf vElemento = "prod".ToUpper Then
                        lbide = False
                        lbEmit = False
                        lbDest = False
                        lbICMSTot = False
                        lbISSQNTot = False
                        lbinfAdic = False
                        lbProd = True
                        lbImpostoICMS = False
                        lbImpostoPIS = False
                        lbImpostoCofins = False
                        lbIssqn = False
                        lbpag = False
                    ElseIf vElemento = "ICMS".ToUpper Then
                        lbide = False
                        lbEmit = False
                        lbDest = False
                        lbICMSTot = False
                        lbISSQNTot = False
                        lbinfAdic = False
                        lbProd = False
                        lbImpostoICMS = True
                        lbImpostoPIS = False
                        lbImpostoCofins = False
                        lbIssqn = False
                        lbpag = False
                    ElseIf vElemento = "PIS".ToUpper Then
                        lbide = False
                        lbEmit = False
                        lbDest = False
                        lbICMSTot = False
                        lbISSQNTot = False
                        lbinfAdic = False
                        lbProd = False
                        lbImpostoICMS = False
                        lbImpostoPIS = True
                        lbImpostoCofins = False
                        lbIssqn = False
                        lbpag = False
                    ElseIf vElemento = "COFINS".ToUpper Then
                        lbide = False
                        lbEmit = False
                        lbDest = False
                        lbICMSTot = False
                        lbISSQNTot = False
                        lbinfAdic = False
                        lbProd = False
                        lbImpostoPIS = False
                        lbImpostoCofins = True
                        lbIssqn = False
                        lbpag = False
                    ElseIf vElemento = "ISSQN".ToUpper Then
                        lbide = False
                        lbEmit = False
                        lbDest = False
                        lbICMSTot = False
                        lbISSQNTot = False
                        lbinfAdic = False
                        lbProd = False
                        lbImpostoICMS = False
                        lbImpostoPIS = False
                        lbImpostoCofins = False
                        lbIssqn = True
                        lbpag = False
                    ElseIf vElemento = "pgto".ToUpper Then
                        lbide = False
                        lbEmit = False
                        lbDest = False
                        lbICMSTot = False
                        lbISSQNTot = False
                        lbinfAdic = False
                        lbProd = False
                        lbImpostoICMS = False
                        lbImpostoPIS = False
                        lbImpostoCofins = False
                        lbIssqn = False
                        lbpag = True
                    End If
                ElseIf xmlLeitor.NodeType = XmlNodeType.Text Then
                    ' Only the ide branch mirrors its values into the header row, and it does so
                    ' after every text node in the section. The row therefore ends up with the
                    ' last value seen for each field.
                    If lbide = True Then
                        If vElemento = "mod".ToUpper Then
                            nfeHeader.ModeloDocumento = vConteudo.Trim
                        ElseIf vElemento = "nserieSAT".ToUpper Then
                            nfeHeader.nserieSAT = vConteudo.Trim
                        ElseIf vElemento = "nCFe".ToUpper Then
                            nfeHeader.NumeroNFE = vConteudo.Trim
                        ElseIf vElemento = "dEmi".ToUpper Then
                            ' Converts an 8-character value by position: characters 1–4, 5–6 and
                            ' 7–8 joined with "/". Shorter input gives shorter pieces rather than
                            ' an error.
                            nfeHeader.DataEmissao = Mid(vConteudo.Trim, 1, 4) & "/" & Mid(vConteudo.Trim, 5, 2) & "/" & Mid(vConteudo.Trim, 7, 2)
                        ElseIf vElemento = "hEmi".ToUpper Then
                            ' Same positional split for time, for example "123456" becomes
                            ' "12:34:56".
                            nfeHeader.HoraEmissao = Mid(vConteudo.Trim, 1, 2) & ":" & Mid(vConteudo.Trim, 3, 2) & ":" & Mid(vConteudo.Trim, 5, 2)
                        ElseIf vElemento = "tpAmb".ToUpper Then
                            nfeHeader.AmbienteSubmetido = vConteudo.Trim
                        ElseIf vElemento = "numeroCaixa".ToUpper Then
                            ' Val reads leading digits and gives 0 for non-numeric text, then pads
                            ' to three digits. For example, "7" becomes "007", "12a" becomes "012"
                            ' and "x" becomes "000".
                            nfeHeader.numeroCaixa = Format(Val(vConteudo.Trim), "000")
                        End If
                        xmlRowNFE.Item("nserieSAT") = nfeHeader.nserieSAT
                        xmlRowNFE.Item("NumeroNFE") = nfeHeader.NumeroNFE
                        xmlRowNFE.Item("DataEmissao") = nfeHeader.DataEmissao
                        xmlRowNFE.Item("HoraEmissao") = nfeHeader.HoraEmissao
                    End If
                    If lbEmit = True Then ' Entrada
                        If vElemento = "CNPJ".ToUpper Then
                            ' Inside emit, CNPJ is the only element read, and it goes to
                            ' CaixaEntrada. That field lives only in the structure and is not
                            ' copied into tabHeader.
                            nfeHeader.CaixaEntrada = vConteudo.Trim
                        End If
                    End If
                    If lbDest = True Then ' Cliente
                        ' Either CNPJ or CPF fills the same field, so whichever is present in dest
                        ' is kept.
                        If vElemento = "CNPJ".ToUpper Or vElemento = "CPF".ToUpper Then
                            nfeHeader.CnpjCpf = vConteudo.Trim
                        ElseIf vElemento = "xNome".ToUpper Then
                            nfeHeader.RazaoSocial = Left(vConteudo.Trim, 60)
                        End If
                    End If

                    ' Total ICMS
                    If lbICMSTot = True Then
                        If vElemento = "vICMS".ToUpper Then
                            nfeHeader.ValorICMS = vConteudo.Trim
                        ElseIf vElemento = "vProd".ToUpper Then
                            nfeHeader.TotalProduto = vConteudo.Trim
                        ElseIf vElemento = "vDesc".ToUpper Then
                            nfeHeader.Desconto = vConteudo.Trim
                        ElseIf vElemento = "vPIS".ToUpper Then
                            nfeHeader.TotalPIS = vConteudo.Trim
                        ElseIf vElemento = "vCOFINS".ToUpper Then
                            nfeHeader.TotalCOFINS = vConteudo.Trim
                        ElseIf vElemento = "vPISST".ToUpper Then
                            nfeHeader.TotalPISST = vConteudo.Trim
                        ElseIf vElemento = "vCOFINSST".ToUpper Then
                            nfeHeader.TotalCOFINSST = vConteudo.Trim
                        ElseIf vElemento = "vOutro".ToUpper Then
                            nfeHeader.ValorOutras = vConteudo.Trim
                        ElseIf vElemento = "vCFe".ToUpper Then
                            ' vCFe is the only total mirrored into the header row.
                            nfeHeader.ValorTotal = vConteudo.Trim
                            xmlRowNFE.Item("ValorTotal") = nfeHeader.ValorTotal
                        ElseIf vElemento = "vDescSubtot".ToUpper Then
                            nfeHeader.vDescSubtot = vConteudo.Trim
                        ElseIf vElemento = "vAcresSubtot".ToUpper Then
                            nfeHeader.vAcresSubtot = vConteudo.Trim
                        ElseIf vElemento = "vCFeLei12741".ToUpper Then
                            nfeHeader.vCFeLei12741 = vConteudo.Trim
                        End If
                    End If
                    If lbISSQNTot = True Then
                        If vElemento = "vBC".ToUpper Then
                            nfeHeader.TotalServicos = vConteudo.Trim
                        ElseIf vElemento = "vISS".ToUpper Then
                            nfeHeader.ValorISS = vConteudo.Trim
                        ElseIf vElemento = "vPIS".ToUpper Then
                            nfeHeader.TotalPISServicos = vConteudo.Trim
                        ElseIf vElemento = "vCOFINS".ToUpper Then
                            nfeHeader.TotalCOFINSServicos = vConteudo.Trim
                        ElseIf vElemento = "vPISST".ToUpper Then
                            nfeHeader.TotalPISServicosST = vConteudo.Trim
                        ElseIf vElemento = "vCOFINSST".ToUpper Then
                            nfeHeader.TotalCOFINSServicosST = vConteudo.Trim
                        ElseIf vElemento = "vDescSubtot".ToUpper Then
                            nfeHeader.vDescSubtot = vConteudo.Trim
                        ElseIf vElemento = "vAcresSubtot".ToUpper Then
                            nfeHeader.vAcresSubtot = vConteudo.Trim
                        ElseIf vElemento = "vCFeLei12741".ToUpper Then
                            nfeHeader.vCFeLei12741 = vConteudo.Trim
                        End If
                    End If

                    ' Observacao do Contribuinte
                    If lbinfAdic = True Then
                        If vElemento = "infCpl".ToUpper Then
                            nfeHeader.ObsContribuinte = vConteudo.Trim
                        End If
                    End If

                    ' Itens
                    If lbProd = True Then
                        ' cProd opens a new item. The previous row, or on the first item the
                        ' placeholder, is committed, and a fresh row starts with the code cut to
                        ' 25 characters and type "P". Every later item field lands on this row
                        ' until the next cProd.
                        If vElemento = "cProd".ToUpper Then
                            tabItens.Rows.Add(xmlRow)
                            xmlRow = tabItens.NewRow()
                            xmlRow.Item("CodigoProduto") = Left(vConteudo.Trim, 25)
                            xmlRow.Item("TipoItem") = "P"
                        ElseIf vElemento = "cEAN".ToUpper Then
                            xmlRow.Item("EAN") = vConteudo.Trim
                        ElseIf vElemento = "xProd".ToUpper Then
                            xmlRow.Item("Descricao") = vConteudo.Trim
                        ElseIf vElemento = "NCM".ToUpper Then
                            xmlRow.Item("NCM") = vConteudo.Trim
                        ElseIf vElemento = "CFOP".ToUpper Then
                            xmlRow.Item("CFOPItem") = vConteudo.Trim
                        ElseIf vElemento = "uCom".ToUpper Then
                            xmlRow.Item("Unidade") = vConteudo.Trim
                        ElseIf vElemento = "qCom".ToUpper Then
                            xmlRow.Item("Qtde") = vConteudo.Trim
                        ElseIf vElemento = "vUnCom".ToUpper Then
                            xmlRow.Item("ValUni") = vConteudo.Trim
                        ElseIf vElemento = "vProd".ToUpper Then
                            xmlRow.Item("ValBrt") = vConteudo.Trim
                        ElseIf vElemento = "vDesc".ToUpper Then
                            xmlRow.Item("DescontoItem") = vConteudo.Trim
                        ElseIf vElemento = "vOutro".ToUpper Then
                            xmlRow.Item("ValorOutrasItem") = vConteudo.Trim
                        ElseIf vElemento = "vItem".ToUpper Then
                            ' vItem fills both the total and the ICMS base. The base is zeroed
                            ' afterwards only if a qualifying CST is read after this point,
                            ' because a vItem read later would overwrite the zero.
                            xmlRow.Item("ValTot") = vConteudo.Trim
                            xmlRow.Item("ValorBaseICMS") = vConteudo.Trim
                        ElseIf vElemento = "vRatDesc".ToUpper Then
                            xmlRow.Item("vRatDesc") = vConteudo.Trim
                        ElseIf vElemento = "vRatAcr".ToUpper Then
                            xmlRow.Item("vRatAcr") = vConteudo.Trim
                        ElseIf vElemento = "xTextoDet".ToUpper Then
                            xmlRow.Item("xTextoDet") = vConteudo.Trim
                        ElseIf vElemento = "qTrib".ToUpper Then
                            xmlRow.Item("qTrib") = vConteudo.Trim
                        End If
                    End If

                    ' Impostos
                    If lbImpostoICMS = True Then
                        If vElemento = "orig".ToUpper Then
                            xmlRow.Item("OrigemMercadoria") = vConteudo.Trim
                        ElseIf vElemento = "CST".ToUpper Or vElemento = "CSOSN" Then
                            xmlRow.Item("Tributacao") = vConteudo.Trim
                            ' Se CST Diferente de Base Zerar a Base
                            If xmlRow.Item("Tributacao") = "30" Or xmlRow.Item("Tributacao") = "40" Or xmlRow.Item("Tributacao") = "41" Or xmlRow.Item("Tributacao") = "50" Or xmlRow.Item("Tributacao") = "60" Then
                                xmlRow.Item("ValorBaseICMS") = "0.0000"
                            End If
                        ElseIf vElemento = "pICMS".ToUpper Then
                            xmlRow.Item("ICMS") = vConteudo.Trim
                        ElseIf vElemento = "vICMS".ToUpper Then
                            xmlRow.Item("ValorICMS") = vConteudo.Trim
                        End If
                    End If
                    If lbImpostoPIS = True Then
                        If vElemento = "CST".ToUpper Then
                            xmlRow.Item("TributacaoPIS") = vConteudo.Trim
                        ElseIf vElemento = "vBC".ToUpper Then
                            xmlRow.Item("ValorBasePIS") = vConteudo.Trim
                        ElseIf vElemento = "pPIS".ToUpper Or vElemento = "vAliqProd".ToUpper Then
                            xmlRow.Item("PIS") = vConteudo.Trim
                        ElseIf vElemento = "vPIS".ToUpper Then
                            xmlRow.Item("ValorPIS") = vConteudo.Trim
                        End If
                    End If
                    If lbImpostoCofins = True Then
                        If vElemento = "CST".ToUpper Then
                            xmlRow.Item("TributacaoCOFINS") = vConteudo.Trim
                        ElseIf vElemento = "vBC".ToUpper Then
                            xmlRow.Item("ValorBaseCOFINS") = vConteudo.Trim
                        ElseIf vElemento = "pCOFINS".ToUpper Or vElemento = "vAliqProd".ToUpper Then
                            xmlRow.Item("COFINS") = vConteudo.Trim
                        ElseIf vElemento = "vCOFINS".ToUpper Then
                            xmlRow.Item("ValorCOFINS") = vConteudo.Trim
                        End If
                    End If
                    If lbIssqn = True Then
                        ' Any text node inside the ISSQN section marks the current item as a
                        ' service ("S"), even before a matching field is found.
                        xmlRow.Item("TipoItem") = "S"
                        If vElemento = "vDeducISSQN".ToUpper Then
                            xmlRow.Item("ISSQNvDeduc") = vConteudo.Trim
                        ElseIf vElemento = "vBC".ToUpper Then
                            xmlRow.Item("ISSQNvBC") = vConteudo.Trim
                        ElseIf vElemento = "vAliq".ToUpper Then
                            xmlRow.Item("ISS") = vConteudo.Trim
                        ElseIf vElemento = "vISSQN".ToUpper Then
                            xmlRow.Item("ValorISS") = vConteudo.Trim
                        ElseIf vElemento = "cListServ".ToUpper Then
                            ' Dots are removed from the service code, so "01.07" becomes "0107".
                            xmlRow.Item("CodigoServicoISS") = vConteudo.Trim.Replace(".", "")
                        End If
                    End If

                    ' Informações Adicionais Produto
                    If vElemento = "infAdProd".ToUpper Then
                        xmlRow.Item("infAdProd") = vConteudo.Trim
                    End If
                End If
            End While
            ' xmlRow is always detached here, because every Add is followed by a fresh NewRow.
            ' This commits the last item, or the only row when no cProd was met.
            If xmlRow.RowState = DataRowState.Detached Then
                tabItens.Rows.Add(xmlRow)
            End If
            ' Likewise commits the filled header row created at infCFe, or the initial row if no
            ' infCFe was found.
            If xmlRowNFE.RowState = DataRowState.Detached Then
                tabHeader.Rows.Add(xmlRowNFE)
            End If

            ' Depois de carregar todos os itens da nota colocar varios valores FIXOS

            For I = 1 To tabItens.Rows.Count - 1
                ' Starts at index 1 to skip the placeholder row. With three products the table has
                ' rows 0–3, and rows 1–3 get "05" where the PIS or COFINS code stayed blank. When
                ' no cProd was found the single row is left untouched.
                If tabItens.Rows(I)("TributacaoPIS").ToString.Trim.Length = 0 Then
                    tabItens.Rows(I)("TributacaoPIS") = "05"
                End If
                If tabItens.Rows(I)("TributacaoCOFINS").ToString.Trim.Length = 0 Then
                    tabItens.Rows(I)("TributacaoCOFINS") = "05"
                End If
            Next

            ' Gravação Conteúdos dos Arquivos

            Dim docXML As New Xml.XmlDocument
            ' Prevents external resources from being fetched during this second full parse of the
            ' same input.
            docXML.XmlResolver = Nothing
            If Arquivo.Trim.Length <> 0 Then
                docXML.Load(Arquivo)
            Else
                docXML.LoadXml(ConteudoArquivoXML)
            End If

            ' Status chooses the destination: "4" keeps the raw text as the normal document,
            ' anything else (only "7" is set here) keeps it as the cancellation. The other field
            ' keeps its value from a previous call.
            If nfeHeader.Status = "4" Then
                If Arquivo.Trim.Length <> 0 Then
                    ' File input is re-read as UTF-8 and trimmed, while string input is stored
                    ' exactly as passed.
                    nfeHeader.ConteudoXML = System.IO.File.ReadAllText(Arquivo, System.Text.Encoding.UTF8).Trim
                Else
                    nfeHeader.ConteudoXML = ConteudoArquivoXML
                End If
            Else
                If Arquivo.Trim.Length <> 0 Then
                    nfeHeader.ConteudoXMLCanc = System.IO.File.ReadAllText(Arquivo, System.Text.Encoding.UTF8).Trim
                Else
                    nfeHeader.ConteudoXMLCanc = ConteudoArquivoXML
                End If
            End If

        Catch ex As Exception
            ' Any read or parse error is rethrown with the file name and the original message
            ' appended as text. The original exception object is not attached.
            Dim MsgErro As String
            MsgErro = "Problemas no Arquivo: " & Arquivo & " não tem um Formato XML Válido para ser Lido - Caixa de Entrada <indefinida> neste Ponto do Erro: " & ex.Message.Trim
            Throw New Exception(MsgErro)
        Finally
            ' Runs only once the reader exists, since a failure in the first Try throws before
            ' this block is entered.
            xmlLeitor.Close()
            xmlLeitor = Nothing
        End Try


    End Sub
    ''' <summary>
    ''' Value type whose fields are all strings, filled by LeituraXML from the XML text. Fields not
    ''' present in a given input keep whatever an earlier call or the constructor left in them.
    ''' </summary>
    Structure NFEEstrutura
        Public CaixaEntrada As String
        Public ChaveAcessoNFE As String
        Public ChaveAcessoNFECanceladora As String
        Public nserieSAT As String
        Public NumeroNFE As String
        Public ModeloDocumento As String
        Public DataEmissao As String
        Public HoraEmissao As String
        Public numeroCaixa As String
        Public Status As String
        Public CnpjCpf As String
        Public RazaoSocial As String
        Public ValorICMS As String
        Public TotalProduto As String
        Public ValorOutras As String
        Public Desconto As String
        Public TotalPIS As String
        Public TotalCOFINS As String
        Public TotalPISST As String
        Public TotalCOFINSST As String
        Public TotalServicos As String
        Public ValorISS As String
        Public TotalPISServicos As String
        Public TotalCOFINSServicos As String
        Public TotalPISServicosST As String
        Public TotalCOFINSServicosST As String
        Public vDescSubtot As String
        Public vAcresSubtot As String
        Public vCFeLei12741 As String
        Public ValorTotal As String
        Public ObsContribuinte As String
        Public VersaoNF As String
        Public ConteudoXML As String
        Public ConteudoXMLCanc As String
        Public AmbienteSubmetido As String
    End Structure

End Class

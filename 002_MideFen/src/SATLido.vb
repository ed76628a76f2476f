' Reads one CFe XML document, given as a file path or as in-memory text, into a header structure
' and a table of item rows that callers read after LeituraXML returns. LeituraXML streams the
' document with XmlTextReader and remembers the name of the last start element. Section flags,
' switched on when it enters elements such as ide, emit, prod or ICMS, decide which header field
' or item column each text value goes to. Item rows are built one DataRow at a time, and a row is
' committed when the next cProd appears or when reading ends. The raw XML text is then stored in
' the header, in the sale slot or the cancellation slot depending on the Status the parse reached.
Imports System.IO
Imports System.Xml

Public Class SATLido
    ''' <summary>
    ''' Helper whose ParseCharXML is applied to every node value before any branch of LeituraXML
    ''' examines it.
    ''' </summary>
    Private Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' Holds one row per document item and is cleared at the start of each LeituraXML call.
    ''' Columns.Add(name) with no type creates String columns, so quantities, rates and amounts stay
    ''' as the XML text.
    ''' </summary>
    Public tabItens As New DataTable
    ''' <summary>
    ''' Header values for the document last read. LeituraXML does not reset it, so a field missing
    ''' from a later XML keeps the value from the constructor or from the previous call, and that
    ''' includes Status.
    ''' </summary>
    Public nfeHeader As New NFEEstrutura
    ''' <summary>
    ''' Every member is a string taken from XML text, mostly trimmed and not converted. DataEmissao,
    ''' HoraEmissao and numeroCaixa are reformatted, RazaoSocial is cut to 60 characters, and the
    ''' two access-key fields hold at most 44 characters cut from attributes of infCFe.
    ''' </summary>
    Public Structure NFEEstrutura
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

    ''' <summary>
    ''' Defines the item columns under the exact names LeituraXML writes to. It starts every header
    ''' field empty except Status, which starts as "4", and while Status stays "4" the raw XML is
    ''' filed under ConteudoXML.
    ''' </summary>
    Sub New()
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
        'ISSQN
        tabItens.Columns.Add("CodigoServicoISS")
        tabItens.Columns.Add("ISSQNvDeduc")
        tabItens.Columns.Add("ISSQNvBC")
        tabItens.Columns.Add("ISS")
        tabItens.Columns.Add("ValorISS")
        'Informacoes Adicionais do Item
        tabItens.Columns.Add("infAdProd")
        'Campo xCamp onde esta o xTexto
        tabItens.Columns.Add("xCampoDet")
        ' xTextoDet is written from a text node only while the prod flag is still on, whereas
        ' xCampoDet comes from the first attribute of obsFiscoDet whatever flag is on.
        tabItens.Columns.Add("xTextoDet")
        tabItens.Columns.Add("qTrib")
        'Código Especificador da Substituição Tributária
        tabItens.Columns.Add("CEST")
        'Header das NFEs
        nfeHeader.CaixaEntrada = ""
        nfeHeader.ChaveAcessoNFE = ""
        nfeHeader.ChaveAcessoNFECanceladora = ""
        nfeHeader.nserieSAT = ""
        nfeHeader.NumeroNFE = ""
        nfeHeader.ModeloDocumento = ""
        nfeHeader.DataEmissao = ""
        nfeHeader.HoraEmissao = ""
        nfeHeader.numeroCaixa = ""
        ' "4" is the default status, and LeituraXML sets "7" only when infCFe carries a non-blank
        ' chCanc attribute.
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
    End Sub

    ''' <summary>
    ''' Parses one document into nfeHeader and tabItens. When Arquivo is non-blank it is opened as a
    ''' file path and ConteudoArquivoXML is ignored; otherwise ConteudoArquivoXML must hold the XML
    ''' text. Failures are rethrown as a plain Exception whose message names Arquivo, which is empty
    ''' for string input.
    ''' </summary>
    Public Sub LeituraXML(ByVal Arquivo As String,
                              ByVal ConteudoArquivoXML As String)

        '=========================================================================
        'Verifica Se o Arquivo é um XML Válido
        '==========================================================================

        Dim ReadBuff As XmlTextReader
        Dim itemAtual As System.Data.DataRow
        ' The working row is created before the table is cleared, and NewRow does not attach it,
        ' so Clear leaves it alone. It becomes row 0 when the first cProd is read, and it collects
        ' any item values that appear before that.
        itemAtual = tabItens.NewRow
        tabItens.Rows.Clear()

        Try

            ' A blank or whitespace-only path selects the string input.
            If Not Arquivo.Trim.Length = 0 Then
                ReadBuff = New XmlTextReader(Arquivo)
            Else
                ReadBuff = New XmlTextReader(New System.IO.StringReader(ConteudoArquivoXML))
            End If
            ' With no resolver, the reader does not fetch external DTDs or entities named by the
            ' document.
            ReadBuff.XmlResolver = Nothing

        Catch ex As Exception
            ' The reader was never created if this fails, so the method leaves here, before the
            ' Try whose Finally would close it.
            Dim Mensagem As String = "Problemas no Arquivo: " & Arquivo & " não tem um Formato XML Válido para ser Lido - Caixa de Entrada <indefinida> neste Ponto do Erro"
            Throw New Exception(Mensagem)
        End Try

        '=========================================================================
        'Indicadores das secoes do XML
        '==========================================================================
        Dim g_ide As Boolean = False
        Dim g_emit As Boolean = False
        Dim g_dest As Boolean = False
        Dim g_total As Boolean = False
        Dim g_issqntot As Boolean = False
        Dim g_infAdic As Boolean
        Dim g_det_prod As Boolean = False
        Dim g_det_icms As Boolean = False
        Dim g_det_pis As Boolean = False
        Dim g_det_cofins As Boolean = False
        Dim g_det_issqn As Boolean = False
        Dim g_pagto As Boolean = False


        Try
            'Comeca Leitura


            '=============================================================================================
            Dim itemRefer As String = ""
            ' Only Element and Text nodes are handled. Attributes are read while the reader sits
            ' on their element, and CDATA and other node kinds are skipped.
            Do While (ReadBuff.Read)
                ' Element nodes have an empty Value, so conteudoNo only matters in the Text branch
                ' below.
                Dim conteudoNo As String = ReadBuff.Value

                Funcoes.ParseCharXML(conteudoNo, True)

                'Verifica se é o nome do campo
                If ReadBuff.NodeType = XmlNodeType.Element Then
                    ' The upper-cased name lives on past this element, so the Text node that
                    ' follows is matched against it; every comparison below uses the
                    ' "name".ToUpper form for that reason.
                    itemRefer = ReadBuff.Name.Trim.ToUpper
                    '==========================================================================================
                    'Identificação de onde está iniciando (nome<TAG> da secao do XML
                    '==========================================================================================
                    If itemRefer = "infCFe".ToUpper Then
                        ' Mid drops the first three characters of the Id value and keeps the next
                        ' 44 as the access key.
                        nfeHeader.ChaveAcessoNFE = ReadBuff.Item("Id")
                        nfeHeader.ChaveAcessoNFE = Mid(nfeHeader.ChaveAcessoNFE, 4, 44)
                        nfeHeader.VersaoNF = ReadBuff.Item("versao")
                        ' A present, non-blank chCanc marks a cancellation document. The Id key
                        ' moves to ChaveAcessoNFECanceladora, and the chCanc key, cut the same way
                        ' from position 4, becomes ChaveAcessoNFE. Status "7" later routes the raw
                        ' text to ConteudoXMLCanc.
                        If Not ReadBuff.GetAttribute("chCanc") Is Nothing Then
                            If Not ReadBuff.Item("chCanc").Trim.Length = 0 Then
                                nfeHeader.ChaveAcessoNFECanceladora = nfeHeader.ChaveAcessoNFE
                                nfeHeader.ChaveAcessoNFE = ReadBuff.Item("chCanc")
                                nfeHeader.ChaveAcessoNFE = Mid(nfeHeader.ChaveAcessoNFE, 4, 44)
                                nfeHeader.Status = "7"
                            End If
                        End If
                    ElseIf itemRefer = "obsFiscoDet".ToUpper Then
                        '<obsFiscoDet xCampo="Contr. Social"> <xTexto>1,8% </xTexto> </obsFiscoDet>
                        If Not ReadBuff.GetAttribute(0) Is Nothing Then
                            ' The label is stored on whichever item row is current at this point
                            ' in the stream.
                            itemAtual("xCampoDet") = ReadBuff.GetAttribute(0).Trim
                        End If

                    ElseIf itemRefer = "ide".ToUpper Then
                        ' Entering ide switches on its own flag and clears the others listed; the
                        ' branches below each do the same for their own section.
                        g_ide = True : g_emit = False : g_dest = False : g_total = False : g_issqntot = False
                        g_infAdic = False : g_det_prod = False : g_det_icms = False : g_det_pis = False
                        g_det_cofins = False : g_det_issqn = False : g_pagto = False
                    ElseIf itemRefer = "emit".ToUpper Then

                        g_ide = False : g_emit = True : g_dest = False : g_total = False : g_issqntot = False
                        g_infAdic = False : g_det_prod = False : g_det_icms = False : g_det_pis = False
                        g_det_cofins = False : g_det_issqn = False : g_pagto = False
                    ElseIf itemRefer = "dest".ToUpper Then
                        g_ide = False : g_emit = False : g_dest = True : g_total = False : g_issqntot = False
                        g_infAdic = False : g_det_prod = False : g_det_icms = False : g_det_pis = False
                        g_det_cofins = False : g_det_issqn = False : g_pagto = False
                    ElseIf itemRefer = "ICMSTot".ToUpper Then
                        g_ide = False : g_emit = False : g_dest = False : g_total = True : g_issqntot = False
                        g_infAdic = False : g_det_prod = False : g_det_icms = False : g_det_pis = False
                        g_det_cofins = False : g_det_issqn = False : g_pagto = False
                    ElseIf itemRefer = "ISSQNtot".ToUpper Then
                        g_ide = False : g_emit = False : g_dest = False : g_total = False : g_issqntot = True
                        g_infAdic = False : g_det_prod = False : g_det_icms = False : g_det_pis = False
                        g_det_cofins = False : g_det_issqn = False : g_pagto = False
                    ElseIf itemRefer = "infAdic".ToUpper Then
                        g_ide = False : g_emit = False : g_dest = False : g_total = False : g_issqntot = False
                        g_infAdic = True : g_det_prod = False : g_det_icms = False : g_det_pis = False
                        g_det_cofins = False : g_det_issqn = False : g_pagto = False
                    ElseIf itemRefer = "prod".ToUpper Then
                        g_ide = False : g_emit = False : g_dest = False : g_total = False : g_issqntot = False
                        g_infAdic = False : g_det_prod = True : g_det_icms = False : g_det_pis = False
                        g_det_cofins = False : g_det_issqn = False : g_pagto = False
                    ElseIf itemRefer = "ICMS".ToUpper Then
                        g_ide = False : g_emit = False : g_dest = False : g_total = False : g_issqntot = False
                        g_infAdic = False : g_det_prod = False : g_det_icms = True : g_det_pis = False
                        g_det_cofins = False : g_det_issqn = False : g_pagto = False
                    ElseIf itemRefer = "PIS".ToUpper Then
                        g_ide = False : g_emit = False : g_dest = False : g_total = False : g_issqntot = False
                        g_infAdic = False : g_det_prod = False : g_det_icms = False : g_det_pis = True
                        g_det_cofins = False : g_det_issqn = False : g_pagto = False
                    ElseIf itemRefer = "COFINS".ToUpper Then
                        g_ide = False : g_emit = False : g_dest = False : g_total = False : g_issqntot = False
                        g_infAdic = False : g_det_prod = False : g_det_pis = False
                        g_det_cofins = True : g_det_issqn = False : g_pagto = False
                    ElseIf itemRefer = "ISSQN".ToUpper Then
                        g_ide = False : g_emit = False : g_dest = False : g_total = False : g_issqntot = False
                        g_infAdic = False : g_det_prod = False : g_det_icms = False : g_det_pis = False
                        g_det_cofins = False : g_det_issqn = True : g_pagto = False
                    ElseIf itemRefer = "pgto".ToUpper Then
                        g_ide = False : g_emit = False : g_dest = False : g_total = False : g_issqntot = False
                        g_infAdic = False : g_det_prod = False : g_det_icms = False : g_det_pis = False
                        g_det_cofins = False : g_det_issqn = False : g_pagto = True
                    End If
                ElseIf ReadBuff.NodeType = XmlNodeType.Text Then

                    '==========================================================================================
                    'Identificação dos valores de cada campo (nome campo <TAG)
                    '==========================================================================================
                    If g_ide Then

                        If itemRefer = "mod".ToUpper Then
                            nfeHeader.ModeloDocumento = conteudoNo.Trim
                        ElseIf itemRefer = "nserieSAT".ToUpper Then
                            nfeHeader.nserieSAT = conteudoNo.Trim
                        ElseIf itemRefer = "nCFe".ToUpper Then
                            nfeHeader.NumeroNFE = conteudoNo.Trim
                        ElseIf itemRefer = "dEmi".ToUpper Then
                            ' Slices characters 1-4, 5-6 and 7-8 and joins them with slashes, so a
                            ' yyyyMMdd value becomes yyyy/MM/dd.
                            nfeHeader.DataEmissao = Mid(conteudoNo.Trim, 1, 4) & "/" & Mid(conteudoNo.Trim, 5, 2) & "/" & Mid(conteudoNo.Trim, 7, 2)
                        ElseIf itemRefer = "hEmi".ToUpper Then
                            ' Same slicing with colons: "143005" becomes "14:30:05".
                            nfeHeader.HoraEmissao = Mid(conteudoNo.Trim, 1, 2) & ":" & Mid(conteudoNo.Trim, 3, 2) & ":" & Mid(conteudoNo.Trim, 5, 2)
                        ElseIf itemRefer = "tpAmb".ToUpper Then
                            nfeHeader.AmbienteSubmetido = conteudoNo.Trim
                        ElseIf itemRefer = "numeroCaixa".ToUpper Then
                                ' Val reads the leading number and Format pads it to at least
                                ' three digits. "7" gives "007", "1234" stays "1234", and text
                                ' with no leading digits gives "000".
                                nfeHeader.numeroCaixa = Format(Val(conteudoNo.Trim), "000")
                        End If

                    End If

                    '========================================================================
                    If g_emit Then
                        ' Only CNPJ is read from the emitter, and it goes into CaixaEntrada; every
                        ' other emit field is ignored.
                        If itemRefer = "CNPJ".ToUpper Then
                            nfeHeader.CaixaEntrada = conteudoNo.Trim
                        End If
                    End If
                    '========================================================================
                    If g_dest Then
                        ' Either identifier fills CnpjCpf, and if both were present the later one
                        ' would win.
                        If itemRefer = "CNPJ".ToUpper Or itemRefer = "CPF".ToUpper Then
                                nfeHeader.CnpjCpf = conteudoNo.Trim
                        ElseIf itemRefer = "xNome".ToUpper Then
                                ' Left keeps at most 60 characters.
                                nfeHeader.RazaoSocial = Left(conteudoNo.Trim, 60)
                        End If
                    End If
                    '========================================================================
                    If g_total Then
                        If itemRefer = "vICMS".ToUpper Then
                            nfeHeader.ValorICMS = conteudoNo.Trim
                        ElseIf itemRefer = "vProd".ToUpper Then
                            nfeHeader.TotalProduto = conteudoNo.Trim
                        ElseIf itemRefer = "vDesc".ToUpper Then
                            nfeHeader.Desconto = conteudoNo.Trim
                        ElseIf itemRefer = "vPIS".ToUpper Then
                            nfeHeader.TotalPIS = conteudoNo.Trim
                        ElseIf itemRefer = "vCOFINS".ToUpper Then
                            nfeHeader.TotalCOFINS = conteudoNo.Trim
                        ElseIf itemRefer = "vPISST".ToUpper Then
                            nfeHeader.TotalPISST = conteudoNo.Trim
                        ElseIf itemRefer = "vCOFINSST".ToUpper Then
                            nfeHeader.TotalCOFINSST = conteudoNo.Trim
                        ElseIf itemRefer = "vOutro".ToUpper Then
                            nfeHeader.ValorOutras = conteudoNo.Trim
                        ElseIf itemRefer = "vCFe".ToUpper Then
                            nfeHeader.ValorTotal = conteudoNo.Trim
                        ElseIf itemRefer = "vDescSubtot".ToUpper Then
                                nfeHeader.vDescSubtot = conteudoNo.Trim
                        ElseIf itemRefer = "vAcresSubtot".ToUpper Then
                            nfeHeader.vAcresSubtot = conteudoNo.Trim
                        ElseIf itemRefer = "vCFeLei12741".ToUpper Then
                            nfeHeader.vCFeLei12741 = conteudoNo.Trim
                        End If
                    End If
                    '========================================================================
                    If g_issqntot Then
                        ' Inside ISSQNtot the same names used under ICMSTot fill the service
                        ' totals instead, so the active flag, not the tag, picks the destination.
                        ' vBC here becomes TotalServicos.
                        If itemRefer = "vBC".ToUpper Then
                            nfeHeader.TotalServicos = conteudoNo.Trim
                        ElseIf itemRefer = "vISS".ToUpper Then
                            nfeHeader.ValorISS = conteudoNo.Trim
                        ElseIf itemRefer = "vPIS".ToUpper Then
                            nfeHeader.TotalPISServicos = conteudoNo.Trim
                        ElseIf itemRefer = "vCOFINS".ToUpper Then
                            nfeHeader.TotalCOFINSServicos = conteudoNo.Trim
                        ElseIf itemRefer = "vPISST".ToUpper Then
                            nfeHeader.TotalPISServicosST = conteudoNo.Trim
                        ElseIf itemRefer = "vCOFINSST".ToUpper Then
                            nfeHeader.TotalCOFINSServicosST = conteudoNo.Trim
                        ElseIf itemRefer = "vDescSubtot".ToUpper Then
                            nfeHeader.vDescSubtot = conteudoNo.Trim
                        ElseIf itemRefer = "vAcresSubtot".ToUpper Then
                            nfeHeader.vAcresSubtot = conteudoNo.Trim
                        ElseIf itemRefer = "vCFeLei12741".ToUpper Then
                            nfeHeader.vCFeLei12741 = conteudoNo.Trim
                        End If
                    End If
                    '=========================================================================
                    If g_infAdic Then
                        If itemRefer = "infCpl".ToUpper Then
                                nfeHeader.ObsContribuinte = conteudoNo.Trim
                        End If
                    End If
                    '========================================================================
                    If g_pagto Then
                    End If

                    '========================================================================
                    If g_det_prod Then
                        ' cProd is the commit point: the row built so far is added to the table
                        ' and a fresh row is started. For the first product this adds the row
                        ' created before the loop, so row 0 never holds a product code. prod
                        ' fields placed before cProd would land on the previous row. The code is
                        ' cut to 25 characters and TipoItem starts as "P".
                        If itemRefer = "cProd".ToUpper Then
                            tabItens.Rows.Add(itemAtual)
                            itemAtual = tabItens.NewRow
                            itemAtual("CodigoProduto") = Left(conteudoNo.Trim, 25)
                            itemAtual("TipoItem") = "P"
                        ElseIf itemRefer = "cEAN".ToUpper Then
                            itemAtual("EAN") = conteudoNo.Trim
                        ElseIf itemRefer = "xProd".ToUpper Then
                            itemAtual("Descricao") = conteudoNo.Trim
                        ElseIf itemRefer = "NCM".ToUpper Then
                            itemAtual("NCM") = conteudoNo.Trim
                        ElseIf itemRefer = "CFOP".ToUpper Then
                            itemAtual("CFOPItem") = conteudoNo.Trim
                        ElseIf itemRefer = "uCom".ToUpper Then
                            itemAtual("Unidade") = conteudoNo.Trim
                        ElseIf itemRefer = "qCom".ToUpper Then
                                itemAtual("Qtde") = conteudoNo.Trim
                        ElseIf itemRefer = "vUnCom".ToUpper Then
                            itemAtual("ValUni") = conteudoNo.Trim
                        ElseIf itemRefer = "vProd".ToUpper Then
                            itemAtual("ValBrt") = conteudoNo.Trim
                        ElseIf itemRefer = "vDesc".ToUpper Then
                            itemAtual("DescontoItem") = conteudoNo.Trim
                        ElseIf itemRefer = "vOutro".ToUpper Then
                            itemAtual("ValorOutrasItem") = conteudoNo.Trim
                        ElseIf itemRefer = "vItem".ToUpper Then
                            ' vItem fills both ValTot and ValorBaseICMS, and the ICMS section read
                            ' afterwards may replace the base with zero.
                            itemAtual("ValTot") = conteudoNo.Trim
                            itemAtual("ValorBaseICMS") = conteudoNo.Trim
                        ElseIf itemRefer = "vRatDesc".ToUpper Then
                            itemAtual("vRatDesc") = conteudoNo.Trim
                        ElseIf itemRefer = "vRatAcr".ToUpper Then
                            itemAtual("vRatAcr") = conteudoNo.Trim
                        ElseIf itemRefer = "xTextoDet".ToUpper Then
                            itemAtual("xTextoDet") = conteudoNo.Trim
                        ElseIf itemRefer = "qTrib".ToUpper Then
                            itemAtual("qTrib") = conteudoNo.Trim
                        ElseIf itemRefer = "CEST".ToUpper Then
                            itemAtual("CEST") = conteudoNo.Trim
                        End If
                    End If
                    '========================================================================
                    If g_det_icms Then
                        If itemRefer = "orig".ToUpper Then
                            itemAtual("OrigemMercadoria") = conteudoNo.Trim
                        ElseIf itemRefer = "CST".ToUpper Or itemRefer = "CSOSN" Then
                            itemAtual("Tributacao") = conteudoNo.Trim
                            If itemAtual("Tributacao") = "30" Or itemAtual("Tributacao") = "40" _
                                Or itemAtual("Tributacao") = "41" Or itemAtual("Tributacao") = "50" _
                                Or itemAtual("Tributacao") = "60" Then

                                itemAtual("ValorBaseICMS") = "0.0000"
                            End If
                        ElseIf itemRefer = "pICMS".ToUpper Then
                            itemAtual("ICMS") = conteudoNo.Trim
                        ElseIf itemRefer = "vICMS".ToUpper Then
                            itemAtual("ValorICMS") = conteudoNo.Trim
                        End If
                    End If
                    '========================================================================
                    If g_det_pis Then
                        ' Inside PIS the generic names CST and vBC map to the PIS columns; the
                        ' same names inside COFINS map to the COFINS columns below.
                        If itemRefer = "CST".ToUpper Then
                            itemAtual("TributacaoPIS") = conteudoNo.Trim
                        ElseIf itemRefer = "vBC".ToUpper Then
                            itemAtual("ValorBasePIS") = conteudoNo.Trim
                        ElseIf itemRefer = "pPIS".ToUpper Or itemRefer = "vAliqProd".ToUpper Then
                            itemAtual("PIS") = conteudoNo.Trim
                        ElseIf itemRefer = "vPIS".ToUpper Then
                            itemAtual("ValorPIS") = conteudoNo.Trim
                        End If
                    End If
                    '========================================================================
                    If g_det_cofins Then
                        If itemRefer = "CST".ToUpper Then
                            itemAtual("TributacaoCOFINS") = conteudoNo.Trim
                        ElseIf itemRefer = "vBC".ToUpper Then
                            itemAtual("ValorBaseCOFINS") = conteudoNo.Trim
                        ElseIf itemRefer = "pCOFINS".ToUpper Or itemRefer = "vAliqProd".ToUpper Then
                            itemAtual("COFINS") = conteudoNo.Trim
                        ElseIf itemRefer = "vCOFINS".ToUpper Then
                            itemAtual("ValorCOFINS") = conteudoNo.Trim
                        End If
                    End If
                    '========================================================================
                    If g_det_issqn Then
                        ' Any text node inside the ISSQN section marks the current row as "S",
                        ' replacing the "P" set at cProd.
                        itemAtual("TipoItem") = "S"
                        If itemRefer = "vDeducISSQN".ToUpper Then
                            itemAtual("ISSQNvDeduc") = conteudoNo.Trim
                        ElseIf itemRefer = "vBC".ToUpper Then
                            itemAtual("ISSQNvBC") = conteudoNo.Trim
                        ElseIf itemRefer = "vAliq".ToUpper Then
                            itemAtual("ISS") = conteudoNo.Trim
                        ElseIf itemRefer = "vISSQN".ToUpper Then
                            itemAtual("ValorISS") = conteudoNo.Trim
                        ElseIf itemRefer = "cListServ".ToUpper Then
                            ' Dots are removed, so "14.01" becomes "1401".
                            itemAtual("CodigoServicoISS") = conteudoNo.Trim.Replace(".", "")
                        End If
                    End If
                    ' This check sits outside every section test, so infAdProd is stored on the
                    ' current row whatever flag is on.
                    If itemRefer = "infAdProd".ToUpper Then
                        itemAtual("infAdProd") = conteudoNo.Trim
                    End If
                End If

            Loop
            ' The last item is still detached, because a row is added only when the next cProd
            ' arrives; this adds it. If no cProd was ever read, the initial row becomes the only
            ' row.
            If itemAtual.RowState = DataRowState.Detached Then
                tabItens.Rows.Add(itemAtual)
            End If
            ' Starts at 1 to skip row 0, the row created before the first cProd. Blank
            ' TributacaoPIS or TributacaoCOFINS values default to "05", and since DBNull.ToString
            ' gives an empty string, a row that had no PIS section also gets "05".
            For fimInicio = 1 To tabItens.Rows.Count - 1
                If tabItens.Rows(fimInicio)("TributacaoPIS").ToString.Trim.Length = 0 Then
                    tabItens.Rows(fimInicio)("TributacaoPIS") = "05"
                End If
                If tabItens.Rows(fimInicio)("TributacaoCOFINS").ToString.Trim.Length = 0 Then
                    tabItens.Rows(fimInicio)("TributacaoCOFINS") = "05"
                End If
            Next
            ' Loads the whole input again as an XmlDocument, also with external resolution off, so
            ' any load error is raised inside this Try and gets the wrapped message.
            Dim xmlLeitura As New XmlDocument
            xmlLeitura.XmlResolver = Nothing
            '=============================================================================================
            'Guarda Conteudo do Arquivo XML
            '==============================================================================================
            If Not Arquivo.Trim.Length = 0 Then
                xmlLeitura.Load(Arquivo)
            Else
                xmlLeitura.LoadXml(ConteudoArquivoXML)
            End If
            ' Status "4" files the raw text as the sale XML, and any other value, such as the "7"
            ' set for chCanc, files it as the cancellation XML. Because the header is not reset, a
            ' status left at "7" by an earlier call also leads here.
            If nfeHeader.Status = "4" Then
                If Not Arquivo.Trim.Length = 0 Then
                    ' Text read from a file is decoded as UTF-8 and trimmed, while string input is
                    ' stored unchanged.
                    nfeHeader.ConteudoXML = File.ReadAllText(Arquivo, System.Text.Encoding.UTF8).Trim
                Else
                    nfeHeader.ConteudoXML = ConteudoArquivoXML
                End If
            Else
                If Not Arquivo.Trim.Length = 0 Then
                    nfeHeader.ConteudoXMLCanc = File.ReadAllText(Arquivo, System.Text.Encoding.UTF8).Trim
                Else
                    nfeHeader.ConteudoXMLCanc = ConteudoArquivoXML
                End If
            End If


        Catch ex As Exception
            ' Uses the same message as a reader-creation failure, with the trimmed inner message
            ' appended.
            Dim Mensagem As String = "Problemas no Arquivo: " & Arquivo & " não tem um Formato XML Válido para ser Lido - Caixa de Entrada <indefinida> neste Ponto do Erro: " & ex.Message.Trim
            Throw New Exception(Mensagem)
        Finally
            ' Runs on success and on failure alike, so the file the reader opened is closed either
            ' way.
            ReadBuff.Close()
            ReadBuff = Nothing
        End Try

    End Sub

End Class

Option Explicit On
Imports System.Xml

''' <summary>
''' Fills the public cteHeader record from one CT-e document, via LeituraXML.
''' </summary>
Public Class CTELido
    ''' <summary>
    ''' Used here only for ParseCharXML on each node value.
    ''' </summary>
    Private Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' All members are strings, reset and refilled on each LeituraXML call.
    ''' </summary>
    Public cteHeader As CTEstrutura

    ''' <summary>
    ''' Reads one CT-e into cteHeader. A non-blank Arquivo is treated as a file path, and
    ''' ConteudoArquivoXML is then ignored. Otherwise ConteudoArquivoXML is parsed as XML text. Any
    ''' failure is rethrown as an Exception whose message names Arquivo.
    ''' </summary>
    Public Sub LeituraXML(ByVal Arquivo As String, ByVal ConteudoArquivoXML As String)
        ' The reader is declared outside both Try blocks so that the Finally of the second block
        ' can close it. If the first block fails, its Catch rethrows and the method exits before
        ' the second block starts. The Finally is therefore never entered with an unassigned
        ' reader.
        Dim vLeitorXML As XmlTextReader
        Try

            ' Criar Objeto para Leitura do Arquivo XML 
            If Arquivo.Trim.Length <> 0 Then
                ' When given a path, XmlTextReader opens the file on the first Read. A missing or
                ' unreadable file therefore fails inside the second Try and carries that block's
                ' message.
                vLeitorXML = New XmlTextReader(Arquivo) ' If Arquivo.Trim.Length <> 0 Then
            Else
                ' The in-memory branch wraps the text in a StringReader, so no file is touched. If
                ' ConteudoArquivoXML is Nothing, the StringReader constructor throws
                ' ArgumentNullException. If Arquivo is Nothing, the Trim test above throws first.
                ' This Catch turns both into the message below.
                vLeitorXML = New XmlTextReader(New System.IO.StringReader(ConteudoArquivoXML)) ' If Arquivo.Trim.Length <> 0 Then
            End If
            ' With no resolver, external DTDs and entities referenced by the input are not
            ' fetched.
            vLeitorXML.XmlResolver = Nothing
        Catch ex As Exception
            ' Unlike the later Catch, this message does not append ex.Message, so the underlying
            ' cause is not carried. When the input came as text, Arquivo is usually blank and the
            ' message names no file.
            Throw New Exception("Problemas no Arquivo: " + Arquivo + " não tem um Formato XML Válido para ser Lido - Caixa de Entrada <indefinida> neste Ponto do Erro")
        End Try

        ' BlocoA starts true, so ide fields are captured even if text appears before an ide tag.
        ' Each section tag below sets exactly one flag and clears the rest.
        Dim BlocoA As Boolean = True
        ' Bloco03 is raised by a toma03 or toma3 start tag. The toma child inside such a group has
        ' its own start tag, and toma is listed in the chain for Bloco04. That child's text is
        ' therefore stored by the Bloco04 branch.
        Dim Bloco03 As Boolean = False
        ' Bloco04 is raised by toma4 and also by any element named exactly toma. Its branch reads
        ' the role code and the full identity and address of that taker into the TomadorOutros
        ' fields.
        Dim Bloco04 As Boolean = False

        ' BlocoB1 is raised by emit and BlocoB2 by enderEmit. Both branches write the same emitter
        ' address fields, so address tags are captured whether or not they are wrapped in
        ' enderEmit.
        Dim BlocoB1 As Boolean = False
        Dim BlocoB2 As Boolean = False

        ' BlocoC1, BlocoC2 and BlocoC3 are raised by rem, exped and receb. Their nested address
        ' elements match no section tag, so the flag stays on and the address children are stored
        ' under the same party.
        Dim BlocoC1 As Boolean = False
        Dim BlocoC2 As Boolean = False
        Dim BlocoC3 As Boolean = False


        'Bloco N
        Dim BlocoN As Boolean = False
        ' BlocoO is raised by imp. Its branch is the only place where the ICMS fields and
        ' infAdFisco are written.
        Dim BlocoO As Boolean = False

        ' BlocoR is raised by infCteComp. It reads only chCTe, which can override the referenced
        ' key taken earlier from refCTE.
        Dim BlocoR As Boolean = False

        ' BlocoW is raised by vPrest. It reads only vTPrest and vRec.
        Dim BlocoW As Boolean = False

        ' BlocoZ is raised by infProt and also by infCanc, so both records fill the same protocol
        ' fields. When both are present, each tag keeps the value read last in document order.
        Dim BlocoZ As Boolean = False

        ' Every listed field is reset to "" before reading. This stops a second call on the same
        ' instance from mixing values from the previous document. Fields whose tags are absent
        ' from the XML stay "".
        cteHeader.ChaveAcessoCTE = ""
        cteHeader.VersaoCT = ""
        cteHeader.ModeloCT = ""
        cteHeader.Serie = ""
        ' Numero and NumeroCTE are both reset, so the fallback after the loop compares only values
        ' taken from the current document.
        cteHeader.Numero = ""
        cteHeader.NumeroCTE = ""
        cteHeader.DataEmissao = ""
        cteHeader.CFOP = ""
        cteHeader.NaturezaOperacao = ""
        cteHeader.FormaPagto = ""
        cteHeader.TipoEmissao = ""
        cteHeader.TipoCTE = ""
        ' This field can be written by two branches: refCTE under ide and chCTe under infCteComp.
        ' Resetting it keeps a key from an earlier document from surviving when the current one
        ' has neither tag.
        cteHeader.ChaveAcessoCTEReferenciado = ""

        cteHeader.EmitenteCodigoCidade = ""
        cteHeader.EmitenteCidade = ""
        cteHeader.EmitenteUF = ""
        cteHeader.Modal = ""
        cteHeader.TipoServico = ""
        cteHeader.InicioPrestacaoCodigoCidade = ""
        cteHeader.InicioPrestacaoCidade = ""
        cteHeader.InicioPrestacaoUF = ""
        cteHeader.FinalPrestacaoCodigoCidade = ""
        cteHeader.FinalPrestacaoCidade = ""
        cteHeader.FinalPrestacaoUF = ""

        ' PapelTomador is written from a toma tag by the Bloco03 and Bloco04 branches.
        cteHeader.PapelTomador = ""
        cteHeader.CNPJCPFTomadorOutros = ""

        ' The emitter fields from here on can be written by both the BlocoB1 and the BlocoB2
        ' branches.
        cteHeader.CNPJCPFEmitente = ""
        cteHeader.IEEmitente = ""
        cteHeader.RazaoSocialEmitente = ""
        cteHeader.EnderecoEmitente = ""
        cteHeader.NroEmitente = ""
        cteHeader.ComplementoEmitente = ""
        cteHeader.BairroEmitente = ""
        cteHeader.CodigoCidadeEmitente = ""
        cteHeader.CidadeEmitente = ""
        cteHeader.CEPEmitente = ""
        cteHeader.UFEmitente = ""
        cteHeader.CodigoPaisEmitente = ""
        cteHeader.PaisEmitente = ""
        cteHeader.FoneEmitente = ""

        cteHeader.CNPJCPFRemetente = ""
        cteHeader.IERemetente = ""
        cteHeader.RazaoSocialRemetente = ""
        cteHeader.EnderecoRemetente = ""
        cteHeader.NroRemetente = ""
        cteHeader.ComplementoRemetente = ""
        cteHeader.BairroRemetente = ""
        cteHeader.CodigoCidadeRemetente = ""
        cteHeader.CidadeRemetente = ""
        cteHeader.CEPRemetente = ""
        cteHeader.UFRemetente = ""
        cteHeader.CodigoPaisRemetente = ""
        cteHeader.PaisRemetente = ""
        cteHeader.FoneRemetente = ""

        cteHeader.CNPJCPFExpedidor = ""
        cteHeader.IEExpedidor = ""
        cteHeader.RazaoSocialExpedidor = ""
        cteHeader.EnderecoExpedidor = ""
        cteHeader.NroExpedidor = ""
        cteHeader.ComplementoExpedidor = ""
        cteHeader.BairroExpedidor = ""
        cteHeader.CodigoCidadeExpedidor = ""
        cteHeader.CidadeExpedidor = ""
        cteHeader.CEPExpedidor = ""
        cteHeader.UFExpedidor = ""
        cteHeader.CodigoPaisExpedidor = ""
        cteHeader.PaisExpedidor = ""
        cteHeader.FoneExpedidor = ""

        cteHeader.CNPJCPFRecebedor = ""
        cteHeader.IERecebedor = ""
        cteHeader.RazaoSocialRecebedor = ""
        cteHeader.EnderecoRecebedor = ""
        cteHeader.NroRecebedor = ""
        cteHeader.ComplementoRecebedor = ""
        cteHeader.BairroRecebedor = ""
        cteHeader.CodigoCidadeRecebedor = ""
        cteHeader.CidadeRecebedor = ""
        cteHeader.CEPRecebedor = ""
        cteHeader.UFRecebedor = ""
        cteHeader.CodigoPaisRecebedor = ""
        cteHeader.PaisRecebedor = ""
        cteHeader.FoneRecebedor = ""

        cteHeader.CNPJCPFDestinatario = ""
        cteHeader.IEDestinatario = ""
        cteHeader.SuframaDestinatario = ""
        cteHeader.RazaoSocialDestinatario = ""
        cteHeader.EnderecoDestinatario = ""
        cteHeader.NroDestinatario = ""
        cteHeader.ComplementoDestinatario = ""
        cteHeader.BairroDestinatario = ""
        cteHeader.CodigoCidadeDestinatario = ""
        cteHeader.CidadeDestinatario = ""
        cteHeader.CEPDestinatario = ""
        cteHeader.UFDestinatario = ""
        cteHeader.CodigoPaisDestinatario = ""
        cteHeader.PaisDestinatario = ""
        cteHeader.FoneDestinatario = ""

        cteHeader.CNPJCPFTomadorOutros = ""
        ' The TomadorOutros fields are written only while Bloco04 is on, so a document whose taker
        ' is given through toma03 or toma3 alone leaves them "".
        cteHeader.IETomadorOutros = ""
        cteHeader.RazaoSocialTomadorOutros = ""
        cteHeader.EnderecoTomadorOutros = ""
        cteHeader.NroTomadorOutros = ""
        cteHeader.ComplementoTomadorOutros = ""
        cteHeader.BairroTomadorOutros = ""
        cteHeader.CodigoCidadeTomadorOutros = ""
        cteHeader.CidadeTomadorOutros = ""
        cteHeader.CEPTomadorOutros = ""
        cteHeader.UFTomadorOutros = ""
        cteHeader.CodigoPaisTomadorOutros = ""
        cteHeader.PaisTomadorOutros = ""
        cteHeader.FoneTomadorOutros = ""

        ' These two fields keep the raw decimal text of vTPrest and vRec. No numeric conversion
        ' happens anywhere in this method, so the decimal separator is whatever the XML holds.
        cteHeader.ValorPrestacao = ""
        cteHeader.ValorReceber = ""

        ' CSTICMS through vICMSOutraUF are written only while BlocoO is on.
        cteHeader.CSTICMS = ""
        cteHeader.BaseICMS = ""
        cteHeader.ReducaoBaseICMS = ""
        cteHeader.ICMS = ""
        cteHeader.ValorICMS = ""
        cteHeader.ValorCreditoOutorgado = ""
        cteHeader.pRedBCOutraUF = ""
        cteHeader.vBCOutraUF = ""
        cteHeader.pICMSOutraUF = ""
        cteHeader.vICMSOutraUF = ""

        cteHeader.infAdFisco = ""

        ' This reset is required, not cosmetic. The loop after the main pass appends each key to
        ' the current value, so without it the keys from a previous call would stay at the front
        ' of the list.
        cteHeader.NFEReferenciadas = ""
        ' The protocol fields are filled only under BlocoZ. A document with neither infProt nor
        ' infCanc leaves all of them "".
        cteHeader.AmbienteSubmetido = ""
        cteHeader.VersaoAplicProcesamento = ""
        cteHeader.DataHoraRecibo = ""
        cteHeader.ProtocoloSefaz = ""
        cteHeader.CodigoResposta = ""
        cteHeader.Motivo = ""
        cteHeader.MensagemResposta = ""


        ' This Try covers both the streaming pass and the DOM pass. If either fails, cteHeader
        ' keeps whatever was written before the failure and the rest stays "" from the reset. The
        ' caller only receives the rethrown exception, not a flag telling which fields are
        ' complete.
        Try
            ' Starting empty means a text node seen before any start tag matches none of the
            ' literals below.
            Dim NomeTAGAtual As String = ""
            ' This holds the value of the current node whatever its type. Only Text nodes ever
            ' copy it into cteHeader.
            Dim ValorTAGAtual As String
            ' This is a single forward pass. NomeTAGAtual keeps the name of the most recent
            ' element start, and end tags do not clear it, so each text node is credited to the
            ' last opened element. Indentation arrives as Whitespace nodes, not Text, so it never
            ' reaches the field assignments.
            While vLeitorXML.Read
                'Recuperar o Nome e o Valor da TAG Ativa
                ValorTAGAtual = vLeitorXML.Value
                ' This runs on every node's value, element and whitespace nodes included, before
                ' the node type test decides whether the value is used at all.
                Funcoes.ParseCharXML(ValorTAGAtual, True)
                ' Only start tags change NomeTAGAtual and the block flags. End tags, comments and
                ' the XML declaration fall through both branches and change nothing.
                If vLeitorXML.NodeType = XmlNodeType.Element Then
                    ' Names are trimmed and upper-cased, and every literal below is upper-cased
                    ' with ToUpper, so matching ignores case. Name is the qualified name, so an
                    ' element with a namespace prefix matches nothing.
                    NomeTAGAtual = vLeitorXML.Name.Trim.ToUpper

                    'Testar se a TAG é de uma Palavra Chave, se for, mudar o Bloco que está lendo
                    If NomeTAGAtual = "infCte".ToUpper Then
                        ' Item returns Nothing when infCte has no Id attribute. For an Id shorter
                        ' than 47 characters, the Mid below returns only the characters that exist
                        ' from position 4, and "" when there are three or fewer.
                        cteHeader.ChaveAcessoCTE = vLeitorXML.Item("Id")
                        ' The Id attribute carries a three-character prefix before the 44-digit
                        ' access key. Mid from position 4 for 44 characters keeps only the key,
                        ' e.g. "CTe" followed by 44 digits gives the 44 digits. The infCte tag
                        ' does not change any block flag.
                        cteHeader.ChaveAcessoCTE = Mid(cteHeader.ChaveAcessoCTE, 4, 44)
                        ' XmlReader.Item returns Nothing when the versao attribute is absent. In
                        ' that case VersaoCT ends as Nothing rather than "", even though the reset
                        ' set it to "".
                        cteHeader.VersaoCT = vLeitorXML.Item("versao")
                    ElseIf NomeTAGAtual = "ide".ToUpper Then
                        ' ide switches reading back to the identification block.
                        BlocoA = True
                        ' Because ide switches back to BlocoA whatever block was active, ide
                        ' children are routed correctly even if another section started before
                        ' ide.
                        Bloco03 = False
                        Bloco04 = False
                        BlocoB1 = False
                        BlocoB2 = False
                        BlocoC1 = False
                        BlocoC2 = False
                        BlocoC3 = False
                        BlocoN = False
                        BlocoO = False
                        BlocoW = False
                        BlocoR = False
                        BlocoZ = False
                    ElseIf NomeTAGAtual = "toma03".ToUpper Or NomeTAGAtual = "toma3".ToUpper Then
                        ' Once toma03 or toma3 starts, BlocoA is off. Any ide child that appears
                        ' after this group is no longer stored in the ide fields.
                        BlocoA = False
                        Bloco03 = True
                        Bloco04 = False
                        BlocoB1 = False
                        BlocoB2 = False
                        BlocoC1 = False
                        BlocoC2 = False
                        BlocoC3 = False
                        BlocoN = False
                        BlocoO = False
                        BlocoW = False
                        BlocoR = False
                        BlocoZ = False
                    ElseIf NomeTAGAtual = "toma4".ToUpper Or NomeTAGAtual = "toma".ToUpper Then
                        ' Because toma is listed here, the toma child of a toma03 or toma3 group
                        ' also switches to Bloco04. From then on, CNPJ, IE and address tags are
                        ' stored as TomadorOutros data until the next section tag.
                        BlocoA = False
                        Bloco03 = False
                        Bloco04 = True
                        BlocoB1 = False
                        BlocoB2 = False
                        BlocoC1 = False
                        BlocoC2 = False
                        BlocoC3 = False
                        BlocoN = False
                        BlocoO = False
                        BlocoW = False
                        BlocoR = False
                        BlocoZ = False
                    ElseIf NomeTAGAtual = "emit".ToUpper Then
                        ' emit turns every other block off. Its CNPJ and address children are
                        ' therefore never written to the taker even when toma4 was the previous
                        ' section.
                        BlocoA = False
                        Bloco03 = False
                        Bloco04 = False
                        BlocoB1 = True
                        BlocoB2 = False
                        BlocoC1 = False
                        BlocoC2 = False
                        BlocoC3 = False
                        BlocoN = False
                        BlocoO = False
                        BlocoW = False
                        BlocoR = False
                        BlocoZ = False
                    ElseIf NomeTAGAtual = "enderEmit".ToUpper Then
                        ' enderEmit hands reading to BlocoB2, and no tag returns to BlocoB1.
                        ' Emitter children after enderEmit are read under BlocoB2, which has no
                        ' CNPJ, IE or xNome branch, so those tags are kept only if they come
                        ' before enderEmit.
                        BlocoA = False
                        Bloco03 = False
                        Bloco04 = False
                        BlocoB1 = False
                        BlocoB2 = True
                        BlocoC1 = False
                        BlocoC2 = False
                        BlocoC3 = False
                        BlocoN = False
                        BlocoO = False
                        BlocoW = False
                        BlocoR = False
                        BlocoZ = False
                    ElseIf NomeTAGAtual = "rem".ToUpper Then
                        ' An infNF element inside rem turns every flag off through the separate If
                        ' below. Any rem children after it are not stored until another section
                        ' tag starts.
                        BlocoA = False
                        Bloco03 = False
                        Bloco04 = False
                        BlocoB1 = False
                        BlocoB2 = False
                        BlocoC1 = True
                        BlocoC2 = False
                        BlocoC3 = False
                        BlocoN = False
                        BlocoO = False
                        BlocoW = False
                        BlocoR = False
                        BlocoZ = False
                    ElseIf NomeTAGAtual = "exped".ToUpper Then
                        ' exped has the same shape as rem and fills the Expedidor fields.
                        BlocoA = False
                        Bloco03 = False
                        Bloco04 = False
                        BlocoB1 = False
                        BlocoB2 = False
                        BlocoC1 = False
                        BlocoC2 = True
                        BlocoC3 = False
                        BlocoN = False
                        BlocoO = False
                        BlocoW = False
                        BlocoR = False
                        BlocoZ = False
                    ElseIf NomeTAGAtual = "receb".ToUpper Then
                        ' receb has the same shape as rem and fills the Recebedor fields.
                        BlocoA = False
                        Bloco03 = False
                        Bloco04 = False
                        BlocoB1 = False
                        BlocoB2 = False
                        BlocoC1 = False
                        BlocoC2 = False
                        BlocoC3 = True
                        BlocoN = False
                        BlocoO = False
                        BlocoW = False
                        BlocoR = False
                        BlocoZ = False
                    ElseIf NomeTAGAtual = "dest".ToUpper Then
                        ' dest fills the Destinatario fields. Its branch is the only one that
                        ' reads ISUF.
                        BlocoA = False
                        Bloco03 = False
                        Bloco04 = False
                        BlocoB1 = False
                        BlocoB2 = False
                        BlocoC1 = False
                        BlocoC2 = False
                        BlocoC3 = False
                        BlocoN = True
                        BlocoO = False
                        BlocoW = False
                        BlocoR = False
                        BlocoZ = False
                    ElseIf NomeTAGAtual = "vPrest".ToUpper Then
                        ' End tags do not clear flags, so tags met after vPrest closes stay under
                        ' BlocoW until imp or another section starts. A later vTPrest or vRec
                        ' would overwrite the values read here.
                        BlocoA = False
                        Bloco03 = False
                        Bloco04 = False
                        BlocoB1 = False
                        BlocoB2 = False
                        BlocoC1 = False
                        BlocoC2 = False
                        BlocoC3 = False
                        BlocoN = False
                        BlocoO = False
                        BlocoW = True
                        BlocoR = False
                        BlocoZ = False
                    ElseIf NomeTAGAtual = "imp".ToUpper Then
                        ' For the same reason, a CST, vBC or similar tag appearing after imp has
                        ' closed is still written to the ICMS fields until another section tag is
                        ' reached.
                        BlocoA = False
                        Bloco03 = False
                        Bloco04 = False
                        BlocoB1 = False
                        BlocoB2 = False
                        BlocoC1 = False
                        BlocoC2 = False
                        BlocoC3 = False
                        BlocoN = False
                        BlocoO = True
                        BlocoW = False
                        BlocoR = False
                        BlocoZ = False
                    ElseIf NomeTAGAtual = "infCteComp".ToUpper Then
                        ' Only chCTe is taken from infCteComp. All its other children are ignored
                        ' by the BlocoR branch.
                        BlocoA = False
                        Bloco03 = False
                        Bloco04 = False
                        BlocoB1 = False
                        BlocoB2 = False
                        BlocoC1 = False
                        BlocoC2 = False
                        BlocoC3 = False
                        BlocoN = False
                        BlocoO = False
                        BlocoW = False
                        BlocoR = True
                        BlocoZ = False
                    ElseIf NomeTAGAtual = "infProt".ToUpper Or NomeTAGAtual = "infCanc".ToUpper Then
                        ' infProt and infCanc share one block. When both appear, the protocol
                        ' fields hold the values of whichever element comes later in the document.
                        BlocoA = False
                        Bloco03 = False
                        Bloco04 = False
                        BlocoB1 = False
                        BlocoB2 = False
                        BlocoC1 = False
                        BlocoC2 = False
                        BlocoC3 = False
                        BlocoN = False
                        BlocoO = False
                        BlocoW = False
                        BlocoR = False
                        BlocoZ = True
                    End If

                    ' This is a separate If, but the names do not overlap the chain above. These
                    ' elements hold their own CNPJ, xNome, xLgr, UF and similar children. Turning
                    ' every block off keeps those children from overwriting the party fields. Text
                    ' stays ignored until the next section tag switches a block back on.
                    If NomeTAGAtual = "infNF".ToUpper Or NomeTAGAtual = "locRET".ToUpper Or NomeTAGAtual = "locENT".ToUpper Or NomeTAGAtual = "locCOLETA".ToUpper Then
                        BlocoA = False
                        Bloco03 = False
                        Bloco04 = False
                        BlocoB1 = False
                        BlocoB2 = False
                        BlocoC1 = False
                        BlocoC2 = False
                        BlocoC3 = False
                        BlocoN = False
                        BlocoO = False
                        BlocoW = False
                        BlocoR = False
                        BlocoZ = False
                    End If
                ElseIf vLeitorXML.NodeType = XmlNodeType.Text Then
                    ' Only XmlNodeType.Text nodes are read. A value wrapped in CDATA comes as a
                    ' CDATA node and leaves its field empty. At most one block flag is true at a
                    ' time, so each text node is written to at most one party or section.
                    If BlocoA Then
                        ' Under ide, cCT goes to Numero and nCT to NumeroCTE. The two are
                        ' reconciled only after the loop, so Numero may end up holding the nCT
                        ' value.
                        If NomeTAGAtual = "cCT".ToUpper Then
                            cteHeader.Numero = ValorTAGAtual.Trim()
                        ElseIf NomeTAGAtual = "CFOP".ToUpper Then
                            ' Every stored value is trimmed, so spaces and line breaks around the
                            ' element text are dropped while inner spaces are kept. Codes such as
                            ' CFOP stay as text, with any leading zeros intact.
                            cteHeader.CFOP = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "natOp".ToUpper Then
                            ' natOp is cut to its first 60 characters.
                            cteHeader.NaturezaOperacao = Left(ValorTAGAtual.Trim, 60)
                        ElseIf NomeTAGAtual = "forPag".ToUpper Then
                            cteHeader.FormaPagto = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "mod".ToUpper Then
                            cteHeader.ModeloCT = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "serie".ToUpper Then
                            cteHeader.Serie = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "nCT".ToUpper Then
                            cteHeader.NumeroCTE = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "dhEmi".ToUpper Then
                            ' Only the date/time separator changes, e.g. "yyyy-MM-ddTHH:mm:ss"
                            ' becomes "yyyy-MM-dd HH:mm:ss". Any time-zone suffix is kept, and
                            ' unlike dhRecbto the value is not reformatted.
                            cteHeader.DataEmissao = ValorTAGAtual.Trim.Replace("T", " ")
                        ElseIf NomeTAGAtual = "tpEmis".ToUpper Then
                            cteHeader.TipoEmissao = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "tpCTe".ToUpper Then
                            cteHeader.TipoCTE = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "refCTE".ToUpper Then
                            ' This value may be replaced later by a non-blank chCTe read under
                            ' BlocoR.
                            cteHeader.ChaveAcessoCTEReferenciado = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "cMunEmi".ToUpper Then
                            ' cMunEmi, xMunEmi and UFEmi fill the Emitente* fields. These are
                            ' separate from CodigoCidadeEmitente, CidadeEmitente and UFEmitente,
                            ' which come from emit and enderEmit, and both sets are kept side by
                            ' side.
                            cteHeader.EmitenteCodigoCidade = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xMunEmi".ToUpper Then
                            cteHeader.EmitenteCidade = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "UFEmi".ToUpper Then
                            cteHeader.EmitenteUF = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "modal".ToUpper Then
                            cteHeader.Modal = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "tpServ".ToUpper Then
                            cteHeader.TipoServico = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "cMunIni".ToUpper Then
                            ' The Ini and Fim tags fill the start and end locations of the
                            ' service, each as code, city name and state.
                            cteHeader.InicioPrestacaoCodigoCidade = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xMunIni".ToUpper Then
                            cteHeader.InicioPrestacaoCidade = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "UFIni".ToUpper Then
                            cteHeader.InicioPrestacaoUF = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "cMunFim".ToUpper Then
                            cteHeader.FinalPrestacaoCodigoCidade = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xMunFim".ToUpper Then
                            cteHeader.FinalPrestacaoCidade = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "UFFim".ToUpper Then
                            cteHeader.FinalPrestacaoUF = ValorTAGAtual.Trim
                        End If
                    End If

                    If Bloco03 Then
                        If NomeTAGAtual = "toma".ToUpper Then
                            cteHeader.PapelTomador = ValorTAGAtual.Trim
                        End If
                    End If

                    ' Under Bloco04 the role code and the taker's identity share one branch. CNPJ
                    ' and CPF fill the same field, so the one read last is kept.
                    If Bloco04 Then
                        If NomeTAGAtual = "toma".ToUpper Then
                            cteHeader.PapelTomador = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "CNPJ".ToUpper Or NomeTAGAtual = "CPF".ToUpper Then
                            cteHeader.CNPJCPFTomadorOutros = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "IE".ToUpper Then
                            cteHeader.IETomadorOutros = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xNome".ToUpper Then
                            cteHeader.RazaoSocialTomadorOutros = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xLgr".ToUpper Then
                            cteHeader.EnderecoTomadorOutros = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "nro".ToUpper Then
                            cteHeader.NroTomadorOutros = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xCpl".ToUpper Then
                            cteHeader.ComplementoTomadorOutros = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xBairro".ToUpper Then
                            cteHeader.BairroTomadorOutros = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "cMun".ToUpper Then
                            cteHeader.CodigoCidadeTomadorOutros = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xMun".ToUpper Then
                            cteHeader.CidadeTomadorOutros = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "CEP".ToUpper Then
                            cteHeader.CEPTomadorOutros = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "UF".ToUpper Then
                            cteHeader.UFTomadorOutros = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "cPais".ToUpper Then
                            cteHeader.CodigoPaisTomadorOutros = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xPais".ToUpper Then
                            cteHeader.PaisTomadorOutros = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "fone".ToUpper Then
                            cteHeader.FoneTomadorOutros = ValorTAGAtual.Trim
                        End If
                    End If

                    ' Under emit, only CNPJ fills the document field. Its address tags mirror
                    ' those of BlocoB2, so either flag captures the emitter address.
                    If BlocoB1 Then
                        If NomeTAGAtual = "CNPJ".ToUpper Then
                            cteHeader.CNPJCPFEmitente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "IE".ToUpper Then
                            cteHeader.IEEmitente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xNome".ToUpper Then
                            cteHeader.RazaoSocialEmitente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xLgr".ToUpper Then
                            cteHeader.EnderecoEmitente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "nro".ToUpper Then
                            cteHeader.NroEmitente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xCpl".ToUpper Then
                            cteHeader.ComplementoEmitente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xBairro".ToUpper Then
                            cteHeader.BairroEmitente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "cMun".ToUpper Then
                            cteHeader.CodigoCidadeEmitente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xMun".ToUpper Then
                            cteHeader.CidadeEmitente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "CEP".ToUpper Then
                            cteHeader.CEPEmitente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "UF".ToUpper Then
                            cteHeader.UFEmitente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "cPais".ToUpper Then
                            cteHeader.CodigoPaisEmitente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xPais".ToUpper Then
                            cteHeader.PaisEmitente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "fone".ToUpper Then
                            cteHeader.FoneEmitente = ValorTAGAtual.Trim
                        End If
                    End If

                    ' This branch writes to the same emitter fields as BlocoB1. Whichever flag is
                    ' on when an address tag appears, the value lands in the same place.
                    If BlocoB2 Then
                        If NomeTAGAtual = "xLgr".ToUpper Then
                            cteHeader.EnderecoEmitente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "nro".ToUpper Then
                            cteHeader.NroEmitente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xCpl".ToUpper Then
                            cteHeader.ComplementoEmitente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xBairro".ToUpper Then
                            cteHeader.BairroEmitente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "cMun".ToUpper Then
                            cteHeader.CodigoCidadeEmitente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xMun".ToUpper Then
                            cteHeader.CidadeEmitente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "CEP".ToUpper Then
                            cteHeader.CEPEmitente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "UF".ToUpper Then
                            cteHeader.UFEmitente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "cPais".ToUpper Then
                            cteHeader.CodigoPaisEmitente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xPais".ToUpper Then
                            cteHeader.PaisEmitente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "fone".ToUpper Then
                            cteHeader.FoneEmitente = ValorTAGAtual.Trim
                        End If
                    End If

                    If BlocoC1 Then
                        ' Either CNPJ or CPF fills the one document field. Whichever appears last
                        ' wins.
                        If NomeTAGAtual = "CNPJ".ToUpper Or NomeTAGAtual = "CPF".ToUpper Then
                            cteHeader.CNPJCPFRemetente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "IE".ToUpper Then
                            cteHeader.IERemetente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xNome".ToUpper Then
                            cteHeader.RazaoSocialRemetente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xLgr".ToUpper Then
                            cteHeader.EnderecoRemetente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "nro".ToUpper Then
                            cteHeader.NroRemetente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xCpl".ToUpper Then
                            cteHeader.ComplementoRemetente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xBairro".ToUpper Then
                            cteHeader.BairroRemetente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "cMun".ToUpper Then
                            cteHeader.CodigoCidadeRemetente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xMun".ToUpper Then
                            cteHeader.CidadeRemetente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "CEP".ToUpper Then
                            cteHeader.CEPRemetente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "UF".ToUpper Then
                            cteHeader.UFRemetente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "cPais".ToUpper Then
                            cteHeader.CodigoPaisRemetente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xPais".ToUpper Then
                            cteHeader.PaisRemetente = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "fone".ToUpper Then
                            cteHeader.FoneRemetente = ValorTAGAtual.Trim
                        End If
                    End If

                    ' This uses the same tag mapping as the sender branch, writing to the
                    ' Expedidor fields.
                    If BlocoC2 Then
                        If NomeTAGAtual = "CNPJ".ToUpper Or NomeTAGAtual = "CPF".ToUpper Then
                            cteHeader.CNPJCPFExpedidor = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "IE".ToUpper Then
                            cteHeader.IEExpedidor = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xNome".ToUpper Then
                            cteHeader.RazaoSocialExpedidor = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xLgr".ToUpper Then
                            cteHeader.EnderecoExpedidor = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "nro".ToUpper Then
                            cteHeader.NroExpedidor = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xCpl".ToUpper Then
                            cteHeader.ComplementoExpedidor = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xBairro".ToUpper Then
                            cteHeader.BairroExpedidor = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "cMun".ToUpper Then
                            cteHeader.CodigoCidadeExpedidor = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xMun".ToUpper Then
                            cteHeader.CidadeExpedidor = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "CEP".ToUpper Then
                            cteHeader.CEPExpedidor = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "UF".ToUpper Then
                            cteHeader.UFExpedidor = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "cPais".ToUpper Then
                            cteHeader.CodigoPaisExpedidor = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xPais".ToUpper Then
                            cteHeader.PaisExpedidor = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "fone".ToUpper Then
                            cteHeader.FoneExpedidor = ValorTAGAtual.Trim
                        End If
                    End If

                    ' This uses the same tag mapping as the sender branch, writing to the
                    ' Recebedor fields.
                    If BlocoC3 Then
                        If NomeTAGAtual = "CNPJ".ToUpper Or NomeTAGAtual = "CPF".ToUpper Then
                            cteHeader.CNPJCPFRecebedor = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "IE".ToUpper Then
                            cteHeader.IERecebedor = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xNome".ToUpper Then
                            cteHeader.RazaoSocialRecebedor = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xLgr".ToUpper Then
                            cteHeader.EnderecoRecebedor = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "nro".ToUpper Then
                            cteHeader.NroRecebedor = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xCpl".ToUpper Then
                            cteHeader.ComplementoRecebedor = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xBairro".ToUpper Then
                            cteHeader.BairroRecebedor = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "cMun".ToUpper Then
                            cteHeader.CodigoCidadeRecebedor = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xMun".ToUpper Then
                            cteHeader.CidadeRecebedor = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "CEP".ToUpper Then
                            cteHeader.CEPRecebedor = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "UF".ToUpper Then
                            cteHeader.UFRecebedor = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "cPais".ToUpper Then
                            cteHeader.CodigoPaisRecebedor = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xPais".ToUpper Then
                            cteHeader.PaisRecebedor = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "fone".ToUpper Then
                            cteHeader.FoneRecebedor = ValorTAGAtual.Trim
                        End If
                    End If

                    ' fone and ISUF come first in this chain, but each tag matches only one
                    ' branch, so the order of the tests does not change the result.
                    If BlocoN Then
                        If NomeTAGAtual = "CNPJ".ToUpper Or NomeTAGAtual = "CPF".ToUpper Then
                            cteHeader.CNPJCPFDestinatario = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "IE".ToUpper Then
                            cteHeader.IEDestinatario = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xNome".ToUpper Then
                            cteHeader.RazaoSocialDestinatario = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "fone".ToUpper Then
                            cteHeader.FoneDestinatario = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "ISUF".ToUpper Then
                            cteHeader.SuframaDestinatario = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xLgr".ToUpper Then
                            cteHeader.EnderecoDestinatario = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "nro".ToUpper Then
                            cteHeader.NroDestinatario = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xCpl".ToUpper Then
                            cteHeader.ComplementoDestinatario = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xBairro".ToUpper Then
                            cteHeader.BairroDestinatario = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "cMun".ToUpper Then
                            cteHeader.CodigoCidadeDestinatario = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xMun".ToUpper Then
                            cteHeader.CidadeDestinatario = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "CEP".ToUpper Then
                            cteHeader.CEPDestinatario = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "UF".ToUpper Then
                            cteHeader.UFDestinatario = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "cPais".ToUpper Then
                            cteHeader.CodigoPaisDestinatario = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xPais".ToUpper Then
                            cteHeader.PaisDestinatario = ValorTAGAtual.Trim
                        End If
                    End If

                    ' Only the total and the amount to receive are kept. Component values under
                    ' vPrest use other tag names and are ignored.
                    If BlocoW Then
                        ' Both tags are compared against the upper-cased element name, so their
                        ' casing in the XML does not matter.
                        If NomeTAGAtual = "vTPrest".ToUpper Then
                            cteHeader.ValorPrestacao = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "vRec".ToUpper Then
                            cteHeader.ValorReceber = ValorTAGAtual.Trim
                        End If
                    End If

                    ' Values are stored as the text found in the XML, with no numeric parsing. If
                    ' several ICMS groups appear, the last value of each tag wins. infAdFisco sits
                    ' inside imp, so it is read here.
                    If BlocoO Then
                        ' The ICMS group element names themselves match nothing here. CST, vBC,
                        ' pICMS and vICMS from whatever group is present all feed the same fields.
                        If NomeTAGAtual = "CST".ToUpper Then
                            cteHeader.CSTICMS = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "vBC".ToUpper Then
                            cteHeader.BaseICMS = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "pICMS".ToUpper Then
                            cteHeader.ICMS = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "vICMS".ToUpper Then
                            cteHeader.ValorICMS = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "pRedBC".ToUpper Then
                            cteHeader.ReducaoBaseICMS = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "vCred".ToUpper Then
                            cteHeader.ValorCreditoOutorgado = ValorTAGAtual.Trim

                            'BloccoO - Campos Usados
                        ElseIf NomeTAGAtual = "pRedBCOutraUF".ToUpper Then
                            ' The OutraUF values have their own four fields, separate from
                            ' BaseICMS, ICMS and ValorICMS, so both sets can be filled from one
                            ' document.
                            cteHeader.pRedBCOutraUF = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "vBCOutraUF".ToUpper Then
                            cteHeader.vBCOutraUF = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "pICMSOutraUF".ToUpper Then
                            cteHeader.pICMSOutraUF = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "vICMSOutraUF".ToUpper Then
                            cteHeader.vICMSOutraUF = ValorTAGAtual.Trim

                        ElseIf NomeTAGAtual = "infAdFisco".ToUpper Then
                            ' infAdFisco is stored without the 60- or 30-character cuts applied to
                            ' natOp and xMotivo.
                            cteHeader.infAdFisco = ValorTAGAtual.Trim
                        End If
                    End If

                    If BlocoR Then
                        ' Under infCteComp only chCTe is examined.
                        If NomeTAGAtual = "chCTe".ToUpper Then
                            ' A non-blank chCTe in infCteComp replaces the refCTE value read from
                            ' ide. A blank one leaves the earlier value in place.
                            If ValorTAGAtual.Trim.Trim.Length <> 0 Then cteHeader.ChaveAcessoCTEReferenciado = ValorTAGAtual.Trim
                        End If
                    End If


                    If BlocoZ Then
                        ' tpAmb is stored as the code text found in the XML.
                        If NomeTAGAtual = "tpAmb".ToUpper Then
                            cteHeader.AmbienteSubmetido = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "verAplic".ToUpper Then
                            cteHeader.VersaoAplicProcesamento = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "dhRecbto".ToUpper Then
                            ' Replace changes every capital T in the value, not only the date/time
                            ' separator. The IsDate test that follows sees the text after this
                            ' change.
                            cteHeader.DataHoraRecibo = ValorTAGAtual.Trim
                            cteHeader.DataHoraRecibo = cteHeader.DataHoraRecibo.Replace("T", " ")
                            ' IsDate and CDate follow the current culture. When the text is
                            ' accepted, it is rewritten as "yyyy-MM-dd HH:mm:ss". When it is
                            ' rejected, the raw text with the T replaced by a space is kept.
                            If IsDate(cteHeader.DataHoraRecibo) Then cteHeader.DataHoraRecibo = Format(CDate(cteHeader.DataHoraRecibo), "yyyy-MM-dd HH:mm:ss")
                        ElseIf NomeTAGAtual = "nProt".ToUpper Then
                            ' nProt is kept as text, so leading zeros survive.
                            cteHeader.ProtocoloSefaz = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "cStat".ToUpper Then
                            ' cStat is kept as the code text, with no numeric conversion.
                            cteHeader.CodigoResposta = ValorTAGAtual.Trim
                        ElseIf NomeTAGAtual = "xMotivo".ToUpper Then
                            ' xMotivo is cut to 30 characters, and MensagemResposta receives the
                            ' already truncated text.
                            cteHeader.Motivo = Left(ValorTAGAtual.Trim, 30)
                            cteHeader.MensagemResposta = cteHeader.Motivo
                        End If
                    End If

                End If
            End While

            ' Val returns 0 for an empty, all-zero or non-numeric cCT, e.g. Val("") = 0 and
            ' Val("00012345") = 12345. When it is 0, the document number from nCT is used instead.
            ' This has to run after the loop, because both values are only complete then.
            If Val(cteHeader.Numero) = 0 Then cteHeader.Numero = cteHeader.NumeroCTE

            'Ler as Notas Referenciadas
            Dim cListaNode As XmlNodeList
            ' The reader above has already been consumed, so the whole input is parsed again into
            ' a DOM. The infNFe keys are collected here regardless of which block was active. A
            ' file is opened and read twice, and the resolver is again set to Nothing so no
            ' external DTD or entity is fetched.
            Dim cDoc As New XmlDocument
            ' The resolver is set before Load or LoadXml because loading is when external
            ' references would be resolved.
            cDoc.XmlResolver = Nothing
            ' This repeats the test from the start, so the DOM reads the same source as the reader
            ' did. Arquivo is passed to Load untrimmed, as it was to the reader.
            If Arquivo.Trim.Length <> 0 Then
                ' The file is read a second time here. A file that failed to parse in the first
                ' pass never reaches this line, because the error is thrown from inside the loop.
                cDoc.Load(Arquivo)
            Else
                cDoc.LoadXml(ConteudoArquivoXML)
            End If
            ' This matches every element with this qualified name, anywhere in the document.
            cListaNode = cDoc.GetElementsByTagName("infNFe")
            ' When there is no infNFe element, Count is 0, the loop runs from 0 to -1 and does
            ' nothing, and NFEReferenciadas stays "".
            For I As Integer = 0 To cListaNode.Count - 1
                ' Item(I)("chave") is the first child element named chave. If an infNFe has no
                ' such child, it is Nothing, and reading InnerText throws. The Catch below then
                ' reports that as a format error. Duplicate keys are kept.
                cteHeader.NFEReferenciadas = cteHeader.NFEReferenciadas + cListaNode.Item(I)("chave").InnerText.Trim + "|"
            Next
            ' This drops the trailing separator, e.g. "K1|K2|" becomes "K1|K2". Each key was
            ' trimmed and the text ends in "|", so the trimmed length equals the full length. When
            ' no infNFe exists, the field stays "".
            If cteHeader.NFEReferenciadas.Trim.Length <> 0 Then cteHeader.NFEReferenciadas = Mid(cteHeader.NFEReferenciadas, 1, cteHeader.NFEReferenciadas.Trim.Length - 1)

        Catch ex As Exception
            ' The original message is appended, but the exception type and stack are not carried
            ' into the new exception.
            Throw New Exception("Problemas no Arquivo: " + Arquivo + " não tem um Formato XML Válido para ser Lido - Caixa de Entrada <indefinida> neste Ponto do Erro: " + ex.Message.Trim)
        Finally
            ' The reader is closed on both success and failure.
            vLeitorXML.Close()
        End Try
    End Sub ' Public Sub LeituraXML(ByVal Arquivo As String, ByVal ConteudoArquivoXML As String)


    ''' <summary>
    ''' All members hold text exactly as read. Because this is a Structure, assigning cteHeader to
    ''' another variable copies the values.
    ''' </summary>
    Public Structure CTEstrutura
        ''' <summary>
        ''' Before the first LeituraXML call every member is Nothing, the default for a String field
        ''' in a Structure. Only after a call do members hold "" or text read from the XML.
        ''' </summary>
        Dim ChaveAcessoCTE As String
        ''' <summary>
        ''' This comes from the versao attribute of infCte and can be Nothing when that attribute is
        ''' absent.
        ''' </summary>
        Dim VersaoCT As String
        Dim ModeloCT As String
        Dim Serie As String
        ''' <summary>
        ''' This comes from cCT, or from nCT when Val of cCT is 0.
        ''' </summary>
        Dim Numero As String
        ''' <summary>
        ''' This comes from nCT under ide.
        ''' </summary>
        Dim NumeroCTE As String
        ''' <summary>
        ''' This comes from dhEmi with every T replaced by a space.
        ''' </summary>
        Dim DataEmissao As String
        Dim CFOP As String
        ''' <summary>
        ''' This holds at most 60 characters of natOp.
        ''' </summary>
        Dim NaturezaOperacao As String
        Dim FormaPagto As String
        Dim TipoEmissao As String
        Dim TipoCTE As String
        ''' <summary>
        ''' This comes from refCTE, or from a non-blank chCTe under infCteComp, which takes
        ''' precedence when it appears later.
        ''' </summary>
        Dim ChaveAcessoCTEReferenciado As String
        'Bloco B
        Dim EmitenteCodigoCidade As String
        ''' <summary>
        ''' This comes from xMunEmi under ide. It is distinct from CidadeEmitente, which is read
        ''' under emit.
        ''' </summary>
        Dim EmitenteCidade As String
        Dim EmitenteUF As String
        ''' <summary>
        ''' This comes from modal under ide, and the next field comes from tpServ.
        ''' </summary>
        Dim Modal As String
        Dim TipoServico As String
        Dim InicioPrestacaoCodigoCidade As String
        Dim InicioPrestacaoCidade As String
        Dim InicioPrestacaoUF As String
        Dim FinalPrestacaoCodigoCidade As String
        Dim FinalPrestacaoCidade As String
        Dim FinalPrestacaoUF As String
        'Bloco C
        Dim PapelTomador As String
        ''' <summary>
        ''' This is filled from CNPJ under emit only.
        ''' </summary>
        Dim CNPJCPFEmitente As String
        Dim IEEmitente As String
        Dim RazaoSocialEmitente As String
        Dim EnderecoEmitente As String
        Dim NroEmitente As String
        Dim ComplementoEmitente As String
        Dim BairroEmitente As String
        Dim CodigoCidadeEmitente As String
        Dim CidadeEmitente As String
        Dim CEPEmitente As String
        Dim UFEmitente As String
        Dim CodigoPaisEmitente As String
        Dim PaisEmitente As String
        Dim FoneEmitente As String
        ''' <summary>
        ''' This is filled from CNPJ or CPF under rem, whichever is read last.
        ''' </summary>
        Dim CNPJCPFRemetente As String
        Dim IERemetente As String
        Dim RazaoSocialRemetente As String
        Dim EnderecoRemetente As String
        Dim NroRemetente As String
        Dim ComplementoRemetente As String
        Dim BairroRemetente As String
        Dim CodigoCidadeRemetente As String
        Dim CidadeRemetente As String
        Dim CEPRemetente As String
        Dim UFRemetente As String
        Dim CodigoPaisRemetente As String
        Dim PaisRemetente As String
        Dim FoneRemetente As String
        Dim CNPJCPFDestinatario As String
        Dim IEDestinatario As String
        ''' <summary>
        ''' This comes from ISUF under dest.
        ''' </summary>
        Dim SuframaDestinatario As String
        Dim RazaoSocialDestinatario As String
        Dim EnderecoDestinatario As String
        Dim NroDestinatario As String
        Dim ComplementoDestinatario As String
        Dim BairroDestinatario As String
        Dim CodigoCidadeDestinatario As String
        Dim CidadeDestinatario As String
        Dim CEPDestinatario As String
        Dim UFDestinatario As String
        Dim CodigoPaisDestinatario As String
        Dim PaisDestinatario As String
        Dim FoneDestinatario As String
        Dim CNPJCPFExpedidor As String
        Dim IEExpedidor As String
        Dim RazaoSocialExpedidor As String
        Dim EnderecoExpedidor As String
        Dim NroExpedidor As String
        Dim ComplementoExpedidor As String
        Dim BairroExpedidor As String
        Dim CodigoCidadeExpedidor As String
        Dim CidadeExpedidor As String
        Dim CEPExpedidor As String
        Dim UFExpedidor As String
        Dim CodigoPaisExpedidor As String
        Dim PaisExpedidor As String
        Dim FoneExpedidor As String
        Dim CNPJCPFRecebedor As String
        Dim IERecebedor As String
        Dim RazaoSocialRecebedor As String
        Dim EnderecoRecebedor As String
        Dim NroRecebedor As String
        Dim ComplementoRecebedor As String
        Dim BairroRecebedor As String
        Dim CodigoCidadeRecebedor As String
        Dim CidadeRecebedor As String
        Dim CEPRecebedor As String
        Dim UFRecebedor As String
        Dim CodigoPaisRecebedor As String
        Dim PaisRecebedor As String
        Dim FoneRecebedor As String
        ''' <summary>
        ''' This is filled from CNPJ or CPF under Bloco04.
        ''' </summary>
        Dim CNPJCPFTomadorOutros As String
        Dim IETomadorOutros As String
        Dim RazaoSocialTomadorOutros As String
        Dim EnderecoTomadorOutros As String
        Dim NroTomadorOutros As String
        Dim ComplementoTomadorOutros As String
        Dim BairroTomadorOutros As String
        Dim CodigoCidadeTomadorOutros As String
        Dim CidadeTomadorOutros As String
        Dim CEPTomadorOutros As String
        Dim UFTomadorOutros As String
        Dim CodigoPaisTomadorOutros As String
        Dim PaisTomadorOutros As String
        Dim FoneTomadorOutros As String
        ''' <summary>
        ''' This is the raw text of vTPrest.
        ''' </summary>
        Dim ValorPrestacao As String
        Dim ValorReceber As String
        ''' <summary>
        ''' This holds the CST of the last ICMS group seen while BlocoO was on.
        ''' </summary>
        Dim CSTICMS As String
        Dim BaseICMS As String
        Dim ReducaoBaseICMS As String
        Dim ICMS As String
        Dim ValorICMS As String
        Dim ValorCreditoOutorgado As String
        ''' <summary>
        ''' This comes from infAdFisco read while the imp flag is on.
        ''' </summary>
        Dim infAdFisco As String
        'BlocoO
        Dim pRedBCOutraUF As String
        Dim vBCOutraUF As String
        Dim pICMSOutraUF As String
        Dim vICMSOutraUF As String
        'Berramento
        Dim NFEReferenciadas As String
        ''' <summary>
        ''' This comes from tpAmb under infProt or infCanc.
        ''' </summary>
        Dim AmbienteSubmetido As String
        Dim VersaoAplicProcesamento As String
        ''' <summary>
        ''' This holds "yyyy-MM-dd HH:mm:ss" when IsDate accepts the text, or otherwise the raw
        ''' dhRecbto text with T replaced by a space.
        ''' </summary>
        Dim DataHoraRecibo As String
        ''' <summary>
        ''' This comes from nProt under infProt or infCanc.
        ''' </summary>
        Dim ProtocoloSefaz As String
        Dim CodigoResposta As String
        ''' <summary>
        ''' This holds at most 30 characters of xMotivo.
        ''' </summary>
        Dim Motivo As String
        ''' <summary>
        ''' This always equals Motivo after LeituraXML, including its 30-character cut.
        ''' </summary>
        Dim MensagemResposta As String
    End Structure
End Class

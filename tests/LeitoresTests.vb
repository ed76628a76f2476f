Imports MideFen

' The XML readers as ProcessarXML uses them (a file path, no text), and the CSV export of the
' grids' "Exportar CSV" buttons.
Public Class LeitoresTests

    ''' <summary>
    ''' Writes the XML to a new temporary file and returns its path. The name starts with a GUID in
    ''' "N" form (32 hex digits, no dashes) and ends with Nome, so repeated or parallel runs never
    ''' share a file. The caller deletes the file after reading it.
    ''' </summary>
    Private Function Grava(ByVal Nome As String, ByVal Conteudo As String) As String
        Dim Arquivo As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & Nome)
        ' UTF-8 matches the encoding the XML declarations announce, so the readers see exactly the
        ' characters written here.
        File.WriteAllText(Arquivo, Conteudo, System.Text.Encoding.UTF8)
        Return Arquivo
    End Function

    <Fact>
    Public Sub NFELida_LeCabecalhoEItensDoArquivo()
        ' The note is read from a file path with empty text, the way ProcessarXML hands files on.
        ' The two items have distinct codes, NCMs and CFOPs, so each assertion shows which item a
        ' value came from.
        Dim Arquivo As String = Grava("-nfe.xml",
            "<?xml version=""1.0"" encoding=""UTF-8""?><nfeProc versao=""4.00"" xmlns=""http://www.portalfiscal.inf.br/nfe""><NFe>" &
            "<infNFe Id=""NFe35240112345678000199550010000012341000012345"" versao=""4.00"">" &
            "<ide><cNF>00001234</cNF><natOp>VENDA</natOp><mod>55</mod><serie>1</serie><nNF>1234</nNF><dhEmi>2024-01-15T10:30:00-03:00</dhEmi></ide>" &
            "<emit><CNPJ>12345678000199</CNPJ><xNome>EMITENTE TESTE LTDA</xNome><enderEmit><UF>SP</UF></enderEmit></emit>" &
            "<dest><CNPJ>98765432000155</CNPJ><xNome>DESTINATARIO</xNome></dest>" &
            "<det nItem=""1""><prod><cProd>P001</cProd><xProd>PRODUTO UM</xProd><NCM>22021000</NCM><CFOP>5102</CFOP></prod></det>" &
            "<det nItem=""2""><prod><cProd>P002</cProd><xProd>PRODUTO DOIS</xProd><NCM>22030000</NCM><CFOP>5405</CFOP></prod></det>" &
            "<total><ICMSTot><vNF>30.00</vNF></ICMSTot></total></infNFe></NFe></nfeProc>")
        Dim Nota As New NFELida
        Nota.LeituraXML(Arquivo, "")
        ' The contra-proof key is the infNFe Id with its "NFe" prefix dropped: the 44 digits after
        ' it.
        Assert.Equal("35240112345678000199550010000012341000012345", Nota.nfeHeader.ChaveAcessoNFEContraProva)
        Assert.Equal("55", Nota.nfeHeader.ModeloDocumento)
        Assert.Equal("1234", Nota.nfeHeader.Numero)
        Assert.Equal("12345678000199", Nota.nfeHeader.CNPJCPFEmitente)
        Assert.Equal("SP", Nota.nfeHeader.UFEmitente)
        Assert.Equal("98765432000155", Nota.nfeHeader.CnpjCpf)
        ' ValorTotal keeps vNF as text, dot separator included, so no culture conversion happens
        ' on the way.
        Assert.Equal("30.00", Nota.nfeHeader.ValorTotal)
        ' Items start after the leading blank row; the header CFOP is the first item's.
        Assert.Equal("5102", Nota.nfeHeader.CFOP)
        ' Row 2 is the second det; row 1 holds P001.
        Assert.Equal("PRODUTO DOIS", Nota.tabItens.Rows(2).Item("Descricao"))
        Assert.Equal("22030000", Nota.tabItens.Rows(2).Item("NCM"))
        ' The file is deleted only after every assertion passes, so a failing assertion leaves it
        ' in the temporary folder.
        File.Delete(Arquivo)
    End Sub

    <Fact>
    Public Sub CTELido_LeIdentificacaoEmitenteEValor()
        ' The CT-e carries a toma3 tomador and one referenced NF-e key, so the header must show
        ' both the tomador role and the reference.
        Dim Arquivo As String = Grava("-cte.xml",
            "<?xml version=""1.0"" encoding=""UTF-8""?><cteProc versao=""4.00"" xmlns=""http://www.portalfiscal.inf.br/cte""><CTe>" &
            "<infCte Id=""CTe35240111222333000144570010000000451000000451"" versao=""4.00"">" &
            "<ide><CFOP>5353</CFOP><mod>57</mod><serie>1</serie><nCT>45</nCT><dhEmi>2024-01-20T08:00:00-03:00</dhEmi><UFIni>SP</UFIni><UFFim>RJ</UFFim><toma3><toma>0</toma></toma3></ide>" &
            "<emit><CNPJ>11222333000144</CNPJ><xNome>TRANSPORTADORA TESTE</xNome></emit>" &
            "<vPrest><vTPrest>150.00</vTPrest><vRec>150.00</vRec></vPrest>" &
            "<infCTeNorm><infDoc><infNFe><chave>35240112345678000199550010000012341000012345</chave></infNFe></infDoc></infCTeNorm>" &
            "</infCte></CTe></cteProc>")
        Dim Conhecimento As New CTELido
        Conhecimento.LeituraXML(Arquivo, "")
        ' As with the NF-e, the key is the infCte Id without its "CTe" prefix.
        Assert.Equal("35240111222333000144570010000000451000000451", Conhecimento.cteHeader.ChaveAcessoCTE)
        Assert.Equal("5353", Conhecimento.cteHeader.CFOP)
        Assert.Equal("45", Conhecimento.cteHeader.Numero)
        ' DataEmissao is dhEmi with the "T" between date and time replaced by a space; the offset
        ' stays at the end.
        Assert.Equal("2024-01-20 08:00:00-03:00", Conhecimento.cteHeader.DataEmissao)
        Assert.Equal("0", Conhecimento.cteHeader.PapelTomador)
        Assert.Equal("11222333000144", Conhecimento.cteHeader.CNPJCPFEmitente)
        Assert.Equal("150.00", Conhecimento.cteHeader.ValorPrestacao)
        ' With a single infNFe, NFEReferenciadas is exactly that key, with nothing added around
        ' it.
        Assert.Equal("35240112345678000199550010000012341000012345", Conhecimento.cteHeader.NFEReferenciadas)
        File.Delete(Arquivo)
    End Sub

    <Fact>
    Public Sub ExportarCSVGenerica_GravaCabecalhoELinhasComApostrofo()
        ' Plain string columns; Salvar takes the table itself, not a grid.
        Dim Tabela As New System.Data.DataTable
        Tabela.Columns.Add("Produto")
        Tabela.Columns.Add("Descricao")
        ' Embedded double quotes and an accented letter test the quoting and the file's encoding
        ' in one value.
        Tabela.Rows.Add("001", "Café ""Especial""")
        Tabela.Rows.Add("002", "")
        Dim Arquivo As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".csv")
        Dim Csv As New ExportarCSVGenerica
        Csv.Salvar(Arquivo, Tabela)
        ' The file is read back as ISO-8859-1, so the é compares equal only if Salvar wrote it in
        ' that single-byte encoding.
        Dim Linhas() As String = File.ReadAllLines(Arquivo, System.Text.Encoding.GetEncoding("ISO-8859-1"))
        File.Delete(Arquivo)
        ' The header names are quoted without an apostrophe. Each data value is quoted and
        ' prefixed with an apostrophe, and embedded quotes are doubled ("Especial" becomes
        ' ""Especial""). Fields are joined by semicolons. The empty description becomes a quoted
        ' single space with no apostrophe.
        Assert.Equal({"""Produto"";""Descricao""", """'001"";""'Café """"Especial""""""", """'002"";"" """}, Linhas)
    End Sub

    ' An item with ICMS-ST carries modBC and modBCST: the ST modality goes to ModBCST, not over the base modality.
    <Fact>
    Public Sub NFELida_ModBCSTNaoSobrescreveModBC()
        ' One ICMS10 item with modBC 3 and modBCST 4. The values differ, so if the ST modality
        ' overwrote the base modality, both columns would read "4".
        Dim Arquivo As String = Grava("-nfe.xml",
            "<?xml version=""1.0"" encoding=""UTF-8""?><nfeProc versao=""4.00"" xmlns=""http://www.portalfiscal.inf.br/nfe""><NFe>" &
            "<infNFe Id=""NFe35240112345678000199550010000012341000012345"" versao=""4.00"">" &
            "<ide><mod>55</mod><nNF>1234</nNF></ide><emit><CNPJ>12345678000199</CNPJ></emit>" &
            "<det nItem=""1""><prod><cProd>P001</cProd><xProd>PRODUTO UM</xProd><CFOP>5401</CFOP></prod>" &
            "<imposto><ICMS><ICMS10><orig>0</orig><CST>10</CST><modBC>3</modBC><vBC>100.00</vBC><pICMS>18.00</pICMS><vICMS>18.00</vICMS>" &
            "<modBCST>4</modBCST><pMVAST>40.00</pMVAST><vBCST>140.00</vBCST><pICMSST>18.00</pICMSST><vICMSST>7.20</vICMSST></ICMS10></ICMS></imposto></det>" &
            "<total><ICMSTot><vNF>107.20</vNF></ICMSTot></total></infNFe></NFe></nfeProc>")
        Dim Nota As New NFELida
        Nota.LeituraXML(Arquivo, "")
        File.Delete(Arquivo)
        ' BaseCalculoICMS receives modBC. Row 1 is the only item, after the leading blank row.
        Assert.Equal("3", Nota.tabItens.Rows(1).Item("BaseCalculoICMS"))
        Assert.Equal("4", Nota.tabItens.Rows(1).Item("ModBCST"))
    End Sub

    ' The tomador of a CT-e "outros" (toma4) may be a person: the CPF fills the tomador document.
    <Fact>
    Public Sub CTELido_TomadorOutrosComCPF()
        Dim Conhecimento As New CTELido
        ' With an empty path, the reader takes the document from the second argument.
        Conhecimento.LeituraXML("",
            "<cteProc><CTe><infCte Id=""CTe35240111222333000144570010000000451000000451"" versao=""4.00"">" &
            "<ide><nCT>45</nCT><toma4><toma>4</toma><CPF>12345678909</CPF><xNome>FULANO DE TAL</xNome></toma4></ide>" &
            "<emit><CNPJ>11222333000144</CNPJ></emit></infCte></CTe></cteProc>")
        Assert.Equal("4", Conhecimento.cteHeader.PapelTomador)
        ' The CPF element fills CNPJCPFTomadorOutros just as a CNPJ would.
        Assert.Equal("12345678909", Conhecimento.cteHeader.CNPJCPFTomadorOutros)
    End Sub

    ' vDesc and vOutro are optional in an NFCom item; an item without them is read, not refused.
    <Fact>
    Public Sub NFComLida_ItemSemDescontoNemOutros()
        Dim Nota As New NFComLida
        ' The item's imposto is empty, and prod has neither vDesc nor vOutro.
        Nota.LeituraXML("",
            "<nfcomProc><NFCom><infNFCom Id=""NFCom35240312345678000199620010000000011000000019"" versao=""1.00"">" &
            "<ide><tpAmb>1</tpAmb><mod>62</mod><serie>1</serie><nNF>1</nNF><dhEmi>2024-03-01T10:00:00-03:00</dhEmi></ide>" &
            "<emit><CNPJ>12345678000199</CNPJ><xNome>TELECOM TESTE</xNome><IE>111111111111</IE><CRT>3</CRT><enderEmit><UF>SP</UF></enderEmit></emit>" &
            "<det nItem=""1""><prod><cProd>SRV01</cProd><xProd>ASSINATURA</xProd><cClass>0100101</cClass><uMed>1</uMed><qFaturada>1</qFaturada><vItem>99.90</vItem><vProd>99.90</vProd></prod><imposto></imposto></det>" &
            "<total><vProd>99.90</vProd><vNF>99.90</vNF></total></infNFCom></NFCom></nfcomProc>")
        ' Itens is zero-based with no leading blank entry, unlike tabItens.
        Assert.Equal(1, Nota.DadosNFComLida.Itens.Count)
        Assert.Equal("SRV01", Nota.DadosNFComLida.Itens(0).CodigoProduto)
        Assert.Equal("99.90", Nota.DadosNFComLida.Itens(0).ValTot)
    End Sub

    ' One reader reads a cancellation coupon, then a sale coupon: the sale is no cancellation.
    <Fact>
    Public Sub POC_SATLido_Protocolos_VendaDepoisDeCancelamento()
        ' The sale text is kept in a variable so ConteudoXML can be compared with exactly what was
        ' read.
        Dim Venda As String = "<CFe><infCFe Id=""CFe35240111222333000144590000123450000020001"" versao=""0.07""><ide><nCFe>000002</nCFe></ide></infCFe></CFe>"
        Dim Leitor As New POC_SATLido_Protocolos
        ' The cancellation coupon carries chCanc. Nothing from it may remain on the reader for the
        ' next document.
        Leitor.LeituraXML("", "<CFeCanc><infCFe Id=""CFe35240111222333000144590000123450000030002"" chCanc=""CFe35240111222333000144590000123450000010003"" versao=""0.07""><ide><nCFe>000003</nCFe></ide></infCFe></CFeCanc>")
        Leitor.LeituraXML("", Venda)
        ' The sale's key is its Id without "CFe", found in row 1 of tabHeader.
        Assert.Equal("35240111222333000144590000123450000020001", Leitor.tabHeader.Rows(1).Item("ChaveAcessoNFE"))
        Assert.Equal("", Leitor.tabHeader.Rows(1).Item("ChaveAcessoNFECanceladora"))
        ' nfeHeader holds the last document read, as raw unchanged text.
        Assert.Equal(Venda, Leitor.nfeHeader.ConteudoXML)
    End Sub

    ' A coupon with services: the subtotal discount and the tax-law total follow ISSQNtot and
    ' still reach the header, in both SAT readers.
    <Fact>
    Public Sub SATLido_TotaisDepoisDoISSQNtot()
        ' vDescSubtot and vCFeLei12741 come after ISSQNtot inside total, so they are found only if
        ' the reading of total goes on past ISSQNtot.
        Dim Cupom As String = "<CFe><infCFe Id=""CFe35240111222333000144590000123450000020001"" versao=""0.07""><ide><nCFe>000002</nCFe></ide>" &
            "<total><ICMSTot><vProd>10.00</vProd></ICMSTot><vCFe>24.00</vCFe><ISSQNtot><vBC>15.00</vBC><vISS>0.75</vISS></ISSQNtot>" &
            "<DescAcrEntr><vDescSubtot>1.00</vDescSubtot></DescAcrEntr><vCFeLei12741>3.10</vCFeLei12741></total></infCFe></CFe>"
        Dim Leitor As New SATLido
        Leitor.LeituraXML("", Cupom)
        Assert.Equal("1.00", Leitor.nfeHeader.vDescSubtot)
        Assert.Equal("3.10", Leitor.nfeHeader.vCFeLei12741)
        ' The same text goes through the second reader, which must give the same two totals.
        Dim Protocolos As New POC_SATLido_Protocolos
        Protocolos.LeituraXML("", Cupom)
        Assert.Equal("1.00", Protocolos.nfeHeader.vDescSubtot)
        Assert.Equal("3.10", Protocolos.nfeHeader.vCFeLei12741)
    End Sub

End Class

Imports System.Xml

''' <summary>
''' Notas Fiscais de Serviço (NFS-e) importadas: a tabela de importação (colunas do leiaute de
''' retorno da Prefeitura) lida dos XMLs de uma pasta, e a grid das notas (A100) da competência.
''' </summary>
Public Class RFDNFS
    ''' <summary>
    ''' The three connection strings are handed to NFServico, and the centralizer one also feeds the
    ''' export query.
    ''' </summary>
    Private ConnectionStringMYGASGER As String = ""
    Private ConnectionStringCENTRALIZADOR As String = ""
    Private ConnectionStringSPED As String = ""
    ''' <summary>
    ''' Compared as exact text with the provider and taker document numbers read from the XML, so it
    ''' must be in the same form as those elements' text.
    ''' </summary>
    Private CaixaEntrada As String = ""
    ''' <summary>
    ''' Stays Nothing until CriarTabelaImportacaoGINFES runs, so ProcessarArquivosXML needs the
    ''' table created first.
    ''' </summary>
    Public TabelaRFDNFS As DataTable

    Sub New(ByVal _ConnectionStringMYGASGER As String, ByVal _ConnectionStringCENTRALIZADOR As String, ByVal _ConnectionStringSPED As String, ByVal _CaixaEntrada As String)
        ConnectionStringMYGASGER = _ConnectionStringMYGASGER
        ConnectionStringCENTRALIZADOR = _ConnectionStringCENTRALIZADOR
        ConnectionStringSPED = _ConnectionStringSPED
        CaixaEntrada = _CaixaEntrada
    End Sub

    Public Sub CriarTabelaImportacaoGINFES()
        ' Every column is added without a type, so it holds strings, and the values are stored
        ' already formatted.
        TabelaRFDNFS = New DataTable("Tabela")
        For Each Coluna As String In New String() {"InscricaoPrestador", "NumeroNFe", "DataEmissaoNFe", "CPFCNPJPrestador", "RazaoSocialPrestador", _
            "EnderecoPrestador", "NumeroEnderecoPrestador", "ComplementoEnderecoPrestador", "BairroPrestador", "CidadePrestador", "UFPrestador", "CEPPrestador", _
            "StatusNFe", "DataCancelamento", "TributacaoNFe", "OpcaoSimples", "ValorServicos", "ValorDeducoes", "ValorPIS", "ValorCOFINS", "ValorINSS", _
            "ValorIR", "ValorCSLL", "CodigoServico", "AliquotaServicos", "ValorISS", "ValorCredito", "ISSRetido", "CPFCNPJTomador", "RazaoSocialTomador", _
            "EnderecoTomador", "NumeroEnderecoTomador", "ComplementoEnderecoTomador", "BairroTomador", "CidadeTomador", "UFTomador", "CEPTomador", "Discriminacao"}
            TabelaRFDNFS.Columns.Add(Coluna)
        Next
    End Sub

    ''' <summary>
    ''' Lê cada InfNfse dos XMLs (leiaute GINFES/ABRASF) da pasta para TabelaRFDNFS. Notas em que a
    ''' Caixa de Entrada não é o prestador nem o tomador ficam fora e são contadas em TotalIgnorados.
    ''' </summary>
    Public Sub ProcessarArquivosXML(ByVal Diretorio As String, ByRef TotalIgnorados As Integer)
        ' Only files directly in the folder are read, and the extension test ignores case.
        For Each Arquivo As String In IO.Directory.GetFiles(Diretorio)
            If IO.Path.GetExtension(Arquivo).ToUpper <> ".XML" Then Continue For
            Dim doc As New XmlDocument
            ' With no resolver, Load fetches no external DTDs or entities.
            doc.XmlResolver = Nothing
            ' A file that is not well-formed XML throws here and stops the run. Rows added from
            ' earlier files stay in the table.
            doc.Load(Arquivo)
            ' local-name() ignores namespaces and prefixes. Each InfNfse at any depth becomes one
            ' candidate row, so one file can give several rows.
            For Each Inf As XmlNode In doc.SelectNodes("//*[local-name()='InfNfse']")
                Dim Prestador As String = Texto(Inf, "PrestadorServico", "IdentificacaoPrestador", "Cnpj")
                Dim Tomador As String = Texto(Inf, "TomadorServico", "IdentificacaoTomador", "CpfCnpj", "Cnpj")
                ' The taker is read from the CNPJ, falling back to the CPF when the CNPJ is absent
                ' or empty.
                If Tomador.Length = 0 Then Tomador = Texto(Inf, "TomadorServico", "IdentificacaoTomador", "CpfCnpj", "Cpf")
                ' A note is kept when the inbox is either party. TotalIgnorados is incremented,
                ' never reset, so across calls it keeps adding to the caller's value.
                If Prestador <> CaixaEntrada And Tomador <> CaixaEntrada Then
                    TotalIgnorados += 1
                    Continue For
                End If
                Dim Linha As DataRow = TabelaRFDNFS.NewRow
                Linha("NumeroNFe") = Texto(Inf, "Numero")
                ' Only the part before "T" is parsed, so a value with a time part keeps just its
                ' date. An empty or unparsable date throws and ends the run.
                Linha("DataEmissaoNFe") = Format(CDate(Texto(Inf, "DataEmissao").Split("T")(0)), "dd/MM/yyyy")
                Linha("InscricaoPrestador") = Texto(Inf, "PrestadorServico", "IdentificacaoPrestador", "InscricaoMunicipal")
                Linha("CPFCNPJPrestador") = Prestador
                Linha("CPFCNPJTomador") = Tomador
                ' Fills both parties' columns through the name pattern; for example, "Bairro" &
                ' "Tomador" gives BairroTomador. The Cidade columns receive the municipality code,
                ' not a name.
                For Each Parte As String In New String() {"Prestador", "Tomador"}
                    Linha("RazaoSocial" & Parte) = Texto(Inf, Parte & "Servico", "RazaoSocial")
                    Linha("Endereco" & Parte) = Texto(Inf, Parte & "Servico", "Endereco", "Endereco")
                    Linha("NumeroEndereco" & Parte) = Texto(Inf, Parte & "Servico", "Endereco", "Numero")
                    Linha("ComplementoEndereco" & Parte) = Texto(Inf, Parte & "Servico", "Endereco", "Complemento")
                    Linha("Bairro" & Parte) = Texto(Inf, Parte & "Servico", "Endereco", "Bairro")
                    Linha("Cidade" & Parte) = Texto(Inf, Parte & "Servico", "Endereco", "CodigoMunicipio")
                    Linha("UF" & Parte) = Texto(Inf, Parte & "Servico", "Endereco", "Uf")
                    Linha("CEP" & Parte) = Texto(Inf, Parte & "Servico", "Endereco", "Cep")
                Next
                Linha("CodigoServico") = Texto(Inf, "Servico", "ItemListaServico")
                Linha("Discriminacao") = Texto(Inf, "Servico", "Discriminacao").Trim
                ' Val reads a dot decimal whatever the culture and gives 0 for a missing value.
                ' Format then writes two decimals with the current culture's separator, so
                ' "1500.5" becomes 1500.50.
                Linha("ValorServicos") = Format(Val(Texto(Inf, "Servico", "Valores", "ValorServicos")), "#0.00")
                Linha("ValorPIS") = Format(Val(Texto(Inf, "Servico", "Valores", "ValorPis")), "#0.00")
                Linha("ValorCOFINS") = Format(Val(Texto(Inf, "Servico", "Valores", "ValorCofins")), "#0.00")
                Linha("ValorINSS") = Format(Val(Texto(Inf, "Servico", "Valores", "ValorInss")), "#0.00")
                Linha("ValorIR") = Format(Val(Texto(Inf, "Servico", "Valores", "ValorIr")), "#0.00")
                Linha("ValorCSLL") = Format(Val(Texto(Inf, "Servico", "Valores", "ValorCsll")), "#0.00")
                Linha("ValorISS") = Format(Val(Texto(Inf, "Servico", "Valores", "ValorIss")), "#0.00")
                ' A alíquota vem como fração (0.05) e fica em percentual (5,00), como na consulta da Prefeitura.
                Linha("AliquotaServicos") = Format(Val(Texto(Inf, "Servico", "Valores", "Aliquota")) * 100, "#0.00")
                ' IssRetido: 1 = Sim, 2 = Não
                Linha("ISSRetido") = IIf(Texto(Inf, "Servico", "Valores", "IssRetido") = "1", "S", "N")
                ' O cancelamento vem ao lado da Nfse, dentro do mesmo CompNfse.
                Dim Cancelamento As XmlNode = Inf.ParentNode.ParentNode.SelectSingleNode("*[local-name()='NfseCancelamento']//*[local-name()='DataHora']")
                ' The lookup climbs two levels from InfNfse to the element that holds the Nfse.
                ' When there is no cancellation node, DataCancelamento stays DBNull.
                If Not Cancelamento Is Nothing Then
                    Linha("DataCancelamento") = Format(CDate(Cancelamento.InnerText.Split("T")(0)), "dd/MM/yyyy")
                End If
                TabelaRFDNFS.Rows.Add(Linha)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Walks one child level per name, matching by local name and taking the first match; the first
    ''' missing step returns "". The result is the trimmed text of all descendants. For example,
    ''' Texto(Inf, "Servico", "Valores", "ValorIss") reads Inf/Servico/Valores/ValorIss.
    ''' </summary>
    Private Function Texto(ByVal No As XmlNode, ByVal ParamArray Caminho() As String) As String
        For Each Nome As String In Caminho
            No = No.SelectSingleNode("*[local-name()='" & Nome & "']")
            If No Is Nothing Then Return ""
        Next
        Return No.InnerText.Trim
    End Function

    ''' <summary>
    ''' Carrega na grid as notas (A100 ou Buffer_A100) da competência pela consulta de
    ''' NFServico.MontaDataSet; os filtros de retenção e de pessoa física valem sobre as linhas lidas.
    ''' </summary>
    Public Sub PopulaGridNotasA100(ByRef DataGridView1 As DataGridView, ByVal TipoOperacao As String, ByVal BaseSPED As Boolean, _
                                   ByVal FiltroComRetencaoNaoInformada As Boolean, ByVal FiltroSomenteComINSS As Boolean, ByVal FiltroSomentePessoaFisica As Boolean, _
                                   ByVal FiltroSomenteComIRRF As Boolean, ByVal FiltroSomenteComPCC As Boolean, ByVal OrigemInformacao As String, _
                                   ByVal NumeroEspecifico As String, ByVal Ano As String, ByVal Mes As String)
        ' The code below reads ds.Tables("Tabela"), so MontaDataSet must leave a table with that
        ' name in the DataSet.
        Dim NF As New NFServico(ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR, ConnectionStringSPED, Ano, Mes, CaixaEntrada, "N")
        NF.OrigemInformacao = OrigemInformacao
        NF.NUM_DOC = NumeroEspecifico
        Dim ds As New DataSet
        NF.MontaDataSet(TipoOperacao, BaseSPED, ds)

        Dim Filtros As New List(Of String)
        Dim PCC As String = "(ISNULL(VL_PIS_RET,0) <> 0 OR ISNULL(VL_COFINS_RET,0) <> 0 OR ISNULL(VL_CSLL_RET,0) <> 0)"
        ' These are DataView expressions applied to rows already loaded, not SQL, and the chosen
        ' filters are joined with AND. So "retention not informed" together with the INSS, IRRF or
        ' PCC filter shows no rows.
        If FiltroComRetencaoNaoInformada Then Filtros.Add("NOT " & PCC & " AND ISNULL(VL_IRRF_RET,0) = 0 AND ISNULL(VL_INSS_RET,0) = 0 AND ISNULL(ISS_RET,0) = 0")
        If FiltroSomenteComINSS Then Filtros.Add("ISNULL(VL_INSS_RET,0) <> 0")
        ' A natural person is a participant code of exactly 11 characters after trimming; a NULL
        ' code counts as empty and is left out.
        If FiltroSomentePessoaFisica Then Filtros.Add("LEN(TRIM(ISNULL(COD_PART,''))) = 11")
        If FiltroSomenteComIRRF Then Filtros.Add("ISNULL(VL_IRRF_RET,0) <> 0")
        If FiltroSomenteComPCC Then Filtros.Add(PCC)
        ' With no filter chosen, the joined string is empty and every row is shown.
        ds.Tables("Tabela").DefaultView.RowFilter = String.Join(" AND ", Filtros)

        ' Binding the DefaultView makes the grid show only the rows that pass the filter.
        DataGridView1.DataSource = ds.Tables("Tabela").DefaultView
    End Sub

End Class

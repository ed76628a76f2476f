''' <summary>
''' Tests of service-invoice code. One writes a one-row DataSet through the NFS extraction screen's
''' private ExportaArquivo and checks the retained ISS field in the output. One reads a temp folder
''' of GINFES XML notes into RFDNFS's import table. Two call consistency checks on objects created
''' without their field initializers, passing hand-built DataGridViews. The file-based tests delete
''' their temp file or folder in a Finally.
''' </summary>
Public Class NFServicoTests

    <Fact>
    Public Sub ExtracaoNFS_ISSRetidoComDecimaisSemSeparador()
        Dim Tabela As New System.Data.DataTable
        For Each Coluna In ("DataInicio DataFim InscricaoMunicipal InscricaoMunicipalPart NUM_DOC DT_DOC IndicadorPart COD_PART razaosocial TipoEnderecoPart EnderecoPart NroPart ComplementoPart BairroPart CidadePart UFPart CEPPart emailPart VL_DOC VL_DEDUCOES Cod_Servico Aliq_ISS ISS_RETVal ISS_RET IndicadorTomador CNPJTomador InscricaoMunicipalTomador IETomador Nome TipoEnderecoTomador Endereco Nro Complemento Bairro Cidade UF CEP email " &
                "ValorPIS ValorCOFINS ValorINSS ValorIR ValorCSLL ValorCargaTributaria PercentualCargaTributaria FonteCargaTributaria CodigoCEI MatriculaObra MunicipioPrestacao NumeroEncapsulamento A170_DESCR_COMPL").Split(" "c)
            ' Every column defaults to "0", so each field the test leaves unset is exported as
            ' zero.
            Tabela.Columns.Add(Coluna).DefaultValue = "0"
        Next
        Dim Linha = Tabela.NewRow()
        Linha("DT_DOC") = "2024-03-15"
        ' Formatting uses the current culture, so the text is "12.50" or "12,50". The expected
        ' line has the value as 1250 among zeros, with no separator either way.
        Linha("ISS_RETVal") = 12.5D.ToString("0.00")
        Tabela.Rows.Add(Linha)
        Dim Dados As New System.Data.DataSet
        Dados.Tables.Add(Tabela)
        Dim Arquivo As String = Path.Combine(Path.GetTempPath(), "nfts_" & Guid.NewGuid.ToString("N") & ".txt")
        Using Tela As New RaldaTor.TORROREXExtracaoNFS
            ' ExportaArquivo is non-public, so it is invoked by reflection with the target path,
            ' the DataSet and "0".
            GetType(RaldaTor.TORROREXExtracaoNFS).GetMethod("ExportaArquivo", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Tela, {Arquivo, Dados, "0"})
        End Using
        Try
            ' Index 1 checks the file's second line.
            Assert.Contains("000000000001250000000000000000", File.ReadAllLines(Arquivo)(1))
        Finally
            File.Delete(Arquivo)
        End Try
    End Sub

    <Fact>
    Public Sub RFDNFS_LeXMLsDaPasta_SoNotasDaCaixaDeEntrada()
        Dim Pasta As String = Path.Combine(Path.GetTempPath(), "nfse_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Pasta)
        ' Placeholder {0} is the note number, {1} the tomador CPF, and {2} an optional
        ' cancellation block placed after Nfse.
        Dim Nota As String = "<ns3:CompNfse xmlns:ns3=""http://www.ginfes.com.br/tipos_v03.xsd""><ns3:Nfse><ns3:InfNfse>" &
            "<ns3:Numero>{0}</ns3:Numero><ns3:DataEmissao>2024-03-15T10:00:00</ns3:DataEmissao>" &
            "<ns3:Servico><ns3:Valores><ns3:ValorServicos>1500.50</ns3:ValorServicos><ns3:IssRetido>1</ns3:IssRetido></ns3:Valores>" &
            "<ns3:ItemListaServico>1.07</ns3:ItemListaServico></ns3:Servico>" &
            "<ns3:PrestadorServico><ns3:IdentificacaoPrestador><ns3:Cnpj>11111111000111</ns3:Cnpj></ns3:IdentificacaoPrestador></ns3:PrestadorServico>" &
            "<ns3:TomadorServico><ns3:IdentificacaoTomador><ns3:CpfCnpj><ns3:Cpf>{1}</ns3:Cpf></ns3:CpfCnpj></ns3:IdentificacaoTomador></ns3:TomadorServico>" &
            "</ns3:InfNfse></ns3:Nfse>{2}</ns3:CompNfse>"
        ' Note 123 has the tomador CPF passed to RFDNFS below and carries a cancellation. Note 124
        ' in b.XML has another CPF, and c.txt is not XML.
        File.WriteAllText(Path.Combine(Pasta, "a.xml"), String.Format(Nota, "123", "12345678901", "<ns3:NfseCancelamento><ns3:Confirmacao><ns3:DataHora>2024-03-20T08:00:00</ns3:DataHora></ns3:Confirmacao></ns3:NfseCancelamento>"))
        File.WriteAllText(Path.Combine(Pasta, "b.XML"), String.Format(Nota, "124", "99999999999", ""))
        File.WriteAllText(Path.Combine(Pasta, "c.txt"), "x")
        Try
            ' The fourth argument, "12345678901", matches the tomador of note 123 only.
            Dim NFS As New MideFen.RFDNFS("", "", "", "12345678901")
            NFS.CriarTabelaImportacaoGINFES()
            Dim Ignorados As Integer = 0
            NFS.ProcessarArquivosXML(Pasta, Ignorados)

            ' One file is counted as ignored, and only note 123 becomes a row.
            Assert.Equal(1, Ignorados)
            Assert.Equal(1, NFS.TabelaRFDNFS.Rows.Count)
            Dim Linha As System.Data.DataRow = NFS.TabelaRFDNFS.Rows(0)
            Assert.Equal("123", Linha("NumeroNFe"))
            Assert.Equal("12345678901", Linha("CPFCNPJTomador"))
            Assert.Equal("11111111000111", Linha("CPFCNPJPrestador"))
            Assert.Equal("1.07", Linha("CodigoServico"))
            ' IssRetido 1 in the XML is stored as "S".
            Assert.Equal("S", Linha("ISSRetido"))
            Assert.Equal(1500.5, CDbl(Linha("ValorServicos")))
            ' The cancellation's DataHora fills DataCancelamento.
            Assert.NotEqual("", Linha("DataCancelamento").ToString)
        Finally
            Directory.Delete(Pasta, True)
        End Try
    End Sub

    <Fact>
    Public Sub ConsistenciasItensGeral_ItemSemCodigo_AvisaQueOCodigoFalta()
        ' Mono's OleDbConnection constructor throws, so NFServico's field initializers can't run
        ' here; the method reads no field.
        Dim NF As MideFen.NFServico = System.Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(MideFen.NFServico))
        Dim Grade As New System.Windows.Forms.DataGridView With {.AllowUserToAddRows = False}
        For Each Coluna As String In {"DESCR_COMPL", "COD_ITEM", "CST_PIS", "CST_COFINS", "VL_ITEM"}
            Grade.Columns.Add(Coluna, Coluna)
        Next
        ' COD_ITEM is left empty. The message numbers the item as 01, which is the first row.
        Grade.Rows.Add("SERVICO", Nothing, "01", "01", "100,00")

        ' The expected text starts with a space and ends with the "|" separator.
        Assert.Equal(" Código do Produto no Item: 01 Não Informado|", NF.ConsistenciasItensGeral(Grade))
    End Sub

    <Fact>
    Public Sub RecebimentoDeRetencao_CentavosAcimaDoSaldo_ERecusado()
        ' Mono's OleDbConnection constructor throws, so the screen's field initializers can't run
        ' here; Consistencias stops at the value check, before any database call.
        Dim Tipo As Type = GetType(MideFen.FrmRecebimentosRetencoesServicos)
        Dim Tela As Object = System.Runtime.Serialization.FormatterServices.GetUninitializedObject(Tipo)
        ' Stops the finalizer from running on an object whose constructor never ran.
        GC.SuppressFinalize(Tela)
        Dim Grade As New System.Windows.Forms.DataGridView With {.AllowUserToAddRows = False}
        For Each Coluna As String In {"FlagSalvar", "Ano", "Mes", "ValorSaldo", "ValorReceber", "DataRecebimento", "NUM_DOC", "DT_DOC"}
            Grade.Columns.Add(Coluna, Coluna)
        Next
        ' ValorReceber 100,90 is 0,40 above ValorSaldo 100,50, so the amount to receive exceeds
        ' the balance.
        Grade.Rows.Add("S", "2024", "03", "100,50", "100,90", "", "123", "15/03/2024")
        Dim Membros As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Tipo.GetProperty("DataGridRetencoes", Membros).SetValue(Tela, Grade)
        Dim Textos As New List(Of String)
        Dim Cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' Under pt-BR the comma in "100,50" is the decimal separator. The thread's culture is
        ' restored in the Finally.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
        Try
            ' Consistencias runs inside Mensagens.Durante, which collects message texts into
            ' Textos, and it must return False.
            Mensagens.Durante(Nothing, Sub() Assert.False(CBool(Tipo.GetMethod("Consistencias", Membros).Invoke(Tela, Nothing))), Textos)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Cultura
        End Try

        ' At least one collected message must mention the saldo being exceeded.
        Assert.Contains(Textos, Function(t) t IsNot Nothing AndAlso t.Contains("maior que o Valor do Saldo"))
    End Sub

End Class

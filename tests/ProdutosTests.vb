Imports MideFen

' Rules of the product register (class Produtos) that the product screen applies on save.
Public Class ProdutosTests

    <Fact>
    Public Sub AberturaSolicitacao_SoSemEANNCMOuItemDeRevenda()
        ' Mono's OleDbConnection constructor throws, so Produtos' field initializers can't run here;
        ' the rule reads no field.
        Dim p As Produtos = System.Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(Produtos))
        Dim Abre As Boolean = True
        p.DeterminarComportamentoAberturaSolicitacao("00", "7891000100103", "2202", "1000", Abre)
        Assert.False(Abre)
        p.DeterminarComportamentoAberturaSolicitacao("00", "7891000100103", "----", "1000", Abre)
        Assert.True(Abre)
        Abre = False
        p.DeterminarComportamentoAberturaSolicitacao("04", "7891000100103", "2202", "1000", Abre)
        Assert.True(Abre)
    End Sub

    ' Ctrl+V in the simplified product register: two lines of two tab-separated cells pasted
    ' from the selected cell fill the block to its right and below, one value a cell.
    <Fact>
    Public Sub ColarNaGrade_CadaValorEmSuaCelula()
        Dim c As CadProdTSPEDSimplificado = System.Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(CadProdTSPEDSimplificado))
        Using Grade As New System.Windows.Forms.DataGridView
            Grade.AllowUserToAddRows = False
            Grade.Columns.Add("Produto", "Produto")
            Grade.Columns.Add("Descricao", "Descricao")
            Grade.Rows.Add(2)
            Grade.ClearSelection()
            Grade.Rows(0).Cells(0).Selected = True
            System.Windows.Forms.Clipboard.SetText("1001" & vbTab & "ARROZ" & Environment.NewLine & "1002" & vbTab & "FEIJAO" & Environment.NewLine)
            c.PasteData(Grade)
            Assert.Equal({"1001", "ARROZ", "1002", "FEIJAO"}, {Grade.Rows(0).Cells(0).Value, Grade.Rows(0).Cells(1).Value, Grade.Rows(1).Cells(0).Value, Grade.Rows(1).Cells(1).Value})
        End Using
    End Sub

    ' Saving from the product screen: a factor typed with a decimal comma below one is valid,
    ' and a blank SPED registration code is only a warning. Background mode collects the
    ' messages instead of showing them.
    <Fact>
    Public Sub Consistencia_FatorComVirgulaECodigoSpedEmBrancoSoAvisam()
        Dim p As Produtos = System.Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(Produtos))
        For Each Campo In GetType(Produtos).GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).Where(Function(c) c.FieldType Is GetType(String))
            Campo.SetValue(p, "")
        Next
        p.Produto = "1001" : p.Apelido = "ARROZ" : p.Descricao = "ARROZ TIPO 1" : p.DescricaoFiscal = "ARROZ"
        p.TipoItem = "00" : p.UnidadeEstoque = "KG" : p.UnidadeComercial = "FD" : p.ArmazemSped = "01"
        p.FatorConvComercial = "0,500000"
        Dim Erros As String = ""
        Mensagens.Durante(Nothing, Sub() p.Consistencia(True, Erros, Nothing, "N", "N", "N", Nothing, Nothing, Nothing, "N", "", "T"))
        Assert.Equal("Produtos sem o Código de Escrituração SPED|", Erros)
    End Sub

    ' Importing the full product sheet: a non-numeric outgoing account is reported on its row.
    <Fact>
    Public Sub Importacao_ContaContabilSaidasNaoNumericaApontada()
        Dim p As Produtos = System.Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(Produtos))
        For Each Campo In GetType(Produtos).GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).Where(Function(c) c.FieldType Is GetType(String))
            Campo.SetValue(p, "")
        Next
        Using Grade = GradeDeImportacao(p, "CriarEstruturaTabela", New Object() {"Importar"}, New Dictionary(Of String, String) From {{"cnpjcpfMandatorio", "99999999999999"}, {"Produto", "1001"}, {"ProdutoRegistroSped", "1001"}, {"ProdutoReferencialSPED", "12345678.999"}, {"ContaContabilSaidas", "CAIXA"}})
            Mensagens.Durante(Nothing, Sub() p.ValidaImportacao(Grade, "0", "1", "N", "N", "N", True))
            Assert.Contains("Conteúdo em [ContaContabilSaidas] Inválido", CStr(Grade.Rows(0).Cells("InconsitImp").Value))
        End Using
    End Sub

    ' Importing the reduced product sheet (the template carries both laws of the state rules):
    ' a product not yet registered gets its state row inserted with the law of the Var block.
    <Fact>
    Public Sub ImportacaoSimplificada_ProdutoNovoGravaLeiDoBlocoVar()
        Dim p As Produtos = System.Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(Produtos))
        Using Grade = GradeDeImportacao(p, "CriarEstruturaTabelaProdutosSimplesClientesSemrevisao", Nothing, New Dictionary(Of String, String) From {{"cnpjcpfMandatorio", "99999999999999"}, {"Produto", "1001"}, {"UF", "SP"}, {"SefazVigenciaInicio", "2024-01-01"}, {"SefazVigenciaFinal", "2099-12-31"}, {"LeiICMSOpetInt", "DECRETO 1/2024"}, {"LeiICMSOpetIntVar", "DECRETO 2/2024"}}, "LeiICMSOpetInt", "LeiICMSOpetIntVar")
            Dim SQL As String = GetType(Produtos).GetMethod("GravaImportacaoProdutosSimplesClientesSemrevisao_ProdutosSefaz", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(p, New Object() {Grade, False, 0, "0"})
            Assert.Contains("'DECRETO 2/2024'", SQL)
        End Using
    End Sub

    ' Importing the reduced product sheet: a row whose entry CSTs of PIS and COFINS differ is
    ' told so once, however many columns follow the two CST columns.
    <Fact>
    Public Sub ImportacaoSimplificada_CSTsDiferentesApontadosUmaVez()
        Dim p As Produtos = System.Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(Produtos))
        Using Grade = GradeDeImportacao(p, "CriarEstruturaTabelaProdutosSimplesClientesSemrevisao", Nothing, New Dictionary(Of String, String) From {{"Produto", "1001"}, {"CSTPis", "50"}, {"CSTCofins", "51"}, {"CSTPisSaida", "01"}, {"CSTCofinsSaida", "01"}})
            Assert.False(p.ValidaImportacaoProdutosSimplesClientesSemrevisao(Grade, "0", "1"))
            Assert.Equal("CSTs de Etranda do PIS e COFINS estão Diferentes e Inválido", Grade.Rows(0).Cells("InconsitImp").Value)
        End Using
    End Sub

    ' Clearing the tax tabs for the next product also empties the first extra state tab's PIS
    ' CST, so the previous product's code is not saved with the next one.
    <Fact>
    Public Sub LimparImpostos_EsvaziaCSTPisDaPrimeiraUFExtra()
        Using Form As New frmProduto With {.EfetivamenteTemPRD = True}
            Dim Cst As System.Windows.Forms.Control = Form.Controls.Find("txtCSTPISLP1", True)(0)
            Cst.Text = "50"
            GetType(frmProduto).GetMethod("LimpaTelaImpostos", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Form, Nothing)
            Assert.Equal("", Cst.Text)
        End Using
    End Sub

    ' A one-row sheet with the columns of the import layout that Estrutura builds on p (the
    ' layout's own method, run without the constructor's connection), any columns more, and the
    ' given values.
    Private Shared Function GradeDeImportacao(p As Produtos, Estrutura As String, Argumentos As Object(), Valores As Dictionary(Of String, String), ParamArray ColunasAMais() As String) As System.Windows.Forms.DataGridView
        Dim Tabelas As New System.Data.DataSet
        GetType(Produtos).GetField("DataSet", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(p, Tabelas)
        GetType(Produtos).GetMethod(Estrutura, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(p, Argumentos)
        Dim Grade As New System.Windows.Forms.DataGridView With {.AllowUserToAddRows = False}
        For Each Coluna As System.Data.DataColumn In Tabelas.Tables(0).Columns
            Grade.Columns.Add(Coluna.ColumnName, Coluna.ColumnName)
        Next
        For Each Nome In ColunasAMais
            Grade.Columns.Add(Nome, Nome)
        Next
        Grade.Rows.Add(Enumerable.Repeat(Of Object)("", Grade.Columns.Count).ToArray())
        For Each v In Valores
            Grade.Rows(0).Cells(v.Key).Value = v.Value
        Next
        Return Grade
    End Function

End Class

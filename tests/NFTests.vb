Imports System.Windows.Forms
Imports MideFen

' frmNF's note-details load: the item grid (AutoGenerateColumns off) gets its columns from
' ArquivoNF1.CriaColunasDataGridItens, then TORROREXMonitorFuncoes.FormataDataGridItens formats
' them by name and throws on any column that is missing.
Public Class NFTests

    <Fact>
    Public Sub ColunasDaGradeDeItensDaNFe_AtendemAFormatacao()
        ' Mono's OleDbConnection constructor throws, so ArquivoNF1's field initializers can't run
        ' here; the method reads no field.
        Dim ArquivoNF As ArquivoNF1 = System.Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(ArquivoNF1))
        Dim Grade As New DataGridView
        Grade.AutoGenerateColumns = False
        ArquivoNF.CriaColunasDataGridItens(Grade, False, True)
        Call New TORROREXMonitorFuncoes().FormataDataGridItens(Grade, False, "N", "G")
        Assert.True(Grade.Columns("DadosDI").Visible)
        Assert.Equal("Sequencial", Grade.Columns("Sequencial").DataPropertyName)
    End Sub

    <Fact>
    Public Sub ObservacaoIBPT_ItemSemIndApl_NaoInterrompeASoma()
        ' GerarXML's observation sums the "Val.Aprox.Tributos R$" values of the items; an item
        ' whose text has no "(Ind.Apl" after the value adds nothing.
        Dim ArquivoNF As ArquivoNF1 = System.Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(ArquivoNF1))
        Dim Itens As New System.Data.DataTable
        Itens.Columns.Add("infAdProd")
        Itens.Rows.Add("Val.Aprox.Tributos R$ 12,34 (Ind.Apl 1)")
        Itens.Rows.Add("Val.Aprox.Tributos R$ 5,00")
        Assert.Equal("Obs TOTAL APROX.TRIB.cf.Lei 12741/12 R$ " & Format(12.34, "#0.00") & " Fonte:IBPT ", ArquivoNF.RetornaObservacaoComTextoIBPT("Obs ", Itens))
    End Sub

    <Fact>
    Public Sub ConsistenciasItens_ItemSemOrigem_DaAMensagem()
        ' frmNF1Entrada's save checks the items first; a product row whose origin was never typed
        ' gets the validation message. NF1Entrada's field initializers open OleDb, so they don't run.
        Dim NF As NF1Entrada = System.Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(NF1Entrada))
        Dim Grade As New DataGridView With {.AllowUserToAddRows = False}
        For Each Coluna As String In {"TipoItem", "OrigemMercadoria", "CodigoProduto"}
            Grade.Columns.Add(Coluna, Coluna)
        Next
        Grade.Rows.Add("P", Nothing, "123")
        Assert.Equal("Origem Mercadoria do Item: 01 Nao Informada|", NF.ConsistenciasItensGeral(Grade, "SP"))
    End Sub

    <Fact>
    Public Sub GradeDeFaturas_DuasFaturas_FicaComAsDozeLinhas()
        ' frmNF shows the note's invoices ("Nr 1; Vc 10/01/2024; R$100,00 * ...") in a grid of 12
        ' rows; two invoices fill the first two rows and add no blank rows.
        Dim Grade As New DataGridView
        Call New TORROREXMonitorFuncoes().FaturaFormataDataGridFaturas(Grade, "Nr 1; Vc 10/01/2024; R$100,00 * Nr 2; Vc 10/02/2024; R$50,00")
        Assert.Equal(12, Grade.Rows.Count)
        Assert.Equal("2", Grade.Rows(1).Cells("Numero").Value)
    End Sub

End Class

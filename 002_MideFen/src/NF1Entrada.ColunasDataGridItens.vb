' Builds the column layout of an items grid and fills the code lists for its combo-box columns.
' CriaColunasDataGridItens clears the grid and adds text and combo columns in a fixed order. Each
' column's Name equals its DataPropertyName, so a data source bound later fills cells by matching
' field names. Combo columns show each ComboItem entry's getText and store its getValue. The ICMS
' situation column takes one of the two lists built by the functions below, chosen by the class's
' RegimeTributario field when the columns are created.
Imports TORROREXCripto
Imports ns1 = RalvaNia.RetornoConsultaWebService
Imports RestSharp
Imports System.IO.Compression
Imports System.Data.OleDb
Imports System.Xml.Serialization
Imports MideFen.TORROREXMonitorFuncoes
Imports MideFen.RalvaNia

Partial Public Class NF1Entrada

    ''' <summary>
    ''' Must run before a data source is attached, since it discards all existing rows and columns.
    ''' The column order set here is the on-screen order. Re-running it after RegimeTributario
    ''' changes is the only way the Tributacao column gets the other code list.
    ''' </summary>
    Public Sub CriaColunasDataGridItens(ByRef DataGridItens As DataGridView)
        ' Unbinding first is required: on a data-bound DataGridView, Rows.Clear throws an
        ' InvalidOperationException.
        DataGridItens.DataSource = Nothing
        DataGridItens.Rows.Clear()
        DataGridItens.Columns.Clear()

        ' Two entries: the grid shows "Produto" or "Serviço" but the cell value is "P" or "S". A
        ' bound TipoItem field must therefore hold "P" or "S".
        Dim ComboGridTipoItem = New DataGridViewComboBoxColumn()
        Dim itens = New ComboItem()
        itens.add("Produto", "P")
        itens.add("Serviço", "S")
        itens.BindComboBoxCell(ComboGridTipoItem)
        ComboGridTipoItem.Name = "TipoItem"
        ComboGridTipoItem.HeaderText = "(*) Tipo Item"
        ' A value with no matching getValue in the list raises the grid's DataError event when the
        ' cell is drawn. The same holds for every combo column below.
        ComboGridTipoItem.DisplayMember = "getText"
        ComboGridTipoItem.ValueMember = "getValue"
        ComboGridTipoItem.DataPropertyName = "TipoItem"
        DataGridItens.Columns.Add(ComboGridTipoItem)
        DataGridItens.Columns("TipoItem").DataPropertyName = "TipoItem"

        ' Columns.Add(name, header) creates a text column. The name is also the key used by the
        ' Columns("...") lookups, so renaming one requires changing both lines.
        DataGridItens.Columns.Add("CodigoProduto", "Codigo")
        DataGridItens.Columns("CodigoProduto").DataPropertyName = "CodigoProduto"

        DataGridItens.Columns.Add("Descricao", "(*) Descrição do Item")
        DataGridItens.Columns("Descricao").DataPropertyName = "Descricao"

        ' The header lists the accepted codes 1 to 7, but this is a plain text column, so nothing
        ' here limits what is typed.
        DataGridItens.Columns.Add("UsoNFEntrada", "(*) Uso 1/2/3/4/5/6/7)")
        DataGridItens.Columns("UsoNFEntrada").DataPropertyName = "UsoNFEntrada"

        DataGridItens.Columns.Add("NCM", "NCM")
        DataGridItens.Columns("NCM").DataPropertyName = "NCM"

        DataGridItens.Columns.Add("Unidade", "(*) Unidade")
        DataGridItens.Columns("Unidade").DataPropertyName = "Unidade"

        ' The "(*)" prefix only marks required fields in the header text; no check is attached to
        ' the column here.
        DataGridItens.Columns.Add("Qtde", "(*) Qtde")
        DataGridItens.Columns("Qtde").DataPropertyName = "Qtde"

        DataGridItens.Columns.Add("ValUni", "(*) Valor Unit.")
        DataGridItens.Columns("ValUni").DataPropertyName = "ValUni"

        DataGridItens.Columns.Add("ValTot", "Valor Total")
        DataGridItens.Columns("ValTot").DataPropertyName = "ValTot"

        DataGridItens.Columns.Add("LiminarEnergia", "Base de Cálculo Energia Elétrica")
        DataGridItens.Columns("LiminarEnergia").DataPropertyName = "LiminarEnergia"

        DataGridItens.Columns.Add("CFOPItem", "CFOP")
        DataGridItens.Columns("CFOPItem").DataPropertyName = "CFOPItem"

        ' Unlike TipoItem, the origin codes come from Funcoes.CriaComboOrigemMercadoria, so the
        ' valid values for OrigemMercadoria are defined there rather than in this file.
        Dim ComboGridOrigemMercadoria As DataGridViewComboBoxColumn
        ComboGridOrigemMercadoria = New DataGridViewComboBoxColumn

        Funcoes.CriaComboOrigemMercadoria(ComboGridOrigemMercadoria, Nothing)
        ComboGridOrigemMercadoria.Name = "OrigemMercadoria"
        ComboGridOrigemMercadoria.HeaderText = "(*) Origem Mercadoria"
        ComboGridOrigemMercadoria.DisplayMember = "getText"
        ComboGridOrigemMercadoria.ValueMember = "getValue"
        ComboGridOrigemMercadoria.DataPropertyName = "OrigemMercadoria"
        DataGridItens.Columns.Add(ComboGridOrigemMercadoria)
        DataGridItens.Columns("OrigemMercadoria").DataPropertyName = "OrigemMercadoria"

        Dim ComboGridTributacaoICMS As DataGridViewComboBoxColumn
        ComboGridTributacaoICMS = New DataGridViewComboBoxColumn
        ' Only the exact value "S" selects the three-digit list (101 to 900); any other value,
        ' including an empty string, selects the two-digit list (00 to 90). For example, with "S",
        ' a saved row whose Tributacao is "00" has no match in the list.
        If (RegimeTributario = "S") Then
            CriaComboTributacaoICMSSN(ComboGridTributacaoICMS)
        Else
            CriaComboTributacaoICMS(ComboGridTributacaoICMS)
        End If
        ComboGridTributacaoICMS.Name = "Tributacao"
        ComboGridTributacaoICMS.HeaderText = "(*) Tributacao"
        ComboGridTributacaoICMS.DisplayMember = "getText"
        ComboGridTributacaoICMS.ValueMember = "getValue"
        ComboGridTributacaoICMS.DataPropertyName = "Tributacao"
        ' The column is added only after its list and members are set, so it enters the grid fully
        ' configured.
        DataGridItens.Columns.Add(ComboGridTributacaoICMS)
        DataGridItens.Columns("Tributacao").DataPropertyName = "Tributacao"

        DataGridItens.Columns.Add("ICMS", "(*) % ICMS")
        DataGridItens.Columns("ICMS").DataPropertyName = "ICMS"
        DataGridItens.Columns.Add("ICMSSubs", "% ICMS Subst")
        DataGridItens.Columns("ICMSSubs").DataPropertyName = "ICMSSubs"

        DataGridItens.Columns.Add("ValorBaseICMS", "Valor Base ICMS")
        DataGridItens.Columns("ValorBaseICMS").DataPropertyName = "ValorBaseICMS"
        DataGridItens.Columns.Add("ValorICMS", "Valor ICMS")
        DataGridItens.Columns("ValorICMS").DataPropertyName = "ValorICMS"
        DataGridItens.Columns.Add("ValorBaseICMSSubs", "Valor Base ICMS Subst")
        DataGridItens.Columns("ValorBaseICMSSubs").DataPropertyName = "ValorBaseICMSSubs"
        DataGridItens.Columns.Add("ValorICMSSubs", "Valor ICMS Subst")
        DataGridItens.Columns("ValorICMSSubs").DataPropertyName = "ValorICMSSubs"

        Dim ComboGridTributacaoIPI As DataGridViewComboBoxColumn
        ComboGridTributacaoIPI = New DataGridViewComboBoxColumn

        ' The IPI situation codes come from Funcoes.CriaComboTributacaoIPI; both extra arguments
        ' are passed as Nothing.
        Funcoes.CriaComboTributacaoIPI(ComboGridTributacaoIPI, Nothing, Nothing)
        ComboGridTributacaoIPI.Name = "TributacaoIPI"
        ComboGridTributacaoIPI.HeaderText = "(*) Tributação IPI"
        ComboGridTributacaoIPI.DisplayMember = "getText"
        ComboGridTributacaoIPI.ValueMember = "getValue"
        ComboGridTributacaoIPI.DataPropertyName = "TributacaoIPI"
        DataGridItens.Columns.Add(ComboGridTributacaoIPI)
        DataGridItens.Columns("TributacaoIPI").DataPropertyName = "TributacaoIPI"


        DataGridItens.Columns.Add("IPI", "% IPI")
        DataGridItens.Columns("IPI").DataPropertyName = "IPI"
        DataGridItens.Columns.Add("ValorIPI", "Valor do IPI")
        DataGridItens.Columns("ValorIPI").DataPropertyName = "ValorIPI"

        DataGridItens.Columns.Add("ISS", "% ISS")
        DataGridItens.Columns("ISS").DataPropertyName = "ISS"
        DataGridItens.Columns.Add("ValorISS", "Valor ISS")
        DataGridItens.Columns("ValorISS").DataPropertyName = "ValorISS"

        ' The header lists N/R/S/I as the expected values, but the column is free text.
        DataGridItens.Columns.Add("SitTribISSQN", "Sit. Trib. ISS (N/R/S/I)")
        DataGridItens.Columns("SitTribISSQN").DataPropertyName = "SitTribISSQN"
        DataGridItens.Columns.Add("CodigoServicoISS", "Codigo Serviço")
        DataGridItens.Columns("CodigoServicoISS").DataPropertyName = "CodigoServicoISS"

        ' The header names the combination of the four apportioned values in the next columns:
        ' frete, seguro, and outras, minus desconto.
        DataGridItens.Columns.Add("RateioOutras", "Rateio (Fr+Sg+OD-Ds)")
        DataGridItens.Columns("RateioOutras").DataPropertyName = "RateioOutras"

        DataGridItens.Columns.Add("ValorFreteItem", "Valor Rateio Frete")
        DataGridItens.Columns("ValorFreteItem").DataPropertyName = "ValorFreteItem"
        DataGridItens.Columns.Add("ValorSeguroItem", "Valor Rateio Seguro")
        DataGridItens.Columns("ValorSeguroItem").DataPropertyName = "ValorSeguroItem"
        DataGridItens.Columns.Add("ValorOutrasItem", "Valor Rateio Outras")
        DataGridItens.Columns("ValorOutrasItem").DataPropertyName = "ValorOutrasItem"

        DataGridItens.Columns.Add("DescontoItem", "Desconto Item Rateado")
        DataGridItens.Columns("DescontoItem").DataPropertyName = "DescontoItem"

        Dim ComboGridTributacaoPIS As DataGridViewComboBoxColumn
        ComboGridTributacaoPIS = New DataGridViewComboBoxColumn

        ' PIS and COFINS use the same pattern, each passing "D" as the fourth argument to its
        ' Funcoes builder. The resulting codes are defined by those builders.
        Funcoes.CriaComboTributacaoPIS(ComboGridTributacaoPIS, Nothing, Nothing, "D")
        ComboGridTributacaoPIS.Name = "TributacaoPIS"
        ComboGridTributacaoPIS.HeaderText = "(*) Tributação PIS"
        ComboGridTributacaoPIS.DisplayMember = "getText"
        ComboGridTributacaoPIS.ValueMember = "getValue"
        ComboGridTributacaoPIS.DataPropertyName = "TributacaoPIS"
        DataGridItens.Columns.Add(ComboGridTributacaoPIS)
        DataGridItens.Columns("TributacaoPIS").DataPropertyName = "TributacaoPIS"

        DataGridItens.Columns.Add("PIS", "% PIS")
        DataGridItens.Columns("PIS").DataPropertyName = "PIS"
        DataGridItens.Columns.Add("ValorPIS", "Valor do PIS")
        DataGridItens.Columns("ValorPIS").DataPropertyName = "ValorPIS"

        Dim ComboGridTributacaoCOFINS As DataGridViewComboBoxColumn
        ComboGridTributacaoCOFINS = New DataGridViewComboBoxColumn

        Funcoes.CriaComboTributacaoCOFINS(ComboGridTributacaoCOFINS, Nothing, Nothing, "D")
        ComboGridTributacaoCOFINS.Name = "TributacaoCOFINS"
        ComboGridTributacaoCOFINS.HeaderText = "(*) Tributação COFINS"
        ComboGridTributacaoCOFINS.DisplayMember = "getText"
        ComboGridTributacaoCOFINS.ValueMember = "getValue"
        ComboGridTributacaoCOFINS.DataPropertyName = "TributacaoCOFINS"
        DataGridItens.Columns.Add(ComboGridTributacaoCOFINS)
        DataGridItens.Columns("TributacaoCOFINS").DataPropertyName = "TributacaoCOFINS"

        DataGridItens.Columns.Add("COFINS", "% COFINS")
        DataGridItens.Columns("COFINS").DataPropertyName = "COFINS"
        DataGridItens.Columns.Add("ValorCOFINS", "Valor do COFINS")
        DataGridItens.Columns("ValorCOFINS").DataPropertyName = "ValorCOFINS"

        DataGridItens.Columns.Add("Tanques", "Tanques")
        DataGridItens.Columns("Tanques").DataPropertyName = "Tanques"

        ' The four veicProd_ columns are plain text bound by their exact names, so the data source
        ' needs fields spelled the same way, including the underscore.
        DataGridItens.Columns.Add("veicProd_tpOp", "Tp. Oper.")
        DataGridItens.Columns("veicProd_tpOp").DataPropertyName = "veicProd_tpOp"
        DataGridItens.Columns.Add("veicProd_UF", "UF (C175)")
        DataGridItens.Columns("veicProd_UF").DataPropertyName = "veicProd_UF"
        DataGridItens.Columns.Add("veicProd_CNPJ", "CNPJ (C175)")
        DataGridItens.Columns("veicProd_CNPJ").DataPropertyName = "veicProd_CNPJ"
        DataGridItens.Columns.Add("veicProd_chassi", "Chassis")
        DataGridItens.Columns("veicProd_chassi").DataPropertyName = "veicProd_chassi"


    End Sub

    ''' <summary>
    ''' Fills the column with eleven two-digit situation codes (00, 10, 20, 30, 40, 41, 50, 51, 60,
    ''' 70, 90). It is used by CriaColunasDataGridItens whenever RegimeTributario is not "S". There
    ''' is no failure path: it returns True after binding, and the caller in this file ignores the
    ''' result.
    ''' </summary>
    Public Function CriaComboTributacaoICMS(ByRef combogrid As DataGridViewComboBoxColumn) As Boolean
        Dim returnValue As Boolean = False

        Dim Dados = New ComboItem()
        ' Each display text begins with its code, while the stored value is the bare code as a
        ' string. A bound value must equal it exactly: "00" matches, but the integer 0 or "0" does
        ' not.
        Dados.add("00-Tributada Integralmente", "00")
        Dados.add("10-Tributada / Subst. Tributária", "10")
        Dados.add("20-Com Redução Base Cálculo", "20")
        Dados.add("30-Isenta/Não Tributada c/ Cobrança Subst.Trib.", "30")
        Dados.add("40-Isenta", "40")
        Dados.add("41-Nao Tributada", "41")
        Dados.add("50-Suspensão", "50")
        Dados.add("51-Diferimento", "51")
        Dados.add("60-Cobrado Anteriormente por Subst. Tributária", "60")
        Dados.add("70-Redução Base de Cálculo e Cobrança Subst. Tributada", "70")
        Dados.add("90-Outras", "90")
        ' The list is bound to the column passed in; its Name, headers and members are assigned by
        ' the caller afterwards.
        Dados.BindComboBoxCell(combogrid)
        returnValue = True
        Return returnValue
    End Function


    ''' <summary>
    ''' The counterpart list used when RegimeTributario is "S". It holds ten three-digit codes and,
    ''' like the other list, returns True unconditionally after binding.
    ''' </summary>
    Public Function CriaComboTributacaoICMSSN(ByRef combogrid As DataGridViewComboBoxColumn) As Boolean
        Dim returnValue As Boolean = False

        Dim Dados = New ComboItem()
        ' Values are three-digit strings, so a bound Tributacao of "101" matches while 101 stored
        ' as a number or " 101" with padding does not.
        Dados.add("101–Tributada pelo Simples Nacional com permissão de crédito", "101")
        Dados.add("102–Tributada pelo Simples Nacional sem permissão de crédito", "102")
        Dados.add("103–Isenção do ICMS no Simples Nacional para faixa de receita bruta", "103")
        ' By their display texts, codes 201 to 203 mirror 101 to 103 with the addition of a
        ' substitution charge.
        Dados.add("201–Tributada S.Nac. com Permissão Crédito com Cobr. ICMS Subst.Trib.", "201")
        Dados.add("202–Tributada S.Nac. sem Permissão Crédito com Cob. ICMS Subst.Trib.", "202")
        Dados.add("203–Isenção ICMS S.Nac. Faixa Rec.Bruta com Cobr. ICMS Subst.Trib.", "203")

        ' Codes 300, 400 and 500 close the series before the catch-all 900.
        Dados.add("300–Imune", "300")
        Dados.add("400–Não tributada pelo Simples Nacional", "400")
        Dados.add("500–ICMS Cobr. Anteriormente Subst.Trib. (substituído) ou por antecip.", "500")
        Dados.add("900-Outros", "900")

        ' The list is bound only after every entry is added, so the column receives all ten codes
        ' at once.
        Dados.BindComboBoxCell(combogrid)
        returnValue = True
        Return returnValue
    End Function
End Class

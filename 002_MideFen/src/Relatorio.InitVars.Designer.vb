Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableRelNFe = CType(MyBase.Tables("RelNFe"),RelNFeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRelNFe) Is Nothing) Then
                Me.tableRelNFe.InitVars
            End If
        End If
        Me.tableDivergenciasNCM = CType(MyBase.Tables("DivergenciasNCM"),DivergenciasNCMDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDivergenciasNCM) Is Nothing) Then
                Me.tableDivergenciasNCM.InitVars
            End If
        End If
        Me.tablerelatorio = CType(MyBase.Tables("relatorio"),relatorioDataTable)
        If (initTable = true) Then
            If (Not (Me.tablerelatorio) Is Nothing) Then
                Me.tablerelatorio.InitVars
            End If
        End If
        Me.tableSubstituicaoExterna = CType(MyBase.Tables("SubstituicaoExterna"),SubstituicaoExternaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSubstituicaoExterna) Is Nothing) Then
                Me.tableSubstituicaoExterna.InitVars
            End If
        End If
        Me.tableMapaResumo = CType(MyBase.Tables("MapaResumo"),MapaResumoDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMapaResumo) Is Nothing) Then
                Me.tableMapaResumo.InitVars
            End If
        End If
        Me.tableMapaResumoSub = CType(MyBase.Tables("MapaResumoSub"),MapaResumoSubDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMapaResumoSub) Is Nothing) Then
                Me.tableMapaResumoSub.InitVars
            End If
        End If
        Me.tableAnaliseICMSProprio = CType(MyBase.Tables("AnaliseICMSProprio"),AnaliseICMSProprioDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAnaliseICMSProprio) Is Nothing) Then
                Me.tableAnaliseICMSProprio.InitVars
            End If
        End If
        Me.tableInterestaduaisUso3_4 = CType(MyBase.Tables("InterestaduaisUso3_4"),InterestaduaisUso3_4DataTable)
        If (initTable = true) Then
            If (Not (Me.tableInterestaduaisUso3_4) Is Nothing) Then
                Me.tableInterestaduaisUso3_4.InitVars
            End If
        End If
        Me.tableDTE113 = CType(MyBase.Tables("DTE113"),DTE113DataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTE113) Is Nothing) Then
                Me.tableDTE113.InitVars
            End If
        End If
        Me.tableCIAP_Apropriacao = CType(MyBase.Tables("CIAP_Apropriacao"),CIAP_ApropriacaoDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCIAP_Apropriacao) Is Nothing) Then
                Me.tableCIAP_Apropriacao.InitVars
            End If
        End If
        Me.tableCIAP = CType(MyBase.Tables("CIAP"),CIAPDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCIAP) Is Nothing) Then
                Me.tableCIAP.InitVars
            End If
        End If
        Me.tableR1400 = CType(MyBase.Tables("R1400"),R1400DataTable)
        If (initTable = true) Then
            If (Not (Me.tableR1400) Is Nothing) Then
                Me.tableR1400.InitVars
            End If
        End If
        Me.tableBUFFER_C400 = CType(MyBase.Tables("BUFFER_C400"),BUFFER_C400DataTable)
        If (initTable = true) Then
            If (Not (Me.tableBUFFER_C400) Is Nothing) Then
                Me.tableBUFFER_C400.InitVars
            End If
        End If
        Me.tableDIVERGENCIAS = CType(MyBase.Tables("DIVERGENCIAS"),DIVERGENCIASDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDIVERGENCIAS) Is Nothing) Then
                Me.tableDIVERGENCIAS.InitVars
            End If
        End If
        Me.tableLivro_E_S = CType(MyBase.Tables("Livro_E_S"),Livro_E_SDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLivro_E_S) Is Nothing) Then
                Me.tableLivro_E_S.InitVars
            End If
        End If
        Me.tableLivro_RegistroApuracaoIPI = CType(MyBase.Tables("Livro_RegistroApuracaoIPI"),Livro_RegistroApuracaoIPIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLivro_RegistroApuracaoIPI) Is Nothing) Then
                Me.tableLivro_RegistroApuracaoIPI.InitVars
            End If
        End If
        Me.tableLivro_RegistroApuracaoICMS = CType(MyBase.Tables("Livro_RegistroApuracaoICMS"),Livro_RegistroApuracaoICMSDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLivro_RegistroApuracaoICMS) Is Nothing) Then
                Me.tableLivro_RegistroApuracaoICMS.InitVars
            End If
        End If
        Me.tableCRED_OUTORGADO = CType(MyBase.Tables("CRED_OUTORGADO"),CRED_OUTORGADODataTable)
        If (initTable = true) Then
            If (Not (Me.tableCRED_OUTORGADO) Is Nothing) Then
                Me.tableCRED_OUTORGADO.InitVars
            End If
        End If
        Me.tableBuffer_C800 = CType(MyBase.Tables("Buffer_C800"),Buffer_C800DataTable)
        If (initTable = true) Then
            If (Not (Me.tableBuffer_C800) Is Nothing) Then
                Me.tableBuffer_C800.InitVars
            End If
        End If
        Me.tableDIVERGENCIAS_IPI = CType(MyBase.Tables("DIVERGENCIAS_IPI"),DIVERGENCIAS_IPIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDIVERGENCIAS_IPI) Is Nothing) Then
                Me.tableDIVERGENCIAS_IPI.InitVars
            End If
        End If
        Me.tableNFEEventos = CType(MyBase.Tables("NFEEventos"),NFEEventosDataTable)
        If (initTable = true) Then
            If (Not (Me.tableNFEEventos) Is Nothing) Then
                Me.tableNFEEventos.InitVars
            End If
        End If
        Me.tableConferencia_ST_IPI = CType(MyBase.Tables("Conferencia_ST_IPI"),Conferencia_ST_IPIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableConferencia_ST_IPI) Is Nothing) Then
                Me.tableConferencia_ST_IPI.InitVars
            End If
        End If
        Me.tableITENS = CType(MyBase.Tables("ITENS"),ITENSDataTable)
        If (initTable = true) Then
            If (Not (Me.tableITENS) Is Nothing) Then
                Me.tableITENS.InitVars
            End If
        End If
        Me.tableCONTABILISTA = CType(MyBase.Tables("CONTABILISTA"),CONTABILISTADataTable)
        If (initTable = true) Then
            If (Not (Me.tableCONTABILISTA) Is Nothing) Then
                Me.tableCONTABILISTA.InitVars
            End If
        End If
        Me.tableAjusteEstornoImposto = CType(MyBase.Tables("AjusteEstornoImposto"),AjusteEstornoImpostoDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAjusteEstornoImposto) Is Nothing) Then
                Me.tableAjusteEstornoImposto.InitVars
            End If
        End If
        Me.tableInconsistenciasGIA = CType(MyBase.Tables("InconsistenciasGIA"),InconsistenciasGIADataTable)
        If (initTable = true) Then
            If (Not (Me.tableInconsistenciasGIA) Is Nothing) Then
                Me.tableInconsistenciasGIA.InitVars
            End If
        End If
        Me.tableAjusteEstornoImposto_SUM = CType(MyBase.Tables("AjusteEstornoImposto_SUM"),AjusteEstornoImposto_SUMDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAjusteEstornoImposto_SUM) Is Nothing) Then
                Me.tableAjusteEstornoImposto_SUM.InitVars
            End If
        End If
        Me.tableRelatorioFaturamento = CType(MyBase.Tables("RelatorioFaturamento"),RelatorioFaturamentoDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRelatorioFaturamento) Is Nothing) Then
                Me.tableRelatorioFaturamento.InitVars
            End If
        End If
        Me.tableGAREICMS = CType(MyBase.Tables("GAREICMS"),GAREICMSDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGAREICMS) Is Nothing) Then
                Me.tableGAREICMS.InitVars
            End If
        End If
        Me.tableCPRB_Receitas = CType(MyBase.Tables("CPRB_Receitas"),CPRB_ReceitasDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCPRB_Receitas) Is Nothing) Then
                Me.tableCPRB_Receitas.InitVars
            End If
        End If
        Me.tableCPRB_Resumo = CType(MyBase.Tables("CPRB_Resumo"),CPRB_ResumoDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCPRB_Resumo) Is Nothing) Then
                Me.tableCPRB_Resumo.InitVars
            End If
        End If
        Me.tableRelNFEntradasRecebidasDORMENIA = CType(MyBase.Tables("RelNFEntradasRecebidasDORMENIA"),RelNFEntradasRecebidasDORMENIADataTable)
        If (initTable = true) Then
            If (Not (Me.tableRelNFEntradasRecebidasDORMENIA) Is Nothing) Then
                Me.tableRelNFEntradasRecebidasDORMENIA.InitVars
            End If
        End If
        Me.tableFEEF = CType(MyBase.Tables("FEEF"),FEEFDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFEEF) Is Nothing) Then
                Me.tableFEEF.InitVars
            End If
        End If
        Me.tableG110 = CType(MyBase.Tables("G110"),G110DataTable)
        If (initTable = true) Then
            If (Not (Me.tableG110) Is Nothing) Then
                Me.tableG110.InitVars
            End If
        End If
        Me.tableTabela1 = CType(MyBase.Tables("Tabela1"),Tabela1DataTable)
        If (initTable = true) Then
            If (Not (Me.tableTabela1) Is Nothing) Then
                Me.tableTabela1.InitVars
            End If
        End If
        Me.tableTabela2 = CType(MyBase.Tables("Tabela2"),Tabela2DataTable)
        If (initTable = true) Then
            If (Not (Me.tableTabela2) Is Nothing) Then
                Me.tableTabela2.InitVars
            End If
        End If
        Me.tableTabela3 = CType(MyBase.Tables("Tabela3"),Tabela3DataTable)
        If (initTable = true) Then
            If (Not (Me.tableTabela3) Is Nothing) Then
                Me.tableTabela3.InitVars
            End If
        End If
        Me.tableDivergenciaCEST = CType(MyBase.Tables("DivergenciaCEST"),DivergenciaCESTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDivergenciaCEST) Is Nothing) Then
                Me.tableDivergenciaCEST.InitVars
            End If
        End If
        Me.tableR1400Itens = CType(MyBase.Tables("R1400Itens"),R1400ItensDataTable)
        If (initTable = true) Then
            If (Not (Me.tableR1400Itens) Is Nothing) Then
                Me.tableR1400Itens.InitVars
            End If
        End If
        Me.tableDivergenciasOrigemMercadoria = CType(MyBase.Tables("DivergenciasOrigemMercadoria"),DivergenciasOrigemMercadoriaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDivergenciasOrigemMercadoria) Is Nothing) Then
                Me.tableDivergenciasOrigemMercadoria.InitVars
            End If
        End If
        Me.tableEANNotaCadastro = CType(MyBase.Tables("EANNotaCadastro"),EANNotaCadastroDataTable)
        If (initTable = true) Then
            If (Not (Me.tableEANNotaCadastro) Is Nothing) Then
                Me.tableEANNotaCadastro.InitVars
            End If
        End If
        Me.tableNFEReferenciada = CType(MyBase.Tables("NFEReferenciada"),NFEReferenciadaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableNFEReferenciada) Is Nothing) Then
                Me.tableNFEReferenciada.InitVars
            End If
        End If
        Me.tableApuracaoIRPJCSLL = CType(MyBase.Tables("ApuracaoIRPJCSLL"),ApuracaoIRPJCSLLDataTable)
        If (initTable = true) Then
            If (Not (Me.tableApuracaoIRPJCSLL) Is Nothing) Then
                Me.tableApuracaoIRPJCSLL.InitVars
            End If
        End If
        Me.tableAusencias_FCI = CType(MyBase.Tables("Ausencias_FCI"),Ausencias_FCIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAusencias_FCI) Is Nothing) Then
                Me.tableAusencias_FCI.InitVars
            End If
        End If
        Me.tableFPC_RJ = CType(MyBase.Tables("FPC_RJ"),FPC_RJDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFPC_RJ) Is Nothing) Then
                Me.tableFPC_RJ.InitVars
            End If
        End If
        Me.tableDivergenciasVeiculosUsados = CType(MyBase.Tables("DivergenciasVeiculosUsados"),DivergenciasVeiculosUsadosDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDivergenciasVeiculosUsados) Is Nothing) Then
                Me.tableDivergenciasVeiculosUsados.InitVars
            End If
        End If
        Me.tableREINFGeralR2010 = CType(MyBase.Tables("REINFGeralR2010"),REINFGeralR2010DataTable)
        If (initTable = true) Then
            If (Not (Me.tableREINFGeralR2010) Is Nothing) Then
                Me.tableREINFGeralR2010.InitVars
            End If
        End If
        Me.tableDivergenciasTipoItem = CType(MyBase.Tables("DivergenciasTipoItem"),DivergenciasTipoItemDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDivergenciasTipoItem) Is Nothing) Then
                Me.tableDivergenciasTipoItem.InitVars
            End If
        End If
        Me.tablePortaria66Entradas = CType(MyBase.Tables("Portaria66Entradas"),Portaria66EntradasDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePortaria66Entradas) Is Nothing) Then
                Me.tablePortaria66Entradas.InitVars
            End If
        End If
        Me.tablePortaria66Saidas = CType(MyBase.Tables("Portaria66Saidas"),Portaria66SaidasDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePortaria66Saidas) Is Nothing) Then
                Me.tablePortaria66Saidas.InitVars
            End If
        End If
        Me.tableNFEReferenciada2 = CType(MyBase.Tables("NFEReferenciada2"),NFEReferenciada2DataTable)
        If (initTable = true) Then
            If (Not (Me.tableNFEReferenciada2) Is Nothing) Then
                Me.tableNFEReferenciada2.InitVars
            End If
        End If
        Me._tableREINFRecibo_R2010 = CType(MyBase.Tables("REINFRecibo-R2010"),_REINFRecibo_R2010DataTable)
        If (initTable = true) Then
            If (Not (Me._tableREINFRecibo_R2010) Is Nothing) Then
                Me._tableREINFRecibo_R2010.InitVars
            End If
        End If
        Me.tableNotasVendaRJ = CType(MyBase.Tables("NotasVendaRJ"),NotasVendaRJDataTable)
        If (initTable = true) Then
            If (Not (Me.tableNotasVendaRJ) Is Nothing) Then
                Me.tableNotasVendaRJ.InitVars
            End If
        End If
        Me.tableDeclanFaturamento = CType(MyBase.Tables("DeclanFaturamento"),DeclanFaturamentoDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDeclanFaturamento) Is Nothing) Then
                Me.tableDeclanFaturamento.InitVars
            End If
        End If
        Me.tableRelCarneEntradas = CType(MyBase.Tables("RelCarneEntradas"),RelCarneEntradasDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRelCarneEntradas) Is Nothing) Then
                Me.tableRelCarneEntradas.InitVars
            End If
        End If
        Me.tableCalculoDeRessarcimento = CType(MyBase.Tables("CalculoDeRessarcimento"),CalculoDeRessarcimentoDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCalculoDeRessarcimento) Is Nothing) Then
                Me.tableCalculoDeRessarcimento.InitVars
            End If
        End If
        Me.tableNFEventosRecusa = CType(MyBase.Tables("NFEventosRecusa"),NFEventosRecusaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableNFEventosRecusa) Is Nothing) Then
                Me.tableNFEventosRecusa.InitVars
            End If
        End If
        Me.tableProdutorRuralConsolidado = CType(MyBase.Tables("ProdutorRuralConsolidado"),ProdutorRuralConsolidadoDataTable)
        If (initTable = true) Then
            If (Not (Me.tableProdutorRuralConsolidado) Is Nothing) Then
                Me.tableProdutorRuralConsolidado.InitVars
            End If
        End If
        Me.tableNFEReferenciada3 = CType(MyBase.Tables("NFEReferenciada3"),NFEReferenciada3DataTable)
        If (initTable = true) Then
            If (Not (Me.tableNFEReferenciada3) Is Nothing) Then
                Me.tableNFEReferenciada3.InitVars
            End If
        End If
        Me.tableDivergenciaCESTSAT = CType(MyBase.Tables("DivergenciaCESTSAT"),DivergenciaCESTSATDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDivergenciaCESTSAT) Is Nothing) Then
                Me.tableDivergenciaCESTSAT.InitVars
            End If
        End If
        Me.tableDivergenciaCESTSAT_PorProduto = CType(MyBase.Tables("DivergenciaCESTSAT_PorProduto"),DivergenciaCESTSAT_PorProdutoDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDivergenciaCESTSAT_PorProduto) Is Nothing) Then
                Me.tableDivergenciaCESTSAT_PorProduto.InitVars
            End If
        End If
        Me.tableDivergFatorConvxFatorXML = CType(MyBase.Tables("DivergFatorConvxFatorXML"),DivergFatorConvxFatorXMLDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDivergFatorConvxFatorXML) Is Nothing) Then
                Me.tableDivergFatorConvxFatorXML.InitVars
            End If
        End If
        Me.tableRelQuebraSeqSAT = CType(MyBase.Tables("RelQuebraSeqSAT"),RelQuebraSeqSATDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRelQuebraSeqSAT) Is Nothing) Then
                Me.tableRelQuebraSeqSAT.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "Relatorio"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/Relatorio.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableRelNFe = New RelNFeDataTable()
        MyBase.Tables.Add(Me.tableRelNFe)
        Me.tableDivergenciasNCM = New DivergenciasNCMDataTable()
        MyBase.Tables.Add(Me.tableDivergenciasNCM)
        Me.tablerelatorio = New relatorioDataTable()
        MyBase.Tables.Add(Me.tablerelatorio)
        Me.tableSubstituicaoExterna = New SubstituicaoExternaDataTable()
        MyBase.Tables.Add(Me.tableSubstituicaoExterna)
        Me.tableMapaResumo = New MapaResumoDataTable()
        MyBase.Tables.Add(Me.tableMapaResumo)
        Me.tableMapaResumoSub = New MapaResumoSubDataTable()
        MyBase.Tables.Add(Me.tableMapaResumoSub)
        Me.tableAnaliseICMSProprio = New AnaliseICMSProprioDataTable()
        MyBase.Tables.Add(Me.tableAnaliseICMSProprio)
        Me.tableInterestaduaisUso3_4 = New InterestaduaisUso3_4DataTable()
        MyBase.Tables.Add(Me.tableInterestaduaisUso3_4)
        Me.tableDTE113 = New DTE113DataTable()
        MyBase.Tables.Add(Me.tableDTE113)
        Me.tableCIAP_Apropriacao = New CIAP_ApropriacaoDataTable()
        MyBase.Tables.Add(Me.tableCIAP_Apropriacao)
        Me.tableCIAP = New CIAPDataTable()
        MyBase.Tables.Add(Me.tableCIAP)
        Me.tableR1400 = New R1400DataTable()
        MyBase.Tables.Add(Me.tableR1400)
        Me.tableBUFFER_C400 = New BUFFER_C400DataTable()
        MyBase.Tables.Add(Me.tableBUFFER_C400)
        Me.tableDIVERGENCIAS = New DIVERGENCIASDataTable()
        MyBase.Tables.Add(Me.tableDIVERGENCIAS)
        Me.tableLivro_E_S = New Livro_E_SDataTable()
        MyBase.Tables.Add(Me.tableLivro_E_S)
        Me.tableLivro_RegistroApuracaoIPI = New Livro_RegistroApuracaoIPIDataTable()
        MyBase.Tables.Add(Me.tableLivro_RegistroApuracaoIPI)
        Me.tableLivro_RegistroApuracaoICMS = New Livro_RegistroApuracaoICMSDataTable()
        MyBase.Tables.Add(Me.tableLivro_RegistroApuracaoICMS)
        Me.tableCRED_OUTORGADO = New CRED_OUTORGADODataTable()
        MyBase.Tables.Add(Me.tableCRED_OUTORGADO)
        Me.tableBuffer_C800 = New Buffer_C800DataTable()
        MyBase.Tables.Add(Me.tableBuffer_C800)
        Me.tableDIVERGENCIAS_IPI = New DIVERGENCIAS_IPIDataTable()
        MyBase.Tables.Add(Me.tableDIVERGENCIAS_IPI)
        Me.tableNFEEventos = New NFEEventosDataTable()
        MyBase.Tables.Add(Me.tableNFEEventos)
        Me.tableConferencia_ST_IPI = New Conferencia_ST_IPIDataTable()
        MyBase.Tables.Add(Me.tableConferencia_ST_IPI)
        Me.tableITENS = New ITENSDataTable()
        MyBase.Tables.Add(Me.tableITENS)
        Me.tableCONTABILISTA = New CONTABILISTADataTable()
        MyBase.Tables.Add(Me.tableCONTABILISTA)
        Me.tableAjusteEstornoImposto = New AjusteEstornoImpostoDataTable()
        MyBase.Tables.Add(Me.tableAjusteEstornoImposto)
        Me.tableInconsistenciasGIA = New InconsistenciasGIADataTable()
        MyBase.Tables.Add(Me.tableInconsistenciasGIA)
        Me.tableAjusteEstornoImposto_SUM = New AjusteEstornoImposto_SUMDataTable()
        MyBase.Tables.Add(Me.tableAjusteEstornoImposto_SUM)
        Me.tableRelatorioFaturamento = New RelatorioFaturamentoDataTable()
        MyBase.Tables.Add(Me.tableRelatorioFaturamento)
        Me.tableGAREICMS = New GAREICMSDataTable()
        MyBase.Tables.Add(Me.tableGAREICMS)
        Me.tableCPRB_Receitas = New CPRB_ReceitasDataTable()
        MyBase.Tables.Add(Me.tableCPRB_Receitas)
        Me.tableCPRB_Resumo = New CPRB_ResumoDataTable()
        MyBase.Tables.Add(Me.tableCPRB_Resumo)
        Me.tableRelNFEntradasRecebidasDORMENIA = New RelNFEntradasRecebidasDORMENIADataTable()
        MyBase.Tables.Add(Me.tableRelNFEntradasRecebidasDORMENIA)
        Me.tableFEEF = New FEEFDataTable()
        MyBase.Tables.Add(Me.tableFEEF)
        Me.tableG110 = New G110DataTable()
        MyBase.Tables.Add(Me.tableG110)
        Me.tableTabela1 = New Tabela1DataTable()
        MyBase.Tables.Add(Me.tableTabela1)
        Me.tableTabela2 = New Tabela2DataTable()
        MyBase.Tables.Add(Me.tableTabela2)
        Me.tableTabela3 = New Tabela3DataTable()
        MyBase.Tables.Add(Me.tableTabela3)
        Me.tableDivergenciaCEST = New DivergenciaCESTDataTable()
        MyBase.Tables.Add(Me.tableDivergenciaCEST)
        Me.tableR1400Itens = New R1400ItensDataTable()
        MyBase.Tables.Add(Me.tableR1400Itens)
        Me.tableDivergenciasOrigemMercadoria = New DivergenciasOrigemMercadoriaDataTable()
        MyBase.Tables.Add(Me.tableDivergenciasOrigemMercadoria)
        Me.tableEANNotaCadastro = New EANNotaCadastroDataTable()
        MyBase.Tables.Add(Me.tableEANNotaCadastro)
        Me.tableNFEReferenciada = New NFEReferenciadaDataTable()
        MyBase.Tables.Add(Me.tableNFEReferenciada)
        Me.tableApuracaoIRPJCSLL = New ApuracaoIRPJCSLLDataTable()
        MyBase.Tables.Add(Me.tableApuracaoIRPJCSLL)
        Me.tableAusencias_FCI = New Ausencias_FCIDataTable()
        MyBase.Tables.Add(Me.tableAusencias_FCI)
        Me.tableFPC_RJ = New FPC_RJDataTable()
        MyBase.Tables.Add(Me.tableFPC_RJ)
        Me.tableDivergenciasVeiculosUsados = New DivergenciasVeiculosUsadosDataTable()
        MyBase.Tables.Add(Me.tableDivergenciasVeiculosUsados)
        Me.tableREINFGeralR2010 = New REINFGeralR2010DataTable()
        MyBase.Tables.Add(Me.tableREINFGeralR2010)
        Me.tableDivergenciasTipoItem = New DivergenciasTipoItemDataTable()
        MyBase.Tables.Add(Me.tableDivergenciasTipoItem)
        Me.tablePortaria66Entradas = New Portaria66EntradasDataTable()
        MyBase.Tables.Add(Me.tablePortaria66Entradas)
        Me.tablePortaria66Saidas = New Portaria66SaidasDataTable()
        MyBase.Tables.Add(Me.tablePortaria66Saidas)
        Me.tableNFEReferenciada2 = New NFEReferenciada2DataTable()
        MyBase.Tables.Add(Me.tableNFEReferenciada2)
        Me._tableREINFRecibo_R2010 = New _REINFRecibo_R2010DataTable()
        MyBase.Tables.Add(Me._tableREINFRecibo_R2010)
        Me.tableNotasVendaRJ = New NotasVendaRJDataTable()
        MyBase.Tables.Add(Me.tableNotasVendaRJ)
        Me.tableDeclanFaturamento = New DeclanFaturamentoDataTable()
        MyBase.Tables.Add(Me.tableDeclanFaturamento)
        Me.tableRelCarneEntradas = New RelCarneEntradasDataTable()
        MyBase.Tables.Add(Me.tableRelCarneEntradas)
        Me.tableCalculoDeRessarcimento = New CalculoDeRessarcimentoDataTable()
        MyBase.Tables.Add(Me.tableCalculoDeRessarcimento)
        Me.tableNFEventosRecusa = New NFEventosRecusaDataTable()
        MyBase.Tables.Add(Me.tableNFEventosRecusa)
        Me.tableProdutorRuralConsolidado = New ProdutorRuralConsolidadoDataTable()
        MyBase.Tables.Add(Me.tableProdutorRuralConsolidado)
        Me.tableNFEReferenciada3 = New NFEReferenciada3DataTable()
        MyBase.Tables.Add(Me.tableNFEReferenciada3)
        Me.tableDivergenciaCESTSAT = New DivergenciaCESTSATDataTable()
        MyBase.Tables.Add(Me.tableDivergenciaCESTSAT)
        Me.tableDivergenciaCESTSAT_PorProduto = New DivergenciaCESTSAT_PorProdutoDataTable()
        MyBase.Tables.Add(Me.tableDivergenciaCESTSAT_PorProduto)
        Me.tableDivergFatorConvxFatorXML = New DivergFatorConvxFatorXMLDataTable()
        MyBase.Tables.Add(Me.tableDivergFatorConvxFatorXML)
        Me.tableRelQuebraSeqSAT = New RelQuebraSeqSATDataTable()
        MyBase.Tables.Add(Me.tableRelQuebraSeqSAT)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRelNFe() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDivergenciasNCM() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerialize_relatorio() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeSubstituicaoExterna() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeMapaResumo() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeMapaResumoSub() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeAnaliseICMSProprio() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeInterestaduaisUso3_4() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTE113() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeCIAP_Apropriacao() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeCIAP() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeR1400() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeBUFFER_C400() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDIVERGENCIAS() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeLivro_E_S() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeLivro_RegistroApuracaoIPI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeLivro_RegistroApuracaoICMS() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeCRED_OUTORGADO() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeBuffer_C800() As Boolean
        Return false
    End Function
    
End Class

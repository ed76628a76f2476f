Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("RelNFe")) Is Nothing) Then
                MyBase.Tables.Add(New RelNFeDataTable(ds.Tables("RelNFe")))
            End If
            If (Not (ds.Tables("DivergenciasNCM")) Is Nothing) Then
                MyBase.Tables.Add(New DivergenciasNCMDataTable(ds.Tables("DivergenciasNCM")))
            End If
            If (Not (ds.Tables("relatorio")) Is Nothing) Then
                MyBase.Tables.Add(New relatorioDataTable(ds.Tables("relatorio")))
            End If
            If (Not (ds.Tables("SubstituicaoExterna")) Is Nothing) Then
                MyBase.Tables.Add(New SubstituicaoExternaDataTable(ds.Tables("SubstituicaoExterna")))
            End If
            If (Not (ds.Tables("MapaResumo")) Is Nothing) Then
                MyBase.Tables.Add(New MapaResumoDataTable(ds.Tables("MapaResumo")))
            End If
            If (Not (ds.Tables("MapaResumoSub")) Is Nothing) Then
                MyBase.Tables.Add(New MapaResumoSubDataTable(ds.Tables("MapaResumoSub")))
            End If
            If (Not (ds.Tables("AnaliseICMSProprio")) Is Nothing) Then
                MyBase.Tables.Add(New AnaliseICMSProprioDataTable(ds.Tables("AnaliseICMSProprio")))
            End If
            If (Not (ds.Tables("InterestaduaisUso3_4")) Is Nothing) Then
                MyBase.Tables.Add(New InterestaduaisUso3_4DataTable(ds.Tables("InterestaduaisUso3_4")))
            End If
            If (Not (ds.Tables("DTE113")) Is Nothing) Then
                MyBase.Tables.Add(New DTE113DataTable(ds.Tables("DTE113")))
            End If
            If (Not (ds.Tables("CIAP_Apropriacao")) Is Nothing) Then
                MyBase.Tables.Add(New CIAP_ApropriacaoDataTable(ds.Tables("CIAP_Apropriacao")))
            End If
            If (Not (ds.Tables("CIAP")) Is Nothing) Then
                MyBase.Tables.Add(New CIAPDataTable(ds.Tables("CIAP")))
            End If
            If (Not (ds.Tables("R1400")) Is Nothing) Then
                MyBase.Tables.Add(New R1400DataTable(ds.Tables("R1400")))
            End If
            If (Not (ds.Tables("BUFFER_C400")) Is Nothing) Then
                MyBase.Tables.Add(New BUFFER_C400DataTable(ds.Tables("BUFFER_C400")))
            End If
            If (Not (ds.Tables("DIVERGENCIAS")) Is Nothing) Then
                MyBase.Tables.Add(New DIVERGENCIASDataTable(ds.Tables("DIVERGENCIAS")))
            End If
            If (Not (ds.Tables("Livro_E_S")) Is Nothing) Then
                MyBase.Tables.Add(New Livro_E_SDataTable(ds.Tables("Livro_E_S")))
            End If
            If (Not (ds.Tables("Livro_RegistroApuracaoIPI")) Is Nothing) Then
                MyBase.Tables.Add(New Livro_RegistroApuracaoIPIDataTable(ds.Tables("Livro_RegistroApuracaoIPI")))
            End If
            If (Not (ds.Tables("Livro_RegistroApuracaoICMS")) Is Nothing) Then
                MyBase.Tables.Add(New Livro_RegistroApuracaoICMSDataTable(ds.Tables("Livro_RegistroApuracaoICMS")))
            End If
            If (Not (ds.Tables("CRED_OUTORGADO")) Is Nothing) Then
                MyBase.Tables.Add(New CRED_OUTORGADODataTable(ds.Tables("CRED_OUTORGADO")))
            End If
            If (Not (ds.Tables("Buffer_C800")) Is Nothing) Then
                MyBase.Tables.Add(New Buffer_C800DataTable(ds.Tables("Buffer_C800")))
            End If
            If (Not (ds.Tables("DIVERGENCIAS_IPI")) Is Nothing) Then
                MyBase.Tables.Add(New DIVERGENCIAS_IPIDataTable(ds.Tables("DIVERGENCIAS_IPI")))
            End If
            If (Not (ds.Tables("NFEEventos")) Is Nothing) Then
                MyBase.Tables.Add(New NFEEventosDataTable(ds.Tables("NFEEventos")))
            End If
            If (Not (ds.Tables("Conferencia_ST_IPI")) Is Nothing) Then
                MyBase.Tables.Add(New Conferencia_ST_IPIDataTable(ds.Tables("Conferencia_ST_IPI")))
            End If
            If (Not (ds.Tables("ITENS")) Is Nothing) Then
                MyBase.Tables.Add(New ITENSDataTable(ds.Tables("ITENS")))
            End If
            If (Not (ds.Tables("CONTABILISTA")) Is Nothing) Then
                MyBase.Tables.Add(New CONTABILISTADataTable(ds.Tables("CONTABILISTA")))
            End If
            If (Not (ds.Tables("AjusteEstornoImposto")) Is Nothing) Then
                MyBase.Tables.Add(New AjusteEstornoImpostoDataTable(ds.Tables("AjusteEstornoImposto")))
            End If
            If (Not (ds.Tables("InconsistenciasGIA")) Is Nothing) Then
                MyBase.Tables.Add(New InconsistenciasGIADataTable(ds.Tables("InconsistenciasGIA")))
            End If
            If (Not (ds.Tables("AjusteEstornoImposto_SUM")) Is Nothing) Then
                MyBase.Tables.Add(New AjusteEstornoImposto_SUMDataTable(ds.Tables("AjusteEstornoImposto_SUM")))
            End If
            If (Not (ds.Tables("RelatorioFaturamento")) Is Nothing) Then
                MyBase.Tables.Add(New RelatorioFaturamentoDataTable(ds.Tables("RelatorioFaturamento")))
            End If
            If (Not (ds.Tables("GAREICMS")) Is Nothing) Then
                MyBase.Tables.Add(New GAREICMSDataTable(ds.Tables("GAREICMS")))
            End If
            If (Not (ds.Tables("CPRB_Receitas")) Is Nothing) Then
                MyBase.Tables.Add(New CPRB_ReceitasDataTable(ds.Tables("CPRB_Receitas")))
            End If
            If (Not (ds.Tables("CPRB_Resumo")) Is Nothing) Then
                MyBase.Tables.Add(New CPRB_ResumoDataTable(ds.Tables("CPRB_Resumo")))
            End If
            If (Not (ds.Tables("RelNFEntradasRecebidasDORMENIA")) Is Nothing) Then
                MyBase.Tables.Add(New RelNFEntradasRecebidasDORMENIADataTable(ds.Tables("RelNFEntradasRecebidasDORMENIA")))
            End If
            If (Not (ds.Tables("FEEF")) Is Nothing) Then
                MyBase.Tables.Add(New FEEFDataTable(ds.Tables("FEEF")))
            End If
            If (Not (ds.Tables("G110")) Is Nothing) Then
                MyBase.Tables.Add(New G110DataTable(ds.Tables("G110")))
            End If
            If (Not (ds.Tables("Tabela1")) Is Nothing) Then
                MyBase.Tables.Add(New Tabela1DataTable(ds.Tables("Tabela1")))
            End If
            If (Not (ds.Tables("Tabela2")) Is Nothing) Then
                MyBase.Tables.Add(New Tabela2DataTable(ds.Tables("Tabela2")))
            End If
            If (Not (ds.Tables("Tabela3")) Is Nothing) Then
                MyBase.Tables.Add(New Tabela3DataTable(ds.Tables("Tabela3")))
            End If
            If (Not (ds.Tables("DivergenciaCEST")) Is Nothing) Then
                MyBase.Tables.Add(New DivergenciaCESTDataTable(ds.Tables("DivergenciaCEST")))
            End If
            If (Not (ds.Tables("R1400Itens")) Is Nothing) Then
                MyBase.Tables.Add(New R1400ItensDataTable(ds.Tables("R1400Itens")))
            End If
            If (Not (ds.Tables("DivergenciasOrigemMercadoria")) Is Nothing) Then
                MyBase.Tables.Add(New DivergenciasOrigemMercadoriaDataTable(ds.Tables("DivergenciasOrigemMercadoria")))
            End If
            If (Not (ds.Tables("EANNotaCadastro")) Is Nothing) Then
                MyBase.Tables.Add(New EANNotaCadastroDataTable(ds.Tables("EANNotaCadastro")))
            End If
            If (Not (ds.Tables("NFEReferenciada")) Is Nothing) Then
                MyBase.Tables.Add(New NFEReferenciadaDataTable(ds.Tables("NFEReferenciada")))
            End If
            If (Not (ds.Tables("ApuracaoIRPJCSLL")) Is Nothing) Then
                MyBase.Tables.Add(New ApuracaoIRPJCSLLDataTable(ds.Tables("ApuracaoIRPJCSLL")))
            End If
            If (Not (ds.Tables("Ausencias_FCI")) Is Nothing) Then
                MyBase.Tables.Add(New Ausencias_FCIDataTable(ds.Tables("Ausencias_FCI")))
            End If
            If (Not (ds.Tables("FPC_RJ")) Is Nothing) Then
                MyBase.Tables.Add(New FPC_RJDataTable(ds.Tables("FPC_RJ")))
            End If
            If (Not (ds.Tables("DivergenciasVeiculosUsados")) Is Nothing) Then
                MyBase.Tables.Add(New DivergenciasVeiculosUsadosDataTable(ds.Tables("DivergenciasVeiculosUsados")))
            End If
            If (Not (ds.Tables("REINFGeralR2010")) Is Nothing) Then
                MyBase.Tables.Add(New REINFGeralR2010DataTable(ds.Tables("REINFGeralR2010")))
            End If
            If (Not (ds.Tables("DivergenciasTipoItem")) Is Nothing) Then
                MyBase.Tables.Add(New DivergenciasTipoItemDataTable(ds.Tables("DivergenciasTipoItem")))
            End If
            If (Not (ds.Tables("Portaria66Entradas")) Is Nothing) Then
                MyBase.Tables.Add(New Portaria66EntradasDataTable(ds.Tables("Portaria66Entradas")))
            End If
            If (Not (ds.Tables("Portaria66Saidas")) Is Nothing) Then
                MyBase.Tables.Add(New Portaria66SaidasDataTable(ds.Tables("Portaria66Saidas")))
            End If
            If (Not (ds.Tables("NFEReferenciada2")) Is Nothing) Then
                MyBase.Tables.Add(New NFEReferenciada2DataTable(ds.Tables("NFEReferenciada2")))
            End If
            If (Not (ds.Tables("REINFRecibo-R2010")) Is Nothing) Then
                MyBase.Tables.Add(New _REINFRecibo_R2010DataTable(ds.Tables("REINFRecibo-R2010")))
            End If
            If (Not (ds.Tables("NotasVendaRJ")) Is Nothing) Then
                MyBase.Tables.Add(New NotasVendaRJDataTable(ds.Tables("NotasVendaRJ")))
            End If
            If (Not (ds.Tables("DeclanFaturamento")) Is Nothing) Then
                MyBase.Tables.Add(New DeclanFaturamentoDataTable(ds.Tables("DeclanFaturamento")))
            End If
            If (Not (ds.Tables("RelCarneEntradas")) Is Nothing) Then
                MyBase.Tables.Add(New RelCarneEntradasDataTable(ds.Tables("RelCarneEntradas")))
            End If
            If (Not (ds.Tables("CalculoDeRessarcimento")) Is Nothing) Then
                MyBase.Tables.Add(New CalculoDeRessarcimentoDataTable(ds.Tables("CalculoDeRessarcimento")))
            End If
            If (Not (ds.Tables("NFEventosRecusa")) Is Nothing) Then
                MyBase.Tables.Add(New NFEventosRecusaDataTable(ds.Tables("NFEventosRecusa")))
            End If
            If (Not (ds.Tables("ProdutorRuralConsolidado")) Is Nothing) Then
                MyBase.Tables.Add(New ProdutorRuralConsolidadoDataTable(ds.Tables("ProdutorRuralConsolidado")))
            End If
            If (Not (ds.Tables("NFEReferenciada3")) Is Nothing) Then
                MyBase.Tables.Add(New NFEReferenciada3DataTable(ds.Tables("NFEReferenciada3")))
            End If
            If (Not (ds.Tables("DivergenciaCESTSAT")) Is Nothing) Then
                MyBase.Tables.Add(New DivergenciaCESTSATDataTable(ds.Tables("DivergenciaCESTSAT")))
            End If
            If (Not (ds.Tables("DivergenciaCESTSAT_PorProduto")) Is Nothing) Then
                MyBase.Tables.Add(New DivergenciaCESTSAT_PorProdutoDataTable(ds.Tables("DivergenciaCESTSAT_PorProduto")))
            End If
            If (Not (ds.Tables("DivergFatorConvxFatorXML")) Is Nothing) Then
                MyBase.Tables.Add(New DivergFatorConvxFatorXMLDataTable(ds.Tables("DivergFatorConvxFatorXML")))
            End If
            If (Not (ds.Tables("RelQuebraSeqSAT")) Is Nothing) Then
                MyBase.Tables.Add(New RelQuebraSeqSATDataTable(ds.Tables("RelQuebraSeqSAT")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
End Class

' Translates a column name into the caption used as its header, for columns whose names cover UF,
' validity dates, CST, aliquota, Redução BC, Lei, IVA/MVA, Carga and CEST fields. Each call builds
' a fresh dictionary of about 270 name-to-caption pairs and then does one lookup. Origem changes
' some captions: with "Cadastro" certain entries get plain captions, and with any other value they
' get the "Saída" form or, for "Produto", "Referencial". A name with no entry comes back
' unchanged, so callers can pass every column through it.
Imports System.Data.SqlClient
Imports RalvaNia
Imports System.Data.OleDb
Imports Ionic.Zip
Imports System.IO.Ports
Imports TORROREXCripto

Partial Public Class Produtos


    ''' <summary>
    ''' Returns the caption for NomeColuna under the given Origem. Nothing is cached between calls,
    ''' so each call rebuilds the whole table. For example, ("Produto", "Cadastro") gives "Produto",
    ''' ("Produto", "X") gives "Referencial", and ("CodigoInterno", "Cadastro") gives back
    ''' "CodigoInterno" unchanged.
    ''' </summary>
    Public Function DicionarioColunasGridSefaz(NomeColuna As String, Origem As String) As String

        ' Defaults to the input name, so unmapped columns keep their original header rather than
        ' becoming empty.
        Dim Retorno As String = NomeColuna
        ' Uses the default comparer, so lookups are case-sensitive. "uf" does not match "UF" and
        ' is returned as "uf".
        Dim dDicionario As New Dictionary(Of String, String)
        dDicionario.Add("UF", "UF")
        ' Only the exact string "Cadastro" selects the first caption. Every other Origem value,
        ' Nothing included, falls to the Else branch.
        If Origem = "Cadastro" Then dDicionario.Add("Produto", "Produto") Else dDicionario.Add("Produto", "Referencial")
        ' Every Add below must use a new key. Dictionary.Add throws on a repeated key, and since
        ' the table is rebuilt on each call, that would make every call fail, not just the lookup
        ' of that column.
        dDicionario.Add("VigenciaInicio", "Vigencia Inicial")
        dDicionario.Add("VigenciaFinal", "Vigencia Final")

        dDicionario.Add("flagFEEF", "Flag FEEF")

        dDicionario.Add("ICMSAliqEfetiva", "Aliquota Efetiva")

        dDicionario.Add("SaidaCSTInterEst", "CST Saída")
        dDicionario.Add("CSTBenefEspSaidaInterEst", "CST Benef/Especial Saída")
        dDicionario.Add("ICMSAliqConfaz", "Aliquota")
        dDicionario.Add("ICMSAliqOpeInterEst", "Aliquota Final")
        dDicionario.Add("AliqBenefEspSaidaInterEst", "Aliquota Benef/Especial Saída")
        dDicionario.Add("LeiBenefEspSaidaInterEst", "Lei Benef/Especial Saída")
        dDicionario.Add("LeiICMSConfaz", "Lei")
        dDicionario.Add("LeiICMSOpeInterEst", "Lei Redução BC")
        dDicionario.Add("ICMSReducOpeInterEst", "Redução BC")
        dDicionario.Add("ICMSReducBenefEspEntradaInd", "Redução BC Benef/Especial Entrada")
        ' The six numbered pairs alternate an aliquota entry and a Redução BC entry. For example,
        ' "ICMSReducOpeInterAliq3" gives "3a. Alíquota" and "ICMSReducOpeInterReduc3" gives "3a.
        ' Redução BC". The same 1 to 6 pattern repeats below for the Ind, Atc and Var InterEst
        ' families.
        dDicionario.Add("ICMSReducOpeInterAliq1", "1a. Alíquota")
        dDicionario.Add("ICMSReducOpeInterReduc1", "1a. Redução BC")
        dDicionario.Add("ICMSReducOpeInterAliq2", "2a. Alíquota")
        dDicionario.Add("ICMSReducOpeInterReduc2", "2a. Redução BC")
        dDicionario.Add("ICMSReducOpeInterAliq3", "3a. Alíquota")
        dDicionario.Add("ICMSReducOpeInterReduc3", "3a. Redução BC")
        dDicionario.Add("ICMSReducOpeInterAliq4", "4a. Alíquota")
        dDicionario.Add("ICMSReducOpeInterReduc4", "4a. Redução BC")
        dDicionario.Add("ICMSReducOpeInterAliq5", "5a. Alíquota")
        dDicionario.Add("ICMSReducOpeInterReduc5", "5a. Redução BC")
        dDicionario.Add("ICMSReducOpeInterAliq6", "6a. Alíquota")
        dDicionario.Add("ICMSReducOpeInterReduc6", "6a. Redução BC")

        ' "IVAConfaz" gets the same caption for every Origem. Only the two adjusted IVA entries
        ' that follow depend on Origem.
        dDicionario.Add("IVAConfaz", "IVA/MVA")
        ' With "Cadastro", "IVAAjustadoConfaz" shows "IVA/MVA Ajustado". Otherwise it shows
        ' "IVA/MVA Ajustado Saída". Both branches add the same two keys, so the key set does not
        ' depend on Origem.
        If Origem = "Cadastro" Then
            dDicionario.Add("IVAAjustadoConfaz", "IVA/MVA Ajustado")
            dDicionario.Add("IVAAjustadoImpConfaz", "IVA/MVA Importação")
        Else
            dDicionario.Add("IVAAjustadoConfaz", "IVA/MVA Ajustado Saída")
            dDicionario.Add("IVAAjustadoImpConfaz", "IVA/MVA Importação Saída")
        End If
        ' Entries ending in 0 map to the same captions as their unsuffixed and 2-suffixed
        ' counterparts. For example, "SaidaCST0", "SaidaCST" and "SaidaCST2" all give "CST Saída".
        ' The mapping is many-to-one, so a caption cannot be turned back into its column name.
        dDicionario.Add("CreditoOutorgado", "Crédito Outorgado")
        dDicionario.Add("ArtigoCreditoOutorgado", "Artigo Crédito Outorgado")
        dDicionario.Add("SaidaCST0", "CST Saída")
        dDicionario.Add("CSTBenefEspSaida0", "CST Benef/Especial Saída")
        dDicionario.Add("SaidaICMSAliq0", "Alíquota Saída")
        dDicionario.Add("SaidaICMSAliqFCP0", "Alíquota FCP Saída")
        dDicionario.Add("SaidaICMSAliqReducao0", "Redução BC Saída")
        ' "SaidaICMSAliqReducaoBenefEsp" and "SaidaICMSAliqReducaoBenefEsp0" are separate keys
        ' that share one caption. Removing either would leave that column showing its raw name.
        dDicionario.Add("SaidaICMSAliqReducaoBenefEsp", "Redução BC Benef/Especial Saída")
        dDicionario.Add("SaidaICMSAliqReducaoBenefEsp0", "Redução BC Benef/Especial Saída")
        dDicionario.Add("SaidaICMSAliqECF0", "Alíquota Consumidor Final Saída")
        dDicionario.Add("AliqBenefEspSaida0", "Alíquota Benef/Especial Saída")
        dDicionario.Add("SaidaLeiICMSFCP0", "Lei FCP Saída")
        dDicionario.Add("SaidaLeiICMS0", "Lei Saída")
        dDicionario.Add("LeiBenefEspSaida0", "Lei Benef/Especial Saída")

        If Origem = "Cadastro" Then
            dDicionario.Add("IVAOpeInt", "IVA/MVA")
            dDicionario.Add("ICMSValorPautaOpeInt", "Valor Pauta")
            dDicionario.Add("IVAAjustado", "IVA/MVA Ajustado")
            dDicionario.Add("IVAAjustadoImp", "IVA/MVA Importação")
            dDicionario.Add("Artigo", "Artigo")
        Else
            dDicionario.Add("IVAOpeInt", "IVA/MVA Saída")
            dDicionario.Add("ICMSValorPautaOpeInt", "Valor Pauta Saída")
            dDicionario.Add("IVAAjustado", "IVA/MVA Ajustado Saída")
            dDicionario.Add("IVAAjustadoImp", "IVA/MVA Importação Saída")
            dDicionario.Add("Artigo", "Artigo Saída")
        End If


        ' The unsuffixed/Ind entries take an "Entrada" qualifier. The matching Var and Atc blocks
        ' further down reuse the same captions, so "CSTInd", "CSTVar" and "CSTAtc" all display
        ' "CST Entrada".
        dDicionario.Add("CSTInd", "CST Entrada")
        dDicionario.Add("CSTBenefEspEntradaInd", "CST Benef/Especial Entrada")
        dDicionario.Add("ICMSAliqOpeInt", "Aliquota Entrada")
        dDicionario.Add("ICMSAliqOpeIntFCP", "Alíquota FCP Entrada")
        dDicionario.Add("ICMSReducOpeInt", "Redução BC Entrada")
        dDicionario.Add("ICMSAliqFinalOpeInt", "Alíquota Final Entrada")
        dDicionario.Add("AliqBenefEspEntradaInd", "Alíquota Benef/Especial Entrada")
        dDicionario.Add("LeiICMSOpetIntFCP", "Lei FCP Entrada")
        dDicionario.Add("LeiICMSOpetInt", "Lei Entrada")
        dDicionario.Add("LeiBenefEspEntradaInd", "Lei Benef/Especial Entrada")
        ' Unlike the 0 and 2 families, "SaidaICMSAliqReducao" here is captioned "Alíquota Redução
        ' Saída", while "SaidaICMSAliqReducao0" shows "Redução BC Saída". The caption therefore
        ' depends on the exact suffix.
        dDicionario.Add("SaidaCST", "CST Saída")
        dDicionario.Add("SaidaCSTECF", "CST Consumidor Final")
        dDicionario.Add("SaidaICMSAliq", "Alíquota Saída")
        dDicionario.Add("SaidaICMSAliqFCP", "Alíquota FCP Saída")
        dDicionario.Add("SaidaICMSAliqReducao", "Alíquota Redução Saída")
        dDicionario.Add("SaidaICMSAliqECF", "Alíquota Consumidor Final")
        dDicionario.Add("SaidaLeiICMSFCP", "Lei FCP Saída")
        dDicionario.Add("SaidaLeiICMS", "Lei Saída")
        dDicionario.Add("SaidaCSTRE", "CST Regime Especial Saída")
        dDicionario.Add("SaidaICMSAliqECFRE", "Alíquota Regime Especial Saída")
        dDicionario.Add("SaidaLeiICMSRE", "Lei Regime Especial Saída")
        dDicionario.Add("CEST", "CEST Saída")

        If Origem = "Cadastro" Then
            dDicionario.Add("IVAOpeIntVar", "IVA/MVA")
            dDicionario.Add("ICMSValorPautaOpeIntVar", "Valor Pauta")
            dDicionario.Add("IVAAjustadoVar", "IVA/MVA Ajustado")
            dDicionario.Add("IVAAjustadoImpVar", "IVA/MVA Importação")
            dDicionario.Add("ArtigoVar", "Artigo")
        Else
            dDicionario.Add("IVAOpeIntVar", "IVA/MVA Saída")
            dDicionario.Add("ICMSValorPautaOpeIntVar", "Valor Pauta Saída")
            dDicionario.Add("IVAAjustadoVar", "IVA/MVA Ajustado Saída")
            dDicionario.Add("IVAAjustadoImpVar", "IVA/MVA Importação Saída")
            dDicionario.Add("ArtigoVar", "Artigo Saída")
        End If


        ' Var-family keys, all of which end in "Var", map to the same text as the Ind/unsuffixed
        ' family.
        dDicionario.Add("CSTVar", "CST Entrada")
        dDicionario.Add("CSTBenefEspEntradaVar", "CST Benef/Especial Entrada")
        dDicionario.Add("ICMSAliqOpeIntVar", "Alíquota Entrada ")
        dDicionario.Add("ICMSAliqOpeIntFCPVar", "Alíquota FCP Entrada")
        dDicionario.Add("ICMSReducOpeIntVar", "Redução BC Entrada")
        dDicionario.Add("ICMSReducBenefEspEntradaVar", "Redução BC Benef/Especial Entrada")
        dDicionario.Add("ICMSAliqFinalOpeIntVar", "Alíquota Final Entrada")
        dDicionario.Add("AliqBenefEspEntradaVar", "Alíquota Benef/Especial Entrada")
        dDicionario.Add("LeiICMSOpetIntFCPVar", "Lei FCP Entrada")
        dDicionario.Add("LeiICMSOpetIntVar", "Lei Entrada")

        ' Entries ending in 2 mirror the 0 family above. "SaidaICMSAliqECF2" differs by reading
        ' "Consumidor ECF" where the 0 form reads "Consumidor Final".
        dDicionario.Add("SaidaCST2", "CST Saída")
        dDicionario.Add("CSTBenefEspSaida2", "CST Benef/Especial Saída")
        dDicionario.Add("SaidaICMSAliq2", "Alíquota Saída")
        dDicionario.Add("SaidaICMSAliqFCP2", "Alíquota FCP Saída")
        dDicionario.Add("SaidaICMSAliqReducao2", "Alíquota Redução Saída")
        dDicionario.Add("SaidaICMSAliqReducaoBenefEsp2", "Redução BC Benef/Especial Saída")
        dDicionario.Add("SaidaICMSAliqECF2", "Alíquota Consumidor ECF Saída")
        dDicionario.Add("AliqBenefEspSaida2", "Alíquota Benef/Especial Saída")
        dDicionario.Add("SaidaLeiICMSFCP2", "Lei FCP Saída")
        dDicionario.Add("SaidaLeiICMS2", "Lei Saída")
        dDicionario.Add("LeiBenefEspSaida2", "Lei Benef/Especial Saída")

        ' Atc-family IVA and Artigo captions use the third copy of the Origem split. All three
        ' copies add the same five base names with "", "Var" or "Atc" appended.
        If Origem = "Cadastro" Then
            dDicionario.Add("IVAOpeIntAtc", "IVA/MVA")
            dDicionario.Add("ICMSValorPautaOpeIntAtc", "Valor Pauta")
            dDicionario.Add("IVAAjustadoAtc", "IVA/MVA Ajustado")
            dDicionario.Add("IVAAjustadoImpAtc", "IVA/MVA Importação")
            dDicionario.Add("ArtigoAtc", "Artigo")
        Else
            dDicionario.Add("IVAOpeIntAtc", "IVA/MVA Saída")
            dDicionario.Add("ICMSValorPautaOpeIntAtc", "Valor Pauta Saída")
            dDicionario.Add("IVAAjustadoAtc", "IVA/MVA Ajustado Saída")
            dDicionario.Add("IVAAjustadoImpAtc", "IVA/MVA Importação Saída")
            dDicionario.Add("ArtigoAtc", "Artigo Saída")
        End If


        ' "CSTAtc" and the bare "CST" key share the caption "CST Entrada", as do "CSTInd" and
        ' "CSTVar" above.
        dDicionario.Add("CSTAtc", "CST Entrada")
        dDicionario.Add("CST", "CST Entrada")
        dDicionario.Add("CSTBenefEspEntradaAtc", "CST Benef/Especial Entrada")
        dDicionario.Add("ICMSAliqOpeIntAtc", "Alíquota Entrada")
        dDicionario.Add("ICMSAliqOpeIntFCPAtc", "Alíquota FCP Entrada")
        dDicionario.Add("ICMSReducOpeIntAtc", "Redução BC Entrada")
        dDicionario.Add("ICMSReducBenefEspEntradaAtc", "Redução BC Benef/Especial Entrada")
        dDicionario.Add("ICMSAliqFinalOpeIntAtc", "Alíquota Final Entrada")
        dDicionario.Add("AliqBenefEspEntradaAtc", "Alíquota Benef/Especial Entrada")
        dDicionario.Add("LeiICMSOpetIntFCPAtc", "Lei FCP Entrada")
        dDicionario.Add("LeiICMSOpetIntAtc", "Lei Entrada")
        dDicionario.Add("LeiBenefEspEntradaAtc", "Lei Benef/Especial Entrada")

        dDicionario.Add("SaidaCSTECF0", "CST Consumidor Final Saída")
        dDicionario.Add("SaidaCSTECF2", "CST Consumidor ECF Saída")
        dDicionario.Add("CSTBenefEspSaida", "CST Benef/Especial Saída")
        dDicionario.Add("AliqBenefEspSaida", "Alíquota Benef/Especial Saída")
        dDicionario.Add("LeiBenefEspSaida", "Lei Benef/Especial Saída")
        dDicionario.Add("LeiBenefEspEntradaVar", "Lei Benef/Especial Entrada")
        'Inter estadual s/ matriz de icms
        dDicionario.Add("CSTBenefEspSaida0InterEst", "CST Benef/Especial Saída")
        ' InterEst-suffixed Saída entries are captioned exactly like their non-InterEst forms,
        ' except that some spell "Aliquota" without the accent. For example,
        ' "SaidaICMSAliqFCP0InterEst" gives "Aliquota FCP Saída" while "SaidaICMSAliqFCP0" gives
        ' "Alíquota FCP Saída".
        dDicionario.Add("SaidaICMSAliqFCP0InterEst", "Aliquota FCP Saída")
        dDicionario.Add("SaidaICMSAliqReducaoBenefEsp0InterEst", "Redução BC Benef/Especial Saída")
        dDicionario.Add("AliqBenefEspSaida0InterEst", "Aliquota Benef/Especial Saída")
        dDicionario.Add("SaidaLeiICMSFCP0InterEst", "Lei FCP Saída")
        dDicionario.Add("SaidaLeiICMS0InterEst", "Lei Saída")
        dDicionario.Add("LeiBenefEspSaida0InterEst", "Lei Benef/Especial Saída")
        ' These InterEst IVA entries have fixed "Saída" captions regardless of Origem.
        ' ("IVAAjustadoInterEst", "Cadastro") still gives "IVA/MVA Ajustado Saída".
        dDicionario.Add("CargaLiquidaIndInterEst", "Carga Líquida")
        dDicionario.Add("ICMSValorPautaOpeIntInterEst", "Valor Pauta")
        dDicionario.Add("IVAReduzidoOpeIntInterEst", "IVA/MVA Reduzido Saída")
        dDicionario.Add("IVAAjustadoInterEst", "IVA/MVA Ajustado Saída")
        dDicionario.Add("IVAReduzidoAjustadoInterEst", "IVA/MVA Ajustado Reduzido Saída")
        dDicionario.Add("IVAAjustadoImpInterEst", "IVA/MVA Importação Saída")
        dDicionario.Add("IVAReduzidoImpInterEst", "IVA/MVA Importação Reduzido Saída")
        dDicionario.Add("IVAAjustado7InterEst", "IVA/MVA Ajustado Saída 7")
        dDicionario.Add("IVAReduzidoAjustado7InterEst", "IVA/MVA Ajustado Reduzido Saída 7")
        dDicionario.Add("ArtigoInterEst", "Artigo Saída")

        dDicionario.Add("CSTIndInterEst", "CST Entrada")
        dDicionario.Add("CSTBenefEspEntradaIndInterEst", "CST Benef/Especial Entrada")
        dDicionario.Add("ICMSAliqOpeIntFCPInterEst", "Alíquota FCP Entrada")
        dDicionario.Add("ICMSReducBenefEspEntradaIndInterEst", "Redução BC Benef/Especial Entrada")
        dDicionario.Add("AliqBenefEspEntradaIndInterEst", "Alíquota Benef/Especial Entrada")
        dDicionario.Add("LeiICMSOpetIntFCPInterEst", "Lei FCP Entrada")
        dDicionario.Add("LeiICMSOpetIntInterEst", "Lei Entrada")
        dDicionario.Add("LeiBenefEspEntradaIndInterEst", "Lei Benef/Especial Entrada")

        dDicionario.Add("ICMSReducOpeInterIndAliq1InterEst", "1a. Alíquota")
        dDicionario.Add("ICMSReducOpeInterIndReduc1InterEst", "1a. Redução BC")
        dDicionario.Add("ICMSReducOpeInterIndAliq2InterEst", "2a. Alíquota")
        dDicionario.Add("ICMSReducOpeInterIndReduc2InterEst", "2a. Redução BC")
        dDicionario.Add("ICMSReducOpeInterIndAliq3InterEst", "3a. Alíquota")
        dDicionario.Add("ICMSReducOpeInterIndReduc3InterEst", "3a. Redução BC")
        dDicionario.Add("ICMSReducOpeInterIndAliq4InterEst", "4a. Alíquota")
        dDicionario.Add("ICMSReducOpeInterIndReduc4InterEst", "4a. Redução BC")
        dDicionario.Add("ICMSReducOpeInterIndAliq5InterEst", "5a. Alíquota")
        dDicionario.Add("ICMSReducOpeInterIndReduc5InterEst", "5a. Redução BC")
        dDicionario.Add("ICMSReducOpeInterIndAliq6InterEst", "6a. Alíquota")
        dDicionario.Add("ICMSReducOpeInterIndReduc6InterEst", "6a. Redução BC")

        dDicionario.Add("SaidaCST0InterEst", "CST Saída")

        dDicionario.Add("SaidaICMSAliqECFReducao0", "Alíquota Redução Consumidor ECF ")
        dDicionario.Add("SaidaICMSAliqConsFinalReducao0", "Alíquota Redução Consumidor Final")
        dDicionario.Add("CargaMediaInd", "Carga Média")
        dDicionario.Add("CargaLiquidaInd", "Carga Líquida")
        dDicionario.Add("IVAReduzidoOpeInt", "IVA/MVA Reduzido Saída")
        dDicionario.Add("IVAReduzidoAjustado", "IVA/MVA Ajustado Reduzido Saída")
        dDicionario.Add("IVAReduzidoImp", "IVA/MVA Importação Reduzido Saída")
        dDicionario.Add("IVAAjustado7", "IVA/MVA Ajustado Saída 7")
        dDicionario.Add("IVAReduzidoAjustado7", "IVA/MVA Ajustado Reduzido Saída 7")
        ' Entries ending in "2InterEst" repeat the 0-InterEst captions, again with the unaccented
        ' "Aliquota".
        dDicionario.Add("SaidaCST2InterEst", "CST Saída")
        dDicionario.Add("CSTBenefEspSaida2InterEst", "CST Benef/Especial Saída")
        dDicionario.Add("SaidaICMSAliqFCP2InterEst", "Aliquota FCP Saída")
        dDicionario.Add("SaidaICMSAliqReducaoBenefEsp2InterEst", "Redução BC Benef/Especial Saída")
        dDicionario.Add("AliqBenefEspSaida2InterEst", "Aliquota Benef/Especial Saída")
        dDicionario.Add("SaidaLeiICMSFCP2InterEst", "Lei FCP Saída")
        dDicionario.Add("SaidaLeiICMS2InterEst", "Lei Saída")
        dDicionario.Add("LeiBenefEspSaida2InterEst", "Lei Benef/Especial Saída")
        ' Atc-family InterEst IVA entries include both the plain and the 7-suffixed adjusted
        ' variants. For example, "IVAAjustadoAtc7InterEst" gives "IVA/MVA Ajustado Saída 7".
        dDicionario.Add("CargaLiquidaAtcInterEst", "Carga Líquida")
        dDicionario.Add("ICMSValorPautaOpeIntAtcInterEst", "Valor Pauta Saída")
        dDicionario.Add("IVAOpeIntAtcInterEst", "IVA/MVA Saída")
        dDicionario.Add("IVAReduzidoAtcInterEst", "IVA/MVA Reduzido Saída")
        dDicionario.Add("IVAAjustadoAtcInterEst", "IVA/MVA Ajustado Saída")
        dDicionario.Add("IVAReduzidoAjustadoAtcInterEst", "IVA/MVA Ajustado Reduzido Saída")
        dDicionario.Add("IVAAjustadoImpAtcInterEst", "IVA/MVA Importação Saída")
        dDicionario.Add("IVAReduzidoImpAtcInterEst", "IVA/MVA Importação Reduzido Saída")
        dDicionario.Add("IVAAjustadoAtc7InterEst", "IVA/MVA Ajustado Saída 7")
        dDicionario.Add("IVAReduzidoAjustadoAtc7InterEst", "IVA/MVA Ajustado Reduzido Saída 7")
        dDicionario.Add("ArtigoAtcInterEst", "Artigo Saída")
        dDicionario.Add("CSTAtcInterEst", "CST Entrada")
        dDicionario.Add("CSTBenefEspEntradaAtcInterEst", "CST Benef/Especial Entrada")
        dDicionario.Add("ICMSAliqOpeIntFCPAtcInterEst", "Alíquota FCP Entrada")
        dDicionario.Add("ICMSReducBenefEspEntradaAtcInterEst", "Redução BC Benef/Especial Entrada")
        dDicionario.Add("AliqBenefEspEntradaAtcInterEst", "Alíquota Benef/Especial Entrada")
        dDicionario.Add("LeiICMSOpetIntFCPAtcInterEst", "Lei FCP Entrada")
        dDicionario.Add("LeiICMSOpetIntAtcInterEst", "Lei Entrada")
        dDicionario.Add("LeiBenefEspEntradaAtcInterEst", "Lei Benef/Especial Entrada")

        ' The Atc-family InterEst steps use "Atc" in place of "Ind". The caption pattern is
        ' unchanged.
        dDicionario.Add("ICMSReducOpeInterAtcAliq1InterEst", "1a. Alíquota")
        dDicionario.Add("ICMSReducOpeInterAtcReduc1InterEst", "1a. Redução BC")
        dDicionario.Add("ICMSReducOpeInterAtcAliq2InterEst", "2a. Alíquota")
        dDicionario.Add("ICMSReducOpeInterAtcReduc2InterEst", "2a. Redução BC")
        dDicionario.Add("ICMSReducOpeInterAtcAliq3InterEst", "3a. Alíquota")
        dDicionario.Add("ICMSReducOpeInterAtcReduc3InterEst", "3a. Redução BC")
        dDicionario.Add("ICMSReducOpeInterAtcAliq4InterEst", "4a. Alíquota")
        dDicionario.Add("ICMSReducOpeInterAtcReduc4InterEst", "4a. Redução BC")
        dDicionario.Add("ICMSReducOpeInterAtcAliq5InterEst", "5a. Alíquota")
        dDicionario.Add("ICMSReducOpeInterAtcReduc5InterEst", "5a. Redução BC")
        dDicionario.Add("ICMSReducOpeInterAtcAliq6InterEst", "6a. Alíquota")
        dDicionario.Add("ICMSReducOpeInterAtcReduc6InterEst", "6a. Redução BC")

        dDicionario.Add("SaidaICMSAliqECFReducao2", "Alíquota Redução Consumidor ECF")
        dDicionario.Add("SaidaICMSAliqConsFinalReducao2", "Alíquota Redução Consumidor Final")
        dDicionario.Add("CargaMediaAtc", "Carga Média")
        dDicionario.Add("CargaLiquidaAtc", "Carga Líquida")
        dDicionario.Add("IVAReduzidoAtc", "IVA/MVA Reduzido Saída")
        dDicionario.Add("IVAReduzidoAjustadoAtc", "IVA/MVA Ajustado Reduzido Saída")
        dDicionario.Add("IVAReduzidoImpAtc", "IVA/MVA Importação Reduzido Saída")
        dDicionario.Add("IVAAjustadoAtc7", "IVA/MVA Ajustado Saída 7")
        dDicionario.Add("IVAReduzidoAjustadoAtc7", "IVA/MVA Ajustado Reduzido Saída 7")
        dDicionario.Add("SaidaICMSAliqFCPInterEst", "Aliquota FCP Saída")
        dDicionario.Add("SaidaICMSAliqReducaoBenefEspInterEst", "Redução BC Benef/Especial Saída")
        dDicionario.Add("SaidaLeiICMSFCPInterEst", "Lei FCP Saída")
        dDicionario.Add("SaidaLeiICMSInterEst", "Lei Saída")
        dDicionario.Add("CargaLiquidaVarInterEst", "Carga Líquida")
        dDicionario.Add("ICMSValorPautaOpeIntVarInterEst", "Valor Pauta Saída")
        dDicionario.Add("IVAOpeIntVarInterEst", "IVA/MVA Saída")
        dDicionario.Add("IVAReduzidoVarInterEst", "IVA/MVA Reduzido Saída")
        dDicionario.Add("IVAAjustadoVarInterEst", "IVA/MVA Ajustado Saída")
        dDicionario.Add("IVAReduzidoAjustadoVarInterEst", "IVA/MVA Ajustado Reduzido Saída")
        dDicionario.Add("IVAAjustadoImpVarInterEst", "IVA/MVA Importação Saída")
        dDicionario.Add("IVAReduzidoImpVarInterEst", "IVA/MVA Importação Reduzido Saída")
        dDicionario.Add("IVAAjustadoVar7InterEst", "IVA/MVA Ajustado Saída 7")
        dDicionario.Add("IVAReduzidoAjustadoVar7InterEst", "IVA/MVA Ajustado Reduzido Saída 7")
        dDicionario.Add("ArtigoVarInterEst", "Artigo Saída")
        dDicionario.Add("CSTVarInterEst", "CST Entrada")
        dDicionario.Add("CSTBenefEspEntradaVarInterEst", "CST Benef/Especial Entrada")
        dDicionario.Add("ICMSAliqOpeIntFCPVarInterEst", "Alíquota FCP Entrada")
        dDicionario.Add("ICMSReducBenefEspEntradaVarInterEst", "Redução BC Benef/Especial Entrada")
        dDicionario.Add("AliqBenefEspEntradaVarInterEst", "Alíquota Benef/Especial Entrada")
        dDicionario.Add("LeiICMSOpetIntFCPVarInterEst", "Lei FCP Entrada")
        dDicionario.Add("LeiICMSOpetIntVarInterEst", "Lei Entrada")
        dDicionario.Add("LeiBenefEspEntradaVarInterEst", "Lei Benef/Especial Entrada")
        dDicionario.Add("SaidaCSTREInterEst", "CST Regime Especial saída")
        dDicionario.Add("SaidaICMSAliqECFREInterEst", "Aliquota Regime Especial saída")
        dDicionario.Add("SaidaLeiICMSREInterEst", "Lei Regime Especial saída")

        ' Var-family InterEst steps complete the four sets of six numbered pairs: unsuffixed, Ind,
        ' Atc and Var.
        dDicionario.Add("ICMSReducOpeInterVarAliq1InterEst", "1a. Alíquota")
        dDicionario.Add("ICMSReducOpeInterVarReduc1InterEst", "1a. Redução BC")
        dDicionario.Add("ICMSReducOpeInterVarAliq2InterEst", "2a. Alíquota")
        dDicionario.Add("ICMSReducOpeInterVarReduc2InterEst", "2a. Redução BC")
        dDicionario.Add("ICMSReducOpeInterVarAliq3InterEst", "3a. Alíquota")
        dDicionario.Add("ICMSReducOpeInterVarReduc3InterEst", "3a. Redução BC")
        dDicionario.Add("ICMSReducOpeInterVarAliq4InterEst", "4a. Alíquota")
        dDicionario.Add("ICMSReducOpeInterVarReduc4InterEst", "4a. Redução BC")
        dDicionario.Add("ICMSReducOpeInterVarAliq5InterEst", "5a. Alíquota")
        dDicionario.Add("ICMSReducOpeInterVarReduc5InterEst", "5a. Redução BC")
        dDicionario.Add("ICMSReducOpeInterVarAliq6InterEst", "6a. Alíquota")
        dDicionario.Add("ICMSReducOpeInterVarReduc6InterEst", "6a. Redução BC")

        ' Var-family Carga and reduced-IVA entries without the InterEst suffix, following the Ind
        ' and Atc groups.
        dDicionario.Add("SaidaICMSAliqECFReducao", "Alíquota Redução Consumidor ECF")
        dDicionario.Add("SaidaICMSAliqConsFinalReducao", "Alíquota Redução Consumidor Final")
        dDicionario.Add("CargaMediaVar", "Carga Média")
        dDicionario.Add("CargaLiquidaVar", "Carga Líquida")
        dDicionario.Add("IVAReduzidoVar", "IVA/MVA Reduzido Saída")
        dDicionario.Add("IVAReduzidoAjustadoVar", "IVA/MVA Ajustado Reduzido Saída")
        dDicionario.Add("IVAReduzidoImpVar", "IVA/MVA Importação Reduzido Saída")
        dDicionario.Add("IVAAjustadoVar7", "IVA/MVA Ajustado Saída 7")
        dDicionario.Add("IVAReduzidoAjustadoVar7", "IVA/MVA Ajustado Reduzido Saída 7")
        dDicionario.Add("ICMSValorPautaIndQtdeProduto", "Pauta Calculada")
        dDicionario.Add("SaidaCEST", "CEST Saída")
        ' Keys ending in "_cBenef" pair a CST column with a "Código Benefício" caption, in three
        ' groups for the 0, 2 and unsuffixed families. Each group has five keys, two of them with
        ' the InterEst suffix.
        dDicionario.Add("SaidaCST0InterEst_cBenef", "CST Saída Código Benefício")
        dDicionario.Add("CSTBenefEspSaida0InterEst_cBenef", "CST Benef/Esp Saída Código Benefício")
        dDicionario.Add("SaidaCST0_cBenef", "CST Saída Código Benefício")
        dDicionario.Add("CSTBenefEspSaida0_cBenef", "CST Benef/Esp Saída Código Benefício")
        dDicionario.Add("SaidaCSTECF0_cBenef", "CST Consumidor Final Saída Cód. Benef")

        dDicionario.Add("SaidaCST2InterEst_cBenef", "CST Saída Código Benefício")
        dDicionario.Add("CSTBenefEspSaida2InterEst_cBenef", "CST Benef/Esp Saída Código Benefício")
        dDicionario.Add("SaidaCST2_cBenef", "CST Saída Código Benefício")
        dDicionario.Add("CSTBenefEspSaida2_cBenef", "CST Benef/Esp Saída Código Benefício")
        dDicionario.Add("SaidaCSTECF2_cBenef", "CST Consumidor Final Saída Cód. Benef")

        dDicionario.Add("SaidaCSTInterEst_cBenef", "CST Saída Código Benefício")
        dDicionario.Add("CSTBenefEspSaidaInterEst_cBenef", "CST Benef/Esp Saída Código Benefício")
        dDicionario.Add("SaidaCST_cBenef", "CST Saída Código Benefício")
        dDicionario.Add("CSTBenefEspSaida_cBenef", "CST Benef/Esp Saída Código Benefício")
        dDicionario.Add("SaidaCSTECF_cBenef", "CST Consumidor Final Saída Cód. Benef")


        If dDicionario.ContainsKey(NomeColuna) Then
            Retorno = dDicionario.Item(NomeColuna)
        End If

        Return Retorno
    End Function

End Class

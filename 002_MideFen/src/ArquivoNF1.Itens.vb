Imports System.Windows.Forms

Partial Public Class ArquivoNF1

    ''' <summary>
    ''' Rebuilds the item grid's columns for a grid that does not generate its own: one text
    ''' column per TabItens column that PopulaDadosGeralNF adds for the same NFP and NF-e forms
    ''' (for an NF-e, also the entry's effective product and conversion factor), the two
    ''' observation columns FormataDataGridItens formats and the columns the GNRE calculation
    ''' writes, each column's Name equal to its DataPropertyName.
    ''' </summary>
    Public Sub CriaColunasDataGridItens(ByRef DataGridItens As DataGridView, ByVal NFP As Boolean, ByVal NFe As Boolean)
        DataGridItens.DataSource = Nothing
        DataGridItens.Rows.Clear()
        DataGridItens.Columns.Clear()

        Dim Colunas As String = ""
        If Not NFP Then Colunas &= "TipoItem,CodigoProduto,EAN,EANTrib,NCM,"
        Colunas &= "Descricao,Unidade,Qtde,ValUni,ValTot,CFOPItem,OrigemMercadoria,Tributacao,"
        If NFe Then Colunas &= "Descricao2,"
        If Not NFP Then Colunas &= "BaseCalculoICMS,"
        Colunas &= "ICMS,"
        If Not NFP Then
            Colunas &= "CEST,AliqIVA,ICMSSubs,ReducaoBaseICMS,ReducaoBaseICMSSubs,ValorBaseICMS,ValorICMS,ValorBaseICMSSubs,vICMSDeson,motDesICMS,ValorICMSSubs,"
            Colunas &= "AliqCredICMSSimplesNac,ValorCredICMSSimplesNac,vBCUFDest,pFCPUFDest,pICMSUFDest,pICMSInter,pICMSInterPart,vFCPUFDest,vICMSUFDest,vICMSUFRemet,"
            Colunas &= "pRedBCEfet,vBCEfet,pICMSEfet,vICMSEfet,vBCSTRet,vICMSSTRet,vICMSSubstituto,vBCFCP,vBCFCPST,pFCP,pFCPST,vFCP,vFCPST,vBCFCPSTRet,pFCPSTRet,vFCPSTRet,TributacaoIPI,"
        End If
        Colunas &= "IPI,ValorIPI,pDevolIPI,vIPIDevol,uTrib,qTrib,vUnTrib,IndTot,ModBCST,pDirf,ICMSPart,vBCSTDest,vICMSSTDest"
        If Not NFP Then
            Colunas &= ",TributacaoPIS,PIS,vBCPis,ValorPIS,TributacaoCOFINS,COFINS,vBCCofins,ValorCOFINS,ISS,ValorISS,SitTribISSQN,CodigoServicoISS"
            Colunas &= ",RateioOutras,ValorBaseII,ValorDespAdu,ValorII,ValorIOFII,infAdProd,ValorFreteItem,ValorSeguroItem,ValorOutrasItem,DescontoItem,DadosDI,xPed,nItemPed,FCI,ObsLivreCont,ObsLivreFisco"
            If NFe Then Colunas &= ",DadosMedicamento,indTot,vTotTrib,Tanques,Sequencial,UsoItem,CodigoProdutoEfetivado,FatorConvEstoque"
            ' What TORROREXMonitorFuncoes.CalculaValorICMSSTComparaGNRE writes for each item.
            If NFe Then Colunas &= ",ValorBaseICMSCalculado,ValorICMSCalculado,ValorBaseICMSSubsCalculado,ValorICMSSubsCalculado,ICMSReducOpeIntUsadoCalculo,ICMSAliqOpeIntUsadoCalculo,ICMSAliqFinalOpeIntUsadoCalculo,IVAAjustadoUsadoCalculo,IVAOpeIntUsadoCalculo,CSTUsadoCalculo,ICMSValorPautaOpeIntUsadoCalculo"
        End If

        For Each Coluna As String In Colunas.Split(",")
            DataGridItens.Columns.Add(Coluna, Coluna)
            DataGridItens.Columns(DataGridItens.Columns.Count - 1).DataPropertyName = Coluna
        Next
    End Sub

End Class

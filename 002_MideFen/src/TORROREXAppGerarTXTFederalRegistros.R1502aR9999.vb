Imports RalvaNia.TORROREXMonitor
Imports System.Security.Cryptography
Imports System.Web.Services.Protocols
Imports System.Resources
Imports System.Web.Services
Imports System.Xml.Serialization
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports System.Data.DataTable
Imports System.Data.DataColumnCollection
Imports System.Data.DataRow
Imports System.Drawing
Imports Microsoft.VisualBasic
Partial Public Class TORROREXAppGerarTXTFederalRegistros
#Region "CONTRIBUIÇÕES"
    '8.	REGISTRO 1502: COMPLEMENTO – VALORES RELACIONADOS AO CRÉDITO APURADO NO PERÍODO (REGISTRO COM IDENTIFICAÇÃO DA COFINS NÃO CUMULATIVA)
    'Este registro abrange os valores a serem adicionados aos créditos da COFINS não-cumulativa, escriturados nos registros A170 da EFD-Contribuições, na apuração do PIS/COFINS não-cumulativo do mercado interno.
    Public Function R_1502(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        ' Every builder here follows the same shape: the record code, one pipe() call per field in
        ' a fixed order, then a closing "|". Registro and RS are ByRef but never reassigned, so
        ' the caller's variables keep their references.
        Dim Resultado As String = "1502"
        ' When RS is not Nothing only the reader is read and Registro is ignored. When RS is
        ' Nothing, Registro must hold every column named below. A missing column throws rather
        ' than giving an empty field.
        If RS IsNot Nothing Then
            ' RS must already sit on a row from a Read call that returned True. Both branches must
            ' list the same columns in the same order, because a field is known only by its
            ' position in the line. A field added to one branch alone shifts every later field of
            ' that branch.
            Resultado &= pipe(RS("VL_CRED_COFINS_TRIB_MI").ToString.Trim) 'VL_CRED_COFINS_TRIB_MI Valor total de créditos de COFINS a serem adicionados, referentes a contribuição própria, relativo à mercadorias, produtos e serviços no mercado interno 
            Resultado &= pipe(RS("VL_CRED_COFINS_NT_MI").ToString.Trim) 'VL_CRED_COFINS_NT_MI Valor total de créditos de COFINS a serem adicionados, referentes às demais contribuições não tributáveis relativo à mercadorias, produtos e serviços no mercado interno 
            Resultado &= pipe(RS("VL_CRED_COFINS_EXP").ToString.Trim) 'VL_CRED_COFINS_EXP Valor total de créditos de COFINS a serem adicionados relativos às exportações 
        Else
            Resultado &= pipe(Registro("VL_CRED_COFINS_TRIB_MI").ToString.Trim) 'VL_CRED_COFINS_TRIB_MI Valor total de créditos de COFINS a serem adicionados, referentes a contribuição própria, relativo à mercadorias, produtos e serviços no mercado interno 
            Resultado &= pipe(Registro("VL_CRED_COFINS_NT_MI").ToString.Trim) 'VL_CRED_COFINS_NT_MI Valor total de créditos de COFINS a serem adicionados, referentes às demais contribuições não tributáveis relativo à mercadorias, produtos e serviços no mercado interno 
            Resultado &= pipe(Registro("VL_CRED_COFINS_EXP").ToString.Trim) 'VL_CRED_COFINS_EXP Valor total de créditos de COFINS a serem adicionados relativos às exportações 
        End If
        ' The trailing "|" closes the last field. No line break is added, so the caller must end
        ' each returned line.
        Return Resultado & "|"
    End Function

    '9.	REGISTRO 1600: COMPLEMENTO – RELAÇÃO COM OS VALORES DAS CONTRIBUIÇÕES SOCIAIS DEVIDAS (REGISTRO COM IDENTIFICAÇÃO DO PIS/PASEP E DA COFINS NÃO CUMULATIVAS)
    'Este registro trata da relação entre o contribuinte e as operações efetuadas em um mesmo período de apuração, e será utilizado para a declaração dos valores das contribuições apuradas em Mercado interno.
    Public Function R_1600(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Resultado As String = "1600"
        If RS IsNot Nothing Then
            ' Values go through ToString, so decimals use the current thread culture's separator,
            ' and no rounding or fixed number of places is applied here. A DBNull column becomes
            ' an empty string.
            Resultado &= pipe(RS("PER_APUR_ANT").ToString.Trim) 'PER_APUR_ANT Valor para identificação do período de apuração original referente à exclusão ou retificação total.
            Resultado &= pipe(RS("NAT_CONT_REC").ToString.Trim) '  NAT_CONT_REC Valor da Natureza da Receita conforme tabela 5.7 
            Resultado &= pipe(RS("VL_CONT_APUR").ToString.Trim) '  VL_CONT_APUR Valor das contribuições apuradas (geradas), incluindo as retenções (para cada natureza de receita). 
            Resultado &= pipe(RS("VL_CRED_COFINS_DESC").ToString.Trim) '  VL_CRED_COFINS_DESC Valor dos créditos descontados das contribuições apuradas (geradas) 
            Resultado &= pipe(RS("VL_CONT_DEV").ToString.Trim) '  VL_CONT_DEV Valor das contribuições a pagar (código de receita 5856) deduzidos os descontos relativos ao PIS/PASEP 
            Resultado &= pipe(RS("VL_OUT_DED").ToString.Trim) '  VL_OUT_DED Valor de outras deduções 
            Resultado &= pipe(RS("VL_CONT_EXT").ToString.Trim) '  VL_CONT_EXT Valor a pagar ou a recuperar, incluindo os juros e multa (código de receita 5942) 
            Resultado &= pipe(RS("VL_MUL").ToString.Trim) '  VL_MUL Valor da multa (código de receita 5960) 
            Resultado &= pipe(RS("VL_JUR").ToString.Trim) '  VL_JUR Valor dos juros (código de receita 5928) 
            ' The "ddMMyyyy" pattern gives two digits of day, two of month and four of year with
            ' no separators, eight characters in all. Trim is not needed because the pattern
            ' produces no spaces.
            Resultado &= pipe(Format(RS("DT_RECOL"), "ddMMyyyy")) ' DT_RECOL Data do recolhimento 
        Else
            Resultado &= pipe(Registro("PER_APUR_ANT").ToString.Trim) 'PER_APUR_ANT Valor para identificação do período de apuração original referente à exclusão ou retificação total.
            Resultado &= pipe(Registro("NAT_CONT_REC").ToString.Trim) '  NAT_CONT_REC Valor da Natureza da Receita conforme tabela 5.7 
            Resultado &= pipe(Registro("VL_CONT_APUR").ToString.Trim) '  VL_CONT_APUR Valor das contribuições apuradas (geradas), incluindo as retenções (para cada natureza de receita). 
            Resultado &= pipe(Registro("VL_CRED_COFINS_DESC").ToString.Trim) '  VL_CRED_COFINS_DESC Valor dos créditos descontados das contribuições apuradas (geradas) 
            Resultado &= pipe(Registro("VL_CONT_DEV").ToString.Trim) '  VL_CONT_DEV Valor das contribuições a pagar (código de receita 5856) deduzidos os descontos relativos ao PIS/PASEP 
            Resultado &= pipe(Registro("VL_OUT_DED").ToString.Trim) '  VL_OUT_DED Valor de outras deduções 
            Resultado &= pipe(Registro("VL_CONT_EXT").ToString.Trim) '  VL_CONT_EXT Valor a pagar ou a recuperar, incluindo os juros e multa (código de receita 5942) 
            Resultado &= pipe(Registro("VL_MUL").ToString.Trim) '  VL_MUL Valor da multa (código de receita 5960) 
            Resultado &= pipe(Registro("VL_JUR").ToString.Trim) '  VL_JUR Valor dos juros (código de receita 5928) 
            ' The date pattern must match the reader branch, or the same data would give different
            ' lines depending on the source.
            Resultado &= pipe(Format(Registro("DT_RECOL"), "ddMMyyyy")) ' DT_RECOL Data do recolhimento 
        End If
        Return Resultado & "|"
    End Function

    '10. REGISTRO 1610: COMPLEMENTO DE DOCUMENTOS – OPERAÇÕES GERADORAS DE CRÉDITOS PRESUMIDOS DA ATIVIDADE AGROINDUSTRIAL
    'DO REGISTRO COM IDENTIFICAÇÃO DO PIS/PASEP E DA COFINS NÃO CUMULATIVOS
    'Registros Filhos: 1610 com 1620 e 1630
    Public Function R_1610(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Resultado As String = "1610"
        If RS IsNot Nothing Then
            ' CNPJ and COD_PART are only trimmed, not reformatted, so any punctuation or padding
            ' stored inside the value reaches the file unchanged.
            Resultado &= pipe(RS("CNPJ").ToString.Trim) 'Valor de CNPJ da pessoa jurídica consolidadora quando optante do Sistema de Tributação com base no Lucro Presumido
            Resultado &= pipe(RS("CST_COFINS").ToString.Trim) 'CST_COFINS Valor utilizado para identificação do Código de Situação Tributária relacionado à contribuição para COFINS. (Tabela 02 – Tabela 4.3.3)
            Resultado &= pipe(RS("COD_PART").ToString.Trim) 'COD_PART Valor código de identificação do participante – campo 02 do Registro 0150
            Resultado &= pipe(Format(RS("DT_OPER"), "ddMMyyyy")) 'DT_OPER Data da operação
            Resultado &= pipe(RS("VL_OPER").ToString.Trim) 'VL_OPER Valor total da operação - campo 12 do Registro C100/ campo 04 do Registro C500/ campo 10 do Registro D100/ campo 10 do Registro D500
            Resultado &= pipe(RS("VL_BC_COFINS").ToString.Trim) ' VL_BC_COFINS Valor total de base de cálculo para a COFINS
            Resultado &= pipe(RS("ALIQ_COFINS").ToString.Trim) 'ALIQ_COFINS Valor da Alíquota de COFINS (percentual)
            Resultado &= pipe(RS("VL_COFINS").ToString.Trim) ' VL_COFINS Valor total da COFINS
            ' Blanking still appends pipe(""), which keeps DESC_COMPL in its own position.
            ' Dropping this call would move DESC_COMPL into the COD_CTA place.
            If LimparCOD_CTA = "S" Then
                Resultado &= pipe("")
            Else
                Resultado &= pipe(RS("COD_CTA").ToString.Trim) 'COD_CTA Código da conta analítica contábil debitada/creditada – campo 02 do registro I050
            End If
            Resultado &= pipe(RS("DESC_COMPL").ToString.Trim) ' DESC_COMPL Descrição complementar do lançamento
        Else
            Resultado &= pipe(Registro("CNPJ").ToString.Trim) 'Valor de CNPJ da pessoa jurídica consolidadora quando optante do Sistema de Tributação com base no Lucro Presumido
            Resultado &= pipe(Registro("CST_COFINS").ToString.Trim) 'CST_COFINS Valor utilizado para identificação do Código de Situação Tributária relacionado à contribuição para COFINS. (Tabela 02 – Tabela 4.3.3)
            Resultado &= pipe(Registro("COD_PART").ToString.Trim) 'COD_PART Valor código de identificação do participante – campo 02 do Registro 0150
            Resultado &= pipe(Format(Registro("DT_OPER"), "ddMMyyyy")) 'DT_OPER Data da operação
            Resultado &= pipe(Registro("VL_OPER").ToString.Trim) 'VL_OPER Valor total da operação - campo 12 do Registro C100/ campo 04 do Registro C500/ campo 10 do Registro D100/ campo 10 do Registro D500
            Resultado &= pipe(Registro("VL_BC_COFINS").ToString.Trim) ' VL_BC_COFINS Valor total de base de cálculo para a COFINS
            Resultado &= pipe(Registro("ALIQ_COFINS").ToString.Trim) 'ALIQ_COFINS Valor da Alíquota de COFINS (percentual)
            Resultado &= pipe(Registro("VL_COFINS").ToString.Trim) ' VL_COFINS Valor total da COFINS
            ' The data row branch must test LimparCOD_CTA exactly like the reader branch, so both
            ' sources give the same field layout.
            If LimparCOD_CTA = "S" Then
                Resultado &= pipe("")
            Else
                Resultado &= pipe(Registro("COD_CTA").ToString.Trim) 'COD_CTA Código da conta analítica contábil debitada/creditada – campo 02 do registro I050
            End If
            Resultado &= pipe(Registro("DESC_COMPL").ToString.Trim) ' DESC_COMPL Descrição complementar do lançamento
        End If
        Return Resultado & "|"
    End Function

    '11. REGISTRO 1620: COMPLEMENTO DA OPERAÇÃO (CÓDIGO DE CRÉDITO DETALHADO NA CONSOLIDAÇÃO POR MATRIZ GERADORA DE CRÉDITO PRESUMIDO AGROINDUSTRIAL -
    'REGISTRO COM IDENTIFICAÇÃO DA COFINS NÃO CUMULATIVA).
    'Registro Pai 1610.
    Public Function R_1620(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Resultado As String = "1620"
        If RS IsNot Nothing Then
            ' PER_APU_CRED is passed through as stored, not formatted like the dates, so the
            ' source must already hold it in the form its own comment gives.
            Resultado &= pipe(RS("PER_APU_CRED").ToString.Trim) 'PER_APU_CRED Período de apuração do crédito -MMAAAA
            Resultado &= pipe(RS("ORIG_CRED").ToString.Trim) 'ORIG_CRED Origem do crédito 
            Resultado &= pipe(RS("COD_CRED").ToString.Trim) 'COD_CRED Código do Crédito - Tabela 4.3.6
            Resultado &= pipe(RS("VL_CRED").ToString.Trim) ' VL_CRED Valor do Crédito Descontado, Acumulado ou Ressarcido
        Else
            Resultado &= pipe(Registro("PER_APU_CRED").ToString.Trim) 'PER_APU_CRED Período de apuração do crédito -MMAAAA
            Resultado &= pipe(Registro("ORIG_CRED").ToString.Trim) 'ORIG_CRED Origem do crédito 
            Resultado &= pipe(Registro("COD_CRED").ToString.Trim) 'COD_CRED Código do Crédito - Tabela 4.3.6
            Resultado &= pipe(Registro("VL_CRED").ToString.Trim) ' VL_CRED Valor do Crédito Descontado, Acumulado ou Ressarcido
        End If
        Return Resultado & "|"
    End Function

    '12. REGISTRO 1700: DOCUMENTOS DE ARRECADAÇÃO DE RECEITAS (REGISTRO COM IDENTIFICAÇÃO DO PIS/PASEP E DA COFINS NÃO CUMULATIVAS)
    Public Function R_1700(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Resultado As String = "1700"
        If RS IsNot Nothing Then
            Resultado &= pipe(RS("IND_NAT_RET").ToString.Trim) 'Identificação de Natureza de Retenção (Tabela 07 – Tabela 4.3.10)
            Resultado &= pipe(RS("PR_REC_RET").ToString.Trim) 'PR_REC_RET Valor da Provisão/Receita de Retenção de PIS/Pasep ou COFINS não cumulativos
            Resultado &= pipe(RS("VL_RET_APU").ToString.Trim) 'VL_RET_APU Valor da Retenção de PIS/Pasep ou COFINS não cumulativos
            Resultado &= pipe(RS("VL_RET_DED").ToString.Trim) ' VL_RET_DED Valor da Retenção de PIS/Pasep não cumulativo Deduzida de PIS/Pasep ou COFINS não cumulativos no próprio período
            Resultado &= pipe(RS("VL_RET_PER").ToString.Trim) ' VL_RET_PER Valor da Retenção de PIS/Pasep ou COFINS não cumulativos a ser deduzida em períodos posteriores
            Resultado &= pipe(RS("VL_RET_DCOMP").ToString.Trim) '  VL_RET_DCOMP Valor da Retenção de PIS/Pasep ou COFINS não cumulativos Retida em Processo de Compensação
            Resultado &= pipe(RS("SLD_RET").ToString.Trim) ' SLD_RET Saldo de Retenção de PIS/Pasep não cumulativo a deduzir em períodos posteriores ou ressarcir
        Else
            Resultado &= pipe(Registro("IND_NAT_RET").ToString.Trim) 'Identificação de Natureza de Retenção (Tabela 07 – Tabela 4.3.10)
            Resultado &= pipe(Registro("PR_REC_RET").ToString.Trim) 'PR_REC_RET Valor da Provisão/Receita de Retenção de PIS/Pasep ou COFINS não cumulativos
            Resultado &= pipe(Registro("VL_RET_APU").ToString.Trim) 'VL_RET_APU Valor da Retenção de PIS/Pasep ou COFINS não cumulativos
            Resultado &= pipe(Registro("VL_RET_DED").ToString.Trim) ' VL_RET_DED Valor da Retenção de PIS/Pasep não cumulativo Deduzida de PIS/Pasep ou COFINS não cumulativos no próprio período
            Resultado &= pipe(Registro("VL_RET_PER").ToString.Trim) ' VL_RET_PER Valor da Retenção de PIS/Pasep ou COFINS não cumulativos a ser deduzida em períodos posteriores
            Resultado &= pipe(Registro("VL_RET_DCOMP").ToString.Trim) '  VL_RET_DCOMP Valor da Retenção de PIS/Pasep ou COFINS não cumulativos Retida em Processo de Compensação
            Resultado &= pipe(Registro("SLD_RET").ToString.Trim) ' SLD_RET Saldo de Retenção de PIS/Pasep não cumulativo a deduzir em períodos posteriores ou ressarcir
        End If
        Return Resultado & "|"
    End Function

    '13. REGISTRO 1800: REGIME DE CAIXA – ESCRITURAÇÃO DE RECEITAS RECEBIDAS E RESPECTIVO CRÉDITO DE CONTRIBUIÇÕES RELATIVAS A VENDAS, POR ENCOMENDA, INCORPORAÇÃO IMOBILIÁRIA
    'E PRESTAÇÃO DE SERVIÇO (REGISTRO COM IDENTIFICAÇÃO DO PIS/PASEP E COFINS NÃO CUMULATIVOS).
    'Este registro tem por fim identificar as contribuições apuradas no período de referência, pelo método de caixa, no mercado interno, nas vendas, incorporação imobiliária ou prestação de serviço.
    Public Function R_1800(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Resultado As String = "1800"
        If RS IsNot Nothing Then
            Resultado &= pipe(RS("INC_IMOB").ToString.Trim) 'Identificação de Regime de Incorporação Imobiliária(Tabela 12 – Tabela 4.3.16)
            Resultado &= pipe(RS("REC_RECEB_RET").ToString.Trim) 'REC_RECEB_RET Receita recebida com retenção do pagamento 
            Resultado &= pipe(RS("REC_FIN_RET").ToString.Trim) 'REC_FIN_RET Receita Financeira Recebida com retenção 
            Resultado &= pipe(RS("BC_RET").ToString.Trim) '  BC_RET Base de Cálculo de Retenção do pagamento 
            Resultado &= pipe(RS("ALIQ_RET").ToString.Trim) ' ALIQ_RET Alíquota de Retenção (em percentual)
            Resultado &= pipe(RS("VL_REC_UNI").ToString.Trim) 'VL_REC_UNI Valor da Receita Reconhecida ou Qualificada 
            ' DT_REC_UNI uses the same eight-character "ddMMyyyy" pattern as the other dates.
            Resultado &= pipe(Format(RS("DT_REC_UNI"), "ddMMyyyy")) '  DT_REC_UNI Data da Receita Reconhecida
            Resultado &= pipe(RS("COD_REC").ToString.Trim) 'COD_REC Código Identificador da Receita para a CNPJ 
        Else
            Resultado &= pipe(Registro("INC_IMOB").ToString.Trim) 'Identificação de Regime de Incorporação Imobiliária(Tabela 12 – Tabela 4.3.16)
            Resultado &= pipe(Registro("REC_RECEB_RET").ToString.Trim) 'REC_RECEB_RET Receita recebida com retenção do pagamento
            Resultado &= pipe(Registro("REC_FIN_RET").ToString.Trim) 'REC_FIN_RET Receita Financeira Recebida com retenção 
            Resultado &= pipe(Registro("BC_RET").ToString.Trim) '  BC_RET Base de Cálculo de Retenção do pagamento
            Resultado &= pipe(Registro("ALIQ_RET").ToString.Trim) ' ALIQ_RET Alíquota de Retenção (em percentual)
            Resultado &= pipe(Registro("VL_REC_UNI").ToString.Trim) 'VL_REC_UNI Valor da Receita Reconhecida ou Qualificada 
            ' The date pattern must match the reader branch.
            Resultado &= pipe(Format(Registro("DT_REC_UNI"), "ddMMyyyy")) '  DT_REC_UNI Data da Receita Reconhecida
            Resultado &= pipe(Registro("COD_REC").ToString.Trim) 'COD_REC Código Identificador da Receita para a CNPJ 
        End If
        Return Resultado & "|"
    End Function

    '14. REGISTRO 1809: DETALHE DAS RECEITAS (REGISTRO COM IDENTIFICAÇÃO DO PIS/PASEP E DA COFINS NÃO CUMULATIVOS)
    'Este Registro identifica as receitas por processo a que as contribuições se referem.
    'Registro Pai o 1800
    Public Function R_1809(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Resultado As String = "1809"
        If RS IsNot Nothing Then
            ' NUM_PROC and IND_PROC are written as stored. No check ties this line to a 1800 line
            ' before it, so the caller decides the order.
            Resultado &= pipe(RS("NUM_PROC").ToString.Trim) 'Numero do Processo ao qual o lançamento está vinculado
            Resultado &= pipe(RS("IND_PROC").ToString.Trim) 'Identificação de Origem do Processo
        Else
            Resultado &= pipe(Registro("NUM_PROC").ToString.Trim) 'Numero do Processo ao qual o lançamento está vinculado
            Resultado &= pipe(Registro("IND_PROC").ToString.Trim) 'Identificação de Origem do Processo
        End If
        Return Resultado & "|"
    End Function

    '15. REGISTRO 1990: ENCERRAMENTO DO BLOCO 1
    Public Function R_1990(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Resultado As String = "1990"
        If RS IsNot Nothing Then
            ' The source column is QTD_LIN_1_FED, while the field in the line is QTD_LIN_1. Only
            ' the value is written, so the column name can differ from the field name. The count
            ' is read, not computed here. It is right only if the source counted the Block 1 lines
            ' actually written, including this one if the count is meant to include it.
            Resultado &= pipe(RS("QTD_LIN_1_FED").ToString.Trim) ' QTD_LIN_1 Quantidade total de linhas do Bloco 1
        Else
            ' Same source column as the reader branch. Renaming the column in one source alone
            ' makes this branch throw.
            Resultado &= pipe(Registro("QTD_LIN_1_FED").ToString.Trim) ' QTD_LIN_1 Quantidade total de linhas do Bloco 1
        End If
        Return Resultado & "|"
    End Function
#End Region

#Region "BLOCO 9"
    '1.	Registro 9001: ABERTURA CONTROLE DA PRODUÇÃO DA ESCRITURAÇÃO FISCAL (BLOCO 9)
    Public Function R_9001(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Resultado As String = "9001"
        If RS IsNot Nothing Then
            ' IND_MOV_FED is written as stored. Nothing here checks that it is 0 or 1, or that it
            ' matches whether any data lines follow.
            Resultado &= pipe(RS("IND_MOV_FED").ToString.Trim) 'IND_MOV_FED Indicador de movimento: 0- Com dados; 1-Sem dados
        Else
            Resultado &= pipe(Registro("IND_MOV_FED").ToString.Trim) 'IND_MOV_FED Indicador de movimento: 0- Com dados; 1-Sem dados
        End If
        Return Resultado & "|"
    End Function

    '19. REGISTRO 9900: REGISTROS QUE ABRANGE O BLOCO 9 SEUS CORRESPONDENTES
    Public Function R_9900F(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Resultado As String = "9900"
        If RS IsNot Nothing Then
            ' REG_BLC and QTD_REG_BLC are passed through. The count is not checked against the
            ' lines this class produced, so the source must supply a total that matches the file.
            Resultado &= pipe(RS("REG_BLC").ToString.Trim) 'REG_BLC Tipo do registro que indica a totalização
            Resultado &= pipe(RS("QTD_REG_BLC").ToString.Trim) 'QTD_REG_BLC Total de ocorrências do registro totalizado
        Else
            Resultado &= pipe(Registro("REG_BLC").ToString.Trim) 'REG_BLC Tipo do registro que indica a totalização
            Resultado &= pipe(Registro("QTD_REG_BLC").ToString.Trim) 'QTD_REG_BLC Total de ocorrências do registro totalizado
        End If
        Return Resultado & "|"
    End Function

    '20. REGISTRO 9990: ENCERRAMENTE DO BLOCO 9
    Public Function R_9990F(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Resultado As String = "9990"
        If RS IsNot Nothing Then
            ' QTD_LIN_9 comes from the source, not from counting the Block 9 lines built here.
            Resultado &= pipe(RS("QTD_LIN_9").ToString.Trim) 'Quantidade total de linhas do Bloco 9
        Else
            Resultado &= pipe(Registro("QTD_LIN_9").ToString.Trim) 'Quantidade total de linhas do Bloco 9
        End If
        Return Resultado & "|"
    End Function

    '21. REGISTRO 9999: ENCERRAMENTE DO ARQUIVO DIGITAL
    Public Function R_9999F(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Resultado As String = "9999"
        If RS IsNot Nothing Then
            ' QTD_LIN is read, not counted. It holds only if the source total covers every line
            ' written, this one included.
            Resultado &= pipe(RS("QTD_LIN").ToString.Trim) ' QTD_LIN Quantidade total de linhas do arquivo digital
        Else
            Resultado &= pipe(Registro("QTD_LIN").ToString.Trim) ' QTD_LIN Quantidade total de linhas do arquivo digital
        End If
        Return Resultado & "|"
    End Function
#End Region

End Class

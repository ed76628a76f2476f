Imports System.Data
Imports MideFen

' Rules the SPED text generation rests on, run on input made here, with no database.
Public Class SpedTests

    <Fact>
    Public Sub R_0000_MontaALinhaDoRegistroComDatasSemSeparador()
        Dim t As New DataTable
        For Each c In {"COD_VER", "TIPO_ESCRIT", "IND_SIT_ESP", "NUM_REC_ANTERIOR", "NOME", "CNPJ", "UF", "COD_NUM", "SUFRAMA", "IND_NAT_PJ", "IND_ATIV"}
            t.Columns.Add(c)
        Next
        ' The two dates are typed Date so R_0000 gets Date values. The expected line shows
        ' 2024-01-01 written as 01012024: day, month and year with no separator.
        t.Columns.Add("DT_INI", GetType(Date))
        t.Columns.Add("DT_FIN", GetType(Date))
        Dim r = t.NewRow()
        r("COD_VER") = "006" : r("TIPO_ESCRIT") = "0" : r("IND_SIT_ESP") = "" : r("NUM_REC_ANTERIOR") = ""
        r("DT_INI") = New Date(2024, 1, 1) : r("DT_FIN") = New Date(2024, 1, 31)
        ' The spaces around NOME do not reach the expected line, where the name appears as
        ' "EMPRESA TESTE".
        r("NOME") = " EMPRESA TESTE " : r("CNPJ") = "11222333000181" : r("UF") = "SP" : r("COD_NUM") = "3550308"
        r("SUFRAMA") = "" : r("IND_NAT_PJ") = "00" : r("IND_ATIV") = "1"

        Dim Registros As New TORROREXAppGerarTXTFederalRegistros
        ' The expected line starts with the register code and ends each field with "|". The empty
        ' IND_SIT_ESP, NUM_REC_ANTERIOR and SUFRAMA give empty fields ("||"). The two dates sit
        ' between NUM_REC_ANTERIOR and NOME, not where their columns were added.
        Assert.Equal("0000|006|0|||01012024|31012024|EMPRESA TESTE|11222333000181|SP|3550308||00|1|", Registros.R_0000(r, Nothing))
    End Sub

    <Fact>
    Public Sub RegistroPertenceNFP_SoPrefixosDaListaPertencem()
        Dim Funcoes As New TORROREXMonitorFuncoes
        ' With an empty second argument, E020 and 60A are in the list and C100 is not.
        Assert.True(Funcoes.RegistroPertenceNFP("E020", ""))
        Assert.True(Funcoes.RegistroPertenceNFP("60A", ""))
        Assert.False(Funcoes.RegistroPertenceNFP("C100", ""))
        ' The same C100 counts when the second argument is this value, so the answer depends on
        ' both arguments.
        Assert.True(Funcoes.RegistroPertenceNFP("C100", "PROSOFT"))
    End Sub

    <Fact>
    Public Sub M500_M100_LinhaDeDadosComOrigem1SaiSemBaseEAliquotas()
        ' IND_CRED_ORI "1" blanks the four base and rate fields for a data row as for a reader.
        Dim t As New DataTable
        ' The table holds both taxes' four base and rate fields, so one row can serve M500 and
        ' M100.
        For Each c In {"COD_CRED", "IND_CRED_ORI", "VL_BC_COFINS", "ALIQ_COFINS", "QUANT_BC_COFINS", "ALIQ_COFINS_QUANT",
                       "VL_BC_PIS", "ALIQ_PIS", "QUANT_BC_PIS", "ALIQ_PIS_QUANT", "VL_CRED", "VL_AJUS_ACRES", "VL_AJUS_REDUC",
                       "VL_CRED_DIFER", "VL_CRED_DIF", "VL_CRED_DISP", "IND_DESC_CRED", "VL_CRED_DESC", "SLD_CRED"}
            t.Columns.Add(c)
        Next
        Dim r = t.NewRow()
        r("COD_CRED") = "101" : r("IND_CRED_ORI") = "1"
        r("VL_BC_COFINS") = "1000,00" : r("ALIQ_COFINS") = "7,6000" : r("QUANT_BC_COFINS") = "10" : r("ALIQ_COFINS_QUANT") = "0,5000"
        r("VL_BC_PIS") = "1000,00" : r("ALIQ_PIS") = "1,6500" : r("QUANT_BC_PIS") = "10" : r("ALIQ_PIS_QUANT") = "0,5000"
        r("VL_CRED") = "76,00" : r("VL_AJUS_ACRES") = "0" : r("VL_AJUS_REDUC") = "0" : r("VL_CRED_DIFER") = "0" : r("VL_CRED_DIF") = "0"
        r("VL_CRED_DISP") = "76,00" : r("IND_DESC_CRED") = "0" : r("VL_CRED_DESC") = "76,00" : r("SLD_CRED") = "0"

        Dim Registros As New TORROREXAppGerarTXTFederalRegistros
        ' The worked case: after "101|1" come four empty fields (five pipes), then VL_CRED 76,00
        ' onward unchanged. M500 blanks the COFINS fields even though they hold 1000,00, 7,6000,
        ' 10 and 0,5000.
        Assert.Equal("M500|101|1|||||76,00|0|0|0|76,00|0|76,00|0|", Registros.M500(r, Nothing))
        ' M100 blanks the four PIS fields the same way, and because the remaining values are equal
        ' its line differs from M500's only in the code.
        Assert.Equal("M100|101|1|||||76,00|0|0|0|76,00|0|76,00|0|", Registros.M100(r, Nothing))
    End Sub

    <Fact>
    Public Sub A120_DatasDePagamentoSaemSemSeparador()
        Dim t As New DataTable
        For Each c In {"VL_TOT_SERV", "VL_BC_PIS", "VL_PIS_IMP", "VL_BC_COFINS", "VL_COFINS_IMP", "LOC_EXE_SERV"}
            t.Columns.Add(c)
        Next
        t.Columns.Add("DT_PAG_PIS", GetType(Date))
        t.Columns.Add("DT_PAG_COFINS", GetType(Date))
        Dim r = t.NewRow()
        r("VL_TOT_SERV") = "1000,00" : r("VL_BC_PIS") = "1000,00" : r("VL_PIS_IMP") = "16,50"
        r("VL_BC_COFINS") = "1000,00" : r("VL_COFINS_IMP") = "76,00" : r("LOC_EXE_SERV") = "0"
        r("DT_PAG_PIS") = New Date(2024, 2, 10) : r("DT_PAG_COFINS") = New Date(2024, 2, 10)

        Dim Registros As New TORROREXAppGerarTXTFederalRegistros
        ' The line interleaves the columns: each tax's base and value are followed by its own
        ' payment date. 2024-02-10 comes out as 10022024, and LOC_EXE_SERV comes last.
        Assert.Equal("A120|1000,00|1000,00|16,50|10022024|1000,00|76,00|10022024|0|", Registros.A120(r, Nothing))
    End Sub

    <Fact>
    Public Sub C509_LevaONumeroDoProcesso()
        Dim t As New DataTable
        t.Columns.Add("NUM_PROC") : t.Columns.Add("IND_PROC")
        Dim r = t.NewRow()
        r("NUM_PROC") = "0001234-56.2024.4.03.6100" : r("IND_PROC") = "1"

        Dim Registros As New TORROREXAppGerarTXTFederalRegistros
        ' The dots and dashes of the process number pass into the field unchanged.
        Assert.Equal("C509|0001234-56.2024.4.03.6100|1|", Registros.C509(r, Nothing))
    End Sub

    <Fact>
    Public Sub C400_ModeloDoECFVemAntesDoNumeroDeFabricacao()
        Dim t As New DataTable
        For Each c In {"COD_MOD", "ECF_MOD", "ECF_FAB", "ECF_CX"}
            t.Columns.Add(c)
        Next
        Dim r = t.NewRow()
        r("COD_MOD") = "2D" : r("ECF_MOD") = "MP-4000 TH FI" : r("ECF_FAB") = "BE0912345678" : r("ECF_CX") = "1"

        Dim Registros As New TORROREXAppGerarTXTFederalRegistros
        ' The field order is model, then serial number, then register number.
        Assert.Equal("C400|2D|MP-4000 TH FI|BE0912345678|1|", Registros.C400(r, Nothing))
    End Sub

    <Fact>
    Public Sub D350F_LinhaComecaPeloRegistroD350()
        Dim t As New DataTable
        For Each c In {"COD_MOD", "ECF_MOD", "ECF_FAB", "CRO", "CRZ", "NUM_COO_FIN", "GT_FIN", "VL_BRT", "CST_PIS", "VL_BC_PIS", "ALIQ_PIS",
                       "QUANT_BC_PIS", "ALIQ_PIS_QUANT", "VL_PIS", "CST_COFINS", "VL_BC_COFINS", "ALIQ_COFINS", "QUANT_BC_COFINS",
                       "ALIQ_COFINS_QUANT", "VL_COFINS", "COD_CTA"}
            t.Columns.Add(c)
        Next
        t.Columns.Add("DT_DOC", GetType(Date))
        Dim r = t.NewRow()
        r("COD_MOD") = "2D" : r("DT_DOC") = New Date(2024, 1, 31)

        Dim Registros As New TORROREXAppGerarTXTFederalRegistros
        ' Only COD_MOD and DT_DOC are set. The other columns are DBNull and come out empty before
        ' the date, shown as 31012024. StartsWith pins only this beginning.
        Assert.StartsWith("D350|2D|||31012024|", Registros.D350F(r, Nothing))
    End Sub

    <Fact>
    Public Sub D600F_LinhaComecaPeloRegistroD600()
        Dim t As New DataTable
        For Each c In {"COD_MOD", "COD_MUN", "SER", "SUB", "IND_REC", "QTD_CONS", "VL_DOC", "VL_DESC", "VL_SERV", "VL_SERV_NT", "VL_TERC",
                       "VL_DA", "VL_BC_ICMS", "VL_ICMS", "VL_PIS", "VL_COFINS"}
            t.Columns.Add(c)
        Next
        t.Columns.Add("DT_DOC_INI", GetType(Date))
        t.Columns.Add("DT_DOC_FIN", GetType(Date))
        Dim r = t.NewRow()
        r("COD_MOD") = "21" : r("DT_DOC_INI") = New Date(2024, 1, 1) : r("DT_DOC_FIN") = New Date(2024, 1, 31)

        Dim Registros As New TORROREXAppGerarTXTFederalRegistros
        ' Only the prefix is checked, so the dates typed Date above matter only in that D600F must
        ' not fail on them.
        Assert.StartsWith("D600|21|", Registros.D600F(r, Nothing))
    End Sub

    <Fact>
    Public Sub CoerenciaPISCOFINS_SaidaComCST99EhValida()
        ' CST 99 (other operations) is valid on an outgoing operation, as on an incoming one.
        Dim Tab As New Tabelas
        ' An empty string is the result taken as "no inconsistency". The same seven arguments go
        ' to the PIS and COFINS checks, so both must agree.
        Assert.Equal("", Tab.ValidacaoCoerenciaPIS("D", "99", "0", "0", "", "", ""))
        Assert.Equal("", Tab.ValidacaoCoerenciaCOFINS("D", "99", "0", "0", "", "", ""))
    End Sub

End Class

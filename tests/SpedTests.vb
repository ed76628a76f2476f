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
        t.Columns.Add("DT_INI", GetType(Date))
        t.Columns.Add("DT_FIN", GetType(Date))
        Dim r = t.NewRow()
        r("COD_VER") = "006" : r("TIPO_ESCRIT") = "0" : r("IND_SIT_ESP") = "" : r("NUM_REC_ANTERIOR") = ""
        r("DT_INI") = New Date(2024, 1, 1) : r("DT_FIN") = New Date(2024, 1, 31)
        r("NOME") = " EMPRESA TESTE " : r("CNPJ") = "11222333000181" : r("UF") = "SP" : r("COD_NUM") = "3550308"
        r("SUFRAMA") = "" : r("IND_NAT_PJ") = "00" : r("IND_ATIV") = "1"

        Dim Registros As New TORROREXAppGerarTXTFederalRegistros
        Assert.Equal("0000|006|0|||01012024|31012024|EMPRESA TESTE|11222333000181|SP|3550308||00|1|", Registros.R_0000(r, Nothing))
    End Sub

    <Fact>
    Public Sub RegistroPertenceNFP_SoPrefixosDaListaPertencem()
        Dim Funcoes As New TORROREXMonitorFuncoes
        Assert.True(Funcoes.RegistroPertenceNFP("E020", ""))
        Assert.True(Funcoes.RegistroPertenceNFP("60A", ""))
        Assert.False(Funcoes.RegistroPertenceNFP("C100", ""))
        Assert.True(Funcoes.RegistroPertenceNFP("C100", "PROSOFT"))
    End Sub

End Class

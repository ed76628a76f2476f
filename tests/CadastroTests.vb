Imports MideFen

' Rules the program's start and the registers rest on (TORROREXMonitorFuncoes.vb, RFDMonitorFuncoes.vb), with no database.
Public Class CadastroTests

    <Fact>
    Public Sub MyRight_TextoMenorQueOTamanhoVoltaInteiro()
        Dim Funcoes As New TORROREXMonitorFuncoes
        Assert.Equal("0181", Funcoes.MyRight("11222333000181", 4))
        Assert.Equal("35", Funcoes.MyRight("35", 4))
    End Sub

    <Fact>
    Public Sub ValidaCNPJ_CPF_ConfereOsDoisDigitosComOuSemMascara()
        Dim Funcoes As New TORROREXMonitorFuncoes
        Assert.True(Funcoes.ValidaCNPJ_CPF("11.222.333/0001-81"))
        Assert.False(Funcoes.ValidaCNPJ_CPF("11222333000182"))
        Assert.True(Funcoes.ValidaCNPJ_CPF("529.982.247-25"))
        Assert.False(Funcoes.ValidaCNPJ_CPF("5299822472"))
    End Sub

End Class

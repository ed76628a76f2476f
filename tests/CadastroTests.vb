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

    ' The CFOP x UsoItem register takes a single digit 1 to 7: "1.5" is refused and cleared, not
    ' stored. Mono's OleDbConnection constructor throws, so the screen's field initializers can't
    ' run here; the check reads only its two boxes.
    <Fact>
    Public Sub CFOPUsoItem_UsoItemFracionarioERecusado()
        Dim Tela As RFDCFOPUsoItem = System.Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(RFDCFOPUsoItem))
        Dim Campo = Function(Nome As String) GetType(RFDCFOPUsoItem).GetProperty(Nome, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
        Dim UsoItem As New System.Windows.Forms.TextBox With {.Text = "1.5"}
        Campo("txtUsoItem").SetValue(Tela, UsoItem)
        Campo("lblDescUsoItem").SetValue(Tela, New System.Windows.Forms.Label)
        Dim Valida = GetType(RFDCFOPUsoItem).GetMethod("TextBox2_TextChanged", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Mensagens.Durante(Nothing, Sub() Valida.Invoke(Tela, {UsoItem, EventArgs.Empty}))
        Assert.Equal("", UsoItem.Text)
    End Sub

End Class

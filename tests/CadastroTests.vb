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

    ' A number with thousands grouping reads the same in both forms, "1.450,00" and "1,450.00".
    <Fact>
    Public Sub MyVal_MilharComVirgulaEDecimalComPontoLeOValorInteiro()
        Assert.Equal(1450.0, TORROREXMonitorFuncoes.MyVal("1.450,00"))
        Assert.Equal(1450.0, TORROREXMonitorFuncoes.MyVal("1,450.00"))
        Assert.Equal(1234567.5, TORROREXMonitorFuncoes.MyVal("1,234,567.50"))
    End Sub

    ' The SQL text of a grouped amount keeps its size in both forms: "1,234,567.50" gives 1234567.5.
    <Fact>
    Public Sub SQLDecimal_MilharComVirgulaEDecimalComPontoMantemOValor()
        Assert.Equal("1450", TORROREXMonitorFuncoes.SQLDecimal("1.450,00"))
        Assert.Equal("1450", TORROREXMonitorFuncoes.SQLDecimal("1,450.00"))
        Assert.Equal("1234567.5", TORROREXMonitorFuncoes.SQLDecimal("1,234,567.50"))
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


    ' The 0500 chart of accounts, manual entry: after one account is saved, a second save with the
    ' account name left blank is refused and leaves nothing in the grid that Save writes from.
    <Fact>
    Public Sub Registro0500_SalvarComCampoEmBrancoNaoRegravaAContaAnterior()
        Dim Tela As frmTORROREXRegistro0500 = System.Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(frmTORROREXRegistro0500))
        GC.SuppressFinalize(Tela)
        Dim Campo = Sub(Nome As String, Controle As Object) GetType(frmTORROREXRegistro0500).GetProperty(Nome, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(Tela, Controle)
        Dim NomeConta As New System.Windows.Forms.TextBox With {.Text = "CAIXA"}
        Campo("txtNomeConta", NomeConta)
        Campo("txtCNPJEstab", New System.Windows.Forms.TextBox)
        For Each Nome In {"txtNivelConta", "txtCodigoConta", "txtCodCtaRef"}
            Campo(Nome, New System.Windows.Forms.TextBox With {.Text = "1"})
        Next
        For Each Nome In {"txtInicial", "txtFinal", "mskDT_ALT"}
            Campo(Nome, New System.Windows.Forms.MaskedTextBox With {.Text = "01/01/2024"})
        Next
        For Each Nome In {"cmbCodigoNaturezaGrupo", "cmbIndicadorTipoConta"}
            Dim Combo As New System.Windows.Forms.ComboBox
            Combo.Items.Add("01 - Contas de ativo")
            Combo.SelectedIndex = 0
            Campo(Nome, Combo)
        Next
        Dim Grade As New System.Windows.Forms.DataGridView With {.AllowUserToAddRows = False}
        Campo("DataGridView2", Grade)
        Tela.LevaGrid2()
        Assert.Equal(1, Grade.Rows.Count)
        NomeConta.Text = ""
        Mensagens.Durante(Nothing, Sub() Tela.LevaGrid2())
        Assert.Equal(0, Grade.Rows.Count)
    End Sub

End Class

Imports System.Reflection
Imports System.Windows.Forms
Imports MideFen

' The NF-e listing (frmNF, as the menu opens it): the access-key filter serves one refresh and is
' then cleared, and the note's item grid carries every column the GNRE calculation reads and writes.
Public Class ListagemNFTests

    <Fact>
    Public Sub FiltroChaveAcesso_DepoisDaListagem_FicaLimpo()
        Using Tela As New RaldaTor.frmNF
            Dim Botao As ToolStripItem = CType(Tela.Controls.Find("Toolbar", True)(0), ToolStrip).Items("btnChaveAcesso")
            ' The key is typed into the program's input box; the listing's own message (the
            ' database one, here) and the empty-list notice are noted and closed.
            Dim Responde As New Timer With {.Interval = 20}
            AddHandler Responde.Tick, Sub()
                                          For Each Caixa As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Text = "Filtrar Chave de Acesso NFE").ToList()
                                              Responde.Stop()
                                              Caixa.Controls.OfType(Of TextBox)().First().Text = "35240111111111000111550010000001231000001234"
                                              Caixa.DialogResult = DialogResult.OK
                                          Next
                                      End Sub
            Dim Textos As New List(Of String)
            Mensagens.Durante(Tela, Sub()
                                        Responde.Start()
                                        Botao.PerformClick()
                                    End Sub, Textos)
            Assert.Contains(Textos, Function(m) m IsNot Nothing AndAlso m.Contains("Não Há Registros"))
            Assert.Equal("", GetType(RaldaTor.frmNF).GetField("ChaveEspecifica", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Tela))
        End Using
    End Sub

    <Fact>
    Public Sub GradeDeItensDaNFe_TemAsColunasDoCalculoGNRE()
        ' Mono's OleDbConnection constructor throws, so ArquivoNF1's field initializers can't run
        ' here; the method reads no field.
        Dim ArquivoNF As ArquivoNF1 = System.Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(ArquivoNF1))
        Dim Grade As New DataGridView With {.AutoGenerateColumns = False}
        ArquivoNF.CriaColunasDataGridItens(Grade, False, True)
        For Each Coluna As String In {"CodigoProdutoEfetivado", "FatorConvEstoque", "Qtde", "ValorICMSSubs", "ValTot", "DescontoItem", "ValorFreteItem", "ValorSeguroItem", "ValorOutrasItem", "ValorIPI", "ICMS", "CFOPItem", "NCM",
                                      "ValorBaseICMSCalculado", "ValorICMSCalculado", "ValorBaseICMSSubsCalculado", "ValorICMSSubsCalculado", "ICMSReducOpeIntUsadoCalculo", "ICMSAliqOpeIntUsadoCalculo",
                                      "ICMSAliqFinalOpeIntUsadoCalculo", "IVAAjustadoUsadoCalculo", "IVAOpeIntUsadoCalculo", "CSTUsadoCalculo", "ICMSValorPautaOpeIntUsadoCalculo"}
            Assert.True(Grade.Columns.Contains(Coluna), Coluna)
        Next
    End Sub

    <Fact>
    Public Sub ExportarXML_ComFalha_AvisaOUsuario()
        ' The folder dialog is answered OK, the questions No and the confirmation Yes; the export's
        ' failure (here the database class can't be created) must reach the user as a message.
        Using Tela As New RaldaTor.frmNF
            Dim Botao As ToolStripItem = Tela.GetType().GetProperty("btnExportarXML", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Tela)
            Dim Textos As New List(Of String)
            Dim Responde As New Timer With {.Interval = 20}
            AddHandler Responde.Tick, Sub()
                                          For Each Aberto As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot Tela AndAlso f.Visible).ToList()
                                              Dim Campos = Aberto.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).Where(Function(c) c.FieldType Is GetType(String)).Select(Function(c) CStr(c.GetValue(Aberto))).ToList()
                                              If Aberto.Controls.OfType(Of TreeView)().Any() Then
                                                  Aberto.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                                              ElseIf Aberto.Text = "INFORMAÇÃO DA GERAÇÃO" Then
                                                  Aberto.DialogResult = If(Campos.Any(Function(c) c Like "*Confirma a Geração*"), DialogResult.Yes, DialogResult.No)
                                              Else
                                                  Textos.AddRange(Campos)
                                                  Aberto.Close()
                                              End If
                                          Next
                                      End Sub
            Responde.Start()
            Botao.PerformClick()
            Responde.Stop()
            Assert.Contains(Textos, Function(m) m IsNot Nothing AndAlso m.Contains("OleDb"))
        End Using
    End Sub

    <Fact>
    Public Sub FiltroDaPlanilhaDeManifesto_PeriodoDeTresMeses_ERecusado()
        ' The filter takes one whole month: 01/01/2024 to 31/03/2024 ends on day 31, as January
        ' does, but spans three months.
        Using Tela As New RaldaTor.frmNF
            Dim Tipo As Type = GetType(RaldaTor.frmNF)
            Dim Membros As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
            CType(Tipo.GetProperty("txtDe", Membros).GetValue(Tela), DateTimePicker).Value = New Date(2024, 1, 1)
            CType(Tipo.GetProperty("txtAte", Membros).GetValue(Tela), DateTimePicker).Value = New Date(2024, 3, 31)
            CType(Tipo.GetProperty("DataGridRelatarManifest", Membros).GetValue(Tela), DataGridView).Columns.Add("ChaveAcessoNFE", "ChaveAcessoNFE")
            Dim Botao As Object = Tipo.GetProperty("btnPlanilhaManifestAplicarFiltro", Membros).GetValue(Tela)
            Dim Textos As New List(Of String)
            Mensagens.Durante(Tela, Sub() Tipo.GetMethod("btnPlanilhaManifestValidar_Click", Membros).Invoke(Tela, {Botao, EventArgs.Empty}), Textos)
            Assert.Contains(Textos, Function(t) t IsNot Nothing AndAlso t.Contains("último dia do Mes/Ano"))
        End Using
    End Sub

End Class

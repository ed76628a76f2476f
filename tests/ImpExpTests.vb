Imports System.Windows.Forms
Imports MideFen

' frmImpExp as frmProduto opens it (TelaOrigem "GADGETS"): exporting offers no fiscal-parameter
' register, and "Impostos Federais" turns on both tax filters.
Public Class ImpExpTests

    <Fact>
    Public Sub ExportarImpostosFederais_SemParametrosFiscaisEComFiltrosDeImpostos()
        Using Tela As New frmImpExp
            Tela.TelaOrigem = "GADGETS"
            Dim Barra As ToolStrip = Tela.Controls.Find("ToolStrip1", True)(0)
            Dim ImpExp As ToolStripComboBox = Barra.Items("cmbImpExp")
            Dim Cadastro As ToolStripComboBox = Barra.Items("cmbCadastro")
            ImpExp.Items.AddRange({"-selecione-", "Importar", "Exportar", "Template"})
            ImpExp.SelectedIndex = 2
            Assert.DoesNotContain(Cadastro.Items.Cast(Of String), Function(Item) Item.StartsWith("Parametros Fiscais"))
            Cadastro.SelectedItem = "Impostos Federais"
            Assert.True(CType(Tela.Controls.Find("chkFiltroImpostosCom", True)(0), CheckBox).Checked)
            Assert.True(CType(Tela.Controls.Find("chkFiltroImpostosSem", True)(0), CheckBox).Checked)
            Assert.True(Tela.Controls.Find("grpImpostos", True)(0).Enabled)
        End Using
    End Sub

    ' GLANDATA export of a grid that has its columns but no rows: nothing is written, and the
    ' screen is left as it was, with its normal cursor.
    <Fact>
    Public Sub ExportarGLANDATA_GradeSemLinhas_VoltaAoCursorNormal()
        Using Tela As New frmImpExp
            Dim Grade As DataGridView = Tela.Controls.Find("DataGridView1", True)(0)
            Grade.AllowUserToAddRows = False
            Grade.Columns.Add("Produto", "Produto")
            Dim Opcoes As ToolStripDropDownItem = CType(Tela.Controls.Find("ToolStrip1", True)(0), ToolStrip).Items("btnOpcoes")
            Dim Integracao As ToolStripDropDownItem = Opcoes.DropDownItems("btnIntegracao")
            Mensagens.Durante(Tela, Sub() GetType(ToolStripItem).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Integracao.DropDownItems("btnGLANDATA"), {EventArgs.Empty}))
            Assert.Equal(Cursors.Default, Tela.Cursor)
        End Using
    End Sub

End Class

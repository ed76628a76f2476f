Imports System.Reflection
Imports System.Windows.Forms

' Shared handlers that branch on the sender's name, joined to the controls they name: frmProduto's
' COFINS rate box, on losing focus, gets the handler's three-decimal format (other boxes get two);
' frmNF's "Visualizar XML Cad Emit" shows the emitter registration XML, and says when there is none.
Public Class JuncoesTests

    <Fact>
    Public Sub AliquotaCofins_AoPerderOFoco_FicaComTresDecimais()
        Using Form As New MideFen.frmProduto
            Dim Aliquota As TextBox = Form.Controls.Find("txtLRealCOFINSAliq", True)(0)
            Aliquota.Text = "7,6"
            GetType(Control).GetMethod("OnLostFocus", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Aliquota, {EventArgs.Empty})
            Assert.Equal(Format(7.6, "#####0.000"), Aliquota.Text)
        End Using
    End Sub

    <Fact>
    Public Sub VisualizarXMLCadEmit_SemXMLDoCadastro_Avisa()
        Using Form As New RaldaTor.frmNF
            Dim Grade As DataGridView = Form.Controls.Find("DataGridView1", True)(0)
            Grade.Columns.Add("Numero", "Numero")
            Grade.Rows.Add("1")
            Grade.Rows(0).Selected = True
            Dim Opcoes As ToolStripDropDownItem = CType(Form.Controls.Find("Toolbar", True)(0), ToolStrip).Items("opcGDFE")
            ' The program's message box is noted (its text fields) and closed by the timer.
            Dim Textos As New List(Of String)
            Mensagens.Durante(Form, Sub() GetType(ToolStripItem).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Opcoes.DropDownItems("btnVisualizarXMLCadEmit"), {EventArgs.Empty}), Textos)
            Assert.Contains(Textos, Function(m) m IsNot Nothing AndAlso m.Contains("a partir de 05/07/2015"))
        End Using
    End Sub

End Class

Imports System.Data
Imports System.Windows.Forms

' frm08ConvINTE saves and deletes the grid's lines under the rule name shown in cmbNomeRegra, so a
' grid loaded for one rule must not stay on screen once another rule is chosen.
Public Class ConversaoRegraTests

    <Fact>
    Public Sub ConversaoSintegra_TrocarRegraNaoOfereceLinhaDaOutraParaSalvar()
        ' As frmMenu's btnConversaoSintegra_Click creates it for the chosen inbox.
        Dim frm As New MideFen.frm08ConvINTE()
        frm.Text &= "   (EMPRESA TESTE-11222333000181)"
        frm.Identificacao = "11222333000181"
        frm.MySettingsUsuarioLogin = "teste"

        ' Mono has no OleDb: the CFOP lists and rule names end in the program's message box.
        Dim caixas = Mensagens.Durante(frm, AddressOf frm.Show)
        Try
            Assert.Contains("MENSAGEM", caixas)

            ' Two rule names as CriaComboNomeRegra lists them, the first one loaded and one of its
            ' lines changed.
            Dim nomeRegra = CType(CType(frm.Controls("ToolStrip1"), ToolStrip).Items("cmbNomeRegra"), ToolStripComboBox)
            nomeRegra.Items.AddRange({"<PADRAO>", "REGRA B"})
            nomeRegra.SelectedIndex = 0
            Dim regras As New DataTable
            For Each coluna In {"CFOP", "CST", "Aplicacao", "CFOPPara", "CSTPara", "FlagSalvar"}
                regras.Columns.Add(coluna)
            Next
            regras.Rows.Add("5102", "00", "1", "1102", "00", "N")
            Dim grade As DataGridView = frm.Controls("DataGridView1")
            grade.DataSource = regras
            grade.Rows(0).Cells("CSTPara").Value = "90"
            Assert.Equal("S", regras.Rows(0)("FlagSalvar"))

            nomeRegra.SelectedIndex = 1

            Assert.Empty(grade.Rows.Cast(Of DataGridViewRow)().Where(Function(r) r.Cells("FlagSalvar").Value.ToString() = "S"))
        Finally
            frm.Close()
        End Try
    End Sub

End Class

Imports System.Data
Imports System.Windows.Forms

' frm08ConvINTE, the menu's "Conversão Sintegra": SalvaCFOPConversaoSintegra writes only the grid
' lines whose FlagSalvar is "S" (its queries load them as "N"), so the screen marks the lines the
' user changes.
Public Class ConversaoTests

    <Fact>
    Public Sub ConversaoSintegra_LinhaAlteradaFicaMarcadaParaSalvar()
        Dim frm As New MideFen.frm08ConvINTE()
        frm.Identificacao = "0001"
        frm.MySettingsUsuarioLogin = "teste"

        ' The CFOP lists and rule names come from the database; Mono has no OleDb, so the
        ' program's own message box (caption MENSAGEM) comes up: the timer notes and closes it.
        Dim caixas = Mensagens.Durante(frm, AddressOf frm.Show)
        Try
            Assert.Contains("MENSAGEM", caixas)

            ' Two rule lines as PopulaGridCFOPConvSintegra's "Cadastro" query returns them.
            Dim regras As New DataTable
            For Each coluna In {"CFOP", "CST", "Aplicacao", "CFOPPara", "CSTPara", "FlagSalvar"}
                regras.Columns.Add(coluna)
            Next
            regras.Rows.Add("5102", "00", "1", "1102", "00", "N")
            regras.Rows.Add("5405", "60", "1", "1403", "60", "N")
            Dim grade As DataGridView = frm.Controls("DataGridView1")
            grade.DataSource = regras

            grade.Rows(1).Cells("CSTPara").Value = "90"

            Assert.Equal({"N", "S"}, regras.Rows.Cast(Of DataRow)().Select(Function(r) r("FlagSalvar").ToString()))
            ' No empty new line at the end, whose cells the save would read as Nothing.
            Assert.Equal(2, grade.Rows.Count)
        Finally
            frm.Close()
        End Try
    End Sub

End Class

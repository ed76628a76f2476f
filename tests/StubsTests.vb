Imports MideFen
Imports System.Windows.Forms

' 002's cell-by-cell export of a grid to Excel (DisplayExportExcel), opened as
' RFDMonitorFuncoes.ExportToExcel2Grids opens it. Excel is the stand-in in stubs/Excel.
Public Class DisplayExportExcelTests

    ' The export runs when the form is activated. Xvfb has no window manager to activate a shown
    ' form, so this one raises Activated itself once its dialog loop runs, as a desktop would.
    Private Class DisplayExportExcelAtivado
        Inherits DisplayExportExcel

        Protected Overrides Sub OnShown(ByVal e As EventArgs)
            MyBase.OnShown(e)
            BeginInvoke(New Action(Sub() OnActivated(e)))
        End Sub
    End Class

    <Fact>
    Public Sub ExportaCabecalhoELinhasDaGradeParaOArquivo()
        Dim grid As New DataGridView With {.AllowUserToAddRows = False}
        grid.Columns.Add("COD", "Código")
        grid.Columns.Add("DESCR", "Descrição")
        grid.Rows.Add("007", "Arroz")
        grid.Rows.Add("12", "Feijão")
        Dim arquivo = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".XLS")

        Dim frm As New DisplayExportExcelAtivado
        frm.dgvName = grid
        frm.Filename = arquivo
        frm.ShowDialog()

        Assert.Equal({"Código" & vbTab & "Descrição", "007" & vbTab & "Arroz", "12" & vbTab & "Feijão"}, File.ReadAllLines(arquivo))
        File.Delete(arquivo)
    End Sub

    ' The grid's blank new-entry row is exported too: its empty cells must not stop the export.
    <Fact>
    Public Sub ExportaComALinhaNovaEmBrancoDaGrade()
        Dim grid As New DataGridView
        grid.Columns.Add("COD", "Código")
        grid.Rows.Add("007")
        Dim arquivo = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".XLS")

        Dim frm As New DisplayExportExcelAtivado
        frm.dgvName = grid
        frm.Filename = arquivo
        Mensagens.Durante(frm, Sub() frm.ShowDialog())

        Assert.Equal({"Código", "007"}, File.ReadAllLines(arquivo))
        File.Delete(arquivo)
    End Sub

    ' The clipboard export of two grids gives each grid back its own selection settings.
    <Fact>
    Public Sub ExportaDuasGrades_CadaGradeVoltaASuaSelecao()
        Dim grid1 As New DataGridView With {.AllowUserToAddRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = True}
        grid1.Columns.Add("COD", "Código")
        grid1.Rows.Add("007")
        Dim grid2 As New DataGridView With {.AllowUserToAddRows = False, .SelectionMode = DataGridViewSelectionMode.CellSelect, .MultiSelect = False}
        grid2.Columns.Add("DESCR", "Descrição")
        grid2.Rows.Add("Arroz")
        Dim arquivo = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".XLS")

        Mensagens.Durante(Nothing, Sub() Call New TORROREXMonitorFuncoes().ExportToExcel2Grids(grid1, grid2, arquivo, True, False))

        Assert.Equal(DataGridViewSelectionMode.CellSelect, grid2.SelectionMode)
        Assert.False(grid2.MultiSelect)
        If File.Exists(arquivo) Then File.Delete(arquivo)
    End Sub

End Class

' DisplayExportExcel2 as TORROREXMonitorFuncoes.ExportToExcel opens it with the caller's file name.
Public Class DisplayExportExcel2Tests

    <Fact>
    Public Sub TrocarParaCSV_MudaAExtensaoMinusculaDoArquivo()
        Dim arquivo = Path.Combine(Path.GetTempPath(), "dados.xlsx")
        Using frm As New DisplayExportExcel2
            frm.Filename = arquivo
            frm.Show()
            CType(frm.Controls.Find("optCSV", True)(0), RadioButton).Checked = True
            Assert.Equal(Path.Combine(Path.GetTempPath(), "dados.CSV"), frm.Controls.Find("lblFilename", True)(0).Text)
        End Using
    End Sub

End Class

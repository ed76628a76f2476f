Imports System.Windows.Forms
Imports MideFen

' frmNF's note-details load: the item grid (AutoGenerateColumns off) gets its columns from
' ArquivoNF1.CriaColunasDataGridItens, then TORROREXMonitorFuncoes.FormataDataGridItens formats
' them by name and throws on any column that is missing.
Public Class NFTests

    <Fact>
    Public Sub ColunasDaGradeDeItensDaNFe_AtendemAFormatacao()
        ' Mono's OleDbConnection constructor throws, so ArquivoNF1's field initializers can't run
        ' here; the method reads no field.
        Dim ArquivoNF As ArquivoNF1 = System.Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(ArquivoNF1))
        Dim Grade As New DataGridView
        Grade.AutoGenerateColumns = False
        ArquivoNF.CriaColunasDataGridItens(Grade, False, True)
        Call New TORROREXMonitorFuncoes().FormataDataGridItens(Grade, False, "N", "G")
        Assert.True(Grade.Columns("DadosDI").Visible)
        Assert.Equal("Sequencial", Grade.Columns("Sequencial").DataPropertyName)
    End Sub

End Class

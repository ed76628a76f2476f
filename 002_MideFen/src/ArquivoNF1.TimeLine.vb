Partial Public Class ArquivoNF1

    ''' <summary>
    ''' No table, procedure or column in the code says where a note's time line comes from
    ''' (FormataDataGridTimeLine only names its columns Esquerda, Data and Direita), so this
    ''' reports that it is not available; the note's loader shows it as its last step.
    ''' </summary>
    Public Sub PopulaGridTimeLine(ByRef DataGridTimeLine As DataGridView, ByVal Identificacao As String)
        Throw New NotImplementedException("Linha do tempo da nota não disponível.")
    End Sub

End Class

''' <summary>
''' Shows the caller's inbox identification, equipment number and file date together in one label
''' when the form loads, so the caller must set those public fields first; the exit button closes
''' the form.
''' </summary>
Public Class frm03

    ''' <summary>
    ''' Files of one equipment and day, from the monitoring grid.
    ''' </summary>
    Public Identificacao As String = ""
    Public NroFabricacao As String = ""
    Public DataArquivo As String = ""
    Public IndAtiv As String = ""
    Public TSPED As String = ""
    Public ConnectionStringSPED As String = ""

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub frm03_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Read once at load, so later changes to these fields do not update the label.
        lblInfo.Text = "Caixa de Entrada: " & Identificacao & "   Equipamento: " & NroFabricacao & "   Data do Arquivo: " & DataArquivo
    End Sub

End Class

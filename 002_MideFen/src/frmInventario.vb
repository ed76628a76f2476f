''' <summary>
''' Shows the inventory of one inbox for the chosen exercise in a grid. The caller fills the public
''' fields. The Load handler then passes the inbox and the three connection strings to an
''' Inventario, which fills DataGridView1 for the exercise.
''' </summary>
Public Class frmInventario

    ''' <summary>
    ''' Block H inventory of one inbox.
    ''' </summary>
    Public CaixaEntrada As String = ""
    ''' <summary>
    ''' Load reads these values when the form is first shown, so the caller must set them before
    ''' Show. Changing them later does not refresh the grid.
    ''' </summary>
    Public ConnectionStringSPED As String = ""
    Public NomeDatabaseSPED As String = ""
    Public PRD As String = ""
    Public INV As String = ""
    Public INTE As String = ""
    Public TSPED As String = ""
    Public Usuario As String = ""
    Public MySettingsEstaServidorHistorico As String = ""
    Public MySettingsExercicioEscolhido As String = ""
    Public UF As String = ""
    Public COD_AJ_APUR_29 As String = ""
    Public MySettingsConnectionStringMYGASGER As String = ""
    Public MySettingsConnectionStringCENTRALIZADOR As String = ""
    Public TelaOrigem As String = ""

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub frmInventario_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblInfo.Text = "Caixa de Entrada: " & CaixaEntrada & "   UF: " & UF & "   Exercício: " & MySettingsExercicioEscolhido
        ' The inventory at the end of the exercise: December, MOT_INV 01 (end of period).
        Dim objInventario As New Inventario(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, CaixaEntrada)
        objInventario.ConsultaInventarioH010_H030(DataGridView1, "12", MySettingsExercicioEscolhido, "01", "")
    End Sub

End Class

Public Class frmProdutoRevisao

    ''' <summary>
    ''' Tax review of the product register of one inbox.
    ''' </summary>
    Public MySettingsConnectionStringMYGASGER As String = ""
    Public MySettingsConnectionStringCENTRALIZADOR As String = ""
    Public ConnectionStringSPED As String = ""
    Public NomeDatabaseSPED As String = ""
    Public PRD As String = ""
    Public INTE As String = ""
    Public TSPED As String = ""
    Public WSProducaoPRD As String = ""
    Public UF As String = ""
    Public CaixaEntrada As String = ""
    Public MySettingsUsuarioLogin As String = ""
    Public IndAtiv As String = ""
    Public RegimeEspecialICMS As String = ""
    Public RegimeBenefEspICMS As String = ""

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub frmProdutoRevisao_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblInfo.Text = "Caixa de Entrada: " & CaixaEntrada & "   UF: " & UF & "   Atividade: " & IndAtiv
    End Sub

End Class

Public Class frmProdutosRevisadosCAT

    ''' <summary>
    ''' Products reviewed by the CAT, shown when the product screen opens with that alert.
    ''' </summary>
    Public MySettingsConnectionStringMYGASGER As String = ""
    Public MySettingsConnectionStringCENTRALIZADOR As String = ""
    Public ConnectionStringSPED As String = ""
    Public NomeDatabaseSPED As String = ""
    Public UsuarioLeitura As String = ""

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub frmProdutosRevisadosCAT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblInfo.Text = "Usuário: " & UsuarioLeitura
    End Sub

End Class

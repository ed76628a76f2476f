''' <summary>
''' Lists the reviewed products and records that the reading user has seen them. Load fills
''' DataGridView1 through PopulaGridProdutosRevisados with NomeDatabaseSPED. btnSair later hands the
''' same grid and UsuarioLeitura to MarcarComoLidoProdutosRevisados before closing.
''' </summary>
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
        Dim objProdutos As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
        ' Marking runs before Close, while the grid still holds the loaded rows. Closing the form
        ' other than through btnSair skips this call.
        objProdutos.MarcarComoLidoProdutosRevisados(UsuarioLeitura, DataGridView1)
        Me.Close()
    End Sub

    Private Sub frmProdutosRevisadosCAT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblInfo.Text = "Usuário: " & UsuarioLeitura
        Dim objProdutos As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
        objProdutos.PopulaGridProdutosRevisados(DataGridView1, NomeDatabaseSPED)
    End Sub

End Class

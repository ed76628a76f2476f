''' <summary>
''' NCM change log of one inbox. The caller assigns the public fields, and on Load the inbox, UF and
''' regime go into lblInfo. A Produtos built from the three connection strings then fills
''' DataGridView1 through NCMLogPopularGridProdutos.
''' </summary>
Public Class frmProdutosNCMLog

    ''' <summary>
    ''' Log of the NCM changes of the products of one inbox.
    ''' </summary>
    Public MySettingsConnectionStringMYGASGER As String = ""
    Public MySettingsConnectionStringCENTRALIZADOR As String = ""
    Public MySettingsConnectionStringSPED As String = ""
    Public NomeDatabaseSPED As String = ""
    Public MySettingsPermCadastroProdutos As String = ""
    Public MySettingsUsuarioLogin As String = ""
    Public CaixaEntrada As String = ""
    Public CaixaEntradaBaseRelacionaProduto As String = ""
    Public UF As String = ""
    Public IndAtiv As String = ""
    Public RegimeTributario As String = ""
    Public RegimeEspecialICMS As String = ""
    Public RegimeBenefEspICMS As String = ""
    Public Perfil As String = ""

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub frmProdutosNCMLog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblInfo.Text = "Caixa de Entrada: " & CaixaEntrada & "   UF: " & UF & "   Regime: " & RegimeTributario
        Dim objProdutos As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, MySettingsConnectionStringSPED)
        ' The grid is filled once per load. Its four arguments are empty literals rather than
        ' values taken from the form's fields.
        objProdutos.NCMLogPopularGridProdutos(DataGridView1, "", "", "", "")
    End Sub

End Class

''' <summary>
''' Batch maintenance screen of the product register, opened from frmProduto by the button named
''' in BotaoOrigem (batch update of reference sale price, batch deactivation, PLU exchange, change
''' of a specific field, consistency of products and related EANs).
''' </summary>
Public Class TORROREXExcelToDB
    Inherits System.Windows.Forms.Form

    Public BotaoOrigem As String = ""
    Public TabelaProdutos As DataTable
    Public MySettingsConnectionStringMYGASGER As String = ""
    Public ConnectionStringSPED As String = ""
    Public MySettingsUsuarioLogin As String = ""
    Public CaixaEntrada As String = ""
    Public IndAtiv As String = ""

End Class

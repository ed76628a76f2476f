''' <summary>
''' Screen of the federal and state validity periods of a product's referential, opened from
''' frmProduto (LogReferenciais).
''' </summary>
Public Class MudancaReferencialFederal
    Inherits System.Windows.Forms.Form

    Public MySettingsConnectionStringMYGASGER As String = ""
    Public ConnectionStringSPED As String = ""
    Public ProdutoRef As String = ""
    Public ReferencialAtual As String = ""
    Public IndAtiv As String = ""

End Class

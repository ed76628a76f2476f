''' <summary>
''' A dialog that shows, in lblInfo, the CPF and perfilusu values it was given. Callers set both
''' public fields before showing it, because Load reads them only once.
''' </summary>
Public Class frmTORROREXPermissaoTelas

    ''' <summary>
    ''' Screen permissions of one user and profile.
    ''' </summary>
    Public CPF As String = ""
    Public perfilusu As String = ""

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub frmTORROREXPermissaoTelas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblInfo.Text = "Usuário: " & CPF & "   Perfil: " & perfilusu
    End Sub

End Class

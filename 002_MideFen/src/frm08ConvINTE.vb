Public Class frm08ConvINTE

    ''' <summary>
    ''' Sintegra conversion of one inbox, opened from the menu.
    ''' </summary>
    Public Identificacao As String = ""
    Public MySettingsConnectionStringDB2 As String = ""
    Public MySettingsConnectionStringDB As String = ""
    Public MySettingsUsuarioLogin As String = ""
    Public OptanteSimplesNacional As String = ""
    Public TSPED As String = ""

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub frm08ConvINTE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblInfo.Text = "Caixa de Entrada: " & Identificacao
    End Sub

End Class

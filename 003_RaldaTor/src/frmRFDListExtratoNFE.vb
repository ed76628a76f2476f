Public Class frmRFDListExtratoNFE

    ''' <summary>
    ''' Statement of the NF-e held in the database; the menu hands over its economic group combo.
    ''' </summary>
    Public Centralizador As String = ""
    Public ComboGrupoEconomico As ToolStripComboBox

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub frmRFDListExtratoNFE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblInfo.Text = "Centralizador: " & Centralizador & "   Grupo Econômico: " & ComboGrupoEconomico.Text
    End Sub

End Class

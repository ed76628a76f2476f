''' <summary>
''' Shows a summary of a withheld PIS/COFINS entry. The caller sets the public string fields before
''' the form is shown. The Load handler then joins the inbox, participant, base and the two withheld
''' amounts into lblInfo on two lines. Fields changed after Load do not update the label.
''' </summary>
Public Class frmF600

    ''' <summary>
    ''' Register F600 (PIS/COFINS withheld at source), opened after a service note with withholding is saved.
    ''' </summary>
    Public MySettingsConnectionStringMYGASGER As String = ""
    Public MySettingsConnectionStringCENTRALIZADOR As String = ""
    Public MySettingsEstaServidorHistorico As String = ""
    Public MySettingsExercicioEscolhido As String = ""
    Public ConnectionStringSPED As String = ""
    Public CaixaEntrada As String = ""
    Public nfCNPJ As String = ""
    ''' <summary>
    ''' Amounts are strings and appear exactly as given, with no number formatting. An unset field
    ''' shows as blank.
    ''' </summary>
    Public nfVL_RET_PIS As String = ""
    Public nfVL_RET_COFINS As String = ""
    Public nfVL_BC_RET As String = ""
    Public Acao As String = ""

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub frmF600_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblInfo.Text = "Caixa de Entrada: " & CaixaEntrada & "   Participante: " & nfCNPJ & vbCrLf & "Base: " & nfVL_BC_RET & "   PIS Retido: " & nfVL_RET_PIS & "   COFINS Retido: " & nfVL_RET_COFINS
    End Sub

End Class

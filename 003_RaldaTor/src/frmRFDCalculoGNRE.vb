''' <summary>
''' Displays one note's items. The caller fills the public fields and Tabela before showing the
''' form, and Load builds a two-line header from those fields and binds the grid to Tabela.
''' </summary>
Public Class frmRFDCalculoGNRE

    ''' <summary>
    ''' Shows the items of one NF-e with the ST values its caller calculated, and the note's header.
    ''' </summary>
    Public MySettingsConnectionStringSPED As String = ""
    Public IndAtiv As String = ""
    Public CaixaEntrada As String = ""
    Public NomeCaixaEntrada As String = ""
    Public UFCaixaEntrada As String = ""
    Public CNPJCPFEmitente As String = ""
    Public RazaoSocialEmitente As String = ""
    Public UFEmitente As String = ""
    Public DataEmissaoNFE As String = ""
    Public DataEntradaSaidaApuracao As String = ""
    Public Serie As String = ""
    Public NumeroNFE As String = ""
    ''' <summary>
    ''' Tabela is bound as given, and the monitor passes a copy of its item table, so edits made
    ''' here stay out of the monitor's grid.
    ''' </summary>
    Public Tabela As DataTable

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub frmRFDCalculoGNRE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblInfo.Text = "NF-e: " & Serie & "/" & NumeroNFE & "   Emissão: " & DataEmissaoNFE & "   Entrada: " & DataEntradaSaidaApuracao & _
                       "   Caixa de Entrada: " & NomeCaixaEntrada & " - " & CaixaEntrada & " (" & UFCaixaEntrada & ")" & vbCrLf & _
                       "Emitente: " & CNPJCPFEmitente & " - " & RazaoSocialEmitente & " (" & UFEmitente & ")"
        ' An unset Tabela binds Nothing and leaves the grid empty.
        DataGridView1.DataSource = Tabela
    End Sub

End Class

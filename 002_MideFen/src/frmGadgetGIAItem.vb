''' <summary>
''' Shows which document's items are in view. The caller sets the public fields before the form is
''' shown, and Load writes the inbox, participant, series and number into lblInfo on one line.
''' </summary>
Public Class frmGadgetGIAItem

    ''' <summary>
    ''' Items of one document (participant, series, number) of the queue screen.
    ''' </summary>
    Public TelaOrigem As String = ""
    Public CaixaEntrada As String = ""
    Public COD_PART As String = ""
    Public SER As String = ""
    Public NUM_DOC As String = ""
    Public ConnectionStringDB As String = ""

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub frmGadgetGIAItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblInfo.Text = "Caixa de Entrada: " & CaixaEntrada & "   Participante: " & COD_PART & "   Série: " & SER & "   Número: " & NUM_DOC
    End Sub

End Class

''' <summary>
''' Simple message dialog: callers set Texto and, optionally, TituloTela before showing it. On load,
''' the text fills the message box and a non-blank title replaces the caption.
''' </summary>
Public Class frmMsg
    Public Texto As String = ""
    Public TituloTela As String = ""

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Close()
        Dispose()
    End Sub

    Private Sub frmMsg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If TituloTela.Trim.Length <> 0 Then
            Me.Text = TituloTela
        End If
        Me.txtMsg.Text = Texto
    End Sub
End Class

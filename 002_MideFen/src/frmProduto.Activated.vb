' Each time the form becomes active, resets its cursor to the default and processes pending window
' messages.
Partial Public Class frmProduto
    Inherits System.Windows.Forms.Form

    Private Sub frmProduto_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

End Class

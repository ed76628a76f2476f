Namespace My

    ' An error that no handler of the program catches is shown and the program goes on, as the
    ' Windows Forms default does: Mono's application framework would end the process instead.
    Partial Friend Class MyApplication

        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            MsgBox(e.Exception.Message, MsgBoxStyle.Critical, "MENSAGEM")
            e.ExitApplication = False
        End Sub

    End Class

End Namespace

' The screens' tests create WinForms controls; Mono's drawing library is not safe to use from
' several threads at once, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The program's message boxes are modal: while a step runs, a timer notes each box that opens
' besides the screen under test (its caption, and in Textos the values of its text fields) and
' closes it, so the test goes on and can check what the program said.
Public Module Mensagens

    Public Function Durante(ByVal Tela As System.Windows.Forms.Form, ByVal Passo As Action, Optional ByVal Textos As List(Of String) = Nothing) As List(Of String)
        Dim Legendas As New List(Of String)
        Dim Fecha As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler Fecha.Tick, Sub()
                                   For Each Aberto As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().Where(Function(f) f IsNot Tela).ToList()
                                       Legendas.Add(Aberto.Text)
                                       If Textos IsNot Nothing Then Textos.AddRange(Aberto.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Where(Function(c) c.FieldType Is GetType(String)).Select(Function(c) CStr(c.GetValue(Aberto))))
                                       Aberto.Close()
                                   Next
                               End Sub
        Fecha.Start()
        Try
            Passo()
            System.Windows.Forms.Application.DoEvents()
        Finally
            Fecha.Stop()
        End Try
        Return Legendas
    End Function

End Module

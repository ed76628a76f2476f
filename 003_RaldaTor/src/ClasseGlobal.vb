''' <summary>
''' Members that frmMenu.EnviaMultiplosXML.vb calls unqualified through its Imports RaldaTor.ClasseGlobal. Each
''' runs the library's own function.
''' </summary>
Module ClasseGlobal

    Private ReadOnly Funcoes As New MideFen.TORROREXMonitorFuncoes

    Public Sub GravaLogOperacao(ByVal Arquivo As String, ByVal CaixaEntrada As String, ByVal Mensagem As String, ByVal ArquivoLogOperacao As String)
        Funcoes.GravaLogOperacao(Arquivo, CaixaEntrada, Mensagem, ArquivoLogOperacao)
    End Sub

    Public Function MyRight(ByVal Texto As String, ByVal Tamanho As Integer) As String
        Return Funcoes.MyRight(Texto, Tamanho)
    End Function

End Module

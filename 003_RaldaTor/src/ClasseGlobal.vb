''' <summary>
''' Members that frmMenu.3.vb calls unqualified through its Imports RaldaTor.ClasseGlobal. Each
''' runs the library's own function.
''' </summary>
Module ClasseGlobal

    Private ReadOnly FuncoesRFD As New MideFen.RFDMonitorFuncoes
    Private ReadOnly FuncoesTORROREX As New MideFen.TORROREXMonitorFuncoes

    Public Sub GravaLogOperacao(ByVal Arquivo As String, ByVal CaixaEntrada As String, ByVal Mensagem As String, ByVal ArquivoLogOperacao As String)
        FuncoesRFD.GravaLogOperacao(Arquivo, CaixaEntrada, Mensagem, ArquivoLogOperacao)
    End Sub

    Public Function MyRight(ByVal Texto As String, ByVal Tamanho As Integer) As String
        Return FuncoesTORROREX.MyRight(Texto, Tamanho)
    End Function

End Module

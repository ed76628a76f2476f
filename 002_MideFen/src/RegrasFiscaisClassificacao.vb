Imports System.Windows.Forms

''' <summary>
''' The fiscal-parameter choices of frmImpExp (PIS/COFINS, IPI, ICMS, ICMS-SN). No code names the
''' table or procedure that holds these rules, so each call reports that to the screen and fails.
''' </summary>
Public MustInherit Class RegrasFiscaisClassificacao
    ''' <summary>
    ''' The message is this prefix, then the runtime type name, a dot and the member name. Called on
    ''' a RegrasFiscaisClassificacaoIPI instance, ValidaImportacao shows the prefix followed by
    ''' RegrasFiscaisClassificacaoIPI.ValidaImportacao, because Me.GetType.Name reports the subclass
    ''' rather than this base class.
    ''' </summary>
    Private Const SemOrigem As String = "Operação Não Disponível: Nenhuma Tabela/Procedimento Definido Para "

    Public MySettingsUsuarioLogin As String = ""

    ''' <summary>
    ''' Every public method goes through this helper. MsgBox is modal, so the caller waits until the
    ''' user closes the box. The helper returns False so that the Boolean methods can pass its
    ''' result straight back.
    ''' </summary>
    Private Function SemTabela(ByVal Membro As String) As Boolean
        MsgBox(SemOrigem & Me.GetType.Name & "." & Membro, MsgBoxStyle.Critical, "MENSAGEM")
        Return False
    End Function

    ''' <summary>
    ''' The result is discarded here, so the grid is left exactly as it was passed in.
    ''' </summary>
    Public Sub PopulaGridImpExp(ByRef DataGridView1 As DataGridView, ByVal Modalidade As String)
        SemTabela("PopulaGridImpExp")
    End Sub

    Public Function ValidaImportacao(ByRef DataGridView1 As DataGridView, ByRef cmbCFOPDeFiltro As ComboBox, ByVal IndAtiv As String, ByVal RegimeTributario As String) As Boolean
        Return SemTabela("ValidaImportacao")
    End Function

    ''' <summary>
    ''' None of the arguments are read, so the progress bar and the status label are not updated.
    ''' </summary>
    Public Function GravaImportacao(ByRef DataGridView1 As DataGridView, ByRef ProgressBar1 As ToolStripProgressBar, ByRef lblUltimoRegistro As ToolStripStatusLabel, ByVal Origem As String, ByVal AtualizarCompleto As Boolean) As Boolean
        Return SemTabela("GravaImportacao")
    End Function
End Class

''' <summary>
''' The four subclasses differ only in their type name, which is what the shared message shows. Each
''' constructor takes five strings and keeps none of them.
''' </summary>
Public Class RegrasFiscaisClassificacaoFederal
    Inherits RegrasFiscaisClassificacao
    Public Sub New(ByVal _ConnectionStringMYGASGER As String, ByVal _ConnectionStringCENTRALIZADOR As String, ByVal _ConnectionStringSPED As String, ByVal CaixaEntrada As String, ByVal IndAtiv As String)
    End Sub
End Class

Public Class RegrasFiscaisClassificacaoIPI
    Inherits RegrasFiscaisClassificacao
    Public Sub New(ByVal _ConnectionStringMYGASGER As String, ByVal _ConnectionStringCENTRALIZADOR As String, ByVal _ConnectionStringSPED As String, ByVal CaixaEntrada As String, ByVal IndAtiv As String)
    End Sub
End Class

Public Class RegrasFiscaisClassificacaoSefaz
    Inherits RegrasFiscaisClassificacao
    Public Sub New(ByVal _ConnectionStringMYGASGER As String, ByVal _ConnectionStringCENTRALIZADOR As String, ByVal _ConnectionStringSPED As String, ByVal CaixaEntrada As String, ByVal IndAtiv As String)
    End Sub
End Class

Public Class RegrasFiscaisClassificacaoSefazSN
    Inherits RegrasFiscaisClassificacao
    Public Sub New(ByVal _ConnectionStringMYGASGER As String, ByVal _ConnectionStringCENTRALIZADOR As String, ByVal _ConnectionStringSPED As String, ByVal CaixaEntrada As String, ByVal IndAtiv As String)
    End Sub
End Class

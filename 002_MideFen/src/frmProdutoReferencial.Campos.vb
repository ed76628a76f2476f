' Declares public fields, all starting empty or with fixed defaults, that other code can set or
' read, along with the form's constructor and disposal.
Partial Public Class frmProdutoReferencial
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public CaixaEntrada As String = ""
    Public Centralizador As String = ""
    Public TAGs As String = ""
    Public TelaOrigem As String = ""

    Public IndAtiv As String = ""
    Public IndAtiv1 As String = ""
    Public IndAtiv2 As String = ""

    Public RegimeEspecialICMS As String = ""
    Public RegimeEspecialICMSDePara As String = ""
    Public RegimeEspecialICMS2 As String = ""

    Public RegimeBenefEspICMS As String = ""

    Public CaixaEntradaUF As String = ""

    Public VincularCaixaEntradaProdutosCB As String = ""

    Public MySettingsConnectionStringMYGASGER As String = ""
    Public MySettingsConnectionStringCENTRALIZADOR As String = ""

    Public ConnectionStringSPED As String = ""

    Public RestringirVigenciaParaEFDMatrizProdutos As Boolean = True

    Public InstrucaoComplementarRevisaoCadastro As String = ""

    Public RestringeVisaoNCMPermissoesUsuario As String = ""

    ''' <summary>
    ''' Collections by description start switched on and those by NCM start switched off.
    ''' </summary>
    Public flagColecaoProdutosByDescricao As Boolean = True
    Public flagColecaoProdutosByNCM As Boolean = False

    ''' <summary>
    ''' Each form instance creates its own private TORROREXMonitorFuncoes object.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes

    ''' <summary>
    ''' InitializeComponent must run first so the designer-built controls exist before anything uses
    ''' the form.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components is disposed only on an explicit Dispose call and may be Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placing this in Finally ensures the base form's cleanup runs even if disposing
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

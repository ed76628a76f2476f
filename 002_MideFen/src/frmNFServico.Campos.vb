' Holds the note form's state and its setup and teardown. Most of it is a block of settings,
' nearly all strings that start empty, plus a few flags that start False. Its one read-only
' property picks between the two generic service codes using the operation combo box. The
' constructor builds the designer controls, and Dispose releases the designer components before
' handing off to the base form.
Partial Public Class frmNFServico
    Inherits System.Windows.Forms.Form

#Region "Declarações"

    'Required by the Windows Form Designer

    Dim Funcoes As New TORROREXMonitorFuncoes
    Dim SQL As String = ""
    Dim cmbEdit As New DataGridViewComboBoxEditingControl
    Dim OperacaoProibida As Boolean = False
    ''' <summary>
    ''' Public fields like this one can be assigned by any code that holds a form instance, so their
    ''' values need not come from this class's own methods.
    ''' </summary>
    Public RegimeTributario As String = ""
    Public IndAtiv As String = ""
    Dim RegimeEspecialICMS As String = ""
    Dim RegimeEspecialICMSDePara As String = ""
    Dim RegimeEspecialICMS2 As String = ""
    Dim RegimeBenefEspICMS As String = ""
    Dim UF As String = ""
    Dim Perfil As String = ""
    Dim VincularCaixaEntradaProdutosCB As String = ""
    Dim CaixaEntradaBaseRelacionaProduto As String = ""
    Public MySettingsEstaServidorHistorico As String = ""
    Public MySettingsExercicioEscolhido As String = ""
    Public modoBackground As Boolean = False
    Public InscricaoMunicipal As String = ""
    Public CodigoGenericoNFServicoPrestado As String = ""
    Public CodigoGenericoNFServicoContratado As String = ""
    Public CodigoCidadeCaixaEntrada As String = ""
    Public OrigemInformacao As String = ""
    Public CaixaEntrada As String = ""
    Public CodContribuicao As String = ""
    Public ConnectionStringSPED As String = ""
    ''' <summary>
    ''' TSPED starts as "N" rather than empty, and BaseSPED starts False.
    ''' </summary>
    Public TSPED As String = "N"
    Public BaseSPED As Boolean = False
    Public GCD As String = ""
    Public MySettingsConnectionStringMYGASGER As String = ""
    Public MySettingsConnectionStringCENTRALIZADOR As String = ""
    Public MySettingsIDCentralizador As String = ""
    Public MySettingsUsuarioLogin As String = ""
    Public MySettingsPathNFeXML As String = ""
    Public OpcaoCertificadoPublico As String = ""
    Public MySettingsCertificadoSerial As String = ""
    Public MySettingsPermNotaServico As String = ""
    Dim StatusCorrente As String = ""
    Dim StatusCorrenteFederal As String = ""
    Public ProdutoServico As String = ""
    Dim DescricaoProduto As String = ""
    Public RazaoSocial As String = ""
    Public Endereco As String = ""
    Public Numero As String = ""
    Public Bairro As String = ""
    Public CodMunicipio As String = ""
    Public CodPais As String = ""
    Public IE As String = ""
    Public Suframa As String = ""
    Public COMPL As String = ""
    Public UFPart As String = ""
    Dim NumeroEspecifico As String = ""
    Public PerguntarSalvar As Boolean = False
    Private IND_OPER As String = "0" '0-ENTRADA, 1-SAIDA
    Public NomeCaixaEntrada As String = ""
    Public CpfResponsavel As String = ""
    Public NomeResponsavel As String = ""
    Public EMailResponsavel As String = ""
    Public CodigoUsuario As String = ""
    Public CodigoContribuinte As String = ""
    Public NatRendPadraoR4080 As String = ""
#End Region

    ''' <summary>
    ''' The inbox's generic service code for the operation of the note on screen (cmbIND_OPER, which
    ''' the imports set note by note): the provided-services code for "1", the contracted one
    ''' otherwise.
    ''' </summary>
    Private ReadOnly Property CodigoGenericoNFServico As String
        Get
            ' Only the first character counts, and a "1" there selects the provided code. For
            ' example, Text "1 - Saída" gives "1" and returns CodigoGenericoNFServicoPrestado. An
            ' empty Text makes Mid return "", which falls to the contracted code. IIf evaluates
            ' both branches and returns Object, which is then converted back to String.
            Return IIf(Mid(cmbIND_OPER.Text, 1, 1) = "1", CodigoGenericoNFServicoPrestado, CodigoGenericoNFServicoContratado)
        End Get
    End Property

    ''' <summary>
    ''' cmbIND_OPER exists only after InitializeComponent runs, so CodigoGenericoNFServico cannot be
    ''' read before this point.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure MyBase.Dispose still runs even if releasing the components
        ' throws. The components field is Nothing when the designer created none, hence the check.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

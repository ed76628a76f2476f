' A Windows Forms window for a participant record, split across partial class files, with this
' part holding control references, per-instance state and disposal. Most controls are WithEvents
' fields that start as Nothing until a control is assigned to them. Public string and Boolean
' fields let code that holds the form instance read and set values directly, with no property
' logic in between. The constructor builds the controls through InitializeComponent. Dispose
' releases the designer's component container before the base form cleans up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTORROREXParticipante
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents, assigning a control to one of them detaches any Handles-clause
    ''' handlers from the old instance and attaches them to the new one. Being Friend, they are also
    ''' reachable from elsewhere in the assembly.
    ''' </summary>
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoServicoSP As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txttpServicoREINF As System.Windows.Forms.TextBox
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents btnConsultarNaturezaJuridica As System.Windows.Forms.Button
    Friend WithEvents grpWebBrowser As System.Windows.Forms.GroupBox
    Friend WithEvents chkListaBranca As System.Windows.Forms.CheckBox
    Friend WithEvents btnConsultarPMSP As System.Windows.Forms.Button
    Friend WithEvents lblCPFProdutorRural As System.Windows.Forms.Label
    Friend WithEvents txtCPFProdutorRural As System.Windows.Forms.TextBox
    Friend WithEvents btnCentralLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtemail As System.Windows.Forms.TextBox
    Friend WithEvents mnuImportaCPOM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents chkPossuiBenef44989 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnExportarCadastroCompleto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkIgnorarConvenio34 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPossuiBenef38398 As System.Windows.Forms.CheckBox
    Friend WithEvents txtInscricaoMunicipal As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents chkSIMEI As System.Windows.Forms.CheckBox
    Friend WithEvents txtDataFIMCPRB As System.Windows.Forms.TextBox
    Friend WithEvents txtDataInicioCPRB As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ckbCPRB As System.Windows.Forms.CheckBox
    Friend WithEvents txtDataHoraCPOM As System.Windows.Forms.TextBox
    Friend WithEvents ckbCPOM As System.Windows.Forms.CheckBox
    Friend WithEvents chkOptanteSimplesSublimiteReceitaBruta As System.Windows.Forms.CheckBox
    Friend WithEvents chkTermoDeAcordo As System.Windows.Forms.CheckBox
    Friend WithEvents cmbDeduzirICMSdePisConfinsParticipante As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents chkProdutorRuralRecolhimentoFunrural As System.Windows.Forms.CheckBox
    Friend WithEvents pnlAjudaDecretosRio As System.Windows.Forms.Panel
    Friend WithEvents chkPossuiBenef36453_04 As System.Windows.Forms.CheckBox
    Friend WithEvents btnAjudaDecretosRio As System.Windows.Forms.Button
    Friend WithEvents chkPossuiBenef35418_04 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPossuiBenef47437_20 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkCaixaEntradaNaoPossuiReduc As CheckBox
    Friend WithEvents chkNaoPossuiReducST As CheckBox
    Friend WithEvents btnProdutosFlagNaoPossuiReduc As Button
    Friend WithEvents ToolTipProdutoFlagNaoPossuiReduc As ToolTip

#Region "Declaração de ConnectionString"

    ''' <summary>
    ''' Each form instance creates its own TORROREXMonitorFuncoes when the field initializers run,
    ''' before the constructor body.
    ''' </summary>
    Private Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' These flags start False, so a fresh instance does not have them set until code assigns them.
    ''' </summary>
    Private BaseSPED As Boolean = False

    ''' <summary>
    ''' This field has no initializer, so it is Nothing rather than "" until assigned, unlike the
    ''' string fields below.
    ''' </summary>
    Private CaixaEntradaBaseRelacionaProduto As String

    Private ManutencaoProibida As Boolean = False
    Private ModoSilencioso As Boolean = False

    ''' <summary>
    ''' These start as "" rather than Nothing, so string members such as Length can be called on
    ''' them before any assignment.
    ''' </summary>
    Private NaturezaJuridica As String = ""
    Private CNAE As String = ""
    Private CNAESegundario As String = ""

#End Region

    ''' <summary>
    ''' Public fields rather than properties, so a caller can set the mode and read the returned
    ''' values with no validation or change notification.
    ''' </summary>
    Public ModoPrompt As Boolean = False
    Public PromptCodigoRetorno As String = ""
    Public PromptRAZAOSOCIALRetorno As String = ""
    Public PromptPARTENDERECORetorno As String = ""
    Public PromptPARTNUMRetorno As String = ""
    Public PromptPARTBAIRRORetorno As String = ""
    Public PromptPARTCODMUNRetorno As String = ""
    Public PromptPARTCODPAISRetorno As String = ""
    Public PromptPARTIERetorno As String = ""
    Public PromptPARTSUFRAMARetorno As String = ""
    Public PromptPARTCOMPLRetorno As String = ""
    Public PromptPARTUFRetorno As String = ""

    'Variavel para buscar o nome na tela de reprocessar NCM
    Public PromptNomePassado As String = ""
    ''' <summary>
    ''' This field defaults to "" like the prompt fields above, so an unset value reads as empty
    ''' rather than Nothing.
    ''' </summary>
    Public CnpjCpfPassado As String = ""

    Public ConnectionStringSPED As String = ""
    ''' <summary>
    ''' Unlike the other public strings, these two default to "N" instead of being empty.
    ''' </summary>
    Public GCD As String = "N"
    Public TSPED As String = "N"
    Public EstaServidorHistorico As String = ""
    Public MySettingsPathNFeXML As String = ""
    Public CaixaEntrada As String = ""
    Public Acao As String = ""
    Public MySettingsConnectionStringMYGASGER As String = ""
    Public MySettingsConnectionStringCENTRALIZADOR As String = ""

    Public MySettingsIDCentralizador As String = ""
    Public MySettingsUsuarioLogin As String = ""
    Public GrupoEconomico As String = ""
    Public PerfilUsuario As String = ""
    ''' <summary>
    ''' This one is Private, unlike the public settings around it, so it can only be set from inside
    ''' the class.
    ''' </summary>
    Private DeduzirICMSdePisConfinsNFEEntradas As String = ""

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, because until then every
    ''' WithEvents control is still Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even when disposing the components throws.
        Try
            ' AndAlso short-circuits, so the container is touched only on an explicit Dispose call
            ' (disposing True) and only if one was created. When disposing is False, managed
            ' components are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The same disposing flag is passed on so the base Form releases its own resources
            ' under the same rule.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

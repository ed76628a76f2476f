' Partial Windows Forms form class that declares the form's controls and a set of string fields.
' Its constructor calls InitializeComponent, and Dispose releases the components container before
' passing control to the base form. The controls are declared WithEvents, so event handlers can
' bind to them through Handles clauses. Most public fields start as empty strings, while
' IgnoraRegraImportacao and AssumirCNPJPLU start as "N".
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAppFilasTSped2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Field initializers run before this body, so Funcoes and all string fields are already set
    ''' when InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the container
        ' throws.
        Try
            ' The container is released only on an explicit dispose, when disposing is True, and
            ' only if it was created, since it stays Nothing otherwise.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend scope lets other code in the same assembly reach these controls directly, and
    ''' WithEvents lets Handles clauses attach to them.
    ''' </summary>
    Friend WithEvents pnlAplicacao As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtCompetenciaDe As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtAte As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtDe As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtTicket As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents btnFiltrarCx As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnAplicacao As System.Windows.Forms.Button
    Friend WithEvents btnLimparAplicacao As System.Windows.Forms.Button
    Friend WithEvents btnExpSemEAN As System.Windows.Forms.Button

    ''' <summary>
    ''' A separate TORROREXMonitorFuncoes instance is created for each form instance.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' These public fields start as empty strings rather than Nothing, so string comparisons on
    ''' them do not meet a null when they are left unset.
    ''' </summary>
    Public FiltroCentralizador As String = ""
    Public ConnectionStringDB2 As String = ""
    Public UsuarioLogin As String = ""
    Public PerfilUsuario As String = ""
    Public AdminUser As String = ""
    Public MySettingsHabilitarAutoRefreshDashTicketTSPED As String = ""
    Public MySettingsMinutosAutoRefreshDashTicketTSPED As String = ""
    Public MySettingsPermCadastroProdutos As String = ""
    Public MySettingsDigitarProdutoRelacionado As String = ""
    Public MySettingsPermSincronizacaoCad As String = ""
    Public MySettingsUsuarioLogin As String = ""
    Public MySettingsValidaNCM As String = ""
    Public MySettingsEstaServidorHistorico As String = ""
    Public MySettingsIPServerHist As String = ""
    Public MySettingsExercicioEscolhido As String = ""
    Public MySettingsClassificarSolicitacao As String = ""
    Public MySettingsAtenderSolicitacao As String = ""
    Public MySettingsCriarProdutosCAT As String = ""

    ''' <summary>
    ''' These private fields also start empty and can be reached only from inside this class,
    ''' including its other partial parts.
    ''' </summary>
    Dim BAK As String = ""
    Dim PRD As String = ""
    Dim INTE As String = ""
    Dim GCD As String = ""
    Dim SPK As String = ""
    Dim OrigemCliente As String = ""

    Dim TSPED As String = ""
    Dim WSProducaoPRD As String = ""
    Dim INTENativ As String = ""
    Dim NFCSAT As String = ""
    Dim INV As String = ""
    Dim TipoClienteGestaoEmalote As String = ""
    Dim DataGridView1_Tag As String = ""

    Dim DataInicioEnvioXML As String = ""
    Dim DataInicioEnvioECF As String = ""
    Dim DataInicioEnvioNFCSAT As String = ""

    ''' <summary>
    ''' Unlike the other fields, these two flags default to "N".
    ''' </summary>
    Public IgnoraRegraImportacao As String = "N"
    Public AssumirCNPJPLU As String = "N"

    Dim NomeDatabaseSPED As String = ""
    Dim ConnectionStringSPED As String = ""

    Dim IndAtiv As String = ""
    Dim ConnectionStringDB As String = ""

    Dim CentralizadorSelecionado As String = ""
    Dim CaixaEntradaSelecionada As String = ""

End Class

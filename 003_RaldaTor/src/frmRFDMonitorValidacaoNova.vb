Imports System.Data.SqlClient
Imports MideFen
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Security.Cryptography
Imports CrystalDecisions.ReportSource

Partial Public Class frmRFDMonitorValidacaoNova
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These default product codes are held as strings, so all fourteen digits stay exact text and
    ''' are never treated as a number.
    ''' </summary>
    Dim CodigoProdutoEfetivadoUsoConsumo As String = "99999999999993"
    Dim CodigoProdutoEfetivadoAtivo As String = "99999999999994"
    Dim CodigoProdutoEfetivadoFormulacao As String = "99999999999996"
    Dim DataEntradaDefaultHoje As Boolean = False
    Dim VirarStatusC As Boolean = False
    Dim MsgCompartilhaCadastro As Boolean = False
    ''' <summary>
    ''' This stays empty until the caller assigns it. The public options below likewise keep these
    ''' defaults unless they are set before the form is used.
    ''' </summary>
    Public TipoDOCOperacao As String = "" 'Se NFe, CAI, NFCe
    Public SomenteConsulta As Boolean = False  'Se True, apenas mostra os cadastros, se False, permite a alteração dos cadastros
    Public SomenteConsultaCadEmitente As Boolean = False  'Se True, apenas mostra os cadastros do emitente, se False, permite a alteração dos cadastros
    Public ConnectionStringDBCentralizador As String = ""
    Public MySettingsConnectionStringSPED As String = ""
    Public NomeDatabaseSPED As String = ""
    Public ConnectionStringDB2 As String = ""
    Public OpcaoCertificadoPublico As String = ""
    Public Identificacao As String = ""
    Public WorkStation As String = ""
    Public OrigemChamada As String = ""
    Public MySettingsIDCentralizador As String = ""
    Public MySettingsDigitarProdutoRelacionado As String = ""
    Public MySettingsPermCadastroProdutos As String = ""
    Public MySettingsBloqueioAplicacao As String = ""
    Public MySettingsCfopBloqueio As String = ""
    Dim NfeXMLInnerXml As String = ""
    Dim CadEmitXMLInnerXml As String = ""
    Dim NCMCorrente As String = ""
    Dim EANCorrente As String = ""
    Dim EANTribCorrente As String = ""
    Dim EANTrib As String = ""
    Dim DescricaoCorrente As String = ""
    Dim UnidadeCorrente As String = ""
    Dim ConteudoXML As String = ""
    ''' <summary>
    ''' -1 is below any zero-based row index, so it can never match a real row.
    ''' </summary>
    Dim LinhaCorrente As Integer = -1
    Dim msgAlertaNaoRegular As String = ""
    Public VinculaManifestacaoValidacao As String = ""
    Public GCD As String = ""
    Public TSPED As String = ""
    Public WSProducaoPRD As String = ""
    Public SPK As String = ""
    Public INV As String = ""
    Public Manifestacao As String = ""
    Public MinhaCaixaEntradaBaseRelacionaProduto As String = ""
    Public UFCaixaEntrada As String = ""
    Public LimiteDiasManifestValidEstadual As String = ""
    Public LimiteDiasManifestValidInterEstadual As String = ""
    Public IndAtiv As String = ""
    Public NomeCaixaEntrada As String = ""
    Public NomeCentralizador As String = ""
    Public MySettingsPathNFeWSDL As String = ""
    Public MySettingsCertificadoSerial As String = ""
    Public MySettingsleiauteConsSitNFe As String = ""
    Public MySettingsleiauteConsultaCadastro As String = ""
    Public MySettingsPathNFeXML As String = ""
    Public MySettingsUsuarioLogin As String = ""
    Public MySettingsPermSincronizacaoCad As String = ""
    Public MySettingsNotaFiscalSQL As String = ""
    Public AssumirZerosPLU As String = ""
    Public MySettingsPRD As String = ""
    Public MySettingsTSPED As String = ""
    Public MySettingsINTE As String = ""
    Dim UsarBaseFisicaSPED As Boolean = False
    Public ObrigatorioValidarDuplicata As Boolean = False
    Public IE As String = ""
    Public ModoSilenciosoChaveAcessoNFE As String = ""
    Public ModoSilenciosoCNPJEmitente As String = ""
    Public ModoSilencioso As Boolean = False

    Dim DataEntradaSaidaOriginal As String = ""
    Dim DataEmissaoNFE As String = ""
    Dim Ambiente As String = ""

    Dim StatusConsultaNFe As String = ""
    Dim CodMsgSefaz As String = ""
    Dim MsgSefaz As String = ""
    ''' <summary>
    ''' Each form instance creates its own TORROREXMonitorFuncoes when the form is constructed.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes
    Dim TipoXML As String = ""
    Dim UF As String = ""
    Public MySettingsValidaNCM As String = ""
    Public MySettingsTicketCompetenciaFechada As String = ""
    Dim FuncaoTicket As String = "A" 'Solicitar Ticket Competencia Fechada (S) / Buscar Competencia Fechada Automaticamente (A)
    Public RelacionarProdutosNaoCadastrados As String = ""
    Public ImportarNotasBarradasProxDiaUtil As String = ""
    Public RevalidarNotasJaImportadasTSPED As String = ""
    Dim VeioCFOP As Boolean = False
    Dim Dormenia As Boolean = False
    Dim ValidacaoNegativaPrevia As Boolean = False
    Public UFEmitente As String = ""

    Public ModoCalculoGNRE As Boolean = False

    'Item 21.4 do roteiro
    Public NomeComputador As String = ""
    Dim ChaveAcessoPesquisada As String = ""

    ''' <summary>
    ''' Field initializers, including the Funcoes instance and the default codes, run before this
    ''' body. So they are already set when InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even when disposing the components throws, so
        ' the form's own handles are still released.
        Try
            ' Components are disposed only on an explicit Dispose call, never from the finalizer
            ' path. The field stays Nothing when the designer has added no components, so the null
            ' test prevents a NullReferenceException.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

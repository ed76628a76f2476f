' Holds the shared state of the product form and its construction and disposal. The fields keep
' caller-supplied settings, flags and working values for the rest of the class. Public fields can
' be set by whoever creates the form, after construction and before use. Private fields are
' reachable only inside the class. The constructor builds the controls, and Dispose releases the
' component container before handing off to the base form.
Option Explicit On

Imports System.Data.SqlClient
Imports RalvaNia
Imports DocumentFormat.OpenXml.Wordprocessing

Partial Public Class frmProduto
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' Starts empty, so an empty value means no product has been chosen yet.
    ''' </summary>
    Public ProdutoSelecionado As String = ""
    Public ProdutoReferencialSPED As String = ""
    Public ContaContabil As String = ""
    Public ContaContabilEntradas As String = ""
    ''' <summary>
    ''' These flags are strings, not Booleans, and start at "N". Any test against them must compare
    ''' against the same string value.
    ''' </summary>
    Public PRD As String = "N"
    Public INV As String = "N"
    Public INTE As String = "N"
    Public TSPED As String = "N"
    Public WSProducaoPRD As String = "N"
    ''' <summary>
    ''' Unlike the string flags above, this one is a real Boolean and defaults to False.
    ''' </summary>
    Public EfetivamenteTemPRD As Boolean = False 'CHAMADO 4180 - INDICA, ALEM DO INV, SE EXISTE COMO PRD. INDICARIA O TS, MAS NAO TEM WS PRD.
    Public MySettingsPerfilUsuario As String = "" 'CHAMADO 4180
    Public EstaServidorHistorico As String = "" 'Passa para saber se está num servidor histórico ou não
    Public MySettingsExercicioEscolhido As String = ""    'O Ano indica qual o schema usado.
    Dim PrecisaEnviarEmailGrupoProdutos As Boolean = False
    ''' <summary>
    ''' Both private flags start False and stay that way until the class itself changes them.
    ''' </summary>
    Dim JaClicouEmValidar As Boolean = False

    'CHAMADO 4661
    Dim RegimeTributario As String = ""
    Dim UF As String = ""
    ''' <summary>
    ''' These two ICMS flags default to "N", while the next two default to empty. A check written
    ''' for one style will not match the other.
    ''' </summary>
    Dim RegimeEspecialICMS As String = "N"
    Dim RegimeEspecialICMSDePara As String = "N"
    Dim RegimeEspecialICMS2 As String = "" 'iniciando com branco
    Dim RegimeBenefEspICMS As String = ""
    Dim CodContribuicao As String = ""
    Dim VincularCaixaEntradaProdutosCB As String = ""
    Public Workstation As String = ""
    Public VeioIntervencaoECF As Boolean = False
    Public PLUdaECF As String = ""
    Public DescricaoECF As String = ""
    ''' <summary>
    ''' Defaults to "M" rather than empty, so code reading it sees "M" unless a caller overrides it.
    ''' </summary>
    Public TelaOrigemNaoMenu As String = "M"
    Public CaixaEntrada As String = ""
    Public NomeCaixaEntrada As String = ""
    Public CaixaEntradaUF As String = ""
    Public IndAtiv As String = ""
    Public IndAtiv1 As String = ""
    Public IndAtiv2 As String = ""
    Public AlertaDeProdutosRevisados As String = "" 'CHAMADO 4730
    Public AtalhoNCMFabricante As String = "" 'CHAMADO 6967
    Public AtalhoEANFabricante As String = "" 'CHAMADO 6967
    Public AtalhoDescricaoFabricante As String = "" 'CHAMADO 6967
    Public AtalhoUnidadeFabricante As String = "" 'CHAMADO 6967

    ''' <summary>
    ''' These permission strings start empty and carry whatever value the caller assigns before use.
    ''' </summary>
    Public MySettingsPermCadastroProdutos As String = "" 'CHAMADO 7146
    Public MySettingsClassificarSolicitacao As String = "" 'Chamado 8414
    Public MySettingsAtenderSolicitacao As String = "" 'Chamado 8414
    Public MySettingsCriarProdutosCAT As String = "" 'Chamado 8895
    Public ConnectionStringSPED As String = "" 'Chamado 11032
    Public NomeDatabaseSPED As String = "" 'Chamado 11957
    Public MySettingsPermSincronizacaoCad As String = "" 'Chamado 13256 / 13315
    Public MySettingsDigitarProdutoRelacionado As String = "" 'Pedido 7321
    Public MySettingsUsuarioLogin As String = "" 'Pedido 7321
    Public MySettingsIDCentralizador As String = ""
    Public MySettingsNomeCentralizador As String = ""
    Public MySettingsConnectionStringMYGASGER As String = "" 'Chamado 16445
    Public MySettingsConnectionStringCENTRALIZADOR As String = "" 'Chamado 25249
    Public Centralizador As String = "" 'CHAMADO 27905
    Dim ConnectionStringSPEDOrigem As String = ""
    Dim ManutencaoProibida As Boolean = False
    Dim modoBackground As Boolean = False
    Dim NomeDatabaseSPEDOrigem As String = "" 'CHAMADO 50907

    Public MySettingsValidaNCM As String = "" 'CHAMADO 73939
    Dim UsarBaseFisicaSPED As Boolean = False

    'Chamado 100886
    Public TelaOrigem As String = ""
    Public ProdutoSelecionadoTelaOrigem As String = ""
    Public RelacionarProdutosNaoCadastrados As String = "" 'Chamado 112241

    'CHAMADO 123206
    Dim ReferencialAnterior As String = ""
    Dim ReferencialAtual As String = ""
    Dim ProdutoRef As String = ""

    Dim ValCSTBenefEspSaida As String = ""
    Dim ValSaidaICMSAliqReducaoBenefEsp As String = ""

    Dim ValAliqBenefEspSaida As String = ""
    Dim ValLeiBenefEspSaida As String = ""

    ''' <summary>
    ''' Field initializers run before this body, so every default above is already in place when
    ''' InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if releasing the component
        ' container throws.
        Try
            ' Components are released only on an explicit dispose, and the null check skips the
            ' call when the container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class

' Partial part of the frmNF form that holds its state as string fields, most public and starting
' empty, so a caller can fill them before the form is shown. It also provides the CaixaEntrada
' property, the constructor and Dispose, and a button that summarises the current listing.
' CaixaEntrada and the message box both read Identificacao, so whatever a caller assigns to either
' name is what the summary shows.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Xml.Serialization
Imports System.Net.Mail
Imports System.ComponentModel

Partial Public Class frmNF
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer

    Private Funcoes As New MideFen.TORROREXMonitorFuncoes

    Public WorkStation As String = ""
    Public Identificacao As String = ""
    Public NomeIdentificacao As String = ""
    Public vUF As String = ""
    Public vEndereco As String = ""
    Public vNro As String = ""
    Public vBairro As String = ""
    Public vCodigoCidade As String = ""
    Public vCidade As String = ""
    Public vCEP As String = ""
    Public VinculaManifestacaoValidacao As String = ""
    ''' <summary>
    ''' GCD, SPK and INV start as "N" rather than empty, so they have that value even when a caller
    ''' never assigns them.
    ''' </summary>
    Public GCD As String = "N"
    Public SPK As String = "N"
    Public INV As String = "N"
    Public vCaixaEntradaBaseRelacionaProduto As String = ""
    Public BAK As String = ""
    Public ConnectionStringSPED As String = ""
    Public NomeDatabaseSPED As String = ""
    Public TSPED As String = ""
    Public WSProducaoPRD As String = ""
    Public INTE As String = ""
    Public PRD As String = ""
    Public IndAtiv As String = ""
    Public LimiteDiasManifestValidEstadual As String = ""
    Public LimiteDiasManifestValidInterEstadual As String = ""
    Public AssumirZerosPLU As String = ""

    ''' <summary>
    ''' Private fields start empty, and none of this part assigns them.
    ''' </summary>
    Private CodigoAcesso As String = ""
    Private Manifestacao As String = ""
    ''' <summary>
    ''' OptanteSimplesNacional starts as "3", the only field here with a non-empty starting value
    ''' apart from the "N" flags.
    ''' </summary>
    Private OptanteSimplesNacional As String = "3"

    Private SerieEspecifico As String = ""
    Private NumeroEspecifico As String = ""
    Private FiltroRazaoSocial As String = ""
    Private FiltroInformacaoAdicional As String = ""
    Private ChaveEspecifica As String = ""
    Private ProdutoEfetivado As String = ""
    Private ProcEmi As String = ""
    Public RelacionarProdutosNaoCadastrados As String = ""
    Public ImportarNotasBarradasProxDiaUtil As String = ""
    Public RevalidarNotasJaImportadasTSPED As String = ""
    Public ListaDocumentos As String = ""
    Private Ambiente As String = ""

    Public MySettingsCertificadoSerial As String = ""
    Public MySettingsleiauteConsultaCadastro As String = ""
    Public MySettingsPathNFeXML As String = ""
    Public MySettingsIDCentralizador As String = ""
    Public OpcaoCertificadoPublico As String = ""
    Private CadEmitXMLInnerXml As String = ""

    Public NomeComputador As String = ""

    ''' <summary>
    ''' Set by the menu's NF-e listing. It names the inbox CaixaEntrada; this screen keeps it in
    ''' Identificacao. The connection string and NotaFiscalSQL it passes are the settings this
    ''' screen reads itself.
    ''' </summary>
    Public MySettingsConnectionStringDBNotasFiscais As String = ""
    Public MySettingsCaixaEntradaCorrente As String = ""
    Public MySettingsNotaFiscalSQL As String = ""
    Public Origem As String = ""
    Public Documento As String = ""
    ''' <summary>
    ''' The property has no storage of its own. Setting CaixaEntrada = "01" stores "01" in
    ''' Identificacao, and reading either name afterwards returns "01".
    ''' </summary>
    Public Property CaixaEntrada As String
        Get
            Return Identificacao
        End Get
        Set(value As String)
            Identificacao = value
        End Set
    End Property

    ''' <summary>
    ''' InitializeComponent must run first, because it creates controls such as txtDe, cmbStatus and
    ''' DataGridView1 that the rest of the form reads.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block runs the base Dispose even if disposing the components throws.
        ' Components are released only when disposing is True and the container exists.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the inbox, period and status of the listing and how many notes it holds.
    ''' </summary>
    Private Sub btbInformacoes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btbInformacoes.Click
        ' The text is built from the controls' current values at click time, with vbCrLf between
        ' lines. The note count is DataGridView1.Rows.Count exactly as the grid reports it.
        MsgBox("Caixa de Entrada: " & NomeIdentificacao & " - " & Identificacao & vbCrLf & _
               "Período: " & txtDe.Text & " a " & txtAte.Text & vbCrLf & _
               "Status: " & cmbStatus.Text & vbCrLf & _
               "Notas Listadas: " & DataGridView1.Rows.Count, MsgBoxStyle.Information, "MENSAGEM")
    End Sub

End Class

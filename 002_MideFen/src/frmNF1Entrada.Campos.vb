' Holds the shared state of the frmNF1Entrada form: one OLE DB connection and command, the SQL
' text, values remembered from a previous entry, and many public string settings that code outside
' the class can assign. It also has the constructor and the Dispose override, which build and
' release the form's designer components.
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports ClassLibrary.NFe
Imports System.Web.Services.Protocols
Imports Excel = Microsoft.Office.Interop.Excel
Imports TORROREXMonitor.My
Imports TORROREXMonitor
Imports System.Data.SqlClient
Imports System.Drawing.SystemIcons
Imports System.Collections.Generic
Imports Ionic.Utils.Zip
Imports RestSharp
Imports System.Security.Cryptography.X509Certificates

Partial Public Class frmNF1Entrada
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' Both objects are created empty, with no connection string or command text, and one pair
    ''' belongs to each form instance.
    ''' </summary>
    Private DB As New OleDbConnection
    Private cmd As New OleDbCommand
    Private SQL As String = ""
    Private cmbEdit As New DataGridViewComboBoxEditingControl
    ''' <summary>
    ''' Series, number and issuer CNPJ/CPF are each kept as strings and start empty until code
    ''' assigns them.
    ''' </summary>
    Private SerieAnterior As String = ""
    Private NumeroAnterior As String = ""
    Private CNPJCPFEmitenteAnterior As String = ""
    Private PerguntarSalvar As Boolean = False
    Private OrigemPlanilhaBacalhau As String = ""
    Private ParticipanteSimplesNacional As String = "N"
    Private TipoItem As String = ""
    Private ICMSAliqOpeInt As String = ""
    Private ICMSReducOpeInt As String = ""
    Private NumeroEspecifico As String = ""
    Public LiminarEnergia As Boolean = False
    Public Identificacao As String = ""
    Public CaixaEntradaUF As String = ""
    Public ConnectionStringSPED As String = ""
    Public MySettingsConnectionStringDB2 As String = ""
    Public MySettingsConnectionStringDB As String = ""
    Public MySettingsUsuarioLogin As String = ""
    Public MySettingsAdminUser As String = ""
    Public MySettingsDigitarProdutoRelacionado As String = ""
    Public MySettingsPermSincronizacaoCad As String = ""
    Public MySettingsIDCentralizador As String = ""
    Public MySettingsNomeCentralizador As String = ""
    Public MySettingsPermCadastroProdutos As String = ""
    Public MySettingsValidaNCM As String = ""
    Public MySettingsPerfilUsuario As String = ""
    Public MySettingsEstaServidorHistorico As String = ""
    Public MySettingsExcluirNF1 As String = ""
    Public MySettingsleiauteConsultaCadastro As String = ""
    Public MySettingsPathNFeXML As String = ""
    Public MySettingsPathNFeWSDL As String = ""
    Public MySettingsNomeCaixaEntrada As String = ""
    Public MySettingsClassificarSolicitacao As String = ""
    Public MySettingsAtenderSolicitacao As String = ""
    Public MySettingsCriarProdutosCAT As String = ""
    Public MySettingsImportarNotasBarradasProxDiaUtil As String = ""
    ''' <summary>
    ''' PRD, INTE, TSPED and WSProducaoPRD start as "N", while INV starts empty, so a check against
    ''' "N" and a check against "" give different results on a new form.
    ''' </summary>
    Public PRD As String = "N"
    Public INTE As String = "N"
    Public TSPED As String = "N"
    Public INV As String = ""
    Public WSProducaoPRD As String = "N"

    Private modoBackground As Boolean = False
    Public IndAtiv As String = ""
    Private MensagemModoBackground As String = ""
    ''' <summary>
    ''' Sucesso starts True and Acao starts as "I".
    ''' </summary>
    Private Sucesso As Boolean = True
    Private Acao As String = "I"
    Public TicketCompetenciaFechada As String = "N"
    Private FuncaoTicket As String = "A"
    Public CaixaEntrada As String = ""

    ''' <summary>
    ''' InitializeComponent builds the controls, so it must run before any code touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs if disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose call (disposing True) and only
            ' once the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

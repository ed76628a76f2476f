' Declares the fields and lifetime methods of a Windows Forms form class, partial with its other
' parts. It holds the toolbar, grid, filter group and status controls as WithEvents fields, so
' event handlers can bind to them through Handles clauses. It also holds a set of public string
' settings and private flags that code outside the form can read or assign. The constructor builds
' the controls, and Dispose tears down the designer's component container before the base form
' releases its own resources.
Imports System.Data.OleDb
Imports System.Threading.Thread
Imports System.Windows.Forms
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data.SqlClient
Imports System.Security.Permissions

Imports System.Data.SqlClient.SqlConnection
Imports System.Data.SqlClient.SqlDataAdapter

Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet

Imports RestSharp
Imports MideFen.SIAPINFeInventario
Imports NFeInventario = MideFen.SIAPINFeInventario.NFeInventario

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmImpExp
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because each control field is declared WithEvents, assigning a new instance to it moves any
    ''' Handles-bound event handlers to that instance. These fields stay Nothing until
    ''' InitializeComponent fills them in the constructor.
    ''' </summary>
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSair As System.Windows.Forms.ToolStripButton
    Friend WithEvents SeparadorLblPlanilha As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SeparadorBtnValidar As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ofd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmbImpExp As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmbCadastro As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents lblPlanilha As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtPathPlanilha As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents SeparadorPathPlanilha As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnBrowse As System.Windows.Forms.ToolStripButton
    Friend WithEvents grpNCM As System.Windows.Forms.GroupBox
    Friend WithEvents cmbNCMItem As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbNCMCapitulo As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents sfd As System.Windows.Forms.SaveFileDialog
    Friend WithEvents grpLetras As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLikeFinal As System.Windows.Forms.TextBox
    Friend WithEvents txtLikeInicio As System.Windows.Forms.TextBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents lblUltimoRegistro As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbCFOPDeFiltro As System.Windows.Forms.ComboBox
    Friend WithEvents btnOpcoes As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnValidar As System.Windows.Forms.ToolStripButton
    Friend WithEvents SeparadorbtnImportar As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSalvarInconsitencia As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnImportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnExportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnMapearColunas As System.Windows.Forms.ToolStripButton
    Friend WithEvents SeparadorIntegracao As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnIntegracao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnLayoutUnitec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnValidarEfetivar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnLayOutTotvs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnGLANDATA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnExportarCSV As System.Windows.Forms.ToolStripButton
    Friend WithEvents grpImpostos As System.Windows.Forms.GroupBox
    Friend WithEvents chkFiltroImpostosSem As System.Windows.Forms.CheckBox
    Friend WithEvents chkFiltroImpostosCom As System.Windows.Forms.CheckBox
    Friend WithEvents lblContador As System.Windows.Forms.Label

    ''' <summary>
    ''' This initializer runs once for each form instance, after the base Form constructor and
    ''' before the body of New. Each open form therefore gets its own helper object.
    ''' </summary>
    Private Funcoes As TORROREXMonitorFuncoes = New TORROREXMonitorFuncoes
    ''' <summary>
    ''' This starts empty, so code that reads it before any assignment gets a zero-length string,
    ''' not Nothing.
    ''' </summary>
    Private strSqlectSQL As String = ""

    ''' <summary>
    ''' These public fields keep their defaults ("N" for the flags, "" for the rest) unless a caller
    ''' assigns them. A caller that needs other values must set them after creating the form and
    ''' before code that reads them runs.
    ''' </summary>
    Public PRD As String = "N"
    Public INTE As String = "N"
    Public TSPED As String = "N"
    Public WSProducaoPRD As String = "N"
    Public MySettingsPerfilUsuario As String = ""
    Public RegimeEspecialICMS2 As String = "N"
    Public MySettingsConnectionStringMYGASGER As String = ""
    Public MySettingsConnectionStringCENTRALIZADOR As String = ""
    Public MySettingsIDCentralizador As String = ""
    Public RegimeTributario As String = ""
    Public MySettingsUsuarioLogin As String = ""
    Public CaixaEntradaBaseRelacionaProduto As String = ""
    Public IndAtiv As String = ""
    Public TelaOrigem As String = ""
    Public EstaServidorHistorico As String = ""
    Public ConnectionStringSPED As String = ""
    Public CaixaEntrada As String = ""
    ''' <summary>
    ''' Class-level Dim is Private in Visual Basic, so only this class can change these two flags.
    ''' Both start False.
    ''' </summary>
    Dim ManutencaoProibida As Boolean = False
    Dim UsarBaseFisicaSPED As Boolean = False
    Public RelacionarProdutosNaoCadastrados As String = ""
    Public CaixaEntradaUF As String = ""

    ''' <summary>
    ''' InitializeComponent must run first. Any code placed before it would find the WithEvents
    ''' control fields still Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base Form cleanup runs even if disposing the component
        ' container throws.
        Try
            ' The container is disposed only on an explicit Dispose call (disposing True). It is
            ' also skipped when the designer never created one, which leaves components Nothing.
            ' On the finalizer path, disposing is False, so managed objects are not touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call releases the window handle and the child controls. It is inside
            ' Finally so that it runs in every case.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class

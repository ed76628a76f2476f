' Declares the controls and working fields of a Windows Forms form: toolbar buttons, a progress
' bar and label, radio buttons, check boxes, text boxes, colored picture boxes and labels. Its
' string fields hold connection strings, user settings and tax-regime values. The public fields
' can be set from outside the form, while the private ones hold state shared by the form's own
' methods. The constructor builds the controls, and the Dispose override releases the component
' container when the form is disposed.
Imports System.Data.OleDb
Imports RalvaNia
Imports System.Security.Cryptography

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSincro
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers be attached to these controls with Handles clauses; each
    ''' stays Nothing until the constructor has built the controls.
    ''' </summary>
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSair As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents grpPublicas As System.Windows.Forms.GroupBox
    Friend WithEvents optGeneroItens As System.Windows.Forms.RadioButton
    Friend WithEvents ProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents btnExecutar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents fbd As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents optNCM As System.Windows.Forms.RadioButton
    Friend WithEvents optCFOP As System.Windows.Forms.RadioButton
    Friend WithEvents lblProgressBar As System.Windows.Forms.ToolStripLabel
    Friend WithEvents optProdutoEmitente As System.Windows.Forms.RadioButton
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents optImpostos As System.Windows.Forms.RadioButton
    Friend WithEvents chkFederal As System.Windows.Forms.CheckBox
    Friend WithEvents chkSefaz As System.Windows.Forms.CheckBox
    Friend WithEvents txtCaixaEntradaBaseRelaciona As System.Windows.Forms.TextBox
    Friend WithEvents optProduto As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents optParticipantes As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtProduto As System.Windows.Forms.TextBox
    Friend WithEvents grpTORROREXSpedSinc As System.Windows.Forms.GroupBox
    Friend WithEvents pbxVermelho As System.Windows.Forms.PictureBox
    Friend WithEvents pbxAmarelo As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pbxStatus As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pbxVerde As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnDesativar As System.Windows.Forms.Button
    Friend WithEvents btnAtivar As System.Windows.Forms.Button
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents optRegrasDePara As System.Windows.Forms.RadioButton
    Friend WithEvents optObservacoes As System.Windows.Forms.RadioButton
    Friend WithEvents optPlanoContasReferencial As System.Windows.Forms.RadioButton
    Friend WithEvents optFLV As System.Windows.Forms.RadioButton
    Friend WithEvents chkFLVDel As System.Windows.Forms.CheckBox
    Friend WithEvents lblflagTORROREXSpedSincUltimoUsuario As System.Windows.Forms.Label
    Friend WithEvents lblflagTORROREXSpedSincUltimaDataHora As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents optFeriados As System.Windows.Forms.RadioButton
    Friend WithEvents CkSemImpostos As System.Windows.Forms.CheckBox
    Friend WithEvents CkSincPlanilha As System.Windows.Forms.CheckBox

#Region "Variaveis Globais"

    ''' <summary>
    ''' A helper instance is created with each form, so every open form has its own.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' These public fields start as empty strings rather than Nothing, so string comparisons on
    ''' them work even if no caller assigns a value.
    ''' </summary>
    Public CaixaEntrada As String = ""
    Public NomeDatabaseSPED As String = ""
    ''' <summary>
    ''' The transaction stays Nothing until a method assigns it, and is then shared by every method
    ''' of the form that reads this field.
    ''' </summary>
    Dim objTran As OleDbTransaction
    Dim RegimeTributario As String = ""
    Dim IndAtiv As String = ""
    Dim RegimeEspecialICMS As String = ""
    Dim RegimeEspecialICMSDePara As String = ""
    Dim RegimeEspecialICMS2 As String = ""
    Dim RegimeBenefEspICMS As String = ""
    Dim CodContribuicao As String = ""
    Dim UF As String = ""
    Dim Perfil As String = ""
    Dim VincularCaixaEntradaProdutosCB As String = ""
    Dim CaixaEntradaBaseRelacionaProduto As String
    Public EstaServidorHistorico As String = ""
    ''' <summary>
    ''' These flags default to "N" unless a caller sets them before the form uses them.
    ''' </summary>
    Public PRD As String = "N"
    Public TSPED As String = "N"

    ''' <summary>
    ''' Connection strings and login settings start empty, so code that uses them depends on a
    ''' caller filling them in first.
    ''' </summary>
    Public MySettingsConnectionStringSPED As String = ""
    Public MySettingsConnectionStringMYGASGER As String = ""
    Public MySettingsConnectionStringCENTRALIZADOR As String = ""
    Public MySettingsIDCentralizador As String = ""
    Public MySettingsUsuarioLogin As String = ""
    Public MySettingsPermSincronizacaoCad As String = ""
    Public PerfilUsuario As String = ""

#End Region

    ''' <summary>
    ''' The controls must be built before any handler or caller touches the WithEvents fields, which
    ''' would otherwise be Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone; the Nothing check covers the case where no container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Calling the base last lets the form release its own window and controls after the
            ' components are gone.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

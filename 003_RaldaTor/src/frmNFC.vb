' Declares the controls and caller-set settings of a Windows form for browsing NFC-e records in a
' grid by date range and series, and sets up its opening state. The caller fills the Public fields
' before showing the form, because the Load and Activated handlers read them. Load picks the date
' range: the situational day and series when VisaoSit is set, otherwise the current month up to
' today. In situational mode only, the first Activated binds a fresh DataTable to the main grid
' and passes it to Funcoes.ExibicaoNFCDia. Errors from that call are shown in a message box, and
' closing the form hides the status-strip progress bar.
Imports System.Web
Imports System.Data.OleDb
Imports System.Security.Cryptography.X509Certificates
Imports RalvaNia
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNFC
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base class release the window handle even when disposing the
        ' designer's component container throws.
        Try
            ' The container is disposed only on an explicit Dispose; during finalization
            ' (disposing False) other managed objects may already be gone, so only the base call
            ' runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Main grid; in situational mode Activated binds it to a DataTable, and a non-Nothing
    ''' DataSource is what marks the data as already loaded.
    ''' </summary>
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSair As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents tabDadosNF As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents optE As System.Windows.Forms.RadioButton
    Friend WithEvents optS As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSerie As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents txtRazaoSocial As System.Windows.Forms.TextBox
    Friend WithEvents txtBairro As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtNro As System.Windows.Forms.TextBox
    Friend WithEvents txtEndereco As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCidade As System.Windows.Forms.TextBox
    Friend WithEvents cmbUF As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCep As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtCnpjCpf As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtObsContribuinte As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtObsFisco As System.Windows.Forms.TextBox
    Friend WithEvents DataGridItens As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents optOutros As System.Windows.Forms.RadioButton
    Friend WithEvents optPrazo As System.Windows.Forms.RadioButton
    Friend WithEvents optAvista As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbFinalidadeNFE As System.Windows.Forms.ComboBox
    Friend WithEvents txtCodigoCidade As System.Windows.Forms.TextBox
    Friend WithEvents txtComplemento As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents txtNumeroNFE As System.Windows.Forms.TextBox
    Friend WithEvents txtCodObsFisco As System.Windows.Forms.TextBox
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents btnOpcoes As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTotalServicos As System.Windows.Forms.TextBox
    Friend WithEvents txtValorISS As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalPISServicos As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalCOFINSServicos As System.Windows.Forms.TextBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents txtValorOutras As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtDesconto As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtValorSeguro As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTotalPIS As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalCOFINS As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents txtTotalProduto As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents txtBaseICMS As System.Windows.Forms.TextBox
    Friend WithEvents txtValorICMS As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbTipoMovimento As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbStatus As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SeparatorbtnOpcoes As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' End of the date range; Load sets it only in the normal mode, and Activated passes its value
    ''' as the upper bound.
    ''' </summary>
    Friend WithEvents txtAte As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' Start of the date range; in situational mode it carries dataNFC, otherwise the first day of
    ''' the current month.
    ''' </summary>
    Friend WithEvents txtDe As System.Windows.Forms.DateTimePicker
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents txtNaturezaOperacao As System.Windows.Forms.TextBox
    Friend WithEvents btnExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnRelatorioGrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox26 As System.Windows.Forms.GroupBox
    Friend WithEvents tabEventos As System.Windows.Forms.TabPage
    Friend WithEvents DataGridEventos As System.Windows.Forms.DataGridView
    Friend WithEvents btnNumero As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label119 As System.Windows.Forms.Label
    Friend WithEvents txtvTotTrib As System.Windows.Forms.TextBox
    Friend WithEvents txtValorFrete As System.Windows.Forms.TextBox
    Friend WithEvents txtValorTotal As System.Windows.Forms.TextBox
    Friend WithEvents txtChaveAcessoNFE As System.Windows.Forms.TextBox
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents grpEmissor As System.Windows.Forms.GroupBox
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents txtCNPJCPFEmitente As System.Windows.Forms.TextBox
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents txtRazaoSocialEmitente As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents txtUsuarioImpSPED As System.Windows.Forms.TextBox
    Friend WithEvents txtDataHoraImpSPED As System.Windows.Forms.TextBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents optSemFrete As System.Windows.Forms.RadioButton
    Friend WithEvents optTerceiros As System.Windows.Forms.RadioButton
    Friend WithEvents optDestinatario As System.Windows.Forms.RadioButton
    Friend WithEvents optEmitente As System.Windows.Forms.RadioButton
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtDataEmissao As System.Windows.Forms.TextBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents sepBuscarEventosSefaz As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnBuscarEventosSefaz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepGerarTicketTSPED As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnGerarTicketTSPED As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNumerosInutilizados As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnNFCInutilizadasPortalSefaz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSalvarDataInutilizada As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnNumeroNFInexistentes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSerieEspecifica As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblATE As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblSerie As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' Series selector; Load writes SerieEspecifico into its Text in situational mode.
    ''' </summary>
    Friend WithEvents cmbSerie As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmbIND_FRT As System.Windows.Forms.ComboBox
    Friend WithEvents grpPorResponsabilidade As System.Windows.Forms.GroupBox
    Friend WithEvents btnConfirmarOperacaoPorResponsabilidade As System.Windows.Forms.Button
    Friend WithEvents btnCancelamentoPorResponsabilidade As System.Windows.Forms.Button
    Friend WithEvents ChkPorResponsabilidade As System.Windows.Forms.CheckBox
    Friend WithEvents BarraStatus As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' Progress bar on the status strip, hidden again when the form closes.
    ''' </summary>
    Friend WithEvents lblStatusProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents btnProdEfetivado As System.Windows.Forms.ToolStripButton
    Friend WithEvents RelatórioGerencialNFCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' A single helper instance created with the form and shared by its handlers; here only
    ''' ExibicaoNFCDia is called on it.
    ''' </summary>
    Dim Funcoes As New MideFen.TORROREXMonitorFuncoes

    ''' <summary>
    ''' Public fields like these are plain strings that default to empty, so a caller that sets
    ''' nothing passes empty values on to the handlers.
    ''' </summary>
    Public WorkStation As String = ""


    ''' <summary>
    ''' Passed as the second argument to ExibicaoNFCDia when the situational grid is loaded.
    ''' </summary>
    Public Identificacao As String = ""

    Public NomeIdentificacao As String = ""

    ''' <summary>
    ''' The shown load call uses My.Settings.ConnectionStringDB, not this field.
    ''' </summary>
    Public ConnectionStringSPED As String = ""
    Public NomeDatabaseSPED As String = ""

    ''' <summary>
    ''' Flags in this group are kept as strings with "N" as the default rather than as Booleans, so
    ''' any check against them must compare text.
    ''' </summary>
    Public ImportarNotasBarradasProxDiaUtil As String = "N"

    Public GCD As String = "N"
    Public GCDDataValidade As String = " "
    Public CodigoAcesso As String = ""
    Public Manifestacao As String = ""

    Public FiltroRazaoSocial As String = ""
    Public ChaveEspecifica As String = ""

    Public ProdutoEfetivado As String = ""
    Public ProcEmi As String = ""

    'Tipo de SPED
    Public TSPED As String = ""

    Public vUF As String = ""

    Public OptanteSimplesNacional As String = "3" 'Regime Normal.

    ''' <summary>
    ''' Chooses between the two start-up paths in Load and enables the one-time load in Activated;
    ''' it must be set before the form is shown, because Load reads it.
    ''' </summary>
    Public VisaoSit As Boolean = False
    ''' <summary>
    ''' Read only when VisaoSit is True; it then becomes txtDe.Value, so it must lie within the
    ''' picker's MinDate to MaxDate range. An unset Date holds its default minimum, which is below
    ''' DateTimePicker's lower limit, and the setter would throw.
    ''' </summary>
    Public dataNFC As Date

    'Controle por série e número específico.
    Public SerieEspecifico As String = ""
    Private NumeroEspecifico As String = ""

    Dim objTran As System.Data.OleDb.OleDbTransaction

    ''' <summary>
    ''' InitializeComponent creates and lays out every control declared above; until it runs those
    ''' fields are Nothing, so any added constructor code belongs after it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmNFC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Opened from the situational view, the form shows the day and the series it was given.
        If VisaoSit Then
            ' Only the start picker is set here, so txtAte keeps its designer value in this mode
            ' and that value becomes the upper bound of the query in Activated.
            txtDe.Value = dataNFC
            ' Writing Text rather than selecting an item puts the given series string into the box
            ' as it stands.
            cmbSerie.Text = SerieEspecifico
        Else
            ' Builds the first day of the current month from Now; for example, on day 17 of a
            ' month the range becomes day 1 through day 17.
            txtDe.Value = New Date(Now.Year, Now.Month, 1)
            ' Now.Date drops the time of day, so the end picker holds midnight of today.
            txtAte.Value = Now.Date
        End If
    End Sub

    Private Sub frmNFC_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The NFC-e of the given day are read once, on the first activation.
        If Not VisaoSit OrElse DataGridView1.DataSource IsNot Nothing Then Exit Sub
        Dim Tabela As New DataTable
        ' The grid is bound before the call, so it shows whatever rows end up in the table, and
        ' DataSource is already set even if the call throws. A failed load is therefore not
        ' retried on a later activation.
        DataGridView1.DataSource = Tabela
        Try
            ' Arguments: the table, the caller's Identificacao, the situational series, the
            ' connection string from application settings, both picker values as the range, and an
            ' empty string as the last argument.
            Funcoes.ExibicaoNFCDia(Tabela, Identificacao, SerieEspecifico, My.Settings.ConnectionStringDB, txtDe.Value, txtAte.Value, "")
        Catch ex As Exception
            ' Any exception is shown as a critical message box titled "MENSAGEM" and then
            ' swallowed, so the form stays open with an empty or partial grid.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
    End Sub

    Private Sub frmNFC_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close attempt, before disposal; the bar is only made invisible, and its
        ' value is left as it was.
        lblStatusProgressBar.Visible = False
    End Sub

End Class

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
    Public FlagCod9999 As Boolean
    Public ObrigatorioProdutoValidacao As Boolean
    Public ObrigatorioDigitarDataApuracao As Boolean
    Public BloqueiaSemGNRE As Boolean
    Public BloqueiaSemReferenciada As Boolean
    Dim oCertificadoManifestacao As X509Certificates.X509Certificate2
    Dim oCertificadoConsulta As X509Certificates.X509Certificate2
    Private objTran, objTran2, objTran3 As OleDbTransaction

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

    Private Sub LimparTela()
        ' Empties the note on screen and what was read and consulted for it, so the next access key
        ' starts from a clean form.
        txtSerie.Text = "" : txtNumero.Text = "" : txtCNPJCPFEmitente.Text = "" : txtRazaoSocialEmitente.Text = ""
        txtUFEmitente.Text = "" : txtValorTotal.Text = "" : txtFaturas.Text = "" : txtMensagemResposta.Text = "" : txtStatus.Text = ""
        StatusConsultaNFe = "" : CodMsgSefaz = "" : MsgSefaz = "" : NfeXMLInnerXml = "" : ConteudoXML = "" : UF = "" : UFEmitente = "" : VirarStatusC = False
        txtDataEntradaSaidaApuracao.Text = "" : txtDataEntradaSaida.Text = ""
        DataGridItens.DataSource = Nothing
        DataGridItens.Columns.Clear()
        DataGridFaturas.Columns.Clear()
        DataGridEventos.DataSource = Nothing
        chkFiltroEAN.Checked = False : chkFiltroEANTrib.Checked = False : chkFiltroNCM.Checked = False : chkFiltroDesc.Checked = False
        LinhaCorrente = -1
    End Sub

    ''' <summary>
    ''' Entering another row takes that item's EAN, NCM, description and unit as the values the
    ''' product filters search by, and clears the filters chosen for the previous row.
    ''' </summary>
    Private Sub DataGridItens_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridItens.CellEnter
        If e.RowIndex = LinhaCorrente OrElse DataGridItens.Rows(e.RowIndex).IsNewRow Then Exit Sub
        LinhaCorrente = e.RowIndex
        With DataGridItens.Rows(e.RowIndex)
            EANCorrente = Convert.ToString(.Cells("EAN").Value).Trim
            EANTribCorrente = Convert.ToString(.Cells("EANTRIB").Value).Trim
            NCMCorrente = Convert.ToString(.Cells("NCM").Value).Trim
            DescricaoCorrente = Convert.ToString(.Cells("Descricao").Value).Trim
            UnidadeCorrente = Convert.ToString(.Cells("Unidade").Value).Trim
        End With
        chkFiltroEAN.Checked = False : chkFiltroEANTrib.Checked = False : chkFiltroNCM.Checked = False : chkFiltroDesc.Checked = False
    End Sub

    ''' <summary>
    ''' The use must be one of 1 to 7 and the stock factor a number above zero. Any other value
    ''' keeps the cell in edit with the row's error text.
    ''' </summary>
    Private Sub DataGridItens_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridItens.CellValidating
        If Not DataGridItens.IsCurrentCellInEditMode Then Exit Sub
        Dim Valor As String = e.FormattedValue.ToString.Trim
        Select Case DataGridItens.Columns(e.ColumnIndex).Name
            Case "UsoNFEntrada"
                If Valor.Length <> 1 OrElse InStr("1234567", Valor) = 0 Then
                    DataGridItens.Rows(e.RowIndex).ErrorText = "Uso Deve Ser 1, 2, 3, 4, 5, 6 ou 7"
                    e.Cancel = True
                End If
            Case "FatorConvEstoque"
                If Not IsNumeric(Valor) OrElse Val(Valor.Replace(",", ".")) <= 0 Then
                    DataGridItens.Rows(e.RowIndex).ErrorText = "Fator de Conversão Deve Ser Maior Que Zero"
                    e.Cancel = True
                End If
        End Select
    End Sub

    Private Sub DataGridItens_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridItens.CellEndEdit
        DataGridItens.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub

    Private Sub DataGridItens_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridItens.DataError
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' The EAN filter searches the product by the current item's EAN alone, so it clears and
    ''' locks the NCM and description filters. A row without an EAN leaves it unchecked.
    ''' </summary>
    Private Sub chkFiltroEAN_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFiltroEAN.CheckedChanged
        If EANCorrente.Trim.Length = 0 Then
            Me.chkFiltroEAN.Checked = False
            Exit Sub
        End If
        If chkFiltroEAN.Checked Then
            Me.chkFiltroNCM.Checked = False
            Me.chkFiltroDesc.Checked = False
        End If
        Me.chkFiltroNCM.Enabled = Not chkFiltroEAN.Checked
        Me.chkFiltroDesc.Enabled = Not chkFiltroEAN.Checked
    End Sub

    ''' <summary>
    ''' NCM and description filters may be used together; while either is on, the EAN filter is
    ''' locked. A row without that value leaves the box unchecked.
    ''' </summary>
    Private Sub chkFiltroNCM_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFiltroNCM.CheckedChanged
        If NCMCorrente.Trim.Length = 0 Then
            Me.chkFiltroNCM.Checked = False
            Exit Sub
        End If
        Me.chkFiltroEAN.Enabled = Not (chkFiltroNCM.Checked Or chkFiltroDesc.Checked)
    End Sub

    Private Sub chkFiltroDesc_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFiltroDesc.CheckedChanged
        If DescricaoCorrente.Trim.Length = 0 Then
            Me.chkFiltroDesc.Checked = False
            Exit Sub
        End If
        Me.txtFiltroDesc.Text = IIf(chkFiltroDesc.Checked, DescricaoCorrente, "")
        Me.txtFiltroDesc.Enabled = chkFiltroDesc.Checked
        Me.chkFiltroEAN.Enabled = Not (chkFiltroNCM.Checked Or chkFiltroDesc.Checked)
    End Sub

End Class

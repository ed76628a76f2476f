' Prepares the note screen when it loads and each time it is activated. Load sets the period to
' the current month up to today and builds the fixed combo lists. It closes the form if the CFOP
' combo comes back empty, then copies the inbox record into form-level fields that other code
' reads. It also shows or hides controls according to NFP, the GDFELight setting and the user.
' Activated picks up a competence and document type left in the MALOTE section of TORROREX.INI,
' applies them as the filter, clears them and refreshes the list.
Imports System.Data.SqlClient
Imports System.Xml

Partial Public Class frmNF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every activation, not only the first, so the INI keys work as a one-shot request:
    ''' once consumed below, later activations find them empty and do nothing.
    ''' </summary>
    Private Sub frmNF_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim SM As String = System.AppDomain.CurrentDomain.BaseDirectory + "TORROREX.INI"
        Dim strCompetenciaVindaMalote As String
        Dim strTipoDocumentoVindaMalote As String

        ' The empty default makes a missing key read as empty, which skips the whole block.
        strCompetenciaVindaMalote = Funcoes.INIRead(SM, "MALOTE", "CompetenciaVindaMalote", "")
        strTipoDocumentoVindaMalote = Funcoes.INIRead(SM, "MALOTE", "TipoDOC", "")

        If strCompetenciaVindaMalote.Trim.Length <> 0 Then
            txtDe.Value = CDate(strCompetenciaVindaMalote)
            ' The end is one month later minus one day, so a competence on the 1st ends on the
            ' last day of that month, while one on the 15th would end on the 14th of the next
            ' month.
            txtAte.Value = CDate(strCompetenciaVindaMalote).AddMonths(1).AddDays(-1)
            ' Any other TipoDOC value leaves the movement combo as it was.
            If strTipoDocumentoVindaMalote = "NFEE" Then
                cmbTipoMovimento.SelectedIndex = cmbTipoMovimento.FindString("Entrada")
            ElseIf strTipoDocumentoVindaMalote = "NFES" Then
                cmbTipoMovimento.SelectedIndex = cmbTipoMovimento.FindString("Saída")
            End If
            cmbStatus.SelectedIndex = cmbStatus.FindString("<todos os status>")

            ' The keys are cleared before the refresh, so the request is not replayed when the
            ' form is activated again.
            Funcoes.INIWrite(SM, "MALOTE", "CompetenciaVindaMalote", "")
            Funcoes.INIWrite(SM, "MALOTE", "TipoDOC", "")

            btnRefresh_Click(btnRefresh, e)
        End If

    End Sub

    Private Sub frmNF_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        lblStatusProgressBar.Visible = False
    End Sub

    Private Sub frmNFE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim CE As MideFen.CaixaEntrada

        ' Building "01/MM/yyyy" relies on CDate reading the day first, as a dd/MM culture does.
        txtDe.Value = CDate("01/" & Format(Now, "MM/yyyy"))
        txtAte.Value = CDate(Format(Now, "dd/MM/yyyy"))

        DataGridView1.AutoGenerateColumns = True
        ' The item grid keeps its designer columns, while the main grid takes whatever columns its
        ' source supplies.
        DataGridItens.AutoGenerateColumns = False

        Funcoes.CriaComboUF(cmbUF, False)
        Funcoes.CriaComboUF(cmbRetiradaUF, True)
        Funcoes.CriaComboUF(cmbExportaUF, True)
        Funcoes.CriaComboUF(cmbEntregaUF, True)
        Funcoes.CriaComboUF(cmbC112_UF, False)

        Dim Combo As New MideFen.ComboItem
        With Combo
            .add("0-Documento Estadual Arrecadação", "0")
            .add("1–GNRE", "1")
            .Bind(cmbC112_COD_DA)
        End With


        Funcoes.CriaComboCFOP(cmbCFOP, "", False, My.Settings.ConnectionStringDB)

        Funcoes.CriaComboFinalidadeNFE(cmbFinalidadeNFE)

        ' An empty CFOP combo stops the setup here, so the inbox record is never read and the
        ' controls keep their designer state.
        If cmbCFOP.Items.Count = 0 Then
            MsgBox("Tabela de CFOP Não Atualizada. Entre No Menu Arquivos / Ferramentas e Execute a Opção 'Atualizar Tabela de CFOPs'", MsgBoxStyle.Critical, "MENSAGEM")
            btnSair_Click(sender, e)
            Exit Sub
        End If

        cmbIndPres.Items.Clear()
        cmbIndPres.Items.Add("0-Não se Aplica")
        cmbIndPres.Items.Add("1-Operação Presencial")
        cmbIndPres.Items.Add("2-Operação não Presencial (Internet)")
        cmbIndPres.Items.Add("3-Operação não Presencial (Teleatend)")
        cmbIndPres.Items.Add("4-NFC-e em Operação Entrega Domicílio")
        cmbIndPres.Items.Add("5-Operação presencial, fora Estabelec")
        cmbIndPres.Items.Add("9-Operação não Presencial (Outros)")

        cmbIndFinal.Items.Clear()
        cmbIndFinal.Items.Add("0-Normal")
        cmbIndFinal.Items.Add("1-Cons. Final")
        cmbStatus.Items.Clear()
        cmbStatus.Items.Add("4-Processadas pela SEFAZ")
        cmbStatus.Items.Add("5-Denegadas pela SEFAZ")
        cmbStatus.Items.Add("7-Canceladas Import. Portal Sefaz")
        cmbStatus.Items.Add("C-Canceladas ainda sem XML")
        cmbStatus.Items.Add("E-Canceladas via Evento")

        Funcoes.CriaComboIND_FRT(cmbIND_FRT)

        optEmitente.Visible = False
        optDestinatario.Visible = False
        optTerceiros.Visible = False
        optSemFrete.Visible = False

        ' Val returns 0 for non-numeric text, so such a GDFELight value also adds the "X" status.
        If Val(My.Settings.GDFELight) = 0 Then
            cmbStatus.Items.Add("X-Impedidas para o SPED")
        End If
        If Not NFP Then
            cmbStatus.Items.Add("<todos os status>")
        End If
        ' Index 0 is "4-Processadas pela SEFAZ", the first item added.
        cmbStatus.SelectedIndex = 0

        cmbTipoMovimento.Items.Clear()
        cmbTipoMovimento.Items.Add("<todos>")
        cmbTipoMovimento.Items.Add("Saída")
        cmbTipoMovimento.Items.Add("Entrada")

        cmbTipoMovimento.SelectedIndex = cmbTipoMovimento.FindString("Entrada")
        If cmbTipoMovimento.SelectedIndex = -1 Then
            cmbTipoMovimento.SelectedIndex = 0
        End If

        If NFP Then
            opcGDFE.Visible = False
            SeparatorbtnOpcoes.Visible = False
            cmbStatus.SelectedIndex = -1
            cmbStatus.Enabled = False
            cmbTipoMovimento.Items.RemoveAt(0)
            tabEventos.Hide()
            tabDocReferenciado.Hide()
            tabTimeLine.Hide()
        End If

        ' The registration query's layout version, as the other screens that consult the Sefaz register get it.
        Funcoes.VersoesCorrentesWSSefaz("", MySettingsleiauteConsultaCadastro)

        ' If SelectRegistro fails, Load stops here: the fields below keep their earlier values,
        ' and none of the visibility settings that follow are applied.
        CE = New MideFen.CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
        CE.Identificacao = Identificacao
        If Not CE.SelectRegistro Then
            Exit Sub
        End If

        OptanteSimplesNacional = CE.OptanteSimplesNacional.Trim
        AssumirZerosPLU = CE.AssumirZerosPLU
        ' Boolean flags are stored as "S"/"N" strings, as with ImportarNotasBarradasProxDiaUtil
        ' below.
        Manifestacao = IIf(CE.Manifestacao, "S", "N")
        CodigoAcesso = CE.CodigoAcesso
        ' What the validation, the GNRE calculation and the reports read of the inbox record.
        vUF = CE.UF : IndAtiv = CE.IndAtiv : VinculaManifestacaoValidacao = CE.VinculaManifestacaoValidacao : vCaixaEntradaBaseRelacionaProduto = CE.CaixaEntradaBaseRelacionaProduto
        LimiteDiasManifestValidEstadual = CE.LimiteDiasManifestValidEstadual : LimiteDiasManifestValidInterEstadual = CE.LimiteDiasManifestValidInterEstadual
        RelacionarProdutosNaoCadastrados = CE.RelacionarProdutosNaoCadastrados : RevalidarNotasJaImportadasTSPED = CE.RevalidarNotasJaImportadasTSPED
        FlagCod9999 = CE.FlagCod9999 : ObrigatorioProdutoValidacao = CE.ObrigatorioProdutoValidacao : ObrigatorioDigitarDataApuracao = CE.ObrigatorioDigitarDataApuracao

        cmbFiltroValidacoes.Visible = False
        ImportarNotasBarradasProxDiaUtil = IIf(CE.ImportarNotasBarradasProxDiaUtil, "S", "N")
        ' Everything is hidden first and re-shown only when NFP is false, so with NFP the
        ' validation filter and both event buttons stay hidden; Salvar como Mod1 stays hidden in
        ' both cases.
        sepBuscarEventosSefaz.Visible = False
        btnBuscarEventosSefaz.Visible = False
        sepBuscarEventosSefazGDFELight.Visible = False
        btnBuscarEventosSefazGDFELight.Visible = False
        sepSalvarComoMod1.Visible = False
        btnSalvarComoMod1.Visible = False
        If Not NFP Then
            cmbFiltroValidacoes.Visible = True
            sepBuscarEventosSefazGDFELight.Visible = True
            btnBuscarEventosSefazGDFELight.Visible = True
            sepBuscarEventosSefaz.Visible = True
            btnBuscarEventosSefaz.Visible = True
        End If

        btnSalvaDocReferenciado.Visible = False

        lblSeparador.Text = ""

        ChkPorResponsabilidade.Visible = False
        ' The two checkboxes are shown only when the setting is exactly "S".
        ' ChkPorResponsabilidade is hidden otherwise, while chkManifestacaoPrilaVo keeps its
        ' designer visibility.
        If My.Settings.RespeitaDataLimite = "S" Then
            chkManifestacaoPrilaVo.Visible = True
            ChkPorResponsabilidade.Visible = True
        End If

        btnPlanilhaManifestAplicarFiltro.Visible = True

        ' A non-zero GDFELight removes the referenced-document and timeline tabs from the tab
        ' control altogether, rather than only hiding them as the NFP branch does.
        If Val(My.Settings.GDFELight) <> 0 Then
            opcGDFE.Visible = False
            opcGDFELight.Visible = True
            grpDadosValidacao.Visible = False
            AjustaTabEventosParaFiscalAmigo()
            tabDadosNF.TabPages.Remove(tabDocReferenciado)
            tabDadosNF.TabPages.Remove(tabTimeLine)

        Else
            opcGDFELight.Visible = False
            opcGDFE.Visible = True
        End If


        txtDe.Left = 880
        txtAte.Left = 970

        '**** ATENÇÃO EM ALTERAR ESSE TRECHO DE CÓDIGO. FOI COMBINADO QUE O GNRE DFE SERÁ DISPONIBILIZADO INICIALMENTE APENAS PARA HOMOLOGAÇÃO INTERNA ****
        btnCalcularGNRE.Visible = False
        ' VB's Or evaluates every operand, so the centralizer list is fetched from the database
        ' even when an earlier test is already true; the button shows when any test holds.
        If Funcoes.UsuarioHomologacaoInterna(My.Settings.UsuarioLogin) = True Or Identificacao = "61041679000151" Or Identificacao = "02299215000180" Or Identificacao = "66533696000120" Or Funcoes.LstCentralizadoresRenrirex("N", Nothing, My.Settings.ConnectionStringDB2).IndexOf(MySettingsIDCentralizador) >= 0 Then
            btnCalcularGNRE.Visible = True
        End If

        btnMarcarReimportarSPED.Visible = False

    End Sub

    ''' <summary>
    ''' Called only from Load when GDFELight is non-zero; the event grid grows to 350 to fill the
    ''' space left by the hidden manifestation group.
    ''' </summary>
    Private Sub AjustaTabEventosParaFiscalAmigo()
        'tabEventos
        grpManifestacao.Visible = False
        DataGridEventos.Height = 350
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Walks the control tree with a stack instead of recursion, blanking every TextBoxBase at any
    ''' depth; other controls keep their text, and the grids are unbound or, for invoices, lose
    ''' their columns.
    ''' </summary>
    Private Sub LimpaTela(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Every field of the note tabs is blanked, so nothing of the previous note stays on screen.
        Dim Pilha As New Stack(Of Control)
        Pilha.Push(tabDadosNF)
        While Pilha.Count > 0
            For Each c As Control In Pilha.Pop.Controls
                If TypeOf c Is TextBoxBase Then
                    c.Text = ""
                ElseIf c.HasChildren Then
                    Pilha.Push(c)
                End If
            Next
        End While
        DataGridItens.DataSource = Nothing
        DataGridFaturas.Columns.Clear()
        DataGridEventos.DataSource = Nothing
        DataGridTimeLine.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' Only the button being checked acts, so the CheckedChanged raised by the one being unchecked
    ''' does not overwrite the label.
    ''' </summary>
    Private Sub optS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optS.CheckedChanged
        If optS.Checked Then
            lblDataEntradaSaida.Text = "Data Saida:"
        End If
    End Sub

    Private Sub optE_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optE.CheckedChanged
        If optE.Checked Then
            lblDataEntradaSaida.Text = "Data Entrada:"
        End If
    End Sub

End Class

' Sets up a participant-maintenance form on load and clears the prompt return values when the user
' leaves through the exit button. Loading reads the current inbox's tax flags and may block
' maintenance. It hides lookup, filter and export controls depending on settings, the passed-in
' name or CNPJ/CPF, and the logged user. It fills the fixed combo lists and clears the screen,
' then reads the inbox record to configure the ICMS deduction combo.
Partial Public Class frmTORROREXParticipante
    Inherits System.Windows.Forms.Form

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sRegimeTributario As String = ""
        Dim itmX As ComboItem
        Dim CFGFiscAtiv39ICMS As String = ""

        Dim CFGFiscAtiv39ICMSMG As String = ""
        Dim CFGFiscAtiv38ICMSMG As String = ""
        Dim CFGFiscAtivIndReceitNBrutaICMSMG As String = ""
        Dim CFGFiscRegApurST As String = ""

        Dim sMATRIZFILIALMG As String = ""

        Dim CFGFiscObrIndRFETMG As String = ""

        Dim CFGFiscObrInsEstMunMG As String = ""

        Dim sTpServicoEstadual As String = ""

        Call Funcoes.RecuperaFlagsTributarias(MySettingsConnectionStringCENTRALIZADOR, Me.CaixaEntrada, sRegimeTributario, CFGFiscAtiv39ICMS, CFGFiscRegApurST, CaixaEntradaBaseRelacionaProduto, CFGFiscAtiv39ICMSMG, CFGFiscAtiv38ICMSMG, CFGFiscAtivIndReceitNBrutaICMSMG, CFGFiscObrIndRFETMG, sTpServicoEstadual, sMATRIZFILIALMG, False, CFGFiscObrInsEstMunMG)

        ' Maintenance is blocked only when a reference inbox is configured and differs from the
        ' current one; an empty reference leaves maintenance allowed.
        If CaixaEntradaBaseRelacionaProduto.Trim.Length <> 0 And Not CaixaEntradaBaseRelacionaProduto = Me.CaixaEntrada Then
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" & CaixaEntradaBaseRelacionaProduto & ") Usada para Referenciar Todas as Demais." & Chr(13) & Chr(10) & _
                   "Operações de Manutenção do Cadastro estarão Desabilitadas nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical, "MENSAGEM")
            ManutencaoProibida = True
        End If

        ' The external lookup buttons are hidden when no NFe XML path is set, or when the form was
        ' opened with a name or CNPJ/CPF to search for.
        If MySettingsPathNFeXML.Trim.Length = 0 Or Not PromptNomePassado.Trim.Length = 0 Or Not CnpjCpfPassado.Trim.Length = 0 Then
            btnConsultaCadEmitente.Visible = False
            btnConsultarSefaz.Visible = False
            btnConsultarPMSP.Visible = False
        End If

        ConnectionStringSPED = MySettingsConnectionStringCENTRALIZADOR
        BaseSPED = False

        cmbAtiv39ICMS.Items.Clear()
        cmbAtiv39ICMS.Items.Add("")
        cmbAtiv39ICMS.Items.Add("Indústria")
        cmbAtiv39ICMS.Items.Add("Atacado")
        cmbAtiv39ICMS.Items.Add("Varejo")
        ' The last three activity options are offered only when no CNPJ/CPF was passed in.
        If CnpjCpfPassado.Trim.Length = 0 Then
            cmbAtiv39ICMS.Items.Add("Orgão Público")
            cmbAtiv39ICMS.Items.Add("Produtor Rural")
            cmbAtiv39ICMS.Items.Add("Servicos")
        End If

        cmbRegimePISCOFINS.Items.Clear()
        cmbRegimePISCOFINS.Items.Add("")
        cmbRegimePISCOFINS.Items.Add("P-Cumulativo")
        cmbRegimePISCOFINS.Items.Add("R–Não Cumulativo")

        TabControl1.Enabled = False
        Funcoes.CriaComboUF(cmbUF, False)

        btnRetornoPrompt.Visible = ModoPrompt

        LimpaTela()

        btnExpExcelParticipantesSemAtiv39ICMS.Visible = False
        btnConsultarNaturezaJuridica.Visible = False

        ' The export and legal-nature buttons stay hidden unless the logged user passes the
        ' internal homologation check.
        If Funcoes.UsuarioHomologacaoInterna(MySettingsUsuarioLogin) = True Then
            btnExpExcelParticipantesSemAtiv39ICMS.Visible = True
            btnConsultarNaturezaJuridica.Visible = True
        End If

        ' With a passed name or CNPJ/CPF, the company-name filter is hidden and the refresh
        ' handler runs at once, after LimpaTela has cleared the screen.
        If Not PromptNomePassado.Trim.Length = 0 Or Not CnpjCpfPassado.Trim.Length = 0 Then
            lblRazaoSocialFiltro.Visible = False
            txtRazaoSocialFiltro.Visible = False
            btnRefresh_Click(sender, e)
        End If

        lblCPFProdutorRural.Enabled = False
        txtCPFProdutorRural.Enabled = False
        lblCPFProdutorRural.Visible = False
        txtCPFProdutorRural.Visible = False

        ' Each entry pairs display text with a code, so the blank entry carries "0".
        itmX = New ComboItem()
        itmX.add("", "0")
        itmX.add("1 - Sim", "1")
        itmX.add("2 - Não", "2")
        itmX.Bind(cmbDeduzirICMSdePisConfinsParticipante)

        ' The index of -1 leaves the combo with no selection after binding.
        cmbDeduzirICMSdePisConfinsParticipante.SelectedIndex = -1

        ' The inbox record is read again here, so sRegimeTributario now holds the record's regime
        ' rather than the value from the earlier flag lookup.
        Dim cEnt As New CaixaEntrada(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR)
        cEnt.Identificacao = Me.CaixaEntrada
        cEnt.SelectRegistro()
        DeduzirICMSdePisConfinsNFEEntradas = cEnt.DeduzirICMSdePisConfinsNFEEntradas
        sRegimeTributario = cEnt.RegimeTributario
        ' An empty deduction setting on the inbox hides the combo and its label, and regime "P"
        ' keeps it visible but disabled.
        If DeduzirICMSdePisConfinsNFEEntradas.Trim.Length = 0 Then
            cmbDeduzirICMSdePisConfinsParticipante.Visible = False
            Label23.Visible = False
        End If

        If sRegimeTributario = "P" Then
            cmbDeduzirICMSdePisConfinsParticipante.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' Every prompt return field is cleared so that the caller sees no selection, and then the form
    ''' is closed and disposed.
    ''' </summary>
    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click


        PromptCodigoRetorno = ""
        PromptRAZAOSOCIALRetorno = ""
        PromptPARTENDERECORetorno = ""
        PromptPARTNUMRetorno = ""
        PromptPARTBAIRRORetorno = ""
        PromptPARTCODMUNRetorno = ""
        PromptPARTCODPAISRetorno = ""
        PromptPARTIERetorno = ""
        PromptPARTSUFRAMARetorno = ""
        PromptPARTCOMPLRetorno = ""
        PromptPARTUFRetorno = ""

        Me.Close()
        Me.Dispose()

    End Sub
End Class

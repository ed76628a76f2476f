' Prepares the product-registration form when it opens, and closes it from the exit button. It
' first reads the selected inbox's tax flags through Funcoes.RecuperaFlagsTributarias, and may set
' ManutencaoProibida when the inbox is not the reference inbox or lacks an activity indicator or
' tax regime. It then fills the tax, NCM, ANP, UF and classification combos. Buttons and menus are
' shown or hidden according to PRD, TSPED, EstaServidorHistorico, user permission and the screen
' that opened the form. The regime tabs are relabelled from the activity indicator, and the
' notification timer is restarted only near the end.
Imports System.Data.DataRowExtensions
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports RalvaNia
Imports TORROREXEncrypt

Partial Public Class frmProduto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Later branches test IndicadorAtividade1, RegimeTributario, UF and
    ''' CaixaEntradaBaseRelacionaProduto, so the RecuperaFlagsTributarias call must stay ahead of
    ''' them. Many visibility settings are assigned more than once, and the last assignment wins, so
    ''' moving blocks changes what the user sees.
    ''' </summary>
    Private Sub frmProduto_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Both timers are stopped so their tick handlers cannot run while controls are still being
        ' filled; only tmrNotificacoes is started again, near the end of this method.
        Me.tmrNotificacoes.Stop()
        Me.tmrPiscarBotao.Stop()

        ' If IndicadorAtividade1 is still empty after the flag lookup, maintenance is blocked
        ' below and the tab labelling falls to its Else branch, with Indústria on the first tab.
        Dim IndicadorAtividade1 As String = ""
        Dim RegimeEspecialICMSBase As String = ""

        Call Funcoes.RecuperaFlagsTributarias(MySettingsConnectionStringCENTRALIZADOR, Me.CaixaEntrada, RegimeTributario, IndicadorAtividade1, UF, CaixaEntradaBaseRelacionaProduto, RegimeEspecialICMSBase, RegimeEspecialICMS, RegimeEspecialICMSDePara, RegimeEspecialICMS2, RegimeBenefEspICMS, CodContribuicao, False, VincularCaixaEntradaProdutosCB)

        Dim MsgBaseDiferente As Boolean
        ' And evaluates both sides; the warning appears only when a base inbox is set and differs
        ' from the current one. For example, base "0001" with current "0002" gives True, while an
        ' empty base gives False.
        MsgBaseDiferente = CaixaEntradaBaseRelacionaProduto.Trim.Length <> 0 And Me.CaixaEntrada <> CaixaEntradaBaseRelacionaProduto
        If MsgBaseDiferente = True Then
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" & CaixaEntradaBaseRelacionaProduto & ") Usada para Referenciar Todas as Demais." & vbCrLf & _
                   "Operações de Manutenção do Cadastro estarão Desabilitadas nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical, "MENSAGEM")
            ' Nothing in this method sets ManutencaoProibida back to False; both checks can fire,
            ' showing two messages.
            ManutencaoProibida = True
        End If

        ' Trim makes a value made only of spaces count as missing, and Or lets either missing
        ' value block maintenance.
        If IndicadorAtividade1.Trim.Length = 0 Or RegimeTributario.Trim.Length = 0 Then
            MsgBox("Caixa de Entrada Não Possui Indicador de Atividade ou Regime Tributário definido em seu Cadastro." & vbCrLf & _
                   "Operações de Manutenção do Cadastro estarão Desabilitadas nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical, "MENSAGEM")
            ManutencaoProibida = True
        End If

        ' UsarBaseFisicaSPED is assigned here but not read again within this method.
        UsarBaseFisicaSPED = Funcoes.UsarBaseFisicaSPED(PRD, INTE, Me.TSPED, "")

        ' This Produtos instance fills the combos below and is reused later for the
        ' CaixaEntradaDeCentralizadorFiscalAmigo check.
        Dim Produto As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)

        ' -- Populando Combos Referentes ao Cadastro de Produtos
        Call Produto.PopulaComboNCM(cmbNCMCapitulo, "")

        Call Produto.PopulaComboTipoItem(cmbTipoItem)
        Call Produto.PopulaComboIndicadorPropriedade(cmbIndicadorPropriedade)
        Call Produto.PopulaComboIndicadorApuracaoIPI(cmbIndicadorApuracaoIPI)
        ' The IPI apuration combo is filled once per regime tab: no suffix, _1 and _2.
        Call Produto.PopulaComboIndicadorApuracaoIPI(cmbIndicadorApuracaoIPI_1)
        Call Produto.PopulaComboIndicadorApuracaoIPI(cmbIndicadorApuracaoIPI_2)
        Call Produto.PopulaComboGeneroItem(cmbGeneroItem)

        ' The three blocks mirror the three regime tabs (no suffix, _1, _2). PIS and COFINS combos
        ' get "T", while IPI takes no such argument. The _SN pair below fills only the output PIS
        ' and COFINS combos.
        Call Funcoes.CriaComboTributacaoIPI(Nothing, cmbSITIPI, Nothing)
        Call Funcoes.CriaComboTributacaoPIS(Nothing, cmbSITPIS, Nothing, "T")
        Call Funcoes.CriaComboTributacaoPIS(Nothing, cmbSITPISSaida, Nothing, "T")
        Call Funcoes.CriaComboTributacaoCOFINS(Nothing, cmbSITCOFINS, Nothing, "T")
        Call Funcoes.CriaComboTributacaoCOFINS(Nothing, cmbSITCOFINSSaida, Nothing, "T")

        Call Funcoes.CriaComboTributacaoIPI(Nothing, cmbSITIPI_1, Nothing)
        Call Funcoes.CriaComboTributacaoPIS(Nothing, cmbSITPIS_1, Nothing, "T")
        Call Funcoes.CriaComboTributacaoPIS(Nothing, cmbSITPISSaida_1, Nothing, "T")
        Call Funcoes.CriaComboTributacaoCOFINS(Nothing, cmbSITCOFINS_1, Nothing, "T")
        Call Funcoes.CriaComboTributacaoCOFINS(Nothing, cmbSITCOFINSSaida_1, Nothing, "T")

        Call Funcoes.CriaComboTributacaoIPI(Nothing, cmbSITIPI_2, Nothing)
        Call Funcoes.CriaComboTributacaoPIS(Nothing, cmbSITPIS_2, Nothing, "T")
        Call Funcoes.CriaComboTributacaoPIS(Nothing, cmbSITPISSaida_2, Nothing, "T")
        Call Funcoes.CriaComboTributacaoCOFINS(Nothing, cmbSITCOFINS_2, Nothing, "T")
        Call Funcoes.CriaComboTributacaoCOFINS(Nothing, cmbSITCOFINSSaida_2, Nothing, "T")

        Call Funcoes.CriaComboTributacaoPIS(Nothing, cmbSITPISSaida_SN, Nothing, "T")
        Call Funcoes.CriaComboTributacaoCOFINS(Nothing, cmbSITCOFINSSaida_SN, Nothing, "T")

        ' -- Carga Inicial de Produtos com ANP
        Call Funcoes.CriaComboANP(cmbProdANP, True)

        ' LimpaTela runs before the visibility settings that follow, so those settings are the
        ' ones in force when the form appears.
        Call LimpaTela(sender, e)
        btnImpExp.Visible = False
        mnuInventario.Visible = False
        btnDesativarLoteProdutos.Visible = False
        btnAtualizaLoteRefVenda.Visible = False

        lblCOD_PART.Text = ""

        ' -- Habilita a manutenção dos referenciais conforme permissões de usuário
        mnuSincronizacao.Visible = False
        sepSincronizacao.Visible = False
        cmbCaixaEntrada.Visible = False
        lblCaixaEntrada.Visible = False
        btnBack.Visible = False
        btnProdutosNCMLog.Visible = False

        ' Only the exact value "S" counts; an empty or any other PRD leads to the branch that
        ' enables new-item and delete buttons.
        EfetivamenteTemPRD = False
        If PRD = "S" Then
            EfetivamenteTemPRD = True
        End If

        ' Without PRD the user may create and delete items, but not edit the SPED referential.
        ' Regime "P" disables GroupBox21 and GroupBox17, and regime "R" disables the first PIS and
        ' COFINS groups. The title gains the status text, e.g. "     (Status CAT: Não)     Regime
        ' Cumulativo" for "P".
        If EfetivamenteTemPRD = False Then
            btnExcluirItemFederal.Enabled = True
            btnExcluirItem.Enabled = True
            btnNovoItem.Enabled = True
            txtProdutoReferencialSPED.Enabled = False
            If Me.TSPED = "S" Then
                btnImpExp.Visible = True
            End If
            btnAtualizaLoteRefVenda.Visible = True

            ' -- Preenhcendo Sub-Titulo
            If RegimeTributario = "P" Then
                Me.Text = Me.Text & "     (Status CAT: Não)     Regime Cumulativo"
                GroupBox21.Enabled = False
                GroupBox17.Enabled = False
            ElseIf RegimeTributario = "R" Then
                Me.Text = Me.Text & "     (Status CAT: Não)     Regime Não Cumulativo"
                GpPisPres1.Enabled = False
                GpCofinsPres1.Enabled = False
            Else
                Me.Text = Me.Text & "     (Status CAT: Não)"
            End If

        Else
            ' With PRD, creation and deletion are disabled, the referential field is editable, and
            ' the sync menu appears only when MySettingsPermSincronizacaoCad is "S".
            btnExcluirItemFederal.Enabled = False
            btnExcluirItem.Enabled = False
            btnNovoItem.Enabled = False
            txtProdutoReferencialSPED.Enabled = True
            btnProdutosNCMLog.Visible = True

            ' -- Preenhcendo Sub-Titulo
            If RegimeTributario = "P" Then
                Me.Text = Me.Text & "     (Status CAT: Sim)     Regime Cumulativo"
            ElseIf RegimeTributario = "R" Then
                Me.Text = Me.Text & "     (Status CAT: Sim)     Regime Não Cumulativo"
            Else
                Me.Text = Me.Text & "     (Status CAT: Sim)"
            End If

            btnImpExp.Visible = True
            mnuInventario.Visible = True
            btnAtualizaLoteRefVenda.Visible = True
            ' -- Verificar Permissão de usar o Sistema Referencial de Produto para o Usuário
            If MySettingsPermSincronizacaoCad = "S" Then
                mnuSincronizacao.Visible = True
                sepSincronizacao.Visible = True
            End If

        End If

        ' -- Preenchendo Valor Defaut do Campo Data de Referencia
        Me.txtDataReferencia.Value = Now
        btnClonar.Visible = False

        ' -- Preenchendo Combos de Origem
        cmbFiltroProduto.Items.Clear()
        ' The order of these items matters: the SelectedIndex values 0, 1 and 3 used below point
        ' to PLU, EAN and "Parte Apelido:". Inserting an item ahead of them would change which
        ' filter the calling screens select.
        cmbFiltroProduto.Items.Add("Código Padrão (PLU):")
        cmbFiltroProduto.Items.Add("Código Barra (EAN):")
        cmbFiltroProduto.Items.Add("Código Escrit. SPED:")
        cmbFiltroProduto.Items.Add("Parte Apelido:")
        cmbFiltroProduto.Items.Add("Parte Descrição:")
        cmbFiltroProduto.Items.Add("Origem Mercadoria:")
        cmbFiltroProduto.Items.Add("Tipo do Item:")
        cmbFiltroProduto.Items.Add("Conta Contábil Saídas:")
        cmbFiltroProduto.Items.Add("Conta Contábil Entradas:")
        cmbFiltroProduto.Items.Add("<gerar startup>")
        cmbFiltroProduto.Items.Add("<sem ref. impostos>")
        cmbFiltroProduto.Items.Add("<sem imposto federal>")
        cmbFiltroProduto.Items.Add("<sem imposto sefaz>")
        cmbFiltroProduto.Items.Add("<sem conta contabil saídas>")
        cmbFiltroProduto.Items.Add("<sem conta contabil entradas>")
        cmbFiltroProduto.Items.Add("<somente desativados>")
        cmbFiltroProduto.Items.Add("<PLU dif. Código Escrit. Sped>")
        cmbFiltroProduto.Items.Add("<EANs Relacionados>")
        cmbFiltroProduto.Items.Add("<Tipo Item Branco>")
        cmbFiltroProduto.Items.Add("<Genero Item Divergente>")
        cmbFiltroProduto.Items.Add("<EANs Inválidos>")
        cmbFiltroProduto.Items.Add("<NCM>")
        cmbFiltroProduto.Items.Add("<EANs em Branco>")
        cmbFiltroProduto.Items.Add("<Todos>")
        cmbFiltroProduto.SelectedIndex = 0

        chkIncluirDesativados.Checked = False

        Call Funcoes.CriaComboUF(cmbUF, True)

        btnRetornar.Visible = False
        SeparadorRetornar.Visible = False
        btnCopiarProduto.Visible = False
        sepCopiarProduto.Visible = False
        ProdutoSelecionado = ""
        ProdutoReferencialSPED = ""

        ' "V" opens the form pre-filtered with ValorFiltro. From the ECF intervention screen it
        ' selects "Parte Apelido:" without running the search. Otherwise OpcaoFiltroProduto "P"
        ' picks PLU, "E" picks EAN, and anything else picks "Parte Apelido:", and btnRefresh_Click
        ' then runs the search. "C" or "I" starts a new product; any other value leaves the form
        ' idle.
        If TelaOrigemNaoMenu = "V" Then
            If VeioIntervencaoECF = True Then ' -- Veio da tela de Intervenção de Produtos de ECFs
                btnCopiarProduto.Visible = True
                sepCopiarProduto.Visible = True
                btnClonar.Visible = False
                cmbFiltroProduto.SelectedIndex = 3
                txtFiltroProduto.Text = ValorFiltro
            Else
                ' -- Veio da tela de Manutenção de ProdutosNCMsvenda
                SeparadorRetornar.Visible = True
                btnRetornar.Visible = True
                If OpcaoFiltroProduto = "P" Then
                    cmbFiltroProduto.SelectedIndex = 0
                    txtFiltroProduto.Text = ValorFiltro
                ElseIf OpcaoFiltroProduto = "E" Then
                    cmbFiltroProduto.SelectedIndex = 1
                    txtFiltroProduto.Text = ValorFiltro
                Else
                    cmbFiltroProduto.SelectedIndex = 3
                    txtFiltroProduto.Text = ValorFiltro
                End If
                Call btnRefresh_Click(sender, e)
            End If
        ElseIf TelaOrigemNaoMenu = "C" Or TelaOrigemNaoMenu = "I" Then
            Call btnNovo_Click(sender, e)

        End If

        'vai7
        If AlertaDeProdutosRevisados = "S" Then
            ' The dialog is modal, so the remaining setup waits until the user closes it; DoEvents
            ' lets the wait cursor paint before it opens.
            Dim FrmListaRevisaoProdutos As New frmProdutosRevisadosCAT
            FrmListaRevisaoProdutos.Text = "(CAT) - Produtos Revisados pelo CAT -    (" & NomeCaixaEntrada & " -" & Me.CaixaEntrada & ")"
            FrmListaRevisaoProdutos.MySettingsConnectionStringMYGASGER = MySettingsConnectionStringMYGASGER
            FrmListaRevisaoProdutos.MySettingsConnectionStringCENTRALIZADOR = MySettingsConnectionStringCENTRALIZADOR
            FrmListaRevisaoProdutos.ConnectionStringSPED = ConnectionStringSPED
            FrmListaRevisaoProdutos.NomeDatabaseSPED = NomeDatabaseSPED

            FrmListaRevisaoProdutos.UsuarioLeitura = MySettingsUsuarioLogin

            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            FrmListaRevisaoProdutos.ShowDialog()
            FrmListaRevisaoProdutos.Dispose()
        End If

        ' These four classification combos are filled only when TSPED is "S", and from the SPED
        ' connection.
        If Me.TSPED = "S" Then
            Call Funcoes.PopulaCombosTabelasPequenas(cmbDepartamento, "CadDepartamento", ConnectionStringSPED, "")
            Call Funcoes.PopulaCombosTabelasPequenas(cmbSetor, "CadSetor", ConnectionStringSPED, "")
            Call Funcoes.PopulaCombosTabelasPequenas(cmbFamilia, "CadFamilia", ConnectionStringSPED, "")
            Call Funcoes.PopulaCombosTabelasPequenas(cmbGrupo, "CadGrupo", ConnectionStringSPED, "")
        End If

        ' TabPage1 always shows the company's own activity. IndAtiv1 and IndAtiv2 hold the codes
        ' for TabPage2 and TabPage3, so 0 pairs with Indústria, 1 with Varejo and 2 with Atacado
        ' in every branch. For example, indicator "2" gives Atacado, Indústria (0), Varejo (1).
        If IndicadorAtividade1 = "1" Then
            IndAtiv1 = "0"
            IndAtiv2 = "2"
            TabPage1.Text = "Varejo"
            TabPage2.Text = "Indústria"
            TabPage3.Text = "Atacado"
            TabPage7.Text = "Simples Nacional"
        ElseIf IndicadorAtividade1 = "2" Then
            IndAtiv1 = "0"
            IndAtiv2 = "1"
            TabPage1.Text = "Atacado"
            TabPage2.Text = "Indústria"
            TabPage3.Text = "Varejo"
            TabPage7.Text = "Simples Nacional"
        Else
            IndAtiv1 = "1"
            IndAtiv2 = "2"
            TabPage1.Text = "Indústria"
            TabPage2.Text = "Varejo"
            TabPage3.Text = "Atacado"
            TabPage7.Text = "Simples Nacional"
        End If

        ' This block must stay after the PRD branch and the sync permission check, because it
        ' hides items those steps may have just made visible.
        If EstaServidorHistorico = "S" Then

            btnManutencaoTabelasInventario.Visible = False

            btnStartup.Visible = False
            btnRevisaoTributaria.Visible = False
            btnGerarCadastro.Visible = False
            btnDivergenciaNCMProdNFE.Visible = False
            btnConsistencias.Visible = False
            mnuInventario.Visible = False
            btnImpExp.Visible = False

            btnCopiarProduto.Visible = False
            sepCopiarProduto.Visible = False

            mnuSincronizacao.Visible = False
            sepSincronizacao.Visible = False
            LabelRodape2.Visible = False
            LabelRodape3.Visible = False
            LabelRodape4.Visible = False
            LabelRodape6.Visible = False

        End If

        ' With TSPED "S" the PLU swap button and its separator are hidden.
        If Me.TSPED = "S" Then
            sepTrocaDePLUDePara.Visible = False
            btnTrocaDePLUDePara.Visible = False

        End If

        ' -- Habilitando Campo de CST de PIS Geral das Tabs para Novo Perfil - LP
        GpPisPres1.Size = New Size(263, 65)
        txtCSTPisLP.Visible = True
        txtCSTPisSaidasLP.Visible = True
        lblCSTPisLP.Visible = True
        lblCSTPisSaidasLP.Visible = True

        GpPisPres2.Size = New Size(263, 65)
        txtCSTPISLP1.Visible = True
        txtCSTPISSaidasLP1.Visible = True
        lblCSTPISLP1.Visible = True
        lblCSTPISSaidasLP1.Visible = True

        GpPisPres3.Size = New Size(263, 65)
        txtCSTPisLP2.Visible = True
        txtCSTPisSaidasLP2.Visible = True
        lblCSTPisLP2.Visible = True
        lblCSTPisSaidasLP2.Visible = True

        GpCofinsPres1.Size = New Size(263, 65)
        txtCSTCofinsLP.Visible = True
        txtCSTCofinsSaidasLP.Visible = True
        lblCSTCOFINSLP.Visible = True
        lblCSTCOFINSSaidasLP.Visible = True

        GpCofinsPres2.Size = New Size(263, 65)
        txtCSTCofinsLP1.Visible = True
        txtCSTCOFINSSaidasLP1.Visible = True
        lblCSTCofinsLP1.Visible = True
        lblCSTCofinsSaidasLP1.Visible = True

        GpCofinsPres3.Size = New Size(263, 65)
        txtCSTCofinsLP2.Visible = True
        txtCSTCOFINSSaidasLP2.Visible = True
        lblCSTCOFINSLP2.Visible = True
        lblCSTCOFINSSaidasLP2.Visible = True

        ' The DataSet is created before the timer starts. The tick handler is then called once
        ' directly, so the first notification check runs at once instead of after the first
        ' interval.
        ProdutosNotificacoesImp = New DataSet

        ' Iniciar atendimento às notificações
        Me.tmrNotificacoes.Start()
        Call tmrNotificacoes_Tick(Me.tmrNotificacoes, e)

        ' -- vai108
        btnAtalhoTelaSolicitacaoProdutos.Visible = False
        sepAtalhoTelaSolicitacaoProdutos.Visible = False
        ' The shortcut to the product request screen is shown only when this check returns True
        ' for the current inbox.
        If Produto.CaixaEntradaDeCentralizadorFiscalAmigo(MySettingsIDCentralizador, Me.CaixaEntrada) = True Then
            btnAtalhoTelaSolicitacaoProdutos.Visible = True
            sepAtalhoTelaSolicitacaoProdutos.Visible = True
        End If

        'tuning16 - início
        Dim CodRobo As String = "N"
        ' CodRobo starts at "N", so the SPEDSINC status is queried only if
        ' VerificaHabilitacaoRobos changes it. The query uses the base inbox rather than
        ' Me.CaixaEntrada, and a status of "D" shows the stopped warning.
        Call Funcoes.VerificaHabilitacaoRobos(MySettingsConnectionStringMYGASGER, Centralizador, Me.CaixaEntrada, CodRobo)
        If CodRobo <> "N" Then
            Dim StatusTorrorexSpedSinc As String = ""
            Dim TokenTORROREXSpedSinc As String = ""
            Dim URIRFDSpedSinc As String = ""
            Dim IntervaloTORROREXSpedSinc As String = ""
            Call Funcoes.GestaoStatusTORROREXSpedSinc(ConnectionStringSPED, CaixaEntradaBaseRelacionaProduto, "O", StatusTorrorexSpedSinc, TokenTORROREXSpedSinc, URIRFDSpedSinc, IntervaloTORROREXSpedSinc, "")
            If StatusTorrorexSpedSinc = "D" Then

                Dim PacoteMsg As String = ""

                PacoteMsg = "O SPEDSINC encontra-se PARADO."
                PacoteMsg = PacoteMsg & vbCrLf
                PacoteMsg = PacoteMsg & "A sincronização de Produtos, assim como qualquer outro processo feito por ele está interrompida."
                PacoteMsg = PacoteMsg & vbCrLf
                PacoteMsg = PacoteMsg & "Ative-o novamente acessando a tela de sincronização."

                MsgBox(PacoteMsg, MsgBoxStyle.Critical, "ATENÇÃO!")

            End If
        End If
        'tuning16 - fim

        GpPautaFederal.Visible = False
        ' The referential log control is visible exactly when PRD is "S".
        If PRD = "S" Then
            LogReferenciais.Visible = True
        Else
            LogReferenciais.Visible = False
        End If

        ' -- Liberando Checagem de Produto Essencial
        chkProdutoEssencial.Visible = False
        ' The essential-product check box is hidden unless this inbox check returns True.
        If Funcoes.VerificaCaixaEntradaDormenia(MySettingsConnectionStringMYGASGER, Me.CaixaEntrada) = True Then
            chkProdutoEssencial.Visible = True
        End If

        ' -- Liberando Acesso ao Checkbox - Insumo e Consumo não gera Crédito de ICMS
        chkProdInsConsICMS.Visible = False
        ' The insumo/consumo ICMS check box follows the same pattern, using the SPED connection.
        If Funcoes.VerificaProdutoInsumoConsumoCreditoICMS(ConnectionStringSPED, Me.CaixaEntrada) = True Then
            chkProdInsConsICMS.Visible = True
        End If


        lblViaPlan.Visible = False

        '// Se o Regime não for Simpes Nacional (3), retiro as abas Simples Nacional

        If RegimeTributario <> "S" Then

            ' The check assumes the Simples Nacional page sits at index 3 in both tab controls;
            ' reordering pages in the designer would remove a different tab.
            TabReg.TabPages.RemoveAt(3)
            TabControl1.TabPages.RemoveAt(3)

        End If

        chkBeneficioEspecial.Text = ""
        chkBeneficioEspecial.Visible = False
        bntBeneficioEspecial.Visible = False

        '// Habiltando check e após no Botão de Beneficio Especial para alguns UFs
        '// RJ decreto 38.398
        '// MG Anexo IIII do RICMS-MG

        If UF.ToString = "RJ" Then
            chkBeneficioEspecial.Text = "Beneficio Especial Decreto 38.398"
            chkBeneficioEspecial.Visible = True
            bntBeneficioEspecial.Visible = False
        ElseIf UF.ToString = "MG" Then
            chkBeneficioEspecial.Text = "Benef. Esp. Anexo I do RICMS/MG"
            chkBeneficioEspecial.Visible = True
            bntBeneficioEspecial.Visible = True
        End If

        chkInterSaidas.Visible = False
        'vai130
        Call Funcoes.CriaComboUF(cmbFiltroUFOrigem, True)
        Call Funcoes.CriaComboUF(cmbFiltroUFDestino, True)

    End Sub

#Region " -- Controles de Cabeçalho Justificado "

    ''' <summary>
    ''' DoEvents processes pending window messages before the form is closed and then disposed.
    ''' </summary>
    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click

        Application.DoEvents()

        ' -- Fechando Formulário
        Me.Close()
        Me.Dispose()
    End Sub

#End Region

End Class

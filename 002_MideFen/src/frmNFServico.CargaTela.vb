' Handles the service-invoice screen's startup, keyboard shortcuts, exit and list refresh. On load
' it fixes the competence date, either locked to the chosen historical year or taken from the open
' period that TSPEDCompetencia reports. It then fills the lookup combos and, outside historical
' mode, calls btnNovo_Click. Activation picks up a competence and document type left in the INI
' file, clears them and calls btnRefresh_Click. That method clears the screen, fills DataGridView1
' through RFDNFS from the current filters and selects the first row. PerguntarSalvar is shared
' state: refresh resets it and exit asks for confirmation while it is set.
Partial Public Class frmNFServico
    Inherits System.Windows.Forms.Form

    Public WithEvents mnuCompetencia As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuAbrirCompetencia As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFecharCompetencia As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripTextBox1 As System.Windows.Forms.ToolStripTextBox
    Public WithEvents lblStatusCompetencia As System.Windows.Forms.ToolStripLabel
    Public WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents btnBuscaServico As System.Windows.Forms.Button
    Public WithEvents pnl_DT_PGTO As System.Windows.Forms.Panel
    Public WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents btnPrefeituraNFSWebService As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents btnAberturaWST As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents btnFechamentoWST As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents btnRetificacaoWST As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents btnEnviarWST As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents btnExportarServTomados_Novo As System.Windows.Forms.ToolStripMenuItem

    Private Sub frmNFServico_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated

        ' The INI file sits in the application's base directory, and this form both reads and
        ' writes it.
        Dim INI As String = System.AppDomain.CurrentDomain.BaseDirectory() & "TORROREX.INI"
        Dim TipoDOC As String
        Dim Data As String

        Data = Funcoes.INIRead(INI, "MALOTE", "CompetenciaVindaMalote", "")

        TipoDOC = Funcoes.INIRead(INI, "MALOTE", "TipoDOC", "")

        ' An empty value means nothing is pending, so activation does nothing. A non-date value
        ' makes CDate throw, and this handler does not catch it.
        If Data.Trim.Length <> 0 Then

            Me.txtCompetencia.Value = CDate(Data)

            ' Any other TipoDOC leaves the operation type as it is. A missing text makes
            ' FindString return -1, which clears the selection.
            If TipoDOC = "NFSE" Then
                Me.cmbTipoOperacao.SelectedIndex = Me.cmbTipoOperacao.FindString("0-Serviço Contratado")
            ElseIf TipoDOC = "NFSS" Then
                Me.cmbTipoOperacao.SelectedIndex = Me.cmbTipoOperacao.FindString("1-Serviço Prestado")
            End If

            ' Activated fires each time the form regains focus. Blanking both keys makes the
            ' handoff one-shot; otherwise every refocus would reset the competence and reload the
            ' list.
            Funcoes.INIWrite(INI, "MALOTE", "CompetenciaVindaMalote", "")
            Funcoes.INIWrite(INI, "MALOTE", "TipoDOC", "")

            btnRefresh_Click(Me.btnRefresh, e)

        End If

    End Sub

    Private Sub frmNF1Entrada_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Ctrl+N, Ctrl+S, Ctrl+E and Ctrl+F run the same handlers as the matching toolbar buttons.
        If e.Control = True Then

            If e.KeyCode = Keys.N Then
                btnNovo_Click(Me.btnNovo, e)

            ElseIf e.KeyCode = Keys.S Then
                btnSalvar_Click(Me.btnSalvar, e)

            ElseIf e.KeyCode = Keys.E Then
                btnExcluir_Click(Me.btnExcluir, e)

            ElseIf e.KeyCode = Keys.F And Keys.ControlKey Then
                btnProcurar_Click(Me.btnProcurar, e)

            End If

        End If

    End Sub

    Sub frmNFE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' In historical-server mode the options button is hidden.
        If MySettingsEstaServidorHistorico = "S" Then
            btnOpcoes.Visible = False
        End If

        ' In historical mode with a non-zero year Y, the picker's value and minimum become 01/01/Y
        ' and its maximum 31/12/Y, so only that year can be chosen. The strings are day-first, so
        ' CDate reads them as intended only under a day-first culture.
        If MySettingsEstaServidorHistorico = "S" And Val(MySettingsExercicioEscolhido) <> 0 Then
            Me.txtCompetencia.Value = CDate("01/01/" & MySettingsExercicioEscolhido)
            Me.txtCompetencia.MinDate = CDate("01/01/" & MySettingsExercicioEscolhido)
            Me.txtCompetencia.MaxDate = CDate("31/12/" & MySettingsExercicioEscolhido)
        Else
            ' The fallback is the first day of the current month. It is kept in CompetenciaInicial
            ' but is not written to the picker here.
            CompetenciaInicial = "01/" & Format(Now(), "MM/yyyy")

            Dim ExercicioAberto As String = ""
            Dim PeriodoAberto As String = ""

            Dim oTSPED As New TSPEDCompetencia(MySettingsConnectionStringCENTRALIZADOR)

            oTSPED.CompetenciaAtual(Me.CaixaEntrada, ExercicioAberto, PeriodoAberto)

            ' "00" or "0000" counts as no open period, and the picker keeps its current value.
            ' Period 03 of exercise Y gives 01/03/Y.
            If Not (PeriodoAberto = "00" Or ExercicioAberto = "0000") Then
                CompetenciaInicial = "01/" & PeriodoAberto & "/" & ExercicioAberto
                Me.txtCompetencia.Value = CompetenciaInicial
            End If
        End If

        ' This runs before CriaTabela_435, which receives RegimeTributario.
        Funcoes.RecuperaFlagsTributarias(MySettingsConnectionStringCENTRALIZADOR, Me.CaixaEntrada, _
                                 RegimeTributario, IndAtiv, UF, CaixaEntradaBaseRelacionaProduto, Perfil, RegimeEspecialICMS, RegimeEspecialICMSDePara, RegimeEspecialICMS2, RegimeBenefEspICMS, CodContribuicao, False, VincularCaixaEntradaProdutosCB)

        cmbCodContribuicao.Enabled = False
        cmbCodCred.Enabled = False

        ' The notes grid builds its columns from its data source. The items grid relies on columns
        ' that are already defined.
        DataGridView1.AutoGenerateColumns = True
        DataGridItens.AutoGenerateColumns = False

        ' NFServico takes its year and month from txtCompetencia, so the competence has to be
        ' settled above first.
        Dim oNFServico As New NFServico(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, txtCompetencia.Value.Year, txtCompetencia.Value.Month, Me.CaixaEntrada, Me.TSPED)

        oNFServico.CriaTabelaIndicadorTipoOperacaoA100(cmbIND_OPER)
        oNFServico.CriaTabelaIndicadorEmitenteDocFiscalA100(cmbIND_EMIT)
        oNFServico.CriaTabelaCodigoSituacaoDocFiscalA100(cmbCOD_SIT)

        oNFServico.CriaTabelaIndicadorTipoPagamentoA100(cmbIND_PGTO)

        Funcoes.CriaTabela_435(cmbCodContribuicao, True, RegimeTributario)

        Municipio = oNFServico.MunicipioCaixaEntrada(Me.CaixaEntrada)

        Dim Tabela As New Tabelas

        Funcoes.CriaTabela_436(cmbCodCred, True)

        'Tipo Operação
        cmbTipoOperacao.Items.Clear()
        ' The leading digit matters. Refresh passes the first character as the operation code, and
        ' activation finds these exact texts with FindString.
        cmbTipoOperacao.Items.Add("0-Serviço Contratado")
        cmbTipoOperacao.Items.Add("1-Serviço Prestado")
        cmbTipoOperacao.SelectedIndex = 0

        'TABELA 12.4.8 DO SPED FISCAL
        Me.cmbOrigemInformacao.Items.Clear()
        ' The blank first entry means no origin filter. Refresh derives the filter code from the
        ' chosen text.
        Me.cmbOrigemInformacao.Items.Add("")
        Me.cmbOrigemInformacao.Items.Add("Digitado por Usuário")
        Me.cmbOrigemInformacao.Items.Add("GISS")
        Me.cmbOrigemInformacao.Items.Add("NFTS - SP/SP")
        Me.cmbOrigemInformacao.Items.Add("NFS  - SP/SP")
        Me.cmbOrigemInformacao.SelectedIndex = 0

        'TABELA 3.4.7 DO SPED FISCAL
        Me.cmbCOD_ATIV_ECON.Items.Clear()
        ' Each entry starts with an eight-digit code before the hyphen. The blank entry allows no
        ' code.
        Me.cmbCOD_ATIV_ECON.Items.Add("")
        Me.cmbCOD_ATIV_ECON.Items.Add("00000010-Exclusivamente de serviços de Tecnologia da Informação (TI) - 2,5%")
        Me.cmbCOD_ATIV_ECON.Items.Add("00000011-Que se dedicam a serviços de Tecnologia da Informação (TI) e a outras - 2,5%")
        Me.cmbCOD_ATIV_ECON.Items.Add("00000020-Exclusivamente de serviços de Tecnologia da Informação e Comunicação (TIC) - 2,5%")
        Me.cmbCOD_ATIV_ECON.Items.Add("00000021-Que se dedicam a serviços de Tecnologia da Informação e Comunicação (TIC) e a outras - 2,5%")
        Me.cmbCOD_ATIV_ECON.Items.Add("00000025-De TI e TIC referentes a: I, II, IIIIV, V, VI, VII, VIII - 2,0%")
        Me.cmbCOD_ATIV_ECON.Items.Add("00000030-Serviços de call center - 2,0%")
        Me.cmbCOD_ATIV_ECON.Items.Add("00000040-Do setor hoteleiro enquadradas na subclasse 5510-8/01 (Hotéis e Pousadas) - 2,0%")
        Me.cmbCOD_ATIV_ECON.Items.Add("00000050-Exerçam atividades de concepção, desenv. ou projeto de circuitos integrados - 2,0%")
        Me.cmbCOD_ATIV_ECON.Items.Add("00000060-Serviços de transporte rodoviário coletivo de passageiros - 2,0%")
        Me.cmbCOD_ATIV_ECON.Items.Add("00000070-manutenção e reparação de aeronaves, motores, componentes e equipamentos correlato - 1,0%")
        Me.cmbCOD_ATIV_ECON.Items.Add("00000080-Empresas de manutenção e reparação de embarcações - 1,0%")
        Me.cmbCOD_ATIV_ECON.Items.Add("00000091-Empresas do setor de construção civil, enquadradas no grupo 412 da CNAE 2.0 - 2,0%")
        Me.cmbCOD_ATIV_ECON.Items.Add("00000092-Empresas do setor de construção civil, enquadradas no grupo 432 da CNAE - 2,0%")
        Me.cmbCOD_ATIV_ECON.Items.Add("00000093-Empresas do setor de construção civil, enquadradas no grupo 433 da CNAE - 2,0%")
        Me.cmbCOD_ATIV_ECON.Items.Add("00000094-Empresas do setor de construção civil, enquadradas no grupo 439 da CNAE - 2,0%")
        Me.cmbCOD_ATIV_ECON.Items.Add("00009999-Código Genérico - Serviços - 0,0%")

        ' In historical mode the payment-date panel keeps its designer visibility and
        ' btnNovo_Click is not called.
        If MySettingsEstaServidorHistorico = "S" Then
            'Nao exibe o botao Salvar
        Else
            Me.pnl_DT_PGTO.Visible = True
            btnNovo_Click(sender, e)
        End If


    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click

        ' Confirmation is asked only while PerguntarSalvar is True. Answering No keeps the form
        ' open.
        If PerguntarSalvar = True Then
            If MsgBox("Nota Fiscal Não Foi Salva! Deseja Sair Assim Mesmo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        Me.Close()
    End Sub

    Public Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click

        ' LimpaTela runs outside the Try, so its exceptions bypass the message box and cursor
        ' reset below.
        LimpaTela()

        Try

            Me.Cursor = Cursors.WaitCursor

            Dim oNF1EntradaTORROREX As New RFDNFS(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, Me.CaixaEntrada)
            ' The origin code is the text's first character, except texts starting "NFS", which
            ' map to "A". So "GISS" gives "G", "NFTS - SP/SP" gives "N", "NFS  - SP/SP" gives "A",
            ' and the blank entry gives "".
            oNF1EntradaTORROREX.PopulaGridNotasA100(DataGridView1, Mid(cmbTipoOperacao.Text, 1, 1), BaseSPED, chkFiltroComRetencaoNaoInformada.Checked, chkFiltroSomenteComINSS.Checked, chkFiltroSomentePessoaFisica.Checked, chkFiltroSomenteComIRRF.Checked, chkFiltroSomenteComPCC.Checked, IIf(Mid(cmbOrigemInformacao.Text, 1, 3) = "NFS", "A", Mid(cmbOrigemInformacao.Text, 1, 1)), NumeroEspecifico, txtCompetencia.Value.Year, txtCompetencia.Value.Month)

            FormataDataGrid(False)

            ' With no rows, the screen stays as LimpaTela left it. Otherwise the first row is
            ' highlighted and Seleciona_Linha loads its details.
            If DataGridView1.Rows.Count > 0 Then
                DataGridView1.Rows(0).Selected = True
                Seleciona_Linha(0)
            End If

            ' This is reached only after a successful load, so the freshly loaded screen counts as
            ' having nothing to save. On an exception the flag keeps its previous value.
            PerguntarSalvar = False

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            ' The cursor is restored whether or not the load failed.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class

Partial Public Class frmNF1Entrada
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Activated fires every time the form regains focus, not only on first display, so the INI
    ''' keys act as a one-shot request that is consumed once it has been read.
    ''' </summary>
    Private Sub frmNF1Entrada_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' BaseDirectory normally ends with a path separator, so this points at the INI file next
        ' to the executable.
        Dim strFileINI As String = System.AppDomain.CurrentDomain.BaseDirectory & "TORROREX.INI"

        ' The empty default means a missing key is treated the same as a key with no pending
        ' month.
        Dim strCompetencia As String = Funcoes.INIRead(strFileINI, "MALOTE", "CompetenciaVindaMalote", "")
        Dim strTipoDOC As String = Funcoes.INIRead(strFileINI, "MALOTE", "TipoDOC", "")

        If strCompetencia.Trim.Length <> 0 Then
            ' The string is converted implicitly to a date, so it must be in a form the current
            ' culture can parse.
            txtCompetencia.Value = strCompetencia
            cmbModeloDocumentoFiltro.SelectedIndex = cmbModeloDocumentoFiltro.FindString("<todos>")
            ' The keys are cleared before the refresh. Otherwise every later focus change would
            ' reload the list and, through LimpaTela, wipe the record being edited.
            Funcoes.INIWrite(strFileINI, "MALOTE", "CompetenciaVindaMalote", "")
            Funcoes.INIWrite(strFileINI, "MALOTE", "TipoDOC", "")
            btnRefresh_Click(btnRefresh, e)
        End If

    End Sub

    ''' <summary>
    ''' A form's KeyDown sees keys typed into child controls only when KeyPreview is enabled on the
    ''' form.
    ''' </summary>
    Private Sub frmNF1Entrada_KeyDown(ByVal sender As Object, _
 ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.Control Then

            If e.KeyCode = Keys.N Then

                ' The button handlers are called directly with the KeyEventArgs, so Ctrl+N, Ctrl+S
                ' and Ctrl+E behave exactly like clicks.
                btnNovo_Click(btnNovo, e)

            ElseIf e.KeyCode = Keys.S Then

                btnSalvar_Click(btnSalvar, e)

            ElseIf e.KeyCode = Keys.E Then

                btnExcluir_Click(btnExcluir, e)

            End If

        End If
    End Sub

    ''' <summary>
    ''' The order matters: settings defaults, then the lookup combos, then the CFOP check that may
    ''' abort, then a new blank record, then user-based buttons, and finally the unsaved flag is
    ''' cleared.
    ''' </summary>
    Private Sub frmNFE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The list grid builds its columns from the query result, and FormataDataGrid looks them
        ' up by name. The items grid does not generate columns automatically.
        DataGridView1.AutoGenerateColumns = True
        DataGridItens.AutoGenerateColumns = False
        pnlMod01.Visible = False
        btnOpcoes.Visible = True
        btnImpMod01.Visible = False
        btnImpECF.Visible = False

        If My.Settings.leiauteConsultaCadastro.Trim.Length = 0 Then
            My.Settings.leiauteConsultaCadastro = "2.00"
        End If

        ' When no XML folder is set, C:\Temp and then C:\Temp\XMLRascunho are created if absent,
        ' and the second path becomes the setting.
        If My.Settings.PathNFeXML.Trim.Length = 0 Then

            My.Settings.PathNFeXML = "C:\Temp"
            If System.IO.Directory.Exists(My.Settings.PathNFeXML) = False Then
                System.IO.Directory.CreateDirectory(My.Settings.PathNFeXML)
            End If

            My.Settings.PathNFeXML = My.Settings.PathNFeXML & "\XMLRascunho"
            If System.IO.Directory.Exists(My.Settings.PathNFeXML) = False Then
                System.IO.Directory.CreateDirectory(My.Settings.PathNFeXML)
            End If

        End If

        ' The month field starts on day 1 of the current month in day-first order. For example,
        ' month 3 gives "01/03/" followed by the four-digit year.
        txtCompetencia.Value = "01/" & Format(Now.Month, "00") & "/" & Format(Now.Year, "0000")

        ' Builds a two-entry list whose captions carry the codes "0" and "1", then binds it to
        ' cmbC112_COD_DA.
        Dim objC112_COD_DA As New ComboItem
        objC112_COD_DA.add("0-Documento Estadual Arrecadação", "0")
        objC112_COD_DA.add("1–GNRE", "1")
        objC112_COD_DA.Bind(cmbC112_COD_DA)

        Funcoes.CriaComboUF(cmbUF, False)

        Funcoes.CriaComboCFOP(cmbCFOP, "S", False, My.Settings.ConnectionStringDB)

        ' An empty CFOP combo means the lookup table returned nothing. The user is told which tool
        ' loads it, and the form closes instead of continuing.
        If cmbCFOP.Items.Count = 0 Then

            MsgBox("Tabela de CFOP Não Atualizada. Entre No GDFE (Centralizador) no Menu Arquivos / Ferramentas e Execute a Opção 'Atualizar Tabela de CFOPs'", MsgBoxStyle.Critical, "MENSAGEM")

            btnSair_Click(sender, e)

        Else

            ' The leading blank entry lets the consumption class stay empty.
            Me.cmbCOD_CONS.Items.Clear()
            Me.cmbCOD_CONS.Items.Add("  ")
            Me.cmbCOD_CONS.Items.Add("01-Comercial")
            Me.cmbCOD_CONS.Items.Add("02-Consumo Próprio")
            Me.cmbCOD_CONS.Items.Add("03-Iluminação Pública")
            Me.cmbCOD_CONS.Items.Add("04-Industrial")
            Me.cmbCOD_CONS.Items.Add("05-Poder Público")
            Me.cmbCOD_CONS.Items.Add("06-Residencial")
            Me.cmbCOD_CONS.Items.Add("07-Rural")
            Me.cmbCOD_CONS.Items.Add("08-Serviço Público")

            Funcoes.CriaComboNaturezaOperacao(cmbNaturezaOperacao)

            Funcoes.CriaComboModeloDocumento(cmbModeloDocumento)

            Funcoes.CriaComboIND_FRT(cmbIND_FRT)
            ' The list is filled and then deselected, so a new record starts with no freight
            ' indicator chosen.
            cmbIND_FRT.SelectedIndex = -1

            optEmitente.Visible = False
            optDestinatario.Visible = False
            optTerceiros.Visible = False
            optSemFrete.Visible = False

            'Filtro Modelo
            cmbModeloDocumentoFiltro.Items.Clear()

            Dim objcmbModeloDocumentoFiltro As New ComboItem
            cmbModeloDocumentoFiltro.Items.Add("<todos>")
            cmbModeloDocumentoFiltro.Items.Add("01-NF Entrada (mod. 01)")
            cmbModeloDocumentoFiltro.Items.Add("01-NF Saída (mod. 01)")
            cmbModeloDocumentoFiltro.Items.Add("06-NF/Cta. Energ. Eletr. (mod. 06)")
            cmbModeloDocumentoFiltro.Items.Add("07-NF Serv. Transp. (mod. 07)")
            cmbModeloDocumentoFiltro.Items.Add("08-CTRC (mod. 08)")
            cmbModeloDocumentoFiltro.Items.Add("21-NF Serv. Comunic. (mod. 21)")
            cmbModeloDocumentoFiltro.Items.Add("22-NF Serv. Telecom. (mod. 22)")
            cmbModeloDocumentoFiltro.Items.Add("28-NF/Cta. Gás (mod. 28)")
            cmbModeloDocumentoFiltro.Items.Add("29-NF/Cta. Água (mod. 29)")
            cmbModeloDocumentoFiltro.SelectedIndex = 0

            cmbC113_COD_MOD.Items.Clear()

            Dim objcmbC113_COD_MOD As New ComboItem

            cmbC113_COD_MOD.Items.Add("01-NF Entrada (mod. 01)")
            cmbC113_COD_MOD.Items.Add("01-NF Saída (mod. 01)")
            cmbC113_COD_MOD.Items.Add("06-NF/Cta. Energ. Eletr. (mod. 06)")
            cmbC113_COD_MOD.Items.Add("07-NF Serv. Transp. (mod. 07)")
            cmbC113_COD_MOD.Items.Add("08-CTRC (mod. 08)")
            cmbC113_COD_MOD.Items.Add("21-NF Serv. Comunic. (mod. 21)")
            cmbC113_COD_MOD.Items.Add("22-NF Serv. Telecom. (mod. 22)")
            cmbC113_COD_MOD.Items.Add("28-NF/Cta. Gás (mod. 28)")
            cmbC113_COD_MOD.Items.Add("29-NF/Cta. Água (mod. 29)")

            ' A new record is started only after every combo it might touch has been filled.
            btnNovo_Click(sender, e)

            ' btnOpcoes is already visible from the start, so authorization only changes whether
            ' the two import buttons appear.
            If Funcoes.UsuarioInternoAutorizado(My.Settings.UsuarioLogin, My.Settings.AdminUser) = True Then
                btnOpcoes.Visible = True
                btnImpMod01.Visible = True
                btnImpECF.Visible = True
            End If

            lblStatus.Text = ""

            ' With a maximum of 0 the bar shows empty until some operation sets a range.
            ProgressBar1.Minimum = 0
            ProgressBar1.Maximum = 0
            ProgressBar1.Value = 0

            ' When PRD is "N", the product filter group is hidden.
            If PRD = "N" Then
                'Esconde grid de produtos
                grpFiltroProduto.Visible = False
            End If

            ' The flag is cleared after all defaults are set, so closing immediately after opening
            ' does not ask about saving.
            PerguntarSalvar = False

            ' The decimal comma matches the day-first formatting used elsewhere on the form.
            txtVlrTotalManual.Text = "0,00"

        End If

    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click

        ' The user is asked only when the flag marks unsaved changes. Answering No returns and
        ' keeps the form open.
        If PerguntarSalvar = True Then
            If MsgBox("Nota Fiscal Não Foi Salva! Deseja Sair Assim Mesmo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = vbNo Then
                Return
            End If
        End If

        Me.Close()

    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click

        ' Any record being edited is cleared, and its unsaved flag reset, before the list reloads.
        LimpaTela(sender, e)

        Dim dtDataInicial As String = ""
        Dim dtDataFinal As String = ""

        dtDataInicial = "01/" & Format(txtCompetencia.Value, "MM/yyyy")
        ' The last day of the month is found by adding one month and subtracting one day.
        ' "01/02/yyyy" becomes "01/03/yyyy" and then the 28th or 29th of February, depending on
        ' the leap year. CDate parses with the current culture, so the day-first text needs a
        ' day-first culture, and the resulting date is stored back as culture-formatted text.
        dtDataFinal = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, CDate(dtDataInicial)))

        Try

            Me.Cursor = Cursors.WaitCursor

            Dim objFaturamento As New NF1Entrada(My.Settings.ConnectionStringDB, Identificacao, My.Settings.UsuarioLogin)
            objFaturamento.PopulaGridNotas(Me.DataGridView1, Me.cmbModeloDocumentoFiltro.Text, NumeroEspecifico, dtDataInicial, dtDataFinal)
            ' Formatting must follow population because it addresses the generated columns by
            ' name. A missing column throws and is reported by the Catch below.
            FormataDataGrid()
            Dim strmsg As String = ""
            ' The message states which date the query filtered on: the apuração entry date for
            ' every filter except "01-NF Saída (mod. 01)", and the emission date for that one.
            If cmbModeloDocumentoFiltro.Text <> "01-NF Saída (mod. 01)" Then
                strmsg = "As Data de Entrada para Apuração foram Consideradas no Período acima."
            Else
                strmsg = "As Data de Emissão foram Consideradas no Período acima."
            End If
            MsgBox(strmsg, MsgBoxStyle.Exclamation, "MENSAGEM")
        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            ' The Finally restores the cursor whether loading succeeded or failed.
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Returns the screen to a blank, editable record. sender and e are not used.
    ''' </summary>
    Private Sub LimpaTela(ByVal sender As System.Object, ByVal e As System.EventArgs)

        PerguntarSalvar = False

        txtDataEmissao.Value = Now
        txtSerie.Text = ""
        txtNumero.Text = ""
        ' The remembered series, number and issuer CNPJ are cleared, so no earlier record's key
        ' carries over.
        SerieAnterior = ""
        NumeroAnterior = ""
        CNPJCPFEmitenteAnterior = ""
        ' The order matters here: the entry date copies the emission date, and the apuração date
        ' then copies the entry date.
        txtDataEntradaSaida.Text = txtDataEmissao.Value
        txtDataEntradaSaidaApuracao.Text = txtDataEntradaSaida.Text
        txtCnpjCpf.Text = ""
        ' Checking optE raises optE_CheckedChanged, which switches the date label to "Data
        ' Entrada:".
        optE.Checked = True
        grpTpNF.Enabled = True

        cmbCFOP.SelectedIndex = -1
        cmbModeloDocumento.SelectedIndex = -1
        cmbNaturezaOperacao.SelectedIndex = -1

        optEmitente.Checked = True

        optI.Checked = True
        txtMotivoCancelamento.Text = ""
        txtCondicaoPagto.Text = ""
        txtSuframa.Text = ""
        optAvista.Checked = True
        cmbCOD_CONS.SelectedIndex = -1

        txtRazaoSocial.Text = ""
        txtEndereco.Text = ""
        txtNro.Text = ""
        txtBairro.Text = ""
        txtComplemento.Text = ""
        txtTelefone.Text = ""
        txtCodigoCidade.Text = ""
        txtCidade.Text = ""
        ' The country is fixed to 1058/Brasil, and both fields are locked against editing.
        txtCodigoPais.Text = "1058"
        txtPais.Text = "Brasil"
        txtCodigoPais.Enabled = False
        txtPais.Enabled = False
        txtCep.Text = ""
        txtIE.Text = ""
        txtIESubst.Text = ""

        txtTransportador.Text = ""
        txtEnderecoTransp.Text = ""
        txtUFTransp.Text = ""
        txtPlacaTransp.Text = ""
        txtUFPlaca.Text = ""
        txtANTTPlaca.Text = ""
        txtCGCTransp.Text = ""
        txtIETransp.Text = ""
        txtCidadeTransp.Text = ""
        txtQtdeVolume.Text = ""
        txtNumeroVolume.Text = ""
        txtEspecieVolume.Text = ""
        txtPesoLiquido.Text = ""
        txtPesoBruto.Text = ""
        txtMarcaVolume.Text = ""

        txtObsFisco.Text = ""
        txtCodObsFisco.Text = ""
        txtObsContribuinte.Text = ""

        cmbUF.SelectedValue = "SP"
        txtBaseICMS.Text = ""
        txtBaseICMSSubs.Text = ""
        txtValorICMS.Text = ""
        txtValorICMSSubs.Text = ""
        txtTotalProduto.Text = ""
        txtTotalIPI.Text = ""
        txtValorFrete.Text = ""
        txtValorSeguro.Text = ""
        txtValorOutras.Text = ""
        txtDesconto.Text = ""
        txtValorTotal.Text = ""
        txtVlrTotalManual.Text = ""
        'Nota de conhecimento
        txtBaseIRRF.Text = ""
        txtValorRetidoIRRF.Text = ""
        txtValorRetidoPIS.Text = ""
        txtValorRetidoCOFINS.Text = ""
        txtValorRetidoCSLL.Text = ""
        txtBaseRetidoPrev.Text = ""
        txtValorRetidoPrev.Text = ""
        'Honorario
        txtTotalServicos.Text = ""
        txtValorISS.Text = ""

        ' DataSource is detached first because a DataGridView refuses Rows.Clear while it is
        ' data-bound. The columns are then removed so they can be rebuilt.
        DataGridItens.DataSource = Nothing
        DataGridItens.Rows.Clear()
        DataGridItens.Columns.Clear()
        dtgLogs.DataSource = Nothing
        dtgLogs.Rows.Clear()
        dtgLogs.Columns.Clear()
        txtLogCompleto.Text = ""
        ' After clearing, the log grid's columns are recreated so the grid is usable again.
        FaturaFormataDataGridLogs(dtgLogs)


        cmbC112_COD_DA.SelectedIndex = -1
        cmbC112_UF.SelectedIndex = -1
        txtC112_NUM_DA.Text = ""
        txtC112_DT_VCTO.Value = Now
        txtC112_DT_PGTO.Value = Now
        txtC112_VL_DA.Text = ""
        txtC112_COD_AUT.Text = ""

        DataGridFaturas.DataSource = Nothing
        DataGridFaturas.Rows.Clear()
        DataGridFaturas.Columns.Clear()
        optC113_IND_OPER_E.Checked = False
        optC113_IND_OPER_S.Checked = False
        optC113_IND_EMIT_P.Checked = False
        optC113_IND_EMIT_T.Checked = False
        cmbC113_COD_MOD.SelectedIndex = -1
        txtC113_COD_PART.Text = ""
        lblC113_COD_PART.Text = ""
        txtC113_SER.Text = ""
        txtC113_SUB.Text = ""
        txtC113_NUM_DOC.Text = ""
        ' The placeholder pattern is written back so the field looks empty.
        txtC113_DT_DOC.Text = "__/__/____"

        cmbIND_FRT.SelectedIndex = -1

        txtFaturas.Text = ""
        ' The invoice grid is rebuilt with an empty second argument after its columns were removed
        ' above.
        Funcoes.FaturaFormataDataGridFaturas(DataGridFaturas, "")

        ' Column freezing is reapplied because the grids above were rebuilt.
        CongelaColunas()

        ' The CNPJ, series and number fields are reopened for input and the participant lookup is
        ' re-enabled.
        txtCnpjCpf.Enabled = True
        txtCnpjCpf.ReadOnly = False
        cmdConsultaParticipante.Enabled = True


        txtSerie.ReadOnly = False
        txtNumero.ReadOnly = False
        txtSerie.Enabled = True
        txtNumero.Enabled = True
    End Sub

    Private Sub optS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optS.CheckedChanged
        ' Only the button that becomes checked updates the label. The unchecking event of the
        ' other button does nothing.
        If optS.Checked Then
            lblDataEntradaSaida.Text = "Data Saida:"
        End If
    End Sub

    Private Sub optE_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optE.CheckedChanged
        If optE.Checked Then
            lblDataEntradaSaida.Text = "Data Entrada:"
        End If
    End Sub

    ''' <summary>
    ''' Every column name except ModeloDocumento is indexed directly and must exist in the query
    ''' result, or the indexer throws. Only ModeloDocumento is guarded with Contains.
    ''' </summary>
    Private Sub FormataDataGrid()

        Me.DataGridView1.Columns("Serie").HeaderText = "Série"
        Me.DataGridView1.Columns("Serie").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView1.Columns("Serie").Width = 41
        Me.DataGridView1.Columns("Serie").DefaultCellStyle.Format = ""
        Me.DataGridView1.Columns("Serie").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Me.DataGridView1.Columns("Numero").HeaderText = "Numero NF"
        Me.DataGridView1.Columns("Numero").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView1.Columns("Numero").Width = 86
        Me.DataGridView1.Columns("Numero").DefaultCellStyle.Format = ""
        Me.DataGridView1.Columns("Numero").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        If Me.DataGridView1.Columns.Contains("ModeloDocumento") Then
            Me.DataGridView1.Columns("ModeloDocumento").HeaderText = "Modelo DOC"
            Me.DataGridView1.Columns("ModeloDocumento").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.DataGridView1.Columns("ModeloDocumento").Width = 41
            Me.DataGridView1.Columns("ModeloDocumento").DefaultCellStyle.Format = ""
            Me.DataGridView1.Columns("ModeloDocumento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End If

        Me.DataGridView1.Columns("DataEmissao").HeaderText = "Data de Emissão"
        Me.DataGridView1.Columns("DataEmissao").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView1.Columns("DataEmissao").Width = 112
        Me.DataGridView1.Columns("DataEmissao").DefaultCellStyle.Format = ""
        Me.DataGridView1.Columns("DataEmissao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


        Me.DataGridView1.Columns("CnpjCpf").HeaderText = "CPF/CNPJ"
        Me.DataGridView1.Columns("CnpjCpf").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView1.Columns("CnpjCpf").Width = 98
        Me.DataGridView1.Columns("CnpjCpf").DefaultCellStyle.Format = ""
        Me.DataGridView1.Columns("CnpjCpf").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Me.DataGridView1.Columns("RazaoSocial").HeaderText = "Razao Social"
        Me.DataGridView1.Columns("RazaoSocial").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView1.Columns("RazaoSocial").Width = 316
        Me.DataGridView1.Columns("RazaoSocial").DefaultCellStyle.Format = ""
        Me.DataGridView1.Columns("RazaoSocial").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        Me.DataGridView1.Columns("ValorTotal").HeaderText = "Valor Total NF"
        Me.DataGridView1.Columns("ValorTotal").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView1.Columns("ValorTotal").Width = 100
        ' The "c" format shows the value as currency in the current culture.
        Me.DataGridView1.Columns("ValorTotal").DefaultCellStyle.Format = "c"
        Me.DataGridView1.Columns("ValorTotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Me.DataGridView1.Columns("CnpjCPFEmitente").HeaderText = "CPF/CNPJ Emitente"
        Me.DataGridView1.Columns("CnpjCPFEmitente").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView1.Columns("CnpjCPFEmitente").Width = 98
        Me.DataGridView1.Columns("CnpjCPFEmitente").DefaultCellStyle.Format = ""
        Me.DataGridView1.Columns("CnpjCPFEmitente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Me.DataGridView1.Columns("ComandoNFP").HeaderText = "Comando"
        Me.DataGridView1.Columns("ComandoNFP").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView1.Columns("ComandoNFP").Width = 60
        Me.DataGridView1.Columns("ComandoNFP").DefaultCellStyle.Format = ""
        Me.DataGridView1.Columns("ComandoNFP").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Me.DataGridView1.Columns("EntradaSaida").HeaderText = "E/S"
        Me.DataGridView1.Columns("EntradaSaida").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView1.Columns("EntradaSaida").Width = 35
        Me.DataGridView1.Columns("EntradaSaida").DefaultCellStyle.Format = ""
        Me.DataGridView1.Columns("EntradaSaida").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Me.DataGridView1.Columns("DataEntradaSaidaApuracao").HeaderText = "Data Entrada/Saida Apuração"
        Me.DataGridView1.Columns("DataEntradaSaidaApuracao").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView1.Columns("DataEntradaSaidaApuracao").Width = 120
        Me.DataGridView1.Columns("DataEntradaSaidaApuracao").DefaultCellStyle.Format = ""
        Me.DataGridView1.Columns("DataEntradaSaidaApuracao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Me.DataGridView1.Columns("DataHoraImpSPED").HeaderText = "Data/Hora Imp. SPED"
        Me.DataGridView1.Columns("DataHoraImpSPED").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView1.Columns("DataHoraImpSPED").Width = 120
        Me.DataGridView1.Columns("DataHoraImpSPED").DefaultCellStyle.Format = ""
        Me.DataGridView1.Columns("DataHoraImpSPED").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Null cells, such as DBNull from the query, display as blank text.
        Me.DataGridView1.DefaultCellStyle.NullValue = ""
        Me.DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = True
        Me.DataGridView1.AllowUserToResizeRows = False

        Dim DefaultCellStyle1 As New DataGridViewCellStyle

        With DefaultCellStyle1
            ' Every other row gets a light blue background to make wide rows easier to follow.
            .BackColor = Color.FromArgb(216, 228, 248)
        End With

        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DefaultCellStyle1
        Me.DataGridView1.MultiSelect = True
        ' The list is for browsing only: clicks select whole rows, several rows may be selected,
        ' and no cell is editable.
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.RowHeadersVisible = False

    End Sub

End Class

' Runs a dashboard grid of ticket records. On load it fills the status list and centralizer combo
' through TSPED, closes the form when no centralizer is usable, normalizes the auto-refresh
' settings and then fires the dashboard refresh. The Refresh button checks the filters and takes
' the IDs from the combo texts into CentralizadorSelecionado and CaixaEntradaSelecionada. It then
' has TSPED fill the grid and calls FormataDataGridView to style it. Grid events show the row's
' processing log, and double-clicking Produto under status "Falta Relacionamento (X)" opens frmPRD
' to pick a product for that row.
Imports DocumentFormat.OpenXml.Drawing.Diagrams
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Data.SqlClient
Partial Public Class frmAppFilasTSped2
    Inherits System.Windows.Forms.Form

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The timer is stopped before anything else, so the dashboard refresh only runs manually
        ' until the settings below are applied.
        TimerDashboard.Stop()
        TimerDashboard.Enabled = False
        lblProximaExecucao.Text = "-0-"

        ' Centers grpLOG over the grid. For example, a grid 400 high and a group 200 high gives
        ' Top = grid.Top + 100. The "/" result is a Double that is converted implicitly.
        grpLOG.Top = DataGridView1.Top + ((DataGridView1.Height - grpLOG.Height) / 2)
        grpLOG.Left = DataGridView1.Left + ((DataGridView1.Width - grpLOG.Width) / 2)

        cmbStatus.Items.Add("<Todos>")
        cmbStatus.Items.Add("Pendente (E)")
        cmbStatus.Items.Add("Erro Processamento (R)")
        cmbStatus.Items.Add("Falta Relacionamento (X)")
        cmbStatus.Items.Add("Falta Cadastro Produto (N)")
        cmbStatus.SelectedIndex = 0

        Dim oTSPED As New TSPED
        oTSPED.PopularCentralizadores(ConnectionStringDB2, UsuarioLogin, cmbCentralizador, True, PerfilUsuario)
        ' Setting the index raises cmbCentralizador_SelectedIndexChanged, which loads the inbox
        ' combo for the selected centralizer.
        cmbCentralizador.SelectedIndex = 0
        If cmbCentralizador.Items.Count = 1 And cmbCentralizador.Items.Contains("<Todos>") Then
            MsgBox("Centralizador Não Possui Caixas de Entrada Configuradas para TurboSped, ou Usuário Não tem Permissões de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Me.Close()
            Exit Sub
        Else
            If FiltroCentralizador.Trim.Length <> 0 Then
                ' FindString is a case-insensitive prefix match on the first 35 characters of the
                ' filter and returns -1 when nothing matches. On a match, the combo is locked to
                ' that centralizer.
                cmbCentralizador.SelectedIndex = cmbCentralizador.FindString(Mid(FiltroCentralizador, 1, 35))
                If cmbCentralizador.SelectedIndex = -1 Then
                    MsgBox("Centralizador Não Possui Caixas de Entrada Configuradas para TurboSped", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Me.Close()
                    Exit Sub
                End If
                cmbCentralizador.Enabled = False
            End If
        End If

        grpLOG.Visible = False
        btnExcluirTickets.Visible = False

        ' Any value other than "S" becomes "N". A minutes value that Val reads as 0 (empty or
        ' non-numeric) becomes 5.
        If MySettingsHabilitarAutoRefreshDashTicketTSPED <> "S" Then MySettingsHabilitarAutoRefreshDashTicketTSPED = "N"
        If Val(MySettingsMinutosAutoRefreshDashTicketTSPED) = 0 Then MySettingsMinutosAutoRefreshDashTicketTSPED = "5"

        AtualizaMsgStatusDashboard("Refesh Manual.")
        txtMinutosAutoRefreshDashTicketTSPED.Text = MySettingsMinutosAutoRefreshDashTicketTSPED
        chkHabilitarAutoRefreshDashTicketTSPED.Checked = IIf(MySettingsHabilitarAutoRefreshDashTicketTSPED = "S", True, False)
        ' The handler is called directly so the dashboard shows data as soon as the form opens.
        btnRefreshDashboard_Click(btnRefreshDashboard, e)

    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Close()
        Dispose()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        grpLOG.Visible = False
        pnlAplicacao.Visible = False
        btnAplicacao.Visible = False
        btnLimparAplicacao.Visible = False

        btnReenviarStatusPendente.Enabled = True

        If (Me.txtDe.Text = "  /  /" And Me.txtAte.Text = "  /  /" And Me.cmbStatus.Text = "<Todos>" And Val(Me.txtMinutos.Text) = 0 And Val(txtTicket.Text) = 0) Then
            MsgBox("Selecione Pelo Menos uma Opção de Filtro (Status e/ou Ticket e/ou Data e/ou Ultimos Minutos", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        Else

            ' The grid is cleared before the date checks, so a rejected date range leaves the grid
            ' empty rather than showing stale rows.
            Me.DataGridView1.Columns.Clear()
            Me.DataGridView1.DataSource = Nothing
            tabGRID.Text = "GRID"

            ' If either date is filled, both must parse. Comparing the yyyyMMdd strings as text
            ' gives chronological order, because the digits run from year down to day.
            If Me.txtDe.Text <> "  /  /" Or Me.txtAte.Text <> "  /  /" Then
                If Not IsDate(txtDe.Text) Then
                    MsgBox("Data Inicio do Período Inválida!", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Sub
                End If
                If Not IsDate(txtAte.Text) Then
                    MsgBox("Data Final do Período Inválida!", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Sub
                End If
                If Format(CDate(txtAte.Text), "yyyyMMdd") < Format(CDate(txtDe.Text), "yyyyMMdd") Then
                    MsgBox("Data Final do Período Deve Ser Igual ou Maior a Data Inicial!", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Sub
                End If
            End If

            ' Both IDs are reset on every refresh. The inbox is only read when a specific
            ' centralizer is chosen, otherwise both stay empty.
            CentralizadorSelecionado = ""
            CaixaEntradaSelecionada = ""
            If Me.cmbCentralizador.Text <> "<Todos>" Then
                ' The ID is the last "-" segment of the combo text. For example, "Loja Centro-12"
                ' gives "12", and text without "-" is taken whole.
                Me.CentralizadorSelecionado = Me.cmbCentralizador.Text.Split("-")(Me.cmbCentralizador.Text.Split("-").Length - 1)
                If Me.cmbCaixaEntrada.Text <> "<Todos>" Then
                    Me.CaixaEntradaSelecionada = Me.cmbCaixaEntrada.Text.Split("-")(Me.cmbCaixaEntrada.Text.Split("-").Length - 1)
                End If
            End If

            ' A ticket number overrides the status filter. Resetting the status raises
            ' cmbStatus_SelectedIndexChanged, which clears the grid before it is filled again
            ' below.
            If Val(Me.txtTicket.Text) <> 0 Then
                Me.cmbStatus.SelectedIndex = Me.cmbStatus.FindStringExact("<Todos>")
            End If

            Dim oTSPED As New TSPED
            ' TSPED receives every filter, the two selected IDs and the centralizer combo, and it
            ' binds the result to DataGridView1.
            oTSPED.PopularGridNFE(ConnectionStringDB2, DataGridView1, txtDe.Text, txtAte.Text, cmbStatus.Text, txtMinutos.Text, CentralizadorSelecionado, CaixaEntradaSelecionada, PerfilUsuario, cmbCentralizador, txtTicket.Text)

            ' For statuses X and N the grid is undocked to make room for the shortcut button,
            ' whose caption depends on the status. DoEvents repaints the controls before the grid
            ' is formatted.
            If cmbStatus.Text = "Falta Relacionamento (X)" Or cmbStatus.Text = "Falta Cadastro Produto (N)" Then
                DataGridView1.Dock = DockStyle.None
                If cmbStatus.Text = "Falta Relacionamento (X)" Then
                    btnAtalho.Text = "Gerar Relacionamento"
                ElseIf cmbStatus.Text = "Falta Cadastro Produto (N)" Then
                    btnAtalho.Text = "Gerar Cad. Prod. pelo Doc. Saída"
                End If
                btnAtalho.Enabled = True
                btnAtalho.Visible = True
                btnSalvarRelacionamento.Visible = False
                btnVisualizarItensNF.Visible = True
                System.Windows.Forms.Application.DoEvents()
            End If

            ' Formatting runs only when TSPED produced columns, because FormataDataGridView looks
            ' up columns by name.
            If DataGridView1.Columns.Count > 0 Then
                FormataDataGridView()
            End If

            tabGRID.Text = "GRID  (" & Me.DataGridView1.Rows.Count & " Linhas)"
            btnVisualizarItensNF.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Expects the columns named below to be present in the bound result. A missing name returns
    ''' Nothing from Columns(...), and the property access then throws.
    ''' </summary>
    Private Sub FormataDataGridView()

        With Me.DataGridView1

            .Columns("DataHoraCriacaoTicket").HeaderText = "Criação"
            .Columns("DataHoraSolicitacao").HeaderText = "Solicitação"
            .Columns("IND_OPER").HeaderText = "IND_OPER"
            .Columns("Centralizador").HeaderText = "Centralizador"
            .Columns("CaixaEntrada").HeaderText = "CaixaEntrada"
            .Columns("DataMovimento").HeaderText = "Data Movimento"
            .Columns("CNPJCPFEmitente").HeaderText = "Emitente"
            .Columns("Numero").HeaderText = "Numero"
            .Columns("ChaveAcessoDOC").HeaderText = "Chave Acesso NFE"
            .Columns("DataHoraValidacao").HeaderText = "Validação & Relacionamento"

        End With

        ' The PK and COD_MOD columns stay in the data source for code use but are hidden from the
        ' user.
        Me.DataGridView1.Columns("CentralizadorPK").Visible = False
        Me.DataGridView1.Columns("CaixaEntradaPK").Visible = False
        Me.DataGridView1.Columns("COD_MOD").Visible = False

        ' Freezing CaixaEntrada keeps it and every column to its left in place during horizontal
        ' scrolling.
        Me.DataGridView1.Columns("CaixaEntrada").Frozen = True
        Me.DataGridView1.DefaultCellStyle.NullValue = ""
        ' Every column, the last one included, is sized to its displayed cells.
        For ii As Integer = 0 To Me.DataGridView1.ColumnCount - 1
            If ii = Me.DataGridView1.ColumnCount - 1 Then
                Me.DataGridView1.Columns(ii).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            Else
                Me.DataGridView1.Columns(ii).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            End If
        Next

        Me.DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.False
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = True
        Me.DataGridView1.AllowUserToResizeRows = False

        Dim alternatingCellStyle As New DataGridViewCellStyle()
        alternatingCellStyle.BackColor = Color.FromArgb(216, 228, 248)
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = alternatingCellStyle
        Me.DataGridView1.MultiSelect = False
        If Me.cmbStatus.Text <> "<Todos>" Then
            Me.DataGridView1.MultiSelect = True
        End If
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        Me.DataGridView1.RowHeadersVisible = True

    End Sub

    ''' <summary>
    ''' Calls the status handler first to empty the grid and hide the shortcut buttons, then reloads
    ''' the inbox combo for the ID in the last "-" segment of the centralizer text. When exactly two
    ''' entries load, the second one is preselected; otherwise index 0 is used.
    ''' </summary>
    Private Sub cmbCentralizador_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCentralizador.SelectedIndexChanged

        cmbStatus_SelectedIndexChanged(Me.cmbStatus, e)
        Me.tabGRID.Text = "GRID"

        Dim oTSPED As New TSPED
        oTSPED.PopularCaixaEntrada(ConnectionStringDB2, UsuarioLogin, AdminUser, cmbCaixaEntrada, cmbCentralizador.Text.Split("-")(cmbCentralizador.Text.Split("-").Length - 1), True)
        If Me.cmbCaixaEntrada.Items.Count = 2 Then
            Me.cmbCaixaEntrada.SelectedIndex = 1
        Else
            Me.cmbCaixaEntrada.SelectedIndex = 0
        End If

    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' A header double-click has RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub

        If Me.DataGridView1.Columns.Contains("LogResultadoProcessamento") Then
            grpLOG.Visible = True
        End If

        ' The product picker opens only under status X while btnSalvarRelacionamento is visible,
        ' and only for a double-click on the Produto column.
        If cmbStatus.Text = "Falta Relacionamento (X)" And btnSalvarRelacionamento.Visible = True Then
            If Me.DataGridView1.Columns.Contains("Produto") Then

                If Me.DataGridView1.Columns(e.ColumnIndex).Name = "Produto" Then

                    Dim AtalhoEANFabricante As String = DataGridView1.Rows(e.RowIndex).Cells("ProdutoEmitente").Value.ToString.Trim
                    Dim AtalhoDescricao As String = DataGridView1.Rows(e.RowIndex).Cells("Descricao").Value.ToString.Trim

                    ' A 14-character code is treated as DUN-14 and the user is asked whether to
                    ' keep it. No is the default button, and answering No clears the code so
                    ' frmPRD gets no EAN.
                    If AtalhoEANFabricante.Trim.Length = 14 Then
                        Dim MsgDun14 As String
                        MsgDun14 = "ATENÇÃO (IMPORTANTE):" & vbCrLf
                        MsgDun14 = MsgDun14 & vbCrLf & "O código EAN informado pelo seu fornecedor é um código DUN-14, com 14 dígitos, utilizado normalmente para Caixas Master/Paletes, na Logística e Distribuição." & vbCrLf
                        MsgDun14 = MsgDun14 & vbCrLf & "Esse código NÃO É O EAN-13 que está impresso em seu produto, e que deve ser utilizado no VAREJO." & vbCrLf
                        MsgDun14 = MsgDun14 & vbCrLf & "Deseja utilizar (De forma Não Convencional) esse número como Código de Barras deste Produto?"
                        If MsgBox(MsgDun14, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "MENSAGEM") = MsgBoxResult.No Then
                            AtalhoEANFabricante = ""
                        End If
                    End If

                    ' The IDs come from the last "-" segment of each combo, and the names passed
                    ' below come from the first segment.
                    Me.CentralizadorSelecionado = Me.cmbCentralizador.Text.Split("-")(Me.cmbCentralizador.Text.Split("-").Length - 1)
                    Me.CaixaEntradaSelecionada = Me.cmbCaixaEntrada.Text.Split("-")(Me.cmbCaixaEntrada.Text.Split("-").Length - 1)

                    ' frmPRD gets the connections, settings and row data before it is shown
                    ' modally. Its selection is read after ShowDialog returns and before Dispose.
                    Dim FormAuxiliar As New frmPRD
                    FormAuxiliar.ConnectionStringDB2 = ConnectionStringDB2
                    FormAuxiliar.ConnectionStringDBCentralizador = ConnectionStringDB
                    FormAuxiliar.MySettingsDigitarProdutoRelacionado = MySettingsDigitarProdutoRelacionado
                    FormAuxiliar.MySettingsPermCadastroProdutos = MySettingsPermCadastroProdutos
                    FormAuxiliar.ConnectionStringSPED = ConnectionStringDB
                    FormAuxiliar.NomeDatabaseSPED = NomeDatabaseSPED
                    FormAuxiliar.Identificacao = CaixaEntradaSelecionada
                    FormAuxiliar.PRD = PRD
                    FormAuxiliar.INTE = INTE
                    FormAuxiliar.TSPED = Me.TSPED
                    FormAuxiliar.INV = INV
                    FormAuxiliar.WSProducaoPRD = WSProducaoPRD
                    FormAuxiliar.MySettingsIDCentralizador = CentralizadorSelecionado
                    FormAuxiliar.NomeCentralizador = cmbCentralizador.Text.Split("-")(0)
                    FormAuxiliar.NomeCaixaEntrada = cmbCaixaEntrada.Text.Split("-")(0)
                    FormAuxiliar.IndAtiv = IndAtiv
                    FormAuxiliar.MySettingsUsuarioLogin = MySettingsUsuarioLogin
                    FormAuxiliar.MySettingsPermSincronizacaoCad = MySettingsPermSincronizacaoCad
                    FormAuxiliar.AtalhoNCMFabricante = ""
                    FormAuxiliar.AtalhoEANFabricante = AtalhoEANFabricante
                    FormAuxiliar.AtalhoDescricaoFabricante = AtalhoDescricao
                    FormAuxiliar.AtalhoUnidadeFabricante = ""
                    FormAuxiliar.AtalhoPLUdaGrid = ""
                    FormAuxiliar.MySettingsValidaNCM = MySettingsValidaNCM
                    FormAuxiliar.FiltroDesc = AtalhoDescricao
                    FormAuxiliar.FiltroEAN = AtalhoEANFabricante
                    FormAuxiliar.MySettingsClassificarSolicitacao = MySettingsClassificarSolicitacao
                    FormAuxiliar.MySettingsAtenderSolicitacao = MySettingsAtenderSolicitacao
                    FormAuxiliar.MySettingsCriarProdutosCAT = MySettingsCriarProdutosCAT
                    FormAuxiliar.ShowDialog()
                    ' The cell is written as "code  |  description" only when a product was chosen
                    ' and the setting MySettingsDigitarProdutoRelacionado is "S".
                    If FormAuxiliar.SelecionadoCodigoProduto.Length <> 0 And MySettingsDigitarProdutoRelacionado = "S" Then
                        DataGridView1.Rows(e.RowIndex).Cells("Produto").Value = FormAuxiliar.SelecionadoCodigoProduto & "  |  " & FormAuxiliar.SelecionadoDescricao
                    End If
                    FormAuxiliar.Dispose()

                    Me.DataGridView1.EndEdit()
                    Me.DataGridView1.Refresh()
                    Me.Cursor = Cursors.Default
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each formatted cell gets its row's processing log as a tooltip, but only when the result set
    ''' includes that column.
    ''' </summary>
    Private Sub DataGridView1_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        If Me.DataGridView1.Columns.Contains("LogResultadoProcessamento") Then
            Dim completedCell As DataGridViewCell = DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex)
            completedCell.ToolTipText = DataGridView1.Rows(e.RowIndex).Cells("LogResultadoProcessamento").Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' Any status change empties the grid. The shortcut buttons always end hidden and the grid
    ''' docked Fill until the next refresh sets them up again.
    ''' </summary>
    Private Sub cmbStatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStatus.SelectedIndexChanged
        Me.DataGridView1.Columns.Clear()
        Me.DataGridView1.DataSource = Nothing
        Me.tabGRID.Text = "GRID"
        If Me.cmbStatus.Text = "Falta Relacionamento (X)" Or Me.cmbStatus.Text = "Falta Cadastro Produto (N)" Then
            Me.DataGridView1.Dock = DockStyle.None
            If Me.cmbStatus.Text = "Falta Relacionamento (X)" Then
                btnAtalho.Text = "Gerar Relacionamento"
            ElseIf Me.cmbStatus.Text = "Falta Cadastro Produto (N)" Then
                btnAtalho.Text = "Gerar Cadastro de Produtos"
            End If
            btnAtalho.Visible = True
            btnVisualizarItensNF.Visible = True
        End If
        If DataGridView1.Columns.Count > 0 Then
            FormataDataGridView()
            If btnAtalho.Visible = True Then
                btnAtalho.Enabled = True
            End If
        End If
        btnAtalho.Visible = False
        btnVisualizarItensNF.Visible = False
        btnSalvarRelacionamento.Visible = False
        lblHelpConsultarCadastro.Visible = False
        DataGridView1.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Handles both RowEnter and CellClick. txtLOG is cleared first, so header clicks and result
    ''' sets without a log column leave it empty.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowEnter, DataGridView1.CellClick
        txtLOG.Text = ""
        If e.RowIndex < 0 Then Exit Sub
        If Me.DataGridView1.Columns.Contains("LogResultadoProcessamento") Then
            txtLOG.Text = DataGridView1.Rows(e.RowIndex).Cells("LogResultadoProcessamento").Value.ToString.Trim
        End If
    End Sub

    Private Sub DataGridView1_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        ' Clears any error text on the row once an edit ends.
        DataGridView1.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub

    ''' <summary>
    ''' Handling DataError stops the grid from showing its default data-error dialog.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        Try
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class

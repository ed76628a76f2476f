' Dashboard bar clicks set the status, centralizer and inbox filter combos and then reload the
' ticket grid through btnRefresh_Click. The shortcut button then works on that grid. For 'Falta
' Relacionamento (X)' it turns the grid into an editable product-relationship list. For 'Falta
' Cadastro Produto (N)' it opens the product registration form and, if products were saved,
' resends every ticket as pending. The handlers share CaixaEntradaSelecionada,
' CentralizadorSelecionado, the connection strings and the inbox flags filled by
' Funcoes.VerificaBloqueioPermissoes. The filter combos must be set before the refresh runs, and
' the shortcut reads whatever the last refresh loaded.
Imports System.IO.Compression
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports Microsoft.Office.Interop
Partial Public Class frmAppFilasTSped2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves the four status bars. sender is late-bound, so Value and name are
    ''' resolved at run time, and the control name picks which status text is selected before the
    ''' grid reloads.
    ''' </summary>
    Private Sub barGeral_Click(ByVal sender As Object, ByVal e As EventArgs) Handles barStatusR.Click, barStatusX.Click, barStatusN.Click, barStatusE.Click
        ' A bar with a zero count has nothing behind it, so the click is ignored and the grid is
        ' left untouched.
        If sender.Value = 0 Then Exit Sub

        Try
            Me.Cursor = Cursors.WaitCursor
            ' DoEvents lets the wait cursor paint before the refresh blocks the UI thread.
            System.Windows.Forms.Application.DoEvents()

            If sender.name = "barStatusE" Then
                ' FindString returns -1 when no item starts with the text, and setting
                ' SelectedIndex to -1 clears the selection instead of raising an error.
                Me.cmbStatus.SelectedIndex = Me.cmbStatus.FindString("Pendente (E)")
            ElseIf sender.name = "barStatusR" Then
                Me.cmbStatus.SelectedIndex = Me.cmbStatus.FindString("Erro Processamento (R)")
            ElseIf sender.name = "barStatusX" Then
                Me.cmbStatus.SelectedIndex = Me.cmbStatus.FindString("Falta Relacionamento (X)")
            ElseIf sender.name = "barStatusN" Then
                Me.cmbStatus.SelectedIndex = Me.cmbStatus.FindString("Falta Cadastro Produto (N)")
            End If

            ' The refresh handler is called directly, so the grid reloads with the status filter
            ' just chosen.
            btnRefresh_Click(Me.btnRefresh, e)

            ' Formatting runs only when the refresh produced columns. An empty result leaves the
            ' shortcut button as it was.
            If DataGridView1.Columns.Count > 0 Then
                Call FormataDataGridView()

                ' The shortcut is enabled only if it is already visible; visibility is decided
                ' outside this handler.
                If btnAtalho.Visible = True Then btnAtalho.Enabled = True

            End If

            Me.TabControl1.SelectedTab = tabGRID


        Catch ex As Exception
            ' Any failure is shown as a message, and the Finally block still restores the cursor.
            MsgBox(ex.Message, vbInformation + vbOKOnly, "MENSAGEM")

        Finally
            Me.Cursor = Cursors.Default
            System.Windows.Forms.Application.DoEvents()

        End Try
    End Sub
    ''' <summary>
    ''' Resends the selected grid tickets to status code "A" through
    ''' TSPED.ReenviarTicketStatusPendenteNFE, then reloads the grid. btnAtalho_Click also calls it
    ''' after products are registered.
    ''' </summary>
    Private Sub btnReenviarStatusPendente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReenviarStatusPendente.Click
        Dim StatusFiltro As String = ""
        Dim CodigoStatusFiltro As String = ""

        ' The guard blocks only when all four tests hold. For example, status 'Pendente (E)' with
        ' an empty ticket box is blocked, but the same status with ticket 123 proceeds. Val
        ' returns 0 for non-numeric text, so typed letters count as no ticket.
        If cmbStatus.Text <> "Erro Processamento (R)" _
                And cmbStatus.Text <> "Falta Relacionamento (X)" _
                And cmbStatus.Text <> "Falta Cadastro Produto (N)" _
                And Val(txtTicket.Text) = 0 Then
            MsgBox("Opção Válida apenas para Tickets Filtrados Exclusivamente com o Status 'Erro Processamento' ou ''Falta Relacionamento'", vbExclamation + vbOKOnly, "MENSAGEM")
            Exit Sub
        End If

        ' The target code is fixed to "A" whatever the current filter is.
        CodigoStatusFiltro = "A"

        ' At least one selected row is required. btnAtalho_Click selects every row before calling
        ' this handler.
        If DataGridView1.SelectedRows.Count = 0 Then
            MsgBox("Não Existem Tickets Selecionados na GRID para Processamento!", vbExclamation + vbOKOnly, "MENSAGEM")
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()

        Dim TSP As New TSPED
        ' When the resend returns False, the handler only resets the cursor and leaves, with no
        ' refresh and no completion message.
        If TSP.ReenviarTicketStatusPendenteNFE(ConnectionStringDB2, DataGridView1, CodigoStatusFiltro) = False Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Me.Cursor = Cursors.Default
        ' The grid is reloaded with the current filters, so it shows the state after the resend.
        Call btnRefresh_Click(Me.btnRefresh, e)

        MsgBox("Processamento Concluído!", vbInformation + vbOKOnly, "MENSAGEM")
        Exit Sub
    End Sub
    ''' <summary>
    ''' Handles the ten top-ten bars for missing relationships. Each bar's Tag holds
    ''' "inbox|centralizer": a Tag of "CX01|C1" gives inbox "CX01" and centralizer "C1". A Tag
    ''' without '|' makes index 1 fail, and the Catch shows that error.
    ''' </summary>
    Private Sub barTop10_Click(ByVal sender As Object, ByVal e As EventArgs) Handles barQT5.Click, barQT4.Click, barQT3.Click, barQT2.Click, barQT1.Click, barQT10.Click, barQT9.Click, barQT8.Click, barQT7.Click, barQT6.Click
        If sender.Value = 0 Then Exit Sub

        Try
            Me.Cursor = Cursors.WaitCursor
            System.Windows.Forms.Application.DoEvents()

            Me.CaixaEntradaSelecionada = sender.TAG.ToString.Split("|")(0)
            Me.CentralizadorSelecionado = sender.TAG.ToString.Split("|")(1)

            Dim Achou As Boolean = False

            ' Combo items are matched by their last '-'-separated segment, compared exactly. The
            ' item "Loja-Norte-C1" yields "C1".
            For x As Integer = 0 To cmbCentralizador.Items.Count - 1

                If cmbCentralizador.Items(x).ToString.Split("-")(cmbCentralizador.Items(x).ToString.Split("-").Length - 1) = CentralizadorSelecionado Then
                    cmbCentralizador.SelectedIndex = x
                    Achou = True
                    Exit For
                End If

            Next

            ' If no item matches, the user's combo does not list this centralizer, so the click
            ' aborts with an access message.
            If Not Achou Then
                Throw New Exception("Voce Não Tem Acesso a Este Centralizador")

            End If

            ' The flag is reset so the inbox search reports its own result.
            Achou = False

            'NOW, SELECT CAIXA DE ENTRADA
            For x As Integer = 0 To Me.cmbCaixaEntrada.Items.Count - 1

                ' The inbox combo is searched only after the centralizer has been selected, using
                ' the same last-segment rule.
                If cmbCaixaEntrada.Items(x).ToString.Split("-")(cmbCaixaEntrada.Items(x).ToString.Split("-").Length - 1) = Me.CaixaEntradaSelecionada Then
                    cmbCaixaEntrada.SelectedIndex = x
                    Achou = True
                    Exit For
                End If

            Next

            If Not Achou Then
                Throw New Exception("Voce Não Tem Acesso a Esta Caixa de Entrada")
            End If

            ' Pending messages raised by the two selections are processed before the status is set
            ' and the refresh runs.
            System.Windows.Forms.Application.DoEvents()

            ' Top-ten bars always filter by missing relationship, whatever status was selected
            ' before.
            cmbStatus.SelectedIndex = cmbStatus.FindString("Falta Relacionamento (X)")

            System.Windows.Forms.Application.DoEvents()

            Call btnRefresh_Click(Me.btnRefresh, e)

            Me.TabControl1.SelectedTab = tabGRID


        Catch ex As Exception
            MsgBox(ex.Message, vbInformation + vbOKOnly, "MENSAGEM")

        Finally
            Me.Cursor = Cursors.Default
            System.Windows.Forms.Application.DoEvents()

        End Try
    End Sub
    ''' <summary>
    ''' Follows the same flow as barTop10_Click for the registration bars: it filters by 'Falta
    ''' Cadastro Produto (N)' and does not call DoEvents between the selections and the refresh.
    ''' </summary>
    Private Sub barTop10Cad_Click(ByVal sender As Object, ByVal e As EventArgs) Handles barQT5Cad.Click, barQT4Cad.Click, barQT3Cad.Click, barQT2Cad.Click, barQT1Cad.Click, barQT10Cad.Click, barQT9Cad.Click, barQT8Cad.Click, barQT7Cad.Click, barQT6Cad.Click
        If sender.Value = 0 Then Exit Sub

        Try
            Me.Cursor = Cursors.WaitCursor
            System.Windows.Forms.Application.DoEvents()

            Me.CaixaEntradaSelecionada = sender.TAG.ToString.Split("|")(0)
            Me.CentralizadorSelecionado = sender.TAG.ToString.Split("|")(1)

            Dim Achou As Boolean = False

            For x As Integer = 0 To cmbCentralizador.Items.Count - 1

                If cmbCentralizador.Items(x).ToString.Split("-")(cmbCentralizador.Items(x).ToString.Split("-").Length - 1) = CentralizadorSelecionado Then
                    cmbCentralizador.SelectedIndex = x
                    Achou = True
                    Exit For
                End If

            Next

            If Not Achou Then
                Throw New Exception("Voce Não Tem Acesso a Este Centralizador")

            End If

            Achou = False

            'NOW, SELECT CAIXA DE ENTRADA
            For x As Integer = 0 To Me.cmbCaixaEntrada.Items.Count - 1

                If cmbCaixaEntrada.Items(x).ToString.Split("-")(cmbCaixaEntrada.Items(x).ToString.Split("-").Length - 1) = Me.CaixaEntradaSelecionada Then
                    cmbCaixaEntrada.SelectedIndex = x
                    Achou = True
                    Exit For
                End If

            Next

            If Not Achou Then
                Throw New Exception("Voce Não Tem Acesso a Esta Caixa de Entrada")
            End If

            ' The status is fixed to missing product registration before the reload.
            cmbStatus.SelectedIndex = cmbStatus.FindString("Falta Cadastro Produto (N)")

            Call btnRefresh_Click(Me.btnRefresh, e)

            Me.TabControl1.SelectedTab = tabGRID


        Catch ex As Exception
            MsgBox(ex.Message, vbInformation + vbOKOnly, "MENSAGEM")

        Finally
            Me.Cursor = Cursors.Default
            System.Windows.Forms.Application.DoEvents()

        End Try
    End Sub
    ''' <summary>
    ''' Closing the log hides the panel; its contents are left as they are.
    ''' </summary>
    Private Sub btnFecharLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFecharLog.Click
        grpLOG.Visible = False

    End Sub
    ''' <summary>
    ''' Validates the filters and the user's permissions and collects the date range and ticket keys
    ''' of every grid row. It then loads the inbox flags and branches on status: X opens
    ''' relationship editing in the grid, and N opens product registration. Every exit goes through
    ''' the Fim label.
    ''' </summary>
    Private Sub btnAtalho_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtalho.Click
        btnSalvarRelacionamento.Visible = False
        lblHelpConsultarCadastro.Visible = False

        ' The tag is cleared first and set to the connection string only when the relationship
        ' grid is built, so a stale value cannot mark the grid as editable.
        DataGridView1_Tag = ""

        ' The work needs one concrete centralizer, because the connection string is rebuilt for it
        ' below.
        If cmbCentralizador.Text = "<Todos>" Then
            MsgBox("Selecione Especificamente um Centralizador!", vbExclamation + vbOKOnly, "MENSAGEM")
            GoTo Fim
        End If

        If cmbStatus.Text = "Falta Relacionamento (X)" Then

            ' Permission settings are compared with "S"; any other value, including empty, denies
            ' access.
            If MySettingsDigitarProdutoRelacionado <> "S" Then
                MsgBox("Seu Usuário Não Possui Permissão Para a Funcionalidade de Efetuar Relacionamento de Produto Emitente." & vbNewLine & vbNewLine & "Funcionalidade Indisponível!", vbExclamation + vbOKOnly, "MENSAGEM")
                GoTo Fim
            End If

            ' Relationship editing needs one concrete inbox, since the default usage and
            ' conversion rule are looked up per inbox.
            If cmbCaixaEntrada.Text = "<Todos>" Then
                MsgBox("Selecione Especificamente uma Caixa de Entrada para Buscar o Aplicação 'Default' e Regra de Conversão de Cadastro!", vbExclamation + vbOKOnly, "MENSAGEM")
                GoTo Fim
            End If

        ElseIf cmbStatus.Text = "Falta Cadastro Produto (N)" Then

            If MySettingsPermCadastroProdutos <> "S" Then
                MsgBox("Seu Usuário Não Possui Permissão Para a Funcionalidade de Manutenção Cadastro de Produtos." & vbNewLine & vbNewLine & "Funcionalidade Indisponível!", vbExclamation + vbOKOnly, "MENSAGEM")
                GoTo Fim
            End If

        End If

        ' The date range below seeds from row 0, so an empty grid must stop here.
        If DataGridView1.Rows.Count = 0 Then
            MsgBox("Não Existem Registros Neste Status Para o Processamento!", vbExclamation + vbOKOnly, "MENSAGEM")
            GoTo Fim
        End If

        ' Both values take the last '-'-separated segment of the combo text, the same rule the bar
        ' handlers use.
        Me.CentralizadorSelecionado = CStr(Me.cmbCentralizador.Text.Split("-")(Me.cmbCentralizador.Text.Split("-").Length - 1))
        Me.CaixaEntradaSelecionada = CStr(Me.cmbCaixaEntrada.Text.Split("-")(Me.cmbCaixaEntrada.Text.Split("-").Length - 1))

        Dim TSP As New TSPED
        ' An empty rebuilt connection string ends the process without a message from this method.
        ConnectionStringDB = TSP.RemontarStringConexaoComCentralizador(ConnectionStringDB2, UsuarioLogin, CentralizadorSelecionado)
        If ConnectionStringDB.Trim.Length = 0 Then GoTo Fim

        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()

        Dim pINTE As String = ""
        Dim pPRD As String = ""
        Dim pGCD As String = ""
        Dim pNFCSAT As String = ""
        Dim pSPK As String = ""
        Dim pTipoClienteSPED As String = ""
        Dim pINTENativ As String = ""

        Dim pTipoClienteGestaoEmalote As String = ""
        Dim pCaixaEntradaCentralizadora As String = ""
        Dim pTSPED As String = ""

        ' Recovers the inbox's tax flags. Of the values passed here, this method later reads only
        ' pCaixaEntradaCentralizadora and IndAtiv.
        Call Funcoes.RecuperaFlagsTributarias(ConnectionStringDB, CaixaEntradaSelecionada, pTipoClienteSPED, IndAtiv, pTipoClienteGestaoEmalote, pCaixaEntradaCentralizadora, pINTE, pPRD, pGCD, pNFCSAT, pSPK, pINTENativ, False, pTSPED)


        Dim DataCorte As Date
        Dim DataMaximaTickets As Date
        ' Both ends of the range start at the first row's movement date, converted from its text
        ' form to Date.
        DataCorte = DataGridView1.Rows(0).Cells("DataMovimento").Value.ToString
        DataMaximaTickets = DataGridView1.Rows(0).Cells("DataMovimento").Value.ToString

        Dim ChavesTicket As String = ""

        ' Keeps the earliest and latest movement dates across all rows. Rows dated 05/03, 02/03
        ' and 09/03 give DataCorte 02/03 and DataMaximaTickets 09/03.
        For x As Integer = 0 To DataGridView1.Rows.Count - 1
            ' pegando a maior data em um IF
            ' pegando a data mais pequena em outro if

            If DataGridView1.Rows(x).Cells("DataMovimento").Value.ToString < DataCorte Then
                DataCorte = DataGridView1.Rows(x).Cells("DataMovimento").Value.ToString
            End If

            If DataGridView1.Rows(x).Cells("DataMovimento").Value.ToString > DataMaximaTickets Then
                DataMaximaTickets = DataGridView1.Rows(x).Cells("DataMovimento").Value.ToString
            End If

            ' Each access key is trimmed, passed through Funcoes.aspas and followed by a comma to
            ' build one list.
            ChavesTicket = ChavesTicket + (Funcoes.aspas(DataGridView1.Rows(x).Cells("ChaveAcessoDOC").Value.ToString.Trim) & ",")

        Next

        ' formatando para string..

        If ChavesTicket.Trim.Length <> 0 Then
            ' Drops the trailing comma. For "a,b," the trimmed length is 4, so Mid keeps 3
            ' characters, giving "a,b".
            ChavesTicket = Mid(ChavesTicket, 1, ChavesTicket.Trim.Length - 1)
        End If

        ' TRATANDO DIFERENTE PARA 'FALTA CADASTRO' E 'FALTA RELACIONAMENTO'
        If cmbStatus.Text = "Falta Relacionamento (X)" Or cmbStatus.Text = "Falta Cadastro Produto (N)" Then
            ' VARREMOS TODOS OS TICKETS, PARA PODER MONTAR O FILTRO DE PERIODOS

            Me.BAK = ""
            ' These fields are cleared before VerificaBloqueioPermissoes fills them, so values
            ' from an earlier inbox are not carried into this run.
            Me.PRD = ""
            Me.INTE = ""
            Me.GCD = ""
            Me.SPK = ""
            Me.OrigemCliente = ""
            Me.TSPED = ""
            Me.WSProducaoPRD = ""
            Me.INTENativ = ""
            Me.NFCSAT = ""
            Me.INV = ""
            Me.TipoClienteGestaoEmalote = ""
            Me.DataInicioEnvioXML = ""
            Me.DataInicioEnvioECF = ""
            Me.DataInicioEnvioNFCSAT = ""

            Me.NomeDatabaseSPED = ""
            Me.ConnectionStringSPED = ""

            Dim RetornoBloqueio As String = ""
            ' False covers both an unreadable inbox and a blocked one; either way the process
            ' stops.
            If Funcoes.VerificaBloqueioPermissoes(ConnectionStringDB2, CentralizadorSelecionado, CaixaEntradaSelecionada, True, BAK, PRD, INTE, GCD, SPK, OrigemCliente, TSPED, WSProducaoPRD, INTENativ, NFCSAT, INV, TipoClienteGestaoEmalote, DataInicioEnvioXML, DataInicioEnvioECF, DataInicioEnvioNFCSAT, MySettingsEstaServidorHistorico, RetornoBloqueio) = False Then
                MsgBox("Não Foi Possivel Recuperar Informações da Caixa de Entrada e/ou a mesma se Encontra Bloqueada! Refaça o Processo!", vbExclamation, "MENSAGEM")
                GoTo Fim
            End If


            Dim Retorno As String = ""
            ' This also fills NomeDatabaseSPED, which the centralizing-inbox check in the N branch
            ' compares against.
            ConnectionStringSPED = Funcoes.DescobreConexaoSPEDCaixaEntrada(Me.ConnectionStringDB2, Me.MySettingsUsuarioLogin, Retorno, NomeDatabaseSPED, Me.CaixaEntradaSelecionada, Me.CentralizadorSelecionado, True, Me.MySettingsIPServerHist, Me.MySettingsExercicioEscolhido)

            If cmbStatus.Text = "Falta Relacionamento (X)" Then

                pnlAplicacao.Visible = True
                btnAplicacao.Visible = True
                btnLimparAplicacao.Visible = True

                ' The shortcut stays disabled while the grid holds relationship rows.
                ' barGeral_Click enables it again after a reload with columns.
                btnAtalho.Enabled = False

                ' The ticket keys are used to load the missing emitter products into the grid. The
                ' block below configures the resulting columns by name.
                If TSP.GerarProdutoEmitenteFaltante(DataGridView1, ConnectionStringDB, CaixaEntradaSelecionada, ChavesTicket) = False Then
                    GoTo Fim
                End If

                If DataGridView1.Columns.Count <> 0 Then
                    ' The tag now holds the centralizer connection string, marking the grid as the
                    ' relationship editor.
                    DataGridView1_Tag = ConnectionStringDB

                    For x As Integer = 0 To DataGridView1.ColumnCount - 1

                        If x = DataGridView1.ColumnCount - 1 Then
                            DataGridView1.Columns(x).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                        Else
                            DataGridView1.Columns(x).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                        End If

                    Next

                    DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.[False]
                    DataGridView1.AllowUserToAddRows = False
                    DataGridView1.AllowUserToDeleteRows = False
                    DataGridView1.AllowUserToResizeColumns = True
                    DataGridView1.AllowUserToResizeRows = False

                    Dim dgvCellStyle25 As New DataGridViewCellStyle()
                    dgvCellStyle25.BackColor = Color.FromArgb(216, 228, 248)

                    DataGridView1.AlternatingRowsDefaultCellStyle = dgvCellStyle25
                    DataGridView1.ReadOnly = False
                    DataGridView1.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
                    DataGridView1.RowHeadersVisible = True

                    'PREPARANDO A PARTE DA EDIÇÃO DO GRID
                    DataGridView1.Columns("Emitente").ReadOnly = True
                    DataGridView1.Columns("EAN").ReadOnly = True
                    DataGridView1.Columns("ProdutoEmitente").ReadOnly = True
                    DataGridView1.Columns("Descricao").ReadOnly = True
                    DataGridView1.Columns("UnidadeCompra").ReadOnly = True

                    DataGridView1.Columns("FatorConvEstoque").ReadOnly = False
                    DataGridView1.Columns("Aplicacao").ReadOnly = False
                    DataGridView1.Columns("Aplicacao").HeaderText = "Uso Item"
                    DataGridView1.Columns("Produto").ReadOnly = False

                End If

                ' The save button and help label appear only when there are rows to relate.
                If DataGridView1.Rows.Count <> 0 Then
                    Me.btnSalvarRelacionamento.Visible = True
                    Me.lblHelpConsultarCadastro.Visible = True

                End If


            ElseIf cmbStatus.Text = "Falta Cadastro Produto (N)" Then

                ' The checks run in order: the service must be contracted (PRD "S"), WSProducaoPRD
                ' must not be "S" (empty passes), and IgnoraRegraImportacao must not be "S".
                If PRD <> "S" Then
                    MsgBox("Funcionalidade Gerar Cadastro Revisado, Não Contratada!", vbExclamation + vbOKOnly, "MENSAGEM")
                    GoTo Fim
                    ' ATENÇÃO NO CAMPO WSPRODUCAOPRD EM VEZ DE VALIDAR SE ESTÁ NULL, VAMOS VALIDAR SE ESTÁ = S. CASO ESTEJA DA FORMA ANTIGA (NULL) PODE PROSSEGUIR
                ElseIf WSProducaoPRD = "S" Then
                    MsgBox("ATENÇÃO: Caixa de Entrada Utiliza Web Services. Se o Web Services de Cadastro é Utilizado, o Cadastro Só Pode ser Gerado Pelo Web Service." & vbNewLine & vbNewLine & "Voce Não Deve Continuar com este Processo!!", vbExclamation + vbOKOnly, "MENSAGEM")
                    GoTo Fim
                ElseIf IgnoraRegraImportacao = "S" Then
                    MsgBox("Cliente com a opção na caixa de entrada de IGNORAR REGRAS DE IMPORTAÇÃO NA GERAÇÃO DE CADASTRO, por favor verificar!", vbExclamation + vbOKOnly, "MENSAGEM")
                    GoTo Fim
                End If

                ' The block applies only when the inbox reports a centralizing inbox. It aborts
                ' when the selected inbox differs from it and the centralizing inbox also differs
                ' from NomeDatabaseSPED. With a centralizing inbox "C0", inbox "C2" and SPED
                ' database "C0", it proceeds.
                If pCaixaEntradaCentralizadora.Trim.Length <> 0 Then
                    ' ESTE CLIENTE USA CAIXA CENTRALIZADORA. QUANDO AS CAIXAS DE ENTRADAS FILHAS FOREM USADAS COMO FOCO PARA ABRIR CADASTRO,

                    If CaixaEntradaSelecionada <> pCaixaEntradaCentralizadora And pCaixaEntradaCentralizadora <> NomeDatabaseSPED Then
                        MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" & pCaixaEntradaCentralizadora & ") Usada para Referenciar Todas as Demais." & vbNewLine & "Operações de Manutenção do Cadastro estarão Desabilitadas nesta Caixa de Entrada Selecionada.", vbCritical + vbOKOnly, "MENSAGEM")
                        MsgBox("Tenha Certeza de que os Produtos da Caixa de Entrada " & pCaixaEntradaCentralizadora & " tenham sido Sincronizados para esta Caixa de Entrada Selecionada!", vbExclamation + vbOKOnly, "MENSAGEM")
                        GoTo Fim

                    End If

                End If

                ' ATENÇÃO : NO FRMPRODUTOGERARCADASTRO, DEVEREMOS VERIFICAR CAIXA ENTRADA CENTRALIZADORA.
                ' OU SEJA, DEVEREMOS SE CONECTAR AO BANCO CENTRALIZADOR (MYGESTOR_C1, EX) E VERIFICAR SE NAQUEL BANCO
                ' SE OBTEM CUSTEIO CENTRALIZADO. O custeio centralizado deverá estar sempre na caixa de entrada centralizadora.

                ' INICIANDO MONTAGEM DE TELA

                Dim FM As New frmProdutoGerarCadastro
                ' The registration form receives both connection strings, the inbox and its flags,
                ' and runs its generation step directly.
                FM.Text = "Revisão de Produtos -    (" & Me.CaixaEntradaSelecionada & ")"
                FM.MySettingsConnectionStringMYGASGER = ConnectionStringDB2
                FM.MySettingsConnectionStringCENTRALIZADOR = ConnectionStringDB
                FM.ConnectionStringSPED = ConnectionStringDB ' deverá ser RemontarStringConexaoComCentralizador
                FM.NomeDatabaseSPED = NomeDatabaseSPED
                FM.PRD = PRD
                FM.INTE = INTE
                FM.TSPED = TSPED
                FM.CaixaEntrada = CaixaEntradaSelecionada
                FM.MySettingsUsuarioLogin = UsuarioLogin

                FM.ExecutarPassoGeracaoCadastroDireto = True
                ' The ticket date range is passed as dd/MM/yyyy text, so the form covers every
                ' movement date in the grid.
                FM.DataInicio = Format(DataCorte, "dd/MM/yyyy")
                FM.DataFinal = Format(DataMaximaTickets, "dd/MM/yyyy")
                FM.IndAtiv = IndAtiv
                ' The dialog is modal, so the check below runs only after the user closes it.
                FM.ShowDialog()

                ' After a save, every row is selected and the resend handler runs. The status is N
                ' at that point, so its guard passes and all tickets go to code "A".
                If FM.HouveProdutosSalvos = True Then
                    ' NESTE PONTO, SE O RETORNO FOI 'SIM' Devemos SELECIONAR TODAS AS LINHAS E REENVIAR TICKETS
                    For x1 As Integer = 0 To Me.DataGridView1.Rows.Count - 1
                        DataGridView1.Rows(x1).Selected = True
                    Next

                    btnReenviarStatusPendente_Click(btnReenviarStatusPendente, e)

                End If

            End If

        End If

' Every path, including the early exits before the wait cursor is set, ends here. The cursor is
' restored and the tab caption shows the current row count.
Fim:
        Me.Cursor = Cursors.Default
        Me.tabGRID.Text = "GRID  (" & DataGridView1.Rows.Count & " Linhas)"


    End Sub
End Class

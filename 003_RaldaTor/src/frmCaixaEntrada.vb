''' <summary>
''' Maintains the inbox register of the configured centralizer: a database grid, an edit panel with
''' single save and exclusion, SEFAZ and CEP lookups that fill the panel, and spreadsheet template
''' export with bulk import. Load builds the combos and calls btnRefresh_Click, which clears the
''' panel through LimpaTela and reloads the grid and counters. Entering a grid row fills the panel
''' and disables txtIdentificacao, and that flag alone decides whether btnSalvar_Click inserts or
''' updates. Consistencias validates and normalizes the panel before any write, while the import
''' applies a parallel rule set per row and saves nothing if any row fails.
''' </summary>
Public Class frmCaixaEntrada

    ''' <summary>
    ''' One helper instance is shared by every handler for combo filling, CNPJ/CPF, IE and
    ''' email-domain validation, certificate and version lookup, spreadsheet export and number
    ''' parsing.
    ''' </summary>
    Dim Funcoes As New MideFen.TORROREXMonitorFuncoes
    ''' <summary>
    ''' Contracted inbox limit, assigned from outside as text. Refresh parses it with Funcoes.MyVal,
    ''' the single save with Val and the bulk import with CDbl. Val reads an empty string as 0, so
    ''' if it is never set, a mode-3 inclusion finds 0 or more registered inboxes and is always
    ''' refused.
    ''' </summary>
    Public QtdeLimiteCX As String = ""
    ''' <summary>
    ''' Cleared after the first SEFAZ lookup, so the web-service warning appears once per form
    ''' instance.
    ''' </summary>
    Private PrimeiroAlertaConsultaCadEmitente As Boolean = True
    ''' <summary>
    ''' Copied from the selected record in DataGridView1_CellEnter, reset to True by LimpaTela and
    ''' written back unchanged by btnSalvar_Click; no control on the form edits it.
    ''' </summary>
    Dim BAK As Boolean
    ''' <summary>
    ''' Same round trip as BAK, but LimpaTela resets it to False. Inside
    ''' btnConsultaCadEmitente_Click a local variable of the same name hides this field.
    ''' </summary>
    Dim NFE As Boolean

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The GDFELight setting picks the mode: 3 enables the manifestation group, 1 disables it,
        ' and 0 also hides the new and delete buttons; any other value keeps the designer state.
        ' grpManifestacao.Enabled later decides whether the Manifestacao column exists in the
        ' template, the lot export and the import check.
        If Val(My.Settings.GDFELight) = 3 Then
            grpManifestacao.Enabled = True
        ElseIf Val(My.Settings.GDFELight) = 1 Then
            grpManifestacao.Enabled = False
        ElseIf Val(My.Settings.GDFELight.Trim) = 0 Then
            grpManifestacao.Enabled = False
            btnNovo.Visible = False
            btnExcluir.Visible = False
        End If

        ' The UF item texts filled here are what LimpaTela, the CEP and SEFAZ lookups and the
        ' import UF check search with FindString or FindStringExact.
        Funcoes.CriaComboUF(Me.cmbUF, False)

        ' ComboItem pairs a caption with a code, and Bind makes SelectedValue return the code
        ' ("1", "2" or "3"), which is what btnSalvar_Click stores. This full list is replaced by
        ' cmbRegimeTributario_SelectedIndexChanged as soon as the regime selection changes.
        Dim ComboOptantes As New MideFen.ComboItem
        ComboOptantes.add("1–Simples Nacional", "1")
        ComboOptantes.add("2–Simples Nacional (excesso sublimite rec. bruta)", "2")
        ComboOptantes.add("3–Regime Normal", "3")
        ComboOptantes.Bind(Me.cmbOptanteSimplesNacional)
        ' Index 2 is "3–Regime Normal", but the btnRefresh_Click call at the end of Load runs
        ' LimpaTela, which sets the index back to -1.
        Me.cmbOptanteSimplesNacional.SelectedIndex = 2

        Dim ComboRegimeTrib As New MideFen.ComboItem
        ComboRegimeTrib.add("1–Simples Nacional", "1")
        ComboRegimeTrib.add("2–Simples Nacional (excesso sublimite rec. bruta)", "2")
        ComboRegimeTrib.add("P-Cumulativo", "P")
        ComboRegimeTrib.add("R–Não Cumulativo", "R")
        ' Any change to this combo's selection, including one made from code, runs
        ' cmbRegimeTributario_SelectedIndexChanged and rebinds the optante combo.
        ComboRegimeTrib.Bind(Me.cmbRegimeTributario)
        Me.cmbRegimeTributario.SelectedIndex = -1

        Dim ComboIndAtiv As New MideFen.ComboItem
        ComboIndAtiv.add("0-Industrial ou Equiparado a Industria", "0")
        ComboIndAtiv.add("1-Comércio Varejo", "1")
        ComboIndAtiv.add("2-Comércio Atacado", "2")
        ComboIndAtiv.Bind(Me.cmbIndAtiv)
        cmbIndAtiv.SelectedIndex = -1

        ' Only the first letter, "A" or "B", is sent to the grid query in btnRefresh_Click, so
        ' these captions must keep distinct leading letters.
        cmbStatus.Items.Add("Ativo")
        cmbStatus.Items.Add("Bloqueado")
        cmbStatus.SelectedIndex = 0

        ' Reuses the refresh handler so the first display clears the panel and loads the grid and
        ' counters exactly as the refresh button does.
        btnRefresh_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Rebuilds the main menu's group and inbox combos before closing so they reflect inboxes added
    ''' or changed here. AdminUser 0 uses the first pair of population methods and any other value
    ''' the pair ending in 2, with the same arguments.
    ''' </summary>
    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        'Seleciono o Grupo Economico da lista - me posicionando no Primeiro
        Dim CaixaEntrada As New MideFen.CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
        If Val(My.Settings.AdminUser) = 0 Then
            CaixaEntrada.PopulaComboGrupoEconomicos(frmMenu.cmbGrupoEconomico, My.Settings.UsuarioLogin, False, My.Settings.AdminUser, My.Settings.CaixasEntradasRestritas)
        Else
            CaixaEntrada.PopulaComboGrupoEconomicos2(frmMenu.cmbGrupoEconomico, My.Settings.UsuarioLogin, False, My.Settings.AdminUser, My.Settings.CaixasEntradasRestritas)
        End If
        ' Setting index 0 needs at least one group in the list; it also makes the combo Text the
        ' first group, which the inbox population below filters by, so this line must stay before
        ' it.
        frmMenu.cmbGrupoEconomico.SelectedIndex = 0

        'Seleciono a Caixa Entrada da lista - me posicionando na Primeira
        If Val(My.Settings.AdminUser) = 0 Then
            CaixaEntrada.PopulaComboCaixaEntrada(frmMenu.cmbCaixaEntrada, frmMenu.cmbGrupoEconomico.Text, My.Settings.UsuarioLogin, False, My.Settings.AdminUser, My.Settings.CaixasEntradasRestritas, My.Settings.EstaServidorHistorico)
        Else
            CaixaEntrada.PopulaComboCaixaEntrada2(frmMenu.cmbCaixaEntrada, frmMenu.cmbGrupoEconomico.Text, My.Settings.UsuarioLogin, False, My.Settings.AdminUser, My.Settings.CaixasEntradasRestritas, My.Settings.EstaServidorHistorico)
        End If
        ' The inbox combo is left with no selection and blank text, so the menu starts without a
        ' chosen inbox.
        frmMenu.cmbCaixaEntrada.SelectedIndex = -1
        frmMenu.cmbCaixaEntrada.Text = ""
        Me.Close()
        ' Close runs first so the closing events fire before the form's resources are released.
        Me.Dispose()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click

        ' Clearing first keeps the panel from showing a record that may no longer be in the
        ' refreshed grid. LimpaTela leaves txtIdentificacao.Enabled as it was, so insert or update
        ' mode survives a refresh.
        LimpaTela(sender, e)

        Dim Caixas As New MideFen.CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
        ' Mid(...,1,1) gives "A" for Ativo or "B" for Bloqueado as the status filter.
        Caixas.PopulaGridGDFELight(DataGridView1, My.Settings.IDCentralizador, Mid(cmbStatus.Text, 1, 1))
        ' Column styling runs only when the query produced columns; it then assumes columns named
        ' "Identificacao" and "nome" exist, and indexing a missing name would throw.
        If DataGridView1.Columns.Count > 0 Then
            DataGridView1.Columns("Identificacao").HeaderText = "Identificação"
            DataGridView1.Columns("Identificacao").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView1.Columns("Identificacao").Width = 105
            DataGridView1.Columns("Identificacao").DefaultCellStyle.Format = ""
            DataGridView1.Columns("Identificacao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            DataGridView1.Columns("nome").HeaderText = "Razão Social"
            DataGridView1.Columns("nome").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView1.Columns("nome").Width = 322
            DataGridView1.Columns("nome").DefaultCellStyle.Format = ""
            DataGridView1.Columns("nome").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            Me.FormataGrid(DataGridView1)
        End If

        Dim Caixas2 As New MideFen.CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
        lbltotCad.Text = Format(Caixas2.QtdeCaixasCadastradas(My.Settings.IDCentralizador), "#0")
        ' Remaining capacity is limit minus registered: with QtdeLimiteCX "10" and 7 registered it
        ' shows "3", and past the limit the "#0" format shows a negative number such as "-2".
        lblTotDispCad.Text = Format(Funcoes.MyVal(QtdeLimiteCX) - Funcoes.MyVal(lbltotCad.Text), "#0")

    End Sub

    Private Sub btnNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovo.Click
        ' Enabling the identification box is what puts btnSalvar_Click in insert mode; it must
        ' also come before Focus, which a disabled control cannot take.
        txtIdentificacao.Enabled = True
        LimpaTela(sender, e)
        txtIdentificacao.Focus()
    End Sub

    Private Sub btnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvar.Click
        Dim Acao As String = ""
        ' Enabled means a new record ("I"); after a grid row is loaded the box is disabled and the
        ' save becomes an update ("A").
        If txtIdentificacao.Enabled Then
            Acao = "I"
        Else
            Acao = "A"
        End If

        Dim Caixas As New MideFen.CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)

        ' Only inclusions in GDFELight mode 3 are capped, and the count comes fresh from the
        ' database rather than from lbltotCad. With a limit of 5 and 5 registered, 5 >= 5 and the
        ' save stops before validation.
        If Acao = "I" And Val(My.Settings.GDFELight) = 3 Then
            Dim QtdeCadastrada As Integer = Caixas.QtdeCaixasCadastradas(My.Settings.IDCentralizador)
            If QtdeCadastrada >= Val(Me.QtdeLimiteCX) Then
                MsgBox("Qtde Limite de Caixas de Entradas Contratadas Já Atingido. Impossível Inclusão de Novas Caixas de Entrada", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If
        End If

        ' Consistencias also strips masks from identification, phone and IE inside the text boxes,
        ' so it must run before the values are copied into Caixas below.
        If Not Consistencias(Acao) Then
            Exit Sub
        End If

        ' Nothing is written unless the user confirms.
        If MsgBox("Deseja Salvar o Registro?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        Caixas.Identificacao = txtIdentificacao.Text
        Caixas.Nome = txtNome.Text
        Caixas.Endereco = txtEndereco.Text
        Caixas.Bairro = txtBairro.Text
        Caixas.Nro = txtNro.Text
        Caixas.Complemento = txtComplemento.Text
        Caixas.IE = txtIE.Text
        Caixas.Cidade = txtCidade.Text
        Caixas.CodigoCidade = txtCodigoCidade.Text
        Caixas.UF = cmbUF.Text
        Caixas.CEP = txtCEP.Text
        Caixas.Telefone = txtTelefone.Text
        Caixas.Contato = txtContato.Text
        Caixas.Manifestacao = chkManifestacao.Checked
        Caixas.Email = txtEmail.Text
        ' SelectedValue returns the code bound by ComboItem, such as "R" for "R–Não Cumulativo",
        ' not the caption.
        Caixas.RegimeTributario = Me.cmbRegimeTributario.SelectedValue
        Caixas.OptanteSimplesNacional = Me.cmbOptanteSimplesNacional.SelectedValue
        Caixas.IndAtiv = cmbIndAtiv.SelectedValue
        Caixas.ChaveConsultaSATSefaz = txtChaveConsultaSATSefaz.Text
        Caixas.InscricaoMunicipal = txtInscricaoMunicipal.Text.Trim
        Caixas.CodigoAcesso = txtCodigoAcesso.Text
        Caixas.Suframa = txtSuframa.Text.Trim
        Caixas.CodigoAcesso = txtCodigoAcesso.Text
        Caixas.Ativo = Me.chkAtivo.Checked
        ' BAK and NFE are not on screen; they pass through from the last loaded record or from
        ' LimpaTela's defaults.
        Caixas.BAK = BAK
        Caixas.NFE = NFE

        'Salvo os Dados
        If Acao = "I" Then 'INCLUSAO
            ' Both writes report success by their Boolean result; a False only produces a message,
            ' and the panel keeps its data until the refresh below.
            If Not Caixas.IncluirRegistro(My.Settings.IDCentralizador, My.Settings.OrigemClienteCentralizador) Then
                MsgBox("Inclusão Não Efetuada!", MsgBoxStyle.Information, "MENSAGEM")
            Else
                MsgBox("Inclusão Efetuada Com Sucesso!", MsgBoxStyle.Information, "MENSAGEM")
            End If
        Else 'ALTERACAO
            If Not Caixas.AlterarRegistro(Nothing, My.Settings.IDCentralizador, My.Settings.UsuarioLogin, My.Settings.UsuarioNome) Then
                MsgBox("Alteração Não Efetuada!", MsgBoxStyle.Information, "MENSAGEM")
            Else
                MsgBox("Alteração Efetuada com Sucesso!", MsgBoxStyle.Information, "MENSAGEM")
            End If
        End If

        ' Reloads the grid and clears the panel. Since LimpaTela does not touch
        ' txtIdentificacao.Enabled, after an update the box stays disabled until btnNovo_Click
        ' enables it again.
        btnRefresh_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Resets the panel to a new-record state; sender and e are not used.
    ''' </summary>
    Private Sub LimpaTela(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtIdentificacao.Text = ""
        txtNome.Text = ""
        txtEndereco.Text = ""
        txtBairro.Text = ""
        txtNro.Text = ""
        txtComplemento.Text = ""
        txtIE.Text = ""
        txtCodigoCidade.Text = ""
        txtCidade.Text = ""
        ' Defaults the UF to the centralizer's UF; FindStringExact returns -1 when it is not in
        ' the list, which leaves the combo unselected.
        cmbUF.SelectedIndex = Me.cmbUF.FindStringExact(My.Settings.UFCentralizador)
        txtCEP.Text = ""
        txtTelefone.Text = ""
        txtContato.Text = ""
        txtEmail.Text = ""
        txtSuframa.Text = ""
        txtInscricaoMunicipal.Text = ""
        txtCodigoAcesso.Text = ""

        cmbIndAtiv.SelectedIndex = -1
        ' Clearing the regime can run its SelectedIndexChanged handler, which rebinds the optante
        ' list and selects its first item, so the optante is cleared only after the regime.
        cmbRegimeTributario.SelectedIndex = -1
        cmbOptanteSimplesNacional.SelectedIndex = -1

        txtChaveConsultaSATSefaz.Text = ""
        chkManifestacao.Checked = False
        chkAtivo.Checked = True
        ' Defaults carried into a new record by btnSalvar_Click.
        BAK = True
        NFE = False

        ' Delete stays disabled until DataGridView1_CellEnter loads a stored record.
        btnExcluir.Enabled = False
    End Sub

    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        ' 14 characters is the unmasked CNPJ length that Consistencias requires, so a cleared or
        ' partly typed box stops here.
        If txtIdentificacao.Text.Trim.Length <> 14 Then
            MsgBox("Nenhum Registro Selecionado para a Exclusão!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        Dim Msg As String = "A T E N Ç Ã O  ! ! !" & vbNewLine
        Msg += vbNewLine & "Ao Excluir a Caixa de Entrada Não Será Possivel Mais Reverter a Operação!" & vbNewLine
        Msg += vbNewLine & "Tem Certeza que Deseja Continuar com a Exclusão ?"

        ' Two separate Yes/No confirmations are required; No on either aborts before any database
        ' call.
        If MsgBox(Msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        If MsgBox("CONFIRMA A EXCLUSÃO IRREVERSÍVEL ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim Caixas As New MideFen.CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
        Try
            ' The exclusion goes through AtualizarStatusCaixaEntradaMyGasGer with status code "C"
            ' for this centralizer and user, and any exception is shown as a critical message. The
            ' grid is not reloaded here, so the row stays visible until the next refresh.
            Caixas.AtualizarStatusCaixaEntradaMyGasGer(My.Settings.IDCentralizador, txtIdentificacao.Text, "C", My.Settings.UsuarioLogin)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try


    End Sub

    ''' <summary>
    ''' Starts as False, and every failed check shows its message and exits, so only a record that
    ''' passes all checks in order reaches the final assignment to True; just the first problem is
    ''' reported. Text boxes are changed in place, so their normalization remains even when a later
    ''' check fails.
    ''' </summary>
    Private Function Consistencias(ByVal Acao As String) As Boolean
        Consistencias = False

        ''''''''''''''''''''''''''''''''''''
        '''''''''''''' LIMPEZZA '''''''''''''
        ''''''''''''''''''''''''''''''''''''
        txtIdentificacao.Text = Replace(txtIdentificacao.Text, ".", "")
        ' Removes mask characters so "NN.NNN.NNN/NNNN-NN" becomes its 14 digits before validation
        ' and saving.
        txtIdentificacao.Text = Replace(txtIdentificacao.Text, "/", "")
        txtIdentificacao.Text = Replace(txtIdentificacao.Text, "-", "")

        ''''''''''''''''''''''''''''''''''''
        ''''' VALIDACAO CAMPO a CAMPO '''''
        ''''''''''''''''''''''''''''''''''''
        If Not Funcoes.ValidaCNPJ_CPF(Trim(txtIdentificacao.Text)) Then
            MsgBox("CNPJ/CPF Inválido!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Function
        End If

        If txtIdentificacao.Text.Trim.Length <> 14 Then
            MsgBox("Somente CNPJ Pode ser Cadastrado como Caixa de Entrada!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Function
        End If

        ' The form checks only that some UF text is present; the import instead requires an exact
        ' match with a combo item.
        If cmbUF.Text.Trim.Length = 0 Then
            MsgBox("UF Inválida", MsgBoxStyle.Information, "MENSAGEM")
            cmbUF.Focus()
            Exit Function
        End If

        ' Strips parentheses, dashes and spaces: "(11) 9555-1234" becomes "1195551234", 10 digits.
        ' An empty phone fails IsNumeric, so the phone is required, and more than 11 digits fails
        ' the next check.
        txtTelefone.Text = txtTelefone.Text.Replace("(", "").Replace(")", "").Replace("-", "").Replace(" ", "").Trim
        If Not IsNumeric(txtTelefone.Text.Trim) Then
            MsgBox("Telefone Não Informado ou Inválido!", MsgBoxStyle.Information, "MENSAGEM")
            txtTelefone.Focus()
            Exit Function
        End If
        If txtTelefone.Text.Trim.Length > 11 Then
            MsgBox("Telefone Deve Possuir até 11 digitos - (DDD + Número)", MsgBoxStyle.Information, "MENSAGEM")
            txtTelefone.Focus()
            Exit Function
        End If


        ' Upper-casing lets a typed "isento" match the literal "ISENTO". An empty IE skips every
        ' IE check; any other value must be digits or "ISENTO" and is then passed with the UF to
        ' Funcoes.ValidaIE.
        txtIE.Text = txtIE.Text.Trim.ToUpper
        txtIE.Text = Replace(txtIE.Text, ".", "")
        txtIE.Text = Replace(txtIE.Text, "/", "")
        txtIE.Text = Replace(txtIE.Text, "-", "")
        If txtIE.Text.Trim.Length <> 0 Then
            If txtIE.Text <> "ISENTO" Then
                If Not IsNumeric(txtIE.Text) Then
                    MsgBox("INSCRIÇÃO ESTADUAL Deve Conter Apenas Numeros ou a literal 'ISENTO'", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Function
                End If
            End If
            If Not Funcoes.ValidaIE(txtIE.Text, cmbUF.Text) Then
                MsgBox("INSCRIÇÃO ESTADUAL Inválida", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Function
            End If
        End If

        ' LimpaTela leaves the three combos below at -1, so regime and activity need an explicit
        ' choice; choosing a regime selects the optante's first item through its handler.
        If txtNome.Text.Trim.Length = 0 Then
            MsgBox("Nome Inválido", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Function
        End If
        If cmbOptanteSimplesNacional.SelectedIndex = -1 Then
            MsgBox("Informação Sobre Ser ou Não Optante do Simples Nacional Inválida!", MsgBoxStyle.Exclamation, "MENSAGEM")
            cmbOptanteSimplesNacional.Focus()
            Exit Function
        End If
        If cmbRegimeTributario.SelectedIndex = -1 Then
            MsgBox("Regime Tributário Inválido!", MsgBoxStyle.Exclamation, "MENSAGEM")
            cmbRegimeTributario.Focus()
            Exit Function
        End If
        If cmbIndAtiv.SelectedIndex = -1 Then
            MsgBox("Indicador de Atividade Inválido!", MsgBoxStyle.Exclamation, "MENSAGEM")
            cmbIndAtiv.Focus()
            Exit Function
        End If

        ' An email is required, and an address containing either the fixed reserved address or the
        ' configured EmailRemetenteXML is refused. The length test on the setting matters because
        ' IndexOf with an empty string returns 0, so an empty setting would otherwise reject every
        ' email.
        If txtEmail.Text.Trim.Length = 0 Then
            MsgBox("Nenhum Email Foi Informado!", MsgBoxStyle.Information, "MENSAGEM")
            Exit Function
        ElseIf txtEmail.Text.Trim.ToLower.IndexOf("xmlinbox@mailhost.example") >= 0 Or (txtEmail.Text.Trim.ToLower.IndexOf(My.Settings.EmailRemetenteXML.Trim.ToLower) >= 0 And My.Settings.EmailRemetenteXML.Trim.Length <> 0) Then
            MsgBox("Emails Inválidos Para Receber Notificações, porque esta sendo informado Email Exclusivo para Envio de XML para xmlinbox@mailhost.example", MsgBoxStyle.Information, "MENSAGEM")
            Exit Function
        End If
        If txtEmail.Text.Trim.Length > 0 Then
            ' When the domain check fails, the function exits without a message of its own here.
            If Not Funcoes.ValidaDominioEmail(txtEmail.Text) Then
                Exit Function
            End If
        End If

        ' Optional, digits only when present; txtInscricaoMunicipal_LostFocus has usually padded
        ' it to 8 digits by this point.
        If txtInscricaoMunicipal.Text.Trim.Length <> 0 Then
            If Not IsNumeric(txtInscricaoMunicipal.Text) Then
                MsgBox("Inscrição Municipal Deve Conter Apenas Caracteres Numericos", MsgBoxStyle.Exclamation, "MENSAGEM")
                txtInscricaoMunicipal.Focus()
                Exit Function
            End If
        End If

        ' Optional; when present it must be exactly 4 characters and numeric, so "1234" passes
        ' while "123" or "12a4" is refused.
        If txtCodigoAcesso.Text.Trim.Length <> 0 Then
            If txtCodigoAcesso.Text.Trim.Length <> 4 Then
                MsgBox("Entre Com 4 (quatro) caracteres Numericos no Código de Acesso", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Function
            End If
            If Not IsNumeric(txtCodigoAcesso.Text) Then
                MsgBox("Entre apenas com caracteres Numericos no Código de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Function
            End If
        End If


        If txtEndereco.Text.Trim.Length = 0 Then
            MsgBox("Endereço Inválido", MsgBoxStyle.Information, "MENSAGEM")
            txtEndereco.Focus()
            Exit Function
        End If

        If txtBairro.Text.Trim.Length = 0 Then
            MsgBox("Bairro Inválido", MsgBoxStyle.Information, "MENSAGEM")
            txtBairro.Focus()
            Exit Function
        End If
        If txtNro.Text.Trim.Length = 0 Then
            MsgBox("Número Inválido", MsgBoxStyle.Information, "MENSAGEM")
            txtNro.Focus()
            Exit Function
        End If
        If txtCodigoCidade.Text.Trim.Length = 0 Then
            MsgBox("Código da Cidade Inválida", MsgBoxStyle.Information, "MENSAGEM")
            txtCodigoCidade.Focus()
            Exit Function
        End If

        ' Exactly 8 characters and no mask is stripped here, so "01000-001" (9 characters) fails
        ' while "01000001" passes; DataGridView1_CellEnter removes masks from stored CEPs, so
        ' loaded records pass.
        If txtCEP.Text.Trim.Length <> 8 Then
            MsgBox("CEP Inválida", MsgBoxStyle.Information, "MENSAGEM")
            txtCEP.Focus()
            Exit Function
        End If

        ' SUFRAMA is optional, but when given it must be exactly 9 characters.
        If txtSuframa.Text.Trim.Length <> 0 And txtSuframa.Text.Trim.Length <> 9 Then
            MsgBox("Inscrição SUFRAMA Se Informado Deve Possuir 9 Caracteres", MsgBoxStyle.Information, "MENSAGEM")
            txtSuframa.Focus()
            Exit Function
        End If



        Consistencias = True

    End Function

    Private Sub txtNome_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNome.LostFocus
        ' Normalizes the name to trimmed upper case whenever the box loses focus.
        txtNome.Text = txtNome.Text.Trim.ToUpper
    End Sub


    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter

        ' RowIndex -1 is the header row, which holds no record.
        If e.RowIndex < 0 Then Exit Sub

        ' Clearing before the lookup means a failed lookup leaves an empty panel instead of the
        ' previous record.
        LimpaTela(sender, e)

        Dim Caixa As New MideFen.CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
        Try
            ' Silent mode is set before the lookup; a False result or any exception ends the
            ' handler quietly with the panel cleared and the mode unchanged.
            Caixa.ModoSilencioso = True
            Caixa.Identificacao = DataGridView1.Rows(e.RowIndex).Cells("Identificacao").Value.ToString.Trim
            If Not Caixa.SelectRegistro Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        txtIdentificacao.Text = Caixa.Identificacao
        txtNome.Text = Caixa.Nome
        txtEndereco.Text = Caixa.Endereco
        txtBairro.Text = Caixa.Bairro
        txtNro.Text = Caixa.Nro
        txtComplemento.Text = Caixa.Complemento
        txtIE.Text = Caixa.IE
        txtCodigoCidade.Text = Caixa.CodigoCidade
        txtCidade.Text = Caixa.Cidade
        cmbUF.SelectedValue = Caixa.UF
        ' Masks are removed so the stored CEP passes Consistencias' 8-character test on the next
        ' save.
        txtCEP.Text = Caixa.CEP.Trim.Replace("-", "").Replace(".", "").Replace("/", "")
        txtTelefone.Text = Caixa.Telefone
        txtContato.Text = Caixa.Contato

        chkManifestacao.Checked = Caixa.Manifestacao

        txtEmail.Text = Caixa.Email
        txtInscricaoMunicipal.Text = Caixa.InscricaoMunicipal
        txtCodigoAcesso.Text = Caixa.CodigoAcesso
        txtSuframa.Text = Caixa.Suframa
        ' Order matters: setting the regime runs its SelectedIndexChanged handler, which rebinds
        ' the optante list, so the optante is set afterwards, against the list that matches the
        ' regime.
        cmbRegimeTributario.SelectedValue = Caixa.RegimeTributario
        cmbOptanteSimplesNacional.SelectedValue = Caixa.OptanteSimplesNacional
        cmbIndAtiv.SelectedValue = Caixa.IndAtiv
        txtChaveConsultaSATSefaz.Text = Caixa.ChaveConsultaSATSefaz
        chkAtivo.Checked = Caixa.Ativo
        ' Kept in the fields so btnSalvar_Click writes them back unchanged.
        BAK = Caixa.BAK
        NFE = Caixa.NFE

        ' A loaded record enables delete and locks the identification, switching btnSalvar_Click
        ' to update mode.
        btnExcluir.Enabled = True
        txtIdentificacao.Enabled = False
    End Sub

    Private Sub txtInscricaoMunicipal_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInscricaoMunicipal.LostFocus
        If txtInscricaoMunicipal.Text.Trim.Length <> 0 Then
            ' Val reads digits up to the first non-numeric character and the format pads to 8
            ' digits: "1234" becomes "00001234" and "12a3" becomes "00000012".
            txtInscricaoMunicipal.Text = Format(Val(txtInscricaoMunicipal.Text), "00000000")
        End If
    End Sub

    Private Sub btnMunicipio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMunicipio.Click
        ' The municipality picker filters by UF, so a UF must be chosen first.
        If cmbUF.Text.Trim.Length = 0 Then
            MsgBox("Selecione Primeiro o Estado", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        Dim frm99 As New MideFen.frmProdutoReferencial
        frm99.UF = cmbUF.Text
        ' The picker lists the table "TORROREXMunicipio" for the chosen UF through the main
        ' connection string.
        frm99.Tabela = "TORROREXMunicipio"
        frm99.ConnectionStringDB = My.Settings.ConnectionStringDB

        ' When called from btnBuscaCEP_Click the sender is that button, and the picker opens
        ' prefilled with the city returned for the CEP; sender.name is resolved late-bound at run
        ' time.
        If sender.name = "btnBuscaCEP" Then
            frm99.DescricaoDefault = txtCidade.Text.Trim
            frm99.TelaOrigem = "CEP"
        End If

        frm99.ShowDialog()
        ' An empty selection, as when the dialog closes without a choice, leaves code and city
        ' unchanged.
        If frm99.SelecionadoCodigo.Length() <> 0 Then
            txtCodigoCidade.Text = frm99.SelecionadoCodigo.Trim
            txtCidade.Text = frm99.SelecionadoDescricao.Trim
        End If

    End Sub

    Private Sub btnPesqNome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPesqNome.Click
        Dim i As Integer

        ' Requires loaded rows and a search text before scanning.
        If DataGridView1.Rows.Count = 0 Then
            MsgBox("Não Existem Registros Relacionados para Localizar o Numero da NF/Documento", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If
        If txtPesqNome.Text.Trim.Length = 0 Then
            MsgBox("Informe Nome ou parde do Nome Para Localizar na GRID", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        ' Case-insensitive substring match on the "nome" column; only the first match is selected
        ' and scrolled into view, so clicking again with the same text finds the same row.
        For i = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows(i).Cells("nome").Value.ToString.Trim.ToUpper.IndexOf(txtPesqNome.Text.Trim.ToUpper) >= 0 Then
                DataGridView1.Rows(i).Selected = True
                DataGridView1.FirstDisplayedScrollingRowIndex = i
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Makes the grid read-only with single full-row selection, fixed row heights and light-blue
    ''' alternate rows; used after a refresh and after a spreadsheet is loaded for import.
    ''' </summary>
    Private Sub FormataGrid(ByRef dtgView As DataGridView)
        ' NullValue "" shows database nulls as empty cells.
        dtgView.DefaultCellStyle.NullValue = ""
        dtgView.DefaultCellStyle.WrapMode = DataGridViewTriState.True

        dtgView.AllowUserToAddRows = False
        dtgView.AllowUserToDeleteRows = False
        dtgView.AllowUserToResizeColumns = True
        dtgView.AllowUserToResizeRows = False

        Dim dgvCellStyle2 As New DataGridViewCellStyle()
        dgvCellStyle2.BackColor = Color.FromArgb(216, 228, 248)
        dtgView.AlternatingRowsDefaultCellStyle = dgvCellStyle2

        'Selecao
        dtgView.MultiSelect = False
        dtgView.ReadOnly = True
        dtgView.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dtgView.RowHeadersVisible = False
    End Sub

    Private Sub btnConsultaCadEmitente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConsultaCadEmitente.Click
        ' Same CNPJ rules as Consistencias, but masks are not removed here, so the 14-character
        ' test needs the box to hold digits only.
        If txtIdentificacao.Text.Trim.Length = 0 Then
            MsgBox("Informe o CNPJ/CPJF do Cliente.", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        If Not Funcoes.ValidaCNPJ_CPF(txtIdentificacao.Text.Trim) Then
            MsgBox("CNPJ/CPF Inválido", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        If txtIdentificacao.Text.Trim.Length <> 14 Then
            MsgBox("CNPJ Inválido!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' When no UF is chosen the user may fall back to SP; declining aborts the lookup.
        Dim strUF As String = cmbUF.Text.Trim
        If strUF.Trim.Length = 0 Then
            If MsgBox("UF Não Selecionada! Pesquisar por SP caso o Cliente tenha uma Inscrição Estadual também em São Paulo ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                Exit Sub
            Else
                strUF = "SP"
            End If
        End If

        If PrimeiroAlertaConsultaCadEmitente Then
            MsgBox("ATENÇÃO: Esta funcionalidade Consulta apenas na SEFAZ via Web Services para as UFs que disponibilizam esta informação.", MsgBoxStyle.Exclamation, "MENSAGEM")
            PrimeiroAlertaConsultaCadEmitente = False
        End If

        Dim Cert As New System.Security.Cryptography.X509Certificates.X509Certificate2
        Funcoes.RecuperaCertificadoPublicoTelveza(Cert, "", My.Settings.ConnectionStringDB2)

        ' Local object that hides the form's NFE field for the rest of this method.
        Dim NFE As New MideFen.NFE

        NFE.Ambiente = "1"
        NFE.CertificadoSerial = ""

        'Carrego a versao corrente
        Dim VersaoDados As String = ""
        ' VersoesCorrentesWSSefaz fills VersaoDados, which is then given to the request.
        Funcoes.VersoesCorrentesWSSefaz("", VersaoDados)
        NFE.VersaoDados = VersaoDados

        'Defino o Caminho do XML/arquivo REQUEST e RESPONSE
        NFE.NomeDadosXML = My.Settings.PathNFeXML & "\ConsultaCAD-ped.XML"
        NFE.NomeRespostaXML = My.Settings.PathNFeXML & "\ConsultaCAD-rec.XML"

        ' Runs at most twice. With UF "AM" and no service address returned, the UF becomes "SP"
        ' and the loop repeats; with "SP" and no address it warns and leaves. Every other path
        ' reaches Exit While after one pass, whether the call succeeded or threw.
        While True
            Try
                NFE.UF = strUF
                NFE.CNPJDestinatario = txtIdentificacao.Text
                NFE.IE = "<forcar>"

                NFE.ExecutaWebServicesConsultaCAD(My.Settings.IDCentralizador,
                                                  Me.txtIdentificacao.Text,
                                                  txtIdentificacao.Text,
                                                  "", strUF, "S", My.Settings.PathNFeXML)

                ' An empty EnderecoURL after the call is treated as the UF offering no
                ' consultation service.
                If NFE.EnderecoURL.Trim.Length = 0 Then
                    If strUF = "SP" Then
                        MsgBox("ATENÇÃO: A UF " & NFE.UF & " do Participante " & NFE.CNPJDestinatario & " Ainda Não Disponibiliza Consulta Via Web Services.", MsgBoxStyle.Exclamation, "MENSAGEM")
                        Exit While
                    Else
                        strUF = "SP"
                        Continue While
                    End If
                End If

                ' Only response codes 111 and 112 are accepted; any other code is thrown and
                ' reported by the catch below, leaving the panel as it was.
                If NFE.CodigoResposta <> "111" And NFE.CodigoResposta <> "112" Then
                    Throw New Exception("Erro Resposta Sefaz: " & NFE.CodigoResposta & "-" & NFE.MensagemResposta)
                End If

                ' Overwrites the address and name fields with the returned registry data;
                ' telephone, contact, email and the tax combos keep what was there.
                txtNome.Text = NFE.RazaoSocial
                txtEndereco.Text = NFE.Endereco
                txtNro.Text = NFE.Nro
                txtComplemento.Text = NFE.Complemento
                txtBairro.Text = NFE.Bairro
                txtCodigoCidade.Text = NFE.CodigoCidade
                txtCidade.Text = NFE.Cidade
                txtCEP.Text = NFE.CEP
                ' FindString matches by prefix, selecting the first UF item that starts with the
                ' returned code, or none when no item does.
                cmbUF.SelectedIndex = cmbUF.FindString(NFE.UF)
                txtIE.Text = NFE.IE
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "MENSAGEM")
            End Try
            Exit While
        End While
    End Sub

    ''' <summary>
    ''' Defines the spreadsheet columns: the template and lot export are built from it, and the
    ''' import requires every column listed here, so adding one here makes it mandatory in imported
    ''' sheets. Manifestacao is included only while grpManifestacao is enabled, which ties the
    ''' column set to the GDFELight mode.
    ''' </summary>
    Private Sub MontaTabelaTemplate(ByRef Tabela As DataTable)
        Tabela.Columns.Add("Identificacao")
        Tabela.Columns.Add("Nome")
        Tabela.Columns.Add("Endereco")
        Tabela.Columns.Add("Nro")
        Tabela.Columns.Add("Complemento")
        Tabela.Columns.Add("Bairro")
        Tabela.Columns.Add("CodigoCidade")
        Tabela.Columns.Add("Cidade")
        Tabela.Columns.Add("UF")
        Tabela.Columns.Add("CEP")
        Tabela.Columns.Add("Telefone")
        Tabela.Columns.Add("Contato")
        Tabela.Columns.Add("email")
        Tabela.Columns.Add("IE")
        Tabela.Columns.Add("Suframa")
        Tabela.Columns.Add("InscricaoMunicipal")
        Tabela.Columns.Add("CodigoAcesso")
        Tabela.Columns.Add("RegimeTributario")
        Tabela.Columns.Add("OptanteSimplesNacional")
        Tabela.Columns.Add("IndAtiv")
        If grpManifestacao.Enabled Then
            Tabela.Columns.Add("Manifestacao")
        End If
    End Sub

    ''' <summary>
    ''' One handler serves two buttons: btnPlanilhaTemplate exports a one-row sample, and
    ''' btnPlanilhaTemplateLote exports every stored inbox in the same layout that the import
    ''' checks.
    ''' </summary>
    Private Sub btnPlanilhaTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlanilhaTemplate.Click, btnPlanilhaTemplateLote.Click
        'processo exportação de planilha template
        Dim TabelaTemplate As New DataTable("Tabela")
        MontaTabelaTemplate(TabelaTemplate)
        TabelaTemplate.Rows.Clear()

        Dim NovaLinha As DataRow = TabelaTemplate.NewRow
        If sender.name = "btnPlanilhaTemplate" Then
            ' Several sample values end in spaces; the import trims every cell it reads, so these
            ' spaces never reach the database.
            NovaLinha("Identificacao") = "98765432000199   " : NovaLinha("Nome") = "Empresa S/A" : NovaLinha("Endereco") = "Rua Direita" : NovaLinha("Nro") = "100   " : NovaLinha("Complemento") = "Loja 1"
            NovaLinha("Bairro") = "Centro" : NovaLinha("CodigoCidade") = "3550308" : NovaLinha("Cidade") = "São Paulo" : NovaLinha("UF") = "SP"
            NovaLinha("CEP") = "01000001   " : NovaLinha("email") = "fale@empresa.com.br" : NovaLinha("Telefone") = "11995551234   "
            NovaLinha("IE") = "ISENTO" : NovaLinha("Suframa") = "" : NovaLinha("InscricaoMunicipal") = "" : NovaLinha("CodigoAcesso") = "1234"
            NovaLinha("OptanteSimplesNacional") = "3" : NovaLinha("RegimeTributario") = "R" : NovaLinha("IndAtiv") = "1"
            NovaLinha("Contato") = "Jose da Silva"
            If grpManifestacao.Enabled Then
                NovaLinha("Manifestacao") = "N"
            End If
            TabelaTemplate.Rows.Add(NovaLinha)
        ElseIf sender.name = "btnPlanilhaTemplateLote" Then
            Dim Caixas As New MideFen.CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
            ' PopulaTabelaGDFELight fills the template table from the database, with Manifestacao
            ' following the same enabled flag used to build the columns.
            Caixas.PopulaTabelaGDFELight(TabelaTemplate, My.Settings.IDCentralizador, grpManifestacao.Enabled)
            If TabelaTemplate.Rows.Count = 0 Then
                MsgBox("Não Existem Registros Salvos a Serem Processados!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If
            ' The first exported row gets the same trailing spaces on Identificacao, Nro and CEP
            ' as the sample row.
            TabelaTemplate.Rows(0)("Identificacao") = TabelaTemplate.Rows(0)("Identificacao") & "   "
            TabelaTemplate.Rows(0)("Nro") = TabelaTemplate.Rows(0)("Nro") & "   "
            TabelaTemplate.Rows(0)("CEP") = TabelaTemplate.Rows(0)("CEP") & "   "
        End If

        ' The grid is bound to the table because ExportToExcel reads from a DataGridView;
        ' afterwards columns and source are cleared, so the grid stays empty until the next
        ' refresh.
        DataGridView1.DataSource = TabelaTemplate
        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor paint before the export blocks the UI thread.
        Application.DoEvents()
        Funcoes.ExportToExcel(DataGridView1, "", False, False)
        Me.Cursor = Cursors.Default
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing

    End Sub

    Private Sub btnPlanilhaImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlanilhaImportar.Click
        Dim openFD As New OpenFileDialog
        openFD.FileName = ""
        openFD.DefaultExt = ""
        ' The *.XLS* pattern offers both xls and xlsx files.
        openFD.Filter = "Planilha Excel|*.XLS*"

        If openFD.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim Msg As String = "Deseja Importar os Dados da Panilha como especificado:" & vbNewLine
            Msg += vbNewLine & "Origem: " & openFD.FileName
            Msg += vbNewLine & "Dados na Aba: [Plan1$]"
            Msg += vbNewLine & "Excel Versão: 2007"
            Msg += vbNewLine & vbNewLine & "Continua?"

            If MsgBox(Msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                Exit Sub
            End If

            ' Unbinding before clearing rows and columns avoids the exception DataGridView raises
            ' when Rows.Clear is called on a data-bound grid.
            DataGridView1.DataSource = Nothing
            DataGridView1.Rows.Clear()
            DataGridView1.Columns.Clear()
            ' Funcoes builds the OLE DB connection string for the chosen file.
            Dim strConexaoExcel As String = Funcoes.RetornaProviderExcel(openFD.FileName)

            ' Reads every column of the sheet [Plan1$] and adds a column Inconstencia of 1024
            ' spaces, giving each row a text cell wide enough for its list of problems.
            Dim ConsultaExcel As New System.Data.OleDb.OleDbDataAdapter("SELECT plan.*, space(1024) AS Inconstencia FROM [Plan1$] as plan", strConexaoExcel)
            Dim TabelaExcel As New DataTable

            Try
                ConsultaExcel.Fill(TabelaExcel)
                DataGridView1.DataSource = TabelaExcel
                Me.FormataGrid(DataGridView1)
                ' Kept visible so an export of the grid carries the messages.
                DataGridView1.Columns("Inconstencia").Visible = True

                'VERIFICAR EXISTENCIA DE COLUNAS IMPORTANTES
                Dim TextoResultado As String = ""
                Dim TabelaTemplate As New DataTable("Tabela")
                MontaTabelaTemplate(TabelaTemplate)
                Dim ColunaNome As String
                Dim i As Integer
                ' Every template column must exist in the loaded sheet; missing names are
                ' collected and thrown together, and the outer catch shows them after "Erro Na
                ' Leitura do XLS".
                For i = 0 To TabelaTemplate.Columns.Count - 1
                    ColunaNome = TabelaTemplate.Columns(i).ColumnName
                    If Not DataGridView1.Columns.Contains(ColunaNome) Then
                        TextoResultado += vbNewLine & " -> " & ColunaNome
                    End If
                Next
                If TextoResultado.Trim.Length <> 0 Then
                    Throw New Exception("Erro na Estrutura da Planilha. As colunas abaixos não foram encontradas:" & vbNewLine & TextoResultado)
                End If

                Dim Caixas As New MideFen.CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
                Dim QtdeNovas As Integer = 0
                Dim QtdeInvalidas As Integer = 0
                Dim TemInconsistencia As Boolean = False
                ' First pass validates every row without saving. Rows with a blank Identificacao
                ' are counted as invalid and skipped here and in the save loop. Each failed rule
                ' appends a message ending in "|", so a bad UF and a 7-digit CEP give "UF
                ' Inválida|CEP Inválido.|".
                For i = 0 To DataGridView1.Rows.Count - 1
                    TextoResultado = ""

                    If DataGridView1.Rows(i).Cells("Identificacao").Value.ToString.Trim.Length = 0 Then
                        QtdeInvalidas += 1
                    Else
                        If Not Funcoes.ValidaCNPJ_CPF(DataGridView1.Rows(i).Cells("Identificacao").Value.ToString.Trim) Then
                            TextoResultado += "CNPJ/CPF na Coluna Identificacao como Caixa de Entrada Inválido|"
                        End If

                        If DataGridView1.Rows(i).Cells("UF").Value.ToString.Trim.Length = 0 Then
                            TextoResultado += "UF Inválida|"
                        Else
                            ' UF must equal one of the cmbUF item texts exactly, which is stricter
                            ' than the form's non-empty test.
                            If cmbUF.FindStringExact(DataGridView1.Rows(i).Cells("UF").Value.ToString.Trim) = -1 Then
                                TextoResultado += "UF Inválida|"
                            End If
                        End If

                        ' The cleaned phone is written back into the cell, so the save loop reads
                        ' the digits-only value.
                        DataGridView1.Rows(i).Cells("Telefone").Value = DataGridView1.Rows(i).Cells("Telefone").Value.ToString.Trim.Replace("(", "").Replace(")", "").Replace("-", "").Replace(" ", "").Trim
                        If Not IsNumeric(DataGridView1.Rows(i).Cells("Telefone").Value.ToString.Trim) Or DataGridView1.Rows(i).Cells("Telefone").Value.ToString.Trim.Length > 11 Then
                            TextoResultado += "Telefone Não Informado ou Deve Possuir até 11 digitos - (DDD + Número)|"
                        End If

                        ' Mask characters are removed and written back, but unlike the form the
                        ' value is not upper-cased, so a lower-case "isento" fails the numeric
                        ' test.
                        DataGridView1.Rows(i).Cells("IE").Value = DataGridView1.Rows(i).Cells("IE").Value.ToString.Trim.Replace(".", "").Replace("/", "").Replace("-", "")
                        If DataGridView1.Rows(i).Cells("IE").Value.ToString.Trim <> "ISENTO" And DataGridView1.Rows(i).Cells("IE").Value.ToString.Trim.Length <> 0 Then
                            If Not IsNumeric(DataGridView1.Rows(i).Cells("IE").Value.ToString.Trim) Then
                                TextoResultado += "INSCRIÇÃO ESTADUAL Deve Conter Apenas Numeros ou a literal 'ISENTO'|"
                            ElseIf Not Funcoes.ValidaIE(DataGridView1.Rows(i).Cells("IE").Value.ToString.Trim, DataGridView1.Rows(i).Cells("UF").Value.ToString.Trim) Then
                                TextoResultado += "INSCRIÇÃO ESTADUAL Inválida|"
                            End If
                        End If

                        ' Length caps come from the MaxLength of the matching form text boxes, so
                        ' the import keeps the same limits as typing.
                        If DataGridView1.Rows(i).Cells("Nome").Value.ToString.Trim.Length = 0 Or DataGridView1.Rows(i).Cells("Nome").Value.ToString.Trim.Length > txtNome.MaxLength Then
                            TextoResultado += "Nome Inválido ou Maior que " & txtNome.MaxLength & " caracteres.|"

                        End If

                        'OptanteSimplesNacional  1=Sim; 2=Nao; 3=Regime Normal
                        If DataGridView1.Rows(i).Cells("OptanteSimplesNacional").Value.ToString.Trim <> "1" And
                        DataGridView1.Rows(i).Cells("OptanteSimplesNacional").Value.ToString.Trim <> "2" And
                        DataGridView1.Rows(i).Cells("OptanteSimplesNacional").Value.ToString.Trim <> "3" Then
                            TextoResultado += "OptanteSimplesNacional deve ter valor igual a 1, 2 ou 3|"
                        End If

                        'RegimeTributario: P=REGIME CUMULATIVO | R=REGIME NAO CUMULATIVO | 1= Simples Nacional | 2=Simples Nacional com Excesso Sublimite a Receita Bruta
                        If DataGridView1.Rows(i).Cells("RegimeTributario").Value.ToString.Trim <> "R" And
                        DataGridView1.Rows(i).Cells("RegimeTributario").Value.ToString.Trim <> "1" And
                        DataGridView1.Rows(i).Cells("RegimeTributario").Value.ToString.Trim <> "2" And
                        DataGridView1.Rows(i).Cells("RegimeTributario").Value.ToString.Trim <> "P" Then
                            ' Regime and optante must agree as
                            ' cmbRegimeTributario_SelectedIndexChanged enforces on the form: P or
                            ' R requires optante 3, and 1 or 2 requires optante 1 or 2. A row with
                            ' RegimeTributario "R" and OptanteSimplesNacional "1" gets the first
                            ' of those two messages.
                            TextoResultado += "RegimeTributario deve ter valor igual a P, R, 1 ou 2|"
                        ElseIf DataGridView1.Rows(i).Cells("RegimeTributario").Value.ToString.Trim = "R" Or
                               DataGridView1.Rows(i).Cells("RegimeTributario").Value.ToString.Trim = "P" Then
                            'PARA RegimeTributario P ou R, Optante tem que ser igual a 3
                            If DataGridView1.Rows(i).Cells("OptanteSimplesNacional").Value.ToString.Trim <> "3" Then
                                TextoResultado += "OptanteSimplesNacional só pode ser preenchido com 3 quando RegimeTributario é igual a P ou R|"
                            End If
                        ElseIf DataGridView1.Rows(i).Cells("RegimeTributario").Value.ToString.Trim = "1" Or
                               DataGridView1.Rows(i).Cells("RegimeTributario").Value.ToString.Trim = "2" Then
                            'PARA RegimeTributario 1 ou 2, Optante tem que ser igual a 1 ou 2
                            If DataGridView1.Rows(i).Cells("OptanteSimplesNacional").Value.ToString.Trim <> "1" And
                               DataGridView1.Rows(i).Cells("OptanteSimplesNacional").Value.ToString.Trim <> "2" Then
                                TextoResultado += "OptanteSimplesNacional só é 1 ou 2 quando RegimeTributario é igual a 1 ou 2|"
                            End If
                        End If

                        'IndAtiv  0=Industrial; 1=Comercio Varejo; 2=Comercio Atacado
                        If DataGridView1.Rows(i).Cells("IndAtiv").Value.ToString.Trim <> "0" And
                        DataGridView1.Rows(i).Cells("IndAtiv").Value.ToString.Trim <> "1" And
                        DataGridView1.Rows(i).Cells("IndAtiv").Value.ToString.Trim <> "2" Then
                            TextoResultado += "IndAtiv deve ter valor igual a 0, 1 ou 2|"
                        End If

                        ' Only presence and a length cap of txtEmail.MaxLength are checked for the
                        ' email here.
                        If DataGridView1.Rows(i).Cells("Email").Value.ToString.Trim.Length = 0 Or DataGridView1.Rows(i).Cells("Email").Value.ToString.Trim.Length > txtEmail.MaxLength Then
                            TextoResultado += "Email Inválido ou Maior que " & txtEmail.MaxLength & " caracteres.|"
                        End If


                        If DataGridView1.Rows(i).Cells("InscricaoMunicipal").Value.ToString.Trim.Length <> 0 Then
                            If Not IsNumeric(DataGridView1.Rows(i).Cells("InscricaoMunicipal").Value.ToString.Trim) Then
                                TextoResultado += "Inscrição Municipal Deve Conter Apenas Caracteres Numericos|"
                            End If
                        End If

                        If DataGridView1.Rows(i).Cells("Endereco").Value.ToString.Trim.Length = 0 Or DataGridView1.Rows(i).Cells("Endereco").Value.ToString.Trim.Length > txtEndereco.MaxLength Then
                            TextoResultado += "Endereço Inválido ou Maior que " & txtEndereco.MaxLength & " caracteres.|"
                        End If

                        If DataGridView1.Rows(i).Cells("Bairro").Value.ToString.Trim.Length = 0 Or DataGridView1.Rows(i).Cells("Bairro").Value.ToString.Trim.Length > txtBairro.MaxLength Then
                            TextoResultado += "Bairro Inválido ou Maior que " & txtBairro.MaxLength & " caracteres.|"
                        End If

                        If DataGridView1.Rows(i).Cells("Nro").Value.ToString.Trim.Length = 0 Or DataGridView1.Rows(i).Cells("Nro").Value.ToString.Trim.Length > txtNro.MaxLength Then
                            TextoResultado += "Nro Inválido ou Maior que " & txtNro.MaxLength & " caracteres.|"
                        End If

                        If DataGridView1.Rows(i).Cells("Complemento").Value.ToString.Trim.Length <> 0 And DataGridView1.Rows(i).Cells("Complemento").Value.ToString.Trim.Length > txtComplemento.MaxLength Then
                            TextoResultado += "Complemento Informado Inválido ou Maior que " & txtComplemento.MaxLength & " caracteres.|"
                        End If

                        ' The import requires exactly 7 characters for the city code, while the
                        ' form only requires it to be non-empty.
                        If DataGridView1.Rows(i).Cells("CodigoCidade").Value.ToString.Trim.Length <> 7 Then
                            TextoResultado += "Codigo Cidade Inválido.|"
                        End If

                        If DataGridView1.Rows(i).Cells("Cidade").Value.ToString.Trim.Length <> 0 And DataGridView1.Rows(i).Cells("Cidade").Value.ToString.Trim.Length > txtCidade.MaxLength Then
                            TextoResultado += "Cidade Informado Inválido ou Maior que " & txtCidade.MaxLength & " caracteres.|"
                        End If

                        If DataGridView1.Rows(i).Cells("CEP").Value.ToString.Trim.Length <> 8 Then
                            TextoResultado += "CEP Inválido.|"
                        End If

                        If DataGridView1.Rows(i).Cells("SUFRAMA").Value.ToString.Trim.Length <> 0 And DataGridView1.Rows(i).Cells("SUFRAMA").Value.ToString.Trim.Length <> 9 Then
                            TextoResultado += "SUFRAMA Inválido.|"
                        End If

                        If DataGridView1.Rows(i).Cells("Contato").Value.ToString.Trim.Length <> 0 And DataGridView1.Rows(i).Cells("Contato").Value.ToString.Trim.Length > txtContato.MaxLength Then
                            TextoResultado += "contato Inválido.|"
                        End If

                        ' Manifestacao is checked only when the column was required, and must be
                        ' "S" or "N".
                        If grpManifestacao.Enabled Then
                            If DataGridView1.Rows(i).Cells("Manifestacao").Value.ToString.Trim <> "S" And
                           DataGridView1.Rows(i).Cells("Manifestacao").Value.ToString.Trim <> "N" Then
                                TextoResultado += "Manifestacao Deve ser S ou N|"
                            End If
                        End If

                        'Armazeno a inconsistencia, se existir
                        DataGridView1.Rows(i).Cells("Inconstencia").Value = TextoResultado.Trim

                        ' The messages just stored stay in the grid so an export shows each row's
                        ' problems. Valid rows are probed with SelectRegistro on one shared
                        ' instance, and an exception is counted as a new inbox, giving QtdeNovas
                        ' for the limit check.
                        If TextoResultado.Trim.Length <> 0 Then
                            TemInconsistencia = True
                        Else
                            Caixas.Identificacao = DataGridView1.Rows(i).Cells("Identificacao").Value.ToString.Trim
                            Try
                                Caixas.ModoSilencioso = True
                                Caixas.SelectRegistro()
                            Catch ex As Exception
                                QtdeNovas += 1
                            End Try
                        End If
                    End If

                Next

                'Verifico se existe alguma inconsistencia
                If TemInconsistencia Then
                    ' A single inconsistent row blocks saving for the whole sheet; the user may
                    ' only export the annotated grid.
                    If MsgBox("Houve Inconsistencias. Deseja Exportar Planilha com as Inconsistencias?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                        Exit Sub
                    End If
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    Funcoes.ExportToExcel(DataGridView1, "", False, False)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

                If MsgBox("Deseja Salvar os Registros Importados da Planilha ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.Yes Then

                    If Val(My.Settings.GDFELight) = 3 Then
                        Dim QtdeCadastrada As Integer = Caixas.QtdeCaixasCadastradas(My.Settings.IDCentralizador)
                        ' New rows must fit in the remaining capacity: with a limit of 10, 8
                        ' registered and 3 new, 3 > 2 and nothing is saved. Rows already
                        ' registered do not count toward the limit.
                        If QtdeNovas > (CDbl(Me.QtdeLimiteCX) - QtdeCadastrada) Then
                            MsgBox("Atenção: Seu Limite de Caixas de Entradas Contratado é de " & QtdeLimiteCX & " e a quantidade a ser Adicionadas é de " & QtdeNovas & "." & vbNewLine & vbNewLine & "Limite Já Atingido. Impossível Inclusão de Novas Caixas de Entrada", MsgBoxStyle.Exclamation, "MENSAGEM")
                            Exit Sub
                        End If
                    End If

                    Dim TemErros As Boolean = False
                    ' An existing row reloads its stored settings through SelectRegistro, and a
                    ' new row starts from a fresh CaixaEntrada with the form's defaults. Each row
                    ' then overwrites the properties assigned below.
                    Caixas.ModoSilencioso = True
                    Dim Acao As String = ""
                    'Por ultimo, processo a exportacao
                    For i = 0 To DataGridView1.Rows.Count - 1
                        ' Second pass saves row by row; a failed write only sets TemErros and the
                        ' loop continues, so other rows may already be saved when the error
                        ' message appears.
                        TextoResultado = ""
                        If DataGridView1.Rows(i).Cells("Identificacao").Value.ToString.Trim.Length <> 0 Then
                            Caixas.Identificacao = DataGridView1.Rows(i).Cells("Identificacao").Value.ToString.Trim

                            Try
                                ' Success means the row exists and its stored values are now
                                ' loaded into Caixas, so it becomes an update ("A").
                                Caixas.SelectRegistro()
                                Acao = "A"
                            Catch ex As Exception
                                Acao = "I"
                                ' The fresh instance replaces Caixas for the rest of the loop, and
                                ' later rows are looked up through it.
                                Caixas = New MideFen.CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
                                Caixas.ModoSilencioso = True
                                Caixas.Identificacao = DataGridView1.Rows(i).Cells("Identificacao").Value.ToString.Trim
                                Caixas.Ativo = True
                                Caixas.BAK = True
                            End Try

                            Caixas.Nome = DataGridView1.Rows(i).Cells("Nome").Value.ToString.Trim
                            Caixas.Endereco = DataGridView1.Rows(i).Cells("Endereco").Value.ToString.Trim
                            Caixas.Bairro = DataGridView1.Rows(i).Cells("Bairro").Value.ToString.Trim
                            Caixas.Nro = DataGridView1.Rows(i).Cells("Nro").Value.ToString.Trim
                            Caixas.Complemento = DataGridView1.Rows(i).Cells("Complemento").Value.ToString.Trim
                            Caixas.IE = DataGridView1.Rows(i).Cells("IE").Value.ToString.Trim
                            Caixas.Cidade = DataGridView1.Rows(i).Cells("Cidade").Value.ToString.Trim
                            Caixas.CodigoCidade = DataGridView1.Rows(i).Cells("CodigoCidade").Value.ToString.Trim
                            Caixas.UF = DataGridView1.Rows(i).Cells("UF").Value.ToString.Trim
                            Caixas.CEP = DataGridView1.Rows(i).Cells("CEP").Value.ToString.Trim
                            Caixas.Telefone = DataGridView1.Rows(i).Cells("Telefone").Value.ToString.Trim
                            Caixas.Contato = DataGridView1.Rows(i).Cells("Contato").Value.ToString.Trim
                            Caixas.Email = DataGridView1.Rows(i).Cells("Email").Value.ToString.Trim
                            Caixas.Suframa = DataGridView1.Rows(i).Cells("Suframa").Value.ToString.Trim
                            Caixas.InscricaoMunicipal = DataGridView1.Rows(i).Cells("InscricaoMunicipal").Value.ToString.Trim
                            ' The lot export carries no access code, so a blank cell keeps the
                            ' stored one.
                            If DataGridView1.Rows(i).Cells("CodigoAcesso").Value.ToString.Trim.Length <> 0 Then Caixas.CodigoAcesso = DataGridView1.Rows(i).Cells("CodigoAcesso").Value.ToString.Trim

                            Caixas.OptanteSimplesNacional = DataGridView1.Rows(i).Cells("OptanteSimplesNacional").Value.ToString.Trim
                            Caixas.RegimeTributario = DataGridView1.Rows(i).Cells("RegimeTributario").Value.ToString.Trim
                            Caixas.IndAtiv = DataGridView1.Rows(i).Cells("IndAtiv").Value.ToString.Trim

                            If DataGridView1.Columns.Contains("Manifestacao") Then
                                ' "S" becomes True and any other value False; without the column
                                ' every row is saved with Manifestacao False.
                                Caixas.Manifestacao = IIf(DataGridView1.Rows(i).Cells("Manifestacao").Value.ToString.Trim = "S", True, False)
                            Else
                                Caixas.Manifestacao = False
                            End If

                            'Salvo os Dados
                            If Acao = "I" Then 'INCLUSAO
                                If Not Caixas.IncluirRegistro(My.Settings.IDCentralizador, My.Settings.OrigemClienteCentralizador) Then
                                    TemErros = True
                                End If
                            Else 'ALTERACAO
                                If Not Caixas.AlterarRegistro(Nothing, My.Settings.IDCentralizador, My.Settings.UsuarioLogin, My.Settings.UsuarioNome) Then
                                    TemErros = True
                                End If
                            End If
                        End If
                    Next
                    ' The success message appears only when no single write failed.
                    If Not TemErros Then
                        MsgBox("Registros Incluidos e/ou Alterados com Sucesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Else
                        MsgBox("Houveram Erros Durante a Inclusão ou Alteração. Faça um Refresh dos Registros e Verifique!", MsgBoxStyle.Exclamation, "MENSAGEM")
                    End If

                End If
            Catch ex As Exception
                ' Catches failures from reading the file, the missing-column check and the save
                ' loop alike, all under the same reading-error caption.
                MsgBox("Erro Na Leitura do XLS: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Finally
                ' Finally runs on every exit, including the Exit Sub paths above, so the grid is
                ' left empty until the next refresh.
                DataGridView1.Columns.Clear()
                DataGridView1.DataSource = Nothing
            End Try

        End If
    End Sub

    Private Sub cmbRegimeTributario_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRegimeTributario.SelectedIndexChanged

        ' The first character of the caption is the regime code: "P-Cumulativo" gives "P", "R–Não
        ' Cumulativo" gives "R", and an empty selection gives "", which falls to the Else branch.
        If Mid(cmbRegimeTributario.Text, 1, 1) = "P" Or Mid(cmbRegimeTributario.Text, 1, 1) = "R" Then
            'Caso Regime tributario seja P ou R, carrego apenas 3 (reg. normal) no combo de opt. simples
            Dim ComboOptantes As New MideFen.ComboItem
            ' Only "3" is offered and the combo is locked, so a P or R regime can only be saved
            ' with optante 3.
            ComboOptantes.add("3–Regime Normal", "3")
            ComboOptantes.Bind(Me.cmbOptanteSimplesNacional)
            Me.cmbOptanteSimplesNacional.SelectedIndex = 0
            Me.cmbOptanteSimplesNacional.Enabled = False
        Else
            Me.cmbOptanteSimplesNacional.Enabled = True
            ' For regimes 1 and 2, or no regime, only optantes 1 and 2 are offered, and the first
            ' is selected.
            Dim ComboOptantes As New MideFen.ComboItem
            ComboOptantes.add("1–Simples Nacional", "1")
            ComboOptantes.add("2–Simples Nacional (excesso sublimite rec. bruta)", "2")
            ComboOptantes.Bind(Me.cmbOptanteSimplesNacional)
            Me.cmbOptanteSimplesNacional.SelectedIndex = 0
        End If

    End Sub

    Private Sub btnBuscaCEP_Click(sender As System.Object, e As System.EventArgs) Handles btnBuscaCEP.Click
        ' A CEP must be typed before the lookup.
        If txtCEP.Text.Trim.Length = 0 Then
            MsgBox("CEP Não Informado!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        Try
            ' Queries the CEP web service and copies UF, city, neighbourhood, complement and
            ' street into the panel; any exception, including an unknown CEP, shows the same
            ' generic message.
            Dim servicoCEP As New RalvaNia.SIGEP.AtendeClienteService
            servicoCEP.Url = "https://apps.correios.com.br/SigepMasterJPA/AtendeClienteService/AtendeCliente?wsdl"
            Dim EnderERP As RalvaNia.SIGEP.enderecoERP = servicoCEP.consultaCEP(txtCEP.Text.Trim)

            ' FindString matches by prefix; no match leaves the UF unselected.
            cmbUF.SelectedIndex = cmbUF.FindString(EnderERP.uf)
            txtCidade.Text = EnderERP.cidade
            txtBairro.Text = EnderERP.bairro
            txtComplemento.Text = EnderERP.complemento
            ' [end] is bracketed because End is a reserved word in Visual Basic.
            txtEndereco.Text = EnderERP.[end]

            'Força a Busca do Codigo Cidade no Banco
            txtCodigoCidade.Text = ""
            ' Passing btnBuscaCEP as sender makes btnMunicipio_Click prefill the picker with the
            ' city just found, so the user picks the matching city code; if the UF is still empty
            ' the picker is not opened.
            btnMunicipio_Click(btnBuscaCEP, e)
        Catch ex As Exception
            MsgBox("Não Foi Possível Localizar este CEP neste momento!", MsgBoxStyle.Exclamation, "MENSAGEM")
        End Try

    End Sub
End Class

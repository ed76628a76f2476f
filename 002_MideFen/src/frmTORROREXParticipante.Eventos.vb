Partial Public Class frmTORROREXParticipante

    ''' <summary>
    ''' Resets every input the row loader fills, so Novo starts blank and a reload never shows the
    ''' previous participant. A new field added to the form must also be added to one of these
    ''' arrays, or it keeps its old value.
    ''' </summary>
    Private Sub LimpaTela()
        ' The arrays are built on each call. Order does not matter, since each control is reset on
        ' its own.
        For Each Caixa As TextBox In New TextBox() {txtCnpjCpf, txtRazaoSocial, txtEndereco, txtNro, txtComplemento, txtBairro, txtCodigoCidade, txtCidade, _
                                                    txtCodigoPais, txtPais, txtCep, txtIE, txtSuframa, txtTelefone, txtemail, txtInscricaoMunicipal, txtDataInclusao, _
                                                    txtALIQ_SN, txtContaContabil, txtCodigoServico, txtCodigoServicoSP, txttpServicoREINF, txtCPFProdutorRural, _
                                                    txtDataInicioCPRB, txtDataFIMCPRB, txtDataHoraCPOM}
            Caixa.Text = ""
        Next
        For Each Marca As CheckBox In New CheckBox() {chkConsiderarDesconto, chkConsiderarFreteSegDespesas, chkRegimeTributario, chkPossuiBenef, chkPossuiBenef44989, _
                                                      chkPossuiBenef38398, chkPossuiBenef36453_04, chkPossuiBenef35418_04, chkPossuiBenef47437_20, chkIgnorarConvenio34, _
                                                      chkNaoPossuiReduc, chkNaoPossuiReducST, chkCaixaEntradaNaoPossuiReduc, chkListaBranca, chkSIMEI, ckbCPRB, ckbCPOM, _
                                                      chkOptanteSimplesSublimiteReceitaBruta, chkTermoDeAcordo, chkProdutorRuralRecolhimentoFunrural}
            ' Unchecked is the "N" state. btnSalvar_Click turns each box back into "S"/"N".
            Marca.Checked = False
        Next
        For Each Combo As ComboBox In New ComboBox() {cmbUF, cmbAtiv39ICMS, cmbRegimePISCOFINS, cmbDeduzirICMSdePisConfinsParticipante}
            ' -1 leaves no item selected. For cmbDeduzirICMSdePisConfinsParticipante this makes
            ' SelectedValue Nothing, which btnSalvar_Click then sends as "".
            Combo.SelectedIndex = -1
        Next
    End Sub

    ''' <summary>
    ''' Lista os participantes: o CNPJ/CPF passado, ou a razão social que contém o nome passado ou o filtro.
    ''' </summary>
    Public Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Clearing first means a failed query leaves empty fields rather than values from a row no
        ' longer in the grid.
        LimpaTela()
        ' The connection is never opened here. The data adapter's Fill opens a closed connection
        ' itself and closes it again when done.
        Dim DB As New OleDb.OleDbConnection(ConnectionStringSPED)
        Dim cmd As New OleDb.OleDbCommand("", DB)
        Try
            Me.Cursor = Cursors.WaitCursor
            ' A CNPJ/CPF handed to the form wins over any name. It is an exact match. Only when it
            ' trims to "" does the name search run.
            If CnpjCpfPassado.Trim.Length <> 0 Then
                ' OleDb binds by position. "?" takes the first parameter added, and the "@CnpjCpf"
                ' label is not used for matching. "(nolock)" is the SQL Server hint that reads
                ' without waiting on locks.
                cmd.CommandText = "select * from Participante (nolock) where CnpjCpf = ? order by RazaoSocial"
                cmd.Parameters.AddWithValue("@CnpjCpf", CnpjCpfPassado.Trim)
            Else
                cmd.CommandText = "select * from Participante (nolock) where RazaoSocial like ? order by RazaoSocial"
                ' The prompt name takes precedence over the filter box. Either one is wrapped for
                ' a contains match, e.g. "SILVA" becomes "%SILVA%". An empty filter gives "%%",
                ' which matches every non-null RazaoSocial.
                cmd.Parameters.AddWithValue("@RazaoSocial", "%" & IIf(PromptNomePassado.Trim.Length <> 0, PromptNomePassado.Trim, txtRazaoSocialFiltro.Text.Trim) & "%")
            End If
            Dim Tabela As New DataTable
            Dim Atualiza As New OleDb.OleDbDataAdapter(cmd)
            ' Fill runs the chosen command and loads all returned columns. dtgDados_RowEnter later
            ' reads these columns by name.
            Atualiza.Fill(Tabela)
            dtgDados.DataSource = Tabela
        Catch ex As Exception
            ' An error keeps the grid's previous DataSource, but the fields are already cleared.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            ' This only closes the connection if it is still open. In the normal path Fill has
            ' already closed the connection it opened.
            If DB.State = ConnectionState.Open Then DB.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' O participante escolhido na lista vai para os campos (as colunas que btnRefresh_Click seleciona) e as abas são liberadas.
    ''' </summary>
    Private Sub dtgDados_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgDados.RowEnter
        ' A negative row index has no row to read, so the handler stops.
        If e.RowIndex < 0 Then Exit Sub
        ' Cells are read by column name, so each name below must exist in the query's result, or
        ' the lookup throws. A database null shows as "" because DBNull's text is empty.
        Dim Valor = Function(Coluna As String) dtgDados.Rows(e.RowIndex).Cells(Coluna).Value.ToString.Trim
        txtCnpjCpf.Text = Valor("CnpjCpf")
        txtRazaoSocial.Text = Valor("RazaoSocial")
        txtEndereco.Text = Valor("Endereco")
        txtNro.Text = Valor("Nro")
        txtComplemento.Text = Valor("Complemento")
        txtBairro.Text = Valor("Bairro")
        txtCodigoCidade.Text = Valor("CodigoCidade")
        txtCidade.Text = Valor("Cidade")
        txtCodigoPais.Text = Valor("CodigoPais")
        txtPais.Text = Valor("Pais")
        txtCep.Text = Valor("CEP")
        ' An exact text match against the UF list. A value not in the list gives -1, leaving no
        ' state selected.
        cmbUF.SelectedIndex = cmbUF.FindStringExact(Valor("UF"))
        txtTelefone.Text = Valor("Telefone")
        txtemail.Text = Valor("email")
        txtIE.Text = Valor("IE")
        txtInscricaoMunicipal.Text = Valor("InscricaoMunicipal")
        txtSuframa.Text = Valor("Suframa")
        txtDataInclusao.Text = Valor("DataInclusao")
        ' Atividade e regime PIS/COFINS são gravados pela primeira letra do item ("I" = Indústria, "P" = P-Cumulativo).
        cmbAtiv39ICMS.SelectedIndex = cmbAtiv39ICMS.FindString(Valor("Ativ39ICMS"))
        ' FindString matches by prefix and returns the first hit. A stored "P" therefore selects
        ' the first item starting with P, so two items sharing a first letter cannot be told
        ' apart.
        cmbRegimePISCOFINS.SelectedIndex = cmbRegimePISCOFINS.FindString(Valor("RegimePISCOFINS"))
        txtALIQ_SN.Text = Valor("ALIQ_SN")
        txtContaContabil.Text = Valor("ContaContabil")
        txtCodigoServico.Text = Valor("CodigoServico")
        txtCodigoServicoSP.Text = Valor("CodigoServicoSP")
        txttpServicoREINF.Text = Valor("tpServicoREINF")
        txtCPFProdutorRural.Text = Valor("CPFProdutorRural")
        txtDataInicioCPRB.Text = Valor("DataInicioCPRB")
        txtDataFIMCPRB.Text = Valor("DataFIMCPRB")
        txtDataHoraCPOM.Text = Valor("DataHoraCPOM")
        ' Flags are stored as "S"/"N". Anything other than exactly "S" after trimming, e.g. "N" or
        ' an empty column, leaves the box unchecked.
        chkConsiderarDesconto.Checked = (Valor("ConsiderarDesconto") = "S")
        chkConsiderarFreteSegDespesas.Checked = (Valor("ConsiderarFreteSegDespesas") = "S")
        chkRegimeTributario.Checked = (Valor("RegimeTributario") = "S")
        chkPossuiBenef.Checked = (Valor("FlagPossuiBenef") = "S")
        chkPossuiBenef44989.Checked = (Valor("FlagPossuiBenef44989") = "S")
        chkPossuiBenef38398.Checked = (Valor("FlagPossuiBenef38398") = "S")
        chkPossuiBenef36453_04.Checked = (Valor("FlagPossuiBenef36453_04") = "S")
        chkPossuiBenef35418_04.Checked = (Valor("FlagPossuiBenef35418_04") = "S")
        chkPossuiBenef47437_20.Checked = (Valor("FlagPossuiBenef47437_20") = "S")
        chkIgnorarConvenio34.Checked = (Valor("FlagIgnorarConvenio34") = "S")
        chkNaoPossuiReduc.Checked = (Valor("FlagNaoPossuiReduc") = "S")
        chkNaoPossuiReducST.Checked = (Valor("FlagNaoPossuiReducST") = "S")
        chkCaixaEntradaNaoPossuiReduc.Checked = (Valor("FlagCaixaEntradaNaoPossuiReduc") = "S")
        chkListaBranca.Checked = (Valor("FlagListaBranca") = "S")
        chkSIMEI.Checked = (Valor("SIMEI") = "S")
        ckbCPRB.Checked = (Valor("CPRB") = "S")
        ckbCPOM.Checked = (Valor("CPOM") = "S")
        chkOptanteSimplesSublimiteReceitaBruta.Checked = (Valor("OptanteSimplesSublimiteReceitaBruta") = "S")
        chkTermoDeAcordo.Checked = (Valor("TermoDeAcordo") = "S")
        chkProdutorRuralRecolhimentoFunrural.Checked = (Valor("ProdutorRuralRecolhimentoFunrural") = "S")
        ' Unlike the other combos, this one is positioned by its value member, so it depends on
        ' how the combo's items are bound.
        cmbDeduzirICMSdePisConfinsParticipante.SelectedValue = Valor("DeduzirICMSdePisConfinsParticipante")
        ' The tabs are opened only after a participant is loaded or Novo is pressed. Nothing in
        ' these handlers sets them back to disabled.
        TabControl1.Enabled = True
    End Sub

    ''' <summary>
    ''' Only the fields are cleared. The grid keeps the last list, and the next save uses whatever
    ''' CNPJ/CPF is typed.
    ''' </summary>
    Private Sub btnNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovo.Click
        LimpaTela()
        TabControl1.Enabled = True
        txtCnpjCpf.Focus()
    End Sub

    ''' <summary>
    ''' As mesmas recusas de manutenção que a consulta à Sefaz faz: base histórica e caixa de entrada que não é a de referência.
    ''' </summary>
    Private Function ManutencaoLiberada() As Boolean
        ' The historical-base check runs first, so on that base only its message appears. False
        ' makes each caller exit before building a Participante.
        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
            Return False
        End If
        ' Blocks maintenance when the selected inbox is not the reference inbox named in
        ' CaixaEntradaBaseRelacionaProduto.
        If ManutencaoProibida = True Then
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" & CaixaEntradaBaseRelacionaProduto & ") Usada para Referenciar Todas as Demais." & vbCrLf & "Operações de Manutenção do Cadastro estão Desabilitadas nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "MENSAGEM")
            Return False
        End If
        Return True
    End Function

    Private Sub btnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvar.Click
        ' The guard runs before the wait cursor is set, so a refusal leaves the cursor untouched.
        If Not ManutencaoLiberada() Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Each action builds a fresh Participante with the same three connection strings. The
            ' login is assigned right after, before any call on the object.
            Dim objParticipante As New Participante(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
            objParticipante.MySettingsUsuarioLogin = MySettingsUsuarioLogin
            ' Arguments are positional and mostly strings. A swapped pair still compiles and saves
            ' into the wrong column, so the order must follow SalvarParticipante's parameter list
            ' exactly. Check boxes become "S"/"N", matching what dtgDados_RowEnter reads back.
            ' Mid(..., 1, 1) keeps only the first letter of the selected item, and an empty combo
            ' gives "". Convert.ToString of a Nothing SelectedValue gives "".
            objParticipante.SalvarParticipante("TELA_PARTICIPANTE", "", txtCnpjCpf.Text.Trim, txtRazaoSocial.Text.Trim, txtEndereco.Text.Trim, txtNro.Text.Trim, txtComplemento.Text.Trim(), txtBairro.Text.Trim, txtCodigoCidade.Text.Trim, txtCidade.Text.Trim, txtCodigoPais.Text.Trim, txtPais.Text.Trim, txtCep.Text.Trim, cmbUF.Text.Trim, txtTelefone.Text.Trim, txtemail.Text.Trim, txtIE.Text.Trim, txtInscricaoMunicipal.Text.Trim, txtSuframa.Text.Trim, Mid(cmbAtiv39ICMS.Text, 1, 1), Mid(cmbRegimePISCOFINS.Text, 1, 1), IIf(chkConsiderarDesconto.Checked, "S", "N"), IIf(chkConsiderarFreteSegDespesas.Checked, "S", "N"), IIf(chkRegimeTributario.Checked, "S", "N"), IIf(chkPossuiBenef.Checked, "S", "N"), IIf(chkPossuiBenef44989.Checked, "S", "N"), IIf(chkPossuiBenef38398.Checked, "S", "N"), IIf(chkIgnorarConvenio34.Checked, "S", "N"), IIf(chkNaoPossuiReduc.Checked, "S", "N"), IIf(chkNaoPossuiReducST.Checked, "S", "N"), IIf(chkCaixaEntradaNaoPossuiReduc.Checked, "S", "N"), IIf(chkListaBranca.Checked, "S", "N"), IIf(chkSIMEI.Checked, "S", "N"), txtALIQ_SN.Text.Trim, txtContaContabil.Text.Trim, txtCodigoServico.Text.Trim, txtCodigoServicoSP.Text.Trim, txttpServicoREINF.Text.Trim, txtCPFProdutorRural.Text, "Tela do Cadastro", IIf(chkOptanteSimplesSublimiteReceitaBruta.Checked, "S", "N"), IIf(chkTermoDeAcordo.Checked, "S", "N"), IIf(chkProdutorRuralRecolhimentoFunrural.Checked, "S", "N"), Convert.ToString(cmbDeduzirICMSdePisConfinsParticipante.SelectedValue), IIf(ckbCPRB.Checked, "S", "N"), txtDataInicioCPRB.Text.Trim, txtDataFIMCPRB.Text.Trim, IIf(chkPossuiBenef36453_04.Checked, "S", "N"), IIf(chkPossuiBenef47437_20.Checked, "S", "N"), IIf(chkPossuiBenef35418_04.Checked, "S", "N"))
            ' Reloading calls LimpaTela, so the fields are empty after a save. btnRefresh_Click
            ' catches its own errors, so the success message below still shows even if the reload
            ' fails.
            btnRefresh_Click(Nothing, Nothing)
            MsgBox("Processamento Concluído!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
        Catch ex As Exception
            ' A failure inside SalvarParticipante skips both the reload and the success message.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        If Not ManutencaoLiberada() Then Exit Sub
        ' The check reads the text box, not the grid selection. An empty box means nothing has
        ' been loaded or typed.
        If txtCnpjCpf.Text.Trim.Length = 0 Then
            MsgBox("Nenhum Registro Selecionado na GRID", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If
        ' The prompt shows both CNPJ/CPF and name, so the user can see exactly which record is
        ' about to go.
        If MsgBox("Deseja Excluir o Participante " & txtCnpjCpf.Text.Trim & " - " & txtRazaoSocial.Text.Trim & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If
        Try
            Dim objParticipante As New Participante(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
            objParticipante.MySettingsUsuarioLogin = MySettingsUsuarioLogin
            ' ExcluirRegistro mostra o próprio erro e devolve False.
            If objParticipante.ExcluirRegistro(txtCnpjCpf.Text.Trim) Then
                ' The grid is reloaded only when ExcluirRegistro reports success. On False the
                ' record stays and no further message is shown here.
                btnRefresh_Click(Nothing, Nothing)
                MsgBox("Processamento Concluído!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
            End If
        Catch ex As Exception
            ' Only exceptions that escape ExcluirRegistro reach this message.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
    End Sub

    ''' <summary>
    ''' Os CNPJs do arquivo texto escolhido passam a ser os participantes com CPOM (GravaImportacaoCPOM desmarca os demais).
    ''' </summary>
    Private Sub mnuImportaCPOM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImportaCPOM.Click
        If Not ManutencaoLiberada() Then Exit Sub
        Dim Arquivo As New OpenFileDialog
        ' The pattern *.TXT* also accepts extensions that merely begin with TXT.
        Arquivo.Filter = "Texto|*.TXT*"
        ' Cancelling the dialog leaves the database untouched.
        If Arquivo.ShowDialog() <> DialogResult.OK Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The file is read completely before any database work. An unreadable file lands in
            ' the Catch with no participant changed.
            Dim ListaCNPJ() As String = LeArquivoCPOM(Arquivo.FileName)
            Dim objParticipante As New Participante(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
            objParticipante.MySettingsUsuarioLogin = MySettingsUsuarioLogin
            ' The whole list is passed in one call. Which participants end up marked is decided
            ' there, not here.
            objParticipante.GravaImportacaoCPOM(ListaCNPJ)
            ' The reload shows the new CPOM marks. As in save, a reload error is reported by
            ' btnRefresh_Click itself.
            btnRefresh_Click(Nothing, Nothing)
            MsgBox("Processamento Concluído!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Uma linha do arquivo por CNPJ (GravaImportacaoCPOM usa os 14 primeiros caracteres); linhas em branco não contam.
    ''' </summary>
    Private Function LeArquivoCPOM(ByVal NomeArquivo As String) As String()
        Dim ListaCNPJ As New List(Of String)
        ' ReadAllLines loads the whole file at once. Each line is trimmed before the blank test,
        ' so a line of spaces is skipped.
        For Each Linha As String In IO.File.ReadAllLines(NomeArquivo)
            ' Entries are stored trimmed, with no length or digit check here. Duplicate lines are
            ' kept as separate entries.
            If Linha.Trim.Length <> 0 Then ListaCNPJ.Add(Linha.Trim)
        Next
        Return ListaCNPJ.ToArray
    End Function

    Private Sub btnExportarCadastroCompleto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportarCadastroCompleto.Click
        ' Exports the grid exactly as last loaded, i.e. the current CNPJ or name filter, not the
        ' whole table.
        Funcoes.ExportToExcel(dtgDados, "", False, False)
    End Sub

    Private Sub btnProdutosFlagNaoPossuiReduc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProdutosFlagNaoPossuiReduc.Click
        ' Needs a CNPJ/CPF in the field, loaded from the grid or typed.
        If txtCnpjCpf.Text.Trim.Length = 0 Then
            MsgBox("Nenhum Registro Selecionado na GRID", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If
        ' Connection and CNPJ/CPF are set before ShowDialog, so the dialog has them when it opens.
        ' ShowDialog blocks until the dialog closes.
        Dim frm As New frmParticipanteProdutoFlagNaoPossuiReduc
        frm.ConnectionStringDB = ConnectionStringSPED
        frm.CNPJCPF = txtCnpjCpf.Text.Trim
        frm.ShowDialog()
    End Sub

End Class
